Imports AlteVel.DesktopSupport
Imports AlteVel.DesktopSupport.Attendance
Imports AlteVel.DesktopSupport.Auth

''' <summary>The attendance jobs of 002 through its own query classes, in a company of the tests' own
''' whose policy is a 4.5-day week: 09:00–18:00, lunch 12:30–13:30, 1 hour = 0.125 day.</summary>
Public Class AttendanceTests

    ''' <summary>
    ''' Lazy creates the shared company once, on the first read of CompanyId, and every test then
    ''' reuses it. Its grant bands give 15 days for 1 to 2 years of service and 20 days for 11 to 12
    ''' years.
    ''' </summary>
    Private Shared ReadOnly Company As New Lazy(Of Long)(Function() NewPolicyCompany(
        {("ANNUAL", "연차", 0.125D), ("OTHER", "기타", 0.02D), ("FAMILY", "경조", 1D)}, {(1, "2", 15D), (11, "12", 20D)}))

    Friend Shared ReadOnly Property CompanyId As Long
        Get
            Return Company.Value
        End Get
    End Property

    ''' <summary>Next year: cancels need a start of today or later, and service years count to its 31 Dec.</summary>
    Friend Shared ReadOnly NextYear As Integer = Date.Today.Year + 1

    ''' <summary>The first Monday of the month in year NextYear.</summary>
    Friend Shared Function Monday(month As Integer) As Date
        Dim d As New Date(NextYear, month, 1)
        ' DayOfWeek counts from Sunday as 0, so (8 - DayOfWeek) Mod 7 is the distance to the next
        ' Monday: 1 from a Sunday, 6 from a Tuesday, and 0 when the first of the month is already
        ' a Monday.
        Return d.AddDays((8 - d.DayOfWeek) Mod 7)
    End Function

    ''' <summary>Saves a new policy for a new company id; returns the company id.</summary>
    Private Shared Function NewPolicyCompany(fractions As (String, String, Decimal)(), bands As (Integer, String, Decimal)()) As Long
        TestDb.UseStandIn()
        ' Picks a random company id from 100000 to 999999.
        Dim id = 100000L + New Random().Next(900000)
        Dim fr As New DataTable()
        fr.Columns.Add("종류코드") : fr.Columns.Add("종류명") : fr.Columns.Add("일수환산", GetType(Decimal))
        For Each f In fractions : fr.Rows.Add(f.Item1, f.Item2, f.Item3) : Next
        Dim bt As New DataTable()
        ' 근속종료년 is an untyped column, so an empty string can stand for a band with no upper end,
        ' as PolicySaveAndReload uses.
        bt.Columns.Add("근속시작년", GetType(Integer)) : bt.Columns.Add("근속종료년") : bt.Columns.Add("부여일수", GetType(Decimal))
        For Each b In bands : bt.Rows.Add(b.Item1, b.Item2, b.Item3) : Next
        Dim r = AttendancePolicyQueries.SavePolicy(id, 0, #2000-01-01#, "Days4_5", 4.5D, New TimeSpan(9, 0, 0), New TimeSpan(18, 0, 0),
                                                   New TimeSpan(12, 30, 0), New TimeSpan(13, 30, 0), "", fr, bt)
        Assert.True(r.Success, r.ErrorMessage)
        Return id
    End Function

    ''' <summary>An employee of the test company in an organisation of their own; returns the employee id.</summary>
    Friend Shared Function NewEmployee(name As String, hireDate As Date) As Long
        TestDb.UseStandIn()
        ' Each employee gets an organisation of its own, named after the employee, with a fresh
        ' code from NewLoginId; SCOPE_IDENTITY returns the new row's id cast to BIGINT.
        Dim orgId = TestDb.Scalar("INSERT INTO dbo.[Supp조직] (회사Id, 조직코드, 조직명) VALUES (@p0, @p1, @p2); " &
                                  "SELECT CAST(SCOPE_IDENTITY() AS BIGINT);", CompanyId, TestDb.NewLoginId(), "조직 " & name)
        Return TestDb.Scalar("INSERT INTO dbo.[Supp직원] (회사Id, 조직Id, 이름, 표시직책, 재직상태, 입사일, 사용여부) " &
                             "VALUES (@p0, @p1, @p2, N'사원', N'Active', @p3, 1); SELECT CAST(SCOPE_IDENTITY() AS BIGINT);",
                             CompanyId, orgId, name, hireDate)
    End Function

    Friend Shared Sub SignInAdmin()
        TestDb.UseStandIn()
        ' Signs in through the authentication service, so each test that needs a session starts
        ' from the same admin account.
        AppSession.SignIn(SupportAuthService.Authenticate("admin", "1111"))
    End Sub

    ''' <summary>Saves and submits a request of the employee; returns its id.</summary>
    Friend Shared Function Submitted(emp As Long, code As String, name As String, days As Decimal, s As Date, t As Date) As Long
        Dim id As Long
        ' SaveDraft hands the new id back through its last argument. The reason 개인 사유 is what the
        ' print test later expects on the slip.
        Dim r = AttendanceRequestQueries.SaveDraft(CompanyId, emp, 0, code, name, days, s, t, "", "개인 사유", id)
        Assert.True(r.Success, r.ErrorMessage)
        r = AttendanceRequestQueries.Submit(CompanyId, emp, id, Date.Today)
        Assert.True(r.Success, r.ErrorMessage)
        Return id
    End Function

    Private Shared Function Ledger(emp As Long, year As Integer) As List(Of String)
        ' Each ledger row becomes MM-dd, then the days to three decimals, then o for an active row
        ' or x for a cancelled one; a half day reads as MM-dd 0.500 o.
        Return AttendanceUsageQueries.LoadUsages(CompanyId, emp, year).Rows.Cast(Of DataRow)().
            Select(Function(u) $"{CDate(u("사용일")):MM-dd} {CDec(u("일수")):0.000} {If(CBool(u("취소여부")), "x", "o")}").ToList()
    End Function

    <Fact>
    Public Sub ConfirmWritesPolicyDaysAndCancelFlagsTheCancelledPart()
        SignInAdmin()
        Dim emp = NewEmployee("김수명", #2020-03-02#)
        ' Friday 14:00 to Monday 18:00: half a day, the weekend skipped, a whole day.
        Dim fri = Monday(3).AddDays(4), mon = fri.AddDays(3)
        Dim id = Submitted(emp, "ANNUAL", "연차", 1.5D, fri.AddHours(14), mon.AddHours(18))
        Assert.Equal("Submitted", CStr(AttendanceRequestQueries.LoadById(CompanyId, id)("상태")))

        Dim r = AttendanceRequestQueries.Confirm(CompanyId, 1, id)
        Assert.True(r.Success, r.ErrorMessage)
        Assert.Equal({$"{fri:MM-dd} 0.500 o", $"{mon:MM-dd} 1.000 o"}, Ledger(emp, NextYear))
        Assert.Equal("Confirmed", CStr(AttendanceRequestQueries.LoadById(CompanyId, id)("상태")))
        ' No grant was saved for this employee, so the 1.5 confirmed days leave -1.5.
        Assert.Equal(-1.5D, AttendanceUsageQueries.GetRemainDays(CompanyId, emp, NextYear))

        ' A blank cancel reason is refused. The accepted cancel covers the request from Monday on,
        ' which is why only Monday's row is flagged x below.
        Assert.Equal("취소사유를 입력하세요.", AttendanceRequestQueries.RequestCancel(CompanyId, 1, id, mon, " ", "").ErrorMessage)
        Assert.True(AttendanceRequestQueries.RequestCancel(CompanyId, 1, id, mon, "일정 변경", "").Success)
        ' Until the cancel is confirmed, the request's days are still in use.
        Dim other As Long
        Assert.StartsWith("해당 기간과 시간에 이미 작성되거나 사용된 근태계가 있습니다.",
                          AttendanceRequestQueries.SaveDraft(CompanyId, emp, 0, "ANNUAL", "연차", 1D, mon.AddHours(9), mon.AddHours(18), "", "", other).ErrorMessage)
        Assert.True(AttendanceRequestQueries.ConfirmCancel(CompanyId, 1, id).Success)
        Assert.Equal({$"{fri:MM-dd} 0.500 o", $"{mon:MM-dd} 1.000 x"}, Ledger(emp, NextYear))
        Assert.Equal("PartialCancelled", CStr(AttendanceRequestQueries.LoadById(CompanyId, id)("상태")))
    End Sub

    <Fact>
    Public Sub RejectWritesNoLedgerAndOverlapIsRefused()
        SignInAdmin()
        Dim emp = NewEmployee("이반려", #2021-01-04#)
        Dim mon = Monday(4)
        Dim id = Submitted(emp, "ANNUAL", "연차", 1D, mon.AddHours(9), mon.AddHours(18))
        Dim other As Long
        ' A half day inside the submitted full day is refused as an overlap, even though the first
        ' request is only submitted and not yet confirmed.
        Dim overlap = AttendanceRequestQueries.SaveDraft(CompanyId, emp, 0, "ANNUAL", "연차", 0.5D, mon.AddHours(14), mon.AddHours(18), "", "", other)
        Assert.StartsWith("해당 기간과 시간에 이미 작성되거나 사용된 근태계가 있습니다.", overlap.ErrorMessage)
        Assert.Equal("종료가 시작보다 빠를 수 없습니다.",
                     AttendanceRequestQueries.SaveDraft(CompanyId, emp, 0, "ANNUAL", "연차", 1D, mon.AddDays(1).AddHours(18), mon.AddDays(1).AddHours(9), "", "", other).ErrorMessage)

        ' Rejecting stores the given text in 비고 and writes no ledger rows; a rejected request can
        ' no longer be confirmed.
        Assert.True(AttendanceRequestQueries.Reject(CompanyId, 1, id, "날짜 확인").Success)
        Dim row = AttendanceRequestQueries.LoadById(CompanyId, id)
        Assert.Equal({"Rejected", "날짜 확인"}, {CStr(row("상태")), CStr(row("비고"))})
        Assert.Empty(Ledger(emp, NextYear))
        Assert.Equal("제출된 근태계만 결재완료할 수 있습니다.", AttendanceRequestQueries.Confirm(CompanyId, 1, id).ErrorMessage)
    End Sub

    <Fact>
    Public Sub CorrectionRewritesLedgerAndLogsTheChange()
        SignInAdmin()
        Dim emp = NewEmployee("박정정", #2019-05-20#)
        Dim mon = Monday(5)
        Dim id = Submitted(emp, "ANNUAL", "연차", 2D, mon.AddHours(9), mon.AddDays(1).AddHours(18))
        Assert.True(AttendanceRequestQueries.Confirm(CompanyId, 1, id).Success)

        ' The days argument of 0.125 is not kept: Wednesday 09:00 to 11:00 is recomputed as 2
        ' hours × 0.125 = 0.25, which both the ledger and the request row show.
        Dim r = AttendanceRequestQueries.CorrectConfirmedRequest(CompanyId, 1, id, "ANNUAL", "연차", 0.125D,
                                                                 mon.AddDays(2).AddHours(9), mon.AddDays(2).AddHours(11), "병원", "날짜 착오", "")
        Assert.True(r.Success, r.ErrorMessage)
        ' The correction flags the old Monday and Tuesday rows as cancelled instead of deleting
        ' them, and adds the new row; its log keeps the reason and the previous 2 days.
        Assert.Equal({$"{mon:MM-dd} 1.000 x", $"{mon.AddDays(1):MM-dd} 1.000 x", $"{mon.AddDays(2):MM-dd} 0.250 o"}, Ledger(emp, NextYear))
        Dim row = AttendanceRequestQueries.LoadById(CompanyId, id)
        Assert.Equal(0.25D, CDec(row("일수")))
        Dim log = AttendanceRequestQueries.LoadDateCorrectionsAll(CompanyId).Rows.Cast(Of DataRow)().Single(Function(h) CLng(h("신청Id")) = id)
        Assert.Equal("날짜 착오", CStr(log("정정사유")))
        Assert.Equal(2D, CDec(log("이전일수")))
        ' The rows the correction flagged are no cancel: a rejected cancel returns the request to Confirmed.
        Assert.True(AttendanceRequestQueries.RequestCancel(CompanyId, 1, id, mon.AddDays(2), "일정 변경", "").Success)
        Assert.True(AttendanceRequestQueries.RejectCancel(CompanyId, 1, id, "").Success)
        Assert.Equal("Confirmed", CStr(AttendanceRequestQueries.LoadById(CompanyId, id)("상태")))
        ' An empty correction reason is refused even when the other values are valid.
        Assert.Equal("정정사유를 입력하세요.",
                     AttendanceRequestQueries.CorrectConfirmedRequest(CompanyId, 1, id, "ANNUAL", "연차", 0.125D, mon.AddHours(9), mon.AddHours(11), "", "", "").ErrorMessage)
    End Sub

    <Fact>
    Public Sub YearGrantSingleBatchAndPolicyBands()
        TestDb.UseStandIn()
        Dim hireA As New Date(NextYear - 12, 6, 1), hireB As New Date(NextYear - 2, 2, 1)
        Dim a = NewEmployee("최부여", hireA)
        Dim b = NewEmployee("정일괄", hireB)
        ' The later batch save replaces a's individual grant, note included, with 15, 0 and 2, so
        ' the remaining is 15 + 0 + 2 = 17.
        Assert.True(AttendanceUsageQueries.SaveYearGrant(CompanyId, a, NextYear, 10D, 1D, 0.5D, "개별").Success)
        Assert.True(AttendanceUsageQueries.SaveYearGrantBatch(CompanyId, NextYear, New List(Of Long) From {a, b}, 15D, 0D, 2D, "일괄").Success)
        Dim grants = AttendanceUsageQueries.LoadGrantListForYear(CompanyId, NextYear).Rows.Cast(Of DataRow)()
        Dim ga = grants.Single(Function(g) CLng(g("Id")) = a)
        Assert.Equal({15D, 0D, 2D, 17D}, {CDec(ga("부여일수")), CDec(ga("추가부여일수")), CDec(ga("이월일수")), CDec(ga("잔여근태일"))})
        Assert.Equal("일괄", CStr(ga("비고")))

        ' Tenure on 1 Jan of NextYear: 11 years (band 11–12: 20 days) and 1 year (band 1–2: 15 days).
        Dim lines As New List(Of AttendanceUsageQueries.YearGrantLine)
        For Each e In {(a, hireA), (b, hireB)}
            ' ResolveGrantDays picks the band from the hire date and the grant year; .Value
            ' requires that a band was found.
            lines.Add(New AttendanceUsageQueries.YearGrantLine(e.Item1, AttendancePolicyQueries.ResolveGrantDays(CompanyId, e.Item2, NextYear).Value, 0D, 0D, "정책"))
        Next
        Assert.True(AttendanceUsageQueries.SaveYearGrantLines(CompanyId, NextYear, lines).Success)
        Assert.Equal(20D, CDec(AttendanceUsageQueries.LoadYearSummary(CompanyId, a, NextYear)("부여일수")))
        Assert.Equal(15D, CDec(AttendanceUsageQueries.LoadYearSummary(CompanyId, b, NextYear)("부여일수")))
        ' A year such as 1999 is refused by SaveYearGrant with its own message.
        Assert.Equal("연도가 올바르지 않습니다.", AttendanceUsageQueries.SaveYearGrant(CompanyId, a, 1999, 1D, 0D, 0D, "").ErrorMessage)
    End Sub

    <Fact>
    Public Sub ManualAdjustmentAddAndDeleteReopensTheRequest()
        SignInAdmin()
        Dim emp = NewEmployee("한수동", #2022-07-01#)
        Assert.True(AttendanceUsageQueries.SaveYearGrant(CompanyId, emp, NextYear, 15D, 0D, 0D, "").Success)
        ' With 15 granted and 1 day added by hand, 14 remain. A zero-day entry is refused because
        ' days must be above 0 and at most 31.
        Assert.True(AttendanceUsageQueries.InsertUsage(CompanyId, emp, New Date(NextYear, 6, 1), "ANNUAL", "연차", 1D, "[수동조정] 추가").Success)
        Assert.Equal(14D, AttendanceUsageQueries.GetRemainDays(CompanyId, emp, NextYear))
        Assert.Equal("일수는 0 초과 31 이하입니다.", AttendanceUsageQueries.InsertUsage(CompanyId, emp, New Date(NextYear, 6, 2), "ANNUAL", "연차", 0D, "").ErrorMessage)

        Dim mon = Monday(6)
        Dim id = Submitted(emp, "ANNUAL", "연차", 1D, mon.AddHours(9), mon.AddHours(18))
        Assert.True(AttendanceRequestQueries.Confirm(CompanyId, 1, id).Success)
        ' After the confirm, the ledger holds the manual row and the request's row. Both are
        ' deleted, so their order in the list does not matter.
        Dim usages = AttendanceUsageQueries.LoadUsages(CompanyId, emp, NextYear).Rows.Cast(Of DataRow)().ToList()
        Assert.True(AttendanceUsageQueries.DeleteUsage(CompanyId, CLng(usages(0)("Id"))).Success)
        Assert.True(AttendanceUsageQueries.DeleteUsage(CompanyId, CLng(usages(1)("Id"))).Success)

        Assert.Empty(Ledger(emp, NextYear))
        ' Deleting the request's ledger row sends the confirmed request back to Submitted.
        Assert.Equal("Submitted", CStr(AttendanceRequestQueries.LoadById(CompanyId, id)("상태")))
    End Sub

    <Fact>
    Public Sub MonthAndYearSheetsSumDeductingUsage()
        TestDb.UseStandIn()
        Dim emp = NewEmployee("윤현황", #2018-01-15#)
        Assert.True(AttendanceUsageQueries.SaveYearGrant(CompanyId, emp, NextYear, 18D, 1D, 2D, "").Success)
        Assert.True(AttendanceUsageQueries.InsertUsage(CompanyId, emp, New Date(NextYear, 7, 5), "ANNUAL", "연차", 1D, "").Success)
        ' Two entries on one day add up in that day's column: 1 + 0.1 = 1.1 under D05.
        Assert.True(AttendanceUsageQueries.InsertUsage(CompanyId, emp, New Date(NextYear, 7, 5), "OTHER", "기타", 0.1D, "").Success)
        Assert.True(AttendanceUsageQueries.InsertUsage(CompanyId, emp, New Date(NextYear, 7, 20), "ANNUAL", "연차", 0.5D, "").Success)
        ' The extra False argument keeps this FAMILY day out of the sheet: D21 stays DBNull, and
        ' the July total is 1.1 + 0.5 = 1.6.
        Assert.True(AttendanceUsageQueries.InsertUsage(CompanyId, emp, New Date(NextYear, 7, 21), "FAMILY", "경조", 1D, "", False).Success)
        Assert.True(AttendanceUsageQueries.InsertUsage(CompanyId, emp, New Date(NextYear, 9, 1), "ANNUAL", "연차", 2D, "").Success)

        Dim month = AttendanceUsageQueries.LoadStatusSheet(CompanyId, NextYear, 7).Rows.Cast(Of DataRow)().Single(Function(x) CLng(x("Id")) = emp)
        Assert.Equal(1.1D, CDec(month("D05")))
        Assert.Equal(0.5D, CDec(month("D20")))
        Assert.True(IsDBNull(month("D21")))
        Assert.Equal(1.6D, CDec(month("월합계")))
        ' Used days add September's 2 to July's 1.6, giving 3.6. Available is 18 + 1 + 2 = 21,
        ' leaving 21 - 3.6 = 17.4, and 전년이월 is the carry of 2.
        Assert.Equal({3.6D, 21D, 17.4D, 2D}, {CDec(month("사용일수")), CDec(month("사용가능연차")), CDec(month("잔여연차")), CDec(month("전년이월"))})

        Dim year = AttendanceUsageQueries.LoadStatusYearSheet(CompanyId, NextYear).Rows.Cast(Of DataRow)().Single(Function(x) CLng(x("Id")) = emp)
        ' The yearly sheet has one column per month, here M07 and M09, and together they give 3.6.
        Assert.Equal(1.6D, CDec(year("M07")))
        Assert.Equal(2D, CDec(year("M09")))
        Assert.Equal(3.6D, CDec(year("년합계")))
        ' Eleven months past the January hire anniversary, counted to 31 Dec of NextYear.
        Assert.Equal(NextYear - 2018 + 0.9D, CDec(year("근속년수")))
    End Sub

    <Fact>
    Public Sub PolicySaveAndReload()
        ' Bands of 0 to 3 years and 4 years onward; the latter has an empty end, meaning no upper
        ' limit.
        Dim company = NewPolicyCompany({("ANNUAL", "연차", 0.1D), ("FAMILY", "경조", 1D)}, {(0, "3", 12D), (4, "", 18.5D)})
        Dim p = AttendancePolicyQueries.LoadActivePolicy(company)
        Assert.Equal({"Days4_5", "4.50"}, {CStr(p("근무제코드")), CDec(p("주근무일수")).ToString("0.00")})
        ' The type code lookup ignores case: annual finds the ANNUAL row.
        Assert.Equal(0.1D, AttendancePolicyQueries.GetTypeDayFraction(company, "annual").Value)
        ' Years of service at the start of the grant year pick the band: 17 years falls in the
        ' open band from 4 (18.5 days), and 2 years falls in 0 to 3 (12 days).
        Assert.Equal(18.5D, AttendancePolicyQueries.ResolveGrantDays(company, #2010-01-01#, 2027).Value)
        Assert.Equal(12D, AttendancePolicyQueries.ResolveGrantDays(company, #2025-01-01#, 2027).Value)

        Dim fr = AttendancePolicyQueries.LoadDayFractions(CLng(p("Id")))
        Dim bands = AttendancePolicyQueries.LoadGrantBands(CLng(p("Id")))
        ' The loaded fraction rows are edited in place and saved back with the updated policy.
        fr.Rows(0)("일수환산") = 0.125D
        Dim h = Function(x As Integer, m As Integer) New TimeSpan(x, m, 0)
        ' A lunch break of 08:00 to 09:00 lies outside 09:00 to 17:00, so the save is refused with
        ' this message.
        Assert.Equal("점심 구간은 기본 출퇴근 시각 안에 있어야 합니다.",
                     AttendancePolicyQueries.SavePolicy(company, CLng(p("Id")), #2020-01-01#, "Days5", 5D, h(9, 0), h(17, 0), h(8, 0), h(9, 0), "", fr, bands).ErrorMessage)
        Dim r = AttendancePolicyQueries.SavePolicy(company, CLng(p("Id")), #2020-01-01#, "Days5", 5D, h(8, 30), h(17, 30), h(12, 0), h(13, 0), "", fr, bands)
        Assert.True(r.Success, r.ErrorMessage)

        p = AttendancePolicyQueries.LoadActivePolicy(company)
        Assert.Equal({"Days5", "5.00"}, {CStr(p("근무제코드")), CDec(p("주근무일수")).ToString("0.00")})
        Dim ws, we As TimeSpan
        AttendancePolicyQueries.GetDefaultWorkHours(company, ws, we)
        Assert.Equal({h(8, 30), h(17, 30)}, {ws, we})
        Assert.Equal(0.125D, AttendancePolicyQueries.GetTypeDayFraction(company, "ANNUAL").Value)
        ' The reload shows the new work system, hours and ANNUAL fraction, and the two bands come
        ' back unchanged.
        Assert.Equal(2, AttendancePolicyQueries.LoadGrantBands(CLng(p("Id"))).Rows.Count)
    End Sub

    ''' <summary>
    ''' Friday to Monday skips the weekend. 09:00 to 12:30 is 3.5 h × 0.125 = 0.4375, shown as
    ''' 0.438, and 13:30 to 18:00 is 4.5 h = 0.5625, shown as 0.563. A Saturday to Sunday span gives
    ''' nothing. At 0.1, 08:00 to 20:00 is clipped to 8 working hours = 0.8. OTHER matches 0.02 per
    ''' ten minutes and is not clipped: 50 minutes gives 0.1, and 30 minutes before 09:00 gives
    ''' 0.06. FAMILY counts each calendar day, weekend included.
    ''' </summary>
    <Theory>
    <InlineData("ANNUAL", 0.125, "2027-03-05 09:00", "2027-03-08 18:00", "03-05 1.000|03-08 1.000")>
    <InlineData("ANNUAL", 0.125, "2027-03-05 09:00", "2027-03-05 12:30", "03-05 0.438")>
    <InlineData("ANNUAL", 0.125, "2027-03-05 13:30", "2027-03-05 18:00", "03-05 0.563")>
    <InlineData("ANNUAL", 0.125, "2027-03-05 09:00", "2027-03-05 11:00", "03-05 0.250")>
    <InlineData("ANNUAL", 0.125, "2027-03-06 09:00", "2027-03-07 18:00", "")>
    <InlineData("ANNUAL", 0.1, "2027-03-05 08:00", "2027-03-05 20:00", "03-05 0.800")>
    <InlineData("OTHER", 0.02, "2027-03-05 09:00", "2027-03-05 09:50", "03-05 0.100")>
    <InlineData("OTHER", 0.02, "2027-03-05 08:20", "2027-03-05 08:50", "03-05 0.060")>
    <InlineData("FAMILY", 1, "2027-03-05 09:00", "2027-03-07 18:00", "03-05 1.000|03-06 1.000|03-07 1.000")>
    Public Sub DayExpandFollowsWorkWindowLunchAndWeekends(code As String, fraction As Decimal, s As String, t As String, expected As String)
        ' Expands one request into per-day ledger amounts, using the 09:00 to 18:00 window with
        ' lunch from 12:30 to 13:30.
        Dim entries = AttendanceDayExpand.BuildDayLedgerAmounts(code, fraction, Date.Parse(s), Date.Parse(t),
                                                                New TimeSpan(9, 0, 0), New TimeSpan(18, 0, 0), New TimeSpan(12, 30, 0), New TimeSpan(13, 30, 0))
        Assert.Equal(expected, String.Join("|", entries.Select(Function(e) $"{e.Key:MM-dd} {e.Value:0.000}")))
        ' The Where condition does not depend on the entry, so the sum covers all entries for a
        ' deducting type and is 0 otherwise; RequestDeductDays must agree with that.
        Dim sum = entries.Where(Function(e) AttendanceDayExpand.IsRemainDeductType(code)).Sum(Function(e) e.Value)
        Assert.Equal(sum, AttendanceDayExpand.RequestDeductDays(code, fraction, Date.Parse(s), Date.Parse(t)))
    End Sub

End Class
