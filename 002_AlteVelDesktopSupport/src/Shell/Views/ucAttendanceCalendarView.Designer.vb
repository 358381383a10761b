Namespace Shell.Views
    Partial Class ucAttendanceCalendarView
        Inherits System.Windows.Forms.UserControl

        Private ReadOnly _cboYear As New System.Windows.Forms.ComboBox()
        Private ReadOnly _cboMonth As New System.Windows.Forms.ComboBox()
        Private ReadOnly _btnPrev As New System.Windows.Forms.Button()
        Private ReadOnly _btnNext As New System.Windows.Forms.Button()
        Private ReadOnly _btnToday As New System.Windows.Forms.Button()
        Private ReadOnly _btnReload As New System.Windows.Forms.Button()
        Private ReadOnly _rbGrid As New System.Windows.Forms.RadioButton()
        Private ReadOnly _rbList As New System.Windows.Forms.RadioButton()
        Private ReadOnly _btnNameFontMinus As New System.Windows.Forms.Button()
        Private ReadOnly _btnNameFontPlus As New System.Windows.Forms.Button()

        Private ReadOnly _bodyHost As New System.Windows.Forms.Panel()
        Private ReadOnly _grid As New C1.Win.C1FlexGrid.C1FlexGrid()
        Private ReadOnly _monthHost As New System.Windows.Forms.Panel()
        Private ReadOnly _weekHeader As New System.Windows.Forms.TableLayoutPanel()
        Private ReadOnly _monthCells As New System.Windows.Forms.TableLayoutPanel()
        Private ReadOnly _gridDetail As New C1.Win.C1FlexGrid.C1FlexGrid()
        Private ReadOnly _lblDetailTitle As New System.Windows.Forms.Label()
        Private ReadOnly _lblStatus As New System.Windows.Forms.Label()
        Private ReadOnly _tips As New System.Windows.Forms.ToolTip()

    End Class
End Namespace
