Imports C1.Win.C1FlexGrid

Namespace Shell.Dialogs
Partial Class fmSalesClientSearch
    Inherits Form

    Private ReadOnly _txtKey As New TextBox()
    Private ReadOnly _btnFind As New Button()
    Private ReadOnly _btnSelect As New Button()
    Private ReadOnly _btnCancel As New Button()
    Private ReadOnly _grid As New C1FlexGrid()
    Private ReadOnly _lblStatus As New Label()

End Class
End Namespace
