Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' 품목 정보 설정, 기초 품목 재고, 조건 조회 보고서 and 품목별 연간 월별 재고 through their own handlers and
''' builders, with the stand-in database. Runs under Xvfb.
''' </summary>
Public Class MasterStockReportTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts with UseStandIn called and
    ''' both item rights granted, even though the first test turns one right off partway through.
    ''' </summary>
    Public Sub New()
        UseStandIn()
        UserPermission.P_BASE_INFO_ADD = True
        UserPermission.P_BASE_INFO_GDS_ADD = True
    End Sub

    ''' <summary>Calls a form's private handler or builder by name.</summary>
    Private Shared Function Run(target As Object, name As String, ParamArray args() As Object) As Object
        ' Looks the method up by name among instance members of any visibility and invokes it with
        ' args. An unknown name gives Nothing and so a NullReferenceException, and an overloaded
        ' name makes GetMethod throw.
        Return target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
    End Function

    ''' <summary>
    ''' Answers the modal dialogs a handler opens while it lives: an input box gets Input, and every dialog is
    ''' closed with OK (or Yes). The captions are kept in the order the dialogs came.
    ''' </summary>
    Private NotInheritable Class DialogAnswers
        Implements IDisposable
        ''' <summary>
        ''' A Windows Forms timer ticks on the UI thread, and a modal form's message loop keeps
        ''' pumping those ticks, so Answer runs while the handler under test waits on ShowDialog.
        ''' </summary>
        Private ReadOnly timer As New Timer() With {.Interval = 50}
        Public ReadOnly Captions As New List(Of String)
        ''' <summary>
        ''' Written into the first TextBox of each dialog, and set by the tests with an object
        ''' initializer before any handler runs.
        ''' </summary>
        Public Input As String = ""

        Sub New()
            AddHandler timer.Tick, AddressOf Answer
            timer.Start()
        End Sub

        Private Sub Answer(sender As Object, e As EventArgs)
            ' ToList takes a snapshot first, because clicking OK closes the form and would change
            ' OpenForms during the loop. The Modal and Visible tests leave the form under test,
            ' opened with Show, alone.
            For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso x.Visible).ToList()
                Captions.Add(f.Text)
                Dim box = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                If box IsNot Nothing Then box.Text = Input
                ' A button counts as the confirming one either by its DialogResult or by its
                ' caption, so dialogs built either way are answered.
                Dim ok = f.Controls.OfType(Of Button)().FirstOrDefault(
                    Function(b) b.DialogResult = DialogResult.OK OrElse b.DialogResult = DialogResult.Yes OrElse b.Text = "OK" OrElse b.Text = "Yes")
                ' When there is no such button, setting DialogResult on a modal form closes it
                ' with OK.
                If ok IsNot Nothing Then ok.PerformClick() Else f.DialogResult = DialogResult.OK
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            timer.Dispose()
        End Sub
    End Class

    <Fact>
    Public Sub ItemIsInsertedUpdatedAndSavedAgainUnderAChangedCode()
        Dim code = NewKey(), copy = NewKey()
        Using fm As New fmInfoGds(), answers As New DialogAnswers()
            fm.Show()
            ' DoEvents lets the form's load and first paint finish before its handlers are invoked
            ' directly.
            Application.DoEvents()
            Run(fm, "btnNew_Click", Nothing, EventArgs.Empty)
            fm.txt품목코드.Text = code
            fm.txt품명.Text = "품명" & code
            fm.txtUP.Value = 1500
            Run(fm, "btnSave_Click", Nothing, EventArgs.Empty)
            Assert.Equal(1500, CInt(Scalar("SELECT [U/P] FROM 품목코드 WHERE 품목코드 = @p0", code)))
            ' After a save, the form shows the code it last worked on in txt직전작업코드, and the 내용복사
            ' label below returns to that item.
            Assert.Equal(code, fm.txt직전작업코드.Text)
            ' A fixed past creation date is written straight into the table, so the check after
            ' the next save proves that saving a loaded item keeps 생성일자 rather than resetting it.
            Scalar("UPDATE 품목코드 SET 생성일자 = @p1 WHERE 품목코드 = @p0", code, #2/3/2001#)

            ' 내용복사 jumps to the item just saved (once the reloaded list is shown); choosing its row again
            ' loads it for editing.
            Application.DoEvents()
            Run(fm, "lblCopyInfo_Click", Nothing, EventArgs.Empty)
            Assert.Equal("품명" & code, fm.txt품명.Text)
            Dim r = fm.fGrid.Row
            ' Setting Row to -1 first makes the next assignment a real row change, so the item is
            ' loaded again even though it was already the current row.
            fm.fGrid.Row = -1 : fm.fGrid.Row = r
            fm.txt품명.Text = "바뀐" & code
            Run(fm, "btnSave_Click", Nothing, EventArgs.Empty)
            Assert.Equal("바뀐" & code, Scalar("SELECT 품명 FROM 품목코드 WHERE 품목코드 = @p0", code))
            Assert.Equal(#2/3/2001#, CDate(Scalar("SELECT 생성일자 FROM 품목코드 WHERE 품목코드 = @p0", code)))

            Application.DoEvents()
            fm.fGrid.Row = -1
            fm.fGrid.Row = fm.fGrid.FindRow(code, 1, fm.fGrid.Cols("품목코드").Index, False, True, False)
            fm.txt품목코드.Text = copy
            Run(fm, "btnSave_Click", Nothing, EventArgs.Empty)
            ' The first save raised no dialog. The update asked 업데이트 확인, and saving under a
            ' changed code asked 품목 추가 확인; both were answered with OK.
            Assert.Equal({"업데이트 확인", "품목 추가 확인"}, answers.Captions)

            ' Without the item-add right a loaded item is still saved, but a new code is refused.
            UserPermission.P_BASE_INFO_GDS_ADD = False
            Application.DoEvents()
            fm.fGrid.Row = -1
            fm.fGrid.Row = fm.fGrid.FindRow(code, 1, fm.fGrid.Cols("품목코드").Index, False, True, False)
            fm.txt품명.Text = "권한" & code
            Run(fm, "btnSave_Click", Nothing, EventArgs.Empty)
            Assert.Equal("권한" & code, Scalar("SELECT 품명 FROM 품목코드 WHERE 품목코드 = @p0", code))
            Dim refused = NewKey()
            fm.txt품목코드.Text = refused
            fm.txt품명.Text = "품명" & refused
            Run(fm, "btnSave_Click", Nothing, EventArgs.Empty)
            ' With the right off, the changed code is refused: no row is written and the last
            ' dialog is 권한 부족.
            Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM 품목코드 WHERE 품목코드 = @p0", refused)))
            Assert.Equal("권한 부족", answers.Captions.Last())
        End Using
        ' The copy carries the name from the second save, while the original code still has its
        ' one row, so the code change added an item rather than renaming one.
        Assert.Equal("바뀐" & code, Scalar("SELECT 품명 FROM 품목코드 WHERE 품목코드 = @p0", copy))
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM 품목코드 WHERE 품목코드 = @p0", code)))
    End Sub

    ' The slip lines' item lookup refuses an item saved as 단종 in 품목 정보 설정 and takes one that is not.
    <Fact>
    Public Sub SlipItemLookupRefusesAnItemSavedAsDiscontinued()
        Dim discontinued = NewKey(), current = NewKey()
        Using fm As New fmInfoGds(), answers As New DialogAnswers()
            fm.Show()
            Application.DoEvents()
            For Each code In {discontinued, current}
                Run(fm, "btnNew_Click", Nothing, EventArgs.Empty)
                fm.txt품목코드.Text = code
                fm.txt품명.Text = "품명" & code
                ' Only the first of the two codes is saved with the 단종 box checked.
                fm.chk단종여부.Checked = (code = discontinued)
                Run(fm, "btnSave_Click", Nothing, EventArgs.Empty)
            Next
            answers.Captions.Clear()

            mFindGdsTextBoxKeydonw(discontinued)
            ' A refused lookup leaves ReciveValue1 empty and raises the 검색 알림 dialog, while an
            ' accepted one puts the item code there.
            Assert.Equal("", ReciveValue1)
            Assert.Contains("검색 알림", answers.Captions)
            mFindGdsTextBoxKeydonw(current)
            Assert.Equal(current, ReciveValue1)
        End Using
    End Sub

    <Fact>
    Public Sub GroupAdderSavesANameAndReportsItAgainAsAlreadySaved()
        Dim name = NewKey()
        Using fm As New fmInfoGds(), answers As New DialogAnswers() With {.Input = name}
            fm.Show()
            Application.DoEvents()
            ' The label itself is passed as sender. Each click opens an input box, which receives
            ' the fresh name, and then a dialog reporting the outcome.
            Run(fm, "lbl그룹추가_Click", fm.lbl그룹추가, EventArgs.Empty)
            Run(fm, "lbl그룹추가_Click", fm.lbl그룹추가, EventArgs.Empty)
            ' Captions come in dialog order: input, success, then input again and an error for the
            ' name already saved, so TBL_그룹 keeps one row.
            Assert.Equal({"그룹추가", "저장성공", "그룹추가", "저장오류"}, answers.Captions)
        End Using
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM TBL_그룹 WHERE 그룹명 = @p0", name)))
    End Sub

    ' A year-month of its own: item a is changed, item b is changed and restored with Delete.
    <Fact>
    Public Sub OpeningStockSavesOnlyTheChangedRows()
        ' Year 1901 to 2090, and month 03 matches the third entry of cbResultMonth chosen below.
        Dim a = NewKey(), b = NewKey(), year = 1901 + New Random().Next(190)
        Dim ym = year & "-03"
        For Each code In {a, b}
            Scalar("INSERT INTO 품목코드 (품목코드, 품명, 계정) VALUES (@p0, @p1, 'P')", code, "재고" & code)
        Next
        Scalar("INSERT INTO TBL_GDS_마감재고 (작업년월, 품목코드, 전월수량) VALUES (@p0, @p1, 5)", ym, b)
        Using fm As New fmInfoBaseGdsStock(), answers As New DialogAnswers()
            fm.Show()
            Application.DoEvents()
            fm.udResultYear.Value = year
            fm.cbResultMonth.SelectedIndex = 2
            Run(fm, "btn불러오기_Click", Nothing, EventArgs.Empty)
            Dim g = fm.fGrid, col = g.Cols("수정재고").Index
            Dim ra = g.FindRow(a, 1, g.Cols("품목코드").Index, False, True, False)
            Dim rb = g.FindRow(b, 1, g.Cols("품목코드").Index, False, True, False)
            g(ra, col) = 12
            ' The AfterEdit handler is called by hand after each cell write, so the form records
            ' the row as changed the way a typed edit would.
            Run(fm, "fGrid_AfterEdit", g, New C1.Win.C1FlexGrid.RowColEventArgs(ra, col))
            g(rb, col) = 9
            Run(fm, "fGrid_AfterEdit", g, New C1.Win.C1FlexGrid.RowColEventArgs(rb, col))
            g.Row = rb
            ' Delete on b's row puts back its loaded value, 5, so b is no longer a changed row.
            Run(fm, "fGrid_KeyDown", g, New KeyEventArgs(Keys.Delete))
            Assert.Equal(5D, CDec(g(rb, col)))

            Run(fm, "btnSave_Click", Nothing, EventArgs.Empty)
            Assert.Equal(12D, CDec(g(ra, "현재고")))
        End Using
        Assert.Equal(12D, CDec(Scalar("SELECT 전월수량 FROM TBL_GDS_마감재고 WHERE 작업년월 = @p0 AND 품목코드 = @p1", ym, a)))
        ' Two rows remain for the month: a's new one and b's existing one, so restoring b added no
        ' row.
        Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM TBL_GDS_마감재고 WHERE 작업년월 = @p0", ym)))
    End Sub

    ' A day of its own with two sales clients; the condition keeps one client's two lines.
    <Fact>
    Public Sub SalesJobWithAClientConditionListsItsLinesUnderASubtotal()
        ' Year 2100 to 2899, day 10, and the date range below reaches one day either side, so
        ' other's slip on the same day is kept out only by the client condition.
        Dim day = New Date(2100 + New Random().Next(800), 1 + New Random().Next(12), 10)
        Dim client = NewKey(), other = NewKey(), s1 = "c" & NewKey(), s2 = "d" & NewKey()
        Scalar("INSERT INTO 매출처code (업체code, 업체명) VALUES (@p0, '조건상사')", client)
        Scalar("INSERT INTO sale ([sale no], 업체code, 일자) VALUES (@p0, @p1, @p2)", s1, client, day)
        Scalar("INSERT INTO sale ([sale no], 업체code, 일자) VALUES (@p0, @p1, @p2)", s2, other, day)
        Scalar("INSERT INTO [sale-sub] ([sale no], code, 수량, 단가) VALUES (@p0, 'g1', 3, 1000)", s1)
        Scalar("INSERT INTO [sale-sub] ([sale no], code, 수량, 단가) VALUES (@p0, 'g2', 2, 500)", s1)
        Scalar("INSERT INTO [sale-sub] ([sale no], code, 수량, 단가) VALUES (@p0, 'g1', 9, 100)", s2)
        Using fm As New fmCustomConditionReport(), answers As New DialogAnswers()
            fm.Show()
            Application.DoEvents()
            fm.cboSelectJob.SelectedValue = "매출"
            fm.dtStart.Value = day.AddDays(-1)
            fm.dtEnd.Value = day.AddDays(1)
            fm.grdCondition(1, "필드") = "업체코드"
            fm.grdCondition(1, "조건") = "="
            fm.grdCondition(1, "조건값") = client
            fm.grdCondition(1, "정렬") = "기본"
            ' A number typed with a thousands separator is written as a plain number.
            fm.grdCondition(2, "필드") = "수량"
            fm.grdCondition(2, "조건") = "<"
            ' Both of client's lines have fewer than 1,000 pieces, so this second condition
            ' removes neither of them.
            fm.grdCondition(2, "조건값") = "1,000"
            fm.grdCondition(2, "정렬") = "기본"
            Run(fm, "btnResult_Click", Nothing, EventArgs.Empty)

            ' richSql shows the WHERE text the form built, with the client code compared as a
            ' quoted string.
            Assert.Contains("업체코드 = '" & client & "'", fm.richSql.Text)
            Dim g = fm.grdResult
            Assert.Equal(4, g.Rows.Count)   ' header, subtotal on top, two lines
            ' The subtotal of s1's lines is 3 + 2 = 5 pieces and 3 × 1000 + 2 × 500 = 4000.
            Assert.Equal({5D, 4000D}, {CDec(g(1, "수량")), CDec(g(1, "합계"))})
            Assert.Equal({s1, s1}, {g(2, "전표번호"), g(3, "전표번호")})

            ' With the subtotal below the lines, a double-click on row 1 opens that line's slip.
            Dim main = Global.AlteVel.My.MyProject.Forms.fmMain
            main.Show()
            fm.chkSumPosTop.Checked = False
            g.Row = 1
            Run(fm, "grdResult_DoubleClick", g, EventArgs.Empty)
            Dim slip = Global.AlteVel.My.MyProject.Forms.fmSlipMech
            Assert.Equal(s1, slip.lblSlipCode.Text)
            ' Disposing the default instances makes My.Forms build new ones on its next access, so
            ' later tests start from fresh forms.
            slip.Dispose()
            main.Dispose()
        End Using
    End Sub

    ' A year of its own: 50 opening, 20 bought in February, 30 sold in March, at 100 a piece.
    <Fact>
    Public Sub YearlyStockClosesEachMonthFromOpeningStockAndSlips()
        Dim year = 1901 + New Random().Next(190), item = NewKey(), buyNo = "b" & NewKey(), saleNo = "s" & NewKey()
        Scalar("INSERT INTO 품목코드 (품목코드, 품명, 계정, [p/p]) VALUES (@p0, '연간품목', 'P', 100)", item)
        Scalar("INSERT INTO TBL_GDS_마감재고 (작업년월, 품목코드, 전월수량) VALUES (@p0, @p1, 50)", year & "-01", item)
        Scalar("INSERT INTO buy ([Serial No], 구매일) VALUES (@p0, @p1)", buyNo, New Date(year, 2, 10))
        Scalar("INSERT INTO [buy-sub] ([Serial No], 품목코드, 구입량) VALUES (@p0, @p1, 20)", buyNo, item)
        Scalar("INSERT INTO sale ([sale no], 일자) VALUES (@p0, @p1)", saleNo, New Date(year, 3, 5))
        Scalar("INSERT INTO [sale-sub] ([sale no], code, 수량, 단가) VALUES (@p0, @p1, 30, 0)", saleNo, item)
        Using fm As New fmGdsStockYearMonthHistory()
            fm.Show()
            Application.DoEvents()
            fm.udResultYear.Value = year
            Run(fm, "btnResult_Click", Nothing, EventArgs.Empty)
            Dim g = fm.fGrid
            Dim r = g.FindRow(item, 1, g.Cols("품목코드").Index, False, True, False)
            ' Closing stock by month: January is 50 from the opening row, February 50 + 20 = 70,
            ' March 70 − 30 = 40, and with no later slips December stays at 40.
            Assert.Equal({50D, 70D, 40D, 40D}, {CDec(g(r, "1월마감재고수량")), CDec(g(r, "2월마감재고수량")),
                                                 CDec(g(r, "3월마감재고수량")), CDec(g(r, "12월마감재고수량"))})
            ' March's stock value is 40 × the [p/p] of 100 = 4000.
            Assert.Equal(4000D, CDec(g(r, "3월재고금액")))
        End Using
    End Sub

    <Fact>
    Public Sub ConditionPresetIsSavedToTheRegistryAndLoadedBack()
        Dim title = NewKey()
        Using fm As New fmCustomConditionReport(), answers As New DialogAnswers() With {.Input = title}
            fm.Show()
            Application.DoEvents()
            fm.cboSelectJob.SelectedValue = "매입"
            fm.grdCondition(2, "필드") = "업체명"
            fm.grdCondition(2, "조건") = "LIKE"
            fm.grdCondition(2, "정렬") = "오름차순"
            ' Slot 8 writes the job and grid into the registry value CUSTOM_CONDITION_REPORT_VAL8,
            ' with the title from the input box inside title tags, and its label then shows the
            ' title after two spaces.
            fm.btnConditionSave8.PerformClick()
            Assert.Contains("<title>" & title & "</title>", Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL8", ""))
            Assert.Equal("  " & title, fm.txtCondition8.Text)

            ' The job is changed first, so loading the slot has to restore 매입 as well as the grid
            ' rows.
            fm.cboSelectJob.SelectedValue = "입금"
            fm.btnConditionLoad8.PerformClick()
            Assert.Equal("매입", fm.cboSelectJob.SelectedValue)
            Assert.Equal({"업체명", "LIKE", "오름차순"}, {fm.grdCondition(2, "필드"), fm.grdCondition(2, "조건"), fm.grdCondition(2, "정렬")})
        End Using
    End Sub
End Class
