Imports System
Imports System.io
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports Microsoft.VisualBasic

Partial Public Class fmCustomConditionReport
    Inherits System.Windows.Forms.Form

#Region "사용자 정의 함수"
    ''' <summary>
    ''' Builds the WHERE-clause body and ORDER BY tail of a report query, then handles keys, totals
    ''' and column menus on the condition and result grids. The selected job in cboSelectJob picks a
    ''' date column, bounded by dtStart and dtEnd. Each complete row of grdCondition then adds one
    ''' AND-ed test, and the same rows add extra sort keys after the job's date column. Key handlers
    ''' on the form and grids send F5 to btnResult_Click. Sorting, filtering and the checkbox each
    ''' call SubTotalCalc, and the right-click menu hides the clicked column or shows all columns
    ''' again.
    ''' </summary>
    Private Function MakeSqlWhere(ByVal TypeString As String) As String
        Dim SortString As String = ""
        MakeSqlWhere = ""

        Dim sb As New System.Text.StringBuilder

        sb.Append("    ")

        ' Both bounds are inclusive, and ToShortDateString writes each date in the current
        ' culture's short date format, with no time part.
        Select Case cboSelectJob.SelectedValue.ToString
            Case "생산의뢰"
                sb.Append("( ")

                sb.Append("작성일자 >= '" & dtStart.Value.ToShortDateString & "'")
                sb.Append(" AND ")
                sb.Append("작성일자 <= '" & dtEnd.Value.ToShortDateString & "'")

                sb.Append(" )" & vbCrLf)
            Case "생산완료"
                sb.Append("( ")

                sb.Append("생산일 >= '" & dtStart.Value.ToShortDateString & "'")
                sb.Append(" AND ")
                sb.Append("생산일 <= '" & dtEnd.Value.ToShortDateString & "'")

                sb.Append(" )" & vbCrLf)
            Case "구매발주"
                sb.Append("( ")

                sb.Append("주문일자 >= '" & dtStart.Value.ToShortDateString & "'")
                sb.Append(" AND ")
                sb.Append("주문일자 <= '" & dtEnd.Value.ToShortDateString & "'")

                sb.Append(" )" & vbCrLf)
            Case "매입"
                sb.Append("( ")

                sb.Append(" 매입일자 >= '" & dtStart.Value.ToShortDateString & "'")
                sb.Append(" AND ")
                sb.Append(" 매입일자 <= '" & dtEnd.Value.ToShortDateString & "'")

                sb.Append(" )" & vbCrLf)

            Case "매출"
                sb.Append("( ")

                sb.Append(" 매출일자 >= '" & dtStart.Value.ToShortDateString & "'")
                sb.Append(" AND ")
                sb.Append(" 매출일자 <= '" & dtEnd.Value.ToShortDateString & "'")

                sb.Append(" )" & vbCrLf)
            Case "반품"
                sb.Append("( ")

                sb.Append(" 반품일자 >= '" & dtStart.Value.ToShortDateString & "'")
                sb.Append(" AND ")
                sb.Append(" 반품일자 <= '" & dtEnd.Value.ToShortDateString & "'")

                sb.Append(" )" & vbCrLf)
            Case "입금"
                sb.Append("( ")

                sb.Append(" 입금일자 >= '" & dtStart.Value.ToShortDateString & "'")
                sb.Append(" AND ")
                sb.Append(" 입금일자 <= '" & dtEnd.Value.ToShortDateString & "'")

                sb.Append(" )" & vbCrLf)
            Case "출금"
                sb.Append("( ")

                sb.Append(" 출금일자 >= '" & dtStart.Value.ToShortDateString & "'")
                sb.Append(" AND ")
                sb.Append(" 출금일자 <= '" & dtEnd.Value.ToShortDateString & "'")

                sb.Append(" )" & vbCrLf)
            Case "매입공제", "매출공제"
                sb.Append("( ")

                sb.Append(" 공제일 >= '" & dtStart.Value.ToShortDateString & "'")
                sb.Append(" AND ")
                sb.Append(" 공제일 <= '" & dtEnd.Value.ToShortDateString & "'")

                sb.Append(" )" & vbCrLf)
            Case "AS현황"
                sb.Append("( ")

                ' These two jobs compare full timestamps, so the range runs from 00:00:00 on the
                ' start day to 23:59:59 on the end day, and entries made during the end day still
                ' match.
                sb.Append(" QCAS.접수일시 >= '" & Format(dtStart.Value, "yyyy-MM-dd 00:00:00") & "'")
                sb.Append(" AND ")
                sb.Append(" QCAS.접수일시 <=  '" & Format(dtEnd.Value, "yyyy-MM-dd 23:59:59") & "'")

                sb.Append(" )" & vbCrLf)
            Case "생산의뢰_전표열람현황"
                sb.Append("( ")

                sb.Append(" 열람일시 >= '" & Format(dtStart.Value, "yyyy-MM-dd 00:00:00") & "'")
                sb.Append(" AND ")
                sb.Append(" 열람일시 <= '" & Format(dtEnd.Value, "yyyy-MM-dd 23:59:59") & "'")
                sb.Append(" AND ")
                ' Only rows whose 작업명 marks a read of the production request slip are kept, on top
                ' of the time range.
                sb.Append(" 작업명 = '생산의뢰전표_읽음'")

                sb.Append(" )" & vbCrLf)
            Case Else
        End Select
        ''=============================================

        For lp = 1 To grdCondition.Rows.Count - 1
            ' The loop starts at row 1, skipping row 0. A row is used only when 필드, 조건, 조건값 and 정렬
            ' are all non-empty, so a half-filled row adds neither a filter here nor a sort key in
            ' the later loop.
            If String.IsNullOrEmpty(grdCondition(lp, "필드")) _
                Or String.IsNullOrEmpty(grdCondition(lp, "조건")) _
                Or String.IsNullOrEmpty(grdCondition(lp, "조건값")) _
                Or String.IsNullOrEmpty(grdCondition(lp, "정렬")) Then
            Else
                ' Each used row is joined with AND after the date-range clause, so every condition
                ' must hold.
                sb.Append("    AND ")
                Select Case grdCondition(lp, "조건")
                    Case "LIKE"
                        ' A value containing "(주)" also matches the single-character ㈜ spelling.
                        ' For example, 조건값 "(주)가나" gives LIKE '%(주)가나%' OR LIKE '%㈜가나%' inside
                        ' brackets.
                        If InStr(grdCondition(lp, "조건값"), "(주)") > 0 Then
                            sb.Append("( ")
                            sb.Append("  " & grdCondition(lp, "필드") & " LIKE '%" & EscapeSqlText(grdCondition(lp, "조건값")) & "%' ")
                            sb.Append("    OR ")
                            sb.Append("  " & grdCondition(lp, "필드") & " LIKE '%" & EscapeSqlText(Replace(grdCondition(lp, "조건값"), "(주)", "㈜")) & "%' ")
                            sb.Append(") ")
                        Else
                            sb.Append("  " & grdCondition(lp, "필드") & " LIKE '%" & EscapeSqlText(grdCondition(lp, "조건값")) & "%' ")
                        End If
                    Case "NOT LIKE"
                        ' For NOT LIKE the two spellings are joined with AND, so a record holding
                        ' either spelling is excluded.
                        If InStr(grdCondition(lp, "조건값"), "(주)") > 0 Then
                            sb.Append("( ")
                            sb.Append("  " & grdCondition(lp, "필드") & " NOT LIKE '%" & EscapeSqlText(grdCondition(lp, "조건값")) & "%' ")
                            sb.Append("    AND ")
                            sb.Append("  " & grdCondition(lp, "필드") & " NOT LIKE '%" & EscapeSqlText(Replace(grdCondition(lp, "조건값"), "(주)", "㈜")) & "%' ")
                            sb.Append(") ")
                        Else
                            sb.Append("  " & grdCondition(lp, "필드") & " NOT LIKE '%" & EscapeSqlText(grdCondition(lp, "조건값")) & "%' ")
                        End If
                    Case Else
                        ' Numeric values go in unquoted, written with the "R" format and invariant
                        ' culture so the decimal point is always ".". For example, "3.50" becomes
                        ' 3.5.
                        If IsNumeric(grdCondition(lp, "조건값")) Then
                            sb.Append("    " & grdCondition(lp, "필드") & " " & grdCondition(lp, "조건") & " " & CDbl(grdCondition(lp, "조건값")).ToString("R", System.Globalization.CultureInfo.InvariantCulture))
                        Else
                            ' Non-numeric values are quoted with apostrophes doubled. 필드 and 조건
                            ' are inserted into the SQL as they stand.
                            sb.Append("    " & grdCondition(lp, "필드") & " " & grdCondition(lp, "조건") & " '" & EscapeSqlText(grdCondition(lp, "조건값")) & "'")
                        End If
                End Select
            End If
        Next
        ''=============================================
        sb.Append(vbCrLf)
        ' The first sort key is the job's date column. It is descending for every job except the
        ' viewing log, which is ascending.
        sb.Append("ORDER BY" & vbCrLf)
        sb.Append("    ")
        Select Case cboSelectJob.SelectedValue.ToString
            Case "생산의뢰"
                sb.Append("작성일자 DESC ")
            Case "생산완료"
                sb.Append("생산일 DESC ")
            Case "구매발주"
                sb.Append("주문일자 DESC ")
            Case "매입"
                sb.Append("매입일자 DESC ")
            Case "매출"
                sb.Append("매출일자 DESC ")
            Case "반품"
                sb.Append("반품일자 DESC ")
            Case "입금"
                sb.Append("입금일자 DESC ")
            Case "출금"
                sb.Append("출금일자 DESC ")
            Case "매입공제", "매출공제"
                sb.Append("공제일   DESC ")
            Case "AS현황"
                sb.Append("QCAS.접수일시  DESC ")
            Case "생산의뢰_전표열람현황"
                sb.Append("열람일시 ASC ")
            Case Else
        End Select
        ' Same completeness test as the filter loop. Extra sort keys follow in grid row order,
        ' each prefixed with a comma so it comes after the first key.
        For lp = 1 To grdCondition.Rows.Count - 1
            If String.IsNullOrEmpty(grdCondition(lp, "필드")) _
                Or String.IsNullOrEmpty(grdCondition(lp, "조건")) _
                Or String.IsNullOrEmpty(grdCondition(lp, "조건값")) _
                Or String.IsNullOrEmpty(grdCondition(lp, "정렬")) Then
            Else
                ' 기본 adds no sort key. Any value other than 기본 or 오름차순 gives DESC.
                If grdCondition(lp, "정렬") = "기본" Then ''닥치고 기본!!
                Else
                    If grdCondition(lp, "정렬") = "오름차순" Then
                        SortString &= " , " & grdCondition(lp, "필드") & " ASC " ''오름차순
                    Else
                        SortString &= " , " & grdCondition(lp, "필드") & " DESC " ''내림차순
                    End If
                End If
            End If
        Next
        ' SortString is empty when no row asks for a sort, leaving only the date key.
        sb.Append("    " & SortString)

        MakeSqlWhere = sb.ToString
    End Function

    ''' <summary>
    ''' Doubling each single quote keeps the value inside its SQL literal. For example, O'Neil
    ''' becomes O''Neil.
    ''' </summary>
    Private Shared Function EscapeSqlText(ByVal value As Object) As String
        Return Replace(CStr(value), "'", "''")
    End Function
#End Region


#Region "그리드 키다운"
    ''그리드 조건 
    Private Sub grdCondition_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles grdCondition.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter ''엔터키 안먹게...
                Return
            Case Keys.Delete ''선택한 행의 내용 지우기
                Dim SelectedRange As C1.Win.C1FlexGrid.CellRange
                SelectedRange = grdCondition.Selection
                ' Delete clears only cell content, not formatting, for every column of the
                ' selected rows from r1 to r2. Handled stops the grid's own Delete processing.
                grdCondition.Clear(C1.Win.C1FlexGrid.ClearFlags.Content, SelectedRange.r1, 0, SelectedRange.r2, grdCondition.Cols.Count - 1)
                e.Handled = True
            Case Keys.F12
                Return
            Case Keys.C And e.Control
                Return
            Case Keys.V And e.Control
                Return
        End Select
    End Sub
#End Region


#Region "폼에서 키 다운"
    Private Sub fmCustomConditionReport_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter ''엔터키 안먹게...
                Return
            Case Keys.Delete ''클릭 중인 셀 지우기..(드래그 안했을 때)
                ''사실 할것도 없다
            Case Keys.F5
                ' F5 reruns the query by calling the result button's handler directly, passing the
                ' key arguments as its EventArgs.
                btnResult_Click(sender, e)
            Case Keys.C And e.Control
                Return
            Case Keys.V And e.Control
                Return
            Case Keys.F And e.Control
                txtFindList.Focus()
            Case Keys.F3
                ' F3 forwards the same key event to the find box's handler, as if the key had been
                ' pressed there.
                txtFindList_KeyDown(txtFindList, e)
            Case Keys.F6
                ' F6 moves focus from anywhere on the form to the result grid.
                grdResult.Focus()
            Case Else
        End Select
    End Sub
#End Region

#Region "결과 키다운"
    Private Sub grdResult_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles grdResult.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter ''엔터키 안먹게...
                Return
            Case Keys.Delete ''클릭 중인 셀 지우기..(드래그 안했을 때)
                ''사실 할것도 없다
            Case Keys.F5
                btnResult_Click(sender, e)
            Case Keys.C And e.Control
                ' Ctrl+C replaces the clipboard with the text of the grid's current selection,
                ' taken from Clip.
                Clipboard.Clear()
                Clipboard.SetText(grdResult.Clip)
            Case Keys.V And e.Control
                Return
        End Select
    End Sub
#End Region

    Private Sub chkSumPosTop_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSumPosTop.CheckedChanged
        ' Totals are recomputed whenever this box is toggled.
        SubTotalCalc()
    End Sub

    Private Sub grdResult_AfterFilter(sender As Object, e As System.EventArgs) Handles grdResult.AfterFilter
        ' Filtering changes which rows are visible, so totals are recomputed after each filter.
        SubTotalCalc()
    End Sub

    Private Sub grdResult_AfterSort(sender As Object, e As C1.Win.C1FlexGrid.SortColEventArgs) Handles grdResult.AfterSort
        ' Sorting reorders rows, so totals are rebuilt after every sort.
        SubTotalCalc()
    End Sub

#Region "닫기"

    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        ' Dispose closes the form and releases its controls.
        Me.Dispose()
    End Sub

#End Region

#Region "조회 결과 우측메뉴"
    Private Sub 감추기ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 감추기ToolStripMenuItem.Click
        '필터 먼저
        If grdResult.Rows.Count > 1 Then
            ' Column 0 is excluded. The test reads ColSel, but the column reset and hidden is Col.
            If grdResult.ColSel > 0 Then ''COL 0 Will not work
                grdResult.Cols(grdResult.Col).Filter.Reset()
                ' The column's filter is reset and filters reapplied before hiding, so rows
                ' removed by a filter on this column come back rather than staying silently
                ' filtered.
                grdResult.ApplyFilters()

                ''감춘다
                grdResult.Cols(grdResult.Col).Visible = False
            End If
        End If
    End Sub

    Private Sub 모두보이기ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 모두보이기ToolStripMenuItem.Click
        '보이기
        For Each c As C1.Win.C1FlexGrid.Column In grdResult.Cols()
            ' This also reveals the 서브키 column, which is why HideSubkeyCols runs right after.
            If c.IsVisible = False Then c.Visible = True
        Next
        HideSubkeyCols()
    End Sub

    Private Sub HideSubkeyCols()
        Try
            ' When the grid has no 서브키 column the lookup throws and is swallowed, so the call does
            ' nothing.
            grdResult.Cols("서브키").Visible = False
        Catch ex As Exception

        End Try
    End Sub
    Private Sub grdResult_MouseClick(sender As Object, e As MouseEventArgs) Handles grdResult.MouseClick
        Try
            If e.Button = MouseButtons.Right Then
                ' A right click first moves the current cell to the one under the pointer, so the
                ' hide item acts on the clicked column. The menu then opens at the click point,
                ' and any exception here is swallowed.
                grdResult.Col = grdResult.MouseCol
                grdResult.Row = grdResult.MouseRow
                ctHideMenu.Show(grdResult, e.Location)
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region
End Class
