' Shows a yearly leave sheet with one row per record returned for the session company and the
' selected year, with summary columns and twelve monthly usage columns. The year buttons and
' SetYearAndReload change _year and call Reload. Reload binds a fresh DataTable and then
' re-applies the column layout, the two-row header, the frozen columns and the fonts, in that
' order. The font step is restored from SupportClientSettings at construction and saved there on
' each change. Print sends the bound DataTable to a report file, Export writes the visible grid to
' xlsx, and a row double-click opens that row's usage dialog.
Option Explicit On
Option Strict On

Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports AlteVel.DesktopSupport.Attendance
Imports AlteVel.DesktopSupport.Attendance.Print
Imports AlteVel.DesktopSupport.Shell.Dialogs
Imports AlteVel.DesktopSupport.Shell.Print
Imports AlteVel.DesktopSupport.Shell.Ui
Imports AlteVel.DesktopSupport.Utils
Imports System.IO

Namespace Shell.Views

    ''' <summary>
    ''' 연간 연차 현황 탭 — 연도별 전 직원 발생/사용/잔여.
    ''' </summary>
    Public Class ucAttendanceStatusYearView
        Inherits UserControl

        ''' <summary>
        ''' These controls are created with the view and wired once in the constructor, and the
        ''' fields are never reassigned.
        ''' </summary>
        Private ReadOnly _lblTitle As New Label()
        Private ReadOnly _lblYear As New Label()
        Private ReadOnly _btnYearPrev As New Button()
        Private ReadOnly _btnYearNext As New Button()
        Private ReadOnly _btnThisYear As New Button()
        Private ReadOnly _btnReload As New Button()
        Private ReadOnly _btnFontMinus As New Button()
        Private ReadOnly _btnFontPlus As New Button()
        Private ReadOnly _btnPrint As New Button()
        Private ReadOnly _btnExport As New Button()
        Private ReadOnly _lblHint As New Label()
        Private ReadOnly _lblStatus As New Label()
        Private ReadOnly _grid As New C1FlexGrid()

        ''' <summary>
        ''' The prev and next buttons step this by one with no bounds. Only SetYearAndReload checks
        ''' a range.
        ''' </summary>
        Private _year As Integer = DateTime.Today.Year
        ''' <summary>
        ''' Re-entrancy guard that is true only while Reload runs, so a nested Reload call returns
        ''' at once.
        ''' </summary>
        Private _loading As Boolean

        ''' <summary>
        ''' The actual grid size is this base plus _fontDelta. For example, a delta of -2 gives 7pt
        ''' and +3 gives 12pt.
        ''' </summary>
        Private Const GridFontBasePt As Single = 9.0F
        Private _fontDelta As Integer = 0
        ''' <summary>
        ''' These fonts belong to this view. ApplyGridFont replaces both and disposes the previous
        ''' pair.
        ''' </summary>
        Private _gridBodyFont As Font
        Private _gridHeaderFont As Font

        Public ReadOnly Property CurrentYear As Integer
            Get
                Return _year
            End Get
        End Property

        ''' <summary>
        ''' The constructor builds the UI but loads no data. The first query comes from
        ''' SetYearAndReload or a toolbar click. Until then the font buttons are all enabled,
        ''' because UpdateFontButtonEnabled first runs inside ApplyGridFont.
        ''' </summary>
        Public Sub New()
            ' Paired with ResumeLayout(False) at the end, so docking is laid out once after all
            ' children are added.
            Me.SuspendLayout()
            Me.Dock = DockStyle.Fill
            Me.Font = New Font("맑은 고딕", 10.5F)
            Me.BackColor = System.Drawing.Color.White
            Me.Padding = New Padding(8)

            ' 저장된 폰트 단계 복원
            _fontDelta = SupportClientSettings.GetStatusGridFontDelta()

            ' 타이틀
            _lblTitle.Text = "연간 연차 현황"
            _lblTitle.Dock = DockStyle.Top
            _lblTitle.Height = 28
            _lblTitle.Font = New Font("맑은 고딕", 11.0F, FontStyle.Bold)
            _lblTitle.TextAlign = ContentAlignment.MiddleLeft

            ' 입력 패널
            Dim pnlInput = New FlowLayoutPanel With {
                .Dock = DockStyle.Top, .Height = 40, .WrapContents = False,
                .Padding = New Padding(0, 4, 0, 4)
            }
            _btnYearPrev.Text = "◀"
            _btnYearNext.Text = "▶"
            _btnThisYear.Text = "올해"
            _btnReload.Text = "새로고침"
            _btnFontMinus.Text = "-"
            _btnFontPlus.Text = "+"
            _btnPrint.Text = "인쇄"
            _btnExport.Text = "내보내기"

            ' Buttons without an explicit width get 36px for the arrow glyphs and 88px otherwise.
            ' StyleToolButton checks Text, so the texts above must be set first.
            StyleToolButton(_btnYearPrev)
            StyleToolButton(_btnYearNext)
            StyleToolButton(_btnThisYear, 72)
            StyleToolButton(_btnReload)
            StyleToolButton(_btnFontMinus, 32)
            StyleToolButton(_btnFontPlus, 32)
            StyleToolButton(_btnPrint, 64)
            StyleToolButton(_btnExport, 80)

            _lblYear.AutoSize = True
            _lblYear.Margin = New Padding(4, 8, 12, 0)

            ' Each arrow moves one year and reloads at once. The year label is refreshed by
            ' RefreshChrome inside Reload.
            AddHandler _btnYearPrev.Click, Sub()
                                               _year -= 1
                                               Reload()
                                           End Sub
            AddHandler _btnYearNext.Click, Sub()
                                               _year += 1
                                               Reload()
                                           End Sub
            AddHandler _btnThisYear.Click, AddressOf OnThisYear
            AddHandler _btnReload.Click, Sub() Reload()
            AddHandler _btnFontMinus.Click, Sub() ChangeGridFont(-1)
            AddHandler _btnFontPlus.Click, Sub() ChangeGridFont(1)
            AddHandler _btnPrint.Click, AddressOf OnPrintClick
            AddHandler _btnExport.Click, AddressOf OnExportExcel

            ' Add order is the left-to-right toolbar order, which puts the year label between the
            ' two arrows.
            pnlInput.Controls.Add(_btnYearPrev)
            pnlInput.Controls.Add(_lblYear)
            pnlInput.Controls.Add(_btnYearNext)
            pnlInput.Controls.Add(_btnThisYear)
            pnlInput.Controls.Add(_btnReload)
            pnlInput.Controls.Add(_btnFontMinus)
            pnlInput.Controls.Add(_btnFontPlus)
            pnlInput.Controls.Add(_btnPrint)
            pnlInput.Controls.Add(_btnExport)

            ' 안내
            _lblHint.Dock = DockStyle.Top
            _lblHint.Height = 36
            _lblHint.ForeColor = Color.DimGray
            _lblHint.Font = New Font("맑은 고딕", 9.5F)
            _lblHint.Text = "발생=당해부여 · 잔여=발생+추가+전년이월−사용. " &
                            "1~12월은 해당 월 사용합 · 년합계는 월합의 합. " &
                            "행을 더블클릭하면 사용 내역이 열립니다."

            ' 상태줄
            _lblStatus.Dock = DockStyle.Bottom
            _lblStatus.Height = 24
            _lblStatus.ForeColor = Color.DimGray
            _lblStatus.TextAlign = ContentAlignment.MiddleLeft

            ' 그리드
            SupportFlexGrid.ApplyListDefaults(_grid)
            SupportFlexGrid.EnableCellFocusRect(_grid)
            _grid.Dock = DockStyle.Fill
            _grid.ExtendLastCol = False
            _grid.ScrollBars = ScrollBars.Both
            AddHandler _grid.DoubleClick, AddressOf OnGridDoubleClick

            ' WinForms docks the last-added control first. The title is therefore topmost, then
            ' the input panel, then the hint, with the status line at the bottom. The grid was
            ' added first, so it fills the remaining space.
            Me.Controls.Add(_grid)
            Me.Controls.Add(_lblStatus)
            Me.Controls.Add(_lblHint)
            Me.Controls.Add(pnlInput)
            Me.Controls.Add(_lblTitle)

            Me.ResumeLayout(False)

            ' Shows the year label before any load, because nothing else sets it until Reload
            ' runs.
            RefreshChrome()
            _lblStatus.Text = "연간 탭을 열면 조회합니다."
        End Sub

        ''' <summary>
        ''' An out-of-range year is ignored, but the reload still happens. For example, 1850 reloads
        ''' whatever _year already holds.
        ''' </summary>
        Public Sub SetYearAndReload(year As Integer)
            If year >= 1900 AndAlso year <= 2100 Then _year = year
            Reload()
        End Sub

        ''' <summary>
        ''' Every failure is reported in the status line and a warning box instead of propagating.
        ''' If the query throws, the grid keeps its previous contents.
        ''' </summary>
        Private Sub Reload()
            If _loading Then Return
            _loading = True
            Try
                RefreshChrome()
                ' The company always comes from AppSession, so this view cannot show another
                ' company's sheet.
                Dim dt = AttendanceUsageQueries.LoadStatusYearSheet(AppSession.CompanyId, _year)

                ' 순번 컬럼 추가
                SupportFlexGrid.AddRowNumberColumn(dt, "No")

                ' Setting a new DataSource rebuilds the columns and their styles, so every step
                ' below runs again on each load. The order matters: BuildHeader reads the Caption
                ' and Visible values set by ApplyColumnLayout, and
                ' ApplyGridFont comes last because its auto-sizing replaces the widths given to
                ' SetCol.
                _grid.DataSource = dt
                SupportFlexGrid.HideIdColumn(_grid)
                ApplyColumnLayout()
                BuildHeader()
                SupportFlexGrid.StyleRowNumberColumn(_grid, "No", 36)
                ApplyFrozenSummaryColumns()
                SupportFlexGrid.EnableCellGridLines(_grid)
                SupportFlexGrid.EnableCellFocusRect(_grid)
                ApplyGridFont()

                ' Produces text like "N년 · M명 · 행 더블클릭=내역", where M is the DataTable row count.
                _lblStatus.Text = _year.ToString(Globalization.CultureInfo.InvariantCulture) & "년 · " &
                                   dt.Rows.Count.ToString(Globalization.CultureInfo.InvariantCulture) & "명 · " &
                                   "행 더블클릭=내역"
            Catch ex As Exception
                _lblStatus.Text = "조회 실패: " & ex.Message
                MessageBox.Show(ex.Message, "연간 연차 현황", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                ' Runs on success and failure alike, so a failed load does not block later
                ' reloads.
                _loading = False
            End Try
        End Sub

        ''' <summary>
        ''' SetCol skips names the table does not contain, so the layout holds up if the query omits
        ''' a column. This must run before BuildHeader, which reads Caption and Visible.
        ''' </summary>
        Private Sub ApplyColumnLayout()
            If _grid.Cols Is Nothing Then Return

            SetCol("No", "No", 36, Nothing, TextAlignEnum.CenterCenter)
            SetCol("부서", "부서", 90)
            SetCol("성명", "성명", 72)
            SetCol("직급", "직급", 64)
            SetCol("입사일", "입사일", 88)
            ' Numeric columns use "0.000", so 1.5 days shows as "1.500".
            SetCol("근속년수", "근속", 48, "0.000", TextAlignEnum.RightCenter)
            SetCol("발생연차", "발생", 56, "0.000", TextAlignEnum.RightCenter)
            SetCol("사용가능연차", "사용가능", 64, "0.000", TextAlignEnum.RightCenter)
            ' The column stays in the DataTable but is hidden. This keeps it out of the header
            ' loop and the VisibleOnly Excel export.
            If _grid.Cols.Contains("사용가능연차") Then
                _grid.Cols("사용가능연차").Visible = False
            End If
            SetCol("사용일수", "사용일수", 64, "0.000", TextAlignEnum.RightCenter)
            SetCol("잔여연차", "잔여", 56, "0.000", TextAlignEnum.RightCenter)
            SetCol("전년이월", "전년이월", 64, "0.000", TextAlignEnum.RightCenter)

            ' 월별 열 12개
            For m As Integer = 1 To 12
                ' Builds the names M01..M12. For example, m=3 gives "M03" with caption "3월".
                ' BuildHeader, ApplyFrozenSummaryColumns and AutoSizeGridCells all recognise month
                ' columns by this M prefix.
                Dim colName = "M" & m.ToString("00", Globalization.CultureInfo.InvariantCulture)
                SetCol(colName, m.ToString(Globalization.CultureInfo.InvariantCulture) & "월", 48, "0.000", TextAlignEnum.RightCenter)
            Next

            SetCol("년합계", "년합계", 56, "0.000", TextAlignEnum.RightCenter)
            ' Colors are applied after the captions and widths, and each load runs both again
            ' because rebinding rebuilds the columns.
            AttendanceStatusSheetColors.ApplySummaryColumnColors(_grid)

            ' Value filters are offered only on the three text columns used to narrow people.
            SupportFlexGrid.EnableValueFilters(_grid, "부서", "성명", "직급")
        End Sub

        ''' <summary>
        ''' Scans from the first non-fixed column and counts columns until the first month or 년합계
        ''' column. For example, eleven named columns before M01 give Frozen = 11. With none, Frozen
        ''' falls back to Cols.Fixed.
        ''' </summary>
        Private Sub ApplyFrozenSummaryColumns()
            Dim frozenCount As Integer = 0
            For i As Integer = _grid.Cols.Fixed To _grid.Cols.Count - 1
                Dim nm As String = _grid.Cols(i).Name
                If nm IsNot Nothing Then
                    ' Any name starting with M or m ends the scan, not only M01–M12.
                    If nm.StartsWith("M", StringComparison.OrdinalIgnoreCase) OrElse
                       String.Equals(nm, "년합계", StringComparison.Ordinal) Then
                        Exit For
                    End If
                    frozenCount += 1
                End If
            Next
            ' Freezes the columns to the left of the first month or 년합계 column. Frozen is an index
            ' count, so hidden columns such as 사용가능연차 count too, and columns with a null name
            ' neither count nor end the scan.
            _grid.Cols.Frozen = Math.Max(_grid.Cols.Fixed, frozenCount)
        End Sub

        ''' <summary>
        ''' 2행 헤더 구성.
        ''' fixed row 0: "2026년" 연도 그룹
        ''' fixed row 1: "1월" .. "12월" 와 "년합계" 개별 열 타이틀
        ''' </summary>
        Private Sub BuildHeader()
            ' Makes a two-row header by relying on FixedOnly merging of neighbouring fixed cells
            ' with equal text. All month columns carry the same year caption in row 0, so they
            ' merge into one "N년" band above their month titles. Every other column repeats its
            ' caption in both rows, so it merges vertically into one tall cell.
            If _grid.Cols Is Nothing OrElse _grid.Cols.Count = 0 Then Return

            ' 병합 설정
            _grid.AllowMerging = AllowMergingEnum.FixedOnly
            ' Later code finds the first data row from Rows.Fixed: the double-click check, the
            ' export's empty check and the header-height sizing.
            _grid.Rows.Fixed = 2 ' 2개 행 고정

            ' row0, row1 병합 허용
            For i = 0 To _grid.Rows.Fixed - 1
                _grid.Rows(i).AllowMerging = True
                _grid.Rows(i).TextAlign = TextAlignEnum.CenterCenter
            Next

            Dim yearCaption As String = _year.ToString(Globalization.CultureInfo.InvariantCulture) & "년"
            Dim yearSummaryBack = Color.FromArgb(255, 249, 196)
            Dim monthDetailBack = AttendanceStatusSheetColors.PlainWhite

            ' 월 열 및 년합계 처리
            For c As Integer = _grid.Cols.Fixed To _grid.Cols.Count - 1
                Dim col = _grid.Cols(c)
                ' Hidden columns such as 사용가능연차 get no header text or styling.
                If Not col.Visible Then Continue For
                col.AllowMerging = True

                ' A null column name becomes "" and falls through to the generic caption branch.
                Dim key As String = If(col.Name, "")

                ' 월 열: M01 ~ M12
                If key.StartsWith("M", StringComparison.OrdinalIgnoreCase) AndAlso key.Length = 3 Then
                    Dim m As Integer
                    If Integer.TryParse(key.Substring(1), Globalization.NumberStyles.None, Globalization.CultureInfo.InvariantCulture, m) Then
                        ' 2행 헤더에 값 설정 (값이 있어야 위에서 병합됨)
                        _grid(0, c) = yearCaption
                        _grid(1, c) = m.ToString(Globalization.CultureInfo.InvariantCulture) & "월"

                        ' StyleNew gives the single header cell its own style, so the color does
                        ' not leak into the column's data cells.
                        Dim cr0 = _grid.GetCellRange(0, c)
                        cr0.StyleNew.BackColor = yearSummaryBack
                        cr0.StyleNew.TextAlign = TextAlignEnum.CenterCenter

                        Dim cr1 = _grid.GetCellRange(1, c)
                        cr1.StyleNew.BackColor = monthDetailBack
                        cr1.StyleNew.TextAlign = TextAlignEnum.CenterCenter
                    End If
                    Continue For
                End If

                ' 년합계 열: 2행 모두 동일하게 처리
                If key.Equals("년합계", StringComparison.Ordinal) Then
                    ' The same text in both rows merges vertically. It differs from the year
                    ' caption, so it does not join the month band.
                    _grid(0, c) = "년합계"
                    _grid(1, c) = "년합계"
                    For r As Integer = 0 To 1
                        Dim cr = _grid.GetCellRange(r, c)
                        cr.StyleNew.BackColor = AttendanceStatusSheetColors.SoftGray
                        cr.StyleNew.TextAlign = TextAlignEnum.CenterCenter
                    Next
                    Continue For
                End If

                ' 나머지 요약 열: 첫 번째 행에 타이틀 표시 (병합됨)
                Dim caption As String = If(String.IsNullOrWhiteSpace(col.Caption), key, col.Caption)
                _grid(0, c) = caption
                _grid(1, c) = caption ' 2행도 값이 있어야 병합 나타남

                ' Columns for which HeaderBackForColumn returns no color keep the default
                ' fixed-row style.
                Dim bg = AttendanceStatusSheetColors.HeaderBackForColumn(key)
                If bg.HasValue Then
                    For r As Integer = 0 To 1
                        Dim cr = _grid.GetCellRange(r, c)
                        cr.StyleNew.BackColor = bg.Value
                        cr.StyleNew.TextAlign = TextAlignEnum.CenterCenter
                    Next
                End If
            Next
        End Sub


        ''' <summary>
        ''' Does nothing for an absent column. Format is set only when one is given, so text columns
        ''' keep their default formatting. Alignment defaults to LeftCenter.
        ''' </summary>
        Private Sub SetCol(name As String, caption As String, width As Integer,
                           Optional format As String = Nothing,
                           Optional align As TextAlignEnum = TextAlignEnum.LeftCenter)
            If _grid.Cols.Contains(name) Then
                Dim c = _grid.Cols(name)
                c.Caption = caption
                c.Width = width
                c.TextAlign = align
                If format IsNot Nothing Then c.Format = format
            End If
        End Sub

        Private Sub OnPrintClick(sender As Object, e As EventArgs)
            ' Printing uses the bound DataTable rather than the grid cells, so it needs a
            ' successful load with at least one row.
            Dim dt As DataTable = TryCast(_grid.DataSource, DataTable)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                MessageBox.Show("인쇄할 데이터가 없습니다.", "인쇄", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            ' The report file must exist on disk. An empty or missing path stops with a warning
            ' that shows the path.
            Dim path As String = SupportLiteReportService.ResolveLrdPath("연간연차현황.lrd")
            If path.Length = 0 OrElse Not File.Exists(path) Then
                MessageBox.Show(
                    "리포트 파일이 없습니다." & Environment.NewLine & path & Environment.NewLine & Environment.NewLine &
                    "Reports\연간연차현황.lrd 를 출력 폴더에 두세요.",
                    "인쇄", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            SupportLiteReportService.Print(
                "연간연차현황.lrd",
                YearlyLeaveStatusLiteReport.ToReportData(_year, dt),
                Me.FindForm(),
                True,
                "연간 연차현황 " & _year.ToString(Globalization.CultureInfo.InvariantCulture) & "년",
                Nothing)
        End Sub

        Private Sub OnExportExcel(sender As Object, e As EventArgs)
            ' Data rows exist only below the fixed header rows. This also covers the state before
            ' the first load.
            If _grid.Rows.Count <= _grid.Rows.Fixed Then
                MessageBox.Show("내보낼 데이터가 없습니다.", "내보내기", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            Using sfd As New SaveFileDialog()
                sfd.Title = "연간 연차 현황 엑셀 내보내기"
                sfd.Filter = "Excel 파일 (*.xlsx)|*.xlsx|모든 파일 (*.*)|*.*"
                sfd.DefaultExt = "xlsx"
                sfd.AddExtension = True
                sfd.RestoreDirectory = True
                sfd.FileName = "연간연차현황_" & _year.ToString(Globalization.CultureInfo.InvariantCulture) & "년.xlsx"

                If sfd.ShowDialog(Me.FindForm()) <> DialogResult.OK Then Return

                ' The form is disabled and shows a wait cursor during the save. Finally restores
                ' it even when Catch returns early.
                Dim owner = Me.FindForm()
                Try
                    If owner IsNot Nothing Then
                        owner.Enabled = False
                        owner.Cursor = Cursors.WaitCursor
                    End If
                    ' IncludeFixedCells exports both header rows, VisibleOnly drops hidden
                    ' columns, and SaveMergedRanges keeps the year band and vertical header
                    ' merges.
                    SupportFlexGrid.SaveExcelWithCellBorders(_grid, sfd.FileName,
                        FileFlags.IncludeFixedCells Or FileFlags.VisibleOnly Or FileFlags.SaveMergedRanges Or FileFlags.OpenXml)
                Catch ex As Exception
                    MessageBox.Show("엑셀 저장에 실패했습니다." & Environment.NewLine & ex.Message, "내보내기", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return
                Finally
                    If owner IsNot Nothing Then
                        owner.Cursor = Cursors.Default
                        owner.Enabled = True
                    End If
                End Try

                ' The open prompt is reached only after a successful save, because a failed save
                ' returns from Catch.
                If MessageBox.Show("저장된 파일을 엑셀로 열어보시겠습니까?", "내보내기", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
                    Return
                End If
                Try
                    ' UseShellExecute opens the file with whatever application the system
                    ' associates with .xlsx.
                    Process.Start(New ProcessStartInfo(sfd.FileName) With {.UseShellExecute = True})
                Catch ex As Exception
                    MessageBox.Show("파일을 열 수 없습니다." & Environment.NewLine & sfd.FileName & Environment.NewLine & ex.Message, "내보내기", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            End Using
        End Sub

        ''' <summary>
        ''' Uses the mouse position at the double-click. Header rows, positions outside any column
        ''' and hidden columns are ignored.
        ''' </summary>
        Private Sub OnGridDoubleClick(sender As Object, e As EventArgs)
            Dim mr As Integer = _grid.MouseRow
            Dim mc As Integer = _grid.MouseCol
            If mr < _grid.Rows.Fixed OrElse mc < 0 OrElse mc >= _grid.Cols.Count Then Return
            If Not _grid.Cols(mc).Visible Then Return
            OpenUsageList(mr)
        End Sub

        ''' <summary>
        ''' Reads the employee Id from the grid row by column name. A missing column or a null or
        ''' DBNull value returns without a dialog.
        ''' </summary>
        Private Sub OpenUsageList(row As Integer)
            If Not _grid.Cols.Contains("Id") Then Return
            Dim v = _grid(row, "Id")
            If v Is Nothing OrElse IsDBNull(v) Then Return
            Dim empId As Long = Convert.ToInt64(v)
            Dim empNm As String = ""
            If _grid.Cols.Contains("성명") AndAlso _grid(row, "성명") IsNot Nothing Then
                empNm = Convert.ToString(_grid(row, "성명"))
            End If
            ' The dialog is modal and gets the company, employee Id, current year and name. Using
            ' disposes it after it closes.
            Using usageDlg = New fmAttendanceUsageList(AppSession.CompanyId, empId, _year, empNm)
                usageDlg.ShowDialog(Me.FindForm())
            End Using
        End Sub

        ''' <summary>
        ''' Only the year label depends on _year outside the grid, so this is all that needs
        ''' refreshing.
        ''' </summary>
        Private Sub RefreshChrome()
            _lblYear.Text = _year.ToString(Globalization.CultureInfo.InvariantCulture) & "년"
        End Sub

        ''' <summary>
        ''' Jumps back to the calendar year of today's date and reloads.
        ''' </summary>
        Private Sub OnThisYear(sender As Object, e As EventArgs)
            _year = DateTime.Today.Year
            Reload()
        End Sub

        ''' <summary>
        ''' The new step is clamped first. If clamping leaves it unchanged, for example +1 at the
        ''' upper limit, nothing is saved or redrawn. Otherwise the step is saved at once, so it
        ''' carries over to the next session.
        ''' </summary>
        Private Sub ChangeGridFont(delta As Integer)
            Dim target As Integer = SupportClientSettings.ClampFontDelta(_fontDelta + delta)
            If target = _fontDelta Then Return
            _fontDelta = target
            SupportClientSettings.SetStatusGridFontDelta(_fontDelta)
            ApplyGridFont()
            UpdateFontButtonEnabled()
        End Sub

        Private Sub UpdateFontButtonEnabled()
            ' The buttons are disabled at the ±5 step limits (SupportClientSettings.FontDeltaMax).
            _btnFontMinus.Enabled = _fontDelta > -SupportClientSettings.FontDeltaMax
            _btnFontPlus.Enabled = _fontDelta < SupportClientSettings.FontDeltaMax
        End Sub

        ''' <summary>
        ''' The new body and bold header fonts are assigned to every style before the old pair is
        ''' disposed, so no style is left holding a disposed font. The Fixed style gets the bold
        ''' font, so header rows are bold.
        ''' </summary>
        Private Sub ApplyGridFont()
            Dim pt As Single = GridFontBasePt + _fontDelta
            Dim f As New Font("맑은 고딕", pt)
            Dim fBold As New Font("맑은 고딕", pt, FontStyle.Bold)
            Dim oldBody = _gridBodyFont
            Dim oldHeader = _gridHeaderFont
            _gridBodyFont = f
            _gridHeaderFont = fBold
            _grid.Font = f
            _grid.Styles.Normal.Font = f
            _grid.Styles.Alternate.Font = f
            _grid.Styles.Highlight.Font = f
            _grid.Styles.Focus.Font = f
            _grid.Styles.Fixed.Font = fBold
            ' The first call finds both fields Nothing, so nothing is disposed.
            If oldBody IsNot Nothing Then oldBody.Dispose()
            If oldHeader IsNot Nothing Then oldHeader.Dispose()
            UpdateFontButtonEnabled()
            AutoSizeGridCells()
        End Sub

        ''' <summary>
        ''' Auto-sizing replaces the widths set by SetCol, which is why it runs last in Reload.
        ''' </summary>
        Private Sub AutoSizeGridCells()
            If _grid.IsDisposed OrElse _grid.Cols Is Nothing Then Return
            Try
                _grid.AutoSizeCols()
                For i As Integer = _grid.Cols.Fixed To _grid.Cols.Count - 1
                    Dim mk As String = If(_grid.Cols(i).Name, "")
                    ' Month columns keep at least 40px, so a narrow value like "0.000" does not
                    ' shrink its column below the header.
                    If mk.StartsWith("M", StringComparison.OrdinalIgnoreCase) Then
                        If _grid.Cols(i).Width < 40 Then _grid.Cols(i).Width = 40
                    End If
                Next
                _grid.AutoSizeRows()
                Dim fr As Integer = _grid.Rows.Fixed
                If fr > 0 Then
                    ' The fixed-row height comes from the header font. For example, a font height
                    ' of 15.9 gives ceil 16 + 8 = 24px, and the minimum is 18px. Falls back to the
                    ' grid font if the Fixed style has none.
                    Dim fH As Single = (If(_grid.Styles.Fixed.Font, _grid.Font)).GetHeight()
                    Dim fRow As Integer = CInt(Math.Ceiling(fH)) + 8
                    If fRow < 18 Then fRow = 18
                    For i As Integer = 0 To fr - 1
                        _grid.Rows(i).Height = fRow
                        _grid.Rows(i).TextAlign = TextAlignEnum.CenterCenter
                    Next
                End If
            Catch
            End Try
        End Sub

        ''' <summary>
        ''' An explicit width wins. Otherwise the width comes from the button's current text, and
        ''' the height is always 28px.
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

    End Class

End Namespace
