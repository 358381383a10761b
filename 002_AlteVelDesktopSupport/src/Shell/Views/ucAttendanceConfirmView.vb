' Runs the approval screen for attendance requests, with four tabs: submitted requests, cancel
' submissions, processed results for a chosen month, and a date-correction log. Each tab loads a
' DataTable through AttendanceRequestQueries into its own grid. Selecting a row reloads the
' request by Id to fill the detail label and the reason and note boxes, and to set the cancel and
' correction flags. ApplyDetailMode then derives button visibility and read-only states from _mode
' and those flags. Confirm, reject, cancel-request, print and correction all act on _currentId and
' reload the list after success. _loading stops the event handlers from reacting while the code
' itself refills controls.
Imports System.ComponentModel
Imports System.Globalization
Imports AlteVel.DesktopSupport.Attendance
Imports AlteVel.DesktopSupport.Attendance.Print
Imports AlteVel.DesktopSupport.Core.Data
Imports AlteVel.DesktopSupport.Shell.Print
Imports AlteVel.DesktopSupport.Shell.Ui

Namespace Shell.Views
Partial Public Class ucAttendanceConfirmView

    ''' <summary>
    ''' One value per tab. _mode picks which grid, loader and action branch apply. OnTabChanged maps
    ''' any page it does not recognise to Pending.
    ''' </summary>
    Private Enum ListMode
        Pending
        Cancel
        Result
        CorrectLog
    End Enum

    ''' <summary>
    ''' Starts as Pending, so the constructor's ReloadActiveList fills the submitted-request grid
    ''' first.
    ''' </summary>
    Private _mode As ListMode = ListMode.Pending
    ''' <summary>
    ''' The unfiltered result of the last month query. The name filter is applied through a DataView
    ''' over this table, so typing in the filter never queries the database again.
    ''' </summary>
    Private _resultMonthTable As DataTable
    ''' <summary>
    ''' Guard flag set while the code changes combos, data sources or the current row. Row-change
    ''' and combo handlers return early while it is True, so programmatic changes do not start
    ''' reloads or detail loads.
    ''' </summary>
    Private _loading As Boolean
    ''' <summary>
    ''' Id of the row shown in the detail pane: a request Id, or a correction-log Id in CorrectLog
    ''' mode. A value of 0 means nothing is selected, and the action handlers refuse to act when it
    ''' is 0 or less.
    ''' </summary>
    Private _currentId As Long
    ''' <summary>
    ''' Set only by LoadSelected in Result mode, when LoadCancelRemainInfo returns a row. It is
    ''' cleared on every tab change, selection clear and correction-log load.
    ''' </summary>
    Private _canRequestCancel As Boolean
    ''' <summary>
    ''' True only when the selected result row has status Confirmed and the user holds the
    ''' correction permission. It drives whether the correction button is enabled.
    ''' </summary>
    Private _canDateCorrect As Boolean
    ''' <summary>근태계 사후 정정 권한(정정 버튼).</summary>
    Private ReadOnly _hasDateCorrect As Boolean =
        AppSession.HasPermission("attendance.dateCorrect") OrElse AppSession.HasPermission("core.admin")

    ''' <summary>정정로그 탭.</summary>
    Private ReadOnly _hasDateAudit As Boolean =
        AppSession.HasPermission("attendance.dateAudit") OrElse AppSession.HasPermission("core.admin")

    ''' <summary>
    ''' The order matters. Handlers are wired before the combos are filled, so InitResultMonthCombos
    ''' sets _loading to keep them quiet. The combos must hold a year and month before
    ''' ReloadActiveList, because ReloadResultList returns early without them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.Dock = DockStyle.Fill
        ConfigureRuntimeChrome()
        WireEvents()
        InitResultMonthCombos()
        ApplyDetailMode()
        ReloadActiveList()
    End Sub

    ''' <summary>
    ''' Applies sizing and styling that the designer does not set, and removes or hides the parts
    ''' the user has no permission for.
    ''' </summary>
    Private Sub ConfigureRuntimeChrome()
        SupportMasterSplit.StyleVertical(splitMain)

        SupportFlexGrid.ApplyListDefaults(_gridPending)
        SupportFlexGrid.ApplyListDefaults(_gridCancel)
        SupportFlexGrid.ApplyListDefaults(_gridResult)
        SupportFlexGrid.ApplyListDefaults(_gridCorrectLog)
        ' Keeps the selected correction-log row highlighted even when the grid does not have
        ' focus.
        _gridCorrectLog.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Always
        StyleActionButton(_btnConfirm, 120)
        StyleActionButton(_btnReject, 96)
        StyleActionButton(_btnRequestCancel, 100)
        StyleActionButton(_btnPrint, 96)
        StyleActionButton(_btnReloadPending, 96)
        StyleActionButton(_btnReloadCancel, 96)
        StyleActionButton(_btnReloadResult, 96)
        StyleActionButton(_btnReloadCorrectLog, 96)
        StyleActionButton(_btnAttendanceCorrect, 110)

        ' The Today button uses a smaller minimum width. Its height is set after
        ' StyleActionButton, which forces 34, so that it matches the 28-pixel month arrows beside
        ' it.
        StyleActionButton(_btnResultToday, 56)
        _btnResultToday.Height = 28

        StyleMonthNavButton(_btnResultPrev, "◀")
        StyleMonthNavButton(_btnResultNext, "▶")

        ' The page is removed rather than hidden, so OnTabChanged can never switch into CorrectLog
        ' mode without the audit permission.
        If Not _hasDateAudit AndAlso _tabs.TabPages.Contains(pageCorrectLog) Then
            _tabs.TabPages.Remove(pageCorrectLog)
        End If
        _btnAttendanceCorrect.Visible = _hasDateCorrect
    End Sub

    Private Sub WireEvents()
        AddHandler _tabs.SelectedIndexChanged, AddressOf OnTabChanged
        AddHandler _gridPending.AfterRowColChange, AddressOf OnPendingGridAfterRowColChange
        AddHandler _gridCancel.AfterRowColChange, AddressOf OnCancelGridAfterRowColChange
        AddHandler _gridResult.AfterRowColChange, AddressOf OnResultGridAfterRowColChange
        AddHandler _gridCorrectLog.AfterRowColChange, AddressOf OnCorrectLogGridAfterRowColChange
        AddHandler _btnReloadPending.Click, AddressOf ReloadPendingList
        AddHandler _btnReloadCancel.Click, AddressOf ReloadCancelList
        AddHandler _btnReloadResult.Click, AddressOf ReloadResultList
        AddHandler _btnReloadCorrectLog.Click, AddressOf ReloadCorrectLogList
        AddHandler _btnAttendanceCorrect.Click, AddressOf OnOpenAttendanceCorrect
        AddHandler _cboResultYear.SelectedIndexChanged, AddressOf OnResultYearMonthChanged
        AddHandler _cboResultMonth.SelectedIndexChanged, AddressOf OnResultYearMonthChanged
        ' The previous and next buttons pass -1 and +1 months to ShiftResultMonth.
        AddHandler _btnResultPrev.Click, Sub() ShiftResultMonth(-1)
        AddHandler _btnResultNext.Click, Sub() ShiftResultMonth(1)
        AddHandler _btnResultToday.Click, AddressOf GoToResultToday
        ' The status filter reloads only on the Result tab and not during initialisation, where
        ' InitResultMonthCombos sets index 0 under _loading.
        AddHandler _cboResultStatus.SelectedIndexChanged,
            Sub()
                If Not _loading AndAlso _mode = ListMode.Result Then ReloadResultList()
            End Sub
        ' The name filter rebinds the cached month table in memory instead of querying again.
        AddHandler _txtResultNameFilter.TextChanged, AddressOf OnResultNameFilterChanged

        AddHandler _btnConfirm.Click, AddressOf OnConfirm
        AddHandler _btnReject.Click, AddressOf OnReject
        AddHandler _btnRequestCancel.Click, AddressOf OnRequestCancel
        AddHandler _btnPrint.Click, AddressOf RunPrintClick
    End Sub

    ''' <summary>
    ''' Fills the year combo with the 101 years from 2000 to 2100 and the month combo with 1 to 12,
    ''' as boxed Integers. SelectedItem = today.Year therefore matches by value. ShiftResultMonth
    ''' uses the same year bounds.
    ''' </summary>
    Private Sub InitResultMonthCombos()
        Dim today = Date.Today
        ' _loading suppresses the SelectedIndexChanged handlers wired just before. The Finally
        ' block clears it even if filling the combos throws.
        _loading = True
        Try
            _cboResultYear.Items.Clear()
            For y As Integer = 2000 To 2100
                _cboResultYear.Items.Add(y)
            Next
            _cboResultMonth.Items.Clear()
            For m As Integer = 1 To 12
                _cboResultMonth.Items.Add(m)
            Next
            _cboResultYear.SelectedItem = today.Year
            _cboResultMonth.SelectedItem = today.Month
            ' Index 0 means no status filter, because ReloadResultList maps it to an empty filter
            ' string.
            If _cboResultStatus.Items.Count > 0 Then _cboResultStatus.SelectedIndex = 0
        Finally
            _loading = False
        End Try
    End Sub

    ''' <summary>
    ''' Width is the larger of minWidth and the measured caption width plus 48 pixels (the 12-pixel
    ''' side padding accounts for 24 of them). For example, a caption 60 pixels wide with minWidth
    ''' 96 gives 108, and one 40 pixels wide gives 96. ApplyDetailMode calls this again after
    ''' changing captions so the width follows the new text.
    ''' </summary>
    Private Shared Sub StyleActionButton(btn As Button, Optional minWidth As Integer = 96)
        btn.AutoSize = False
        btn.Height = 34
        ' With an unbounded size and NoPadding, MeasureText returns the caption's single-line
        ' width. If(btn.Text, "") avoids measuring Nothing.
        Dim textWidth = TextRenderer.MeasureText(If(btn.Text, ""), btn.Font, New Size(Int32.MaxValue, Int32.MaxValue), TextFormatFlags.NoPadding).Width
        btn.Width = Math.Max(minWidth, textWidth + 48)
        btn.Padding = New Padding(12, 2, 12, 2)
        btn.Margin = New Padding(0, 2, 6, 2)
        btn.FlatStyle = FlatStyle.Standard
        btn.UseVisualStyleBackColor = True
    End Sub

    ''' <summary>
    ''' Gives the month arrows a fixed 32×28 size with no padding and a symbol font, so the triangle
    ''' glyphs stay centred in the small button.
    ''' </summary>
    Private Shared Sub StyleMonthNavButton(btn As Button, caption As String)
        btn.Text = caption
        btn.AutoSize = False
        btn.Width = 32
        btn.Height = 28
        btn.Padding = New Padding(0)
        btn.Margin = New Padding(0, 2, 2, 0)
        btn.FlatStyle = FlatStyle.System
        btn.UseVisualStyleBackColor = True
        btn.Font = New Font("Segoe UI Symbol", 9.0!, FontStyle.Regular)
        btn.TextAlign = ContentAlignment.MiddleCenter
    End Sub

    ''' <summary>
    ''' Sets the mode from the selected page and clears both action flags. ApplyDetailMode runs
    ''' before the reload, so the buttons match the new tab even when the reload returns early (no
    ''' audit permission, or no year or month selected).
    ''' </summary>
    Private Sub OnTabChanged(sender As Object, e As EventArgs)
        Dim page = _tabs.SelectedTab
        If page Is pageCancel Then
            _mode = ListMode.Cancel
        ElseIf page Is pageResult Then
            _mode = ListMode.Result
        ElseIf page Is pageCorrectLog Then
            _mode = ListMode.CorrectLog
        Else
            _mode = ListMode.Pending
        End If
        _canRequestCancel = False
        _canDateCorrect = False
        ApplyDetailMode()
        ReloadActiveList()
    End Sub

    ''' <summary>
    ''' Derives every visibility, caption and read-only state from _mode, _canRequestCancel,
    ''' _canDateCorrect and _hasDateCorrect alone. It touches no data, which is why it is called
    ''' after every state change. isResultCancelable can only be True on the Result tab.
    ''' </summary>
    Private Sub ApplyDetailMode()
        Dim isPending = (_mode = ListMode.Pending)
        Dim isCancel = (_mode = ListMode.Cancel)
        Dim isResultCancelable = (_mode = ListMode.Result AndAlso _canRequestCancel)
        Dim isCorrectLog = (_mode = ListMode.CorrectLog)

        _btnConfirm.Visible = isPending OrElse isCancel
        _btnReject.Visible = isPending OrElse isCancel
        _btnRequestCancel.Visible = isResultCancelable
        ' The cancel fields show on the Cancel tab for review, and on the Result tab for input
        ' when a cancel is possible. The start date can only be edited in the second case.
        _pnlCancelFields.Visible = isResultCancelable OrElse isCancel
        _dtCancelFrom.Enabled = isResultCancelable
        ' The cancel note stays editable on the Cancel tab because OnReject sends
        ' _txtCancelNote.Text to RejectCancel as the rejection note.
        _txtCancelNote.ReadOnly = Not isResultCancelable AndAlso Not isCancel

        ' Visible only on the Result tab with the permission. Enabled only after LoadSelected has
        ' found a Confirmed row.
        _btnAttendanceCorrect.Visible = (_mode = ListMode.Result AndAlso _hasDateCorrect)
        _btnAttendanceCorrect.Enabled = _canDateCorrect
        _btnPrint.Visible = Not isCorrectLog
        _chkPreviewBeforePrint.Visible = Not isCorrectLog
        ' Forces the detail containers to lay out again after the visibility changes above.
        tlpDetail.PerformLayout()
        pnlDetail.PerformLayout()

        ' The Pending reason box is editable because OnReject sends _txtReason.Text with a
        ' rejection. On the Cancel tab the same box shows the submitted cancel reason read-only.
        If isPending Then
            _btnConfirm.Text = "처리 완결"
            _btnReject.Text = "반려"
            _lblRejectHint.Text = "반려 시 비고(선택)"
            _lblDetailTitle.Text = "선택 상세"
            _txtReason.ReadOnly = False
            ' Captions change per mode, so the buttons are re-measured to fit the new text.
            StyleActionButton(_btnConfirm, 120)
            StyleActionButton(_btnReject, 96)
        ElseIf isCancel Then
            _btnConfirm.Text = "취소 완결"
            _btnReject.Text = "취소 반려"
            _lblRejectHint.Text = "취소사유"
            _lblDetailTitle.Text = "취소 대기 상세"
            _txtReason.ReadOnly = True
            StyleActionButton(_btnConfirm, 120)
            StyleActionButton(_btnReject, 110)
        ElseIf isCorrectLog Then
            _lblRejectHint.Text = "비고"
            _lblDetailTitle.Text = "정정로그"
            _txtReason.ReadOnly = True
        ElseIf isResultCancelable Then
            _lblRejectHint.Text = "취소사유(필수)"
            _lblDetailTitle.Text = "결과 상세 · 취소 상신"
            _txtReason.ReadOnly = False
            _txtCancelNote.ReadOnly = False
        Else
            _lblRejectHint.Text = "비고"
            _lblDetailTitle.Text = "결과 상세"
            _txtReason.ReadOnly = True
        End If

        ' Read-only boxes get a light grey background so editable fields stand out.
        _txtReason.BackColor = If(_txtReason.ReadOnly, Color.FromArgb(245, 245, 245), SystemColors.Window)
        _txtCancelNote.BackColor = If(_txtCancelNote.ReadOnly, Color.FromArgb(245, 245, 245), SystemColors.Window)
    End Sub

    ''' <summary>
    ''' Dispatches on _mode, with Pending as the fallback for any other value.
    ''' </summary>
    Private Sub ReloadActiveList()
        Select Case _mode
            Case ListMode.Cancel
                ReloadCancelList()
            Case ListMode.Result
                ReloadResultList()
            Case ListMode.CorrectLog
                ReloadCorrectLogList()
            Case Else
                ReloadPendingList()
        End Select
    End Sub

    ''' <summary>
    ''' Returns without touching the grid when the user lacks audit permission. Otherwise it loads
    ''' every correction for the company, binds and formats the grid, clears the detail pane and
    ''' selects the first data row under _loading. Because that row change is suppressed, it then
    ''' loads the detail explicitly.
    ''' </summary>
    Private Sub ReloadCorrectLogList()
        If Not _hasDateAudit Then
            Return
        End If
        _loading = True
        Dim dt = AttendanceRequestQueries.LoadDateCorrectionsAll(AppSession.CompanyId)
        _gridCorrectLog.DataSource = dt
        ApplyCorrectLogGridColumns()
        ClearSelectionUi("정정로그 행을 선택하면 수정전·후 상세가 표시됩니다.")
        _lblStatus.Text = "정정로그 " & dt.Rows.Count.ToString(CultureInfo.InvariantCulture) & "건"
        ' Rows.Fixed is the number of header rows, so Count > Fixed means at least one data row
        ' exists.
        If _gridCorrectLog.Rows.Count > _gridCorrectLog.Rows.Fixed Then
            _gridCorrectLog.Row = _gridCorrectLog.Rows.Fixed
        End If
        _loading = False
        If _mode = ListMode.CorrectLog AndAlso _gridCorrectLog.Rows.Count > _gridCorrectLog.Rows.Fixed Then LoadCorrectLogSelected()
    End Sub

    ''' <summary>
    ''' Hides the key columns, sets captions and widths, shows day counts to three decimals and
    ''' timestamps to the minute. The before and after reasons and the note are hidden in the grid,
    ''' but LoadCorrectLogSelected still reads them for the detail pane.
    ''' </summary>
    Private Sub ApplyCorrectLogGridColumns()
        SupportFlexGrid.HideIdColumn(_gridCorrectLog)
        If _gridCorrectLog.Cols.Contains("신청Id") Then _gridCorrectLog.Cols("신청Id").Visible = False
        SetCol(_gridCorrectLog, "정정일시", "정정시각", 130)
        SetCol(_gridCorrectLog, "정정자", "정정자", 64)
        SetCol(_gridCorrectLog, "신청자", "신청자", 64)
        SetCol(_gridCorrectLog, "조직", "조직", 80)
        SetCol(_gridCorrectLog, "이전종류명", "이전종류", 72)
        SetCol(_gridCorrectLog, "이후종류명", "이후종류", 72)
        SetCol(_gridCorrectLog, "이전시작일시", "이전시작", 130)
        SetCol(_gridCorrectLog, "이전종료일시", "이전종료", 130)
        SetCol(_gridCorrectLog, "이후시작일시", "이후시작", 130)
        SetCol(_gridCorrectLog, "이후종료일시", "이후종료", 130)
        SetCol(_gridCorrectLog, "이전일수", "이전원장", 64)
        SetCol(_gridCorrectLog, "이후일수", "이후원장", 64)
        SetCol(_gridCorrectLog, "정정사유", "정정사유", 120)
        If _gridCorrectLog.Cols.Contains("이전일수") Then _gridCorrectLog.Cols("이전일수").Format = "0.000"
        If _gridCorrectLog.Cols.Contains("이후일수") Then _gridCorrectLog.Cols("이후일수").Format = "0.000"
        If _gridCorrectLog.Cols.Contains("정정일시") Then _gridCorrectLog.Cols("정정일시").Format = "yyyy-MM-dd HH:mm"
        If _gridCorrectLog.Cols.Contains("이전시작일시") Then _gridCorrectLog.Cols("이전시작일시").Format = "yyyy-MM-dd HH:mm"
        If _gridCorrectLog.Cols.Contains("이전종료일시") Then _gridCorrectLog.Cols("이전종료일시").Format = "yyyy-MM-dd HH:mm"
        If _gridCorrectLog.Cols.Contains("이후시작일시") Then _gridCorrectLog.Cols("이후시작일시").Format = "yyyy-MM-dd HH:mm"
        If _gridCorrectLog.Cols.Contains("이후종료일시") Then _gridCorrectLog.Cols("이후종료일시").Format = "yyyy-MM-dd HH:mm"
        If _gridCorrectLog.Cols.Contains("이전사유") Then _gridCorrectLog.Cols("이전사유").Visible = False
        If _gridCorrectLog.Cols.Contains("이후사유") Then _gridCorrectLog.Cols("이후사유").Visible = False
        If _gridCorrectLog.Cols.Contains("비고") Then _gridCorrectLog.Cols("비고").Visible = False
    End Sub

    ''' <summary>
    ''' Loads the submitted requests, lets ApplyStatusDisplay adjust the status column, binds,
    ''' clears the detail pane, then selects and loads the first row. The prompt passed to
    ''' ClearSelectionUi only remains when the list is empty, because LoadSelected overwrites the
    ''' label otherwise.
    ''' </summary>
    Private Sub ReloadPendingList()
        _loading = True
        Dim dt = AttendanceRequestQueries.LoadSubmitted(AppSession.CompanyId)
        AttendanceRequestQueries.ApplyStatusDisplay(dt)
        _gridPending.DataSource = dt
        ApplyPendingGridColumns()
        ClearSelectionUi("제출된 근태계를 선택하세요.")
        _lblStatus.Text = "대기 " & dt.Rows.Count.ToString(CultureInfo.InvariantCulture) & "건"
        If _gridPending.Rows.Count > _gridPending.Rows.Fixed Then _gridPending.Row = _gridPending.Rows.Fixed
        _loading = False
        If _mode = ListMode.Pending AndAlso _gridPending.Rows.Count > _gridPending.Rows.Fixed Then
            LoadSelected()
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as ReloadPendingList, for requests whose cancellation has been submitted.
    ''' </summary>
    Private Sub ReloadCancelList()
        _loading = True
        Dim dt = AttendanceRequestQueries.LoadCancelSubmitted(AppSession.CompanyId)
        AttendanceRequestQueries.ApplyStatusDisplay(dt)
        _gridCancel.DataSource = dt
        ApplyCancelGridColumns()
        ClearSelectionUi("취소 상신 건을 선택하세요.")
        _lblStatus.Text = "취소 대기 " & dt.Rows.Count.ToString(CultureInfo.InvariantCulture) & "건"
        If _gridCancel.Rows.Count > _gridCancel.Rows.Fixed Then _gridCancel.Row = _gridCancel.Rows.Fixed
        _loading = False
        If _mode = ListMode.Cancel AndAlso _gridCancel.Rows.Count > _gridCancel.Rows.Fixed Then
            LoadSelected()
        End If
    End Sub

    ''' <summary>
    ''' Reacts only to user changes of year or month on the Result tab. The code's own combo changes
    ''' run under _loading and reload explicitly.
    ''' </summary>
    Private Sub OnResultYearMonthChanged(sender As Object, e As EventArgs)
        If _loading OrElse _mode <> ListMode.Result Then Return
        ReloadResultList()
    End Sub

    ''' <summary>
    ''' Builds the first day of the selected month and shifts it by delta. For example, month 12
    ''' with +1 gives month 1 of the next year, and month 1 with -1 gives month 12 of the previous
    ''' year. Moves outside 2000 to 2100 are ignored.
    ''' </summary>
    Private Sub ShiftResultMonth(delta As Integer)
        If _cboResultYear.SelectedItem Is Nothing OrElse _cboResultMonth.SelectedItem Is Nothing Then Return
        Dim d = New Date(Convert.ToInt32(_cboResultYear.SelectedItem), Convert.ToInt32(_cboResultMonth.SelectedItem), 1).AddMonths(delta)
        If d.Year < 2000 OrElse d.Year > 2100 Then Return
        _loading = True
        Try
            ' Makes sure the target year is an item before selecting it, since SelectedItem is
            ' matched against the item list.
            If Not _cboResultYear.Items.Contains(d.Year) Then _cboResultYear.Items.Add(d.Year)
            _cboResultYear.SelectedItem = d.Year
            _cboResultMonth.SelectedItem = d.Month
        Finally
            _loading = False
        End Try
        ' Reloads once after both combos are set, instead of once per SelectedIndexChanged, which
        ' would query an intermediate year and month.
        If _mode = ListMode.Result Then ReloadResultList()
    End Sub

    ''' <summary>
    ''' Selects the current year and month under _loading, then reloads once if the Result tab is
    ''' active.
    ''' </summary>
    Private Sub GoToResultToday(sender As Object, e As EventArgs)
        Dim today = Date.Today
        _loading = True
        Try
            _cboResultYear.SelectedItem = today.Year
            _cboResultMonth.SelectedItem = today.Month
        Finally
            _loading = False
        End Try
        If _mode = ListMode.Result Then ReloadResultList()
    End Sub

    ''' <summary>
    ''' Passes preserveSelection so the current request stays selected if it still matches the
    ''' filter.
    ''' </summary>
    Private Sub OnResultNameFilterChanged(sender As Object, e As EventArgs)
        If _loading OrElse _mode <> ListMode.Result Then Return
        BindFilteredResultGrid(preserveSelection:=True)
    End Sub

    ''' <summary>
    ''' A status index of 0 or -1 leaves statusFilter empty, which loads every processed status.
    ''' Indexes 1 to 4 map to the listed status codes. The month table is cached in
    ''' _resultMonthTable for later name filtering, and the grid is bound with the first row
    ''' selected.
    ''' </summary>
    Private Sub ReloadResultList()
        If _cboResultYear.SelectedItem Is Nothing OrElse _cboResultMonth.SelectedItem Is Nothing Then Return

        _loading = True
        Dim year = Convert.ToInt32(_cboResultYear.SelectedItem)
        Dim month = Convert.ToInt32(_cboResultMonth.SelectedItem)
        Dim statusFilter As String = ""
        Select Case _cboResultStatus.SelectedIndex
            Case 1 : statusFilter = "Confirmed"
            Case 2 : statusFilter = "Rejected"
            Case 3 : statusFilter = "Cancelled"
            Case 4 : statusFilter = "PartialCancelled"
        End Select

        _resultMonthTable = AttendanceRequestQueries.LoadProcessedByMonth(AppSession.CompanyId, year, month, statusFilter)
        AttendanceRequestQueries.ApplyStatusDisplay(_resultMonthTable)
        BindFilteredResultGrid(preserveSelection:=False)
        _loading = False

        If _mode = ListMode.Result AndAlso _gridResult.Rows.Count > _gridResult.Rows.Fixed Then
            LoadSelected()
        End If
    End Sub

    ''' <summary>
    ''' wantId has to be captured first, because ClearSelectionUi below resets _currentId to 0.
    ''' </summary>
    Private Sub BindFilteredResultGrid(preserveSelection As Boolean)
        Dim wantId As Long = If(preserveSelection, _currentId, 0)
        Dim table = _resultMonthTable
        ' Before the first month load the cache is Nothing, so an empty table binds an empty grid.
        If table Is Nothing Then table = New DataTable()
        Dim nameFilter = If(_txtResultNameFilter.Text, "").Trim()

        Dim view = New DataView(table)
        ' The filter is set only when the 이름 column exists, since a DataView RowFilter naming a
        ' missing column throws. The wildcards on both sides make it a substring match.
        If nameFilter.Length > 0 AndAlso table.Columns.Contains("이름") Then
            view.RowFilter = "이름 LIKE '%" & EscapeDataViewFilter(nameFilter) & "%'"
        End If

        _gridResult.DataSource = view
        ApplyResultGridColumns()

        ClearSelectionUi("해당 월 처리 결과가 없습니다. 행을 선택하세요.")
        ' The sum is taken over the filtered view, so it reflects the name filter.
        UpdateResultConfirmedSum(view)
        ' Falls back to today's year and month when a combo has no selection. The month is
        ' zero-padded, so month 3 shows as "03", followed by the row count and a filter marker
        ' when a name filter is active.
        Dim y = If(_cboResultYear.SelectedItem IsNot Nothing, Convert.ToInt32(_cboResultYear.SelectedItem), Date.Today.Year)
        Dim m = If(_cboResultMonth.SelectedItem IsNot Nothing, Convert.ToInt32(_cboResultMonth.SelectedItem), Date.Today.Month)
        _lblStatus.Text = y.ToString(CultureInfo.InvariantCulture) & "-" & m.ToString("00", CultureInfo.InvariantCulture) &
            " · " & view.Count.ToString(CultureInfo.InvariantCulture) & "건" & If(nameFilter.Length > 0, " (필터)", "")

        Dim restored = False
        ' Scans the rows for the remembered Id. The Id column is hidden but still present, so it
        ' can be read and matched.
        If wantId > 0 AndAlso _gridResult.Cols.Contains("Id") Then
            For i = _gridResult.Rows.Fixed To _gridResult.Rows.Count - 1
                Dim v = _gridResult(i, "Id")
                If v IsNot Nothing AndAlso v IsNot DBNull.Value AndAlso Convert.ToInt64(v) = wantId Then
                    _gridResult.Row = i
                    restored = True
                    Exit For
                End If
            Next
        End If
        ' If the previous row is gone or no Id was kept, the first data row is selected.
        If Not restored AndAlso _gridResult.Rows.Count > _gridResult.Rows.Fixed Then
            _gridResult.Row = _gridResult.Rows.Fixed
        End If
        If _mode = ListMode.Result AndAlso _gridResult.Rows.Count > _gridResult.Rows.Fixed Then
            LoadSelected()
        End If
    End Sub

    ''' <summary>
    ''' Adds the 일수 value of rows whose 상태 cell equals the text 결재완료 exactly (ordinal), not a status
    ''' code such as Confirmed. Rows with a null 일수 are skipped and not counted. For example, three
    ''' such rows holding 1.000, 0.500 and null give a total of 1.5 from 2 rows.
    ''' </summary>
    Private Sub UpdateResultConfirmedSum(view As DataView)
        Dim totalDays As Decimal = 0D
        Dim confirmedCount As Integer = 0
        If view IsNot Nothing Then
            For Each drv As DataRowView In view
                Dim status As String = Convert.ToString(drv("상태"))
                If Not String.Equals(status, "결재완료", StringComparison.Ordinal) Then Continue For
                If drv("일수") Is Nothing OrElse drv("일수") Is DBNull.Value Then Continue For
                ' Decimal keeps fractional day values exact when summed.
                totalDays += Convert.ToDecimal(drv("일수"), CultureInfo.InvariantCulture)
                confirmedCount += 1
            Next
        End If
        _lblResultConfirmedSum.Text = "결재완료 합계(원장): " & _
            AttendanceDayExpand.FormatLedgerDisplay(totalDays) &
            " (" & confirmedCount.ToString(CultureInfo.InvariantCulture) & "건)"
    End Sub

    ''' <summary>
    ''' Doubles single quotes for the filter's string literal, and wraps [, % and * in brackets so
    ''' LIKE treats them as plain characters. [ is escaped before % and *, because their
    ''' replacements add [ characters that must not be escaped again. For example, "50%" becomes
    ''' "50[%]". Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function EscapeDataViewFilter(value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''").Replace("[", "[[]").Replace("%", "[%]").Replace("*", "[*]")
    End Function

    ''' <summary>
    ''' Resets the id and both flags and shows the prompt. The reason and note boxes and the cancel
    ''' start date are cleared only outside Result mode; on the Result tab they keep their content
    ''' until LoadSelected fills them.
    ''' </summary>
    Private Sub ClearSelectionUi(prompt As String)
        _currentId = 0
        _canRequestCancel = False
        _canDateCorrect = False
        _lblDetail.Text = prompt
        If _mode <> ListMode.Result Then
            _txtReason.Text = ""
            _txtCancelNote.Text = ""
            _dtCancelFrom.Value = Date.Today
        End If
        ApplyDetailMode()
    End Sub

    ''' <summary>
    ''' Hides the key columns, captions 일수 as the ledger value with three decimals, and formats the
    ''' start and end times to the minute.
    ''' </summary>
    Private Sub ApplyPendingGridColumns()
        HideKeyColumns(_gridPending)
        SetCol(_gridPending, "상태", "상태", 72)
        SetCol(_gridPending, "조직", "조직", 100)
        SetCol(_gridPending, "이름", "이름", 80)
        SetCol(_gridPending, "종류", "종류", 72)
        SetCol(_gridPending, "일수", "원장", 56)
        If _gridPending.Cols.Contains("일수") Then _gridPending.Cols("일수").Format = "0.000"
        SetCol(_gridPending, "시작일시", "시작", 130)
        SetCol(_gridPending, "종료일시", "종료", 130)
        ApplyStartEndDateTimeFormat(_gridPending)
        SetCol(_gridPending, "기간표기", "체감", 72)
        SetCol(_gridPending, "사유", "사유", 140)
        SetCol(_gridPending, "제출일", "제출일", 90)
    End Sub

    ''' <summary>
    ''' Same layout as the pending grid, plus the cancel start date and cancel reason. The cancel
    ''' note stays hidden.
    ''' </summary>
    Private Sub ApplyCancelGridColumns()
        HideKeyColumns(_gridCancel)
        SetCol(_gridCancel, "상태", "상태", 72)
        SetCol(_gridCancel, "조직", "조직", 100)
        SetCol(_gridCancel, "이름", "이름", 80)
        SetCol(_gridCancel, "종류", "종류", 72)
        SetCol(_gridCancel, "일수", "원장", 56)
        If _gridCancel.Cols.Contains("일수") Then _gridCancel.Cols("일수").Format = "0.000"
        SetCol(_gridCancel, "시작일시", "시작", 130)
        SetCol(_gridCancel, "종료일시", "종료", 130)
        ApplyStartEndDateTimeFormat(_gridCancel)
        SetCol(_gridCancel, "기간표기", "체감", 72)
        SetCol(_gridCancel, "사유", "사유", 120)
        SetCol(_gridCancel, "제출일", "제출일", 90)
        SetCol(_gridCancel, "취소시작일", "취소시작", 90)
        SetCol(_gridCancel, "취소사유", "취소사유", 120)
        If _gridCancel.Cols.Contains("취소비고") Then _gridCancel.Cols("취소비고").Visible = False
    End Sub

    ''' <summary>
    ''' Adds the processed and cancel-processed timestamps. The note, cancel reason and cancel note
    ''' are hidden here and shown in the detail pane by LoadSelected instead.
    ''' </summary>
    Private Sub ApplyResultGridColumns()
        HideKeyColumns(_gridResult)
        SetCol(_gridResult, "상태", "상태", 72)
        SetCol(_gridResult, "조직", "조직", 100)
        SetCol(_gridResult, "이름", "이름", 80)
        SetCol(_gridResult, "종류", "종류", 72)
        SetCol(_gridResult, "일수", "원장", 56)
        If _gridResult.Cols.Contains("일수") Then _gridResult.Cols("일수").Format = "0.000"
        SetCol(_gridResult, "시작일시", "시작", 130)
        SetCol(_gridResult, "종료일시", "종료", 130)
        ApplyStartEndDateTimeFormat(_gridResult)
        SetCol(_gridResult, "기간표기", "체감", 72)
        SetCol(_gridResult, "사유", "사유", 120)
        SetCol(_gridResult, "제출일", "제출일", 90)
        SetCol(_gridResult, "확정일시", "처리일시", 130)
        SetCol(_gridResult, "취소확정일시", "취소처리", 130)
        If _gridResult.Cols.Contains("비고") Then _gridResult.Cols("비고").Visible = False
        If _gridResult.Cols.Contains("취소사유") Then _gridResult.Cols("취소사유").Visible = False
        If _gridResult.Cols.Contains("취소비고") Then _gridResult.Cols("취소비고").Visible = False
    End Sub

    Private Shared Sub ApplyStartEndDateTimeFormat(grid As C1.Win.C1FlexGrid.C1FlexGrid)
        If grid Is Nothing Then Return
        If grid.Cols.Contains("시작일시") Then grid.Cols("시작일시").Format = "yyyy-MM-dd HH:mm"
        If grid.Cols.Contains("종료일시") Then grid.Cols("종료일시").Format = "yyyy-MM-dd HH:mm"
    End Sub

    ''' <summary>
    ''' Hides the key columns but keeps them in the grid, so GetSelectedId and
    ''' BindFilteredResultGrid can still read Id.
    ''' </summary>
    Private Shared Sub HideKeyColumns(grid As C1.Win.C1FlexGrid.C1FlexGrid)
        SupportFlexGrid.HideIdColumn(grid)
        If grid.Cols.Contains("직원Id") Then grid.Cols("직원Id").Visible = False
        If grid.Cols.Contains("종류코드") Then grid.Cols("종류코드").Visible = False
    End Sub

    ''' <summary>
    ''' Skips names the bound table lacks, so a query missing a column does not throw. It also makes
    ''' each configured column visible.
    ''' </summary>
    Private Shared Sub SetCol(grid As C1.Win.C1FlexGrid.C1FlexGrid, name As String, caption As String, width As Integer)
        If grid.Cols.Contains(name) Then
            With grid.Cols(name)
                .Caption = caption
                .Width = width
                .Visible = True
            End With
        End If
    End Sub

    ''' <summary>
    ''' Returns during loads and when this grid's tab is not active. A move within the same row (a
    ''' column change only) is ignored once a request is loaded. With _currentId at 0, as after
    ''' ClearSelectionUi, the same row still loads.
    ''' </summary>
    Private Sub OnPendingGridAfterRowColChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs)
        If _loading OrElse _mode <> ListMode.Pending Then Return
        If e.NewRange.TopRow = e.OldRange.TopRow AndAlso _currentId > 0 Then Return
        LoadSelected()
    End Sub

    Private Sub OnCancelGridAfterRowColChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs)
        If _loading OrElse _mode <> ListMode.Cancel Then Return
        If e.NewRange.TopRow = e.OldRange.TopRow AndAlso _currentId > 0 Then Return
        LoadSelected()
    End Sub

    Private Sub OnResultGridAfterRowColChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs)
        If _loading OrElse _mode <> ListMode.Result Then Return
        If e.NewRange.TopRow = e.OldRange.TopRow AndAlso _currentId > 0 Then Return
        LoadSelected()
    End Sub

    ''' <summary>
    ''' Same rules as the other grids, but it loads from the correction-log grid, where _currentId
    ''' holds the log row Id.
    ''' </summary>
    Private Sub OnCorrectLogGridAfterRowColChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs)
        If _loading OrElse _mode <> ListMode.CorrectLog Then Return
        If e.NewRange.TopRow = e.OldRange.TopRow AndAlso _currentId > 0 Then Return
        LoadCorrectLogSelected()
    End Sub

    ''' <summary>
    ''' Builds the detail text from the grid cells only, with no database call, unlike LoadSelected.
    ''' Both action flags stay False, so no cancel or correction can start from this tab.
    ''' </summary>
    Private Sub LoadCorrectLogSelected()
        _canRequestCancel = False
        _canDateCorrect = False
        Dim r = _gridCorrectLog.Row
        ' A row index below Fixed means the header or no selection (-1), so the pane is reset to a
        ' prompt.
        If r < _gridCorrectLog.Rows.Fixed Then
            _currentId = 0
            _lblDetail.Text = "정정로그 행을 선택하세요."
            _txtReason.Text = ""
            ApplyDetailMode()
            Return
        End If

        Dim id As Long = 0
        If _gridCorrectLog.Cols.Contains("Id") Then
            Dim idVal = _gridCorrectLog(r, "Id")
            If idVal IsNot Nothing AndAlso idVal IsNot DBNull.Value Then id = Convert.ToInt64(idVal)
        End If
        _currentId = id

        Dim reqId As Long = 0
        If _gridCorrectLog.Cols.Contains("신청Id") Then
            Dim rv = _gridCorrectLog(r, "신청Id")
            If rv IsNot Nothing AndAlso rv IsNot DBNull.Value Then reqId = Convert.ToInt64(rv)
        End If

        ' The local helpers capture r. DateStr and DayStr return "-" for a missing column or a
        ' null cell, while CellStr returns an empty string for a missing column.
        Dim DateStr = Function(col As String) As String
                          If Not _gridCorrectLog.Cols.Contains(col) Then Return "-"
                          Dim v = _gridCorrectLog(r, col)
                          If v Is Nothing OrElse v Is DBNull.Value Then Return "-"
                          Return Convert.ToDateTime(v).ToString("yyyy-MM-dd HH:mm")
                      End Function

        Dim DayStr = Function(col As String) As String
                         If Not _gridCorrectLog.Cols.Contains(col) Then Return "-"
                         Dim v = _gridCorrectLog(r, col)
                         If v Is Nothing OrElse v Is DBNull.Value Then Return "-"
                         Return AttendanceDayExpand.FormatDays(Convert.ToDecimal(v, CultureInfo.InvariantCulture))
                     End Function

        Dim CellStr = Function(col As String) As String
                          If Not _gridCorrectLog.Cols.Contains(col) Then Return ""
                          Return Convert.ToString(_gridCorrectLog(r, col))
                      End Function

        Dim correctedAt = DateStr("정정일시")
        ' The request number is appended only when 신청Id is positive. The lines that follow give
        ' the correction time and who made it, the before and after kind, period and day count,
        ' then both reasons.
        _lblDetail.Text = CellStr("신청자") & " / " & CellStr("조직") & If(reqId > 0, " · 신청#" & reqId.ToString(CultureInfo.InvariantCulture), "") & Environment.NewLine &
            "정정: " & correctedAt & " · " & CellStr("정정자") & Environment.NewLine &
            "이전: " & CellStr("이전종류명") & " · " & DateStr("이전시작일시") & " ~ " & DateStr("이전종료일시") & " · " & DayStr("이전일수") & "일" &
            Environment.NewLine & "이후: " & CellStr("이후종류명") & " · " & DateStr("이후시작일시") & " ~ " & DateStr("이후종료일시") & " · " & DayStr("이후일수") & "일" &
            Environment.NewLine & "이전사유: " & CellStr("이전사유") &
            Environment.NewLine & "이후사유: " & CellStr("이후사유")
        ' The correction reason goes into the reason box and the note into the cancel-note box.
        ' ApplyDetailMode makes both read-only in this mode.
        _txtReason.Text = CellStr("정정사유")
        _txtCancelNote.Text = CellStr("비고")
        ApplyDetailMode()
    End Sub

    ''' <summary>
    ''' In CorrectLog mode this delegates to LoadCorrectLogSelected. Otherwise it reads the Id from
    ''' the active grid, reloads the full row by Id, builds the detail text, and adds extras per
    ''' mode.
    ''' </summary>
    Private Sub LoadSelected()
        If _mode = ListMode.CorrectLog Then
            LoadCorrectLogSelected()
            Return
        End If
        _currentId = GetSelectedId()
        _canRequestCancel = False
        _canDateCorrect = False
        ' With no Id only the buttons are refreshed; the label keeps the prompt ClearSelectionUi
        ' set.
        If _currentId <= 0 Then
            ApplyDetailMode()
            Return
        End If

        Dim row = AttendanceRequestQueries.LoadById(AppSession.CompanyId, _currentId)
        ' When the row no longer exists for this company, the same minimal refresh happens.
        If row Is Nothing Then
            ApplyDetailMode()
            Return
        End If

        Dim statusCode As String = Convert.ToString(row("상태"))
        Dim statusName As String = AttendanceRequestQueries.StatusDisplayName(statusCode)
        Dim confirmedText As String = "-"
        ' Processed and cancel-processed timestamps are converted with ToLocalTime before display,
        ' while the start and end times are formatted as stored.
        If row("확정일시") IsNot DBNull.Value Then
            confirmedText = Convert.ToDateTime(row("확정일시")).ToLocalTime().ToString("yyyy-MM-dd HH:mm")
        End If
        Dim cancelConfirmedText As String = "-"
        If row("취소확정일시") IsNot DBNull.Value Then
            cancelConfirmedText = Convert.ToDateTime(row("취소확정일시")).ToLocalTime().ToString("yyyy-MM-dd HH:mm")
        End If
        Dim startText As String = Convert.ToDateTime(row("시작일시")).ToString("yyyy-MM-dd HH:mm")
        Dim endText As String = Convert.ToDateTime(row("종료일시")).ToString("yyyy-MM-dd HH:mm")
        Dim detailText As String =
            Convert.ToString(row("이름스냅")) & " / " & Convert.ToString(row("조직명소냅")) & Environment.NewLine &
            statusName & " · " & Convert.ToString(row("종류명")) & " · " &
            Convert.ToString(row("기간표기")) & Environment.NewLine &
            startText & " ~ " & endText & Environment.NewLine &
            "사유: " & Convert.ToString(row("사유")) & Environment.NewLine &
            "제출일: " & If(row("제출일") IsNot DBNull.Value, Convert.ToDateTime(row("제출일")).ToString("yyyy-MM-dd"), "-")

        If _mode = ListMode.Result Then
            detailText &= Environment.NewLine & "처리일시: " & confirmedText
            If cancelConfirmedText <> "-" Then
                detailText &= Environment.NewLine & "취소처리: " & cancelConfirmedText
            End If
            ' Status codes are compared ignoring case.
            Dim isConfirmed = String.Equals(statusCode, "Confirmed", StringComparison.OrdinalIgnoreCase)
            Dim isPartial = String.Equals(statusCode, "PartialCancelled", StringComparison.OrdinalIgnoreCase)
            ' Only Confirmed rows can be corrected; PartialCancelled rows cannot.
            _canDateCorrect = isConfirmed AndAlso _hasDateCorrect

            Dim noteRow = Convert.ToString(row("비고"))
            ' A Confirmed or PartialCancelled request with zero active usages gets the
            ' missing-ledger warning. Only when that warning does not apply is a note containing
            ' the manual-delete marker shown instead.
            Dim activeUsages = AttendanceUsageQueries.CountActiveUsagesForRequest(AppSession.CompanyId, _currentId)
            If (isConfirmed OrElse isPartial) AndAlso activeUsages = 0 Then
                detailText &= Environment.NewLine & "※ 사용 원장 없음 — 달력에 표시되지 않습니다. (수동 삭제·데이터 누락). 대기 목록에서 다시 결재완료하면 원장을 만들 수 있습니다."
            ElseIf noteRow.IndexOf("[원장 수동삭제]", StringComparison.Ordinal) >= 0 Then
                detailText &= Environment.NewLine & "※ " & noteRow.Trim()
            End If

            ' Remaining-cancel info is queried only for Confirmed or PartialCancelled rows. A
            ' returned row means something is left to cancel and turns on the cancel-request UI.
            Dim canRemainCancel = isConfirmed OrElse isPartial
            Dim remainRow As DataRow = Nothing
            If canRemainCancel Then
                remainRow = AttendanceRequestQueries.LoadCancelRemainInfo(AppSession.CompanyId, _currentId)
            End If
            _canRequestCancel = (remainRow IsNot Nothing)

            If _canRequestCancel Then
                Dim minFrom As Date = Convert.ToDateTime(remainRow("최초잔여일")).Date
                ' The cancel start defaults to the later of the first remaining day and today. For
                ' example, a first remaining day three days ago gives today, while one two weeks
                ' ahead keeps that date.
                _dtCancelFrom.Value = If(minFrom >= Date.Today, minFrom, Date.Today)
                _txtReason.Text = ""
                _txtCancelNote.Text = ""
                detailText &= Environment.NewLine & "잔여취소(원장) " & AttendanceDayExpand.FormatLedgerDisplay(Convert.ToDecimal(remainRow("잔여취소일수"))) &
                    " (시작 가능: " & minFrom.ToString("yyyy-MM-dd") & ")"
            Else
                ' When no cancel is possible, any past cancel reason is added to the detail, and
                ' the boxes show the stored note and cancel note read-only.
                Dim cancelReason As String = Convert.ToString(row("취소사유"))
                If cancelReason.Length > 0 Then
                    detailText &= Environment.NewLine & "취소사유: " & cancelReason
                End If
                _txtReason.Text = noteRow
                _txtCancelNote.Text = Convert.ToString(row("취소비고"))
            End If
        ElseIf _mode = ListMode.Cancel Then
            ' On the Cancel tab the submitted start date, reason and note are shown. The note box
            ' stays editable for a rejection note.
            If row("취소시작일") IsNot DBNull.Value Then
                _dtCancelFrom.Value = Convert.ToDateTime(row("취소시작일")).Date
                detailText &= Environment.NewLine & "취소시작: " & _dtCancelFrom.Value.ToString("yyyy-MM-dd")
            End If
            _txtReason.Text = Convert.ToString(row("취소사유"))
            _txtCancelNote.Text = Convert.ToString(row("취소비고"))
        Else
            ' On the Pending tab both boxes start empty, so a rejection note is typed fresh.
            _txtReason.Text = ""
            _txtCancelNote.Text = ""
        End If

        _lblDetail.Text = detailText
        ' Runs last so visibility reflects the flags computed above.
        ApplyDetailMode()
    End Sub

    ''' <summary>
    ''' Opens the correction dialog modally for the selected Confirmed request, passing the acting
    ''' employee. The result list is reloaded only when the dialog returns OK.
    ''' </summary>
    Private Sub OnOpenAttendanceCorrect(sender As Object, e As EventArgs)
        If Not _hasDateCorrect Then Return
        If _currentId <= 0 OrElse Not _canDateCorrect Then
            MessageBox.Show("결재완료된 근태계를 선택하세요.", "근태계 정정", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Using dlg As New Dialogs.fmAttendanceCorrect(AppSession.CompanyId, AppSession.EmployeeId, _currentId)
            If dlg.ShowDialog(Me.FindForm()) = DialogResult.OK Then
                ReloadResultList()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Picks the grid by mode; CorrectLog falls through to the pending grid, but LoadSelected never
    ''' calls this in that mode. Returns 0 for a header or missing row, a missing Id column, or a
    ''' null cell.
    ''' </summary>
    Private Function GetSelectedId() As Long
        Dim grid = If(_mode = ListMode.Cancel, _gridCancel, If(_mode = ListMode.Result, _gridResult, _gridPending))
        Dim r = grid.Row
        If r < grid.Rows.Fixed Then Return 0
        If Not grid.Cols.Contains("Id") Then Return 0
        Dim v = grid(r, "Id")
        If v Is Nothing OrElse v Is System.DBNull.Value Then Return 0
        Return Convert.ToInt64(v)
    End Function

    ''' <summary>
    ''' On the Cancel tab this completes the cancellation, and on the Pending tab it confirms the
    ''' request. Other tabs do nothing. Each path asks first, shows the query's ErrorMessage on
    ''' failure, and reloads before the success message.
    ''' </summary>
    Private Sub OnConfirm(sender As Object, e As EventArgs)
        If _currentId <= 0 Then
            MessageBox.Show("대상을 선택하세요.", "처리", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        If _mode = ListMode.Cancel Then
            If MessageBox.Show("취소 결재를 완결할까요? 잔여일이 복원되고 달력에 「취소」로 표시됩니다.", "취소 완결",
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
            Dim result = AttendanceRequestQueries.ConfirmCancel(AppSession.CompanyId, AppSession.EmployeeId, _currentId)
            If Not result.Success Then
                MessageBox.Show(result.ErrorMessage, "취소 완결", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            ReloadCancelList()
            MessageBox.Show("취소 완결되었습니다.", "취소 완결", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        If _mode <> ListMode.Pending Then Return

        ' Re-reads the request before asking, since the list may be out of date.
        If AttendanceRequestQueries.LoadById(AppSession.CompanyId, _currentId) Is Nothing Then
            MessageBox.Show("신청을 찾을 수 없습니다.", "처리 완결", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        If MessageBox.Show(
            "종이 결재가 끝났습니까? 확인 시 잔여·달력에 반영됩니다." & Environment.NewLine &
            "(부여 없음·잔여 부족 시에도 추가 사용으로 반영됩니다.)",
            "처리 완결", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
            Return
        End If

        Dim resultConfirm = AttendanceRequestQueries.Confirm(AppSession.CompanyId, AppSession.EmployeeId, _currentId)

        If Not resultConfirm.Success Then
            MessageBox.Show(resultConfirm.ErrorMessage, "처리 완결", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        ReloadPendingList()
        MessageBox.Show("처리 완결되었습니다.", "처리 완결", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Returns silently when nothing is selected. A cancel rejection sends the cancel-note box as
    ''' its note; a normal rejection sends the reason box.
    ''' </summary>
    Private Sub OnReject(sender As Object, e As EventArgs)
        If _currentId <= 0 Then Return

        If _mode = ListMode.Cancel Then
            If MessageBox.Show("이 취소 상신을 반려할까요?", "취소 반려", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return

            Dim reject = AttendanceRequestQueries.RejectCancel(
                AppSession.CompanyId, AppSession.EmployeeId, _currentId, _txtCancelNote.Text)
            If Not reject.Success Then
                MessageBox.Show(reject.ErrorMessage, "취소 반려", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If

            ReloadCancelList()
            Return
        End If

        If _mode <> ListMode.Pending Then Return

        If MessageBox.Show("이 근태계를 반려할까요?", "반려",
                MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
            Return
        End If

        Dim result = AttendanceRequestQueries.Reject(
            AppSession.CompanyId, AppSession.EmployeeId, _currentId, _txtReason.Text)

        If Not result.Success Then
            MessageBox.Show(result.ErrorMessage, "반려", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        ReloadPendingList()
    End Sub

    ''' <summary>
    ''' Requires the Result tab, a remaining-cancel row, a selection and a non-blank reason. It
    ''' sends the start date with the time removed, the reason and the note.
    ''' </summary>
    Private Sub OnRequestCancel(sender As Object, e As EventArgs)
        If _mode <> ListMode.Result OrElse Not _canRequestCancel Then Return

        If _currentId <= 0 Then
            MessageBox.Show("대상을 선택하세요.", "취소 상신", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        If String.IsNullOrWhiteSpace(_txtReason.Text) Then
            MessageBox.Show("취소사유를 입력하세요.", "취소 상신", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        If MessageBox.Show("취소 시작일 " & _dtCancelFrom.Value.ToString("yyyy-MM-dd") & " 이후 잔여를 취소 상신할까요?",
                "취소 상신", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return

        Dim result = AttendanceRequestQueries.RequestCancel(
            AppSession.CompanyId, AppSession.EmployeeId, _currentId,
            _dtCancelFrom.Value.Date, _txtReason.Text, _txtCancelNote.Text)

        If Not result.Success Then
            MessageBox.Show(result.ErrorMessage, "취소 상신", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        MessageBox.Show("취소 상신되었습니다. 「취소」탭에서 인쇄·완결하세요.", "취소 상신", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Relies on the cancel page sitting at index 1. Switching tabs fires OnTabChanged, which
        ' reloads the cancel list.
        _tabs.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Reloads the row and prints the cancel slip when on the Cancel tab or when the status is
    ''' CancelSubmitted, Cancelled or PartialCancelled. Otherwise it prints the regular slip built
    ''' through AttendanceSlipModel. The preview checkbox decides whether a preview is shown. A
    ''' missing row returns without a message.
    ''' </summary>
    Private Sub RunPrintClick(sender As Object, e As EventArgs)
        If _mode = ListMode.CorrectLog Then Return
        If _currentId <= 0 Then
            MessageBox.Show("대상을 선택하세요.", "인쇄", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        Dim lrRow = AttendanceRequestQueries.LoadById(AppSession.CompanyId, _currentId)
        If lrRow Is Nothing Then Return

        Dim stCode As String = Convert.ToString(lrRow("상태"))
        Dim isCancelPrint = (_mode = ListMode.Cancel) OrElse
            String.Equals(stCode, "CancelSubmitted", StringComparison.OrdinalIgnoreCase) OrElse
            String.Equals(stCode, "Cancelled", StringComparison.OrdinalIgnoreCase) OrElse
            String.Equals(stCode, "PartialCancelled", StringComparison.OrdinalIgnoreCase)

        If isCancelPrint Then
            SupportLiteReportService.Print(
                "근태계취소.lrd",
                AttendanceCancelSlipLiteReport.ToReportData(lrRow),
                Me.FindForm(),
                _chkPreviewBeforePrint.Checked,
                "근태계취소",
                Nothing)
        Else
            Dim model = AttendanceSlipModel.FromRequestRow(lrRow)
            SupportLiteReportService.Print(
                "근태계.lrd",
                AttendanceSlipLiteReport.ToReportData(model),
                Me.FindForm(),
                _chkPreviewBeforePrint.Checked,
                "근태계",
                Nothing)
        End If
    End Sub

End Class
End Namespace
