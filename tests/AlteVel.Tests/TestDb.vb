' Tests share the program's globals and the stand-in database, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Points 001 at the SQL stand-in that .ci/run has started on 127.0.0.1:1433 (SQL_PORT may name
''' another port) through the program's own registry settings, and inserts test rows with keys of their own.
''' </summary>
Friend Module TestDb

    Sub UseStandIn()
        Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "DATABASEPATH", "127.0.0.1")
        Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "DATABASEPORT", If(Environment.GetEnvironmentVariable("SQL_PORT"), "1433"))
    End Sub

    Function NewKey() As String
        Return "t" & Guid.NewGuid().ToString("N").Substring(0, 12)
    End Function

    Function Scalar(sql As String, ParamArray values() As Object) As Object
        UseStandIn()
        Using con As New SqlConnection(SqlConnectString.ConnectionString), cmd As New SqlCommand(sql, con)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            con.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Sub AddEmp(id As String, password As String, status As Integer)
        Scalar("INSERT INTO TBL_EMP (EMP_ID, EMP_PS, EMP_NAME, EMP_TEL, EMP_STATUS, EMP_ADMIN) VALUES (@p0, @p1, @p2, @p3, @p4, 0)",
               id, password, "테스트", "010-1234-5678", status)
    End Sub
End Module
