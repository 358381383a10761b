''' <summary>
''' Every member here is one process-wide value, reachable unqualified anywhere in AlteVel, so any
''' screen can overwrite what another screen set.
''' </summary>
Module modGlobalVal
    ''' <summary>프로그램명</summary>
    Public Const ProgramName As String = "AlteVel"
    ''' <summary>메세지 출력 스트링 변수</summary>
    Public MsgStr As String
    '--------------------------db 관련 정의------------------------------------------------start
    ''' <summary>db 커넥션 상태</summary>
    Public DbConnectStatus As Boolean
    '--------------------------db 관련 정의------------------------------------------------end
    '--------------------------사용자 관련 정의-------------------------------------------start
    ''' <summary>로그인 시도 결과</summary>
    Public LoginTryResult As Boolean
    ''' <summary>작업자 키값</summary>
    Public UPkey As Integer
    ''' <summary>작업자id</summary>
    Public Uid As String
    ''' <summary>작업자pw</summary>
    Public Ups As String
    ''' <summary>작업자 이름</summary>
    Public Unm As String
    ''' <summary>작업자 전화</summary>
    Public UTel As String = ""
    ''' <summary>작업자 내선</summary>
    Public UTelExt As String = ""
    ''' <summary>작업자 관리자 여부</summary>
    Public UAdmin As Integer = 0
    ''' <summary>작업자 로그인 시작 시간</summary>
    Public ULoginDateTime As Date
    ''' <summary>작업자 로그아웃 시간</summary>
    Public ULogoutDateTime As Date
    '--------------------------사용자 관련 정의-------------------------------------------end
    '--------------------------프로그램간 데이타 주고 받기-------------------------------------start
    Public formSendKey As String                '송신 form의 주키 사용시
    ''' <summary>
    ''' These keep their last value after the receiving screen reads them. Nothing here clears them,
    ''' so stale data carries into the next hand-off unless it is reset.
    ''' </summary>
    Public formSendName As String            '송신 form 이름 사용시
    ''' <summary>
    ''' Left at its default this holds 0, which is no member of enumSlipTypeCode because the codes
    ''' start at 1, so 0 can stand for nothing having been sent.
    ''' </summary>
    Public formSendSlipType As enumSlipTypeCode     '송신 form 전표타입 사용시
    Public formSendSlipDate As String               '송신 form  전표 날짜 사용시
    Public formSendSlipNo As String                 '송신 form 전표 번호 사용시
    Public formSendSlipSubKey As String             '송신 form 전표 번호 사용시
    Public formSendSlipGdsCode As String            '송신 form 전표 번호 사용시
    ''' <summary>
    ''' The Send and Recive strings start as "" while the formSend fields above start as Nothing.
    ''' VB's = "" treats both as empty, but reading a member such as Length on Nothing throws.
    ''' </summary>
    Public SendValue1 As String = ""    '송신 value 사용시
    Public SendValue2 As String = ""    '송신 value 사용시
    Public SendValue3 As String = ""    '송신 value 사용시
    Public SendValue4 As String = ""    '송신 value 사용시
    Public SendValue5 As String = ""    '송신 value 사용시
    Public SendValue6 As String = ""    '송신 value 사용시
    Public SendValue7 As String = ""    '송신 value 사용시
    Public SendValue8 As String = ""    '송신 value 사용시
    Public SendValue9 As String = ""    '송신 value 사용시
    Public SendValueA As String = ""    '송신 value 사용시
    Public SendValueB As String = ""    '송신 value 사용시
    Public SendValueC As String = ""    '송신 value 사용시
    Public SendValueD As String = ""    '송신 value 사용시
    Public SendValueE As String = ""    '송신 value 사용시
    Public SendValueF As String = ""    '송신 value 사용시
    ''' <summary>
    ''' There are 22 receive slots (1 to 9, A to M) against 15 send slots (1 to 9, A to F), so
    ''' receive letters G to M have no matching send field.
    ''' </summary>
    Public ReciveValue1 As String = ""    '송신 value 사용시
    Public ReciveValue2 As String = ""    '송신 value 사용시
    Public ReciveValue3 As String = ""    '송신 value 사용시
    Public ReciveValue4 As String = ""    '송신 value 사용시
    Public ReciveValue5 As String = ""    '송신 value 사용시
    Public ReciveValue6 As String = ""    '송신 value 사용시
    Public ReciveValue7 As String = ""    '송신 value 사용시
    Public ReciveValue8 As String = ""    '송신 value 사용시
    Public ReciveValue9 As String = ""    '송신 value 사용시
    Public ReciveValueA As String = ""    '송신 value 사용시
    Public ReciveValueB As String = ""    '송신 value 사용시
    Public ReciveValueC As String = ""    '송신 value 사용시
    Public ReciveValueD As String = ""    '송신 value 사용시
    Public ReciveValueE As String = ""    '송신 value 사용시
    Public ReciveValueF As String = ""    '송신 value 사용시
    Public ReciveValueG As String = ""    '송신 value 사용시
    Public ReciveValueH As String = ""    '송신 value 사용시
    Public ReciveValueI As String = ""    '송신 value 사용시
    Public ReciveValueJ As String = ""    '송신 value 사용시
    Public ReciveValueK As String = ""    '송신 value 사용시
    Public ReciveValueL As String = ""    '송신 value 사용시
    Public ReciveValueM As String = ""    '송신 value 사용시
    '--------------------------프로그램간 데이타 주고 받기-------------------------------------end
    '--------------------------보고서 출력 관련-------------------------------------start
    Public ReportName As String '출력 보고서 이름
    ''' <summary>
    ''' PrtReport never sets ReportQuery, so it keeps whatever was last assigned to it.
    ''' </summary>
    Public ReportQuery As String
    ''' <summary>
    ''' These are Nothing until PrtReport assigns them. They keep those values after the report
    ''' closes, until the next call replaces them.
    ''' </summary>
    Public ReportPara1 As String
    Public ReportPara2 As String
    Public ReportUserData1 As String
    Public ReportUserData2 As String
    Public ReportUserData3 As String
    Public ReportUserData4 As String
    '--------------------------보고서 출력 관련-------------------------------------end

    '--------------------------registry 설정값------------------------------------------
    ''' <summary>시작창에 툴바 표시 여부</summary>
    Public Const REGKEY_VIEW_TOOLBAR As String = "VIEW_TOOLBAR"
    ''' <summary>마지막으로 로그인한 유저의 아이디 유지 여부</summary>
    Public Const REGKEY_LAST_USERID_KEEP As String = "LAST_USERID_KEEP"
    ''' <summary>마지막으로 로그인한 유저의 아이디</summary>
    Public Const REGKEY_LAST_USERID As String = "LAST_USERID"
    ''' <summary>출력물에 들어가는 로고 파일패스</summary>
    Public Const REGKEY_LOGO_FILE_PATH As String = "LOGO_FILE_PATH"
    ''' <summary>레지스트리 위치</summary>
    Public Const REGKEY_REGISTRYPATH As String = "SOFTWARE"
    ''' <summary>DataBase 위치</summary>
    Public Const REGKEY_DATABASEPATH As String = "DATABASEPATH"
    ''' <summary>DataBase Port</summary>
    Public Const REGKEY_DATABASEPORT As String = "DATABASEPORT"
    ''' <summary>어카운트 DataBase 백업 위치</summary>
    Public Const REGKEY_DATABASEBACKUPPATH As String = "DATABASEBACKUPPATH"
    ''' <summary>설치날짜</summary>
    Public Const REGKEY_INSTALLDATE As String = "INSTALLDATE"
    ''' <summary>App버젼</summary>
    Public Const REGKEY_APPVERSION As String = "APPVERSION"
    ''' <summary>거래처리스트 표시 방식</summary>
    Public Const REGKEY_STARTUP_CLIENTLISTVIEW As String = "STARTUP_CLIENTLISTVIEW"
    ''' <summary>거래처리스트 구분 : -1전체,  0매입, 1매출</summary>
    Public Const REGKEY_STARTUP_CLIENTLISTTYPE As String = "STARTUP_CLIENTLISTTYPE"
    ''' <summary>매출거래처단가세액별도인경우TRUE</summary>
    Public Const REGKEY_SLIP_MECH_UNIT_PRICE_TAX As String = "SLIP_MECH_UNIT_PRICE_TAX"
    ''' <summary>매입거래처단가세액별도인경우TRUE</summary>
    Public Const REGKEY_SLIP_MEIP_UNIT_PRICE_TAX As String = "SLIP_MEIP_UNIT_PRICE_TAX"
    ''' <summary>정보변경 이력이 있는 경우 자동으로 이력창이 안뜨도록 함</summary>
    Public Const REGKEY_NOAUTOVIEW_UPDATE_HISTORY As String = "NOAUTOVIEW_UPDATE_HISTORY"
    ''' <summary>출력전 형식선택</summary>
    Public Const REGKEY_PRINT_SELECT As String = "PRINT_SELECT"
    ''' <summary>일반문서출력 : A4, B5, B6</summary>
    Public Const REGKEY_SLIP_PAPER_TYPE As String = "SLIP_PAPER_TYPE"
    ''' <summary>거래명세서 : A4, B5, B6</summary>
    Public Const REGKEY_TAX_PAPER_TYPE As String = "TAX_PAPER_TYPE"
    ''' <summary>보고서 : A4, B5, B6</summary>
    Public Const REGKEY_REPORT_PAPER_TYPE As String = "REPORT_PAPER_TYPE"
    ''' <summary>
    ''' Changing any REGKEY string here means a setting saved under the old name is no longer found.
    ''' </summary>
    Public Const REGKEY_NOT_SLIP_PRINT_MISUMIJI As String = "NOT_SLIP_PRINT_MISUMIJI" '0원 항목 출력 제외
    Public Const REGKEY_NOT_SLIP_PRINT_TAX As String = "NOT_SLIP_PRINT_TAX" '부가세 출력 제외
    ''' <summary>거래명세서 상단 필수 품목 출력</summary>
    Public Const REGKEY_PRINT_BARCODE_MECH As String = "PRINT_BARCODE_MECH"
    Public Const REGKEY_PRINT_QR2DBARCODE_MECH As String = "PRINT_QR2DBARCODE_MECH"
    ''' <summary>물품 관리에서 단종품목 검색제외</summary>
    Public Const REGKEY_단종품목검색제외 As String = "DISCONTINUED_GDS_FIND_EXCEPT"
    ''' <summary>수불부에서 외부가공거래처 물품 제외</summary>
    Public Const REGKEY_매입외부가공업체재고수불제외 As String = "EXT_PROCESS_COMPANY_NO_COUNT_MEIP"
    Public Const REGKEY_SLIP_MECH_MEMO1 As String = "SLIP_MECH_MEMO1"
    Public Const REGKEY_SLIP_MECH_MEMO2 As String = "SLIP_MECH_MEMO2"

    Public Const REGKEY_SLIP_MECH_MEMO3 As String = "SLIP_MECH_MEMO3"
    Public Const REGKEY_SLIP_ORD_MEMO1 As String = "SLIP_ORD_MEMO1"
    Public Const REGKEY_SLIP_ORD_MEMO2 As String = "SLIP_ORD_MEMO2"


    Public Const REGKEY_SLIP_PRINTMECHMARGIN_LEFT As String = "SLIP_PRINTMECHMARGIN_LEFT"
    Public Const REGKEY_SLIP_PRINTMECHMARGIN_TOP As String = "SLIP_PRINTMECHMARGIN_TOP"


    ''' <summary>전표 입력 DataGrid FontName</summary>
    Public Const REGKEY_SLIP_DETAIL_GRID_FONTNAME As String = "SLIP_DETAIL_GRID_FONTNAME"
    ''' <summary>전표 입력 DataGrid Font Size</summary>
    Public Const REGKEY_SLIP_DETAIL_GRID_FONTSIZE As String = "SLIP_DETAIL_GRID_FONTSIZE"
    ''' <summary>보고서 Grid FontName</summary>
    Public Const REGKEY_REPORT_GRID_FONTNAME As String = "REPORT_GRID_FONTNAME"
    ''' <summary>보고서 Grid FontSize</summary>
    Public Const REGKEY_REPORT_GRID_FONTSIZE As String = "REPORT_GRID_FONTSIZE"
    ''' <summary>거래명세서 양식에 넣을수 있는 영약정보에 관한 정의 </summary>
    Public Const REGKEY_CUSTOM_CONDITION_REPORT_VAL1 As String = "CUSTOM_CONDITION_REPORT_VAL1"
    ''' <summary>
    ''' VAL2 to VAL12 follow the same scheme as VAL1 above, giving twelve slots in all.
    ''' </summary>
    Public Const REGKEY_CUSTOM_CONDITION_REPORT_VAL2 As String = "CUSTOM_CONDITION_REPORT_VAL2"
    Public Const REGKEY_CUSTOM_CONDITION_REPORT_VAL3 As String = "CUSTOM_CONDITION_REPORT_VAL3"
    Public Const REGKEY_CUSTOM_CONDITION_REPORT_VAL4 As String = "CUSTOM_CONDITION_REPORT_VAL4"
    Public Const REGKEY_CUSTOM_CONDITION_REPORT_VAL5 As String = "CUSTOM_CONDITION_REPORT_VAL5"
    Public Const REGKEY_CUSTOM_CONDITION_REPORT_VAL6 As String = "CUSTOM_CONDITION_REPORT_VAL6"
    Public Const REGKEY_CUSTOM_CONDITION_REPORT_VAL7 As String = "CUSTOM_CONDITION_REPORT_VAL7"
    Public Const REGKEY_CUSTOM_CONDITION_REPORT_VAL8 As String = "CUSTOM_CONDITION_REPORT_VAL8"
    Public Const REGKEY_CUSTOM_CONDITION_REPORT_VAL9 As String = "CUSTOM_CONDITION_REPORT_VAL9"
    Public Const REGKEY_CUSTOM_CONDITION_REPORT_VAL10 As String = "CUSTOM_CONDITION_REPORT_VAL10"
    Public Const REGKEY_CUSTOM_CONDITION_REPORT_VAL11 As String = "CUSTOM_CONDITION_REPORT_VAL11"
    Public Const REGKEY_CUSTOM_CONDITION_REPORT_VAL12 As String = "CUSTOM_CONDITION_REPORT_VAL12"
    ''' <summary>판매전표 저장후 자동 출력</summary>
    Public Const REGKEY_SLIP_AUTOPRINTMECH As String = "SLIP_AUTOPRINTMECH"
    ''' <summary>판매전표 출력할때 자동으로 보고서를 핀업 할것인지 아닌지..</summary>
    Public Const REGKEY_SLIP_PRINTPREVIEWMECH As String = "SLIP_PRINTPREVIEWMECH"
    ''' <summary>
    ''' These key names contain Hangul, so the stored setting names contain it as well.
    ''' </summary>
    Public Const REGKEY_SLIP_MECH_PRINT단가 As String = "SLIP_MECH_PRINT단가"
    Public Const REGKEY_SLIP_MECH_PRINT소계 As String = "SLIP_MECH_PRINT소계"
    Public Const REGKEY_SLIP_MECH_PRINT합계 As String = "SLIP_MECH_PRINT합계"
    Public Const REGKEY_SLIP_MECH_PRINT박스인쇄 As String = "SLIP_MECH_PRINT박스인쇄"
    Public Const REGKEY_SLIP_MECH_PRINT박스잔량인쇄 As String = "SLIP_MECH_PRINT박스잔량인쇄"
    ''' <summary>구매전표 저장후 자동 출력 </summary>
    Public Const REGKEY_SLIP_AUTOPRINTMEIP As String = "SLIP_AUTOPRINTMEIP"
    ''' <summary>구매전표 출력할때 자동으로 보고서를 핀업 할것인지 아닌지..</summary>
    Public Const REGKEY_SLIP_PRINTPREVIEWMEIP As String = "SLIP_PRINTPREVIEWMEIP"
    ''' <summary>판매반품 저장후 출력설정</summary>
    Public Const REGKEY_SLIP_AUTOPRINTRETURNMECH As String = "SLIP_AUTOPRINTRETURNMECH"
    ''' <summary>판매반품 미리보기 설정</summary>
    Public Const REGKEY_SLIP_PRINTPREVIEWRETURNMECH As String = "SLIP_PRINTPREVIEWRETURNMECH"
    ''' <summary>판매 반품서 출력 설정</summary>
    Public Const REGKEY_SLIP_RETURNMECH_PRINT단가 As String = "SLIP_RETURNMECH_PRINT단가"
    ''' <summary>판매 반품서 출력 설정</summary>
    Public Const REGKEY_SLIP_RETURNMECH_PRINT소계 As String = "SLIP_RETURNMECH_PRINT소계"
    ''' <summary>판매 반품서 출력 설정</summary>
    Public Const REGKEY_SLIP_RETURNMECH_PRINT합계 As String = "SLIP_RETURNMECH_PRINT합계"

    Public Const REGKEY_SLIP_AUTOPRINTBUYORDER As String = "SLIP_AUTOPRINTBUYORDER"
    Public Const REGKEY_SLIP_PRINTPREVIEWBUYORDER As String = "SLIP_PRINTPREVIEWBUYORDER"

    Public Const REGKEY_SLIP_AUTOPRINTPRODUCTIONREQUEST As String = "SLIP_AUTOPRINT_PRODUCTIONREQUEST"
    Public Const REGKEY_SLIP_PRINTPREVIEWPRODUCTIONREQUEST As String = "SLIP_PRINTPREVIEW_PRODUCTIONREQUEST"

    Public Const REGKEY_SLIP_AUTOPRINTGDSOUT As String = "SLIP_AUTOPRINTGDSOUT"
    Public Const REGKEY_SLIP_PRINTPREVIEWGDSOUT As String = "SLIP_PRINTPREVIEWGDSOUT"

    ''' <summary>AS전표 출력 설정</summary>
    Public Const REGKEY_SLIP_AUTOPRINT_AS As String = "SLIP_AUTOPRINT_AS"
    Public Const REGKEY_SLIP_PRINTPREVIEW_AS As String = "SLIP_PRINTPREVIEW_AS"

    ''' <summary>
    ''' Slip and report printer names are stored under separate keys, so each can name a different
    ''' printer.
    ''' </summary>
    Public Const REGKEY_SLIP_PRINTERNAME As String = "SLIPPRINTERNAME"
    Public Const REGKEY_RPT_PRINTERNAME As String = "RPTPRINTERNAME"
    '--------------------------registry 설정값------------------------------------------

    'Mail 설정
    Public Const REGKEY_MAIL_SMTP_ADDR As String = "SMTP_ADDR"
    Public Const REGKEY_MAIL_SMTP_PORT As String = "SMTP_PORT"
    Public Const REGKEY_MAIL_SMTP_USERNAME As String = "SMTP_USERNAME"
    Public Const REGKEY_MAIL_SMTP_USERPASS As String = "SMTP_USERPASS"
    Public Const REGKEY_MAIL_SMTP_AUTHENTICATION_TYPE As String = "SMTP_AUTHENTICATION_TYPE"
    ''' <summary>
    ''' None is 0, so a default Integer converts to None.
    ''' </summary>
    Public Enum enumAUTHENTICATION_TYPE
        None = 0
        STARTTLS = 1
        SSLTLS = 2
    End Enum
    Public Const REGKEY_MAIL_SMTP_SECURITY_TYPE As String = "SMTP_SECURITY_TYPE"
    ''' <summary>
    ''' None is 0 here too, so a default value means no SMTP security method.
    ''' </summary>
    Public Enum enumSMTP_SECURITY_TYPE
        None = 0
        NormalPassword = 1
        CryptographPass = 2
        KerberosGSSAPI = 3
        NTLM = 4
    End Enum
    Public Const REGKEY_MAIL_SMTP_RETURN_MAIL_ADDR As String = "SMTP_RETURN_MAIL_ADDR"


    '--------------------------공유 자료---------------------------------------------

    ''' <summary>사용자 권한 구조체 </summary>
    Structure StructureUserPermission
        Dim P_ADMIN As Boolean
        Dim P_SLIP_매출_VIEW As Boolean
        Dim P_SLIP_매출_ADD As Boolean
        Dim P_SLIP_매출_MOD As Boolean
        Dim P_SLIP_매출_DEL As Boolean
        Dim P_SLIP_매입_VIEW As Boolean
        Dim P_SLIP_매입_ADD As Boolean
        Dim P_SLIP_매입_MOD As Boolean
        Dim P_SLIP_매입_DEL As Boolean
        Dim P_SLIP_구매발주_VIEW As Boolean
        Dim P_SLIP_구매발주_ADD As Boolean
        Dim P_SLIP_구매발주_MOD As Boolean
        Dim P_SLIP_구매발주_DEL As Boolean
        Dim P_SLIP_생산의뢰_VIEW As Boolean
        Dim P_SLIP_생산의뢰_ADD As Boolean
        Dim P_SLIP_생산의뢰_MOD As Boolean
        Dim P_SLIP_생산의뢰_DEL As Boolean
        Dim P_SLIP_생산완료_VIEW As Boolean
        Dim P_SLIP_생산완료_ADD As Boolean
        Dim P_SLIP_생산완료_MOD As Boolean
        Dim P_SLIP_생산완료_DEL As Boolean
        Dim P_SLIP_반품_VIEW As Boolean
        Dim P_SLIP_반품_ADD As Boolean
        Dim P_SLIP_반품_MOD As Boolean
        Dim P_SLIP_반품_DEL As Boolean
        Dim P_SLIP_출고_VIEW As Boolean
        Dim P_SLIP_출고_ADD As Boolean
        Dim P_SLIP_출고_MOD As Boolean
        Dim P_SLIP_출고_DEL As Boolean
        Dim P_SLIP_입금_VIEW As Boolean
        Dim P_SLIP_입금_ADD As Boolean
        Dim P_SLIP_입금_MOD As Boolean
        Dim P_SLIP_입금_DEL As Boolean
        Dim P_SLIP_출금_VIEW As Boolean
        Dim P_SLIP_출금_ADD As Boolean
        Dim P_SLIP_출금_MOD As Boolean
        Dim P_SLIP_출금_DEL As Boolean
        Dim P_SLIP_QCAS_VIEW As Boolean
        Dim P_SLIP_QCAS_ADD As Boolean
        Dim P_SLIP_QCAS_MOD As Boolean
        Dim P_SLIP_QCAS_DEL As Boolean
        Dim P_BASE_INFO_VIEW As Boolean
        Dim P_BASE_INFO_ADD As Boolean
        Dim P_BASE_INFO_GDS_ADD As Boolean
        Dim P_BASE_MECH_INFO_ADD As Boolean
        Dim P_BASE_MEIP_INFO_ADD As Boolean
        Dim P_REPORTVIEW As Boolean
        Dim P_REPORTPRINT As Boolean
        Dim P_IMPORT As Boolean
        Dim P_EXPORT As Boolean
    End Structure
    ''' <summary>
    ''' StructureUserPermission is a value type, so every flag starts False and the user is denied
    ''' everything until the flags are set. Copying UserPermission into a local and changing the
    ''' copy leaves this shared value unchanged.
    ''' </summary>
    Public UserPermission As StructureUserPermission = New StructureUserPermission()

    ''' <summary>프로그램 이름</summary>
    Public REGKEY_APPNAME As String = System.Windows.Forms.Application.ProductName.ToString()
    ''' <summary>프로그램 버젼</summary>
    Public REGKEY_APPVER As String = System.Windows.Forms.Application.ProductVersion.ToString()
    ''' <summary>프로그램 폴더 위치</summary>
    Public REGKEY_APPPATH As String = System.Windows.Forms.Application.StartupPath()
    '--------------------------법인사업자 정보------------------------------------------
    Public CMNAME As String '법인명
    ''' <summary>
    ''' Like CMNAME, these start as Nothing, not "", until something assigns them.
    ''' </summary>
    Public CMNUM As String '사업자번호
    Public CMOWNER As String '대표자 
    Public CMADDR As String '본점주소
    Public CMCONDITIONS As String '업태
    Public CMTYPE As String '종목
    Public CMTEL As String '대표전화
    Public CMFAX As String '팩스번호
    Public CMEMAIL As String
    Public CMBANK As String '사업자통장
    Public CMREGKEY As String '등록번호
    Public CMREGSTATUS As String '등록상태
    Public CMREGDATE As String '등록일자
    '--------------------------공유 자료---------------------------------------------
    '--------------------------Report 자료---------------------------------------------
    Public SlipPaperTypeNumber As Integer   '0 : A4, 1,: B5 , 2 : B6
    ''' <summary>
    ''' One C1Report instance serves every caller. Because it is WithEvents, assigning a new object
    ''' moves any Handles cReport handlers onto the new instance and off the old one.
    ''' </summary>
    Public WithEvents cReport As C1.C1Report.C1Report = New C1.C1Report.C1Report()
    '****************************************************************************************************************************************
    Public Enum enumSlipTypeCode
        SLIP_TYPE_MEIP = 1
        SLIP_TYPE_MECH = 2
        SLIP_TYPE_MONEY_IN = 3
        SLIP_TYPE_MONEY_OUT = 4
        SLIP_TYPE_MEIP_RETURN = 5
        SLIP_TYPE_MECH_RETURN = 6
        SLIP_TYPE_PRODUCTION_REQUEST = 7
        SLIP_TYPE_PRODUCTION_COMPLETE = 8
        SLIP_TYPE_DAMAGE = 9
        SLIP_TYPE_DISCARD = 10
        SLIP_TYPE_AS = 11
        SLIP_TYPE_TAX = 12
        SLIP_TYPE_ORDER = 13
        SLIP_TYPE_STORAGE_OUT = 14
        SLIP_TYPE_STORAGE_IN = 15
        SLIP_TYPE_ESTIMATE = 16
    End Enum

    '****************************************************************************************************************************************
    ' ComboDataSource를 위한 클레스
    '****************************************************************************************************************************************
    Public Class ClsComboDataSource

        ''' <summary>
        ''' These are set only by the constructor and exposed read-only, so an item never changes
        ''' once created. Nothing is stored as given.
        ''' </summary>
        Private tmpCboValue As String
        Private tmpCboDisplay As String

        Public Sub New(ByVal strValue As String, ByVal strDisplay As String)
            tmpCboValue = strValue
            tmpCboDisplay = strDisplay
        End Sub

        ''' <summary>
        ''' Windows Forms binding through DisplayMember and ValueMember reads public properties, not
        ''' fields, so these property names must match any member strings used for binding.
        ''' </summary>
        Public ReadOnly Property CboValue() As String
            Get
                Return tmpCboValue
            End Get
        End Property

        Public ReadOnly Property CboDisplay() As String
            Get
                Return tmpCboDisplay
            End Get
        End Property

    End Class

    ''' <summary>
    ''' This starts False until something sets it.
    ''' </summary>
    Public PrintPreviewType As Boolean = False




End Module
