''' <summary>
''' The main window as it starts (Show runs its Load: client lists and this month's status), then its own
''' panel and status handlers. Runs under Xvfb.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub NewSalesClientIsSavedFromThePanel()
        UseStandIn()
        Dim code = NewKey()
        Using fm As New fmMain()
            fm.Show()

            ' Entering new-save mode for the given code unlocks the panel's boxes, and the save
            ' handler then writes a 매출처code row under that code.
            fm.ClientMechEditStart(EnumSaveType.TypeNewSave, code)
            fm.txt매출_업체명.Text = "상사" & code
            fm.txt매출_할인율.Text = "5"
            fm.txt매출_전화.Text = "02-123-4567"
            fm.chk매출_거래여부.Checked = True
            fm.btn매출업체저장_Click(Nothing, EventArgs.Empty)

            Assert.Equal("상사" & code, Scalar("SELECT 업체명 FROM 매출처code WHERE 업체code = @p0", code))
            Assert.Equal(5D, CDec(Scalar("SELECT 할인율 FROM 매출처code WHERE 업체code = @p0", code)))
            ' A checked 거래여부 box is stored as the text X.
            Assert.Equal("X", Scalar("SELECT 거래여부 FROM 매출처code WHERE 업체code = @p0", code))
            ' A new save sets the registration date to today, while 출고정지, which the test never
            ' set, stays NULL.
            Assert.Equal(Today, CDate(Scalar("SELECT 업체등록일 FROM 매출처code WHERE 업체code = @p0", code)))
            Assert.True(IsDBNull(Scalar("SELECT 출고정지 FROM 매출처code WHERE 업체code = @p0", code)))
            ' The list is reloaded and stands on the new client, whose boxes are locked again.
            Assert.Equal(code, fm.fGrdClientMech(fm.fGrdClientMech.Row, "업체code"))
            Assert.True(fm.txt매출_업체명.ReadOnly)
        End Using
    End Sub

    <Fact>
    Public Sub SupplierChosenInTheListIsEditedAndSaved()
        Dim code = NewKey()
        Scalar("INSERT INTO 업체코드 (업체코드, 업체명, 전화번호, 계속거래) VALUES (@p0, @p1, '031-000-0000', 'X')", code, "공급" & code)
        Using fm As New fmMain()
            fm.Show()
            ' Moving the grid's Row to the supplier's row loads it into the 매입 boxes, which the
            ' next two asserts read back.
            fm.fGrdClientMeip.Row = fm.fGrdClientMeip.FindRow(code, 1, fm.fGrdClientMeip.Cols("업체코드").Index, True, True, False)
            Assert.Equal("031-000-0000", fm.txt매입_전화번호.Text)
            Assert.True(fm.chk매입_계속거래.Checked)

            ' The edit button is pressed first, so the boxes are opened for this code before they
            ' are changed and saved.
            fm.btn매입업체수정_Click(Nothing, EventArgs.Empty)
            fm.txt매입_전화번호.Text = "031-999-9999"
            fm.chk매입_계속거래.Checked = False
            fm.btn매입업체저장_Click(Nothing, EventArgs.Empty)

            Assert.Equal("031-999-9999", Scalar("SELECT 전화번호 FROM 업체코드 WHERE 업체코드 = @p0", code))
            ' An unchecked 계속거래 is written as NULL, not as an empty string, and the untouched 업체명
            ' keeps its value.
            Assert.True(IsDBNull(Scalar("SELECT 계속거래 FROM 업체코드 WHERE 업체코드 = @p0", code)))
            Assert.Equal("공급" & code, Scalar("SELECT 업체명 FROM 업체코드 WHERE 업체코드 = @p0", code))
        End Using
    End Sub

    ' A month of its own far ahead, so only this test's slips are in it; they are removed again.
    <Fact>
    Public Sub MonthlyDailySalesGridTotalsTheMonthsSlips()
        ' Year 2200 to 2299, month 1 to 12, day 1, so the date range set below covers exactly that
        ' calendar month.
        Dim first = New Date(2200 + New Random().Next(100), 1 + New Random().Next(12), 1)
        Dim client = NewKey(), slip1 = "m" & NewKey(), slip2 = "n" & NewKey()
        Scalar("INSERT INTO sale ([sale no], 업체code, 일자) VALUES (@p0, @p1, @p2)", slip1, client, first.AddDays(2))
        Scalar("INSERT INTO sale ([sale no], 업체code, 일자) VALUES (@p0, @p1, @p2)", slip2, client, first.AddDays(9))
        Scalar("INSERT INTO [sale-sub] ([sale no], code, 수량, 단가) VALUES (@p0, 'g1', 3, 1500)", slip1)
        Scalar("INSERT INTO [sale-sub] ([sale no], code, 수량, 단가) VALUES (@p0, 'g2', 2, 700)", slip1)
        Scalar("INSERT INTO [sale-sub] ([sale no], code, 수량, 단가) VALUES (@p0, 'g1', 1, 900)", slip2)
        Try
            Using fm As New fmMain()
                fm.Show()
                fm.dt매출현황시작.Value = first
                fm.dt매출현황끝.Value = first.AddMonths(1).AddDays(-1)
                fm.btn매출현황Reload_Click(Nothing, EventArgs.Empty)

                Dim g = fm.fgrid월간매출현황
                Assert.Equal(4, g.Rows.Count)   ' header, two days, total
                Assert.Equal(first.AddDays(2), g(1, "일자"))
                ' Slip 1 falls on day 3 of the month: 3 × 1500 + 2 × 700 = 5900.
                Assert.Equal(5900D, CDec(g(1, "금액")))
                Assert.Equal("합계", g(3, "일자"))
                ' The total row counts 2 slips, 3 + 2 + 1 = 6 pieces and 5900 + 900 = 6800.
                Assert.Equal({2D, 6D, 6800D}, {CDec(g(3, "전표수")), CDec(g(3, "수량")), CDec(g(3, "금액"))})
            End Using
        Finally
            ' Only the two slip numbers are removed from both tables, so any other rows in that
            ' month are left alone.
            Scalar("DELETE FROM [sale-sub] WHERE [sale no] = @p0 OR [sale no] = @p1", slip1, slip2)
            Scalar("DELETE FROM sale WHERE [sale no] = @p0 OR [sale no] = @p1", slip1, slip2)
        End Try
    End Sub
End Class
