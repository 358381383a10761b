' Lets the signed-in employee draft, save, submit, cancel and print their own attendance requests,
' with a grid of their requests and a single-request editor. Every change to the type combo or the
' date and time pickers runs a pipeline: clamp the period to company work hours or to the fixed
' half and quarter slot, snap it to the type's minute grid, possibly switch OTHER to the annual
' type, then refresh the period and deduction hint boxes. The _loading flag is shared by almost
' every method. Programmatic picker and combo writes raise it so the ValueChanged and
' SelectedIndexChanged handlers return early instead of re-entering the pipeline or marking the
' form dirty, and each writer restores the value it found. _status, _currentId, _dirty and
' _leaveExcluded together decide which inputs and buttons are enabled, and printing needs a saved,
' unchanged request that is Submitted or Confirmed.
Imports System.ComponentModel
Imports AlteVel.DesktopSupport.Attendance
Imports AlteVel.DesktopSupport.Attendance.Print
Imports AlteVel.DesktopSupport.Core
Imports AlteVel.DesktopSupport.Core.Data
Imports AlteVel.DesktopSupport.Shell.Ui

Namespace Shell.Views
''' <summary>
''' Holds exactly one request in the editor at a time; selecting a grid row replaces the editor
''' content, and New or a successful cancel resets it to a blank draft.
''' </summary>
Public Class ucAttendanceApplyView

    '──────────────────────────────────────────────────────────────────────────
    ' 상태/내부
    '──────────────────────────────────────────────────────────────────────────
    Private _types As DataTable
    ''' <summary>
    ''' Zero or below means an unsaved new request; a positive value is the id loaded from the grid
    ''' or returned by SaveDraft, and it gates editing, cancelling and printing.
    ''' </summary>
    Private _currentId As Long
    ''' <summary>
    ''' Raw status string as stored, compared case-insensitively against Draft, Rejected, Submitted
    ''' and Confirmed; a new editor always starts as Draft.
    ''' </summary>
    Private _status As String = "Draft"
    ''' <summary>
    ''' Set only through MarkDirty and only for editable requests; cleared on clear, load, save and
    ''' submit, and any true value blocks printing.
    ''' </summary>
    Private _dirty As Boolean
    ''' <summary>
    ''' Re-entrancy guard: while true, the picker, combo and grid handlers return at once and
    ''' MarkDirty does nothing.
    ''' </summary>
    Private _loading As Boolean

    ' 회사 기본근무시간(정시퇴근 체크)
    Private _workStart As TimeSpan = TimeSpan.FromHours(9)
    ''' <summary>
    ''' These 09:00 to 18:00 defaults are the values in use until LoadWorkHours runs, and
    ''' WorkStartOn, WorkEndOn and WorkMidOn build every slot from them.
    ''' </summary>
    Private _workEnd As TimeSpan = TimeSpan.FromHours(18)
    ''' <summary>
    ''' The lunch bounds split the half-day presets: the morning preset ends at lunch start and the
    ''' afternoon preset starts at lunch end, so 09:00 to 12:30 and 13:30 to 18:00 with these
    ''' defaults.
    ''' </summary>
    Private _lunchStart As TimeSpan = New TimeSpan(12, 30, 0)
    Private _lunchEnd As TimeSpan = New TimeSpan(13, 30, 0)

    '──────────────────────────────────────────────────────────────────────────
    ' 생성자
    '──────────────────────────────────────────────────────────────────────────
    Public Sub New()
        InitializeComponent()
        ' Inside the designer the method stops after the controls are built, so no session or
        ' database queries run at design time.
        If LicenseManager.UsageMode = LicenseUsageMode.Designtime Then Return

        Dock = DockStyle.Fill
        ConfigureRuntimeChrome()

        ' Types are bound first so a default type exists, and work hours load before the list and
        ' editor because both compute period hints from them; ClearEditor below resets the editor
        ' and _dirty after any handler that the default type selection raised.
        BindTypes()
        LoadWorkHours()
        LoadApplicantSnap()
        ' The exclusion flag is read before ClearEditor so that its ApplyEditorLock call already
        ' sees it.
        _leaveExcluded = EmployeeQueries.IsLeaveExcluded(AppSession.CompanyId, AppSession.EmployeeId)
        ReloadList()
        ClearEditor()
        RefreshBalance()
        If _leaveExcluded Then
            ' The lock is applied again before the modal message, so the editor is already
            ' disabled while the message is on screen.
            ApplyEditorLock()
            MessageBox.Show("연차 적용 제외 대상이라 근태계를 작성할 수 없습니다." & Environment.NewLine & _
                            "직원 마스터에서「연차 적용 제외」가 체크되어 있습니다.", "근태계 작성", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub ConfigureRuntimeChrome()
        ' The duration and deduction boxes only show results written by SyncDurationHint, so they
        ' are made read-only, greyed and left out of the Tab order.
        SupportMasterSplit.StyleVertical(splitMain)
        SupportFlexGrid.ApplyListDefaults(_grid)
        If _txtDuration IsNot Nothing Then
            _txtDuration.ReadOnly = True
            _txtDuration.BackColor = Color.FromArgb(245, 245, 245)
            _txtDuration.TabStop = False
        End If
        If txtDeduct IsNot Nothing Then
            txtDeduct.ReadOnly = True
            txtDeduct.BackColor = Color.FromArgb(245, 245, 245)
            txtDeduct.TabStop = False
        End If
        ApplyStatusLabelStyle()
    End Sub

    Private Sub ApplyStatusLabelStyle()
        ' The label is highlighted, yellow with dark red text and a border, when its text contains
        ' the in-progress phrase or the status is Draft; any other status blends into the editor
        ' panel.
        If _lblStatus Is Nothing Then Return
        If If(_lblStatus.Text, "").IndexOf("작성 중", StringComparison.Ordinal) >= 0 _
           OrElse String.Equals(_status, "Draft", StringComparison.OrdinalIgnoreCase) Then
            _lblStatus.BackColor = Color.FromArgb(255, 243, 160)
            _lblStatus.ForeColor = Color.Firebrick
            _lblStatus.BorderStyle = BorderStyle.FixedSingle
        Else
            _lblStatus.BackColor = pnlEditor.BackColor
            _lblStatus.ForeColor = Color.DimGray
            _lblStatus.BorderStyle = BorderStyle.None
        End If
    End Sub

    Private Sub OnReloadClick(sender As Object, e As EventArgs) Handles _btnReload.Click
        ' Reload queries the list and the year summary again but leaves the editor content as it
        ' is.
        ReloadList()
        RefreshBalance()
    End Sub

    Private Sub OnNewClick(sender As Object, e As EventArgs) Handles _btnNew.Click
        ' Discards the editor content without asking, even when _dirty is true.
        ClearEditor()
    End Sub

    Private Sub OnTodayClick(sender As Object, e As EventArgs) Handles btnToday.Click
        ' Moving to today keeps the editor times and is allowed only for editable requests of
        ' employees who are not excluded.
        If _leaveExcluded Then Return
        If Not IsEditableStatus() Then Return
        ApplyEditorDatesToToday()
        MarkDirty()
    End Sub

    Private Sub OnTypeChanged(sender As Object, e As EventArgs) Handles _cboType.SelectedIndexChanged
        If _loading Then Return
        ' With nothing selected the code is empty, which takes the general branch below.
        Dim tiPick = TryCast(_cboType.SelectedItem, TypeItem)
        Dim code As String = If(tiPick Is Nothing, "", tiPick.Code)
        ' 기타(OTHER) 선택 — 트리거는 콤보를 고른 순간만 (시간·마스크와 분리)
        If String.Equals(code, "OTHER", StringComparison.OrdinalIgnoreCase) _
           AndAlso Not String.Equals(_prevTypeCode, "OTHER", StringComparison.OrdinalIgnoreCase) Then
            ApplyOtherFromTypeCombo()
        Else
            ' 반차·반반차 등 일반 전환: 콤보를 건드릴 때만 구간 스냅
            ApplyTypeDefaults()
            SnapEditorTimes()
            SyncDurationHint()
            ApplyEditorLock()
            RefreshBalance()
            MarkDirty()
        End If
        ' Recorded after either branch so that the next selection is compared with this one.
        _prevTypeCode = code
    End Sub

    ' 기타로 바뀌는 콤보 선택 순간에만 동작 (시간 변경·종류 마스크 등으로 자동 실행되지 않음)
    Private Sub ApplyOtherFromTypeCombo()
        ' Example: with a 09:00 work start, the editor becomes 09:00 to 09:10 on the current start
        ' date.
        Dim d As DateTime = EditorStart.Date
        Dim t0 As DateTime = WorkStartOn(d)
        Dim t1 As DateTime = t0.AddMinutes(10)
        ' Promotion to annual is suppressed until the deferred focus step has run, so the picker
        ' writes and the keystroke sent later cannot switch the freshly chosen OTHER type away.
        _suppressOtherPromote = True
        _loading = True
        Try
            _dtStartDate.Value = d
            ' Time pickers carry only a time of day, so today's date is used as their date part
            ' and EditorStart and EditorEnd take the date from the date pickers.
            _dtStartTime.Value = DateTime.Today.Add(t0.TimeOfDay)
            _dtEndDate.Value = d
            _dtEndTime.Value = DateTime.Today.Add(t1.TimeOfDay)
        Finally
            _loading = False
        End Try
        RememberSnapPrev()
        SyncDurationHint()
        ApplyEditorLock()
        RefreshBalance()
        MarkDirty()
        ' Focus is posted with BeginInvoke so that it runs after the combo finishes its selection
        ' handling; suppression is released there or, when no handle exists or the end picker is
        ' disabled, right here.
        If IsHandleCreated AndAlso _dtEndTime.Enabled Then
            BeginInvoke(New Action(AddressOf FocusOtherEndMinutes))
        Else
            _suppressOtherPromote = False
        End If
    End Sub

    Private Sub FocusOtherEndMinutes()
        Try
            ' The outer Finally clears the suppression flag even on these early returns.
            If _leaveExcluded OrElse Not _dtEndTime.Enabled OrElse Not _dtEndTime.CanFocus Then Return
            ' The guard keeps any value change raised by focusing or by the arrow key from
            ' clamping the period or marking the form dirty.
            _loading = True
            Try
                ' 기타 기본 종료가 새로 들어옴 → 이전 HH 방향키 변환 상태 초기화
                ResetDateTimePickerSegmentMemory(_dtEndTime)
                _dtEndTime.Focus()
                ' The key is sent only when focus really landed on the end time picker; with the
                ' HH:mm format the Right arrow moves from the hour field to the minute field.
                If _dtEndTime.Focused Then SendKeys.SendWait("{RIGHT}")
            Finally
                _loading = False
            End Try
        Finally
            _suppressOtherPromote = False
        End Try
    End Sub

    ' 엔드포인트용 DateTimePicker를 건드리기 전(포커스 시) 방향키 변환 상태를 완전 초기화
    Private Shared Sub ResetDateTimePickerSegmentMemory(picker As DateTimePicker)
        If picker Is Nothing Then Return
        ' The value and custom format are saved first and written back last, so toggling the
        ' format does not change the time; an empty custom format falls back to HH:mm and the
        ' spin-button style is forced.
        Dim v As DateTime = picker.Value
        Dim fmt As String = picker.CustomFormat
        picker.Format = DateTimePickerFormat.Time
        picker.Format = DateTimePickerFormat.Custom
        picker.CustomFormat = If(String.IsNullOrEmpty(fmt), "HH:mm", fmt)
        picker.ShowUpDown = True
        picker.Value = v
    End Sub

    Private Sub OnStartChanged(sender As Object, e As EventArgs) _
        Handles _dtStartDate.ValueChanged, _dtStartTime.ValueChanged
        ' Handles both the date and the time picker; True tells the clamp that the start side was
        ' edited.
        If _loading Then Return
        RefreshPeriodDeductAndType(True)
        MarkDirty()
    End Sub

    Private Sub OnEndChanged(sender As Object, e As EventArgs) _
        Handles _dtEndDate.ValueChanged, _dtEndTime.ValueChanged
        ' False makes AlignPartialLeaveTimes keep the end and work backwards to the start, but
        ' partial types ignore this flag.
        If _loading Then Return
        RefreshPeriodDeductAndType(False)
        MarkDirty()
    End Sub

    Private Sub RefreshPeriodDeductAndType(changedStart As Boolean)
        Dim ti = TryCast(_cboType.SelectedItem, TypeItem)
        ' Partial types always realign from the start, because their end pickers are disabled and
        ' the end is derived from the start.
        If ti IsNot Nothing AndAlso IsPartialLeaveType(ti.Code) Then
            ClampRangeForType(True)
        Else
            ClampRangeForType(changedStart)
        End If
        SnapEditorTimes()
        ' Promotion runs after the snap so that the check sees the final, snapped period.
        PromoteOtherToAnnualIfNeeded()
        SyncDurationHint()
    End Sub

    ' 기간이 1근무일 초과로 길어지면 기타→연차 (기간 변경으로만, 수동 콤보 변경과 분리)
    Private Sub PromoteOtherToAnnualIfNeeded()
        ' Set only between an OTHER combo pick and its deferred focus step.
        If _suppressOtherPromote Then Return
        Dim ti = TryCast(_cboType.SelectedItem, TypeItem)
        If ti Is Nothing Then Return
        If Not String.Equals(ti.Code, "OTHER", StringComparison.OrdinalIgnoreCase) Then Return
        ' The decision is made by AttendanceDayExpand from the current start and end alone.
        If Not AttendanceDayExpand.ShouldPromoteOtherToAnnual(EditorStart, EditorEnd) Then Return

        ' The user's period is saved and written back so that the type switch keeps it; with
        ' _loading raised, OnTypeChanged also skips ApplyTypeDefaults.
        Dim keepStart = EditorStart
        Dim keepEnd = EditorEnd

        Dim prevLoading = _loading
        _loading = True
        Try
            ' When no ANNUAL item exists, the first item in the combo is chosen instead.
            SelectPreferredAnnualType()
            EditorStart = keepStart
            EditorEnd = keepEnd
        Finally
            _loading = prevLoading
        End Try
        ' Snapped again because the new type can use a different grid; ANNUAL anchors its grid at
        ' the work start.
        SnapEditorTimes()
        Dim newTi = TryCast(_cboType.SelectedItem, TypeItem)
        ' Kept in step with the combo, since OnTypeChanged was skipped; the literal ANNUAL is used
        ' only when nothing is selected.
        _prevTypeCode = If(newTi Is Nothing, "ANNUAL", newTi.Code)
    End Sub

    ' 종류에 따른 시간 스냅
    Private Sub SnapEditorTimes()
        Dim ti = TryCast(_cboType.SelectedItem, TypeItem)
        ' The grid size comes from the type code, and an empty code is used when no type is
        ' selected.
        Dim minutes = AttendanceDayExpand.TimeSnapMinutes(If(ti Is Nothing, "", ti.Code))
        ' A value of 1 or less means no snapping; only the current values are stored as the
        ' reference for the next snap.
        If minutes <= 1 Then
            RememberSnapPrev()
            Return
        End If

        ' Types other than ANNUAL pass no anchor and get whatever grid SnapDateTime uses by
        ' default.
        Dim anchor As TimeSpan? = Nothing
        ' 연차는 회사 근무 시작 시간을 격자의 기준점으로 삼는다.
        If ti IsNot Nothing AndAlso String.Equals(ti.Code, "ANNUAL", StringComparison.OrdinalIgnoreCase) Then
            anchor = _workStart
        End If

        ' Raised so that the EditorStart and EditorEnd writes below do not trigger OnStartChanged
        ' and OnEndChanged.
        Dim prevLoading = _loading
        _loading = True
        Try
            ' The values from the previous snap are passed in so that SnapDateTime can compare
            ' against the last snapped state instead of only the raw value.
            Dim sStart = AttendanceDayExpand.SnapDateTime(EditorStart, minutes, anchor, _snapPrevStart)
            Dim sEnd = AttendanceDayExpand.SnapDateTime(EditorEnd, minutes, anchor, _snapPrevEnd)
            EditorStart = sStart
            EditorEnd = sEnd
            If ti IsNot Nothing Then
                ' Clamping runs after the snap because snapping can push a time outside the work
                ' window.
                ClampRemainDeductToWorkWindow(ti.Code)
                If String.Equals(ti.Code, "OTHER", StringComparison.OrdinalIgnoreCase) Then
                    ' 기타는 종료가 시작보다 커야 다음 단계 계산이 성립한다.
                    If EditorEnd <= EditorStart Then
                        ' Example: a 10-minute grid with both ends at 09:00 gives 09:00 to 09:10,
                        ' which is then clamped again.
                        EditorEnd = EditorStart.AddMinutes(minutes)
                        ClampRemainDeductToWorkWindow(ti.Code)
                    End If
                End If
            End If
            ' The snapped values become the reference for the next snap.
            RememberSnapPrev()
        Finally
            _loading = prevLoading
        End Try
    End Sub

    '──────────────────────────────────────────────────────────────────────────
    ' 오전·오후 반차 프리셋 — 회사 근무시간·점심시간 기준
    '──────────────────────────────────────────────────────────────────────────
    Private Sub OnPresetAmClick(sender As Object, e As EventArgs) Handles btnPresetAm.Click
        ApplyHalfDayPreset(True)
    End Sub

    Private Sub OnPresetPmClick(sender As Object, e As EventArgs) Handles btnPresetPm.Click
        ApplyHalfDayPreset(False)
    End Sub

    Private Sub ApplyHalfDayPreset(morning As Boolean)
        ' Presets are blocked for excluded employees and locked statuses, like every other edit.
        If _leaveExcluded Then Return
        If Not IsEditableStatus() Then Return
        ' Work hours are loaded again so the preset follows current company policy; the day comes
        ' from the editor's start date.
        LoadWorkHours()
        Dim day As DateTime = EditorStart.Date
        Dim prevLoading = _loading
        _loading = True
        Try
            ' 반차 프리셋은 구분을 ANNUAL로 맞춘 뒤 적용한다
            ' (ANNUAL 스냅은 _workStart를 기준점으로 삼는다).
            SelectPreferredAnnualType()
            If morning Then
                EditorStart = WorkStartOn(day)
                EditorEnd = day.Add(_lunchStart)
            Else
                EditorStart = day.Add(_lunchEnd)
                EditorEnd = WorkEndOn(day)
            End If
        Finally
            _loading = prevLoading
        End Try
        ' The preset values become the snap reference, so the next edit snaps relative to them.
        RememberSnapPrev()
        SyncDurationHint()
        ApplyEditorLock()
        MarkDirty()
    End Sub

    ' 근태계 시작은 항상 회사 기본근무시간을 따른다
    Private Function WorkStartOn(day As DateTime) As DateTime
        ' Only the date part of day is used, so the time on the argument has no effect.
        Return day.Date.Add(_workStart)
    End Function

    Private Function WorkEndOn(day As DateTime) As DateTime
        Return day.Date.Add(_workEnd)
    End Function

    Private Function WorkMidOn(day As DateTime) As DateTime
        ' Example: 09:00 to 18:00 spans 9 hours, and half of the ticks (integer division) is 4h30,
        ' giving 13:30; lunch is not taken into account.
        Dim em = _workEnd - _workStart
        Return day.Date.Add(_workStart + TimeSpan.FromTicks(em.Ticks \ 2))
    End Function

    Private Sub ApplyEditorDatesToToday()
        ' Keeps both times of day and moves only the dates to today.
        Dim today = DateTime.Today
        Dim st = EditorStart.TimeOfDay
        Dim en = EditorEnd.TimeOfDay
        Dim pl = _loading
        _loading = True
        Try
            EditorStart = today.Add(st)
            EditorEnd = today.Add(en)
            ' If the end is no longer after the start, for example when the old period ran across
            ' several days and the end time is earlier, the end becomes today's work end.
            If EditorEnd <= EditorStart Then
                EditorEnd = WorkEndOn(today)
            End If
        Finally
            _loading = pl
        End Try
        ' The moved values are stored as the snap reference before the full pipeline runs from the
        ' start side.
        RememberSnapPrev()
        RefreshPeriodDeductAndType(True)
    End Sub

    ' 직전 스냅 상태(정시 기준 격자 밀림 방지용)
    Private _snapPrevStart As DateTime
    ''' <summary>
    ''' Hold the editor values after the last snap, preset, load or clear; SnapEditorTimes passes
    ''' them to SnapDateTime.
    ''' </summary>
    Private _snapPrevEnd As DateTime
    ''' <summary>
    ''' Read from the employee master at construction; while true, every input and action except
    ''' reload is disabled.
    ''' </summary>
    Private _leaveExcluded As Boolean
    ''' <summary>
    ''' Type code of the last selection the control has seen, used to detect the switch into OTHER.
    ''' </summary>
    Private _prevTypeCode As String = ""
    ''' <summary>
    ''' Set only between an OTHER pick and its deferred focus step; blocks
    ''' PromoteOtherToAnnualIfNeeded.
    ''' </summary>
    Private _suppressOtherPromote As Boolean

    Private Sub RememberSnapPrev()
        ' Called after every programmatic period change so that snapping compares against the
        ' latest values.
        _snapPrevStart = EditorStart
        _snapPrevEnd = EditorEnd
    End Sub

    ' 종류에 따른 차감 기간 계산
    Private Sub EnsurePeriodDeductBeforeSave()
        ' Runs the whole start-side pipeline again, so the saved period matches what clamping,
        ' snapping and promotion would produce; the type can change here, which is why
        ' TrySaveDraft reads the combo again afterwards.
        RefreshPeriodDeductAndType(True)
    End Sub

    Private Property EditorStart As DateTime
        Get
            ' Joins the date of the date picker with the time of day of the time picker.
            Return _dtStartDate.Value.Date.Add(_dtStartTime.Value.TimeOfDay)
        End Get
        Set(value As DateTime)
            ' Both pickers are written under the guard so that no handler sees a half-updated
            ' period (new date, old time); restoring the previous value keeps an outer caller's
            ' guard intact.
            Dim prev = _loading
            _loading = True
            Try
                _dtStartDate.Value = value.Date
                _dtStartTime.Value = DateTime.Today.Add(value.TimeOfDay)
            Finally
                _loading = prev
            End Try
        End Set
    End Property

    Private Property EditorEnd As DateTime
        Get
            ' Built the same way as EditorStart, from the end date picker and the end time picker.
            Return _dtEndDate.Value.Date.Add(_dtEndTime.Value.TimeOfDay)
        End Get
        Set(value As DateTime)
            Dim prev = _loading
            _loading = True
            Try
                _dtEndDate.Value = value.Date
                _dtEndTime.Value = DateTime.Today.Add(value.TimeOfDay)
            Finally
                _loading = prev
            End Try
        End Set
    End Property

    Private Sub OnEditorTextChanged(sender As Object, e As EventArgs) _
        Handles _txtReason.TextChanged
        ' Editing the reason only marks the form dirty; it does not affect the period or the
        ' hints.
        MarkDirty()
    End Sub

    '──────────────────────────────────────────────────────────────────────────
    ' 종류 목록 바인딩
    '──────────────────────────────────────────────────────────────────────────
    Private Sub BindTypes()
        ' Columns read per row: 종류코드 as the code, 종류명 as the name, 일수환산 as the day conversion used
        ' in every deduction and hint call.
        _types = AttendanceRequestQueries.LoadFormTypeChoices(AppSession.CompanyId)

        _cboType.Items.Clear()
        ' With no table the combo stays empty, no type is selected, and the hint boxes stay blank.
        If _types Is Nothing Then Return

        For Each r As DataRow In _types.Rows
            _cboType.Items.Add(New TypeItem(Convert.ToString(r("종류코드")), _
                                            Convert.ToString(r("종류명")), _
                                            Convert.ToDecimal(r("일수환산"))))
        Next

        SelectPreferredAnnualType()
    End Sub

    Private Sub SelectPreferredAnnualType()
        ' Picks the first item whose code is ANNUAL, ignoring case, otherwise item 0; with an
        ' empty combo no index is set and the remembered code becomes empty.
        For i = 0 To _cboType.Items.Count - 1
            Dim ti As TypeItem = TryCast(_cboType.Items(i), TypeItem)
            If ti IsNot Nothing AndAlso String.Equals(ti.Code, "ANNUAL", StringComparison.OrdinalIgnoreCase) Then
                ' Setting SelectedIndex raises SelectedIndexChanged, so callers that must not
                ' apply type defaults raise _loading first.
                _cboType.SelectedIndex = i
                RememberPrevTypeCode()
                Return
            End If
        Next
        If _cboType.Items.Count > 0 Then _cboType.SelectedIndex = 0
        RememberPrevTypeCode()
    End Sub

    Private Sub RememberPrevTypeCode()
        ' Stores the empty string when nothing is selected.
        Dim tiPick = TryCast(_cboType.SelectedItem, TypeItem)
        _prevTypeCode = If(tiPick Is Nothing, "", tiPick.Code)
    End Sub

    ' 종류 콤보 아이템 — DisplayMember 안전성 위해 개체 자체에 Name을 들고 감
    Private NotInheritable Class TypeItem
        ''' <summary>
        ''' Days carries the row's 일수환산 value; ResolveMode and the hint and deduction functions all
        ''' receive it together with the code.
        ''' </summary>
        Public ReadOnly Code As String
        Public ReadOnly Name As String
        Public ReadOnly Days As Decimal

        Public Sub New(code As String, name As String, days As Decimal)
            Me.Code = code : Me.Name = name : Me.Days = days
        End Sub

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    '──────────────────────────────────────────────────────────────────────────
    ' 목록
    '──────────────────────────────────────────────────────────────────────────
    Private Sub ReloadList()
        ' Rebinding the grid moves its current cell, so the guard keeps OnGridAfterRowColChange
        ' from replacing the editor during the reload.
        _loading = True
        Dim t = AttendanceRequestQueries.LoadMine(AppSession.CompanyId, _
                                                  AppSession.EmployeeId)
        ' 상태 값을 화면 표시용 이름으로 바꾼다
        AttendanceRequestQueries.ApplyStatusDisplay(t)
        ' Period text is recomputed with the current work and lunch hours before binding, so the
        ' list matches the editor hint.
        RefreshListDurationDisplay(t)
        _grid.DataSource = t
        ' ID 열은 숨기고 종류명만 노출한다. 종류코드·스냅·사유·비고류는 숨긴다.
        SupportFlexGrid.HideIdColumn(_grid)
        ' Columns are hidden by name only when present; the Id column stays in the data source and
        ' GetSelectedId still reads it.
        For Each hideCol In {"종류코드", "조직명소냅", "이름스냅", "사유", "비고", "등록일시", "사용Id"}
            If _grid.Cols.Contains(hideCol) Then _grid.Cols(hideCol).Visible = False
        Next
        If _grid.Cols.Contains("일수") Then
            ' 내 근태계 grid는 사용량이 아니라 종류별 차감량을 표시한다.
            _grid.Cols("일수").Caption = "차감"
            ' Three decimals, for example 0.5 is shown as 0.500 and 0.25 as 0.250.
            _grid.Cols("일수").Format = "0.000"
        End If
        If _grid.Cols.Contains("기간표기") Then _grid.Cols("기간표기").Caption = "기간"
        If _grid.Cols.Contains("시작일시") Then _grid.Cols("시작일시").Format = "yyyy-MM-dd HH:mm"
        If _grid.Cols.Contains("종료일시") Then _grid.Cols("종료일시").Format = "yyyy-MM-dd HH:mm"
        If _grid.Cols.Contains("제출일") Then _grid.Cols("제출일").Format = "yyyy-MM-dd"
        _loading = False
    End Sub

    Private Sub RefreshListDurationDisplay(table As DataTable)
        ' Leaves the table as it is unless all four needed columns exist.
        If table Is Nothing Then Return
        If Not table.Columns.Contains("기간표기") Then Return
        If Not table.Columns.Contains("종류코드") Then Return
        If Not table.Columns.Contains("시작일시") Then Return
        If Not table.Columns.Contains("종료일시") Then Return

        ' Map from type code to day conversion, ignoring case; blank codes are skipped and a
        ' repeated code keeps the last row's value.
        Dim typeDays As Dictionary(Of String, Decimal) = New Dictionary(Of String, Decimal)(StringComparer.OrdinalIgnoreCase)
        If _types IsNot Nothing Then
            For Each rType As DataRow In _types.Rows
                Dim code As String = Convert.ToString(rType("종류코드")).Trim()
                If code.Length = 0 Then Continue For
                typeDays(code) = Convert.ToDecimal(rType("일수환산"), System.Globalization.CultureInfo.InvariantCulture)
            Next
        End If

        For Each row As DataRow In table.Rows
            Dim code As String = Convert.ToString(row("종류코드")).Trim()
            Dim days As Decimal = 0D
            ' A code that is not in the current type list is formatted with 0 days.
            If typeDays.ContainsKey(code) Then days = typeDays(code)

            Dim name As String = If(table.Columns.Contains("종류명"), Convert.ToString(row("종류명")), "")
            Dim s As DateTime = Convert.ToDateTime(row("시작일시"), System.Globalization.CultureInfo.InvariantCulture)
            Dim e As DateTime = Convert.ToDateTime(row("종료일시"), System.Globalization.CultureInfo.InvariantCulture)
            ' Uses the same formatter and work and lunch fields as SyncDurationHint, so the list
            ' text and the editor hint agree for a given request.
            row("기간표기") = AttendanceDayExpand.FormatPeriodHint(code, days, s, e, name, _workStart, _workEnd, _lunchStart, _lunchEnd)
        Next
    End Sub

    '──────────────────────────────────────────────────────────────────────────
    ' 회사 기본근무시간 / 신청자 스냅 (서비스 조회 계층)
    '──────────────────────────────────────────────────────────────────────────
    Private Sub LoadWorkHours()
        ' Called at construction and before each half-day preset; every slot, clamp and hint
        ' helper reads the four fields passed here.
        AttendancePolicyQueries.GetDefaultWorkHours(AppSession.CompanyId, _workStart, _workEnd)
        AttendancePolicyQueries.GetDefaultLunchHours(AppSession.CompanyId, _lunchStart, _lunchEnd)
    End Sub

    Private Sub LoadApplicantSnap()
        Dim r As DataRow = AttendanceRequestQueries.LoadEmployeeSnap(AppSession.CompanyId, _
                                                                     AppSession.EmployeeId)
        ' With no employee row a dash is shown for the organization and the session user name for
        ' the name; a blank organization shows the unassigned placeholder.
        If r Is Nothing Then
            _lblOrg.Text = "—"
            _lblName.Text = AppSession.UserName
        Else
            Dim org As String = Convert.ToString(r("조직명")).Trim()
            _lblOrg.Text = If(org.Length = 0, "(미배정)", org)
            _lblName.Text = Convert.ToString(r("이름"))
        End If
    End Sub

    '──────────────────────────────────────────────────────────────────────────
    ' 편집 슬롯
    '──────────────────────────────────────────────────────────────────────────
    Private Sub ClearEditor()
        ' Everything below runs under the guard, so the type selection does not apply type
        ' defaults and _dirty stays false; the editor holds today's full work day, 09:00 to 18:00
        ' with default hours.
        _loading = True
        _currentId = 0
        _status = "Draft"
        _dirty = False
        _lblStatus.Text = "작성 중 (미저장)"
        ApplyStatusLabelStyle()
        Dim today = DateTime.Today
        EditorStart = WorkStartOn(today)
        EditorEnd = WorkEndOn(today)
        _txtReason.Text = ""
        _txtRejectNote.Text = ""
        _txtRejectNote.ForeColor = SystemColors.WindowText
        SelectPreferredAnnualType()
        _loading = False
        ' The snap reference, hints and lock are set after the guard is lowered, once the new
        ' values are in place.
        RememberSnapPrev()
        SyncDurationHint()
        ApplyEditorLock()
    End Sub

    Private Sub OnGridAfterRowColChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs) _
        Handles _grid.AfterRowColChange
        ' Ignores cell changes caused by ReloadList rebinding the grid.
        If _loading Then
            Return
        End If
        Dim id = GetSelectedId()
        ' A move between columns of the same row that is already loaded does nothing; this is the
        ' only check, and unsaved edits are replaced without asking.
        If e.NewRange.TopRow = e.OldRange.TopRow AndAlso id = _currentId Then
            Return
        End If
        ' Header rows and rows without an id give 0; a request missing from the store leaves the
        ' editor as it was.
        If id <= 0 Then Return
        Dim row = AttendanceRequestQueries.LoadById(AppSession.CompanyId, id)
        If row Is Nothing Then Return

        _loading = True
        _currentId = id
        _status = Convert.ToString(row("상태"))
        _dirty = False
        ' Detailed codes are mapped by NormalizeFormTypeCode, and a code with no matching item
        ' keeps the previous combo selection.
        SelectType(Convert.ToString(row("종류코드")))
        ' Stored times are shown as they are, without snapping or clamping; only a later edit runs
        ' the pipeline on them.
        EditorStart = Convert.ToDateTime(row("시작일시"))
        EditorEnd = Convert.ToDateTime(row("종료일시"))
        _txtReason.Text = Convert.ToString(row("사유"))
        _lblStatus.Text = AttendanceRequestQueries.StatusDisplayName(_status)
        ApplyStatusLabelStyle()
        ApplyRejectNoteDisplay(row)
        _loading = False
        RememberSnapPrev()
        SyncDurationHint()
        RefreshBalance()
        ApplyEditorLock()
    End Sub

    ' 반려 사유(비고) 표시 — 비고는 결재 처리(반려) 시 처리자가 채운다.
    ' 반려 상태면 반려 사유를 강조하고, 그 밖에는 비고가 있을 때만 그대로 보여준다.
    Private Sub ApplyRejectNoteDisplay(row As DataRow)
        ' Convert.ToString turns DBNull into an empty string, so a missing note takes the
        ' empty-note branches.
        Dim note As String = Convert.ToString(row("비고")).Trim()
        If String.Equals(_status, "Rejected", StringComparison.OrdinalIgnoreCase) Then
            _txtRejectNote.Text = If(note.Length = 0, "(반려 사유 없음)", note)
            _txtRejectNote.ForeColor = If(note.Length = 0, Color.Gray, Color.DarkRed)
        ElseIf note.Length > 0 Then
            _txtRejectNote.Text = note
            _txtRejectNote.ForeColor = Color.DimGray
        Else
            _txtRejectNote.Text = ""
            _txtRejectNote.ForeColor = SystemColors.WindowText
        End If
    End Sub

    Private Sub MarkDirty()
        ' Ignored during programmatic changes and for locked statuses, so loading a submitted
        ' request never enables saving.
        If _loading Then Return
        If Not IsEditableStatus() Then Return
        _dirty = True
        UpdateActionButtons()
    End Sub

    Private Function IsEditableStatus() As Boolean
        ' A new request (id 0 or below) is editable whatever the status; saved requests are
        ' editable only as Draft or Rejected, so a rejected request can be corrected and submitted
        ' again.
        Dim st = If(_status, "").Trim()
        Return _currentId <= 0 _
            OrElse String.Equals(st, "Draft", StringComparison.OrdinalIgnoreCase) _
            OrElse String.Equals(st, "Rejected", StringComparison.OrdinalIgnoreCase)
    End Function

    Private Function CanCancelStatus() As Boolean
        ' The same statuses as editing, but a request must exist in the store before it can be
        ' cancelled.
        If _currentId <= 0 Then Return False
        Dim st = If(_status, "").Trim()
        Return String.Equals(st, "Draft", StringComparison.OrdinalIgnoreCase) _
            OrElse String.Equals(st, "Rejected", StringComparison.OrdinalIgnoreCase)
    End Function

    Private Sub ApplyEditorLock()
        Dim editable = IsEditableStatus() AndAlso Not _leaveExcluded
        Dim ti = TryCast(_cboType.SelectedItem, TypeItem)
        ' For half and quarter types the end is always derived from the start, so the end pickers
        ' are disabled while the start pickers stay open.
        Dim isPartial = ti IsNot Nothing AndAlso IsPartialLeaveType(ti.Code)

        _cboType.Enabled = editable
        _dtStartDate.Enabled = editable
        _dtStartTime.Enabled = editable
        _dtEndDate.Enabled = editable AndAlso Not isPartial
        _dtEndTime.Enabled = editable AndAlso Not isPartial
        _txtDuration.ReadOnly = True
        If txtDeduct IsNot Nothing Then txtDeduct.ReadOnly = True
        _txtReason.ReadOnly = Not editable
        If btnPresetAm IsNot Nothing Then btnPresetAm.Enabled = editable
        If btnPresetPm IsNot Nothing Then btnPresetPm.Enabled = editable
        If btnToday IsNot Nothing Then btnToday.Enabled = editable
        ' New stays enabled for locked statuses so the user can start another request; only
        ' exclusion disables it.
        If _btnNew IsNot Nothing Then _btnNew.Enabled = Not _leaveExcluded
        UpdateActionButtons()
    End Sub

    Private Sub UpdateActionButtons()
        Dim editable = IsEditableStatus() AndAlso Not _leaveExcluded
        _btnSave.Enabled = editable
        _btnSubmit.Enabled = editable
        _btnCancel.Enabled = CanCancelStatus() AndAlso Not _leaveExcluded
        ' Passes False so that enabling buttons never shows the print messages.
        Dim printable = IsPrintableStatus(False) AndAlso Not _leaveExcluded
        _chkPreviewBeforePrint.Enabled = printable
        _btnPrint.Enabled = printable
    End Sub

    ' 하위 호환 — 내부에서 UpdateActionButtons 호출만
    Private Sub UpdatePrintButtons()
        ' Only forwards, so both names give the same button state.
        UpdateActionButtons()
    End Sub

    Private Function IsPrintableStatus(Optional ByVal showMessage As Boolean = True) As Boolean
        ' Unsaved or changed content is checked before status, so a new request gets the
        ' save-first message and a saved Draft gets the submit-first message.
        If _dirty OrElse _currentId <= 0 Then
            If showMessage Then
                MessageBox.Show("작성 중이거나 저장되지 않은 내용은 인쇄할 수 없습니다." & Environment.NewLine & _
                                "임시저장 후 제출한 다음 인쇄하세요.", "근태계", _
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Return False
        End If

        Dim st = If(_status, "").Trim()
        If String.Equals(st, "Submitted", StringComparison.OrdinalIgnoreCase) _
           OrElse String.Equals(st, "Confirmed", StringComparison.OrdinalIgnoreCase) Then
            Return True
        End If

        If showMessage Then
            MessageBox.Show("제출된 근태계만 인쇄할 수 있습니다." & Environment.NewLine & _
                            "종이 결재 전에 반드시 「제출」하세요.", "근태계", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Return False
    End Function

    ' grid.Row 기반 안전 idx 해석(숨김 ID열)
    Private Function GetSelectedId() As Long
        Dim r = _grid.Row
        ' Rows below Rows.Fixed are header rows; a missing Id column, null or DBNull all give 0,
        ' which callers treat as no selection.
        If r < _grid.Rows.Fixed Then Return 0
        If Not _grid.Cols.Contains("Id") Then Return 0
        Dim v = _grid(r, "Id")
        If v Is Nothing OrElse v Is DBNull.Value Then Return 0
        Return Convert.ToInt64(v)
    End Function

    Private Sub SelectType(ByVal code As String)
        ' Only the normalized code is matched; when nothing matches, the previous selection and
        ' the remembered code stay.
        Dim key = NormalizeFormTypeCode(code)
        For i As Integer = 0 To _cboType.Items.Count - 1
            Dim ti = TryCast(_cboType.Items(i), TypeItem)
            If ti IsNot Nothing AndAlso String.Equals(ti.Code, key, StringComparison.OrdinalIgnoreCase) Then
                _cboType.SelectedIndex = i
                RememberPrevTypeCode()
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' 세분화된 종류코드(반차 AM/PM·지각 등)를 근태계 작성 화면의 일반 종류코드로 매핑한다.
    ''' </summary>
    Private Shared Function NormalizeFormTypeCode(ByVal code As String) As String
        ' Example: half_pm becomes ANNUAL, LATE becomes OTHER, and a code such as SICK is returned
        ' trimmed with its case kept; a stored half or quarter request is therefore shown under
        ' the ANNUAL item.
        Select Case If(code, "").Trim().ToUpperInvariant()
            Case "H1", "H2", "H3", "H4", "H5", "H6", "H7", _
                 "HALF", "HALF_AM", "HALF_PM", "QUARTER", "QUARTER_AM", "QUARTER_PM"
                Return "ANNUAL"
            Case "LATE"
                Return "OTHER"
            Case Else
                Return If(code, "").Trim()
        End Select
    End Function

    '──────────────────────────────────────────────────────────────────────────
    ' 종류 기본
    '──────────────────────────────────────────────────────────────────────────
    Private Sub ApplyTypeDefaults()
        ' 기타(OTHER)도 콤보 선택 이벤트에서만 기본 구간을 따른다.
        Dim ti As TypeItem = TryCast(_cboType.SelectedItem, TypeItem)
        ' Without a selected type the period is left as it is.
        If ti Is Nothing Then Return

        ' Every default is built on the editor's current start date, so a type change keeps the
        ' chosen day.
        Dim day As DateTime = EditorStart.Date
        Dim code As String = If(ti.Code, "").Trim().ToUpperInvariant()
        Dim defaultStart As DateTime
        Dim defaultEnd As DateTime
        Dim prev = _loading
        _loading = True
        Try
            If String.Equals(code, "OTHER", StringComparison.OrdinalIgnoreCase) Then
                defaultStart = WorkStartOn(day)
                EditorStart = defaultStart
                EditorEnd = defaultStart.AddMinutes(10)
            ElseIf TryGetCanonicalPartialSlot(code, day, defaultStart, defaultEnd) Then
                EditorStart = defaultStart
                EditorEnd = defaultEnd
            ElseIf TryGetHourLeaveSlot(code, day, defaultStart, defaultEnd) Then
                EditorStart = defaultStart
                EditorEnd = defaultEnd
            Else
                EditorStart = WorkStartOn(day)
                EditorEnd = WorkEndOn(day)
            End If
        Finally
            _loading = prev
        End Try
        RememberSnapPrev()
    End Sub

    ' 반차/반반차 계열이면 종료는 자동 계산되므로 수동 변경을 허용하지 않는다.
    Private Shared Function IsPartialLeaveType(ByVal typeCode As String) As Boolean
        ' Only these six codes fix the length and lock the end pickers; the H codes are not
        ' included.
        Select Case If(typeCode, "").Trim().ToUpperInvariant()
            Case "HALF", "HALF_AM", "HALF_PM", "QUARTER", "QUARTER_AM", "QUARTER_PM"
                Return True
            Case Else
                Return False
        End Select
    End Function

    ' 근무시간 단위 휴가(H1~H6): 회사 기본 시작 시각에서 정확히 시간을 더해 종료한다.
    Private Function TryGetHourLeaveSlot(ByVal typeCode As String, ByVal day As DateTime, ByRef startAt As DateTime, ByRef endAt As DateTime) As Boolean
        Dim code As String = If(typeCode, "").Trim().ToUpperInvariant()
        ' Exactly two characters, H followed by a digit; NumberStyles.None rejects signs and
        ' spaces, and only 1 to 6 pass.
        If code.Length <> 2 OrElse code(0) <> "H"c Then Return False
        Dim hour As Integer
        If Not Int32.TryParse(code.Substring(1), Globalization.NumberStyles.None, Globalization.CultureInfo.InvariantCulture, hour) Then Return False
        If hour < 1 OrElse hour > 6 Then Return False

        startAt = WorkStartOn(day)
        ' Example with 09:00 to 18:00: H3 gives 09:00 to 12:00 and H6 gives 09:00 to 15:00; lunch
        ' is not counted, and an end past the work end is cut back to it.
        endAt = startAt.AddHours(hour)
        Dim workEnd = WorkEndOn(day)
        If endAt > workEnd Then endAt = workEnd
        Return endAt > startAt
    End Function

    ' 반차·반반차 기본 구간: 반차는 근무시작~중간 또는 중간~근무종료,
    ' 반반차는 오전은 근무시작부터, 오후는 근무종료까지 붙인다.
    Private Function TryGetCanonicalPartialSlot(ByVal typeCode As String, ByVal day As DateTime, ByRef startAt As DateTime, ByRef endAt As DateTime) As Boolean
        ' Example with 09:00 to 18:00: midpoint 13:30 and 2-hour quarter, so HALF and HALF_AM give
        ' 09:00 to 13:30, HALF_PM gives 13:30 to 18:00, QUARTER_AM gives 09:00 to 11:00, and
        ' QUARTER and QUARTER_PM give 16:00 to 18:00.
        Dim mid = WorkMidOn(day)
        Dim ws = WorkStartOn(day)
        Dim we = WorkEndOn(day)
        Dim quarterDuration = PartialQuarterDuration(day)

        Dim code As String = If(typeCode, "").Trim().ToUpperInvariant()
        Select Case code
            Case "HALF", "HALF_AM"
                startAt = ws
                endAt = mid
            Case "HALF_PM"
                startAt = mid
                endAt = we
            Case "QUARTER_AM"
                startAt = ws
                endAt = ws.Add(quarterDuration)
                If endAt > mid Then endAt = mid
            Case "QUARTER", "QUARTER_PM"
                endAt = we
                startAt = we.Add(-quarterDuration)
                If startAt < mid Then startAt = mid
            Case Else
                Return False
        End Select
        ' Fails when the slot has no length, for example when the work end is not after the work
        ' start.
        Return endAt > startAt
    End Function

    ' 반차는 근무시간의 절반, 반반차는 2시간(반차 길이 이내)으로 길이를 고정하고,
    ' 오전/오후 허용 구간 안에서만 같은 길이의 슬롯을 허용한다.
    Private Function TryGetPartialWindow(ByVal typeCode As String, ByVal day As DateTime, ByRef windowStart As DateTime, ByRef windowEnd As DateTime, ByRef duration As TimeSpan) As Boolean
        ' The windows are the same halves as the canonical slots; half types fill their whole
        ' window and cannot move, while quarter types can slide within their half.
        Dim mid = WorkMidOn(day)
        Dim ws = WorkStartOn(day)
        Dim we = WorkEndOn(day)
        Dim quarterDuration = PartialQuarterDuration(day)

        Dim code As String = If(typeCode, "").Trim().ToUpperInvariant()
        Select Case code
            Case "HALF", "HALF_AM"
                windowStart = ws
                windowEnd = mid
            Case "HALF_PM"
                windowStart = mid
                windowEnd = we
            Case "QUARTER_AM"
                windowStart = ws
                windowEnd = mid
                duration = quarterDuration
                ' The quarter length is capped at the half length, for example 1h30 when work runs
                ' 09:00 to 12:00.
                If duration > mid - ws Then duration = mid - ws
            Case "QUARTER", "QUARTER_PM"
                windowStart = mid
                windowEnd = we
                duration = quarterDuration
                If duration > we - mid Then duration = we - mid
            Case Else
                Return False
        End Select
        ' Half types get their length only here, as the full width of their window.
        If code.StartsWith("HALF", StringComparison.Ordinal) Then duration = windowEnd - windowStart
        Return duration > TimeSpan.Zero
    End Function

    Private Function PartialQuarterDuration(ByVal day As DateTime) As TimeSpan
        ' Two hours, unless half the work day is positive and shorter; for example work from 09:00
        ' to 11:00 gives a one-hour half and a one-hour quarter.
        Dim halfDuration = WorkMidOn(day) - WorkStartOn(day)
        Dim quarterDuration = TimeSpan.FromHours(2)
        If halfDuration > TimeSpan.Zero AndAlso quarterDuration > halfDuration Then Return halfDuration
        Return quarterDuration
    End Function

    Private Sub ClampRangeForType(Optional ByVal changedStart As Boolean = True)
        Dim ti As TypeItem = TryCast(_cboType.SelectedItem, TypeItem)
        If ti Is Nothing Then Return
        ' The mode is taken from the code and the day conversion; only SingleDay changes the
        ' handling below.
        Dim m As AttendanceExpandMode = AttendanceDayExpand.ResolveMode(ti.Code, ti.Days)
        Dim prev = _loading
        _loading = True
        Try
            ' Partial types are aligned instead and return here; the Finally block still restores
            ' _loading.
            If IsPartialLeaveType(ti.Code) Then
                AlignPartialLeaveTimes(ti.Code, changedStart)
                Return
            End If
            ClampRemainDeductToWorkWindow(ti.Code)
            ' An end date before the start date is moved to the work end of the start day.
            If EditorEnd.Date < EditorStart.Date Then
                EditorEnd = WorkEndOn(EditorStart.Date)
            ElseIf EditorEnd <= EditorStart Then
                ' An end at or before the start becomes the work end on the start day, or the
                ' start plus one hour when the start is already at or past the work end.
                If m = AttendanceExpandMode.SingleDay Then
                    EditorEnd = EditorStart.Date.Add(WorkEndOn(EditorStart.Date).TimeOfDay)
                    If EditorEnd <= EditorStart Then EditorEnd = EditorStart.AddHours(1)
                Else
                    EditorEnd = WorkEndOn(EditorStart.Date)
                    If EditorEnd <= EditorStart Then EditorEnd = EditorStart.AddHours(1)
                End If
            ElseIf m = AttendanceExpandMode.SingleDay Then
                ' Example for SingleDay: start on the 2nd at 10:00 and end on the 4th at 15:00
                ' becomes the 2nd at 15:00; if that is not after the start, the end becomes the
                ' work end.
                If EditorEnd.Date <> EditorStart.Date Then
                    EditorEnd = EditorStart.Date.Add(EditorEnd.TimeOfDay)
                    If EditorEnd <= EditorStart Then EditorEnd = WorkEndOn(EditorStart.Date)
                End If
            End If
            ' Clamped again because the corrections above can push the end past the work end.
            ClampRemainDeductToWorkWindow(ti.Code)
        Finally
            _loading = prev
        End Try
    End Sub

    ' 잔여 차감 종류의 구간이 회사 근무시간 밖으로 밀리면 근무시작/근무종료 안으로 당긴다.
    ' 컨트롤 값을 직접 보정해 시간창 화살표 조작 시에도 근무시간 바깥 값이 남지 않게 한다.
    Private Sub ClampRemainDeductToWorkWindow(ByVal typeCode As String)
        If Not AttendanceDayExpand.IsRemainDeductType(typeCode) Then Return
        Dim code As String = If(typeCode, "").Trim()
        ' The start is checked against the work hours of its own day and the end against the work
        ' hours of the end day.
        Dim sd As Date = EditorStart.Date
        Dim ed As Date = EditorEnd.Date
        Dim ws = WorkStartOn(sd)
        Dim we = WorkEndOn(sd)
        Dim wsEnd = WorkStartOn(ed)
        Dim weEnd = WorkEndOn(ed)
        ' Example with 09:00 to 18:00 and a 30-minute grid: a start of 18:10 becomes 17:30; with
        ' no grid the step is one minute.
        Dim slot = Math.Max(AttendanceDayExpand.TimeSnapMinutes(code), 1)
        Dim spansMultipleDays = String.Equals(code, "ANNUAL", StringComparison.OrdinalIgnoreCase)

        ' 시작이 근무시작보다 앞이면 근무시작으로
        If EditorStart < ws Then EditorStart = ws
        ' 시작이 근무종료와 같거나 넘어가면 slot만큼 앞으로 — 근무시간 안에 머무른다
        If EditorStart >= we Then
            EditorStart = we.AddMinutes(-slot)
            If EditorStart < ws Then EditorStart = ws
        End If

        ' 다일 연차: 종료일 > 시작일이고 종료가 종료일 근무시작보다 이르면 종료일 근무시작으로 올린다.
        If spansMultipleDays AndAlso ed > sd AndAlso EditorEnd < wsEnd Then
            EditorEnd = wsEnd
        End If

        ' 종료가 근무종료를 넘으면 근무종료로
        If EditorEnd > weEnd Then EditorEnd = weEnd
        ' 종료가 시작과 같거나 이르면: 종료일>시작일이면 종료일 근무종료로, 같은 날이면 근무종료로
        If EditorEnd <= EditorStart Then
            If ed > sd Then
                EditorEnd = weEnd
            Else
                EditorEnd = we
                If EditorEnd <= EditorStart Then
                    EditorStart = we.AddMinutes(-slot)
                    If EditorStart < ws Then EditorStart = ws
                    EditorEnd = we
                End If
            End If
        End If
    End Sub

    Private Sub AlignPartialLeaveTimes(ByVal typeCode As String, ByVal changedStart As Boolean)
        ' The basis date comes from the side that was edited, and both ends are placed on that
        ' date, so a partial request never spans days.
        Dim basis As DateTime = If(changedStart, EditorStart.Date, EditorEnd.Date)
        Dim windowStart As DateTime
        Dim windowEnd As DateTime
        Dim partialDuration As TimeSpan
        ' When no window can be built, the canonical slot is used if one exists; otherwise the
        ' period is left unchanged.
        If Not TryGetPartialWindow(typeCode, basis, windowStart, windowEnd, partialDuration) Then
            Dim slotStart As DateTime
            Dim slotEnd As DateTime
            If TryGetCanonicalPartialSlot(typeCode, basis, slotStart, slotEnd) Then
                EditorStart = slotStart
                EditorEnd = slotEnd
            End If
            Return
        End If

        Dim appliedStart As DateTime
        Dim appliedEnd As DateTime
        If changedStart Then
            ' 시작시간을 바꿀 때만 종료를 자동 계산한다.
            appliedStart = basis.Add(EditorStart.TimeOfDay)
            ' Example for QUARTER_PM with a 13:30 to 18:00 window and 2 hours: a start of 17:00 is
            ' pulled back to 16:00, giving 16:00 to 18:00, and a start of 12:00 is raised to
            ' 13:30, giving 13:30 to 15:30.
            If appliedStart < windowStart Then appliedStart = windowStart
            If appliedStart > windowEnd - partialDuration Then appliedStart = windowEnd - partialDuration
            appliedEnd = appliedStart + partialDuration
        Else
            ' 종료시간을 바꾸면 종료를 허용 구간 안으로 맞추고 시작을 역산한다.
            appliedEnd = basis.Add(EditorEnd.TimeOfDay)
            If appliedEnd > windowEnd Then appliedEnd = windowEnd
            ' Example for QUARTER_PM: an end of 14:00 is raised to 15:30, so the slot becomes
            ' 13:30 to 15:30.
            If appliedEnd < windowStart + partialDuration Then appliedEnd = windowStart + partialDuration
            appliedStart = appliedEnd - partialDuration
        End If

        ' The result is accepted only inside the window and within one minute of the fixed length;
        ' anything else falls through to the canonical slot.
        If appliedStart >= windowStart AndAlso appliedEnd <= windowEnd Then
            Dim badDuration = (appliedEnd - appliedStart) - partialDuration
            If Math.Abs(badDuration.TotalMinutes) < 1 Then
                EditorStart = appliedStart
                EditorEnd = appliedEnd
                Return
            End If
        End If
        Dim canonicalStart As DateTime
        Dim canonicalEnd As DateTime
        If TryGetCanonicalPartialSlot(typeCode, basis, canonicalStart, canonicalEnd) Then
            appliedStart = canonicalStart
            appliedEnd = canonicalEnd
        End If
        EditorStart = appliedStart
        EditorEnd = appliedEnd
    End Sub

    ' 저장 전 반차·반반차 표준 구간 강제 검증
    Private Function EnsurePartialLeaveTimesValid(ByVal typeCode As String, ByVal showMessage As Boolean) As Boolean
        ' Non-partial types always pass.
        If Not IsPartialLeaveType(typeCode) Then Return True
        Dim basis = EditorStart.Date
        Dim windowStart As DateTime
        Dim windowEnd As DateTime
        Dim partialDuration As TimeSpan
        If Not TryGetPartialWindow(typeCode, basis, windowStart, windowEnd, partialDuration) Then
            If showMessage Then
                MessageBox.Show("회사 근무시간으로 반차·반반차 구간을 계산할 수 없습니다.", "근태계", _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Return False
        End If
        Dim span As TimeSpan = EditorEnd - EditorStart
        ' Requires the same date on both ends, both ends inside the window, and the length within
        ' one minute of the fixed length.
        If EditorStart.Date = EditorEnd.Date _
           AndAlso EditorStart >= windowStart _
           AndAlso EditorEnd <= windowEnd _
           AndAlso Math.Abs((span - partialDuration).TotalMinutes) < 1 Then
            Return True
        End If

        Dim canonicalStart As DateTime
        Dim canonicalEnd As DateTime
        If Not TryGetCanonicalPartialSlot(typeCode, basis, canonicalStart, canonicalEnd) Then
            If showMessage Then
                MessageBox.Show("반차·반반차 기본 구간을 만들 수 없습니다.", "근태계", _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Return False
        End If

        ' Out-of-rule times are replaced with the canonical slot and the method still returns
        ' True, so the save goes on with the corrected times after the notice.
        Dim prevLoading = _loading
        _loading = True
        Try
            EditorStart = canonicalStart
            EditorEnd = canonicalEnd
        Finally
            _loading = prevLoading
        End Try
        SyncDurationHint()
        If showMessage Then
            MessageBox.Show("반차·반반차는 회사 근무시간 기준으로 길이가 정해져 있습니다." & Environment.NewLine & _
                            "시작을 바꾸면 종료가 자동으로 맞춰집니다." & Environment.NewLine & Environment.NewLine & _
                            "허용: " & windowStart.ToString("HH:mm", Globalization.CultureInfo.InvariantCulture) & _
                            " ~ " & windowEnd.ToString("HH:mm", Globalization.CultureInfo.InvariantCulture) & _
                            " / 길이 " & partialDuration.TotalHours.ToString("0.##", Globalization.CultureInfo.InvariantCulture) & "시간" & Environment.NewLine & _
                            "기본 구간으로 맞춘 뒤 저장합니다.", "근태계", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Return True
    End Function

    Private Sub SyncDurationHint()
        ' Without a type both boxes are blank; otherwise both come from AttendanceDayExpand using
        ' the code, the day conversion, the editor period and the work and lunch hours.
        Dim ti As TypeItem = TryCast(_cboType.SelectedItem, TypeItem)
        If ti Is Nothing Then
            _txtDuration.Text = ""
            If txtDeduct IsNot Nothing Then txtDeduct.Text = ""
        Else
            _txtDuration.Text = AttendanceDayExpand.FormatPeriodHint(ti.Code, ti.Days, EditorStart, EditorEnd, _
                                                                      ti.Name, _workStart, _workEnd, _lunchStart, _lunchEnd)
            If txtDeduct IsNot Nothing Then
                txtDeduct.Text = AttendanceDayExpand.FormatDeductHint(ti.Code, ti.Days, EditorStart, EditorEnd, _
                                                                      _workStart, _workEnd, _lunchStart, _lunchEnd)
            End If
        End If
    End Sub

    '──────────────────────────────────────────────────────────────────────────
    ' 휴가 합계
    '──────────────────────────────────────────────────────────────────────────
    Private Sub RefreshBalance()
        ' The summary is for the current calendar year, whatever the dates of the request in the
        ' editor.
        Dim yr = DateTime.Today.Year
        Dim r As DataRow = AttendanceUsageQueries.LoadYearSummary(AppSession.CompanyId, _
                                                                  AppSession.EmployeeId, _
                                                                  yr)
        If r Is Nothing Then
            _lblUsedSum.Text = "사용(원장): —"
            _lblGranted.Text = "—"
            _lblRemain.Text = "—"
            _lblRemain.ForeColor = Color.Red
        Else
            Dim used = Convert.ToDecimal(r("사용일수"), System.Globalization.CultureInfo.InvariantCulture)
            ' Granted is the sum of base, additional and carried-over days, for example 15 + 1 + 2
            ' = 18; the remaining value is shown as stored, not derived from these.
            Dim granted = _
                Convert.ToDecimal(r("부여일수"), System.Globalization.CultureInfo.InvariantCulture) + _
                Convert.ToDecimal(r("추가부여일수"), System.Globalization.CultureInfo.InvariantCulture) + _
                Convert.ToDecimal(r("이월일수"), System.Globalization.CultureInfo.InvariantCulture)
            Dim remain = Convert.ToDecimal(r("잔여일수"), System.Globalization.CultureInfo.InvariantCulture)

            Dim yearText = yr.ToString(System.Globalization.CultureInfo.InvariantCulture)
            ' 사용·발생·잔여는 원장 값을 FormatLedgerDisplay로 표시한다
            _lblUsedSum.Text = yearText & "년 사용(원장): " & _
                AttendanceDayExpand.FormatLedgerDisplay(used)
            _lblGranted.Text = AttendanceDayExpand.FormatLedgerDisplay(granted)
            _lblRemain.Text = AttendanceDayExpand.FormatLedgerDisplay(remain)
            _lblRemain.ForeColor = Color.Red
            ' The no-grant marker is added after the number when the row's flag is false.
            If Not CBool(r("부여있음")) Then _
                _lblGranted.Text = AttendanceDayExpand.FormatLedgerDisplay(granted) & " (부여 없음)"
        End If
    End Sub

    '──────────────────────────────────────────────────────────────────────────
    ' 저장/제출/취소
    '──────────────────────────────────────────────────────────────────────────
    Private Function CurrentDays() As Decimal
        Dim ti As TypeItem = TryCast(_cboType.SelectedItem, TypeItem)
        ' Uses the same inputs as the deduction hint, so the saved days match the figure shown in
        ' txtDeduct.
        If ti Is Nothing Then Return 0D
        Return AttendanceDayExpand.RequestDeductDays(ti.Code, ti.Days, EditorStart, EditorEnd, _
            _workStart, _workEnd, _lunchStart, _lunchEnd)
    End Function

    Private Sub OnSave(sender As Object, e As EventArgs) Handles _btnSave.Click
        TrySaveDraft()
    End Sub

    ''' <summary>임시저장. <paramref name="showSuccessMessage"/>=False면 제출 흐름의 저장이라 별도 성공창을 띄우지 않음</summary>
    Private Function TrySaveDraft(Optional ByVal showSuccessMessage As Boolean = True) As Boolean
        ' Locked statuses stop here, before any normalization changes the editor.
        If Not IsEditableStatus() Then
            MessageBox.Show("제출된 문서는 수정할 수 없습니다.", "근태계", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        Dim ti As TypeItem = TryCast(_cboType.SelectedItem, TypeItem)
        If ti Is Nothing Then
            MessageBox.Show("구분을 선택하세요.", "근태계", _
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        ' Normalization runs before validation, so the checks below see the clamped, snapped and
        ' possibly promoted period.
        EnsurePeriodDeductBeforeSave()
        ' 기간 보정 중 종류가 바뀔 수 있으므로 콤보를 다시 읽는다
        ti = TryCast(_cboType.SelectedItem, TypeItem)
        If ti Is Nothing Then
            MessageBox.Show("구분을 선택하세요.", "근태계", _
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        ' May rewrite the times to the canonical slot, so the checks and values below use the
        ' corrected period.
        If Not EnsurePartialLeaveTimesValid(ti.Code, True) Then Return False

        Dim m As AttendanceExpandMode = AttendanceDayExpand.ResolveMode(ti.Code, ti.Days)
        ' BusinessDays requires at least one weekday in the period, and CalendarDays requires at
        ' least one calendar day; other modes skip this check.
        If m = AttendanceExpandMode.BusinessDays Then
            If AttendanceDayExpand.CountBusinessDays(EditorStart, EditorEnd) <= 0 Then
                MessageBox.Show("선택 구간에 영업일(평일)이 없습니다. 시작·종료일을 확인하세요.", "근태계", _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        ElseIf m = AttendanceExpandMode.CalendarDays Then
            ' 달력일 기준 종류: 달력 일자 수가 있어야 한다
            If AttendanceDayExpand.CountCalendarDays(EditorStart, EditorEnd) <= 0 Then
                MessageBox.Show("시작·종료일을 확인하세요.", "근태계", _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If
        If EditorEnd <= EditorStart Then
            MessageBox.Show("종료가 시작보다 이후여야 합니다.", "근태계", _
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        ' The period text saved with the request is the same formatted hint the list and editor
        ' show.
        Dim dur As String = AttendanceDayExpand.FormatPeriodHint(ti.Code, ti.Days, EditorStart, EditorEnd, _
            ti.Name, _workStart, _workEnd, _lunchStart, _lunchEnd)
        Dim newId As Long
        ' An id of 0 or below in _currentId asks the store for a new request; newId receives the
        ' id of the saved request.
        Dim res = AttendanceRequestQueries.SaveDraft(AppSession.CompanyId, _
                                   AppSession.EmployeeId, _
                                   _currentId, _
                                   ti.Code, _
                                   ti.Name, _
                                   CurrentDays(), _
                                   EditorStart, _
                                   EditorEnd, _
                                   dur, _
                                   _txtReason.Text, _
                                   newId)
        If Not res.Success Then
            MessageBox.Show(res.ErrorMessage, "임시저장", _
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        ' 신규 저장 시 _currentId가 0인 채로 두면 인쇄 전 조회 불가
        _currentId = newId
        _dirty = False
        ' The status is read back from the store instead of being assumed to be Draft, so a
        ' request saved from Rejected shows whatever status the store now holds.
        If _currentId > 0 Then
            Dim saved = AttendanceRequestQueries.LoadById(AppSession.CompanyId, _currentId)
            If saved IsNot Nothing Then
                _status = Convert.ToString(saved("상태"))
                _lblStatus.Text = AttendanceRequestQueries.StatusDisplayName(_status)
                ApplyStatusLabelStyle()
            End If
        End If
        ' The list is rebound under its own guard, so the editor keeps the saved request even if
        ' the grid selection moves.
        ReloadList()
        ApplyEditorLock()
        If showSuccessMessage Then
            MessageBox.Show("임시저장되었습니다.", "근태계", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Return True
    End Function

    Private Sub OnSubmit(sender As Object, e As EventArgs) Handles _btnSubmit.Click
        ' 제출 시 항상 임시저장 후 상태를 Submitted로 올린다
        If Not TrySaveDraft(False) Then Return
        If _currentId <= 0 Then Return
        If String.Equals(_status, "Submitted", StringComparison.OrdinalIgnoreCase) Then
            MessageBox.Show("이미 제출된 문서입니다. 인쇄할 수 있습니다.", "근태계", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            ApplyEditorLock()
            Return
        End If

        ' Submission date is today; on success the local status is set to Submitted without
        ' another read, which locks the editor and enables printing.
        Dim res = AttendanceRequestQueries.Submit(AppSession.CompanyId, AppSession.EmployeeId, _currentId, DateTime.Today)
        If Not res.Success Then
            MessageBox.Show(res.ErrorMessage, "제출", _
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        _status = "Submitted"
        _dirty = False
        _lblStatus.Text = AttendanceRequestQueries.StatusDisplayName(_status)
        ApplyStatusLabelStyle()
        ReloadList()
        ' The balance is refreshed because submitting can change the year's usage figures.
        RefreshBalance()
        ApplyEditorLock()
        MessageBox.Show("제출되었습니다. 인쇄 후 종이 결재를 진행하세요.", "근태계", _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub OnCancelReq(sender As Object, e As EventArgs) Handles _btnCancel.Click
        ' Checked again here even though the button is disabled for these statuses.
        If Not CanCancelStatus() Then
            MessageBox.Show("제출·결재완료된 문서는 취소할 수 없습니다.", "근태계", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        If MessageBox.Show("이 근태계를 취소할까요?", "취소", _
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
        Dim res = AttendanceRequestQueries.CancelMine(AppSession.CompanyId, AppSession.EmployeeId, _currentId)
        If Not res.Success Then
            MessageBox.Show(res.ErrorMessage, "취소", _
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ' A successful cancel reloads the list and resets the editor to a blank draft.
        ReloadList()
        ClearEditor()
    End Sub

    '──────────────────────────────────────────────────────────────────────────
    ' 인쇄 — LiteReport 출력양식
    '──────────────────────────────────────────────────────────────────────────
    Private Sub RunPrintClick(sender As Object, e As EventArgs) _
        Handles _btnPrint.Click

        ' Shows the reason to the user when printing is not allowed.
        If Not IsPrintableStatus() Then Return

        ' The request is read from the store again, so the printout shows the saved values, not
        ' the editor.
        Dim row = AttendanceRequestQueries.LoadById(AppSession.CompanyId, _currentId)
        If row Is Nothing Then
            MessageBox.Show("저장된 근태계를 찾을 수 없습니다. 다시 불러오세요.", "인쇄", _
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ' Row to slip model to report data, then printed with the owner form and the preview
        ' checkbox deciding preview or direct print.
        Dim model = AttendanceSlipModel.FromRequestRow(row)
        Dim reportData = AttendanceSlipLiteReport.ToReportData(model)

        ' 저장된 근태계 단건 출력 — 미리보기(기본) 또는 즉시 인쇄.
        Shell.Print.SupportLiteReportService.Print("근태계.lrd", reportData, FindForm(), _
            _chkPreviewBeforePrint.Checked, "근태계", Nothing)
    End Sub
End Class
End Namespace
