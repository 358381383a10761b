' Shows one year of stock figures per item and month in a FlexGrid, read from the table-valued
' function 재고수불_연간월별전체 with the chosen year as its only parameter. The query button drives the
' main path: GetData fills a DataTable behind bindingSource1, then SetDecFormat, SubTotalCalc and
' CheckVisible shape the grid in that order, since CheckVisible reads the grand-total row that
' SubTotalCalc builds. Check boxes rerun CheckVisible or SubTotalCalc, and sorting or filtering
' rebuilds the totals. Values pass to the client lookup and to the drill-down screen through the
' shared SendValue and ReciveValue fields, which the code clears before filling.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports C1.Win.C1Chart
Imports System.IO.Directory
Imports System.Data.SqlClient
Public Class fmGdsStockYearMonthHistory
    ''' <summary>
    ''' Sits between the loaded DataTable and fGrid; it is cleared together with the grid before
    ''' each new query so the old table is released first.
    ''' </summary>
    Private bindingSource1 As BindingSource = New BindingSource
    Private Shared Function GetData(ByVal sqlCommand As String, ByVal resultYear As String) As DataTable

        Dim conn As SqlConnection = _
            New SqlConnection(SqlConnectString.ConnectionString)
        Dim adapter As SqlDataAdapter = New SqlDataAdapter
        Dim command As SqlCommand = New SqlCommand(sqlCommand, conn)
        command.Parameters.AddWithValue("@iResultYear", resultYear)
        Dim table As DataTable = New DataTable()
        ' The invariant locale keeps sorting and number formatting of the table independent of the
        ' machine culture.
        table.Locale = System.Globalization.CultureInfo.InvariantCulture
        adapter.SelectCommand = command

        adapter.Fill(table)

        Return table
    End Function

    ''' <summary>
    ''' Applies the shared grid style, takes the font name and size from the registry (falling back
    ''' to 굴림 and 9), and preselects the current year.
    ''' </summary>
    Private Sub fmSlipResultMech_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        GridStyleEnable(fGrid)
        fGrid.Font = New Font(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "REPORT_GRID_FONTNAME", "굴림"), CType(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "REPORT_GRID_FONTSIZE", 9), Single))
        ' Setting the year raises udResultYear_ValueChanged when the value changes, which clears
        ' the grid, so the form always opens empty.
        udResultYear.Value = Now.Year

    End Sub
    ''' <summary>
    ''' Loads the selected year and reshapes the grid; the inputs and export button stay disabled
    ''' while the query runs and the Finally block turns them back on even when the query throws.
    ''' </summary>
    Private Sub btnResult_Click(sender As Object, e As EventArgs) Handles btnResult.Click
        GroupBox1.Enabled = False
        btnSaveXls.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Try
            Me.bindingSource1.DataSource = Nothing
            fGrid.DataSource = Nothing
            ' One row is left so only the fixed header row survives before the new data binds.
            fGrid.Rows.Count = 1

            fGrid.AutoGenerateColumns = True
            Me.bindingSource1.DataSource = GetData(MakeQryStr, CStr(udResultYear.Value))

            fGrid.DataSource = bindingSource1
            ' Formatting runs before the totals so the total row picks up the N0 column formats.
            SetDecFormat()
            ' Totals must exist before CheckVisible, which decides on zero columns by reading the
            ' total row.
            SubTotalCalc()
            fGrid.AutoResize = True
            fGrid.AutoSizeCols()
            CheckVisible()
            ' Keeps the first three columns in view when scrolling horizontally.
            fGrid.Cols.Frozen = 3
        Finally
            GroupBox1.Enabled = True
            btnSaveXls.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Centres every header and gives each column to the right of 그룹 a thousands-separated
    ''' whole-number format; if no 그룹 column exists the lookup throws for each column, is caught,
    ''' and formats stay unchanged.
    ''' </summary>
    Private Sub SetDecFormat()
        For Each col As Column In fGrid.Cols
            col.TextAlignFixed = TextAlignEnum.CenterCenter
            Try
                If col.Index > fGrid.Cols.Item("그룹").Index Then
                    col.Format = "N0"
                End If
            Catch ex As Exception
                Debug.Print("집계 오류")
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds the single grand-total row from scratch: old subtotals are cleared, the position
    ''' follows chkSumPosTop, and every column whose name contains 재고금액 is summed into a row
    ''' captioned 합계.
    ''' </summary>
    Private Sub SubTotalCalc()
        fGrid.Subtotal(AggregateEnum.Clear)
        fGrid.SubtotalPosition = SubtotalPositionEnum.BelowData
        If chkSumPosTop.Checked = True Then
            fGrid.SubtotalPosition = SubtotalPositionEnum.AboveData
        Else
            fGrid.SubtotalPosition = SubtotalPositionEnum.BelowData
        End If
        For Each col As Column In fGrid.Cols
            Try
                If InStr(col.Name, "재고금액", CompareMethod.Text) Then
                    ' Level 0 with group column -1 gives one total over all rows instead of
                    ' per-group totals.
                    fGrid.Subtotal(AggregateEnum.Sum, 0, -1, col.Index, "합계")
                End If
            Catch ex As Exception
                Debug.Print("집계 오류")
            End Try
        Next
        If chkSumPosTop.Checked = True Then
            ' With the total above the data it sits at row 1, and freezing one row keeps it
            ' visible while scrolling.
            fGrid.Rows.Frozen = 1
        Else
            fGrid.Rows.Frozen = 0
        End If
        ' The numbering call receives 2 when the total row occupies row 1, so numbering starts
        ' below it; otherwise 1.
        If fGrid.SubtotalPosition = SubtotalPositionEnum.AboveData Then
            GridNumbering2(fGrid, 2)
        Else
            GridNumbering2(fGrid, 1)
        End If
    End Sub
    ''' <summary>
    ''' Sets column visibility by substring matches on column names, in a fixed order where later
    ''' passes override earlier ones: 외주 columns are always hidden first, then the view-all,
    ''' item-type, money-only, zero-sales and zero-quantity options are applied. For example a
    ''' column named with both 판매 and 수량 is shown by view-all but hidden again when money-only is
    ''' checked.
    ''' </summary>
    Private Sub CheckVisible()
        '숨기기 적용

        For Each col As Column In fGrid.Cols
            Try
                If InStr(col.Name, "외주", CompareMethod.Text) Then
                    col.Visible = False
                End If
            Catch ex As Exception

            End Try
        Next
        ' Movement columns (시작재고, 생산, 구매, 반품, 판매) are shown only when view-all is checked.
        If chkViewAll.Checked = True Then
            For Each col As Column In fGrid.Cols
                Try
                    If InStr(col.Name, "시작재고", CompareMethod.Text) <> 0 _
                        Or InStr(col.Name, "생산", CompareMethod.Text) <> 0 _
                        Or InStr(col.Name, "구매", CompareMethod.Text) <> 0 _
                        Or InStr(col.Name, "반품", CompareMethod.Text) <> 0 _
                        Or InStr(col.Name, "판매", CompareMethod.Text) <> 0 Then
                        col.Visible = True
                    End If
                Catch ex As Exception
                    Debug.Print("체크 오류")
                End Try
            Next
        Else
            For Each col As Column In fGrid.Cols
                Try
                    If InStr(col.Name, "시작재고", CompareMethod.Text) <> 0 _
                        Or InStr(col.Name, "생산", CompareMethod.Text) <> 0 _
                        Or InStr(col.Name, "구매", CompareMethod.Text) <> 0 _
                        Or InStr(col.Name, "반품", CompareMethod.Text) <> 0 _
                        Or InStr(col.Name, "판매", CompareMethod.Text) <> 0 Then
                        col.Visible = False
                    End If
                Catch ex As Exception
                    Debug.Print("체크 오류")
                End Try
            Next
        End If

        ' Checking this hides the descriptive 아이템, 계정 and 그룹 columns.
        If chkInVisibleType.Checked = True Then
            For Each col As Column In fGrid.Cols
                Try
                    If _
                        InStr(col.Name, "아이템", CompareMethod.Text) <> 0 _
                        Or InStr(col.Name, "계정", CompareMethod.Text) <> 0 _
                        Or InStr(col.Name, "그룹", CompareMethod.Text) <> 0 Then
                        col.Visible = False
                    End If
                Catch ex As Exception
                    Debug.Print("체크 오류")
                End Try
            Next
        Else
            For Each col As Column In fGrid.Cols
                Try
                    If _
                        InStr(col.Name, "아이템", CompareMethod.Text) <> 0 _
                        Or InStr(col.Name, "계정", CompareMethod.Text) <> 0 _
                        Or InStr(col.Name, "그룹", CompareMethod.Text) <> 0 Then
                        col.Visible = True
                    End If
                Catch ex As Exception
                    Debug.Print("체크 오류")
                End Try
            Next
        End If
        ' Money-only hides every column whose name contains 수량; unchecking brings them all back,
        ' which the zero-quantity pass below may then trim.
        If chkViewMoneyOnly.Checked = True Then
            For Each col As Column In fGrid.Cols
                Try
                    If InStr(col.Name, "수량", CompareMethod.Text) <> 0 Then
                        col.Visible = False
                    End If
                Catch ex As Exception
                    Debug.Print("보여주기 check 선택 오류")
                End Try
            Next

        Else
            For Each col As Column In fGrid.Cols
                Try
                    If InStr(col.Name, "수량", CompareMethod.Text) <> 0 Then
                        col.Visible = True
                    End If
                Catch ex As Exception
                    Debug.Print("보여주기 check 선택 오류")
                End Try
            Next
        End If
        ' A 매출액 column is hidden when its cell in the total row equals 0; that row is the last one
        ' when totals sit below and row 1 when above.
        If chkZeroSumDayExcept.Checked = True Then
            For Each col As Column In fGrid.Cols
                Try
                    If InStr(col.Name, "매출액", CompareMethod.Text) <> 0 Then
                        If fGrid.SubtotalPosition = SubtotalPositionEnum.BelowData Then
                            If col.Item(fGrid.Rows.Count - 1) = 0 Then
                                col.Visible = False
                            End If
                        Else
                            If col.Item(1) = 0 Then
                                col.Visible = False
                            End If
                        End If
                    End If
                Catch ex As Exception
                    Debug.Print("보여주기 check 선택 오류")
                End Try
            Next
        Else
            For Each col As Column In fGrid.Cols
                Try
                    If InStr(col.Name, "매출액", CompareMethod.Text) <> 0 Then
                        col.Visible = True
                    End If
                Catch ex As Exception
                    Debug.Print("보여주기 check 선택 오류")
                End Try
            Next
        End If
        ' The zero-quantity rule is skipped under money-only, because those columns are already
        ' hidden and showing them here would undo that.
        If chkViewMoneyOnly.Checked = False Then
            If chkZeroSumCountExcept.Checked = True Then
                For Each col As Column In fGrid.Cols
                    Try
                        If InStr(col.Name, "수량", CompareMethod.Text) <> 0 Then
                            If fGrid.SubtotalPosition = SubtotalPositionEnum.BelowData Then
                                If col.Item(fGrid.Rows.Count - 1) = 0 Then
                                    col.Visible = False
                                End If
                            Else
                                If col.Item(1) = 0 Then
                                    col.Visible = False
                                End If
                            End If
                        End If
                    Catch ex As Exception
                        Debug.Print("보여주기 check 선택 오류")
                    End Try
                Next
            Else
                For Each col As Column In fGrid.Cols
                    Try
                        If InStr(col.Name, "수량", CompareMethod.Text) <> 0 Then
                            col.Visible = True
                        End If
                    Catch ex As Exception
                        Debug.Print("보여주기 check 선택 오류")
                    End Try
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sorting moves rows around the total row, so the total is rebuilt, which also renumbers rows
    ''' for the new order.
    ''' </summary>
    Private Sub fGrid_AfterSort(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.SortColEventArgs) Handles fGrid.AfterSort
        SubTotalCalc()
    End Sub

    ''' <summary>
    ''' Filtering changes which rows count, so the total is rebuilt; errors here are ignored so a
    ''' filter never interrupts the user.
    ''' </summary>
    Private Sub fGrid_AfterFilter(sender As Object, e As EventArgs) Handles fGrid.AfterFilter
        Try
            SubTotalCalc()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Export needs the export permission and at least one data row; a row count of 1 means only
    ''' the header is present.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveXls.Click
        If UserPermission.P_EXPORT = False Then
            MessageBox.Show("권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        If fGrid.Rows.Count <= 1 Then
            MessageBox.Show("검색 결과가 없습니다.", "조회결과 없음", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ' The file name carries the selected year and today's short date.
        ExportXLS(Me, fGrid, "품목별_(" & udResultYear.Value.ToString & ")연간_월별_재고_" & Now.ToShortDateString)
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Disposing closes the form and frees its grid and data.
        Me.Dispose()
    End Sub
    Private Function MakeQryStr() As String
        Dim QryStr As String = ""
        Dim iResultYear As String
        iResultYear = udResultYear.Value

        QryStr += "SELECT                                                                           " & vbCrLf
        QryStr += "    *                                                                            " & vbCrLf
        QryStr += "FROM                                                                             " & vbCrLf
        QryStr += "    [VELTAFEN21DB].[dbo].[재고수불_연간월별전체] ( @iResultYear ) AS 년간수불   " & vbCrLf
        QryStr += "ORDER BY                                                                         " & vbCrLf
        QryStr += "    년간수불.ITEM , 년간수불.품명                                                        " & vbCrLf
        Debug.Print(QryStr)
        Return QryStr
    End Function


    ''' <summary>
    ''' Visibility depends only on column names and the existing total row, so no reload is needed.
    ''' </summary>
    Private Sub chkViewMoneyOnly_CheckedChanged(sender As Object, e As EventArgs) Handles chkViewMoneyOnly.CheckedChanged
        CheckVisible()
    End Sub

    ''' <summary>
    ''' Moving the total between top and bottom needs a full subtotal rebuild.
    ''' </summary>
    Private Sub chkSumPosTop_CheckedChanged(sender As Object, e As EventArgs) Handles chkSumPosTop.CheckedChanged
        SubTotalCalc()
    End Sub

    Private Sub chkZeroSumDayExcept_CheckedChanged(sender As Object, e As EventArgs) Handles chkZeroSumDayExcept.CheckedChanged
        CheckVisible()
    End Sub

    Private Sub chkZeroSumCountExcept_CheckedChanged(sender As Object, e As EventArgs) Handles chkZeroSumCountExcept.CheckedChanged
        CheckVisible()
    End Sub
    ''' <summary>
    ''' Shared by the client box and the year box to recolour the focused control; any error is
    ''' ignored.
    ''' </summary>
    Private Sub txtClientName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtClientName.GotFocus, udResultYear.GotFocus
        '-------------------------------------------------------------------------------
        ' 텍스트 박스 GotFocus Event
        '-------------------------------------------------------------------------------
        Try
            txtBoxGotFocusColor(sender, e)
        Catch ex As Exception

        End Try

    End Sub
    Private Sub txtClientName_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtClientName.LostFocus, udResultYear.LostFocus
        '-------------------------------------------------------------------------------
        ' 텍스트 박스 LostFocus Event
        '-------------------------------------------------------------------------------
        txtBoxLostFocusColor(sender, e)
    End Sub
    ''' <summary>
    ''' Enter never reaches the control; in the client box it opens the client lookup, and in every
    ''' other control it moves focus to the next control in tab order.
    ''' </summary>
    Private Sub txtClientName_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtClientName.KeyDown, udResultYear.KeyDown, chkSumPosTop.KeyDown, chkViewMoneyOnly.KeyDown
        '-------------------------------------------------------------------------------
        ' 텍스트 박스 KeyDown Event - 탭, Return키 사용시 포커스 이동
        '-------------------------------------------------------------------------------
        Select Case e.KeyCode
            Case Keys.Enter
                e.SuppressKeyPress = True
                If TypeOf (sender) Is TextBox Then
                    If CType(sender, TextBox).Name = "txtClientName" Then
                        Me.lblClientCode.Text = ""
                        Me.lblClientName.Text = ""
                        Me.txtClientName.Text = Me.txtClientName.Text.Trim
                        ' An empty search stops here so the lookup dialog is not opened with no
                        ' search text.
                        If Me.txtClientName.Text.Trim = "" Then
                            MessageBox.Show("검색할 업체코드 또는 업체명의 일부를 입력하세요.", "검색값 오류", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Me.txtClientName.Focus()
                            Exit Sub
                        End If
                        ' Both shared value sets are cleared first so a result left from an
                        ' earlier lookup cannot be mistaken for the new one.
                        InitReciveValue()
                        InitSendValue()
                        SendValue1 = Me.txtClientName.Text.Trim
                        fmSlipFindAllClientMech.ShowDialog()
                        ' An empty ReciveValue1 means no client was picked, so focus returns to
                        ' the box for another try.
                        If ReciveValue1 = "" Then
                            Me.txtClientName.Focus()
                        Else
                            'Send1.업체코드 Send2.업체명Short
                            Me.lblClientCode.Text = ReciveValue1
                            Me.lblClientName.Text = ReciveValue2
                            Me.txtClientName.Text = ReciveValue2
                            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
                        End If
                    End If
                Else
                    Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
                End If
        End Select
    End Sub
    Private Sub chkInVisibleType_CheckedChanged(sender As Object, e As EventArgs) Handles chkInVisibleType.CheckedChanged
        CheckVisible()
    End Sub

    ''' <summary>
    ''' Colours stock cells by the highlight options; fixed rows and columns and the total row are
    ''' skipped so they keep their own style, and a non-numeric value in a compared cell ends the
    ''' method through the empty Catch.
    ''' </summary>
    Private Sub fGrid_OwnerDrawCell(sender As Object, e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles fGrid.OwnerDrawCell
        If e.Row < fGrid.Rows.Fixed OrElse e.Col < fGrid.Cols.Fixed Then Exit Sub
        Try
            If fGrid.SubtotalPosition = SubtotalPositionEnum.AboveData Then
                If e.Row = 1 Then
                    Exit Sub
                End If
            Else
                If e.Row = fGrid.Rows.Count - 1 Then
                    Exit Sub
                End If
            End If
            If fGrid.Cols(e.Col).Name = "전재고" Then
                If chkHighlight현재고.Checked = True Then
                    e.Style = fGrid.Styles(GridStyleSetName(GridStyleNames.긍정_전경강조))
                End If
                If chkHighLightMinus현재고.Checked = True Then
                    If fGrid(e.Row, "전재고") < 0 Then
                        e.Style = fGrid.Styles(GridStyleSetName(GridStyleNames.부정_배경강조))
                    End If
                End If
            End If
            If fGrid.Cols(e.Col).Name = "현재고" Then
                If chkHighlight현재고.Checked = True Then
                    e.Style = fGrid.Styles(GridStyleSetName(GridStyleNames.긍정_전경강조))
                End If
                If chkHighLightMinus현재고.Checked = True Then
                    If fGrid(e.Row, "현재고") < 0 Then
                        e.Style = fGrid.Styles(GridStyleSetName(GridStyleNames.부정_배경강조))
                    End If
                End If
            End If
            If fGrid.Cols(e.Col).Name = "재고금액" Then
                If chkHighlight현재고.Checked = True Then
                    e.Style = fGrid.Styles(GridStyleSetName(GridStyleNames.긍정_전경강조))
                End If
                If chkHighLightMinus현재고.Checked = True Then
                    If fGrid(e.Row, "재고금액") < 0 Then
                        e.Style = fGrid.Styles(GridStyleSetName(GridStyleNames.부정_배경강조))
                    End If
                End If
            End If
            ' This runs last, so for any column whose name contains 재고금액, including 재고금액 itself,
            ' this style replaces the negative highlight set above.
            If InStr(fGrid.Cols(e.Col).Name, "재고금액", CompareMethod.Text) <> 0 Then
                e.Style = fGrid.Styles(GridStyleSetName(GridStyleNames.긍정_전경강조))
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Styles come from OwnerDrawCell, so a repaint is enough to apply the new setting.
    ''' </summary>
    Private Sub chkHighlight현재고_CheckedChanged(sender As Object, e As EventArgs) Handles chkHighlight현재고.CheckedChanged
        fGrid.Refresh()
    End Sub

    Private Sub chkHighLightMinus현재고_CheckedChanged(sender As Object, e As EventArgs) Handles chkHighLightMinus현재고.CheckedChanged
        fGrid.Refresh()
    End Sub

    ''' <summary>
    ''' Uses a fixed font name with the chosen size, then resizes columns to fit the new text width.
    ''' </summary>
    Private Sub udFontSize_ValueChanged(sender As Object, e As EventArgs) Handles udFontSize.ValueChanged
        fGrid.Font = New Font("굴림체", Convert.ToSingle(udFontSize.Value))
        Me.fGrid.Refresh()
        Me.fGrid.AutoSizeCols()
    End Sub

    ''' <summary>
    ''' Opens the period item stock screen for the clicked row when the selected column is a month
    ''' column of closing stock or stock amount; other columns or a grid holding only the header do
    ''' nothing.
    ''' </summary>
    Private Sub fGrid_DoubleClick(sender As Object, e As EventArgs) Handles fGrid.DoubleClick
        If fGrid.Rows.Count > 1 And (InStr(fGrid.Cols(fGrid.ColSel).Name, "마감재고", CompareMethod.Text) <> 0 Or InStr(fGrid.Cols(fGrid.ColSel).Name, "재고금액", CompareMethod.Text) <> 0) Then
            If fGrid.Cols(fGrid.ColSel).Name.ToString.IndexOf("월") < 0 Then Exit Sub
            InitSendValue()
            SendValue1 = udResultYear.Value
            ' The month number is the text before 월 minus one; for a column named 3월마감재고 the text
            ' is 3, so SendValue2 becomes 2.
            SendValue2 = fGrid.Cols(fGrid.ColSel).Name.ToString.Substring(0, fGrid.Cols(fGrid.ColSel).Name.ToString.IndexOf("월")) - 1
            ' Item code and name come from the current row, which is the row that was
            ' double-clicked.
            SendValue3 = fGrid.Item(fGrid.Row, "품목코드")
            SendValue4 = fGrid.Item(fGrid.Row, "품명")
            ' The target screen is opened through the main form's menu handler, which reads the
            ' SendValue fields set above.
            fmMain.mnu기간별품목재고수불_Click(sender, e)

        End If

    End Sub

    Private Sub fGrid_Click(sender As Object, e As EventArgs) Handles fGrid.Click
    End Sub

    Private Sub cbResultMonth_SelectionChangeCommitted(sender As Object, e As EventArgs)
        fGrid.DataSource = Nothing
        fGrid.Rows.Count = 1
        fGrid.Clear()
    End Sub

    ''' <summary>
    ''' Any change of year empties the grid so the rows shown always belong to the year in the box;
    ''' the header row is kept.
    ''' </summary>
    Private Sub udResultYear_ValueChanged(sender As Object, e As EventArgs) Handles udResultYear.ValueChanged
        fGrid.DataSource = Nothing
        fGrid.Rows.Count = 1
        fGrid.Clear()
    End Sub

    Private Sub chkViewAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkViewAll.CheckedChanged
        CheckVisible()
    End Sub
End Class
