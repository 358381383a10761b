' Shows a modal dialog in which the signed-in user changes their own password. The constructor
' builds the whole layout in code and wires the handlers. OnDialogShown fills the account line
' from AppSession once the dialog is visible. OnSave validates the three boxes and calls
' SupportAuthService.ChangePassword. The dialog closes with OK only after that call succeeds;
' Cancel, Escape and the close box end it with Cancel.
Imports AlteVel.DesktopSupport.Auth
Imports AlteVel.DesktopSupport.Shell

Namespace Shell.Dialogs
Public Class fmChangePassword

    Public Sub New()
        Text = "비밀번호 변경"
        Font = New Font("맑은 고딕", 9.0F)
        StartPosition = FormStartPosition.CenterParent
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        ClientSize = New Size(380, 220)
        ' KeyPreview lets the form's KeyDown handler see Escape even while a password box has
        ' focus.
        KeyPreview = True

        Dim root As New TableLayoutPanel() With {
            .Dock = DockStyle.Fill,
            .ColumnCount = 2,
            .RowCount = 5,
            .Padding = New Padding(16, 14, 16, 12)
        }
        ' The label column is a fixed 110 px and the input column takes the remaining width; the
        ' last row is percent-sized, so the button bar gets whatever height is left.
        root.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 110.0F))
        root.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0F))
        root.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0F))
        root.RowStyles.Add(New RowStyle(SizeType.Absolute, 34.0F))
        root.RowStyles.Add(New RowStyle(SizeType.Absolute, 34.0F))
        root.RowStyles.Add(New RowStyle(SizeType.Absolute, 34.0F))
        root.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0F))

        root.Controls.Add(MakeLabel("계정"), 0, 0)
        _lblAccount.Dock = DockStyle.Fill
        _lblAccount.TextAlign = ContentAlignment.MiddleLeft
        _lblAccount.ForeColor = Color.DimGray
        root.Controls.Add(_lblAccount, 1, 0)

        root.Controls.Add(MakeLabel("현재 비밀번호"), 0, 1)
        ConfigurePasswordBox(_txtCurrent)
        root.Controls.Add(_txtCurrent, 1, 1)

        root.Controls.Add(MakeLabel("새 비밀번호"), 0, 2)
        ConfigurePasswordBox(_txtNew1)
        root.Controls.Add(_txtNew1, 1, 2)

        root.Controls.Add(MakeLabel("새 비밀번호 확인"), 0, 3)
        ConfigurePasswordBox(_txtNew2)
        root.Controls.Add(_txtNew2, 1, 3)

        Dim buttonBar As New FlowLayoutPanel() With {
            .Dock = DockStyle.Fill,
            .FlowDirection = FlowDirection.RightToLeft,
            .WrapContents = False,
            .Padding = New Padding(0, 8, 0, 0)
        }
        _btnCancel.Text = "취소"
        _btnCancel.AutoSize = True
        ' Setting DialogResult on the button is enough for a modal dialog to close as Cancel, with
        ' no click handler.
        _btnCancel.DialogResult = DialogResult.Cancel
        _btnSave.Text = "저장"
        _btnSave.AutoSize = True
        ' Save has no DialogResult, so the dialog stays open until OnSave itself sets OK after a
        ' successful change.
        AddHandler _btnSave.Click, AddressOf OnSave
        buttonBar.Controls.Add(_btnCancel)
        ' The bar flows right to left, so the first control added sits at the right edge: Cancel
        ' is rightmost and Save is to its left.
        buttonBar.Controls.Add(_btnSave)
        root.Controls.Add(buttonBar, 0, 4)
        root.SetColumnSpan(buttonBar, 2)

        Controls.Add(root)

        AcceptButton = _btnSave
        CancelButton = _btnCancel

        ' The account label is filled on Shown rather than in the constructor, so it shows the
        ' AppSession values current at display time.
        AddHandler Shown, AddressOf OnDialogShown
        AddHandler KeyDown, AddressOf OnFormKeyDown
    End Sub

    Private Shared Function MakeLabel(labelText As String) As Label
        Return New Label() With {
            .Dock = DockStyle.Fill,
            .Text = labelText,
            .TextAlign = ContentAlignment.MiddleLeft
        }
    End Function

    Private Shared Sub ConfigurePasswordBox(box As TextBox)
        box.Dock = DockStyle.Fill
        box.UseSystemPasswordChar = True
        box.Margin = New Padding(0, 4, 0, 4)
    End Sub

    Private Sub OnDialogShown(sender As Object, e As EventArgs)
        _lblAccount.Text = AppSession.UserName & " (" & AppSession.LoginId & ")"
        _txtCurrent.Select()
    End Sub

    Private Sub OnFormKeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            ' Suppressing the key keeps Escape from also reaching the focused control after the
            ' dialog starts closing.
            e.SuppressKeyPress = True
            DialogResult = DialogResult.Cancel
            Close()
        End If
    End Sub

    ''' <summary>
    ''' The checks run in a fixed order, and the first one that fails shows a warning, focuses the
    ''' offending box and returns with the dialog still open.
    ''' </summary>
    Private Sub OnSave(sender As Object, e As EventArgs)
        ' The current password is used exactly as typed, but both new entries are trimmed, so "
        ' abcd " is saved as "abcd".
        Dim curPwd As String = _txtCurrent.Text
        Dim newPwd1 As String = _txtNew1.Text.Trim()
        Dim newPwd2 As String = _txtNew2.Text.Trim()

        If curPwd.Length = 0 Then
            MessageBox.Show("현재 비밀번호를 입력하세요.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            _txtCurrent.Select()
            Return
        End If

        If newPwd1.Length = 0 Then
            MessageBox.Show("새 비밀번호를 입력하세요.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            _txtNew1.Select()
            Return
        End If

        ' The length check applies to the trimmed value: " abc " becomes "abc" (3) and is
        ' rejected, while "ab c" (4) passes.
        If newPwd1.Length < 4 Then
            MessageBox.Show("새 비밀번호는 최소 4자 이상입니다.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            _txtNew1.Select()
            Return
        End If

        ' The ordinal comparison is case-sensitive, so "Abcd" and "abcd" count as different.
        If Not String.Equals(newPwd1, newPwd2, StringComparison.Ordinal) Then
            MessageBox.Show("새 비밀번호가 서로 다릅니다.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            _txtNew1.Select()
            Return
        End If

        ' On failure the service's message is shown and the current password is selected for
        ' retyping; the new-password boxes keep their text.
        Dim r As SupportAuthResult = SupportAuthService.ChangePassword(AppSession.LoginId, curPwd, newPwd1)
        If Not r.Success Then
            MessageBox.Show(r.ErrorMessage, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            _txtCurrent.SelectAll()
            _txtCurrent.Select()
            Return
        End If

        MessageBox.Show(
            "비밀번호가 변경되었습니다." & Environment.NewLine & Environment.NewLine &
            "다음 로그인부터 적용됩니다.",
            Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        DialogResult = DialogResult.OK
        Close()
    End Sub
End Class
End Namespace
