' Reads and writes employee role assignments for a role-assignment screen, scoped to one company.
' Each read function runs one query through Data.SqlDbHelper and returns an empty list when the
' helper returns Nothing. SaveEmployeeRoles ties the pieces together. It checks the session's
' permissions and uses GetAssignableRoleCodes and LoadRoles to find which company role ids may
' change. It then validates the requested ids and, inside one transaction, reads the current
' assignments, applies the DevAdmin checks and deletes or inserts rows, so only the assignable
' part of the employee's roles changes.
Namespace Core
''' <summary>
''' 역할 부여 UI용 DB 접근.
''' </summary>
Public NotInheritable Class RoleAssignQueries
    ''' <summary>
    ''' The private constructor keeps the class limited to its shared members, so it is never
    ''' instantiated.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' These codes must match the 역할코드 values and the literals in the SQL CASE ordering below; the
    ''' sets and dictionaries in this class compare them case-insensitively.
    ''' </summary>
    Public Const RoleDevAdmin As String = "DevAdmin"
    Public Const RoleManager As String = "Manager"
    Public Const RoleExec As String = "Exec"
    Public Const RoleLead As String = "Lead"
    Public Const RoleEmployee As String = "Employee"

    ''' <summary>
    ''' Returns Manager, Exec, Lead and Employee when the session holds core.dev, core.role or
    ''' core.admin, and an empty set otherwise. DevAdmin is never in the set, so SaveEmployeeRoles
    ''' can neither add nor remove it.
    ''' </summary>
    Public Shared Function GetAssignableRoleCodes() As HashSet(Of String)
        Dim s As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        If AppSession.HasPermission("core.dev") OrElse
           AppSession.HasPermission("core.role") OrElse
           AppSession.HasPermission("core.admin") Then
            s.Add(RoleManager)
            s.Add(RoleExec)
            s.Add(RoleLead)
            s.Add(RoleEmployee)
        End If
        Return s
    End Function

    Public Shared Function LoadRoles(companyId As Long) As DataTable
        ' Only the company's active roles (사용여부 = 1) are returned. They are ordered DevAdmin,
        ' Manager, Exec, Lead, Employee, then any other code, with ties broken by 역할명.
        Const sql As String =
            "SELECT Id, 역할코드, 역할명 " &
            "FROM dbo.[Supp역할] " &
            "WHERE 회사Id = @C AND 사용여부 = 1 " &
            "ORDER BY CASE 역할코드 " &
            "  WHEN N'DevAdmin' THEN 1 WHEN N'Manager' THEN 2 WHEN N'Exec' THEN 3 " &
            "  WHEN N'Lead' THEN 4 WHEN N'Employee' THEN 5 ELSE 9 END, 역할명"
        Return Data.SqlDbHelper.FillDataTable(sql,
            New SqlClient.SqlParameter("@C", companyId))
    End Function

    Public Shared Function LoadEmployeeRoleIds(employeeId As Long) As List(Of Long)
        Const sql As String = "SELECT 역할Id FROM dbo.[Supp직원역할] WHERE 직원Id = @E"
        Dim dt = Data.SqlDbHelper.FillDataTable(sql, New SqlClient.SqlParameter("@E", employeeId))
        Dim list As New List(Of Long)()
        ' A Nothing table yields an empty list rather than an error.
        If dt Is Nothing Then Return list
        For Each r As DataRow In dt.Rows
            list.Add(Convert.ToInt64(r("역할Id")))
        Next
        Return list
    End Function

    Public Shared Function LoadEmployeeRoleCodes(companyId As Long, employeeId As Long) As List(Of String)
        ' Unlike LoadEmployeeRoleIds, this joins the role master, so only roles of companyId are
        ' returned; inactive roles are not filtered out here.
        Const sql As String =
            "SELECT r.역할코드 FROM dbo.[Supp직원역할] er " &
            "INNER JOIN dbo.[Supp역할] r ON r.Id = er.역할Id " &
            "WHERE er.직원Id = @E AND r.회사Id = @C " &
            "ORDER BY CASE r.역할코드 " &
            "  WHEN N'DevAdmin' THEN 1 WHEN N'Manager' THEN 2 WHEN N'Exec' THEN 3 " &
            "  WHEN N'Lead' THEN 4 WHEN N'Employee' THEN 5 ELSE 9 END, r.역할명"
        Dim dt = Data.SqlDbHelper.FillDataTable(sql,
            New SqlClient.SqlParameter("@E", employeeId),
            New SqlClient.SqlParameter("@C", companyId))
        Dim out As New List(Of String)()
        If dt Is Nothing Then Return out
        For Each row As DataRow In dt.Rows
            Dim rc = Convert.ToString(row("역할코드")).Trim()
            ' Codes that are blank after trimming are skipped.
            If rc.Length > 0 Then out.Add(rc)
        Next
        Return out
    End Function

    Public Shared Function LoadEmployeeRoleNames(companyId As Long, employeeId As Long) As List(Of String)
        Const sql As String =
            "SELECT r.역할명, r.역할코드 FROM dbo.[Supp직원역할] er " &
            "INNER JOIN dbo.[Supp역할] r ON r.Id = er.역할Id " &
            "WHERE er.직원Id = @E AND r.회사Id = @C " &
            "ORDER BY CASE r.역할코드 " &
            "  WHEN N'DevAdmin' THEN 1 WHEN N'Manager' THEN 2 WHEN N'Exec' THEN 3 " &
            "  WHEN N'Lead' THEN 4 WHEN N'Employee' THEN 5 ELSE 9 END, r.역할명"
        Dim dt = Data.SqlDbHelper.FillDataTable(sql, New SqlClient.SqlParameter("@E", employeeId), New SqlClient.SqlParameter("@C", companyId))
        Dim out As New List(Of String)()
        If dt Is Nothing Then Return out
        For Each row As DataRow In dt.Rows
            Dim nm = Convert.ToString(row("역할명")).Trim()
            ' Falls back to the role code when the name is blank; a row with both blank is
            ' dropped.
            If nm.Length = 0 Then nm = Convert.ToString(row("역할코드")).Trim()
            If nm.Length > 0 Then out.Add(nm)
        Next
        Return out
    End Function

    Public Shared Function LoadPermissionKeysForRoleIds(roleIds As IEnumerable(Of Long)) As List(Of String)
        Dim list As New List(Of String)()
        If roleIds Is Nothing Then Return list
        ' Duplicates and ids of zero or below are removed first, so an empty or all-invalid input
        ' returns without querying the database.
        Dim ids = roleIds.Distinct().Where(Function(id) id > 0).ToList()
        If ids.Count = 0 Then Return list
        ' The ids are joined as numeric literals into the IN list, and DISTINCT with ORDER BY
        ' returns each key once, sorted.
        Dim dt = Data.SqlDbHelper.FillDataTable(
            "SELECT DISTINCT 권한키 FROM dbo.[Supp역할권한] WHERE 역할Id IN (" &
            String.Join(",", ids.Select(Function(id) id.ToString())) &
            ") ORDER BY 권한키")
        If dt Is Nothing Then Return list
        For Each row As DataRow In dt.Rows
            Dim k = Convert.ToString(row("권한키")).Trim()
            If k.Length > 0 Then list.Add(k)
        Next
        Return list
    End Function

    Public Shared Function SaveEmployeeRoles(companyId As Long, actorEmployeeId As Long, targetEmployeeId As Long, desiredAssignableRoleIds As IEnumerable(Of Long)) As Data.DbExecutionResult
        If companyId <= 0 OrElse targetEmployeeId <= 0 Then
            Return Data.DbExecutionResult.Fail("대상 직원이 올바르지 않습니다.")
        End If
        ' Repeats the permission test of GetAssignableRoleCodes, so a caller without rights gets a
        ' specific message before any database read.
        If Not AppSession.HasPermission("core.role") AndAlso
           Not AppSession.HasPermission("core.dev") AndAlso
           Not AppSession.HasPermission("core.admin") Then
            Return Data.DbExecutionResult.Fail("역할 할당 권한이 없습니다.")
        End If

        Dim assignableCodes = GetAssignableRoleCodes()
        If assignableCodes.Count = 0 Then
            Return Data.DbExecutionResult.Fail("부여 가능한 역할이 없습니다.")
        End If

        Dim roleTable = LoadRoles(companyId)
        If roleTable Is Nothing OrElse roleTable.Rows.Count = 0 Then
            Return Data.DbExecutionResult.Fail("회사 역할 마스터가 없습니다.")
        End If

        ' Builds lookups from the active company roles: id to code for error labels, code to id
        ' for finding DevAdmin, and the ids whose code is assignable. If two rows share a code,
        ' the later row wins in roleIdByCode.
        Dim roleCodeById As New Dictionary(Of Long, String)()
        Dim roleIdByCode As New Dictionary(Of String, Long)(StringComparer.OrdinalIgnoreCase)
        Dim assignableRoleIdsInCompany As New HashSet(Of Long)()
        For Each r As DataRow In roleTable.Rows
            Dim rid = Convert.ToInt64(r("Id"))
            Dim rc = Convert.ToString(r("역할코드")).Trim()
            roleCodeById(rid) = rc
            roleIdByCode(rc) = rid
            If assignableCodes.Contains(rc) Then assignableRoleIdsInCompany.Add(rid)
        Next

        ' Requested ids are first filtered into desiredRoleIds. The next loop then fails the whole
        ' save on any positive requested id outside the assignable set, labelled by its code when
        ' the role exists in the company. Ids of zero or below are ignored.
        Dim desiredRoleIds As New HashSet(Of Long)()
        If desiredAssignableRoleIds IsNot Nothing Then
            For Each desiredId In desiredAssignableRoleIds
                If assignableRoleIdsInCompany.Contains(desiredId) Then desiredRoleIds.Add(desiredId)
            Next
        End If

        If desiredAssignableRoleIds IsNot Nothing Then
            For Each desiredId In desiredAssignableRoleIds
                If desiredId > 0 AndAlso Not assignableRoleIdsInCompany.Contains(desiredId) Then
                    Dim label = If(roleCodeById.ContainsKey(desiredId), roleCodeById(desiredId), desiredId.ToString())
                    Return Data.DbExecutionResult.Fail("부여할 수 없는 역할입니다: " & label)
                End If
            Next
        End If

        Return Data.SqlDbHelper.ExecuteInTransaction(
            Function(conn As SqlClient.SqlConnection, tx As SqlClient.SqlTransaction) As Data.DbExecutionResult
                ' Current assignments are read on the transaction's connection, so the diff and
                ' the writes run in the same transaction.
                Dim currentRoleIds As New HashSet(Of Long)()
                Dim currentRoleCodes As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
                Using cmd As New SqlClient.SqlCommand(
                    "SELECT er.역할Id, r.역할코드 FROM dbo.[Supp직원역할] er " &
                    "INNER JOIN dbo.[Supp역할] r ON r.Id = er.역할Id WHERE er.직원Id = @E AND r.회사Id = @C",
                    conn, tx)
                    cmd.Parameters.AddWithValue("@E", targetEmployeeId)
                    cmd.Parameters.AddWithValue("@C", companyId)
                    Using rd = cmd.ExecuteReader()
                        While rd.Read()
                            Dim rid = Convert.ToInt64(rd("역할Id"))
                            Dim rc = Convert.ToString(rd("역할코드")).Trim()
                            currentRoleIds.Add(rid)
                            currentRoleCodes.Add(rc)
                        End While
                    End Using
                End Using

                ' Projects the role set after saving: current roles outside the assignable set,
                ' DevAdmin among them, are kept, and the assignable part is replaced by
                ' desiredRoleIds. Example: current {1 DevAdmin, 3 Exec}, desired {4 Lead} and
                ' assignable {2,3,4,5} give {1,4}.
                Dim rolesAfterSave As New HashSet(Of Long)()
                For Each rid In currentRoleIds
                    If Not assignableRoleIdsInCompany.Contains(rid) Then rolesAfterSave.Add(rid)
                Next
                For Each rid In desiredRoleIds
                    rolesAfterSave.Add(rid)
                Next

                ' 저장 후 역할 세트에서 DevAdmin이 빠지면 자기 제거/마지막 DevAdmin 보호를 검사한다.
                Dim hasDevAdminBefore = currentRoleCodes.Contains(RoleDevAdmin)
                Dim devAdminRoleId As Long = 0
                Dim hasDevAdminAfter = False
                If roleIdByCode.TryGetValue(RoleDevAdmin, devAdminRoleId) Then
                    hasDevAdminAfter = rolesAfterSave.Contains(devAdminRoleId)
                End If

                ' Removing DevAdmin is refused for the actor's own account, and also when no other
                ' employee in the company holds DevAdmin. Both failures return before any DELETE
                ' or INSERT runs.
                If hasDevAdminBefore AndAlso Not hasDevAdminAfter Then
                    If targetEmployeeId = actorEmployeeId Then
                        Return Data.DbExecutionResult.Fail("본인 계정의 DevAdmin 역할은 제거할 수 없습니다.")
                    End If
                    ' The count excludes the target employee, so it is the number of DevAdmin
                    ' assignments that would remain.
                    Dim devAdminCountAfterRemove = Data.SqlDbHelper.ExecuteScalar(Of Integer)(
                        conn, tx,
                        "SELECT COUNT(*) FROM dbo.[Supp직원역할] er " &
                        "INNER JOIN dbo.[Supp역할] r ON r.Id = er.역할Id " &
                        "WHERE r.회사Id = @C AND r.역할코드 = N'DevAdmin' AND er.직원Id <> @E",
                        0,
                        New SqlClient.SqlParameter("@C", companyId),
                        New SqlClient.SqlParameter("@E", targetEmployeeId))
                    If devAdminCountAfterRemove <= 0 Then
                        Return Data.DbExecutionResult.Fail("회사의 마지막 DevAdmin은 제거할 수 없습니다.")
                    End If
                End If

                ' Only assignable roles are ever deleted, and toAdd skips ids already held.
                ' Continuing the example, toRemove is {3} and toAdd is {4}.
                Dim toRemove = currentRoleIds.Where(Function(id) assignableRoleIdsInCompany.Contains(id) AndAlso Not desiredRoleIds.Contains(id)).ToList()
                Dim toAdd = desiredRoleIds.Where(Function(id) Not currentRoleIds.Contains(id)).ToList()

                For Each roleId In toRemove
                    Data.SqlDbHelper.ExecuteNonQuery(conn, tx, "DELETE FROM dbo.[Supp직원역할] WHERE 직원Id=@E AND 역할Id=@R",
                        New SqlClient.SqlParameter("@E", targetEmployeeId),
                        New SqlClient.SqlParameter("@R", roleId))
                Next

                For Each roleId In toAdd
                    Data.SqlDbHelper.ExecuteNonQuery(conn, tx, "INSERT INTO dbo.[Supp직원역할] (직원Id, 역할Id) VALUES (@E, @R)",
                        New SqlClient.SqlParameter("@E", targetEmployeeId),
                        New SqlClient.SqlParameter("@R", roleId))
                Next

                ' Reports how many delete and insert statements ran, 2 in the example; 0 means the
                ' requested set already matched.
                Return Data.DbExecutionResult.Ok(toRemove.Count + toAdd.Count)
            End Function)
    End Function

End Class
End Namespace
