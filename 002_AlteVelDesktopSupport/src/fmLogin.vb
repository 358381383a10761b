Imports AlteVel.DesktopSupport.Auth
Imports AlteVel.DesktopSupport.Utils

''' <summary>
''' 로그인 창. 성공하면 세션을 채우고 메인 창을 연 뒤 닫히며, 실패하면 서비스의 메시지를 보여 주고
''' 그대로 남습니다.
''' </summary>
Public Class fmLogin

    ''' <summary>
    ''' Builds a two-row form in code. The Shown handler fills in the id, and the login button
    ''' drives authentication, the start of the session and the switch to the main window.
    ''' </summary>
    Public Sub New()
        Text = "AlteVel 업무지원 로그인"
        Font = New Font("맑은 고딕", 9.0F)
        StartPosition = FormStartPosition.CenterScreen
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        ClientSize = New Size(340, 160)

        Dim root As New TableLayoutPanel() With {
            .Dock = DockStyle.Fill,
            .ColumnCount = 2,
            .RowCount = 3,
            .Padding = New Padding(16, 16, 16, 12)
        }
        root.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 80.0F))
        root.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0F))
        root.RowStyles.Add(New RowStyle(SizeType.Absolute, 34.0F))
        root.RowStyles.Add(New RowStyle(SizeType.Absolute, 34.0F))
        root.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0F))

        root.Controls.Add(MakeLabel("아이디"), 0, 0)
        _txtId.Dock = DockStyle.Fill
        _txtId.Margin = New Padding(0, 4, 0, 4)
        root.Controls.Add(_txtId, 1, 0)

        root.Controls.Add(MakeLabel("비밀번호"), 0, 1)
        _txtPassword.Dock = DockStyle.Fill
        _txtPassword.Margin = New Padding(0, 4, 0, 4)
        _txtPassword.UseSystemPasswordChar = True
        root.Controls.Add(_txtPassword, 1, 1)

        Dim buttonBar As New FlowLayoutPanel() With {
            .Dock = DockStyle.Fill,
            .FlowDirection = FlowDirection.RightToLeft,
            .WrapContents = False,
            .Padding = New Padding(0, 8, 0, 0)
        }
        _btnClose.Text = "닫기"
        _btnClose.AutoSize = True
        ' Closing from here leaves no session and opens no main window.
        AddHandler _btnClose.Click, Sub() Close()
        _btnLogin.Text = "로그인"
        _btnLogin.AutoSize = True
        AddHandler _btnLogin.Click, AddressOf OnLogin
        buttonBar.Controls.Add(_btnClose)
        buttonBar.Controls.Add(_btnLogin)
        root.Controls.Add(buttonBar, 0, 2)
        root.SetColumnSpan(buttonBar, 2)

        Controls.Add(root)
        ' Enter triggers the login and Escape triggers the close button.
        AcceptButton = _btnLogin
        CancelButton = _btnClose

        ' Focus is set in Shown rather than in the constructor, because Select takes effect on
        ' controls of a form that is already displayed.
        AddHandler Shown, AddressOf OnFormShown
    End Sub

    Private Shared Function MakeLabel(labelText As String) As Label
        Return New Label() With {
            .Dock = DockStyle.Fill,
            .Text = labelText,
            .TextAlign = ContentAlignment.MiddleLeft
        }
    End Function

    Private Sub OnFormShown(sender As Object, e As EventArgs)
        ' 마지막 로그인 아이디가 있으면 비밀번호 칸부터 입력합니다.
        _txtId.Text = SupportClientSettings.GetLastUserId()
        If _txtId.Text.Length > 0 Then
            _txtPassword.Select()
        Else
            _txtId.Select()
        End If
    End Sub

    ''' <summary>
    ''' The id is trimmed, but the password goes to the service exactly as typed, spaces included.
    ''' </summary>
    Private Sub OnLogin(sender As Object, e As EventArgs)
        Dim id = _txtId.Text.Trim()
        Dim result As SupportAuthResult
        ' The Finally block restores the cursor even if Authenticate throws; the exception itself
        ' still leaves the click handler.
        Cursor.Current = Cursors.WaitCursor
        Try
            result = SupportAuthService.Authenticate(id, _txtPassword.Text)
        Finally
            Cursor.Current = Cursors.Default
        End Try

        ' On failure the form stays open with the id kept and the password selected, so typing
        ' replaces it.
        If Not result.Success Then
            MessageBox.Show(result.ErrorMessage, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            _txtPassword.SelectAll()
            _txtPassword.Select()
            Return
        End If

        ' The id is remembered only after a successful login. The session is filled before the
        ' main window opens, so it is already set when that window starts.
        SupportClientSettings.SetLastUserId(id)
        AppSession.SignIn(result)
        ' 메인 창이 먼저 MainForm 이 되어야 이 창을 닫아도 프로그램이 끝나지 않습니다.
        My.Application.OpenMainAfterLogin()
        Close()
    End Sub

End Class
