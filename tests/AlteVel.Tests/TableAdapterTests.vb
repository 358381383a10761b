Imports AlteVel.VELTAFEN21DBDataSetTableAdapters

''' <summary>
''' Checks the daily sales list and slip detail adapters against rows this test inserts itself
''' through TestDb.Scalar.
''' </summary>
Public Class TableAdapterTests

    ' The adapters connect with the program's default connection string (this machine's server),
    ' which is where TestDb puts the rows; the day's slips are removed again so a later run on the
    ' same random day finds only its own.
    <Fact>
    Public Sub DaySalesListAndSlipDetailFillFromTwoStoredSlips()
        ' A random day between 1990 and about 2014 keeps the date filter to this test's slips.
        Dim day = New Date(1990, 1, 1).AddDays(New Random().Next(9000))
        Dim client = NewKey(), item = NewKey(), slip1 = "a" & NewKey(), slip2 = "b" & NewKey()
        Scalar("INSERT INTO 매출처code (업체code, 업체명, 화물지) VALUES (@p0, @p1, @p2)", client, "상사" & client, "부산 창고")
        Scalar("INSERT INTO 품목코드 (품목코드, 품명) VALUES (@p0, @p1)", item, "등기구" & item)
        For Each slip In {slip2, slip1}
            Scalar("INSERT INTO sale ([sale no], 업체code, 일자, output_bill_remark) VALUES (@p0, @p1, @p2, @p3)", slip, client, day, "메모 " & slip)
        Next
        ' Slip1 gets two lines, 3 × 1500 = 4500 and 2 × 700 = 1400, which are the subtotals
        ' expected later.
        Scalar("INSERT INTO [sale-sub] ([sale no], code, 수량, 단가) VALUES (@p0, @p1, 3, 1500)", slip1, item)
        Scalar("INSERT INTO [sale-sub] ([sale no], code, 수량, 단가) VALUES (@p0, @p1, 2, 700)", slip1, item)
        ' Slip2's single line must stay out of slip1's detail fill.
        Scalar("INSERT INTO [sale-sub] ([sale no], code, 수량, 단가) VALUES (@p0, @p1, 1, 900)", slip2, item)

        Try
            Dim ds As New VELTAFEN21DBDataSet()
            ' The day is passed as a "yyyy-MM-dd" string, and Fill returns the row count.
            Assert.Equal(2, New 일매출리스트TableAdapter().Fill(ds.일매출리스트, day.ToString("yyyy-MM-dd")))
            Dim slips = ds.Tables("일매출리스트").Rows
            Assert.Equal({slip1, slip2}, {slips(0)("전표번호"), slips(1)("전표번호")})
            Assert.Equal("상사" & client, slips(0)("업체명"))
            Assert.Equal(client, slips(0)("업체코드"))
            Assert.Equal("부산 창고", slips(0)("배송지"))
            Assert.Equal("메모 " & slip1, slips(0)("output_bill_remark"))

            Assert.Equal(2, New 매출디테일TableAdapter().Fill(ds.매출디테일, slip1))
            Dim lines = ds.Tables("매출디테일").Rows
            Assert.Equal({4500D, 1400D}, {lines(0)("소계"), lines(1)("소계")})
            Assert.Equal("등기구" & item, lines(1)("품명"))
        Finally
            ' Detail rows are deleted before their sale rows.
            Scalar("DELETE FROM [sale-sub] WHERE [sale no] = @p0 OR [sale no] = @p1", slip1, slip2)
            Scalar("DELETE FROM sale WHERE [sale no] = @p0 OR [sale no] = @p1", slip1, slip2)
        End Try
    End Sub

End Class
