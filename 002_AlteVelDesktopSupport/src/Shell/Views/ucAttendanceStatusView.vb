' Hosts a monthly and a yearly attendance view as two tabs that fill the control. The yearly view
' is not loaded when the control is built; it loads when its tab is selected, using the year
' currently shown in the monthly view.
Imports System.Windows.Forms

Namespace Shell.Views
    ''' <summary>
    ''' 근태 현황 컨테이너 — 두 개의 탭(월간 연차 / 연간 연차) 을 호스트.
    ''' </summary>
    Public Class ucAttendanceStatusView
        Inherits UserControl

        Private ReadOnly _tabs As New TabControl
        Private ReadOnly _pageMonth As New TabPage
        Private ReadOnly _pageYear As New TabPage
        Private ReadOnly _monthView As ucAttendanceStatusMonthView
        Private ReadOnly _yearView As ucAttendanceStatusYearView
        ''' <summary>
        ''' Set once the yearly view has been loaded and never cleared, so later tab switches reload
        ''' only when the years differ.
        ''' </summary>
        Private _yearLoaded As Boolean

        Public Sub New()
            SuspendLayout()
            Dock = DockStyle.Fill
            Font = New Font("맑은 고딕", 10.5F)
            BackColor = Color.White
            Padding = New Padding(4)

            _monthView = New ucAttendanceStatusMonthView With {.Dock = DockStyle.Fill}
            _yearView = New ucAttendanceStatusYearView With {.Dock = DockStyle.Fill}

            _pageMonth.Text = "월간 연차 현황"
            _pageMonth.Padding = New Padding(0)
            _pageMonth.Controls.Add(_monthView)

            _pageYear.Text = "연간 연차 현황"
            _pageYear.Padding = New Padding(0)
            _pageYear.Controls.Add(_yearView)

            _tabs.Dock = DockStyle.Fill
            _tabs.Font = New Font("맑은 고딕", 10.0F)
            _tabs.TabPages.Add(_pageMonth)
            _tabs.TabPages.Add(_pageYear)
            ' Selecting either tab raises this handler, but it acts only when the yearly tab
            ' becomes selected.
            AddHandler _tabs.SelectedIndexChanged, AddressOf OnTabSelected
            Controls.Add(_tabs)
            ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' 연도 탭을 처음 열거나, 월간 탭에서 바뀐 연도가 다른 경우 동기화 후 로드.
        ''' </summary>
        Private Sub OnTabSelected(sender As Object, e As EventArgs)
            If _tabs.SelectedTab Is _pageYear Then
                ' For example, if the monthly view shows 2024 and the yearly view last loaded
                ' 2023, it reloads with 2024. If both already show 2024, nothing is reloaded.
                If Not _yearLoaded OrElse _yearView.CurrentYear <> _monthView.CurrentYear Then
                    _yearView.SetYearAndReload(_monthView.CurrentYear)
                    _yearLoaded = True
                End If
            End If
        End Sub
    End Class
End Namespace
