' Converts leave and attendance periods between clock time, net working minutes and fractional day
' amounts, and renders them as Korean day/hour/minute strings for ledgers, hints and printouts.
' Interval math runs through CountNetWorkMinutes, which clips each date to the work window,
' removes lunch overlap and can skip weekends. MinutesToPolicyDays then turns those minutes into
' days, either per 480-minute day or per type snap width times a type fraction. Only ANNUAL and
' OTHER codes deduct from a remaining balance; other codes are counted by whole dates through
' ResolveMode and ExpandDates. Each entry point fills in the same default window (9:00–18:00,
' lunch 12:30–13:30) itself when arguments are omitted, and no state is kept between calls.
Option Strict On
Option Explicit On

Imports System.Globalization

Namespace Attendance

''' <summary>
''' Shared-only helper; the private constructor blocks instances, so every member is called on the
''' type itself.
''' </summary>
Public NotInheritable Class AttendanceDayExpand

    ''' <summary>
    ''' Three decimals matches the rounding precision of MinutesToPolicyDays and LateMinutesToDays,
    ''' so a formatted ledger amount shows every stored digit.
    ''' </summary>
    Public Const DaysDisplayFormat As String = "0.000"

    ''' <summary>
    ''' Upper bound for an OTHER entry: ShouldPromoteOtherToAnnual flags anything of 51 minutes or
    ''' more.
    ''' </summary>
    Public Const OtherMaxMinutesAsOther As Integer = 50

    ''' <summary>
    ''' Minutes treated as one day when no type fraction applies, so 240 minutes become 0.5 days.
    ''' </summary>
    Public Const DayBasisMinutes As Decimal = 480D
    ''' <summary>
    ''' One hour as a share of the 480-minute day (60 / 480); NetWorkMinutesToDays passes it as the
    ''' ANNUAL fraction, so 60 minutes yield 0.125 days.
    ''' </summary>
    Public Const DaysPerWorkHour As Decimal = 0.125D
    ''' <summary>
    ''' Divisor used by LateMinutesToDays when no positive fraction is given; 30 minutes round to
    ''' 0.063 days.
    ''' </summary>
    Public Const LateDayMinutes As Decimal = 480D

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Invariant culture keeps the decimal point a period regardless of machine locale, e.g. 0.5
    ''' gives "0.500".
    ''' </summary>
    Public Shared Function FormatDays(days As Decimal) As String
        Return days.ToString(DaysDisplayFormat, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>도별장 목록에서 해당 유형이 보유하는 일수 표시 (분단위 환산 전)</summary>
    Public Shared Function FormatLedgerDisplay(days As Decimal) As String
        Return FormatDays(days) & "일"
    End Function

''' <summary>도별장 거래에 적립되는 일수를 기간 표기로 환산하여 표시</summary>
    Public Shared Function FormatFeltFromLedgerDays(typeCode As String, days As Decimal,
                                                    Optional workStart As TimeSpan? = Nothing,
                                                    Optional workEnd As TimeSpan? = Nothing,
                                                    Optional lunchStart As TimeSpan? = Nothing,
                                                    Optional lunchEnd As TimeSpan? = Nothing,
                                                    Optional typeFraction As Decimal = 0D) As String
        ' Zero or negative amounts produce an empty string rather than "0시간".
        If days <= 0D Then Return ""

        ' For non-deducting types the amount is read as plain days on the 480-minute basis. Values
        ' within 0.02 of a whole number of at least one, such as 2.01, are shown as "2일".
        If Not IsRemainDeductType(typeCode) Then
            Dim roundedCalendar As Decimal = Math.Round(days, 0, MidpointRounding.AwayFromZero)
            If roundedCalendar >= 1D AndAlso Math.Abs(days - roundedCalendar) < 0.02D Then
                Return roundedCalendar.ToString("0", CultureInfo.InvariantCulture) & "일"
            End If
            Return FormatLeaveSpan(days, DayBasisMinutes)
        End If

        Dim typeKey As String = (If(typeCode, "")).Trim().ToUpperInvariant()

        ' OTHER amounts go back to minutes through the fraction. With no fraction, 0.02 is
        ' assumed, giving a 500-minute day (10 / 0.02), so 0.1 days shows as "50분".
        If String.Equals(typeKey, "OTHER", StringComparison.OrdinalIgnoreCase) Then
            Dim otherFraction As Decimal = typeFraction
            If otherFraction <= 0D Then otherFraction = 0.02D
            Return FormatLeaveSpan(days, DayMinutesFromFraction(typeKey, otherFraction))
        End If

        ' Defaults give 540 minutes minus a 60-minute lunch, a 480-minute net day, the same as
        ' DayBasisMinutes.
        Dim start As TimeSpan = If(workStart, New TimeSpan(9, 0, 0))
        Dim [end] As TimeSpan = If(workEnd, New TimeSpan(18, 0, 0))
        Dim lunchS As TimeSpan = If(lunchStart, New TimeSpan(12, 30, 0))
        Dim lunchE As TimeSpan = If(lunchEnd, New TimeSpan(13, 30, 0))
        Dim dayNetMin As Decimal = NetWorkDayMinutes(start, [end], lunchS, lunchE)
        ' Keeps the division below away from zero, matching the 420 fallback inside
        ' NetWorkDayMinutes.
        If dayNetMin <= 0D Then dayNetMin = 420D

        ' Ledger days are on the 480-minute basis; this rescales them to days of the employee's
        ' net day. Despite the name the value is in days: 0.5 ledger days with a 510-minute day
        ' give 0.4706, which FormatLeaveSpan renders as 240 minutes, "4시간".
        Dim equivalentMinutes As Decimal = (days * DayBasisMinutes) / dayNetMin
        Dim roundedDays As Decimal = Math.Round(equivalentMinutes, 0, MidpointRounding.AwayFromZero)
        If roundedDays >= 1D AndAlso Math.Abs(equivalentMinutes - roundedDays) < 0.02D Then
            Return roundedDays.ToString("0", CultureInfo.InvariantCulture) & "일"
        End If
        Return FormatLeaveSpan(equivalentMinutes, dayNetMin)
    End Function

''' <summary>직원 전용 화면: 기간 + (차감일수)를 함께 표시한다.</summary>
    Public Shared Function FormatFeltWithLedger(days As Decimal, startAt As Date, endAt As Date,
                                                Optional typeCode As String = Nothing,
                                                Optional typeFraction As Decimal = 0D,
                                                Optional workStart As TimeSpan? = Nothing,
                                                Optional workEnd As TimeSpan? = Nothing,
                                                Optional lunchStart As TimeSpan? = Nothing,
                                                Optional lunchEnd As TimeSpan? = Nothing) As String
        ' Alias; both names produce the same period-plus-amount string.
        Return FormatPrintDuration(days, startAt, endAt, typeCode, typeFraction,
                                   workStart, workEnd, lunchStart, lunchEnd)
    End Function

    ''' <summary>인쇄 등: 기간 표시와 (차감·적립일수) 접미를 함께 한다.</summary>
    Public Shared Function FormatPrintDuration(days As Decimal, startAt As Date, endAt As Date,
                                               Optional typeCode As String = Nothing,
                                               Optional typeFraction As Decimal = 0D,
                                               Optional workStart As TimeSpan? = Nothing,
                                               Optional workEnd As TimeSpan? = Nothing,
                                               Optional lunchStart As TimeSpan? = Nothing,
                                               Optional lunchEnd As TimeSpan? = Nothing) As String
        ' The head is the period text; a positive amount follows in parentheses, e.g. ANNUAL
        ' Monday 9:00–13:00 at fraction 0.125 gives "3시간 30분(0.438일)".
        Dim feltHead As String = FormatFeltSpanFront(typeCode, days, startAt, endAt,
                                                     typeFraction, workStart, workEnd, lunchStart, lunchEnd)
        If days > 0D Then
            Return feltHead & "(" & FormatDays(days) & "일)"
        End If
        Return feltHead
    End Function

    ''' <summary>근무/섹션 기간 표시. 날짜 섹션은 통짜 일수(정수)로 표기한다.</summary>
    Private Shared Function FormatFeltSpanFront(typeCode As String, days As Decimal, startAt As Date, endAt As Date,
                                            typeFraction As Decimal, workStart As TimeSpan?, workEnd As TimeSpan?,
                                            lunchStart As TimeSpan?, lunchEnd As TimeSpan?) As String
        ' dayMinutes is only used by the final fallback, when neither the work window nor the wall
        ' clock yields a duration.
        Dim typeKey As String = (If(typeCode, "")).Trim()
        Dim dayMinutes As Decimal = If(typeFraction > 0D,
                       DayMinutesFromFraction(typeCode, typeFraction),
                       DayBasisMinutes)

        ' A same-day OTHER entry is shown by raw elapsed time with the work window ignored, so
        ' 9:00–9:50 gives "50분".
        If String.Equals(typeKey, "OTHER", StringComparison.OrdinalIgnoreCase) AndAlso endAt > startAt AndAlso startAt.Date = endAt.Date Then
            Dim otherMin As Integer = CInt(Math.Round((endAt - startAt).TotalMinutes, MidpointRounding.AwayFromZero))
            If otherMin > 0 AndAlso otherMin < 1440 Then
                Return FormatClockMinutes(otherMin)
            End If
        End If

        Dim start As TimeSpan = If(workStart, New TimeSpan(9, 0, 0))
        Dim [end] As TimeSpan = If(workEnd, New TimeSpan(18, 0, 0))
        Dim lunchS As TimeSpan = If(lunchStart, New TimeSpan(12, 30, 0))
        Dim lunchE As TimeSpan = If(lunchEnd, New TimeSpan(13, 30, 0))
        Dim fullDayNetMinutes As Decimal = NetWorkDayMinutes(start, [end], lunchS, lunchE)

        ' A single date covering the whole work window is reported as exactly one day, even if it
        ' starts earlier or ends later.
        If startAt.Date = endAt.Date AndAlso startAt.TimeOfDay <= start AndAlso endAt.TimeOfDay >= [end] Then
            Return "1일"
        End If
        ' Weekends are skipped; Friday 14:00 to Monday 11:00 yields 240 + 120 = 360 minutes.
        Dim periodMinutes As Decimal = CountNetWorkMinutes(startAt, endAt, start, [end], lunchS, lunchE, True)

        ' With the default window, Monday 9:00–13:00 gives 240 minus 30 lunch minutes = 210, or
        ' 0.4375 days, shown as "3시간 30분". Monday 9:00 to Tuesday 18:00 gives 960 minutes, exactly
        ' 2, shown as "2일".
        If periodMinutes > 0D AndAlso fullDayNetMinutes > 0D Then
            Dim equivalentDays As Decimal = periodMinutes / fullDayNetMinutes
            Dim roundedDays As Decimal = Math.Round(equivalentDays, 0, MidpointRounding.AwayFromZero)
            If roundedDays >= 1D AndAlso Math.Abs(equivalentDays - roundedDays) < 0.02D Then
                Return roundedDays.ToString("0", CultureInfo.InvariantCulture) & "일"
            End If
            Return FormatLeaveSpan(equivalentDays, fullDayNetMinutes)
        End If

        ' Reached for same-day spans with no work minutes, such as weekend or after-hours
        ' intervals; the raw clock length is shown instead.
        If endAt > startAt AndAlso startAt.Date = endAt.Date Then
            Dim calendarMinutes As Integer = CInt(Math.Round((endAt - startAt).TotalMinutes, MidpointRounding.AwayFromZero))
            If calendarMinutes > 0 Then
                Return FormatClockMinutes(calendarMinutes)
            End If
        End If
        ' Last resort for multi-day spans with no business minutes, e.g. a weekend-only range: the
        ' stored amount is rendered on the type's day length.
        If days > 0D Then Return FormatLeaveSpan(days, dayMinutes)
        Return "기간 없음"
    End Function

''' <summary>분을 일/시간/분으로 포맷한다(1일 = 1440분). 예: "2시간 10분"</summary>
    Public Shared Function FormatClockMinutes(totalMinutes As Integer) As String
        ' Negative totals are formatted by magnitude with a leading minus.
        Dim sign As String = ""
        Dim minutes As Integer = totalMinutes
        If minutes < 0 Then
            sign = "-"
            minutes = -minutes
        End If

        ' Unlike FormatLeaveSpan, a day here is a full 1440 minutes: 1500 minutes gives "1일 1시간"
        ' and 130 gives "2시간 10분".
        Dim dValue As Integer = minutes \ 1440
        Dim minutesRem As Integer = minutes Mod 1440
        Dim hValue As Integer = minutesRem \ 60
        Dim mValue As Integer = minutesRem Mod 60

        Dim sb As New System.Text.StringBuilder()
        sb.Append(sign)

        If dValue > 0 Then
            sb.Append(dValue.ToString(CultureInfo.InvariantCulture)).Append("일")
            If hValue > 0 OrElse mValue > 0 Then sb.Append(" ")
        End If
        If hValue > 0 Then
            sb.Append(hValue.ToString(CultureInfo.InvariantCulture)).Append("시간")
            If mValue > 0 Then sb.Append(" ")
        End If
        If mValue > 0 Then
            sb.Append(mValue.ToString(CultureInfo.InvariantCulture)).Append("분")
        End If
        ' Zero renders as "0분", whereas FormatLeaveSpan uses "0시간" for the same case.
        If dValue = 0 AndAlso hValue = 0 AndAlso mValue = 0 Then
            Return sign & "0분"
        End If

        Return sb.ToString()
    End Function

''' <summary>
''' 저장 조정·목록·인쇄 등에서 <paramref name="days"/> 값을 포맷한다.
''' 도별장 거래는 일수 중심, 근무 기간은 분→일 환산을 사용한다.
''' </summary>
    Public Shared Function FormatLeaveSpan(days As Decimal, Optional dayMinutes As Decimal = DayBasisMinutes) As String
        ' A non-positive day length falls back to 480, so the integer division below always has a
        ' positive divisor.
        If dayMinutes <= 0D Then dayMinutes = DayBasisMinutes
        Dim sign As String = ""
        Dim value As Decimal = days
        If value < 0D Then
            sign = "-"
            value = -value
        End If

        Dim totalMinutes As Decimal = value * dayMinutes
        ' Rounding to whole minutes happens before splitting, so 0.4375 of a 480-minute day
        ' becomes exactly 210.
        Dim totalMinutesInt As Integer = Convert.ToInt32(Math.Round(totalMinutes, MidpointRounding.AwayFromZero))
        ' The day length is rounded to whole minutes for integer division; fractional lengths such
        ' as 500.x from DayMinutesFromFraction lose their fraction here.
        Dim dayMinutesInt As Integer = CInt(dayMinutes)
        If dayMinutesInt <= 0 Then dayMinutesInt = 480

        ' Days here are working days of dayMinutes length. For example, 1.5 days of 420 gives 630
        ' minutes, which splits into 1 day and a 210-minute remainder, "1일 3시간 30분".
        Dim dValue As Integer = totalMinutesInt \ dayMinutesInt
        Dim minutesRem As Integer = totalMinutesInt Mod dayMinutesInt
        Dim hValue As Integer = minutesRem \ 60
        Dim mValue As Integer = minutesRem Mod 60

        Dim sb As New System.Text.StringBuilder()
        sb.Append(sign)

        If dValue > 0 Then
            sb.Append(dValue.ToString(CultureInfo.InvariantCulture)).Append("일")
            If hValue > 0 OrElse mValue > 0 Then sb.Append(" ")
        End If
        If hValue > 0 Then
            sb.Append(hValue.ToString(CultureInfo.InvariantCulture)).Append("시간")
            If mValue > 0 Then sb.Append(" ")
        End If
        If mValue > 0 Then
            sb.Append(mValue.ToString(CultureInfo.InvariantCulture)).Append("분")
        End If
        If dValue = 0 AndAlso hValue = 0 AndAlso mValue = 0 Then
            Return sign & "0시간"
        End If

        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Only ANNUAL and OTHER draw on a remaining balance; matching ignores case and surrounding
    ''' spaces, and null matches neither.
    ''' </summary>
    Public Shared Function IsRemainDeductType(typeCode As String) As Boolean
        Dim key As String = (If(typeCode, "")).Trim().ToUpperInvariant()
        Return key = "ANNUAL" OrElse key = "OTHER"
    End Function

    ''' <summary>
    ''' Fraction-based test, independent of the code-based test above.
    ''' </summary>
    Public Shared Function IsRemainDeduct(typeFraction As Decimal) As Boolean
        Return typeFraction > 0D
    End Function

''' <summary>유형별 일자 확장 모드를 정한다.</summary>
    Public Shared Function ResolveMode(typeCode As String, typeFraction As Decimal) As AttendanceExpandMode
        ' OTHER maps to single-day and ANNUAL to business days. Half, quarter and late codes are
        ' single-day, H7 and SICK are business days, and every other code, including null, uses
        ' calendar days.
        Dim code As String = (If(typeCode, "")).Trim().ToUpperInvariant()
        If IsRemainDeductType(code) Then
            If String.Equals(code, "OTHER", StringComparison.OrdinalIgnoreCase) Then
                Return AttendanceExpandMode.SingleDay
            End If
            Return AttendanceExpandMode.BusinessDays
        End If

        Select Case code
            Case "H1", "H2", "H3", "H4", "H5", "H6",
                 "HALF", "HALF_AM", "HALF_PM",
                 "QUARTER", "QUARTER_AM", "QUARTER_PM",
                 "LATE"
                Return AttendanceExpandMode.SingleDay
            Case "H7", "SICK"
                Return AttendanceExpandMode.BusinessDays
            Case Else
                Return AttendanceExpandMode.CalendarDays
        End Select
    End Function

    ''' <summary>시작~종료 구간을 모드에 따라 일(date) 목록으로 확장</summary>
    Public Shared Function ExpandDates(startAt As Date, endAt As Date, mode As AttendanceExpandMode) As List(Of Date)
        ' Times of day are dropped and both ends are inclusive; a reversed range gives an empty
        ' list.
        Dim startDate As Date = startAt.Date
        Dim endDate As Date = endAt.Date
        If endDate < startDate Then Return New List(Of Date)()

        Select Case mode
            Case AttendanceExpandMode.SingleDay
                ' A SingleDay request spanning several dates is treated as BusinessDays rather
                ' than cut to its first date.
                If startDate = endDate Then Return New List(Of Date) From {startDate}
                Return ExpandDates(startAt, endAt, AttendanceExpandMode.BusinessDays)
            Case AttendanceExpandMode.BusinessDays
                Dim list As New List(Of Date)()
                Dim day As Date = startDate
                While day <= endDate
                    If Not IsWeekend(day) AndAlso Not IsExcludedHoliday(day) Then list.Add(day)
                    day = day.AddDays(1)
                End While
                Return list
            Case Else
                Dim list As New List(Of Date)()
                Dim day As Date = startDate
                While day <= endDate
                    list.Add(day)
                    day = day.AddDays(1)
                End While
                Return list
        End Select
    End Function

''' <summary>영업일 기준 일수(휴일 유틸 연동 전까지 평일)</summary>
    Public Shared Function CountBusinessDays(startAt As Date, endAt As Date) As Integer
        ' Friday to Monday counts 2; a Saturday-only range counts 0.
        Return ExpandDates(startAt, endAt, AttendanceExpandMode.BusinessDays).Count
    End Function

    ''' <summary>달력( Calendar) 일수 (주말·휴일 포함, 분할·참고용)</summary>
    Public Shared Function CountCalendarDays(startAt As Date, endAt As Date) As Integer
        ' Both ends are inclusive, so Monday to the following Monday is 8.
        Return ExpandDates(startAt, endAt, AttendanceExpandMode.CalendarDays).Count
    End Function

    ''' <summary>
    ''' Tallies dates per calendar year; a range from Dec 30 to Jan 2 gives two entries of 2 each. A
    ''' null list gives an empty dictionary.
    ''' </summary>
    Public Shared Function CountByYear(dates As IList(Of Date)) As Dictionary(Of Integer, Integer)
        Dim dict As New Dictionary(Of Integer, Integer)()
        If dates Is Nothing Then Return dict
        For Each d As Date In dates
            Dim y As Integer = d.Year
            If dict.ContainsKey(y) Then
                dict(y) += 1
            Else
                dict(y) = 1
            End If
        Next
        Return dict
    End Function

    ''' <summary>요청 시 잔여·별장에서 차감하는 일수. 근무시간(9~18)·점심 제외 후 분 합계에서 유형 표준 너비로 일수 환산한다.</summary>
    ''' <returns>차감 없음이면 0</returns>
    Public Shared Function RequestDeductDays(typeCode As String, typeFraction As Decimal,
                                             startAt As Date, endAt As Date,
                                             Optional workStart As TimeSpan? = Nothing,
                                             Optional workEnd As TimeSpan? = Nothing,
                                             Optional lunchStart As TimeSpan? = Nothing,
                                             Optional lunchEnd As TimeSpan? = Nothing) As Decimal
        ' Returning Nothing from a Decimal function yields 0, which callers read as no deduction.
        If Not IsRemainDeductType(typeCode) Then Return Nothing

        Dim start As TimeSpan = If(workStart, New TimeSpan(9, 0, 0))
        Dim [end] As TimeSpan = If(workEnd, New TimeSpan(18, 0, 0))
        Dim lunchS As TimeSpan = If(lunchStart, New TimeSpan(12, 30, 0))
        Dim lunchE As TimeSpan = If(lunchEnd, New TimeSpan(13, 30, 0))
        Dim key As String = (If(typeCode, "")).Trim().ToUpperInvariant()

        ' Main path: working minutes inside the window on business days only.
        Dim netMinutes As Decimal = CountNetWorkMinutes(startAt, endAt, start, [end], lunchS, lunchE, True)
        If netMinutes > 0D Then
            Return MinutesToPolicyDays(netMinutes, key, typeFraction)
        End If

        ' An OTHER entry wholly outside the window on a weekday is still charged by raw length:
        ' 18:10–18:40 at fraction 0.02 gives 30 / 10 × 0.02 = 0.06 days. A weekend start charges
        ' nothing.
        If String.Equals(key, "OTHER", StringComparison.OrdinalIgnoreCase) Then
            If IsWeekend(startAt.Date) OrElse IsExcludedHoliday(startAt.Date) Then Return Nothing
            Dim lateDays As Decimal = LateMinutesToDays(startAt, endAt, key, typeFraction)
            If lateDays > 0D Then Return lateDays
        End If

        Return Nothing
    End Function

    ''' <summary>거래·목록용 일자별 잔여 차감 일수. 근무창·주말 규칙을 반영한다.</summary>
    Public Shared Function BuildDayLedgerAmounts(typeCode As String, typeFraction As Decimal,
                                                 startAt As Date, endAt As Date,
                                                 workStart As TimeSpan, workEnd As TimeSpan,
                                                 lunchStart As TimeSpan, lunchEnd As TimeSpan) _
        As List(Of KeyValuePair(Of Date, Decimal))
        Dim result As New List(Of KeyValuePair(Of Date, Decimal))()
        ' Non-deducting types put one full day on every calendar date, weekends included.
        If Not IsRemainDeductType(typeCode) Then
            For Each d As Date In ExpandDates(startAt, endAt, AttendanceExpandMode.CalendarDays)
                result.Add(New KeyValuePair(Of Date, Decimal)(d, 1D))
            Next
            Return result
        End If

        ' A single-date OTHER entry stays on that date; multi-date OTHER entries and ANNUAL expand
        ' to weekdays.
        Dim mode As AttendanceExpandMode = ResolveMode(typeCode, typeFraction)
        Dim days As List(Of Date) = ExpandDates(startAt, endAt, mode)
        Dim key As String = (If(typeCode, "")).Trim().ToUpperInvariant()

        For Each d As Date In days
            ' Also removes a weekend date that SingleDay mode kept, so a weekend OTHER entry
            ' produces no row.
            If IsWeekend(d) OrElse IsExcludedHoliday(d) Then Continue For
            ' Interior dates use the full work window; the first and last dates use the real
            ' endpoints, which CountNetWorkMinutes then clamps to the window.
            Dim dayStart As Date = If(d = startAt.Date, startAt, d.Add(workStart))
            Dim dayEnd As Date = If(d = endAt.Date, endAt, d.Add(workEnd))
            ' businessDaysOnly is False because weekends are already filtered. Each date is
            ' converted and rounded to three decimals separately, so the row sum can differ in the
            ' last digit from RequestDeductDays.
            Dim dailyDeduct As Decimal = MinutesToPolicyDays(
                CountNetWorkMinutes(dayStart, dayEnd, workStart, workEnd, lunchStart, lunchEnd, False),
                key, typeFraction)
            ' Applies the after-hours rule from RequestDeductDays: a one-date OTHER entry with no
            ' window minutes is charged by raw length.
            If dailyDeduct <= 0D AndAlso String.Equals(key, "OTHER", StringComparison.OrdinalIgnoreCase) _
               AndAlso d = startAt.Date AndAlso startAt.Date = endAt.Date Then
                dailyDeduct = LateMinutesToDays(startAt, endAt, key, typeFraction)
            End If
            ' Dates that net to zero, e.g. a span lying wholly inside lunch, get no row.
            If dailyDeduct > 0D Then
                result.Add(New KeyValuePair(Of Date, Decimal)(d, dailyDeduct))
            End If
        Next

        Return result
    End Function

    ''' <summary>시작~종료 중 근무창·점심·주말/휴일을 반영한 순근무 분</summary>
    Public Shared Function CountNetWorkMinutes(startAt As Date, endAt As Date,
                                               workStart As TimeSpan, workEnd As TimeSpan,
                                               lunchStart As TimeSpan, lunchEnd As TimeSpan,
                                               Optional businessDaysOnly As Boolean = True) As Decimal
        ' Empty or reversed intervals, and a non-positive work window, give 0.
        If endAt <= startAt Then Return Nothing
        If workEnd <= workStart Then Return Nothing

        ' Nothing initialises the Decimal total to 0.
        Dim totalMinutes As Decimal = Nothing
        Dim d As Date = startAt.Date
        Dim endDay As Date = endAt.Date
        While d <= endDay
            ' Passing False measures weekend time as well; FormatPeriodHint uses this to show time
            ' that is not deducted.
            If businessDaysOnly AndAlso (IsWeekend(d) OrElse IsExcludedHoliday(d)) Then
                d = d.AddDays(1)
                Continue While
            End If

            Dim workStartAt As Date = d.Add(workStart)
            Dim workEndAt As Date = d.Add(workEnd)
            ' Only the first and last dates use the real endpoints, and these are clamped to the
            ' window, so a 7:00 start counts from 9:00.
            Dim dayStart As Date = If(d = startAt.Date, startAt, workStartAt)
            Dim dayEnd As Date = If(d = endAt.Date, endAt, workEndAt)
            If dayStart < workStartAt Then dayStart = workStartAt
            If dayEnd > workEndAt Then dayEnd = workEndAt
            If dayEnd <= dayStart Then
                d = d.AddDays(1)
                Continue While
            End If

            Dim windowMinutes As Decimal = CType((dayEnd - dayStart).TotalMinutes, Decimal)
            Dim ls As Date = d.Add(lunchStart)
            Dim le As Date = d.Add(lunchEnd)
            ' Lunch is removed only where it overlaps the clipped window: 9:00–13:00 loses 30
            ' minutes, 14:00–18:00 loses none.
            Dim lunchOverlap As Decimal = OverlapMinutes(dayStart, dayEnd, ls, le)
            Dim net As Decimal = windowMinutes - lunchOverlap
            If net > 0D Then totalMinutes += net
            d = d.AddDays(1)
        End While
        Return totalMinutes
    End Function

    ''' <summary>순근무 분 → 잔여 차감 일수(연차 기준 비율 0.125로 환산).</summary>
    Public Shared Function NetWorkMinutesToDays(minutes As Decimal) As Decimal
        ' 60 minutes give 0.125 days and 480 minutes give 1.
        Return MinutesToPolicyDays(minutes, "ANNUAL", DaysPerWorkHour)
    End Function

    Public Shared Function MinutesToPolicyDays(minutes As Decimal, typeCode As String, typeFraction As Decimal) As Decimal
        If minutes <= 0D Then Return Nothing
        If typeFraction > 0D Then
            ' 표준 너비(30분·1시간)로 환산한 뒤 비율을 곱한다. (ANNUAL 480분이 아님)
            Dim snapMin As Integer = TimeSnapMinutes(typeCode)
            If snapMin <= 0 Then snapMin = 1
            ' Snap width is 10 for OTHER, 60 for ANNUAL and 1 otherwise. ANNUAL at 0.125 turns 240
            ' minutes into 4 × 0.125 = 0.5 days; OTHER at 0.02 turns 50 minutes into 0.1 days.
            Return Math.Round((minutes / snapMin) * typeFraction, 3, MidpointRounding.AwayFromZero)
        End If
        ' Without a fraction every type uses the 480-minute day, so 240 minutes give 0.5.
        Return Math.Round(minutes / DayBasisMinutes, 3, MidpointRounding.AwayFromZero)

    End Function

''' <summary>일별장 등 비율 역환산용: fraction 기준 1일 분 = 표준너비 / fraction (제0 fraction 방어).</summary>
    Public Shared Function DayMinutesFromFraction(typeCode As String, typeFraction As Decimal) As Decimal
        ' Inverse of MinutesToPolicyDays: ANNUAL at 0.125 gives 60 / 0.125 = 480 minutes per day,
        ' and OTHER at 0.02 gives 500.
        If typeFraction <= 0D Then Return DayBasisMinutes
        Dim snapMin As Integer = TimeSnapMinutes(typeCode)
        If snapMin <= 0 Then Return DayBasisMinutes
        Return snapMin / typeFraction
    End Function

    Private Shared Function OverlapMinutes(a0 As Date, a1 As Date, b0 As Date, b1 As Date) As Decimal
        ' Intersection of the two ranges; disjoint or merely touching ranges give 0.
        Dim s As Date = If(a0 > b0, a0, b0)
        Dim e As Date = If(a1 < b1, a1, b1)
        If e <= s Then Return Nothing
        Return CType((e - s).TotalMinutes, Decimal)
    End Function

    ''' <summary>주간 근무 창·점심을 반영한 하루 순근무 분(일수 환산 분모)</summary>
    Public Shared Function NetWorkDayMinutes(workStart As TimeSpan, workEnd As TimeSpan,
                                             lunchStart As TimeSpan, lunchEnd As TimeSpan) As Decimal
        ' Defaults give 540 − 60 = 480. A reversed lunch counts as no lunch, and a non-positive
        ' result falls back to 420 so callers can always divide by it.
        Dim workSpan As Decimal = CType((workEnd - workStart).TotalMinutes, Decimal)
        Dim lunchMinutes As Decimal = CType((lunchEnd - lunchStart).TotalMinutes, Decimal)
        If lunchMinutes < 0D Then lunchMinutes = 0D
        Dim netMinutes As Decimal = workSpan - lunchMinutes

        If netMinutes <= 0D Then Return 420D
        Return netMinutes
    End Function

    ''' <summary>등록/수정 화면 안내문구(주말 제외, 영업일). 연차는 근무시간÷동일 길이(기본 8h) 절삭·나머지 분.</summary>
    Public Shared Function FormatPeriodHint(typeCode As String, typeFraction As Decimal,
                                            startAt As Date, endAt As Date,
                                            Optional typeName As String = Nothing,
                                            Optional workStart As TimeSpan? = Nothing,
                                            Optional workEnd As TimeSpan? = Nothing,
                                            Optional lunchStart As TimeSpan? = Nothing,
                                            Optional lunchEnd As TimeSpan? = Nothing) As String
        Dim start As TimeSpan = If(workStart, New TimeSpan(9, 0, 0))
        Dim [end] As TimeSpan = If(workEnd, New TimeSpan(18, 0, 0))
        Dim lunchS As TimeSpan = If(lunchStart, New TimeSpan(12, 30, 0))
        Dim lunchE As TimeSpan = If(lunchEnd, New TimeSpan(13, 30, 0))

        ' Deducting types are shown on the employee's net day length; other types are shown as
        ' whole dates or raw hours.
        If IsRemainDeductType(typeCode) Then
            Dim key As String = (If(typeCode, "")).Trim().ToUpperInvariant()
            Dim isOther As Boolean = String.Equals(key, "OTHER", StringComparison.OrdinalIgnoreCase)
            Dim netMinutes As Decimal = CountNetWorkMinutes(startAt, endAt, start, [end], lunchS, lunchE, True)
            Dim dayNetMinutes As Decimal = NetWorkDayMinutes(start, [end], lunchS, lunchE)

            ' Dividing and then multiplying by dayNetMinutes cancels out, so this formats
            ' netMinutes directly: 960 gives "2일" and 210 gives "3시간 30분".
            If netMinutes > 0D Then
                Return FormatLeaveSpan(netMinutes / dayNetMinutes, dayNetMinutes)
            End If

            ' Same after-hours OTHER rule as RequestDeductDays; the span is shown as raw clock
            ' time because it will be charged.
            If isOther AndAlso Not IsWeekend(startAt.Date) AndAlso Not IsExcludedHoliday(startAt.Date) _
               AndAlso endAt > startAt AndAlso startAt.Date = endAt.Date _
               AndAlso LateMinutesToDays(startAt, endAt, key, typeFraction) > 0D Then
                Return FormatClockMinutes(CInt(Math.Round((endAt - startAt).TotalMinutes, MidpointRounding.AwayFromZero)))
            End If

            ' A second count includes weekends; time found only there is displayed with a note
            ' that nothing is deducted.
            Dim excludedMinutes As Decimal = CountNetWorkMinutes(startAt, endAt, start, [end], lunchS, lunchE, False)
            If excludedMinutes > 0D Then
                Return FormatLeaveSpan(excludedMinutes / dayNetMinutes, dayNetMinutes) & " (주말·휴일 — 차감 없음)"
            End If

            ' Remaining case: time exists but lies wholly outside the window. The note wording
            ' differs for OTHER or a weekend start.
            If endAt > startAt Then
                Dim rawMinutes As Decimal = CType((endAt - startAt).TotalMinutes, Decimal)
                Dim suffix As String = If(isOther OrElse IsWeekend(startAt.Date) OrElse IsExcludedHoliday(startAt.Date),
                    " (주말·휴일·근무창 밖 — 차감 없음)", " (근무창 밖·주말)")
                Return FormatLeaveSpan(rawMinutes / dayNetMinutes, dayNetMinutes) & suffix
            End If
            Return "기간 없음"
        End If

        ' Same-day spans of other types use raw elapsed hours over an 8-hour day, lunch included:
        ' 3 hours gives 0.375 days, shown as "3시간".
        Dim hours As Decimal = CType((endAt - startAt).TotalHours, Decimal)
        If hours > 0D AndAlso startAt.Date = endAt.Date Then
            Return FormatLeaveSpan(hours / 8D, DayBasisMinutes)
        End If

        Dim daysCount As Integer
        ' Multi-day spans: selected types count weekdays only, and all others count every date.
        If IsWeekendExcludedPresence(typeCode, typeName) Then
            daysCount = CountBusinessDays(startAt, endAt)
            If daysCount <= 0 Then Return "영업일 없음"
        Else
            daysCount = CountCalendarDays(startAt, endAt)
            If daysCount <= 0 Then Return "0시간"
        End If
        Return daysCount.ToString(CultureInfo.InvariantCulture) & "일"
    End Function

    ''' <summary>요청 차감 안내(연차·기타)</summary>
    Public Shared Function FormatDeductHint(typeCode As String, typeFraction As Decimal,
                                            startAt As Date, endAt As Date,
                                            Optional workStart As TimeSpan? = Nothing,
                                            Optional workEnd As TimeSpan? = Nothing,
                                            Optional lunchStart As TimeSpan? = Nothing,
                                            Optional lunchEnd As TimeSpan? = Nothing) As String
        If Not IsRemainDeductType(typeCode) Then Return "차감 없음"
        Dim deduct As Decimal = RequestDeductDays(typeCode, typeFraction, startAt, endAt, workStart, workEnd, lunchStart, lunchEnd)
        If deduct <= 0D Then
            Return "차감 없음 (주말·휴일 또는 근무시간 없음)"
        End If
        Return FormatLedgerDisplay(deduct)
    End Function

    ''' <summary>직원 화면: 날짜 파트와 차감 파트를 자동 조립한다.</summary>
    Public Shared Function FormatEmployeePeriodDisplay(typeCode As String, typeFraction As Decimal,
                                                       startAt As Date, endAt As Date,
                                                       Optional typeName As String = Nothing,
                                                       Optional workStart As TimeSpan? = Nothing,
                                                       Optional workEnd As TimeSpan? = Nothing,
                                                       Optional lunchStart As TimeSpan? = Nothing,
                                                       Optional lunchEnd As TimeSpan? = Nothing) As String
        ' Non-deducting types get the hint text alone, with no amount suffix.
        If Not IsRemainDeductType(typeCode) Then
            Return FormatPeriodHint(typeCode, typeFraction, startAt, endAt, typeName,
                                    workStart, workEnd, lunchStart, lunchEnd)
        End If

        Dim deduct As Decimal = RequestDeductDays(typeCode, typeFraction, startAt, endAt,
                                                  workStart, workEnd, lunchStart, lunchEnd)
        ' When nothing is charged, the hint explains the span instead of showing "(0.000일)".
        If deduct <= 0D Then
            Return FormatPeriodHint(typeCode, typeFraction, startAt, endAt, typeName,
                                    workStart, workEnd, lunchStart, lunchEnd)
        End If

        ' 차감 있는 구간: 기간(날짜) + (차감 일수) — 한 번에 붙이기
        Return FormatFeltWithLedger(deduct, startAt, endAt, typeCode, typeFraction,
                                    workStart, workEnd, lunchStart, lunchEnd)
    End Function

    ''' <summary>기타휴가 51분 이상 → 연차(ANNUAL)로 전환 대상</summary>
    Public Shared Function ShouldPromoteOtherToAnnual(startAt As Date, endAt As Date) As Boolean
        ' 50 minutes gives False and 51 gives True; seconds count, so 50.5 minutes also qualifies.
        Return CType((endAt - startAt).TotalMinutes, Decimal) >= CType(OtherMaxMinutesAsOther + 1, Decimal)
    End Function

    Public Shared Function FormatDurationHint(typeCode As String, typeFraction As Decimal,
                                              startAt As Date, endAt As Date,
                                              Optional typeName As String = Nothing,
                                              Optional workStart As TimeSpan? = Nothing,
                                              Optional workEnd As TimeSpan? = Nothing,
                                              Optional lunchStart As TimeSpan? = Nothing,
                                              Optional lunchEnd As TimeSpan? = Nothing) As String
        Return FormatPeriodHint(typeCode, typeFraction, startAt, endAt, typeName,
                                workStart, workEnd, lunchStart, lunchEnd)
    End Function

    ''' <summary>
    ''' Matched by code or by name substrings; the name checks are ordinal and case-sensitive.
    ''' </summary>
    Public Shared Function IsWeekendExcludedPresence(typeCode As String, Optional typeName As String = Nothing) As Boolean
        Dim key As String = (If(typeCode, "")).Trim().ToUpperInvariant()
        If key = "EDU" OrElse key = "FAMILY" Then Return True
        Dim nm As String = If(typeName, "")
        If nm.IndexOf("교육", StringComparison.Ordinal) >= 0 Then Return True
        If nm.IndexOf("경조", StringComparison.Ordinal) >= 0 Then Return True
        Return False
    End Function

    ''' <summary>분 구간을 fraction 기준 1일 분으로 환산한 소수 일수</summary>
    Public Shared Function LateMinutesToDays(startAt As Date, endAt As Date,
                                             Optional typeCode As String = "OTHER",
                                             Optional typeFraction As Decimal = 0D) As Decimal
        ' Raw elapsed minutes, with no window or lunch clipping.
        Dim minutes As Decimal = CType((endAt - startAt).TotalMinutes, Decimal)
        If minutes <= 0D Then Return Nothing
        If typeFraction > 0D Then
            Return MinutesToPolicyDays(minutes, typeCode, typeFraction)
        End If
        Return Math.Round(minutes / LateDayMinutes, 3, MidpointRounding.AwayFromZero)
    End Function

    Public Shared Function FormatLateDays(days As Decimal) As String
        Return FormatDays(days)
    End Function

    ''' <summary>유형별 시간 격자(분)</summary>
    Public Shared Function TimeSnapMinutes(typeCode As String) As Integer
        ' Grid width in minutes for a type's time inputs, also the unit that type fractions apply
        ' to in MinutesToPolicyDays.
        Select Case (If(typeCode, "")).Trim().ToUpperInvariant()
            Case "OTHER"
                Return 10
            Case "ANNUAL"
                Return 60
            Case Else
                Return 1
        End Select
    End Function

    ''' <summary>시각을 유형별 시간 격자(분)에 맞춘다.</summary>
    Public Shared Function SnapDateTime(value As Date, snapMinutes As Integer,
        Optional alignTo As TimeSpan? = Nothing,
        Optional previous As Date? = Nothing) As Date
        ' Widths of 0 or 1 return the value unchanged, seconds included.
        If snapMinutes <= 1 Then Return value
        Dim day As Date = value.Date
        ' Seconds and ticks are dropped before snapping.
        Dim minOfDay As Integer = value.Hour * 60 + value.Minute
        Dim alignMinutes As Integer = 0
        If alignTo.HasValue Then
            ' Shifts the grid to pass through alignTo: with width 10 and alignTo 9:05,
            ' alignMinutes is 5 and the grid falls on :05, :15 and so on.
            alignMinutes = CInt(Math.Floor(alignTo.Value.TotalMinutes)) Mod snapMinutes
            If alignMinutes < 0 Then alignMinutes = 0
        End If

        Dim adjusted As Integer = minOfDay - alignMinutes
        Dim snapped As Integer
        ' With a previous value on the same day, the result moves strictly past it in the
        ' direction of change, so an end cannot snap onto its start.
        If previous.HasValue Then
            If value.Date = previous.Value.Date Then
                If value > previous.Value Then
                    ' Later than previous: round up, at least one step beyond previous. With width
                    ' 10, align 5, previous 9:15 and value 9:16, adjusted 551 becomes 560, which
                    ' gives 9:25.
                    snapped = CInt(Math.Ceiling(adjusted / snapMinutes) * snapMinutes)
                    If snapped <= previous.Value.Hour * 60 + previous.Value.Minute - alignMinutes Then
                        snapped = previous.Value.Hour * 60 + previous.Value.Minute - alignMinutes + snapMinutes
                    End If
                ElseIf value < previous.Value Then
                    ' Earlier than previous: round down, at least one step before previous.
                    snapped = CInt(Math.Floor(adjusted / snapMinutes) * snapMinutes)
                    If snapped >= previous.Value.Hour * 60 + previous.Value.Minute - alignMinutes Then
                        snapped = previous.Value.Hour * 60 + previous.Value.Minute - alignMinutes - snapMinutes
                    End If
                Else
                    ' Otherwise the nearest grid point is used, with halves rounding up; 9:12 with
                    ' align 5 becomes 9:15.
                    snapped = CInt(Math.Round(adjusted / snapMinutes, MidpointRounding.AwayFromZero) * snapMinutes)
                End If
            Else
                snapped = CInt(Math.Round(adjusted / snapMinutes, MidpointRounding.AwayFromZero) * snapMinutes)
            End If
        Else
            snapped = CInt(Math.Round(adjusted / snapMinutes, MidpointRounding.AwayFromZero) * snapMinutes)
        End If

        Dim absoluteSnapped As Integer = snapped + alignMinutes
        ' Results past midnight are pulled back to the day's last grid point, and negative results
        ' to its first.
        If absoluteSnapped >= 24 * 60 Then absoluteSnapped = 24 * 60 - snapMinutes + alignMinutes
        If absoluteSnapped < 0 Then absoluteSnapped = alignMinutes
        Return day.AddMinutes(absoluteSnapped)

    End Function

    Public Shared Function IsWeekend(day As Date) As Boolean
        Return day.DayOfWeek = DayOfWeek.Saturday OrElse day.DayOfWeek = DayOfWeek.Sunday
    End Function

    Public Shared Function IsExcludedHoliday(day As Date) As Boolean
        ' Returns False for every date, so wherever this is checked, only Saturday and Sunday are
        ' excluded.
        Return False
    End Function
End Class

End Namespace
