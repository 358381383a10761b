Imports C1.Win.C1FlexGrid

Namespace Shell.Views
Partial Class ucAttendanceStatusMonthView
    Inherits UserControl

    Private ReadOnly _lblTitle As New Label()
    Private ReadOnly _lblYear As New Label()
    Private ReadOnly _btnYearPrev As New Button()
    Private ReadOnly _btnYearNext As New Button()
    Private ReadOnly _lblMonth As New Label()
    Private ReadOnly _btnMonthPrev As New Button()
    Private ReadOnly _btnMonthNext As New Button()
    Private ReadOnly _btnThisMonth As New Button()
    Private ReadOnly _btnReload As New Button()
    Private ReadOnly _btnFontMinus As New Button()
    Private ReadOnly _btnFontPlus As New Button()
    Private ReadOnly _btnPrint As New Button()
    Private ReadOnly _btnExport As New Button()
    Private ReadOnly _lblHint As New Label()
    Private ReadOnly _lblStatus As New Label()
    Private ReadOnly _grid As New C1FlexGrid()

End Class
End Namespace
