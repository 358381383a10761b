' Builds a two-pane screen for recording which employee owns each ERP sales client, with the
' assignment history kept on the Supp side while ERP data is only read. The left pane lists
' clients from ErpSalesClientQueries with checkboxes, a stop-status filter and a debounced text
' search. The right pane shows the focused client, an owner combo, a date, a note and the history
' grid. Focus changes flow through LoadSelectedRow, which fills the form and reloads the combo and
' history. OnAssign and OnClear act on checked visible rows, or on the focused row when none are
' checked, write through PartnerOwnerQueries and then rebuild the list. The shared _loading flag
' is raised during programmatic grid and combo changes so the event handlers do not re-enter the
' reload path.
Imports System.Globalization
Imports System.Text
Imports AlteVel.DesktopSupport.Core
Imports AlteVel.DesktopSupport.Core.Data
Imports AlteVel.DesktopSupport.Shell.Ui
Imports C1.Win.C1FlexGrid

Namespace Shell.Views
    ''' <summary>
    ''' 매출처 담당(Supp 정본). 좌: ERP 매출처 + 기존 담당 / 우: 일괄 담당 지정·해제.
    ''' </summary>
    Public Class ucPartnerOwnerView

        ''' <summary>
        ''' Card background, the one-pixel card border painted in MakeCardPanel, and the grey fill
        ''' that marks read-only text boxes.
        ''' </summary>
        Private Shared ReadOnly PanelBg As Color = Color.FromArgb(245, 246, 248)
        Private Shared ReadOnly PanelBorder As Color = Color.FromArgb(210, 214, 220)
        Private Shared ReadOnly ReadOnlyBg As Color = Color.FromArgb(238, 240, 243)

        ''' <summary>
        ''' Last raw result of LoadForOwnerView. Its row count feeds the status total, so that total
        ''' ignores the grid's value filters.
        ''' </summary>
        Private _rows As DataTable
        ''' <summary>
        ''' Supp partner id of the focused row, or 0 when the client has no Supp record yet. It is
        ''' shown in the status line and selects the history to load.
        ''' </summary>
        Private _currentSuppId As Long
        ''' <summary>
        ''' ERP code of the focused row. ReloadList reads it to refocus the same client after
        ''' rebinding; empty means nothing is focused.
        ''' </summary>
        Private _currentErpCode As String = ""
        ''' <summary>
        ''' Set while the code itself changes the grid, combo or checks. The handlers and
        ''' LoadSelectedRow return early while it is True.
        ''' </summary>
        Private _loading As Boolean
        ''' <summary>
        ''' Debounce timer for the search box, created lazily on the first text change.
        ''' </summary>
        Private _quickTimer As Timer

        Public Sub New()
            MyBase.New()
            ' Layout is suspended while the whole control tree is built. ResumeLayout(False)
            ' resumes it without forcing an immediate layout pass.
            Me.SuspendLayout()
            Me.Dock = DockStyle.Fill
            Me.BackColor = Color.White
            Me.Font = New Font("맑은 고딕", 9.0!)

            _tips.AutoPopDelay = 16000
            _tips.InitialDelay = 400

            Dim pageShell As New Panel() With {
                .Dock = DockStyle.Fill,
                .Padding = New Padding(10),
                .BackColor = Color.White
            }
            ' Both panes are fully built before the split is created, so every field they
            ' configure is ready before ReloadAll runs below.
            pageShell.Controls.Add(SupportMasterSplit.CreateVertical(BuildLeft(), BuildRight(), 420, 180, 280))
            Me.Controls.Add(pageShell)
            Me.ResumeLayout(False)

            ' Runs last, after all handlers are wired, so the first load fills the combo, grid,
            ' detail form and history in one pass.
            ReloadAll()
        End Sub

        ''' <summary>
        ''' Left card: a title row with the stop-filter checkbox, a search row with check-all and
        ''' uncheck-all buttons, and the client grid in a 100 percent row under two 30-pixel rows.
        ''' </summary>
        Private Function BuildLeft() As Control
            Dim card As Panel = MakeCardPanel()
            Dim root As New TableLayoutPanel() With {
                .Dock = DockStyle.Fill,
                .ColumnCount = 1,
                .RowCount = 3,
                .Padding = New Padding(8),
                .BackColor = PanelBg
            }
            root.RowStyles.Add(New RowStyle(SizeType.Absolute, 30))
            root.RowStyles.Add(New RowStyle(SizeType.Absolute, 30))
            root.RowStyles.Add(New RowStyle(SizeType.Percent, 100))

            ' 제목 + 거래중 제외
            Dim topLine As New TableLayoutPanel() With {
                .Dock = DockStyle.Fill,
                .ColumnCount = 2,
                .RowCount = 1,
                .Margin = New Padding(0),
                .BackColor = PanelBg
            }
            topLine.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
            topLine.ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize))
            Dim title As New Label() With {
                .Dock = DockStyle.Fill,
                .Text = "매출처 담당",
                .Font = New Font("맑은 고딕", 12.0!, FontStyle.Bold),
                .TextAlign = ContentAlignment.MiddleLeft,
                .BackColor = PanelBg
            }
            _tips.SetToolTip(title, "왼쪽=ERP 매출처. 체크 후 일괄 담당 지정·해제. Supp담당 열로 정렬 가능.")
            _chkExcludeStop.Text = "거래정지제외"
            _chkExcludeStop.AutoSize = True
            _chkExcludeStop.Dock = DockStyle.Fill
            ' Checked is set before the CheckedChanged handler is attached, so the default value
            ' does not trigger a reload during construction.
            _chkExcludeStop.Checked = True
            _chkExcludeStop.TextAlign = ContentAlignment.MiddleRight
            _chkExcludeStop.BackColor = PanelBg
            AddHandler _chkExcludeStop.CheckedChanged, AddressOf OnFilterChanged
            _tips.SetToolTip(_chkExcludeStop, "체크 시 거래중인 매출처만 표시합니다.")
            topLine.Controls.Add(title, 0, 0)
            topLine.Controls.Add(_chkExcludeStop, 1, 0)

            ' 검색 + 전체/해제
            Dim quickBar As New TableLayoutPanel() With {
                .Dock = DockStyle.Fill,
                .ColumnCount = 4,
                .RowCount = 1,
                .Margin = New Padding(0),
                .BackColor = PanelBg
            }
            ' The label column is fixed at 40 pixels, each button gets 52, and the search box
            ' takes the remaining width.
            quickBar.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 40))
            quickBar.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
            quickBar.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 52))
            quickBar.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 52))
            Dim quickLab As New Label() With {
                .Dock = DockStyle.Fill,
                .Text = "검색",
                .TextAlign = ContentAlignment.MiddleLeft,
                .BackColor = PanelBg
            }
            _txtQuick.Dock = DockStyle.Fill
            _txtQuick.MaxLength = 100
            ' Enter reloads at once. Any other edit goes through the 350 ms debounce in
            ' OnQuickTextChanged.
            AddHandler _txtQuick.KeyDown, AddressOf OnQuickKeyDown
            AddHandler _txtQuick.TextChanged, AddressOf OnQuickTextChanged
            _tips.SetToolTip(_txtQuick, "업체코드·매출처명 부분 검색. Enter로 즉시 적용.")
            Dim btnAll As New Button() With {
                .Text = "전체",
                .Dock = DockStyle.Fill,
                .Margin = New Padding(2, 1, 2, 1)
            }
            Dim btnNone As New Button() With {
                .Text = "해제",
                .Dock = DockStyle.Fill,
                .Margin = New Padding(2, 1, 0, 1)
            }
            AddHandler btnAll.Click, AddressOf OnCheckAll
            AddHandler btnNone.Click, AddressOf OnCheckNone
            _tips.SetToolTip(btnAll, "현재 필터로 보이는 행만 모두 체크합니다.")
            _tips.SetToolTip(btnNone, "현재 필터로 보이는 행의 체크만 해제합니다.")
            quickBar.Controls.Add(quickLab, 0, 0)
            quickBar.Controls.Add(_txtQuick, 1, 0)
            quickBar.Controls.Add(btnAll, 2, 0)
            quickBar.Controls.Add(btnNone, 3, 0)

            _grid.Dock = DockStyle.Fill
            SupportFlexGrid.ApplyListDefaults(_grid)
            ' Row changes drive the detail form; AfterEdit only refreshes the checked count in the
            ' status line.
            AddHandler _grid.AfterRowColChange, AddressOf OnGridAfterRowColChange
            AddHandler _grid.AfterEdit, AddressOf OnGridAfterEdit
            _tips.SetToolTip(_grid, "Supp담당 헤더 클릭으로 정렬. 체크한 행에 일괄 담당 지정·해제.")

            root.Controls.Add(topLine, 0, 0)
            root.Controls.Add(quickBar, 0, 1)
            root.Controls.Add(_grid, 0, 2)
            card.Controls.Add(root)
            Return card
        End Function

        ''' <summary>
        ''' Right card: an intro line, a seven-row form (7 x 30 pixels inside a 230-pixel row), the
        ''' button bar, the status label and the history grid taking the remaining height.
        ''' </summary>
        Private Function BuildRight() As Control
            Dim card As Panel = MakeCardPanel()
            Dim root As New TableLayoutPanel() With {
                .Dock = DockStyle.Fill,
                .ColumnCount = 1,
                .RowCount = 5,
                .Padding = New Padding(12, 10, 12, 8),
                .BackColor = PanelBg
            }
            root.RowStyles.Add(New RowStyle(SizeType.Absolute, 36))
            root.RowStyles.Add(New RowStyle(SizeType.Absolute, 230))
            root.RowStyles.Add(New RowStyle(SizeType.Absolute, 40))
            root.RowStyles.Add(New RowStyle(SizeType.Absolute, 22))
            root.RowStyles.Add(New RowStyle(SizeType.Percent, 100))

            Dim intro As New Label() With {
                .Dock = DockStyle.Fill,
                .ForeColor = Color.DimGray,
                .BackColor = PanelBg,
                .TextAlign = ContentAlignment.MiddleLeft,
                .Text = "담당 정본=Supp. ERP 매출처·전표는 수정하지 않으며, 나중에 ERP가 이 이력을 참조합니다."
            }

            Dim form As New TableLayoutPanel() With {
                .Dock = DockStyle.Fill,
                .ColumnCount = 2,
                .RowCount = 7,
                .Padding = New Padding(4, 4, 4, 4),
                .BackColor = PanelBg
            }
            form.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 96))
            form.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
            For i As Integer = 0 To 6
                form.RowStyles.Add(New RowStyle(SizeType.Absolute, 30))
            Next

            ' Identity fields and the ERP owner hint are read-only and skipped by Tab. Only the
            ' owner code and note are typed by the user.
            ConfigureReadOnly(_txtErpCode, 32)
            ConfigureReadOnly(_txtName, 100)
            ConfigureReadOnly(_txtErpOwnerHint, 100)
            ConfigureField(_txtOwnerCode, 32)
            ConfigureField(_txtNote, 200)

            _cboOwner.Dock = DockStyle.Fill
            ' DropDownList restricts the choice to the EmpItem entries added by ReloadOwnerCombo,
            ' so free text never reaches GetSelectedOwnerId.
            _cboOwner.DropDownStyle = ComboBoxStyle.DropDownList
            _dtpStart.Dock = DockStyle.Left
            _dtpStart.Width = 140
            _dtpStart.Format = DateTimePickerFormat.Short
            ' Start date defaults to today and is reset to today on each row focus. OnClear also
            ' passes it as the clear date.
            _dtpStart.Value = DateTime.Today

            _tips.SetToolTip(_txtErpCode, "ERP 매출처코드(읽기 전용)")
            _tips.SetToolTip(_txtName, "ERP 매출처명(읽기 전용)")
            _tips.SetToolTip(_txtErpOwnerHint, "ERP 매출처.담당/담당자 현재값(참고용, 저장하지 않음)")
            _tips.SetToolTip(_cboOwner, "Supp 담당 직원(재직자). 「담당 지정」으로 이력을 남깁니다.")
            _tips.SetToolTip(_txtOwnerCode, "Supp 담당코드(선택). ERP 담당 코드를 기본으로 채웁니다.")
            _tips.SetToolTip(_dtpStart, "담당 시작일. 변경 시 이전 이력은 전일로 종료됩니다.")

            form.Controls.Add(FormLabel("업체코드"), 0, 0) : form.Controls.Add(_txtErpCode, 1, 0)
            form.Controls.Add(FormLabel("매출처명"), 0, 1) : form.Controls.Add(_txtName, 1, 1)
            form.Controls.Add(FormLabel("ERP담당"), 0, 2) : form.Controls.Add(_txtErpOwnerHint, 1, 2)
            form.Controls.Add(FormLabel("담당자"), 0, 3) : form.Controls.Add(_cboOwner, 1, 3)
            form.Controls.Add(FormLabel("담당코드"), 0, 4) : form.Controls.Add(_txtOwnerCode, 1, 4)
            form.Controls.Add(FormLabel("시작일"), 0, 5) : form.Controls.Add(_dtpStart, 1, 5)
            form.Controls.Add(FormLabel("비고"), 0, 6) : form.Controls.Add(_txtNote, 1, 6)

            Dim btnBar As New FlowLayoutPanel() With {
                .Dock = DockStyle.Fill,
                .FlowDirection = FlowDirection.LeftToRight,
                .WrapContents = False,
                .BackColor = PanelBg,
                .Padding = New Padding(0, 4, 0, 0)
            }
            StyleButton(_btnAssign, "담당 지정")
            StyleButton(_btnClear, "담당 해제")
            StyleButton(_btnReload, "새로고침")
            ' Widened after StyleButton has set the default width of 88.
            _btnAssign.Width = 96
            _btnClear.Width = 96
            AddHandler _btnAssign.Click, AddressOf OnAssign
            AddHandler _btnClear.Click, AddressOf OnClear
            AddHandler _btnReload.Click, AddressOf OnReload
            _tips.SetToolTip(_btnAssign, "체크된 매출처(없으면 현재 행)에 담당을 일괄 지정합니다. ERP는 수정하지 않습니다.")
            _tips.SetToolTip(_btnClear, "체크된 매출처(없으면 현재 행)의 담당을 일괄 해제합니다. 이력에 종료·유형=해제가 남습니다.")
            btnBar.Controls.Add(_btnAssign)
            btnBar.Controls.Add(_btnClear)
            btnBar.Controls.Add(_btnReload)

            _lblStatus.Dock = DockStyle.Fill
            _lblStatus.ForeColor = Color.DimGray
            _lblStatus.BackColor = PanelBg
            _lblStatus.TextAlign = ContentAlignment.MiddleLeft

            Dim histPanel As New Panel() With {
                .Dock = DockStyle.Fill,
                .BackColor = PanelBg
            }
            Dim histTitle As New Label() With {
                .Dock = DockStyle.Top,
                .Height = 22,
                .Text = "담당 이력 (Supp)",
                .Font = New Font("맑은 고딕", 9.0!, FontStyle.Bold),
                .BackColor = PanelBg
            }
            _histGrid.Dock = DockStyle.Fill
            SupportFlexGrid.ApplyListDefaults(_histGrid)
            ' The fill grid is added before the top-docked title so the title takes its 22 pixels
            ' first and the grid fills what is left.
            histPanel.Controls.Add(_histGrid)
            histPanel.Controls.Add(histTitle)

            root.Controls.Add(intro, 0, 0)
            root.Controls.Add(form, 0, 1)
            root.Controls.Add(btnBar, 0, 2)
            root.Controls.Add(_lblStatus, 0, 3)
            root.Controls.Add(histPanel, 0, 4)

            card.Controls.Add(root)
            Return card
        End Function

        ''' <summary>
        ''' Creates a filled card with one pixel of padding so the docked child leaves room for the
        ''' border drawn by the Paint handler.
        ''' </summary>
        Private Function MakeCardPanel() As Panel
            Dim panel As New Panel() With {
                .Dock = DockStyle.Fill,
                .BackColor = PanelBg,
                .Padding = New Padding(1),
                .Margin = New Padding(4)
            }
            AddHandler panel.Paint, Sub(sender As Object, e As PaintEventArgs)
                                        Dim p As Control = TryCast(sender, Control)
                                        If p IsNot Nothing Then
                                            Using pen As New Pen(PanelBorder)
                                                ' Width and height are reduced by one because
                                                ' DrawRectangle includes the right and bottom edges;
                                                ' without this, those lines would fall outside the
                                                ' client area.
                                                e.Graphics.DrawRectangle(pen, 0, 0, p.ClientSize.Width - 1, p.ClientSize.Height - 1)
                                            End Using
                                        End If
                                    End Sub
            Return panel
        End Function

        ''' <summary>
        ''' Makes a text box fill its cell, read-only with the grey background, and out of the Tab
        ''' order.
        ''' </summary>
        Private Shared Sub ConfigureReadOnly(box As TextBox, maxLen As Integer)
            box.Dock = DockStyle.Fill
            box.MaxLength = maxLen
            box.ReadOnly = True
            box.BackColor = ReadOnlyBg
            box.TabStop = False
        End Sub

        Private Shared Sub ConfigureField(box As TextBox, maxLen As Integer)
            box.Dock = DockStyle.Fill
            box.MaxLength = maxLen
        End Sub

        ''' <summary>
        ''' Fixed 88 x 28 buttons with an 8-pixel right gap for the left-to-right button bar.
        ''' </summary>
        Private Shared Sub StyleButton(btn As Button, text As String)
            btn.Text = text
            btn.AutoSize = False
            btn.Width = 88
            btn.Height = 28
            btn.Margin = New Padding(0, 0, 8, 0)
        End Sub

        Private Shared Function FormLabel(text As String) As Label
            Return New Label() With {
                .Dock = DockStyle.Fill,
                .Text = text,
                .TextAlign = ContentAlignment.MiddleLeft,
                .BackColor = PanelBg
            }
        End Function

        ''' <summary>
        ''' Fills the combo with no kept owner, then rebuilds the list. ReloadList then focuses a
        ''' row, whose LoadSelectedRow reloads the combo again with that row's owner.
        ''' </summary>
        Private Sub ReloadAll()
            ReloadOwnerCombo(0)
            ReloadList()
        End Sub

        Private Sub OnReload(sender As Object, e As EventArgs)
            ReloadAll()
        End Sub

        Private Sub OnFilterChanged(sender As Object, e As EventArgs)
            ' Ignores the programmatic check changes made while a reload is running.
            If _loading Then Return
            ReloadList()
        End Sub

        Private Sub OnQuickKeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode <> Keys.Enter Then Return
            ' Stops the Enter key from being processed further by the text box.
            e.SuppressKeyPress = True
            ' Passes True for preserveChecks, the same as the default, so checked codes survive
            ' the new search.
            ReloadList(True)
        End Sub

        Private Sub OnQuickTextChanged(sender As Object, e As EventArgs)
            If _loading Then Return
            ' The timer is created once. Its Tick handler stops it before reloading, so each pause
            ' in typing produces one reload.
            If _quickTimer Is Nothing Then
                _quickTimer = New Timer() With {.Interval = 350}
                AddHandler _quickTimer.Tick, Sub()
                                                 _quickTimer.Stop()
                                                 If Not _loading Then ReloadList()
                                             End Sub
            End If
            ' Stop followed by Start restarts the 350 ms interval on every change. For example,
            ' three characters typed 100 ms apart give a single reload about 350 ms after the
            ' third.
            _quickTimer.Stop()
            _quickTimer.Start()
        End Sub

        ''' <summary>재직자 드롭다운. keepOwnerId=현재 행에 Supp 담당이 있으면 비재직이어도 포함.</summary>
        Private Sub ReloadOwnerCombo(keepOwnerId As Long)
            ' Marks the combo rebuild as programmatic. The Finally block clears the flag even if
            ' an employee query throws.
            _loading = True
            Try
                _cboOwner.Items.Clear()
                ' Placeholder with id 0 stays at index 0. SelectOwner falls back to it, and
                ' OnAssign rejects id 0.
                _cboOwner.Items.Add(New EmpItem(0, "(담당 미지정)"))
                Dim employees As DataTable = EmployeeQueries.LoadEmployees(AppSession.CompanyId, False, True, True)
                Dim activeIds As New HashSet(Of Long)()
                If employees IsNot Nothing Then
                    For Each r As DataRow In employees.Rows
                        ' Only rows whose 재직상태 equals Active, ignoring case, become choices. Their
                        ' ids are collected to decide whether keepOwnerId is already listed.
                        If String.Equals(Convert.ToString(r("재직상태")), "Active", StringComparison.OrdinalIgnoreCase) Then
                            Dim id As Long = Convert.ToInt64(r("Id"))
                            activeIds.Add(id)
                            _cboOwner.Items.Add(New EmpItem(id, FormatEmpLabel(r)))
                        End If
                    Next
                End If
                ' A current owner who is not among the active rows is loaded singly and still
                ' added, so the combo shows the stored owner instead of the placeholder.
                If keepOwnerId > 0 AndAlso activeIds.Contains(keepOwnerId) = False Then
                    Dim empRow As DataRow = EmployeeQueries.LoadEmployee(AppSession.CompanyId, keepOwnerId)
                    If empRow IsNot Nothing Then
                        Dim status As String = Convert.ToString(empRow("재직상태"))
                        Dim label As String = FormatEmpLabel(empRow)
                        ' Non-active status is appended in brackets; a status S gives "Name (No)
                        ' [S]".
                        If String.Equals(status, "Active", StringComparison.OrdinalIgnoreCase) = False Then
                            label = label & " [" & status & "]"
                        End If
                        _cboOwner.Items.Add(New EmpItem(keepOwnerId, label))
                    End If
                End If
                SelectOwner(keepOwnerId)
            Finally
                _loading = False
            End Try
        End Sub

        ''' <summary>
        ''' Returns the name with the employee number in parentheses when the number is present and
        ''' not blank. Name N with number 7 gives "N (7)"; a null or blank number gives just "N".
        ''' </summary>
        Private Shared Function FormatEmpLabel(r As DataRow) As String
            Dim empNo As String = ""
            If Not IsDBNull(r("직원번호")) Then empNo = Convert.ToString(r("직원번호"))
            Dim nm As String = Convert.ToString(r("이름"))
            If Not String.IsNullOrWhiteSpace(empNo) Then nm = nm & " (" & empNo & ")"
            Return nm
        End Function

        ''' <summary>
        ''' Rebuilds the client grid from the database with the current stop filter and search text,
        ''' restoring checks (unless preserveChecks is False) and the focused client, then loads the
        ''' detail pane and status.
        ''' </summary>
        Private Sub ReloadList(Optional preserveChecks As Boolean = True)
            _loading = True
            Try
                ' The focused code and checked codes are captured before DataSource is replaced,
                ' because rebinding replaces the rows they live in.
                Dim preserveCode As String = _currentErpCode
                ' With preserveChecks False an empty set is used, so every new row starts
                ' unchecked. GetCheckedCodes reads hidden rows too, so their checks also survive.
                Dim checked As HashSet(Of String) = If(preserveChecks, GetCheckedCodes(), New HashSet(Of String)(StringComparer.OrdinalIgnoreCase))
                _rows = ErpSalesClientQueries.LoadForOwnerView(AppSession.CompanyId, _chkExcludeStop.Checked, _txtQuick.Text)
                ' A separate display table fixes column order and types. The last four columns
                ' carry ids and raw ERP values for building targets and are hidden below.
                Dim show As New DataTable()
                show.Columns.Add("선택", GetType(Boolean))
                show.Columns.Add("업체코드", GetType(String))
                show.Columns.Add("매출처명", GetType(String))
                show.Columns.Add("Supp담당", GetType(String))
                show.Columns.Add("ERP담당", GetType(String))
                show.Columns.Add("상태", GetType(String))
                show.Columns.Add("Supp거래처Id", GetType(Long))
                show.Columns.Add("Supp직원Id", GetType(Long))
                show.Columns.Add("Erp담당코드", GetType(String))
                show.Columns.Add("Erp담당자", GetType(String))
                If _rows IsNot Nothing Then
                    For Each r As DataRow In _rows.Rows
                        Dim code As String = Convert.ToString(r("업체코드"))
                        Dim suppOwner As String = Convert.ToString(r("Supp담당명"))
                        Dim erpCodeVal As String = Convert.ToString(r("Erp담당코드"))
                        Dim erpMgr As String = Convert.ToString(r("Erp담당자"))
                        ' Joins the ERP owner code and manager with " / ", dropping the separator
                        ' when either is empty. Code C with manager M gives "C / M"; code only
                        ' gives "C"; manager only gives "M".
                        Dim erpHint As String = erpCodeVal
                        If Not String.IsNullOrWhiteSpace(erpMgr) Then
                            If erpHint.Length > 0 Then erpHint = erpHint & " / "
                            erpHint = erpHint & erpMgr
                        End If
                        ' Null ids become 0, which the rest of the view reads as no Supp partner
                        ' or no current owner.
                        Dim suppId As Long = If(IsDBNull(r("Supp거래처Id")), 0, Convert.ToInt64(r("Supp거래처Id")))
                        Dim currentEmpId As Long = If(IsDBNull(r("Supp직원Id")), 0, Convert.ToInt64(r("Supp직원Id")))
                        show.Rows.Add(checked.Contains(code), code, Convert.ToString(r("매출처명")), suppOwner, erpHint, Convert.ToString(r("거래상태")), suppId, currentEmpId, erpCodeVal, erpMgr)
                    Next
                End If
                _grid.DataSource = show
                ' Checkbox column, value filters, hidden columns and widths are all reapplied
                ' after every rebind.
                SupportFlexGrid.EnableCheckboxColumn(_grid, "선택")
                SupportFlexGrid.EnableValueFilters(_grid, "Supp담당", "ERP담당")
                If _grid.Cols.Contains("Supp거래처Id") Then _grid.Cols("Supp거래처Id").Visible = False
                If _grid.Cols.Contains("Supp직원Id") Then _grid.Cols("Supp직원Id").Visible = False
                If _grid.Cols.Contains("Erp담당코드") Then _grid.Cols("Erp담당코드").Visible = False
                If _grid.Cols.Contains("Erp담당자") Then _grid.Cols("Erp담당자").Visible = False
                If _grid.Cols.Contains("업체코드") Then _grid.Cols("업체코드").Width = 70
                If _grid.Cols.Contains("매출처명") Then _grid.Cols("매출처명").Width = 120
                If _grid.Cols.Contains("Supp담당") Then _grid.Cols("Supp담당").Width = 70
                If _grid.Cols.Contains("ERP담당") Then _grid.Cols("ERP담당").Width = 80
                If _grid.Cols.Contains("상태") Then _grid.Cols("상태").Width = 55

                Dim selected As Boolean = False
                ' Refocuses the previous client if it is still in the result. Otherwise the first
                ' data row is focused, or the detail is cleared when the list is empty.
                If preserveCode.Length > 0 Then selected = TrySelectByCode(preserveCode)
                If Not selected Then
                    If _grid.Rows.Count > _grid.Rows.Fixed Then
                        _grid.Row = _grid.Rows.Fixed
                    Else
                        ClearDetail()
                    End If
                End If
            Finally
                _loading = False
            End Try
            ' Detail loading runs after Finally because LoadSelectedRow returns immediately while
            ' _loading is set.
            If _grid.Row >= _grid.Rows.Fixed Then LoadSelectedRow()
            UpdateStatusCount()
        End Sub

        Private Sub UpdateStatusCount()
            ' With 120 loaded rows and 3 checked visible rows this reads "매출처 120건 · 체크 3건"; when
            ' nothing is checked, the check part is omitted.
            Dim total As Integer = If(_rows Is Nothing, 0, _rows.Rows.Count)
            Dim c As Integer = CountChecked()
            _lblStatus.Text = "매출처 " & total.ToString(CultureInfo.InvariantCulture) & "건" &
                (If(c > 0, " · 체크 " & c.ToString(CultureInfo.InvariantCulture) & "건", ""))
        End Sub

        Private Sub OnGridAfterEdit(sender As Object, e As RowColEventArgs)
            If _loading Then Return
            ' Only edits in the checkbox column change the count, so edits in other columns are
            ' ignored.
            If _grid.Cols.Contains("선택") AndAlso e.Col = _grid.Cols("선택").Index Then
                UpdateStatusCount()
            End If
        End Sub

        Private Sub OnCheckAll(sender As Object, e As EventArgs)
            SetAllChecks(True)
        End Sub

        Private Sub OnCheckNone(sender As Object, e As EventArgs)
            SetAllChecks(False)
        End Sub

        ''' <summary>
        ''' Sets the check on visible data rows only, so rows hidden by the value filters keep their
        ''' state. _loading is raised during the loop, and the count is refreshed once at the end.
        ''' </summary>
        Private Sub SetAllChecks(value As Boolean)
            If Not _grid.Cols.Contains("선택") Then Return
            _loading = True
            Try
                For r As Integer = _grid.Rows.Fixed To _grid.Rows.Count - 1
                    If Not IsGridRowVisible(r) Then Continue For
                    _grid(r, "선택") = value
                Next
            Finally
                _loading = False
            End Try
            UpdateStatusCount()
        End Sub

        ''' <summary>
        ''' True only for an in-range data row that is visible and not a group node. Fixed rows,
        ''' indexes such as -1, hidden rows and node rows all give False.
        ''' </summary>
        Private Function IsGridRowVisible(row As Integer) As Boolean
            If row < _grid.Rows.Fixed OrElse row >= _grid.Rows.Count Then Return False
            Dim g As Row = _grid.Rows(row)
            If g Is Nothing OrElse g.Visible = False Then Return False
            If g.IsNode Then Return False
            Return True
        End Function

        ''' <summary>
        ''' Counts checked visible rows with a non-empty code, which is the same set an assignment
        ''' uses when any box is checked.
        ''' </summary>
        Private Function CountChecked() As Integer
            Return GetCheckedTargets().Count
        End Function

        ''' <summary>
        ''' Collects trimmed codes of all checked rows, visible or hidden, in a case-insensitive set
        ''' so ReloadList can re-tick them after rebinding.
        ''' </summary>
        Private Function GetCheckedCodes() As HashSet(Of String)
            Dim result As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            If Not _grid.Cols.Contains("선택") Then Return result
            For r As Integer = _grid.Rows.Fixed To _grid.Rows.Count - 1
                Dim chk As Object = _grid(r, "선택")
                Dim isChecked As Boolean = False
                If chk IsNot Nothing AndAlso Not IsDBNull(chk) Then isChecked = Convert.ToBoolean(chk)
                If isChecked Then
                    Dim c As Object = _grid(r, "업체코드")
                    Dim code As String = If(c Is Nothing OrElse IsDBNull(c), "", Convert.ToString(c)).Trim()
                    If code.Length > 0 Then result.Add(code)
                End If
            Next
            Return result
        End Function

        ''' <summary>체크 행을 우선하고, 체크가 없으면 포커스 행(표시 중인 경우)을 사용한다.</summary>
        Private Function GetAssignTargets(Optional requireChecked As Boolean = False) As List(Of TargetRow)
            ' Checked rows win. With requireChecked True an empty list is returned instead of
            ' falling back to the focused row.
            Dim result As List(Of TargetRow) = GetCheckedTargets()
            If result.Count > 0 Then Return result
            If requireChecked Then Return result
            ' A focused row hidden by a filter, or a fixed row, yields no target.
            If Not IsGridRowVisible(_grid.Row) Then Return result
            Dim code As String = GridStr("업체코드")
            If code.Length = 0 Then Return result
            result.Add(New TargetRow(code, GridStr("매출처명"), GridLong("Supp거래처Id"), GridLong("Supp직원Id")))
            Return result
        End Function

        ''' <summary>
        ''' Copies each visible checked row with a non-empty code into a TargetRow, with null ids
        ''' read as 0, so the targets stay fixed while writes run and the grid is rebuilt.
        ''' </summary>
        Private Function GetCheckedTargets() As List(Of TargetRow)
            Dim result As New List(Of TargetRow)()
            If Not _grid.Cols.Contains("선택") Then Return result
            For r As Integer = _grid.Rows.Fixed To _grid.Rows.Count - 1
                If Not IsGridRowVisible(r) Then Continue For
                Dim chk As Object = _grid(r, "선택")
                Dim isChecked As Boolean = False
                If chk IsNot Nothing AndAlso Not IsDBNull(chk) Then isChecked = Convert.ToBoolean(chk)
                If Not isChecked Then Continue For
                Dim c As Object = _grid(r, "업체코드")
                Dim code As String = If(c Is Nothing OrElse IsDBNull(c), "", Convert.ToString(c)).Trim()
                If code.Length = 0 Then Continue For
                Dim n As Object = _grid(r, "매출처명")
                Dim nm As String = If(n Is Nothing OrElse IsDBNull(n), "", Convert.ToString(n)).Trim()
                Dim suppId As Long = 0
                Dim currentEmpId As Long = 0
                Dim sid As Object = _grid(r, "Supp거래처Id")
                If sid IsNot Nothing AndAlso Not IsDBNull(sid) Then suppId = Convert.ToInt64(sid)
                Dim eid As Object = _grid(r, "Supp직원Id")
                If eid IsNot Nothing AndAlso Not IsDBNull(eid) Then currentEmpId = Convert.ToInt64(eid)
                result.Add(New TargetRow(code, nm, suppId, currentEmpId))
            Next
            Return result
        End Function

        ''' <summary>전체 행에서 업체코드로 포커스 행 선택.</summary>
        Private Function TrySelectByCode(erpCode As String) As Boolean
            ' Scans hidden rows too and compares ignoring case. The first match becomes the
            ' focused row.
            For r As Integer = _grid.Rows.Fixed To _grid.Rows.Count - 1
                Dim c As Object = _grid(r, "업체코드")
                If c Is Nothing OrElse IsDBNull(c) Then Continue For
                If String.Equals(Convert.ToString(c), erpCode, StringComparison.OrdinalIgnoreCase) Then
                    _grid.Row = r
                    Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>
        ''' Always rebinds a table with the six display columns. With partnerId 0 the table stays
        ''' empty, which clears any previous history for clients without a Supp record.
        ''' </summary>
        Private Sub ReloadHistory(partnerId As Long)
            Dim dt As New DataTable()
            dt.Columns.Add("담당", GetType(String))
            dt.Columns.Add("코드", GetType(String))
            dt.Columns.Add("시작일", GetType(String))
            dt.Columns.Add("종료일", GetType(String))
            dt.Columns.Add("유형", GetType(String))
            dt.Columns.Add("비고", GetType(String))
            If partnerId > 0 Then
                Dim src As DataTable = PartnerOwnerQueries.LoadHistory(AppSession.CompanyId, partnerId)
                If src IsNot Nothing Then
                    For Each r As DataRow In src.Rows
                        Dim endStr As String = ""
                        ' Dates are shown as yyyy-MM-dd in the invariant culture. A null end date
                        ' stays blank, which is how the still-open assignment appears.
                        If Not IsDBNull(r("종료일")) Then endStr = Convert.ToDateTime(r("종료일")).ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
                        Dim codeStr As String = ""
                        If Not IsDBNull(r("담당코드")) Then codeStr = Convert.ToString(r("담당코드"))
                        dt.Rows.Add(
                            Convert.ToString(r("담당명")),
                            codeStr,
                            Convert.ToDateTime(r("시작일")).ToString("yyyy-MM-dd", CultureInfo.InvariantCulture),
                            endStr,
                            Convert.ToString(r("변경유형")),
                            Convert.ToString(r("비고")))
                    Next
                End If
            End If
            _histGrid.DataSource = dt
            If _histGrid.Cols.Contains("담당") Then _histGrid.Cols("담당").Width = 80
            If _histGrid.Cols.Contains("코드") Then _histGrid.Cols("코드").Width = 50
            If _histGrid.Cols.Contains("시작일") Then _histGrid.Cols("시작일").Width = 85
            If _histGrid.Cols.Contains("종료일") Then _histGrid.Cols("종료일").Width = 85
            If _histGrid.Cols.Contains("유형") Then _histGrid.Cols("유형").Width = 50
        End Sub

        Private Sub OnGridAfterRowColChange(sender As Object, e As RangeEventArgs)
            If _loading Then Return
            ' Reloading only when the top row changes ignores moves between columns of the same
            ' row, such as clicks on the checkbox cell.
            If e.NewRange.TopRow <> e.OldRange.TopRow Then LoadSelectedRow()
        End Sub

        ''' <summary>
        ''' Fills the right pane from the focused grid row: identity fields, the ERP owner hint, the
        ''' owner combo for the row's current Supp owner, defaults for code, note and date, the
        ''' history and the status line.
        ''' </summary>
        Private Sub LoadSelectedRow()
            If _loading Then Return
            If _grid.Row < _grid.Rows.Fixed Then
                ClearDetail()
                Return
            End If
            _currentErpCode = GridStr("업체코드")
            _txtErpCode.Text = _currentErpCode
            _txtName.Text = GridStr("매출처명")
            Dim erpCodeVal As String = GridStr("Erp담당코드")
            Dim erpMgr As String = GridStr("Erp담당자")
            ' Shows "(없음)" when both ERP values are empty, otherwise the same joining as the grid
            ' hint. Code C with no manager gives "C".
            _txtErpOwnerHint.Text = If(erpCodeVal.Length = 0 AndAlso erpMgr.Length = 0, "(없음)",
                If(erpCodeVal.Length = 0, erpMgr,
                   If(erpMgr.Length = 0, erpCodeVal, erpCodeVal & " / " & erpMgr)))
            _currentSuppId = GridLong("Supp거래처Id")
            Dim currentEmpId As Long = GridLong("Supp직원Id")
            ' 담당 없는 매출처도 포커스로 빠르게 지정할 수 있도록 전체 재직자 콤보.
            ReloadOwnerCombo(currentEmpId)
            ' Owner code is prefilled with this row's ERP owner code, and the note and date are
            ' reset so nothing carries over from the previous client.
            _txtOwnerCode.Text = erpCodeVal
            _txtNote.Clear()
            _dtpStart.Value = DateTime.Today
            ReloadHistory(_currentSuppId)
            Dim checkedCount As Integer = CountChecked()
            ' With code K, Supp id 42 and two checks this reads "포커스 · K · Supp Id=42 · 체크 2건";
            ' Supp id 0 shows "Supp 미등록" instead.
            _lblStatus.Text = "포커스 · " & _currentErpCode &
                (If(_currentSuppId > 0, " · Supp Id=" & _currentSuppId.ToString(CultureInfo.InvariantCulture), " · Supp 미등록")) &
                (If(checkedCount > 0, " · 체크 " & checkedCount.ToString(CultureInfo.InvariantCulture) & "건", ""))
        End Sub

        ''' <summary>
        ''' Resets the focus state to empty and 0, clears the form, selects the placeholder owner
        ''' and empties the history.
        ''' </summary>
        Private Sub ClearDetail()
            _currentErpCode = ""
            _currentSuppId = 0
            _txtErpCode.Clear()
            _txtName.Clear()
            _txtErpOwnerHint.Clear()
            _txtOwnerCode.Clear()
            _txtNote.Clear()
            _dtpStart.Value = DateTime.Today
            ReloadOwnerCombo(0)
            ReloadHistory(0)
            _lblStatus.Text = "매출처를 선택하세요"
        End Sub

        ''' <summary>
        ''' Reads a column of the focused row, trimmed. A missing column or null cell gives an empty
        ''' string.
        ''' </summary>
        Private Function GridStr(col As String) As String
            If Not _grid.Cols.Contains(col) Then Return ""
            Dim v As Object = _grid(_grid.Row, col)
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            Return Convert.ToString(v).Trim()
        End Function

        ''' <summary>
        ''' Reads a column of the focused row as Long. A missing column or null cell gives 0.
        ''' </summary>
        Private Function GridLong(col As String) As Long
            If Not _grid.Cols.Contains(col) Then Return 0
            Dim v As Object = _grid(_grid.Row, col)
            If v Is Nothing OrElse IsDBNull(v) Then Return 0
            Return Convert.ToInt64(v)
        End Function

        ''' <summary>
        ''' Assigns the selected employee to every target after a confirmation, skipping targets
        ''' already owned by that employee. Failures are gathered per ERP code, and the list is
        ''' rebuilt afterwards.
        ''' </summary>
        Private Sub OnAssign(sender As Object, e As EventArgs)
            If Not CanEdit() Then Return
            Dim empId As Long = GetSelectedOwnerId()
            If empId <= 0 Then
                MessageBox.Show("담당 직원을 선택하세요.", "담당 지정", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
            Dim targets As List(Of TargetRow) = GetAssignTargets()
            If targets.Count = 0 Then
                MessageBox.Show("왼쪽에서 매출처를 체크하거나 행을 선택하세요.", "담당 지정", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
            ' For 5 targets where 2 already have this employee, 1 has another owner and 2 have
            ' none, sameCount is 2, switchCount is 1 and assignCount is 3.
            Dim switchCount As Integer = 0
            Dim sameCount As Integer = 0
            For Each t As TargetRow In targets
                If t.CurrentEmpId = empId Then
                    sameCount += 1
                ElseIf t.CurrentEmpId > 0 Then
                    switchCount += 1
                End If
            Next
            Dim assignCount As Integer = targets.Count - sameCount
            ' Nothing is written when every target already has the chosen owner.
            If assignCount <= 0 Then
                MessageBox.Show("선택한 매출처는 이미 같은 담당자입니다.", "담당 지정", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            ' The combo item's text is its EmpItem label, used here only in the confirmation
            ' message.
            Dim ownerName As String = If(_cboOwner.SelectedItem Is Nothing, "", _cboOwner.SelectedItem.ToString())
            Dim confirm As New StringBuilder()
            confirm.AppendLine(assignCount.ToString(CultureInfo.InvariantCulture) & "개 매출처에 「" & ownerName & "」 담당을 지정합니다.")
            If switchCount > 0 Then
                confirm.AppendLine()
                confirm.AppendLine("그중 " & switchCount.ToString(CultureInfo.InvariantCulture) & "개는 기존 담당자가 있어 이전 담당 구간이 종료되고 새 담당으로 교체됩니다.")
                confirm.AppendLine("(기존·신규 구간 모두 이력에 남습니다. ERP 담당 값은 바꾸지 않습니다.)")
            End If
            If sameCount > 0 Then
                confirm.AppendLine()
                confirm.AppendLine("이미 같은 담당 " & sameCount.ToString(CultureInfo.InvariantCulture) & "개는 건너뜁니다.")
            End If
            confirm.AppendLine()
            confirm.Append("계속할까요?")
            If MessageBox.Show(confirm.ToString(), "담당 지정", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return

            Dim ok As Integer = 0
            Dim sameSkipped As Integer = 0
            Dim failMsg As New StringBuilder()
            For Each t As TargetRow In targets
                ' Same-owner targets are skipped again here so the result counts match the
                ' confirmation.
                If t.CurrentEmpId = empId Then
                    sameSkipped += 1
                    Continue For
                End If
                ' EnsurePartner runs before AssignOwner for each target, including clients whose
                ' SuppId is 0. The local suppId is the value then passed to AssignOwner.
                Dim suppId As Long = t.SuppId
                Dim ensured As DbExecutionResult = PartnerOwnerQueries.EnsurePartner(AppSession.CompanyId, t.ErpCode, t.Name, suppId)
                ' A failure is recorded by ERP code and the loop continues; earlier successful
                ' writes stay in place.
                If Not ensured.Success Then
                    failMsg.AppendLine(t.ErpCode & ": " & ensured.ErrorMessage)
                    Continue For
                End If
                ' Every target receives the same start date, owner code and note from the form,
                ' including the owner code that was prefilled from the focused row.
                Dim assigned As DbExecutionResult = PartnerOwnerQueries.AssignOwner(AppSession.CompanyId, suppId, empId, _dtpStart.Value.Date, _txtOwnerCode.Text, Nothing, _txtNote.Text)
                If assigned.Success Then
                    ok += 1
                Else
                    failMsg.AppendLine(t.ErpCode & ": " & assigned.ErrorMessage)
                End If
            Next
            ' False rebuilds the list with every row unchecked and shows the updated owners.
            ReloadList(False)
            ' Failures are derived as targets minus successes minus skips. For example, 5 targets
            ' with 2 skipped and 2 succeeded report 1 failure.
            _lblStatus.Text = "지정 " & ok.ToString(CultureInfo.InvariantCulture) &
                " · 동일스킵 " & sameSkipped.ToString(CultureInfo.InvariantCulture) &
                " · 실패 " & (targets.Count - ok - sameSkipped).ToString(CultureInfo.InvariantCulture)
            If failMsg.Length > 0 Then
                MessageBox.Show(failMsg.ToString(), "담당 지정 결과", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End Sub

        ''' <summary>
        ''' Ends the current Supp owner for each target after a confirmation, collecting failures
        ''' per ERP code, then rebuilds the list unchecked.
        ''' </summary>
        Private Sub OnClear(sender As Object, e As EventArgs)
            If Not CanEdit() Then Return
            Dim all As List(Of TargetRow) = GetAssignTargets()
            Dim targets As New List(Of TargetRow)()
            For Each t As TargetRow In all
                ' Only clients that have a Supp record and a current owner can be cleared. Other
                ' targets are dropped from the batch without a message.
                If t.SuppId > 0 AndAlso t.CurrentEmpId > 0 Then targets.Add(t)
            Next
            If targets.Count = 0 Then
                MessageBox.Show("해제할 담당이 있는 매출처가 없습니다. 체크하거나 행을 선택하세요.", "담당 해제", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            If MessageBox.Show(targets.Count.ToString(CultureInfo.InvariantCulture) & "개 매출처의 Supp 담당을 해제할까요?" & Environment.NewLine &
                "열린 담당 이력에 종료일이 기록됩니다.", "담당 해제", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return

            Dim ok As Integer = 0
            Dim failMsg As New StringBuilder()
            For Each t As TargetRow In targets
                ' The form's start date is passed as the clear date, and the note is shared by all
                ' targets.
                Dim cleared As DbExecutionResult = PartnerOwnerQueries.ClearOwner(AppSession.CompanyId, t.SuppId, _dtpStart.Value.Date, _txtNote.Text)
                If cleared.Success Then
                    ok += 1
                Else
                    failMsg.AppendLine(t.ErpCode & ": " & cleared.ErrorMessage)
                End If
            Next
            ReloadList(False)
            ' Failure count is targets minus successes, since nothing in this batch is skipped.
            _lblStatus.Text = "해제 " & ok.ToString(CultureInfo.InvariantCulture) & " · 실패 " & (targets.Count - ok).ToString(CultureInfo.InvariantCulture)
            If failMsg.Length > 0 Then
                MessageBox.Show(failMsg.ToString(), "담당 해제 결과", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End Sub

        ''' <summary>
        ''' Either core.partner or core.admin allows editing. Otherwise a warning is shown and the
        ''' caller returns.
        ''' </summary>
        Private Function CanEdit() As Boolean
            If AppSession.HasPermission("core.partner") OrElse AppSession.HasPermission("core.admin") Then Return True
            MessageBox.Show("매출처 담당 권한이 없습니다. (core.partner)", "권한", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Function

        ''' <summary>
        ''' Selects the entry whose id matches empId. With no match, including empId 0, index 0 (the
        ''' placeholder) is chosen.
        ''' </summary>
        Private Sub SelectOwner(empId As Long)
            For i As Integer = 0 To _cboOwner.Items.Count - 1
                Dim item As EmpItem = TryCast(_cboOwner.Items(i), EmpItem)
                If item IsNot Nothing AndAlso item.Id = empId Then
                    _cboOwner.SelectedIndex = i
                    Return
                End If
            Next
            If _cboOwner.Items.Count > 0 Then _cboOwner.SelectedIndex = 0
        End Sub

        ''' <summary>
        ''' Returns 0 when nothing is selected or when the placeholder is selected.
        ''' </summary>
        Private Function GetSelectedOwnerId() As Long
            Dim ei As EmpItem = TryCast(_cboOwner.SelectedItem, EmpItem)
            If ei Is Nothing Then Return 0
            Return ei.Id
        End Function

        ''' <summary>
        ''' Combo entry pairing an employee id with its label. ToString supplies the text the combo
        ''' displays.
        ''' </summary>
        Private NotInheritable Class EmpItem
            Public ReadOnly Property Id As Long
            Public ReadOnly Property Text As String
            Public Sub New(id As Long, text As String)
                Me.Id = id
                Me.Text = text
            End Sub
            Public Overrides Function ToString() As String
                Return Text
            End Function
        End Class

        ''' <summary>
        ''' Immutable copy of one target row's code, name, Supp partner id and current Supp owner
        ''' id, where 0 means none.
        ''' </summary>
        Private NotInheritable Class TargetRow
            Public ReadOnly Property ErpCode As String
            Public ReadOnly Property Name As String
            Public ReadOnly Property SuppId As Long
            Public ReadOnly Property CurrentEmpId As Long
            Public Sub New(erpCode As String, name As String, suppId As Long, currentEmpId As Long)
                Me.ErpCode = erpCode
                Me.Name = name
                Me.SuppId = suppId
                Me.CurrentEmpId = currentEmpId
            End Sub
        End Class

    End Class
End Namespace
