Imports System.Data.SqlClient
Imports AlteVel.DesktopSupport.Core.Data

Namespace Core
    ''' <summary>
    ''' TBL_EMP(ERP 로그인 계정) 조회·생성 및 직원과 ID 연결.
    ''' </summary>
    Public NotInheritable Class ErpLoginAccountQueries

        ''' <summary>
        ''' Manages ERP login accounts in dbo.TBL_EMP and links them to employees through
        ''' Supp직원.ErpEmpId, matching IDs trimmed and case-insensitively on both sides. Listing
        ''' joins accounts to this company's employees. CreateAndLink inserts a new account and sets
        ''' the link in one transaction, while LinkExisting only links an account that already
        ''' exists. The conflict check and the link update are handed to
        ''' EmployeeQueries.SetErpEmpId, and the system-admin ID is hidden from lists and cannot be
        ''' created.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Initial EMP_PS value written for each account created by CreateAndLink.
        ''' </summary>
        Public Const DefaultPassword As String = "1111"

        ''' <summary>TBL_EMP 계정 목록(연결된 직원 표시). admin 제외.</summary>
        Public Shared Function ListEmpAccounts(companyId As Long, Optional activeOnly As Boolean = True) As DataTable
            ' Status code 0 shows as 재직 and 1 as 휴직; any other code, NULL included, falls to ELSE
            ' and shows as 퇴사. Accounts with no linked employee show "" for the employee name and
            ' number.
            Dim sql = "SELECT e.EMP_ID AS 로그인ID, e.EMP_NAME AS 이름, e.EMP_STATUS AS 상태코드, " &
                      "       CASE e.EMP_STATUS WHEN 0 THEN N'재직' WHEN 1 THEN N'휴직' ELSE N'퇴사' END AS 상태, " &
                      "       ISNULL(s.이름, N'') AS 연결직원, " &
                      "       ISNULL(s.직원번호, N'') AS 연결사번 " &
                      "FROM dbo.TBL_EMP e " &
                      "LEFT JOIN dbo.[Supp직원] s ON s.회사Id = @C " &
                      "  AND LOWER(LTRIM(RTRIM(s.ErpEmpId))) = LOWER(LTRIM(RTRIM(e.EMP_ID))) " &
                      "WHERE LOWER(LTRIM(RTRIM(e.EMP_ID))) <> @Admin "
            ' With activeOnly, only accounts whose status code is 0 are listed.
            If activeOnly Then sql &= "AND e.EMP_STATUS = 0 "
            sql &= "ORDER BY e.EMP_NAME, e.EMP_ID"
            Return SqlDbHelper.FillDataTable(sql,
                New SqlParameter("@C", companyId),
                New SqlParameter("@Admin", EmployeeQueries.SystemAdminErpEmpId))
        End Function

        Public Shared Function ExistsEmpId(empId As String) As Boolean
            Dim key = (If(empId, "")).Trim()
            If key.Length = 0 Then Return False
            ' Blank input returns False; any account whose trimmed ID matches case-insensitively
            ' counts.
            Return SqlDbHelper.ExecuteScalar(Of Integer)(
                "SELECT COUNT(1) FROM dbo.TBL_EMP WHERE LOWER(LTRIM(RTRIM(EMP_ID))) = LOWER(@Id)", 0,
                New SqlParameter("@Id", key)) > 0
        End Function

        ''' <summary>TBL_EMP에만 계정 생성 후 직원 연결.</summary>
        Public Shared Function CreateAndLink(companyId As Long, employeeId As Long, empId As String, empName As String) As DbExecutionResult
            If employeeId <= 0 Then Return DbExecutionResult.Fail("직원이 없습니다.")
            Dim id = (If(empId, "")).Trim()
            Dim name = (If(empName, "")).Trim()
            If id.Length = 0 Then Return DbExecutionResult.Fail("로그인 ID를 입력하세요.")
            If id.Length > 30 Then Return DbExecutionResult.Fail("로그인 ID는 30자 이내여야 합니다.")
            If name.Length = 0 Then Return DbExecutionResult.Fail("직원 이름이 없습니다.")
            ' The admin ID is refused whatever its casing.
            If String.Equals(id, EmployeeQueries.SystemAdminErpEmpId, StringComparison.OrdinalIgnoreCase) Then
                Return DbExecutionResult.Fail("시스템 관리자 ID(admin)는 만들 수 없습니다.")
            End If
            ' An ID that already has an account is refused here, and the user is directed to the
            ' link-existing path.
            If ExistsEmpId(id) Then
                Return DbExecutionResult.Fail(
                    "이미 TBL_EMP에 있는 ID입니다." & Environment.NewLine &
                    "「기존 계정 연결」로 연결하세요.")
            End If
            Dim rowOther = EmployeeQueries.FindByErpEmpId(companyId, id)
            ' When another employee already carries this ID, SetErpEmpId returns its failure
            ' naming that employee, and no account is inserted.
            If rowOther IsNot Nothing AndAlso Convert.ToInt64(rowOther("Id")) <> employeeId Then
                Return EmployeeQueries.SetErpEmpId(companyId, employeeId, id)
            End If

            Return SqlDbHelper.ExecuteInTransaction(
                Function(conn, tx)
                    Try
                        SqlDbHelper.ExecuteNonQuery(conn, tx,
                            "INSERT INTO dbo.TBL_EMP ( " &
                            "EMP_ID, EMP_PS, EMP_NAME, EMP_TEL, EMP_TEL_EXTENSION, EMP_STATUS, " &
                            "EMP_본부명, EMP_팀명, EMP_내선번호, EMP_메일, 담당, IsActive) " &
                            "VALUES ( " &
                            "@Id, @Ps, @Name, N'', N'', 0, " &
                            "N'', N'', N'', N'', NULL, 1)",
                            New SqlParameter("@Id", id),
                            New SqlParameter("@Ps", DefaultPassword),
                            New SqlParameter("@Name", name))
                    Catch ex As SqlException When ex.Number = 2627 OrElse ex.Number = 2601
                        ' SQL Server duplicate-key errors 2627 and 2601 cover the ID being
                        ' inserted after the ExistsEmpId check and give the same message; other
                        ' SQL errors are not caught here.
                        Return DbExecutionResult.Fail(
                            "이미 TBL_EMP에 있는 ID입니다." & Environment.NewLine &
                            "「기존 계정 연결」로 연결하세요.")
                    End Try

                    ' The link is written on the same connection and transaction as the account
                    ' insert.
                    Dim r2 = SqlDbHelper.ExecuteNonQuery(conn, tx,
                        "UPDATE dbo.[Supp직원] SET ErpEmpId = @Erp, 수정일시 = SYSUTCDATETIME() " &
                        "WHERE Id = @EmpPk AND 회사Id = @C",
                        New SqlParameter("@C", companyId),
                        New SqlParameter("@EmpPk", employeeId),
                        New SqlParameter("@Erp", id))
                    ' Zero rows means the employee is not in this company.
                    If r2 <= 0 Then Return DbExecutionResult.Fail("직원 연결에 실패했습니다.")
                    Return DbExecutionResult.Ok(r2)
                End Function)
        End Function

        ''' <summary>이미 TBL_EMP에 있는 ID를 직원에 연결.</summary>
        Public Shared Function LinkExisting(companyId As Long, employeeId As Long, empId As String) As DbExecutionResult
            Dim id = (If(empId, "")).Trim()
            If id.Length = 0 Then Return DbExecutionResult.Fail("로그인 ID를 선택하세요.")
            ' Length, conflict and "employee not found" checks, plus the update itself, are left
            ' to SetErpEmpId.
            If Not ExistsEmpId(id) Then Return DbExecutionResult.Fail("TBL_EMP에 없는 ID입니다. 「신규 계정 만들고 연결」을 사용하세요.")
            Return EmployeeQueries.SetErpEmpId(companyId, employeeId, id)
        End Function

    End Class
End Namespace
