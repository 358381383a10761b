''' <summary>
''' Lets the user view and change the database host and port that are stored in the registry under
''' the application's key. Load reads both values into the form, and Save trims them and writes them
''' back, then closes the form. Save refuses a blank path and keeps the form open. Two clickable
''' labels fill in preset hosts and move focus to Save, so the choice is only stored when Save is
''' pressed.
''' </summary>
Public Class fmChangeDbPath

    Private Sub fmChangeDbPath_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtChangeDbPath.Focus()
    End Sub

    Private Sub fmChangeDbPath_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    Private Sub fmChangeDbPath_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' If no path is stored, the label shows "None", and that text is also copied into the
        ' editable box.
        lblCurrentDbPath.Text = Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "DATABASEPATH", "None")
        txtChangeDbPath.Text = lblCurrentDbPath.Text

        txtChangeDbPort.Text = Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "DATABASEPORT", "")

        txtChangeDbPath.Focus()
        txtChangeDbPath.SelectAll()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If Trim(txtChangeDbPath.Text) = "" Then
            MessageBox.Show("경로를 입력하세요.", "필수입력오류", MessageBoxButtons.OK)
        Else
            Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "DATABASEPATH", Trim(txtChangeDbPath.Text))
            ' The port is written even when it is blank, so any earlier value is replaced with an
            ' empty string.
            Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "DATABASEPORT", Trim(txtChangeDbPort.Text))
            Me.Close()
        End If
    End Sub

    Private Sub lblTestServer_Click(sender As Object, e As EventArgs) Handles lblTestServer.Click
        txtChangeDbPath.Text = "localhost"
        txtChangeDbPort.Text = ""
        btnSave.Focus()
    End Sub

    Private Sub lblVeltafen21Server_Click(sender As Object, e As EventArgs) Handles lblVeltafen21Server.Click
        ' Unlike the localhost preset, this leaves the port box unchanged.
        txtChangeDbPath.Text = "remote-db.example"
        btnSave.Focus()
    End Sub
End Class
