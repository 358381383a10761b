' A modal dialog that links one support-side employee to an ERP login account in one of three
' ways: picking an existing account from a searchable grid, creating a new login ID and linking
' it, or clearing the current link. The constructor builds five layout rows and loads the account
' list, then pre-fills the search box with the employee name when one was given. Each successful
' link, create or unlink updates _currentErpId and sets Changed. It then refreshes the header
' label and unlink button and reloads the list, which reapplies the filter and reselects the
' linked row. Typing in the search box is debounced through a timer that Enter bypasses, and the
' timer is stopped, unhooked and disposed when the form closes.
Imports C1.Win.C1FlexGrid
Imports AlteVel.DesktopSupport.Core
Imports AlteVel.DesktopSupport.Core.Data
Imports AlteVel.DesktopSupport.Shell.Ui

Namespace Shell.Dialogs
''' <summary>
''' 업무지원 직원 ↔ ERP 계정 수동 연결.
''' </summary>
Public Class fmLoginAccountLink
    Inherits Form

    ''' <summary>
    ''' Company and employee keys are fixed for the dialog's lifetime and passed unchanged to every
    ''' query call.
    ''' </summary>
    Private ReadOnly _companyId As Long
    Private ReadOnly _employeeId As Long
    Private ReadOnly _employeeName As String
    ''' <summary>
    ''' Unlike the other identity fields this one changes after link, create and unlink. An empty
    ''' string means no link, and it drives the header label, the unlink button's Enabled state and
    ''' which grid row gets selected.
    ''' </summary>
    Private _currentErpId As String

    Private ReadOnly _lblHead As New Label()
    Private ReadOnly _lblCurrent As New Label()
    Private ReadOnly _btnUnlink As New Button()

    Private ReadOnly _txtSearch As New TextBox()
    Private ReadOnly _chkIncludeInactive As New CheckBox()
    Private ReadOnly _grid As New C1FlexGrid()
    Private ReadOnly _lblCount As New Label()
    Private ReadOnly _btnLink As New Button()

    Private ReadOnly _txtNewId As New TextBox()
    Private ReadOnly _btnCreate As New Button()

    Private ReadOnly _btnClose As New Button()
    Private ReadOnly _lblHint As New Label()

    ''' <summary>
    ''' Each keystroke restarts this timer, so filtering runs once typing pauses for 280 ms instead
    ''' of on every character.
    ''' </summary>
    Private ReadOnly _searchTimer As New Timer() With {.Interval = 280}
    ''' <summary>
    ''' Unfiltered account list from the last reload; keyword filtering works on its DefaultView, so
    ''' changing the keyword never requeries the database.
    ''' </summary>
    Private _fullTable As DataTable

    ''' <summary>
    ''' Set to True after any successful link, create or unlink and never reset here, so the caller
    ''' can decide whether to refresh its own data after the dialog closes.
    ''' </summary>
    Public Property Changed As Boolean

    Public Sub New(companyId As Long, employeeId As Long, employeeName As String, currentErpId As String)
        _companyId = companyId
        _employeeId = employeeId
        ' Null arguments become empty strings so later Length checks and string concatenation
        ' never meet Nothing.
        _employeeName = If(employeeName, "").Trim()
        _currentErpId = If(currentErpId, "").Trim()

        Text = "ERP-업무지원 계정 관리"
        Font = New Drawing.Font("맑은 고딕", 9)
        StartPosition = FormStartPosition.CenterParent
        FormBorderStyle = FormBorderStyle.FixedSingle
        MinimizeBox = False
        MaximizeBox = False
        ShowInTaskbar = False
        Size = New Drawing.Size(720, 560)
        MinimumSize = New Drawing.Size(640, 480)
        ' Together with the close button's DialogResult, Esc and the close button both end the
        ' modal with Cancel, so callers learn about edits from Changed rather than from the
        ' DialogResult.
        CancelButton = _btnClose

        Dim host As New TableLayoutPanel() With {
            .Dock = DockStyle.Fill,
            .ColumnCount = 1,
            .RowCount = 5,
            .Padding = New Padding(12)
        }
        ' Row heights, top to bottom: header 56, account grid takes the remaining space, create
        ' panel 88, bottom bar 40, hint 36.
        host.RowStyles.Add(New RowStyle(SizeType.Absolute, 56))
        host.RowStyles.Add(New RowStyle(SizeType.Percent, 100))
        host.RowStyles.Add(New RowStyle(SizeType.Absolute, 88))
        host.RowStyles.Add(New RowStyle(SizeType.Absolute, 40))
        host.RowStyles.Add(New RowStyle(SizeType.Absolute, 36))

        host.Controls.Add(BuildHeaderPanel(), 0, 0)
        host.Controls.Add(BuildLinkPanel(), 0, 1)
        host.Controls.Add(BuildCreatePanel(), 0, 2)
        host.Controls.Add(BuildBottomBar(), 0, 3)

        _lblHint.Dock = DockStyle.Fill
        _lblHint.ForeColor = Drawing.Color.DimGray
        _lblHint.Text = "검색으로 ERP 계정을 찾은 뒤 「이 계정으로 연결」하세요. 다른 업무지원 직원에 이미 연결된 ID는 가로채지 않습니다."

        host.Controls.Add(_lblHint, 0, 4)
        Controls.Add(host)

        AddHandler _searchTimer.Tick, AddressOf OnSearchTimerTick
        ' The builders must run first, because ReloadAccountList reads _chkIncludeInactive and
        ' binds _grid, and UpdateUnlinkEnabled needs _btnUnlink configured.
        ReloadAccountList()
        UpdateUnlinkEnabled()

        If _employeeName.Length > 0 Then
            ' Assigning Text raises TextChanged and starts the debounce timer. The direct
            ' ApplySearchFilter call shows the filtered list immediately, and the later tick
            ' reapplies the same keyword.
            _txtSearch.Text = _employeeName
            ApplySearchFilter()
        End If
    End Sub

    ''' <summary>
    ''' Builds a 3×2 table: the employee name label spans the first two columns, the unlink button
    ''' spans both rows on the right, and the caption and current-link label sit beneath the name.
    ''' </summary>
    Private Function BuildHeaderPanel() As Control
        Dim grid As New TableLayoutPanel() With {
            .Dock = DockStyle.Fill,
            .ColumnCount = 3,
            .RowCount = 2
        }
        grid.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
        grid.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 200))
        grid.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 100))
        grid.RowStyles.Add(New RowStyle(SizeType.Absolute, 26))
        grid.RowStyles.Add(New RowStyle(SizeType.Absolute, 26))

        _lblHead.Dock = DockStyle.Fill
        _lblHead.Font = New Drawing.Font("맑은 고딕", 11, Drawing.FontStyle.Bold)
        _lblHead.TextAlign = Drawing.ContentAlignment.MiddleLeft
        _lblHead.Text = "업무지원 직원: " + _employeeName

        _lblCurrent.Dock = DockStyle.Fill
        _lblCurrent.TextAlign = Drawing.ContentAlignment.MiddleLeft
        ' Called here so _lblCurrent has text before first display; the action handlers call it
        ' again after each change.
        RefreshCurrentLabel()

        StyleButton(_btnUnlink, "연결 끊기")
        _btnUnlink.Dock = DockStyle.Fill
        AddHandler _btnUnlink.Click, AddressOf OnUnlink

        Dim lblHint As New Label() With {
            .Dock = DockStyle.Fill,
            .ForeColor = Drawing.Color.DimGray,
            .TextAlign = Drawing.ContentAlignment.MiddleLeft,
            .Text = "ERP 로그인 ID ↔ 이 직원"
        }

        grid.Controls.Add(_lblHead, 0, 0)
        grid.SetColumnSpan(_lblHead, 2)
        grid.Controls.Add(_btnUnlink, 2, 0)
        grid.SetRowSpan(_btnUnlink, 2)
        grid.Controls.Add(lblHint, 0, 1)
        grid.Controls.Add(_lblCurrent, 1, 1)
        Return grid
    End Function

    Private Function BuildLinkPanel() As Control
        Dim group As New GroupBox() With {
            .Dock = DockStyle.Fill,
            .Text = "1. 기존 ERP 계정에서 연결",
            .Padding = New Padding(10, 8, 10, 8)
        }

        Dim host As New TableLayoutPanel() With {
            .Dock = DockStyle.Fill,
            .ColumnCount = 1,
            .RowCount = 3
        }
        host.RowStyles.Add(New RowStyle(SizeType.Absolute, 32))
        host.RowStyles.Add(New RowStyle(SizeType.Percent, 100))
        host.RowStyles.Add(New RowStyle(SizeType.Absolute, 34))

        Dim searchRow As New TableLayoutPanel() With {
            .Dock = DockStyle.Fill,
            .ColumnCount = 3,
            .RowCount = 1
        }
        searchRow.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 48))
        searchRow.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
        searchRow.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 140))

        searchRow.Controls.Add(New Label() With {.Text = "검색", .Dock = DockStyle.Fill, .TextAlign = Drawing.ContentAlignment.MiddleLeft}, 0, 0)

        _txtSearch.Dock = DockStyle.Fill
        _txtSearch.MaxLength = 80
        AddHandler _txtSearch.TextChanged, AddressOf OnSearchTextChanged
        AddHandler _txtSearch.KeyDown, AddressOf OnSearchKeyDown
        searchRow.Controls.Add(_txtSearch, 1, 0)

        _chkIncludeInactive.Text = "휴직·퇴사 포함"
        _chkIncludeInactive.Dock = DockStyle.Fill
        _chkIncludeInactive.TextAlign = Drawing.ContentAlignment.MiddleLeft
        ' Inactive accounts are excluded by the query itself, not by the row filter, so toggling
        ' requires a full reload; the reload then reapplies the current keyword.
        AddHandler _chkIncludeInactive.CheckedChanged, Sub()
                                                             ReloadAccountList()
                                                         End Sub
        searchRow.Controls.Add(_chkIncludeInactive, 2, 0)

        _grid.Dock = DockStyle.Fill
        SupportFlexGrid.ApplyListDefaults(_grid)
        ' Double-click and the link button share OnLinkExisting, which acts on whichever grid row
        ' is current.
        AddHandler _grid.DoubleClick, AddressOf OnLinkExisting

        Dim footer As New TableLayoutPanel() With {
            .Dock = DockStyle.Fill,
            .ColumnCount = 2,
            .RowCount = 1
        }
        footer.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
        footer.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 140))

        _lblCount.Dock = DockStyle.Fill
        _lblCount.ForeColor = Drawing.Color.DimGray
        _lblCount.TextAlign = Drawing.ContentAlignment.MiddleLeft

        StyleButton(_btnLink, "이 계정으로 연결")
        _btnLink.Dock = DockStyle.Fill
        AddHandler _btnLink.Click, AddressOf OnLinkExisting

        footer.Controls.Add(_lblCount, 0, 0)
        footer.Controls.Add(_btnLink, 1, 0)

        host.Controls.Add(searchRow, 0, 0)
        host.Controls.Add(_grid, 0, 1)
        host.Controls.Add(footer, 0, 2)
        group.Controls.Add(host)
        Return group
    End Function

    Private Function BuildCreatePanel() As Control
        Dim group As New GroupBox() With {
            .Dock = DockStyle.Fill,
            .Text = "2. 신규 ERP 계정 만들고 연결",
            .Padding = New Padding(10, 8, 10, 8)
        }

        Dim grid As New TableLayoutPanel() With {
            .Dock = DockStyle.Fill,
            .ColumnCount = 3,
            .RowCount = 2
        }
        grid.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 80))
        grid.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
        grid.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 120))
        grid.RowStyles.Add(New RowStyle(SizeType.Absolute, 30))
        grid.RowStyles.Add(New RowStyle(SizeType.Absolute, 24))

        _txtNewId.Dock = DockStyle.Fill
        _txtNewId.MaxLength = 30
        ' Alpha IME mode keeps the login ID box in Latin input instead of the system's composing
        ' input.
        _txtNewId.ImeMode = ImeMode.Alpha

        StyleButton(_btnCreate, "생성·연결")
        _btnCreate.Dock = DockStyle.Fill
        AddHandler _btnCreate.Click, AddressOf OnCreateAndLink

        grid.Controls.Add(New Label() With {.Text = "로그인 ID", .Dock = DockStyle.Fill, .TextAlign = Drawing.ContentAlignment.MiddleLeft}, 0, 0)
        grid.Controls.Add(_txtNewId, 1, 0)
        grid.Controls.Add(_btnCreate, 2, 0)

        Dim hint As New Label() With {
            .Dock = DockStyle.Fill,
            .ForeColor = Drawing.Color.DimGray,
            .TextAlign = Drawing.ContentAlignment.MiddleLeft,
            .Text = "초기 비밀번호 1111 · 생성 후 ERP 메뉴 권한은 전부 0(부서장이 부여)"
        }
        grid.SetColumnSpan(hint, 3)
        grid.Controls.Add(hint, 0, 1)

        group.Controls.Add(grid)
        Return group
    End Function

    Private Function BuildBottomBar() As Control
        Dim flow As New FlowLayoutPanel() With {
            .Dock = DockStyle.Fill,
            .FlowDirection = FlowDirection.RightToLeft,
            .WrapContents = False
        }
        StyleButton(_btnClose, "닫기")
        ' Returning Cancel closes the modal form when clicked, without a separate Click handler.
        _btnClose.DialogResult = DialogResult.Cancel
        flow.Controls.Add(_btnClose)
        Return flow
    End Function

    ''' <summary>
    ''' The label shows a not-linked marker in dark orange when _currentErpId is empty. Otherwise it
    ''' shows the ID in dark green.
    ''' </summary>
    Private Sub RefreshCurrentLabel()
        If _currentErpId.Length = 0 Then
            _lblCurrent.Text = "미연결"
            _lblCurrent.ForeColor = Drawing.Color.DarkOrange
            _lblCurrent.Font = New Drawing.Font("맑은 고딕", 9, Drawing.FontStyle.Bold)
        Else
            _lblCurrent.Text = "연결됨 · " + _currentErpId
            _lblCurrent.ForeColor = Drawing.Color.DarkGreen
            _lblCurrent.Font = New Drawing.Font("맑은 고딕", 9, Drawing.FontStyle.Bold)
        End If
    End Sub

    Private Sub UpdateUnlinkEnabled()
        _btnUnlink.Enabled = _currentErpId.Length > 0
    End Sub

    Private Sub OnSearchTextChanged(sender As Object, e As EventArgs)
        ' Stop then Start resets the interval, so the tick only fires 280 ms after the last
        ' change.
        _searchTimer.Stop()
        _searchTimer.Start()
    End Sub

    Private Sub OnSearchKeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode <> Keys.Enter Then Return
        ' Suppressing the key press keeps the text box from processing Enter further. Stopping the
        ' timer prevents a pending tick from filtering a second time.
        e.SuppressKeyPress = True
        _searchTimer.Stop()
        ApplySearchFilter()
    End Sub

    Private Sub OnSearchTimerTick(sender As Object, e As EventArgs)
        _searchTimer.Stop()
        ApplySearchFilter()
    End Sub

    Private Sub ReloadAccountList()
        ' The second argument is True when the box is unchecked, so by default only active
        ' accounts are requested.
        _fullTable = ErpLoginAccountQueries.ListEmpAccounts(_companyId, Not _chkIncludeInactive.Checked)
        ' A null result, or the column-less table of a failed query, becomes an empty table with the
        ' searched columns, so the filter and the grid binding still work and show 0 rows.
        If _fullTable Is Nothing OrElse _fullTable.Columns.Count = 0 Then
            _fullTable = New DataTable()
            _fullTable.Columns.Add("로그인ID", GetType(String))
            _fullTable.Columns.Add("이름", GetType(String))
            _fullTable.Columns.Add("연결직원", GetType(String))
        End If
        ApplySearchFilter()
    End Sub

    Private Sub ApplySearchFilter()
        ' Guards against running before the first reload has produced a table.
        If _fullTable Is Nothing Then Return
        Dim view As DataView = _fullTable.DefaultView
        ' The filter is applied to the shared DefaultView and the grid is rebound each time.
        ' Styling is reapplied after every bind so captions and widths stay set.
        view.RowFilter = BuildSearchFilter(_txtSearch.Text)
        _grid.DataSource = view
        StyleAccountGrid()

        Dim n As Integer = view.Count
        ' The count uses InvariantCulture so the digits do not depend on the OS locale. With 3
        ' matches and a non-blank keyword, the label reads the count 3 followed by the
        ' search-applied marker and the double-click hint.
        _lblCount.Text = "표시 " + n.ToString(Globalization.CultureInfo.InvariantCulture) + "건" + (If(_txtSearch.Text.Trim().Length > 0, " (검색 적용)", "")) + " · 더블클릭으로도 연결"
        ' Reselects the linked account, if visible, so the current link stays highlighted after
        ' every filter or reload.
        SelectCurrentLinkedRow()
    End Sub

    ''' <summary>
    ''' Each column is styled only if present, because the query decides the column set; the
    ''' fallback table has just three columns. The status code column is hidden while the readable
    ''' status column stays visible.
    ''' </summary>
    Private Sub StyleAccountGrid()
        If _grid.Cols.Contains("상태코드") Then
            _grid.Cols("상태코드").Visible = False
        End If
        If _grid.Cols.Contains("로그인ID") Then
            _grid.Cols("로그인ID").Caption = "로그인 ID"
            _grid.Cols("로그인ID").Width = 110
        End If
        If _grid.Cols.Contains("이름") Then
            _grid.Cols("이름").Caption = "ERP 이름"
            _grid.Cols("이름").Width = 100
        End If
        If _grid.Cols.Contains("상태") Then
            _grid.Cols("상태").Caption = "상태"
            _grid.Cols("상태").Width = 56
        End If
        If _grid.Cols.Contains("연결직원") Then
            _grid.Cols("연결직원").Caption = "업무지원 연결"
            _grid.Cols("연결직원").Width = 100
        End If
        If _grid.Cols.Contains("연결사번") Then
            _grid.Cols("연결사번").Caption = "사번"
            _grid.Cols("연결사번").Width = 56
        End If
    End Sub

    ''' <summary>
    ''' Linear scan from the first non-fixed row with a trimmed, case-insensitive compare. The first
    ''' match becomes the current row; with no match the selection is left as the rebind set it.
    ''' </summary>
    Private Sub SelectCurrentLinkedRow()
        If _currentErpId.Length = 0 Then Return
        If Not _grid.Cols.Contains("로그인ID") Then Return

        Dim firstData As Integer = _grid.Rows.Fixed
        Dim r As Integer
        For r = firstData To _grid.Rows.Count - 1
            Dim v As Object = _grid(r, "로그인ID")
            ' Nothing is skipped; a DBNull converts to an empty string, which cannot equal the
            ' non-empty _currentErpId.
            If v Is Nothing Then Continue For
            If String.Equals(Convert.ToString(v).Trim(), _currentErpId, StringComparison.OrdinalIgnoreCase) Then
                _grid.Row = r
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' A blank keyword returns an empty filter, which shows all rows. Otherwise the keyword is
    ''' substring-matched across login ID, name and linked employee: "kim" yields three LIKE '%kim%'
    ''' terms joined by OR. Those three columns must exist, which the fallback table in
    ''' ReloadAccountList guarantees.
    ''' </summary>
    Private Shared Function BuildSearchFilter(keyword As String) As String
        Dim kw As String = (If(keyword, "")).Trim()
        If kw.Length = 0 Then Return ""
        Dim esc As String = EscapeRowFilterLiteral(kw)
        Return "(로그인ID LIKE '%" + esc + "%' OR 이름 LIKE '%" + esc + "%' OR 연결직원 LIKE '%" + esc + "%')"
    End Function

    ''' <summary>
    ''' Single quotes are doubled so the literal cannot end early. The LIKE wildcards % and * and
    ''' the opening bracket are wrapped in brackets to match literally, so "a%b" becomes "a[%]b".
    ''' The "[" replacement must run first, or it would re-escape brackets added by the later
    ''' replacements.
    ''' </summary>
    Private Shared Function EscapeRowFilterLiteral(value As String) As String
        Return value.Replace("'", "''").Replace("[", "[[]").Replace("%", "[%]").Replace("*", "[*]")
    End Function

    ''' <summary>
    ''' Returns an empty string when no data row is current (Row below Fixed, including -1), when
    ''' the login ID column is absent, or when the cell is null.
    ''' </summary>
    Private Function SelectedEmpId() As String
        If _grid.Row < _grid.Rows.Fixed Then Return ""
        If Not _grid.Cols.Contains("로그인ID") Then Return ""
        Dim v As Object = _grid(_grid.Row, "로그인ID")
        If v Is Nothing OrElse IsDBNull(v) Then Return ""
        Return Convert.ToString(v).Trim()
    End Function

    Private Sub OnCreateAndLink(sender As Object, e As EventArgs)
        ' The raw text box value goes to the query; only after success is the trimmed text stored
        ' as the current ID.
        Dim r As DbExecutionResult = ErpLoginAccountQueries.CreateAndLink(_companyId, _employeeId, _txtNewId.Text, _employeeName)
        If Not r.Success Then
            MessageBox.Show(r.ErrorMessage, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ' State changes only after a successful result; on failure the dialog keeps its previous
        ' link and Changed value.
        _currentErpId = _txtNewId.Text.Trim()
        Changed = True
        RefreshCurrentLabel()
        UpdateUnlinkEnabled()
        ' Reloading shows the new account with its link in the grid, and SelectCurrentLinkedRow
        ' then highlights it.
        ReloadAccountList()
        MessageBox.Show("ERP 계정을 만들고 연결했습니다." + Environment.NewLine + "초기 비밀번호: 1111" + Environment.NewLine + "ERP 메뉴 권한은 부서장이 부여합니다.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub OnLinkExisting(sender As Object, e As EventArgs)
        ' Without a selected login ID, no query runs; the user is only prompted to pick a row.
        Dim empId As String = SelectedEmpId()
        If empId.Length = 0 Then
            MessageBox.Show("연결할 ERP 계정을 목록에서 선택하세요.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        Dim r As DbExecutionResult = ErpLoginAccountQueries.LinkExisting(_companyId, _employeeId, empId)
        If Not r.Success Then
            MessageBox.Show(r.ErrorMessage, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        _currentErpId = empId
        Changed = True
        RefreshCurrentLabel()
        UpdateUnlinkEnabled()
        ReloadAccountList()
        MessageBox.Show("연결했습니다: " + empId, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub OnUnlink(sender As Object, e As EventArgs)
        ' Repeats the guard behind the disabled button so the handler does nothing when no link
        ' exists.
        If _currentErpId.Length = 0 Then Return
        ' Cancel is the default button, so pressing Enter does not unlink by accident. Only the
        ' employee-side link is cleared through ClearErpEmpId; the prompt states that the ERP
        ' login row stays.
        If MessageBox.Show("연결을 끊을까요?" + Environment.NewLine + "ERP 로그인 ID 「" + _currentErpId + "」는 TBL_EMP에 그대로 남습니다.", Me.Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.OK Then Return

        Dim r As DbExecutionResult = EmployeeQueries.ClearErpEmpId(_companyId, _employeeId)
        If Not r.Success Then
            MessageBox.Show(r.ErrorMessage, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        _currentErpId = ""
        Changed = True
        RefreshCurrentLabel()
        UpdateUnlinkEnabled()
        ReloadAccountList()
        MessageBox.Show("연결을 끊었습니다.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Shared styling for every button: fixed height 28 with an 8-pixel right margin for spacing in
    ''' the flow and table layouts.
    ''' </summary>
    Private Shared Sub StyleButton(btn As Button, text As String)
        btn.Text = text
        btn.AutoSize = False
        btn.Height = 28
        btn.Margin = New Padding(0, 0, 8, 0)
    End Sub

    ''' <summary>
    ''' The timer is stopped and unhooked before disposal, so a pending tick cannot run
    ''' ApplySearchFilter against a closed form.
    ''' </summary>
    Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
        _searchTimer.Stop()
        RemoveHandler _searchTimer.Tick, AddressOf OnSearchTimerTick
        _searchTimer.Dispose()
        MyBase.OnFormClosed(e)
    End Sub

End Class
End Namespace
