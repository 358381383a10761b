' Shared WinForms and C1FlexGrid helpers for the support shell: a fixed colour palette for
' attendance summary columns, a double-buffered panel, a host that swaps one docked child view for
' another while painting is suspended, a vertical split layout that sets its splitter once the
' control has a real width, and grid presets. Both list presets share ApplyCommonChrome and hook
' AfterDataRefresh, so each data refresh queues a column auto-size through ScheduleAutoSize, which
' waits for HandleCreated when the grid has no window yet. The row-number helpers expect
' AddRowNumberColumn on the DataTable before binding and StyleRowNumberColumn after it. The Excel
' export saves the grid first, then reopens the file to add borders.
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid
Imports FlexGrid = C1.Win.C1FlexGrid

Namespace Shell.Ui

    ''' <summary>
    ''' 근태 현황 그리드 팔레트 (화면 헤더/열 배경과 맞춤).
    ''' </summary>
    Public NotInheritable Class AttendanceStatusSheetColors
        ''' <summary>
        ''' ApplySummaryColumnColors and HeaderBackForColumn both read these fields, so changing a
        ''' colour here keeps the column cells and their headers in step.
        ''' </summary>
        Public Shared ReadOnly SoftGray As Color = Color.FromArgb(235, 235, 235)
        Public Shared ReadOnly PlainWhite As Color = Color.White
        Public Shared ReadOnly AccruedBack As Color = Color.FromArgb(255, 255, 245)
        Public Shared ReadOnly UsedBack As Color = Color.FromArgb(240, 255, 240)
        Public Shared ReadOnly RemainBack As Color = Color.FromArgb(255, 235, 210)

        Private Sub New()
        End Sub

        ''' <summary>근태 헤더1 행 표준: 숫자 열 회색 / 발생연차·사용일수·잔여연차 색 / 직원정보·기반 열 흰.</summary>
        Public Shared Sub ApplySummaryColumnColors(ByVal grid As FlexGrid.C1FlexGrid)
            ' Columns missing from the grid are skipped inside SetColBack, so the same call works
            ' on grids that show only some of these columns.
            If grid Is Nothing OrElse grid.Cols Is Nothing Then Return
            SetColBack(grid, "No", SoftGray)
            SetColBack(grid, "부서", PlainWhite)
            SetColBack(grid, "성명", PlainWhite)
            SetColBack(grid, "직급", PlainWhite)
            SetColBack(grid, "입사일", PlainWhite)
            SetColBack(grid, "근속년수", PlainWhite)
            SetColBack(grid, "전년이월", PlainWhite)
            SetColBack(grid, "사용가능연차", PlainWhite)
            SetColBack(grid, "발생연차", AccruedBack)
            SetColBack(grid, "사용일수", UsedBack)
            SetColBack(grid, "잔여연차", RemainBack)
            SetColBack(grid, "월합계", SoftGray)
            SetColBack(grid, "년합계", SoftGray)
        End Sub

        ''' <summary>일 셀이 아닌 헤더 열 배경(No열·합계·고정사이드).</summary>
        Public Shared Function HeaderBackForColumn(ByVal colName As String) As Color?
            ' Nothing tells the caller that no palette colour applies, so it keeps its own header
            ' colour. Null or empty names take this path, as do names not listed below.
            If String.IsNullOrEmpty(colName) Then Return Nothing
            Select Case colName
                ' These name groups mirror ApplySummaryColumnColors. A column added there needs
                ' adding here too, or its header falls to Case Else.
                Case "No", "월합계", "년합계" : Return SoftGray
                Case "발생연차" : Return AccruedBack
                Case "사용일수" : Return UsedBack
                Case "잔여연차" : Return RemainBack
                Case "부서", "성명", "직급", "입사일", "근속년수", "전년이월", "사용가능연차" : Return PlainWhite
                Case Else : Return Nothing
            End Select
        End Function

        Private Shared Sub SetColBack(ByVal grid As FlexGrid.C1FlexGrid, ByVal name As String, ByVal back As Color)
            ' StyleNew gives the column its own style, creating one if needed, so only this
            ' column's back colour changes and the grid's Normal style is untouched.
            If grid.Cols.Contains(name) Then grid.Cols(name).StyleNew.BackColor = back
        End Sub
    End Class

    Public Class SupportContentPanel
        Inherits Panel

        Public Sub New()
            ' Double buffering reduces flicker while SupportViewHost swaps views or the panel
            ' resizes.
            DoubleBuffered = True
        End Sub
    End Class

    Public NotInheritable Class SupportViewHost
        ''' <summary>
        ''' The Win32 WM_SETREDRAW message, sent with wParam 0 to stop the host repainting and 1 to
        ''' let it repaint again.
        ''' </summary>
        Private Const WmSetRedraw As Integer = 11

        <DllImport("user32.dll", CharSet:=CharSet.Auto)>
        Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
        End Function

        Private Sub New()
        End Sub

        ''' <summary>
        ''' On return, current always refers to what the host shows: the new view, or Nothing when
        ''' newView is Nothing, which simply empties the host.
        ''' </summary>
        Public Shared Sub Swap(ByVal host As Control, ByVal newView As Control, ByRef current As Control)
            If host Is Nothing Then
                Throw New ArgumentNullException(NameOf(host))
            End If

            ' Read once, so the Finally block turns painting back on only when it was turned off
            ' here.
            Dim redraw = host.IsHandleCreated
            If redraw Then
                SetRedraw(host, False)
            End If

            host.SuspendLayout()
            Try
                If current IsNot Nothing Then
                    host.Controls.Remove(current)
                    ' The old view is disposed, not just removed, so callers must not keep or
                    ' reuse the control they passed as current.
                    current.Dispose()
                    current = Nothing
                End If

                If newView Is Nothing Then
                    ' A Return inside Try still runs Finally, so layout and painting resume even
                    ' when the host is left empty.
                    Return
                End If

                newView.Dock = DockStyle.Fill
                host.Controls.Add(newView)
                current = newView
            Finally
                ' Passing True forces a layout pass, so the docked view has its final size before
                ' painting resumes.
                host.ResumeLayout(True)

                If redraw Then
                    SetRedraw(host, True)
                    ' Re-enabling redraw does not repaint by itself, so Refresh draws the host and
                    ' the new view at once instead of leaving stale pixels.
                    host.Refresh()
                End If
            End Try
        End Sub

        Private Shared Sub SetRedraw(ByVal ctrl As Control, ByVal enabled As Boolean)
            If ctrl IsNot Nothing AndAlso ctrl.IsHandleCreated Then
                ' The handle check is repeated here because reading Handle on a control without
                ' one would create it.
                SendMessage(ctrl.Handle, WmSetRedraw, If(enabled, New IntPtr(1), IntPtr.Zero), IntPtr.Zero)
            End If
        End Sub
    End Class

    Public NotInheritable Class SupportMasterSplit
        ''' <summary>기준정보 좌|우 세로 중앙선 — 파란색 (<c>#1976D2</c>).</summary>
        Public Shared ReadOnly VerticalSplitterColor As Color = Color.FromArgb(25, 118, 210)

        Private Sub New()
        End Sub

        ''' <summary>세로 분할선 색·최소 두께를 적용하고 양쪽 패널을 흰색으로 칠합니다.</summary>
        Public Shared Sub StyleVertical(ByVal split As SplitContainer)
            ' Nothing and horizontal splits are left as they are. The splitter is only ever
            ' widened to 6, so a wider value set by the caller stays.
            If split Is Nothing OrElse split.Orientation <> Orientation.Vertical Then Return
            split.BackColor = VerticalSplitterColor
            If split.SplitterWidth < 6 Then split.SplitterWidth = 6
            ' Both panels are painted white so the splitter colour set on the container shows only
            ' in the gap between them.
            split.Panel1.BackColor = Color.White
            split.Panel2.BackColor = Color.White
        End Sub

        ''' <summary>세로 SplitContainer: <c>Panel1</c> = 좌(고정폭 우선), <c>Panel2</c> = 우. 중앙선 <see cref="StyleVertical"/>.</summary>
        Public Shared Function CreateVertical(ByVal left As Control, ByVal right As Control, Optional ByVal leftWidth As Integer = 360, Optional ByVal minLeft As Integer = 180, Optional ByVal minRight As Integer = 280) As SplitContainer
            If left Is Nothing Then Throw New ArgumentNullException(NameOf(left))
            If right Is Nothing Then Throw New ArgumentNullException(NameOf(right))

            ' Both minimums are floored at 25, and the preferred left width is raised to at least
            ' leftMin. With the defaults this gives leftMin 180, rightMin 280 and widthLeft 360.
            Dim leftMin = System.Math.Max(25, minLeft)
            Dim rightMin = System.Math.Max(25, minRight)
            Dim widthLeft = System.Math.Max(leftMin, leftWidth)
            ' Captured by the closure, so the preferred width is applied only once. Later resizes
            ' re-apply only the minimum sizes and leave a splitter the user has dragged where it
            ' is.
            Dim initialApplied = False

            ' The minimums start at 25 because SplitContainer throws when the panel minimums do
            ' not fit its current width; applyDistance raises them once there is room.
            ' FixedPanel.Panel1 keeps the left width when the container is resized.
            Dim split As New SplitContainer() With {
                .Dock = DockStyle.Fill,
                .Orientation = Orientation.Vertical,
                .FixedPanel = FixedPanel.Panel1,
                .SplitterWidth = 6,
                .Panel1MinSize = 25,
                .Panel2MinSize = 25,
                .Padding = New Padding(0),
                .Margin = New Padding(0)
                }
            StyleVertical(split)

            left.Dock = DockStyle.Fill
            right.Dock = DockStyle.Fill
            split.Panel1.Controls.Add(left)
            split.Panel2.Controls.Add(right)

            Dim applyDistance As Action = Sub()
                                              ' Runs on both HandleCreated and SizeChanged.
                                              ' Without a handle, or after disposal, there is no
                                              ' real width to measure.
                                              If split.IsDisposed OrElse Not split.IsHandleCreated Then Return

                                              Dim avail = split.Width - split.SplitterWidth
                                              Dim requiredMin = leftMin + rightMin
                                              ' Nothing is set while the split is too narrow for
                                              ' both minimums. With the defaults and a 6-pixel
                                              ' splitter, widths under 466 are skipped and the
                                              ' next SizeChanged tries again.
                                              If avail < requiredMin Then Return

                                              ' Any exception from the size or distance setters is
                                              ' swallowed. initialApplied then stays False, so a
                                              ' later resize retries the distance.
                                              Try
                                                  If split.Panel1MinSize <> leftMin Then split.Panel1MinSize = leftMin
                                                  If split.Panel2MinSize <> rightMin Then split.Panel2MinSize = rightMin

                                                  If Not initialApplied Then
                                                      ' Width 1000 gives avail 994, desired max(180, 714)
                                                      ' = 714 and dist min(360, 714) = 360. Width 500
                                                      ' gives avail 494, desired 214 and dist 214, so the
                                                      ' right panel still gets its 280.
                                                      Dim desired = System.Math.Max(leftMin, avail - rightMin)
                                                      Dim dist = System.Math.Min(widthLeft, desired)
                                                      dist = System.Math.Max(leftMin, dist)
                                                      split.SplitterDistance = dist
                                                      initialApplied = True
                                                  End If
                                              Catch
                                              End Try
                                          End Sub

            ' Both handlers stay attached for the split's lifetime. Through the closure they share
            ' split, the minimums and the initialApplied flag.
            AddHandler split.HandleCreated, Sub()
                                                applyDistance()
                                            End Sub
            AddHandler split.SizeChanged, Sub()
                                              applyDistance()
                                          End Sub

            Return split
        End Function
    End Class

    Public NotInheritable Class SupportFlexGrid
        Private Sub New()
        End Sub

        ''' <summary>그리드를 엑셀로 저장한 뒤 저장된 xlsx의 셀마다 얇은 회색(160,160,160) 테두리를 적용합니다.</summary>
        Public Shared Sub SaveExcelWithCellBorders(ByVal grid As FlexGrid.C1FlexGrid, ByVal filePath As String, ByVal flags As FlexGrid.FileFlags)
            If grid Is Nothing Then Throw New ArgumentNullException(NameOf(grid))
            If String.IsNullOrWhiteSpace(filePath) Then Throw New ArgumentException("파일 경로가 비었습니다.", NameOf(filePath))

            ' The border pass below reloads and rewrites this same path, so the file is written
            ' twice and must stay readable between the two writes.
            grid.SaveExcel(filePath, flags)

            ' The count includes the fixed header rows, so header cells get borders too, and leaves
            ' out rows hidden or filtered out when only visible cells are saved. Cells are addressed
            ' from sheet row 0, column 0.
            Dim visibleOnly = (CInt(flags) And CInt(FlexGrid.FileFlags.VisibleOnly)) <> 0
            Dim gridRows = 0
            For i = 0 To grid.Rows.Count - 1
                If Not visibleOnly OrElse grid.Rows(i).IsVisible Then gridRows += 1
            Next
            Dim colCount = 0
            For i = 0 To grid.Cols.Count - 1
                If Not visibleOnly OrElse grid.Cols(i).Visible Then colCount += 1
            Next

            ' An empty grid, or one with nothing visible, skips the second load and save.
            If gridRows <= 0 OrElse colCount <= 0 Then Return

            ApplyThinBordersToSavedExcel(filePath, gridRows, colCount)
        End Sub

        Private Shared Sub ApplyThinBordersToSavedExcel(ByVal filePath As String, ByVal rowCount As Integer, ByVal colCount As Integer)
            ' Reads the file SaveExcel just wrote, and styles only its first sheet.
            Dim book As New C1.C1Excel.C1XLBook()
            book.Load(filePath)
            If book.Sheets.Count = 0 Then Return
            Dim sheet = book.Sheets(0)
            sheet.ShowGridLines = True

            Dim borderColor = Color.FromArgb(160, 160, 160)
            ' Covers sheet rows 0 to rowCount-1 and columns 0 to colCount-1. For example, 1 header
            ' row, 10 data rows and 5 saved columns give 55 bordered cells.
            For r = 0 To rowCount - 1
                For c = 0 To colCount - 1
                    Dim cell = sheet(r, c)
                    Dim st As C1.C1Excel.XLStyle
                    ' An unstyled cell gets a new style. A styled cell gets a clone, so the
                    ' formatting from the export is kept and only the borders are added on a style
                    ' object of its own.
                    If cell.Style Is Nothing Then
                        st = New C1.C1Excel.XLStyle(book)
                    Else
                        st = cell.Style.Clone()
                    End If
                    st.SetBorderStyle(C1.C1Excel.XLLineStyleEnum.Thin)
                    st.SetBorderColor(borderColor)
                    cell.Style = st
                Next
            Next

            book.Save(filePath)
        End Sub

        ''' <summary>
        ''' Read-only list preset: no editing, adding or deleting, whole-row selection, and a column
        ''' auto-size after each data refresh.
        ''' </summary>
        Public Shared Sub ApplyListDefaults(ByVal grid As FlexGrid.C1FlexGrid)
            If grid Is Nothing Then Throw New ArgumentNullException(NameOf(grid))

            ApplyCommonChrome(grid)

            grid.AllowEditing = False
            grid.AllowAddNew = False
            grid.AllowDelete = False
            grid.SelectionMode = FlexGrid.SelectionModeEnum.Row
            HookAutoSizeOnDataRefresh(grid)
        End Sub

        ''' <summary>
        ''' ExtendLastCol is set back to False after ApplyCommonChrome turned it on, so the last
        ''' column keeps its auto-sized width. ListBox selection lets the user pick several rows.
        ''' </summary>
        Public Shared Sub ApplyEditableListDefaults(ByVal grid As FlexGrid.C1FlexGrid)
            If grid Is Nothing Then Throw New ArgumentNullException(NameOf(grid))

            ApplyCommonChrome(grid)

            grid.AllowEditing = True
            grid.AllowAddNew = True
            grid.AllowDelete = True
            grid.SelectionMode = FlexGrid.SelectionModeEnum.ListBox
            grid.ExtendLastCol = False
            HookAutoSizeOnDataRefresh(grid)
        End Sub

        ''' <summary>Id 컬럼을 그리드에서 숨기고 정렬을 끕니다.</summary>
        Public Shared Sub HideIdColumn(ByVal grid As FlexGrid.C1FlexGrid)
            If grid Is Nothing OrElse grid.Cols Is Nothing Then Return
            ' Only the display column is hidden; the Id values stay in the bound data.
            If grid.Cols.Contains("Id") Then
                grid.Cols("Id").Visible = False
                grid.Cols("Id").AllowSorting = False
            End If
        End Sub

        ''' <summary>
        ''' 목록 No 열(행 번호) — 데이터셋마다 <c>DataTable</c>에 추가 후 그리드 바인딩합니다.
        ''' </summary>
        Public Shared Sub AddRowNumberColumn(ByVal table As DataTable, Optional ByVal columnName As String = "No")
            If table Is Nothing Then Return
            ' An existing column with the same name is dropped first, so a repeat call renumbers
            ' the rows instead of failing on a duplicate name; its old values are lost.
            If table.Columns.Contains(columnName) Then
                table.Columns.Remove(columnName)
            End If

            Dim c = table.Columns.Add(columnName, GetType(Integer))
            ' The column goes directly after Id when the table has one, otherwise to position 0.
            If table.Columns.Contains("Id") Then
                c.SetOrdinal(table.Columns("Id").Ordinal + 1)
            Else
                c.SetOrdinal(0)
            End If

            ' Numbers follow the table's row order at the time of the call, starting at 1. Later
            ' sorting does not renumber, and rows added afterwards have no value here.
            For i = 0 To table.Rows.Count - 1
                table.Rows(i)(columnName) = i + 1
            Next
        End Sub

        ''' <summary>이미 <see cref="AddRowNumberColumn"/>로 만든 No 열을 고정 너비·가운데 정렬·헤더로 맞춥니다.</summary>
        Public Shared Sub StyleRowNumberColumn(ByVal grid As FlexGrid.C1FlexGrid, Optional ByVal caption As String = "No", Optional ByVal width As Integer = 36)
            If grid Is Nothing OrElse grid.Cols Is Nothing Then Return
            ' Looks only for a column named "No", whatever columnName was given to
            ' AddRowNumberColumn. The caption parameter changes only the header text.
            If Not grid.Cols.Contains("No") Then Return
            Dim c = grid.Cols("No")
            c.Caption = caption
            c.Width = width
            c.AllowEditing = False
            c.AllowSorting = False
            c.AllowFiltering = FlexGrid.AllowFiltering.None
            c.TextAlign = FlexGrid.TextAlignEnum.CenterCenter
            c.Visible = True
            ' The caption is written into every fixed row, so a header that is several rows deep
            ' shows it in each row. With one fixed row, only row 0 is set.
            For r = 0 To grid.Rows.Fixed - 1
                grid(r, c.Index) = caption
            Next
        End Sub

        Public Shared Sub AutoSizeVisibleColumns(ByVal grid As FlexGrid.C1FlexGrid)
            If grid Is Nothing OrElse grid.IsDisposed OrElse grid.Cols Is Nothing Then Return

            Try
                ' Errors during sizing, for example on a grid being torn down, are swallowed.
                grid.AutoSizeCols()

                ' After auto-size the 선택 column is kept at least 40 wide. This overrides the 36
                ' set by EnableCheckboxColumn once a refresh has run.
                If grid.Cols.Contains("선택") AndAlso grid.Cols("선택").Visible AndAlso grid.Cols("선택").Width < 40 Then
                    grid.Cols("선택").Width = 40
                End If
            Catch
            End Try
        End Sub

        Public Shared Sub ScheduleAutoSize(ByVal grid As FlexGrid.C1FlexGrid)
            If grid Is Nothing OrElse grid.IsDisposed Then Return

            ' BeginInvoke needs a window handle, so without one the sizing is deferred to
            ' HandleCreated. Removing the handler before adding it keeps a single subscription
            ' however often this runs.
            If Not grid.IsHandleCreated Then
                RemoveHandler grid.HandleCreated, AddressOf OnGridHandleCreatedForAutoSize
                AddHandler grid.HandleCreated, AddressOf OnGridHandleCreatedForAutoSize
                Return
            End If

            Try
                ' The sizing is queued to run after the current message, so the refresh that
                ' triggered it has finished filling cells. A failure to queue it is ignored.
                grid.BeginInvoke(CType(Sub()
                                           AutoSizeVisibleColumns(grid)
                                       End Sub, Action))
            Catch
            End Try
        End Sub

        Public Shared Sub EnableCheckboxColumn(ByVal grid As FlexGrid.C1FlexGrid, Optional ByVal columnName As String = "선택")
            If grid Is Nothing OrElse grid.Cols Is Nothing OrElse Not grid.Cols.Contains(columnName) Then Return

            ' Editing is turned on for the grid, but then each scrollable column is allowed to
            ' edit only if it is the checkbox column. The name match ignores case, and fixed
            ' columns are skipped by starting at Cols.Fixed.
            grid.AllowEditing = True
            For i = grid.Cols.Fixed To grid.Cols.Count - 1
                Dim col = grid.Cols(i)
                Dim isCheckbox = String.Equals(col.Name, columnName, StringComparison.OrdinalIgnoreCase)
                col.AllowEditing = isCheckbox
                If isCheckbox Then
                    ' A Boolean data type makes the grid show the cell as a check box. The caption
                    ' is set to 선택 even when a different columnName was passed.
                    col.DataType = GetType(Boolean)
                    col.ImageAlign = FlexGrid.ImageAlignEnum.CenterCenter
                    col.TextAlign = FlexGrid.TextAlignEnum.CenterCenter
                    col.Width = 36
                    col.Caption = "선택"
                    col.AllowSorting = False
                End If
            Next
        End Sub

        Public Shared Sub EnableValueFilters(ByVal grid As FlexGrid.C1FlexGrid, ParamArray ByVal columnNames() As String)
            ' Blank or unknown names are skipped. Filtering is switched on for the whole grid
            ' here, overriding the False that ApplyCommonChrome sets, so this must run after a
            ' list preset.
            If grid Is Nothing OrElse grid.Cols Is Nothing OrElse columnNames Is Nothing OrElse columnNames.Length = 0 Then Return

            grid.AllowFiltering = True
            For Each columnName In columnNames
                If Not String.IsNullOrWhiteSpace(columnName) AndAlso grid.Cols.Contains(columnName) Then
                    grid.Cols(columnName).AllowFiltering = FlexGrid.AllowFiltering.ByValue
                End If
            Next
        End Sub

        Public Shared Sub EnableCellFocusRect(ByVal grid As FlexGrid.C1FlexGrid)
            If grid Is Nothing Then Return
            ' The focus cell gets a flat red border 2 pixels wide, in addition to the Heavy focus
            ' rectangle.
            grid.FocusRect = FlexGrid.FocusRectEnum.Heavy
            grid.Styles.Focus.Border.Style = FlexGrid.BorderStyleEnum.Flat
            grid.Styles.Focus.Border.Color = Color.FromArgb(220, 50, 50)
            grid.Styles.Focus.Border.Width = 2
        End Sub

        ''' <summary>그리드 셀 외곽선을 연한 회색 실선으로 설정.</summary>
        Public Shared Sub EnableCellGridLines(ByVal grid As FlexGrid.C1FlexGrid)
            If grid Is Nothing Then Return
            Dim gridLineColor = Color.FromArgb(190, 190, 190)
            ' Fixed cells get a darker line than data cells. This replaces the None border that
            ' ApplyCommonChrome sets, so it has to run after a list preset to show.
            ApplyFlatBorder(grid.Styles.Normal, gridLineColor)
            ApplyFlatBorder(grid.Styles.Fixed, Color.FromArgb(150, 150, 150))
            ApplyFlatBorder(grid.Styles.Alternate, gridLineColor)
            ApplyFlatBorder(grid.Styles.Highlight, gridLineColor)
            If grid.Cols IsNot Nothing Then
                For i = 0 To grid.Cols.Count - 1
                    Dim style = grid.Cols(i).Style
                    ' Col.Style can be Nothing, unlike StyleNew, so only columns that already have
                    ' their own style are given the border.
                    If style IsNot Nothing Then ApplyFlatBorder(style, gridLineColor)
                Next
            End If
        End Sub

        Private Shared Sub ApplyFlatBorder(ByVal style As FlexGrid.CellStyle, ByVal color As Color)
            If style Is Nothing Then Return
            style.Border.Style = FlexGrid.BorderStyleEnum.Flat
            style.Border.Color = color
            style.Border.Width = 1
        End Sub

        ''' <summary>
        ''' Used by both list presets. It turns filtering off and sorting to single-column, so
        ''' per-column helpers such as EnableValueFilters have to run after it.
        ''' </summary>
        Private Shared Sub ApplyCommonChrome(ByVal grid As FlexGrid.C1FlexGrid)
            grid.AllowDragging = FlexGrid.AllowDraggingEnum.None
            grid.AllowFiltering = False
            grid.AllowSorting = FlexGrid.AllowSortingEnum.SingleColumn
            grid.AllowMerging = FlexGrid.AllowMergingEnum.None
            grid.FocusRect = FlexGrid.FocusRectEnum.Heavy
            grid.ExtendLastCol = True
            grid.ShowButtons = FlexGrid.ShowButtonsEnum.Never

            grid.Rows.MinSize = 22
            grid.BorderStyle = FlexGrid.Util.BaseControls.BorderStyleEnum.Fixed3D

            grid.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None

            ' New Font objects are created on every call: the fixed rows are bold and the data
            ' rows regular, in the same face and size.
            grid.Styles.Fixed.Font = New Font("맑은 고딕", 9, FontStyle.Bold)
            grid.Styles.Normal.Font = New Font("맑은 고딕", 9, FontStyle.Regular)

            grid.Styles.Highlight.BackColor = Color.FromArgb(51, 122, 183)
            grid.Styles.Highlight.ForeColor = Color.White
            grid.Styles.Focus.BackColor = Color.FromArgb(51, 122, 183)
            grid.Styles.Focus.ForeColor = Color.White
        End Sub

        Private Shared Sub HookAutoSizeOnDataRefresh(ByVal grid As FlexGrid.C1FlexGrid)
            ' Removing the handler before adding it keeps one subscription when a preset is
            ' applied to the same grid more than once.
            RemoveHandler grid.AfterDataRefresh, AddressOf OnGridAfterDataRefresh
            AddHandler grid.AfterDataRefresh, AddressOf OnGridAfterDataRefresh
        End Sub

        Private Shared Sub OnGridAfterDataRefresh(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs)
            ' TryCast yields Nothing for any other sender, and ScheduleAutoSize returns at once on
            ' Nothing.
            ScheduleAutoSize(TryCast(sender, FlexGrid.C1FlexGrid))
        End Sub

        Private Shared Sub OnGridHandleCreatedForAutoSize(ByVal sender As Object, ByVal e As EventArgs)
            Dim grid = TryCast(sender, FlexGrid.C1FlexGrid)
            If grid Is Nothing Then Return

            ' Unsubscribed first so this fires once for each deferral. ScheduleAutoSize now finds
            ' the handle and queues the sizing.
            RemoveHandler grid.HandleCreated, AddressOf OnGridHandleCreatedForAutoSize
            ScheduleAutoSize(grid)
        End Sub
    End Class

End Namespace
