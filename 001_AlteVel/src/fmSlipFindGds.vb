''' <summary>
''' Lets the user search the item table by code, name or feature text and hands the chosen row back
''' through the shared ReciveValue1 to ReciveValueF fields. On load, the incoming SendValue1 is
''' searched at once. A single hit is copied out and the form closes with OK, while several hits
''' stay in fGrid for the user to pick from. FindGdsInfo builds the SQL, fills fGrid from OleRdr and
''' returns the row count, and SetReciveValue reads whichever fGrid row is current. Selection by
''' button, Enter or double-click all go through btnSelect_Click, and btnExit_Click clears the
''' shared values before closing.
''' </summary>
Public Class fmSlipFindGds

    ''' <summary>
    ''' Copies the cells of fGrid's current row into ReciveValue1 to ReciveValueE by column name, so
    ''' callers must set the current row first (Load sets it to 1, the first data row); ReciveValueF
    ''' is always emptied.
    ''' </summary>
    Private Sub SetReciveValue()
        ReciveValue1 = fGrid.Item(fGrid.Row, "품목코드")
        ReciveValue2 = fGrid.Item(fGrid.Row, "품명")
        ReciveValue3 = fGrid.Item(fGrid.Row, "단위")
        ReciveValue4 = fGrid.Item(fGrid.Row, "계정")
        ReciveValue5 = fGrid.Item(fGrid.Row, "그룹")
        ReciveValue6 = fGrid.Item(fGrid.Row, "ITEM")
        ReciveValue7 = fGrid.Item(fGrid.Row, "up")
        ReciveValue8 = fGrid.Item(fGrid.Row, "pp")
        ReciveValue9 = fGrid.Item(fGrid.Row, "생성일자")
        ReciveValueA = fGrid.Item(fGrid.Row, "재고유무")
        ' The 단종여부 cell may hold Nothing, so it is turned into "" here before the UCase test below
        ' uses it.
        ReciveValueB = IIf(IsNothing(fGrid.Item(fGrid.Row, "단종여부")), "", fGrid.Item(fGrid.Row, "단종여부"))
        ReciveValueC = fGrid.Item(fGrid.Row, "포장수량")
        ReciveValueD = fGrid.Item(fGrid.Row, "인증정보")
        ReciveValueE = fGrid.Item(fGrid.Row, "특징")
        ReciveValueF = ""

        ' UCase makes "x" and "X" both match. When it matches, all received values are cleared,
        ' but both callers still close the form with DialogResult.OK, so the caller sees OK with
        ' cleared values.
        If (UCase(ReciveValueB) = "X") Then
            modGlobalFunction.InitReciveValue()
            MessageBox.Show("단종상품 이거나 미등록 상품입니다." + vbNewLine + vbNewLine + "관리자에게 문의하세요.", "검색 알림", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    '***************************************************************
    ' Procedure : Form Load
    '***************************************************************
    Private Sub fmSlipFindGds_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clearing the grid first means the count returned below reflects only this search.
        InitGrid()
        Me.txtGdsName.Text = SendValue1

        ' An empty SendValue1 skips the automatic search and just shows the form for manual input.
        If (SendValue1 <> "") Then
            Dim iRet As Integer
            iRet = FindGdsInfo(SendValue1, SendValue2)
            ' A failed or empty search clears the shared values and leaves the form open, so the
            ' user can edit the text and search again.
            If (iRet = -1) Then
                modGlobalFunction.InitReciveValue()
            ElseIf (iRet = 0) Then
                modGlobalFunction.InitReciveValue()
            ElseIf (iRet = 1) Then
                ' Row 0 is the header kept by InitGrid, so row 1 is the only data row when the
                ' count is 1.
                fGrid.Row = 1
                SetReciveValue()
                ' Load 중에는 닫지 못하므로(Mono) 결과를 정하고 창이 뜬 뒤 닫는다.
                Me.DialogResult = DialogResult.OK
                ' BeginInvoke queues Dispose on the form's message loop, so it runs only after
                ' Load has returned.
                Me.BeginInvoke(New MethodInvoker(AddressOf MyBase.Dispose))
                Return
            ElseIf (iRet > 1) Then

            End If
        End If
    End Sub

    '*************************************************************************************************
    ' Procedure : 자료를 검색한다.
    ' return -1 검색이 실패하였다.
    ' return 0 데이타가 한건도 검색되지 않았다.
    ' return >0 검색된 데이타 건수를 리턴함
    '*************************************************************************************************
    Private Function FindGdsInfo(ByVal findGdsKey As String, ByVal findClientKey As String) As Integer
        FindGdsInfo = False

        ' This is checked before escaping, so a key of only spaces returns 0 without touching the
        ' grid.
        If (findGdsKey.Trim() = "") Then
            Return FindGdsInfo
        End If
        ' Square brackets make % match a literal percent in LIKE instead of acting as a wildcard,
        ' and doubling single quotes keeps the key inside the SQL string literal. Both happen
        ' before Split, so every word is escaped too.
        findGdsKey = Replace(findGdsKey, "%", "[%]")
        findGdsKey = Replace(findGdsKey, "'", "''")

        ' Splits on single spaces, so "LED 10W" gives two words. Two spaces in a row give an empty
        ' word, which becomes LIKE '%%' and matches any non-null value.
        Dim gdsNames As String() = Split(findGdsKey, " ")

        Dim strSql As String
        strSql = ""
        strSql = strSql & "SELECT                                                      " & vbNewLine
        strSql = strSql & "       품목코드                                             " & vbNewLine
        strSql = strSql & "     , 품명                                                 " & vbNewLine
        strSql = strSql & "     , 특징                                                 " & vbNewLine
        strSql = strSql & "     , ISNULL(인증정보,'')         AS 인증정보              " & vbNewLine
        strSql = strSql & "     , ISNULL(KS고효율인증번호,'') AS KS고효율인증번호      " & vbNewLine
        strSql = strSql & "     , ISNULL(정격입력전류,'')     AS 정격입력전류          " & vbNewLine
        strSql = strSql & "     , ISNULL(광효율,'')           AS 광효율                " & vbNewLine
        strSql = strSql & "     , ISNULL(정격광속도,'')       AS 정격광속도            " & vbNewLine
        strSql = strSql & "     , ISNULL(색온도,'')           AS 색온도                " & vbNewLine
        strSql = strSql & "     , ISNULL(역률,'')             AS 역률                  " & vbNewLine
        strSql = strSql & "     , ISNULL(연색성,'')           AS 연색성                " & vbNewLine
        strSql = strSql & "     , ISNULL(인증메모,'')         AS 인증메모              " & vbNewLine
        strSql = strSql & "     , ISNULL(단위,'')     AS 단위                          " & vbNewLine
        strSql = strSql & "     , ISNULL(계정,'')     AS 계정                          " & vbNewLine
        strSql = strSql & "     , ISNULL(그룹,'')     AS 그룹                          " & vbNewLine
        strSql = strSql & "     , ISNULL(ITEM,'')     AS ITEM                          " & vbNewLine
        strSql = strSql & "     , ISNULL([U/P],0)     AS up                            " & vbNewLine
        strSql = strSql & "     , ISNULL([P/P],0)     AS pp                            " & vbNewLine
        strSql = strSql & "     , ISNULL(생성일자,'') AS 생성일자                      " & vbNewLine
        strSql = strSql & "     , ISNULL(재고유무,'') AS 재고유무                      " & vbNewLine
        strSql = strSql & "     , ISNULL(단종여부,'') AS 단종여부                      " & vbNewLine
        strSql = strSql & "     , ISNULL(포장수량,'') AS 포장수량                      " & vbNewLine
        strSql = strSql & "FROM                                                        " & vbNewLine
        strSql = strSql & "     품목코드                                               " & vbNewLine
        strSql = strSql & "WHERE                                                       " & vbNewLine
        strSql = strSql & "    (                                                       " & vbNewLine
        ' The whole key, spaces included, is matched against the code as one substring, while the
        ' name and feature branches below need every word to match.
        strSql = strSql & "      ( 품목코드 LIKE '%" + findGdsKey + "%' )              " & vbNewLine
        strSql = strSql & "      OR                                                    " & vbNewLine
        strSql = strSql & "      (                                                     " & vbNewLine

        ' Words are joined with AND, so "LED 10W" yields 품명 LIKE '%LED%' AND 품명 LIKE '%10W%', and
        ' word order within the name does not matter.
        For i = 0 To UBound(gdsNames)
            strSql = strSql & "       품명 LIKE '%" + gdsNames(i) + "%'        " & vbNewLine
            If (i < UBound(gdsNames)) Then
                strSql = strSql & "         AND                                        " & vbNewLine
            End If
        Next

        strSql = strSql & "       )                                                    " & vbNewLine
        strSql = strSql & "      OR                                                    " & vbNewLine
        strSql = strSql & "      (                                                     " & vbNewLine

        For i = 0 To UBound(gdsNames)
            strSql = strSql & "       특징 LIKE '%" + gdsNames(i) + "%'        " & vbNewLine
            If (i < UBound(gdsNames)) Then
                strSql = strSql & "         AND                                        " & vbNewLine
            End If
        Next

        strSql = strSql & "       )                                                    " & vbNewLine
        strSql = strSql & "    )                                                       " & vbNewLine

        ' The registry setting is read with a default of "False" and compared after UCase, so
        ' "true" also enables it. The added condition comes after the closing parenthesis of the
        ' OR group, so it narrows every branch.
        If (UCase(modGlobalFunction.Reg_Get_Value("SOFTWARE", modGlobalVal.REGKEY_APPNAME, "DISCONTINUED_GDS_FIND_EXCEPT", "False")) = "TRUE") Then
            strSql = strSql & "      AND                                               " & vbNewLine
            strSql = strSql & "      (                                                 " & vbNewLine
            strSql = strSql & "         단종여부 IS NULL                               " & vbNewLine
            strSql = strSql & "      )                                                 " & vbNewLine
        End If

        strSql = strSql & "ORDER BY                                                    " & vbNewLine
        strSql = strSql & "    품목코드 , 품명                                         " & vbNewLine

        Debug.Print(strSql)

        Try
            ' The cases treat 1 as rows to read, 0 as no rows, and -1 or any other value as
            ' failure; every branch closes OleRdr.
            Select Case RunQrySelect(strSql, OleRdr)
                Case 0
                    MessageBox.Show("검색 결과가 없습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    OleRdr.Close()
                Case 1
                    ' Resetting to the header row makes each search replace the earlier results
                    ' rather than append to them.
                    InitGrid()
                    While OleRdr.Read
                        ' Each record adds a row at the end, so Rows.Count - 1 is the index of the
                        ' row just added.
                        fGrid.Rows.Add()
                        fGrid.SetData(fGrid.Rows.Count - 1, "품목코드", OleRdr.Item("품목코드"))
                        fGrid.SetData(fGrid.Rows.Count - 1, "품명", OleRdr.Item("품명"))
                        fGrid.SetData(fGrid.Rows.Count - 1, "특징", OleRdr.Item("특징"))
                        fGrid.SetData(fGrid.Rows.Count - 1, "인증정보", OleRdr.Item("인증정보"))
                        fGrid.SetData(fGrid.Rows.Count - 1, "KS고효율인증번호", OleRdr.Item("KS고효율인증번호"))
                        fGrid.SetData(fGrid.Rows.Count - 1, "정격입력전류", OleRdr.Item("정격입력전류"))
                        fGrid.SetData(fGrid.Rows.Count - 1, "광효율", OleRdr.Item("광효율"))
                        fGrid.SetData(fGrid.Rows.Count - 1, "정격광속도", OleRdr.Item("정격광속도"))
                        fGrid.SetData(fGrid.Rows.Count - 1, "색온도", OleRdr.Item("색온도"))
                        fGrid.SetData(fGrid.Rows.Count - 1, "역률", OleRdr.Item("역률"))
                        fGrid.SetData(fGrid.Rows.Count - 1, "연색성", OleRdr.Item("연색성"))
                        fGrid.SetData(fGrid.Rows.Count - 1, "인증메모", OleRdr.Item("인증메모"))
                        fGrid.SetData(fGrid.Rows.Count - 1, "단위", OleRdr.Item("단위"))
                        fGrid.SetData(fGrid.Rows.Count - 1, "계정", OleRdr.Item("계정"))
                        fGrid.SetData(fGrid.Rows.Count - 1, "그룹", OleRdr.Item("그룹"))
                        fGrid.SetData(fGrid.Rows.Count - 1, "ITEM", OleRdr.Item("ITEM"))
                        fGrid.SetData(fGrid.Rows.Count - 1, "up", OleRdr.Item("up"))
                        fGrid.SetData(fGrid.Rows.Count - 1, "pp", OleRdr.Item("pp"))
                        fGrid.SetData(fGrid.Rows.Count - 1, "생성일자", OleRdr.Item("생성일자"))
                        fGrid.SetData(fGrid.Rows.Count - 1, "재고유무", OleRdr.Item("재고유무"))
                        fGrid.SetData(fGrid.Rows.Count - 1, "단종여부", OleRdr.Item("단종여부"))
                        fGrid.SetData(fGrid.Rows.Count - 1, "포장수량", OleRdr.Item("포장수량"))
                    End While
                    OleRdr.Close()
                    fGrid.Focus()
                    fGrid.AutoSizeCols()
                    GridNumbering(fGrid)
                    ' The header row is excluded from the count: 3 records make Rows.Count 4, and
                    ' 3 is returned.
                    FindGdsInfo = fGrid.Rows.Count - 1
                Case -1
                    FindGdsInfo = -1
                    OleRdr.Close()
                    MessageBox.Show("검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case Else
                    FindGdsInfo = -1
                    OleRdr.Close()
                    MessageBox.Show("검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Select
        Catch ex As Exception
            ' The exception text is shown in a second box, and the return value stays as it was
            ' last set.
            MessageBox.Show("검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show(ex.Message)
        End Try
    End Function

    '***************************************************************
    ' Procedure : Form KeyDown
    '***************************************************************
    Private Sub fmSlipFindGds_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F3 is routed to the Label2 click handler and marked handled.
        If (e.KeyCode = Keys.F3) Then
            e.Handled = True
            Call Label2_Click(sender, e)
        End If
    End Sub

    '***************************************************************
    ' Procedure : Form KeyPress
    '***************************************************************
    Private Sub fmSlipFindGds_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

    End Sub

    Private Sub fmSlipFindGds_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The count includes the header, so more than 2 means at least two results. Focus moves to
        ' the grid so Enter or the arrow keys can pick a row.
        If (fGrid.Rows.Count > 2) Then
            fGrid.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Clears the shared values before closing, so the caller does not see values from an earlier
    ''' selection; no DialogResult is set here.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        modGlobalFunction.InitReciveValue()
        MyBase.Dispose()
    End Sub

    '***************************************************************
    ' Procedure : 자료를 검색한다.
    '***************************************************************
    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        ' The trimmed text is written back so the box shows exactly what was searched.
        txtGdsName.Text = Trim(txtGdsName.Text)

        If (txtGdsName.Text <> "") Then
            ' The returned count is ignored here, so unlike Load, a single hit does not close the
            ' form.
            FindGdsInfo(txtGdsName.Text, SendValue2)
        Else
            MessageBox.Show("검색할 품목명 또는 코드를 입력하세요.", "검색키 입력 오류", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtGdsName.Focus()
        End If
    End Sub

    '***************************************************************
    ' Procedure : 선택된 자료를 반환한다.
    '***************************************************************
    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        Try
            ' A RowSel below 1 means the header or nothing is selected, and the form stays open.
            If (fGrid.RowSel < 1) Then
                Return
            End If

            ' Any exception while reading cells is swallowed, and the form still closes with OK.
            SetReciveValue()
        Catch ex As Exception

        End Try

        Me.DialogResult = DialogResult.OK
        MyBase.Dispose()
    End Sub


    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    ''' <summary>
    ''' Setting Rows.Count to 1 drops all data rows and keeps only the header row.
    ''' </summary>
    Private Sub InitGrid()
        fGrid.Rows.Count = 1
    End Sub

    Private Sub txtGdsName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGdsName.KeyPress
        ' Handled stops the Enter character from reaching the text box.
        If (e.KeyChar = vbCr) Then
            e.Handled = True
            Call btnFind_Click(sender, e)
        End If
    End Sub

    Private Sub fGrid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fGrid.KeyPress
        ' Enter in the grid selects the row without marking the key handled.
        If (e.KeyChar = vbCr) Then
            Call btnSelect_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' A double-click takes the current row the same way as the select button.
    ''' </summary>
    Private Sub fGrid_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fGrid.MouseDoubleClick
        Call btnSelect_Click(sender, e)
    End Sub
End Class
