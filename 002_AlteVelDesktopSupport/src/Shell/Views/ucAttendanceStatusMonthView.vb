' Shows a monthly leave-status sheet for the session's company in a FlexGrid, with year and month
' navigation, grid font sizing, printing through a report file and Excel export. Every navigation
' handler changes the shared _year/_month fields and then calls Reload, which is the one path that
' fetches the sheet and rebuilds the grid. Inside Reload the steps run in a fixed order: column
' layout, then the three-row header, then freezing, then fonts. Each later step reads the column
' names, captions and visibility that the earlier steps set. Print, export and the usage dialog
' read the same _year/_month, so they always act on the period on screen.
#Region "Imports"

Imports AlteVel.DesktopSupport.Attendance
Imports AlteVel.DesktopSupport.Attendance.Print
Imports AlteVel.DesktopSupport.Shell.Dialogs
Imports AlteVel.DesktopSupport.Shell.Print
Imports AlteVel.DesktopSupport.Shell.Ui
Imports AlteVel.DesktopSupport.Utils
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports System.IO
Imports System.Windows.Forms
Imports System.Drawing

#End Region

Namespace Shell.Views
Public Class ucAttendanceStatusMonthView

#Region "Private Variables"

    ''' <summary>
    ''' Displayed period, starting at today's year and month. Navigation handlers overwrite these
    ''' two fields before calling Reload, and the print, export and usage-dialog code reads them
    ''' back.
    ''' </summary>
    Private _year As Integer = DateTime.Today.Year
    Private _month As Integer = DateTime.Today.Month
    ''' <summary>
    ''' Set for the whole of Reload, so a Reload that starts while one is already running returns at
    ''' once and does not rebuild the grid twice over.
    ''' </summary>
    Private _loading As Boolean

#End Region

#Region "Properties"

    Public ReadOnly Property CurrentYear As Integer
        Get
            Return _year
        End Get
    End Property

#End Region

#Region "Constructor"

    Public Sub New()
        SuspendLayout()
        Dock = DockStyle.Fill
        Font = New Font("맑은 고딕", 10.5F)
        BackColor = Color.White
        Padding = New Padding(8)

        ' Read before the first Reload so that the initial ApplyGridFont already uses the saved
        ' size instead of the base 9 pt.
        _fontDelta = SupportClientSettings.GetStatusGridFontDelta()

        _lblTitle.Text = "월간 연차 현황"
        _lblTitle.Dock = DockStyle.Top
        _lblTitle.Height = 28
        _lblTitle.Font = New Font("맑은 고딕", 11.0F, FontStyle.Bold)
        _lblTitle.TextAlign = ContentAlignment.MiddleLeft

        ' WrapContents False keeps every button on a single row. Controls appear left to right in
        ' the order they are added below.
        Dim toolbar As New FlowLayoutPanel() With {
            .Dock = DockStyle.Top,
            .Height = 40,
            .WrapContents = False,
            .Padding = New Padding(0, 4, 0, 4)
        }

        _btnYearPrev.Text = "◀"
        _btnYearNext.Text = "▶"
        _btnMonthPrev.Text = "◀"
        _btnMonthNext.Text = "▶"
        _btnThisMonth.Text = "현재월"
        _btnReload.Text = "새로고침"
        _btnFontMinus.Text = "-"
        _btnFontPlus.Text = "+"
        _btnPrint.Text = "인쇄"
        _btnExport.Text = "내보내기"

        StyleToolButton(_btnYearPrev)
        StyleToolButton(_btnYearNext)
        StyleToolButton(_btnMonthPrev)
        StyleToolButton(_btnMonthNext)
        StyleToolButton(_btnThisMonth, 72)
        StyleToolButton(_btnReload)
        StyleToolButton(_btnFontMinus, 32)
        StyleToolButton(_btnFontPlus, 32)
        StyleToolButton(_btnPrint, 64)
        StyleToolButton(_btnExport, 80)

        _lblYear.AutoSize = True
        _lblYear.Margin = New Padding(4, 8, 12, 0)
        _lblMonth.AutoSize = True
        _lblMonth.Margin = New Padding(4, 8, 8, 0)

        ' Year buttons keep the current month: March of one year becomes March of the previous
        ' year.
        AddHandler _btnYearPrev.Click, Sub()
                                           _year -= 1
                                           Reload()
                                       End Sub
        AddHandler _btnYearNext.Click, Sub()
                                           _year += 1
                                           Reload()
                                       End Sub
        AddHandler _btnMonthPrev.Click, AddressOf OnMonthPrev
        AddHandler _btnMonthNext.Click, AddressOf OnMonthNext
        AddHandler _btnThisMonth.Click, AddressOf OnThisMonth
        AddHandler _btnReload.Click, Sub() Reload()
        AddHandler _btnFontMinus.Click, Sub() ChangeGridFont(-1)
        AddHandler _btnFontPlus.Click, Sub() ChangeGridFont(1)
        AddHandler _btnPrint.Click, AddressOf OnPrintClick
        AddHandler _btnExport.Click, AddressOf OnExportExcel

        toolbar.Controls.Add(_btnYearPrev)
        toolbar.Controls.Add(_lblYear)
        toolbar.Controls.Add(_btnYearNext)
        toolbar.Controls.Add(_btnMonthPrev)
        toolbar.Controls.Add(_lblMonth)
        toolbar.Controls.Add(_btnMonthNext)
        toolbar.Controls.Add(_btnThisMonth)
        toolbar.Controls.Add(_btnReload)
        toolbar.Controls.Add(_btnFontMinus)
        toolbar.Controls.Add(_btnFontPlus)
        toolbar.Controls.Add(_btnPrint)
        toolbar.Controls.Add(_btnExport)

        _lblHint.Dock = DockStyle.Top
        _lblHint.Height = 36
        _lblHint.ForeColor = Color.DimGray
        _lblHint.Font = New Font("맑은 고딕", 9.5F)
        _lblHint.Text = "발생=당해부여 · 잔여=발생+추가+전년이월−사용. 행을 더블클릭하면 해당 직원 사용 내역이 열립니다."

        _lblStatus.Dock = DockStyle.Bottom
        _lblStatus.Height = 24
        _lblStatus.ForeColor = Color.DimGray
        _lblStatus.TextAlign = ContentAlignment.MiddleLeft

        ' List defaults are applied before the properties below, so the settings that follow
        ' override them.
        SupportFlexGrid.ApplyListDefaults(_grid)
        SupportFlexGrid.EnableCellFocusRect(_grid)
        _grid.Dock = DockStyle.Fill
        _grid.ExtendLastCol = False
        _grid.ScrollBars = ScrollBars.Both
        AddHandler _grid.DoubleClick, AddressOf OnGridDoubleClick

        ' WinForms docks controls from the last added to the first. The title therefore ends up
        ' topmost, with the toolbar and hint stacked under it and the status label at the bottom.
        ' The grid, added first, fills what is left.
        Controls.Add(_grid)
        Controls.Add(_lblStatus)
        Controls.Add(_lblHint)
        Controls.Add(toolbar)
        Controls.Add(_lblTitle)
        ResumeLayout(False)

        ' The sheet loads as soon as the control is constructed, so it is populated before it is
        ' first shown.
        Reload()
    End Sub

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Rebuilds the grid for the current _year/_month. Binding a new DataSource resets the grid's
    ''' columns, so layout, header, freezing and fonts must all be reapplied after each load.
    ''' </summary>
    Private Sub Reload()
        If _loading Then Return
        _loading = True
        Try
            ' Runs before the query, so the year/month labels show the requested period even when
            ' loading fails.
            RefreshChrome()
            Dim sheet = AttendanceUsageQueries.LoadStatusSheet(AppSession.CompanyId, _year, _month)
            ' The row number is added to the table itself before binding, so it becomes an
            ' ordinary bound column named "No" that SetCol and the header builder can find.
            SupportFlexGrid.AddRowNumberColumn(sheet, "No")
            _grid.DataSource = sheet
            SupportFlexGrid.HideIdColumn(_grid)
            ' Layout must run first: BuildMultiHeader skips hidden columns and copies captions set
            ' here. ApplyFrozenSummaryColumns then counts columns by name.
            ApplyColumnLayout()
            BuildMultiHeader()
            SupportFlexGrid.StyleRowNumberColumn(_grid, "No", 36)
            ApplyFrozenSummaryColumns()
            SupportFlexGrid.EnableCellGridLines(_grid)
            SupportFlexGrid.EnableCellFocusRect(_grid)
            ApplyGridFont()
            _lblStatus.Text = _year.ToString(Globalization.CultureInfo.InvariantCulture) & "년 " & _month.ToString(Globalization.CultureInfo.InvariantCulture) & "월 · " & sheet.Rows.Count.ToString(Globalization.CultureInfo.InvariantCulture) & "명 · 행 더블클릭=내역"
        Catch ex As Exception
            _lblStatus.Text = "조회 실패: " & ex.Message
            MessageBox.Show(ex.Message, "연차 현황", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            _loading = False
        End Try
    End Sub

    ''' <summary>
    ''' SetCol ignores names the sheet lacks, so this layout works on sheets that have only some of
    ''' these columns.
    ''' </summary>
    Private Sub ApplyColumnLayout()
        If _grid.Cols Is Nothing Then Return
        SetCol("No", "No", 36, align:=TextAlignEnum.CenterCenter)
        SetCol("부서", "부서", 90)
        SetCol("성명", "성명", 72)
        SetCol("직급", "직급", 64)
        SetCol("입사일", "입사일", 88)
        SetCol("근속년수", "근속", 48, "0.000", TextAlignEnum.RightCenter)
        SetCol("발생연차", "발생", 56, "0.000", TextAlignEnum.RightCenter)
        SetCol("사용가능연차", "사용가능", 64, "0.000", TextAlignEnum.RightCenter)
        ' The column is hidden, so the header builder passes over it. The frozen count still
        ' includes it.
        If _grid.Cols.Contains("사용가능연차") Then
            _grid.Cols("사용가능연차").Visible = False
        End If
        SetCol("사용일수", "사용일수", 64, "0.000", TextAlignEnum.RightCenter)
        SetCol("잔여연차", "잔여", 56, "0.000", TextAlignEnum.RightCenter)
        SetCol("전년이월", "전년이월", 64, "0.000", TextAlignEnum.RightCenter)

        ' The number of day columns follows the real month length. For example, a non-leap
        ' February formats D01 through D28.
        Dim daysInMonth As Integer = DateTime.DaysInMonth(_year, _month)
        For d As Integer = 1 To daysInMonth
            Dim colName As String = "D" & d.ToString("00", Globalization.CultureInfo.InvariantCulture)
            SetCol(colName, d.ToString(Globalization.CultureInfo.InvariantCulture), 36, "0.000", TextAlignEnum.RightCenter)
        Next

        SetCol("월합계", _month.ToString(Globalization.CultureInfo.InvariantCulture) & "월계", 56, "0.000", TextAlignEnum.RightCenter)
        ' Runs after the captions and formats above are set, so the summary-column colours are
        ' applied on top of the finished layout.
        AttendanceStatusSheetColors.ApplySummaryColumnColors(_grid)

        ' Set column filters
        SupportFlexGrid.EnableValueFilters(_grid, New String() {"부서", "성명", "직급"})
    End Sub

    ''' <summary>
    ''' Freezes the columns before the first day column or the month total, so names and
    ''' totals stay put while the days scroll. Any earlier column whose name starts with "D" would
    ''' end the frozen block there.
    ''' </summary>
    Private Sub ApplyFrozenSummaryColumns()
        ' Columns with a null name are neither counted nor treated as the end of the frozen block.
        Dim frozenCount = 0
        For i = _grid.Cols.Fixed To _grid.Cols.Count - 1
            Dim nm = _grid.Cols(i).Name
            If nm Is Nothing Then Continue For
            If nm.StartsWith("D", StringComparison.OrdinalIgnoreCase) OrElse
               String.Equals(nm, "월합계", StringComparison.Ordinal) Then Exit For
            frozenCount += 1
        Next
        ' Math.Max keeps the frozen value from ever falling below the fixed column count.
        _grid.Cols.Frozen = Math.Max(_grid.Cols.Fixed, frozenCount)
    End Sub

    Private Sub BuildMultiHeader()
        ' Builds a three-row header. With Free merging, identical adjacent texts merge into one
        ' cell. Non-day columns repeat their caption in all three rows, so each becomes one tall
        ' cell. Every day column puts the same month label in row 0, so that row merges into one
        ' band across all the days.
        If _grid.Cols Is Nothing OrElse _grid.Cols.Count = 0 Then Return

        _grid.AllowMerging = AllowMergingEnum.Free
        _grid.Rows.Fixed = 3

        For r = 0 To _grid.Rows.Fixed - 1
            _grid.Rows(r).AllowMerging = True
            _grid.Rows(r).TextAlign = TextAlignEnum.CenterCenter
        Next

        Dim monthLabel = _month.ToString(Globalization.CultureInfo.InvariantCulture) & "월"
        Dim sumLabel = monthLabel & "계"
        Dim dowNames() As String = {"일", "월", "화", "수", "목", "금", "토"}

        Dim saturdayBack = Color.FromArgb(220, 235, 255)
        Dim sundayBack = Color.FromArgb(255, 230, 230)
        Dim holidayBack = Color.FromArgb(255, 249, 196)
        Dim normalBack = AttendanceStatusSheetColors.PlainWhite

        For col = _grid.Cols.Fixed To _grid.Cols.Count - 1
            Dim c = _grid.Cols(col)
            If Not c.Visible Then Continue For
            c.AllowMerging = True

            Dim key = c.Name
            ' Matches only "D" plus two characters, as in "D01". NumberStyles.None rejects signs
            ' and spaces, so anything that is not a plain number falls through without a header.
            If key.StartsWith("D", StringComparison.OrdinalIgnoreCase) AndAlso key.Length = 3 Then
                Dim dayNumber As Integer
                If Integer.TryParse(key.Substring(1), Globalization.NumberStyles.None, Globalization.CultureInfo.InvariantCulture, dayNumber) Then
                    Dim dt = New DateTime(_year, _month, dayNumber)
                    Dim weekDay = dt.DayOfWeek
                    _grid(0, col) = monthLabel
                    _grid(1, col) = dayNumber.ToString(Globalization.CultureInfo.InvariantCulture)
                    ' DayOfWeek counts from 0 for Sunday, so the names array starts with Sunday. A
                    ' Saturday gives index 6, the last entry.
                    _grid(2, col) = dowNames(CInt(weekDay))

                    ' Apply colours
                    Dim backClr = normalBack
                    Dim foreClr = Color.Black
                    If weekDay = DayOfWeek.Sunday Then
                        backClr = sundayBack : foreClr = Color.Firebrick
                    ElseIf weekDay = DayOfWeek.Saturday Then
                        backClr = saturdayBack : foreClr = Color.RoyalBlue
                    End If
                    For r = 0 To 2
                        Dim cr = _grid.GetCellRange(r, col)
                        ' Row 0 always gets the same colour so the merged month band looks
                        ' uniform. Rows 1 and 2 carry the weekend tint, and the column style gives
                        ' the body cells the same tint.
                        cr.StyleNew.BackColor = If(r = 0, holidayBack, backClr)
                        cr.StyleNew.ForeColor = If(r = 0, Color.Black, foreClr)
                        cr.StyleNew.TextAlign = TextAlignEnum.CenterCenter
                    Next
                    c.StyleNew.BackColor = backClr
                End If
            ElseIf String.Equals(key, "월합계", StringComparison.Ordinal) Then
                ' The month total repeats one label in all three rows, so it merges into a single
                ' tall header cell.
                _grid(0, col) = sumLabel
                _grid(1, col) = sumLabel
                _grid(2, col) = sumLabel
                For r = 0 To 2
                    Dim cr = _grid.GetCellRange(r, col)
                    cr.StyleNew.BackColor = AttendanceStatusSheetColors.SoftGray
                    cr.StyleNew.TextAlign = TextAlignEnum.CenterCenter
                Next
                c.StyleNew.BackColor = AttendanceStatusSheetColors.SoftGray
            Else
                ' Falls back to the column name when no caption was set, which happens for columns
                ' not listed in ApplyColumnLayout.
                Dim caption = If(String.IsNullOrWhiteSpace(c.Caption), key, c.Caption)
                _grid(0, col) = caption
                _grid(1, col) = caption
                _grid(2, col) = caption
                ' Without a value, the header cells keep the grid's default fixed-row style.
                Dim fixedBack = AttendanceStatusSheetColors.HeaderBackForColumn(key)
                If fixedBack.HasValue Then
                    For r = 0 To 2
                        Dim cr = _grid.GetCellRange(r, col)
                        cr.StyleNew.BackColor = fixedBack.Value
                        cr.StyleNew.TextAlign = TextAlignEnum.CenterCenter
                    Next
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Does nothing for a missing column. The format is replaced only when one is given, so text
    ''' columns keep their existing format.
    ''' </summary>
    Private Sub SetCol(name As String, caption As String, width As Integer, Optional format As String = Nothing, Optional align As TextAlignEnum = TextAlignEnum.LeftCenter)
        If Not _grid.Cols.Contains(name) Then Return
        Dim c = _grid.Cols(name)
        c.Caption = caption
        c.Width = width
        c.TextAlign = align
        If format IsNot Nothing Then c.Format = format
    End Sub

    Private Sub OnPrintClick(sender As Object, e As EventArgs)
        ' Copied into locals so the header callback uses the period as it was when Print was
        ' clicked, even if the fields change later.
        Dim year = _year
        Dim month = _month
        ' Printing reads the bound DataTable, not the grid's display. A missing or empty table
        ' stops here.
        Dim src = TryCast(_grid.DataSource, DataTable)
        If src Is Nothing OrElse src.Rows.Count = 0 Then
            MessageBox.Show("인쇄할 데이터가 없습니다.", "인쇄", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        Dim resolvedLrd = SupportLiteReportService.ResolveLrdPath("월간연차현황.lrd")
        ' An empty resolved path and a path that does not exist both stop printing. The message
        ' shows the resolved path and the folder where the report file is expected.
        If resolvedLrd.Length = 0 OrElse Not IO.File.Exists(resolvedLrd) Then
            MessageBox.Show("리포트 파일이 없습니다." & Environment.NewLine & resolvedLrd & Environment.NewLine & Environment.NewLine &
                            "Reports\월간연차현황.lrd 를 출력 폴더에 두세요.",
                            "인쇄", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        SupportLiteReportService.Print(
            "월간연차현황.lrd",
            MonthlyLeaveStatusLiteReport.ToReportData(year, month, src),
            FindForm(),
            True,
            "월간 연차현황 " & year.ToString(Globalization.CultureInfo.InvariantCulture) & "년 " & month.ToString(Globalization.CultureInfo.InvariantCulture) & "월",
            Sub(doc) MonthlyLeaveStatusLiteReport.ApplyCalendarHeaders(doc, year, month))
    End Sub

    Private Sub OnExportExcel(sender As Object, e As EventArgs)
        ' A row count no greater than the fixed count means only header rows exist.
        If _grid.Rows.Count <= _grid.Rows.Fixed Then
            MessageBox.Show("내보낼 데이터가 없습니다.", "내보내기", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        Using dlg As New SaveFileDialog()
            dlg.Title = "월간 연차 현황 엑셀 내보내기"
            dlg.Filter = "Excel 파일 (*.xlsx)|*.xlsx|모든 파일 (*.*)|*.*"
            dlg.DefaultExt = "xlsx"
            dlg.AddExtension = True
            dlg.RestoreDirectory = True
            dlg.FileName = "월간연차현황_" & _year.ToString(Globalization.CultureInfo.InvariantCulture) & "년" & _month.ToString("00", Globalization.CultureInfo.InvariantCulture) & "월.xlsx"
            If dlg.ShowDialog(FindForm()) <> DialogResult.OK Then Return
            ' The form is disabled and shows a wait cursor while saving. Finally restores both
            ' even when the Catch returns early, and that early return also skips the offer to
            ' open the file.
            Dim parentForm = FindForm()
            Try
                If parentForm IsNot Nothing Then
                    parentForm.Enabled = False
                    parentForm.Cursor = Cursors.WaitCursor
                End If
                ' Flags keep the three header rows and their merges and leave out hidden columns.
                ' Cells are written as displayed, with their formats applied.
                SupportFlexGrid.SaveExcelWithCellBorders(_grid, dlg.FileName, FileFlags.IncludeFixedCells Or FileFlags.VisibleOnly Or FileFlags.AsDisplayed Or FileFlags.SaveMergedRanges)
            Catch ex As Exception
                MessageBox.Show("엑셀 저장에 실패했습니다." & Environment.NewLine & ex.Message, "내보내기", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            Finally
                If parentForm IsNot Nothing Then
                    parentForm.Cursor = Cursors.Default
                    parentForm.Enabled = True
                End If
            End Try
            If MessageBox.Show("저장된 파일을 엑셀로 열어보시겠습니까?", "내보내기", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
            Try
                ' UseShellExecute True makes the OS open the file with its associated application
                ' instead of trying to run the .xlsx as a program.
                Process.Start(New ProcessStartInfo() With {.FileName = dlg.FileName, .UseShellExecute = True})
            Catch ex As Exception
                MessageBox.Show("파일을 열 수 없습니다." & Environment.NewLine & dlg.FileName & Environment.NewLine & ex.Message, "내보내기", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End Using
    End Sub

    Private Sub OnGridDoubleClick(sender As Object, e As EventArgs)
        ' Uses the cell under the mouse, not the current selection. Header rows, positions outside
        ' the columns and hidden columns are ignored.
        Dim row = _grid.MouseRow
        Dim col = _grid.MouseCol
        If row < _grid.Rows.Fixed OrElse col < 0 OrElse col >= _grid.Cols.Count OrElse Not _grid.Cols(col).Visible Then Return
        OpenUsageList(row)
    End Sub

    Private Sub OpenUsageList(row As Integer)
        ' Needs the Id column to identify the employee. A null or DBNull Id cancels the dialog. A
        ' missing name only leaves the title blank.
        If Not _grid.Cols.Contains("Id") Then Return
        Dim idVal = _grid(row, "Id")
        If idVal Is Nothing OrElse IsDBNull(idVal) Then Return
        Dim emp = Convert.ToInt64(idVal)
        Dim empName = ""
        If _grid.Cols.Contains("성명") AndAlso _grid(row, "성명") IsNot Nothing Then
            empName = Convert.ToString(_grid(row, "성명"))
        End If
        ' The usage dialog receives only the year, not the month, so it lists the whole year's
        ' usage.
        Using dlg As New fmAttendanceUsageList(AppSession.CompanyId, emp, _year, empName)
            dlg.ShowDialog(FindForm())
        End Using
    End Sub

    Private Sub RefreshChrome()
        _lblYear.Text = _year.ToString(Globalization.CultureInfo.InvariantCulture) & "년"
        _lblMonth.Text = _month.ToString(Globalization.CultureInfo.InvariantCulture) & "월"
    End Sub

    Private Sub OnMonthPrev(sender As Object, e As EventArgs)
        ' AddMonths handles year rollover: going back from month 1 gives month 12 with the year
        ' reduced by one.
        Dim d = New DateTime(_year, _month, 1).AddMonths(-1)
        _year = d.Year : _month = d.Month
        Reload()
    End Sub

    Private Sub OnMonthNext(sender As Object, e As EventArgs)
        Dim d = New DateTime(_year, _month, 1).AddMonths(1)
        _year = d.Year : _month = d.Month
        Reload()
    End Sub

    Private Sub OnThisMonth(sender As Object, e As EventArgs)
        _year = DateTime.Today.Year : _month = DateTime.Today.Month
        Reload()
    End Sub

#End Region

#Region "Private Variables > 그리드 글꼴 조절 (Grid Font Adjustment)"

    ''' <summary>
    ''' The grid font size is this base plus _fontDelta. For example, a delta of -2 gives 7 pt.
    ''' </summary>
    Private Const GridFontBasePt As Single = 9.0F
    Private _fontDelta As Integer = 0
    Private _gridBodyFont As Font
    Private _gridHeaderFont As Font

#End Region

#Region "Private Methods > 그리드 글꼴 조절 (Grid Font Adjustment)"

    Private Sub ChangeGridFont(delta As Integer)
        ' The clamp keeps the delta inside the settings' range. When the clamped value equals the
        ' current one (already at a limit), the method does nothing. The new delta is saved before
        ' it is applied.
        Dim clamped = SupportClientSettings.ClampFontDelta(_fontDelta + delta)
        If clamped = _fontDelta Then Return
        _fontDelta = clamped
        SupportClientSettings.SetStatusGridFontDelta(_fontDelta)
        ApplyGridFont()
        UpdateFontButtonEnabled()
    End Sub

    Private Sub UpdateFontButtonEnabled()
        ' Each button stays enabled only while the delta is strictly inside ±FontDeltaMax.
        _btnFontMinus.Enabled = (_fontDelta > -SupportClientSettings.FontDeltaMax)
        _btnFontPlus.Enabled = (_fontDelta < SupportClientSettings.FontDeltaMax)
    End Sub

    Private Sub ApplyGridFont()
        Dim pt = GridFontBasePt + _fontDelta
        Dim body = New Font("맑은 고딕", pt)
        Dim header = New Font("맑은 고딕", pt, FontStyle.Bold)
        ' The old fonts are disposed only after every grid style points at the new ones. On the
        ' first call both fields are still Nothing.
        Dim oldBody = _gridBodyFont
        Dim oldHeader = _gridHeaderFont
        _gridBodyFont = body
        _gridHeaderFont = header
        _grid.Font = body
        _grid.Styles.Normal.Font = body
        _grid.Styles.Alternate.Font = body
        _grid.Styles.Highlight.Font = body
        _grid.Styles.Focus.Font = body
        _grid.Styles.Fixed.Font = header
        If oldBody IsNot Nothing Then oldBody.Dispose()
        If oldHeader IsNot Nothing Then oldHeader.Dispose()
        UpdateFontButtonEnabled()
        ' Cell sizes depend on the font, so they are recalculated whenever the font changes.
        AutoSizeGridCells()
    End Sub

    Private Sub AutoSizeGridCells()
        If _grid.IsDisposed Then Return
        If _grid.Cols Is Nothing Then Return
        Try
            ' Columns are sized to their content first, then day columns are widened to at least
            ' 28 pixels so narrow numbers stay readable.
            _grid.AutoSizeCols()
            Dim firstDayCol = _grid.Cols.Fixed
            For i = firstDayCol To _grid.Cols.Count - 1
                Dim n = If(_grid.Cols(i).Name, "")
                If Not n.StartsWith("D", StringComparison.OrdinalIgnoreCase) Then Continue For
                If _grid.Cols(i).Width < 28 Then _grid.Cols(i).Width = 28
            Next
            ' AutoSizeRows runs first, then the header rows are overwritten with a fixed height.
            ' If the header font height is 15.2, the rows become 16 + 8 = 24 pixels, with a floor
            ' of 18.
            _grid.AutoSizeRows()
            Dim hdrRows = _grid.Rows.Fixed
            If hdrRows > 0 Then
                Dim hf = If(_grid.Styles.Fixed.Font, _grid.Font)
                Dim hdrTextH = CInt(Math.Ceiling(hf.GetHeight())) + 8
                If hdrTextH < 18 Then hdrTextH = 18
                For hr As Integer = 0 To hdrRows - 1
                    _grid.Rows(hr).Height = hdrTextH
                    _grid.Rows(hr).TextAlign = TextAlignEnum.CenterCenter
                Next
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' An explicit width wins. Otherwise arrow buttons get 36 pixels and all other buttons get 88.
    ''' </summary>
    Private Shared Sub StyleToolButton(btn As Button, Optional width As Integer = 0)
        btn.AutoSize = False
        If width > 0 Then
            btn.Width = width
        ElseIf btn.Text = "◀" OrElse btn.Text = "▶" Then
            btn.Width = 36
        Else
            btn.Width = 88
        End If
        btn.Height = 28
        btn.Margin = New Padding(2, 2, 2, 2)
    End Sub

#End Region

End Class
End Namespace
