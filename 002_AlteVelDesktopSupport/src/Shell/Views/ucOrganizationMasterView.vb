' Lets the user browse organizations in a grid on the left and edit or create one in a form on the
' right. Opening, reloading, saving and the hide-inactive checkbox all refresh from
' OrganizationQueries through ReloadAll or ReloadList. ReloadAll rebuilds the parent combo, then
' rebuilds the list and reselects the row. Selecting a grid row loads that organization into the
' form through LoadSelectedOrganization. The form state is shared through _currentId, where 0
' means a new record. The _loading flag suppresses grid and checkbox handlers while code is
' changing controls itself.
Imports C1.Win.C1FlexGrid
Imports AlteVel.DesktopSupport.Core
Imports AlteVel.DesktopSupport.Shell.Ui

Namespace Shell.Views

    Partial Public Class ucOrganizationMasterView

        ''' <summary>
        ''' Raw rows from the last LoadOrganizations call, kept only to report the count in the
        ''' status label.
        ''' </summary>
        Private _orgs As DataTable
        ''' <summary>
        ''' Id of the organization being edited; 0 or less makes OnSave insert instead of update,
        ''' and ReloadList uses it to reselect the row.
        ''' </summary>
        Private _currentId As Long
        ''' <summary>
        ''' Set while controls are changed by code, so the change handlers return at once instead of
        ''' reloading again.
        ''' </summary>
        Private _loading As Boolean

        Private Shared ReadOnly PanelBg As Color = Color.FromArgb(245, 246, 248)
        Private Shared ReadOnly PanelBorder As Color = Color.FromArgb(210, 214, 220)

        Public Sub New()
            MyBase.New()

            SuspendLayout()
            Dock = DockStyle.Fill
            BackColor = Color.White
            Font = New Font("맑은 고딕", 9.0F)

            _tips.AutoPopDelay = 16000
            _tips.InitialDelay = 400

            Dim outer As New Panel() With {
                .Dock = DockStyle.Fill,
                .Padding = New Padding(10),
                .BackColor = Color.White
            }
            outer.Controls.Add(SupportMasterSplit.CreateVertical(BuildLeft(), BuildRight(), 420, 180, 280))
            Controls.Add(outer)

            ResumeLayout(False)
            ' The first load runs after layout so that ReloadList can select the first row and
            ' fill the form.
            ReloadAll()
        End Sub

        ''' <summary>
        ''' Builds the list card: a 30-pixel header row with title and hide-inactive checkbox, then
        ''' the grid filling the rest.
        ''' </summary>
        Private Function BuildLeft() As Control
            Dim card = MakeCardPanel()
            Dim grid As New TableLayoutPanel() With {
                .Dock = DockStyle.Fill,
                .ColumnCount = 1,
                .RowCount = 2,
                .Padding = New Padding(8),
                .BackColor = PanelBg
            }
            grid.RowStyles.Add(New RowStyle(SizeType.Absolute, 30))
            grid.RowStyles.Add(New RowStyle(SizeType.Percent, 100))

            Dim header As New TableLayoutPanel() With {
                .Dock = DockStyle.Fill,
                .ColumnCount = 2,
                .RowCount = 1,
                .Margin = New Padding(0),
                .BackColor = PanelBg
            }
            header.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
            header.ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize))

            Dim title As New Label() With {
                .Dock = DockStyle.Fill,
                .Text = "조직 마스터",
                .Font = New Font("맑은 고딕", 12, FontStyle.Bold),
                .TextAlign = ContentAlignment.MiddleLeft,
                .BackColor = PanelBg
            }
            _tips.SetToolTip(title, "Supp조직. 직원 마스터·연차 등에서 소속 콤보로 사용합니다.")

            _chkHideInactive.Text = "미사용 제외"
            _chkHideInactive.AutoSize = True
            _chkHideInactive.Dock = DockStyle.Fill
            ' Starts checked, so the first ReloadList asks LoadOrganizations without inactive
            ' rows.
            _chkHideInactive.Checked = True
            _chkHideInactive.TextAlign = ContentAlignment.MiddleRight
            _chkHideInactive.BackColor = PanelBg
            AddHandler _chkHideInactive.CheckedChanged, AddressOf OnHideInactiveChanged
            _tips.SetToolTip(_chkHideInactive, "체크하면 사용여부가 꺼진 조직을 목록에서 숨깁니다.")

            header.Controls.Add(title, 0, 0)
            header.Controls.Add(_chkHideInactive, 1, 0)

            _grid.Dock = DockStyle.Fill
            SupportFlexGrid.ApplyListDefaults(_grid)
            ' AfterRowColChange is the only path from a user's row click to the form.
            AddHandler _grid.AfterRowColChange, AddressOf OnGridAfterRowColChange
            _tips.SetToolTip(_grid, "조직을 선택해 오른쪽에서 수정합니다.")

            grid.Controls.Add(header, 0, 0)
            grid.Controls.Add(_grid, 0, 1)
            card.Controls.Add(grid)
            Return card
        End Function

        ''' <summary>
        ''' Builds the edit card with four rows: hint text, the five-field form, the button bar, and
        ''' the status label taking the remaining height.
        ''' </summary>
        Private Function BuildRight() As Control
            Dim card = MakeCardPanel()
            Dim body As New TableLayoutPanel() With {
                .Dock = DockStyle.Fill,
                .ColumnCount = 1,
                .RowCount = 4,
                .Padding = New Padding(12, 10, 12, 8),
                .BackColor = PanelBg
            }
            body.RowStyles.Add(New RowStyle(SizeType.Absolute, 24))
            body.RowStyles.Add(New RowStyle(SizeType.Absolute, 220))
            body.RowStyles.Add(New RowStyle(SizeType.Absolute, 40))
            body.RowStyles.Add(New RowStyle(SizeType.Percent, 100))

            Dim hint As New Label() With {
                .Dock = DockStyle.Fill,
                .ForeColor = Color.DimGray,
                .BackColor = PanelBg,
                .TextAlign = ContentAlignment.MiddleLeft,
                .Text = "저장한 조직은 직원 마스터의 「조직」 콤보에 바로 반영됩니다."
            }

            Dim form As New TableLayoutPanel() With {
                .Dock = DockStyle.Fill,
                .ColumnCount = 2,
                .RowCount = 5,
                .Padding = New Padding(4, 8, 4, 4),
                .BackColor = PanelBg
            }
            form.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 96))
            form.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
            For i = 0 To 4
                form.RowStyles.Add(New RowStyle(SizeType.Absolute, 34))
            Next

            ' The lengths 32 and 100 limit what the user can type for code and name before the
            ' query is called.
            ConfigureField(_txtCode, 32)
            ConfigureField(_txtName, 100)
            _cboParent.Dock = DockStyle.Fill
            ' DropDownList restricts the parent to the OrgItem entries loaded by
            ' ReloadParentCombo.
            _cboParent.DropDownStyle = ComboBoxStyle.DropDownList
            _numSort.Dock = DockStyle.Left
            _numSort.Width = 100
            ' This range is the one OnSave and LoadSelectedOrganization clamp to, so the sort
            ' value always fits CInt.
            _numSort.Minimum = 0
            _numSort.Maximum = 999999
            _numSort.Value = 0
            _chkActive.Text = "사용"
            _chkActive.AutoSize = True
            _chkActive.Checked = True
            _chkActive.BackColor = PanelBg
            _chkActive.Dock = DockStyle.Fill

            _tips.SetToolTip(_txtCode, "회사 내 고유 코드 (예: HQ, SALES)")
            _tips.SetToolTip(_txtName, "화면에 보이는 조직명")
            _tips.SetToolTip(_cboParent, "상위 조직. 최상위면 (최상위)")
            _tips.SetToolTip(_numSort, "목록·콤보 정렬 (작을수록 위)")
            _tips.SetToolTip(_chkActive, "끄면 직원 콤보에서 제외됩니다. 기존 배정은 유지됩니다.")

            form.Controls.Add(FormLabel("조직코드"), 0, 0)
            form.Controls.Add(_txtCode, 1, 0)
            form.Controls.Add(FormLabel("조직명"), 0, 1)
            form.Controls.Add(_txtName, 1, 1)
            form.Controls.Add(FormLabel("상위조직"), 0, 2)
            form.Controls.Add(_cboParent, 1, 2)
            form.Controls.Add(FormLabel("정렬순서"), 0, 3)
            form.Controls.Add(_numSort, 1, 3)
            form.Controls.Add(FormLabel("사용여부"), 0, 4)
            form.Controls.Add(_chkActive, 1, 4)

            Dim actions As New FlowLayoutPanel() With {
                .Dock = DockStyle.Fill,
                .FlowDirection = FlowDirection.LeftToRight,
                .WrapContents = False,
                .BackColor = PanelBg,
                .Padding = New Padding(0, 4, 0, 0)
            }
            StyleButton(_btnNew, "신규")
            StyleButton(_btnSave, "저장")
            StyleButton(_btnReload, "새로고침")
            AddHandler _btnNew.Click, AddressOf OnNew
            AddHandler _btnSave.Click, AddressOf OnSave
            AddHandler _btnReload.Click, AddressOf OnReload
            _tips.SetToolTip(_btnSave, "저장 권한: core.org 또는 core.admin")
            actions.Controls.Add(_btnNew)
            actions.Controls.Add(_btnSave)
            actions.Controls.Add(_btnReload)

            _lblStatus.Dock = DockStyle.Top
            _lblStatus.Height = 22
            _lblStatus.ForeColor = Color.DimGray
            _lblStatus.BackColor = PanelBg

            body.Controls.Add(hint, 0, 0)
            body.Controls.Add(form, 0, 1)
            body.Controls.Add(actions, 0, 2)
            body.Controls.Add(_lblStatus, 0, 3)
            card.Controls.Add(body)
            Return card
        End Function

        ''' <summary>
        ''' Creates a filled panel whose one-pixel padding leaves room for the border drawn in its
        ''' Paint handler.
        ''' </summary>
        Private Function MakeCardPanel() As Panel
            Dim card As New Panel() With {
                .Dock = DockStyle.Fill,
                .BackColor = PanelBg,
                .Padding = New Padding(1),
                .Margin = New Padding(4)
            }
            AddHandler card.Paint, Sub(s, e)
                                       Dim ctrl = TryCast(s, Control)
                                       If ctrl IsNot Nothing Then
                                           Using pen = New Pen(PanelBorder)
                                               ' Width and height are reduced by one because
                                               ' DrawRectangle covers one pixel past its size. A
                                               ' 200-by-100 panel gets a rectangle from 0,0 to
                                               ' 199,99, inside the client area.
                                               e.Graphics.DrawRectangle(pen, 0, 0, ctrl.ClientSize.Width - 1, ctrl.ClientSize.Height - 1)
                                           End Using
                                       End If
                                   End Sub
            Return card
        End Function

        Private Shared Sub ConfigureField(box As TextBox, maxLen As Integer)
            box.Dock = DockStyle.Fill
            box.MaxLength = maxLen
        End Sub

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
        ''' The combo is rebuilt before the list, because ReloadList may call
        ''' LoadSelectedOrganization, which selects a parent from the combo.
        ''' </summary>
        Private Sub ReloadAll()
            ReloadParentCombo()
            ReloadList()
        End Sub

        Private Sub OnReload(sender As Object, e As EventArgs)
            ReloadAll()
        End Sub

        ''' <summary>
        ''' Ignored while a reload is under way, so setting the checkbox from code does not start a
        ''' second load.
        ''' </summary>
        Private Sub OnHideInactiveChanged(sender As Object, e As EventArgs)
            If _loading Then Return
            ReloadList()
        End Sub

        ''' <summary>
        ''' Rebuilds the parent choices for the current organization and keeps the parent chosen
        ''' before the rebuild. If that parent is no longer offered, it falls back to the top-level
        ''' entry.
        ''' </summary>
        Private Sub ReloadParentCombo()
            _loading = True
            Try
                Dim prevParent As Long = GetSelectedParentId()
                _cboParent.Items.Clear()
                ' Id 0 marks the top-level choice; OnSave turns it into a Nothing parent id.
                _cboParent.Items.Add(New OrgItem(0, "(최상위)"))
                ' The current id is passed so the query can shape the choices for the organization
                ' being edited; when it is 0, as after OnNew, the call gets no organization.
                Dim dt = OrganizationQueries.LoadParentChoices(AppSession.CompanyId, _currentId)
                If dt IsNot Nothing Then
                    For Each r As DataRow In dt.Rows
                        _cboParent.Items.Add(New OrgItem(
                            Convert.ToInt64(r("Id")),
                            Convert.ToString(r("조직명")) & " (" & Convert.ToString(r("조직코드")) & ")"))
                    Next
                End If
                SelectParent(prevParent)
            Finally
                ' Reset in Finally so an exception from the query cannot leave every handler
                ' disabled.
                _loading = False
            End Try
        End Sub

        ''' <summary>
        ''' Reloads the grid from the database as a display table, then restores the selection. It
        ''' tries the previous organization first, then the first data row. With no rows at all it
        ''' clears the form for a new entry.
        ''' </summary>
        Private Sub ReloadList()
            _loading = True
            Try
                Dim prevId As Long = _currentId
                ' The second argument is the inverse of the checkbox, so a checked box passes
                ' False.
                _orgs = OrganizationQueries.LoadOrganizations(AppSession.CompanyId, Not _chkHideInactive.Checked)

                Dim dt As New DataTable()
                dt.Columns.Add("Id", GetType(Long))
                dt.Columns.Add("코드", GetType(String))
                dt.Columns.Add("조직명", GetType(String))
                dt.Columns.Add("상위", GetType(String))
                dt.Columns.Add("정렬", GetType(Integer))
                dt.Columns.Add("사용", GetType(String))
                If _orgs IsNot Nothing Then
                    For Each r As DataRow In _orgs.Rows
                        Dim parentText As String = ""
                        If Not IsDBNull(r("상위조직명")) Then
                            parentText = Convert.ToString(r("상위조직명"))
                        End If
                        ' The active flag is shown as Y or N; a missing parent name shows as an
                        ' empty cell.
                        Dim usedDisp As String = If(Convert.ToBoolean(r("사용여부")), "Y", "N")
                        dt.Rows.Add(
                            Convert.ToInt64(r("Id")),
                            Convert.ToString(r("조직코드")),
                            Convert.ToString(r("조직명")),
                            parentText,
                            Convert.ToInt32(r("정렬순서")),
                            usedDisp)
                    Next
                End If
                _grid.DataSource = dt
                ' The Id column stays in the table but is hidden, because TrySelectRow and
                ' GetSelectedOrgId read it.
                SupportFlexGrid.HideIdColumn(_grid)
                If _grid.Cols.Contains("코드") Then _grid.Cols("코드").Width = 70
                If _grid.Cols.Contains("조직명") Then _grid.Cols("조직명").Width = 110
                If _grid.Cols.Contains("상위") Then _grid.Cols("상위").Width = 90
                If _grid.Cols.Contains("정렬") Then _grid.Cols("정렬").Width = 45
                If _grid.Cols.Contains("사용") Then _grid.Cols("사용").Width = 40
                Dim selected = False
                ' Only a positive id can be reselected. After a delete or a filter change that
                ' hides it, TrySelectRow fails and the first row is chosen instead.
                If prevId > 0 Then selected = TrySelectRow(prevId)
                If Not selected Then
                    If _grid.Rows.Count > _grid.Rows.Fixed Then
                        _grid.Row = _grid.Rows.Fixed
                        selected = True
                    Else
                        ' With an empty grid, the form is reset so that Save would insert rather
                        ' than update a vanished row.
                        ClearFormForNew()
                    End If
                End If
            Finally
                _loading = False
            End Try
            ' Called after _loading is cleared, since LoadSelectedOrganization returns at once
            ' while it is set.
            If _grid.Row >= _grid.Rows.Fixed Then LoadSelectedOrganization()
            ' Counts rows returned by the query, or 0 when it returned Nothing; the count does not
            ' change when the grid is empty.
            _lblStatus.Text = "조직 " & If(_orgs Is Nothing, 0, _orgs.Rows.Count).ToString(Globalization.CultureInfo.InvariantCulture) & "건"
        End Sub

        ''' <summary>
        ''' Scans the data rows below the fixed header for a matching Id and makes it current;
        ''' returns False if none matches.
        ''' </summary>
        Private Function TrySelectRow(orgId As Long) As Boolean
            For r = _grid.Rows.Fixed To _grid.Rows.Count - 1
                Dim v = _grid(r, "Id")
                If v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso Convert.ToInt64(v) = orgId Then
                    _grid.Row = r
                    Return True
                End If
            Next
            Return False
        End Function

        Private Sub OnGridAfterRowColChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs)
            If _loading Then Return
            ' A change of column within the same row is ignored, so the form is not reloaded and
            ' unsaved edits are not overwritten.
            If e.NewRange.TopRow = e.OldRange.TopRow Then Return
            LoadSelectedOrganization()
        End Sub

        ''' <summary>
        ''' Loads the selected organization fresh from the database, not from the grid, and fills
        ''' the form. It stops without changes if no row is selected or the organization no longer
        ''' exists.
        ''' </summary>
        Private Sub LoadSelectedOrganization()
            If _loading Then Return
            Dim id = GetSelectedOrgId()
            If id <= 0 Then Return

            Dim row = OrganizationQueries.LoadOrganization(AppSession.CompanyId, id)
            If row Is Nothing Then Return

            ' _currentId is set before ReloadParentCombo so the parent choices are built for this
            ' organization.
            _currentId = id
            ReloadParentCombo()
            _txtCode.Text = Convert.ToString(row("조직코드"))
            _txtName.Text = Convert.ToString(row("조직명"))
            SelectParent(If(IsDBNull(row("상위조직Id")), 0L, Convert.ToInt64(row("상위조직Id"))))
            ' The stored sort order is clamped to the control's range, for example -5 becomes 0,
            ' because setting an out-of-range Value would throw.
            _numSort.Value = Math.Max(_numSort.Minimum, Math.Min(_numSort.Maximum, Convert.ToDecimal(row("정렬순서"))))
            _chkActive.Checked = Convert.ToBoolean(row("사용여부"))
            _lblStatus.Text = "편집 중 · Id=" & id.ToString(Globalization.CultureInfo.InvariantCulture)
        End Sub

        ''' <summary>
        ''' Returns 0 when the cursor is on the header, the Id column is absent, or the cell is
        ''' empty; callers treat 0 as no selection.
        ''' </summary>
        Private Function GetSelectedOrgId() As Long
            If _grid.Row < _grid.Rows.Fixed Then Return 0
            If Not _grid.Cols.Contains("Id") Then Return 0
            Dim v = _grid(_grid.Row, "Id")
            If v Is Nothing OrElse IsDBNull(v) Then Return 0
            Return Convert.ToInt64(v)
        End Function

        ''' <summary>
        ''' Starts a new record: clears the form, then removes the grid selection without loading
        ''' anything.
        ''' </summary>
        Private Sub OnNew(sender As Object, e As EventArgs)
            ClearFormForNew()
            _loading = True
            Try
                ' Row -1 leaves no grid row current, so GetSelectedOrgId returns 0; _loading keeps
                ' the change handler quiet.
                _grid.Row = -1
            Finally
                _loading = False
            End Try
            ' Rebuilt with _currentId now 0, so the parent list no longer depends on the
            ' organization that was open.
            ReloadParentCombo()
            _txtCode.Focus()
        End Sub

        ''' <summary>
        ''' Resets every field to its new-record default and makes the next save an insert.
        ''' </summary>
        Private Sub ClearFormForNew()
            _currentId = 0
            _txtCode.Clear()
            _txtName.Clear()
            _numSort.Value = 0
            _chkActive.Checked = True
            SelectParent(0)
            _lblStatus.Text = "신규 등록"
        End Sub

        ''' <summary>
        ''' Checks permission, then inserts or updates depending on _currentId. It shows the query's
        ''' error and keeps the form as it is on failure. On success it reloads so the list and
        ''' parent combo show the saved data.
        ''' </summary>
        Private Sub OnSave(sender As Object, e As EventArgs)
            If Not CanEdit() Then Return

            Dim parentId As Long? = Nothing
            Dim sel As OrgItem = TryCast(_cboParent.SelectedItem, OrgItem)
            ' The top-level entry, Id 0, becomes a Nothing parent id.
            If sel IsNot Nothing AndAlso sel.Id > 0 Then parentId = sel.Id

            ' Mono's NumericUpDown takes the first text typed after it last wrote its own text (a new
            ' unit's "0") for its own write and never parses it into Value; the box's text is what
            ' the user sees, so Value is taken from it.
            _numSort.Value = Math.Max(_numSort.Minimum, Math.Min(_numSort.Maximum, CDec(Val(_numSort.Text))))
            ' Val reads the leading number from the text: "12a" gives 12, "abc" gives 0, and
            ' "2000000" is clamped to 999999.
            Dim sort As Integer = CInt(_numSort.Value)
            Dim result As AlteVel.DesktopSupport.Core.Data.DbExecutionResult
            If _currentId <= 0 Then
                Dim newId As Long = 0
                result = OrganizationQueries.InsertOrganization(
                    AppSession.CompanyId,
                    parentId,
                    _txtCode.Text,
                    _txtName.Text,
                    sort,
                    _chkActive.Checked,
                    newId)
                ' After a successful insert the new id becomes current, so ReloadList reselects
                ' the new row and later saves update it.
                If result.Success Then _currentId = newId
            Else
                result = OrganizationQueries.UpdateOrganization(
                    AppSession.CompanyId,
                    _currentId,
                    parentId,
                    _txtCode.Text,
                    _txtName.Text,
                    sort,
                    _chkActive.Checked)
            End If
            ' Both branches leave result set, so the failure check covers inserts and updates
            ' alike.
            If Not result.Success Then
                MessageBox.Show(result.ErrorMessage, "조직 저장", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            ReloadAll()
            ' Set after ReloadAll because the reload writes its own status text.
            _lblStatus.Text = "저장되었습니다."
        End Sub

        ''' <summary>
        ''' Either permission allows saving; anything else shows a warning and blocks the save.
        ''' </summary>
        Private Function CanEdit() As Boolean
            If AppSession.HasPermission("core.org") OrElse AppSession.HasPermission("core.admin") Then Return True
            MessageBox.Show("조직 편집 권한이 없습니다. (core.org)", "권한", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Function

        ''' <summary>
        ''' Selects the entry with the given id, or falls back to the first entry, the top-level
        ''' choice, when the id is not in the list. It does nothing if the combo is empty.
        ''' </summary>
        Private Sub SelectParent(orgId As Long)
            For i = 0 To _cboParent.Items.Count - 1
                Dim it As OrgItem = TryCast(_cboParent.Items(i), OrgItem)
                If it Is Nothing Then Continue For
                If it.Id = orgId Then
                    _cboParent.SelectedIndex = i
                    Return
                End If
            Next
            If _cboParent.Items.Count > 0 Then _cboParent.SelectedIndex = 0
        End Sub

        ''' <summary>
        ''' Returns 0 when nothing is selected, which SelectParent then maps to the top-level entry.
        ''' </summary>
        Private Function GetSelectedParentId() As Long
            Dim it As OrgItem = TryCast(_cboParent.SelectedItem, OrgItem)
            If it Is Nothing Then Return 0
            Return it.Id
        End Function

        ''' <summary>
        ''' Combo entry pairing an organization id with its display text; id 0 is the top-level
        ''' choice.
        ''' </summary>
        Private NotInheritable Class OrgItem
            Public ReadOnly Property Id As Long
            Public ReadOnly Property Text As String
            Public Sub New(id As Long, text As String)
                Me.Id = id
                Me.Text = text
            End Sub
            ''' <summary>
            ''' The combo displays items through ToString, so this controls the visible text.
            ''' </summary>
            Public Overrides Function ToString() As String
                Return Text
            End Function
        End Class

    End Class

End Namespace
