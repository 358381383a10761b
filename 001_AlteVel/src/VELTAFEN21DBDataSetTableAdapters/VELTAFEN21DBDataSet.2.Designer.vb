Option Strict Off
Option Explicit On

Namespace VELTAFEN21DBDataSetTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class 월간처리완료QCTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter
        
        Private _connection As Global.System.Data.SqlClient.SqlConnection
        
        Private _transaction As Global.System.Data.SqlClient.SqlTransaction
        
        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand
        
        Private _clearBeforeFill As Boolean
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Friend ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Property Connection() As Global.System.Data.SqlClient.SqlConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me.InitConnection
                End If
                Return Me._connection
            End Get
            Set
                Me._connection = value
                If (Not (Me.Adapter.InsertCommand) Is Nothing) Then
                    Me.Adapter.InsertCommand.Connection = value
                End If
                If (Not (Me.Adapter.DeleteCommand) Is Nothing) Then
                    Me.Adapter.DeleteCommand.Connection = value
                End If
                If (Not (Me.Adapter.UpdateCommand) Is Nothing) Then
                    Me.Adapter.UpdateCommand.Connection = value
                End If
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    If (Not (Me.CommandCollection(i)) Is Nothing) Then
                        CType(Me.CommandCollection(i),Global.System.Data.SqlClient.SqlCommand).Connection = value
                    End If
                    i = (i + 1)
                Loop
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Property Transaction() As Global.System.Data.SqlClient.SqlTransaction
            Get
                Return Me._transaction
            End Get
            Set
                Me._transaction = value
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    Me.CommandCollection(i).Transaction = Me._transaction
                    i = (i + 1)
                Loop
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.DeleteCommand) Is Nothing)) Then
                    Me.Adapter.DeleteCommand.Transaction = Me._transaction
                End If
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.InsertCommand) Is Nothing)) Then
                    Me.Adapter.InsertCommand.Transaction = Me._transaction
                End If
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.UpdateCommand) Is Nothing)) Then
                    Me.Adapter.UpdateCommand.Transaction = Me._transaction
                End If
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected ReadOnly Property CommandCollection() As Global.System.Data.SqlClient.SqlCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection
                End If
                Return Me._commandCollection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "월간처리완료QC"
            tableMapping.ColumnMappings.Add("AS접수전표번호", "AS접수전표번호")
            tableMapping.ColumnMappings.Add("접수일시", "접수일시")
            tableMapping.ColumnMappings.Add("매출처코드", "매출처코드")
            tableMapping.ColumnMappings.Add("매출처명", "매출처명")
            tableMapping.ColumnMappings.Add("담당", "담당")
            tableMapping.ColumnMappings.Add("품목코드", "품목코드")
            tableMapping.ColumnMappings.Add("품명", "품명")
            tableMapping.ColumnMappings.Add("계정", "계정")
            tableMapping.ColumnMappings.Add("그룹", "그룹")
            tableMapping.ColumnMappings.Add("접수불량유형기타", "접수불량유형기타")
            tableMapping.ColumnMappings.Add("납품일자", "납품일자")
            tableMapping.ColumnMappings.Add("납품수량", "납품수량")
            tableMapping.ColumnMappings.Add("접수불량수량", "접수불량수량")
            tableMapping.ColumnMappings.Add("연락처", "연락처")
            tableMapping.ColumnMappings.Add("현장주소", "현장주소")
            tableMapping.ColumnMappings.Add("추정불량원인업체", "추정불량원인업체")
            tableMapping.ColumnMappings.Add("접수비고", "접수비고")
            tableMapping.ColumnMappings.Add("처리일시", "처리일시")
            tableMapping.ColumnMappings.Add("확정불량원인업체", "확정불량원인업체")
            tableMapping.ColumnMappings.Add("처리불량유형기타", "처리불량유형기타")
            tableMapping.ColumnMappings.Add("처리불량수량", "처리불량수량")
            tableMapping.ColumnMappings.Add("처리업체", "처리업체")
            tableMapping.ColumnMappings.Add("처리비용", "처리비용")
            tableMapping.ColumnMappings.Add("처리비고", "처리비고")
            tableMapping.ColumnMappings.Add("사원ID", "사원ID")
            tableMapping.ColumnMappings.Add("사원명", "사원명")
            tableMapping.ColumnMappings.Add("주소", "주소")
            tableMapping.ColumnMappings.Add("전화", "전화")
            tableMapping.ColumnMappings.Add("접수불량유형", "접수불량유형")
            tableMapping.ColumnMappings.Add("처리상태", "처리상태")
            tableMapping.ColumnMappings.Add("AS처리방법", "AS처리방법")
            tableMapping.ColumnMappings.Add("처리불량유형", "처리불량유형")
            tableMapping.ColumnMappings.Add("처리업체담당자", "처리업체담당자")
            tableMapping.ColumnMappings.Add("처리업체전화번호", "처리업체전화번호")
            tableMapping.ColumnMappings.Add("현장담당자", "현장담당자")
            tableMapping.ColumnMappings.Add("추정불량원인업체전화", "추정불량원인업체전화")
            tableMapping.ColumnMappings.Add("추정불량원인업체팩스", "추정불량원인업체팩스")
            tableMapping.ColumnMappings.Add("추정불량원인업체담당자", "추정불량원인업체담당자")
            tableMapping.ColumnMappings.Add("처리상태값", "처리상태값")
            tableMapping.ColumnMappings.Add("팩스전송", "팩스전송")
            Me._adapter.TableMappings.Add(tableMapping)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = My.MySettings.Default.VELTAFEN21DBConnectionString
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(1) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT  QCAS.AS접수전표번호, QCAS.emp_id AS 사원ID, TBL_EMP.EMP_NAME AS 사원명," & _ 
                " QCAS.접수일시, QCAS.매출처코드, QCAS.매출처명, 매출처code.담당, 매" & _ 
                "출처code.주소, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "               매출처code.전화, QCAS.품목코드, QCAS.품명, 품목코드.계정, 품목코드.그룹, QC" & _ 
                "AS.접수불량유형, QCAS.접수불량유형기타, QCAS.납품일자, QCAS.납품수량, QCAS.접수불량수량, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "               QCAS." & _ 
                "연락처, QCAS.현장주소, QCAS.추정불량원인업체, QCAS.접수비고, QCAS.처리상태, " & _ 
                "CASE ISNULL([처리상태], 99) " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "               WHEN 1 THEN '처리중' WH"& _ 
                "EN 2 THEN '완료' WHEN 3 THEN '취소' WHEN 4 THEN '고객과실' ELSE '미지정' "& _ 
                "END AS 처리상태값, QCAS.처리일시, QCAS.AS처리방법, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "               QCAS.확정불량원인업체, QCAS"& _ 
                ".처리불량유형, QCAS.처리불량유형기타, QCAS.처리불량수량, QCAS.처리업체, QCAS" & _ 
                ".처리비용, QCAS.처리비고, QCAS.처리업체담당자, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "               QCAS.처리업체전화번호, QC"& _ 
                "AS.현장담당자, QCAS.추정불량원인업체전화, QCAS.추정불량원인업체팩스, QCAS.추정불량원" & _ 
                "인업체담당자, QCAS.팩스전송" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM     QCAS LEFT OUTER JOIN" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "               TBL_EMP"& _ 
                " ON QCAS.emp_id = TBL_EMP.EMP_ID LEFT OUTER JOIN" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "               품목코드 ON QCAS.품목코드 ="& _ 
                " 품목코드.품목코드 LEFT OUTER JOIN" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "               매출처code ON QCAS.매출처코드 = 매"& _ 
                "출처code.업체code" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE  (QCAS.접수일시 >= @시작일) AND (QCAS.접수일시 <= @종료일) AND (QCAS.처"& _ 
                "리상태 <> 1)"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@시작일", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "접수일시", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@종료일", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "접수일시", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(1) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(1).Connection = Me.Connection
            Me._commandCollection(1).CommandText = "SELECT  QCAS.AS접수전표번호, QCAS.emp_id AS 사원ID, TBL_EMP.EMP_NAME AS 사원명," & _ 
                " QCAS.접수일시, QCAS.매출처코드, QCAS.매출처명, 매출처code.담당, 매" & _ 
                "출처code.주소, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "               매출처code.전화, QCAS.품목코드, QCAS.품명, 품목코드.계정, 품목코드.그룹, QC" & _ 
                "AS.접수불량유형, QCAS.접수불량유형기타, QCAS.납품일자, QCAS.납품수량, QCAS.접수불량수량, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "               QCAS." & _ 
                "연락처, QCAS.현장주소, QCAS.추정불량원인업체, QCAS.접수비고, QCAS.처리상태, " & _ 
                "CASE ISNULL([처리상태], 99) " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "               WHEN 1 THEN '처리중' WH"& _ 
                "EN 2 THEN '완료' WHEN 3 THEN '취소' WHEN 4 THEN '고객과실' ELSE '미지정' "& _ 
                "END AS 처리상태값, QCAS.처리일시, QCAS.AS처리방법, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "               QCAS.확정불량원인업체, QCAS"& _ 
                ".처리불량유형, QCAS.처리불량유형기타, QCAS.처리불량수량, QCAS.처리업체, QCAS" & _ 
                ".처리비용, QCAS.처리비고, QCAS.처리업체담당자, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "               QCAS.처리업체전화번호, QC"& _ 
                "AS.현장담당자, QCAS.추정불량원인업체전화, QCAS.추정불량원인업체팩스, QCAS.추정불량원" & _ 
                "인업체담당자, QCAS.팩스전송" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM     QCAS LEFT OUTER JOIN" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "               TBL_EMP"& _ 
                " ON QCAS.emp_id = TBL_EMP.EMP_ID LEFT OUTER JOIN" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "               품목코드 ON QCAS.품목코드 ="& _ 
                " 품목코드.품목코드 LEFT OUTER JOIN" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "               매출처code ON QCAS.매출처코드 = 매"& _ 
                "출처code.업체code" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE  (QCAS.처리일시 >= @시작일) AND (QCAS.처리일시 <= @종료일) AND (QCAS."& _ 
                "처리상태 <> 1)"
            Me._commandCollection(1).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(1).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@시작일", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "처리일시", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(1).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@종료일", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "처리일시", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function FillByMonthAccepted(ByVal dataTable As VELTAFEN21DBDataSet.월간처리완료QCDataTable, ByVal 시작일 As Date, ByVal 종료일 As Date) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(시작일,Date)
            Me.Adapter.SelectCommand.Parameters(1).Value = CType(종료일,Date)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], true)>  _
        Public Overloads Overridable Function GetDataByMonthAccepted(ByVal 시작일 As Date, ByVal 종료일 As Date) As VELTAFEN21DBDataSet.월간처리완료QCDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(시작일,Date)
            Me.Adapter.SelectCommand.Parameters(1).Value = CType(종료일,Date)
            Dim dataTable As VELTAFEN21DBDataSet.월간처리완료QCDataTable = New VELTAFEN21DBDataSet.월간처리완료QCDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, false)>  _
        Public Overloads Overridable Function FillByMonthProcessed(ByVal dataTable As VELTAFEN21DBDataSet.월간처리완료QCDataTable, ByVal 시작일 As Global.System.Nullable(Of Date), ByVal 종료일 As Global.System.Nullable(Of Date)) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(1)
            If (시작일.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(0).Value = CType(시작일.Value,Date)
            Else
                Me.Adapter.SelectCommand.Parameters(0).Value = Global.System.DBNull.Value
            End If
            If (종료일.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(종료일.Value,Date)
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
            End If
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], false)>  _
        Public Overloads Overridable Function GetDataByMonthProcessed(ByVal 시작일 As Global.System.Nullable(Of Date), ByVal 종료일 As Global.System.Nullable(Of Date)) As VELTAFEN21DBDataSet.월간처리완료QCDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(1)
            If (시작일.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(0).Value = CType(시작일.Value,Date)
            Else
                Me.Adapter.SelectCommand.Parameters(0).Value = Global.System.DBNull.Value
            End If
            If (종료일.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(종료일.Value,Date)
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
            End If
            Dim dataTable As VELTAFEN21DBDataSet.월간처리완료QCDataTable = New VELTAFEN21DBDataSet.월간처리완료QCDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
    End Class
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class 미처리QCTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter
        
        Private _connection As Global.System.Data.SqlClient.SqlConnection
        
        Private _transaction As Global.System.Data.SqlClient.SqlTransaction
        
        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand
        
        Private _clearBeforeFill As Boolean
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Friend ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Property Connection() As Global.System.Data.SqlClient.SqlConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me.InitConnection
                End If
                Return Me._connection
            End Get
            Set
                Me._connection = value
                If (Not (Me.Adapter.InsertCommand) Is Nothing) Then
                    Me.Adapter.InsertCommand.Connection = value
                End If
                If (Not (Me.Adapter.DeleteCommand) Is Nothing) Then
                    Me.Adapter.DeleteCommand.Connection = value
                End If
                If (Not (Me.Adapter.UpdateCommand) Is Nothing) Then
                    Me.Adapter.UpdateCommand.Connection = value
                End If
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    If (Not (Me.CommandCollection(i)) Is Nothing) Then
                        CType(Me.CommandCollection(i),Global.System.Data.SqlClient.SqlCommand).Connection = value
                    End If
                    i = (i + 1)
                Loop
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Property Transaction() As Global.System.Data.SqlClient.SqlTransaction
            Get
                Return Me._transaction
            End Get
            Set
                Me._transaction = value
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    Me.CommandCollection(i).Transaction = Me._transaction
                    i = (i + 1)
                Loop
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.DeleteCommand) Is Nothing)) Then
                    Me.Adapter.DeleteCommand.Transaction = Me._transaction
                End If
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.InsertCommand) Is Nothing)) Then
                    Me.Adapter.InsertCommand.Transaction = Me._transaction
                End If
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.UpdateCommand) Is Nothing)) Then
                    Me.Adapter.UpdateCommand.Transaction = Me._transaction
                End If
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected ReadOnly Property CommandCollection() As Global.System.Data.SqlClient.SqlCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection
                End If
                Return Me._commandCollection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "미처리QC"
            tableMapping.ColumnMappings.Add("AS접수전표번호", "AS접수전표번호")
            tableMapping.ColumnMappings.Add("사원ID", "사원ID")
            tableMapping.ColumnMappings.Add("사원명", "사원명")
            tableMapping.ColumnMappings.Add("접수일시", "접수일시")
            tableMapping.ColumnMappings.Add("매출처코드", "매출처코드")
            tableMapping.ColumnMappings.Add("매출처명", "매출처명")
            tableMapping.ColumnMappings.Add("담당", "담당")
            tableMapping.ColumnMappings.Add("주소", "주소")
            tableMapping.ColumnMappings.Add("전화", "전화")
            tableMapping.ColumnMappings.Add("품목코드", "품목코드")
            tableMapping.ColumnMappings.Add("품명", "품명")
            tableMapping.ColumnMappings.Add("계정", "계정")
            tableMapping.ColumnMappings.Add("그룹", "그룹")
            tableMapping.ColumnMappings.Add("접수불량유형기타", "접수불량유형기타")
            tableMapping.ColumnMappings.Add("납품일자", "납품일자")
            tableMapping.ColumnMappings.Add("납품수량", "납품수량")
            tableMapping.ColumnMappings.Add("접수불량수량", "접수불량수량")
            tableMapping.ColumnMappings.Add("연락처", "연락처")
            tableMapping.ColumnMappings.Add("현장주소", "현장주소")
            tableMapping.ColumnMappings.Add("추정불량원인업체", "추정불량원인업체")
            tableMapping.ColumnMappings.Add("접수비고", "접수비고")
            tableMapping.ColumnMappings.Add("처리일시", "처리일시")
            tableMapping.ColumnMappings.Add("확정불량원인업체", "확정불량원인업체")
            tableMapping.ColumnMappings.Add("처리불량유형기타", "처리불량유형기타")
            tableMapping.ColumnMappings.Add("처리불량수량", "처리불량수량")
            tableMapping.ColumnMappings.Add("처리업체", "처리업체")
            tableMapping.ColumnMappings.Add("처리비용", "처리비용")
            tableMapping.ColumnMappings.Add("처리비고", "처리비고")
            tableMapping.ColumnMappings.Add("접수불량유형", "접수불량유형")
            tableMapping.ColumnMappings.Add("처리상태", "처리상태")
            tableMapping.ColumnMappings.Add("AS처리방법", "AS처리방법")
            tableMapping.ColumnMappings.Add("처리불량유형", "처리불량유형")
            tableMapping.ColumnMappings.Add("처리업체담당자", "처리업체담당자")
            tableMapping.ColumnMappings.Add("처리업체전화번호", "처리업체전화번호")
            tableMapping.ColumnMappings.Add("현장담당자", "현장담당자")
            tableMapping.ColumnMappings.Add("추정불량원인업체전화", "추정불량원인업체전화")
            tableMapping.ColumnMappings.Add("추정불량원인업체팩스", "추정불량원인업체팩스")
            tableMapping.ColumnMappings.Add("추정불량원인업체담당자", "추정불량원인업체담당자")
            tableMapping.ColumnMappings.Add("팩스전송", "팩스전송")
            Me._adapter.TableMappings.Add(tableMapping)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = My.MySettings.Default.VELTAFEN21DBConnectionString
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT  QCAS.AS접수전표번호, QCAS.emp_id AS 사원ID, TBL_EMP.EMP_NAME AS 사원명," & _ 
                " QCAS.접수일시, QCAS.매출처코드, QCAS.매출처명, 매출처code.담당, 매" & _ 
                "출처code.주소, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "               매출처code.전화, QCAS.품목코드, QCAS.품명, 품목코드.계정, 품목코드.그룹, QC" & _ 
                "AS.접수불량유형, QCAS.접수불량유형기타, QCAS.납품수량, QCAS.접수불량수량, QCAS.연락처, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         " & _ 
                "      QCAS.현장주소, QCAS.추정불량원인업체, QCAS.접수비고, QCAS.처리상태, QCAS.처" & _ 
                "리일시, QCAS.AS처리방법, QCAS.확정불량원인업체, QCAS.처리불량유형, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "               QCAS.처리불" & _ 
                "량유형기타, QCAS.처리불량수량, QCAS.처리업체, QCAS.처리비용, QCAS.처리비고, Q" & _ 
                "CAS.처리업체담당자, QCAS.처리업체전화번호, QCAS.현장담당자, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "               QCAS.추정불" & _ 
                "량원인업체전화, QCAS.추정불량원인업체팩스, QCAS.추정불량원인업체담당자, QCAS" & _ 
                ".납품일자, QCAS.팩스전송" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM     QCAS LEFT OUTER JOIN" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "               TBL_EMP ON QCAS.emp"& _ 
                "_id = TBL_EMP.EMP_ID LEFT OUTER JOIN" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "               품목코드 ON QCAS.품목코드 = 품목코드.품목"& _ 
                "코드 LEFT OUTER JOIN" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "               매출처code ON QCAS.매출처코드 = 매출처code.업체code" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE  (QCAS.처리상태 = 1)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ORDER BY QCAS"& _ 
                ".AS접수전표번호"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As VELTAFEN21DBDataSet.미처리QCDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], true)>  _
        Public Overloads Overridable Function GetData() As VELTAFEN21DBDataSet.미처리QCDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As VELTAFEN21DBDataSet.미처리QCDataTable = New VELTAFEN21DBDataSet.미처리QCDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
    End Class
    
End Namespace
