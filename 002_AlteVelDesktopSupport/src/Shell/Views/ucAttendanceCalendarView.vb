' Shows one month of leave usage read-only, either as a 7×6 calendar of day cells or as a grid
' with one row per day, with a detail grid on the right for the selected day. Reload does the
' work. It reads the year and month from the combo boxes and loads the company's work and lunch
' hours. It then fetches the month's usage rows for the user's permission scope and groups them
' into per-day buckets keyed by day of month. Finally it rebinds both bodies and the detail pane.
' Navigation controls change the combo selections under _loadingGuard so that each move reloads
' once. Day cells carry a DayCellState tag, which clicks and highlighting use to find the cell's
' day and base colour. The nested usage lines read the owner's work and lunch hours whenever they
' format text.
Imports System.Globalization
Imports System.Runtime.InteropServices
Imports AlteVel.DesktopSupport.Attendance
Imports AlteVel.DesktopSupport.Attendance.Print
Imports AlteVel.DesktopSupport.Core
Imports AlteVel.DesktopSupport.Shell.Ui
Imports AlteVel.DesktopSupport.Utils

Namespace Shell.Views

    ''' <summary>연차 달력 — 두 가지 보기
    ''' (1) <see cref="ViewMode.MonthGrid"/> : 사각 7×6 일자 격자. 칸에 그날 사용자 이름을 목록으로 표시하며,
    '''     클릭하면 오른쪽 패널에 해당 일자 상세(조직·이름·종류·기간·원장·시각)가 펼쳐진다.
    ''' (2) <see cref="ViewMode.DayList"/> : 일자별 한 줄 목록.
    ''' 양쪽 모두 편집은 허용하지 않고 <c>연차 사용</c>/<c>연차 부여</c> 탭에서 진행.
    ''' </summary>
    Public Partial Class ucAttendanceCalendarView
        Inherits UserControl

        ''' <summary>
        ''' Chooses which body is visible, _monthHost or _grid. Reload binds both bodies every time,
        ''' so switching mode only changes visibility and then reloads.
        ''' </summary>
        Private Enum ViewMode
            MonthGrid
            DayList
        End Enum

        ''' <summary>
        ''' True while the code itself sets the year and month combos. Reload, OnViewModeChanged,
        ''' OnYearMonthComboChanged and the list row handler all return early while it is set, so
        ''' changing both combos together triggers one reload instead of two.
        ''' </summary>
        Private _loadingGuard As Boolean
        Private _mode As ViewMode = ViewMode.MonthGrid
        ''' <summary>
        ''' Key is the day of month. Only days with at least one usage row, including cancelled
        ''' rows, have an entry. Reload replaces the whole dictionary each time.
        ''' </summary>
        Private _byDay As Dictionary(Of Integer, DayBucket) ' 현재 달의 일별 사용 묶음
        ''' <summary>
        ''' _year and _month are copied from the combos at the start of Reload. The binding, detail
        ''' and default-day code build dates from these copies, not from the combos.
        ''' </summary>
        Private _year As Integer
        Private _month As Integer
        ''' <summary>
        ''' Counts every loaded row, cancelled ones included, for the status line.
        ''' </summary>
        Private _usageRows As Integer
        ''' <summary>
        ''' Day whose detail was last shown. It is 0 until the first detail is shown. Reload keeps
        ''' it when it fits the new month and otherwise falls back to PreferDefaultDay.
        ''' </summary>
        Private _selectedDay As Integer

        ''' <summary>셀 내 이름 목록 글꼴 기준(pt). +1pt/−1pt 조절 범위 ±5pt.</summary>
        Private Const BaseNameFontPt As Single = 10.0F
        ''' <summary>
        ''' With the 10pt base, the name-list font can range from 5pt to 15pt.
        ''' </summary>
        Private Const NameFontDeltaMax As Integer = 5
        ''' <summary>기준 글꼴 대비 증감(pt), −5~+5. <see cref="SupportClientSettings"/> 에 저장.</summary>
        Private _nameFontDelta As Integer
        ''' <summary>
        ''' One Font instance shared by every cell's name list. EnsureNameListFont creates it
        ''' lazily, and ApplyNameListFonts swaps it and disposes the old one.
        ''' </summary>
        Private _nameListFont As Font
        ''' <summary>
        ''' These four defaults apply until Reload overwrites them ByRef from the company policy.
        ''' Usage lines read them to clip request times and to format day amounts.
        ''' </summary>
        Private _workStart As TimeSpan = TimeSpan.FromHours(9)
        Private _workEnd As TimeSpan = TimeSpan.FromHours(18)
        Private _lunchStart As TimeSpan = New TimeSpan(12, 30, 0)
        Private _lunchEnd As TimeSpan = New TimeSpan(13, 30, 0)

        ''' <summary>
        ''' Target width of the detail pane; tryFit gives the calendar whatever width remains.
        ''' </summary>
        Private Const DetailPanelWidth As Integer = 320
        ''' <summary>선택 셀 배경.</summary>
        Private Shared ReadOnly SelectedCellBack As Color = Color.FromArgb(232, 226, 225)
        ''' <summary>오늘 칸 — 주말 옅은 회색/주중 흰 배경에 묻히지 않도록 노란색 계열로 구분.</summary>
        Private Shared ReadOnly TodayCellBack As Color = Color.FromArgb(255, 249, 196)
        ''' <summary>오늘 셀을 클릭해 선택한 경우 — 오늘 색보다 조금 더 진해 투-단계 하이라이트.</summary>
        Private Shared ReadOnly TodaySelectedCellBack As Color = Color.FromArgb(255, 243, 160)

        ''' <summary>
        ''' The build order matters. The font delta is read before the toolbar and the month cells
        ''' are created, because both use it. The view mode is applied before the first load. A
        ''' second reload is queued for after layout, once cell sizes are real.
        ''' </summary>
        Public Sub New()
            MyBase.New
            SuspendLayout()
            Dock = DockStyle.Fill
            BackColor = Color.White
            Font = New Font("맑은 고딕", 9.0F)

            _tips.AutoPopDelay = 15000
            _tips.InitialDelay = 400

            ' Must run before BuildToolbar, which sets button state from it, and before
            ' BuildMonthGrid, whose cells create the shared font from it. Clamping keeps a stored
            ' value outside ±5 from being used.
            _nameFontDelta = ClampNameFontDelta(SupportClientSettings.GetCalendarNameFontDelta())

            ' Three rows: a 36px toolbar, the calendar/detail split taking all remaining height,
            ' and a 28px status line.
            Dim root As New TableLayoutPanel With {
                .Dock = DockStyle.Fill, .ColumnCount = 1, .RowCount = 3, .Padding = New Padding(10)}
            root.RowStyles.Add(New RowStyle(SizeType.Absolute, 36.0F))
            root.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0F))
            root.RowStyles.Add(New RowStyle(SizeType.Absolute, 28.0F))
            root.Controls.Add(BuildToolbar(), 0, 0)

            _bodyHost.Dock = DockStyle.Fill
            BuildListGrid()
            BuildMonthGrid()
            ' Both bodies sit in the same host. ApplyViewMode hides one and brings the other to
            ' the front.
            _bodyHost.Controls.Add(_monthHost)
            _bodyHost.Controls.Add(_grid)

            Dim split As SplitContainer = CreateCalendarDetailSplit(_bodyHost, BuildDetailPanel())
            root.Controls.Add(split, 0, 1)

            _lblStatus.Dock = DockStyle.Fill
            _lblStatus.ForeColor = Color.DimGray
            _lblStatus.TextAlign = ContentAlignment.MiddleLeft
            root.Controls.Add(_lblStatus, 0, 2)

            Controls.Add(root)
            ResumeLayout(False)

            ' Runs before any data is loaded, so only the body for the default MonthGrid mode is
            ' visible from the start.
            ApplyViewMode()

            ' The guard stops the combo handler from calling FocusDayOneAndReload, which would
            ' force day 1. With _selectedDay still 0, Reload then picks PreferDefaultDay, which
            ' for the current month is today.
            _loadingGuard = True
            Try
                Dim now As DateTime = DateTime.Today
                _cboYear.SelectedItem = now.Year
                _cboMonth.SelectedItem = now.Month
            Finally
                _loadingGuard = False
            End Try
            ' This first load can run before the control has a handle or its final size. The
            ' reload scheduled next repeats it once layout has settled.
            Reload()

            ScheduleReloadAfterLayout()
        End Sub

        ''' <summary>
        ''' Queues a Reload through BeginInvoke so that it runs after pending layout messages.
        ''' BeginInvoke needs a window handle, so without one the call waits for HandleCreated. That
        ''' handler removes itself so it fires only once. The IsDisposed check covers a control
        ''' closed before the queued call runs.
        ''' </summary>
        Private Sub ScheduleReloadAfterLayout()
            Dim act As Action =
                Sub()
                    If Not IsDisposed Then Reload()
                End Sub
            If IsHandleCreated Then
                BeginInvoke(act)
            Else
                ' 셀·목록·상세 열 너비가 레이아웃 확정 후 잡히도록 한 번 더 채움
                Dim onHandle As EventHandler = Nothing
                onHandle = Sub(sender As Object, e As EventArgs)
                               RemoveHandler HandleCreated, onHandle
                               BeginInvoke(act)
                           End Sub
                AddHandler HandleCreated, onHandle
            End If
        End Sub

        ''' <summary>
        ''' Thirteen columns: twelve fixed widths for the controls placed in columns 0 to 11, and a
        ''' final percent column that absorbs leftover width.
        ''' </summary>
        Private Function BuildToolbar() As Control
            Dim bar As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 13, .RowCount = 1}
            bar.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 90.0F))
            bar.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 64.0F))
            bar.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 52.0F))
            bar.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 40.0F))
            bar.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 40.0F))
            bar.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 52.0F))
            bar.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 72.0F))
            bar.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 72.0F))
            bar.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 56.0F))
            bar.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 56.0F))
            bar.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 32.0F))
            bar.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 32.0F))
            bar.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0F))

            Dim lblTitle As New Label With {.Dock = DockStyle.Fill, .Text = "연차 달력", .Font = New Font("맑은 고딕", 12.0F, FontStyle.Bold), .TextAlign = ContentAlignment.MiddleLeft}
            _tips.SetToolTip(lblTitle, "월간 연차 사용을 봅니다. 편집은 「연차 사용」에서 합니다.")

            _cboYear.DropDownStyle = ComboBoxStyle.DropDownList
            _cboYear.Dock = DockStyle.Fill
            Dim lblView As Label
            ' Items are boxed Integers, so assigning an Integer to SelectedItem matches by value.
            ' The 2000–2100 range is the same bound that ShiftMonth and EnsureYearInCombo check.
            For y As Integer = 2000 To 2100
                _cboYear.Items.Add(y)
            Next
            ' Both combos share this handler. Any user change resets the selection to day 1 and
            ' reloads.
            AddHandler _cboYear.SelectedIndexChanged, AddressOf OnYearMonthComboChanged
            _tips.SetToolTip(_cboYear, "표시할 연도(2000~2100). ◀ ▶ 로 월을 넘기면 연도도 함께 바뀝니다.")

            _cboMonth.DropDownStyle = ComboBoxStyle.DropDownList
            _cboMonth.Dock = DockStyle.Fill
            For m As Integer = 1 To 12
                _cboMonth.Items.Add(m)
            Next
            AddHandler _cboMonth.SelectedIndexChanged, AddressOf OnYearMonthComboChanged

            _btnPrev.Text = "◀"
            _btnPrev.Dock = DockStyle.Fill
            AddHandler _btnPrev.Click, Sub() ShiftMonth(-1)
            _btnNext.Text = "▶"
            _btnNext.Dock = DockStyle.Fill
            AddHandler _btnNext.Click, Sub() ShiftMonth(1)

            _btnToday.Text = "오늘"
            _btnToday.Dock = DockStyle.Fill
            AddHandler _btnToday.Click, AddressOf GoToToday
            _tips.SetToolTip(_btnToday, "오늘 날짜의 연·월로 이동하고 해당 일을 선택합니다.")

            _btnReload.Text = "새로고침"
            _btnReload.Dock = DockStyle.Fill
            AddHandler _btnReload.Click, Sub() Reload()

            lblView = New Label With {.Dock = DockStyle.Fill, .Text = "보기 형태", .TextAlign = ContentAlignment.MiddleRight}
            _rbGrid.Text = "격자"
            _rbGrid.AutoSize = True
            _rbGrid.Dock = DockStyle.Fill
            ' Checked is set before the CheckedChanged handler is attached, so construction does
            ' not trigger a mode change or a reload.
            _rbGrid.Checked = True
            AddHandler _rbGrid.CheckedChanged, AddressOf OnViewModeChanged
            _rbList.Text = "목록"
            _rbList.AutoSize = True
            _rbList.Dock = DockStyle.Fill
            AddHandler _rbList.CheckedChanged, AddressOf OnViewModeChanged
            _tips.SetToolTip(_rbGrid, "월 격자(일~토). 칸을 클릭하면 아래 상세가 바뀝니다.")
            _tips.SetToolTip(_rbList, "일자별 목록. 해당 월의 모든 날을 표시합니다.")

            _btnNameFontMinus.Text = "−"
            _btnNameFontMinus.Dock = DockStyle.Fill
            _btnNameFontMinus.Margin = New Padding(4, 2, 0, 2)
            ' Each click moves the name font by one point; ChangeNameFontDelta clamps the result
            ' and persists it.
            AddHandler _btnNameFontMinus.Click, Sub() ChangeNameFontDelta(-1)
            _btnNameFontPlus.Text = "+"
            _btnNameFontPlus.Dock = DockStyle.Fill
            _btnNameFontPlus.Margin = New Padding(0, 2, 2, 2)
            AddHandler _btnNameFontPlus.Click, Sub() ChangeNameFontDelta(1)
            ' Sets the initial enabled state and tooltips from the delta loaded in the
            ' constructor.
            UpdateNameFontButtons()

            bar.Controls.Add(lblTitle, 0, 0)
            bar.Controls.Add(_cboYear, 1, 0)
            bar.Controls.Add(_cboMonth, 2, 0)
            bar.Controls.Add(_btnPrev, 3, 0)
            bar.Controls.Add(_btnNext, 4, 0)
            bar.Controls.Add(_btnToday, 5, 0)
            bar.Controls.Add(_btnReload, 6, 0)
            bar.Controls.Add(lblView, 7, 0)
            bar.Controls.Add(_rbGrid, 8, 0)
            bar.Controls.Add(_rbList, 9, 0)
            bar.Controls.Add(_btnNameFontMinus, 10, 0)
            bar.Controls.Add(_btnNameFontPlus, 11, 0)
            Return bar
        End Function

        ''' <summary>현재 이름 목록 글꼴 크기(pt) — 기준 + 증감.</summary>
        Private Function CurrentNameFontPt() As Single
            ' For example, a delta of −2 gives 8pt and a delta of +5 gives 15pt.
            Return BaseNameFontPt + _nameFontDelta
        End Function

        ''' <summary>
        ''' CreateDayCell calls this for each of the 42 cells, so all name lists share one Font.
        ''' ApplyNameListFonts depends on that sharing when it disposes the previous font.
        ''' </summary>
        Private Function EnsureNameListFont() As Font
            If _nameListFont Is Nothing Then
                _nameListFont = New Font("맑은 고딕", CurrentNameFontPt())
            End If
            Return _nameListFont
        End Function

        ''' <summary>
        ''' For example, 7 becomes 5, −9 becomes −5, and 3 is unchanged.
        ''' </summary>
        Private Shared Function ClampNameFontDelta(ByVal delta As Integer) As Integer
            If delta < -NameFontDeltaMax Then Return -NameFontDeltaMax
            If delta > NameFontDeltaMax Then Return NameFontDeltaMax
            Return delta
        End Function

        ''' <summary>
        ''' At a limit the clamped value equals the current one. For example, pressing + at +5
        ''' returns without rebuilding fonts or saving. The fonts are applied before the buttons are
        ''' updated because the tooltip text reads the new size. The setting is saved last.
        ''' </summary>
        Private Sub ChangeNameFontDelta(ByVal stepDelta As Integer)
            Dim nd As Integer = ClampNameFontDelta(_nameFontDelta + stepDelta)
            If nd = _nameFontDelta Then Return
            _nameFontDelta = nd
            ApplyNameListFonts()
            UpdateNameFontButtons()
            SupportClientSettings.SetCalendarNameFontDelta(_nameFontDelta)
        End Sub

        ''' <summary>
        ''' Each button is disabled at its own limit. The {0:0.#} format shows 11pt as "11" and
        ''' would show a fractional size such as 10.5 with one decimal.
        ''' </summary>
        Private Sub UpdateNameFontButtons()
            _btnNameFontMinus.Enabled = _nameFontDelta > -NameFontDeltaMax
            _btnNameFontPlus.Enabled = _nameFontDelta < NameFontDeltaMax
            Dim txt As String = String.Format(CultureInfo.InvariantCulture, "격자 칸 이름 글자 크기 {0:0.#}pt (기준 {1:0.#}pt, ±{2}pt)",
                CurrentNameFontPt(), BaseNameFontPt, NameFontDeltaMax)
            _tips.SetToolTip(_btnNameFontMinus, txt & " · −1pt")
            _tips.SetToolTip(_btnNameFontPlus, txt & " · +1pt")
        End Sub

        ''' <summary>월 격자의 일자별 이름 목록 글꼴과 행 높이 반영(연도·월 변경 없음).</summary>
        Private Sub ApplyNameListFonts()
            ' The new font is attached to every list before the old one is disposed, because all
            ' lists share that single instance. The item height uses the same ceil(height)+1
            ' formula as CreateDayCell.
            Dim pt As Single = CurrentNameFontPt()
            Dim newFont As New Font("맑은 고딕", pt)
            Dim lh As Integer = CInt(Math.Ceiling(newFont.GetHeight())) + 1
            Dim oldFont As Font = _nameListFont
            _nameListFont = newFont
            ' Non-panel children, and cells missing their named day or body parts, are skipped.
            For Each ctrl As Control In _monthCells.Controls
                Dim cell As Panel = TryCast(ctrl, Panel)
                If cell Is Nothing Then Continue For
                Dim dayLbl As Label = Nothing
                Dim nameList As ListBox = Nothing
                If Not FindDayParts(cell, dayLbl, nameList) Then Continue For
                nameList.Font = _nameListFont
                nameList.ItemHeight = lh
                nameList.Invalidate()
                ' A new item height changes how many lines fit, so the up/down arrows are
                ' recomputed.
                SyncDayListScrollNav(nameList)
            Next
            If oldFont IsNot Nothing Then oldFont.Dispose()
        End Sub

#Region " (2) 목록 그리드(기존 방식) "

        ''' <summary>
        ''' AfterRowColChange drives the detail pane in list mode; the grid's general look comes
        ''' from the shared list defaults.
        ''' </summary>
        Private Sub BuildListGrid()
            SupportFlexGrid.ApplyListDefaults(_grid)
            _grid.Dock = DockStyle.Fill
            AddHandler _grid.AfterRowColChange, AddressOf OnListAfterRowColChange
            _tips.SetToolTip(_grid, "일자별 사용 목록입니다. 행을 선택하면 아래 상세가 바뀝니다.")
        End Sub

        ''' <summary>달력과 일자 상세를 좌우로 나란히 배치한다.</summary>
        Private Function CreateCalendarDetailSplit(ByVal calendarBody As Control, ByVal detail As Control) As SplitContainer
            ' Panel2 is the fixed panel, so resizing the window changes only the calendar's width.
            ' Minimum sizes start at 25 and are raised to 360/240 only once the split is at least
            ' 600px wide. Any exception from those setters or from SplitterDistance is swallowed,
            ' and the next size change tries again.
            Dim split As New SplitContainer With {
                .Dock = DockStyle.Fill,
                .Orientation = Orientation.Vertical,
                .FixedPanel = FixedPanel.Panel2,
                .SplitterWidth = 6,
                .Panel1MinSize = 25,
                .Panel2MinSize = 25,
                .Padding = New Padding(0),
                .Margin = New Padding(0)
            }
            SupportMasterSplit.StyleVertical(split)
            calendarBody.Dock = DockStyle.Fill
            detail.Dock = DockStyle.Fill
            split.Panel1.Controls.Add(calendarBody)
            split.Panel2.Controls.Add(detail)

            ' Captured by the lambda, so the splitter distance is set at most once. Later size
            ' changes only reassert the minimum sizes and leave a user-dragged splitter where it
            ' is.
            Dim fitted As Boolean = False
            Dim tryFit As Action =
                Sub()
                    If split.IsDisposed OrElse Not split.IsHandleCreated Then Return
                    Dim w As Integer = split.Width - split.SplitterWidth
                    Dim minB As Integer = 600
                    If w < minB Then Return
                    Try
                        If split.Panel1MinSize <> 360 Then split.Panel1MinSize = 360
                        If split.Panel2MinSize <> 240 Then split.Panel2MinSize = 240
                        If Not fitted Then
                            ' Clamping example: w=1000 gives max(360, 680)=680, then min(680,
                            ' 760)=680, so the detail pane gets 320. w=620 gives max(360,
                            ' 300)=360, then min(360, 380)=360, so the detail pane gets 260.
                            Dim d As Integer = Math.Max(360, w - DetailPanelWidth)
                            d = Math.Min(d, w - 240)
                            d = Math.Max(360, d)
                            split.SplitterDistance = d
                            fitted = True
                            ' 디자인 창에서 크게 생성된 뒤 실행 창 너비에 맞춰 셀·이름 열을 다시 나눈다.
                            If Me._byDay IsNot Nothing AndAlso Not Me._loadingGuard Then
                                Me.BindMonthGrid(Me._byDay, DateTime.DaysInMonth(Me._year, Me._month))
                                Me.HighlightSelectedCell(Me._selectedDay)
                            End If
                        End If
                    Catch
                        ' 초기 열 폭·창 최소 크기에 맞지 않을 수 있음 — 다음 크기 변경에서 다시 시도
                    End Try
                End Sub
            ' Both events call the same attempt; the first call with a wide enough split does the
            ' one-time fit.
            AddHandler split.HandleCreated, Sub() tryFit()
            AddHandler split.SizeChanged, Sub() tryFit()

            Return split
        End Function

        ''' <summary>월 격자 — 헤더·본문 열 폭(주말 좁게).</summary>
        Private Shared Sub ApplyWeekColumnStyles(ByVal table As TableLayoutPanel)
            ' Two 8% columns plus five 16.8% columns sum to 100%, so Sunday (column 0) and
            ' Saturday (column 6) are narrower. The header and the body use the same styles so
            ' their columns line up.
            table.ColumnStyles.Clear()
            For c As Integer = 0 To 6
                If c = 0 OrElse c = 6 Then
                    table.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 8.0F))
                Else
                    table.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 16.8F))
                End If
            Next
        End Sub

        ''' <summary>
        ''' The 42 cells are created once and reused for every month; BindMonthGrid only rewrites
        ''' their contents and colours.
        ''' </summary>
        Private Sub BuildMonthGrid()
            _monthHost.Dock = DockStyle.Fill
            _monthHost.BackColor = Color.White
            Dim weekHostLayout As New TableLayoutPanel With {
                .Dock = DockStyle.Fill, .ColumnCount = 1, .RowCount = 2, .Padding = New Padding(0)}
            weekHostLayout.RowStyles.Add(New RowStyle(SizeType.Absolute, 32.0F))
            weekHostLayout.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0F))

            _weekHeader.Dock = DockStyle.Fill
            _weekHeader.ColumnCount = 7
            _weekHeader.RowCount = 1
            _weekHeader.Margin = New Padding(0)
            ApplyWeekColumnStyles(_weekHeader)

            ' Column index equals the DayOfWeek value (Sunday=0). BindMonthGrid's day offset
            ' relies on this.
            Dim wNames() As String = New String() {"일", "월", "화", "수", "목", "금", "토"}
            For i As Integer = 0 To 6
                Dim l As New Label() With {
                    .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter,
                    .Text = wNames(i), .Font = New Font("맑은 고딕", 13.5F, FontStyle.Bold),
                    .Margin = New Padding(1)}
                If i = 0 Then l.ForeColor = Color.Firebrick
                If i = 6 Then l.ForeColor = Color.SteelBlue
                _weekHeader.Controls.Add(l, i, 0)
            Next

            _monthCells.Dock = DockStyle.Fill
            _monthCells.ColumnCount = 7
            _monthCells.RowCount = 6
            _monthCells.Margin = New Padding(0)
            ApplyWeekColumnStyles(_monthCells)
            For r As Integer = 0 To 5
                ' Six equal rows always suffice. The worst case is a 31-day month starting on
                ' Saturday, which needs 6+31=37 cells, or six rows.
                _monthCells.RowStyles.Add(New RowStyle(SizeType.Percent, 16.666666F))
                For c As Integer = 0 To 6
                    Dim cell As Panel = CreateDayCell()
                    _monthCells.Controls.Add(cell, c, r)
                Next
            Next

            weekHostLayout.Controls.Add(_weekHeader, 0, 0)
            weekHostLayout.Controls.Add(_monthCells, 0, 1)

            _monthHost.Controls.Add(weekHostLayout)
            _tips.SetToolTip(_monthHost, "칸 또는 안쪽 글을 클릭하면 그날 사용 상세가 오른쪽에 표시됩니다.")
        End Sub

        ''' <summary>월 격자 한 칸 — [ 일자 | 이름 목록 | 스크롤 ]. 목록은 항목당 한 줄(「· …」)이며 가로로는 생략.</summary>
        Private Function CreateDayCell() As Panel
            ' The child controls are named layout, day, body, scrollNav, up and down.
            ' FindDayParts, ApplyCellBack, SyncDayListScrollNav and FindDayListFromScrollButton
            ' look them up by these names, so renaming one breaks those lookups.
            Dim pnl As New Panel With {
                .Dock = DockStyle.Fill,
                .Margin = New Padding(1),
                .Padding = New Padding(2, 2, 2, 2),
                .BorderStyle = BorderStyle.FixedSingle,
                .BackColor = Color.White,
                .Cursor = System.Windows.Forms.Cursors.Hand}
            Dim inner As New TableLayoutPanel With {
                .Name = "layout",
                .Dock = DockStyle.Fill,
                .ColumnCount = 3,
                .RowCount = 1,
                .Margin = New Padding(0),
                .Padding = New Padding(0),
                .BackColor = Color.White}
            inner.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 36.0F))
            inner.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0F))
            ' The arrow column starts at width 0. SyncDayListScrollNav widens it to 18 only when
            ' the names overflow the cell.
            inner.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 0.0F))
            inner.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0F))

            ' Each cell starts with its own bold day-number font. BindMonthGrid replaces it on
            ' every bind and disposes the previous one.
            Dim f13 As New Font("맑은 고딕", 13.5F, FontStyle.Bold)
            Dim dayNameFont As Font = EnsureNameListFont()
            Dim dayLbl As New Label With {
                .Name = "day",
                .Dock = DockStyle.Top,
                .Height = CInt(Math.Ceiling(f13.GetHeight())) + 2,
                .Font = f13,
                .TextAlign = ContentAlignment.TopLeft,
                .BackColor = Color.Transparent,
                .Margin = New Padding(0),
                .Padding = New Padding(0)}
            ' SelectionMode None keeps rows from highlighting, so clicking a list only selects the
            ' day. OwnerDrawFixed hands painting to OnDayListDrawItem. IntegralHeight False lets a
            ' partial last line show instead of shrinking the list.
            Dim nameList As New DayNameListBox With {
                .Name = "body",
                .Dock = DockStyle.Fill,
                .Font = dayNameFont,
                .BorderStyle = BorderStyle.None,
                .IntegralHeight = False,
                .SelectionMode = SelectionMode.None,
                .DrawMode = DrawMode.OwnerDrawFixed,
                .ItemHeight = CInt(Math.Ceiling(dayNameFont.GetHeight())) + 1,
                .BackColor = Color.White,
                .Margin = New Padding(0, 4, 0, 0),
                .Padding = New Padding(0),
                .Cursor = System.Windows.Forms.Cursors.Hand,
                .TabStop = False}
            ' MouseDown selects the cell's day, the wheel scrolls by one line, and Resize
            ' recomputes the arrows. DayNameListBox hides the OS scrollbar, so the arrow buttons
            ' are the visible way to scroll.
            AddHandler nameList.DrawItem, AddressOf OnDayListDrawItem
            AddHandler nameList.MouseDown, AddressOf OnDayListMouseDown
            AddHandler nameList.MouseWheel, AddressOf OnDayListMouseWheel
            AddHandler nameList.Resize, AddressOf OnDayListResize

            Dim scrollNav As New Panel With {
                .Name = "scrollNav",
                .Dock = DockStyle.Fill,
                .Margin = New Padding(0),
                .Padding = New Padding(0),
                .Visible = False}
            ' Up and down buttons stand in for the hidden scrollbar. Their clicks go to dedicated
            ' handlers, not to WireDayClick.
            Dim btnUp As New Button With {
                .Name = "up",
                .Text = "▲",
                .Dock = DockStyle.Top,
                .Height = 18,
                .FlatStyle = FlatStyle.Flat,
                .Font = New Font("맑은 고딕", 6.0F),
                .Margin = New Padding(0),
                .Padding = New Padding(0),
                .Cursor = System.Windows.Forms.Cursors.Hand,
                .TabStop = False}
            btnUp.FlatAppearance.BorderSize = 0
            Dim btnDown As New Button With {
                .Name = "down",
                .Text = "▼",
                .Dock = DockStyle.Bottom,
                .Height = 18,
                .FlatStyle = FlatStyle.Flat,
                .Font = New Font("맑은 고딕", 6.0F),
                .Margin = New Padding(0),
                .Padding = New Padding(0),
                .Cursor = System.Windows.Forms.Cursors.Hand,
                .TabStop = False}
            btnDown.FlatAppearance.BorderSize = 0
            AddHandler btnUp.Click, AddressOf OnDayListScrollUp
            AddHandler btnDown.Click, AddressOf OnDayListScrollDown
            scrollNav.Controls.Add(btnDown)
            scrollNav.Controls.Add(btnUp)

            inner.Controls.Add(dayLbl, 0, 0)
            inner.Controls.Add(nameList, 1, 0)
            inner.Controls.Add(scrollNav, 2, 0)
            pnl.Controls.Add(inner)

            ' The panel, inner layout, day label and list all route clicks to OnDayCellClick,
            ' which walks up to the cell panel to find the day.
            WireDayClick(pnl)
            WireDayClick(inner)
            WireDayClick(dayLbl)
            WireDayClick(nameList)
            Return pnl
        End Function

        ''' <summary>
        ''' The background is filled with the list's own BackColor, which ApplyCellBack keeps equal
        ''' to the cell tint, so the today and selected colours show behind the text. An index of −1
        ''' gets only the background.
        ''' </summary>
        Private Sub OnDayListDrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs)
            Dim lb As ListBox = TryCast(sender, ListBox)
            If lb Is Nothing Then Return
            Using bg As New SolidBrush(lb.BackColor)
                e.Graphics.FillRectangle(bg, e.Bounds)
            End Using
            If e.Index >= 0 Then
                Dim t As String = Convert.ToString(lb.Items(e.Index))
                ' 달력 칸 안에서는 긴 줄을 OS 가로 스크롤 없이 보이는 폭에서 생략 부호로 자른다.
                TextRenderer.DrawText(e.Graphics, t, lb.Font, e.Bounds, lb.ForeColor, TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix Or TextFormatFlags.NoPadding)
            End If
        End Sub

        ''' <summary>이름 목록을 누르면 부모에 포커스를 주고 바로 해당 칸을 선택한다.</summary>
        Private Sub OnDayListMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
            ' Focus goes to the parent so the list does not keep focus. The day is selected on
            ' mouse down rather than waiting for Click.
            Dim lb As ListBox = TryCast(sender, ListBox)
            If lb Is Nothing Then Return
            lb.Parent?.Focus()
            OnDayCellClick(lb, EventArgs.Empty)
        End Sub

        Private Sub WireDayClick(ByVal ctrl As Control)
            AddHandler ctrl.Click, AddressOf OnDayCellClick
        End Sub

        ''' <summary>
        ''' The ByRef outputs are cleared first, so a caller never sees values from a previous cell.
        ''' Returns False if the layout, the day label or the body list cannot be found by name.
        ''' </summary>
        Private Shared Function FindDayParts(ByVal cell As Panel, ByRef dayLbl As Label, ByRef list As ListBox) As Boolean
            dayLbl = Nothing
            list = Nothing
            Dim lay As TableLayoutPanel = TryCast(cell.Controls("layout"), TableLayoutPanel)
            If lay Is Nothing Then Return False
            dayLbl = TryCast(lay.Controls("day"), Label)
            list = TryCast(lay.Controls("body"), ListBox)
            Return dayLbl IsNot Nothing AndAlso list IsNot Nothing
        End Function

        ''' <summary>
        ''' Every opaque layer gets the same colour: the panel, the inner layout, the list and the
        ''' arrow buttons. Each was created with its own White background that would otherwise hide
        ''' the tint. The day label is transparent and needs nothing.
        ''' </summary>
        Private Shared Sub ApplyCellBack(ByVal cell As Panel, ByVal back As Color)
            cell.BackColor = back
            Dim lay As TableLayoutPanel = TryCast(cell.Controls("layout"), TableLayoutPanel)
            If lay Is Nothing Then Return
            lay.BackColor = back
            Dim lb As ListBox = TryCast(lay.Controls("body"), ListBox)
            If lb IsNot Nothing Then lb.BackColor = back
            Dim nav As Panel = TryCast(lay.Controls("scrollNav"), Panel)
            If nav IsNot Nothing Then
                nav.BackColor = back
                For Each c As Control In nav.Controls
                    c.BackColor = back
                Next
            End If
        End Sub

        ''' <summary>
        ''' The grid is added before the title. The top-docked title therefore claims its strip
        ''' first and the grid fills what remains.
        ''' </summary>
        Private Function BuildDetailPanel() As Control
            Dim root As New Panel With {.Dock = DockStyle.Fill, .Padding = New Padding(6, 0, 0, 0)}
            _lblDetailTitle.Dock = DockStyle.Top
            _lblDetailTitle.Height = 22
            _lblDetailTitle.Text = "일자 상세 — 칸 또는 목록 행을 선택하세요."
            _lblDetailTitle.Font = New Font("맑은 고딕", 9.0F, FontStyle.Bold)
            SupportFlexGrid.ApplyListDefaults(_gridDetail)
            _gridDetail.Dock = DockStyle.Fill
            _gridDetail.Font = New Font("맑은 고딕", 9.5F)
            _tips.SetToolTip(_gridDetail, "선택 일의 사용 건(조직·이름·종류·기간·원장·시각). 편집은 「연차 부여」에서 합니다.")
            root.Controls.Add(_gridDetail)
            root.Controls.Add(_lblDetailTitle)
            Return root
        End Function

        ''' <summary>
        ''' Called after every rebind because the columns come from the new table. Day, IsWeekend
        ''' and HasUsage are hidden helper columns used only for lookup and styling. Weekend rows
        ''' get a light grey row style. Their weekday cell is red for Sunday and blue otherwise, and
        ''' since only weekend rows reach this branch, otherwise means Saturday.
        ''' </summary>
        Private Sub ApplyListGridColumns()
            If _grid.Cols.Contains("일자") Then _grid.Cols("일자").Caption = "일자"
            If _grid.Cols.Contains("요일") Then _grid.Cols("요일").Caption = "요일"
            If _grid.Cols.Contains("사용내역") Then _grid.Cols("사용내역").Caption = "사용 내역"
            If _grid.Cols.Contains("일수합") Then _grid.Cols("일수합").Caption = "원장"
            If _grid.Cols.Contains("Day") Then _grid.Cols("Day").Visible = False
            If _grid.Cols.Contains("IsWeekend") Then _grid.Cols("IsWeekend").Visible = False
            If _grid.Cols.Contains("HasUsage") Then _grid.Cols("HasUsage").Visible = False
            If _grid.Cols.Contains("IsWeekend") AndAlso _grid.Cols.Contains("요일") Then
                Dim weekendRow As C1.Win.C1FlexGrid.CellStyle = EnsureListStyle("CalWeekendRow", Color.FromArgb(248, 248, 248), Nothing)
                Dim sunCell As C1.Win.C1FlexGrid.CellStyle = EnsureListStyle("CalSunCell", Color.FromArgb(248, 248, 248), Color.Firebrick)
                Dim satCell As C1.Win.C1FlexGrid.CellStyle = EnsureListStyle("CalSatCell", Color.FromArgb(248, 248, 248), Color.SteelBlue)
                Dim dayWeekCol As Integer = _grid.Cols("요일").Index
                ' Starts after the fixed header rows; rows with an empty IsWeekend value are left
                ' unstyled.
                For r As Integer = _grid.Rows.Fixed To _grid.Rows.Count - 1
                    Dim v As Object = _grid(r, "IsWeekend")
                    If v Is Nothing OrElse IsDBNull(v) Then Continue For
                    If CBool(v) Then
                        _grid.Rows(r).Style = weekendRow
                        Dim wn As String = Convert.ToString(_grid(r, "요일"))
                        _grid.SetCellStyle(r, dayWeekCol, If(wn = "일", sunCell, satCell))
                    End If
                Next
            End If
        End Sub

        ''' <summary>
        ''' Reuses a named style across rebinds instead of adding a new one each time. The fore
        ''' colour is set only when given, so the weekend row style keeps its existing text colour.
        ''' </summary>
        Private Function EnsureListStyle(ByVal name As String, ByVal back As Color, ByVal fore As Color?) As C1.Win.C1FlexGrid.CellStyle
            Dim s As C1.Win.C1FlexGrid.CellStyle = _grid.Styles(name)
            If s Is Nothing Then s = _grid.Styles.Add(name)
            s.BackColor = back
            If fore.HasValue Then s.ForeColor = fore.Value
            Return s
        End Function

        ''' <summary>
        ''' A switch raises CheckedChanged on both radio buttons, one unchecking and one checking.
        ''' Ignoring the unchecked sender means the switch reloads only once.
        ''' </summary>
        Private Sub OnViewModeChanged(ByVal sender As Object, ByVal e As EventArgs)
            If _loadingGuard Then Return
            If Not CType(sender, RadioButton).Checked Then Return
            Me._mode = If(Me._rbGrid.Checked, ViewMode.MonthGrid, ViewMode.DayList)
            ApplyViewMode()
            Reload()
        End Sub

        Private Sub ApplyViewMode()
            Dim isMonth As Boolean = (_mode = ViewMode.MonthGrid)
            _monthHost.Visible = isMonth
            _grid.Visible = Not isMonth
            If isMonth Then
                _monthHost.BringToFront()
            Else
                _grid.BringToFront()
            End If
        End Sub

        ''' <summary>
        ''' Starting from day 1 keeps AddMonths from clamping the day. For example, month 12 with +1
        ''' becomes month 1 of the next year, and both combos change. A result outside 2000–2100
        ''' leaves everything as it is, so ◀ at month 1 of 2000 does nothing.
        ''' </summary>
        Private Sub ShiftMonth(ByVal delta As Integer)
            Dim n As DateTime = New DateTime(CurrentYear(), CurrentMonth(), 1)
            n = n.AddMonths(delta)
            If n.Year < 2000 OrElse n.Year > 2100 Then Return
            EnsureYearInCombo(n.Year)
            _loadingGuard = True
            Try
                _cboYear.SelectedItem = n.Year
                _cboMonth.SelectedItem = n.Month
            Finally
                _loadingGuard = False
            End Try
            ' The combos were set under the guard, so this is the single reload for the move.
            FocusDayOneAndReload()
        End Sub

        Private Sub OnYearMonthComboChanged(ByVal sender As Object, ByVal e As EventArgs)
            If _loadingGuard Then Return
            FocusDayOneAndReload()
        End Sub

        ''' <summary>
        ''' The day is set to 1 before Reload so the detail pane and highlight show day 1. The list
        ''' row is selected afterwards because Reload rebinds the grid.
        ''' </summary>
        Private Sub FocusDayOneAndReload()
            _selectedDay = 1
            Reload()
            SelectListRowForDay(1)
        End Sub

        ''' <summary>
        ''' Works like ShiftMonth but jumps to today's year and month and selects today's day
        ''' instead of day 1.
        ''' </summary>
        Private Sub GoToToday(ByVal sender As Object, ByVal e As EventArgs)
            Dim t As DateTime = DateTime.Today
            EnsureYearInCombo(t.Year)
            _loadingGuard = True
            Try
                _cboYear.SelectedItem = t.Year
                _cboMonth.SelectedItem = t.Month
            Finally
                _loadingGuard = False
            End Try
            _selectedDay = t.Day
            Reload()
            SelectListRowForDay(t.Day)
        End Sub

        ''' <summary>
        ''' Assumes the items are in ascending order. It inserts before the first larger value, or
        ''' at the end. For example, with 2050 missing, the scan stops at 2051 and inserts there; a
        ''' year already present returns immediately.
        ''' </summary>
        Private Sub EnsureYearInCombo(ByVal year As Integer)
            If year < 2000 OrElse year > 2100 Then Return
            Dim insertIdx As Integer = _cboYear.Items.Count
            For i As Integer = 0 To _cboYear.Items.Count - 1
                Dim value As Integer = Convert.ToInt32(_cboYear.Items(i))
                If value = year Then Return
                If value > year Then
                    insertIdx = i
                    Exit For
                End If
            Next
            _cboYear.Items.Insert(insertIdx, year)
        End Sub

        ''' <summary>
        ''' Acts only in list mode. It finds the row through the hidden Day column, moves to it,
        ''' then puts the cursor on the date column. Moving the row can raise AfterRowColChange,
        ''' whose handler shows that day's detail.
        ''' </summary>
        Private Sub SelectListRowForDay(ByVal day As Integer)
            If _mode <> ViewMode.DayList Then Return
            If Not _grid.Cols.Contains("Day") Then Return
            For r As Integer = _grid.Rows.Fixed To _grid.Rows.Count - 1
                Dim v As Object = _grid(r, "Day")
                If v Is Nothing OrElse IsDBNull(v) OrElse Convert.ToInt32(v) <> day Then Continue For
                _grid.Row = r
                If Not _grid.Cols.Contains("일자") Then Return
                _grid.Col = _grid.Cols("일자").Index
                Return
            Next
        End Sub

        ''' <summary>공통 — DB를 읽어 격자·목록·상세를 함께 갱신.</summary>
        Private Sub Reload()
            ' Returns while the guard is set and when either combo has no selection, since
            ' CurrentYear and CurrentMonth would otherwise yield 0.
            If _loadingGuard Then Return
            If _cboYear.SelectedItem Is Nothing OrElse _cboMonth.SelectedItem Is Nothing Then Return
            Dim companyId As Long = AppSession.CompanyId
            _year = CurrentYear()
            _month = CurrentMonth()
            Dim daysInMonth As Integer = DateTime.DaysInMonth(_year, _month)
            ' Work and lunch hours are loaded before any rows are processed, because usage-line
            ' text reads them during binding.
            AttendancePolicyQueries.GetDefaultWorkHours(companyId, _workStart, _workEnd)
            AttendancePolicyQueries.GetDefaultLunchHours(companyId, _lunchStart, _lunchEnd)

            Dim filterEmp As Long = 0
            Dim filterOrgIds As List(Of Long) = Nothing
            ' Fills the employee and organisation filters passed to the usage query and returns
            ' the scope label shown in the status line.
            Dim scopeNm As String = ResolveUsageScope(companyId, filterEmp, filterOrgIds)

            Dim raw As DataTable = AttendanceUsageQueries.LoadMonthUsages(companyId, _year, _month, filterEmp, 0, filterOrgIds, False)
            _byDay = New Dictionary(Of Integer, DayBucket)
            _usageRows = 0
            ' Caches each leave code's day fraction so the policy is queried once per code per
            ' reload. The comparer is case-insensitive, so codes that differ only in case share
            ' one entry.
            Dim perKindFraction As New Dictionary(Of String, Decimal)(StringComparer.OrdinalIgnoreCase)
            If raw IsNot Nothing Then
                For Each dr As DataRow In raw.Rows
                    Dim dayNo As Integer = Convert.ToDateTime(dr("사용일")).Day
                    Dim b As DayBucket = Nothing
                    If Not _byDay.TryGetValue(dayNo, b) Then
                        b = New DayBucket()
                        _byDay(dayNo) = b
                    End If
                    Dim days As Decimal = Convert.ToDecimal(dr("일수"), CultureInfo.InvariantCulture)
                    Dim cancelled As Boolean = False
                    ' The cancellation column is optional; when it is missing or null the row
                    ' counts as not cancelled.
                    If raw.Columns.Contains("취소여부") AndAlso dr("취소여부") IsNot DBNull.Value Then cancelled = Convert.ToBoolean(dr("취소여부"))
                    Dim code As String = Convert.ToString(dr("종류코드")).Trim()
                    Dim kind As String = Convert.ToString(dr("종류명")).Trim()
                    Dim tFrac As Decimal = 0D
                    If Not perKindFraction.TryGetValue(code, tFrac) Then
                        ' A code with no configured fraction gets 0.
                        tFrac = AttendancePolicyQueries.GetTypeDayFraction(companyId, code).GetValueOrDefault()
                        perKindFraction(code) = tFrac
                    End If
                    Dim reqS As DateTime? = Nothing
                    Dim reqE As DateTime? = Nothing
                    If raw.Columns.Contains("신청시작일시") AndAlso dr("신청시작일시") IsNot DBNull.Value Then reqS = Convert.ToDateTime(dr("신청시작일시"))
                    If raw.Columns.Contains("신청종료일시") AndAlso dr("신청종료일시") IsNot DBNull.Value Then reqE = Convert.ToDateTime(dr("신청종료일시"))
                    Dim ln As New UsageLine(Me) With {
                            .Org = Convert.ToString(dr("조직")).Trim(),
                            .Name = Convert.ToString(dr("이름")).Trim(),
                            .TypeCode = code,
                            .Kind = kind,
                            .TypeFraction = tFrac,
                            .Days = days,
                            .Reason = Convert.ToString(dr("비고")).Trim(),
                            .IsCancelled = cancelled,
                            .RequestStart = reqS,
                            .RequestEnd = reqE,
                            .UsageDay = Convert.ToDateTime(dr("사용일")).Date
                    }
                    b.Items.Add(ln)
                    ' Cancelled rows stay in Items, so they still show as lines, but they add
                    ' nothing to Sum. A day whose only row is cancelled therefore has a bucket
                    ' with Sum 0.
                    If Not cancelled Then b.Sum += days
                    _usageRows += 1
                Next
            End If

            ' Both bodies are rebound whatever the mode. BindMonthGrid leaves highlighting to
            ' ShowDayDetail, which calls HighlightSelectedCell.
            BindList(_byDay, daysInMonth)
            BindMonthGrid(_byDay, daysInMonth)
            Dim day As Integer = _selectedDay
            ' Covers the first load, when the day is 0, and a kept day that does not exist in the
            ' new month, such as day 31 after moving to a 30-day month.
            If day < 1 OrElse day > daysInMonth Then day = PreferDefaultDay(_byDay, daysInMonth)
            ShowDayDetail(day)
            ' The status line shows the year, the two-digit month, the scope label, the row count
            ' including cancelled rows, and either the grid mode or the list's day count.
            _lblStatus.Text = String.Format(
                CultureInfo.InvariantCulture,
                "{0}-{1:00} · {2} · 사용 {3}건 · {4} · 편집은 「연차 사용」",
                _year, _month, scopeNm, _usageRows, If(_mode = ViewMode.MonthGrid, "격자 보기", "목록 " & daysInMonth.ToString(CultureInfo.InvariantCulture) & "일"))
        End Sub

        ''' <summary>사용 내역 조회 범위 — 전사 → 부서 → 본인.</summary>
        Private Shared Function ResolveUsageScope(ByVal companyId As Long, ByRef filterEmp As Long, ByRef filterOrgIds As List(Of Long)) As String
            filterEmp = 0
            filterOrgIds = Nothing
            If AppSession.HasPermission("attendance.all") OrElse AppSession.HasPermission("core.admin") Then
                Return "전사"
            End If
            Dim myOrgId As Long = AttendanceUsageQueries.LoadEmployeeOrganizationId(companyId, AppSession.EmployeeId)
            If myOrgId <= 0 Then
                filterEmp = AppSession.EmployeeId
                Return "본인"
            End If
            Dim sibs As List(Of Long) = OrganizationQueries.LoadSiblingOrganizationIds(companyId, myOrgId)
            If sibs Is Nothing OrElse sibs.Count = 0 Then
                filterOrgIds = New List(Of Long) From {myOrgId}
                Return "부서"
            End If
            filterOrgIds = sibs
            If sibs.Count = 1 Then Return "부서"
            Return "동일상위부서"
        End Function

#End Region

#Region " 목록 바인드 "

        ''' <summary>
        ''' Builds one row for every day of the month, including days without usage, so the list
        ''' always has daysInMonth rows. Usage and sum text are blank for empty days. The hidden
        ''' columns keep typed values for lookup and styling.
        ''' </summary>
        Private Sub BindList(ByVal byDay As Dictionary(Of Integer, DayBucket), ByVal daysInMonth As Integer)
            Dim dt As New DataTable()
            dt.Columns.Add("일자", GetType(String))
            dt.Columns.Add("요일", GetType(String))
            dt.Columns.Add("사용내역", GetType(String))
            dt.Columns.Add("일수합", GetType(String))
            dt.Columns.Add("Day", GetType(Integer))
            dt.Columns.Add("IsWeekend", GetType(Boolean))
            dt.Columns.Add("HasUsage", GetType(Boolean))
            For d As Integer = 1 To daysInMonth
                Dim bucket As DayBucket = Nothing
                Dim hasAny As Boolean = byDay.TryGetValue(d, bucket)
                Dim dt2 As New DateTime(_year, _month, d)
                Dim wk As Boolean = (dt2.DayOfWeek = DayOfWeek.Saturday OrElse dt2.DayOfWeek = DayOfWeek.Sunday)
                Dim usageTxt As String = If(hasAny, String.Join(" · ", bucket.CellTexts()), "")
                Dim sumTxt As String = If(hasAny, AttendanceDayExpand.FormatLedgerDisplay(bucket.Sum), "")
                dt.Rows.Add(New Object() {
                    dt2.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture),
                    WeekdayKo(dt2.DayOfWeek),
                    usageTxt,
                    sumTxt,
                    d,
                    wk,
                    hasAny})
            Next
            ' Captions and weekend styles are applied right after the new DataSource, since the
            ' columns come from the new table.
            _grid.SuspendLayout()
            Try
                _grid.DataSource = dt
                ApplyListGridColumns()
            Finally
                _grid.ResumeLayout()
            End Try
        End Sub

        ''' <summary>월 격자 본문 셀에 일자 숫자·이름 목록을 채우고 배경을 반영.</summary>
        Private Sub BindMonthGrid(ByVal byDay As Dictionary(Of Integer, DayBucket), ByVal daysInMonth As Integer)
            ' firstDow runs from Sunday=0 to Saturday=6, and cell (row, col) maps to day
            ' row*7+col−firstDow+1. For a month starting on Wednesday (3), cell (0,3) is day 1,
            ' cell (0,0) is −2 and stays empty, and cell (4,6) is 32, which is empty in a 31-day
            ' month.
            Dim firstDow As Integer = CInt((New DateTime(_year, _month, 1)).DayOfWeek)
            Dim today As DateTime = DateTime.Today

            For weekRow As Integer = 0 To 5
                For weekCol As Integer = 0 To 6
                    Dim cell As Panel = TryCast(_monthCells.GetControlFromPosition(weekCol, weekRow), Panel)
                    If cell Is Nothing Then Continue For
                    Dim dayNo As Integer = weekRow * 7 + weekCol - firstDow + 1
                    Dim dayLbl As Label = Nothing
                    Dim nameList As ListBox = Nothing
                    If Not FindDayParts(cell, dayLbl, nameList) Then Continue For

                    ' Padding cells get Day 0 in their tag, so clicks and highlighting ignore
                    ' them. They also get a grey background, the default cursor and an empty list.
                    ' Their day-number font is left as it is.
                    If dayNo < 1 OrElse dayNo > daysInMonth Then
                        Dim emptyBack As Color = Color.FromArgb(220, 222, 226)
                        cell.Tag = New DayCellState(0, emptyBack)
                        ApplyCellBack(cell, emptyBack)
                        cell.Cursor = System.Windows.Forms.Cursors.Default
                        dayLbl.Text = ""
                        dayLbl.ForeColor = Color.Gray
                        FillDayList(nameList, Nothing)
                    Else
                        Dim dt2 As New DateTime(_year, _month, dayNo)
                        Dim wk As Boolean = (dt2.DayOfWeek = DayOfWeek.Saturday OrElse dt2.DayOfWeek = DayOfWeek.Sunday)
                        Dim hasB As DayBucket = Nothing
                        Dim has As Boolean = (byDay IsNot Nothing AndAlso byDay.TryGetValue(dayNo, hasB))
                        cell.Cursor = System.Windows.Forms.Cursors.Hand
                        dayLbl.Text = dayNo.ToString(CultureInfo.InvariantCulture)
                        If dt2.DayOfWeek = DayOfWeek.Sunday Then
                            dayLbl.ForeColor = Color.Firebrick
                        ElseIf dt2.DayOfWeek = DayOfWeek.Saturday Then
                            dayLbl.ForeColor = Color.SteelBlue
                        Else
                            dayLbl.ForeColor = Color.FromArgb(40, 40, 40)
                        End If
                        If has Then
                            FillDayList(nameList, hasB)
                        Else
                            FillDayList(nameList, Nothing)
                        End If
                        Dim back As Color
                        ' Both values are midnight dates, so equality means the same calendar day.
                        ' Today's tint takes precedence over the weekend grey.
                        If dt2 = today Then
                            back = TodayCellBack
                        ElseIf wk Then
                            back = Color.FromArgb(248, 248, 248)
                        Else
                            back = Color.White
                        End If
                        ' The base colour is kept in the tag so HighlightSelectedCell can restore
                        ' it when the selection moves.
                        cell.Tag = New DayCellState(dayNo, back)
                        ApplyCellBack(cell, back)
                        ' A fresh font is created on every bind, and the previous one is disposed
                        ' only after the label has switched to the new one. Today's number is
                        ' underlined.
                        Dim oldDayFont As Font = dayLbl.Font
                        dayLbl.Font = If(dt2 = today,
                            New Font("맑은 고딕", 13.5F, FontStyle.Bold Or FontStyle.Underline),
                            New Font("맑은 고딕", 13.5F, FontStyle.Bold))
                        oldDayFont.Dispose()
                    End If
                Next
            Next
        End Sub

        ''' <summary>월 격자 한 칸의 이름 목록 — 사용 건마다 한 줄 「· 이름 종류」(18자 초과 시 생략).</summary>
        Private Sub FillDayList(ByVal list As ListBox, ByVal bucket As DayBucket)
            list.BeginUpdate()
            Try
                list.Items.Clear()
                If bucket IsNot Nothing Then
                    For Each usage In bucket.Items
                        Dim nmCell As String = usage.CellText()
                        If nmCell.Length > 18 Then nmCell = nmCell.Substring(0, 17) & "…"
                        list.Items.Add("· " & nmCell)
                    Next
                End If
            Finally
                list.EndUpdate()
            End Try
            ' The item count has changed, so arrow visibility and enabled state are recomputed.
            SyncDayListScrollNav(list)
            list.Invalidate()
        End Sub

        ''' <summary>
        ''' Scrolling is needed when total item height exceeds the visible height. For example, 6
        ''' items of 17px make 102px, which is more than 80px, so the arrows show and the column
        ''' becomes 18px. Visible lines are then 80\17=4, so the maximum top index is 6−4=2: up is
        ''' enabled above 0, down below 2. The column style is reassigned only when it differs, so
        ''' the resize this causes does not change it again.
        ''' </summary>
        Private Shared Sub SyncDayListScrollNav(ByVal list As ListBox)
            If list Is Nothing Then
                Return
            End If
            Dim lay As TableLayoutPanel = TryCast(list.Parent, TableLayoutPanel)
            If lay Is Nothing Then
                Return
            End If
            Dim nav As Panel = TryCast(lay.Controls("scrollNav"), Panel)
            If nav Is Nothing Then
                Return
            End If
            Dim viewH As Integer = list.ClientSize.Height
            Dim scroll As Boolean = list.Items.Count > 0 AndAlso viewH > 0 AndAlso
                (list.Items.Count * list.ItemHeight > viewH)
            nav.Visible = scroll
            If lay.ColumnCount >= 3 Then
                Dim navColW As Integer = If(scroll, 18, 0)
                Dim cs As ColumnStyle = lay.ColumnStyles(2)
                If cs.SizeType <> SizeType.Absolute OrElse CInt(cs.Width) <> navColW Then
                    lay.ColumnStyles(2) = New ColumnStyle(SizeType.Absolute, navColW)
                End If
            End If
            If scroll Then
                Dim nUp As Button = TryCast(nav.Controls("up"), Button)
                Dim nDown As Button = TryCast(nav.Controls("down"), Button)
                ' The Max(1, …) guards keep a zero item height or a list shorter than one line
                ' from dividing by zero or yielding a negative index.
                Dim maxTopIndex As Integer = Math.Max(0, list.Items.Count - Math.Max(1, viewH \ Math.Max(1, list.ItemHeight)))
                If nUp IsNot Nothing Then nUp.Enabled = (list.TopIndex > 0)
                If nDown IsNot Nothing Then nDown.Enabled = (list.TopIndex < maxTopIndex)
            End If
        End Sub

        ''' <summary>
        ''' Besides scrolling one line, this also selects the cell's day, because the arrow buttons
        ''' are not wired through WireDayClick.
        ''' </summary>
        Private Sub OnDayListScrollUp(ByVal sender As Object, ByVal e As EventArgs)
            Dim list As ListBox = FindDayListFromScrollButton(sender)
            If list Is Nothing Then Return
            If list.TopIndex > 0 Then
                list.TopIndex -= 1
                SyncDayListScrollNav(list)
                OnDayCellClick(list, EventArgs.Empty)
            End If
        End Sub

        ''' <summary>
        ''' Uses the same maximum top index as SyncDayListScrollNav, so the down arrow stops exactly
        ''' where it would be disabled.
        ''' </summary>
        Private Sub OnDayListScrollDown(ByVal sender As Object, ByVal e As EventArgs)
            Dim list As ListBox = FindDayListFromScrollButton(sender)
            If list Is Nothing Then Return
            Dim maxTopIndex As Integer = Math.Max(0, list.Items.Count - Math.Max(1, list.ClientSize.Height \ Math.Max(1, list.ItemHeight)))
            If list.TopIndex < maxTopIndex Then
                list.TopIndex += 1
                SyncDayListScrollNav(list)
                OnDayCellClick(list, EventArgs.Empty)
            End If
        End Sub

        ''' <summary>
        ''' Climbs from the button to the scrollNav panel, then to the cell layout, and finds the
        ''' list by its name. Returns Nothing if the chain is broken.
        ''' </summary>
        Private Shared Function FindDayListFromScrollButton(ByVal sender As Object) As ListBox
            Dim btn As Control = TryCast(sender, Control)
            Dim lay As TableLayoutPanel = TryCast(btn?.Parent?.Parent, TableLayoutPanel)
            If lay Is Nothing Then Return Nothing
            Return TryCast(lay.Controls("body"), ListBox)
        End Function

        ''' <summary>휠로 이름 목록을 한 줄씩 스크롤.</summary>
        Private Sub OnDayListMouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs)
            Dim list As ListBox = TryCast(sender, ListBox)
            If list Is Nothing OrElse list.Items.Count = 0 Then Return
            Dim wheelStep As Integer = If(e.Delta > 0, -1, 1)
            Dim maxTopIndex As Integer = Math.Max(0, list.Items.Count - Math.Max(1, list.ClientSize.Height \ Math.Max(1, list.ItemHeight)))
            Dim newTop As Integer = Math.Max(0, Math.Min(maxTopIndex, list.TopIndex + wheelStep))
            If newTop <> list.TopIndex Then
                list.TopIndex = newTop
                SyncDayListScrollNav(list)
            End If
        End Sub

        Private Sub OnDayListResize(ByVal sender As Object, ByVal e As EventArgs)
            SyncDayListScrollNav(TryCast(sender, ListBox))
        End Sub

        ''' <summary>
        ''' Returns today's day when the current month is shown. Otherwise it returns the earliest
        ''' day with usage, or 1 when there is none. For example, another month with usage on days 7
        ''' and 15 gives 7.
        ''' </summary>
        Private Function PreferDefaultDay(ByVal byDay As Dictionary(Of Integer, DayBucket), ByVal daysInMonth As Integer) As Integer
            Dim today As DateTime = DateTime.Today
            If today.Year = _year AndAlso today.Month = _month Then Return today.Day
            If byDay.Count > 0 Then
                Dim lowest As Integer = Integer.MaxValue
                For Each k As Integer In byDay.Keys
                    If k < lowest Then lowest = k
                Next
                Return lowest
            End If
            Return 1
        End Function

#End Region

#Region " 일자 상세 "

        ''' <summary>
        ''' Walks up the parent chain to the control whose parent is _monthCells, which is the cell
        ''' panel. This way a click on any nested control resolves to its cell. Padding cells carry
        ''' Day 0 and are ignored.
        ''' </summary>
        Private Sub OnDayCellClick(ByVal sender As Object, ByVal e As EventArgs)
            Dim c As Control = TryCast(sender, Control)
            If c Is Nothing Then Return
            Dim p As Control = c
            Do While p IsNot Nothing AndAlso p.Parent IsNot _monthCells
                p = p.Parent
            Loop
            Dim cellPanel As Panel = TryCast(p, Panel)
            If cellPanel Is Nothing Then Return
            Dim st As DayCellState = TryCast(cellPanel.Tag, DayCellState)
            If st Is Nothing OrElse st.Day <= 0 Then Return
            ShowDayDetail(st.Day)
        End Sub

        ''' <summary>DayList 모드 : 일자 행 선택을 감지해 상세 그리드에 그날 사용 건을 펼친다.</summary>
        Private Sub OnListAfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs)
            If _loadingGuard OrElse _mode <> ViewMode.DayList Then Return
            If e.NewRange.TopRow = e.OldRange.TopRow Then Return
            If _grid.Row < _grid.Rows.Fixed Then Return
            If Not _grid.Cols.Contains("Day") Then Return
            Dim v As Object = _grid(_grid.Row, "Day")
            If v Is Nothing OrElse IsDBNull(v) Then Return
            ShowDayDetail(Convert.ToInt32(v))
        End Sub

        ''' <summary>
        ''' Builds the date from _year and _month. Days below 1 are ignored, but callers must pass a
        ''' day that exists in that month, because the DateTime constructor throws otherwise.
        ''' Calling it with the same day again simply rebuilds the same display.
        ''' </summary>
        Private Sub ShowDayDetail(ByVal day As Integer)
            If day < 1 Then Return
            _selectedDay = day
            Dim dt2 As New DateTime(_year, _month, day)
            Dim bucket As DayBucket = Nothing
            Dim has As Boolean = (_byDay IsNot Nothing AndAlso _byDay.TryGetValue(day, bucket))

            _lblDetailTitle.Text = String.Format(CultureInfo.InvariantCulture, "{0:yyyy-MM-dd} ({1}) · {2}",
                dt2, WeekdayKo(dt2.DayOfWeek),
                If(has, "사용 " & bucket.Items.Count.ToString(CultureInfo.InvariantCulture) & "건", "사용 없음"))

            Dim dt As New DataTable()
            dt.Columns.Add("조직", GetType(String))
            dt.Columns.Add("이름", GetType(String))
            dt.Columns.Add("종류", GetType(String))
            dt.Columns.Add("기간", GetType(String))
            dt.Columns.Add("원장", GetType(String))
            dt.Columns.Add("시작시간", GetType(String))
            dt.Columns.Add("종료시간", GetType(String))
            If has Then
                For Each ln In bucket.Items
                    Dim kindText As String = ln.KindLabel()
                    ' Cancelled lines get the cancel suffix only if the short label does not
                    ' already end with it, so it never appears twice.
                    If ln.IsCancelled AndAlso Not kindText.EndsWith(" 취소", StringComparison.Ordinal) Then
                        kindText = kindText & " 취소"
                    End If
                    dt.Rows.Add(New Object() {
                        If(ln.Org.Length = 0, "(미배정)", ln.Org),
                        ln.Name,
                        kindText,
                        ln.FeltText(),
                        ln.LedgerText(),
                        ln.StartTimeText(),
                        ln.EndTimeText()
                    })
                Next
            End If
            _gridDetail.DataSource = dt
            ApplyDetailGridColumns()
            ' Every path that shows a day's detail ends here, so the calendar highlight always
            ' follows the detail pane.
            HighlightSelectedCell(day)
        End Sub

        ''' <summary>
        ''' Each caption and pixel width is applied only if the column exists. The start and end
        ''' time columns get shorter captions.
        ''' </summary>
        Private Sub ApplyDetailGridColumns()
            If _gridDetail.Cols.Contains("조직") Then _gridDetail.Cols("조직").Caption = "조직" : _gridDetail.Cols("조직").Width = 80
            If _gridDetail.Cols.Contains("이름") Then _gridDetail.Cols("이름").Caption = "이름" : _gridDetail.Cols("이름").Width = 64
            If _gridDetail.Cols.Contains("종류") Then _gridDetail.Cols("종류").Caption = "종류" : _gridDetail.Cols("종류").Width = 72
            If _gridDetail.Cols.Contains("기간") Then _gridDetail.Cols("기간").Caption = "기간" : _gridDetail.Cols("기간").Width = 56
            If _gridDetail.Cols.Contains("원장") Then _gridDetail.Cols("원장").Caption = "원장" : _gridDetail.Cols("원장").Width = 56
            If _gridDetail.Cols.Contains("시작시간") Then _gridDetail.Cols("시작시간").Caption = "시작" : _gridDetail.Cols("시작시간").Width = 48
            If _gridDetail.Cols.Contains("종료시간") Then _gridDetail.Cols("종료시간").Caption = "종료" : _gridDetail.Cols("종료시간").Width = 48
        End Sub

        ''' <summary>선택 칸 강조 — 오늘이 속한 달에서 오늘 칸을 선택하면 더 진한 노랑, 나머지 칸은 원래 배경.</summary>
        Private Sub HighlightSelectedCell(ByVal day As Integer)
            Dim today As DateTime = DateTime.Today
            Dim isCurrentYm As Boolean = (today.Year = _year AndAlso today.Month = _month)
            For Each ctrl As Control In _monthCells.Controls
                Dim cell As Panel = TryCast(ctrl, Panel)
                If cell Is Nothing Then Continue For
                Dim st As DayCellState = TryCast(cell.Tag, DayCellState)
                If st Is Nothing Then Continue For
                cell.BorderStyle = BorderStyle.FixedSingle
                If st.Day = day AndAlso day > 0 Then
                    Dim isToday As Boolean = isCurrentYm AndAlso day = today.Day
                    ApplyCellBack(cell, If(isToday, TodaySelectedCellBack, SelectedCellBack))
                Else
                    ApplyCellBack(cell, st.BaseBackColor)
                End If
            Next
        End Sub

        ''' <summary>
        ''' Case Else covers Saturday, the only DayOfWeek value not listed.
        ''' </summary>
        Private Shared Function WeekdayKo(ByVal d As DayOfWeek) As String
            Select Case d
                Case DayOfWeek.Sunday
                    Return "일"
                Case DayOfWeek.Monday
                    Return "월"
                Case DayOfWeek.Tuesday
                    Return "화"
                Case DayOfWeek.Wednesday
                    Return "수"
                Case DayOfWeek.Thursday
                    Return "목"
                Case DayOfWeek.Friday
                    Return "금"
                Case Else
                    Return "토"
            End Select
        End Function

        ''' <summary>
        ''' Convert.ToInt32 returns 0 for a missing selection, which is why Reload checks for
        ''' selections before calling these.
        ''' </summary>
        Private Function CurrentYear() As Integer
            Return Convert.ToInt32(_cboYear.SelectedItem)
        End Function

        Private Function CurrentMonth() As Integer
            Return Convert.ToInt32(_cboMonth.SelectedItem)
        End Function

#End Region

#Region " 내부 클래스 "

        ''' <summary>개별 사용 건.</summary>
        Private NotInheritable Class UsageLine
            Private ReadOnly _owner As ucAttendanceCalendarView
            Public Org As String = ""
            Public Name As String = ""
            Public TypeCode As String = ""
            Public Kind As String = ""
            ''' <summary>종류별 하루 비율.</summary>
            Public TypeFraction As Decimal
            Public Days As Decimal
            Public Reason As String = ""
            Public IsCancelled As Boolean
            Public RequestStart As DateTime?
            Public RequestEnd As DateTime?
            ''' <summary>사용일(날짜만).</summary>
            Public UsageDay As Date

            Public Sub New(ByVal owner As ucAttendanceCalendarView)
                _owner = owner
            End Sub

            ''' <summary>사용일 안의 표시 구간 — 신청 시각을 근무 시작~종료로 자른다.</summary>
            Public Function DayWindow(ByRef dayStart As DateTime, ByRef dayEnd As DateTime) As Boolean
                If Not RequestStart.HasValue OrElse Not RequestEnd.HasValue Then Return False
                Dim rs As DateTime = RequestStart.Value
                Dim re As DateTime = RequestEnd.Value
                ' A UsageDay left at the default Date skips clipping and uses the raw request
                ' times.
                If UsageDay = Nothing Then
                    dayStart = rs : dayEnd = re
                    Return dayEnd > dayStart
                End If
                Dim day0 As Date = UsageDay.Date
                dayStart = If(rs.Date = day0, rs, day0 + _owner._workStart)
                dayEnd = If(re.Date = day0, re, day0 + _owner._workEnd)
                If dayStart < day0 + _owner._workStart Then dayStart = day0 + _owner._workStart
                If dayEnd > day0 + _owner._workEnd Then dayEnd = day0 + _owner._workEnd
                If dayEnd <= dayStart Then
                    dayStart = rs
                    dayEnd = re
                End If
                Return dayEnd > dayStart
            End Function

            ''' <summary>짧은 종류 이름 — <see cref="AttendancePaperLeaveResolver"/> 규칙.</summary>
            Public Function KindLabel() As String
                Dim ds As DateTime, de As DateTime
                If DayWindow(ds, de) Then
                    Return AttendancePaperLeaveResolver.FormatShortLabel(TypeCode, Kind, Days, ds, de, _owner._lunchStart, _owner._lunchEnd)
                End If
                Return AttendancePaperLeaveResolver.FormatShortLabel(TypeCode, Kind, Days, Nothing, Nothing, Nothing, Nothing)
            End Function

            ''' <summary>칸·목록에 쓰는 한 줄: 이름 + 종류(필요 시 괄호로 환산, 취소면 「취소」).</summary>
            Public Function CellText() As String
                Dim kindText As String = KindLabel()
                Dim s As String = Name & " " & kindText
                If IsCancelled Then
                    s &= " 취소"
                    Return s.Trim()
                End If
                Dim feltParen As String = AttendanceDayExpand.FormatFeltFromLedgerDays(
                    TypeCode, Days, _owner._workStart, _owner._workEnd, _owner._lunchStart, _owner._lunchEnd, TypeFraction)
                If NeedsFeltParen(kindText, feltParen) Then s &= "(" & feltParen & ")"
                Return s.Trim()
            End Function

            ''' <summary>「연차」 1일이면 괄호 생략.</summary>
            Private Shared Function NeedsFeltParen(ByVal kindText As String, ByVal felt As String) As Boolean
                If String.IsNullOrEmpty(felt) Then Return False
                If String.Equals(kindText, "연차", StringComparison.Ordinal) AndAlso
                   String.Equals(felt, "1일", StringComparison.Ordinal) Then Return False
                Return True
            End Function

            ''' <summary>취소면 「취소」, 아니면 환산 표시.</summary>
            Public Function FeltText() As String
                If IsCancelled Then Return "취소"
                Dim felt As String = AttendanceDayExpand.FormatFeltFromLedgerDays(
                    TypeCode, Days, _owner._workStart, _owner._workEnd, _owner._lunchStart, _owner._lunchEnd, TypeFraction)
                Return If(String.IsNullOrEmpty(felt), "", felt)
            End Function

            ''' <summary>
            ''' Cancelled rows show the cancel marker instead of a ledger amount, consistent with
            ''' their exclusion from DayBucket.Sum.
            ''' </summary>
            Public Function LedgerText() As String
                If IsCancelled Then Return "취소"
                Return AttendanceDayExpand.FormatLedgerDisplay(Days)
            End Function

            ''' <summary>
            ''' Both time columns are blank when DayWindow finds no window.
            ''' </summary>
            Public Function StartTimeText() As String
                Dim ds As DateTime, de As DateTime
                If Not DayWindow(ds, de) Then Return ""
                Return ds.ToString("HH:mm", CultureInfo.InvariantCulture)
            End Function

            Public Function EndTimeText() As String
                Dim ds As DateTime, de As DateTime
                If Not DayWindow(ds, de) Then Return ""
                Return de.ToString("HH:mm", CultureInfo.InvariantCulture)
            End Function

        End Class

        ''' <summary>하루 묶음 — 같은 날 여러 사용 건.</summary>
        Private NotInheritable Class DayBucket
            Public ReadOnly Items As New List(Of UsageLine)
            Public Sum As Decimal

            ''' <summary>칸·목록용 한 줄 목록.</summary>
            Public Function CellTexts() As List(Of String)
                Dim res As New List(Of String)(Items.Count)
                For Each u In Items
                    res.Add(u.CellText())
                Next
                Return res
            End Function
        End Class

        ''' <summary>칸의 일자와 원래 배경색.</summary>
        Private NotInheritable Class DayCellState
            Public ReadOnly Day As Integer
            Public ReadOnly BaseBackColor As Color
            Public Sub New(ByVal dayNo As Integer, ByVal backColor As Color)
                Me.Day = dayNo
                Me.BaseBackColor = backColor
            End Sub
        End Class

        ''' <summary>연차 달력 격자 — 일자 칸의 이름 목록. OS 세로 스크롤바를 숨긴다.</summary>
        Private NotInheritable Class DayNameListBox
            Inherits ListBox

            Private Const SbVert As Integer = 1

            <DllImport("user32.dll", EntryPoint:="ShowScrollBar")>
            Private Shared Function ShowScrollBar(ByVal hWnd As IntPtr, ByVal wBar As Integer, ByVal bShow As Boolean) As Boolean
            End Function

            Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
                MyBase.OnHandleCreated(e)
                HideOsVScroll()
            End Sub

            Protected Overrides Sub OnResize(ByVal e As EventArgs)
                MyBase.OnResize(e)
                HideOsVScroll()
            End Sub

            Private Sub HideOsVScroll()
                ' ShowScrollBar needs a window handle; OnHandleCreated covers the first call. Mono
                ' has no user32 ShowScrollBar, so there the OS bar stays.
                If IsHandleCreated AndAlso Type.GetType("Mono.Runtime") Is Nothing Then
                    ShowScrollBar(Handle, SbVert, False)
                End If
            End Sub
        End Class

#End Region

    End Class

End Namespace
