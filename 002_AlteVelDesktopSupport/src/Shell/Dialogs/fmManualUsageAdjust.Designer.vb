Namespace Shell.Dialogs

    Partial Class fmManualUsageAdjust
        Inherits Form

        Private ReadOnly _lblHead As New Label()
        Private ReadOnly _lblRemain As New Label()
        Private ReadOnly _grid As New C1.Win.C1FlexGrid.C1FlexGrid()
        Private ReadOnly _dtUsage As New DateTimePicker()
        Private ReadOnly _cboType As New ComboBox()
        Private ReadOnly _numDays As New NumericUpDown()
        Private ReadOnly _txtNote As New TextBox()
        Private ReadOnly _btnAdd As New Button()
        Private ReadOnly _btnDelete As New Button()
        Private ReadOnly _btnClose As New Button()
        Private ReadOnly _lblHint As New Label()

    End Class

End Namespace
