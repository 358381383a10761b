' Shows a per-user settings page with a start-screen choice and two font-size deltas stored
' through SupportClientSettings, plus buttons to change the password and create a desktop
' shortcut. The constructor builds a scrollable two-column TableLayoutPanel using AddSection,
' AddLabeled and AddHint, each of which adds one AutoSize row style, and pins a status label below
' it. LoadFromSettings then fills the combo from the currently visible menus and restores the
' stored values. OnSave writes all three values, and OnResetDefaults sets default control values
' and reuses OnSave to persist them.
Imports System.Drawing
Imports System.Windows.Forms
Imports AlteVel.DesktopSupport.Shell.Menu
Imports AlteVel.DesktopSupport.Shell.Dialogs
Imports AlteVel.DesktopSupport.Utils
Imports AlteVel.DesktopSupport.Shell.Ui

Namespace Shell.Views

    Public Class ucPersonalSettingsView
        Inherits UserControl

        ''' <summary>
        ''' Items are StartChoice objects, and the displayed text comes from their ToString.
        ''' </summary>
        Private ReadOnly _cboStart As New ComboBox()
        Private ReadOnly _nudCalendarFont As New NumericUpDown()
        Private ReadOnly _nudStatusFont As New NumericUpDown()
        Private ReadOnly _lblStatus As New Label()
        ''' <summary>
        ''' Kept in the same order as _cboStart.Items, so an index returned by IndexOfMenuId is a
        ''' valid SelectedIndex.
        ''' </summary>
        Private ReadOnly _startChoices As New List(Of StartChoice)()

        ''' <summary>
        ''' Null id or title becomes an empty string, so comparisons and display never see Nothing.
        ''' </summary>
        Private NotInheritable Class StartChoice
            Public ReadOnly MenuId As String
            Public ReadOnly Title As String

            Public Sub New(menuIdValue As String, titleValue As String)
                Me.MenuId = If(menuIdValue, "")
                Me.Title = If(titleValue, "")
            End Sub

            ''' <summary>
            ''' The ComboBox shows items through ToString, so Title is the text the user sees.
            ''' </summary>
            Public Overrides Function ToString() As String
                Return Title
            End Function
        End Class

        Public Sub New()
            SuspendLayout()
            Dock = DockStyle.Fill
            BackColor = Color.White
            Font = New Font("맑은 고딕", 9.75F)
            Padding = New Padding(16)

            ' Row 0 takes the remaining height for the scrollable form, and row 1 is a fixed 28 px
            ' strip for the status label.
            Dim root As New TableLayoutPanel With {
                .Dock = DockStyle.Fill,
                .ColumnCount = 1,
                .RowCount = 2,
                .AutoSize = False
            }
            root.RowStyles.Add(New RowStyle(SizeType.Percent, 100))
            root.RowStyles.Add(New RowStyle(SizeType.Absolute, 28))

            ' The form docks Top with AutoSize and grows with its content, so this panel scrolls
            ' when the view is shorter than the form.
            Dim scroll As New Panel With {
                .Dock = DockStyle.Fill,
                .AutoScroll = True
            }
            Dim form As New TableLayoutPanel With {
                .Dock = DockStyle.Top,
                .AutoSize = True,
                .ColumnCount = 2,
                .Padding = New Padding(4)
            }
            ' The caption column is a fixed 180 px, and the field column takes the rest.
            form.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 180))
            form.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))

            ' r is the next free row; each helper call adds one row style, so r must advance after
            ' every row to keep controls and styles aligned.
            Dim r As Integer = 0
            AddSection(form, r, "화면")
            r += 1
            AddLabeled(form, r, "시작 화면", BuildStartCombo())
            r += 1
            AddHint(form, r, "지금 권한으로 열 수 있는 화면만 표시됩니다. 저장 후 다음 로그인(또는 앱 재시작)부터 적용됩니다.")
            r += 1

            AddSection(form, r, "글꼴")
            r += 1
            AddLabeled(form, r, "연차 달력 이름 크기", BuildFontNud(_nudCalendarFont, "기준 10pt 대비 ±pt. 달력을 다시 열면 반영됩니다."))
            r += 1
            AddLabeled(form, r, "연차 현황 그리드 크기", BuildFontNud(_nudStatusFont, "기준 9pt 대비 ±pt. 현황을 다시 열면 반영됩니다."))
            r += 1

            AddSection(form, r, "계정 · 바로가기")
            r += 1
            Dim row2 As New FlowLayoutPanel With {.AutoSize = True, .WrapContents = False, .Margin = New Padding(0, 4, 0, 8)}
            Dim btnPw As Button = MakeButton("비밀번호 변경…", 140)
            Dim btnLink As Button = MakeButton("바탕화면에 바로가기 만들기", 200)
            AddHandler btnPw.Click, AddressOf OnChangePassword
            AddHandler btnLink.Click, AddressOf OnCreateShortcut
            row2.Controls.Add(btnPw)
            row2.Controls.Add(btnLink)
            ' Added by hand because this row is not built through a helper; it matches the
            ' AutoSize style the helpers add.
            form.RowStyles.Add(New RowStyle(SizeType.AutoSize))
            form.Controls.Add(row2, 0, r)
            form.SetColumnSpan(row2, 2)
            r += 1

            Dim btnRow As New FlowLayoutPanel With {.AutoSize = True, .WrapContents = False, .Margin = New Padding(0, 12, 0, 4)}
            Dim btnSave As Button = MakeButton("저장", 88)
            Dim btnReset As Button = MakeButton("기본값", 88)
            AddHandler btnSave.Click, AddressOf OnSave
            AddHandler btnReset.Click, AddressOf OnResetDefaults
            btnRow.Controls.Add(btnSave)
            btnRow.Controls.Add(btnReset)
            form.RowStyles.Add(New RowStyle(SizeType.AutoSize))
            form.Controls.Add(btnRow, 0, r)
            form.SetColumnSpan(btnRow, 2)

            scroll.Controls.Add(form)
            root.Controls.Add(scroll, 0, 0)

            _lblStatus.Dock = DockStyle.Fill
            _lblStatus.ForeColor = Color.DimGray
            _lblStatus.TextAlign = ContentAlignment.MiddleLeft
            root.Controls.Add(_lblStatus, 0, 1)

            Controls.Add(root)
            ResumeLayout(False)
            ' Values are loaded last because the combo and spinners must already be configured.
            LoadFromSettings()
        End Sub

        ''' <summary>
        ''' The header spans both columns; its top margin is 14 except on row 0, so the form starts
        ''' flush.
        ''' </summary>
        Private Shared Sub AddSection(form As TableLayoutPanel, row As Integer, title As String)
            form.RowStyles.Add(New RowStyle(SizeType.AutoSize))
            Dim lbl As New Label With {
                .Text = title,
                .AutoSize = True,
                .Font = New Font("맑은 고딕", 10.5F, FontStyle.Bold),
                .Margin = New Padding(0, If(row = 0, 0, 14), 0, 6),
                .ForeColor = Color.FromArgb(45, 62, 80)
            }
            form.Controls.Add(lbl, 0, row)
            form.SetColumnSpan(lbl, 2)
        End Sub

        ''' <summary>
        ''' Places the caption in column 0 and the field in column 1; any margin the field already
        ''' had is replaced.
        ''' </summary>
        Private Shared Sub AddLabeled(form As TableLayoutPanel, row As Integer, caption As String, field As Control)
            form.RowStyles.Add(New RowStyle(SizeType.AutoSize))
            Dim lbl As New Label With {
                .Text = caption,
                .AutoSize = True,
                .Anchor = AnchorStyles.Left,
                .Margin = New Padding(0, 8, 8, 4)
            }
            field.Margin = New Padding(0, 4, 0, 4)
            form.Controls.Add(lbl, 0, row)
            form.Controls.Add(field, 1, row)
        End Sub

        ''' <summary>
        ''' A MaximumSize of width 640 and height 0 makes the AutoSize label wrap at 640 px while
        ''' growing in height.
        ''' </summary>
        Private Shared Sub AddHint(form As TableLayoutPanel, row As Integer, text As String)
            form.RowStyles.Add(New RowStyle(SizeType.AutoSize))
            Dim lbl As New Label With {
                .Text = text,
                .AutoSize = True,
                .ForeColor = Color.DimGray,
                .MaximumSize = New Size(640, 0),
                .Margin = New Padding(0, 0, 0, 8)
            }
            form.Controls.Add(lbl, 0, row)
            form.SetColumnSpan(lbl, 2)
        End Sub

        Private Function BuildStartCombo() As Control
            _cboStart.DropDownStyle = ComboBoxStyle.DropDownList
            _cboStart.Width = 280
            _cboStart.IntegralHeight = False
            _cboStart.MaxDropDownItems = 16
            Return _cboStart
        End Function

        ''' <summary>
        ''' The range is symmetric at ±FontDeltaMax in whole-point steps. The caller places the
        ''' returned wrapper, while the class reads the NumericUpDown it passed in.
        ''' </summary>
        Private Shared Function BuildFontNud(nud As NumericUpDown, tip As String) As Control
            nud.Minimum = -SupportClientSettings.FontDeltaMax
            nud.Maximum = SupportClientSettings.FontDeltaMax
            nud.DecimalPlaces = 0
            nud.Increment = 1
            nud.Width = 80
            Dim wrap As New FlowLayoutPanel With {.AutoSize = True, .WrapContents = False}
            Dim lbl As New Label With {.Text = "pt 가감", .AutoSize = True, .Margin = New Padding(8, 4, 0, 0), .ForeColor = Color.DimGray}
            wrap.Controls.Add(nud)
            wrap.Controls.Add(lbl)
            ' The tooltip is attached to the spinner only, not to the suffix label.
            Dim tt As New ToolTip()
            tt.SetToolTip(nud, tip)
            Return wrap
        End Function

        Private Shared Function MakeButton(text As String, width As Integer) As Button
            Return New Button With {
                .Text = text,
                .Width = width,
                .Height = 32,
                .FlatStyle = FlatStyle.System,
                .Margin = New Padding(0, 0, 8, 0)
            }
        End Function

        ''' <summary>
        ''' Clears both lists first, so repeated calls do not duplicate items. Group entries and
        ''' this settings page itself are left out, so neither can become the start screen.
        ''' </summary>
        Private Sub LoadFromSettings()
            _startChoices.Clear()
            _cboStart.Items.Clear()
            For Each m In SupportMenuFilter.GetVisibleMenus()
                If m.IsGroup Then Continue For
                If m.ViewKind = SupportViewKind.PersonalSettings Then Continue For
                Dim c As New StartChoice(m.MenuId, m.Title)
                _startChoices.Add(c)
                _cboStart.Items.Add(c)
            Next

            Dim wantId = SupportClientSettings.GetStartMenuId()
            ' An empty or "home" stored value maps to the calendar. The fallback order is stored
            ' id → calendar → home → first item; for example, a stored id that is no longer
            ' visible ends up selecting the calendar if it is listed.
            If wantId.Length = 0 OrElse String.Equals(wantId, "home", StringComparison.OrdinalIgnoreCase) Then
                wantId = "attendance.calendar"
            End If
            Dim idx = IndexOfMenuId(wantId)
            If idx < 0 Then idx = IndexOfMenuId("attendance.calendar")
            If idx < 0 Then idx = IndexOfMenuId("home")
            If idx < 0 AndAlso _cboStart.Items.Count > 0 Then idx = 0
            ' If the list is empty, the combo keeps no selection.
            If idx >= 0 Then _cboStart.SelectedIndex = idx

            ' NumericUpDown.Value throws ArgumentOutOfRangeException outside Minimum..Maximum, so
            ' the stored deltas must lie within ±FontDeltaMax.
            _nudCalendarFont.Value = SupportClientSettings.GetCalendarNameFontDelta()
            _nudStatusFont.Value = SupportClientSettings.GetStatusGridFontDelta()
            _lblStatus.Text = "이 PC에만 저장됩니다 (HKCU)."
        End Sub

        Private Function IndexOfMenuId(menuId As String) As Integer
            ' A blank id never matches, and matching ignores case.
            If String.IsNullOrWhiteSpace(menuId) Then Return -1
            For i As Integer = 0 To _startChoices.Count - 1
                If String.Equals(_startChoices(i).MenuId, menuId, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

        Private Sub OnSave(sender As Object, e As EventArgs)
            Dim sel = TryCast(_cboStart.SelectedItem, StartChoice)
            ' With no selection (an empty list), the calendar id is saved; the deltas are whole
            ' numbers because DecimalPlaces is 0.
            SupportClientSettings.SetStartMenuId(If(sel Is Nothing, "attendance.calendar", sel.MenuId))
            SupportClientSettings.SetCalendarNameFontDelta(CInt(_nudCalendarFont.Value))
            SupportClientSettings.SetStatusGridFontDelta(CInt(_nudStatusFont.Value))
            _lblStatus.Text = "저장했습니다. 시작 화면은 다음 로그인부터, 글꼴은 해당 화면을 다시 열 때 적용됩니다."
        End Sub

        ''' <summary>
        ''' If neither the calendar nor home is listed, the current selection stays and is saved as
        ''' is. OnSave persists the defaults immediately, and then its status text is replaced.
        ''' </summary>
        Private Sub OnResetDefaults(sender As Object, e As EventArgs)
            Dim idx = IndexOfMenuId("attendance.calendar")
            If idx < 0 Then idx = IndexOfMenuId("home")
            If idx >= 0 Then _cboStart.SelectedIndex = idx
            _nudCalendarFont.Value = 0
            _nudStatusFont.Value = 0
            OnSave(sender, e)
            _lblStatus.Text = "기본값으로 되돌렸습니다."
        End Sub

        Private Sub OnChangePassword(sender As Object, e As EventArgs)
            ' Shown modally over the containing form and disposed by Using once it closes.
            Using dlg As New fmChangePassword()
                dlg.ShowDialog(FindForm())
            End Using
        End Sub

        Private Sub OnCreateShortcut(sender As Object, e As EventArgs)
            ' An empty return means success; any other text is a warning that goes to both the
            ' status label and a message box.
            Dim warn As String = SupportDesktopShortcut.CreateOrUpdate()
            If warn.Length = 0 Then
                _lblStatus.Text = "바탕화면에 「AlteVel 업무지원」 바로가기를 만들었습니다."
                MessageBox.Show("바탕화면에 바로가기를 만들었습니다.", "개인 환경설정", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                _lblStatus.Text = warn
                MessageBox.Show(warn, "개인 환경설정", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End Sub

    End Class

End Namespace
