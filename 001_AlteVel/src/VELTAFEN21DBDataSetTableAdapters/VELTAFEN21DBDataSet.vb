Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class VELTAFEN21DBDataSet
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Holds the 품목코드 table object. It is Nothing until InitClass runs inside the constructor.
    ''' After that, the same instance sits at Tables(0), so rows reached through the 품목코드 property
    ''' and through Tables("품목코드") are the same rows.
    ''' </summary>
    Private table품목코드 As 품목코드DataTable
    
    ''' <summary>
    ''' Holds the 월간처리완료QC table, at Tables index 1. Its 40 columns resemble those of 미처리QC but are
    ''' not in the same order, so any copying between the two tables has to match columns by name
    ''' rather than by ordinal.
    ''' </summary>
    Private table월간처리완료QC As 월간처리완료QCDataTable
    
    ''' <summary>
    ''' Holds the 미처리QC table, at Tables index 2. InitClass assigns it exactly once, so a reference
    ''' taken from the property during construction and one taken later point to the same object.
    ''' </summary>
    Private table미처리QC As 미처리QCDataTable
    
    ''' <summary>
    ''' Holds the 사용자검색 table, at Tables index 3. It is one of the smallest multi-column tables
    ''' here, with three String columns.
    ''' </summary>
    Private table사용자검색 As 사용자검색DataTable
    
    ''' <summary>
    ''' Holds the 계정목록 table, at Tables index 4. It is the first of eight tables whose InitClass
    ''' adds a single String column: 계정목록, 그룹목록, 아이템목록, 구분1목록, 구분2목록, 구분3목록, QCAS_불량유형 and
    ''' QCAS_처리방법.
    ''' </summary>
    Private table계정목록 As 계정목록DataTable
    
    ''' <summary>
    ''' Holds the 그룹목록 table, at Tables index 5. Its one column, 그룹명, is the only column it has, so
    ''' row(0) and row("그룹명") read the same value.
    ''' </summary>
    Private table그룹목록 As 그룹목록DataTable
    
    ''' <summary>
    ''' Holds the 아이템목록 table, at Tables index 6. Like the other single-column lists, it is filled
    ''' and read only through the DataRow indexer, since its row class adds no members here.
    ''' </summary>
    Private table아이템목록 As 아이템목록DataTable
    
    ''' <summary>
    ''' Holds the 구분1목록 table, at Tables index 7. Its only column is named 구분1, the same name as a
    ''' column of 품목코드, but the two tables are separate objects and no relation ties them in
    ''' InitClass.
    ''' </summary>
    Private table구분1목록 As 구분1목록DataTable
    
    ''' <summary>
    ''' Holds the 구분2목록 table, at Tables index 8. It has the same shape as 구분1목록 and 구분3목록: one
    ''' String column named after the table's own prefix.
    ''' </summary>
    Private table구분2목록 As 구분2목록DataTable
    
    ''' <summary>
    ''' Holds the 구분3목록 table, at Tables index 9. It is the last of the three parallel 구분 list
    ''' tables, which are added to Tables one after another.
    ''' </summary>
    Private table구분3목록 As 구분3목록DataTable
    
    ''' <summary>
    ''' Holds the QCAS_불량유형 table, at Tables index 10. Its single column 불량유형 is a String, so any
    ''' text value is accepted and no list of allowed values is enforced by the column.
    ''' </summary>
    Private tableQCAS_불량유형 As QCAS_불량유형DataTable
    
    ''' <summary>
    ''' Holds the QCAS_처리방법 table, at Tables index 11. Its single String column is AS처리방법유형, while
    ''' the QC tables carry a differently named column AS처리방법.
    ''' </summary>
    Private tableQCAS_처리방법 As QCAS_처리방법DataTable
    
    ''' <summary>
    ''' Holds the 현장 table, at Tables index 12. It is the only table in this DataSet whose first
    ''' column, 현장ID, is typed Integer.
    ''' </summary>
    Private table현장 As 현장DataTable
    
    ''' <summary>
    ''' Holds the ClientInfoList_Mech table, at Tables index 13. Its 22 columns include two Decimal
    ''' columns (할인율 and Vat) and one Date column (업체등록일); the rest are String.
    ''' </summary>
    Private tableClientInfoList_Mech As ClientInfoList_MechDataTable
    
    ''' <summary>
    ''' Holds the ClientInfoList_Meip table, at Tables index 14. All 15 of its columns are String,
    ''' including 부가세, unlike the Decimal Vat column of ClientInfoList_Mech.
    ''' </summary>
    Private tableClientInfoList_Meip As ClientInfoList_MeipDataTable
    
    ''' <summary>
    ''' Holds the 미수금 table, at Tables index 15. It has one Decimal column named MISU, the same name
    ''' and type used by 미지급, so only the table name tells the two apart.
    ''' </summary>
    Private table미수금 As 미수금DataTable
    
    ''' <summary>
    ''' Holds the 미지급 table, at Tables index 16. Its shape is identical to 미수금, so code that reads
    ''' MISU must pick the right table through its property or Tables name.
    ''' </summary>
    Private table미지급 As 미지급DataTable
    
    ''' <summary>
    ''' Holds the 일매출리스트 table, at Tables index 17. Its first column, 전표번호, carries the same name as
    ''' the first column of 매출디테일, which sits right after it in Tables.
    ''' </summary>
    Private table일매출리스트 As 일매출리스트DataTable
    
    ''' <summary>
    ''' Holds the 매출디테일 table, at Tables index 18. Its rows pair 전표번호 with an Integer subkey, so one
    ''' 전표번호 value can appear on several rows.
    ''' </summary>
    Private table매출디테일 As 매출디테일DataTable
    
    ''' <summary>
    ''' Holds the 매출공제일리스트 table, at Tables index 19. Its eight columns match 매입공제일리스트 exactly in
    ''' name, type and order.
    ''' </summary>
    Private table매출공제일리스트 As 매출공제일리스트DataTable
    
    ''' <summary>
    ''' Holds the 매입공제일리스트 table, at Tables index 20. Because its columns match 매출공제일리스트 one for
    ''' one, rows can be moved between the two by ordinal without shifting.
    ''' </summary>
    Private table매입공제일리스트 As 매입공제일리스트DataTable
    
    ''' <summary>
    ''' Holds the 일안정기사용리스트 table, at Tables index 21. Its three String columns are 전표번호, 부서ID and
    ''' 부서명, the same last three names used by 일생산완료리스트.
    ''' </summary>
    Private table일안정기사용리스트 As 일안정기사용리스트DataTable
    
    ''' <summary>
    ''' Holds the 일구매리스트 table, at Tables index 22. Its four String columns place 업체코드 before 업체명,
    ''' the reverse of the order used in 일매출리스트.
    ''' </summary>
    Private table일구매리스트 As 일구매리스트DataTable
    
    ''' <summary>
    ''' Holds the 구매디테일 table, at Tables index 23. It follows the 전표번호 plus subkey layout of 매출디테일
    ''' but has no 특징 column and a single 비고 column instead of two remark columns.
    ''' </summary>
    Private table구매디테일 As 구매디테일DataTable
    
    ''' <summary>
    ''' Holds the 일생산의뢰리스트 table, at Tables index 24. All seven of its columns are String, including
    ''' 납기, so that value is kept as text rather than as a Date.
    ''' </summary>
    Private table일생산의뢰리스트 As 일생산의뢰리스트DataTable
    
    ''' <summary>
    ''' Holds the 생산의뢰디테일 table, at Tables index 25. It has six columns and, unlike 매출디테일 and 구매디테일,
    ''' no price or subtotal column.
    ''' </summary>
    Private table생산의뢰디테일 As 생산의뢰디테일DataTable
    
    ''' <summary>
    ''' Holds the 일생산완료리스트 table, at Tables index 26. It carries both its own 전표번호 and a 생산의뢰전표번호
    ''' column, both String.
    ''' </summary>
    Private table일생산완료리스트 As 일생산완료리스트DataTable
    
    ''' <summary>
    ''' Holds the 생산완료디테일 table, at Tables index 27. Its rows hold two Integer quantities, 의뢰량 and
    ''' 생산량, side by side.
    ''' </summary>
    Private table생산완료디테일 As 생산완료디테일DataTable
    
    ''' <summary>
    ''' Holds the 월간일별매출현황 table, at Tables index 28. Its first column is a Date named 일자, unlike
    ''' the String 전표번호 first column of the daily list tables.
    ''' </summary>
    Private table월간일별매출현황 As 월간일별매출현황DataTable
    
    ''' <summary>
    ''' Holds the 월간일별구매현황 table, at Tables index 29. Its four columns have the same names and types
    ''' as 월간일별매출현황.
    ''' </summary>
    Private table월간일별구매현황 As 월간일별구매현황DataTable
    
    ''' <summary>
    ''' Holds the 월간일별생산의뢰현황 table, at Tables index 30. It has the 일자, 전표수 and 수량 columns of the
    ''' other monthly tables but no 금액 column.
    ''' </summary>
    Private table월간일별생산의뢰현황 As 월간일별생산의뢰현황DataTable
    
    ''' <summary>
    ''' Holds the 월간일별생산완료현황 table, the last one added, at Tables index 31. It replaces the single
    ''' 수량 column of its siblings with two Decimal columns, 의뢰량 and 생산량.
    ''' </summary>
    Private table월간일별생산완료현황 As 월간일별생산완료현황DataTable
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Public Sub New()
        ' The base DataSet constructor leaves an empty DataSet with no tables. Everything this
        ' class exposes is built afterwards by InitClass.
        MyBase.New
        ' DataSet.BeginInit marks initialization as in progress. Work that depends on the finished
        ' set of tables is then deferred until the matching EndInit.
        Me.BeginInit
        ' Builds and registers all 32 tables and fills every table field. It must run before any
        ' property is read, otherwise the properties would return Nothing.
        Me.InitClass
        ' EndInit closes the bracket opened by BeginInit. The DataSet is fully usable only after
        ' this call, and callers get it in that state because it runs inside the constructor.
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property 품목코드() As 품목코드DataTable
        Get
            ' Returns the field itself rather than a new table, so changes made through this
            ' reference show up in Tables(0). The Browsable(false) attribute hides the property
            ' from a designer property grid. DesignerSerializationVisibility.Content tells a
            ' designer to persist the table's contents, not the reference.
            Return Me.table품목코드
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property 월간처리완료QC() As 월간처리완료QCDataTable
        Get
            ' Returns the 월간처리완료QC instance registered at Tables(1). Its rows are typed as
            ' 월간처리완료QCRow, and column values are read through the DataRow indexer, for example
            ' row("처리비용").
            Return Me.table월간처리완료QC
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property 미처리QC() As 미처리QCDataTable
        Get
            ' Returns the 미처리QC instance at Tables(2). Since its column ordinals differ from
            ' 월간처리완료QC for positions 1 to 27, index-based reads written for one table give other
            ' columns when used on the other.
            Return Me.table미처리QC
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property 사용자검색() As 사용자검색DataTable
        Get
            ' Returns the 사용자검색 instance at Tables(3). It exposes the three String columns 사원ID,
            ' 사원명 and 현재상태.
            Return Me.table사용자검색
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property 계정목록() As 계정목록DataTable
        Get
            ' Returns the 계정목록 instance at Tables(4). Enumerating it with For Each yields 계정목록Row
            ' objects, because the table derives from TypedTableBase(Of 계정목록Row).
            Return Me.table계정목록
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property 그룹목록() As 그룹목록DataTable
        Get
            ' Returns the 그룹목록 instance at Tables(5). Its rows can be queried with LINQ directly,
            ' because TypedTableBase implements IEnumerable(Of 그룹목록Row).
            Return Me.table그룹목록
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property 아이템목록() As 아이템목록DataTable
        Get
            ' Returns the 아이템목록 instance at Tables(6). Reading this property before the
            ' constructor has finished is the only way to see Nothing, since InitClass sets the
            ' field during construction.
            Return Me.table아이템목록
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property 구분1목록() As 구분1목록DataTable
        Get
            ' Returns the 구분1목록 instance at Tables(7). Its one column, 구분1, is at ordinal 0.
            Return Me.table구분1목록
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property 구분2목록() As 구분2목록DataTable
        Get
            ' Returns the 구분2목록 instance at Tables(8). Its shape is the same as the neighbouring
            ' 구분1목록 and 구분3목록.
            Return Me.table구분2목록
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property 구분3목록() As 구분3목록DataTable
        Get
            ' Returns the 구분3목록 instance at Tables(9), the last of the three 구분 lists.
            Return Me.table구분3목록
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property QCAS_불량유형() As QCAS_불량유형DataTable
        Get
            ' Returns the QCAS_불량유형 instance at Tables(10). Its one String column is 불량유형.
            Return Me.tableQCAS_불량유형
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property QCAS_처리방법() As QCAS_처리방법DataTable
        Get
            ' Returns the QCAS_처리방법 instance at Tables(11). Its one String column is AS처리방법유형.
            Return Me.tableQCAS_처리방법
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property 현장() As 현장DataTable
        Get
            ' Returns the 현장 instance at Tables(12). Its Integer 현장ID column accepts values from
            ' -2,147,483,648 to 2,147,483,647 or DBNull.
            Return Me.table현장
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ClientInfoList_Mech() As ClientInfoList_MechDataTable
        Get
            ' Returns the ClientInfoList_Mech instance at Tables(13). Its partner code column is
            ' spelled 업체code, so lookups written for the 업체코드 column of other tables do not find
            ' it here.
            Return Me.tableClientInfoList_Mech
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ClientInfoList_Meip() As ClientInfoList_MeipDataTable
        Get
            ' Returns the ClientInfoList_Meip instance at Tables(14). Its partner code column is
            ' 업체코드 and its phone column is 전화번호, where ClientInfoList_Mech uses 업체code and 전화.
            Return Me.tableClientInfoList_Meip
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property 미수금() As 미수금DataTable
        Get
            ' Returns the 미수금 instance at Tables(15). Its single row value is read as row("MISU")
            ' and is a Decimal when not DBNull.
            Return Me.table미수금
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property 미지급() As 미지급DataTable
        Get
            ' Returns the 미지급 instance at Tables(16). It is a separate table object from 미수금 even
            ' though both hold one Decimal MISU column.
            Return Me.table미지급
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property 일매출리스트() As 일매출리스트DataTable
        Get
            ' Returns the 일매출리스트 instance at Tables(17). Its nine columns are all String.
            Return Me.table일매출리스트
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property 매출디테일() As 매출디테일DataTable
        Get
            ' Returns the 매출디테일 instance at Tables(18). No DataRelation is declared between it and
            ' 일매출리스트 in InitClass, so GetChildRows cannot be used to move from a list row to its
            ' detail rows.
            Return Me.table매출디테일
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property 매출공제일리스트() As 매출공제일리스트DataTable
        Get
            ' Returns the 매출공제일리스트 instance at Tables(19). Its Decimal 공제액 column is the only
            ' numeric column in the table.
            Return Me.table매출공제일리스트
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property 매입공제일리스트() As 매입공제일리스트DataTable
        Get
            ' Returns the 매입공제일리스트 instance at Tables(20). It uses the same eight columns as
            ' 매출공제일리스트, including one named 매출처코드.
            Return Me.table매입공제일리스트
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property 일안정기사용리스트() As 일안정기사용리스트DataTable
        Get
            ' Returns the 일안정기사용리스트 instance at Tables(21). It has three String columns.
            Return Me.table일안정기사용리스트
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property 일구매리스트() As 일구매리스트DataTable
        Get
            ' Returns the 일구매리스트 instance at Tables(22). It has four String columns.
            Return Me.table일구매리스트
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property 구매디테일() As 구매디테일DataTable
        Get
            ' Returns the 구매디테일 instance at Tables(23). Its detail layout pairs 전표번호 with the
            ' Integer subkey.
            Return Me.table구매디테일
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property 일생산의뢰리스트() As 일생산의뢰리스트DataTable
        Get
            ' Returns the 일생산의뢰리스트 instance at Tables(24). Its column 담당자/TEL contains a slash,
            ' which matters in filter expressions and XML names.
            Return Me.table일생산의뢰리스트
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property 생산의뢰디테일() As 생산의뢰디테일DataTable
        Get
            ' Returns the 생산의뢰디테일 instance at Tables(25). It has six columns, two of them Integer:
            ' subkey and 수량.
            Return Me.table생산의뢰디테일
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property 일생산완료리스트() As 일생산완료리스트DataTable
        Get
            ' Returns the 일생산완료리스트 instance at Tables(26). All four of its columns are String.
            Return Me.table일생산완료리스트
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property 생산완료디테일() As 생산완료디테일DataTable
        Get
            ' Returns the 생산완료디테일 instance at Tables(27). It holds the Integer pair 의뢰량 and 생산량
            ' per row.
            Return Me.table생산완료디테일
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property 월간일별매출현황() As 월간일별매출현황DataTable
        Get
            ' Returns the 월간일별매출현황 instance at Tables(28). Its 수량 and 금액 are Decimal, so large
            ' values that would not fit an Integer column are stored without error.
            Return Me.table월간일별매출현황
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property 월간일별구매현황() As 월간일별구매현황DataTable
        Get
            ' Returns the 월간일별구매현황 instance at Tables(29). Its columns mirror 월간일별매출현황 exactly.
            Return Me.table월간일별구매현황
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property 월간일별생산의뢰현황() As 월간일별생산의뢰현황DataTable
        Get
            ' Returns the 월간일별생산의뢰현황 instance at Tables(30). It has three columns, one fewer than
            ' its monthly siblings.
            Return Me.table월간일별생산의뢰현황
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property 월간일별생산완료현황() As 월간일별생산완료현황DataTable
        Get
            ' Returns the 월간일별생산완료현황 instance at Tables(31). This is the last table registered by
            ' InitClass.
            Return Me.table월간일별생산완료현황
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Sub InitClass()
        ' DataSetName becomes the root element name when the DataSet is written as XML and the
        ' name used in its schema.
        Me.DataSetName = "VELTAFEN21DBDataSet"
        ' An empty Prefix means elements are written in the default namespace without a prefix
        ' such as p:.
        Me.Prefix = ""
        ' This namespace string qualifies the XML the DataSet writes and reads. XML read with
        ' ReadXml only matches these tables when its elements use the same namespace.
        Me.Namespace = "http://tempuri.org/VELTAFEN21DBDataSet.xsd"
        ' With EnforceConstraints True, any unique or foreign-key constraint on the tables is
        ' checked as rows change. The column setup below declares no keys, so duplicate values,
        ' such as two rows with the same 전표번호, are accepted.
        Me.EnforceConstraints = true
        ' IncludeSchema makes ISerializable-based serialization carry the schema with the data. A
        ' receiver can then rebuild all 32 tables and their columns without relying on its own
        ' copy of the class.
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        ' Each table is constructed first, which runs its own BeginInit, InitClass and EndInit and
        ' sets its TableName. Only then is it added, so the name used for Tables lookups is
        ' already in place.
        Me.table품목코드 = New 품목코드DataTable()
        ' Adding makes this DataSet the table's owner and places it at index 0. Tables.Add raises
        ' DuplicateNameException if a table with the same name and namespace is already present,
        ' so each TableName here must stay distinct.
        MyBase.Tables.Add(Me.table품목코드)
        Me.table월간처리완료QC = New 월간처리완료QCDataTable()
        ' Now at index 1. The add order fixes the index of every table, so code that uses
        ' Tables(n) depends on this sequence staying unchanged.
        MyBase.Tables.Add(Me.table월간처리완료QC)
        Me.table미처리QC = New 미처리QCDataTable()
        ' 미처리QC lands at index 2, immediately after the table whose columns it most resembles.
        MyBase.Tables.Add(Me.table미처리QC)
        Me.table사용자검색 = New 사용자검색DataTable()
        ' 사용자검색 becomes index 3.
        MyBase.Tables.Add(Me.table사용자검색)
        Me.table계정목록 = New 계정목록DataTable()
        ' 계정목록 becomes index 4, the first of the single-column list tables.
        MyBase.Tables.Add(Me.table계정목록)
        Me.table그룹목록 = New 그룹목록DataTable()
        MyBase.Tables.Add(Me.table그룹목록)
        Me.table아이템목록 = New 아이템목록DataTable()
        MyBase.Tables.Add(Me.table아이템목록)
        Me.table구분1목록 = New 구분1목록DataTable()
        MyBase.Tables.Add(Me.table구분1목록)
        Me.table구분2목록 = New 구분2목록DataTable()
        MyBase.Tables.Add(Me.table구분2목록)
        Me.table구분3목록 = New 구분3목록DataTable()
        ' 구분3목록 becomes index 9, closing the run of six single-column lists that started at index
        ' 4.
        MyBase.Tables.Add(Me.table구분3목록)
        Me.tableQCAS_불량유형 = New QCAS_불량유형DataTable()
        MyBase.Tables.Add(Me.tableQCAS_불량유형)
        Me.tableQCAS_처리방법 = New QCAS_처리방법DataTable()
        ' QCAS_처리방법 becomes index 11, following QCAS_불량유형 at 10.
        MyBase.Tables.Add(Me.tableQCAS_처리방법)
        Me.table현장 = New 현장DataTable()
        ' 현장 becomes index 12.
        MyBase.Tables.Add(Me.table현장)
        Me.tableClientInfoList_Mech = New ClientInfoList_MechDataTable()
        ' ClientInfoList_Mech becomes index 13.
        MyBase.Tables.Add(Me.tableClientInfoList_Mech)
        Me.tableClientInfoList_Meip = New ClientInfoList_MeipDataTable()
        ' ClientInfoList_Meip becomes index 14.
        MyBase.Tables.Add(Me.tableClientInfoList_Meip)
        Me.table미수금 = New 미수금DataTable()
        ' 미수금 becomes index 15. Although 미지급 has identical columns, the two have different
        ' TableName values, so Add does not reject either as a duplicate.
        MyBase.Tables.Add(Me.table미수금)
        Me.table미지급 = New 미지급DataTable()
        MyBase.Tables.Add(Me.table미지급)
        Me.table일매출리스트 = New 일매출리스트DataTable()
        ' 일매출리스트 becomes index 17, and its detail table follows at 18.
        MyBase.Tables.Add(Me.table일매출리스트)
        Me.table매출디테일 = New 매출디테일DataTable()
        MyBase.Tables.Add(Me.table매출디테일)
        Me.table매출공제일리스트 = New 매출공제일리스트DataTable()
        MyBase.Tables.Add(Me.table매출공제일리스트)
        Me.table매입공제일리스트 = New 매입공제일리스트DataTable()
        ' 매입공제일리스트 becomes index 20.
        MyBase.Tables.Add(Me.table매입공제일리스트)
        Me.table일안정기사용리스트 = New 일안정기사용리스트DataTable()
        MyBase.Tables.Add(Me.table일안정기사용리스트)
        Me.table일구매리스트 = New 일구매리스트DataTable()
        MyBase.Tables.Add(Me.table일구매리스트)
        Me.table구매디테일 = New 구매디테일DataTable()
        ' 구매디테일 becomes index 23, right after its list table 일구매리스트 at 22.
        MyBase.Tables.Add(Me.table구매디테일)
        Me.table일생산의뢰리스트 = New 일생산의뢰리스트DataTable()
        MyBase.Tables.Add(Me.table일생산의뢰리스트)
        Me.table생산의뢰디테일 = New 생산의뢰디테일DataTable()
        MyBase.Tables.Add(Me.table생산의뢰디테일)
        Me.table일생산완료리스트 = New 일생산완료리스트DataTable()
        MyBase.Tables.Add(Me.table일생산완료리스트)
        Me.table생산완료디테일 = New 생산완료디테일DataTable()
        ' 생산완료디테일 becomes index 27, closing the four production list and detail tables at 24 to
        ' 27.
        MyBase.Tables.Add(Me.table생산완료디테일)
        Me.table월간일별매출현황 = New 월간일별매출현황DataTable()
        ' 월간일별매출현황 becomes index 28, starting the four monthly tables.
        MyBase.Tables.Add(Me.table월간일별매출현황)
        Me.table월간일별구매현황 = New 월간일별구매현황DataTable()
        MyBase.Tables.Add(Me.table월간일별구매현황)
        Me.table월간일별생산의뢰현황 = New 월간일별생산의뢰현황DataTable()
        MyBase.Tables.Add(Me.table월간일별생산의뢰현황)
        Me.table월간일별생산완료현황 = New 월간일별생산완료현황DataTable()
        ' The last Add gives index 31, so Tables.Count is 32 once InitClass returns.
        MyBase.Tables.Add(Me.table월간일별생산완료현황)
    End Sub
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class 품목코드DataTable
        Inherits Global.System.Data.TypedTableBase(Of 품목코드Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' TableName is set before the table is added to a DataSet. A nameless table added to
            ' Tables receives a default name such as Table1, which would break lookups like
            ' Tables("품목코드").
            Me.TableName = "품목코드"
            ' BeginInit on the table defers initialization steps that depend on the full column
            ' set until EndInit.
            Me.BeginInit
            ' Adds 28 columns with ordinals 0 to 27, in source order. row(0) is 품목코드 and row(27)
            ' is 특징.
            Me.InitClass
            ' After EndInit the table accepts rows. Each row then holds one slot for each of the
            ' 28 columns, starting as DBNull unless a value is set.
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            ' This column shares the name 품목코드 with its own table. Columns and Tables are separate
            ' collections, so row("품목코드") always means the column. Each column is built with no
            ' expression, so it stores values rather than computing them.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("품목코드", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("품명", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("단위", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("계정", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("그룹", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' Column name lookup in a DataColumnCollection ignores case when only one column
            ' matches. row("Item") therefore still reaches this lowercase item column.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("item", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' The slash in U/P is the division operator in DataColumn expressions and Select
            ' filters, so the name must be bracketed, as in "[U/P] > 1000". In XML the name is
            ' encoded, giving U_x002F_P. As an Integer column it rejects 2,147,483,648 with an
            ' ArgumentException.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("U/P", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            ' p/p needs the same bracketing, as in "[p/p]", and differs from U/P only in letter
            ' case. A lookup by name with exact case picks each one correctly, even though both
            ' are Integer columns.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("p/p", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            ' Date column. Reading a row that never received a value returns DBNull.Value, and
            ' converting that to a Date throws InvalidCastException, so check IsNull first.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("생성일자", GetType(Date), Nothing, Global.System.Data.MappingType.Element))
            ' 재고유무 and 단종여부 on the next line are String columns, not Boolean. Any text is stored
            ' as given, and a test for a flag must compare text.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("재고유무", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("단종여부", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 포장수량 is Integer. A non-numeric string assigned to it fails conversion and raises
            ' ArgumentException.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("포장수량", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("구분1", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("구분2", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("구분3", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("인증정보", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("기초재고수량", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            ' BOM_CODE is the only Boolean column in the whole DataSet. A string such as "True"
            ' converts, but "Y" does not and raises an exception.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("BOM_CODE", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("매입처", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 인증 details from here to 연색성 are all String, so numeric-looking values such as 광효율 or
            ' 색온도 sort as text. For example, "900" sorts after "1000".
            MyBase.Columns.Add(New Global.System.Data.DataColumn("KS고효율인증번호", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("정격입력전류", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("광효율", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("정격광속도", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("색온도", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("역률", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("연색성", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("인증메모", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 특징 is the last column, at ordinal 27. 매출디테일 also has a 특징 column, at its ordinal 4.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("특징", GetType(String), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' DataTable calls this whenever it creates a row, as in NewRow and when rows are
            ' loaded. Every row in this table is therefore a 품목코드Row, and casting one to that type
            ' does not fail.
            Return New 품목코드Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' DataTable uses the returned type when it builds arrays of its rows, so those arrays
            ' hold 품목코드Row elements.
            Return GetType(품목코드Row)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class 품목코드Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Friend keeps construction inside this assembly, so outside code obtains rows through
            ' NewRow on the table. The DataRowBuilder passed in ties the row to its table and
            ' record slot.
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class 월간처리완료QCDataTable
        Inherits Global.System.Data.TypedTableBase(Of 월간처리완료QCRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Sets the name used by Tables("월간처리완료QC") and by XML output of this table.
            Me.TableName = "월간처리완료QC"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            ' AS접수전표번호 is ordinal 0 in both QC tables. No key is declared on it, so the same
            ' number may appear on several rows.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("AS접수전표번호", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 접수일시 is ordinal 1 here. In 미처리QC, ordinal 1 is 사원ID, so row(1) reads a Date here but
            ' a String there.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("접수일시", GetType(Date), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("매출처코드", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("매출처명", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("담당", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("품목코드", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("품명", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("계정", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("그룹", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("접수불량유형기타", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("납품일자", GetType(Date), Nothing, Global.System.Data.MappingType.Element))
            ' 납품수량 and 접수불량수량 on the next line are Integer counts. A Decimal such as 2.5 assigned
            ' to them is converted to Integer.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("납품수량", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("접수불량수량", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("연락처", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("현장주소", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("추정불량원인업체", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("접수비고", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 처리일시 is a Date that may stay DBNull for rows without a value. Reading it needs an
            ' IsNull check before conversion.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("처리일시", GetType(Date), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("확정불량원인업체", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("처리불량유형기타", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("처리불량수량", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("처리업체", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 처리비용 is Decimal, so amounts with fractions are kept exactly, without binary
            ' floating-point rounding.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("처리비용", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("처리비고", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 사원ID sits at ordinal 24 here but at ordinal 1 in 미처리QC. 사원명, 주소 and 전화 after it are
            ' likewise placed differently in the two tables.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("사원ID", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("사원명", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("주소", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("전화", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' From this column, ordinal 28, up to ordinal 37, both QC tables have the same columns
            ' in the same order. For example, 처리상태 is ordinal 29 in each.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("접수불량유형", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 처리상태 is an Integer column, while 처리상태값 near the end of this table is a String. The
            ' two hold separate values and are not kept in step by the table.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("처리상태", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("AS처리방법", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("처리불량유형", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("처리업체담당자", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("처리업체전화번호", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("현장담당자", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("추정불량원인업체전화", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("추정불량원인업체팩스", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("추정불량원인업체담당자", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 처리상태값 exists only in this table, at ordinal 38. Code filling 미처리QC rows by name must
            ' skip it, and ordinal 38 in 미처리QC is 팩스전송 instead.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("처리상태값", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 팩스전송 is the last column, at ordinal 39 here against 38 in 미처리QC, making this table
            ' 40 columns wide.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("팩스전송", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Supplies the typed row for every row this table creates, so each row is a
            ' 월간처리완료QCRow.
            Return New 월간처리완료QCRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Gives the element type used when this table builds row arrays.
            Return GetType(월간처리완료QCRow)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class 월간처리완료QCRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Only code in this assembly can construct the row directly; rows normally come from
            ' the table's NewRow.
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class 미처리QCDataTable
        Inherits Global.System.Data.TypedTableBase(Of 미처리QCRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Sets the name used by Tables("미처리QC"). The name is distinct from 월간처리완료QC, so both
            ' can coexist in Tables.
            Me.TableName = "미처리QC"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            ' Adds 39 columns, ordinals 0 to 38. AS접수전표번호 leads, as in 월간처리완료QC.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("AS접수전표번호", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 사원ID and 사원명 at ordinals 1 and 2 shift every following column by two compared with
            ' 월간처리완료QC, until 주소 and 전화 at 7 and 8 make the shift four.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("사원ID", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("사원명", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("접수일시", GetType(Date), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("매출처코드", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("매출처명", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("담당", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 주소 is ordinal 7 here. In 월간처리완료QC it is ordinal 26.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("주소", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("전화", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("품목코드", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("품명", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("계정", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("그룹", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("접수불량유형기타", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("납품일자", GetType(Date), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("납품수량", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("접수불량수량", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("연락처", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("현장주소", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("추정불량원인업체", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("접수비고", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 처리일시 is a Date column in this table as well. A row without a value holds DBNull.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("처리일시", GetType(Date), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("확정불량원인업체", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("처리불량유형기타", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("처리불량수량", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("처리업체", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 처리비용 uses Decimal here too, matching 월간처리완료QC, so values copy between the tables
            ' without conversion.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("처리비용", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("처리비고", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("접수불량유형", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 처리상태 is Integer and sits at ordinal 29, the same ordinal as in 월간처리완료QC.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("처리상태", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("AS처리방법", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("처리불량유형", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("처리업체담당자", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("처리업체전화번호", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("현장담당자", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("추정불량원인업체전화", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("추정불량원인업체팩스", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("추정불량원인업체담당자", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 팩스전송 ends the table at ordinal 38. This table has no 처리상태값 column.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("팩스전송", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Ensures every row created by this table is a 미처리QCRow.
            Return New 미처리QCRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Tells the table which row type to use for row arrays.
            Return GetType(미처리QCRow)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class 미처리QCRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Rows reach this constructor only through the table's row creation path.
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class 사용자검색DataTable
        Inherits Global.System.Data.TypedTableBase(Of 사용자검색Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Sets the name used by Tables("사용자검색").
            Me.TableName = "사용자검색"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            ' 사원ID, 사원명 and 현재상태 are all String. A numeric ID is stored as text, so "10" sorts
            ' before "9" in a DataView sorted on this column.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("사원ID", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("사원명", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 현재상태 is the last of the three columns, at ordinal 2.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("현재상태", GetType(String), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Each row created by this table is a 사용자검색Row.
            Return New 사용자검색Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Row arrays built by this table use 사용자검색Row as their element type.
            Return GetType(사용자검색Row)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class 사용자검색Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Friend limits direct construction of 사용자검색Row to this assembly.
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class 계정목록DataTable
        Inherits Global.System.Data.TypedTableBase(Of 계정목록Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Sets the name used by Tables("계정목록").
            Me.TableName = "계정목록"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            ' 계정명 is the only column, at ordinal 0, and no unique constraint prevents the same
            ' name from appearing twice.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("계정명", GetType(String), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Each row created here is a 계정목록Row.
            Return New 계정목록Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Row arrays from this table are typed as 계정목록Row.
            Return GetType(계정목록Row)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class 계정목록Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Row construction goes through the table, which passes the DataRowBuilder on to
            ' DataRow.
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class 그룹목록DataTable
        Inherits Global.System.Data.TypedTableBase(Of 그룹목록Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Sets the name used by Tables("그룹목록").
            Me.TableName = "그룹목록"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            ' 그룹명 is the only column and accepts any text or DBNull.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("그룹명", GetType(String), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Supplies 그룹목록Row for every row this table creates.
            Return New 그룹목록Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Gives the element type used for this table's row arrays.
            Return GetType(그룹목록Row)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class 그룹목록Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class 아이템목록DataTable
        Inherits Global.System.Data.TypedTableBase(Of 아이템목록Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Sets the name used by Tables("아이템목록").
            Me.TableName = "아이템목록"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            ' 아이템명 is the only column. Because this table holds no code column, a row is
            ' identified only by the name text itself.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("아이템명", GetType(String), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Supplies 아이템목록Row for every new row.
            Return New 아이템목록Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(아이템목록Row)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class 아이템목록Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class 구분1목록DataTable
        Inherits Global.System.Data.TypedTableBase(Of 구분1목록Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Sets the name used by Tables("구분1목록").
            Me.TableName = "구분1목록"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            ' The single column is named 구분1, the same name that 품목코드DataTable uses at its ordinal
            ' 12.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("구분1", GetType(String), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Supplies 구분1목록Row for new rows.
            Return New 구분1목록Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(구분1목록Row)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class 구분1목록Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class 구분2목록DataTable
        Inherits Global.System.Data.TypedTableBase(Of 구분2목록Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Sets the name used by Tables("구분2목록").
            Me.TableName = "구분2목록"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            ' The single column is named 구분2, matching the 품목코드 column at its ordinal 13.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("구분2", GetType(String), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Supplies 구분2목록Row for new rows.
            Return New 구분2목록Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(구분2목록Row)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class 구분2목록Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class 구분3목록DataTable
        Inherits Global.System.Data.TypedTableBase(Of 구분3목록Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Sets the name used by Tables("구분3목록").
            Me.TableName = "구분3목록"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            ' The single column is named 구분3, matching the 품목코드 column at its ordinal 14.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("구분3", GetType(String), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Supplies 구분3목록Row for new rows.
            Return New 구분3목록Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(구분3목록Row)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class 구분3목록Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class QCAS_불량유형DataTable
        Inherits Global.System.Data.TypedTableBase(Of QCAS_불량유형Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Sets the name used by Tables("QCAS_불량유형"). The underscore is an ordinary character
            ' in both table names and XML names.
            Me.TableName = "QCAS_불량유형"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            ' 불량유형 is the only column. The QC tables use separate columns named 접수불량유형 and 처리불량유형.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("불량유형", GetType(String), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Supplies QCAS_불량유형Row for new rows.
            Return New QCAS_불량유형Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(QCAS_불량유형Row)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class QCAS_불량유형Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class QCAS_처리방법DataTable
        Inherits Global.System.Data.TypedTableBase(Of QCAS_처리방법Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Sets the name used by Tables("QCAS_처리방법").
            Me.TableName = "QCAS_처리방법"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            ' The single column is AS처리방법유형, a different name from the AS처리방법 column of the QC
            ' tables, so a by-name copy between them needs an explicit mapping.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("AS처리방법유형", GetType(String), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Supplies QCAS_처리방법Row for new rows.
            Return New QCAS_처리방법Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(QCAS_처리방법Row)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class QCAS_처리방법Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class 현장DataTable
        Inherits Global.System.Data.TypedTableBase(Of 현장Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Sets the name used by Tables("현장").
            Me.TableName = "현장"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            ' 현장ID is Integer. Assigning the text "12" converts to 12, but "12A" raises an
            ' exception.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("현장ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("현장명", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("현장담당자", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("현장전화", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("현장주소", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("현장메모", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 현장등록일 is the table's only Date column.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("현장등록일", GetType(Date), Nothing, Global.System.Data.MappingType.Element))
            ' The partner code column is spelled 매출처code here, while the QC tables use 매출처코드, so
            ' the two are different column names.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("매출처code", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("매출처명", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' EMP_ID uses an English name, while the QC and 사용자검색 tables name their staff ID
            ' column 사원ID.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("EMP_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("직원명", GetType(String), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Supplies 현장Row for new rows.
            Return New 현장Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Gives the row type used for this table's row arrays.
            Return GetType(현장Row)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class 현장Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class ClientInfoList_MechDataTable
        Inherits Global.System.Data.TypedTableBase(Of ClientInfoList_MechRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Sets the name used by Tables("ClientInfoList_Mech").
            Me.TableName = "ClientInfoList_Mech"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            ' 업체code is ordinal 0. It is a String, and no key stops two rows from sharing a code.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("업체code", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("업체명", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("담당", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("영업형태", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("출고정지", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 할인율 and Vat on the next line are Decimal, so a rate such as 0.15 is stored exactly.
            ' Text such as "15%" fails conversion.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("할인율", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("Vat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("대표자", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("사업자번호", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("업태", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("종목", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("주민번호", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("주소", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("전화", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("팩스", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 수금일 is a String, not a Date or number, so sorting or comparing it follows text
            ' order: "25" sorts before "5".
            MyBase.Columns.Add(New Global.System.Data.DataColumn("수금일", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("수금조건", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 거래여부 is kept as text, so any yes/no test must compare strings.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("거래여부", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("더존코드", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("화물지", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("이메일", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 업체등록일 is the last column, at ordinal 21, and the table's only Date column.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("업체등록일", GetType(Date), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Supplies ClientInfoList_MechRow for new rows.
            Return New ClientInfoList_MechRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Gives the element type for this table's row arrays.
            Return GetType(ClientInfoList_MechRow)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class ClientInfoList_MechRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class ClientInfoList_MeipDataTable
        Inherits Global.System.Data.TypedTableBase(Of ClientInfoList_MeipRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Sets the name used by Tables("ClientInfoList_Meip").
            Me.TableName = "ClientInfoList_Meip"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            ' 업체코드 leads this table, spelled in Korean, unlike the 업체code column that leads
            ' ClientInfoList_Mech.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("업체코드", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("업체명", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("사업자번호", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("주소", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("대표자", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("담당자", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' The phone column is 전화번호 here and 전화 in ClientInfoList_Mech, so shared code reading
            ' both needs the right name for each table.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("전화번호", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("팩스", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("결제코드", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 결제일자 is a String, so values are compared as text, not as dates.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("결제일자", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("계속거래", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("출금계좌", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 부가세 is a String here, while ClientInfoList_Mech keeps its Vat as Decimal.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("부가세", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("외부가공업체", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 더존코드 is the last column, at ordinal 14. ClientInfoList_Mech has a column with the
            ' same name at ordinal 18.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("더존코드", GetType(String), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Supplies ClientInfoList_MeipRow for new rows.
            Return New ClientInfoList_MeipRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ClientInfoList_MeipRow)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class ClientInfoList_MeipRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class 미수금DataTable
        Inherits Global.System.Data.TypedTableBase(Of 미수금Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Sets the name used by Tables("미수금").
            Me.TableName = "미수금"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            ' MISU is the single Decimal column. A row without a value holds DBNull rather than 0,
            ' so totals must treat DBNull explicitly.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("MISU", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Supplies 미수금Row for new rows.
            Return New 미수금Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(미수금Row)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class 미수금Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class 미지급DataTable
        Inherits Global.System.Data.TypedTableBase(Of 미지급Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Sets the name used by Tables("미지급"). This name is what separates it from 미수금, whose
            ' column layout is identical.
            Me.TableName = "미지급"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            ' Same MISU Decimal column as 미수금. A value such as 1234.50 keeps its two decimal
            ' places.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("MISU", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Supplies 미지급Row for new rows.
            Return New 미지급Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(미지급Row)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class 미지급Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class 일매출리스트DataTable
        Inherits Global.System.Data.TypedTableBase(Of 일매출리스트Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Sets the name used by Tables("일매출리스트").
            Me.TableName = "일매출리스트"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            ' 전표번호 is a String with no key. A list row with a given 전표번호 is not required to have
            ' matching 매출디테일 rows, nor the other way round.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("전표번호", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("업체명", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("업체코드", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' The site code column is spelled 현장code here, in the same mixed style as 매출처code in
            ' 현장DataTable.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("현장code", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("현장명", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("운송ID", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("생산의뢰전표번호", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' output_bill_remark is the only all-English lowercase column name besides item and
            ' subkey.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("output_bill_remark", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("배송지", GetType(String), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Supplies 일매출리스트Row for new rows.
            Return New 일매출리스트Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(일매출리스트Row)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class 일매출리스트Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class 매출디테일DataTable
        Inherits Global.System.Data.TypedTableBase(Of 매출디테일Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Sets the name used by Tables("매출디테일").
            Me.TableName = "매출디테일"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            ' 전표번호 together with subkey identifies a line, for example rows (전표번호 X, subkey 1) and
            ' (X, 2). Nothing enforces that the pair is unique.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("전표번호", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' subkey is Integer. A filter such as "subkey = 2" compares numbers, not text.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("subkey", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("품목코드", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("품명", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("특징", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 수량 and 단가 on the next line are Integer, while 소계 is Decimal. 100,000 × 30,000 =
            ' 3,000,000,000 exceeds the Integer maximum of 2,147,483,647 but fits 소계.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("수량", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("단가", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            ' 소계 is Decimal and not an expression column, so it keeps whatever value is assigned
            ' and does not recompute from 수량 and 단가.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("소계", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("내부비고", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 출력비고 ends the table at ordinal 9, after the separate 내부비고 column.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("출력비고", GetType(String), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Supplies 매출디테일Row for new rows.
            Return New 매출디테일Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Gives the element type for this table's row arrays.
            Return GetType(매출디테일Row)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class 매출디테일Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class 매출공제일리스트DataTable
        Inherits Global.System.Data.TypedTableBase(Of 매출공제일리스트Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Sets the name used by Tables("매출공제일리스트").
            Me.TableName = "매출공제일리스트"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            MyBase.Columns.Add(New Global.System.Data.DataColumn("전표번호", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("업체명", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("업체코드", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("비고", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 공제종류ID is a String, so an ID such as "7" compares as text against other IDs.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("공제종류ID", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("공제종류", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 공제액 is the table's only numeric column, and it is Decimal.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("공제액", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element))
            ' 매출처코드 is the last column, at ordinal 7, alongside the earlier 업체코드 at ordinal 2.
            ' Both are String and both are kept on the row.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("매출처코드", GetType(String), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Supplies 매출공제일리스트Row for new rows.
            Return New 매출공제일리스트Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(매출공제일리스트Row)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class 매출공제일리스트Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class 매입공제일리스트DataTable
        Inherits Global.System.Data.TypedTableBase(Of 매입공제일리스트Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Sets the name used by Tables("매입공제일리스트").
            Me.TableName = "매입공제일리스트"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            MyBase.Columns.Add(New Global.System.Data.DataColumn("전표번호", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("업체명", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("업체코드", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("비고", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("공제종류ID", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("공제종류", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 공제액 is Decimal here as well, at the same ordinal 6 as in 매출공제일리스트.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("공제액", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element))
            ' This table also ends with a column named 매출처코드, giving it the same eight columns as
            ' 매출공제일리스트.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("매출처코드", GetType(String), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Supplies 매입공제일리스트Row for new rows.
            Return New 매입공제일리스트Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(매입공제일리스트Row)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class 매입공제일리스트Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class 일안정기사용리스트DataTable
        Inherits Global.System.Data.TypedTableBase(Of 일안정기사용리스트Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Sets the name used by Tables("일안정기사용리스트").
            Me.TableName = "일안정기사용리스트"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            ' 전표번호, 부서ID and 부서명 are String. These are the same three names that end 일생산완료리스트.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("전표번호", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("부서ID", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("부서명", GetType(String), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Supplies 일안정기사용리스트Row for new rows.
            Return New 일안정기사용리스트Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(일안정기사용리스트Row)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class 일안정기사용리스트Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class 일구매리스트DataTable
        Inherits Global.System.Data.TypedTableBase(Of 일구매리스트Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Sets the name used by Tables("일구매리스트").
            Me.TableName = "일구매리스트"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            ' 전표번호 leads, followed by 업체코드 at ordinal 1 and 업체명 at ordinal 2. In 일매출리스트 the order
            ' of the last two is reversed.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("전표번호", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("업체코드", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("업체명", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 비고 is the last of the four String columns.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("비고", GetType(String), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Supplies 일구매리스트Row for new rows.
            Return New 일구매리스트Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(일구매리스트Row)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class 일구매리스트Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class 구매디테일DataTable
        Inherits Global.System.Data.TypedTableBase(Of 구매디테일Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Sets the name used by Tables("구매디테일").
            Me.TableName = "구매디테일"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            MyBase.Columns.Add(New Global.System.Data.DataColumn("전표번호", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' subkey is Integer and, with 전표번호, marks each line; no constraint makes the pair
            ' unique.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("subkey", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("품목코드", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("품명", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("수량", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            ' 단가 is Integer, like 수량 on the previous line, so fractional prices such as 12.5 are
            ' converted to Integer.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("단가", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            ' 소계 is Decimal, so a product of two Integer values larger than 2,147,483,647 still
            ' fits here.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("소계", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("비고", GetType(String), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Supplies 구매디테일Row for new rows.
            Return New 구매디테일Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Gives the element type for this table's row arrays.
            Return GetType(구매디테일Row)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class 구매디테일Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class 일생산의뢰리스트DataTable
        Inherits Global.System.Data.TypedTableBase(Of 일생산의뢰리스트Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Sets the name used by Tables("일생산의뢰리스트").
            Me.TableName = "일생산의뢰리스트"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            ' All seven columns here are String, starting with 전표번호 at ordinal 0.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("전표번호", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("업체코드", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("업체명", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("현장명", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 담당자/TEL contains a slash, so a filter must write it as [담당자/TEL]. In XML it is
            ' encoded as 담당자_x002F_TEL.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("담당자/TEL", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 납기 is text, not a Date, so it sorts alphabetically, and no date check is applied
            ' when a value is set.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("납기", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("작성자", GetType(String), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Supplies 일생산의뢰리스트Row for new rows.
            Return New 일생산의뢰리스트Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(일생산의뢰리스트Row)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class 일생산의뢰리스트Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class 생산의뢰디테일DataTable
        Inherits Global.System.Data.TypedTableBase(Of 생산의뢰디테일Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Sets the name used by Tables("생산의뢰디테일").
            Me.TableName = "생산의뢰디테일"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            MyBase.Columns.Add(New Global.System.Data.DataColumn("전표번호", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' subkey numbers the lines under one 전표번호, as in the other detail tables.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("subkey", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("품목코드", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("품명", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 수량 is Integer, and this table carries no price or subtotal column.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("수량", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("비고", GetType(String), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Supplies 생산의뢰디테일Row for new rows.
            Return New 생산의뢰디테일Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(생산의뢰디테일Row)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class 생산의뢰디테일Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class 일생산완료리스트DataTable
        Inherits Global.System.Data.TypedTableBase(Of 일생산완료리스트Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Sets the name used by Tables("일생산완료리스트").
            Me.TableName = "일생산완료리스트"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            MyBase.Columns.Add(New Global.System.Data.DataColumn("전표번호", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 생산의뢰전표번호 is a String kept next to this table's own 전표번호. No relation is declared on
            ' it, so any text is accepted.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("생산의뢰전표번호", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("부서ID", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("부서명", GetType(String), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Supplies 일생산완료리스트Row for new rows.
            Return New 일생산완료리스트Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(일생산완료리스트Row)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class 일생산완료리스트Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class 생산완료디테일DataTable
        Inherits Global.System.Data.TypedTableBase(Of 생산완료디테일Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Sets the name used by Tables("생산완료디테일").
            Me.TableName = "생산완료디테일"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            MyBase.Columns.Add(New Global.System.Data.DataColumn("전표번호", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("subkey", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("품목코드", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("품명", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 의뢰량 and 생산량 on the next line are separate Integer columns. For example, a row may
            ' hold 의뢰량 100 and 생산량 95, and nothing requires the two to be equal.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("의뢰량", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("생산량", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("특이사항", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            ' 비고 ends the table at ordinal 7, after 특이사항.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("비고", GetType(String), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Supplies 생산완료디테일Row for new rows.
            Return New 생산완료디테일Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Gives the element type for this table's row arrays.
            Return GetType(생산완료디테일Row)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class 생산완료디테일Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class 월간일별매출현황DataTable
        Inherits Global.System.Data.TypedTableBase(Of 월간일별매출현황Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Sets the name used by Tables("월간일별매출현황").
            Me.TableName = "월간일별매출현황"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            ' 일자 is a Date, so sorting on it is chronological rather than textual.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("일자", GetType(Date), Nothing, Global.System.Data.MappingType.Element))
            ' 전표수 is Integer.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("전표수", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            ' 수량 is Decimal here, while 매출디테일 stores 수량 as Integer. A value of 3,000,000,000 fits
            ' this column but not the Integer one.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("수량", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element))
            ' 금액 is Decimal, so large totals and fractional amounts are both kept.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("금액", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Supplies 월간일별매출현황Row for new rows.
            Return New 월간일별매출현황Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(월간일별매출현황Row)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class 월간일별매출현황Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class 월간일별구매현황DataTable
        Inherits Global.System.Data.TypedTableBase(Of 월간일별구매현황Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Sets the name used by Tables("월간일별구매현황").
            Me.TableName = "월간일별구매현황"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            ' Same four columns as 월간일별매출현황, starting with the Date column 일자.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("일자", GetType(Date), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("전표수", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            ' 수량 is Decimal, and 금액 on the next line is Decimal too.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("수량", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("금액", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Supplies 월간일별구매현황Row for new rows.
            Return New 월간일별구매현황Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(월간일별구매현황Row)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class 월간일별구매현황Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class 월간일별생산의뢰현황DataTable
        Inherits Global.System.Data.TypedTableBase(Of 월간일별생산의뢰현황Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Sets the name used by Tables("월간일별생산의뢰현황").
            Me.TableName = "월간일별생산의뢰현황"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            ' 일자 is a Date and 전표수 is Integer, as in the other monthly tables.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("일자", GetType(Date), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("전표수", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            ' 수량 is the last column, at ordinal 2, and the table has no 금액 column.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("수량", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Supplies 월간일별생산의뢰현황Row for new rows.
            Return New 월간일별생산의뢰현황Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(월간일별생산의뢰현황Row)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class 월간일별생산의뢰현황Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class 월간일별생산완료현황DataTable
        Inherits Global.System.Data.TypedTableBase(Of 월간일별생산완료현황Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Sets the name used by Tables("월간일별생산완료현황").
            Me.TableName = "월간일별생산완료현황"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            ' 일자 and 전표수 lead, matching the other three monthly tables.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("일자", GetType(Date), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("전표수", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            ' 의뢰량 is Decimal here, while 생산완료디테일 stores 의뢰량 as Integer.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("의뢰량", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element))
            ' 생산량 is Decimal as well, so both quantities can exceed the Integer range of the
            ' detail table.
            MyBase.Columns.Add(New Global.System.Data.DataColumn("생산량", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Supplies 월간일별생산완료현황Row, the last typed row class, for new rows.
            Return New 월간일별생산완료현황Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Gives 월간일별생산완료현황Row as the element type for this table's row arrays.
            Return GetType(월간일별생산완료현황Row)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class 월간일별생산완료현황Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Like every row class here, it only passes the DataRowBuilder to DataRow. Values are
            ' read and written through the indexer, such as row("생산량") or row(3).
            MyBase.New(rb)
        End Sub
    End Class
    
End Class
