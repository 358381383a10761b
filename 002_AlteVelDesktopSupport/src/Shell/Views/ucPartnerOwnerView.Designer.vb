Imports C1.Win.C1FlexGrid

Namespace Shell.Views
    Partial Class ucPartnerOwnerView
        Inherits UserControl

        Private ReadOnly _grid As New C1FlexGrid()
        Private ReadOnly _histGrid As New C1FlexGrid()
        Private ReadOnly _chkExcludeStop As New CheckBox()
        Private ReadOnly _txtQuick As New TextBox()
        Private ReadOnly _txtErpCode As New TextBox()
        Private ReadOnly _txtName As New TextBox()
        Private ReadOnly _txtErpOwnerHint As New TextBox()
        Private ReadOnly _cboOwner As New ComboBox()
        Private ReadOnly _txtOwnerCode As New TextBox()
        Private ReadOnly _dtpStart As New DateTimePicker()
        Private ReadOnly _txtNote As New TextBox()
        Private ReadOnly _btnAssign As New Button()
        Private ReadOnly _btnClear As New Button()
        Private ReadOnly _btnReload As New Button()
        Private ReadOnly _lblStatus As New Label()
        Private ReadOnly _tips As New ToolTip()

    End Class
End Namespace
