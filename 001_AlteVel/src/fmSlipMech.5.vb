' Loads an existing sales slip's detail lines into the fGrid grid and builds the SQL Server
' batches that save a slip, either as a new slip or over an existing one. ReloadSlipDetail reads
' [sale-sub] joined to 품목코드 through RunQrySelect and the reader OleRdr, which is not local to the
' method. It fills the grid one row at a time, then recomputes the slip total, tax and grand total
' labels. MakeSqlNew and MakeSqlUpdate read the header controls and each grid row that has an item
' code, and return one script text that ends by selecting the slip number, or an empty string if
' building it throws; neither function runs the script. Text taken from controls and grid cells is
' passed through SqlQuote before it is placed inside a quoted literal.
Partial Public Class fmSlipMech
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' 기존에 있는 매출 전표를 다시 읽어와 재구성
    ''' </summary>
    ''' <param name="SlipNo">필수 데이터</param>
    Private Sub ReloadSlipDetail(ByVal SlipNo As String)
        ' Each line is padded and ends in vbCrLf, so the pieces never run together when
        ' concatenated. 소계 is computed in the query as 수량 times 단가, not read from a stored column.
        ' The LEFT OUTER JOIN keeps slip lines whose code has no 품목코드 row; for those lines 품명, 특징
        ' and U/P come back as DBNull.
        Dim SQL As String = "SELECT                                                            " & vbCrLf
        SQL = SQL & "	  [sale-sub].[sale no]               AS 전표번호        " & vbCrLf
        SQL = SQL & "	, [sale-sub].subkey                  AS SUBKEY          " & vbCrLf
        SQL = SQL & "	, [sale-sub].code                    AS 품목코드        " & vbCrLf
        SQL = SQL & "	, 품목코드.품명                      AS 품명            " & vbCrLf
        SQL = SQL & "	, 품목코드.특징                      AS 특징            " & vbCrLf
        SQL = SQL & "	, 품목코드.[U/P]                     AS UP              " & vbCrLf
        SQL = SQL & "	, [sale-sub].수량                    AS 수량            " & vbCrLf
        SQL = SQL & "	, [sale-sub].단가                    AS 단가            " & vbCrLf
        SQL = SQL & "	, isnull([sale-sub].기본할인단가,0)  AS 기본할인단가    " & vbCrLf
        SQL = SQL & "	, [sale-sub].수량 * [sale-sub].단가  AS 소계            " & vbCrLf
        SQL = SQL & "	, [sale-sub].remarks                 AS 내부비고        " & vbCrLf
        SQL = SQL & "	, [sale-sub].output_remarks          AS 출력비고        " & vbCrLf
        SQL = SQL & "FROM                                                     " & vbCrLf
        SQL = SQL & "	[sale-sub] LEFT OUTER JOIN 품목코드                     " & vbCrLf
        SQL = SQL & "	ON [sale-sub].code = 품목코드.품목코드                  " & vbCrLf
        SQL = SQL & "WHERE                                                    " & vbCrLf
        ' SqlQuote doubles any single quote in the slip number, so the value stays inside the
        ' literal. ORDER BY subkey makes the grid show the lines in subkey order.
        SQL = SQL & "  [sale-sub].[sale no] = '" & SqlQuote(SlipNo) & "'                " & vbCrLf
        SQL = SQL & "ORDER BY [sale-sub].subkey                               " & vbCrLf
        Try

            ' AutoResize is switched on before the rows are written, so the columns fit the loaded
            ' values.
            fGrid.AutoResize = True
            ' The return code of RunQrySelect decides the branch. Only 1 reads rows. Every branch
            ' closes OleRdr, and the Finally block closes it again if an exception left it open.
            Select Case RunQrySelect(SQL, OleRdr)
                ' For code 0 nothing is written to the grid, and the total labels keep their
                ' previous values.
                Case 0
                    OleRdr.Close()

                Case 1
                    ' Each record is written into the current last grid row, and then a fresh row
                    ' is appended. The grid must therefore already end in an empty row before the
                    ' first record arrives, and after the loop it again ends in an empty row,
                    ' ready for input.
                    Do While OleRdr.Read

                        ' Grid columns are addressed by name, and each one is filled from the
                        ' query alias of the same meaning. The grid's "up" key is matched to the
                        ' reader's "UP" alias.
                        fGrid(fGrid.Rows.Count - 1, "subkey") = OleRdr("subkey")
                        fGrid(fGrid.Rows.Count - 1, "전표번호") = OleRdr("전표번호")
                        fGrid(fGrid.Rows.Count - 1, "품목코드") = OleRdr("품목코드")
                        fGrid(fGrid.Rows.Count - 1, "품명") = OleRdr("품명")
                        fGrid(fGrid.Rows.Count - 1, "특징") = OleRdr("특징")
                        fGrid(fGrid.Rows.Count - 1, "up") = OleRdr("UP")
                        ' The grid's 기본할인단가 is recomputed from the item's U/P and the discount
                        ' rate currently shown in lblDcRate, with a DBNull U/P treated as 0. The
                        ' value stored on the slip line is not used here, so a rate changed since
                        ' the slip was saved changes this column on reload.
                        fGrid(fGrid.Rows.Count - 1, "기본할인단가") = CalcDcRateToMoney(IIf(IsDBNull(OleRdr("UP")), 0, OleRdr("UP")), lblDcRate.Text)
                        fGrid(fGrid.Rows.Count - 1, "수량") = OleRdr("수량")
                        fGrid(fGrid.Rows.Count - 1, "단가") = OleRdr("단가")
                        fGrid(fGrid.Rows.Count - 1, "소계") = OleRdr("소계")
                        fGrid(fGrid.Rows.Count - 1, "내부비고") = OleRdr("내부비고")
                        fGrid(fGrid.Rows.Count - 1, "출력비고") = OleRdr("출력비고")

                        ' Appending only after the row is filled keeps exactly one blank row at
                        ' the bottom, whatever the number of records.
                        fGrid.Rows.Add()
                    Loop

                    ' Numbering runs once, after all rows exist, so the row numbers cover the
                    ' whole loaded slip.
                    GridNumbering(fGrid)

                    OleRdr.Close()

                    ' The total is the column sum of 소계 across the grid, including the trailing
                    ' empty row.
                    c1lblSlipTotal.Value = CalcColSum(fGrid, fGrid.Cols("소계").Index)
                    ' The grand total is the total times 1.1, and tax is the difference between
                    ' the two. For example, a total of 100000 gives a grand total of 110000 and a
                    ' tax of 10000.
                    c1lblSlipGrandTotal.Value = c1lblSlipTotal.Value * 1.1
                    c1lblSlipTax.Value = c1lblSlipGrandTotal.Value - c1lblSlipTotal.Value
                ' A return of -1 and any other code both show the same search-failed message,
                ' after the reader is closed.
                Case -1
                    OleRdr.Close()
                    MessageBox.Show("매출전표 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case Else
                    OleRdr.Close()
                    MessageBox.Show("매출전표 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Select
        Catch Ex As Exception
            ' The first message is the generic failure text; the second shows the exception text
            ' so the cause is visible.
            MessageBox.Show("매출전표 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show(Ex.Message)
        Finally
            ' This guards both a reader that RunQrySelect never set and one already closed by a
            ' Case branch, so Close is called only on an open reader.
            If OleRdr IsNot Nothing AndAlso Not OleRdr.IsClosed Then OleRdr.Close()
        End Try
    End Sub


#Region "자식폼 전용 자체 함수 영역"

    ''' <summary>
    ''' SQL 문자열 값의 작은따옴표 처리
    ''' </summary>
    Private Function SqlQuote(ByVal value As Object) As String
        ' Convert.ToString turns Nothing and DBNull into an empty string, so empty grid cells
        ' become '' rather than failing. Each ' becomes '', so a'b is written as a''b and stays
        ' one T-SQL string literal.
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' 전표번호 생성 쿼리 만들기
    ''' </summary>
    Private Function MakeSqlNew() As String
        ' MakeSql collects the batch, and RetuenSql is set only when the whole build finishes. Any
        ' exception therefore makes the function return an empty string, which the caller must
        ' treat as "nothing to run".
        Dim MakeSql     As String = ""
        Dim RetuenSql   As String = ""
        Try
            ' All variables are declared once at the top. The loop below reuses the @GDS_ and
            ' @SUB_ variables for every line, so each line must set all of them before its INSERT.
            MakeSql = MakeSql & "-- 변수 선언 시작                                                                         " & vbCrLf
            MakeSql = MakeSql & "DECLARE @NEW_SLIP_NO             NVARCHAR(50)                                             " & vbCrLf
            MakeSql = MakeSql & "DECLARE @GDS_CODE                NVARCHAR(50)                                             " & vbCrLf
            MakeSql = MakeSql & "DECLARE @GDS_PRICE               INT                                                      " & vbCrLf
            MakeSql = MakeSql & "DECLARE @GDS_DEFAULT_PRICE       INT                                                      " & vbCrLf
            MakeSql = MakeSql & "DECLARE @GDS_COUNT               INT                                                      " & vbCrLf
            MakeSql = MakeSql & "DECLARE @SUB_REMARKS             NVARCHAR(100)                                            " & vbCrLf
            MakeSql = MakeSql & "DECLARE @SUB_REMARKS_OUT         NVARCHAR(100)                                            " & vbCrLf
            MakeSql = MakeSql & "-- 변수 선언 끝                                                                           " & vbCrLf

            ' 1.전표 번호 부터 완성함.
            MakeSql = MakeSql & "SELECT                                                                                    " & vbCrLf


            ' The prefix is the slip date's two-digit year and two-digit month. T-SQL joins the
            ' prefix with the four-character sequence as strings, and the + 1 then converts that
            ' text to a number. For example, prefix followed by 0012 becomes prefix followed by
            ' 0013, and the result is stored back as text in @NEW_SLIP_NO.
            MakeSql = MakeSql & "    @NEW_SLIP_NO = '" & Format(dtSlipDate.Value, "yy") & Format(dtSlipDate.Value, "MM") & "' + B.최종발행순번 + 1 --) AS 신규발행순번     " & vbCrLf

            MakeSql = MakeSql & "FROM                                                                                      " & vbCrLf
            MakeSql = MakeSql & "(                                                                                        " & vbCrLf
            MakeSql = MakeSql & "	SELECT                                                                                  " & vbCrLf
            ' When the month has no slip yet, MAX returns NULL and the sequence falls back to
            ' '0000', so the first slip of the month ends in 0001.
            MakeSql = MakeSql & "		ISNULL(RIGHT(A.최종전표번호,4),'0000') AS 최종발행순번                         " & vbCrLf
            MakeSql = MakeSql & "	FROM                                                                                    " & vbCrLf
            MakeSql = MakeSql & "		(                                                                                   " & vbCrLf
            MakeSql = MakeSql & "		SELECT MAX([sale no]) 최종전표번호                                                  " & vbCrLf
            MakeSql = MakeSql & "		FROM   [sale]                                                                       " & vbCrLf
            ' The range from prefix followed by 0000 to prefix followed by 9999 limits MAX to slip
            ' numbers of the slip date's month. The sequence therefore restarts each month.
            MakeSql = MakeSql & "		WHERE  [sale no] >= '" & Format(dtSlipDate.Value, "yy") & Format(dtSlipDate.Value, "MM") & "0000'" & vbCrLf
            MakeSql = MakeSql & "		       AND                                                                                       " & vbCrLf
            MakeSql = MakeSql & "		       [sale no] <= '" & Format(dtSlipDate.Value, "yy") & Format(dtSlipDate.Value, "MM") & "9999'" & vbCrLf
            MakeSql = MakeSql & "		) AS A                                                                              " & vbCrLf
            MakeSql = MakeSql & ") AS B;                                                                                  " & vbCrLf

            ' The header row is inserted before any line, so every [sale-sub] row below refers to
            ' a [sale no] that already exists in [sale].
            MakeSql = MakeSql & "INSERT INTO [sale]                                                                       " & vbCrLf
            MakeSql = MakeSql & "(                                                                                        " & vbCrLf
            MakeSql = MakeSql & "	 [sale no]                                                                              " & vbCrLf
            MakeSql = MakeSql & "	,[업체code]                                                                             " & vbCrLf
            MakeSql = MakeSql & "	,[현장code]                                                                             " & vbCrLf
            MakeSql = MakeSql & "	,[일자]                                                                                 " & vbCrLf
            MakeSql = MakeSql & "	,[운송ID]                                                                               " & vbCrLf
            MakeSql = MakeSql & "	,[생산의뢰 Number]                                                                      " & vbCrLf
            MakeSql = MakeSql & "	,[emp_id]                                                                               " & vbCrLf
            MakeSql = MakeSql & "	-- ,[emp_id_modify]    -- 처음에 전표를 만들때에는 NULL 이 들어감..                     " & vbCrLf
            MakeSql = MakeSql & "	,output_bill_remark                                                                     " & vbCrLf
            MakeSql = MakeSql & ")                                                                                        " & vbCrLf
            MakeSql = MakeSql & "    Values                                                                               " & vbCrLf
            MakeSql = MakeSql & "(                                                                                        " & vbCrLf
            ' The number computed above is used both here and in each line INSERT. Header and
            ' lines share it without a round trip to the client.
            MakeSql = MakeSql & "   @NEW_SLIP_NO                                                                          " & vbCrLf
            MakeSql = MakeSql & ",'" & SqlQuote(lblClientCode.Text.Trim) & "'                                                       " & vbCrLf
            MakeSql = MakeSql & ", '" & SqlQuote(txt현장ID.Text) & "'                                                               " & vbCrLf
            ' The date is written as a yyyy-MM-dd literal from the date picker, not from a
            ' parameter.
            MakeSql = MakeSql & ",'" & Format(dtSlipDate.Value, "yyyy-MM-dd") & "'                                        " & vbCrLf
            ' SelectedValue is converted with ToString. If no transport entry is selected, this
            ' throws, the Catch runs, and the function returns an empty string.
            MakeSql = MakeSql & ",'" & SqlQuote(cboLogis.SelectedValue.ToString.Trim) & "'                                          " & vbCrLf
            MakeSql = MakeSql & ",'" & SqlQuote(Trim(txtProductionRequest.Text.Trim)) & "'                                          " & vbCrLf
            ' The creating employee is Uid. emp_id_modify is left out of the column list, so it is
            ' not set on creation.
            MakeSql = MakeSql & ",'" & SqlQuote(Uid) & "'                  --  작업직원ID                                           " & vbCrLf
            MakeSql = MakeSql & ",'" & SqlQuote(txtSlipMemo1.Text.Trim) & "'                                                        " & vbCrLf
            MakeSql = MakeSql & ");                                                                                       " & vbCrLf
            ' 전표 번호 만들기 끝...
            MakeSql = MakeSql & "    /* --================================================ */       " & vbCrLf
            ' The loop starts at grid row 1, so row 0 is never written as a slip line.
            For i = 1 To fGrid.Rows.Count - 1
                ' Rows without an item code, such as the trailing blank row that ReloadSlipDetail
                ' leaves, are skipped and produce no INSERT.
                If IsNothing(fGrid.Item(i, "품목코드")) Then Continue For
                MakeSql = MakeSql & "SET @GDS_CODE          =  '" & SqlQuote(fGrid.Item(i, "품목코드")) & "';  " & vbCrLf
                ' Quantity, price and discount price are written as bare numbers without quotes.
                ' An empty cell becomes 0, so the INT variables are always assigned.
                MakeSql = MakeSql & "SET @GDS_COUNT         =  " & IIf(IsNothing(fGrid.Item(i, "수량")), 0, fGrid.Item(i, "수량")) & ";        " & vbCrLf
                MakeSql = MakeSql & "SET @GDS_PRICE         =  " & IIf(IsNothing(fGrid.Item(i, "단가")), 0, fGrid.Item(i, "단가")) & ";        " & vbCrLf
                MakeSql = MakeSql & "SET @GDS_DEFAULT_PRICE =  " & IIf(IsNothing(fGrid.Item(i, "기본할인단가")), 0, fGrid.Item(i, "기본할인단가")) & ";        " & vbCrLf
                ' Empty remark cells pass through SqlQuote as an empty string, so the remark is
                ' stored as '' rather than NULL.
                MakeSql = MakeSql & "SET @SUB_REMARKS      =  '" & SqlQuote(fGrid.Item(i, "내부비고")) & "';  " & vbCrLf
                MakeSql = MakeSql & "SET @SUB_REMARKS_OUT  =  '" & SqlQuote(fGrid.Item(i, "출력비고")) & "';  " & vbCrLf

                ' Each line is inserted with the current variable values. Subkey and the grid's
                ' 전표번호 are not sent, so only the columns listed here come from the grid.
                MakeSql = MakeSql & "INSERT INTO [sale-sub]                                            " & vbCrLf
                MakeSql = MakeSql & "    (                                                          " & vbCrLf
                MakeSql = MakeSql & "     [sale no]                                                 " & vbCrLf
                MakeSql = MakeSql & "    ,code                                                      " & vbCrLf
                MakeSql = MakeSql & "    ,수량                                                      " & vbCrLf
                MakeSql = MakeSql & "    ,단가                                                      " & vbCrLf
                MakeSql = MakeSql & "    ,기본할인단가                                              " & vbCrLf
                MakeSql = MakeSql & "    ,remarks                                                   " & vbCrLf
                MakeSql = MakeSql & "    ,[output_remarks]                                          " & vbCrLf
                MakeSql = MakeSql & "    )                                                          " & vbCrLf
                MakeSql = MakeSql & "    VALUES                                                     " & vbCrLf
                MakeSql = MakeSql & "    (                                                          " & vbCrLf
                MakeSql = MakeSql & "        @NEW_SLIP_NO                                           " & vbCrLf
                MakeSql = MakeSql & "     ,  @GDS_CODE                                              " & vbCrLf
                MakeSql = MakeSql & "     ,  @GDS_COUNT                                             " & vbCrLf
                MakeSql = MakeSql & "     ,  @GDS_PRICE                                             " & vbCrLf
                MakeSql = MakeSql & "     ,  @GDS_DEFAULT_PRICE                                     " & vbCrLf
                MakeSql = MakeSql & "     ,  @SUB_REMARKS                                           " & vbCrLf
                MakeSql = MakeSql & "     ,  @SUB_REMARKS_OUT                                       " & vbCrLf
                MakeSql = MakeSql & "    );                                                         " & vbCrLf

            Next

            MakeSql = MakeSql & "/* ------------------------------------------------------------------------  */" & vbCrLf
            ' The final SELECT returns the new slip number as the batch's last result, so the
            ' caller can read which number was assigned.
            MakeSql = MakeSql & "SELECT @NEW_SLIP_NO;                                           " & vbCrLf

            RetuenSql = MakeSql
        Catch ex As Exception
            ' On failure only the message is printed, and RetuenSql becomes empty.
            Debug.Print(ex.Message)
            RetuenSql = ""
        End Try
        ' The batch text is printed even when building failed; in that case it is the part built
        ' so far.
        Debug.Print(MakeSql)

        Return RetuenSql
    End Function
    ''' <summary>
    ''' 매출 전표 수정 쿼리 만들기
    ''' </summary>
    Private Function MakeSqlUpdate() As String

        ' The same build-then-assign pattern as MakeSqlNew is used here: an exception leaves
        ' RetuenSql empty, and an empty string is returned.
        Dim MakeSql As String = ""
        Dim RetuenSql As String = ""

        Try
            ' 전표 번호 변수 선언 및 쿼리 할당
            MakeSql = ""


            MakeSql = MakeSql & "-- 변수 선언 시작                                                                         " & vbCrLf
            MakeSql = MakeSql & "DECLARE @UPDATE_SLIP_NO     NVARCHAR(50)                                                  " & vbCrLf
            MakeSql = MakeSql & "DECLARE @GDS_CODE        NVARCHAR(50)                                                     " & vbCrLf
            MakeSql = MakeSql & "DECLARE @GDS_PRICE       INT                                                              " & vbCrLf
            MakeSql = MakeSql & "DECLARE @GDS_DEFAULT_PRICE       INT                                                      " & vbCrLf
            MakeSql = MakeSql & "DECLARE @GDS_COUNT       INT                                                              " & vbCrLf
            MakeSql = MakeSql & "DECLARE @SUB_REMARKS     NVARCHAR(100)                                                    " & vbCrLf
            MakeSql = MakeSql & "DECLARE @SUB_REMARKS_OUT NVARCHAR(100)                                                    " & vbCrLf
            MakeSql = MakeSql & "-- 변수 선언 끝                                                                           " & vbCrLf
            ' The slip being updated is taken from lblSlipCode, and every later statement in the
            ' batch targets this one number.
            MakeSql = MakeSql & "SET @UPDATE_SLIP_NO = '" & SqlQuote(lblSlipCode.Text.Trim) & "'                                     " & vbCrLf
            MakeSql = MakeSql & "-- 전표 번호 만들기 끝...                                                                 " & vbCrLf

            ' The header update changes client, transport, production request, output remark and
            ' site. It does not change [일자], so the slip keeps its original date and number.
            MakeSql = MakeSql & "UPDATE [sale]                                                                              " & vbCrLf
            MakeSql = MakeSql & "SET                                                                                       " & vbCrLf
            MakeSql = MakeSql & "	 [업체code]           ='" & SqlQuote(lblClientCode.Text.Trim) & "'                                 " & vbCrLf
            MakeSql = MakeSql & "	,[운송ID]             ='" & SqlQuote(cboLogis.SelectedValue.ToString.Trim) & "'                            " & vbCrLf
            MakeSql = MakeSql & "	,[생산의뢰 Number]    ='" & SqlQuote(txtProductionRequest.Text.Trim) & "'                                " & vbCrLf
            MakeSql = MakeSql & "	,[output_bill_remark] ='" & SqlQuote(txtSlipMemo1.Text.Trim) & "'                              " & vbCrLf
            MakeSql = MakeSql & "	,[현장code]           ='" & SqlQuote(txt현장ID.Text.Trim) & "'                 " & vbCrLf
            ' The editing employee is recorded in emp_id_modify, and emp_id keeps the creator.
            MakeSql = MakeSql & "	,[emp_id_modify]      ='" & SqlQuote(Uid) & "'                                                 " & vbCrLf
            MakeSql = MakeSql & "WHERE                                                                                     " & vbCrLf
            MakeSql = MakeSql & "    [sale no]  = @UPDATE_SLIP_NO                                                        " & vbCrLf
            MakeSql = MakeSql & "-----------------------------------------------------------------------                   " & vbCrLf
            MakeSql = MakeSql & "-- 매입디테일 테이블에서 전표의 상세 리스트 개별 삭제 처리 쿼리                           " & vbCrLf
            MakeSql = MakeSql & "-----------------------------------------------------------------------                   " & vbCrLf
            MakeSql = MakeSql & "DECLARE @SlipNo     nvarchar(50)                                                          " & vbCrLf
            MakeSql = MakeSql & "DECLARE @SlipSubNo  int                                                                   " & vbCrLf
            MakeSql = MakeSql & "-- 변수 선언 끝                                                                           " & vbCrLf
            MakeSql = MakeSql & "-----------------------------------------------------------------------                   " & vbCrLf
            MakeSql = MakeSql & "-- 커서 선언 및 사용테이블 정의                                                           " & vbCrLf
            MakeSql = MakeSql & "-----------------------------------------------------------------------                   " & vbCrLf
            ' The cursor selects every existing line of the slip, so each one is deleted by its
            ' own DELETE keyed on [sale no] and subkey, rather than by one set-based delete.
            MakeSql = MakeSql & "DECLARE Cur CURSOR FOR                                                                    " & vbCrLf
            MakeSql = MakeSql & "SELECT SD.[sale no] , SD.subkey FROM [sale-sub] as sd                                    " & vbCrLf
            MakeSql = MakeSql & "WHERE  SD.[sale no] = @UPDATE_SLIP_NO;                                                  " & vbCrLf
            MakeSql = MakeSql & "-----------------------------------------------------------------------                   " & vbCrLf
            MakeSql = MakeSql & "OPEN Cur;                                       -- 커서 오픈                              " & vbCrLf
            MakeSql = MakeSql & "FETCH NEXT FROM Cur INTO @SlipNo, @SlipSubNo;   -- 최초 레코드 한개 읽어 오기             " & vbCrLf
            MakeSql = MakeSql & "-----------------------------------------------------------------------                   " & vbCrLf
            MakeSql = MakeSql & "WHILE @@FETCH_STATUS = 0                                                                  " & vbCrLf
            MakeSql = MakeSql & "BEGIN                                                                                     " & vbCrLf
            MakeSql = MakeSql & "    -- 삭제성공이면 트리거 동작하여 재고 변경됨.                                          " & vbCrLf
            ' @@FETCH_STATUS is 0 while a row was fetched, so the loop ends after the last
            ' existing line. A slip with no lines skips the loop.
            MakeSql = MakeSql & "    DELETE FROM [sale-sub]  WHERE [sale no] = @SlipNo AND [SUBKEY] = @SlipSubNo          " & vbCrLf
            MakeSql = MakeSql & "	FETCH NEXT FROM Cur	INTO @SlipNo, @SlipSubNo;   -- 다음 레코드 한개 읽어 오기            " & vbCrLf
            MakeSql = MakeSql & "END                                                                                       " & vbCrLf
            MakeSql = MakeSql & "-----------------------------------------------------------------------                   " & vbCrLf
            MakeSql = MakeSql & "CLOSE Cur;                                                                                " & vbCrLf
            MakeSql = MakeSql & "DEALLOCATE Cur;                                                                           " & vbCrLf
            MakeSql = MakeSql & "-----------------------------------------------------------------------                   " & vbCrLf
            MakeSql = MakeSql & "-- 커서 닫고 메모리 해제                                                                  " & vbCrLf
            MakeSql = MakeSql & "-- 위에서 사용한 지역변수는 아직 살아 있음 , GO 명령을 사용하면 변수들을 사용할 수 없음   " & vbCrLf

            ' After the deletes, the lines are rebuilt from the grid with the same skip rule and
            ' defaults as MakeSqlNew. The stored lines end up matching the grid rows that have an
            ' item code.
            For i As Integer = 1 To fGrid.Rows.Count - 1
                If IsNothing(fGrid.Item(i, "품목코드")) Then Continue For
                MakeSql = MakeSql & "SET @GDS_CODE         =  '" & SqlQuote(fGrid.Item(i, "품목코드")) & "';  " & vbCrLf
                ' An empty quantity, price or discount cell becomes 0, and the value is written
                ' unquoted into the INT variable.
                MakeSql = MakeSql & "SET @GDS_COUNT        =  " & IIf(IsNothing(fGrid.Item(i, "수량")), 0, fGrid.Item(i, "수량")) & ";        " & vbCrLf
                MakeSql = MakeSql & "SET @GDS_PRICE        =  " & IIf(IsNothing(fGrid.Item(i, "단가")), 0, fGrid.Item(i, "단가")) & ";        " & vbCrLf
                MakeSql = MakeSql & "SET @GDS_DEFAULT_PRICE =  " & IIf(IsNothing(fGrid.Item(i, "기본할인단가")), 0, fGrid.Item(i, "기본할인단가")) & ";        " & vbCrLf
                MakeSql = MakeSql & "SET @SUB_REMARKS      =  '" & SqlQuote(fGrid.Item(i, "내부비고")) & "';  " & vbCrLf
                MakeSql = MakeSql & "SET @SUB_REMARKS_OUT  =  '" & SqlQuote(fGrid.Item(i, "출력비고")) & "';  " & vbCrLf

                MakeSql = MakeSql & "INSERT INTO [sale-sub]                                            " & vbCrLf
                MakeSql = MakeSql & "    (                                                          " & vbCrLf
                MakeSql = MakeSql & "     [sale no]                                                 " & vbCrLf
                MakeSql = MakeSql & "    ,code                                                      " & vbCrLf
                MakeSql = MakeSql & "    ,수량                                                      " & vbCrLf
                MakeSql = MakeSql & "    ,단가                                                      " & vbCrLf
                MakeSql = MakeSql & "    ,기본할인단가                                              " & vbCrLf
                MakeSql = MakeSql & "    ,remarks                                                   " & vbCrLf
                MakeSql = MakeSql & "    ,[output_remarks]                                          " & vbCrLf
                MakeSql = MakeSql & "    )                                                          " & vbCrLf
                MakeSql = MakeSql & "    VALUES                                                     " & vbCrLf
                MakeSql = MakeSql & "    (                                                          " & vbCrLf
                ' The rebuilt lines reuse the existing slip number instead of a newly generated
                ' one.
                MakeSql = MakeSql & "        @UPDATE_SLIP_NO                                        " & vbCrLf
                MakeSql = MakeSql & "     ,  @GDS_CODE                                              " & vbCrLf
                MakeSql = MakeSql & "     ,  @GDS_COUNT                                             " & vbCrLf
                MakeSql = MakeSql & "     ,  @GDS_PRICE                                             " & vbCrLf
                MakeSql = MakeSql & "     ,  @GDS_DEFAULT_PRICE                                     " & vbCrLf
                MakeSql = MakeSql & "     ,  @SUB_REMARKS                                           " & vbCrLf
                MakeSql = MakeSql & "     ,  @SUB_REMARKS_OUT                                       " & vbCrLf
                MakeSql = MakeSql & "    );                                                         " & vbCrLf
            Next

            ' The update batch also ends by selecting the slip number, so callers can read the
            ' result the same way for both new and updated slips.
            MakeSql = MakeSql & "SELECT @UPDATE_SLIP_NO;                                            " & vbCrLf


            ' RetuenSql is assigned only after the whole script is built, so the caller receives
            ' either the full batch or an empty string.
            RetuenSql = MakeSql
        Catch ex As Exception
            Debug.Print(ex.Message)
            RetuenSql = ""
        End Try
        Debug.Print(MakeSql)
        Return RetuenSql

    End Function


#End Region



End Class
