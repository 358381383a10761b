Namespace Shell.Views

    Partial Class ucOrganizationMasterView
        Inherits UserControl

        Private ReadOnly _grid As New C1.Win.C1FlexGrid.C1FlexGrid()
        Private ReadOnly _chkHideInactive As New CheckBox()
        Private ReadOnly _txtCode As New TextBox()
        Private ReadOnly _txtName As New TextBox()
        Private ReadOnly _cboParent As New ComboBox()
        Private ReadOnly _numSort As New NumericUpDown()
        Private ReadOnly _chkActive As New CheckBox()
        Private ReadOnly _btnNew As New Button()
        Private ReadOnly _btnSave As New Button()
        Private ReadOnly _btnReload As New Button()
        Private ReadOnly _lblStatus As New Label()
        Private ReadOnly _tips As New ToolTip()

    End Class

End Namespace
