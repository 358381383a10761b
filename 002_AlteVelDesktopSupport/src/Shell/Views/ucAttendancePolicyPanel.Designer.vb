Namespace Shell.Views
Partial Class ucAttendancePolicyPanel
    Inherits System.Windows.Forms.UserControl

    Private ReadOnly _cboWeek As New ComboBox
    Private ReadOnly _numDays As New NumericUpDown
    Private ReadOnly _dtEff As New DateTimePicker
    Private ReadOnly _dtWorkIn As New DateTimePicker
    Private ReadOnly _dtWorkOut As New DateTimePicker
    Private ReadOnly _dtLunchIn As New DateTimePicker
    Private ReadOnly _dtLunchOut As New DateTimePicker
    Private ReadOnly _txtNote As New TextBox
    Private ReadOnly _gridFrac As New C1.Win.C1FlexGrid.C1FlexGrid
    Private ReadOnly _gridGrant As New C1.Win.C1FlexGrid.C1FlexGrid
    Private ReadOnly _btnSave As New Button
    Private ReadOnly _btnReload As New Button
    Private ReadOnly _lblStatus As New Label
    Private ReadOnly _tips As New ToolTip

End Class
End Namespace
