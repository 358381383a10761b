Partial Class fmLogin
    Inherits Form

    Private ReadOnly _txtId As New TextBox()
    Private ReadOnly _txtPassword As New TextBox()
    Private ReadOnly _btnLogin As New Button()
    Private ReadOnly _btnClose As New Button()

End Class
