' Lets a user pick employees in a grid, assign roles to them and preview the permission keys those
' roles grant. The constructor builds a split layout and calls ReloadAll. ReloadAll loads the
' assignable role codes, the roles and the employees, fills the role checklist and rebinds the
' employee grid. Moving the grid's current row loads that employee's role ids into the checklist,
' and toggling a role re-queries the combined permission keys for the preview grid. Save writes
' the checked roles to every checked employee, or to the current row when none is checked, then
' reloads and reselects. The shared _loading flag makes the event handlers return early while the
' code itself changes rows or checks.
Imports C1.Win.C1FlexGrid
Imports AlteVel.DesktopSupport.Core
Imports AlteVel.DesktopSupport.Core.Data
Imports AlteVel.DesktopSupport.Shell.Menu
Imports AlteVel.DesktopSupport.Shell.Ui

Namespace Shell.Views
Public Class ucRoleAssignView
    Inherits UserControl

    ''' <summary>
    ''' Employee list, bound to a table built in BindEmployeeGrid with a check column, a hidden Id
    ''' column and display columns.
    ''' </summary>
    Private ReadOnly _grid As New C1FlexGrid
    Private ReadOnly _lblTarget As New Label
    ''' <summary>
    ''' Holds only RoleCheckItem objects for assignable codes. LoadSelectedEmployee,
    ''' RefreshKeyPreview and OnSave all cast Items(i) back to RoleCheckItem and match checks by
    ''' index.
    ''' </summary>
    Private ReadOnly _chkRoles As New CheckedListBox
    ''' <summary>
    ''' Read-only preview of the permission keys granted by the checked roles, rebuilt by
    ''' BindKeyPreview.
    ''' </summary>
    Private ReadOnly _gridKeys As New C1FlexGrid
    Private ReadOnly _btnSave As New Button
    Private ReadOnly _btnReload As New Button
    Private ReadOnly _lblStatus As New Label
    Private ReadOnly _tips As New ToolTip
    Private _employees As DataTable
    Private _roles As DataTable
    ''' <summary>
    ''' Filter used by BuildRoleChecks, so ReloadAll must set it before the checklist is rebuilt.
    ''' </summary>
    Private _assignableCodes As HashSet(Of String)
    ''' <summary>
    ''' Id of the grid's current employee, or 0 when no row is loaded. It is the save target when no
    ''' row is checked and the row reselected after saving.
    ''' </summary>
    Private _currentId As Long
    ''' <summary>
    ''' True while the code rebinds the grid or sets checks itself. The AfterRowColChange, AfterEdit
    ''' and ItemCheck handlers then return early instead of re-querying.
    ''' </summary>
    Private _loading As Boolean

    Private Shared ReadOnly PanelBg As Color = Color.FromArgb(245, 246, 248)

    Public Sub New()
        Me.SuspendLayout()
        Me.Dock = DockStyle.Fill
        Me.BackColor = Color.White
        Me.Font = New Font("맑은 고딕", 9.0F)

        _tips.AutoPopDelay = 16000
        _tips.InitialDelay = 400

        Dim root As New Panel With {
            .Dock = DockStyle.Fill,
            .Padding = New Padding(10),
            .BackColor = Color.White
        }
        ' BuildLeft and BuildRight run before the split is created, and both wire up the member
        ' controls declared above.
        root.Controls.Add(SupportMasterSplit.CreateVertical(BuildLeft(), BuildRight(), 380, 180, 280))
        Me.Controls.Add(root)
        Me.ResumeLayout(False)
        ' Loads data at construction, so AppSession.CompanyId must already hold the intended
        ' company when the view is created.
        ReloadAll()
    End Sub

    Private Function BuildLeft() As Control
        Dim wrap As New Panel With {.Dock = DockStyle.Fill, .Padding = New Padding(8), .BackColor = PanelBg}

        Dim lblTitle As New Label With {
            .Text = "직원",
            .Dock = DockStyle.Top,
            .Height = 28,
            .Font = New Font("맑은 고딕", 11.0F, FontStyle.Bold)
        }

        SupportFlexGrid.ApplyListDefaults(_grid)
        _grid.Dock = DockStyle.Fill
        AddHandler _grid.AfterRowColChange, AddressOf OnGridAfterRowColChange
        AddHandler _grid.AfterEdit, AddressOf OnGridAfterEdit

        Dim bar As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .WrapContents = False}
        _btnReload.Text = "새로고침"
        ' Reloading rebuilds both the grid and the checklist, so unsaved row checks and role
        ' checks are discarded.
        AddHandler _btnReload.Click, Sub() ReloadAll()
        Dim btnChk As New Button With {.Text = "전체선택", .AutoSize = True}
        Dim btnUnchk As New Button With {.Text = "선택해제", .AutoSize = True}
        AddHandler btnChk.Click, Sub() SetAllChecks(True)
        AddHandler btnUnchk.Click, Sub() SetAllChecks(False)
        _tips.SetToolTip(btnChk, "모든 직원 행을 체크합니다.")
        _tips.SetToolTip(btnUnchk, "직원 행 체크를 모두 해제합니다.")
        bar.Controls.Add(_btnReload)
        bar.Controls.Add(btnChk)
        bar.Controls.Add(btnUnchk)

        ' The fill grid is added first, so the bar and title added after it claim their bottom and
        ' top edges and the grid takes the remaining space.
        wrap.Controls.Add(_grid)
        wrap.Controls.Add(bar)
        wrap.Controls.Add(lblTitle)
        Return wrap
    End Function

    Private Function BuildRight() As Control
        Dim layout As New TableLayoutPanel With {
            .Dock = DockStyle.Fill,
            .ColumnCount = 1,
            .RowCount = 5,
            .Padding = New Padding(10),
            .BackColor = Color.White
        }
        ' Rows hold the title, the target caption, the role list (45% of the remaining height),
        ' the key preview (55%) and the save bar.
        layout.RowStyles.Add(New RowStyle(SizeType.Absolute, 28))
        layout.RowStyles.Add(New RowStyle(SizeType.Absolute, 36))
        layout.RowStyles.Add(New RowStyle(SizeType.Percent, 45))
        layout.RowStyles.Add(New RowStyle(SizeType.Percent, 55))
        layout.RowStyles.Add(New RowStyle(SizeType.Absolute, 36))

        Dim lblActions As New Label With {
            .Dock = DockStyle.Fill,
            .Text = "역할·권한",
            .Font = New Font("맑은 고딕", 12.0F, FontStyle.Bold),
            .TextAlign = ContentAlignment.MiddleLeft
        }
        _tips.SetToolTip(lblActions, "직원에게 역할을 붙입니다. 메뉴는 역할의 권한키로 필터됩니다.")

        _lblTarget.Dock = DockStyle.Fill
        _lblTarget.ForeColor = Color.DimGray
        _lblTarget.Text = "직원을 선택하세요."

        Dim rolePanel As New Panel With {.Dock = DockStyle.Fill, .Padding = New Padding(0, 4, 0, 4)}
        Dim lblRoleHdr As New Label With {
            .Dock = DockStyle.Top,
            .Height = 22,
            .Text = "부여 가능 역할",
            .Font = New Font("맑은 고딕", 9.0F, FontStyle.Bold)
        }
        _chkRoles.Dock = DockStyle.Fill
        _chkRoles.CheckOnClick = True
        AddHandler _chkRoles.ItemCheck, AddressOf OnRoleItemCheck
        _tips.SetToolTip(_chkRoles, "체크한 역할만 저장됩니다. DevAdmin(Superuser)은 UI에서 부여하지 않습니다.")
        rolePanel.Controls.Add(_chkRoles)
        rolePanel.Controls.Add(lblRoleHdr)

        Dim keyPanel As New Panel With {.Dock = DockStyle.Fill, .Padding = New Padding(0, 4, 0, 4)}
        Dim lblKeyHdr As New Label With {
            .Dock = DockStyle.Top,
            .Height = 22,
            .Text = "선택 역할 → 권한 (읽기 전용)",
            .Font = New Font("맑은 고딕", 9.0F, FontStyle.Bold)
        }
        SupportFlexGrid.ApplyListDefaults(_gridKeys)
        _gridKeys.Dock = DockStyle.Fill
        _tips.SetToolTip(_gridKeys, "체크된 역할이 합쳐 주는 권한입니다. 명칭·설명으로 확인하세요. 키 편집은 시드/SQL에서만 합니다.")
        keyPanel.Controls.Add(_gridKeys)
        keyPanel.Controls.Add(lblKeyHdr)

        Dim saveBar As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .WrapContents = False}
        _btnSave.Text = "저장"
        AddHandler _btnSave.Click, AddressOf OnSave
        ' Save target rule: checked rows win; with none checked, only the current row is saved.
        _tips.SetToolTip(_btnSave, "체크된 직원에 오른쪽 역할을 일괄 저장합니다. 체크가 없으면 현재 행만 저장합니다.")
        _lblStatus.AutoSize = True
        _lblStatus.ForeColor = Color.DimGray
        _lblStatus.Margin = New Padding(12, 8, 0, 0)
        saveBar.Controls.Add(_btnSave)
        saveBar.Controls.Add(_lblStatus)

        layout.Controls.Add(lblActions, 0, 0)
        layout.Controls.Add(_lblTarget, 0, 1)
        layout.Controls.Add(rolePanel, 0, 2)
        layout.Controls.Add(keyPanel, 0, 3)
        layout.Controls.Add(saveBar, 0, 4)
        Return layout
    End Function

    ''' <summary>
    ''' CheckedListBox displays items through ToString, so a role named "Support" with code "SUP"
    ''' shows as "Support (SUP)".
    ''' </summary>
    Private NotInheritable Class RoleCheckItem
        Public ReadOnly RoleId As Long
        Public ReadOnly RoleCode As String
        Public ReadOnly RoleName As String

        Public Sub New(roleId As Long, roleCode As String, roleName As String)
            Me.RoleId = roleId
            Me.RoleCode = roleCode
            Me.RoleName = roleName
        End Sub

        Public Overrides Function ToString() As String
            Return RoleName & " (" & RoleCode & ")"
        End Function
    End Class

    Private Sub ReloadAll()
        ' Order matters: codes before BuildRoleChecks, and the checklist before the grid. Binding
        ' the grid loads the first employee's checks into the checklist.
        _assignableCodes = RoleAssignQueries.GetAssignableRoleCodes()
        _roles = RoleAssignQueries.LoadRoles(AppSession.CompanyId)
        BuildRoleChecks()
        _employees = EmployeeQueries.LoadEmployees(AppSession.CompanyId, False, True, True)
        BindEmployeeGrid()
        ' Codes are shown sorted, so the set {"B", "A"} is listed as "A, B". An empty set shows a
        ' hint instead.
        _lblStatus.Text = If(_assignableCodes.Count <> 0,
            "부여 가능: " & String.Join(", ", _assignableCodes.OrderBy(Function(c) c)),
            "부여 가능 역할 없음 (core.role / core.dev 필요)")
    End Sub

    Private Sub BuildRoleChecks()
        _chkRoles.Items.Clear()
        ' With no role table the checklist stays empty, and Save then sends an empty role list.
        If _roles Is Nothing Then Return
        For Each r As DataRow In _roles.Rows
            ' Codes are trimmed before the lookup so padded stored values still match. Roles whose
            ' codes are not assignable never appear, so this view cannot check or save them.
            Dim code As String = Convert.ToString(r("역할코드")).Trim()
            If Not _assignableCodes.Contains(code) Then Continue For
            Dim name As String = Convert.ToString(r("역할명")).Trim()
            Dim id As Long = Convert.ToInt64(r("Id"))
            ' Added unchecked; the actual checks come from LoadSelectedEmployee.
            _chkRoles.Items.Add(New RoleCheckItem(id, code, name), False)
        Next
    End Sub

    Private Sub BindEmployeeGrid()
        ' Setting DataSource and _grid.Row raises AfterRowColChange, so the flag keeps the handler
        ' from loading while the grid is rebound. LoadSelectedEmployee is called explicitly below
        ' instead.
        _loading = True
        Try
            _grid.DataSource = Nothing
            ' Returning inside Try still runs Finally, so the flag is reset even with no
            ' employees.
            If _employees Is Nothing Then Return

            ' A separate table is built instead of binding _employees, to add the check column and
            ' the joined role names.
            Dim table As New DataTable()
            table.Columns.Add("선택", GetType(Boolean))
            table.Columns.Add("Id", GetType(Long))
            table.Columns.Add("조직", GetType(String))
            table.Columns.Add("이름", GetType(String))
            table.Columns.Add("직책", GetType(String))
            table.Columns.Add("역할", GetType(String))
            table.Columns.Add("사번", GetType(String))

            For Each row As DataRow In _employees.Rows
                Dim empId As Long = Convert.ToInt64(row("Id"))
                Dim roleNames As List(Of String) = RoleAssignQueries.LoadEmployeeRoleNames(AppSession.CompanyId, empId)
                ' The role column joins names with ", ", so two names A and B give "A, B" and no
                ' roles give an empty string.
                table.Rows.Add(
                    False,
                    empId,
                    Convert.ToString(row("조직명")),
                    Convert.ToString(row("이름")),
                    Convert.ToString(row("표시직책")),
                    String.Join(", ", roleNames),
                    EmployeeQueries.DisplayEmpNo(Convert.ToString(row("직원번호"))))
            Next

            _grid.DataSource = table
            SupportFlexGrid.HideIdColumn(_grid)
            SupportFlexGrid.EnableCheckboxColumn(_grid, "선택")
            ApplyEmployeeGridColumns()

            ' With at least one data row, the first one is made current and loaded; otherwise the
            ' editor is cleared.
            If _grid.Rows.Count > _grid.Rows.Fixed Then
                _grid.Row = _grid.Rows.Fixed
                LoadSelectedEmployee()
            Else
                ClearEditor()
            End If
            UpdateTargetCaption()
        Finally
            _loading = False
        End Try
    End Sub

    Private Sub ApplyEmployeeGridColumns()
        ' Columns are moved in this order, starting after the fixed columns. Missing names are
        ' skipped, and each caption is set to the column name.
        Dim order() As String = New String() {"선택", "조직", "이름", "직책", "역할", "사번"}
        Dim idx As Integer = _grid.Cols.Fixed
        For Each name As String In order
            If Not _grid.Cols.Contains(name) Then Continue For
            _grid.Cols(name).Move(idx)
            _grid.Cols(name).Caption = name
            idx += 1
        Next
        SupportFlexGrid.AutoSizeVisibleColumns(_grid)
        ' Keeps the checkbox column at least 40 wide after auto-sizing.
        If _grid.Cols.Contains("선택") AndAlso _grid.Cols("선택").Width < 40 Then
            _grid.Cols("선택").Width = 40
        End If
    End Sub

    ''' <summary>
    ''' Writes the cells directly and refreshes the caption explicitly afterwards.
    ''' </summary>
    Private Sub SetAllChecks(checked As Boolean)
        If Not _grid.Cols.Contains("선택") Then Return
        For i As Integer = _grid.Rows.Fixed To _grid.Rows.Count - 1
            _grid(i, "선택") = checked
        Next
        UpdateTargetCaption()
    End Sub

    Private Function GetCheckedEmployeeIds() As List(Of Long)
        Dim ids As New List(Of Long)
        ' Before the first bind these columns do not exist, so the result is an empty list.
        If Not _grid.Cols.Contains("선택") OrElse Not _grid.Cols.Contains("Id") Then Return ids
        For r As Integer = _grid.Rows.Fixed To _grid.Rows.Count - 1
            Dim chk = _grid(r, "선택")
            ' Null, DBNull and False cells all count as unchecked.
            If chk Is Nothing OrElse IsDBNull(chk) OrElse Not CBool(chk) Then Continue For
            Dim v = _grid(r, "Id")
            If v IsNot Nothing AndAlso Not IsDBNull(v) Then
                ids.Add(Convert.ToInt64(v))
            End If
        Next
        Return ids
    End Function

    Private Sub UpdateTargetCaption()
        Dim ids As List(Of Long) = GetCheckedEmployeeIds()
        ' Checked rows take precedence over the current row, the same rule OnSave applies.
        If ids.Count > 0 Then
            _lblTarget.Text = "일괄 대상 " & ids.Count.ToString() & "명 (체크된 행)"
            Return
        End If
        If _currentId > 0 AndAlso _grid.Row >= _grid.Rows.Fixed Then
            Dim nm As String = Convert.ToString(_grid(_grid.Row, "이름"))
            Dim no As String = Convert.ToString(_grid(_grid.Row, "사번"))
            ' For name X, number "123" and Id 5 the caption starts "X (123) · Id=5". An empty
            ' number omits the parentheses, and Convert.ToString turns a null cell into an empty
            ' string, so Length is safe.
            _lblTarget.Text = nm & If(no.Length > 0, " (" & no & ")", "") & " · Id=" & _currentId.ToString() & " (현재 행 · 체크 없음)"
            Return
        End If
        _lblTarget.Text = "직원을 선택하거나 체크하세요."
    End Sub

    Private Sub OnGridAfterEdit(sender As Object, e As RowColEventArgs)
        If _loading Then Return
        ' Only edits in the check column change the caption; a negative column index is ignored.
        If e.Col < 0 OrElse Not _grid.Cols.Contains("선택") Then Return
        If e.Col = _grid.Cols("선택").Index Then UpdateTargetCaption()
    End Sub

    Private Sub OnGridAfterRowColChange(sender As Object, e As RangeEventArgs)
        If _loading Then Return
        ' A user row change loads that employee's roles and permission preview.
        LoadSelectedEmployee()
    End Sub

    Private Sub LoadSelectedEmployee()
        ' Current row is a header or none, so there is no employee to load.
        If _grid.Row < _grid.Rows.Fixed Then
            ClearEditor()
            Return
        End If

        Dim idObj = _grid(_grid.Row, "Id")
        If idObj Is Nothing OrElse IsDBNull(idObj) Then
            ClearEditor()
            Return
        End If

        _currentId = Convert.ToInt64(idObj)
        UpdateTargetCaption()
        ' Assigned roles whose codes are not assignable have no checklist item and are simply not
        ' shown.
        Dim assigned As New HashSet(Of Long)(RoleAssignQueries.LoadEmployeeRoleIds(_currentId))

        ' Suppresses OnRoleItemCheck for each SetItemChecked, so the preview is queried once after
        ' the loop.
        _loading = True
        Try
            For i As Integer = 0 To _chkRoles.Items.Count - 1
                Dim item As RoleCheckItem = DirectCast(_chkRoles.Items(i), RoleCheckItem)
                _chkRoles.SetItemChecked(i, assigned.Contains(item.RoleId))
            Next
        Finally
            _loading = False
        End Try

        RefreshKeyPreview()
    End Sub

    Private Sub ClearEditor()
        ' Resetting the id removes the save fallback target until a row is loaded again.
        _currentId = 0
        UpdateTargetCaption()
        _loading = True
        Try
            For i As Integer = 0 To _chkRoles.Items.Count - 1
                _chkRoles.SetItemChecked(i, False)
            Next
        Finally
            _loading = False
        End Try
        ' Nothing makes BindKeyPreview show its placeholder row.
        BindKeyPreview(Nothing)
    End Sub

    Private Sub OnRoleItemCheck(sender As Object, e As ItemCheckEventArgs)
        If _loading Then Return
        ' ItemCheck fires before the item's checked state changes. BeginInvoke defers the refresh
        ' until after the change, so GetItemChecked reads the new state.
        BeginInvoke(New MethodInvoker(AddressOf RefreshKeyPreview))
    End Sub

    Private Sub RefreshKeyPreview()
        Dim selectedIds As New List(Of Long)
        For i As Integer = 0 To _chkRoles.Items.Count - 1
            If _chkRoles.GetItemChecked(i) Then
                selectedIds.Add(DirectCast(_chkRoles.Items(i), RoleCheckItem).RoleId)
            End If
        Next
        BindKeyPreview(RoleAssignQueries.LoadPermissionKeysForRoleIds(selectedIds))
    End Sub

    ''' <summary>
    ''' Tracks whether the sequence yielded anything, so both Nothing and an empty result end up
    ''' with the single placeholder row.
    ''' </summary>
    Private Sub BindKeyPreview(keys As IEnumerable(Of String))
        Dim table As New DataTable()
        table.Columns.Add("명칭", GetType(String))
        table.Columns.Add("설명", GetType(String))
        table.Columns.Add("키", GetType(String))
        Dim any As Boolean = False
        If keys IsNot Nothing Then
            For Each k As String In keys
                any = True
                Dim info As SupportPermissionCatalog.PermissionInfo = SupportPermissionCatalog.Resolve(k)
                table.Rows.Add(New Object() {info.DisplayName, info.Description, info.Key})
            Next
        End If
        If Not any Then
            table.Rows.Add(New Object() {"(선택 역할 없음)", "오른쪽에서 역할을 체크하면 권한이 표시됩니다.", ""})
        End If
        _gridKeys.DataSource = table
        If _gridKeys.Cols.Contains("키") Then
            ' Dims the raw key column so the display name and description stand out.
            _gridKeys.Cols("키").StyleNew.ForeColor = Color.DimGray
        End If
        SupportFlexGrid.AutoSizeVisibleColumns(_gridKeys)
    End Sub

    Private Sub OnSave(sender As Object, e As EventArgs)
        Dim employeeIds As List(Of Long) = GetCheckedEmployeeIds()
        ' With no checked rows, falls back to the current employee when one is loaded.
        If employeeIds.Count = 0 AndAlso _currentId > 0 Then employeeIds.Add(_currentId)
        If employeeIds.Count = 0 Then
            MessageBox.Show("직원을 체크하거나 행을 선택하세요.", "역할·권한", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' The same checked role set is sent to every target employee.
        Dim selectedRoleIds As New List(Of Long)
        For i As Integer = 0 To _chkRoles.Items.Count - 1
            If _chkRoles.GetItemChecked(i) Then selectedRoleIds.Add(DirectCast(_chkRoles.Items(i), RoleCheckItem).RoleId)
        Next

        ' Confirmation is asked only for more than one employee; a single save proceeds directly.
        If employeeIds.Count > 1 AndAlso
            MessageBox.Show(
                employeeIds.Count.ToString() & "명에게 오른쪽 체크 역할을 일괄 저장할까요?" & Environment.NewLine &
                "(각 직원의 부여 범위 밖 역할은 그대로 둡니다.)",
                "역할·권한", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
            Return
        End If

        Dim ok As Integer = 0
        Dim errors As New List(Of String)()
        ' A failure does not stop the loop; each employee is counted as a success or added to the
        ' error list.
        For Each empId As Long In employeeIds
            Dim result As DbExecutionResult = RoleAssignQueries.SaveEmployeeRoles(
                AppSession.CompanyId, AppSession.EmployeeId, empId, selectedRoleIds)
            If result.Success Then
                ok += 1
            Else
                errors.Add("Id=" & empId.ToString() & ": " & result.ErrorMessage)
            End If
        Next

        If errors.Count > 0 Then
            ' Counts cover all employees but only the first 8 error lines are listed. For example,
            ' 3 successes and 10 failures show both counts with eight detail lines.
            MessageBox.Show(
                "성공 " & ok.ToString() & " / 실패 " & errors.Count.ToString() & Environment.NewLine &
                String.Join(Environment.NewLine, errors.Take(8)),
                "역할·권한", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            MessageBox.Show(
                ok.ToString() & "명 역할을 저장했습니다." & Environment.NewLine & "메뉴·권한은 해당 직원이 다시 로그인해야 반영됩니다.",
                "역할·권한", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' Captured before ReloadAll, because rebinding selects the first row and overwrites
        ' _currentId with that row's id.
        Dim focusId As Long = If(_currentId > 0, _currentId, employeeIds(0))
        ReloadAll()
        SelectEmployeeRow(focusId)
    End Sub

    Private Sub SelectEmployeeRow(employeeId As Long)
        ' If the id is not positive or no longer in the grid, the first row loaded by the rebind
        ' stays current.
        If employeeId <= 0 Then Return
        For i As Integer = _grid.Rows.Fixed To _grid.Rows.Count - 1
            Dim v = _grid(i, "Id")
            If v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso Convert.ToInt64(v) = employeeId Then
                _grid.Row = i
                ' Called explicitly so the checklist and preview match the reselected employee.
                LoadSelectedEmployee()
                Return
            End If
        Next
    End Sub

End Class
End Namespace
