' Manages attendance requests stored in SuppAtt신청 and their per-day ledger rows in SuppAtt사용,
' using parameterized SQL run through SqlDbHelper. A request moves from Draft to Submitted, then
' to Confirmed or Rejected. A Confirmed or PartialCancelled request can move to CancelSubmitted,
' and from there to Cancelled or PartialCancelled, or back to where it was. Confirm and
' CorrectConfirmedRequest both use BuildConfirmLedgerPlan to turn a request into dated amounts.
' SaveDraft, Submit, Confirm and CorrectConfirmedRequest call BuildTimeOverlapFailMessage so that
' one employee's live requests do not overlap in time. Every status change repeats the expected
' status in its UPDATE WHERE clause and treats zero affected rows as failure, and the
' transactional methods first lock the request row with UPDLOCK.
Imports AlteVel.DesktopSupport.Core
Imports AlteVel.DesktopSupport.Core.Data
Imports System.Data.SqlClient

Namespace Attendance
''' <summary>
''' Holds only Shared members. State lives in the database and in AppSession, which the approval
''' methods query for permissions.
''' </summary>
Public NotInheritable Class AttendanceRequestQueries
    ''' <summary>
    ''' The private constructor blocks instances, since every member is Shared.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Maps a stored status code to its Korean display label. The code is trimmed and upper-cased
    ''' before matching, so "submitted " and "Submitted" both give 제출됨.
    ''' </summary>
    Public Shared Function StatusDisplayName(statusCode As String) As String
        Select Case (If(statusCode, "")).Trim().ToUpperInvariant()
            Case "DRAFT" : Return "임시저장"
            Case "SUBMITTED" : Return "제출됨"
            Case "CONFIRMED" : Return "결재완료"
            Case "REJECTED" : Return "반려"
            Case "CANCELLED" : Return "취소"
            Case "CANCELSUBMITTED" : Return "취소상신"
            Case "PARTIALCANCELLED" : Return "부분취소"
            Case Else
                ' An unknown code is shown as its trimmed raw text. Nothing, empty or blank input
                ' shows a dash instead.
                If String.IsNullOrWhiteSpace(statusCode) Then Return "—"
                Return statusCode.Trim()
        End Select
    End Function

    ''' <summary>
    ''' Rewrites the 상태 column in place, replacing codes with display labels. After this call the
    ''' rows no longer hold codes, so any comparison on codes must happen before it. A Nothing
    ''' table, or one without a 상태 column, is left untouched.
    ''' </summary>
    Public Shared Sub ApplyStatusDisplay(table As DataTable)
        If table Is Nothing OrElse Not table.Columns.Contains("상태") Then Return
        For Each row As DataRow In table.Rows
            ' Reading values of a Deleted row throws in ADO.NET, so such rows are skipped.
            If row.RowState = DataRowState.Deleted Then Continue For
            row("상태") = StatusDisplayName(Convert.ToString(row("상태")))
        Next
    End Sub

    ''' <summary>
    ''' Returns the request types offered for selection, read from the conversion table of the
    ''' company's active policy and ordered by 정렬순서 and then Id.
    ''' </summary>
    Public Shared Function LoadFormTypeChoices(companyId As Long) As DataTable
        Dim policy = AttendancePolicyQueries.LoadActivePolicy(companyId)
        ' With no active policy the result is a DataTable with no columns, so callers that bind by
        ' column name must handle an empty schema.
        If policy Is Nothing Then Return New DataTable()
        Dim policyId As Long = Convert.ToInt64(policy("Id"))
        ' The NOT IN list keeps the listed codes out of the choices even when the policy has them
        ' enabled. Each choice comes with its 일수환산 value.
        Return SqlDbHelper.FillDataTable(
            "SELECT 종류코드, 종류명, 일수환산 " &
            "FROM dbo.[SuppAtt종류환산] " &
            "WHERE 정책Id = @P AND 사용여부 = 1 " &
            "AND 종류코드 NOT IN (N'HALF', N'HALF_AM', N'HALF_PM', N'QUARTER', N'QUARTER_AM', N'QUARTER_PM', N'SICK', N'LATE', " &
            "N'H1', N'H2', N'H3', N'H4', N'H5', N'H6', N'H7') " &
            "ORDER BY 정렬순서, Id",
            New SqlParameter("@P", policyId))
    End Function

    ''' <summary>
    ''' Lists one employee's own requests, newest Id first, with raw status codes;
    ''' ApplyStatusDisplay turns these into labels. Only the exact code Cancelled is filtered out,
    ''' so PartialCancelled and CancelSubmitted rows still appear.
    ''' </summary>
    Public Shared Function LoadMine(companyId As Long, employeeId As Long) As DataTable
        ' 취소된 건은 근태계 목록에서 제외한다.
        Return SqlDbHelper.FillDataTable(
            "SELECT Id, 상태, 종류코드, 종류명, 일수, 시작일시, 종료일시, 기간표기, 사유, 제출일, 조직명소냅, 이름스냅, 사용Id, 비고, 등록일시 " &
            "FROM dbo.[SuppAtt신청] " &
            "WHERE 회사Id=@C AND 직원Id=@E AND 상태 <> N'Cancelled' " &
            "ORDER BY Id DESC",
            New SqlParameter("@C", companyId),
            New SqlParameter("@E", employeeId))
    End Function

    ''' <summary>결재 — 제출 대기 목록</summary>
    Public Shared Function LoadSubmitted(companyId As Long) As DataTable
        ' Returns only Submitted rows for the company, oldest 제출일 first with Id as the
        ' tie-breaker. The aliases 조직, 이름 and 종류 rename the snapshot and type-name columns.
        Return SqlDbHelper.FillDataTable(
            "SELECT r.Id, r.직원Id, r.상태, r.조직명소냅 AS 조직, r.이름스냅 AS 이름, " &
            "r.종류코드, r.종류명 AS 종류, r.일수, r.시작일시, r.종료일시, r.기간표기, r.사유, r.제출일 " &
            "FROM dbo.[SuppAtt신청] r " &
            "WHERE r.회사Id=@C AND r.상태=N'Submitted' " &
            "ORDER BY r.제출일, r.Id",
            New SqlParameter("@C", companyId))
    End Function

    ''' <summary>결재 — 완료된 건 (선택 월 기준, 상태별 필터)</summary>
    ''' <param name="statusFilter">빈 문자열이면 전체(Confirmed/Rejected/Cancelled/PartialCancelled)</param>
    ''' <param name="month">해당 날짜가 속한 월 (주로 확정일시 기준)</param>
    Public Shared Function LoadProcessedByMonth(companyId As Long, year As Integer, month As Integer,
                                                Optional statusFilter As String = "") As DataTable
        ' A Nothing filter becomes empty. Like any value that matches none of the four names
        ' below, it adds no extra status clause, so all four processed statuses are returned.
        Dim filter As String = (If(statusFilter, "")).Trim()
        ' The month window starts at local midnight on the 1st and is converted to UTC, because
        ' 확정일시 and 취소확정일시 are written with SYSUTCDATETIME. On a machine at UTC+9, the window
        ' therefore starts at 15:00 UTC on the last day of the previous month.
        Dim monthStartLocal As New DateTime(year, month, 1, 0, 0, 0, DateTimeKind.Local)
        Dim monthStartUtc As DateTime = monthStartLocal.ToUniversalTime()
        ' AddMonths is applied to the local start before conversion. Month 12 therefore rolls into
        ' January of the next year, and the window ends at the next month's local midnight.
        Dim nextMonthStartUtc As DateTime = monthStartLocal.AddMonths(1).ToUniversalTime()
        ' A row qualifies if any one of four tests falls in the month: its confirmation time, its
        ' cancel-confirmation time, an overlap of its start–end range with the calendar month, or
        ' a ledger row whose 사용일 has this year and month. The range test compares against plain
        ' DATEFROMPARTS dates with no UTC conversion. A request that spans the end of one month
        ' therefore appears in both months.
        Dim sql As String =
            "SELECT r.Id, r.직원Id, r.상태, r.조직명소냅 AS 조직, r.이름스냅 AS 이름, " &
            "r.종류코드, r.종류명 AS 종류, r.일수, r.시작일시, r.종료일시, r.기간표기, r.사유, r.제출일, " &
            "r.확정일시, r.취소확정일시, r.비고, r.취소사유, r.취소비고 " &
            "FROM dbo.[SuppAtt신청] r " &
            "WHERE r.회사Id=@C " &
            "AND r.상태 IN (N'Confirmed', N'Rejected', N'Cancelled', N'PartialCancelled') " &
            "AND (" &
            "  (r.확정일시 IS NOT NULL AND r.확정일시 >= @US AND r.확정일시 < @UE) " &
            "  OR (r.취소확정일시 IS NOT NULL AND r.취소확정일시 >= @US AND r.취소확정일시 < @UE) " &
            "  OR (r.시작일시 IS NOT NULL AND r.종료일시 IS NOT NULL " &
            "      AND r.시작일시 < DATEADD(MONTH, 1, DATEFROMPARTS(@Y, @M, 1)) " &
            "      AND r.종료일시 >= DATEFROMPARTS(@Y, @M, 1)) " &
            "  OR EXISTS ( " &
            "     SELECT 1 FROM dbo.[SuppAtt사용] u " &
            "      WHERE u.신청Id = r.Id AND u.회사Id = r.회사Id " &
            "        AND YEAR(u.사용일)=@Y AND MONTH(u.사용일)=@M)" &
            ") "
        ' Filter names match case-insensitively, and each one narrows the result to a single
        ' status already allowed by the IN list above.
        If String.Equals(filter, "Confirmed", StringComparison.OrdinalIgnoreCase) Then
            sql &= "AND r.상태=N'Confirmed' "
        ElseIf String.Equals(filter, "Rejected", StringComparison.OrdinalIgnoreCase) Then
            sql &= "AND r.상태=N'Rejected' "
        ElseIf String.Equals(filter, "Cancelled", StringComparison.OrdinalIgnoreCase) Then
            sql &= "AND r.상태=N'Cancelled' "
        ElseIf String.Equals(filter, "PartialCancelled", StringComparison.OrdinalIgnoreCase) Then
            sql &= "AND r.상태=N'PartialCancelled' "
        End If
        ' Rows sort by the latest decision time: the cancellation confirmation when present,
        ' otherwise the confirmation, with descending Id breaking ties. Rows where both are NULL
        ' sort last under DESC in SQL Server.
        sql &= "ORDER BY ISNULL(r.취소확정일시, r.확정일시) DESC, r.Id DESC"
        Return SqlDbHelper.FillDataTable(sql,
            New SqlParameter("@C", companyId),
            New SqlParameter("@Y", year),
            New SqlParameter("@M", month),
            New SqlParameter("@US", monthStartUtc),
            New SqlParameter("@UE", nextMonthStartUtc))
    End Function

    ''' <summary>취소 상신 — 결재 대기 건</summary>
    Public Shared Function LoadCancelSubmitted(companyId As Long) As DataTable
        ' Returns CancelSubmitted rows ordered by 수정일시, which RequestCancel stamps when it moves a
        ' request into that status, and then by Id.
        Return SqlDbHelper.FillDataTable(
            "SELECT r.Id, r.직원Id, r.상태, r.조직명소냅 AS 조직, r.이름스냅 AS 이름, " &
            "r.종류코드, r.종류명 AS 종류, r.일수, r.시작일시, r.종료일시, r.기간표기, r.사유, r.제출일, " &
            "r.취소시작일, r.취소사유, r.취소비고 " &
            "FROM dbo.[SuppAtt신청] r " &
            "WHERE r.회사Id=@C AND r.상태=N'CancelSubmitted' " &
            "ORDER BY r.수정일시, r.Id",
            New SqlParameter("@C", companyId))
    End Function

    ''' <summary>취소 상신 검토용 — 아직 살아 있는(잔여) 사용일이 있는 경우에만 행 반환</summary>
    Public Shared Function LoadCancelRemainInfo(companyId As Long, requestId As Long) As DataRow
        ' SUM and MIN without GROUP BY always return exactly one row. ISNULL turns the SUM into 0,
        ' and MIN stays NULL, when no ledger row qualifies. Only live rows (취소여부=0) dated on or
        ' after the database server's current date are counted.
        Dim tb = SqlDbHelper.FillDataTable(
            "SELECT ISNULL(SUM(일수), 0) AS 잔여취소일수, MIN(사용일) AS 최초잔여일 " &
            "FROM dbo.[SuppAtt사용] " &
            "WHERE 신청Id=@Id AND 회사Id=@C AND 취소여부=0 AND 사용일>=CAST(GETDATE() AS DATE)",
            New SqlParameter("@Id", requestId),
            New SqlParameter("@C", companyId))
        If tb.Rows.Count = 0 Then Return Nothing
        Dim r As DataRow = tb.Rows(0)
        ' A zero total means nothing is left to cancel, so Nothing is returned rather than a row
        ' of zeros. This happens, for example, when every ledger day is in the past or already
        ' cancelled.
        If Convert.ToDecimal(r("잔여취소일수")) <= 0D Then Return Nothing
        Return r
    End Function

    ''' <summary>
    ''' Loads one request by Id within the company, including its confirmation and cancellation
    ''' fields. Returns Nothing when the Id does not exist or belongs to another company.
    ''' </summary>
    Public Shared Function LoadById(companyId As Long, requestId As Long) As DataRow
        Dim table = SqlDbHelper.FillDataTable(
            "SELECT Id, 회사Id, 직원Id, 상태, 종류코드, 종류명, 일수, 시작일시, 종료일시, 기간표기, 사유, 제출일, " &
            "조직명소냅, 이름스냅, 사용Id, 확정일시, 확정직원Id, 비고, 취소사유, 취소비고, 취소시작일, 취소확정일시 " &
            "FROM dbo.[SuppAtt신청] WHERE 회사Id=@C AND Id=@Id",
                New SqlParameter("@C", companyId),
                New SqlParameter("@Id", requestId))
        If table.Rows.Count = 0 Then Return Nothing
        Return table.Rows(0)
    End Function

    ''' <summary>
    ''' Reads the employee's name and organization name so they can be copied into a request. The
    ''' LEFT JOIN with ISNULL gives an empty 조직명 for an employee with no organization. Nothing means
    ''' the employee is not in this company.
    ''' </summary>
    Public Shared Function LoadEmployeeSnap(companyId As Long, employeeId As Long) As DataRow
        Dim tb = SqlDbHelper.FillDataTable(
            "SELECT e.이름, ISNULL(o.조직명, N'') AS 조직명 " &
            "FROM dbo.[Supp직원] e " &
            "LEFT JOIN dbo.[Supp조직] o ON o.Id = e.조직Id " &
            "WHERE e.회사Id=@C AND e.Id=@E",
            New SqlParameter("@C", companyId),
            New SqlParameter("@E", employeeId))
        If tb.Rows.Count = 0 Then Return Nothing
        Return tb.Rows(0)
    End Function

    ''' <summary>근태계 기간 겹침 — [Start1,End1]과 [Start2,End2]가 실제로 시간이 겹치는 경우 True</summary>
    Public Shared Function IntervalsOverlap(start1 As DateTime, end1 As DateTime,
                                           start2 As DateTime, end2 As DateTime) As Boolean
        ' Half-open comparison: intervals that only touch do not overlap. 09:00–12:00 and
        ' 12:00–18:00 return False, while 09:00–12:01 and 12:00–18:00 return True. The SQL in
        ' BuildTimeOverlapFailMessage uses the same test.
        Return start1 < end2 AndAlso start2 < end1
    End Function

    ''' <summary>
    ''' 동일 직원의 기존 근태계(임시저장·제출·결재완료·취소상신·부분취소)와 지정 구간이 겹치면 안내문 반환. 겹치지 않으면 Nothing.
    ''' </summary>
    Public Shared Function BuildTimeOverlapFailMessage(
        companyId As Long,
        employeeId As Long,
        startAt As DateTime,
        endAt As DateTime,
        Optional excludeRequestId As Long = 0,
        Optional connection As SqlConnection = Nothing,
        Optional transaction As SqlTransaction = Nothing) As String
        ' Non-positive ids and a reversed range return Nothing, which callers read as "no
        ' conflict". SaveDraft and CorrectConfirmedRequest reject a reversed range themselves
        ' before calling.
        If companyId <= 0 OrElse employeeId <= 0 Then Return Nothing
        If endAt < startAt Then Return Nothing

        ' Collects the type name, start and end of each conflicting request, whichever of the two
        ' loading paths below is used.
        Dim rows As New List(Of Tuple(Of String, DateTime, DateTime))()
        ' Rejected and Cancelled requests are not considered. A PartialCancelled request still
        ' blocks its whole stored start–end range, because only the request row is checked here,
        ' not which ledger days remain. @Ex=0 turns off the self-exclusion, so a new draft is
        ' compared against everything.
        Dim sql As String =
            "SELECT 종류명, 시작일시, 종료일시 FROM dbo.[SuppAtt신청] " &
            "WHERE 회사Id=@C AND 직원Id=@E " &
            "AND 상태 IN (N'Draft', N'Submitted', N'Confirmed', N'CancelSubmitted', N'PartialCancelled') " &
            "AND (@Ex=0 OR Id<>@Ex) AND 시작일시 < @End AND @Start < 종료일시 " &
            "ORDER BY 시작일시, Id"

        ' When a connection is passed, the query runs on that connection and the caller's
        ' transaction. Inside Confirm and CorrectConfirmedRequest it therefore runs in the same
        ' transaction that holds the row lock. ADO.NET requires a command to carry the transaction
        ' when its connection has one open.
        If connection IsNot Nothing Then
            Using cmd As New SqlCommand(sql, connection, transaction)
                cmd.Parameters.AddWithValue("@C", companyId)
                cmd.Parameters.AddWithValue("@E", employeeId)
                cmd.Parameters.AddWithValue("@Ex", excludeRequestId)
                cmd.Parameters.AddWithValue("@Start", startAt)
                cmd.Parameters.AddWithValue("@End", endAt)
                Using r As SqlDataReader = cmd.ExecuteReader()
                    While r.Read()
                        rows.Add(Tuple.Create(
                            Convert.ToString(r("종류명")).Trim(),
                            Convert.ToDateTime(r("시작일시")),
                            Convert.ToDateTime(r("종료일시"))))
                    End While
                End Using
            End Using
        Else
            ' Without a connection, the same SQL runs through SqlDbHelper on a connection of its
            ' own.
            Dim tbC As DataTable = SqlDbHelper.FillDataTable(
                sql,
                New SqlParameter("@C", companyId),
                New SqlParameter("@E", employeeId),
                New SqlParameter("@Ex", excludeRequestId),
                New SqlParameter("@Start", startAt),
                New SqlParameter("@End", endAt))
            If tbC IsNot Nothing Then
                For Each dr As DataRow In tbC.Rows
                    rows.Add(Tuple.Create(
                        Convert.ToString(dr("종류명")).Trim(),
                        Convert.ToDateTime(dr("시작일시")),
                        Convert.ToDateTime(dr("종료일시"))))
                Next
            End If
        End If

        ' With no overlap the method returns Nothing, which every caller here treats as passing.
        If rows.Count = 0 Then Return Nothing
        ' The query orders rows by 시작일시 and then Id, so the conflict quoted is the one that starts
        ' earliest.
        Dim one = rows(0)
        ' A blank type name falls back to the generic label 근태.
        Dim label As String = If(String.IsNullOrWhiteSpace(one.Item1), "근태", one.Item1)
        ' Invariant-culture formatting keeps the yyyy-MM-dd HH:mm text the same under any user
        ' locale.
        Dim msg As String = label & "  " & one.Item2.ToString("yyyy-MM-dd HH:mm", Globalization.CultureInfo.InvariantCulture) & " ~ " & one.Item3.ToString("yyyy-MM-dd HH:mm", Globalization.CultureInfo.InvariantCulture)
        ' Further conflicts are only counted. With three overlapping requests the message quotes
        ' the first and appends " 외 2건".
        If rows.Count > 1 Then
            msg &= " 외 " & (rows.Count - 1).ToString(Globalization.CultureInfo.InvariantCulture) & "건"
        End If
        Return "해당 기간과 시간에 이미 작성되거나 사용된 근태계가 있습니다." & Environment.NewLine & msg
    End Function

    ''' <summary>
    ''' Creates a new Draft when requestId is zero or less; otherwise it rewrites an existing Draft
    ''' or Rejected request back to Draft. newId returns the inserted Id. On the update path, and on
    ''' every early failure, it returns requestId unchanged.
    ''' </summary>
    Public Shared Function SaveDraft(companyId As Long, employeeId As Long, requestId As Long,
                                     typeCode As String, typeName As String,
                                     days As Decimal, startAt As DateTime, endAt As DateTime,
                                     durationText As String, reason As String,
                                     ByRef newId As Long) As DbExecutionResult
        newId = requestId
        If companyId <= 0 OrElse employeeId <= 0 Then Return DbExecutionResult.Fail("세션 직원이 없습니다.")
        ' Employees flagged by EmployeeQueries.IsLeaveExcluded cannot create or edit requests.
        ' This check runs before any input validation.
        If EmployeeQueries.IsLeaveExcluded(companyId, employeeId) Then
            Return DbExecutionResult.Fail("연차 적용 제외 대상이라 근태계를 작성할 수 없습니다.")
        End If
        If String.IsNullOrWhiteSpace(typeCode) Then Return DbExecutionResult.Fail("구분을 선택하세요.")
        If endAt < startAt Then Return DbExecutionResult.Fail("종료가 시작보다 빠를 수 없습니다.")
        ' Days must lie between 0 and 31 inclusive, and zero is accepted here.
        ' BuildConfirmLedgerPlan later requires a positive value for remain-deducting types and
        ' zero or less for the others.
        If days < 0 OrElse days > 31 Then Return DbExecutionResult.Fail("일수가 올바르지 않습니다.")

        ' 저장 전 중복 검증 (자기 본인 요청은 제외)
        Dim overlapMsg As String = BuildTimeOverlapFailMessage(companyId, employeeId, startAt, endAt, Math.Max(requestId, 0), Nothing, Nothing)
        If overlapMsg IsNot Nothing Then Return DbExecutionResult.Fail(overlapMsg)

        ' The name and organization are read now and written into 조직명소냅 and 이름스냅 on both insert
        ' and update. The request keeps these values even if the employee record changes later.
        Dim snap = LoadEmployeeSnap(companyId, employeeId)
        If snap Is Nothing Then Return DbExecutionResult.Fail("직원 정보를 찾을 수 없습니다.")
        Dim orgName As String = Convert.ToString(snap("조직명"))
        Dim empName As String = Convert.ToString(snap("이름"))

        If requestId <= 0 Then
            ' The INSERT and SCOPE_IDENTITY run in one batch, so the value returned is the
            ' identity this statement created. 0L is the fallback when no scalar comes back.
            newId = SqlDbHelper.ExecuteScalar(Of Long)(
                "INSERT INTO dbo.[SuppAtt신청] " &
                "(회사Id, 직원Id, 상태, 종류코드, 종류명, 일수, 시작일시, 종료일시, 기간표기, 사유, 조직명소냅, 이름스냅) " &
                "VALUES (@C,@E,N'Draft',@Code,@Name,@Days,@S,@T,@Dur,@Reason,@Org,@EmpName); " &
                "SELECT CAST(SCOPE_IDENTITY() AS BIGINT);",
                0L,
                New SqlParameter("@C", companyId),
            New SqlParameter("@E", employeeId),
                New SqlParameter("@Code", typeCode.Trim()),
                New SqlParameter("@Name", typeName.Trim()),
                New SqlParameter("@Days", days),
                New SqlParameter("@S", startAt),
                New SqlParameter("@T", endAt),
                New SqlParameter("@Dur", If(durationText, "").Trim()),
                New SqlParameter("@Reason", If(reason, "").Trim()),
                New SqlParameter("@Org", orgName),
                New SqlParameter("@EmpName", empName))
            ' A non-positive id counts as a failed insert. A successful insert reports one
            ' affected row.
            If newId <= 0 Then Return DbExecutionResult.Fail("저장에 실패했습니다.")
            Return DbExecutionResult.Ok(1)
        End If

        ' Clearing 제출일, 확정일시 and 확정직원Id lets a Rejected request re-enter the flow as a fresh
        ' Draft. 비고, which Reject may have filled, is left as it is. The status condition in WHERE
        ' keeps submitted or confirmed requests from being edited.
        Dim upd = SqlDbHelper.ExecuteNonQuery(
            "UPDATE dbo.[SuppAtt신청] SET " &
            "상태=N'Draft', 종류코드=@Code, 종류명=@Name, 일수=@Days, " &
            "시작일시=@S, 종료일시=@T, 기간표기=@Dur, 사유=@Reason, 조직명소냅=@Org, 이름스냅=@EmpName, " &
            "제출일=NULL, 확정일시=NULL, 확정직원Id=NULL, " &
            "수정일시=SYSUTCDATETIME() " &
            "WHERE Id=@Id AND 회사Id=@C AND 직원Id=@E AND 상태 IN (N'Draft', N'Rejected');",
                New SqlParameter("@Id", requestId),
                New SqlParameter("@C", companyId),
                New SqlParameter("@E", employeeId),
                New SqlParameter("@Code", typeCode.Trim()),
                New SqlParameter("@Name", typeName.Trim()),
                New SqlParameter("@Days", days),
                New SqlParameter("@S", startAt),
                New SqlParameter("@T", endAt),
                New SqlParameter("@Dur", If(durationText, "").Trim()),
                New SqlParameter("@Reason", If(reason, "").Trim()),
                New SqlParameter("@Org", orgName),
                New SqlParameter("@EmpName", empName))
        ' Zero rows with no database error can mean several things: the request was not Draft or
        ' Rejected, it belongs to another employee or company, or it no longer exists. All of
        ' these share one message. A failed execution is returned unchanged.
        If upd.Success AndAlso upd.RowsAffected = 0 Then
            Return DbExecutionResult.Fail("제출·결재완료된 문서는 수정할 수 없습니다.")
        End If
        Return upd
    End Function

    ''' <summary>
    ''' Moves one of the employee's own Draft requests to Submitted, recording the given date with
    ''' its time part dropped.
    ''' </summary>
    Public Shared Function Submit(companyId As Long, employeeId As Long, requestId As Long,
                                  submitDate As Date) As DbExecutionResult
        If EmployeeQueries.IsLeaveExcluded(companyId, employeeId) Then
            Return DbExecutionResult.Fail("연차 적용 제외 대상이라 제출할 수 없습니다.")
        End If
        ' 제출 시점에 기간 겹침 최종 확인
        Dim tb = SqlDbHelper.FillDataTable(
            "SELECT 시작일시, 종료일시 FROM dbo.[SuppAtt신청] WHERE Id=@Id AND 회사Id=@C AND 직원Id=@E AND 상태=N'Draft'",
            New SqlParameter("@Id", requestId), New SqlParameter("@C", companyId), New SqlParameter("@E", employeeId))
        ' The range is read from the stored draft rather than taken from the caller, so the
        ' overlap check uses exactly what will be submitted. No row here means the request is not
        ' a Draft, belongs to someone else, or is missing.
        If tb Is Nothing OrElse tb.Rows.Count = 0 Then
            Return DbExecutionResult.Fail("임시저장 상태만 제출할 수 있습니다.")
        End If
        Dim sAt As DateTime = Convert.ToDateTime(tb.Rows(0)("시작일시"))
        Dim eAt As DateTime = Convert.ToDateTime(tb.Rows(0)("종료일시"))
        ' Running the overlap test again at submit time catches requests that were saved or
        ' submitted after this draft was last saved.
        Dim overlapMsg As String = BuildTimeOverlapFailMessage(companyId, employeeId, sAt, eAt, requestId, Nothing, Nothing)
        If overlapMsg IsNot Nothing Then Return DbExecutionResult.Fail(overlapMsg)

        ' Draft is repeated in WHERE, so if the status changes between the read above and this
        ' update, zero rows are affected and the same message is reported.
        Dim res = SqlDbHelper.ExecuteNonQuery(
            "UPDATE dbo.[SuppAtt신청] SET " &
            "상태=N'Submitted', 제출일=@D, " &
            "수정일시=SYSUTCDATETIME() " &
            "WHERE Id=@Id AND 회사Id=@C AND 직원Id=@E AND 상태=N'Draft';",
                New SqlParameter("@Id", requestId),
                New SqlParameter("@C", companyId),
                New SqlParameter("@E", employeeId),
                New SqlParameter("@D", submitDate.Date))
        If res.Success AndAlso res.RowsAffected = 0 Then
            Return DbExecutionResult.Fail("임시저장 상태만 제출할 수 있습니다.")
        End If
        Return res
    End Function

    ''' <summary>
    ''' Withdraws the employee's own request by setting it to Cancelled, but only while it is Draft
    ''' or Rejected. LoadMine then stops listing it.
    ''' </summary>
    Public Shared Function CancelMine(companyId As Long, employeeId As Long, requestId As Long) As DbExecutionResult
        Dim res = SqlDbHelper.ExecuteNonQuery(
            "UPDATE dbo.[SuppAtt신청] SET 상태=N'Cancelled', " &
            "수정일시=SYSUTCDATETIME() " &
            "WHERE Id=@Id AND 회사Id=@C AND 직원Id=@E AND 상태 IN (N'Draft', N'Rejected');",
                New SqlParameter("@Id", requestId),
                New SqlParameter("@C", companyId),
            New SqlParameter("@E", employeeId))
        ' Zero rows covers submitted or confirmed requests, other employees' requests and unknown
        ' Ids alike.
        If res.Success AndAlso res.RowsAffected = 0 Then
            Return DbExecutionResult.Fail("제출·결재완료된 문서는 취소할 수 없습니다.")
        End If
        Return res
    End Function

    ''' <summary>근태계 결재완료 — 원장 사용 저장 후 사용Id 연결</summary>
    Public Shared Function Confirm(companyId As Long, confirmerEmployeeId As Long, requestId As Long) As DbExecutionResult
        ' Either attendance.confirm or core.admin grants approval. The check reads AppSession
        ' before any database work.
        If Not AppSession.HasPermission("attendance.confirm") AndAlso Not AppSession.HasPermission("core.admin") Then
            Return DbExecutionResult.Fail("결재완료 권한이 없습니다.")
        End If
        ' All reads and writes below share the connection and transaction that
        ' ExecuteInTransaction supplies. Returning a failure from the lambda ends the body early.
        Return SqlDbHelper.ExecuteInTransaction(Function(conn, tx)
                                                    Dim employeeId As Long = 0
                                                    Dim storedStatus As String = ""
                                                    Dim typeCode As String = ""
                                                    Dim typeName As String = ""
                                                    Dim requestDays As Decimal = 0D
                                                    Dim startAt As DateTime
                                                    Dim endAt As DateTime
                                                    Dim slipReason As String = ""
                                                    Dim existingUse As Long = 0

                                                    ' UPDLOCK with ROWLOCK holds an update lock on this
                                                    ' request row until the transaction ends. Two
                                                    ' approvers confirming the same request therefore
                                                    ' take turns, and the second one sees the status the
                                                    ' first one set.
                                                    Using cmd As New SqlCommand(
                                                        "SELECT Id, 직원Id, 상태, 종류코드, 종류명, 일수, 시작일시, 종료일시, 사유, 사용Id " &
                                                        "FROM dbo.[SuppAtt신청] WITH (UPDLOCK, ROWLOCK) WHERE 회사Id=@C AND Id=@Id",
                                                        conn, tx)
                                                        cmd.Parameters.AddWithValue("@C", companyId)
                                                        cmd.Parameters.AddWithValue("@Id", requestId)
                                                        Using r As SqlDataReader = cmd.ExecuteReader()
                                                            If Not r.Read() Then
                                                                Return DbExecutionResult.Fail("신청을 찾을 수 없습니다.")
                                                            End If
                                                            employeeId = Convert.ToInt64(r("직원Id"))
                                                            storedStatus = Convert.ToString(r("상태"))
                                                            typeCode = Convert.ToString(r("종류코드"))
                                                            typeName = Convert.ToString(r("종류명"))
                                                            requestDays = Convert.ToDecimal(r("일수"))
                                                            startAt = Convert.ToDateTime(r("시작일시"))
                                                            endAt = Convert.ToDateTime(r("종료일시"))
                                                            slipReason = Convert.ToString(r("사유"))
                                                            If r("사용Id") IsNot DBNull.Value Then
                                                                existingUse = Convert.ToInt64(r("사용Id"))
                                                            End If
                                                        End Using
                                                    End Using

                                                    ' The status comparison ignores case. Anything other
                                                    ' than Submitted stops here, including a Confirmed
                                                    ' status set by another approver.
                                                    If Not String.Equals(storedStatus, "Submitted", StringComparison.OrdinalIgnoreCase) Then
                                                        Return DbExecutionResult.Fail("제출된 근태계만 결재완료할 수 있습니다.")
                                                    End If

                                                    ' A request already linked to a ledger row through
                                                    ' 사용Id is not confirmed again, which prevents
                                                    ' duplicate ledger rows.
                                                    If existingUse > 0 Then
                                                        Return DbExecutionResult.Fail("이미 사용 원장에 연결된 신청입니다.")
                                                    End If

                                                    ' The ledger plan is built and checked before the
                                                    ' overlap test and before any insert, so a
                                                    ' mismatched day count fails before any ledger row
                                                    ' is written.
                                                    Dim ledgerPlan = BuildConfirmLedgerPlan(companyId, typeCode, requestDays, startAt, endAt)
                                                    If Not ledgerPlan.Success Then
                                                        Return DbExecutionResult.Fail(ledgerPlan.ErrorMessage)
                                                    End If

                                                    ' The overlap check runs on the same connection and
                                                    ' transaction and excludes this request itself.
                                                    Dim overlapMsg As String = BuildTimeOverlapFailMessage(companyId, employeeId, startAt, endAt, requestId, conn, tx)
                                                    If overlapMsg IsNot Nothing Then Return DbExecutionResult.Fail(overlapMsg)

                                                    Dim firstUseId As Long = 0
                                                    ' One ledger row is inserted per planned day. Each
                                                    ' row carries the request's type, its slip reason as
                                                    ' 비고, the request Id, and the plan's 잔여차감 flag as 1
                                                    ' or 0. A plan of 1, 1 and 0.5 inserts three rows.
                                                    For Each de In ledgerPlan.DayEntries
                                                        Dim useId As Long = SqlDbHelper.ExecuteScalar(Of Long)(conn, tx,
                                                            "INSERT INTO dbo.[SuppAtt사용] " &
                                                            "(회사Id, 직원Id, 사용일, 종류코드, 종류명, 일수, 비고, 신청Id, 잔여차감) " &
                                                            "VALUES (@C,@E,@D,@Code,@Name,@Days,@Note,@Req,@Deduct); " &
                                                            "SELECT CAST(SCOPE_IDENTITY() AS BIGINT);",
                                                            0L,
                                                            New SqlParameter("@C", companyId),
                                                            New SqlParameter("@E", employeeId),
                                                            New SqlParameter("@D", de.Key),
                                                            New SqlParameter("@Code", typeCode),
                                                            New SqlParameter("@Name", typeName),
                                                            New SqlParameter("@Days", de.Value),
                                                            New SqlParameter("@Note", If(slipReason, "").Trim()),
                                                            New SqlParameter("@Req", requestId),
                                                            New SqlParameter("@Deduct", If(ledgerPlan.DeductFromRemain, 1, 0)))
                                                        If useId <= 0 Then Return DbExecutionResult.Fail("사용 원장 저장에 실패했습니다.")
                                                        ' Only the first inserted ledger Id is kept: the
                                                        ' request links to it through 사용Id, while every
                                                        ' ledger row links back through 신청Id.
                                                        If firstUseId = 0 Then firstUseId = useId
                                                    Next

                                                    Dim upd As Integer = 0
                                                    ' The final status change again requires Submitted.
                                                    ' 확정일시 gets the server's UTC time, which
                                                    ' LoadProcessedByMonth filters on.
                                                    upd = SqlDbHelper.ExecuteNonQuery(conn, tx,
                                                        "UPDATE dbo.[SuppAtt신청] SET " &
                                                        "상태=N'Confirmed', 사용Id=@U, " &
                                                        "확정일시=SYSUTCDATETIME(), 확정직원Id=@Conf, " &
                                                        "수정일시=SYSUTCDATETIME() " &
                                                        "WHERE Id=@Id AND 회사Id=@C AND 상태=N'Submitted';",
                                                        New SqlParameter("@U", If(firstUseId > 0, CType(firstUseId, Object), DBNull.Value)),
                                                        New SqlParameter("@Conf", confirmerEmployeeId),
                                                        New SqlParameter("@Id", requestId),
                                                        New SqlParameter("@C", companyId))
                                                    ' Zero rows is reported as a failure rather than as
                                                    ' Ok(0).
                                                    If upd = 0 Then
                                                        Return DbExecutionResult.Fail("결재완료 반영에 실패했습니다.")
                                                    End If
                                                    Return DbExecutionResult.Ok(upd)
                                                End Function)
    End Function

    ''' <summary>
    ''' Holds the result of BuildConfirmLedgerPlan: Success, an ErrorMessage on failure, the planned
    ''' (date, amount) pairs, and whether those rows deduct from the remaining balance. DayEntries
    ''' starts empty and is replaced only on success.
    ''' </summary>
    Private NotInheritable Class ConfirmLedgerPlan
        Public Success As Boolean
        Public ErrorMessage As String = ""
        Public DayEntries As New List(Of KeyValuePair(Of DateTime, Decimal))()
        Public DeductFromRemain As Boolean
    End Class

    ''' <summary>
    ''' 결재완료·원장 저장에 쓸 일자·수량만 계산 (DB 저장 없음). 결재완료·정정 트랜잭션 공용.
    ''' </summary>
    Private Shared Function BuildConfirmLedgerPlan(companyId As Long,
                                                     typeCode As String,
                                                     requestDays As Decimal,
                                                     startAt As DateTime,
                                                     endAt As DateTime) As ConfirmLedgerPlan
        Dim plan As New ConfirmLedgerPlan()
        ' The 잔여차감 flag written to every ledger row of the plan depends only on the type code.
        Dim remainDeduct As Boolean = AttendanceDayExpand.IsRemainDeductType(typeCode)
        plan.DeductFromRemain = remainDeduct

        Dim workStart As TimeSpan, workEnd As TimeSpan
        Dim lunchStart As TimeSpan, lunchEnd As TimeSpan
        ' The company's default work and lunch hours drive the day expansion, so a change to them
        ' alters how the same range is split into days.
        AttendancePolicyQueries.GetDefaultWorkHours(companyId, workStart, workEnd)
        AttendancePolicyQueries.GetDefaultLunchHours(companyId, lunchStart, lunchEnd)
        ' A type with no stored fraction is expanded with 0.
        Dim typeFraction As Decimal? = AttendancePolicyQueries.GetTypeDayFraction(companyId, typeCode)

        Dim dayEntries = AttendanceDayExpand.BuildDayLedgerAmounts(
            typeCode,
            If(typeFraction.HasValue, typeFraction.Value, 0D),
            startAt,
            endAt,
            workStart,
            workEnd,
            lunchStart,
            lunchEnd)

        ' An empty expansion fails the plan before any balance check. The message names a range
        ' that falls only on weekends or only in lunch time as the cases to check.
        If dayEntries.Count = 0 Then
            plan.Success = False
            plan.ErrorMessage = "원장에 넣을 날짜가 없습니다. 시작·종료(주말·점심 제외 실근무)를 확인하세요."
            Return plan
        End If

        ' For remain-deducting types, the expanded amounts must add up to the stored request days.
        ' Amounts 1, 1 and 0.5 sum to 2.5, which passes for a request of 2.5 and fails for 3.
        If remainDeduct Then
            Dim sumEx As Decimal = 0D
            For Each de In dayEntries
                sumEx += de.Value
            Next
            ' The sum is rounded to three decimals, half away from zero, to limit accumulated
            ' fractional error before the comparison.
            sumEx = Math.Round(sumEx, 3, MidpointRounding.AwayFromZero)
            ' The requested days must be above 0 and at most 31, the same upper bound SaveDraft
            ' enforces.
            If requestDays <= 0D OrElse requestDays > 31D Then
                plan.Success = False
                plan.ErrorMessage = "신청 일수가 올바르지 않습니다. 근태계를 다시 저장·제출하세요."
                Return plan
            End If
            ' The tolerance is 0.002: a sum of 2.499 against 2.5 differs by 0.001 and passes,
            ' while 2.49 differs by 0.01 and fails.
            If Math.Abs(sumEx - requestDays) > 0.002D Then
                plan.Success = False
                plan.ErrorMessage = "신청 일수(" & AttendanceDayExpand.FormatDays(requestDays) &
                    ")와 구간 재계산(" & AttendanceDayExpand.FormatDays(sumEx) &
                    ")이 맞지 않습니다. 근태계를 다시 저장·제출하세요."
                Return plan
            End If
        Else
            ' Non-deducting types must carry zero or fewer requested days, and any positive value
            ' is refused.
            If requestDays > 0D Then
                plan.Success = False
                plan.ErrorMessage = "출현(교육·휴일근무 등) 신청의 일수가 0이 아닙니다. 다시 저장·제출하세요."
                Return plan
            End If
        End If

        ' Success is set, and DayEntries filled, only after every check has passed.
        plan.Success = True
        plan.DayEntries = dayEntries
        Return plan
    End Function

    ''' <summary>
    ''' Rejects a Submitted request with a single UPDATE and no transaction. The permission rule is
    ''' the same as for Confirm.
    ''' </summary>
    Public Shared Function Reject(companyId As Long, confirmerEmployeeId As Long,
                                  requestId As Long, note As String) As DbExecutionResult
        If Not AppSession.HasPermission("attendance.confirm") AndAlso Not AppSession.HasPermission("core.admin") Then
            Return DbExecutionResult.Fail("반려 권한이 없습니다.")
        End If
        ' 확정일시 and 확정직원Id record when and by whom the request was rejected, and
        ' LoadProcessedByMonth uses 확정일시 to find rejected rows. An empty trimmed note keeps the
        ' previous 비고, because LEN('') is 0.
        Dim res = SqlDbHelper.ExecuteNonQuery(
            "UPDATE dbo.[SuppAtt신청] SET " &
            "상태=N'Rejected', 확정일시=SYSUTCDATETIME(), 확정직원Id=@Conf, " &
            "비고=CASE WHEN LEN(@Note)=0 THEN 비고 ELSE @Note END, " &
            "수정일시=SYSUTCDATETIME() " &
            "WHERE Id=@Id AND 회사Id=@C AND 상태=N'Submitted';",
                New SqlParameter("@Conf", confirmerEmployeeId),
                New SqlParameter("@Note", If(note, "").Trim()),
                New SqlParameter("@Id", requestId),
                New SqlParameter("@C", companyId))
        ' Zero rows means the request was not Submitted or is not in this company.
        If res.Success AndAlso res.RowsAffected = 0 Then
            Return DbExecutionResult.Fail("제출 상태만 반려할 수 있습니다.")
        End If
        Return res
    End Function

    ''' <summary>결재완료 건 취소 상신 — 사용일 중 취소시작일 이후만 취소 대상으로 상신</summary>
    Public Shared Function RequestCancel(companyId As Long, actorEmployeeId As Long, requestId As Long,
                                          cancelFromDate As DateTime, cancelReason As String,
                                          cancelNote As String) As DbExecutionResult
        If Not AppSession.HasPermission("attendance.confirm") AndAlso Not AppSession.HasPermission("core.admin") Then
            Return DbExecutionResult.Fail("취소 상신 권한이 없습니다.")
        End If

        ' The cancellation reason is required after trimming, and it is checked before any
        ' database access.
        Dim reason As String = (If(cancelReason, "")).Trim()
        If reason.Length = 0 Then Return DbExecutionResult.Fail("취소사유를 입력하세요.")
        ' 취소시작일은 오늘 이후만 (과거 제외)
        If cancelFromDate.Date < DateTime.Today Then
            Return DbExecutionResult.Fail("취소 시작일은 오늘 이후만 가능합니다.")
        End If

        ' The row lock and status read follow the same pattern as in Confirm.
        Return SqlDbHelper.ExecuteInTransaction(Function(conn, tx)
                                                    Dim status As String = ""
                                                    Using cmd As New SqlCommand(
                                                        "SELECT Id, 상태 FROM dbo.[SuppAtt신청] WITH (UPDLOCK, ROWLOCK) WHERE 회사Id=@C AND Id=@Id",
                                                        conn, tx)
                                                        cmd.Parameters.AddWithValue("@C", companyId)
                                                        cmd.Parameters.AddWithValue("@Id", requestId)
                                                        Using r As SqlDataReader = cmd.ExecuteReader()
                                                            If Not r.Read() Then Return DbExecutionResult.Fail("신청을 찾을 수 없습니다.")
                                                            status = Convert.ToString(r("상태"))
                                                        End Using
                                                    End Using

                                                    ' Both Confirmed and PartialCancelled requests may
                                                    ' be cancelled, so a partially cancelled request can
                                                    ' be cancelled again from a later date.
                                                    If Not String.Equals(status, "Confirmed", StringComparison.OrdinalIgnoreCase) AndAlso
                                                       Not String.Equals(status, "PartialCancelled", StringComparison.OrdinalIgnoreCase) Then
                                                        Return DbExecutionResult.Fail("결재완료·부분취소 건만 취소 상신할 수 있습니다.")
                                                    End If

                                                    ' 취소시작일 이후의 잔여 사용일이 존재하는지 확인
                                                    Dim remain As Integer = SqlDbHelper.ExecuteScalar(Of Integer)(conn, tx,
                                                        "SELECT COUNT(*) FROM dbo.[SuppAtt사용] " &
                                                        "WHERE 신청Id=@Id AND 취소여부=0 AND 사용일>=@From",
                                                        0,
                                                        New SqlParameter("@Id", requestId),
                                                        New SqlParameter("@From", cancelFromDate.Date))
                                                    ' The count includes only live ledger rows dated on
                                                    ' or after the cancel start date. If the last ledger
                                                    ' day falls before that date, there is nothing to
                                                    ' cancel and the request is left unchanged.
                                                    If remain <= 0 Then
                                                        Return DbExecutionResult.Fail("취소할 잔여 사용일이 없습니다. 취소 시작일을 확인하세요.")
                                                    End If

                                                    ' The date, reason and note are stored on the
                                                    ' request only; ledger rows are not touched until
                                                    ' ConfirmCancel. The status pair in WHERE repeats
                                                    ' the check made under the lock.
                                                    Dim n As Integer = SqlDbHelper.ExecuteNonQuery(conn, tx,
                                                        "UPDATE dbo.[SuppAtt신청] SET " &
                                                        "상태=N'CancelSubmitted', 취소시작일=@From, 취소사유=@Reason, 취소비고=@Note, " &
                                                        "수정일시=SYSUTCDATETIME() " &
                                                        "WHERE Id=@Id AND 회사Id=@C AND 상태 IN (N'Confirmed', N'PartialCancelled')",
                                                        New SqlParameter("@From", cancelFromDate.Date),
                                                        New SqlParameter("@Reason", reason),
                                                        New SqlParameter("@Note", If(cancelNote, "").Trim()),
                                                        New SqlParameter("@Id", requestId),
                                                        New SqlParameter("@C", companyId))
                                                    If n = 0 Then Return DbExecutionResult.Fail("취소 상신에 실패했습니다.")
                                                    Return DbExecutionResult.Ok(n)
                                                End Function)
    End Function

    ''' <summary>취소 상신 완결 — 잔여 사용 원장을 취소여부=1 처리 후 상태 PartialCancelled/Cancelled 확정</summary>
    Public Shared Function ConfirmCancel(companyId As Long, confirmerEmployeeId As Long,
                                          requestId As Long) As DbExecutionResult
        If Not AppSession.HasPermission("attendance.confirm") AndAlso Not AppSession.HasPermission("core.admin") Then
            Return DbExecutionResult.Fail("취소 완결 권한이 없습니다.")
        End If

        ' Under the row lock, the request must be CancelSubmitted and must carry the 취소시작일 that
        ' RequestCancel stored.
        Return SqlDbHelper.ExecuteInTransaction(Function(conn, tx)
                                                    Dim status As String = ""
                                                    Dim cancelFromDate As Date? = Nothing
                                                    Using cmd As New SqlCommand(
                                                        "SELECT Id, 상태, 취소시작일 FROM dbo.[SuppAtt신청] WITH (UPDLOCK, ROWLOCK) WHERE 회사Id=@C AND Id=@Id",
                                                        conn, tx)
                                                        cmd.Parameters.AddWithValue("@C", companyId)
                                                        cmd.Parameters.AddWithValue("@Id", requestId)
                                                        Using r As SqlDataReader = cmd.ExecuteReader()
                                                            If Not r.Read() Then Return DbExecutionResult.Fail("신청을 찾을 수 없습니다.")
                                                            status = Convert.ToString(r("상태"))
                                                            If r("취소시작일") IsNot DBNull.Value Then
                                                                cancelFromDate = Convert.ToDateTime(r("취소시작일")).Date
                                                            End If
                                                        End Using
                                                    End Using

                                                    If Not String.Equals(status, "CancelSubmitted", StringComparison.OrdinalIgnoreCase) Then
                                                        Return DbExecutionResult.Fail("취소 상신 건만 완결할 수 있습니다.")
                                                    End If

                                                    If Not cancelFromDate.HasValue Then
                                                        Return DbExecutionResult.Fail("취소 시작일이 없습니다.")
                                                    End If

                                                    ' 취소시작일 이후의 잔여 사용 원장을 취소여부=1 처리
                                                    Dim v As Integer = SqlDbHelper.ExecuteNonQuery(conn, tx,
                                                        "UPDATE dbo.[SuppAtt사용] SET 취소여부=1 WHERE 신청Id=@Id AND 취소여부=0 AND 사용일>=@From",
                                                        New SqlParameter("@Id", requestId),
                                                        New SqlParameter("@From", cancelFromDate.Value))
                                                    ' If no rows are flagged, completion fails, for
                                                    ' example when every ledger day from the start date
                                                    ' has already been cancelled.
                                                    If v = 0 Then Return DbExecutionResult.Fail("취소 반영할 사용 원장이 없습니다.")

                                                    ' 전체 취소 여부 판정: 남은 살아있는 사용이 없으면 Cancelled, 있으면 PartialCancelled
                                                    Dim activeCount As Integer = SqlDbHelper.ExecuteScalar(Of Integer)(conn, tx,
                                                        "SELECT COUNT(*) FROM dbo.[SuppAtt사용] WHERE 신청Id=@Id AND 취소여부=0",
                                                        0,
                                                        New SqlParameter("@Id", requestId))
                                                    ' Example: with ledger days Monday to Friday and
                                                    ' cancellation from Wednesday, Wednesday to Friday
                                                    ' are flagged, Monday and Tuesday stay live, and the
                                                    ' status becomes PartialCancelled. Cancelling from
                                                    ' Monday leaves no live day, so the status becomes
                                                    ' Cancelled.
                                                    Dim newStatus As String = If(activeCount > 0, "PartialCancelled", "Cancelled")

                                                    ' 취소확정일시 records this completion, and RejectCancel
                                                    ' and LoadProcessedByMonth later read it. 확정직원Id is
                                                    ' overwritten with the person who approved the
                                                    ' cancellation.
                                                    Dim n As Integer = SqlDbHelper.ExecuteNonQuery(conn, tx,
                                                        "UPDATE dbo.[SuppAtt신청] SET " &
                                                        "상태=@St, 취소확정일시=SYSUTCDATETIME(), 확정직원Id=@Conf, " &
                                                        "수정일시=SYSUTCDATETIME() " &
                                                        "WHERE Id=@Id AND 회사Id=@C AND 상태=N'CancelSubmitted'",
                                                        New SqlParameter("@St", newStatus),
                                                        New SqlParameter("@Conf", confirmerEmployeeId),
                                                        New SqlParameter("@Id", requestId),
                                                        New SqlParameter("@C", companyId))
                                                    If n = 0 Then Return DbExecutionResult.Fail("취소 완결 반영에 실패했습니다.")
                                                    Return DbExecutionResult.Ok(n)
                                                End Function)
    End Function

    ''' <summary>취소 상신 반려 — 건을 결재완료/부분취소로 되돌린다.</summary>
    Public Shared Function RejectCancel(companyId As Long, confirmerEmployeeId As Long,
                                         requestId As Long, note As String) As DbExecutionResult
        If Not AppSession.HasPermission("attendance.confirm") AndAlso Not AppSession.HasPermission("core.admin") Then
            Return DbExecutionResult.Fail("취소 반려 권한이 없습니다.")
        End If

        Return SqlDbHelper.ExecuteInTransaction(Function(conn, tx)
                                                    Dim status As String = ""
                                                    Using cmd As New SqlCommand(
                                                        "SELECT Id, 상태 FROM dbo.[SuppAtt신청] WITH (UPDLOCK, ROWLOCK) WHERE 회사Id=@C AND Id=@Id",
                                                        conn, tx)
                                                        cmd.Parameters.AddWithValue("@C", companyId)
                                                        cmd.Parameters.AddWithValue("@Id", requestId)
                                                        Using r As SqlDataReader = cmd.ExecuteReader()
                                                            If Not r.Read() Then Return DbExecutionResult.Fail("신청을 찾을 수 없습니다.")
                                                            status = Convert.ToString(r("상태"))
                                                        End Using
                                                    End Using

                                                    If Not String.Equals(status, "CancelSubmitted", StringComparison.OrdinalIgnoreCase) Then
                                                        Return DbExecutionResult.Fail("취소 상신 건만 반려할 수 있습니다.")
                                                    End If

                                                    ' 이전에 취소 완결된 적이 있으면 부분취소, 아니면 결재완료로 복귀
                                                    Dim cancelledCount As Integer = SqlDbHelper.ExecuteScalar(Of Integer)(conn, tx,
                                                        "SELECT COUNT(*) FROM dbo.[SuppAtt신청] WHERE Id=@Id AND 회사Id=@C AND 취소확정일시 IS NOT NULL",
                                                        0,
                                                        New SqlParameter("@Id", requestId),
                                                        New SqlParameter("@C", companyId))
                                                    ' A non-null 취소확정일시 means an earlier cancellation
                                                    ' was already completed, so the request goes back to
                                                    ' PartialCancelled; otherwise it goes back to
                                                    ' Confirmed. The ledger needs no change, because
                                                    ' RequestCancel never modified it.
                                                    Dim newStatus As String = If(cancelledCount > 0, "PartialCancelled", "Confirmed")

                                                    ' 취소시작일을 초기화하고, 반려 메모가 있으면 취소비고에 반영
                                                    Dim n As Integer = SqlDbHelper.ExecuteNonQuery(conn, tx,
                                                        "UPDATE dbo.[SuppAtt신청] SET " &
                                                        "상태=@St, 취소비고=CASE WHEN LEN(@Note)=0 THEN 취소비고 ELSE @Note END, " &
                                                        "취소시작일=NULL, 수정일시=SYSUTCDATETIME() " &
                                                        "WHERE Id=@Id AND 회사Id=@C AND 상태=N'CancelSubmitted'",
                                                        New SqlParameter("@St", newStatus),
                                                        New SqlParameter("@Note", If(note, "").Trim()),
                                                        New SqlParameter("@Id", requestId),
                                                        New SqlParameter("@C", companyId))
                                                    If n = 0 Then Return DbExecutionResult.Fail("취소 반려에 실패했습니다.")
                                                    Return DbExecutionResult.Ok(n)
                                                End Function)
    End Function

    ''' <summary>결재완료 건 종류·기간·일수 정정(완료 근태 정정). 사용 원장 재작성 + 원본 신청 갱신 + 이력 기록.</summary>
    Public Shared Function CorrectConfirmedRequest(companyId As Long, actorEmployeeId As Long, requestId As Long,
                                                    newTypeCode As String, newTypeName As String, newTypeFraction As Decimal,
                                                    newStartAt As DateTime, newEndAt As DateTime,
                                                    newSlipReason As String, correctReason As String,
                                                    correctNote As String) As DbExecutionResult
        ' Correction requires attendance.dateCorrect or core.admin, a separate permission from
        ' approval.
        If Not AppSession.HasPermission("attendance.dateCorrect") AndAlso Not AppSession.HasPermission("core.admin") Then
            Return DbExecutionResult.Fail("근태계 정정 권한이 없습니다.")
        End If

        Dim reason As String = (If(correctReason, "")).Trim()
        If reason.Length = 0 Then Return DbExecutionResult.Fail("정정사유를 입력하세요.")

        Dim typeCode As String = (If(newTypeCode, "")).Trim()
        Dim typeName As String = (If(newTypeName, "")).Trim()
        If typeCode.Length = 0 OrElse typeName.Length = 0 Then Return DbExecutionResult.Fail("종류를 선택하세요.")
        ' The trimmed type code and name are both required, and the range may not be reversed. The
        ' slip reason may be empty.
        If newEndAt < newStartAt Then Return DbExecutionResult.Fail("종료일시가 시작일시보다 빠를 수 없습니다.")

        Dim slip As String = (If(newSlipReason, "")).Trim()

        Dim workStart As TimeSpan, workEnd As TimeSpan, lunchStart As TimeSpan, lunchEnd As TimeSpan
        AttendancePolicyQueries.GetDefaultWorkHours(companyId, workStart, workEnd)
        AttendancePolicyQueries.GetDefaultLunchHours(companyId, lunchStart, lunchEnd)
        ' The new day count and duration hint are computed here from the company's work and lunch
        ' hours, outside the transaction. BuildConfirmLedgerPlan then checks the day count inside
        ' it.
        Dim newDays As Decimal = AttendanceDayExpand.RequestDeductDays(typeCode, newTypeFraction, newStartAt, newEndAt, workStart, workEnd, lunchStart, lunchEnd)
        Dim newDur As String = AttendanceDayExpand.FormatDurationHint(typeCode, newTypeFraction, newStartAt, newEndAt, typeName, workStart, workEnd, lunchStart, lunchEnd)

        Return SqlDbHelper.ExecuteInTransaction(Function(conn, tx)
                                                    Dim employeeId As Long
                                                    Dim storedStatus As String = ""
                                                    Dim oldTypeCode As String = ""
                                                    Dim oldTypeName As String = ""
                                                    Dim oldDays As Decimal
                                                    Dim oldStart As DateTime
                                                    Dim oldEnd As DateTime
                                                    Dim oldDur As String = ""
                                                    Dim oldSlip As String = ""

                                                    ' The current values are read under an update lock
                                                    ' and kept for the history row written at the end.
                                                    Using cmd As New SqlCommand(
                                                        "SELECT Id, 직원Id, 상태, 종류코드, 종류명, 일수, 시작일시, 종료일시, 기간표기, 사유 " &
                                                        "FROM dbo.[SuppAtt신청] WITH (UPDLOCK, ROWLOCK) WHERE 회사Id=@C AND Id=@Id",
                                                        conn, tx)
                                                        cmd.Parameters.AddWithValue("@C", companyId)
                                                        cmd.Parameters.AddWithValue("@Id", requestId)
                                                        Using r As SqlDataReader = cmd.ExecuteReader()
                                                            If Not r.Read() Then Return DbExecutionResult.Fail("신청을 찾을 수 없습니다.")
                                                            employeeId = Convert.ToInt64(r("직원Id"))
                                                            storedStatus = Convert.ToString(r("상태"))
                                                            oldTypeCode = Convert.ToString(r("종류코드"))
                                                            oldTypeName = Convert.ToString(r("종류명"))
                                                            oldDays = Convert.ToDecimal(r("일수"))
                                                            oldStart = Convert.ToDateTime(r("시작일시"))
                                                            oldEnd = Convert.ToDateTime(r("종료일시"))
                                                            oldDur = Convert.ToString(r("기간표기"))
                                                            oldSlip = Convert.ToString(r("사유"))
                                                        End Using
                                                    End Using

                                                    ' Only Confirmed requests can be corrected;
                                                    ' PartialCancelled and CancelSubmitted ones are
                                                    ' refused.
                                                    If Not String.Equals(storedStatus, "Confirmed", StringComparison.OrdinalIgnoreCase) Then
                                                        Return DbExecutionResult.Fail("결재완료 건만 정정할 수 있습니다.")
                                                    End If

                                                    ' Both the new plan's validation and the overlap
                                                    ' test run before any ledger row is touched.
                                                    Dim ledgerPlan = BuildConfirmLedgerPlan(companyId, typeCode, newDays, newStartAt, newEndAt)
                                                    If Not ledgerPlan.Success Then
                                                        Return DbExecutionResult.Fail(ledgerPlan.ErrorMessage)
                                                    End If

                                                    Dim overlapMsg2 As String = BuildTimeOverlapFailMessage(companyId, employeeId, newStartAt, newEndAt, requestId, conn, tx)
                                                    If overlapMsg2 IsNot Nothing Then Return DbExecutionResult.Fail(overlapMsg2)

                                                    ' Every live ledger row of the request is marked
                                                    ' cancelled with a correction note rather than
                                                    ' deleted, and the freshly planned rows below
                                                    ' replace them. Rows cancelled earlier are left as
                                                    ' they are.
                                                    SqlDbHelper.ExecuteNonQuery(conn, tx,
                                                        "UPDATE dbo.[SuppAtt사용] SET 취소여부=1, 비고=CASE WHEN LEN(비고)=0 THEN N'근태계정정' ELSE 비고 + N' / 근태계정정' END " &
                                                        "WHERE 신청Id=@Id AND 취소여부=0",
                                                        New SqlParameter("@Id", requestId))

                                                    Dim newFirstUseId As Long = 0
                                                    ' The new ledger rows carry the new type and slip
                                                    ' reason. As in Confirm, the first new Id becomes
                                                    ' the request's 사용Id.
                                                    For Each de In ledgerPlan.DayEntries
                                                        Dim useId As Long = SqlDbHelper.ExecuteScalar(Of Long)(conn, tx,
                                                            "INSERT INTO dbo.[SuppAtt사용] " &
                                                            "(회사Id, 직원Id, 사용일, 종류코드, 종류명, 일수, 비고, 신청Id, 잔여차감) " &
                                                            "VALUES (@C,@E,@D,@Code,@Name,@Days,@Note,@Req,@Deduct); " &
                                                            "SELECT CAST(SCOPE_IDENTITY() AS BIGINT);",
                                                            0L,
                                                            New SqlParameter("@C", companyId),
                                                            New SqlParameter("@E", employeeId),
                                                            New SqlParameter("@D", de.Key),
                                                            New SqlParameter("@Code", typeCode),
                                                            New SqlParameter("@Name", typeName),
                                                            New SqlParameter("@Days", de.Value),
                                                            New SqlParameter("@Note", slip),
                                                            New SqlParameter("@Req", requestId),
                                                            New SqlParameter("@Deduct", If(ledgerPlan.DeductFromRemain, 1, 0)))
                                                        If useId <= 0 Then Return DbExecutionResult.Fail("사용 원장 재작성에 실패했습니다.")
                                                        If newFirstUseId = 0 Then newFirstUseId = useId
                                                    Next

                                                    ' Confirmed is repeated in WHERE. The request keeps
                                                    ' its status and confirmation stamp; only its type,
                                                    ' range, days, duration text, reason and ledger link
                                                    ' change.
                                                    Dim updReq As Integer = SqlDbHelper.ExecuteNonQuery(conn, tx,
                                                        "UPDATE dbo.[SuppAtt신청] SET " &
                                                        "종류코드=@Code, 종류명=@Name, 시작일시=@S, 종료일시=@T, 일수=@Days, " &
                                                        "기간표기=@Dur, 사유=@Slip, 사용Id=@U, " &
                                                        "수정일시=SYSUTCDATETIME() " &
                                                        "WHERE Id=@Id AND 회사Id=@C AND 상태=N'Confirmed'",
                                                        New SqlParameter("@Code", typeCode),
                                                        New SqlParameter("@Name", typeName),
                                                        New SqlParameter("@S", newStartAt),
                                                        New SqlParameter("@T", newEndAt),
                                                        New SqlParameter("@Days", newDays),
                                                        New SqlParameter("@Dur", (If(newDur, "")).Trim()),
                                                        New SqlParameter("@Slip", slip),
                                                        New SqlParameter("@U", If(newFirstUseId > 0, CType(newFirstUseId, Object), DBNull.Value)),
                                                        New SqlParameter("@Id", requestId),
                                                        New SqlParameter("@C", companyId))
                                                    If updReq = 0 Then Return DbExecutionResult.Fail("신청 정정 반영에 실패했습니다.")

                                                    ' Each correction writes one history row holding the
                                                    ' before and after values of range, days, duration
                                                    ' text, type and reason, plus the actor, correction
                                                    ' reason and note. LoadDateCorrectionsAll reads this
                                                    ' table.
                                                    SqlDbHelper.ExecuteNonQuery(conn, tx,
                                                        "INSERT INTO dbo.[SuppAtt신청날짜정정이력] " &
                                                        "(회사Id, 신청Id, 정정직원Id, 이전시작일시, 이전종료일시, 이전일수, 이전기간표기, 이후시작일시, 이후종료일시, 이후일수, 이후기간표기, " &
                                                        "이전종류코드, 이전종류명, 이후종류코드, 이후종류명, 이전사유, 이후사유, 정정사유, 비고) " &
                                                        "VALUES (@C,@Req,@Actor,@OS,@OE,@OD,@ODur,@NS,@NE,@ND,@NDur,@OCode,@OName,@NCode,@NName,@OSlip,@NSlip,@Reason,@Note)",
                                                        New SqlParameter("@C", companyId),
                                                        New SqlParameter("@Req", requestId),
                                                        New SqlParameter("@Actor", actorEmployeeId),
                                                        New SqlParameter("@OS", oldStart),
                                                        New SqlParameter("@OE", oldEnd),
                                                        New SqlParameter("@OD", oldDays),
                                                        New SqlParameter("@ODur", (If(oldDur, "")).Trim()),
                                                        New SqlParameter("@NS", newStartAt),
                                                        New SqlParameter("@NE", newEndAt),
                                                        New SqlParameter("@ND", newDays),
                                                        New SqlParameter("@NDur", (If(newDur, "")).Trim()),
                                                        New SqlParameter("@OCode", (If(oldTypeCode, "")).Trim()),
                                                        New SqlParameter("@OName", (If(oldTypeName, "")).Trim()),
                                                        New SqlParameter("@NCode", typeCode),
                                                        New SqlParameter("@NName", typeName),
                                                        New SqlParameter("@OSlip", (If(oldSlip, "")).Trim()),
                                                        New SqlParameter("@NSlip", slip),
                                                        New SqlParameter("@Reason", reason),
                                                        New SqlParameter("@Note", (If(correctNote, "")).Trim()))

                                                    ' On success the method returns the affected row
                                                    ' count of the request update.
                                                    Return DbExecutionResult.Ok(updReq)
                                                End Function)
    End Function

    ''' <summary>근태계 날짜 정정 이력 목록 (감찰/관리자)</summary>
    Public Shared Function LoadDateCorrectionsAll(companyId As Long) As DataTable
        ' Without attendance.dateAudit or core.admin, the method returns an empty DataTable with
        ' no columns rather than a failure.
        If Not AppSession.HasPermission("attendance.dateAudit") AndAlso Not AppSession.HasPermission("core.admin") Then
            Return New DataTable()
        End If
        ' Because of the INNER JOINs, a history row is listed only while both its request row and
        ' its acting employee row exist. The newest correction comes first, ordered by 정정일시 and
        ' then Id.
        Return SqlDbHelper.FillDataTable(
            "SELECT h.Id, h.신청Id, h.정정일시, " &
            "actor.이름 AS 정정자, r.이름스냅 AS 신청자, r.조직명소냅 AS 조직, " &
            "h.이전종류명, h.이후종류명, " &
            "h.이전시작일시, h.이전종료일시, h.이전일수, " &
            "h.이후시작일시, h.이후종료일시, h.이후일수, " &
            "h.이전사유, h.이후사유, h.정정사유, h.비고 " &
            "FROM dbo.[SuppAtt신청날짜정정이력] h " &
            "INNER JOIN dbo.[SuppAtt신청] r ON r.Id = h.신청Id " &
            "INNER JOIN dbo.[Supp직원] actor ON actor.Id = h.정정직원Id " &
            "WHERE h.회사Id=@C " &
            "ORDER BY h.정정일시 DESC, h.Id DESC",
            New SqlParameter("@C", companyId))
    End Function

    ''' <summary>
    ''' Estimates a per-day fraction from a request's total days, using the mode that
    ''' AttendanceDayExpand.ResolveMode picks for the type. Negative day counts are passed to
    ''' ResolveMode as 0.
    ''' </summary>
    Private Shared Function InferTypeFraction(typeCode As String, requestDays As Decimal,
                                               startAt As DateTime, endAt As DateTime) As Decimal
        ' 정책에서 종류환산을 정확히 알 수 없으므로 일수를 영업일로 나눠서 추정.
        ' 단일/영업일 계산 로직과 일치시킴: 영업일 수를 구해 requestDays/영업일수 로 인자값 도출.
        Dim mode As AttendanceExpandMode = AttendanceDayExpand.ResolveMode(typeCode, If(requestDays > 0D, requestDays, 0D))
        Select Case mode
            Case AttendanceExpandMode.BusinessDays
                Dim d As Integer = AttendanceDayExpand.CountBusinessDays(startAt, endAt)
                ' A range with no business days returns 0 instead of dividing by zero. Otherwise 3
                ' days over 3 business days gives 1, and 2 days over 4 gives 0.5.
                If d <= 0 Then Return 0D
                Return requestDays / CDec(d)
            Case AttendanceExpandMode.SingleDay
                ' Single-day mode uses the whole requested amount as the fraction.
                Return requestDays
            ' Any other mode yields 0.
            Case Else
                Return 0D
        End Select
    End Function

End Class
End Namespace
