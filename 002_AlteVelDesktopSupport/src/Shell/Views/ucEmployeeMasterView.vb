' Runs a user control that lists a company's employees in a grid and edits the selected one in a
' side form. ReloadAll fills the organization combo and then calls ReloadList. ReloadList rebuilds
' the grid from EmployeeQueries and then loads the selected row's record into the form. OnSave
' inserts or updates the record depending on _currentId, then reloads the list so the saved
' employee stays selected. A shared _loading flag suppresses the grid and checkbox handlers while
' code changes the controls, so programmatic selection never triggers a second load.
Imports System.Globalization
Imports AlteVel.DesktopSupport.Core
Imports AlteVel.DesktopSupport.Core.Data
Imports AlteVel.DesktopSupport.Shell.Ui
Imports AlteVel.DesktopSupport.Shell.Dialogs

Namespace Shell.Views
''' <summary>직원 마스터</summary>
Partial Public Class ucEmployeeMasterView
    Inherits UserControl

    Private Shared ReadOnly PanelBorder As Color = Color.FromArgb(210, 214, 220)

    ''' <summary>
    ''' Raw employee table from the last ReloadList; only its row count and columns are read after
    ''' the grid view is built.
    ''' </summary>
    Private _employees As DataTable
    Private _orgs As DataTable
    ''' <summary>
    ''' Id of the employee shown in the form; 0 means a new, unsaved record, so OnSave inserts and
    ''' the ERP link button refuses to open.
    ''' </summary>
    Private _currentId As Long
    ''' <summary>
    ''' ERP account id linked to the current employee, trimmed; an empty string means unlinked and
    ''' drives the link label colour.
    ''' </summary>
    Private _linkedErpId As String = ""
    ''' <summary>
    ''' Starts True so handlers fired during InitializeComponent are ignored until the constructor
    ''' clears it.
    ''' </summary>
    Private _loading As Boolean = True
    ''' <summary>
    ''' Set once the splitter has been positioned, so later resizes don't override the user's
    ''' dragging.
    ''' </summary>
    Private _splitPreferredApplied As Boolean
    ''' <summary>
    ''' Built in code rather than the designer and added to flpHire in ConfigureRuntimeChrome.
    ''' </summary>
    Private ReadOnly _chkLeaveExclude As New CheckBox()

    Public Sub New()
        InitializeComponent()
        Me.Dock = DockStyle.Fill
        ' Must run before ReloadAll, since the status combo items it adds are what SelectStatus
        ' searches when a record loads.
        ConfigureRuntimeChrome()
        _loading = False
        ReloadAll()
    End Sub

    Private Sub ConfigureRuntimeChrome()
        _tips.AutoPopDelay = 16000
        _tips.InitialDelay = 400
        SupportMasterSplit.StyleVertical(splitMain)
        SupportFlexGrid.ApplyListDefaults(_grid)

        _tips.SetToolTip(lblTitle, "Supp직원 원소스입니다. 연차·역할의 기준입니다." + Environment.NewLine + _
                                     "ERP 계정은 「ERP 계정…」에서 선택적으로 연결·생성·끊습니다." + Environment.NewLine + _
                                     "사진·연락처는 「인사카드」에서 다룹니다.")
        _tips.SetToolTip(_lblCount, "현재 목록에 표시된 직원 수")
        _tips.SetToolTip(_chkExcludeRetired, "체크하면 재직상태가 퇴직인 직원을 목록에서 숨깁니다.")
        _tips.SetToolTip(_grid, "직원을 선택해 오른쪽에서 수정합니다.")
        _tips.SetToolTip(_txtNo, "사번 숫자 4자리(0001~9999). 수동 입력 불가 · [자동생성]으로만 채웁니다.")
        _tips.SetToolTip(_btnGenNo, "다음 사번을 자동으로 채웁니다. (숫자 최대값+1)")
        _tips.SetToolTip(_txtName, "직원 이름")
        _tips.SetToolTip(_txtTitle, "달력·목록용 표시 직책(차장 등)")
        _tips.SetToolTip(_cboOrg, "소속 조직. 미배정 가능")
        _tips.SetToolTip(_cboStatus, "재직 / 휴직 / 퇴직")
        _tips.SetToolTip(_dtHire, "입사일(연차 부여 참고). 체크 해제 시 NULL")
        _tips.SetToolTip(_lblLoginLink, "ERP(TBL_EMP) ↔ 업무지원 직원 연결 상태")
        _tips.SetToolTip(_btnLoginLink, "ERP-업무지원 계정 관리 (검색·연결·신규·끊기)")
        _tips.SetToolTip(_btnSave, "저장 권한: core.employee 또는 core.admin")

        _chkLeaveExclude.Text = "연차 적용 제외"
        _chkLeaveExclude.AutoSize = True
        _chkLeaveExclude.Margin = New Padding(12, 4, 0, 0)
        _chkLeaveExclude.BackColor = Color.FromArgb(245, 246, 248)
        ' The guard keeps a repeat call from adding the checkbox twice.
        If Not flpHire.Controls.Contains(_chkLeaveExclude) Then
            flpHire.Controls.Add(_chkLeaveExclude)
        End If
        _tips.SetToolTip(_chkLeaveExclude, _
                         "체크하면 연차 부여·현황·달력·근태계 신청에서 제외됩니다." + Environment.NewLine + _
                         "대표이사·경영진 등 연차 비대상에 사용합니다.")

        _cboStatus.Items.Clear()
        ' Each item keeps the stored code (Active, Leave, Retired) apart from the Korean text the
        ' combo displays through ToString.
        _cboStatus.Items.AddRange(New Object() { _
            New StatusItem("Active", "재직"), _
            New StatusItem("Leave", "휴직"), _
            New StatusItem("Retired", "퇴직")})
        If _cboStatus.Items.Count > 0 Then _cboStatus.SelectedIndex = 0
    End Sub

    Private Sub pnlLeftCard_Paint(sender As Object, e As PaintEventArgs) Handles pnlLeftCard.Paint
        DrawCardBorder(pnlLeftCard, e.Graphics)
    End Sub

    Private Sub pnlRightCard_Paint(sender As Object, e As PaintEventArgs) Handles pnlRightCard.Paint
        DrawCardBorder(pnlRightCard, e.Graphics)
    End Sub

    ''' <summary>
    ''' DrawRectangle paints one pixel past the given width and height, so shrinking both by 1 keeps
    ''' the right and bottom edges inside the client area.
    ''' </summary>
    Private Shared Sub DrawCardBorder(panel As Panel, g As Graphics)
        Dim r As Rectangle = panel.ClientRectangle
        r.Width -= 1
        r.Height -= 1
        Using pen As New Pen(PanelBorder)
            g.DrawRectangle(pen, r)
        End Using
    End Sub

    Private Sub splitMain_HandleCreated(sender As Object, e As EventArgs) Handles splitMain.HandleCreated
        ApplyPreferredSplitterDistance()
    End Sub

    Private Sub splitMain_SizeChanged(sender As Object, e As EventArgs) Handles splitMain.SizeChanged
        ApplyPreferredSplitterDistance()
    End Sub

    ''' <summary>
    ''' Positions the splitter once, after the handle exists and the control is wide enough; until
    ''' then each SizeChanged retries.
    ''' </summary>
    Private Sub ApplyPreferredSplitterDistance()
        If _splitPreferredApplied OrElse splitMain.IsDisposed OrElse Not splitMain.IsHandleCreated Then Return
        Dim workWidth As Integer = splitMain.Width - splitMain.SplitterWidth
        ' Below 460 pixels the two minimum sizes (180 + 280) cannot both fit, so nothing is
        ' applied yet and a later resize tries again.
        If workWidth < 460 Then Return

        Try
            splitMain.Panel1MinSize = 180
            splitMain.Panel2MinSize = 280
            ' Example: width 800 with a 4-pixel splitter gives workWidth 796, maxDistance 516,
            ' preferred 360; width 500 gives workWidth 496, maxDistance 216, preferred 216.
            Dim maxDistance As Integer = System.Math.Max(180, workWidth - 280)
            Dim preferred As Integer = System.Math.Min(360, maxDistance)
            preferred = System.Math.Max(180, preferred)
            splitMain.SplitterDistance = preferred
            ' Only reached when setting the distance did not throw; on failure the flag stays
            ' False and the next resize retries.
            _splitPreferredApplied = True
        Catch
        End Try
    End Sub

    Private Sub ReloadAll()
        _loading = True
        Try
            Dim companyId As Long = AppSession.CompanyId
            _orgs = EmployeeQueries.LoadOrganizations(companyId)

            _cboOrg.Items.Clear()
            ' Id 0 stands for "unassigned"; OnSave turns any Id of 0 or less into a null
            ' organization.
            _cboOrg.Items.Add(New OrgItem(0, "(미배정)"))
            If _orgs IsNot Nothing Then
                For Each dr As DataRow In _orgs.Rows
                    _cboOrg.Items.Add(New OrgItem( _
                        Convert.ToInt64(dr("Id")), _
                        Convert.ToString(dr("조직명")) & " (" & Convert.ToString(dr("조직코드")) & ")"))
                Next
            End If
            If _cboOrg.Items.Count > 0 Then _cboOrg.SelectedIndex = 0
        Finally
            _loading = False
        End Try

        ' Called outside the _loading block because ReloadList manages the flag itself.
        ReloadList()
    End Sub

    Private Sub OnExcludeRetiredChanged(sender As Object, e As EventArgs) Handles _chkExcludeRetired.CheckedChanged
        If _loading Then Return
        ReloadList()
    End Sub

    Private Sub ReloadList()
        _loading = True
        Try
            ' Remembers the employee being edited, including one just inserted, so the same row
            ' can be reselected after the grid is rebuilt.
            Dim previousNewEmpId As Long = _currentId
            _employees = EmployeeQueries.LoadEmployees(AppSession.CompanyId, False, _chkExcludeRetired.Checked, True)

            ' Builds a display-only table so the grid shows Korean labels and the formatted
            ' employee number instead of raw codes.
            Dim view As New DataTable()
            view.Columns.Add("Id", GetType(Long))
            view.Columns.Add("사번", GetType(String))
            view.Columns.Add("이름", GetType(String))
            view.Columns.Add("조직", GetType(String))
            view.Columns.Add("상태", GetType(String))
            view.Columns.Add("연차제외", GetType(String))

            If _employees IsNot Nothing Then
                For Each src As DataRow In _employees.Rows
                    Dim statusRaw As String = Convert.ToString(src("재직상태"))
                    ' Any status other than Leave or Retired, including empty or unknown codes, is
                    ' shown as 재직.
                    Dim statusLabel As String = "재직"
                    If String.Equals(statusRaw, "Leave", StringComparison.OrdinalIgnoreCase) Then
                        statusLabel = "휴직"
                    ElseIf String.Equals(statusRaw, "Retired", StringComparison.OrdinalIgnoreCase) Then
                        statusLabel = "퇴직"
                    End If
                    Dim orgText As String = ""
                    If Not IsDBNull(src("조직명")) Then orgText = Convert.ToString(src("조직명"))
                    Dim leaveExcludeText As String = ""
                    ' An absent column, DBNull or False all leave the cell blank, so the grid
                    ' still works when the query returns no such column.
                    If _employees.Columns.Contains("연차적용제외") AndAlso Not IsDBNull(src("연차적용제외")) AndAlso Convert.ToBoolean(src("연차적용제외")) Then
                        leaveExcludeText = "제외"
                    End If
                    view.Rows.Add( _
                        Convert.ToInt64(src("Id")), _
                        EmployeeQueries.DisplayEmpNo(Convert.ToString(src("직원번호"))), _
                        Convert.ToString(src("이름")), _
                        orgText, _
                        statusLabel, _
                        leaveExcludeText)
                Next
            End If

            _grid.DataSource = view
            ' The Id column stays in the data so TrySelectEmployeeRow and GetSelectedEmployeeId
            ' can read it, but the user does not see it.
            SupportFlexGrid.HideIdColumn(_grid)
            ApplyEmployeeGridColumnWidths()

            Dim selected As Boolean = False
            ' If the remembered employee is no longer listed (for example retired and now hidden),
            ' selection falls back to the first data row.
            If previousNewEmpId > 0 Then selected = TrySelectEmployeeRow(previousNewEmpId)
            If Not selected Then
                If _grid.Rows.Count > _grid.Rows.Fixed Then
                    _grid.Row = _grid.Rows.Fixed
                    selected = True
                Else
                    ' An empty list resets the form to new-record mode rather than leaving the
                    ' previous employee's values on screen.
                    ClearFormForNew()
                End If
            End If
        Finally
            _loading = False
        End Try

        ' Runs after _loading is cleared, because LoadSelectedEmployee returns immediately while
        ' the flag is set.
        If _grid.Row >= _grid.Rows.Fixed Then LoadSelectedEmployee()
        _lblCount.Text = "직원 " & (If(_employees Is Nothing, 0, _employees.Rows.Count)).ToString(CultureInfo.InvariantCulture) & "명"
    End Sub

    Private Sub ApplyEmployeeGridColumnWidths()
        If _grid.Cols.Contains("사번") Then _grid.Cols("사번").Width = 55
        If _grid.Cols.Contains("이름") Then _grid.Cols("이름").Width = 90
        If _grid.Cols.Contains("조직") Then _grid.Cols("조직").Width = 90
        If _grid.Cols.Contains("상태") Then _grid.Cols("상태").Width = 50
        If _grid.Cols.Contains("연차제외") Then _grid.Cols("연차제외").Width = 56
    End Sub

    Private Function TrySelectEmployeeRow(employeeId As Long) As Boolean
        ' Searches only data rows, starting below the fixed header rows.
        For r As Integer = _grid.Rows.Fixed To _grid.Rows.Count - 1
            Dim rowId As Object = _grid(r, "Id")
            If rowId IsNot Nothing AndAlso Not IsDBNull(rowId) AndAlso Convert.ToInt64(rowId) = employeeId Then
                _grid.Row = r
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub OnGridAfterRowColChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs) Handles _grid.AfterRowColChange
        If _loading Then Return
        ' Moving between cells of the same row does not reload the form, so unsaved edits survive
        ' a column change.
        If e.NewRange.TopRow = e.OldRange.TopRow Then Return
        LoadSelectedEmployee()
    End Sub

    Private Sub LoadSelectedEmployee()
        If _loading Then Return
        Dim employeeId As Long = GetSelectedEmployeeId()
        If employeeId <= 0 Then Return

        Dim dr As DataRow = EmployeeQueries.LoadEmployee(AppSession.CompanyId, employeeId)
        ' When the record cannot be loaded, the form and _currentId keep their previous values.
        If dr Is Nothing Then Return

        _currentId = employeeId
        Dim displayEmpNo As String = EmployeeQueries.DisplayEmpNo(Convert.ToString(dr("직원번호")))
        ' MaxLength is reset on every load because FillSuggestedEmpNo can widen it.
        _txtNo.MaxLength = EmployeeQueries.EmpNoDigits
        _txtNo.Text = displayEmpNo
        _txtName.Text = Convert.ToString(dr("이름"))
        _txtTitle.Text = Convert.ToString(dr("표시직책"))
        ' A null organization maps to 0, which SelectOrg resolves to the unassigned entry.
        SelectOrg(If(IsDBNull(dr("조직Id")), 0L, Convert.ToInt64(dr("조직Id"))))
        SelectStatus(Convert.ToString(dr("재직상태")))

        ' A null hire date unchecks the checkbox and disables the picker; OnSave reads that state
        ' back as a null date.
        If IsDBNull(dr("입사일")) Then
            _chkHire.Checked = False
            _dtHire.Enabled = False
        Else
            _chkHire.Checked = True
            _dtHire.Enabled = True
            _dtHire.Value = Convert.ToDateTime(dr("입사일"))
        End If
        _chkLeaveExclude.Checked = dr.Table.Columns.Contains("연차적용제외") AndAlso Not IsDBNull(dr("연차적용제외")) AndAlso Convert.ToBoolean(dr("연차적용제외"))

        _linkedErpId = If(IsDBNull(dr("ErpEmpId")), "", Convert.ToString(dr("ErpEmpId")).Trim())
        RefreshLoginLinkLabel()
        _lblStatus.Text = "편집 중 · Id=" & employeeId.ToString(CultureInfo.InvariantCulture)
    End Sub

    Private Function GetSelectedEmployeeId() As Long
        ' Returns 0 when no data row is selected or the Id column is missing; callers treat values
        ' of 0 or less as no selection.
        If _grid.Row < _grid.Rows.Fixed Then Return 0
        If Not _grid.Cols.Contains("Id") Then Return 0
        Dim v As Object = _grid(_grid.Row, "Id")
        If v Is Nothing OrElse IsDBNull(v) Then Return 0
        Return Convert.ToInt64(v)
    End Function

    Private Sub RefreshLoginLinkLabel()
        If _linkedErpId.Length = 0 Then
            _lblLoginLink.Text = "미연결"
            _lblLoginLink.ForeColor = Color.DarkOrange
        Else
            _lblLoginLink.Text = "연결됨 · " & _linkedErpId
            _lblLoginLink.ForeColor = Color.DarkGreen
        End If
    End Sub

    Private Sub OnHireCheckedChanged(sender As Object, e As EventArgs) Handles _chkHire.CheckedChanged
        _dtHire.Enabled = _chkHire.Checked
    End Sub

    Private Sub OnOpenLoginLink(sender As Object, e As EventArgs) Handles _btnLoginLink.Click
        If Not CanEdit() Then Return
        ' The dialog needs a stored employee id, so a new record must be saved first.
        If _currentId <= 0 Then
            MessageBox.Show("먼저 직원을 저장한 뒤 ERP 계정을 연결하세요.", "ERP-업무지원 계정 관리", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        Using dlg As New fmLoginAccountLink(AppSession.CompanyId, _currentId, _txtName.Text, _linkedErpId)
            dlg.ShowDialog(Me.FindForm())
            ' Only when the dialog reports a change is the record re-read to pick up the new ERP
            ' id, and the list reloaded to reflect it.
            If dlg.Changed Then
                Dim dr As DataRow = EmployeeQueries.LoadEmployee(AppSession.CompanyId, _currentId)
                If dr IsNot Nothing Then
                    _linkedErpId = If(IsDBNull(dr("ErpEmpId")), "", Convert.ToString(dr("ErpEmpId")).Trim())
                End If
                RefreshLoginLinkLabel()
                ReloadList()
                _lblStatus.Text = "ERP 계정 연결을 갱신했습니다."
            End If
        End Using
    End Sub

    Private Sub OnNew(sender As Object, e As EventArgs) Handles _btnNew.Click
        ClearFormForNew()
        ' Clearing the grid selection under _loading keeps AfterRowColChange from loading a row
        ' back into the cleared form.
        _loading = True
        Try
            _grid.Row = -1
        Finally
            _loading = False
        End Try
        FillSuggestedEmpNo()
        _txtName.Focus()
    End Sub

    Private Sub OnGenerateEmpNo(sender As Object, e As EventArgs) Handles _btnGenNo.Click
        FillSuggestedEmpNo()
    End Sub

    Private Sub FillSuggestedEmpNo()
        Dim nextNo As String = EmployeeQueries.SuggestNextEmpNo(AppSession.CompanyId)
        ' An empty suggestion is treated as the four-digit number range being used up; the text
        ' box is left unchanged.
        If nextNo.Length = 0 Then
            MessageBox.Show("사번이 9999를 초과할 수 없습니다. 수동으로 입력하거나 규칙을 확장하세요.", "사번 자동생성", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        Dim maxLen As Integer = _txtNo.MaxLength
        ' The limit is raised when the suggestion is longer, then set to the larger of the old
        ' limit and EmpNoDigits after the text is assigned.
        If nextNo.Length > maxLen Then
            _txtNo.MaxLength = nextNo.Length
        End If
        _txtNo.Text = nextNo
        _txtNo.MaxLength = Math.Max(maxLen, EmployeeQueries.EmpNoDigits)
        _lblStatus.Text = "사번 제안: " & nextNo
    End Sub

    Private Sub ClearFormForNew()
        _currentId = 0
        _linkedErpId = ""
        _txtNo.Clear()
        _txtNo.MaxLength = EmployeeQueries.EmpNoDigits
        _txtName.Clear()
        _txtTitle.Clear()
        If _cboOrg.Items.Count > 0 Then _cboOrg.SelectedIndex = 0
        ' New records default to Active; SelectStatus falls back to the first item if the code is
        ' not found.
        SelectStatus("Active")
        _chkHire.Checked = False
        _dtHire.Enabled = False
        _chkLeaveExclude.Checked = False
        RefreshLoginLinkLabel()
        _lblStatus.Text = "신규 등록"
    End Sub

    Private Sub OnSave(sender As Object, e As EventArgs) Handles _btnSave.Click
        If Not CanEdit() Then Return

        ' A null organization id is passed when the combo shows the unassigned entry or nothing is
        ' selected.
        Dim orgId As Long? = Nothing
        Dim selOrg As OrgItem = TryCast(_cboOrg.SelectedItem, OrgItem)
        If selOrg IsNot Nothing AndAlso selOrg.Id > 0 Then orgId = selOrg.Id

        Dim statusCode As String = "Active"
        Dim selStatus As StatusItem = TryCast(_cboStatus.SelectedItem, StatusItem)
        If selStatus IsNot Nothing Then statusCode = selStatus.Code

        Dim hireDate As Date? = Nothing
        ' Only the date part of the picker value is saved.
        If _chkHire.Checked Then hireDate = _dtHire.Value.Date

        Dim result As DbExecutionResult
        If _currentId <= 0 Then
            Dim newId As Long = 0
            ' An insert passes an empty ERP id; links are made only afterwards through the ERP
            ' account dialog.
            result = EmployeeQueries.InsertEmployee( _
                AppSession.CompanyId, orgId, _txtNo.Text, _txtName.Text, _txtTitle.Text, statusCode, _
                hireDate, "", newId, _chkLeaveExclude.Checked)
            ' After a successful insert, _currentId takes newId, so ReloadList reselects the new
            ' row.
            If result.Success Then _currentId = newId
        Else
            result = EmployeeQueries.UpdateEmployee( _
                AppSession.CompanyId, _currentId, orgId, _txtNo.Text, _txtName.Text, _txtTitle.Text, _
                statusCode, hireDate, _linkedErpId, True, _chkLeaveExclude.Checked)
        End If

        ' On failure the form keeps the user's input and the list is not reloaded.
        If Not result.Success Then
            MessageBox.Show(result.ErrorMessage, "직원 저장", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        ReloadList()
        _lblStatus.Text = "저장되었습니다."
    End Sub

    Private Sub OnReload(sender As Object, e As EventArgs) Handles _btnReload.Click
        ReloadAll()
    End Sub

    ''' <summary>
    ''' Either permission grants editing; on refusal the warning is shown here, so callers only need
    ''' to return.
    ''' </summary>
    Private Function CanEdit() As Boolean
        If AppSession.HasPermission("core.employee") OrElse AppSession.HasPermission("core.admin") Then Return True
        MessageBox.Show("직원 편집 권한이 없습니다.", "권한", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Return False
    End Function

    ''' <summary>
    ''' Falls back to the first entry, the unassigned item, when the id is not in the combo, for
    ''' example 0 or an organization no longer loaded.
    ''' </summary>
    Private Sub SelectOrg(orgId As Long)
        For i As Integer = 0 To _cboOrg.Items.Count - 1
            Dim item As OrgItem = TryCast(_cboOrg.Items(i), OrgItem)
            If item IsNot Nothing AndAlso item.Id = orgId Then
                _cboOrg.SelectedIndex = i
                Return
            End If
        Next
        If _cboOrg.Items.Count > 0 Then _cboOrg.SelectedIndex = 0
    End Sub

    Private Sub SelectStatus(code As String)
        For i As Integer = 0 To _cboStatus.Items.Count - 1
            Dim item As StatusItem = TryCast(_cboStatus.Items(i), StatusItem)
            ' Codes compare case-insensitively, so "retired" from the database still selects the
            ' 퇴직 item.
            If item IsNot Nothing AndAlso String.Equals(item.Code, code, StringComparison.OrdinalIgnoreCase) Then
                _cboStatus.SelectedIndex = i
                Return
            End If
        Next
        If _cboStatus.Items.Count > 0 Then _cboStatus.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Combo item pairing an organization id with its display text; ToString supplies the text the
    ''' ComboBox shows.
    ''' </summary>
    Private NotInheritable Class OrgItem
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
    ''' Combo item pairing a stored status code with its Korean label; ToString supplies the label
    ''' shown.
    ''' </summary>
    Private NotInheritable Class StatusItem
        Public ReadOnly Property Code As String
        Public ReadOnly Property Text As String
        Public Sub New(code As String, text As String)
            Me.Code = code
            Me.Text = text
        End Sub
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class
End Class
End Namespace
