Namespace Shell.Dialogs
Partial Class fmAttendanceUsageList
    Inherits Form

    Private ReadOnly _lblHead As New Label()
    Private ReadOnly _lblSum As New Label()
    Private ReadOnly _grid As New C1.Win.C1FlexGrid.C1FlexGrid()
    Private ReadOnly _btnClose As New Button()

End Class
End Namespace
