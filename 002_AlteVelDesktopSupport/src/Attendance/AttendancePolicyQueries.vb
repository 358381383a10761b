' Reads and writes a company's attendance policy, which is a header row plus type-to-day
' conversion rows and tenure-based grant bands. Lookups choose the newest enabled policy whose
' start date falls on or before a reference date. The work-hour and lunch-hour getters fall back
' to fixed defaults when that policy is missing, unreadable or inverted. Grant-day resolution
' finds the policy in force on January 1, loads its bands, computes tenure and returns the first
' band that matches. SavePolicy builds a single SQL batch that writes the header and replaces
' every child row, then runs it in one ExecuteNonQuery call.
Imports System.Text
Imports System.Globalization
Imports AlteVel.DesktopSupport.Core.Data
Imports System.Data.SqlClient

Namespace Attendance

    Public NotInheritable Class AttendancePolicyQueries

        ''' <summary>
        ''' The private constructor keeps the class from being instantiated, since every member is
        ''' Shared.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>회사의 현재 활성 정책(사용여부=1, 최신 적용시작일) 1건. 없으면 Nothing.</summary>
        Public Shared Function LoadActivePolicy(companyId As Long) As DataRow
            ' Date.Today is the local machine date, so a policy whose start date is still in the
            ' future is ignored until that day arrives.
            Return LoadPolicyAsOf(companyId, Date.Today)
        End Function

        ''' <summary>기준일(asOf)에 적용되는 정책. 적용시작일 ≤ asOf 인 가장 최근 행.</summary>
        Public Shared Function LoadPolicyAsOf(companyId As Long, asOf As Date) As DataRow
            ' Only rows with 사용여부 = 1 count. When two enabled policies share a start date, the one
            ' with the higher Id wins.
            Dim sql As String = "SELECT TOP (1) Id, 회사Id, 적용시작일, 근무제코드, 주근무일수, 기본출근시각, 기본퇴근시각, 점심시작시각, 점심종료시각, 사용여부, 비고" &
                " FROM dbo.[SuppAtt정책] WHERE 회사Id = @C AND 사용여부 = 1 AND 적용시작일 <= @D" &
                " ORDER BY 적용시작일 DESC, Id DESC"
            ' asOf.Date drops the time part, so a policy starting on the reference day matches
            ' whatever time asOf carries.
            Dim dt As DataTable = SqlDbHelper.FillDataTable(sql,
                New SqlParameter("@C", companyId),
                New SqlParameter("@D", asOf.Date))
            If dt.Rows.Count = 0 Then Return Nothing
            Return dt.Rows(0)
        End Function

        ''' <summary>근무연차(근속연수) — grantYear 년 1월 1일 기준 입사일로부터 만 N년.</summary>
        Public Shared Function CalculateTenureYears(hireDate As Date, grantYear As Integer) As Integer
            ' Grant years outside 2000–2100 are treated as zero tenure.
            If grantYear < 2000 OrElse grantYear > 2100 Then Return 0
            Dim jan1 As New Date(grantYear, 1, 1)
            Dim hd = hireDate.Date
            ' Someone hired after January 1 of the grant year gets 0. Someone hired on January 1
            ' itself passes this check and gets 0 from the subtraction below.
            If hd > jan1 Then Return 0
            ' For example, hire 2019-03-15 with grant year 2024 gives 5. The anniversary
            ' 2024-03-15 comes after January 1, so the next line lowers it to 4. Hire 2019-01-01
            ' keeps 5.
            Dim years = jan1.Year - hd.Year
            If jan1 < hd.AddYears(years) Then years -= 1
            If years < 0 Then years = 0
            Return years
        End Function

        ''' <summary>적용시작일 ≤ 해당년도 1월1일인 마지막 정책의 부여구간 중
        ''' 개인 근무연차에 맞는 일수 1건. 정책/구간이 없으면 Nothing.</summary>
        Public Shared Function ResolveGrantDays(companyId As Long, hireDate As Date, grantYear As Integer) As Decimal?
            ' The policy is taken as of January 1 of the grant year, so a policy that starts
            ' mid-year first affects the following year's grants.
            Dim pol As DataRow = LoadPolicyAsOf(companyId, New Date(grantYear, 1, 1))
            If pol Is Nothing Then Return Nothing
            Dim bands = LoadGrantBands(CLng(pol("Id")))
            If bands Is Nothing OrElse bands.Rows.Count = 0 Then Return Nothing
            Dim tenure = CalculateTenureYears(hireDate, grantYear)
            ' Bands arrive in 정렬순서, Id order and the first match wins, so sort order settles
            ' overlaps. A DBNull end year makes a band open-ended. With bands 1–2 → 15 and
            ' 3–(none) → 16, tenure 4 gives 16, and tenure 0 gives Nothing.
            For Each row As DataRow In bands.Rows
                Dim sY As Integer = Convert.ToInt32(row("근속시작년"))
                Dim eY As Integer? = Nothing
                If Not row("근속종료년") Is DBNull.Value Then eY = Convert.ToInt32(row("근속종료년"))
                If tenure >= sY AndAlso (Not eY.HasValue OrElse tenure <= eY.Value) Then
                    Return Convert.ToDecimal(row("부여일수"), CultureInfo.InvariantCulture)
                End If
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' Defaults are 09:00–18:00. Each column replaces its default separately, so a readable
        ''' 10:00 start with an unreadable end gives 10:00–18:00.
        ''' </summary>
        Public Shared Sub GetDefaultWorkHours(companyId As Long, ByRef workStart As TimeSpan, ByRef workEnd As TimeSpan)
            workStart = TimeSpan.FromHours(9)
            workEnd = TimeSpan.FromHours(18)
            Dim row As DataRow = LoadActivePolicy(companyId)
            If row IsNot Nothing Then
                Dim ws As TimeSpan
                If TryReadTime(row, "기본출근시각", ws) Then workStart = ws
                Dim we As TimeSpan
                If TryReadTime(row, "기본퇴근시각", we) Then workEnd = we
                ' An equal or inverted pair resets both values, not only the bad one.
                If workEnd <= workStart Then
                    workStart = TimeSpan.FromHours(9)
                    workEnd = TimeSpan.FromHours(18)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Defaults are 12:30–13:30, since 12.5 hours is 12:30. Unlike SavePolicy, nothing here
        ''' checks that lunch falls inside the work hours.
        ''' </summary>
        Public Shared Sub GetDefaultLunchHours(companyId As Long, ByRef lunchStart As TimeSpan, ByRef lunchEnd As TimeSpan)
            lunchStart = TimeSpan.FromHours(12.5)
            lunchEnd = TimeSpan.FromHours(13.5)
            Dim row As DataRow = LoadActivePolicy(companyId)
            If row IsNot Nothing Then
                Dim ls As TimeSpan
                If TryReadTime(row, "점심시작시각", ls) Then lunchStart = ls
                Dim le As TimeSpan
                If TryReadTime(row, "점심종료시각", le) Then lunchEnd = le
                If lunchEnd <= lunchStart Then
                    lunchStart = TimeSpan.FromHours(12.5)
                    lunchEnd = TimeSpan.FromHours(13.5)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Accepts a TimeSpan value from a SQL time column, the time of day of a DateTime, or text
        ''' that TimeSpan.TryParse can read. A missing column or DBNull returns False, and callers
        ''' then keep their defaults.
        ''' </summary>
        Private Shared Function TryReadTime(row As DataRow, columnName As String, ByRef value As TimeSpan) As Boolean
            If row Is Nothing OrElse Not row.Table.Columns.Contains(columnName) OrElse row(columnName) Is DBNull.Value Then Return False
            Dim raw = row(columnName)
            If TypeOf raw Is TimeSpan Then value = CType(raw, TimeSpan) : Return True
            If TypeOf raw Is Date Then value = CType(raw, Date).TimeOfDay : Return True
            Return TimeSpan.TryParse(Convert.ToString(raw), value)
        End Function

        ''' <summary>
        ''' Rows are not filtered on 사용여부, so disabled conversions are returned too.
        ''' </summary>
        Public Shared Function LoadDayFractions(policyId As Long) As DataTable
            Return SqlDbHelper.FillDataTable(
                "SELECT Id, 종류코드, 종류명, 일수환산, 정렬순서, 사용여부 FROM dbo.[SuppAtt종류환산] WHERE 정책Id = @P ORDER BY 정렬순서, Id",
                New SqlParameter("@P", policyId))
        End Function

        ''' <summary>활성 정책의 종류환산에서 해당 <paramref name="typeCode"/> 의 일수환산을 반환.
        ''' 정책/환산/양수값이 없으면 Nothing.</summary>
        Public Shared Function GetTypeDayFraction(companyId As Long, typeCode As String) As Decimal?
            ' A null code is treated as empty and gives Nothing.
            Dim code As String = If(typeCode, "").Trim()
            If code.Length = 0 Then Return Nothing
            Dim pol As DataRow = LoadActivePolicy(companyId)
            If pol Is Nothing Then Return Nothing
            Dim fr As DataTable = LoadDayFractions(CLng(pol("Id")))
            If fr Is Nothing Then Return Nothing
            For Each r As DataRow In fr.Rows
                ' Codes match without regard to case. Only the first matching row in sort order
                ' decides, so a zero or negative fraction there returns Nothing even if a later
                ' row with the same code is positive.
                If String.Equals(Convert.ToString(r("종류코드")), code, StringComparison.OrdinalIgnoreCase) Then
                    Dim d As Decimal = Convert.ToDecimal(r("일수환산"), CultureInfo.InvariantCulture)
                    If d > 0D Then Return d
                    Return Nothing
                End If
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' The 정렬순서, Id ordering is what gives ResolveGrantDays its first-match priority.
        ''' </summary>
        Public Shared Function LoadGrantBands(policyId As Long) As DataTable
            Return SqlDbHelper.FillDataTable(
                "SELECT Id, 근속시작년, 근속종료년, 부여일수, 정렬순서 FROM dbo.[SuppAtt부여구간] WHERE 정책Id = @P ORDER BY 정렬순서, Id",
                New SqlParameter("@P", policyId))
        End Function

        Public Shared Function SavePolicy(companyId As Long,
                                          policyId As Long,
                                          effectiveDate As Date,
                                          workWeekCode As String,
                                          workDaysPerWeek As Decimal,
                                          workStart As TimeSpan,
                                          workEnd As TimeSpan,
                                          lunchStart As TimeSpan,
                                          lunchEnd As TimeSpan,
                                          note As String,
                                          fractions As DataTable,
                                          grants As DataTable) As DbExecutionResult
            ' All validation happens before any SQL is built. For example, work 09:00–18:00 with
            ' lunch 08:30–09:30 fails the last check.
            If companyId <= 0 Then Return DbExecutionResult.Fail("회사Id가 없습니다.")
            Dim code = If(workWeekCode, "").Trim()
            If String.IsNullOrWhiteSpace(code) Then Return DbExecutionResult.Fail("근무제코드를 선택하세요.")
            If workDaysPerWeek <= 0D OrElse workDaysPerWeek > 7D Then Return DbExecutionResult.Fail("주근무일수는 0 초과 7 이하입니다.")
            If workEnd <= workStart Then Return DbExecutionResult.Fail("기본 퇴근시각은 출근시각보다 늦어야 합니다.")
            If lunchEnd <= lunchStart Then Return DbExecutionResult.Fail("점심 종료시각은 시작시각보다 늦어야 합니다.")
            If lunchStart < workStart OrElse lunchEnd > workEnd Then Return DbExecutionResult.Fail("점심 구간은 기본 출퇴근 시각 안에 있어야 합니다.")

            Dim note2 = If(note, "").Trim()
            Dim sql As New StringBuilder()

            ' The update keeps 사용여부 as it is and deletes every child row, and the loops below
            ' reinsert them. Children are therefore replaced in full, never merged.
            If policyId > 0 Then
                sql.AppendLine("UPDATE dbo.[SuppAtt정책] SET 적용시작일=@Eff, 근무제코드=@Code, 주근무일수=@Days, 기본출근시각=@In, 기본퇴근시각=@Out, 점심시작시각=@LunchIn, 점심종료시각=@LunchOut, 비고=@Note, 수정일시=SYSUTCDATETIME() WHERE Id=@Pid AND 회사Id=@Cid;")
                sql.AppendLine("DELETE FROM dbo.[SuppAtt종류환산] WHERE 정책Id=@Pid;")
                sql.AppendLine("DELETE FROM dbo.[SuppAtt부여구간] WHERE 정책Id=@Pid;")
            Else
                sql.AppendLine("INSERT INTO dbo.[SuppAtt정책] (회사Id, 적용시작일, 근무제코드, 주근무일수, 기본출근시각, 기본퇴근시각, 점심시작시각, 점심종료시각, 사용여부, 비고) VALUES (@Cid, @Eff, @Code, @Days, @In, @Out, @LunchIn, @LunchOut, 1, @Note);")
                ' On insert, @Pid is declared inside the batch from the new identity, so the child
                ' inserts refer to the new policy. That is also why the @Pid parameter is added
                ' only when policyId > 0.
                sql.AppendLine("DECLARE @Pid BIGINT = SCOPE_IDENTITY();")
            End If

            Dim textPrms As New List(Of SqlParameter)()
            ' order counts only the rows actually emitted. It gives the unique parameter names
            ' @FCode0, @FName0 and so on, and the default sort value.
            Dim order As Integer = 0
            If fractions IsNot Nothing Then
                For Each r As DataRow In fractions.Rows
                    ' A row marked Deleted cannot have its current values read in ADO.NET, so it
                    ' is skipped.
                    If r.RowState = DataRowState.Deleted Then Continue For
                    Dim fCode = Convert.ToString(r("종류코드")).Trim()
                    Dim fName = Convert.ToString(r("종류명")).Trim()
                    ' Rows with a blank code or name are dropped silently and do not advance
                    ' order.
                    If fCode.Length = 0 OrElse fName.Length = 0 Then Continue For
                    Dim fDays As Decimal = Convert.ToDecimal(r("일수환산"), CultureInfo.InvariantCulture)
                    ' A missing or null 정렬순서 becomes order × 10, so the third emitted row gets 20.
                    Dim srt As Integer = If(r.Table.Columns.Contains("정렬순서") AndAlso Not IsDBNull(r("정렬순서")), Convert.ToInt32(r("정렬순서")), order * 10)
                    ' A missing or null 사용여부 saves the row as enabled.
                    Dim used As Integer = If(r.Table.Columns.Contains("사용여부") AndAlso Not IsDBNull(r("사용여부")), If(CBool(r("사용여부")), 1, 0), 1)
                    ' Text values go in as parameters. Numbers are written into the SQL text in
                    ' invariant culture, so the decimal separator is always a dot.
                    Dim pCode As String = "@FCode" & order
                    Dim pName As String = "@FName" & order
                    textPrms.Add(New SqlParameter(pCode, fCode))
                    textPrms.Add(New SqlParameter(pName, fName))
                    sql.AppendLine("INSERT INTO dbo.[SuppAtt종류환산] (정책Id, 종류코드, 종류명, 일수환산, 정렬순서, 사용여부) VALUES (@Pid, " & pCode & ", " & pName & ", " & fDays.ToString(CultureInfo.InvariantCulture) & ", " & srt & ", " & used & ");")
                    order += 1
                Next
            End If

            ' Grant rows use no named parameters, so here order only supplies the default sort
            ' value.
            order = 0
            If grants IsNot Nothing Then
                For Each r As DataRow In grants.Rows
                    If r.RowState = DataRowState.Deleted Then Continue For
                    Dim sY As Integer = Convert.ToInt32(r("근속시작년"))
                    Dim res As [Decimal] = Convert.ToDecimal(r("부여일수"), CultureInfo.InvariantCulture)
                    Dim eY As String = "NULL"
                    ' A null or blank end year is stored as SQL NULL, the open-ended band that
                    ' ResolveGrantDays accepts for any tenure from the start year upward.
                    If r.Table.Columns.Contains("근속종료년") AndAlso Not IsDBNull(r("근속종료년")) AndAlso Convert.ToString(r("근속종료년")).Trim().Length > 0 Then
                        eY = Convert.ToInt32(r("근속종료년")).ToString(CultureInfo.InvariantCulture)
                    End If
                    Dim srt As Integer = If(r.Table.Columns.Contains("정렬순서") AndAlso Not IsDBNull(r("정렬순서")), Convert.ToInt32(r("정렬순서")), order * 10)
                    sql.AppendLine("INSERT INTO dbo.[SuppAtt부여구간] (정책Id, 근속시작년, 근속종료년, 부여일수, 정렬순서) VALUES (@Pid, " & sY & ", " & eY & ", " & res.ToString(CultureInfo.InvariantCulture) & ", " & srt & ");")
                    order += 1
                Next
            End If

            ' The times are typed as SqlDbType.Time so they bind to the time columns as times of
            ' day.
            Dim pin As New SqlParameter("@In", SqlDbType.Time) With {.Value = workStart}
            Dim pout As New SqlParameter("@Out", SqlDbType.Time) With {.Value = workEnd}
            Dim pLi As New SqlParameter("@LunchIn", SqlDbType.Time) With {.Value = lunchStart}
            Dim pLo As New SqlParameter("@LunchOut", SqlDbType.Time) With {.Value = lunchEnd}
            Dim prm As New List(Of SqlParameter) From {
                New SqlParameter("@Cid", companyId),
                New SqlParameter("@Eff", effectiveDate.Date),
                New SqlParameter("@Code", code),
                New SqlParameter("@Days", workDaysPerWeek),
                pin, pout, pLi, pLo,
                New SqlParameter("@Note", note2)}
            If policyId > 0 Then prm.Add(New SqlParameter("@Pid", policyId))
            prm.AddRange(textPrms)
            ' The whole batch, header plus children, is sent in a single call, and its result is
            ' returned unchanged.
            Return SqlDbHelper.ExecuteNonQuery(sql.ToString(), prm.ToArray())
        End Function

        ''' <summary>
        ''' Unknown, null or blank codes fall back to 4.5 days, the same value as Days4_5.
        ''' </summary>
        Public Shared Function DefaultWorkDays(workWeekCode As String) As Decimal
            Select Case If(workWeekCode, "").Trim()
                Case "Days4"
                    Return 4D
                Case "Days4_5"
                    Return 4.5D
                Case "Days5"
                    Return 5D
                Case Else
                    Return 4.5D
            End Select
        End Function
    End Class
End Namespace
