Imports C1.Win.C1FlexGrid

''' <summary>
''' 업무종합 탭 : 매출/매입/생산 의뢰/생산 완료 현황의 월간 일별 표(기간, 전월/금월/익월, 새로고침),
''' 날을 고르면 오른쪽에 그날의 전표 목록, 전표를 고르면 그 상세.
''' </summary>
Partial Public Class fmMain

    Private Sub TotalInfoLoad()
        ' Every adapter gets the connection string before the first Fill, which runs in the
        ' btnMonth_Click calls below.
        Me.월간일별매출현황TableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString
        Me.월간일별구매현황TableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString
        Me.월간일별생산의뢰현황TableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString
        Me.월간일별생산완료현황TableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString
        Me.일매출리스트TableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString
        Me.매출디테일TableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString
        Me.일구매리스트TableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString
        Me.구매디테일TableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString
        Me.일생산의뢰리스트TableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString
        Me.생산의뢰디테일TableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString
        Me.일생산완료리스트TableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString
        Me.생산완료디테일TableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString

        ' 날을 고르면 그 현황판이 앞으로 오므로 매출을 맨 나중에 읽어 매출 현황이 보이게 한다.
        Call btnMonth_Click(btnCurrent생산완료, Nothing)
        Call btnMonth_Click(btnCurrent생산의뢰, Nothing)
        Call btnMonth_Click(btnCurrent매입현황, Nothing)
        Call btnMonth_Click(btnCurrent매출현황, Nothing)
    End Sub

    ''' <summary>전월/금월/익월 : 시작일이 속한 달(금월은 오늘이 속한 달)에서 한 달 옮겨 그 달 첫날~말일로 다시 읽는다.</summary>
    Private Sub btnMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnPrev매출현황.Click, btnCurrent매출현황.Click, btnNext매출현황.Click, btnPrev매입현황.Click, btnCurrent매입현황.Click, btnNext매입현황.Click,
                btnPrev생산의뢰.Click, btnCurrent생산의뢰.Click, btnNext생산의뢰.Click, btnPrev생산완료.Click, btnCurrent생산완료.Click, btnNext생산완료.Click
        ' All behaviour comes from the button's name. The suffix picks the date pickers and the
        ' reload, and the prefix picks the direction, so renaming a button changes what it does.
        Dim name As String = CType(sender, Control).Name
        Dim dtStart As DateTimePicker, dtEnd As DateTimePicker
        If name.EndsWith("매출현황") Then
            dtStart = dt매출현황시작 : dtEnd = dt매출현황끝
        ElseIf name.EndsWith("매입현황") Then
            dtStart = dt매입현황시작 : dtEnd = dt매입현황끝
        ElseIf name.EndsWith("생산의뢰") Then
            dtStart = dt생산의뢰현황시작 : dtEnd = dt생산의뢰현황끝
        Else
            ' Any name not ending in 매출현황, 매입현황 or 생산의뢰 falls through to the 생산완료 pickers.
            dtStart = dt생산완료현황시작 : dtEnd = dt생산완료현황끝
        End If

        Dim first As Date
        If name.StartsWith("btnCurrent") Then
            ' 금월 always starts from today's month, whatever the pickers showed.
            first = DateFirstDayOfString(Today.ToString("yyyy-MM-dd"))
        Else
            ' 전월 and 익월 step from the current start picker, not from today, so repeated clicks
            ' keep moving one month each time.
            first = DateFirstDayOfString(dtStart.Value.ToString("yyyy-MM-dd")).AddMonths(IIf(name.StartsWith("btnPrev"), -1, 1))
        End If
        dtStart.Value = first
        ' The end is one month after the start minus one day. A start on the 1st of a 30-day month
        ' ends on day 30 of that month.
        dtEnd.Value = first.AddMonths(1).AddDays(-1)

        If name.EndsWith("매출현황") Then
            Call btn매출현황Reload_Click(sender, e)
        ElseIf name.EndsWith("매입현황") Then
            Call btn매입현황Reload_Click(sender, e)
        ElseIf name.EndsWith("생산의뢰") Then
            Call btn생산의뢰Reload_Click(sender, e)
        Else
            Call btn생산완료Reload_Click(sender, e)
        End If
    End Sub

    Friend Sub btn매출현황Reload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn매출현황Reload.Click
        ' .Date drops the time part, so the period runs from midnight to midnight.
        Call MonthGridReload(fgrid월간매출현황, Sub() Me.월간일별매출현황TableAdapter.Fill(Me.VELTAFEN21DBDataSet.월간일별매출현황, dt매출현황시작.Value.Date, dt매출현황끝.Value.Date))
    End Sub

    Private Sub btn매입현황Reload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn매입현황Reload.Click
        Call MonthGridReload(fgrid월간매입현황, Sub() Me.월간일별구매현황TableAdapter.Fill(Me.VELTAFEN21DBDataSet.월간일별구매현황, dt매입현황시작.Value.Date, dt매입현황끝.Value.Date))
    End Sub

    Private Sub btn생산의뢰Reload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn생산의뢰Reload.Click
        Call MonthGridReload(fgrid월간생산의뢰현황, Sub() Me.월간일별생산의뢰현황TableAdapter.Fill(Me.VELTAFEN21DBDataSet.월간일별생산의뢰현황, dt생산의뢰현황시작.Value.Date, dt생산의뢰현황끝.Value.Date))
    End Sub

    Private Sub btn생산완료Reload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn생산완료Reload.Click
        Call MonthGridReload(fgrid월간생산완료현황, Sub() Me.월간일별생산완료현황TableAdapter.Fill(Me.VELTAFEN21DBDataSet.월간일별생산완료현황, dt생산완료현황시작.Value.Date, dt생산완료현황끝.Value.Date))
    End Sub

    ''' <summary>읽고 나서 일자를 뺀 숫자 열마다 맨 아래에 합계 줄을 붙인다.</summary>
    Private Sub MonthGridReload(ByVal grid As C1FlexGrid, ByVal fill As Action)
        Me.Cursor = Cursors.WaitCursor
        Try
            fill()
            ' Clears earlier total rows, so that only one set of totals exists after each reload.
            grid.Subtotal(AggregateEnum.Clear, 0, -1, 0, "")
            For Each col As Column In grid.Cols
                ' Fixed columns, the 일자 column and any Date column are skipped. Every other column
                ' is given a Sum.
                If col.Index >= grid.Cols.Fixed AndAlso col.Name <> "일자" AndAlso col.DataType IsNot GetType(Date) Then
                    ' Level 0 with group column -1 adds a single grand-total row labelled 합계. Its
                    ' 일자 cell is not a Date, which DayListFill relies on to ignore that row.
                    grid.Subtotal(AggregateEnum.Sum, 0, -1, col.Index, "합계")
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "현황 읽기 오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnExport업무종합_매출현황_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport업무종합_매출현황.Click
        ' The same export permission check as the company lists.
        If UserPermission.P_EXPORT = False Then
            MessageBox.Show("권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The export name carries the shown period, from the start picker to the end picker.
        ExportXLS(Me, fgrid월간매출현황, "매출현황 " & dt매출현황시작.Value.ToString("yyyy-MM-dd") & " ~ " & dt매출현황끝.Value.ToString("yyyy-MM-dd"))
    End Sub

    '****************************************************************************************************************************************
    ' 날 → 그날의 전표 목록 → 전표 상세
    '****************************************************************************************************************************************
    Private Sub fgrid월간매출현황_DayChosen(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgrid월간매출현황.AfterRowColChange, fgrid월간매출현황.Click
        ' The 매출 day list adapter receives the day as yyyy-MM-dd text. The other three day list
        ' adapters receive the Date itself.
        Call DayListFill(fgrid월간매출현황, pan매출현황, lbl매출Master, "매출현황", Me.VELTAFEN21DBDataSet.매출디테일,
                         Sub(d) Me.일매출리스트TableAdapter.Fill(Me.VELTAFEN21DBDataSet.일매출리스트, d.ToString("yyyy-MM-dd")))
    End Sub

    Private Sub fgrid월간매입현황_DayChosen(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgrid월간매입현황.AfterRowColChange, fgrid월간매입현황.Click
        Call DayListFill(fgrid월간매입현황, pan매입현황, lbl매입Master, "매입현황", Me.VELTAFEN21DBDataSet.구매디테일,
                         Sub(d) Me.일구매리스트TableAdapter.Fill(Me.VELTAFEN21DBDataSet.일구매리스트, d))
    End Sub

    Private Sub fgrid월간생산의뢰현황_DayChosen(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgrid월간생산의뢰현황.AfterRowColChange, fgrid월간생산의뢰현황.Click
        Call DayListFill(fgrid월간생산의뢰현황, pan생산의뢰현황, lbl생산의뢰Master, "생산의뢰현황", Me.VELTAFEN21DBDataSet.생산의뢰디테일,
                         Sub(d) Me.일생산의뢰리스트TableAdapter.Fill(Me.VELTAFEN21DBDataSet.일생산의뢰리스트, d))
    End Sub

    Private Sub fgrid월간생산완료현황_DayChosen(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgrid월간생산완료현황.AfterRowColChange, fgrid월간생산완료현황.Click
        Call DayListFill(fgrid월간생산완료현황, pan생산현황, lbl생산완료Master, "생산완료현황", Me.VELTAFEN21DBDataSet.생산완료디테일,
                         Sub(d) Me.일생산완료리스트TableAdapter.Fill(Me.VELTAFEN21DBDataSet.일생산완료리스트, d))
    End Sub

    ''' <summary>
    ''' 고른 줄이 날이면(합계 줄이 아니면) 그날의 목록을 읽고, 이전 전표의 상세는 비운다.
    ''' 이미 고른 줄을 다시 눌러도(Click) 그 현황판이 앞으로 온다.
    ''' </summary>
    Private Sub DayListFill(ByVal grid As C1FlexGrid, ByVal pan As Panel, ByVal lblTitle As Label, ByVal title As String, ByVal detail As DataTable, ByVal fill As Action(Of Date))
        ' Header rows are ignored, and so is the 합계 row, whose 일자 is not a Date.
        If grid.Row < grid.Rows.Fixed OrElse Not TypeOf grid(grid.Row, "일자") Is Date Then Exit Sub
        Dim d As Date = CDate(grid(grid.Row, "일자"))
        ' The panel comes forward and is titled before loading, so it is shown even when the load
        ' fails.
        pan.BringToFront()
        lblTitle.Text = title & " " & d.ToString("yyyy-MM-dd")
        Try
            ' The previous slip's detail lines are cleared first, so they do not stay next to a
            ' list from another day.
            detail.Clear()
            fill(d)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "현황 읽기 오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub fgrid매출Master_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgrid매출Master.AfterRowColChange
        ' The slip number is passed on as text taken from the 전표번호 column of the master row.
        Call SlipDetailFill(fgrid매출Master, fgrid매출Detail, Sub(no) Me.매출디테일TableAdapter.Fill(Me.VELTAFEN21DBDataSet.매출디테일, no))
    End Sub

    Private Sub fgrid매입Master_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgrid매입Master.AfterRowColChange
        Call SlipDetailFill(fgrid매입Master, fgrid매입Detail, Sub(no) Me.구매디테일TableAdapter.Fill(Me.VELTAFEN21DBDataSet.구매디테일, no))
    End Sub

    Private Sub fgrid생산의뢰Master_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgrid생산의뢰Master.AfterRowColChange
        Call SlipDetailFill(fgrid생산의뢰Master, fgrid생산의뢰Detail, Sub(no) Me.생산의뢰디테일TableAdapter.Fill(Me.VELTAFEN21DBDataSet.생산의뢰디테일, no))
    End Sub

    Private Sub fgrid생산완료Master_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgrid생산완료Master.AfterRowColChange
        Call SlipDetailFill(fgrid생산완료Master, fgrid생산완료Detail, Sub(no) Me.생산완료디테일TableAdapter.Fill(Me.VELTAFEN21DBDataSet.생산완료디테일, no))
    End Sub

    ''' <summary>고른 전표의 상세를 읽고 수량 열들(매출/매입은 소계도)의 합계 줄을 붙인다.</summary>
    Private Sub SlipDetailFill(ByVal master As C1FlexGrid, ByVal detail As C1FlexGrid, ByVal fill As Action(Of String))
        ' With no data row selected, the detail grid keeps what it shows.
        If master.Row < master.Rows.Fixed Then Exit Sub
        Try
            fill(Convert.ToString(master(master.Row, "전표번호")))
            ' Old totals are removed before new ones are added, as in MonthGridReload.
            detail.Subtotal(AggregateEnum.Clear, 0, -1, 0, "")
            For Each colName As String In {"수량", "의뢰량", "생산량", "소계"}
                ' Only the listed columns that exist in this detail grid get a total. A 생산의뢰
                ' detail with only 의뢰량 gets one total column.
                If detail.Cols.Contains(colName) Then detail.Subtotal(AggregateEnum.Sum, 0, -1, detail.Cols(colName).Index, "합계")
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "전표 읽기 오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
End Class
