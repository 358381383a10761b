Imports AlteVel.DesktopSupport.Core.Data
Imports Microsoft.Win32

' Tests share AppSession and the stand-in database, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Points 002 at the SQL stand-in that .ci/run has started on 127.0.0.1:1433 and inserts test rows
''' with ids of their own.
''' </summary>
Friend Module TestDb

    Sub UseStandIn()
        Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\AlteVel", "DATABASEPATH", "127.0.0.1")
        Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\AlteVel", "DATABASEPORT", "1433")
    End Sub

    Function NewLoginId() As String
        Return "t" & Guid.NewGuid().ToString("N").Substring(0, 12)
    End Function

    Sub Exec(sql As String, ParamArray values() As Object)
        Dim r = SqlDbHelper.ExecuteNonQuery(sql, values.Select(Function(v, i) New SqlParameter("@p" & i, v)).ToArray())
        Assert.True(r.Success, r.ErrorMessage)
    End Sub

    Function Scalar(sql As String, ParamArray values() As Object) As Long
        Return SqlDbHelper.ExecuteScalar(Of Long)(sql, 0L, values.Select(Function(v, i) New SqlParameter("@p" & i, v)).ToArray())
    End Function

    ''' <summary>An ERP login (TBL_EMP) and, when withProfile, its Supp직원 profile; returns the profile id or 0.</summary>
    Function AddAccount(loginId As String, password As String, empStatus As Integer, withProfile As Boolean) As Long
        UseStandIn()
        Exec("INSERT INTO dbo.TBL_EMP (EMP_ID, EMP_PS, EMP_NAME, EMP_STATUS) VALUES (@p0, @p1, @p2, @p3)",
             loginId, password, "테스트 " & loginId, empStatus)
        If Not withProfile Then Return 0
        Return Scalar("INSERT INTO dbo.[Supp직원] (회사Id, 이름, 재직상태, ErpEmpId, 사용여부) VALUES (1, @p0, N'Active', @p1, 1); " &
                      "SELECT CAST(SCOPE_IDENTITY() AS BIGINT);", "테스트 " & loginId, loginId)
    End Function

End Module
