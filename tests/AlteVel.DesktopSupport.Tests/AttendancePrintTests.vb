Imports AlteVel.DesktopSupport.Attendance
Imports AlteVel.DesktopSupport.Attendance.Print
Imports AlteVel.DesktopSupport.Shell.Print
Imports LiteReport.Engine.Canvas
Imports LiteReport.Engine.Model
Imports LiteReport.Engine.Rendering

''' <summary>The five prints of 002: the layouts beside the exe, rendered by 004's engine with the data
''' that 002's print classes build from stand-in rows.</summary>
Public Class AttendancePrintTests

    ''' <summary>Records the texts and the filled boxes the engine draws.</summary>
    Private NotInheritable Class RecordingCanvas
        Implements IReportCanvas
        ''' <summary>
        ''' Holds each drawn text with its position, so tests can check both content and placement.
        ''' </summary>
        Public ReadOnly Texts As New List(Of (Text As String, X As Double, Y As Double))
        ''' <summary>
        ''' Holds the positions of filled rectangles narrower than 5, which in these layouts are the
        ''' ticked check boxes.
        ''' </summary>
        Public ReadOnly Filled As New List(Of (X As Double, Y As Double))
        Public Sub BeginPage(widthMm As Double, heightMm As Double) Implements IReportCanvas.BeginPage
        End Sub
        Public Sub EndPage() Implements IReportCanvas.EndPage
        End Sub
        Public Sub PushClipRect(x As Double, y As Double, width As Double, height As Double, Optional cornerRadiusMm As Double = 0) Implements IReportCanvas.PushClipRect
        End Sub
        Public Sub PopClip() Implements IReportCanvas.PopClip
        End Sub
        Public Sub PushRotation(centerXMm As Double, centerYMm As Double, degreesClockwise As Integer) Implements IReportCanvas.PushRotation
        End Sub
        Public Sub PopTransform() Implements IReportCanvas.PopTransform
        End Sub
        Public Sub DrawLine(x1 As Double, y1 As Double, x2 As Double, y2 As Double, color As ReportColor, strokeWidthMm As Double) Implements IReportCanvas.DrawLine
        End Sub
        Public Sub DrawRect(x As Double, y As Double, width As Double, height As Double, stroke As ReportColor, strokeWidthMm As Double,
                            fill As ReportColor?, Optional cornerRadiusMm As Double = 0) Implements IReportCanvas.DrawRect
            ' Only a narrow box with a visible fill (alpha above 0) counts; outlines and wide
            ' filled areas are ignored.
            If fill.HasValue AndAlso fill.Value.A > 0 AndAlso width < 5 Then Filled.Add((x, y))
        End Sub
        Public Sub DrawEllipse(x As Double, y As Double, width As Double, height As Double, stroke As ReportColor, strokeWidthMm As Double, fill As ReportColor?) Implements IReportCanvas.DrawEllipse
        End Sub
        Public Sub DrawText(x As Double, y As Double, width As Double, height As Double, text As String, fontFamily As String, fontSizePt As Double,
                            bold As Boolean, italic As Boolean, color As ReportColor, align As TextAlignment, valign As VerticalAlignment,
                            Optional wordWrap As Boolean = True) Implements IReportCanvas.DrawText
            Texts.Add((text, x, y))
        End Sub
        Public Function MeasureText(text As String, fontFamily As String, fontSizePt As Double, bold As Boolean, italic As Boolean, maxWidthMm As Double, wordWrap As Boolean) As TextSize Implements IReportCanvas.MeasureText
            ' Measuring goes to NullReportCanvas so the engine can still lay out text while this
            ' canvas draws nothing.
            Return New NullReportCanvas().MeasureText(text, fontFamily, fontSizePt, bold, italic, maxWidthMm, wordWrap)
        End Function
        Public Sub DrawImage(x As Double, y As Double, width As Double, height As Double, imageData As Byte(), fit As ImageFit) Implements IReportCanvas.DrawImage
        End Sub

        ''' <summary>The label right of the one filled check box.</summary>
        Public Function MarkedLabel() As String
            ' Single makes the test fail when no box or more than one box is filled. The label
            ' must start less than 5 to the right of the box and lie within 4 of it vertically,
            ' and exactly one text may match.
            Dim box = Filled.Single()
            Return Texts.Where(Function(t) t.X > box.X AndAlso t.X - box.X < 5 AndAlso Math.Abs(t.Y - box.Y) < 4).Single().Text
        End Function
    End Class

    ''' <summary>
    ''' Loads the layout file by name and lets the optional prepare step change the document. It
    ''' then renders onto a fresh recording canvas and fails with the engine's own error message if
    ''' rendering does not succeed.
    ''' </summary>
    Private Shared Function Render(layout As String, data As ReportData, Optional prepare As Action(Of Document) = Nothing) As RecordingCanvas
        Dim doc = SupportLiteReportService.LoadDocument(layout)
        Assert.NotNull(doc)
        If prepare IsNot Nothing Then prepare(doc)
        Dim canvas As New RecordingCanvas()
        Dim result = New ReportEngine().Render(doc, data, canvas)
        Assert.True(result.Success, result.ErrorMessage)
        Return canvas
    End Function

    Private Shared Function Texts(c As RecordingCanvas) As List(Of String)
        Return c.Texts.Select(Function(t) t.Text).ToList()
    End Function

    <Fact>
    Public Sub RequestAndCancelSlipsShowTheRequest()
        AttendanceTests.SignInAdmin()
        Dim emp = AttendanceTests.NewEmployee("서인쇄", #2020-01-02#)
        Dim mon = AttendanceTests.Monday(8)
        Dim id = AttendanceTests.Submitted(emp, "ANNUAL", "연차", 0.5D, mon.AddHours(14), mon.AddHours(18))
        Assert.True(AttendanceRequestQueries.Confirm(AttendanceTests.CompanyId, 1, id).Success)

        ' The data goes from row to model to report data: LoadById reads the confirmed request,
        ' FromRequestRow builds the slip model, and ToReportData feeds the layout.
        Dim slip = Render("근태계.lrd", AttendanceSlipLiteReport.ToReportData(AttendanceSlipModel.FromRequestRow(AttendanceRequestQueries.LoadById(AttendanceTests.CompanyId, id))))
        Assert.Contains("서인쇄", Texts(slip))
        ' The organisation name comes from NewEmployee, which names each employee's own
        ' organisation after that employee.
        Assert.Contains("조직 서인쇄", Texts(slip))
        Assert.Contains($"{mon.Year} 년 8 월 {mon.Day} 일 14 시 00 분", Texts(slip))
        Assert.Contains("개인 사유", Texts(slip))
        ' The request is 0.5 day from 14:00 to 18:00, and the one ticked box on the slip is the
        ' one labelled 반차.
        Assert.Equal("반차", slip.MarkedLabel())

        ' The cancel request carries a reason and a note. The cancel slip prints the reason
        ' followed by the note after 비고:, and shows the request's end time of 18:00.
        Assert.True(AttendanceRequestQueries.RequestCancel(AttendanceTests.CompanyId, 1, id, mon, "출장", "일정 겹침").Success)
        Dim cancel = Render("근태계취소.lrd", AttendanceCancelSlipLiteReport.ToReportData(AttendanceRequestQueries.LoadById(AttendanceTests.CompanyId, id)))
        Assert.Contains("서인쇄", Texts(cancel))
        Assert.Contains($"{mon.Year} 년 8 월 {mon.Day} 일 18 시 00 분", Texts(cancel))
        Assert.Contains(Texts(cancel), Function(t) t.StartsWith("출장") AndAlso t.Contains("비고: 일정 겹침"))
        Assert.Equal("반차", cancel.MarkedLabel())
    End Sub

    <Fact>
    Public Sub AnnualStatusListsTheGrantRow()
        TestDb.UseStandIn()
        Dim emp = AttendanceTests.NewEmployee("오현황", #2016-04-01#)
        Assert.True(AttendanceUsageQueries.SaveYearGrant(AttendanceTests.CompanyId, emp, AttendanceTests.NextYear, 19D, 1D, 2.5D, "").Success)
        Assert.True(AttendanceUsageQueries.InsertUsage(AttendanceTests.CompanyId, emp, New Date(AttendanceTests.NextYear, 2, 1), "ANNUAL", "연차", 3D, "").Success)
        ' Picks this employee's grant row by Id, because the company is shared by all tests and
        ' holds other employees too.
        Dim g = AttendanceUsageQueries.LoadGrantListForYear(AttendanceTests.CompanyId, AttendanceTests.NextYear).Rows.Cast(Of DataRow)().Single(Function(r) CLng(r("Id")) = emp)
        ' The rows as the usage view hands them over from its grid.
        Dim rows As New DataTable()
        ' Uses text columns for the names and the preformatted hire date, and decimal columns for
        ' the day counts, in the shape the usage view hands over.
        For Each c In {"조직", "이름", "직책", "입사일"} : rows.Columns.Add(c) : Next
        For Each c In {"당해부여일", "추가부여일", "전년잔여일", "소모일", "잔여일"} : rows.Columns.Add(c, GetType(Decimal)) : Next
        ' Maps the query's column names onto the view's names. With grant 19, extra 1, carry 2.5
        ' and 3 days used, the remaining is 19 + 1 + 2.5 - 3 = 19.5.
        rows.Rows.Add(g("조직"), g("이름"), g("직책"), CDate(g("입사일")).ToString("yyyy-MM-dd"), g("부여일수"), g("추가부여일수"), g("이월일수"), g("소모근태일"), g("잔여근태일"))

        Dim statusTexts = Texts(Render("연차현황.lrd", AnnualLeaveStatusLiteReport.ToReportData(AttendanceTests.NextYear, rows)))
        Assert.Contains(AttendanceTests.NextYear.ToString(), statusTexts)
        Assert.Contains("오현황", statusTexts)
        Assert.Contains("2016-04-01", statusTexts)
        ' Contains compares whole texts, so 19 must be drawn as a text of its own, not just inside
        ' 19.5.
        Assert.Contains("19", statusTexts)
        Assert.Contains("2.5", statusTexts)
        Assert.Contains("19.5", statusTexts)
    End Sub

    <Fact>
    Public Sub MonthAndYearStatusShowDayMonthAndTotals()
        TestDb.UseStandIn()
        Dim emp = AttendanceTests.NewEmployee("남월간", #2019-10-01#)
        Assert.True(AttendanceUsageQueries.SaveYearGrant(AttendanceTests.CompanyId, emp, AttendanceTests.NextYear, 17D, 0D, 0D, "").Success)
        Dim mon = AttendanceTests.Monday(7), y = AttendanceTests.NextYear
        Assert.True(AttendanceUsageQueries.InsertUsage(AttendanceTests.CompanyId, emp, mon, "ANNUAL", "연차", 0.75D, "").Success)
        Assert.True(AttendanceUsageQueries.InsertUsage(AttendanceTests.CompanyId, emp, mon.AddDays(1), "ANNUAL", "연차", 1D, "").Success)
        Assert.True(AttendanceUsageQueries.InsertUsage(AttendanceTests.CompanyId, emp, New Date(y, 11, 10), "ANNUAL", "연차", 2D, "").Success)

        ' Only trims the sheet to this employee, so the report shows one person whatever rows
        ' other tests have added.
        Dim month = Only(AttendanceUsageQueries.LoadStatusSheet(AttendanceTests.CompanyId, y, 7), emp)
        ' The prepare step writes the month's day and weekday headers into the layout before
        ' rendering and must report success.
        Dim m = Render("월간연차현황.lrd", MonthlyLeaveStatusLiteReport.ToReportData(y, 7, month),
                       Sub(doc) Assert.True(MonthlyLeaveStatusLiteReport.ApplyCalendarHeaders(doc, y, 7)))
        Dim mt = Texts(m)
        Assert.Contains("남월간", mt)
        ' Monday has 0.75 and Tuesday 1, so July totals 1.75; with 2 more days in November against
        ' a grant of 17, 17 - 3.75 = 13.25 remain.
        Assert.Contains("0.75", mt)
        Assert.Contains("1.75", mt)
        Assert.Contains("13.25", mt)
        Assert.Contains("7월", mt)
        Assert.Contains("7월계", mt)
        ' The 0.75 sits in the column of its day, a Monday, headed with the day and its weekday.
        Dim head = m.Texts.Single(Function(t) t.Text = mon.Day & vbLf & "월")
        Assert.Equal(head.X, m.Texts.Single(Function(t) t.Text = "0.75").X)

        Dim yt = Texts(Render("연간연차현황.lrd", YearlyLeaveStatusLiteReport.ToReportData(y, Only(AttendanceUsageQueries.LoadStatusYearSheet(AttendanceTests.CompanyId, y), emp))))
        Assert.Contains(y.ToString(), yt)
        Assert.Contains("남월간", yt)
        Assert.Contains("1.75", yt)
        ' The yearly sheet repeats July's 1.75 and totals 0.75 + 1 + 2 = 3.75 for the year.
        Assert.Contains("3.75", yt)
    End Sub

    Private Shared Function Only(sheet As DataTable, emp As Long) As DataTable
        ' Clone copies only the columns; ImportRow then adds the matching rows with their values,
        ' leaving the original sheet unchanged.
        Dim t = sheet.Clone()
        For Each r As DataRow In sheet.Rows
            If CLng(r("Id")) = emp Then t.ImportRow(r)
        Next
        Return t
    End Function

End Class
