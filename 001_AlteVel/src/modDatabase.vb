Imports System.Data.Common
Imports System.Data.SqlClient

''' <summary>
''' 데이타베이스 접속과 질의 실행. 서버는 레지스트리 DATABASEPATH(와 DATABASEPORT)에서 읽는다.
''' Mono 에는 OLE DB 가 없으므로 조회도 같은 서버에 SqlClient 로 한다.
''' </summary>
Module modDatabase

    ''' <summary>RunQrySelect 가 열어 둔 채 돌려주는 공용 리더</summary>
    Public OleRdr As SqlDataReader

    ''' <summary>My.Settings 의 접속문자열에서 서버만 레지스트리의 'host' 또는 'host,port' 로 바꾼 것</summary>
    Public ReadOnly Property SqlConnectString As SqlConnectionStringBuilder
        Get
            Dim builder As New SqlConnectionStringBuilder(My.Settings.VELTAFEN21DBConnectionString)
            Dim dbPath As String = Reg_Get_Value(REGKEY_REGISTRYPATH, REGKEY_APPNAME, REGKEY_DATABASEPATH, "").Trim
            Dim dbPort As String = Reg_Get_Value(REGKEY_REGISTRYPATH, REGKEY_APPNAME, REGKEY_DATABASEPORT, "").Trim
            If dbPath <> "" Then builder.DataSource = If(dbPort = "", dbPath, dbPath & "," & dbPort)
            Return builder
        End Get
    End Property

    ''' <summary>보고서용 OLE DB 형식 접속문자열(같은 서버)</summary>
    Public ReadOnly Property OleConnectString As DbConnectionStringBuilder
        Get
            Dim sql As SqlConnectionStringBuilder = SqlConnectString
            Dim builder As New DbConnectionStringBuilder()
            builder("Provider") = "SQLOLEDB"
            builder("Data Source") = sql.DataSource
            builder("Initial Catalog") = sql.InitialCatalog
            builder("User ID") = sql.UserID
            builder("Password") = sql.Password
            Return builder
        End Get
    End Property

    ''' <summary>
    ''' 조회 실행. 1 결과있음, 0 결과없음, -1 실패. rdr 은 열린 채로 돌려주며(연결은 Close 때 닫힘) 실패면 Nothing.
    ''' </summary>
    Public Function RunQrySelect(ByVal sql As String, ByRef rdr As SqlDataReader) As Integer
        rdr = Nothing
        Dim con As New SqlConnection(SqlConnectString.ConnectionString)
        Try
            con.Open()
            Using cmd As New SqlCommand(sql, con)
                rdr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            End Using
            Return If(rdr.HasRows, 1, 0)
        Catch ex As Exception
            Debug.Print(ex.Message)
            con.Close()
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' 저장/수정/삭제 일괄문을 한 트랜잭션으로 실행. ReciveValue1 = 마지막 결과의 첫 값.
    ''' 0 정상, 1 중복키, -1 실행 오류(Rollback 됨), 2 서버 연결 실패.
    ''' </summary>
    Public Function RunQryInsert(ByVal sql As String) As Integer
        ReciveValue1 = ""
        Return RunBatch(sql, True)
    End Function

    ''' <summary>수정 일괄문을 한 트랜잭션으로 실행. 0 정상, 3 자리수 초과, -1 오류(Rollback 됨).</summary>
    Public Function RunQryUpdate(ByVal sql As String) As Integer
        Select Case RunBatch(sql, False)
            Case 0 : Return 0
            Case 3 : Return 3
            Case Else : Return -1
        End Select
    End Function

    Private Function RunBatch(ByVal sql As String, ByVal keepLastResult As Boolean) As Integer
        Using con As New SqlConnection(SqlConnectString.ConnectionString)
            Try
                con.Open()
            Catch ex As Exception
                Debug.Print(ex.Message)
                Return 2
            End Try
            Dim tran As SqlTransaction = con.BeginTransaction()
            Dim lastValue As String = ""
            Try
                Using cmd As New SqlCommand(sql, con, tran), rdr As SqlDataReader = cmd.ExecuteReader()
                    Do
                        While rdr.Read()
                            lastValue = Convert.ToString(rdr(0))
                        End While
                    Loop While rdr.NextResult()
                End Using
                tran.Commit()
            Catch ex As Exception
                Debug.Print(ex.Message)
                Try
                    tran.Rollback()
                Catch
                End Try
                Dim sqlEx As SqlException = TryCast(ex, SqlException)
                Select Case If(sqlEx Is Nothing, 0, sqlEx.Number)
                    Case 2627, 2601 : Return 1
                    Case 8152, 2628 : Return 3
                    Case Else : Return -1
                End Select
            End Try
            If keepLastResult Then ReciveValue1 = lastValue
            Return 0
        End Using
    End Function

    ''' <summary>작업 이력(TBL_EMP_HIS) 기록</summary>
    Public Sub Add_Emp_His(ByVal empId As String, ByVal jobType As String, ByVal tableName As String, ByVal jobMemo As String, ByVal slipNo As String)
        Dim sql As String = "INSERT INTO TBL_EMP_HIS (JOB_DT, EMP_ID, JOB_TYPE, JOB_TABLE, JOB_MEMO, 전표번호) " &
                            "VALUES (GETDATE(), @EMP_ID, @JOB_TYPE, @JOB_TABLE, @JOB_MEMO, @전표번호)"
        Using con As New SqlConnection(SqlConnectString.ConnectionString), cmd As New SqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@EMP_ID", empId)
            cmd.Parameters.AddWithValue("@JOB_TYPE", jobType)
            cmd.Parameters.AddWithValue("@JOB_TABLE", tableName)
            cmd.Parameters.AddWithValue("@JOB_MEMO", jobMemo)
            cmd.Parameters.AddWithValue("@전표번호", slipNo)
            con.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub
End Module
