Imports System.Windows.Forms
Imports System.Reflection

''' <summary>
''' The slip screens' own save, update, delete and move code against the stand-in. Each test works in a
''' month of its own far ahead, so the yyMM numbers it gets follow only its own slips. Runs under Xvfb.
''' </summary>
Public Class SlipTests

    ''' <summary>Calls one of the form's private members (its save code and SQL builders).</summary>
    Private Shared Function Run(target As Object, name As String, ParamArray args() As Object) As Object
        ' Unlike the helper in the stock report tests, this one searches only non-public instance
        ' members, so for a Public member of that name Invoke is called on Nothing.
        Return target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, args)
    End Function

    ''' <summary>
    ''' Example: Next(70) = 5, Next(90) = 37 and Next(12) = 2 give 10 March 2847, so that month's
    ''' slips are numbered from 4703.
    ''' </summary>
    Private Shared Function FarMonth() As Date
        Dim rnd As New Random()
        ' yy from 10 to 99: the number is yyMM read as a number, so a leading 0 would drop.
        Return New Date(2300 + rnd.Next(70) * 100 + 10 + rnd.Next(90), 1 + rnd.Next(12), 10)
    End Function

    Private Shared Function LineCount(slipNo As String) As Integer
        Return CInt(Scalar("SELECT COUNT(*) FROM [sale-sub] WHERE [sale no] = @p0", slipNo))
    End Function

    ''' <summary>An open sales slip screen (its load needs one transport row) standing on an empty slip for a client.</summary>
    Private Shared Function OpenSalesSlip(day As Date) As fmSlipMech
        ' Adds one 운송code row whose ID is the current maximum plus one, or 1 on an empty table.
        Scalar("INSERT INTO 운송code (운송ID, 운송방법) SELECT ISNULL(MAX(운송ID),0)+1, @p0 FROM 운송code", NewKey())
        Dim fm As New fmSlipMech()
        fm.Show()
        fm.dtSlipDate.Value = day
        ' A fresh client code keeps this screen's slips apart from those of any other test.
        fm.lblClientCode.Text = NewKey()
        Return fm
    End Function

    Private Shared Sub SetLines(fm As fmSlipMech, ParamArray lines()() As Object)
        ' Setting Rows.Count to 1 keeps just the header row before the lines go in.
        fm.fGrid.Rows.Count = 1
        For Each l In lines
            fm.fGrid.Rows.Add()
            Dim r = fm.fGrid.Rows.Count - 1
            fm.fGrid(r, "품목코드") = l(0) : fm.fGrid(r, "수량") = l(1) : fm.fGrid(r, "단가") = l(2)
        Next
        ' One empty row follows the lines. Two filled lines still give two [sale-sub] rows, so
        ' SaveSlip leaves the empty row out.
        fm.fGrid.Rows.Add()
    End Sub

    <Fact>
    Public Sub NewSalesSlipGetsTheMonthsNextNumberAndItsLines()
        UseStandIn()
        Dim day = FarMonth()
        Using fm = OpenSalesSlip(day)
            SetLines(fm, {"g1", 3, 1500}, {"g2", 2, 700})
            Assert.True(Run(fm, "SaveSlip", EnumSaveType.TypeNewSave))
            Dim first = ReciveValue1
            ' Saving the same screen again in new-save mode adds a second slip, which must take
            ' the month's next number.
            Assert.True(Run(fm, "SaveSlip", EnumSaveType.TypeNewSave))

            Assert.StartsWith(Format(day, "yyMM"), first)
            ' Eight characters: yyMM followed by a four-digit sequence, for example 47030001 for
            ' the first slip of March 2847.
            Assert.Equal(8, first.Length)
            Assert.Equal(CLng(first) + 1, CLng(ReciveValue1))
            Assert.Equal(2, LineCount(first))
            ' 3 × 1500 + 2 × 700 = 5900.
            Assert.Equal(5900, CInt(Scalar("SELECT SUM(수량 * 단가) FROM [sale-sub] WHERE [sale no] = @p0", first)))
            Assert.Equal(day.Date, CDate(Scalar("SELECT 일자 FROM sale WHERE [sale no] = @p0", first)))
        End Using
    End Sub

    <Fact>
    Public Sub EnterAtTheEndOfTheLastSlipLineAddsALine()
        UseStandIn()
        Using fm = OpenSalesSlip(FarMonth())
            fm.fGrid.Rows.Count = 1
            fm.fGrid.Rows.Add()
            fm.fGrid(1, "품목코드") = "g1"
            ' The cursor stands in the last column of the only line.
            fm.fGrid.Row = 1 : fm.fGrid.Col = fm.fGrid.Cols.Count - 1

            Run(fm, "fGrid_KeyDown", fm.fGrid, New KeyEventArgs(Keys.Enter))
            ' Enter there adds a third row (header, the line, a new line) and moves to the new
            ' row's 품명 column.
            Assert.Equal(3, fm.fGrid.Rows.Count)
            Assert.Equal(2, fm.fGrid.Row)
            Assert.Equal(fm.fGrid.Cols("품명").Index, fm.fGrid.Col)
        End Using
    End Sub

    <Fact>
    Public Sub UpdatingASalesSlipReplacesItsLines()
        UseStandIn()
        Using fm = OpenSalesSlip(FarMonth())
            SetLines(fm, {"g1", 3, 1500}, {"g2", 2, 700})
            Run(fm, "SaveSlip", EnumSaveType.TypeNewSave)
            ' The saved number goes into lblSlipCode, which is how the update and delete below
            ' find this slip.
            fm.lblSlipCode.Text = ReciveValue1
            SetLines(fm, {"g3", 5, 100})

            ' MakeSqlUpdate only builds the batch, and RunQryInsert runs it and gives 0 on
            ' success. Afterwards the two old lines are gone and only g3 remains.
            Assert.Equal(0, RunQryInsert(Run(fm, "MakeSqlUpdate")))
            Assert.Equal(1, LineCount(fm.lblSlipCode.Text))
            Assert.Equal("g3", Scalar("SELECT code FROM [sale-sub] WHERE [sale no] = @p0", fm.lblSlipCode.Text))
        End Using
    End Sub

    <Fact>
    Public Sub DeletingASalesSlipRemovesItAndItsLines()
        UseStandIn()
        Using fm = OpenSalesSlip(FarMonth())
            SetLines(fm, {"g1", 3, 1500}, {"g2", 2, 700})
            Run(fm, "SaveSlip", EnumSaveType.TypeNewSave)
            fm.lblSlipCode.Text = ReciveValue1

            ' DeleteSlip reports True and removes both the sale row and its lines.
            Assert.True(Run(fm, "DeleteSlip"))
            Assert.Equal(0, LineCount(fm.lblSlipCode.Text))
            Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM sale WHERE [sale no] = @p0", fm.lblSlipCode.Text)))
        End Using
    End Sub

    <Fact>
    Public Sub MovingASlipGivesItTheNewDateAndThatMonthsNextNumber()
        UseStandIn()
        ' The target comes from a second draw, on the 13th instead of the 10th.
        Dim day = FarMonth(), target = FarMonth().AddDays(3)
        Dim oldNo As String
        Using fm = OpenSalesSlip(day)
            SetLines(fm, {"g1", 3, 1500}, {"g2", 2, 700})
            Run(fm, "SaveSlip", EnumSaveType.TypeNewSave)
            oldNo = ReciveValue1
        End Using
        ' The target month's highest number is read before the move, since the move itself adds
        ' one.
        Dim lastInTarget = Scalar("SELECT MAX([sale no]) FROM sale WHERE [sale no] >= @p0 AND [sale no] <= @p1",
                                  Format(target, "yyMM") & "0000", Format(target, "yyMM") & "9999")

        ' The move dialog takes its slip from these shared fields: the type, the number and the
        ' old date.
        formSendSlipType = enumSlipTypeCode.SLIP_TYPE_MECH
        formSendSlipNo = oldNo
        formSendSlipDate = day.ToShortDateString
        Using dlg As New fmMoveSlipDate()
            dlg.Show()
            dlg.dtMoveDate.Value = target
            Run(dlg, "btnMove_Click", dlg, EventArgs.Empty)
        End Using

        Dim newNo = ReciveValue1
        ' With no slip yet in the target month, for example 4703, the moved slip gets 47030001;
        ' otherwise it gets that month's highest number plus one.
        Assert.Equal(If(IsDBNull(lastInTarget), CLng(Format(target, "yyMM") & "0001"), CLng(lastInTarget) + 1), CLng(newNo))
        Assert.Equal(target.Date, CDate(Scalar("SELECT 일자 FROM sale WHERE [sale no] = @p0", newNo)))
        Assert.Equal(2, LineCount(newNo))
        ' The two lines now sit under the new number, and none are left under the old one.
        Assert.Equal(0, LineCount(oldNo))
    End Sub

    ''' <summary>Two deductions saved in one month get d + yyMM + 001, 002 ... and keep their amount.</summary>
    Private Shared Sub SaveTwoDeductions(fm As Form, day As DateTimePicker, client As Label, amount As C1.Win.C1Input.C1TextBox, amountSql As String)
        day.Value = FarMonth()
        client.Text = NewKey()
        amount.Value = 5000
        ' MakeSqlNew builds the insert batch, and after it runs the new deduction number is read
        ' from ReciveValue1.
        Assert.Equal(0, RunQryInsert(Run(fm, "MakeSqlNew")))
        Dim first = ReciveValue1
        Assert.Equal(0, RunQryInsert(Run(fm, "MakeSqlNew")))

        Assert.StartsWith("d" & Format(day.Value, "yyMM"), first)
        Assert.Equal(8, first.Length)
        ' Substring(1) drops the d, so d4703001 followed by d4703002 compares as 4703001 and
        ' 4703002.
        Assert.Equal(CLng(first.Substring(1)) + 1, CLng(ReciveValue1.Substring(1)))
        Assert.Equal(5000, CInt(Scalar(amountSql, first)))
    End Sub

    <Fact>
    Public Sub DeductionSlipsGetDPrefixedMonthNumbers()
        UseStandIn()
        Using mech As New fmSlipMechDC(), meip As New fmSlipMeipDC()
            ' Sales and purchase deductions use different tables and key columns, so each form
            ' passes its own lookup SQL.
            SaveTwoDeductions(mech, mech.dtSlipDate, mech.lblClientCode, mech.txt공제금액, "SELECT 공제액 FROM 판매공제 WHERE [공제 NO] = @p0")
            SaveTwoDeductions(meip, meip.dtSlipDate, meip.lblClientCode, meip.txt공제금액, "SELECT 공제액 FROM 구매공제 WHERE [공제 ID] = @p0")
        End Using
    End Sub

    <Fact>
    Public Sub DeductionTypeChosenInTheListShowsInTheDayList()
        UseStandIn()
        Using fm As New fmSlipMechDC()
            fm.Show()   ' its load lists the seed's deduction types
            fm.dtSlipDate.Value = FarMonth()
            fm.lblClientCode.Text = NewKey()
            fm.txt공제금액.Value = 5000
            Assert.Equal(0, RunQryInsert(Run(fm, "MakeSqlNew")))

            Run(fm, "ReloadDailyLIst")
            ' The new deduction is listed under the first type, 할인, and the combo's first item
            ' reads ID:할인, matching the saved 공제종류ID.
            Assert.Equal("할인", fm.fGridDayList(1, "공제종류"))
            Assert.Equal(fm.cbo공제종류.Items(0), fm.fGridDayList(1, "공제종류ID") & ":할인")
        End Using
    End Sub

    <Fact>
    Public Sub BallastUsageSlipGetsTheMonthsNumberAndItsLines()
        UseStandIn()
        ' The first ten characters of a fresh key serve both as the department id and as the list
        ' choice below.
        Dim dept = NewKey().Substring(0, 10)
        Scalar("INSERT INTO 부서ID (부서id, 부서명) VALUES (@p0, @p1)", dept, "부서" & dept)
        Dim day = FarMonth()
        Using fm As New fmSlipElectronicballastUsage()
            fm.Show()
            fm.dtSlipDate.Value = day
            fm.cboDeptName.SelectedValue = dept
            ' Three rows: the header and two lines, with no empty row after them.
            fm.fGrid.Rows.Count = 3
            fm.fGrid(1, "품목코드") = "m1" : fm.fGrid(1, "사용량") = 4
            fm.fGrid(2, "품목코드") = "m2" : fm.fGrid(2, "사용량") = 6

            Assert.Equal(0, RunQryInsert(Run(fm, "MakeSqlNew")))
        End Using
        ' ReciveValue1 still holds the new number after the form is disposed.
        Assert.StartsWith(Format(day, "yyMM"), ReciveValue1)
        Assert.Equal(dept, Scalar("SELECT 부서ID FROM EBT사용 WHERE 일련번호 = @p0", ReciveValue1))
        ' 4 + 6 = 10 used in total across the two lines.
        Assert.Equal(10, CInt(Scalar("SELECT SUM(사용량) FROM [ebt사용-sub] WHERE 일련번호 = @p0", ReciveValue1)))
    End Sub

    <Fact>
    Public Sub AsReceiptIsSavedAndThenProcessedToComplete()
        UseStandIn()
        ' The screen clears its defect-type and method lists to their first entry, so each holds one.
        Scalar("INSERT INTO QCAS_불량유형 (불량유형) VALUES (@p0)", NewKey())
        Scalar("INSERT INTO QCAS_처리방법 (AS처리방법유형) VALUES (@p0)", NewKey())
        Using fm As New fmSlipQcAs()
            fm.Show()
            Run(fm, "InputDataClear")   ' the screen opens on the first listed receipt
            fm.txt현장담당자.Text = "담당" & NewKey()
            fm.txt현장담당자연락처.Text = "010-0000-0000"
            ' A new save gives the receipt 처리상태 1, and marking it 완료 and updating below gives 2.
            Assert.True(Run(fm, "SaveGds", EnumSaveType.TypeNewSave))
            Dim slipNo = ReciveValue1
            Assert.Equal(1, CInt(Scalar("SELECT 처리상태 FROM QCAS WHERE AS접수전표번호 = @p0", slipNo)))

            ' The label is set to the saved number, so MakeSqlUpdate targets this receipt rather
            ' than the one the screen opened on.
            fm.lbl전표번호.Text = slipNo
            fm.rbt완료.Checked = True
            ' The 'other' defect texts hold up to 100 characters.
            fm.txt접수불량기타.Text = New String("접"c, 100)
            fm.txt처리불량유형기타.Text = New String("처"c, 100)
            Assert.Equal(0, RunQryInsert(Run(fm, "MakeSqlUpdate")))
            ' Both 100-character texts come back whole.
            Assert.Equal({fm.txt접수불량기타.Text, fm.txt처리불량유형기타.Text},
                         {Scalar("SELECT 접수불량유형기타 FROM QCAS WHERE AS접수전표번호 = @p0", slipNo),
                          Scalar("SELECT 처리불량유형기타 FROM QCAS WHERE AS접수전표번호 = @p0", slipNo)})
            Assert.Equal(2, CInt(Scalar("SELECT 처리상태 FROM QCAS WHERE AS접수전표번호 = @p0", slipNo)))
            Assert.Equal(fm.txt현장담당자.Text, Scalar("SELECT 현장담당자 FROM QCAS WHERE AS접수전표번호 = @p0", slipNo))
        End Using
    End Sub
End Class
