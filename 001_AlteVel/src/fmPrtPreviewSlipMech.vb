' Shows a preview of, or directly prints, a sales slip whose number comes from SendValue2, and
' draws the same slip twice on each page: once in a top half starting at s1LIne and once in a
' bottom half starting at s2Line. On load the form reads margins and option flags from the
' registry. It then fetches one header row holding customer data and the slip total, counts the
' slip's lines, works out the page count from RPP lines per page, and opens a forward-only reader
' over those lines. Each PrintPage call draws the page number, the header and up to RPP lines
' pulled from that shared reader. Pages are therefore produced strictly in order, and before a
' second pass over the slip the reader must be reopened and CurrentPage reset. All drawing goes
' through DrawTextString, with corner points looked up in xyArray, which PageCalcA4 has to fill
' before any page is drawn.
Imports System.Data.OleDb

Public Class fmPrtPreviewSlipMech
    ''' <summary>
    ''' One dialog instance serves the whole form. Load hands its PrinterSettings object to prtDoc,
    ''' so a printer chosen in the dialog is the one prtDoc prints to.
    ''' </summary>
    Dim prtDialog As New PrintDialog
    Dim isMorePages As Boolean     '추가페이지 유/무
    Dim PageCnt As Integer        '총 페이지수
    Dim rCnt As Integer           '현재 페이지위치
    Dim MouseWheelCnt As Integer  '마우스휠 작동카운터

    Dim MaxPageWidth As Integer   '종이 가로사이즈 
    Dim MaxPageHeight As Integer  '종이 세로사이즈
    '--------------------------------------------------------
    Dim s1LIne = 0
    ''' <summary>
    ''' Starts at 585 and gets 4 added in Load, so the bottom copy of the slip begins at y = 589 and
    ''' the top copy at y = 4. Every bottom-half position is its top-half position shifted by 585.
    ''' </summary>
    Dim s2Line = 355 + 230
    ''' <summary>
    ''' These two bounds size xyArray and limit the coordinates a drawing call may use, with x
    ''' running from 0 to 820 and y from 0 to 1160.
    ''' </summary>
    Dim MaxX820 = 820
    Dim MaxY1160 = 1160


    ''' <summary>
    ''' Read from the registry in Load and added to most coordinates. The shifted index must stay
    ''' within xyArray: for the last detail row of the bottom half, y reaches 589 + 255 + 9 × 22 +
    ''' 22 = 1064 plus UserMargenY, so UserMargenY can be at most 96.
    ''' </summary>
    Dim UserMargenX As Integer = 0     '사용자 정의 마진
    Dim UserMargenY As Integer = 0


    ''' <summary>
    ''' Upper bounds are inclusive, so the grid holds 821 × 1161 points, and xyArray(x, y) is simply
    ''' Point(x, y) once PageCalcA4 has run. An index outside those bounds raises an exception
    ''' instead of drawing.
    ''' </summary>
    Dim xyArray(MaxX820, MaxY1160) As System.Drawing.Point
    '--------------------------------------------------------
    Dim fontSizeMainTitle = 20
    Dim fontSizeItemTitle = 10
    Dim fontSizeContentText = 9
    ''' <summary>
    ''' Height in grid units of the boxes drawn by DrawSupplyCompanyInformationHalf and
    ''' DrawBrinoFenInformation. The detail rows use their own height of 22.
    ''' </summary>
    Dim LineHeight = 5
    Dim LineColorTop As Color
    Dim LineColorBottom As Color
    Dim TextColor As Color
    Dim ListLineCnt = 9       '매출전표 라인수

    Dim Qr2DBarCodeString As String

    ''' <summary>
    ''' Shared by Load, ManualPrint and PrintPage. Each page reads the next RPP rows from it, and
    ''' the exit and closing handlers close it.
    ''' </summary>
    Dim PrtRdr As SqlClient.SqlDataReader
    Dim TotalRecordCnt As Integer = 0   '전체 레코드수
    Dim CurrentPage As Integer = 0     '현재 페이지
    ''' <summary>
    ''' Lines per page. It sets both the page-count division in Load and the loop length in
    ''' PrintPage, so changing it moves both together.
    ''' </summary>
    Dim RPP As Integer = 10            '페이지당 출력건수
    Dim MinPage As Integer = 1         '첫 페이지
    ''' <summary>
    ''' Overwritten in Load with the computed page count. It then ends PrintPage's HasMorePages
    ''' sequence and sets the target of the Last button.
    ''' </summary>
    Dim MaxPage As Integer = 5         '마지막 페이지

    '----------------------------------------------------------------------------------------
    '전표헤더 자료구조
    Structure tSlipHeader
        ''' <summary>
        ''' Filled once from the header query by GetHeaderFooterInfo. The date column is converted
        ''' to String on assignment.
        ''' </summary>
        Dim 전표일자 As String
        Dim 전표번호 As String
        ''' <summary>
        ''' Filled from the query column aliased 등록번호, not from a column of the same name.
        ''' </summary>
        Dim 사업자번호 As String    '0
        Dim 상호 As String          '1
        Dim 성명 As String          '2
        Dim 주소 As String          '3
        Dim 전화 As String          '4
        Dim 팩스 As String          '5
        Dim 전표비고 As String
        ''' <summary>
        ''' Sum of 수량 × 단가 over every line of the slip, computed by the header query with nulls
        ''' counted as 0.
        ''' </summary>
        Dim 전표합계 As Decimal
    End Structure
    ''' <summary>
    ''' Loaded once in Load and passed unchanged to DrawSlipHeaderInfo on every page.
    ''' </summary>
    Dim SlipHeader As tSlipHeader = Nothing

    '전표 디테일 자료구조 ---------------------------------------------------------------------
    Structure tSlipDetail
        Dim 품명 As String
        ''' <summary>
        ''' String rather than a number, because the detail query returns '-', 'boxes/remainder' or
        ''' an empty string depending on the registry flags.
        ''' </summary>
        Dim 박스수량 As String
        Dim 낱개수량 As Decimal
        Dim 단가 As Decimal
        Dim 소계 As Decimal
        Dim 품목비고 As String
    End Structure
    ''' <summary>
    ''' A single instance that PrintPage overwrites for each row it reads before handing it to
    ''' DrawSlipDetailLine.
    ''' </summary>
    Dim SlipDetail As tSlipDetail = Nothing

    '----------------------------------------------------------------------------------------
    Private Function PrintMakeQuery(ByVal SlipNo As String) As String
        ' Builds the detail-line query for one slip. Its box-quantity column changes shape with
        ' two registry flags that DrawSlipDetailLine reads again when deciding whether to draw
        ' that column.
        Dim sQStr = ""
        sQStr += "-- 서브가 많은 SALE-SUB 14101509 14030025 14090064 14070085 14070206 14071293 14100010 14100714        " & vbCrLf
        sQStr += "SELECT                                                                                                 " & vbCrLf

        '---------------전표 중단 디테일 -------------------------------------------------------                         
        sQStr += "     --------------------------------------  전표 중단 디테일 ------------------------------           " & vbCrLf
        sQStr += "      GDS.품명                AS 품명                                                                  " & vbCrLf
        ' With both flags set to "1", a line with 수량 25 and 포장수량 12 yields "2/1", assuming integer
        ' columns. With only the first flag set it yields "2". With the first flag off the column
        ' is an empty string.
        If (Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_MECH_PRINT박스인쇄", "0") = "1") Then
            '전표에서 박스수량, 잔량 찍기
            If (Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_MECH_PRINT박스잔량인쇄", "0") = "1") Then
                sQStr += "     ,CASE                                                                                             " & vbCrLf
                ' A null or zero pack size short-circuits to '-' before the division below can
                ' run.
                sQStr += "         WHEN GDS.포장수량 IS NULL THEN '-'                                                            " & vbCrLf
                sQStr += "         WHEN GDS.포장수량 = 0     THEN '-'                                                            " & vbCrLf
                sQStr += "         ELSE ISNULL(CAST( SD.수량/ISNULL(GDS.포장수량,0) AS nvarchar(5) ) + '/' + CAST( SD.수량%ISNULL(GDS.포장수량,0) AS NVARCHAR(5)) ,'-')    " & vbCrLf
                sQStr += "      END                     AS 박스수량       -- 포장수량이 더많으면 0/몇개 이런식으로 표시됨...     " & vbCrLf
            Else
                sQStr += "     ,CASE                                                                                " & vbCrLf
                sQStr += "         WHEN GDS.포장수량 IS NULL THEN '-'                                               " & vbCrLf
                sQStr += "         WHEN GDS.포장수량 = 0     THEN '-'                                               " & vbCrLf
                sQStr += "         ELSE ISNULL(CAST( SD.수량/ISNULL(GDS.포장수량,0) AS nvarchar(5) ) , '-' )        " & vbCrLf
                sQStr += "      END                     AS 박스수량       -- 포장수량외 잔여수량 표시안함..         " & vbCrLf
            End If
        Else
            ' Kept as an empty column so PrintPage can still read 박스수량 whatever the flags say.
            sQStr += "     ,''                      AS  박스수량                                                    " & vbCrLf
        End If

        sQStr += "     ,isnull(SD.수량	,0)      AS 낱개수량                                                         " & vbCrLf
        sQStr += "     ,isnull(SD.단가	,0)      AS 단가                                                             " & vbCrLf
        ' The line subtotal is computed in SQL with nulls treated as 0, so a line with no price
        ' prints 0.
        sQStr += "     ,( isnull(SD.수량 ,0) * isnull(SD.단가 ,0) )    AS 소계                                      " & vbCrLf
        sQStr += "     ,SD.OUTPUT_REMARKS	     AS 품목비고                                                         " & vbCrLf
        sQStr += "     ------------------------------------------------------------------------------------         " & vbCrLf

        sQStr += "FROM                                                                                              " & vbCrLf
        ' Lines come from SALE-SUB, with the slip master, item master and customer tables
        ' left-joined. Lines whose item or customer has no match still print, with null item
        ' fields.
        sQStr += "    [SALE-SUB]  AS SD                                                                             " & vbCrLf
        sQStr += "    LEFT OUTER JOIN  SALE AS SM                                                                   " & vbCrLf
        sQStr += "    ON SD.[SALE NO] = SM.[SALE NO]                                                                " & vbCrLf
        sQStr += "    left outer join 품목코드 as GDS                                                               " & vbCrLf
        sQStr += "    on SD.code = GDS.품목코드                                                                     " & vbCrLf
        sQStr += "    LEFT OUTER JOIN 매출처code AS CLI                                                             " & vbCrLf
        sQStr += "    ON SM.업체code = CLI.업체code                                                                 " & vbCrLf

        sQStr += "WHERE                                                                                             " & vbCrLf
        ' Single quotes in the slip number are doubled, so the number stays inside the SQL
        ' literal.
        sQStr += "     SM.[SALE NO] = '" + Replace(SlipNo, "'", "''") + "'                                                              " & vbCrLf
        sQStr += "ORDER BY                                                                                          " & vbCrLf
        ' Lines print in subkey order, and because the reader only moves forward, that order
        ' decides which page each line lands on.
        sQStr += "     SD.subkey                                                                                    " & vbCrLf
        ' Writes the query text to the debug output only.
        Debug.Print(sQStr)
        Return sQStr
    End Function

    ''' <summary>
    ''' Wraps RunQrySelect, which fills the reader passed ByRef. Callers check it for Nothing
    ''' afterwards.
    ''' </summary>
    Private Sub LoadPrintDataReader(ByRef Rdr As SqlClient.SqlDataReader, ByVal QryStr As String)
        RunQrySelect(QryStr, Rdr)
    End Sub

    ''' <summary>
    ''' Returns the number of lines on the slip, or 0 when no reader came back. Load divides this
    ''' count by RPP to get MaxPage.
    ''' </summary>
    Private Function GetPrintDataReaderCount(ByVal SlipNo As String) As Integer
        Dim Rdr As SqlClient.SqlDataReader = Nothing
        ' COUNT(*) always yields exactly one row, so the single Read below always has a row to
        ' read.
        Dim QStr As String = "SELECT ISNULL(COUNT(*),0) AS 내역건수 FROM [SALE-SUB] WHERE [SALE NO] = '" + Replace(SlipNo, "'", "''") + "'"

        RunQrySelect(QStr, Rdr)
        Dim iCnt As Integer = 0

        ' With no reader, the Close call raises on Nothing and the empty Catch swallows that
        ' before 0 is returned.
        If IsNothing(Rdr) = True Then
            Try
                Rdr.Close()
            Catch ex As Exception

            End Try

            Return 0
        Else
            Rdr.Read()
            iCnt = Rdr("내역건수")
            Try
                Rdr.Close()
            Catch ex As Exception

            End Try

            Return iCnt
        End If
    End Function

    '전표헤더 정보 불러오기 ------------------------------------------------------------------------------------
    Private Function GetHeaderFooterInfo(ByVal SlipNo As String) As tSlipHeader
        ' Fetches the slip's one header row, with customer fields and the slip total. On any
        ' failure it returns Nothing, which for this structure means null strings and a total of
        ' 0.
        Dim Slip As tSlipHeader = Nothing
        Dim Rdr As SqlClient.SqlDataReader = Nothing
        Dim QStr As String = ""
        QStr += "-- 서브가 많은 SALE-SUB 14101509 14030025 14090064 14070085 14070206    " & vbCrLf
        QStr += "SELECT                                                                  " & vbCrLf
        QStr += "     SM.일자                                        AS 전표일자         " & vbCrLf
        QStr += "    ,SM.[SALE NO]                                   AS 전표번호         " & vbCrLf
        QStr += "    ,isnull(CLI.사업자번호,'')                      AS 등록번호         " & vbCrLf
        QStr += "    ,isnull(CLI.업체명,'')                          AS 상호             " & vbCrLf
        QStr += "    ,isnull(CLI.대표자,'')                          AS 성명             " & vbCrLf
        QStr += "    ,isnull(CLI.주소,'')                            AS 주소             " & vbCrLf
        QStr += "    ,isnull(CLI.전화,'')                            AS 전화             " & vbCrLf
        QStr += "    ,isnull(CLI.팩스,'')                            AS 팩스             " & vbCrLf
        QStr += "    ,isnull(SM.output_bill_remark,'')               AS 전표비고         " & vbCrLf
        ' SUM together with the GROUP BY below collapses all of the slip's lines into one row per
        ' slip number.
        QStr += "    ,SUM(ISNULL(SD.수량,0) * ISNULL(SD.단가,0))     AS 전표합계         " & vbCrLf
        '----------------------------------------------- 조인 ----------------------------------------------
        QStr += "FROM                                                                    " & vbCrLf
        QStr += "    [SALE-SUB]  AS SD                                                   " & vbCrLf
        QStr += "    LEFT OUTER JOIN  SALE AS SM                                         " & vbCrLf
        QStr += "    ON SD.[SALE NO] = SM.[SALE NO]                                      " & vbCrLf
        QStr += "    LEFT OUTER JOIN 품목코드 AS GDS                                     " & vbCrLf
        QStr += "    ON SD.CODE = GDS.품목코드                                           " & vbCrLf
        QStr += "    LEFT OUTER JOIN 매출처CODE AS CLI                                   " & vbCrLf
        QStr += "    ON SM.업체CODE = CLI.업체CODE                                       " & vbCrLf
        '----------------------------------------------- 조건 ---------------------------------------------
        QStr += "WHERE SM.[SALE NO] = '" + Replace(SlipNo, "'", "''") + "'                                   " & vbCrLf
        ' Lists every non-aggregated column of the SELECT, as SQL Server requires next to the SUM.
        QStr += "GROUP BY                                                                " & vbCrLf
        QStr += "     SM.일자,SM.[SALE NO],CLI.사업자번호,CLI.업체명                     " & vbCrLf
        QStr += "    ,CLI.대표자,CLI.주소,CLI.전화,CLI.팩스,SM.output_bill_remark        " & vbCrLf
        '-------------------------------------------------------------------------------------------------------
        RunQrySelect(QStr, Rdr)
        Try
            ' Returning Nothing here still passes through the Finally block. DrawSlipHeaderInfo
            ' then draws blank fields, and the remark is skipped because VB compares a null string
            ' as equal to "".
            If IsNothing(Rdr) = True Then
                Return Nothing
            Else
                ' If the slip has no lines the query returns no row, Read returns False, and the
                ' first field access throws into the Catch below, which shows the error message.
                Rdr.Read()
                Slip.전표일자 = Rdr("전표일자")
                Slip.전표번호 = Rdr("전표번호")
                Slip.사업자번호 = Rdr("등록번호")
                Slip.상호 = Rdr("상호")
                Slip.성명 = Rdr("성명")
                Slip.주소 = Rdr("주소")
                Slip.전화 = Rdr("전화")
                Slip.팩스 = Rdr("팩스")
                Slip.전표비고 = Rdr("전표비고")
                Slip.전표합계 = Rdr("전표합계")

                Return Slip
            End If

        Catch ex As Exception
            Try
                Rdr.Close()
            Catch ex2 As Exception

            End Try
            MessageBox.Show("전표헤더 로딩 에러 : " + ex.Message, "오류", MessageBoxButtons.OK)
            Return Nothing
        Finally
            ' Runs after each Return as well. Closing a reader that is already closed or Nothing
            ' is swallowed.
            Try
                Rdr.Close()
            Catch ex As Exception

            End Try
        End Try
    End Function

    ''' <summary>
    ''' True gives a red top copy and a dark-blue bottom copy. False makes everything black. Load
    ''' always passes True.
    ''' </summary>
    Private Sub initColor(ByVal isColor As Boolean)
        If isColor Then
            LineColorTop = Color.Red
            LineColorBottom = Color.DarkBlue
            TextColor = Color.Black
        Else
            LineColorTop = Color.Black
            LineColorBottom = Color.Black
            TextColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Draws the supplying company's details from the CM globals into both halves, shifted only by
    ''' UserMargenX. Boxes that end at MaxX820 - 10 + UserMargenX stay inside xyArray only while
    ''' that margin is at most 10.
    ''' </summary>
    Private Sub DrawSupplyCompanyInformationHalf(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        DrawTextString(e, xyArray(95 + UserMargenX, s1LIne + 18), xyArray(MaxX820 - 10 + UserMargenX, s1LIne + 18 + LineHeight), CMNUM.ToString, "굴림체", TextColor, _
                       fontSizeContentText + 4, FontStyle.Bold, ContentAlignment.BottomCenter, False, LineColorTop, 1.0F, False, True, True, True, True, False)
        DrawTextString(e, xyArray(96 + UserMargenX, s1LIne + 23), xyArray(MaxX820 - 35 + UserMargenX, s1LIne + 23 + LineHeight), CMNAME.ToString, "굴림체", TextColor, _
                       fontSizeContentText + 2, FontStyle.Bold, ContentAlignment.MiddleLeft, False, LineColorTop, 1.0F, False, True, True, True, True, False)
        DrawTextString(e, xyArray(MaxX820 - 28 + UserMargenX, s1LIne + 23), xyArray(MaxX820 - 10 + UserMargenX, s1LIne + 23 + LineHeight), CMOWNER.ToString, "굴림체", TextColor, _
                       fontSizeContentText + 1, FontStyle.Regular, ContentAlignment.MiddleLeft, False, LineColorTop, 1.0F, False, True, True, True, True, False)
        DrawTextString(e, xyArray(96 + UserMargenX, s1LIne + 28), xyArray(MaxX820 - 10 + UserMargenX, s1LIne + 28 + LineHeight), CMADDR.ToString, "굴림체", TextColor, _
                       fontSizeContentText, FontStyle.Regular, ContentAlignment.MiddleLeft, False, LineColorTop, 1.0F, False, True, True, True, True, False)
        DrawTextString(e, xyArray(95 + UserMargenX, s1LIne + 33), xyArray(MaxX820 - 50 + UserMargenX, s1LIne + 33 + LineHeight), CMCONDITIONS.ToString, "굴림체", TextColor, _
                       fontSizeContentText, FontStyle.Regular, ContentAlignment.MiddleLeft, False, LineColorTop, 1.0F, False, True, True, True, True, False)
        DrawTextString(e, xyArray(MaxX820 - 44 + UserMargenX, s1LIne + 33), xyArray(MaxX820 - 10 + UserMargenX, s1LIne + 33 + LineHeight), CMTYPE.ToString, "굴림체", TextColor, _
                       fontSizeContentText, FontStyle.Regular, ContentAlignment.MiddleLeft, False, LineColorTop, 1.0F, False, True, True, True, True, False)

        DrawTextString(e, xyArray(95 + UserMargenX, s2Line + 18), xyArray(MaxX820 - 10 + UserMargenX, s2Line + 18 + LineHeight), CMNUM.ToString, "굴림체", TextColor, _
                       fontSizeContentText + 4, FontStyle.Bold, ContentAlignment.BottomCenter, False, LineColorBottom, 1.0F, False, True, True, True, True, False)
        DrawTextString(e, xyArray(96 + UserMargenX, s2Line + 23), xyArray(MaxX820 - 35 + UserMargenX, s2Line + 23 + LineHeight), CMNAME.ToString, "굴림체", TextColor, _
                       fontSizeContentText + 2, FontStyle.Bold, ContentAlignment.MiddleLeft, False, LineColorBottom, 1.0F, False, True, True, True, True, False)
        DrawTextString(e, xyArray(MaxX820 - 28 + UserMargenX, s2Line + 23), xyArray(MaxX820 - 10 + UserMargenX, s2Line + 23 + LineHeight), CMOWNER.ToString, "굴림체", TextColor, _
                       fontSizeContentText + 1, FontStyle.Regular, ContentAlignment.MiddleLeft, False, LineColorBottom, 1.0F, False, True, True, True, True, False)
        DrawTextString(e, xyArray(96 + UserMargenX, s2Line + 28), xyArray(MaxX820 - 10 + UserMargenX, s2Line + 28 + LineHeight), CMADDR.ToString, "굴림체", TextColor, _
                       fontSizeContentText, FontStyle.Regular, ContentAlignment.MiddleLeft, False, LineColorBottom, 1.0F, False, True, True, True, True, False)
        DrawTextString(e, xyArray(95 + UserMargenX, s2Line + 33), xyArray(MaxX820 - 50 + UserMargenX, s2Line + 33 + LineHeight), CMCONDITIONS.ToString, "굴림체", TextColor, _
                       fontSizeContentText, FontStyle.Regular, ContentAlignment.MiddleLeft, False, LineColorBottom, 1.0F, False, True, True, True, True, False)
        DrawTextString(e, xyArray(MaxX820 - 44 + UserMargenX, s2Line + 33), xyArray(MaxX820 - 10 + UserMargenX, s2Line + 33 + LineHeight), CMTYPE.ToString, "굴림체", TextColor, _
                       fontSizeContentText, FontStyle.Regular, ContentAlignment.MiddleLeft, False, LineColorBottom, 1.0F, False, True, True, True, True, False)

        ' Phone and fax are drawn with their labels only when non-empty, otherwise as an empty
        ' string. These four boxes ignore the user margins.
        DrawTextString(e, xyArray(115, s1LIne + 10), xyArray(142, s1LIne + 14), IIf(CMTEL.ToString = "", "", "전화: " + CMTEL.ToString), "굴림체", TextColor, _
                       fontSizeContentText, FontStyle.Regular, ContentAlignment.BottomRight, False, LineColorBottom, 2.0F, False, True, True, True, True, False)
        DrawTextString(e, xyArray(115, s1LIne + 13), xyArray(142, s1LIne + 17), IIf(CMFAX.ToString = "", "", "팩스: " + CMFAX.ToString), "굴림체", TextColor, _
                       fontSizeContentText, FontStyle.Regular, ContentAlignment.BottomRight, False, LineColorBottom, 2.0F, False, True, True, True, True, False)
        DrawTextString(e, xyArray(115, s2Line + 10), xyArray(142, s2Line + 14), IIf(CMTEL.ToString = "", "", "전화: " + CMTEL.ToString), "굴림체", TextColor, _
                       fontSizeContentText, FontStyle.Regular, ContentAlignment.BottomRight, False, LineColorBottom, 2.0F, False, True, True, True, True, False)
        DrawTextString(e, xyArray(115, s2Line + 13), xyArray(142, s2Line + 17), IIf(CMFAX.ToString = "", "", "팩스: " + CMFAX.ToString), "굴림체", TextColor, _
                       fontSizeContentText, FontStyle.Regular, ContentAlignment.BottomRight, False, LineColorBottom, 2.0F, False, True, True, True, True, False)
    End Sub

    Private Sub DrawBrinoFenInformation(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' Draws one fixed, right-aligned line of text near the bottom of the lower half, without
        ' user margins.
        DrawTextString(e, xyArray(10, s2Line + 101 + LineHeight), xyArray(MaxX820 - 10, s2Line + 103 + LineHeight), "프로그램 문의처 / 전화: 02-555-0100 / www.softvendor.example", "굴림", LineColorBottom, 8,
        FontStyle.Regular, ContentAlignment.MiddleRight, False, LineColorBottom, 1.0F, False, True, True, True,
        True, False)
    End Sub

    ''' <summary>
    ''' Fills xyArray so that xyArray(x, y) = Point(x, y), then records the printer's printable
    ''' area, which .NET reports in hundredths of an inch.
    ''' </summary>
    Private Sub PageCalcA4()
        Dim x As Integer = 0
        Dim y As Integer = 0
        Dim xyPoint As Integer = 0
        ' Fills 821 × 1161 points. Load runs this before any drawing call can index the grid.
        For y = 0 To MaxY1160
            For x = 0 To MaxX820
                xyArray(x, y) = New System.Drawing.Point(x, y)
            Next
        Next

        '출력영역 구하기------------------------------------------------------------
        MaxPageWidth = prtDoc.DefaultPageSettings.PrintableArea.Width
        ' Taken from prtDoc's default page settings at load time, before any printer is chosen in
        ' the dialog.
        MaxPageHeight = prtDoc.DefaultPageSettings.PrintableArea.Height

    End Sub

    Private Sub btnPrint_Click(sender As System.Object, e As System.EventArgs) Handles btnPrint.Click
        ' The form closes after ManualPrint whether printing succeeded, was refused, or was
        ' cancelled.
        ManualPrint()
        btnExit_Click(sender, e)
    End Sub

    Private Sub ManualPrint()
        ' The permission check also covers direct printing started from Load, since that path
        ' calls this method too.
        If Not UserPermission.P_REPORTPRINT Then
            MessageBox.Show("인쇄 권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        '프린트다이어로그 설정---------------------------------------------
        If UCase(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "PRINT_SELECT", "TRUE")) = UCase("TRUE") Then
            ' The dialog appears only when the registry value PRINT_SELECT reads TRUE in any
            ' letter case, which is the default. Otherwise printing goes straight to the current
            ' printer settings.
            Dim rst As DialogResult = prtDialog.ShowDialog
            If rst = Windows.Forms.DialogResult.OK Then
                prtDialog.Document = prtDoc
            Else
                ' Cancelling disposes the dialog and ends without printing.
                prtDialog.Dispose()
                Exit Sub
            End If
        End If
        Try
            ' PrintPage numbers pages from this counter, and the preview has already advanced it
            ' to MaxPage, so it must go back to 0 before a real print.
            CurrentPage = 0
            Try
                ' Fails harmlessly when the reader is Nothing, and the Catch swallows the error.
                PrtRdr.Close()
            Catch ex As Exception
                Debug.Print("혹시몰라 한번더 Close 시켜서 발생한 오류임...")
            End Try
            PrtRdr = Nothing
            ' The preview consumed every row of the old reader, so a fresh reader over the same
            ' slip number is needed for the printer pass.
            LoadPrintDataReader(PrtRdr, PrintMakeQuery(SendValue2))
            ' 미리보기 창이 문서에 걸어 둔 미리보기용 인쇄 방식(Mono) 대신 프린터로 보낸다.
            prtDoc.PrintController = New System.Drawing.Printing.StandardPrintController
            ' Print raises PrintPage once per page until a page sets HasMorePages to False.
            prtDoc.Print()
            Try
                prtDialog.Dispose()
            Catch ex As Exception

            End Try
        Catch ex As Exception
            MessageBox.Show("인쇄중 오류가 발생했습니다." + vbCrLf + ex.Message, "인쇄오류", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Debug.Print(ex.Message)
        End Try
    End Sub

    Private Sub fmPrtPreviewSlipMech_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            PrtRdr.Close()
        Catch ex As Exception

        End Try
        ' Disposing here releases the preview control and its rendered pages together with the
        ' form.
        Me.Dispose()
    End Sub

    Private Sub fmPrtPreviewSlipMech_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        '-----------------------------------------------------------------------------------------
        ' 사용자 마진 --------------------------------------------------------------------------------------------------------
        UserMargenX = Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_PRINTMECHMARGIN_LEFT", 0)
        ' Both margins default to 0 when the registry has no value.
        UserMargenY = Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_PRINTMECHMARGIN_TOP", 0)
        s1LIne = s1LIne + 4         '시작라인 + 보정치
        s2Line = s2Line + 4         '시작라인 + 보정치
        ' Must run before anything indexes xyArray. The header query and the preview rendering
        ' further down both come later.
        PageCalcA4()                '용지별 영역계산

        rCnt = 1              '시작 카운터
        PageCnt = 0           '문서 끝에 도달했을 경우
        MouseWheelCnt = 0     '마우스휠 작동 카운트
        isMorePages = False   '최초로드시 문서는 하나이므로...
        ' Colours are fixed here for the form's lifetime. Every page drawn later reads
        ' LineColorTop, LineColorBottom and TextColor.
        initColor(True)         '버젼에 따른 색상초기화

        ' Gives prtDoc the dialog's own PrinterSettings object, so a choice made later in
        ' ManualPrint's dialog reaches prtDoc.
        prtDoc.PrinterSettings = prtDialog.PrinterSettings
        '총 건수 구하기------------------------------------------------------------------------
        SlipHeader = GetHeaderFooterInfo(SendValue2)
        TotalRecordCnt = GetPrintDataReaderCount(SendValue2)
        ' MaxPage is the count divided by RPP, rounded up. For 23 lines, 23 \ 10 = 2 and 23 / 10 =
        ' 2.3, which are unequal, so the result is 3. For 20 lines both are 2, so it stays 2. For
        ' 0 lines it stays 0, and PrintPage then stops after its first page.
        MaxPage = TotalRecordCnt \ RPP           '총 페이지수
        If TotalRecordCnt \ RPP = TotalRecordCnt / RPP Then
        Else
            MaxPage += 1
        End If
        '-------------------------------------------------------------------------------------------------
        PrtRdr = Nothing
        ' A Nothing reader means the query could not run. The form then stays open with an empty
        ' preview.
        LoadPrintDataReader(PrtRdr, PrintMakeQuery(SendValue2))
        If IsNothing(PrtRdr) Then
            MessageBox.Show("인쇄할 전표가 없습니다. 관리자에게 문의하세요.", "인쇄 오류", MessageBoxButtons.OK)
            Exit Sub
        End If
        ' In preview mode, assigning Document makes the control render every page through
        ' PrintPage, consuming PrtRdr. In direct mode the form prints and closes itself as soon as
        ' it is shown.
        If PrintPreviewType = True Then
            prtPrevewCtrl.Document = prtDoc  '이 문장이 동작시 Document Print 메소드 실행됨.
        Else
            '직접인쇄------------------------------------------------
            ManualPrint()
            '-------------------------------------------------------
            Try
                ' Direct printing has already consumed the reader, so it is closed here. A Nothing
                ' reader raises, and that error is swallowed.
                PrtRdr.Close()
            Catch ex As Exception

            End Try

            ' Load 중에는 닫지 못하므로(Mono) 창이 뜬 뒤 닫기 버튼처럼 닫는다.
            If Not Me.IsHandleCreated Then Me.CreateHandle()
            Me.BeginInvoke(New MethodInvoker(Sub() btnExit_Click(Me, EventArgs.Empty)))
        End If
    End Sub

    Private Sub btnScaleUp_Click(sender As System.Object, e As System.EventArgs) Handles btnScaleUp.Click
        ' Zoom steps by 0.05 and stays below 2.5. At 2.45 the next step would reach 2.5, so it is
        ' refused.
        If prtPrevewCtrl.Zoom + 0.05 >= 2.5 Then
            Exit Sub
        End If
        prtPrevewCtrl.Zoom = prtPrevewCtrl.Zoom + 0.05
    End Sub

    Private Sub btnScaleDown_Click(sender As System.Object, e As System.EventArgs) Handles btnScaleDown.Click
        ' Stops stepping once the result would fall to 0.02 or lower. Starting from 0.8, the
        ' smallest reachable zoom is about 0.05.
        If prtPrevewCtrl.Zoom - 0.05 <= 0.02 Then
            Exit Sub
        End If
        prtPrevewCtrl.Zoom = prtPrevewCtrl.Zoom - 0.05
    End Sub

    Private Sub btnScaleFit_Click(sender As System.Object, e As System.EventArgs) Handles btnScaleFit.Click
        ' A fixed zoom of 0.8, not calculated from the window size.
        prtPrevewCtrl.Zoom = 0.8
    End Sub

    Private Sub btnPrev_Click(sender As System.Object, e As System.EventArgs) Handles btnPrev.Click
        Try
            ' StartPage is zero-based. If the decrement fails, the view falls back to the first
            ' page.
            prtPrevewCtrl.StartPage -= 1
        Catch ex As Exception
            prtPrevewCtrl.StartPage = 0
        End Try
    End Sub

    Private Sub btnNext_Click(sender As System.Object, e As System.EventArgs) Handles btnNext.Click
        Try
            ' If the increment fails, the view jumps to the last page, MaxPage - 1.
            prtPrevewCtrl.StartPage += 1
        Catch ex As Exception
            prtPrevewCtrl.StartPage = MaxPage - 1
        End Try
    End Sub

    Private Sub btnFirst_Click(sender As System.Object, e As System.EventArgs) Handles btnFirst.Click
        prtPrevewCtrl.StartPage = 0
    End Sub

    Private Sub btnLast_Click(sender As System.Object, e As System.EventArgs) Handles btnLast.Click
        ' Converts the one-based page count to a zero-based page index. With three pages this
        ' gives 2.
        prtPrevewCtrl.StartPage = MaxPage - 1
    End Sub

    Private Sub fmPrtPreviewSlipMech_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseWheel
    End Sub

    Private Sub fmPrtPreviewSlipMech_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Plus, Minus, Page Down and Page Up reuse the zoom and paging button handlers.
        Select Case e.KeyCode
            Case Keys.Add
                btnScaleUp_Click(sender, e)
            Case Keys.Subtract
                btnScaleDown_Click(sender, e)
            Case Keys.PageDown
                btnNext_Click(sender, e)
            Case Keys.PageUp
                btnPrev_Click(sender, e)
            Case Keys.Home
            Case Keys.End
        End Select
    End Sub

    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        Try
            PrtRdr.Close()
        Catch ex As Exception

        End Try
        ' 결과를 정해야 모달 창이 끝난다(Mono). 인쇄 버튼도 여기로 닫는다.
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose()
    End Sub

    Private Sub DrawSlipDateNumPageNum(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' CurrentPage has already been incremented by PrintPage, so the second of three pages
        ' shows "(2/3)" in both halves.
        DrawTextString(e, xyArray(70 + UserMargenX, s1LIne + 5 + UserMargenY), xyArray(140 + UserMargenX, s1LIne + 20 + UserMargenY), "(" & CurrentPage & "/" & MaxPage & ")", "굴림체", TextColor, _
                           fontSizeContentText + 4, FontStyle.Regular, ContentAlignment.MiddleLeft, False, LineColorTop, 2.0F, False, True, True, True, True, False)
        DrawTextString(e, xyArray(70 + UserMargenX, s2Line + 5 + UserMargenY), xyArray(140 + UserMargenX, s2Line + 20 + UserMargenY), "(" & CurrentPage & "/" & MaxPage & ")", "굴림체", TextColor, _
                           fontSizeContentText + 4, FontStyle.Regular, ContentAlignment.MiddleLeft, False, LineColorTop, 2.0F, False, True, True, True, True, False)


        ' SendValue1 is drawn as-is in both halves.
        DrawTextString(e, xyArray(150 + UserMargenX, s1LIne + 75 + UserMargenY), xyArray(280 + UserMargenX, s1LIne + 95 + UserMargenY), SendValue1.ToString, "굴림체", TextColor, _
                     fontSizeContentText + 4, FontStyle.Regular, ContentAlignment.MiddleLeft, False, LineColorTop, 2.0F, False, True, True, True, True, False)
        DrawTextString(e, xyArray(150 + UserMargenX, s2Line + 75 + UserMargenY), xyArray(280 + UserMargenX, s2Line + 95 + UserMargenY), SendValue1.ToString, "굴림체", TextColor, _
                     fontSizeContentText + 4, FontStyle.Regular, ContentAlignment.MiddleLeft, False, LineColorTop, 2.0F, False, True, True, True, True, False)

        ' The same slip number that every query in this form filters on.
        DrawTextString(e, xyArray(150 + UserMargenX, s1LIne + 105 + UserMargenY), xyArray(280 + UserMargenX, s1LIne + 125 + UserMargenY), SendValue2.ToString, "굴림체", TextColor, _
                     fontSizeContentText + 2, FontStyle.Regular, ContentAlignment.MiddleLeft, False, LineColorTop, 2.0F, False, True, True, True, True, False)
        DrawTextString(e, xyArray(150 + UserMargenX, s2Line + 105 + UserMargenY), xyArray(280 + UserMargenX, s2Line + 125 + UserMargenY), SendValue2.ToString, "굴림체", TextColor, _
                     fontSizeContentText + 2, FontStyle.Regular, ContentAlignment.MiddleLeft, False, LineColorTop, 2.0F, False, True, True, True, True, False)

    End Sub

    Private Sub DrawSlipHeaderInfo(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal HeaderInfo As tSlipHeader)
        Try
            ' Each field is drawn twice, once at s1LIne and once at s2Line, with both user margins
            ' applied, so the two copies stay 585 units apart.
            DrawTextString(e, xyArray(170 + UserMargenX, s1LIne + 135 + UserMargenY), xyArray(310 + UserMargenX, s1LIne + 155 + UserMargenY), HeaderInfo.사업자번호, "굴림체", TextColor, _
                           fontSizeContentText + 2, FontStyle.Regular, ContentAlignment.MiddleLeft, False, LineColorTop, 2.0F, False, True, True, True, True, False)
            DrawTextString(e, xyArray(170 + UserMargenX, s2Line + 135 + UserMargenY), xyArray(310 + UserMargenX, s2Line + 155 + UserMargenY), HeaderInfo.사업자번호, "굴림체", TextColor, _
                           fontSizeContentText + 2, FontStyle.Regular, ContentAlignment.MiddleLeft, False, LineColorTop, 2.0F, False, True, True, True, True, False)

            DrawTextString(e, xyArray(165 + UserMargenX, s1LIne + 155 + UserMargenY), xyArray(340 + UserMargenX, s1LIne + 175 + UserMargenY), HeaderInfo.상호, "굴림체", TextColor, _
                           fontSizeContentText + 4, FontStyle.Bold, ContentAlignment.MiddleLeft, False, LineColorTop, 1.0F, False, True, True, True, False, False)
            DrawTextString(e, xyArray(165 + UserMargenX, s2Line + 155 + UserMargenY), xyArray(340 + UserMargenX, s2Line + 175 + UserMargenY), HeaderInfo.상호, "굴림체", TextColor, _
                           fontSizeContentText + 4, FontStyle.Bold, ContentAlignment.MiddleLeft, False, LineColorBottom, 1.0F, False, True, True, True, False, False)

            DrawTextString(e, xyArray(350 + UserMargenX, s1LIne + 155 + UserMargenY), xyArray(420 + UserMargenX, s1LIne + 175 + UserMargenY), HeaderInfo.성명, "굴림체", TextColor, _
                           fontSizeContentText + 2, FontStyle.Regular, ContentAlignment.MiddleLeft, False, LineColorTop, 2.0F, False, True, True, True, True, False)
            DrawTextString(e, xyArray(350 + UserMargenX, s2Line + 155 + UserMargenY), xyArray(420 + UserMargenX, s2Line + 175 + UserMargenY), HeaderInfo.성명, "굴림체", TextColor, _
                           fontSizeContentText + 2, FontStyle.Regular, ContentAlignment.MiddleLeft, False, LineColorTop, 2.0F, False, True, True, True, True, False)

            DrawTextString(e, xyArray(165 + UserMargenX, s1LIne + 177 + UserMargenY), xyArray(500 + UserMargenX, s1LIne + 204 + UserMargenY), HeaderInfo.주소, "굴림체", TextColor, _
                           fontSizeContentText, FontStyle.Regular, ContentAlignment.MiddleLeft, False, LineColorTop, 2.0F, False, True, True, True, True, False)
            DrawTextString(e, xyArray(165 + UserMargenX, s2Line + 177 + UserMargenY), xyArray(500 + UserMargenX, s2Line + 204 + UserMargenY), HeaderInfo.주소, "굴림체", TextColor, _
                           fontSizeContentText, FontStyle.Regular, ContentAlignment.MiddleLeft, False, LineColorTop, 1.0F, False, True, True, True, True, False)

            DrawTextString(e, xyArray(165 + UserMargenX, s1LIne + 205 + UserMargenY), xyArray(310 + UserMargenX, s1LIne + 225 + UserMargenY), HeaderInfo.전화, "굴림체", TextColor, _
                           fontSizeContentText, FontStyle.Regular, ContentAlignment.MiddleLeft, False, LineColorTop, 2.0F, False, True, True, True, True, False)
            DrawTextString(e, xyArray(165 + UserMargenX, s2Line + 205 + UserMargenY), xyArray(310 + UserMargenX, s2Line + 225 + UserMargenY), HeaderInfo.전화, "굴림체", TextColor, _
                           fontSizeContentText, FontStyle.Regular, ContentAlignment.MiddleLeft, False, LineColorTop, 2.0F, False, True, True, True, True, False)

            DrawTextString(e, xyArray(350 + UserMargenX, s1LIne + 205 + UserMargenY), xyArray(495 + UserMargenX, s1LIne + 225 + UserMargenY), HeaderInfo.팩스, "굴림체", TextColor, _
                           fontSizeContentText, FontStyle.Regular, ContentAlignment.MiddleLeft, False, LineColorTop, 2.0F, False, True, True, True, True, False)
            DrawTextString(e, xyArray(350 + UserMargenX, s2Line + 205 + UserMargenY), xyArray(495 + UserMargenX, s2Line + 225 + UserMargenY), HeaderInfo.팩스, "굴림체", TextColor, _
                           fontSizeContentText, FontStyle.Regular, ContentAlignment.MiddleLeft, False, LineColorTop, 2.0F, False, True, True, True, True, False)

            '전표합계인쇄명령...
            If (Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_MECH_PRINT합계", "0") = "1") Then
                ' Drawn only when the registry flag SLIP_MECH_PRINT합계 is "1", which is off by
                ' default. A total of 1234567 is shown as "\1,234,567원".
                DrawTextString(e, xyArray(400 + UserMargenX, s1LIne + 500 + UserMargenY), xyArray(570 + UserMargenX, s1LIne + 520 + UserMargenY), "\" + Format(HeaderInfo.전표합계, "#,##0") + "원", "굴림체", TextColor, _
                       fontSizeContentText + 4, FontStyle.Bold, ContentAlignment.BottomRight, False, LineColorTop, 1.0F, False, False, True, False, False, False)
                DrawTextString(e, xyArray(400 + UserMargenX, s2Line + 500 + UserMargenY), xyArray(570 + UserMargenX, s2Line + 520 + UserMargenY), "\" + Format(HeaderInfo.전표합계, "#,##0") + "원", "굴림체", TextColor, _
                               fontSizeContentText + 4, FontStyle.Bold, ContentAlignment.BottomRight, False, LineColorTop, 1.0F, False, False, True, False, False, False)

            End If

            ' The remark box is drawn only when the remark is not empty. A header left as Nothing
            ' after a failed load counts as empty.
            If Not HeaderInfo.전표비고 = "" Then
                DrawTextString(e, xyArray(535 + UserMargenX, s1LIne + 30 + UserMargenY), xyArray(785 + UserMargenX, s1LIne + 120 + UserMargenY), HeaderInfo.전표비고, "굴림체", TextColor, _
                           fontSizeContentText + 1, FontStyle.Regular, ContentAlignment.MiddleLeft, False, Color.Black, 1.0F, False, True, True, True, True, False)
                DrawTextString(e, xyArray(535 + UserMargenX, s2Line + 30 + UserMargenY), xyArray(785 + UserMargenX, s2Line + 120 + UserMargenY), HeaderInfo.전표비고, "굴림체", TextColor, _
                           fontSizeContentText + 1, FontStyle.Regular, ContentAlignment.MiddleLeft, False, Color.Black, 1.0F, False, True, True, True, True, False)
            End If
        Catch ex As Exception

            ' A failure while drawing the header is reported and swallowed, so PrintPage still
            ' goes on to the detail lines.
            MessageBox.Show("인쇄중 오류가 발생했습니다." + vbCrLf + ex.Message, "인쇄오류", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Debug.Print(ex.Message)
        End Try

    End Sub

    Private Sub DrawSlipDetailLine(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal DetailInfo As tSlipDetail, ByVal lpCnt As Integer)
        ' Rows are 22 units apart. Row 3 of the top half spans y = 4 + 255 + 66 = 325 to 347, and
        ' the same row in the bottom half spans 910 to 932, both before UserMargenY is added.
        Dim lnHt As Integer = 22
        DrawTextString(e, xyArray(100 + UserMargenX, s1LIne + 255 + (lpCnt * lnHt) + UserMargenY), xyArray(350 + UserMargenX, s1LIne + 255 + lnHt + (lpCnt * lnHt) + UserMargenY), DetailInfo.품명, "굴림체", TextColor, _
                       fontSizeContentText, FontStyle.Regular, ContentAlignment.MiddleLeft, False, LineColorTop, 1.0F, False, True, True, True, True, False)
        DrawTextString(e, xyArray(100 + UserMargenX, s2Line + 255 + (lpCnt * lnHt) + UserMargenY), xyArray(350 + UserMargenX, s2Line + 255 + lnHt + (lpCnt * lnHt) + UserMargenY), DetailInfo.품명, "굴림체", TextColor, _
                       fontSizeContentText, FontStyle.Regular, ContentAlignment.MiddleLeft, False, LineColorTop, 1.0F, False, True, True, True, True, False)

        ' Must match the flag PrintMakeQuery tested when it built the query. If the flag is off,
        ' the column arrives empty and its box is not drawn at all.
        If (Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_MECH_PRINT박스인쇄", "0") = "1") Then
            DrawTextString(e, xyArray(350 + UserMargenX, s1LIne + 255 + (lpCnt * lnHt) + UserMargenY), xyArray(410 + UserMargenX, s1LIne + 255 + lnHt + (lpCnt * lnHt) + UserMargenY), DetailInfo.박스수량, "굴림체", TextColor, _
                           fontSizeContentText, FontStyle.Regular, ContentAlignment.MiddleRight, False, LineColorTop, 1.0F, False, True, True, True, True, False)
            DrawTextString(e, xyArray(350 + UserMargenX, s2Line + 255 + (lpCnt * lnHt) + UserMargenY), xyArray(410 + UserMargenX, s2Line + 255 + lnHt + (lpCnt * lnHt) + UserMargenY), DetailInfo.박스수량, "굴림체", TextColor, _
                           fontSizeContentText, FontStyle.Regular, ContentAlignment.MiddleRight, False, LineColorTop, 1.0F, False, True, True, True, True, False)

            If (Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_MECH_PRINT박스잔량인쇄", "0") = "1") Then

            End If
        End If

        ' The format shows quantities with thousands separators and no decimals, so 1500 prints as
        ' "1,500". The bottom copy's box starts at x = 420, narrower than the top copy's 410.
        DrawTextString(e, xyArray(410 + UserMargenX, s1LIne + 255 + (lpCnt * lnHt) + UserMargenY), xyArray(470 + UserMargenX, s1LIne + 255 + lnHt + (lpCnt * lnHt) + UserMargenY), Format(DetailInfo.낱개수량, "#,##0"), "굴림체", TextColor, _
                           fontSizeContentText, FontStyle.Regular, ContentAlignment.MiddleRight, False, LineColorTop, 1.0F, False, True, True, True, True, False)
        DrawTextString(e, xyArray(420 + UserMargenX, s2Line + 255 + (lpCnt * lnHt) + UserMargenY), xyArray(470 + UserMargenX, s2Line + 255 + lnHt + (lpCnt * lnHt) + UserMargenY), Format(DetailInfo.낱개수량, "#,##0"), "굴림체", TextColor, _
                           fontSizeContentText, FontStyle.Regular, ContentAlignment.MiddleRight, False, LineColorTop, 1.0F, False, True, True, True, True, False)

        ' Unit price and, below, subtotal are drawn only when their registry flags are "1", which
        ' is off by default.
        If (Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_MECH_PRINT단가", "0") = "1") Then
            DrawTextString(e, xyArray(470 + UserMargenX, s1LIne + 255 + (lpCnt * lnHt) + UserMargenY), xyArray(535 + UserMargenX, s1LIne + 255 + lnHt + (lpCnt * lnHt) + UserMargenY), Format(DetailInfo.단가, "#,##0"), "굴림체", TextColor, _
                           fontSizeContentText, FontStyle.Regular, ContentAlignment.MiddleRight, False, LineColorTop, 1.0F, False, True, True, True, True, False)
            DrawTextString(e, xyArray(470 + UserMargenX, s2Line + 255 + (lpCnt * lnHt) + UserMargenY), xyArray(535 + UserMargenX, s2Line + 255 + lnHt + (lpCnt * lnHt) + UserMargenY), Format(DetailInfo.단가, "#,##0"), "굴림체", TextColor, _
                           fontSizeContentText, FontStyle.Regular, ContentAlignment.MiddleRight, False, LineColorTop, 1.0F, False, True, True, True, True, False)
        End If

        If (Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_MECH_PRINT소계", "0") = "1") Then
            DrawTextString(e, xyArray(535 + UserMargenX, s1LIne + 255 + (lpCnt * lnHt) + UserMargenY), xyArray(630 + UserMargenX, s1LIne + 255 + lnHt + (lpCnt * lnHt) + UserMargenY), Format(DetailInfo.소계, "#,##0"), "굴림체", TextColor, _
                           fontSizeContentText, FontStyle.Regular, ContentAlignment.MiddleRight, False, LineColorTop, 1.0F, False, True, True, True, True, False)
            DrawTextString(e, xyArray(535 + UserMargenX, s2Line + 255 + (lpCnt * lnHt) + UserMargenY), xyArray(630 + UserMargenX, s2Line + 255 + lnHt + (lpCnt * lnHt) + UserMargenY), Format(DetailInfo.소계, "#,##0"), "굴림체", TextColor, _
                           fontSizeContentText, FontStyle.Regular, ContentAlignment.MiddleRight, False, LineColorTop, 1.0F, False, True, True, True, True, False)
        End If

        ' The remark column runs from x = 632 to 800 plus UserMargenX, so it inherits the same
        ' margin limit as the other right-edge boxes.
        DrawTextString(e, xyArray(632 + UserMargenX, s1LIne + 255 + (lpCnt * lnHt) + UserMargenY), xyArray(MaxX820 - 20 + UserMargenX, s1LIne + 255 + lnHt + (lpCnt * lnHt) + UserMargenY), DetailInfo.품목비고, "굴림체", TextColor, _
                       fontSizeContentText, FontStyle.Regular, ContentAlignment.MiddleLeft, False, LineColorTop, 1.0F, False, True, True, True, True, False)
        DrawTextString(e, xyArray(632 + UserMargenX, s2Line + 255 + (lpCnt * lnHt) + UserMargenY), xyArray(MaxX820 - 20 + UserMargenX, s2Line + 255 + lnHt + (lpCnt * lnHt) + UserMargenY), DetailInfo.품목비고, "굴림체", TextColor, _
                       fontSizeContentText, FontStyle.Regular, ContentAlignment.MiddleLeft, False, LineColorTop, 1.0F, False, True, True, True, True, False)

    End Sub


    Private Sub prtDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles prtDoc.PrintPage
        Dim lnHt As Integer = 5
        Dim i As Integer
        Dim g As Graphics = e.Graphics
        ' Incremented before drawing, so the first page is numbered 1. ManualPrint resets it to 0
        ' before a second pass.
        CurrentPage += 1

        '매출전표----------------------------------------
        Try
            '전표번호 출력
            DrawSlipDateNumPageNum(sender, e)
            '전표헤더 출력
            DrawSlipHeaderInfo(sender, e, SlipHeader)
            '전표 내역 출력
            For i = 0 To RPP - 1
                Try
                    If PrtRdr.HasRows Then
                        PrtRdr.Read()
                        SlipDetail.품명 = PrtRdr("품명")
                        SlipDetail.박스수량 = PrtRdr("박스수량")
                        SlipDetail.낱개수량 = PrtRdr("낱개수량")
                        SlipDetail.단가 = PrtRdr("단가")
                        SlipDetail.소계 = PrtRdr("소계")
                        SlipDetail.품목비고 = PrtRdr("품목비고").ToString
                        ' i is the slot on this page, 0 to RPP - 1, which gives the row's vertical
                        ' position.
                        DrawSlipDetailLine(sender, e, SlipDetail, i)
                    End If
                Catch ex As Exception
                    ' A failure on one row is only logged. That row's slot stays empty and the
                    ' loop moves on to the next slot.
                    Debug.Print(ex.Message)
                End Try
            Next
            ' Page output stops when the counter reaches MaxPage, not when the reader runs out.
            ' With MaxPage 0, exactly one page is produced.
            If CurrentPage >= MaxPage Then
                e.HasMorePages = False
            Else
                e.HasMorePages = True
            End If
        Catch ex As Exception
            MessageBox.Show("에러 : " + ex.Message, "출력 에러", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub prtDoc_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles prtDoc.EndPrint
        ' Sends the preview back to its first page once rendering is done.
        prtPrevewCtrl.StartPage = 0

    End Sub

End Class
