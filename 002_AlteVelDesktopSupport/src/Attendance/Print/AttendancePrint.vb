' Turns attendance request and cancellation rows from a DataRow into filled report data for the
' LiteReport engine. AttendanceSlipModel.FromRequestRow flattens a request row into a model. For
' positive-day remain-deduct types it rebuilds the period text from the company's default work and
' lunch hours. StripDurationExtrasForPrint then trims that text. AttendanceSlipLiteReport maps the
' model onto the generated 근태계 type, while AttendanceCancelSlipLiteReport reads a cancellation row
' straight onto 근태계취소. Both tick one leave checkbox chosen by
' AttendancePaperLeaveResolver.Resolve, so a request slip and its cancel slip classify leave the
' same way.
Imports System.Globalization
Imports LiteReport.Generated
Imports LiteReport.Engine.Model

Namespace Attendance.Print

    ''' <summary>
    ''' 근태 용지 출력에 사용하는 표시 모델 (DB Row → 출력 전용 일반화)
    ''' </summary>
    Public Class AttendanceSlipModel
        ''' <summary>
        ''' String properties start as empty strings, so a model built by hand without
        ''' FromRequestRow still hands non-Nothing text to the report fields.
        ''' </summary>
        Public Property OrgName As String = ""
        Public Property EmpName As String = ""
        Public Property TypeCode As String = ""
        Public Property TypeName As String = ""
        ''' <summary>
        ''' Raw 일수 value, or 0 when the column is absent or null; 0 skips period recomputation and
        ''' makes ANNUAL classify as a full-day 연차.
        ''' </summary>
        Public Property Days As Decimal
        Public Property Reason As String = ""
        Public Property DurationText As String = ""
        Public Property StartAt As DateTime
        Public Property EndAt As DateTime
        ''' <summary>
        ''' Holds the date part only, or today when the row has no submit date.
        ''' </summary>
        Public Property SubmitDate As DateTime
        Public Property Status As String = ""

        ''' <summary>
        ''' Returns Nothing for a null row rather than throwing, so callers must check before
        ''' passing the result to AttendanceSlipLiteReport.ToReportData, which throws on Nothing.
        ''' The columns 일수, 일수환산 and 회사Id are optional (checked with Columns.Contains), but 제출일 and
        ''' the other named columns are read directly and must exist.
        ''' </summary>
        Public Shared Function FromRequestRow(row As DataRow) As AttendanceSlipModel
            If row Is Nothing Then Return Nothing

            Dim typeCode = Convert.ToString(row("종류코드"))
            ' The stored period text is used as-is unless the remain-deduct branch below replaces
            ' it.
            Dim durationText As String = Convert.ToString(row("기간표기"))
            Dim days = 0D
            If row.Table.Columns.Contains("일수") AndAlso row("일수") IsNot DBNull.Value Then
                days = Convert.ToDecimal(row("일수"))
            End If
            ' A DBNull start or end time makes Convert.ToDateTime throw, so both must be filled.
            Dim startAt = Convert.ToDateTime(row("시작일시"))
            Dim endAt = Convert.ToDateTime(row("종료일시"))

            ' Recomputes the period text only for a positive day count on a type that
            ' IsRemainDeductType accepts; otherwise the stored 기간표기 is kept.
            If days > 0D AndAlso AttendanceDayExpand.IsRemainDeductType(typeCode) Then
                Dim convertedDays = 0D
                ' Prefers the row's own 일수환산. Only ANNUAL falls back to DaysPerWorkHour, and any
                ' other type without that column passes 0 to FormatPrintDuration.
                If row.Table.Columns.Contains("일수환산") AndAlso row("일수환산") IsNot DBNull.Value Then
                    convertedDays = Convert.ToDecimal(row("일수환산"))
                ElseIf String.Equals(typeCode, "ANNUAL", StringComparison.OrdinalIgnoreCase) Then
                    convertedDays = AttendanceDayExpand.DaysPerWorkHour
                End If
                Dim workStart As TimeSpan? = Nothing
                Dim workEnd As TimeSpan? = Nothing
                Dim lunchStart As TimeSpan? = Nothing
                Dim lunchEnd As TimeSpan? = Nothing
                ' Without a company id all four hour values stay Nothing, and FormatPrintDuration
                ' receives no company schedule.
                If row.Table.Columns.Contains("회사Id") AndAlso
                   row("회사Id") IsNot DBNull.Value Then
                    Dim companyId = Convert.ToInt64(row("회사Id"))
                    Dim ws As TimeSpan
                    Dim we As TimeSpan
                    Dim ls As TimeSpan
                    Dim le As TimeSpan
                    ' The four locals are handed to the policy queries and then copied into the
                    ' nullable slots.
                    AttendancePolicyQueries.GetDefaultWorkHours(companyId, ws, we)
                    AttendancePolicyQueries.GetDefaultLunchHours(companyId, ls, le)
                    workStart = ws
                    workEnd = we
                    lunchStart = ls
                    lunchEnd = le
                End If
                durationText = AttendanceDayExpand.FormatPrintDuration(
                    days, startAt, endAt, typeCode, convertedDays,
                    workStart, workEnd, lunchStart, lunchEnd)
            End If

            ' Applied to both stored and recomputed text, so the printed period never carries the
            ' remaining-balance or weekend-exclusion suffixes.
            durationText = StripDurationExtrasForPrint(durationText)

            Dim model = New AttendanceSlipModel With {
                .OrgName = Convert.ToString(row("조직명소냅")),
                .EmpName = Convert.ToString(row("이름스냅")),
                .TypeCode = typeCode,
                .TypeName = Convert.ToString(row("종류명")),
                .Days = days,
                .Reason = Convert.ToString(row("사유")),
                .DurationText = durationText,
                .StartAt = startAt,
                .EndAt = endAt,
                .Status = Convert.ToString(row("상태"))
            }

            If row("제출일") IsNot DBNull.Value Then
                ' .Date drops the time so FormatDate prints the day alone.
                model.SubmitDate = Convert.ToDateTime(row("제출일")).Date
            Else
                model.SubmitDate = Date.Today
            End If

            Return model
        End Function

        ''' <summary>
        ''' 용지 출력용 기간표기 — 확정기간만 (잔여·주말제외 문구 제거)
        ''' </summary>
        Public Shared Function StripDurationExtrasForPrint(text As String) As String
            ' A Nothing input becomes an empty string, which is returned at once.
            Dim s = If(text, "").Trim()
            If s.Length = 0 Then Return s

            Dim sep = " · "
            Dim idx = s.IndexOf(sep, StringComparison.Ordinal)
            ' Cuts at the first " · " only when it is not at position 0 and the remaining-balance
            ' phrase appears somewhere. For example, "3일 · 이후 잔여 5일" becomes "3일", while a
            ' separator without that phrase is left intact.
            If idx > 0 AndAlso s.IndexOf("이후 잔여", StringComparison.Ordinal) >= 0 Then
                s = s.Substring(0, idx).Trim()
            End If

            ' Runs after the cut, so "1일 (주말 제외)" becomes "1일" whether or not a remaining-balance
            ' part was removed first.
            If s.EndsWith(" (주말 제외)", StringComparison.Ordinal) Then
                s = s.Substring(0, s.Length - " (주말 제외)".Length).Trim()
            End If

            Return s
        End Function
    End Class

    ''' <summary>
    ''' 승인완료지 출력 — 종류 단기 라벨 (연차/반차/오전반차/오후반차/반반차 등)
    ''' </summary>
    Public NotInheritable Class AttendancePaperLeaveResolver
        Private Sub New()
        End Sub

        Public Shared Function Resolve(typeCode As String,
                                       typeName As String,
                                       days As Decimal) As AttendancePaperLeaveCheck

            ' Trimming and upper-casing lets " half_am " match HALF_AM, and a Nothing code becomes
            ' "" and falls through to the name checks.
            Dim code = If(typeCode, "").Trim().ToUpperInvariant()

            Select Case code
                Case "ANNUAL"
                    ' ANNUAL is the only code whose result depends on the day count; every other
                    ' listed code maps to a fixed category.
                    Return ClassifyAnnualByDays(days)
                Case "HALF", "HALF_AM", "HALF_PM", "H4"
                    Return AttendancePaperLeaveCheck.Half
                Case "QUARTER", "QUARTER_AM", "QUARTER_PM", "H2"
                    Return AttendancePaperLeaveCheck.Quarter
                Case "OT"
                    Return AttendancePaperLeaveCheck.Overtime
                Case "EDU"
                    Return AttendancePaperLeaveCheck.Education
                Case "SICK"
                    Return AttendancePaperLeaveCheck.Sick
                Case "FAMILY"
                    Return AttendancePaperLeaveCheck.Family
                Case "HOLIDAY_WORK"
                    Return AttendancePaperLeaveCheck.Holiday
                Case "OTHER", "LATE"
                    Return AttendancePaperLeaveCheck.Other
            End Select

            ' 과거 DB 등 코드가 흔들린 경우 표시명으로 보정
            Dim name = If(typeName, "")
            ' "반반" is tested before "반차" because "반반차" also contains "반차". Reversing the order
            ' would classify every quarter-day name as a half day.
            If name.IndexOf("반반", StringComparison.Ordinal) >= 0 Then
                Return AttendancePaperLeaveCheck.Quarter
            End If
            If name.IndexOf("반차", StringComparison.Ordinal) >= 0 Then
                Return AttendancePaperLeaveCheck.Half
            End If
            If name.IndexOf("연차", StringComparison.Ordinal) >= 0 Then
                Return ClassifyAnnualByDays(days)
            End If

            ' Anything matching neither a code nor a name keyword is classed as Other.
            Return AttendancePaperLeaveCheck.Other
        End Function

        Public Shared Function ClassifyAnnualByDays(days As Decimal) As AttendancePaperLeaveCheck
            ' Rounds to three places before comparing, so 0.2999 becomes 0.3. Results: 0 or less
            ' gives Annual, 0.2–0.28 gives Quarter (e.g. 0.25), and 0.35–0.52 gives Half (e.g.
            ' 0.5). Values in the gaps, such as 0.3 or 0.6, and anything above 0.52 give Annual.
            Dim d = Math.Round(days, 3, MidpointRounding.AwayFromZero)
            If d <= 0D Then
                Return AttendancePaperLeaveCheck.Annual
            End If
            If d >= 0.2D AndAlso d <= 0.28D Then
                Return AttendancePaperLeaveCheck.Quarter
            End If
            If d >= 0.35D AndAlso d <= 0.52D Then
                Return AttendancePaperLeaveCheck.Half
            End If
            Return AttendancePaperLeaveCheck.Annual
        End Function

        ''' <summary>
        ''' 종류셀·표 종류 칸 표시 (단기)
        ''' </summary>
        Public Shared Function FormatShortLabel(typeCode As String,
                                                typeName As String,
                                                days As Decimal,
                                                Optional startAt As DateTime? = Nothing,
                                                Optional endAt As DateTime? = Nothing,
                                                Optional lunchStart As TimeSpan? = Nothing,
                                                Optional lunchEnd As TimeSpan? = Nothing) As String
            ' Uses the same classification as the checkboxes, so the label and the ticked box
            ' agree.
            Dim check = Resolve(typeCode, typeName, days)
            Select Case check
                Case AttendancePaperLeaveCheck.Annual
                    Return "연차"
                Case AttendancePaperLeaveCheck.Half
                    ' Only the half-day case uses the time and lunch arguments, to split it into
                    ' morning and afternoon.
                    Return FormatHalfAmPmLabel(startAt, endAt, lunchStart, lunchEnd)
                Case AttendancePaperLeaveCheck.Quarter
                    Return "반반차"
                Case AttendancePaperLeaveCheck.Overtime
                    Return "연장"
                Case AttendancePaperLeaveCheck.Education
                    Return "교육"
                Case AttendancePaperLeaveCheck.Sick
                    Return "병가"
                Case AttendancePaperLeaveCheck.Family
                    Return "경조사"
                Case AttendancePaperLeaveCheck.Holiday
                    Return "휴일근무"
                Case Else
                    ' Concatenating with "" turns a Nothing name into an empty string before
                    ' trimming; an empty result prints "기타".
                    Dim n = (typeName & "").Trim()
                    If n.Length > 0 Then Return n
                    Return "기타"
            End Select
        End Function

        Public Shared Function FormatHalfAmPmLabel(startAt As DateTime?,
                                                    endAt As DateTime?,
                                                    Optional lunchStart As TimeSpan? = Nothing,
                                                    Optional lunchEnd As TimeSpan? = Nothing) As String
            ' Missing times, or an end that is not after the start, give the plain "반차" without a
            ' morning or afternoon split.
            If startAt Is Nothing OrElse endAt Is Nothing Then Return "반차"
            If endAt.Value <= startAt.Value Then Return "반차"

            ' The default lunch window of 12:30–13:30 applies when no company lunch hours were
            ' supplied.
            Dim lsp = If(lunchStart, New TimeSpan(12, 30, 0))
            Dim lep = If(lunchEnd, New TimeSpan(13, 30, 0))
            Dim startTod = startAt.Value.TimeOfDay
            Dim endTod = endAt.Value.TimeOfDay

            ' 종료가 점심 시작 이전이면 오전반차 (예: 09:00~12:30, 12:30은 점심 → 오전)
            If endTod <= lsp Then Return "오전반차"
            ' 시작이 점심 끝 이후면 오후반차
            If startTod >= lep Then Return "오후반차"

            ' 애매한 구간: 구간 중앙이 점심 중앙보다 앞쪽이면 오전으로 본다
            Dim half = New DateTime(startAt.Value.Ticks + (endAt.Value.Ticks - startAt.Value.Ticks) \ 2)
            ' Works on full DateTime ticks before taking the time of day. With default lunch,
            ' 11:00–14:00 has midpoint 12:30, which is before the lunch midpoint 13:00, so it is
            ' 오전반차. 12:00–15:00 has midpoint 13:30, so it is 오후반차.
            Dim mid = half.TimeOfDay
            ' Integer tick division gives the lunch window's centre, 13:00 for the defaults.
            Dim lunchMid = TimeSpan.FromTicks(lsp.Ticks + (lep.Ticks - lsp.Ticks) \ 2)
            If mid < lunchMid Then Return "오전반차"
            Return "오후반차"
        End Function
    End Class

    ''' <summary>
    ''' Builds request-slip report data from an AttendanceSlipModel; it has no instances and only
    ''' shared members.
    ''' </summary>
    Public NotInheritable Class AttendanceSlipLiteReport
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Throws on a Nothing model. Text fields are copied as they are, and dates are formatted
        ''' to Korean year-month-day text.
        ''' </summary>
        Public Shared Function ToReportData(model As AttendanceSlipModel) As ReportData
            If model Is Nothing Then Throw New ArgumentNullException(NameOf(model))

            Dim typed As New 근태계 With {
                .OrgName = model.OrgName,
                .EmpName = model.EmpName,
                .Reason = model.Reason,
                .DurationText = model.DurationText,
                .StartAt = FormatDateTime(model.StartAt),
                .EndAt = FormatDateTime(model.EndAt),
                .SubmitDate = FormatDate(model.SubmitDate)
            }

            ' The checkboxes are set after the initializer because they come from the resolver,
            ' not from a model property.
            ApplyLeaveChecks(typed, model.TypeCode, model.TypeName, model.Days)

            Return typed.ToReportData()
        End Function

        ''' <summary>
        ''' Clears all nine flags and then sets exactly one. The Case Else branch covers Other and
        ''' any value not listed, so a slip never has zero or two boxes ticked.
        ''' </summary>
        Private Shared Sub ApplyLeaveChecks(typed As 근태계, typeCode As String, typeName As String, days As Decimal)
            typed.LeaveAnnual = False
            typed.LeaveHalf = False
            typed.LeaveQuarter = False
            typed.LeaveOvertime = False
            typed.LeaveEducation = False
            typed.LeaveSick = False
            typed.LeaveFamily = False
            typed.LeaveHoliday = False
            typed.LeaveOther = False

            Select Case AttendancePaperLeaveResolver.Resolve(typeCode, typeName, days)
                Case AttendancePaperLeaveCheck.Annual
                    typed.LeaveAnnual = True
                Case AttendancePaperLeaveCheck.Half
                    typed.LeaveHalf = True
                Case AttendancePaperLeaveCheck.Quarter
                    typed.LeaveQuarter = True
                Case AttendancePaperLeaveCheck.Overtime
                    typed.LeaveOvertime = True
                Case AttendancePaperLeaveCheck.Education
                    typed.LeaveEducation = True
                Case AttendancePaperLeaveCheck.Sick
                    typed.LeaveSick = True
                Case AttendancePaperLeaveCheck.Family
                    typed.LeaveFamily = True
                Case AttendancePaperLeaveCheck.Holiday
                    typed.LeaveHoliday = True
                Case Else
                    typed.LeaveOther = True
            End Select
        End Sub

        Private Shared Function FormatDateTime(value As DateTime) As String
            ' "HH" gives a 24-hour clock, while month and day print without zero padding.
            Return value.ToString("yyyy 년 M 월 d 일 HH 시 mm 분")
        End Function

        Private Shared Function FormatDate(value As DateTime) As String
            ' Same layout as FormatDateTime without the time part.
            Return value.ToString("yyyy 년 M 월 d 일")
        End Function
    End Class

    Public NotInheritable Class AttendanceCancelSlipLiteReport
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Throws on a null row. The columns 취소사유, 취소비고, 기간표기, 시작일시, 종료일시, 종류코드, 종류명, 사유, 조직명소냅 and
        ''' 이름스냅 are read directly.
        ''' </summary>
        Public Shared Function ToReportData(row As DataRow) As ReportData
            If row Is Nothing Then Throw New ArgumentNullException(NameOf(row))

            Dim causeReason As String = Convert.ToString(row("취소사유")).Trim()
            Dim causeRemark As String = Convert.ToString(row("취소비고")).Trim()
            ' Combines cancel reason and remark. "개인사정" plus "재신청" gives "개인사정", a newline, then
            ' "비고: 재신청". A remark alone gives only "비고: 재신청", and when both are empty the
            ' request's original 사유 is used.
            Dim reason As String = causeReason
            If causeRemark.Length > 0 Then
                reason &= If(reason.Length > 0, Environment.NewLine, "") & "비고: " & causeRemark
            End If
            If reason.Length = 0 Then
                reason = Convert.ToString(row("사유"))
            End If

            Dim durationText As String = Convert.ToString(row("기간표기"))
            Dim days As Decimal = 0D
            Dim startAt As DateTime = Convert.ToDateTime(row("시작일시"))
            Dim endAt As DateTime = Convert.ToDateTime(row("종료일시"))
            If row.Table.Columns.Contains("일수") AndAlso row("일수") IsNot DBNull.Value Then
                ' Parsed with InvariantCulture. Unlike FromRequestRow, any positive day count
                ' triggers recomputation here, without an IsRemainDeductType check.
                days = Convert.ToDecimal(row("일수"), CultureInfo.InvariantCulture)
                If days > 0D Then
                    Dim typeCode = Convert.ToString(row("종류코드"))
                    Dim convertedDays As Decimal = 0D
                    ' Same fallback as the request slip: the row's 일수환산 first, then
                    ' DaysPerWorkHour for ANNUAL only, otherwise 0.
                    If row.Table.Columns.Contains("일수환산") AndAlso row("일수환산") IsNot DBNull.Value Then
                        convertedDays = Convert.ToDecimal(row("일수환산"), CultureInfo.InvariantCulture)
                    ElseIf String.Equals(typeCode, "ANNUAL", StringComparison.OrdinalIgnoreCase) Then
                        convertedDays = AttendanceDayExpand.DaysPerWorkHour
                    End If
                    Dim workStart As TimeSpan? = Nothing
                    Dim workEnd As TimeSpan? = Nothing
                    Dim lunchStart As TimeSpan? = Nothing
                    Dim lunchEnd As TimeSpan? = Nothing
                    If row.Table.Columns.Contains("회사Id") AndAlso
                       row("회사Id") IsNot DBNull.Value Then
                        Dim companyId = Convert.ToInt64(row("회사Id"))
                        Dim ws As TimeSpan
                        Dim we As TimeSpan
                        Dim ls As TimeSpan
                        Dim le As TimeSpan
                        AttendancePolicyQueries.GetDefaultWorkHours(companyId, ws, we)
                        AttendancePolicyQueries.GetDefaultLunchHours(companyId, ls, le)
                        workStart = ws
                        workEnd = we
                        lunchStart = ls
                        lunchEnd = le
                    End If
                    durationText = AttendanceDayExpand.FormatPrintDuration(
                        days, startAt, endAt, typeCode, convertedDays,
                        workStart, workEnd, lunchStart, lunchEnd)
                End If
            End If
            durationText = AttendanceSlipModel.StripDurationExtrasForPrint(durationText)
            ' An empty period prints "-" so the report cell is not blank.
            If durationText.Length = 0 Then durationText = "-"

            Dim typed As New 근태계취소 With {
                .OrgName = Convert.ToString(row("조직명소냅")),
                .EmpName = Convert.ToString(row("이름스냅")),
                .Reason = reason,
                .DurationText = durationText,
                .StartAt = FormatDateTime(startAt),
                .EndAt = FormatDateTime(endAt),
                .SubmitDate = FormatDate(Date.Today)
            }

            ' days stays 0 when 일수 is missing or null, so an ANNUAL cancellation is then ticked as
            ' a full-day 연차.
            ApplyLeaveChecks(typed,
                             Convert.ToString(row("종류코드")),
                             Convert.ToString(row("종류명")),
                             days)

            Return typed.ToReportData()
        End Function

        ''' <summary>
        ''' Same reset-then-set-one rule as the request slip, applied to the 근태계취소 type.
        ''' </summary>
        Private Shared Sub ApplyLeaveChecks(typed As 근태계취소, typeCode As String, typeName As String, days As Decimal)
            typed.LeaveAnnual = False
            typed.LeaveHalf = False
            typed.LeaveQuarter = False
            typed.LeaveOvertime = False
            typed.LeaveEducation = False
            typed.LeaveSick = False
            typed.LeaveFamily = False
            typed.LeaveHoliday = False
            typed.LeaveOther = False

            Select Case AttendancePaperLeaveResolver.Resolve(typeCode, typeName, days)
                Case AttendancePaperLeaveCheck.Annual
                    typed.LeaveAnnual = True
                Case AttendancePaperLeaveCheck.Half
                    typed.LeaveHalf = True
                Case AttendancePaperLeaveCheck.Quarter
                    typed.LeaveQuarter = True
                Case AttendancePaperLeaveCheck.Overtime
                    typed.LeaveOvertime = True
                Case AttendancePaperLeaveCheck.Education
                    typed.LeaveEducation = True
                Case AttendancePaperLeaveCheck.Sick
                    typed.LeaveSick = True
                Case AttendancePaperLeaveCheck.Family
                    typed.LeaveFamily = True
                Case AttendancePaperLeaveCheck.Holiday
                    typed.LeaveHoliday = True
                Case Else
                    typed.LeaveOther = True
            End Select
        End Sub

        Private Shared Function FormatDateTime(value As DateTime) As String
            ' Same date-time layout as the request slip, so both slips print times alike.
            Return value.ToString("yyyy 년 M 월 d 일 HH 시 mm 분")
        End Function

        Private Shared Function FormatDate(value As DateTime) As String
            ' Same date-only layout as the request slip.
            Return value.ToString("yyyy 년 M 월 d 일")
        End Function
    End Class

End Namespace
