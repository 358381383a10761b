Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports AlteVel.DesktopSupport.Core.Data

Namespace Core
    ''' <summary>
    ''' 직원(Supp직원) 조회·저장.
    ''' </summary>
    Public NotInheritable Class EmployeeQueries

        ''' <summary>
        ''' Reads and writes employee rows of dbo.[Supp직원] for one company, along with that
        ''' company's active organizations, and turns employee numbers into a four-digit zero-padded
        ''' form. Every query filters by 회사Id, so an employee Id that belongs to another company is
        ''' never read or changed. Insert and update first validate the fields and reject a
        ''' duplicate padded number. They then write inside a SqlDbHelper transaction whose second
        ''' step records the organization change through AppointmentQueries.SyncOrganizationChange
        ''' on the same connection and transaction. The login-ID link in ErpEmpId is set and cleared
        ''' by separate calls and is matched trimmed and case-insensitively.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>사번 자릿수(숫자, 왼쪽 0 채움) — 예: 0001</summary>
        Public Const EmpNoDigits As Integer = 4

        ''' <summary>시스템 관리자 ERP 로그인 ID.</summary>
        Public Const SystemAdminErpEmpId As String = "admin"

        ''' <summary>
        ''' Matches one to four digit characters on the trimmed text only; the 1–9999 range is
        ''' checked after parsing, so "0000" passes this pattern but is still rejected.
        ''' </summary>
        Private Shared ReadOnly EmpNoNumericPattern As New Regex("^\d{1,4}$", RegexOptions.Compiled)

        ''' <summary>숫자 사번(1~9999)이면 True. 빈 문자열은 False(저장 시 사번 생략).</summary>
        Public Shared Function IsAssignedEmpNo(empNo As String) As Boolean
            ' Nothing becomes an empty string, which fails the pattern and returns False.
            Dim s = If(empNo, "").Trim()
            If Not EmpNoNumericPattern.IsMatch(s) Then Return False
            Dim n As Integer
            ' NumberStyles.None allows no sign, spaces or separators; "0042" parses to 42 and
            ' returns True, while "0000" parses to 0 and returns False.
            Return Int32.TryParse(s, Globalization.NumberStyles.None, Globalization.CultureInfo.InvariantCulture, n) AndAlso n >= 1 AndAlso n <= 9999
        End Function

        ''' <summary>화면·리포트용 사번(0001~9999). 4자리 미만이면 0 채움.</summary>
        Public Shared Function DisplayEmpNo(empNo As String) As String
            Dim s = If(empNo, "").Trim()
            ' Blank or invalid input gives "", which EmpNoParam later stores as NULL.
            If Not IsAssignedEmpNo(s) Then Return ""
            ' Input that is already four digits, such as "0042", is returned unchanged.
            If s.Length >= EmpNoDigits Then Return s
            Dim n As Integer
            If Int32.TryParse(s, Globalization.NumberStyles.None, Globalization.CultureInfo.InvariantCulture, n) Then
                ' The format string is "D4", so "42" becomes "0042" and "7" becomes "0007".
                Return n.ToString("D" & EmpNoDigits.ToString(Globalization.CultureInfo.InvariantCulture), Globalization.CultureInfo.InvariantCulture)
            End If
            Return s
        End Function

        ''' <summary>현재 회사에서 사용하지 않은 다음 사번(0001~). 없으면 빈 문자열.</summary>
        Public Shared Function SuggestNextEmpNo(companyId As Long) As String
            ' Reads the numbers of every row in the company, inactive and retired rows included,
            ' and suggests one past the highest. A gap such as a freed 0005 is therefore not
            ' reused.
            Dim tbl = SqlDbHelper.FillDataTable(
                "SELECT 직원번호 FROM dbo.[Supp직원] WHERE 회사Id = @C",
                New SqlParameter("@C", companyId))
            Dim maxN As Integer = 0
            If tbl IsNot Nothing Then
                For Each row As DataRow In tbl.Rows
                    ' A NULL number converts to "" and, like non-numeric text, fails
                    ' IsAssignedEmpNo and is skipped.
                    Dim e = Convert.ToString(row("직원번호")).Trim()
                    Dim n As Integer
                    If IsAssignedEmpNo(e) AndAlso Int32.TryParse(e, Globalization.NumberStyles.None, Globalization.CultureInfo.InvariantCulture, n) AndAlso n > maxN Then
                        maxN = n
                    End If
                Next
            End If
            Dim nextN = maxN + 1
            ' With 0003 and 0017 stored, maxN is 17 and "0018" is returned; when 9999 is taken,
            ' nextN is 10000 and "" means no number is left.
            If nextN > 9999 Then Return ""
            Return nextN.ToString("D" & EmpNoDigits.ToString(Globalization.CultureInfo.InvariantCulture), Globalization.CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' Returns only organizations with 사용여부 = 1, ordered by 정렬순서 and then by name, for pickers
        ''' of the given company.
        ''' </summary>
        Public Shared Function LoadOrganizations(companyId As Long) As DataTable
            Return SqlDbHelper.FillDataTable(
                "SELECT Id, 조직코드, 조직명 FROM dbo.[Supp조직] " &
                "WHERE 회사Id = @C AND 사용여부 = 1 ORDER BY 정렬순서, 조직명",
                New SqlParameter("@C", companyId))
        End Function

        ''' <summary>
        ''' The SQL text is built only from fixed fragments, and caller values go in as parameters.
        ''' By default it lists only active rows and hides the system-admin login. The LEFT JOIN
        ''' keeps employees who have no organization, and for them 조직명 comes back NULL.
        ''' </summary>
        Public Shared Function LoadEmployees(companyId As Long,
                                             Optional includeInactive As Boolean = False,
                                             Optional excludeRetired As Boolean = False,
                                             Optional excludeSystemAdmin As Boolean = True) As DataTable
            Dim sql = "SELECT e.Id, e.직원번호, e.이름, e.표시직책, e.재직상태, e.입사일, e.조직Id, " &
                      "       o.조직명, e.ErpEmpId, e.사용여부, e.연차적용제외 " &
                      "FROM dbo.[Supp직원] e " &
                      "LEFT JOIN dbo.[Supp조직] o ON o.Id = e.조직Id " &
                      "WHERE e.회사Id = @C "
            If Not includeInactive Then sql &= "AND e.사용여부 = 1 "
            If excludeRetired Then sql &= "AND e.재직상태 <> N'Retired' "
            If excludeSystemAdmin Then
                ' NULL ErpEmpId is kept explicitly, because comparing NULL with <> is not true in
                ' SQL; the stored ID is lowercased before it is compared with the lowercase
                ' constant.
                sql &= "AND (e.ErpEmpId IS NULL OR LOWER(e.ErpEmpId) <> @SysAdmin) "
            End If
            sql &= "ORDER BY e.이름, e.직원번호"
            ' @SysAdmin is supplied only when the clause that references it was appended.
            If excludeSystemAdmin Then
                Return SqlDbHelper.FillDataTable(sql,
                    New SqlParameter("@C", companyId),
                    New SqlParameter("@SysAdmin", SystemAdminErpEmpId))
            End If
            Return SqlDbHelper.FillDataTable(sql, New SqlParameter("@C", companyId))
        End Function

        Public Shared Function LoadEmployee(companyId As Long, employeeId As Long) As DataRow
            Dim tbl = SqlDbHelper.FillDataTable(
                "SELECT Id, 회사Id, 조직Id, 직원번호, 이름, 표시직책, 재직상태, 입사일, ErpEmpId, 사용여부, 연차적용제외 " &
                "FROM dbo.[Supp직원] WHERE 회사Id = @C AND Id = @Id",
                New SqlParameter("@C", companyId),
                New SqlParameter("@Id", employeeId))
            ' Returns Nothing when the Id does not exist or belongs to another company.
            If tbl.Rows.Count = 0 Then Return Nothing
            Return tbl.Rows(0)
        End Function

        Public Shared Function InsertEmployee(companyId As Long,
                                              orgId As Long?,
                                              empNo As String,
                                              name As String,
                                              title As String,
                                              status As String,
                                              hireDate As Date?,
                                              erpEmpId As String,
                                              ByRef outNewId As Long,
                                              Optional leaveExcluded As Boolean = False) As DbExecutionResult
            ' Order: validate the fields, check for a duplicate number, then insert and record the
            ' initial appointment in one transaction.
            Dim v = ValidateEmployeeFields(empNo, name, status)
            If Not v.Success Then Return v
            Dim displayNo = DisplayEmpNo(empNo)
            ' The duplicate check compares the padded form, which is what gets stored; 0 is passed
            ' as exceptId because the new row has no Id yet.
            If displayNo.Length > 0 AndAlso ExistsEmpNo(companyId, displayNo, 0) Then
                Return DbExecutionResult.Fail("같은 사번이 이미 있습니다.")
            End If
            ' The lambda sets createdId, and outNewId is assigned only when the whole transaction
            ' succeeds; on failure the caller's variable is left as it was.
            Dim createdId As Long = 0
            Dim result = SqlDbHelper.ExecuteInTransaction(
                Function(conn, tx)
                    ' SCOPE_IDENTITY returns the Id created by this INSERT in this scope. New rows
                    ' are always stored with 사용여부 = 1.
                    Dim newId = SqlDbHelper.ExecuteScalar(Of Long)(conn, tx,
                        "INSERT INTO dbo.[Supp직원] (회사Id, 조직Id, 직원번호, 이름, 표시직책, 재직상태, 입사일, 사용여부, ErpEmpId, 연차적용제외) " &
                        "VALUES (@Cid, @Org, @No, @Name, @Title, @Status, @Hire, 1, @Erp, @LeaveEx); " &
                        "SELECT CAST(SCOPE_IDENTITY() AS BIGINT);",
                        0L,
                        New SqlParameter("@Cid", companyId),
                        OrgParam("@Org", orgId),
                        EmpNoParam("@No", displayNo),
                        New SqlParameter("@Name", name.Trim()),
                        New SqlParameter("@Title", (If(title, "")).Trim()),
                        New SqlParameter("@Status", status.Trim()),
                        HireParam("@Hire", hireDate),
                        ErpParam("@Erp", erpEmpId),
                        New SqlParameter("@LeaveEx", If(leaveExcluded, 1, 0)))
                    If newId <= 0 Then Return DbExecutionResult.Fail("등록에 실패했습니다.")
                    createdId = newId
                    ' The initial appointment is dated on the hire date with its time dropped, or
                    ' on today when no hire date is given.
                    Dim moveDate = If(hireDate.HasValue, hireDate.Value.Date, Date.Today)
                    ' The result of the sync becomes the result of the whole transaction.
                    Return AppointmentQueries.SyncOrganizationChange(conn, tx, companyId, newId, orgId, moveDate, AppointmentQueries.TypeInitial)
                End Function)
            If result.Success Then outNewId = createdId
            Return result
        End Function

        Public Shared Function UpdateEmployee(companyId As Long,
                                              employeeId As Long,
                                              orgId As Long?,
                                              empNo As String,
                                              name As String,
                                              title As String,
                                              status As String,
                                              hireDate As Date?,
                                              erpEmpId As String,
                                              active As Boolean,
                                              Optional leaveExcluded As Boolean = False) As DbExecutionResult
            If employeeId <= 0 Then Return DbExecutionResult.Fail("직원이 없습니다.")
            Dim v = ValidateEmployeeFields(empNo, name, status)
            If Not v.Success Then Return v
            Dim displayNo = DisplayEmpNo(empNo)
            ' Passing employeeId keeps the employee's own current number from counting as a
            ' duplicate.
            If displayNo.Length > 0 AndAlso ExistsEmpNo(companyId, displayNo, employeeId) Then
                Return DbExecutionResult.Fail("같은 사번이 이미 있습니다.")
            End If
            Return SqlDbHelper.ExecuteInTransaction(
                Function(conn, tx)
                    ' Every column is overwritten, so callers must pass all current values. A
                    ' blank erpEmpId clears the login link through ErpParam, and 수정일시 is stamped
                    ' in UTC.
                    Dim rows = SqlDbHelper.ExecuteNonQuery(conn, tx,
                        "UPDATE dbo.[Supp직원] SET 조직Id=@Org, 직원번호=@No, 이름=@Name, 표시직책=@Title, " &
                        "재직상태=@Status, 입사일=@Hire, ErpEmpId=@Erp, 사용여부=@On, 연차적용제외=@LeaveEx, 수정일시=SYSUTCDATETIME() " &
                        "WHERE Id=@Id AND 회사Id=@Cid",
                        New SqlParameter("@Cid", companyId),
                        New SqlParameter("@Id", employeeId),
                        OrgParam("@Org", orgId),
                        EmpNoParam("@No", displayNo),
                        New SqlParameter("@Name", name.Trim()),
                        New SqlParameter("@Title", (If(title, "")).Trim()),
                        New SqlParameter("@Status", status.Trim()),
                        HireParam("@Hire", hireDate),
                        ErpParam("@Erp", erpEmpId),
                        New SqlParameter("@On", If(active, 1, 0)),
                        New SqlParameter("@LeaveEx", If(leaveExcluded, 1, 0)))
                    ' Zero rows means the Id is not in this company, and the appointment sync is
                    ' skipped.
                    If rows <= 0 Then Return DbExecutionResult.Fail("직원이 없습니다.")
                    ' A transfer is always dated today, whatever the hire date.
                    Return AppointmentQueries.SyncOrganizationChange(
                        conn, tx, companyId, employeeId, orgId, Date.Today, AppointmentQueries.TypeTransfer)
                End Function)
        End Function

        Public Shared Function IsLeaveExcluded(companyId As Long, employeeId As Long) As Boolean
            ' Non-positive Ids return False without querying.
            If companyId <= 0 OrElse employeeId <= 0 Then Return False
            ' ISNULL makes a NULL flag read as 0, so only a stored nonzero value yields True.
            Dim v = SqlDbHelper.ExecuteScalar(Of Integer)(
                "SELECT CAST(ISNULL(연차적용제외, 0) AS INT) FROM dbo.[Supp직원] WHERE 회사Id = @C AND Id = @E", 0,
                New SqlParameter("@C", companyId),
                New SqlParameter("@E", employeeId))
            Return v <> 0
        End Function

        ''' <summary>
        ''' Returns the first failure found; a blank employee number is allowed and means the
        ''' employee has no number.
        ''' </summary>
        Private Shared Function ValidateEmployeeFields(empNo As String, name As String, status As String) As DbExecutionResult
            If Not String.IsNullOrWhiteSpace(empNo) AndAlso Not IsAssignedEmpNo(empNo) Then
                Return DbExecutionResult.Fail("사번은 숫자 4자리(0001~9999)이거나 비워 두세요.")
            End If
            If String.IsNullOrWhiteSpace(name) Then
                Return DbExecutionResult.Fail("이름을 입력하세요.")
            End If
            Dim s = (If(status, "")).Trim()
            ' The status must equal one of the three values exactly after trimming, so the
            ' comparison is case-sensitive and "active" is rejected.
            If s <> "Active" AndAlso s <> "Leave" AndAlso s <> "Retired" Then
                Return DbExecutionResult.Fail("재직상태가 올바르지 않습니다.")
            End If
            Return DbExecutionResult.Ok(0)
        End Function

        Private Shared Function ExistsEmpNo(companyId As Long, empNo As String, exceptId As Long) As Boolean
            If String.IsNullOrWhiteSpace(empNo) Then Return False
            ' Compares the stored text exactly, so callers pass the padded form to catch "42"
            ' against a stored "0042".
            Dim n = SqlDbHelper.ExecuteScalar(Of Integer)(
                "SELECT COUNT(1) FROM dbo.[Supp직원] WHERE 회사Id=@C AND 직원번호=@No AND Id<>@Id", 0,
                New SqlParameter("@C", companyId),
                New SqlParameter("@No", empNo),
                New SqlParameter("@Id", exceptId))
            Return n > 0
        End Function

        Private Shared Function EmpNoParam(name As String, empNo As String) As SqlParameter
            ' A blank number is stored as NULL, leaving the employee unnumbered.
            If String.IsNullOrWhiteSpace(empNo) Then Return New SqlParameter(name, DBNull.Value)
            Return New SqlParameter(name, empNo.Trim())
        End Function

        Private Shared Function OrgParam(name As String, orgId As Long?) As SqlParameter
            ' Zero, negative or missing ids become NULL, meaning the employee has no organization.
            If orgId.HasValue AndAlso orgId.Value > 0 Then Return New SqlParameter(name, orgId.Value)
            Return New SqlParameter(name, DBNull.Value)
        End Function

        Private Shared Function HireParam(name As String, hireDate As Date?) As SqlParameter
            ' Only the date part is stored; any time of day is dropped.
            If hireDate.HasValue Then Return New SqlParameter(name, hireDate.Value.Date)
            Return New SqlParameter(name, DBNull.Value)
        End Function

        ''' <summary>ERP 로그인 ID로 직원 조회. 없으면 Nothing.</summary>
        Public Shared Function FindByErpEmpId(companyId As Long, erpEmpId As String) As DataRow
            ' Blank input returns Nothing without a query. The match trims and lowercases both
            ' sides, so " Kim01" finds a stored "kim01 ".
            Dim key = (If(erpEmpId, "")).Trim()
            If key.Length = 0 Then Return Nothing
            Dim tbl = SqlDbHelper.FillDataTable(
                "SELECT Id, 직원번호, 이름, ErpEmpId FROM dbo.[Supp직원] " &
                "WHERE 회사Id = @C AND LOWER(LTRIM(RTRIM(ErpEmpId))) = LOWER(@Erp)",
                New SqlParameter("@C", companyId),
                New SqlParameter("@Erp", key))
            ' If several rows carry the same ID, the first row returned is used.
            If tbl Is Nothing OrElse tbl.Rows.Count = 0 Then Return Nothing
            Return tbl.Rows(0)
        End Function

        ''' <summary>직원에 로그인 ID만 설정(계정 생성 없음).</summary>
        Public Shared Function SetErpEmpId(companyId As Long, employeeId As Long, erpEmpId As String) As DbExecutionResult
            If employeeId <= 0 Then Return DbExecutionResult.Fail("직원이 없습니다.")
            Dim key = (If(erpEmpId, "")).Trim()
            If key.Length = 0 Then Return DbExecutionResult.Fail("로그인 ID를 입력하세요.")
            ' The same 1–30 character limit is applied in ErpLoginAccountQueries.CreateAndLink.
            If key.Length > 30 Then Return DbExecutionResult.Fail("로그인 ID는 30자 이내여야 합니다.")

            ' The owner lookup uses the same normalized match, so IDs differing only in case or
            ' surrounding spaces count as the same ID.
            Dim other = FindByErpEmpId(companyId, key)
            If other IsNot Nothing Then
                Dim otherId = Convert.ToInt64(other("Id"))
                If otherId <> employeeId Then
                    Dim otherName = Convert.ToString(other("이름")).Trim()
                    Dim otherNo = DisplayEmpNo(Convert.ToString(other("직원번호")))
                    Dim label = otherName
                    ' The owner is shown as, for example, "Name (사번 0042)"; the number part is
                    ' omitted when that employee has no valid number.
                    If otherNo.Length > 0 Then label &= " (사번 " & otherNo & ")"
                    Return DbExecutionResult.Fail(
                        "이미 「" & label & "」에 연결된 로그인 ID입니다." & Environment.NewLine &
                        "그쪽 직원에서 연결을 끊은 뒤 다시 시도하세요.")
                End If
                ' When the ID is already linked to this employee, Ok(0) is returned without
                ' writing, and the stored casing is kept.
                Return DbExecutionResult.Ok(0)
            End If

            Dim r = SqlDbHelper.ExecuteNonQuery(
                "UPDATE dbo.[Supp직원] SET ErpEmpId = @Erp, 수정일시 = SYSUTCDATETIME() WHERE Id = @Id AND 회사Id = @C",
                New SqlParameter("@C", companyId),
                New SqlParameter("@Id", employeeId),
                New SqlParameter("@Erp", key))
            If Not r.Success Then Return r
            ' Zero rows affected means the employee is not in this company.
            If r.RowsAffected <= 0 Then Return DbExecutionResult.Fail("직원이 없습니다.")
            Return r
        End Function

        ''' <summary>직원에서 로그인 ID 연결 해제.</summary>
        Public Shared Function ClearErpEmpId(companyId As Long, employeeId As Long) As DbExecutionResult
            If employeeId <= 0 Then Return DbExecutionResult.Fail("직원이 없습니다.")
            ' Only the column on the employee is set to NULL; no login account row is touched
            ' here.
            Dim r = SqlDbHelper.ExecuteNonQuery(
                "UPDATE dbo.[Supp직원] SET ErpEmpId = NULL, 수정일시 = SYSUTCDATETIME() WHERE Id = @Id AND 회사Id = @C",
                New SqlParameter("@C", companyId),
                New SqlParameter("@Id", employeeId))
            If Not r.Success Then Return r
            If r.RowsAffected <= 0 Then Return DbExecutionResult.Fail("직원이 없습니다.")
            Return r
        End Function

        ''' <summary>
        ''' A blank ID is stored as NULL, so insert and update both leave or clear the link.
        ''' </summary>
        Private Shared Function ErpParam(name As String, erpEmpId As String) As SqlParameter
            Dim key = (If(erpEmpId, "")).Trim()
            If key.Length = 0 Then Return New SqlParameter(name, DBNull.Value)
            Return New SqlParameter(name, key)
        End Function

    End Class

End Namespace
