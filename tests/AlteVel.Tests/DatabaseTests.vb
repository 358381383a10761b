''' <summary>
''' Checks the return codes of the shared query helpers against a live database. RunQryInsert gives
''' 0 on success, 1 on a duplicate key and -1 on a failing batch, and keeps nothing from a failed
''' batch. RunQryUpdate gives 3 for a value too long for its column and leaves the row unchanged.
''' RunQrySelect gives 1, 0 or -1 for rows, no rows or an error, and hands back an open reader in
''' OleRdr. After a successful insert batch, the value of its final SELECT is read from
''' ReciveValue1. Reg_Get_Value returns its default, as a string, for a value that is absent. Each
''' test works on fresh keys from NewKey.
''' </summary>
Public Class DatabaseTests

    ''' <summary>A sale-slip batch shaped like fmSlipMech's: number = yyMM + monthly sequence, ends with SELECT @NEW_SLIP_NO.</summary>
    Private Shared Function SlipBatch(yyMM As String, client As String) As String
        ' In T-SQL the string yyMM + '0000' is turned into an int when 1 is added. With no slip
        ' yet in 9912 the new number is 99120001, and with 99120007 as the maximum it is 99120008.
        Return "DECLARE @NEW_SLIP_NO NVARCHAR(50);" & vbCrLf &
               "SELECT @NEW_SLIP_NO = '" & yyMM & "' + B.최종발행순번 + 1 FROM (SELECT ISNULL(RIGHT(A.최종전표번호,4),'0000') AS 최종발행순번 " &
               "FROM (SELECT MAX([sale no]) 최종전표번호 FROM [sale] WHERE [sale no] >= '" & yyMM & "0000' AND [sale no] <= '" & yyMM & "9999') AS A) AS B;" & vbCrLf &
               "INSERT INTO [sale] ([sale no], [업체code], [일자]) VALUES (@NEW_SLIP_NO, '" & client & "', '2099-12-01');" & vbCrLf &
               "SELECT @NEW_SLIP_NO;"
    End Function

    <Fact>
    Public Sub InsertBatchReturnsNewSlipNumber()
        UseStandIn()
        Dim client = NewKey()

        Assert.Equal(0, RunQryInsert(SlipBatch("9912", client)))

        Assert.StartsWith("9912", ReciveValue1)
        Assert.Equal(ReciveValue1, Scalar("SELECT [sale no] FROM sale WHERE 업체code = @p0", client))
    End Sub

    <Fact>
    Public Sub DuplicateKeyReturnsOne()
        UseStandIn()
        Dim id = NewKey()
        AddEmp(id, "pw", 0)

        Assert.Equal(1, RunQryInsert("INSERT INTO TBL_EMP (EMP_ID, EMP_PS) VALUES ('" & id & "', 'x');"))
    End Sub

    <Fact>
    Public Sub FailingBatchReturnsMinusOneAndKeepsNothing()
        UseStandIn()
        Dim client = NewKey()

        Assert.Equal(-1, RunQryInsert(SlipBatch("9911", client) & vbCrLf & "INSERT INTO NO_SUCH_TABLE (A) VALUES (1);"))

        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM sale WHERE 업체code = @p0", client)))
    End Sub

    <Fact>
    Public Sub UpdateTooLongStringReturnsThree()
        Dim id = NewKey()
        AddEmp(id, "pw", 0)

        Assert.Equal(3, RunQryUpdate("UPDATE TBL_EMP SET EMP_TEL = '" & New String("9"c, 60) & "' WHERE EMP_ID = '" & id & "';"))
        Assert.Equal("010-1234-5678", Scalar("SELECT EMP_TEL FROM TBL_EMP WHERE EMP_ID = @p0", id))
    End Sub

    <Fact>
    Public Sub SelectReportsRowsNoRowsAndFailure()
        Dim id = NewKey()
        AddEmp(id, "pw", 0)

        Assert.Equal(1, RunQrySelect("SELECT EMP_NAME FROM TBL_EMP WHERE EMP_ID = '" & id & "'", OleRdr))
        Assert.True(OleRdr.Read())
        Assert.Equal("테스트", OleRdr("EMP_NAME"))
        OleRdr.Close()
        Assert.Equal(0, RunQrySelect("SELECT EMP_NAME FROM TBL_EMP WHERE EMP_ID = 'none-" & id & "'", OleRdr))
        OleRdr.Close()
        Assert.Equal(-1, RunQrySelect("SELECT NO_SUCH_COLUMN FROM TBL_EMP", OleRdr))
    End Sub

    <Fact>
    Public Sub RegistryValueMissingGivesDefault()
        Assert.Equal("9", Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "NO_SUCH_KEY_" & NewKey(), 9))
    End Sub
End Class
