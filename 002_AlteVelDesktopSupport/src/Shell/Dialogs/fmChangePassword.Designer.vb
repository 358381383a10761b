Namespace Shell.Dialogs
Partial Class fmChangePassword
    Inherits Form

    Private ReadOnly _lblAccount As New Label()
    Private ReadOnly _txtCurrent As New TextBox()
    Private ReadOnly _txtNew1 As New TextBox()
    Private ReadOnly _txtNew2 As New TextBox()
    Private ReadOnly _btnSave As New Button()
    Private ReadOnly _btnCancel As New Button()

End Class
End Namespace
