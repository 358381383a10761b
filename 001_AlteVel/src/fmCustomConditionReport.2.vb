Imports C1.Win.C1FlexGrid
Imports System.Data.SqlClient

Partial Public Class fmCustomConditionReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a connection, command and adapter from the given SQL text and returns the filled
    ''' table; SqlDataAdapter.Fill opens a closed connection itself and closes it again afterwards,
    ''' so no explicit Open is needed. The table's Locale is set to the invariant culture so later
    ''' sorting and comparing of its values does not follow the user's regional settings.
    ''' </summary>
    Private Shared Function GetData(sqlCommand As String) As DataTable
        Dim connection As New SqlClient.SqlConnection(SqlConnectString.ConnectionString)
        Dim command As New SqlClient.SqlCommand(sqlCommand, connection)
        Dim adapter As New SqlClient.SqlDataAdapter()
        adapter.SelectCommand = command
        Dim table As New DataTable()
        table.Locale = System.Globalization.CultureInfo.InvariantCulture
        adapter.Fill(table)
        Return table
    End Function

    ''' <summary>
    ''' Fills the job selector, sets the starting field list, builds the initial SQL text, applies
    ''' the report grid font read from the registry (with 굴림 at size 9 as defaults), then restores
    ''' saved conditions.
    ''' </summary>
    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim list As New ArrayList()
        list.Add(New ClsJobList("생산의뢰", "생산의뢰"))
        list.Add(New ClsJobList("생산완료", "생산완료"))
        list.Add(New ClsJobList("구매발주", "구매발주"))
        ' The display text and the value can differ: this entry shows "매입(구매)" but its value is
        ' "매입", and that value is the one matched by the Select Case in
        ' cboSelectJob_SelectedIndexChanged.
        list.Add(New ClsJobList("매입(구매)", "매입"))
        list.Add(New ClsJobList("매출", "매출"))
        list.Add(New ClsJobList("반품", "반품"))
        list.Add(New ClsJobList("입금", "입금"))
        list.Add(New ClsJobList("출금", "출금"))
        list.Add(New ClsJobList("매입공제", "매입공제"))
        list.Add(New ClsJobList("매출공제", "매출공제"))
        list.Add(New ClsJobList("AS현황", "AS현황"))
        list.Add(New ClsJobList("생산의뢰_전표열람현황", "생산의뢰_전표열람현황"))

        With cboSelectJob
            .DataSource = list
            .DisplayMember = "LongName"
            .ValueMember = "ShortName"
            .SelectedIndex = 0
        End With
        With grdCondition
            ' Pipe-separated entries become the drop-down choices of the 필드 column; this list is
            ' the same as the 생산의뢰 case because index 0, set just above, is 생산의뢰.
            .Cols("필드").ComboList = "담당|전표번호|업체코드|업체명|현장명|담당전화|품목코드|품명|수량|작성자|내역비고|구분1|구분2|구분3"
        End With
        richSql.Text = MakeSqlWhere(cboSelectJob.SelectedValue.ToString)

        '// 결과그리드에 리포트환경설정의 워드폰트 셋팅
        grdResult.Font = New Font(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "REPORT_GRID_FONTNAME", "굴림"), Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "REPORT_GRID_FONTSIZE", 9))
        '//기존 설정 불러온다.
        Call LoadCondtionReg()
    End Sub

    ''' <summary>
    ''' A new job clears the condition values, resets the result grid, swaps the field choices and
    ''' regenerates the SQL text, so conditions written for one job never carry over to another.
    ''' </summary>
    Private Sub cboSelectJob_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboSelectJob.SelectedIndexChanged
        Me.Text = fmTitleString & " - " & cboSelectJob.SelectedItem.LongName.ToString
        InitClearGrid(grdCondition)
        InitGrid(grdResult)

        ' Matches on ShortName (the ValueMember), not on the displayed LongName; a value with no
        ' Case here keeps the previous field list.
        Select Case cboSelectJob.SelectedValue.ToString
            Case "생산의뢰"
                grdCondition.Cols("필드").ComboList = "담당|전표번호|업체코드|업체명|현장명|담당전화|품목코드|품명|수량|작성자|내역비고|구분1|구분2|구분3"
            Case "생산완료"
                grdCondition.Cols("필드").ComboList = "전표번호|생산의뢰번호|부서ID|부서명|품목코드|품명|의뢰량|생산량|특이사항|비고|구분1|구분2|구분3"
            Case "구매발주"
                grdCondition.Cols("필드").ComboList = "전표번호|업체코드|업체명|현장명|배송지|작성자|품목코드|품명|수량|내역비고|구분1|구분2|구분3"
            Case "매입"
                grdCondition.Cols("필드").ComboList = "전표번호|업체코드|업체명|전표비고|아이템|계정|그룹|품목코드|품명|수량|단가|합계|내역비고|구분1|구분2|구분3"
            Case "매출"
                grdCondition.Cols("필드").ComboList = "담당|전표번호|업체코드|업체명|생산의뢰현장명|전표비고|아이템|계정|그룹|품목코드|품명|수량|단가|합계|현장담당자및내부비고|출력비고|구분1|구분2|구분3"
            Case "반품"
                grdCondition.Cols("필드").ComboList = "담당|전표번호|업체코드|업체명|전표비고|아이템|계정|그룹|반품코드|반품종류|품목코드|품명|수량|단가|합계|비고|구분1|구분2|구분3"
            Case "입금"
                grdCondition.Cols("필드").ComboList = "담당|전표번호|업체코드|업체명|전표비고|종류ID|종류명|금액|은행|지점|발행자|어음번호"
            Case "출금"
                grdCondition.Cols("필드").ComboList = "전표번호|업체코드|업체명|전표비고|종류ID|종류명|금액|어음번호"
            Case "매입공제"
                grdCondition.Cols("필드").ComboList = "전표번호|업체코드|업체명|공제코드|공제명|금액|비고"
            Case "매출공제"
                grdCondition.Cols("필드").ComboList = "담당|전표번호|업체코드|업체명|공제코드|공제명|금액|비고"
            Case "AS현황"
                ' 조건항목
                grdCondition.Cols("필드").ComboList = "AS접수전표번호|담당|매출처명|현장담당자|연락처|현장주소|품명|접수불량유형|처리상태|AS처리방법|확정불량원인업체|처리불량유형|처리업체"
            Case "생산의뢰_전표열람현황"
                grdCondition.Cols("필드").ComboList = "전표번호|직원명"
        End Select
        '// SQL SELECT 문을 생성한다. WHERE 절 제외
        richSql.Text = MakeSqlWhere(cboSelectJob.SelectedValue.ToString)
    End Sub

    ''' <summary>
    ''' Both date pickers share this handler, and every date button below changes their values, so
    ''' each button press also refreshes the SQL text.
    ''' </summary>
    Private Sub dtStart_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtEnd.ValueChanged, dtStart.ValueChanged
        richSql.Text = MakeSqlWhere(cboSelectJob.SelectedValue.ToString)
    End Sub

    Private Sub grdCondition_CellChanged(sender As System.Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles grdCondition.CellChanged
        richSql.Text = MakeSqlWhere(cboSelectJob.SelectedValue.ToString)
    End Sub

    ''' <summary>
    ''' Clears cell contents from row 1 to the last row over all columns, leaving row 0 and the row
    ''' count as they are; any exception from Clear is ignored.
    ''' </summary>
    Private Sub InitClearGrid(ByRef g As C1FlexGrid)
        Try
            g.Clear(ClearFlags.Content, 1, 0, g.Rows.Count - 1, g.Cols.Count - 1)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The binding source and the grid's DataSource are detached before the row count is cut to 1,
    ''' so only row 0 remains; errors are ignored as in InitClearGrid.
    ''' </summary>
    Private Sub InitGrid(ByRef g As C1FlexGrid)
        Try
            bindingSource1.DataSource = Nothing
            g.DataSource = Nothing
            g.Rows.Count = 1
            g.Clear(ClearFlags.Content, 1, 0, g.Rows.Count - 1, g.Cols.Count - 1)
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Each date button resets the result grid so results shown never belong to a different range
    ''' than the pickers.
    ''' </summary>
    Private Sub btnToday_Click(sender As System.Object, e As System.EventArgs) Handles btnToday.Click
        dtStart.Value = Now
        dtEnd.Value = Now
        Call InitGrid(grdResult)
    End Sub

    ''' <summary>
    ''' The end is collapsed onto the new start, so a range of several days becomes the single day
    ''' before the old start.
    ''' </summary>
    Private Sub btnPrevDay_Click(sender As System.Object, e As System.EventArgs) Handles btnPrevDay.Click
        dtStart.Value = dtStart.Value.AddDays(-1)
        dtEnd.Value = dtStart.Value
        Call InitGrid(grdResult)
    End Sub

    Private Sub btnNextDay_Click(sender As System.Object, e As System.EventArgs) Handles btnNextDay.Click
        dtStart.Value = dtStart.Value.AddDays(1)
        dtEnd.Value = dtStart.Value
        Call InitGrid(grdResult)
    End Sub

    Private Sub btnNowMonth_Click(sender As System.Object, e As System.EventArgs) Handles btnNowMonth.Click

        ' The current date goes in as a short date string in the current culture's format.
        dtStart.Value = DateFirstDayOfString(Now.ToShortDateString)
        dtEnd.Value = DateLastDayOfString(Now.ToShortDateString)
        Call InitGrid(grdResult)
    End Sub

    Private Sub btnPrevMonth_Click(sender As System.Object, e As System.EventArgs) Handles btnPrevMonth.Click
        ' AddMonths clamps to the target month's length, so a start on the 31st of March moves to
        ' the last day of February before the month's first day is taken; the end is then taken
        ' from the new start.
        dtStart.Value = DateFirstDayOfString(dtStart.Value.AddMonths(-1).ToShortDateString)
        dtEnd.Value = DateLastDayOfString(dtStart.Value.ToShortDateString)
        Call InitGrid(grdResult)
    End Sub

    Private Sub btnNextMonth_Click(sender As System.Object, e As System.EventArgs) Handles btnNextMonth.Click
        dtStart.Value = DateFirstDayOfString(dtStart.Value.AddMonths(1).ToShortDateString)
        dtEnd.Value = DateLastDayOfString(dtStart.Value.ToShortDateString)
        Call InitGrid(grdResult)
    End Sub

    Private Sub btnNowYear_Click(sender As System.Object, e As System.EventArgs) Handles btnNowYear.Click
        ' Mid takes the first four characters of the short date string, which gives the year only
        ' when the culture's short date begins with a four-digit year, as in yyyy-MM-dd. The end
        ' is computed from December's first day.
        dtStart.Value = DateFirstDayOfString(Mid(Now.ToShortDateString, 1, 4) + "-01-01")
        dtEnd.Value = DateLastDayOfString(Mid(Now.ToShortDateString, 1, 4) + "-12-01")

        Call InitGrid(grdResult)
    End Sub

    Private Sub btnPrevYear_Click(sender As System.Object, e As System.EventArgs) Handles btnPrevYear.Click
        ' The year comes from the start picker moved back one year; the end then uses the year of
        ' the new start.
        dtStart.Value = DateFirstDayOfString(Mid(dtStart.Value.AddYears(-1).ToShortDateString, 1, 4) + "-01-01")
        dtEnd.Value = DateLastDayOfString(Mid(dtStart.Value.ToShortDateString, 1, 4) + "-12-01")

        Call InitGrid(grdResult)
    End Sub

    Private Sub btnNextYear_Click(sender As System.Object, e As System.EventArgs) Handles btnNextYear.Click
        ' Same as the previous-year case, moving the start forward one year.
        dtStart.Value = DateFirstDayOfString(Mid(dtStart.Value.AddYears(1).ToShortDateString, 1, 4) + "-01-01")
        dtEnd.Value = DateLastDayOfString(Mid(dtStart.Value.ToShortDateString, 1, 4) + "-12-01")

        Call InitGrid(grdResult)
    End Sub
End Class
