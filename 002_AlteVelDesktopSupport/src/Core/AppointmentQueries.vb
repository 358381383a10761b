' Keeps a per-employee appointment history in Supp발령, where each row ties an employee to an
' organization, or to none, from a start date to an optional end date. SyncOrganizationChange is
' the only writer: it reads the still-open row on the caller's connection and transaction, closes
' it and inserts a new open row. ResolveOrgIdAt and LoadEmployeeIdsInOrgAt settle overlapping rows
' by the same rule (later start date, then higher Id), so they agree on where an employee belongs
' on a given day.
Imports System.Data.SqlClient
Imports AlteVel.DesktopSupport.Core.Data

Namespace Core
''' <summary>발령·조직 연동 조회·서버 상태 변경(직원 등록/수정/퇴사/일괄 조직이동).</summary>
Public NotInheritable Class AppointmentQueries
    ''' <summary>
    ''' Values stored in 발령유형; TypeAssign is what SyncOrganizationChange writes when it receives a
    ''' blank type.
    ''' </summary>
    Public Const TypeInitial As String = "초기"
    Public Const TypeAssign As String = "배치"
    Public Const TypeTransfer As String = "전보"

    Private Sub New()
    End Sub

    ''' <summary>
    ''' 발령 테이블 상태를 표현하도록 동기화한다(트랜잭션 안에서 호출). newOrgId 를 null 로 두면 조직 미지정.
    ''' 동일 조직이면 조치 없음, 변경이면 현재 열린 행을 한 행 닫고 새 행을 삽입한다.
    ''' </summary>
    Public Shared Function SyncOrganizationChange(connection As SqlConnection, transaction As SqlTransaction,
                                                  companyId As Long, employeeId As Long,
                                                  newOrgId As Long?, effectiveDate As Date, appointmentType As String) As DbExecutionResult
        If employeeId <= 0 Then Return DbExecutionResult.Fail("직원이 없습니다.")
        ' Only the day part is used, so the close date below and the range checks in the readers
        ' compare whole days.
        Dim d As Date = effectiveDate.Date
        Dim apptType As String = If(String.IsNullOrWhiteSpace(appointmentType), TypeAssign, appointmentType.Trim())

        ' Read on the same connection and transaction so it sees rows written earlier in that
        ' transaction.
        Dim open = LoadOpenAppointment(connection, transaction, companyId, employeeId)
        Dim curOrg As Long? = Nothing
        If open IsNot Nothing AndAlso Not IsDBNull(open("조직Id")) Then
            curOrg = Convert.ToInt64(open("조직Id"))
        End If

        ' Returns without writing only when an open row already carries the requested
        ' organization; with no open row even a null target is inserted, giving the employee a
        ' first row with no organization.
        If NullableOrgEquals(curOrg, newOrgId) AndAlso open IsNot Nothing Then
            Return DbExecutionResult.Ok(0)
        End If

        If open IsNot Nothing Then
            Dim startD As Date = Convert.ToDateTime(open("시작일")).Date
            ' The old row ends the day before the new one starts; if both start on the same day
            ' the clamp keeps the end on the start day, and readers then prefer the new row by its
            ' higher Id.
            Dim closeDate As Date = d.AddDays(-1)
            If closeDate < startD Then closeDate = startD
            SqlDbHelper.ExecuteNonQuery(connection, transaction,
                "UPDATE dbo.[Supp발령] SET 종료일=@End, 수정일시=SYSUTCDATETIME() " &
                "WHERE Id=@Id AND 회사Id=@C AND 종료일 IS NULL",
                New SqlParameter("@End", closeDate),
                New SqlParameter("@Id", Convert.ToInt64(open("Id"))),
                New SqlParameter("@C", companyId))
        End If

        ' OrgParam stores a missing or non-positive organization as NULL.
        SqlDbHelper.ExecuteNonQuery(connection, transaction,
            "INSERT INTO dbo.[Supp발령] (회사Id, 직원Id, 조직Id, 시작일, 종료일, 발령유형) " &
            "VALUES (@C, @E, @Org, @Start, NULL, @Type)",
            New SqlParameter("@C", companyId),
            New SqlParameter("@E", employeeId),
            OrgParam("@Org", newOrgId),
            New SqlParameter("@Start", d),
            New SqlParameter("@Type", apptType))
        Return DbExecutionResult.Ok(1)
    End Function

    ''' <summary>
    ''' Returns the employee's whole history newest first; the LEFT JOIN keeps rows with no
    ''' organization, whose code and name come back as DBNull.
    ''' </summary>
    Public Shared Function LoadHistory(companyId As Long, employeeId As Long) As DataTable
        Return SqlDbHelper.FillDataTable(
            "SELECT a.Id, a.직원Id, a.조직Id, o.조직코드, o.조직명, " &
            "a.시작일, a.종료일, a.발령유형, a.비고 " &
            "FROM dbo.[Supp발령] a " &
            "LEFT JOIN dbo.[Supp조직] o ON o.Id = a.조직Id " &
            "WHERE a.회사Id = @C AND a.직원Id = @E " &
            "ORDER BY a.시작일 DESC, a.Id DESC",
            New SqlParameter("@C", companyId),
            New SqlParameter("@E", employeeId))
    End Function

    ''' <summary>기준일 시점에 해당 직원이 속한 조직Id (없으면 Nothing).</summary>
    Public Shared Function ResolveOrgIdAt(companyId As Long, employeeId As Long, atDate As Date) As Long?
        ' Both ends of a row's range are inclusive and a NULL end is open-ended, so a row ending
        ' on atDate still counts on that day.
        Dim dt = SqlDbHelper.FillDataTable(
            "SELECT TOP 1 조직Id FROM dbo.[Supp발령] " &
            "WHERE 회사Id=@C AND 직원Id=@E AND 시작일<=@D AND (종료일 IS NULL OR 종료일>=@D) " &
            "ORDER BY 시작일 DESC, Id DESC",
            New SqlParameter("@C", companyId),
            New SqlParameter("@E", employeeId),
            New SqlParameter("@D", atDate.Date))
        If dt.Rows.Count = 0 Then Return Nothing
        ' A covering row with no organization also yields Nothing, the same as having no row at
        ' all.
        If IsDBNull(dt.Rows(0)("조직Id")) Then Return Nothing
        Return Convert.ToInt64(dt.Rows(0)("조직Id"))
    End Function

    ''' <summary>기준일 기준 해당 조직에 소속되어 있는 직원 ID DataTable.</summary>
    Public Shared Function LoadEmployeeIdsInOrgAt(companyId As Long, orgId As Long, atDate As Date) As DataTable
        ' Of the rows covering the date, only the one ResolveOrgIdAt picks (later 시작일, then higher
        ' Id) counts, so an employee is listed under one organization only.
        Return SqlDbHelper.FillDataTable(
            "SELECT DISTINCT a.직원Id FROM dbo.[Supp발령] a " &
            "WHERE a.회사Id=@C AND a.조직Id=@Org AND a.시작일<=@D AND (a.종료일 IS NULL OR a.종료일>=@D) " &
            "AND NOT EXISTS (SELECT 1 FROM dbo.[Supp발령] b " &
            "WHERE b.회사Id=a.회사Id AND b.직원Id=a.직원Id AND b.시작일<=@D AND (b.종료일 IS NULL OR b.종료일>=@D) " &
            "AND (b.시작일>a.시작일 OR (b.시작일=a.시작일 AND b.Id>a.Id)))",
            New SqlParameter("@C", companyId),
            New SqlParameter("@Org", orgId),
            New SqlParameter("@D", atDate.Date))
    End Function

    Private Shared Function LoadOpenAppointment(connection As SqlConnection, transaction As SqlTransaction,
                                                companyId As Long, employeeId As Long) As DataRow
        Dim dt As New DataTable()
        ' ORDER BY Id DESC picks the most recently inserted open row when more than one is open.
        Using cmd As New SqlCommand(
            "SELECT TOP 1 Id, 조직Id, 시작일, 종료일 FROM dbo.[Supp발령] " &
            "WHERE 회사Id=@C AND 직원Id=@E AND 종료일 IS NULL ORDER BY Id DESC", connection, transaction)
            cmd.Parameters.Add(New SqlParameter("@C", companyId))
            cmd.Parameters.Add(New SqlParameter("@E", employeeId))
            Using da As New SqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
        End Using
        If dt.Rows.Count = 0 Then Return Nothing
        Return dt.Rows(0)
    End Function

    ''' <summary>
    ''' Two missing values count as equal, so going from no organization to no organization is not a
    ''' change.
    ''' </summary>
    Private Shared Function NullableOrgEquals(a As Long?, b As Long?) As Boolean
        If Not a.HasValue AndAlso Not b.HasValue Then Return True
        If Not a.HasValue OrElse Not b.HasValue Then Return False
        Return a.Value = b.Value
    End Function

    Private Shared Function OrgParam(name As String, orgId As Long?) As SqlParameter
        If orgId.HasValue AndAlso orgId.Value > 0 Then
            Return New SqlParameter(name, orgId.Value)
        End If
        Return New SqlParameter(name, DBNull.Value)
    End Function
End Class
End Namespace
