' Reads and edits the organization tree in Supp조직, where each row is scoped by 회사Id and may point
' to a parent through 상위조직Id. Insert and update share one path: ValidateFields checks text lengths
' and the sort range, ExistsCode rejects a code already used in the company, and the parent must
' exist before the write; updates also walk the parent chain with IsAncestorOf so the tree cannot
' gain a cycle. ParentParam turns a missing or non-positive parent into NULL, which makes the
' organization top-level. Most readers filter on 사용여부 = 1; LoadOrganization does not.
Imports System.Data.SqlClient
Imports AlteVel.DesktopSupport.Core.Data

Namespace Core
''' <summary>조직 조회·CRUD (Supp조직).</summary>
Public NotInheritable Class OrganizationQueries
    Private Sub New()
    End Sub

    ''' <summary>직원의 소속 조직 Id와 같은 상위조직 아래 형제 조직 집합(동일 조직 포함).</summary>
    Public Shared Function LoadSiblingOrganizationIds(companyId As Long, organizationId As Long) As List(Of Long)
        Dim result As New List(Of Long)()
        ' Non-positive ids give an empty list; every other path returns at least one id.
        If companyId <= 0 OrElse organizationId <= 0 Then Return result

        Dim orgRow = LoadOrganization(companyId, organizationId)
        If orgRow Is Nothing Then
            result.Add(organizationId)
            Return result
        End If

        Dim parentId As Long = 0
        If Not IsDBNull(orgRow("상위조직Id")) Then
            parentId = Convert.ToInt64(orgRow("상위조직Id"))
        End If
        ' A top-level organization is returned alone rather than with the other top-level
        ' organizations.
        If parentId <= 0 Then
            result.Add(organizationId)
            Return result
        End If

        ' Only active siblings are listed, so an inactive organization is absent from its own
        ' result. Example: organization 7 under parent 3, whose active children are 5, 7 and 9,
        ' gives 5, 7, 9 in 정렬순서 then 조직명 order.
        Dim dt = SqlDbHelper.FillDataTable(
            "SELECT Id FROM dbo.[Supp조직] " &
            "WHERE 회사Id = @C AND 사용여부 = 1 AND 상위조직Id = @Parent " &
            "ORDER BY 정렬순서, 조직명",
            New SqlParameter("@C", companyId),
            New SqlParameter("@Parent", parentId))
        For Each r As DataRow In dt.Rows
            result.Add(Convert.ToInt64(r("Id")))
        Next
        ' Falls back to the organization alone when no active sibling is found.
        If result.Count = 0 Then
            result.Add(organizationId)
        End If
        Return result
    End Function

    Public Shared Function LoadOrganizations(companyId As Long, Optional includeInactive As Boolean = False) As DataTable
        Dim sql As String =
            "SELECT o.Id, o.조직코드, o.조직명, o.상위조직Id, o.정렬순서, o.사용여부, " &
            "       p.조직명 AS 상위조직명 " &
            "FROM dbo.[Supp조직] o " &
            "LEFT JOIN dbo.[Supp조직] p ON p.Id = o.상위조직Id " &
            "WHERE o.회사Id = @C "
        If Not includeInactive Then
            sql &= "AND o.사용여부 = 1 "
        End If
        sql &= "ORDER BY o.정렬순서, o.조직명"
        Return SqlDbHelper.FillDataTable(sql, New SqlParameter("@C", companyId))
    End Function

    ''' <summary>
    ''' exceptId keeps the organization being edited out of its own parent list; its descendants
    ''' still appear, and UpdateOrganization rejects them through IsAncestorOf.
    ''' </summary>
    Public Shared Function LoadParentChoices(companyId As Long, Optional exceptId As Long = 0) As DataTable
        Return SqlDbHelper.FillDataTable(
            "SELECT Id, 조직코드, 조직명 FROM dbo.[Supp조직] " &
            "WHERE 회사Id = @C AND 사용여부 = 1 AND Id <> @Except " &
            "ORDER BY 정렬순서, 조직명",
            New SqlParameter("@C", companyId),
            New SqlParameter("@Except", exceptId))
    End Function

    Public Shared Function LoadOrganization(companyId As Long, orgId As Long) As DataRow
        Dim dt = SqlDbHelper.FillDataTable(
            "SELECT Id, 회사Id, 상위조직Id, 조직코드, 조직명, 정렬순서, 사용여부 " &
            "FROM dbo.[Supp조직] WHERE 회사Id = @C AND Id = @Id",
            New SqlParameter("@C", companyId),
            New SqlParameter("@Id", orgId))
        If dt.Rows.Count = 0 Then Return Nothing
        Return dt.Rows(0)
    End Function

    Public Shared Function InsertOrganization(companyId As Long, parentId As Long?, code As String, name As String,
                                              sortOrder As Integer, active As Boolean, ByRef outNewId As Long) As DbExecutionResult
        Dim v = ValidateFields(code, name, sortOrder)
        If Not v.Success Then Return v

        ' The duplicate check and the INSERT use the trimmed values, matching the trimmed lengths
        ' ValidateFields measured.
        code = code.Trim()
        name = name.Trim()

        If ExistsCode(companyId, code, 0) Then
            Return DbExecutionResult.Fail("같은 조직코드가 이미 있습니다.")
        End If

        If parentId.HasValue AndAlso parentId.Value > 0 Then
            If LoadOrganization(companyId, parentId.Value) Is Nothing Then
                Return DbExecutionResult.Fail("상위 조직이 없습니다.")
            End If
        End If

        Try
            ' The batch returns SCOPE_IDENTITY() for the row just inserted; 0L is passed to the
            ' helper as its fallback value, and any result of 0 or less is reported as a failure.
            Dim newId As Long = SqlDbHelper.ExecuteScalar(Of Long)(
                "INSERT INTO dbo.[Supp조직] (회사Id, 상위조직Id, 조직코드, 조직명, 정렬순서, 사용여부) " &
                "VALUES (@Cid, @Parent, @Code, @Name, @Sort, @On); " &
                "SELECT CAST(SCOPE_IDENTITY() AS BIGINT);",
                0L,
                New SqlParameter("@Cid", companyId),
                ParentParam("@Parent", parentId),
                New SqlParameter("@Code", code),
                New SqlParameter("@Name", name),
                New SqlParameter("@Sort", sortOrder),
                New SqlParameter("@On", If(active, 1, 0)))
            If newId <= 0 Then
                Return DbExecutionResult.Fail("등록에 실패했습니다.")
            End If
            ' outNewId is assigned only on success; on every failure path it keeps the caller's
            ' value.
            outNewId = newId
            Return DbExecutionResult.Ok(1)
        Catch ex As System.Exception
            Return DbExecutionResult.Fail(ex.Message)
        End Try
    End Function

    Public Shared Function UpdateOrganization(companyId As Long, orgId As Long, parentId As Long?, code As String, name As String,
                                              sortOrder As Integer, active As Boolean) As DbExecutionResult
        If orgId <= 0 Then Return DbExecutionResult.Fail("조직이 없습니다.")

        Dim v = ValidateFields(code, name, sortOrder)
        If Not v.Success Then Return v

        code = code.Trim()
        name = name.Trim()

        If ExistsCode(companyId, code, orgId) Then
            Return DbExecutionResult.Fail("같은 조직코드가 이미 있습니다.")
        End If

        ' Checks run in order: self-parent, cycle, then existence; a missing or non-positive
        ' parentId skips them all and clears the parent.
        If parentId.HasValue AndAlso parentId.Value > 0 Then
            If parentId.Value = orgId Then
                Return DbExecutionResult.Fail("자기 자신을 상위 조직으로 둘 수 없습니다.")
            End If
            ' Example: moving organization 2 under 8, where 8's parent is 5 and 5's parent is 2,
            ' is refused because the walk from 8 reaches 2.
            If IsAncestorOf(companyId, orgId, parentId.Value) Then
                Return DbExecutionResult.Fail("하위 조직을 상위로 지정할 수 없습니다(순환).")
            End If
            If LoadOrganization(companyId, parentId.Value) Is Nothing Then
                Return DbExecutionResult.Fail("상위 조직이 없습니다.")
            End If
        End If

        Return SqlDbHelper.ExecuteNonQuery(
            "UPDATE dbo.[Supp조직] SET " &
            "상위조직Id=@Parent, 조직코드=@Code, 조직명=@Name, 정렬순서=@Sort, 사용여부=@On, " &
            "수정일시=SYSUTCDATETIME() " &
            "WHERE Id=@Id AND 회사Id=@Cid",
            New SqlParameter("@Cid", companyId),
            New SqlParameter("@Id", orgId),
            ParentParam("@Parent", parentId),
            New SqlParameter("@Code", code),
            New SqlParameter("@Name", name),
            New SqlParameter("@Sort", sortOrder),
            New SqlParameter("@On", If(active, 1, 0)))
    End Function

    Private Shared Function ValidateFields(code As String, name As String, sortOrder As Integer) As DbExecutionResult
        If String.IsNullOrWhiteSpace(code) Then Return DbExecutionResult.Fail("조직코드를 입력하세요.")
        ' Lengths are checked on trimmed text, so surrounding spaces do not count toward the 32
        ' and 100 limits.
        If code.Trim().Length > 32 Then Return DbExecutionResult.Fail("조직코드는 32자 이내입니다.")
        If String.IsNullOrWhiteSpace(name) Then Return DbExecutionResult.Fail("조직명을 입력하세요.")
        If name.Trim().Length > 100 Then Return DbExecutionResult.Fail("조직명은 100자 이내입니다.")
        If sortOrder < 0 OrElse sortOrder > 999999 Then Return DbExecutionResult.Fail("정렬순서는 0~999999 입니다.")
        Return DbExecutionResult.Ok(0)
    End Function

    Private Shared Function ExistsCode(companyId As Long, code As String, exceptId As Long) As Boolean
        ' Counts other rows of the company with this code; exceptId lets an update keep its own
        ' code without matching itself.
        Dim n As Integer = SqlDbHelper.ExecuteScalar(Of Integer)(
            "SELECT COUNT(1) FROM dbo.[Supp조직] WHERE 회사Id=@C AND 조직코드=@Code AND Id<>@Id",
            0,
            New SqlParameter("@C", companyId),
            New SqlParameter("@Code", code),
            New SqlParameter("@Id", exceptId))
        Return n > 0
    End Function

    ''' <summary>
    ''' Walks up from candidateId through 상위조직Id and returns True when it reaches orgId, including
    ''' when candidateId is orgId itself; a missing row or a NULL parent ends the walk with False.
    ''' </summary>
    Private Shared Function IsAncestorOf(companyId As Long, orgId As Long, candidateId As Long) As Boolean
        Dim current As Long = candidateId
        Dim safe As Integer = 0
        ' The 64-step cap ends the walk even if existing data already contains a loop.
        Do While current > 0 AndAlso safe < 64
            Dim r = LoadOrganization(companyId, current)
            If r Is Nothing Then Return False
            If Convert.ToInt64(r("Id")) = orgId Then Return True
            If IsDBNull(r("상위조직Id")) Then
                current = 0
            Else
                current = Convert.ToInt64(r("상위조직Id"))
            End If
            safe += 1
        Loop
        Return False
    End Function

    Private Shared Function ParentParam(name As String, parentId As Long?) As SqlParameter
        If parentId.HasValue AndAlso parentId.Value > 0 Then
            Return New SqlParameter(name, parentId.Value)
        End If
        Return New SqlParameter(name, DBNull.Value)
    End Function
End Class
End Namespace
