''' <summary>
''' Site lookup dialog: it searches TBL_현장 for sites whose ID or name contains a key and lists ID,
''' name, customer name and employee name in fGrid. On load it searches with SendValue1; if exactly
''' one site matches, it puts that site's ID and name in ReciveValue1 and ReciveValue2 and disposes
''' itself at once. Otherwise the user searches again with the Find button or Enter in the text box,
''' which both go through FindSiteInfo. The user then picks a row with the Select button, Enter in
''' the grid or a double-click, which all go through btnSelect_Click. F3 or clicking Label2 opens
''' fmRegSite modally.
''' </summary>
Public Class fmFindSite

    Private Sub fmSlipFindSite_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        '그리드초기화 
        Call InitGrid()
        txtFindName.Text = SendValue1

        ' With an empty key no query runs, and the cleared grid waits for the user to type.
        If SendValue1 = "" Then Exit Sub
        InitReciveValue()

        ' The result is the number of matching rows, so 1 means exactly one site; no match, a
        ' failure or several matches leave the form open for the user to choose.
        Select Case FindSiteInfo(SendValue1)
            Case -1

            Case 0

            Case 1
                InitReciveValue()
                ReciveValue1 = fGrid(fGrid.Row, "현장ID")
                ReciveValue2 = fGrid(fGrid.Row, "현장명")
                ' Closes the dialog without user input; the caller gets the values set just above.
                Call Dispose()
            Case Is > 1
        End Select

    End Sub

    ' --------------------------------------------------------------------------------------------
    ' 현장 정보 검색
    ' --------------------------------------------------------------------------------------------
    Private Function FindSiteInfo(ByVal findSiteKey As String) As Integer
        Dim strSQL As String
        '리턴값을 '0'으로 초기화 
        FindSiteInfo = 0

        '파라메타가 없음 
        If findSiteKey.Trim = "" Then Exit Function

        ' Brackets make % a literal percent inside LIKE, and doubled quotes keep an apostrophe
        ' inside the SQL string, so 50%'s becomes 50[%]''s.
        findSiteKey = Replace(findSiteKey, "%", "[%]")
        findSiteKey = Replace(findSiteKey, "'", "''")

        Dim wordList = Split(findSiteKey, " ")

        strSQL = ""
        ' Both LIKE patterns wrap the whole key, spaces included, so "A B" matches only the
        ' contiguous text "A B". The LEFT JOINs keep sites that have no customer or employee, and
        ' ISNULL turns their names into empty strings.
        strSQL = strSQL & "SELECT                                                                          " & vbCrLf
        strSQL = strSQL & "       현장.[현장ID]                                                            " & vbCrLf
        strSQL = strSQL & "      ,현장.[현장명]                                                            " & vbCrLf
        strSQL = strSQL & "      ,현장.[현장담당자]                                                        " & vbCrLf
        strSQL = strSQL & "      ,현장.[현장전화]                                                          " & vbCrLf
        strSQL = strSQL & "      ,현장.[현장주소]                                                          " & vbCrLf
        strSQL = strSQL & "      ,현장.[현장비고]                                                          " & vbCrLf
        strSQL = strSQL & "      ,현장.[현장등록일]                                                        " & vbCrLf
        strSQL = strSQL & "      ,현장.[매출처CODE]                                                        " & vbCrLf
        strSQL = strSQL & "      ,현장.[EMP_ID]                                                            " & vbCrLf
        strSQL = strSQL & vbTab & "  ,ISNULL(매출처.업체명,'')  매출처명                                          " & vbCrLf
        strSQL = strSQL & vbTab & "  ,ISNULL(직원.EMP_NAME,'')  직원명                                            " & vbCrLf

        strSQL = strSQL & "FROM             [TBL_현장] AS 현장                                             " & vbCrLf
        strSQL = strSQL & "       LEFT JOIN 매출처code AS 매출처 ON 현장.매출처CODE  = 매출처.업체code     " & vbCrLf
        strSQL = strSQL & "       LEFT JOIN TBL_EMP    AS 직원   ON 현장.EMP_ID      = 직원.EMP_ID         " & vbCrLf

        strSQL = strSQL & "WHERE                                                                           " & vbCrLf
        strSQL = strSQL & "      ( 현장.현장ID LIKE '%" & findSiteKey & "%' )       " & vbCrLf
        strSQL = strSQL & "      OR                                                 " & vbCrLf
        strSQL = strSQL & "      ( 현장.현장명 LIKE '%" & findSiteKey & "%' )       " & vbCrLf
        strSQL = strSQL & "ORDER BY                                                 " & vbCrLf
        strSQL = strSQL & "    현장.현장명                                          " & vbCrLf

        Debug.Print(strSQL)

        '마스터 정보를 가져온다.
        Try
            ' Clearing the grid before the query means a failed or empty search leaves no old
            ' results on screen.
            Call InitGrid()
            '결과처리( 1 정상, 0 결과없음, -1 실패 )
            Select Case RunQrySelect(strSQL, OleRdr)

                Case 0
                    MessageBox.Show("검색 결과가 없습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    OleRdr.Close()
                Case 1
                    '입력처리 
                    Do While OleRdr.Read()
                        ' Each reader row is appended below the existing rows, so Rows.Count - 1
                        ' is the index of the row just added.
                        fGrid.Rows.Add()

                        fGrid.SetData(fGrid.Rows.Count - 1, "현장ID", OleRdr("현장ID"))
                        fGrid.SetData(fGrid.Rows.Count - 1, "현장명", OleRdr("현장명"))
                        fGrid.SetData(fGrid.Rows.Count - 1, "매출처명", OleRdr("매출처명"))
                        fGrid.SetData(fGrid.Rows.Count - 1, "직원명", OleRdr("직원명"))

                    Loop

                    OleRdr.Close()

                    fGrid.Focus()

                    '순번
                    Call GridNumbering(fGrid)

                    ' InitGrid leaves one row in the grid, so three matching sites give Rows.Count
                    ' 4 and a return value of 3.
                    FindSiteInfo = fGrid.Rows.Count - 1
                Case -1
                    FindSiteInfo = -1
                    OleRdr.Close()
                    MessageBox.Show("검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case Else
                    FindSiteInfo = -1
                    OleRdr.Close()
                    MessageBox.Show("검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Select

        Catch ex As Exception
            ' On an exception the return value stays 0, unless a failure branch has already set it
            ' to -1.
            MessageBox.Show("검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show(ex.Message)
        End Try

    End Function

    Private Sub fmSlipFindSite_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.F3 Then
            e.Handled = True
            Call Label2_Click(sender, e)
        End If

    End Sub

    Private Sub fmSlipFindSite_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

    End Sub

    Private Sub fmSlipFindSite_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        ' More than 2 rows means at least two results below the first row; a single result never
        ' reaches here because Load has already disposed the form.
        If fGrid.Rows.Count > 2 Then
            fGrid.Focus()
        End If
    End Sub

    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        ' Clears the return values before closing, so the caller gets no site.
        Call InitReciveValue()
        Call Me.Close() : Call Me.Dispose()
    End Sub

    Private Sub btnFind_Click(sender As System.Object, e As System.EventArgs) Handles btnFind.Click

        ' The trimmed text is written back, so the box shows exactly the key that was searched.
        txtFindName.Text = Trim(txtFindName.Text)

        If txtFindName.Text <> "" Then
            FindSiteInfo(txtFindName.Text)
        Else
            MessageBox.Show("검색할 현장명 또는 코드를 입력하세요.", "검색키 입력 오류", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFindName.Focus()
        End If

    End Sub

    Private Sub btnSelect_Click(sender As System.Object, e As System.EventArgs) Handles btnSelect.Click
        Try
            ' Row 0 is the row kept by InitGrid, so RowSel below 1 means no result row is
            ' selected, and the form stays open.
            If fGrid.RowSel < 1 Then Exit Sub

            Call InitReciveValue()

            ReciveValue1 = fGrid(fGrid.Row, "현장ID")
            ReciveValue2 = fGrid(fGrid.Row, "현장명")

        Catch ex As Exception

        End Try


        ' Runs even when reading the cell threw, so the form still closes.
        Call Me.Close() : Call Me.Dispose()

    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
        fmRegSite.ShowDialog()

    End Sub

    ' --------------------------------------------------------------------------------------------
    ' 그리드의 초기화 
    ' --------------------------------------------------------------------------------------------
    Private Sub InitGrid()
        With fGrid
            ' Keeps only row 0 and drops all earlier results; data rows start at index 1.
            .Rows.Count = 1
        End With

    End Sub

    Private Sub txtSiteName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFindName.KeyPress
        ' Marking the key handled keeps Enter from reaching the text box, then runs the same
        ' search as the Find button.
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            Call btnFind_Click(sender, e)
        End If
    End Sub

    Private Sub fGrid_KeyPress(sender As Object, e As KeyPressEventArgs) Handles fGrid.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Enter on the grid selects the current row just as the Select button does.
            Call btnSelect_Click(sender, e)
        End If
    End Sub

    Private Sub fGrid_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles fGrid.MouseDoubleClick
        Call btnSelect_Click(sender, e)
    End Sub
End Class
