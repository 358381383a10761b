' Shows and edits each employee's yearly leave grant for one chosen year: the current-year grant,
' extra grant, previous-year carry (which may be negative) and a note. ReloadAll loads the
' company's list for the year into a local DataTable (_fullView); its DefaultView, filtered by the
' search box, feeds the grid. The selected grid row drives ReloadDetail, which fills the
' right-hand editor from the per-employee year summary. Single, batch and policy-based saves all
' go through AttendanceUsageQueries and finish with ReloadAll. While the grid is rebuilt or checks
' are set in code, the _loading flag is raised so grid events and the search timer do not start
' nested reloads; detail and status refreshes run after it is cleared.
Imports System.Globalization
Imports AlteVel.DesktopSupport.Attendance
Imports AlteVel.DesktopSupport.Attendance.Print
Imports AlteVel.DesktopSupport.Core.Data
Imports AlteVel.DesktopSupport.Shell.Dialogs
Imports AlteVel.DesktopSupport.Shell.Print
Imports AlteVel.DesktopSupport.Shell.Ui
Imports C1.Win.C1FlexGrid

Namespace Shell.Views

    ''' <summary>
    ''' All data access goes through shared query classes keyed by AppSession.CompanyId, so the
    ''' control keeps only UI state: the year, the bound table, the selected Id and the loading
    ''' guard.
    ''' </summary>
    Public Class ucAttendanceUsageView
        Inherits UserControl

        Private ReadOnly _lblYearValue As New Label()
        Private ReadOnly _btnYearPrev As New Button()
        Private ReadOnly _btnYearNext As New Button()
        Private ReadOnly _btnCurrentYear As New Button()
        Private ReadOnly _btnBatchGrant As New Button()
        Private ReadOnly _btnPolicyGrant As New Button()
        Private ReadOnly _btnPrint As New Button()
        Private ReadOnly _btnExport As New Button()
        Private ReadOnly _txtQuick As New TextBox()
        Private ReadOnly _grid As New C1.Win.C1FlexGrid.C1FlexGrid()
        Private ReadOnly _lblTarget As New Label()
        Private ReadOnly _numGrant As New NumericUpDown()
        Private ReadOnly _numExtra As New NumericUpDown()
        Private ReadOnly _numCarry As New NumericUpDown()
        Private ReadOnly _txtNote As New TextBox()
        Private ReadOnly _lblSummary As New Label()
        Private ReadOnly _btnSaveGrant As New Button()
        Private ReadOnly _btnManual As New Button()
        Private ReadOnly _btnReload As New Button()
        Private ReadOnly _lblStatus As New Label()
        Private ReadOnly _tips As New ToolTip()
        ''' <summary>
        ''' Raw result of LoadGrantListForYear. It is read only inside ReloadAll, which copies it
        ''' into _fullView.
        ''' </summary>
        Private _listTable As DataTable
        ''' <summary>
        ''' Grid-shaped copy of the list with a Boolean 선택 column. Its DefaultView carries the
        ''' search RowFilter, but the table itself keeps every row, so check lookups and
        ''' TryGetEmployeeRowInfo also see rows the filter hides.
        ''' </summary>
        Private _fullView As DataTable
        ''' <summary>
        ''' Re-entrancy guard, set while the grid is rebound or checks are written in code.
        ''' ReloadDetail and the grid and search handlers return early while it is True.
        ''' </summary>
        Private _loading As Boolean
        ''' <summary>
        ''' Id of the employee last shown in the editor, or 0 when none is shown. ReloadAll and
        ''' ApplyQuickFilter use it to reselect the same employee after rebinding.
        ''' </summary>
        Private _currentId As Long
        ''' <summary>
        ''' Selected grant year, starting at today's year. ShiftYear keeps it inside 2000..2100;
        ''' GoToCurrentYear sets it directly.
        ''' </summary>
        Private _year As Integer = Date.Today.Year
        ''' <summary>
        ''' Created on the first text change and reused afterwards, so only one Tick handler is ever
        ''' attached.
        ''' </summary>
        Private _quickTimer As Timer

        ''' <summary>
        ''' Builds the whole layout, then calls ReloadAll so the control shows the current year's
        ''' list as soon as it is created. This needs AppSession to already hold a company and
        ''' permissions.
        ''' </summary>
        Public Sub New()
            SuspendLayout()
            Dock = DockStyle.Fill
            BackColor = Color.White
            Font = New Font("맑은 고딕", 9.0F)
            ' Tooltips appear after 0.4 s and stay up for 16 s, long enough for the multi-line
            ' hints below.
            _tips.AutoPopDelay = 16000
            _tips.InitialDelay = 400

            Dim root As New Panel() With {
                .Dock = DockStyle.Fill,
                .Padding = New Padding(10),
                .BackColor = Color.White
                }

            Dim header As New TableLayoutPanel() With {
                .Dock = DockStyle.Top,
                .Height = 76,
                .ColumnCount = 1,
                .RowCount = 2,
                .Padding = New Padding(4, 0, 4, 10)
                }
            header.RowStyles.Add(New RowStyle(SizeType.Absolute, 28.0F))
            header.RowStyles.Add(New RowStyle(SizeType.Absolute, 32.0F))

            Dim lblTitle As New Label() With {
                .Dock = DockStyle.Fill,
                .Text = "연차 부여",
                .Font = New Font("맑은 고딕", 12.0F, FontStyle.Bold),
                .TextAlign = ContentAlignment.MiddleLeft
                }
            _tips.SetToolTip(lblTitle, "당해 부여일·추가 부여일·전년 잔여일을 저장합니다. 잔여일 = 당해+추가+전년잔여 − 사용일수.")

            Dim pnlYear As New FlowLayoutPanel() With {
                .Dock = DockStyle.Fill,
                .WrapContents = False,
                .Padding = New Padding(0, 2, 0, 0)
                }
            Dim lblYear As New Label() With {
                .Text = "연도",
                .AutoSize = True,
                .Margin = New Padding(0, 6, 6, 0)
                }
            _lblYearValue.Text = _year.ToString(CultureInfo.InvariantCulture)
            _lblYearValue.AutoSize = False
            _lblYearValue.Width = 56
            _lblYearValue.Height = 24
            _lblYearValue.TextAlign = ContentAlignment.MiddleCenter
            _lblYearValue.BorderStyle = BorderStyle.FixedSingle
            _lblYearValue.Margin = New Padding(0, 2, 4, 0)
            _tips.SetToolTip(_lblYearValue, "부여 연도(2000~2100). ◀ ▶ 로 이동합니다.")

            _btnYearPrev.Text = "◀"
            _btnYearPrev.Width = 32
            _btnYearPrev.Height = 24
            _btnYearPrev.Margin = New Padding(0, 2, 2, 0)
            ' The lambda drops the sender and args; ShiftYear itself rejects moves outside
            ' 2000..2100.
            AddHandler _btnYearPrev.Click, Sub() ShiftYear(-1)
            _tips.SetToolTip(_btnYearPrev, "이전 연도")

            _btnYearNext.Text = "▶"
            _btnYearNext.Width = 32
            _btnYearNext.Height = 24
            _btnYearNext.Margin = New Padding(0, 2, 8, 0)
            AddHandler _btnYearNext.Click, Sub() ShiftYear(1)
            _tips.SetToolTip(_btnYearNext, "다음 연도")

            _btnCurrentYear.Text = "당해년도"
            _btnCurrentYear.Width = 72
            _btnCurrentYear.Height = 24
            _btnCurrentYear.Margin = New Padding(0, 2, 8, 0)
            ' Jumps back to today's year. It does nothing when that year is already selected.
            AddHandler _btnCurrentYear.Click, AddressOf GoToCurrentYear
            _tips.SetToolTip(_btnCurrentYear, "올해(당해년도)로 이동합니다.")

            _btnBatchGrant.Text = "일괄 부여"
            _btnBatchGrant.Width = 80
            _btnBatchGrant.Height = 24
            _btnBatchGrant.Margin = New Padding(0, 2, 6, 0)
            ' Enabled is a snapshot of the permission taken at construction. The click handlers
            ' still call CanEdit, so the check is repeated at click time.
            _btnBatchGrant.Enabled = HasEditPermission()
            AddHandler _btnBatchGrant.Click, AddressOf OnBatchGrant
            _tips.SetToolTip(_btnBatchGrant, "체크한 직원에게 동일 당해·추가·전년 잔여·비고를 한 번에 저장합니다. (attendance.edit)")

            _btnPolicyGrant.Text = "정책 부여"
            _btnPolicyGrant.Width = 80
            _btnPolicyGrant.Height = 24
            _btnPolicyGrant.Margin = New Padding(0, 2, 8, 0)
            _btnPolicyGrant.Enabled = HasEditPermission()
            AddHandler _btnPolicyGrant.Click, AddressOf OnPolicyGrant
            _tips.SetToolTip(_btnPolicyGrant, "체크한 직원의 입사일·근속년차로 회사 정책(근속→부여일수)을 적용합니다." &
                             Environment.NewLine &
                             "당해 부여일만 갱신하고, 추가·전년 잔여는 기존 값을 유지합니다. 입사일 없는 직원은 건너뜁니다.")

            _btnPrint.Text = "인쇄"
            _btnPrint.Width = 56
            _btnPrint.Height = 24
            _btnPrint.Margin = New Padding(0, 2, 4, 0)
            AddHandler _btnPrint.Click, AddressOf OnPrintClick
            _tips.SetToolTip(_btnPrint, "현재 검색으로 보이는 목록을 연차현황.lrd 로 미리보기·인쇄합니다." &
                             Environment.NewLine & "Reports\연차현황.lrd 를 디자인해 두세요.")

            _btnExport.Text = "내보내기"
            _btnExport.Width = 72
            _btnExport.Height = 24
            _btnExport.Margin = New Padding(0, 2, 0, 0)
            AddHandler _btnExport.Click, AddressOf OnExportExcel
            _tips.SetToolTip(_btnExport, "현재 그리드(보이는 행)를 엑셀 파일로 저장합니다.")

            _btnReload.Text = "새로고침"
            _btnReload.Width = 72
            _btnReload.Height = 24
            _btnReload.Margin = New Padding(0, 2, 8, 0)
            AddHandler _btnReload.Click, Sub() ReloadAll()
            _tips.SetToolTip(_btnReload, "목록·선택 직원 부여를 다시 읽습니다.")

            ' The FlowLayoutPanel places controls left to right in the order they are added here.
            pnlYear.Controls.Add(lblYear)
            pnlYear.Controls.Add(_lblYearValue)
            pnlYear.Controls.Add(_btnYearPrev)
            pnlYear.Controls.Add(_btnYearNext)
            pnlYear.Controls.Add(_btnCurrentYear)
            pnlYear.Controls.Add(_btnReload)
            pnlYear.Controls.Add(_btnBatchGrant)
            pnlYear.Controls.Add(_btnPolicyGrant)
            pnlYear.Controls.Add(_btnPrint)
            pnlYear.Controls.Add(_btnExport)

            header.Controls.Add(lblTitle, 0, 0)
            header.Controls.Add(pnlYear, 0, 1)

            Dim pnlQuick As New FlowLayoutPanel() With {
                .Dock = DockStyle.Top,
                .Height = 34,
                .WrapContents = False,
                .Padding = New Padding(4, 2, 4, 6)
                }
            Dim lblQuick As New Label() With {
                .Text = "검색",
                .AutoSize = True,
                .Margin = New Padding(0, 6, 6, 0)
                }
            _txtQuick.Width = 180
            _txtQuick.Height = 24
            _txtQuick.Margin = New Padding(0, 2, 6, 0)
            _txtQuick.MaxLength = 100
            ' Enter applies the filter at once; ordinary typing goes through the debounced
            ' TextChanged path.
            AddHandler _txtQuick.KeyDown, AddressOf OnQuickKeyDown
            AddHandler _txtQuick.TextChanged, AddressOf OnQuickTextChanged
            _tips.SetToolTip(_txtQuick, "조직명 또는 이름 부분 검색. 입력 후 잠시 기다리거나 Enter.")

            Dim btnCheckAll As New Button() With {
                .Text = "전체",
                .Width = 52,
                .Height = 24,
                .Margin = New Padding(0, 2, 4, 0)
                }
            Dim btnClearAll As New Button() With {
                .Text = "해제",
                .Width = 52,
                .Height = 24,
                .Margin = New Padding(0, 2, 0, 0)
                }
            ' These two are deliberately asymmetric. 전체 checks only rows the current search shows,
            ' while 해제 clears every row in _fullView, including hidden ones.
            AddHandler btnCheckAll.Click, AddressOf OnCheckVisibleAll
            AddHandler btnClearAll.Click, AddressOf OnClearAllChecks
            _tips.SetToolTip(btnCheckAll, "현재 검색으로 보이는 행만 모두 체크합니다.")
            _tips.SetToolTip(btnClearAll, "숨긴 행까지 포함해 모든 체크를 해제합니다.")

            pnlQuick.Controls.Add(lblQuick)
            pnlQuick.Controls.Add(_txtQuick)
            pnlQuick.Controls.Add(btnCheckAll)
            pnlQuick.Controls.Add(btnClearAll)

            ' Shared list defaults are applied before this control's handlers and Dock, so the
            ' settings below take precedence.
            SupportFlexGrid.ApplyListDefaults(_grid)
            _grid.Dock = DockStyle.Fill
            ' A change of selected row reloads the editor; a checkbox edit only refreshes the
            ' check count.
            AddHandler _grid.AfterRowColChange, AddressOf OnGridAfterRowColChange
            AddHandler _grid.AfterEdit, AddressOf OnGridAfterEdit
            _tips.SetToolTip(_grid, "체크 후 「일괄 부여」, 또는 행 선택 후 오른쪽에서 개별 저장합니다.")

            Dim pnlGrid As New Panel() With {
                .Dock = DockStyle.Fill,
                .Padding = New Padding(4, 6, 4, 0)
                }
            pnlGrid.Controls.Add(_grid)

            Dim pnlBody As New Panel() With {
                .Dock = DockStyle.Fill,
                .Padding = New Padding(0, 4, 0, 0)
                }
            ' The master-detail split puts the grid on one side and the editor card from
            ' BuildRightEditor on the other.
            pnlBody.Controls.Add(SupportMasterSplit.CreateVertical(
                                     pnlGrid, BuildRightEditor(), 620, 420, 280))

            ' The panels are added in reverse visual order. WinForms docks from the last-added
            ' control backwards, so the header takes the top edge first, the search bar sits under
            ' it, and pnlBody fills what is left.
            root.Controls.Add(pnlBody)
            root.Controls.Add(pnlQuick)
            root.Controls.Add(header)
            Controls.Add(root)
            ' Layout was suspended while the tree was built. Passing False skips an immediate
            ' layout pass, and the pending layout runs when the control is shown.
            ResumeLayout(False)

            ' This first load also sets the initial row selection and editor contents.
            ReloadAll()
        End Sub

        ''' <summary>
        ''' Builds the right-hand editor card. Its inputs and labels are the shared fields, so
        ''' ReloadDetail writes into them and the save handlers read from them directly.
        ''' </summary>
        Private Function BuildRightEditor() As Control
            Dim pnl As New Panel() With {
                .Dock = DockStyle.Fill,
                .Padding = New Padding(4, 6, 0, 0),
                .BackColor = Color.White
                }

            Dim card As New Panel() With {
                .Dock = DockStyle.Fill,
                .BorderStyle = BorderStyle.FixedSingle,
                .BackColor = Color.White,
                .Padding = New Padding(10, 8, 10, 8)
                }

            ' Six rows from top to bottom: title, target employee, numeric fields, buttons, the
            ' used/remaining summary, and a fill row for the hint and status text.
            Dim tbl As New TableLayoutPanel() With {
                .Dock = DockStyle.Fill,
                .ColumnCount = 1,
                .RowCount = 6
                }
            tbl.RowCount = 6
            tbl.RowStyles.Add(New RowStyle(SizeType.Absolute, 28.0F))
            tbl.RowStyles.Add(New RowStyle(SizeType.Absolute, 36.0F))
            tbl.RowStyles.Add(New RowStyle(SizeType.Absolute, 132.0F))
            tbl.RowStyles.Add(New RowStyle(SizeType.Absolute, 40.0F))
            tbl.RowStyles.Add(New RowStyle(SizeType.Absolute, 36.0F))
            tbl.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0F))

            Dim lblRight As New Label() With {
                .Dock = DockStyle.Fill,
                .Text = "선택 직원 부여",
                .Font = New Font("맑은 고딕", 11.0F, FontStyle.Bold),
                .TextAlign = ContentAlignment.MiddleLeft
                }
            _lblTarget.Dock = DockStyle.Fill
            _lblTarget.ForeColor = Color.DimGray
            _lblTarget.Text = "왼쪽에서 직원을 선택하세요."

            ' A two-column form with an 88 px label column and the inputs filling the rest, one
            ' row per value plus a taller row for the note.
            Dim pnlNum As New TableLayoutPanel() With {
                .Dock = DockStyle.Fill,
                .ColumnCount = 2,
                .RowCount = 4
                }
            pnlNum.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 88.0F))
            pnlNum.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0F))
            pnlNum.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0F))
            pnlNum.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0F))
            pnlNum.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0F))
            pnlNum.RowStyles.Add(New RowStyle(SizeType.Absolute, 36.0F))

            ' Grant and extra spinners are limited to 0..365. The carry spinner also allows values
            ' down to -365, because a negative carry-over is allowed.
            ConfigureNum(_numGrant)
            ConfigureNum(_numExtra)
            ConfigureCarryNum(_numCarry)
            _txtNote.Width = 200
            _txtNote.Height = 24
            _txtNote.MaxLength = 200
            _txtNote.Anchor = AnchorStyles.Top Or AnchorStyles.Left
            _txtNote.Margin = New Padding(2, 4, 0, 0)
            _tips.SetToolTip(_numGrant, "선택한 연도 기준 연차 일수(단위: 일)")
            _tips.SetToolTip(_numExtra, "기준보다 더 주는 당해 추가 부여 일수(특례·보상 등). 단위: 일")
            _tips.SetToolTip(_numCarry, "전년 잔여(이월) 일수. 마이너스 연차 인정 — 예: -3, -0.375." &
                             Environment.NewLine & "올해→내년 이월이 아닙니다.")
            _tips.SetToolTip(_txtNote, "추가 부여 사유 등 메모(선택)")
            pnlNum.Controls.Add(FieldLabel("당해 부여일"), 0, 0)
            pnlNum.Controls.Add(_numGrant, 1, 0)
            pnlNum.Controls.Add(FieldLabel("추가 부여일"), 0, 1)
            pnlNum.Controls.Add(_numExtra, 1, 1)
            pnlNum.Controls.Add(FieldLabel("전년 잔여일"), 0, 2)
            pnlNum.Controls.Add(_numCarry, 1, 2)
            pnlNum.Controls.Add(FieldLabel("비고"), 0, 3)
            pnlNum.Controls.Add(_txtNote, 1, 3)

            Dim pnlBtns As New FlowLayoutPanel() With {
                .Dock = DockStyle.Fill,
                .WrapContents = False,
                .Padding = New Padding(0, 4, 0, 0)
                }
            _btnSaveGrant.Text = "부여저장"
            _btnSaveGrant.AutoSize = True
            ' Same permission snapshot as the header buttons; OnSaveGrant checks CanEdit again.
            _btnSaveGrant.Enabled = HasEditPermission()
            AddHandler _btnSaveGrant.Click, AddressOf OnSaveGrant
            _tips.SetToolTip(_btnSaveGrant, "당해·추가·전년 잔여일·비고를 저장합니다. (attendance.edit)")

            _btnManual.Text = "수동 조정"
            _btnManual.AutoSize = True
            _btnManual.Enabled = HasEditPermission()
            AddHandler _btnManual.Click, AddressOf OnManualAdjust
            _tips.SetToolTip(_btnManual, "예외·과거 보정용 사용 일수 추가·삭제")

            _btnReload.Text = "새로고침"
            _btnReload.AutoSize = True
            AddHandler _btnReload.Click, Sub() ReloadAll()
            pnlBtns.Controls.Add(_btnSaveGrant)
            pnlBtns.Controls.Add(_btnManual)
            pnlBtns.Controls.Add(_btnReload)

            ' The placeholder dashes stay until ReloadDetail finds a summary row for the selected
            ' employee.
            _lblSummary.Dock = DockStyle.Fill
            _lblSummary.TextAlign = ContentAlignment.MiddleLeft
            _lblSummary.Font = New Font("맑은 고딕", 9.0F, FontStyle.Bold)
            _lblSummary.Text = "사용일수 — · 잔여일 —"

            Dim lblHint As New Label() With {
                .Dock = DockStyle.Fill,
                .ForeColor = Color.DimGray,
                .Text = "단위는 모두 「일」입니다. 소수 3자리·전년 잔여 마이너스(-3, -0.375) 가능." & Environment.NewLine &
                "잔여일 = 당해 + 추가 + 전년잔여 − 소모 (부여 없어도 근태계 작성·추가 사용 가능)" & Environment.NewLine &
                "체크 후 「일괄 부여」로 여러 명에 동일 값을 넣을 수 있습니다." & Environment.NewLine &
                "① 연초·입사 시 저장 → ② 근태계 제출 → ③ 처리 완결 시 소모 반영"
                }

            ' The status line is docked to the bottom and added after the hint. It therefore takes
            ' the bottom strip first, and the hint fills the space above it.
            _lblStatus.Dock = DockStyle.Bottom
            _lblStatus.Height = 28
            _lblStatus.ForeColor = Color.DimGray
            Dim pnlStatus As New Panel() With {.Dock = DockStyle.Fill}
            pnlStatus.Controls.Add(lblHint)
            pnlStatus.Controls.Add(_lblStatus)

            tbl.Controls.Add(lblRight, 0, 0)
            tbl.Controls.Add(_lblTarget, 0, 1)
            tbl.Controls.Add(pnlNum, 0, 2)
            tbl.Controls.Add(pnlBtns, 0, 3)
            tbl.Controls.Add(_lblSummary, 0, 4)
            tbl.Controls.Add(pnlStatus, 0, 5)

            card.Controls.Add(tbl)
            pnl.Controls.Add(card)
            Return pnl
        End Function

        ''' <summary>
        ''' Moves the year by delta and ignores any move outside 2000..2100; for example, 2100 plus
        ''' 1 gives 2101, which is rejected with nothing changed. The reload is skipped while
        ''' _loading is set.
        ''' </summary>
        Private Sub ShiftYear(delta As Integer)
            Dim y = _year + delta
            If y < 2000 OrElse y > 2100 Then Return
            _year = y
            _lblYearValue.Text = _year.ToString(CultureInfo.InvariantCulture)
            If Not _loading Then ReloadAll()
        End Sub

        Private Sub GoToCurrentYear(sender As Object, e As EventArgs)
            If _year = Date.Today.Year Then Return
            _year = Date.Today.Year
            _lblYearValue.Text = _year.ToString(CultureInfo.InvariantCulture)
            If Not _loading Then ReloadAll()
        End Sub

        ''' <summary>
        ''' SuppressKeyPress stops the Enter key from reaching the TextBox, so it makes no beep.
        ''' Stopping the pending timer keeps the filter from being applied a second time by a late
        ''' Tick.
        ''' </summary>
        Private Sub OnQuickKeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode <> Keys.Enter Then Return
            e.SuppressKeyPress = True
            If _quickTimer IsNot Nothing Then _quickTimer.Stop()
            ApplyQuickFilter()
        End Sub

        ''' <summary>
        ''' Debounces the search. Each keystroke restarts a 350 ms one-shot timer, so the filter
        ''' runs once, after typing pauses. Changes made while loading are ignored.
        ''' </summary>
        Private Sub OnQuickTextChanged(sender As Object, e As EventArgs)
            If _loading Then Return
            If _quickTimer Is Nothing Then
                _quickTimer = New Timer() With {.Interval = 350}
                ' The Tick handler stops the timer before doing anything, so each restart produces
                ' at most one filter pass.
                AddHandler _quickTimer.Tick, Sub()
                                                 _quickTimer.Stop()
                                                 If _loading Then Return
                                                 ApplyQuickFilter()
                                             End Sub
            End If
            _quickTimer.Stop()
            _quickTimer.Start()
        End Sub

        ''' <summary>
        ''' Applies the search text to the bound view, then repeats ReloadAll's rebinding steps:
        ''' hide Id, enable the checkbox column, move it first, and style the columns. The previous
        ''' selection is captured before rebinding and restored by SelectEmployeeRow; if that
        ''' employee is now filtered out, the first visible row is selected. ReloadDetail runs after
        ''' the Finally block because it returns early while _loading is True.
        ''' </summary>
        Private Sub ApplyQuickFilter()
            If _fullView Is Nothing Then Return
            Dim prevId = _currentId
            _loading = True
            Try
                _fullView.DefaultView.RowFilter = BuildOrgNameFilter(_txtQuick.Text)
                _grid.DataSource = _fullView.DefaultView
                SupportFlexGrid.HideIdColumn(_grid)
                SupportFlexGrid.EnableCheckboxColumn(_grid, "선택")
                ' Cols.Fixed is the index of the first scrollable column, so this moves the
                ' checkbox column right after the fixed header columns.
                If _grid.Cols.Contains("선택") Then _grid.Cols("선택").Move(_grid.Cols.Fixed)
                StyleGridColumns()
                SelectEmployeeRow(prevId)
            Finally
                _loading = False
            End Try
            ReloadDetail()
        End Sub

        ''' <summary>
        ''' Builds a DataView RowFilter that matches the keyword anywhere in the organisation or
        ''' name column. For example, " 영업 " is trimmed to 영업, giving (조직 LIKE '%영업%' OR 이름 LIKE
        ''' '%영업%'). A blank or Nothing keyword returns "", which removes the filter and shows every
        ''' row.
        ''' </summary>
        Private Shared Function BuildOrgNameFilter(keyword As String) As String
            Dim k = (If(keyword, "")).Trim()
            If k.Length = 0 Then Return ""
            Dim lit = EscapeRowFilterLiteral(k)
            Return "(조직 LIKE '%" & lit & "%' OR 이름 LIKE '%" & lit & "%')"
        End Function

        ''' <summary>
        ''' Makes user text literal inside a LIKE pattern. A single quote is doubled so it cannot
        ''' end the string, and [, % and * are wrapped in brackets so they lose their wildcard
        ''' meaning; for example, 50% becomes 50[%]. [ must be replaced first, or the brackets added
        ''' for % and * would be escaped again.
        ''' </summary>
        Private Shared Function EscapeRowFilterLiteral(value As String) As String
            Return value.Replace("'", "''").
                Replace("[", "[[]").
                Replace("%", "[%]").
                Replace("*", "[*]")
        End Function

        ''' <summary>
        ''' Only a change of row reloads the editor. Moving between columns in the same row does not
        ''' query the database again.
        ''' </summary>
        Private Sub OnGridAfterRowColChange(sender As Object, e As RangeEventArgs)
            If _loading Then Return
            If e.NewRange.TopRow <> e.OldRange.TopRow Then ReloadDetail()
        End Sub

        ''' <summary>
        ''' Runs after the user toggles a checkbox cell, so the 체크 N명 suffix in the status line
        ''' follows the current selection.
        ''' </summary>
        Private Sub OnGridAfterEdit(sender As Object, e As RowColEventArgs)
            If _loading Then Return
            If _grid.Cols.Contains("선택") AndAlso
               e.Col = _grid.Cols("선택").Index Then
                UpdateCheckStatus()
            End If
        End Sub

        ''' <summary>
        ''' Rebuilds everything for the current year: it queries the list, copies it into a new
        ''' local table with a checkbox column, rebinds the grid through the search filter, and
        ''' reselects the previously shown employee. Because the table is new, every reload clears
        ''' all checks. ReloadDetail and UpdateCheckStatus run after _loading is cleared, in that
        ''' order, because ReloadDetail rewrites the status line and UpdateCheckStatus then adds the
        ''' check count to it.
        ''' </summary>
        Private Sub ReloadAll()
            _loading = True
            Try
                Dim prevId = _currentId
                Dim y = CurrentYear()
                _listTable = AttendanceUsageQueries.LoadGrantListForYear(AppSession.CompanyId, y)
                Dim t As New DataTable()
                ' Column order here is the grid's column order. 선택 and Id come first; Id is hidden
                ' after binding, and GetCheckedEmployeeIds and SelectEmployeeRow read it.
                t.Columns.Add("선택", GetType(Boolean))
                t.Columns.Add("Id", GetType(Long))
                t.Columns.Add("조직", GetType(String))
                t.Columns.Add("이름", GetType(String))
                t.Columns.Add("직책", GetType(String))
                t.Columns.Add("입사일", GetType(String))
                t.Columns.Add("당해부여일", GetType(Decimal))
                t.Columns.Add("추가부여일", GetType(Decimal))
                t.Columns.Add("전년잔여일", GetType(Decimal))
                t.Columns.Add("소모일", GetType(Decimal))
                t.Columns.Add("잔여일", GetType(Decimal))
                If _listTable IsNot Nothing Then
                    For Each row As DataRow In _listTable.Rows
                        ' The hire date is stored as yyyy-MM-dd text in invariant culture, or ""
                        ' when the database has none. OnPolicyGrant parses this same text back
                        ' with invariant culture, so the two formats must stay in step.
                        Dim hire = ""
                        If row("입사일") IsNot DBNull.Value Then
                            hire = Convert.ToDateTime(row("입사일")).
                                ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
                        End If
                        ' Query columns are renamed for display: 부여일수 to 당해부여일, 추가부여일수 to 추가부여일,
                        ' 이월일수 to 전년잔여일, 소모근태일 to 소모일, and 잔여근태일 to 잔여일.
                        t.Rows.Add(
                            False,
                            Convert.ToInt64(row("Id")),
                            Convert.ToString(row("조직")),
                            Convert.ToString(row("이름")),
                            Convert.ToString(row("직책")),
                            hire,
                            Convert.ToDecimal(row("부여일수"), CultureInfo.InvariantCulture),
                            Convert.ToDecimal(row("추가부여일수"), CultureInfo.InvariantCulture),
                            Convert.ToDecimal(row("이월일수"), CultureInfo.InvariantCulture),
                            Convert.ToDecimal(row("소모근태일"), CultureInfo.InvariantCulture),
                            Convert.ToDecimal(row("잔여근태일"), CultureInfo.InvariantCulture))
                    Next
                End If
                _fullView = t
                ' The current search text is reapplied, so a reload after a save or a year change
                ' keeps the user's filter.
                _fullView.DefaultView.RowFilter = BuildOrgNameFilter(_txtQuick.Text)
                _grid.DataSource = _fullView.DefaultView
                SupportFlexGrid.HideIdColumn(_grid)
                SupportFlexGrid.EnableCheckboxColumn(_grid, "선택")
                If _grid.Cols.Contains("선택") Then _grid.Cols("선택").Move(_grid.Cols.Fixed)
                StyleGridColumns()
                SelectEmployeeRow(prevId)
            Finally
                _loading = False
            End Try
            ReloadDetail()
            UpdateCheckStatus()
        End Sub

        ''' <summary>
        ''' Each column is set up only if it exists, because the columns come from data binding. Day
        ''' values use the format 0.000, so 15.5 is shown as 15.500. The 소모일 column is shown with
        ''' the caption 사용일수.
        ''' </summary>
        Private Sub StyleGridColumns()
            If _grid.Cols.Contains("조직") Then
                _grid.Cols("조직").Caption = "조직"
                _grid.Cols("조직").Width = 72
            End If

            If _grid.Cols.Contains("이름") Then
                _grid.Cols("이름").Caption = "이름"
                _grid.Cols("이름").Width = 70
            End If

            If _grid.Cols.Contains("직책") Then
                _grid.Cols("직책").Caption = "직책"
                _grid.Cols("직책").Width = 70
            End If

            If _grid.Cols.Contains("입사일") Then
                _grid.Cols("입사일").Caption = "입사일"
                _grid.Cols("입사일").Width = 86
            End If

            If _grid.Cols.Contains("당해부여일") Then
                _grid.Cols("당해부여일").Caption = "당해부여일"
                _grid.Cols("당해부여일").Width = 68
                _grid.Cols("당해부여일").Format = "0.000"
                _grid.Cols("당해부여일").TextAlign = TextAlignEnum.CenterCenter
            End If
            If _grid.Cols.Contains("추가부여일") Then
                _grid.Cols("추가부여일").Caption = "추가부여일"
                _grid.Cols("추가부여일").Width = 68
                _grid.Cols("추가부여일").Format = "0.000"
                _grid.Cols("추가부여일").TextAlign = TextAlignEnum.CenterCenter
            End If
            If _grid.Cols.Contains("전년잔여일") Then
                _grid.Cols("전년잔여일").Caption = "전년잔여일"
                _grid.Cols("전년잔여일").Width = 68
                _grid.Cols("전년잔여일").Format = "0.000"
                _grid.Cols("전년잔여일").TextAlign = TextAlignEnum.CenterCenter
            End If
            If _grid.Cols.Contains("소모일") Then
                _grid.Cols("소모일").Caption = "사용일수"
                _grid.Cols("소모일").Width = 64
                _grid.Cols("소모일").Format = "0.000"
                _grid.Cols("소모일").TextAlign = TextAlignEnum.CenterCenter
            End If
            If _grid.Cols.Contains("잔여일") Then
                _grid.Cols("잔여일").Caption = "잔여일"
                _grid.Cols("잔여일").Width = 56
                _grid.Cols("잔여일").Format = "0.000"
                _grid.Cols("잔여일").TextAlign = TextAlignEnum.CenterCenter
            End If
        End Sub

        ''' <summary>
        ''' Scans the data rows for a matching Id. When the Id is 0 or less, is not found (for
        ''' example because the filter hides it), or there is no Id column, the first data row is
        ''' selected instead; an empty grid is left alone. Callers run this while _loading is set,
        ''' so the row change does not trigger ReloadDetail on its own.
        ''' </summary>
        Private Sub SelectEmployeeRow(employeeId As Long)
            If employeeId <= 0 OrElse Not _grid.Cols.Contains("Id") Then
                If _grid.Rows.Count > _grid.Rows.Fixed Then _grid.Row = _grid.Rows.Fixed
                Return
            End If

            For r = _grid.Rows.Fixed To _grid.Rows.Count - 1
                Dim idVal = _grid(r, "Id")
                If idVal Is Nothing OrElse IsDBNull(idVal) Then Continue For
                If Convert.ToInt64(idVal) = employeeId Then
                    _grid.Row = r
                    Return
                End If
            Next

            If _grid.Rows.Count > _grid.Rows.Fixed Then _grid.Row = _grid.Rows.Fixed
        End Sub

        ''' <summary>
        ''' Fills the editor for the selected row and year, and records that Id in _currentId for
        ''' the next reselection. With no selected employee it resets the labels and note and
        ''' returns before any query.
        ''' </summary>
        Private Sub ReloadDetail()
            If _loading Then Return
            Dim id = CurrentEmployeeId()
            _currentId = id
            Dim y = CurrentYear()
            If id <= 0 Then
                _lblTarget.Text = "왼쪽에서 직원을 선택하세요."
                _lblSummary.Text = "사용일수 — · 잔여일 —"
                _lblStatus.Text = ""
                _txtNote.Text = ""
                Return
            End If
            Dim name = Convert.ToString(_grid(_grid.Row, "이름"))
            Dim org = Convert.ToString(_grid(_grid.Row, "조직"))
            ' Produces text such as name · org · 2024년; the org part and its separator are left
            ' out when the organisation is empty.
            _lblTarget.Text = name & If(org.Length > 0, " · " & org, "") & " · " & y.ToString(CultureInfo.InvariantCulture) & "년"

            ' One summary row per employee and year. When it is Nothing, nothing below runs and
            ' the editor keeps its current contents.
            Dim row = AttendanceUsageQueries.LoadYearSummary(AppSession.CompanyId, id, y)
            If row IsNot Nothing Then
                ' Values are clamped into the spinner ranges first, because setting
                ' NumericUpDown.Value outside Minimum..Maximum throws ArgumentOutOfRangeException.
                _numGrant.Value = ClampNum(Convert.ToDecimal(row("부여일수"),
                                                            CultureInfo.InvariantCulture))
                _numExtra.Value = ClampNum(Convert.ToDecimal(row("추가부여일수"),
                                                            CultureInfo.InvariantCulture))
                _numCarry.Value = ClampCarryNum(Convert.ToDecimal(row("이월일수"),
                                                                 CultureInfo.InvariantCulture))
                _txtNote.Text = Convert.ToString(row("비고"))
                Dim used = Convert.ToDecimal(row("사용일수"), CultureInfo.InvariantCulture)
                Dim remain = Convert.ToDecimal(row("잔여일수"),
                                               CultureInfo.InvariantCulture)
                ' Used and remaining days come from the ledger values in the summary row and are
                ' formatted by FormatLedgerDisplay, not by the grid's 0.000 format.
                _lblSummary.Text =
                    "사용(원장) " & AttendanceDayExpand.FormatLedgerDisplay(used) &
                    "  ·  잔여(원장) " & AttendanceDayExpand.FormatLedgerDisplay(remain)

                ' The 부여있음 flag chooses the hint: it prompts for a first save when no grant
                ' exists, and otherwise explains where daily deductions come from.
                If Not CBool(row("부여있음")) Then
                    _lblStatus.Text = "부여 없음 — 일수·비고 입력 후 「부여저장」하세요."
                Else
                    _lblStatus.Text = "일상 차감(일수)은 근태계 처리 완결에서 반영됩니다."
                End If
                UpdateCheckStatus()
            End If
        End Sub

        ''' <summary>
        ''' Rewrites the status line so it ends with the current check count, without piling up old
        ''' counts. An existing " · 체크 …" tail is cut off first, and a message that is only 체크 N명 is
        ''' dropped entirely. For example, a base hint with 3 rows checked becomes hint · 체크 3명;
        ''' with 0 checked only the hint is left. The count covers every row in _fullView, including
        ''' rows the search hides.
        ''' </summary>
        Private Sub UpdateCheckStatus()
            Dim checkCount = GetCheckedEmployeeIds().Count
            Dim baseMsg = (If(_lblStatus.Text, "")).Trim()
            Dim suffix = " · 체크 "
            Dim idx = baseMsg.IndexOf(suffix, StringComparison.Ordinal)
            If idx >= 0 Then baseMsg = baseMsg.Substring(0, idx).Trim()
            If baseMsg.StartsWith("체크 ", StringComparison.Ordinal) Then baseMsg = ""

            If checkCount <= 0 Then
                _lblStatus.Text = baseMsg
                Return
            End If

            Dim checkText = "체크 " & checkCount.ToString(CultureInfo.InvariantCulture) & "명"
            _lblStatus.Text =
                If(baseMsg.Length = 0, checkText, baseMsg & suffix & checkCount.ToString(CultureInfo.InvariantCulture) & "명")
        End Sub

        ''' <summary>
        ''' Saves the spinner and note values for the selected employee and year. On success,
        ''' ReloadAll refreshes the list and reselects the same employee through _currentId. On
        ''' failure the inputs are left as they are, so the user can correct them and retry.
        ''' </summary>
        Private Sub OnSaveGrant(sender As Object, e As EventArgs)
            If Not CanEdit() Then Return
            Dim id = CurrentEmployeeId()
            If id <= 0 Then
                MessageBox.Show("직원을 선택하세요.", "부여 저장",
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            Dim year = CurrentYear()
            Dim res = AttendanceUsageQueries.SaveYearGrant(
                AppSession.CompanyId, id, year, _numGrant.Value, _numExtra.Value,
                _numCarry.Value, _txtNote.Text)
            If Not res.Success Then
                MessageBox.Show(res.ErrorMessage, "부여 저장",
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
            ReloadAll()
        End Sub

        ''' <summary>
        ''' Prints only the rows the current search shows, by way of BuildVisibleGrantRows. If the
        ''' report layout file cannot be found, a message lists the binding and table keys the
        ''' layout is expected to define.
        ''' </summary>
        Private Sub OnPrintClick(sender As Object, e As EventArgs)
            Dim rows = BuildVisibleGrantRows()
            If rows.Rows.Count = 0 Then
                MessageBox.Show("인쇄할 직원이 없습니다.", "인쇄",
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            Dim lrd = SupportLiteReportService.ResolveLrdPath("연차현황.lrd")
            ' An empty resolved path and a path that does not exist both stop here, before any
            ' printing starts.
            If lrd.Length = 0 OrElse
               Not IO.File.Exists(lrd) Then
                MessageBox.Show(
                    "리포트 파일이 없습니다." & Environment.NewLine &
                    lrd & Environment.NewLine & Environment.NewLine &
                    "Reports\연차현황.lrd 를 디자인해 출력 폴더에 두세요." & Environment.NewLine &
                    "단건 BindingKey: Year, PrintDate" & Environment.NewLine &
                    "표 TableKey: Items — OrgName, EmpName, JobTitle, HireDate," & Environment.NewLine &
                    "GrantDays, ExtraDays, CarryDays, UsedDays, RemainDays",
                    "인쇄", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            ' The report data is built from the year and the visible-row table; the window title
            ' includes the year.
            SupportLiteReportService.Print(
                "연차현황.lrd",
                AnnualLeaveStatusLiteReport.ToReportData(CurrentYear(), rows),
                FindForm(), True,
                "연차현황 " & CurrentYear().ToString(CultureInfo.InvariantCulture),
                Nothing)
        End Sub

        ''' <summary>
        ''' Exports what the grid shows, including the header cells. VisibleOnly leaves out rows
        ''' hidden by the search filter.
        ''' </summary>
        Private Sub OnExportExcel(sender As Object, e As EventArgs)
            If _grid.Rows.Count <= _grid.Rows.Fixed Then
                MessageBox.Show("내보낼 데이터가 없습니다.", "내보내기",
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            Using dlg As New SaveFileDialog()
                dlg.Title = "연차 부여 엑셀 내보내기"
                dlg.Filter = "Excel 파일 (*.xls)|*.xls|모든 파일 (*.*)|*.*"
                dlg.DefaultExt = "xls"
                dlg.FileName = "연차부여_" &
                    CurrentYear().ToString(CultureInfo.InvariantCulture) & ".xls"

                If dlg.ShowDialog(FindForm()) <> DialogResult.OK Then Return

                ' The checkbox column is hidden just for the export, so it does not appear in the
                ' file. The Finally block restores its earlier visibility even when SaveExcel
                ' throws.
                Dim savedChkVisible = False
                Dim hasChk = _grid.Cols.Contains("선택")
                Try
                    If hasChk Then
                        savedChkVisible = _grid.Cols("선택").Visible
                        _grid.Cols("선택").Visible = False
                    End If

                    _grid.SaveExcel(dlg.FileName, FileFlags.IncludeFixedCells Or FileFlags.VisibleOnly)
                    MessageBox.Show("저장했습니다." & Environment.NewLine & dlg.FileName,
                                    "내보내기", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show("엑셀 저장에 실패했습니다." & Environment.NewLine & ex.Message,
                                    "내보내기", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Finally
                    If hasChk Then
                        _grid.Cols("선택").Visible = savedChkVisible
                    End If
                End Try
            End Using
        End Sub

        ''' <summary>
        ''' Copies the visible grid rows into a table with the same display column names, without 선택
        ''' and Id, as input for the print report. Cells are read through the grid, so the row order
        ''' matches what the user sees.
        ''' </summary>
        Private Function BuildVisibleGrantRows() As DataTable
            Dim dt As New DataTable()
            dt.Columns.Add("조직", GetType(String))
            dt.Columns.Add("이름", GetType(String))
            dt.Columns.Add("직책", GetType(String))
            dt.Columns.Add("입사일", GetType(String))
            dt.Columns.Add("당해부여일", GetType(Decimal))
            dt.Columns.Add("추가부여일", GetType(Decimal))
            dt.Columns.Add("전년잔여일", GetType(Decimal))
            dt.Columns.Add("소모일", GetType(Decimal))
            dt.Columns.Add("잔여일", GetType(Decimal))
            ' Without a 이름 column an empty table is returned, and OnPrintClick then reports that
            ' there is nothing to print.
            If Not _grid.Cols.Contains("이름") Then Return dt

            For r = _grid.Rows.Fixed To _grid.Rows.Count - 1
                If Not IsGridRowVisible(r) Then Continue For
                dt.Rows.Add(
                    GridCellText(r, "조직"),
                    GridCellText(r, "이름"),
                    GridCellText(r, "직책"),
                    GridCellText(r, "입사일"),
                    GridCellDecimal(r, "당해부여일"),
                    GridCellDecimal(r, "추가부여일"),
                    GridCellDecimal(r, "전년잔여일"),
                    GridCellDecimal(r, "소모일"),
                    GridCellDecimal(r, "잔여일"))
            Next
            Return dt
        End Function

        ''' <summary>
        ''' Returns "" for a missing column or an empty cell, so report rows never contain Nothing.
        ''' </summary>
        Private Function GridCellText(row As Integer, columnName As String) As String
            If Not _grid.Cols.Contains(columnName) Then Return ""
            Dim v = _grid(row, columnName)
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            Return Convert.ToString(v).Trim()
        End Function

        ''' <summary>
        ''' Returns 0 for a missing column or an empty cell; other values are converted with
        ''' invariant culture.
        ''' </summary>
        Private Function GridCellDecimal(row As Integer, columnName As String) As Decimal
            If Not _grid.Cols.Contains(columnName) Then Return 0D
            Dim v = _grid(row, columnName)
            If v Is Nothing OrElse IsDBNull(v) Then Return 0D
            Return Convert.ToDecimal(v, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' Applies the same values to every checked employee, including checked rows the current
        ''' search hides. The dialog collects the values, a Yes/No prompt confirms them, and the
        ''' batch is saved in one call whose RowsAffected is reported. Cancelling or a failed save
        ''' returns before ReloadAll; a successful save reloads, which also clears all checks.
        ''' </summary>
        Private Sub OnBatchGrant(sender As Object, e As EventArgs)
            If Not CanEdit() Then Return
            Dim ids = GetCheckedEmployeeIds()
            If ids.Count = 0 Then
                MessageBox.Show("일괄 부여할 직원을 체크하세요.", "일괄 부여",
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            Dim year = CurrentYear()
            Using dlg As New fmBatchGrant(ids.Count, year)
                If dlg.ShowDialog(FindForm()) <> DialogResult.OK Then Return
                If MessageBox.Show(
                       ids.Count.ToString(CultureInfo.InvariantCulture) & "명에게 " &
                       year.ToString(CultureInfo.InvariantCulture) &
                       "년 부여를 일괄 저장할까요?",
                       "일괄 부여", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
                    Return
                End If
                Dim res = AttendanceUsageQueries.SaveYearGrantBatch(
                    AppSession.CompanyId, year, ids, dlg.GrantDays, dlg.ExtraGrantDays,
                    dlg.CarryDays, dlg.Note)
                If Not res.Success Then
                    MessageBox.Show(res.ErrorMessage, "일괄 부여",
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return
                End If
                MessageBox.Show(
                    res.RowsAffected.ToString(CultureInfo.InvariantCulture) & "명 저장했습니다.",
                    "일괄 부여",
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Using
            ReloadAll()
        End Sub

        ''' <summary>
        ''' Sets only the current-year grant for each checked employee from the company policy,
        ''' using the hire date and tenure. The existing extra, carry and note are loaded and
        ''' written back unchanged, apart from a policy mark added to the note. Employees are
        ''' skipped when they are not found, have no parseable hire date, or have no matching policy
        ''' band, and the skipped names appear in the final message. All resulting lines are saved
        ''' in one SaveYearGrantLines call.
        ''' </summary>
        Private Sub OnPolicyGrant(sender As Object, e As EventArgs)
            If Not CanEdit() Then Return

            Dim ids = GetCheckedEmployeeIds()
            If ids.Count = 0 Then
                MessageBox.Show("정책 부여할 직원을 체크하세요.", "정책 부여",
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            Dim year = CurrentYear()
            ' The policy must exist as of 1 January of the chosen year; otherwise nothing is
            ' changed.
            If AttendancePolicyQueries.LoadPolicyAsOf(
                   AppSession.CompanyId, New Date(year, 1, 1)) Is Nothing Then
                MessageBox.Show(
                    year.ToString(CultureInfo.InvariantCulture) & "년 기준 적용 가능한 근태·연차 정책이 없습니다." &
                    Environment.NewLine & "회사 정책에서 정책을 저장하세요.",
                    "정책 부여", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            If MessageBox.Show(
                   "체크 " & ids.Count.ToString(CultureInfo.InvariantCulture) & "명에게 " &
                   year.ToString(CultureInfo.InvariantCulture) & "년 당해 부여일을" &
                   Environment.NewLine & "정책(근속년차→부여일수)으로 적용할까요?" &
                   Environment.NewLine & "추가 부여일·전년 잔여는 그대로 두고, 입사일 없는 직원은 건너뜁니다.",
                   "정책 부여", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
                Return
            End If

            Dim lines As New List(Of AttendanceUsageQueries.YearGrantLine)()
            Dim skippedNoHire As New List(Of String)()
            Dim skippedNoBand As New List(Of String)()
            ' The note mark is 정책부여 followed by today's date in yyyy-MM-dd.
            Dim policyMark = "정책부여 " & Date.Today.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)

            For Each empId In ids
                Dim empName = ""
                Dim hireText = ""
                If Not TryGetEmployeeRowInfo(empId, empName, hireText) Then
                    ' When no name is known, the skip list shows Id=<number> instead.
                    skippedNoHire.Add(If(empName.Length > 0, empName, "Id=" & empId.ToString(CultureInfo.InvariantCulture)))
                    Continue For
                End If

                Dim hire As Date
                ' hireText is the yyyy-MM-dd text written by ReloadAll, or "" when the hire date
                ' is missing, and it is parsed with the same invariant culture.
                If String.IsNullOrWhiteSpace(hireText) OrElse
                   Not Date.TryParse(hireText, CultureInfo.InvariantCulture,
                                     DateTimeStyles.None, hire) Then
                    skippedNoHire.Add(If(empName.Length > 0, empName, "Id=" & empId.ToString(CultureInfo.InvariantCulture)))
                    Continue For
                End If

                Dim policyGrant = AttendancePolicyQueries.ResolveGrantDays(
                    AppSession.CompanyId, hire, year)
                ' No policy band covers this tenure. The tenure in years is added to the skip
                ' entry so the gap in the policy can be seen.
                If Not policyGrant.HasValue Then
                    skippedNoBand.Add(empName & "(근속 " &
                        AttendancePolicyQueries.CalculateTenureYears(hire, year).
                            ToString(CultureInfo.InvariantCulture) & "년)")
                    Continue For
                End If

                ' Defaults that apply when the employee has no summary row for the year: extra and
                ' carry are 0 and the note is just the policy mark.
                Dim extra As Decimal = 0D
                Dim carry As Decimal = 0D
                Dim note = policyMark
                Dim summary = AttendanceUsageQueries.LoadYearSummary(
                    AppSession.CompanyId, empId, year)
                If summary IsNot Nothing Then
                    extra = Convert.ToDecimal(summary("추가부여일수"),
                                              CultureInfo.InvariantCulture)
                    carry = Convert.ToDecimal(summary("이월일수"),
                                              CultureInfo.InvariantCulture)
                    Dim existingNote = Convert.ToString(summary("비고")).Trim()
                    ' The mark is added once. An existing note such as 보상 becomes 보상 / 정책부여
                    ' <today>. A note that already contains 정책부여 is kept as it is, so repeated
                    ' runs do not stack marks. An empty note is replaced by the mark.
                    If existingNote.Length > 0 AndAlso
                       existingNote.IndexOf("정책부여", StringComparison.Ordinal) < 0 Then
                        note = existingNote & " / " & policyMark
                    ElseIf existingNote.Length > 0 Then
                        note = existingNote
                    End If
                End If

                lines.Add(New AttendanceUsageQueries.YearGrantLine(
                    empId, policyGrant.Value, extra, carry, note))
            Next

            ' When every checked employee was skipped, the skip summary is shown with a saved
            ' count of 0 and nothing is written.
            If lines.Count = 0 Then
                MessageBox.Show(
                    BuildPolicyGrantSkipMessage(0, skippedNoHire, skippedNoBand) &
                    Environment.NewLine & "저장할 대상이 없습니다.",
                    "정책 부여", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            Dim res = AttendanceUsageQueries.SaveYearGrantLines(
                AppSession.CompanyId, year, lines)
            If Not res.Success Then
                MessageBox.Show(res.ErrorMessage, "정책 부여",
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            ' The summary uses the count of rows the save reports, followed by any skip lists.
            MessageBox.Show(
                BuildPolicyGrantSkipMessage(res.RowsAffected, skippedNoHire, skippedNoBand),
                "정책 부여", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ReloadAll()
        End Sub

        ''' <summary>
        ''' Builds the result text: the saved count, then one line per non-empty skip list with its
        ''' full count and at most eight names. For example, 5 saved and 10 without a hire date
        ''' gives 5명 저장했습니다. and then 입사일 없음 10명 건너뜀: followed by eight names and 외 2명.
        ''' </summary>
        Private Shared Function BuildPolicyGrantSkipMessage(savedCount As Integer,
                                                            skippedNoHire As List(Of String),
                                                            skippedNoBand As List(Of String)) As String
            Dim sb As New Text.StringBuilder()
            sb.Append(savedCount.ToString(CultureInfo.InvariantCulture)).Append("명 저장했습니다.")

            If skippedNoHire IsNot Nothing AndAlso
               skippedNoHire.Count > 0 Then
                sb.AppendLine()
                sb.Append("입사일 없음 ").Append(skippedNoHire.Count.
                    ToString(CultureInfo.InvariantCulture)).Append("명 건너뜀: ")
                sb.Append(String.Join(", ", TakeNames(skippedNoHire, 8)))
            End If

            If skippedNoBand IsNot Nothing AndAlso
               skippedNoBand.Count > 0 Then
                sb.AppendLine()
                sb.Append("부여구간 없음 ").Append(skippedNoBand.Count.
                    ToString(CultureInfo.InvariantCulture)).Append("명 건너뜀: ")
                sb.Append(String.Join(", ", TakeNames(skippedNoBand, 8)))
            End If

            Return sb.ToString()
        End Function

        ''' <summary>
        ''' Returns the same list when it has maxCount names or fewer. Otherwise it returns a new
        ''' list with the first maxCount names plus an 외 N명 entry; for example, 10 names with a
        ''' maximum of 8 give 8 names plus 외 2명.
        ''' </summary>
        Private Shared Function TakeNames(names As List(Of String), maxCount As Integer) As List(Of String)
            If names Is Nothing OrElse names.Count <= maxCount Then Return names
            Dim head = names.GetRange(0, maxCount)
            head.Add("외 " & (names.Count - maxCount).ToString(CultureInfo.InvariantCulture) & "명")
            Return head
        End Function

        ''' <summary>
        ''' Looks the employee up in the whole _fullView table, so rows the filter hides are found
        ''' too. It returns True with the name and hire text as soon as the Id matches, even when
        ''' the hire text is "", and leaves it to the caller to treat that as missing. It returns
        ''' False only when the table or Id column is missing or no row has that Id.
        ''' </summary>
        Private Function TryGetEmployeeRowInfo(employeeId As Long,
                                               ByRef name As String,
                                               ByRef hireText As String) As Boolean
            name = ""
            hireText = ""
            If _fullView Is Nothing OrElse Not _fullView.Columns.Contains("Id") Then Return False

            For Each fdr As DataRow In _fullView.Rows
                If fdr.RowState = DataRowState.Deleted Then Continue For
                If fdr.IsNull("Id") Then Continue For
                If Convert.ToInt64(fdr("Id")) <> employeeId Then Continue For

                name = Convert.ToString(fdr("이름"))
                hireText = Convert.ToString(fdr("입사일"))
                Return True
            Next
            Return False
        End Function

        Private Sub OnCheckVisibleAll(sender As Object, e As EventArgs)
            SetVisibleChecks(True)
        End Sub

        Private Sub OnClearAllChecks(sender As Object, e As EventArgs)
            ClearAllChecks()
        End Sub

        ''' <summary>
        ''' Writes through grid cells, so only rows the current filter shows are changed. The count
        ''' is refreshed once after the loop rather than once per cell.
        ''' </summary>
        Private Sub SetVisibleChecks(checked As Boolean)
            If Not _grid.Cols.Contains("선택") Then Return
            _loading = True
            Try
                For r = _grid.Rows.Fixed To _grid.Rows.Count - 1
                    If Not IsGridRowVisible(r) Then Continue For
                    _grid(r, "선택") = checked
                Next
            Finally
                _loading = False
            End Try
            UpdateCheckStatus()
        End Sub

        ''' <summary>
        ''' Works on the data table rather than the grid, so checks on rows hidden by the search are
        ''' cleared as well.
        ''' </summary>
        Private Sub ClearAllChecks()
            If _fullView Is Nothing OrElse
               Not _fullView.Columns.Contains("선택") Then Return
            _loading = True
            Try
                For Each fdr As DataRow In _fullView.Rows
                    fdr("선택") = False
                Next
            Finally
                _loading = False
            End Try
            UpdateCheckStatus()
        End Sub

        ''' <summary>
        ''' Reads checks from every non-deleted row of _fullView whatever the filter, skipping rows
        ''' whose check or Id is null. Batch, policy and status counts all use this list.
        ''' </summary>
        Private Function GetCheckedEmployeeIds() As List(Of Long)
            Dim result As New List(Of Long)()
            If _fullView Is Nothing OrElse
               Not _fullView.Columns.Contains("선택") OrElse
               Not _fullView.Columns.Contains("Id") Then Return result
            For Each fdr As DataRow In _fullView.Rows
                If fdr.RowState = DataRowState.Deleted Then Continue For
                If Not fdr.IsNull("선택") AndAlso CBool(fdr("선택")) AndAlso
                   Not fdr.IsNull("Id") Then
                    result.Add(Convert.ToInt64(fdr("Id")))
                End If
            Next
            Return result
        End Function

        ''' <summary>
        ''' A row counts as a visible data row only if it is inside the scrollable range, not
        ''' hidden, and not a grid node such as a group or subtotal row.
        ''' </summary>
        Private Function IsGridRowVisible(row As Integer) As Boolean
            If row < _grid.Rows.Fixed OrElse row >= _grid.Rows.Count Then Return False
            Dim r = _grid.Rows(row)
            If r Is Nothing Then Return False
            If Not r.Visible Then Return False
            If r.IsNode Then Return False
            Return True
        End Function

        ''' <summary>
        ''' Opens the manual usage adjustment dialog for the selected employee and year. ReloadAll
        ''' runs whatever the dialog returns, so any changes saved in the dialog show up in the list
        ''' and summary.
        ''' </summary>
        Private Sub OnManualAdjust(sender As Object, e As EventArgs)
            If Not CanEdit() Then Return
            Dim id = CurrentEmployeeId()
            If id <= 0 Then
                MessageBox.Show("직원을 선택하세요.", "수동 조정",
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            Dim name = Convert.ToString(_grid(_grid.Row, "이름"))
            Using dlg As New fmManualUsageAdjust(AppSession.CompanyId, id,
                                                 CurrentYear(), name)
                dlg.ShowDialog(FindForm())
            End Using
            ReloadAll()
        End Sub

        ''' <summary>
        ''' Runs at click time, unlike the Enabled snapshot. When permission is missing it warns the
        ''' user and returns False so the handler stops.
        ''' </summary>
        Private Function CanEdit() As Boolean
            If HasEditPermission() Then Return True
            MessageBox.Show("연차 부여 편집 권한이 없습니다.", "권한",
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Function

        ''' <summary>
        ''' Either the attendance.edit or the core.admin permission allows editing.
        ''' </summary>
        Private Shared Function HasEditPermission() As Boolean
            Return AppSession.HasPermission("attendance.edit") OrElse
                   AppSession.HasPermission("core.admin")
        End Function

        ''' <summary>
        ''' Returns 0 when no data row is selected (Row below the fixed rows, as in an empty grid),
        ''' when the Id column is missing, or when the cell is empty. Callers treat 0 or less as no
        ''' selection.
        ''' </summary>
        Private Function CurrentEmployeeId() As Long
            If _grid.Row < _grid.Rows.Fixed Then Return 0
            If Not _grid.Cols.Contains("Id") Then Return 0
            Dim v = _grid(_grid.Row, "Id")
            If v Is Nothing OrElse IsDBNull(v) Then Return 0
            Return Convert.ToInt64(v)
        End Function

        Private Function CurrentYear() As Integer
            Return _year
        End Function

        ''' <summary>
        ''' Spinners hold days with three decimals, stepping by 0.125 (an eighth of a day) per arrow
        ''' press, so 15 becomes 15.125. The range is 0..365.
        ''' </summary>
        Private Shared Sub ConfigureNum(n As NumericUpDown)
            n.DecimalPlaces = 3
            n.Increment = 0.125D
            n.Minimum = 0D
            n.Maximum = 365D
            n.Width = 90
            n.Height = 24
            n.Anchor = AnchorStyles.Top Or AnchorStyles.Left
            n.Margin = New Padding(2, 4, 0, 0)
            n.Dock = DockStyle.None
        End Sub

        ''' <summary>
        ''' Reuses the common setup and changes only the lower bound to -365.
        ''' </summary>
        Private Shared Sub ConfigureCarryNum(n As NumericUpDown)
            ConfigureNum(n)
            ' 전년 잔여일(마이너스 연차 인정)
            n.Minimum = -365D
        End Sub

        ''' <summary>
        ''' Brings a stored value into the grant spinner range; for example, -2 becomes 0 and 400
        ''' becomes 365.
        ''' </summary>
        Private Shared Function ClampNum(v As Decimal) As Decimal
            If v < 0D Then Return 0D
            If v > 365D Then Return 365D
            Return v
        End Function

        ''' <summary>
        ''' Same as ClampNum but keeps negative carry; for example, -0.375 is unchanged and -400
        ''' becomes -365.
        ''' </summary>
        Private Shared Function ClampCarryNum(v As Decimal) As Decimal
            If v < -365D Then Return -365D
            If v > 365D Then Return 365D
            Return v
        End Function

        ''' <summary>
        ''' Fill-docked, left-aligned caption for the form's label column.
        ''' </summary>
        Private Shared Function FieldLabel(text As String) As Label
            Return New Label() With {
                .Dock = DockStyle.Fill,
                .Text = text,
                .TextAlign = ContentAlignment.MiddleLeft
                }
        End Function

    End Class

End Namespace
