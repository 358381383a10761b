' Lets a user view and correct the opening stock quantity of each material for a chosen year and
' month, and saves the changes to the closing stock table. Loading fills the tbl DataTable from
' the database and binds it to fGrid, and InitGrid then names and styles the columns. Edits to the
' after column flag the row in CHK; saving writes each flagged row that differs and copies the
' after value into the before value. Changing the year or month empties the grid, so the list must
' be loaded again before saving. A search box finds item names by regular expression, continuing
' from the last hit.
Option Explicit On

Public Class fmInfoBaseGdsPartsStock

    ''' <summary>
    ''' Closes the screen by disposing it directly, without a separate Close call.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Disposing on FormClosed releases the form however it was closed, not only through the exit
    ''' button.
    ''' </summary>
    Private Sub fmInfoBaseGdsStock_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    Private Sub fmInfoBaseStock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The size text is converted with CType to Single, so a stored value that is not numeric
        ' throws during load.
        Call GridStyleEnable(fGrid)
        fGrid.Font = New Font(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "REPORT_GRID_FONTNAME", "굴림"), CType(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "REPORT_GRID_FONTSIZE", CStr(9)), Single))
        udResultYear.Value = Now.Year()
        For ic As Integer = 1 To 12
            cbResultMonth.Items.Add(CStr(ic) & "월")
        Next ic
        ' Index 0 holds month 1, so the current month maps to index Month-1. This selection also
        ' raises cbResultMonth_SelectedIndexChanged, which resets the grid and sets the status
        ' label before the table has any columns.
        cbResultMonth.SelectedIndex = Now.Month() - 1
        fGrid.Rows.Count = 1
        fGrid.Cols.Count = 7
        tbl.Clear()
        ' Runs only once per form: tbl.Clear elsewhere removes rows but keeps columns, and adding
        ' the same column names again would throw.
        initDataTable()
    End Sub
    ''' <summary>
    ''' Row store shared by loading, binding and saving. Its column order must match the positions
    ''' InitGrid names, indexes 0 to 6.
    ''' </summary>
    Dim tbl As New DataTable("tbl")
    ''' <summary>
    ''' Order matters: LoadGdsBaseStockList adds rows by position, and InitGrid renames grid columns
    ''' by index.
    ''' </summary>
    Private Sub initDataTable()
        tbl.Columns.Add("CHK", GetType(Boolean))
        tbl.Columns("CHK").Caption = "확인"
        tbl.Columns.Add("자재코드", GetType(String))
        tbl.Columns("자재코드").Caption = "코드"
        tbl.Columns.Add("계정", GetType(String))
        tbl.Columns("계정").Caption = "계정"
        tbl.Columns.Add("그룹", GetType(String))
        tbl.Columns("그룹").Caption = "그룹"
        tbl.Columns.Add("품명", GetType(String))
        tbl.Columns("품명").Caption = "품명"
        tbl.Columns.Add("현재고", GetType(Decimal))
        tbl.Columns("현재고").Caption = "재고수량(변경전)"
        tbl.Columns.Add("수정재고", GetType(Decimal))
        tbl.Columns("수정재고").Caption = "재고수량(변경후)"
    End Sub
    ''' <summary>
    ''' Takes the key as year, dash, two-digit month. Because of the LEFT JOIN, every material that
    ''' is not discontinued and whose account is not P is listed, even without a stock row for that
    ''' month. ISNULL turns a missing quantity into 0. Both stock columns start from the same value,
    ''' so no row starts out as changed.
    ''' </summary>
    Private Sub LoadGdsBaseStockList(ByVal 작업년월 As String)
        Dim sSql As String = ""
        sSql += "SELECT                                                         " + vbCrLf
        sSql += "	  자재.품목코드             AS 자재코드                       " + vbCrLf
        sSql += "	, 자재.계정                 AS 계정                           " + vbCrLf
        sSql += "	, 자재.그룹                 AS 그룹                           " + vbCrLf
        sSql += "	, 자재.품명                 AS 품명                           " + vbCrLf
        sSql += "	, ISNULL(재고.전월수량,0)   AS 현재고                         " + vbCrLf
        sSql += "	, ISNULL(재고.전월수량,0)   AS 수정재고                       " + vbCrLf
        sSql += "FROM                                                           " + vbCrLf
        sSql += "	품목코드 AS 자재                                              " + vbCrLf
        sSql += "	LEFT JOIN                                                     " + vbCrLf
        sSql += "	(                                                             " + vbCrLf
        sSql += "		SELECT * FROM TBL_GDS_마감재고_자재                       " + vbCrLf
        sSql += "		WHERE TBL_GDS_마감재고_자재.작업년월 = '" & 작업년월 & "' " + vbCrLf
        sSql += "	) AS 재고                                                     " + vbCrLf
        sSql += "	ON                                                            " + vbCrLf
        sSql += "	자재.품목코드 = 재고.품목코드                                 " + vbCrLf
        sSql += "WHERE                                                          " + vbCrLf
        sSql += "	 자재.단종여부 IS NULL                                        " + vbCrLf
        sSql += "  AND                                                          " + vbCrLf
        sSql += "  자재.계정 <> 'P'                                             " + vbCrLf
        sSql += "ORDER BY                                                       " + vbCrLf
        sSql += " 자재.품명                                                     " + vbCrLf

        Debug.Print(sSql)
        fGrid.DataSource = Nothing
        Try
            ' Only result 1 fills the table. Every other result closes the reader and shows the
            ' same failure message, leaving the grid unbound.
            Select Case RunQrySelect(sSql, OleRdr)
                Case 0 '조건에 맞는 자료가 없는 경우
                    OleRdr.Close()
                    MessageBox.Show("자재 정보 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case 1 '조건에 맞는 자료가 있는 경우
                    While OleRdr.Read
                        ' The leading 0 goes into the Boolean CHK column, so each loaded row
                        ' starts unflagged.
                        tbl.Rows.Add(0, OleRdr("자재코드"), OleRdr("계정"), OleRdr("그룹"), OleRdr("품명"), OleRdr("현재고"), OleRdr("수정재고"))
                    End While
                    OleRdr.Close()
                    ' Binding rebuilds the grid columns from tbl, so InitGrid must run afterwards
                    ' to restore names, headers, formats and edit rights.
                    fGrid.DataSource = tbl

                    InitGrid()
                    fGrid.AutoSizeCols()
                    fGrid.Row = 1
                Case -1 '쿼리 실행이 실패한 경우
                    OleRdr.Close()
                    MessageBox.Show("자재 정보 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case Else 'Select 쿼리문이 아닌 Update, Delete, Insert 쿼리문인경우
                    OleRdr.Close()
                    MessageBox.Show("자재 정보 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Select
        Catch ex As Exception
            ' Any exception while reading or binding is reported in two boxes, a generic one and
            ' then the raw message.
            MessageBox.Show("자재 정보 검색이 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs after each edit of the after column, the only editable one. A cleared cell becomes 0.
    ''' Example: before 10, edited to 12, sets CHK to 1; edited back to 10, sets CHK to 0 again.
    ''' </summary>
    Private Sub fGrid_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fGrid.AfterEdit
        If IsDBNull(fGrid.Item(e.Row, "수정재고")) Then
            fGrid.Item(e.Row, "수정재고") = 0
        End If

        If fGrid.Item(e.Row, "현재고") = fGrid.Item(e.Row, "수정재고") Then
            '현재행에 변경전/변경후 가 같으면
            fGrid.Item(e.Row, "CHK") = 0
        Else
            fGrid.Item(e.Row, "CHK") = 1
        End If
    End Sub

    Private Sub fGrid_ValidateEdit(sender As Object, e As C1.Win.C1FlexGrid.ValidateEditEventArgs) Handles fGrid.ValidateEdit

    End Sub
    ''' <summary>
    ''' Also runs on an empty grid after a reset. The named columns then exist for the column-name
    ''' lookups in the edit, draw and save code even before data is loaded.
    ''' </summary>
    Private Sub InitGrid()
        fGrid.Cols(0).Name = "CHK"
        fGrid.Cols(1).Name = "자재코드"
        fGrid.Cols(2).Name = "계정"
        fGrid.Cols(3).Name = "그룹"
        fGrid.Cols(4).Name = "품명"
        fGrid.Cols(5).Name = "현재고"
        fGrid.Cols(6).Name = "수정재고"

        ' Row 0 is the fixed header row. Its text replaces the captions that binding put there.
        fGrid.Item(0, "CHK") = "CHK"
        fGrid.Item(0, "자재코드") = "자재코드"
        fGrid.Item(0, "계정") = "계정"
        fGrid.Item(0, "그룹") = "그룹"
        fGrid.Item(0, "품명") = "품명"
        fGrid.Item(0, "현재고") = "재고수량(변경전)"
        fGrid.Item(0, "수정재고") = "재고수량(변경후)"

        fGrid.Cols("CHK").TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fGrid.Cols("자재코드").TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fGrid.Cols("계정").TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fGrid.Cols("그룹").TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fGrid.Cols("품명").TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fGrid.Cols("현재고").TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fGrid.Cols("수정재고").TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

        fGrid.Cols("현재고").Format = "N0"
        fGrid.Cols("수정재고").Format = "N0"

        ' CHK is never edited by the user. Only AfterEdit, RestoreRow and ApplyRow change it.
        fGrid.Cols("CHK").AllowEditing = False
        fGrid.Cols("자재코드").AllowEditing = False
        fGrid.Cols("계정").AllowEditing = False
        fGrid.Cols("그룹").AllowEditing = False
        fGrid.Cols("품명").AllowEditing = False
        fGrid.Cols("현재고").AllowEditing = False
        fGrid.Cols("수정재고").AllowEditing = True

        fGrid.Cols("현재고").StyleNew.BackColor = Color.LightGray


        ' Hidden from view, but SaveBaseStock still reads it as the item key.
        fGrid.Cols("자재코드").Visible = False

        fGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row

    End Sub


    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim msg As String = ""
        msg &= "기초 재고를 변경하면 거래 자재들의 현재 재고수량이 변경됩니다." & vbCrLf & vbCrLf
        msg &= "가능하면 프로그램 설치 후 최초에 한번만 입력하기를 권장합니다." & vbCrLf & vbCrLf
        msg &= "변경한 재고수량을 저장하시겠습니까?"
        ' Button2 makes Cancel the default, so pressing Enter does not save.
        If MessageBox.Show(msg, "저장 확인", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        '무결성검사
        '없는 건!

        SaveBaseStock()
        fGrid.Focus()

    End Sub

    ''' <summary>
    ''' Sends one delete-then-insert batch per flagged, changed row, keyed by item and the selected
    ''' year-month. This leaves one row per item and month. Each row runs as its own call, so a
    ''' failure stops the loop but keeps the rows already saved and applied.
    ''' </summary>
    Private Sub SaveBaseStock()
        Dim bPass As Boolean = True
        For tr As Integer = 1 To fGrid.Rows.Count - 1
            ' Column 0 is CHK. Under late binding, False compares equal to 0, so unflagged rows
            ' are skipped.
            If fGrid.Item(tr, 0) = 0 Then
                Continue For
            End If

            If fGrid.Item(tr, "현재고") = fGrid.Item(tr, "수정재고") Then
                '수정한 로우만
                Continue For
            End If

            Dim strSQL As String = ""

            strSQL += "DECLARE @자재코드                 NVARCHAR(50);                                  " & vbCrLf
            strSQL += "DECLARE @수정재고                 DECIMAL(18,0);                                 " & vbCrLf
            strSQL += "DECLARE @현재고                   DECIMAL(18,0);                                 " & vbCrLf
            ' Single quotes in the code are doubled so the value stays inside its SQL string
            ' literal.
            strSQL += "SET  @자재코드       =  '" & Replace(fGrid.Item(tr, "자재코드") & "", "'", "''") & "';       --자재코드 변수" & vbCrLf
            strSQL += "SET  @수정재고       =   " & fGrid.Item(tr, "수정재고") & ";                       " & vbCrLf
            strSQL += "SET  @현재고         =   " & fGrid.Item(tr, "현재고") & ";                         " & vbCrLf


            strSQL += "/* 해당 자재 삭제 시작   */                                                      " & vbCrLf
            strSQL += "DELETE                                                                           " & vbCrLf
            strSQL += "    FROM  [dbo].[TBL_GDS_마감재고_자재]                                          " & vbCrLf
            strSQL += "    WHERE                                                                        " & vbCrLf
            ' Changing year or month clears the grid, so the rows being saved belong to the month
            ' selected now.
            strSQL += "            [dbo].[TBL_GDS_마감재고_자재].작업년월 = '" & GetYearMonth() & "'    " & vbCrLf
            strSQL += "        AND [dbo].[TBL_GDS_마감재고_자재].품목코드 = @자재코드                   " & vbCrLf
            strSQL += "/* 해당 자재 삭제끝   */                                                         " & vbCrLf

            strSQL += "/* 해당 자재 추가 시작  */                     " & vbCrLf
            strSQL += "INSERT INTO [dbo].[TBL_GDS_마감재고_자재]      " & vbCrLf
            strSQL += "           ([작업년월]                         " & vbCrLf
            strSQL += "           ,[품목코드]                         " & vbCrLf
            strSQL += "           ,[전월수량])                        " & vbCrLf
            strSQL += "     VALUES                                    " & vbCrLf
            strSQL += "           ( '" & GetYearMonth() & "'          " & vbCrLf
            strSQL += "           , @자재코드                         " & vbCrLf
            strSQL += "           , @수정재고 )                       " & vbCrLf
            strSQL += "/* 해당 자재 추가 끝  */                       " & vbCrLf

            Debug.Print(strSQL)
            Try
                ' Result codes follow RunQryUpdate: -1 error, 0 success, 3 value too long. Any
                ' non-zero result or exception ends the whole save.
                Select Case RunQryUpdate(strSQL)
                    Case -1 '쿼리실행 중 에러
                        bPass = False
                        MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
                        Exit For ' 자료 갱신 중지
                    Case 0
                        '자료 갱신 성공
                        ApplyRow(tr)
                    Case 3 '컬럼 길이 측정도 이 경우에 해당(미리 점검 필요)
                        bPass = False
                        MessageBox.Show("입력한 자료의 길이가 지정된 자리수를 초과합니다." & vbCrLf & "오류에 의해 처리가 중지되었습니다.")
                        Exit For ' 자료 갱신 중지
                    Case Else
                        '그외이상 - None
                        bPass = False
                        MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
                        Exit For ' 자료 갱신 중지
                End Select
            Catch ex As Exception
                bPass = False
                MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
                Exit For ' 자료 갱신 중지
            End Try
        Next
        ' Logs and reports success only if no row failed, including when no rows were changed. A
        ' failure while logging is ignored so the message still appears.
        If bPass Then
            Try
                Add_Emp_His(Uid, "기초자재재고_수정", "TBL_GDS_마감재고_자재", "수정 성공", "")
            Catch ex As Exception

            End Try

            MessageBox.Show("기초 자재 재고의 저장 성공하였습니다.", "저장성공", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub fGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles fGrid.KeyDown
        Select Case e.KeyCode
            Case Keys.Delete
                ' Does nothing when the cursor is on the header row.
                If fGrid.Row < fGrid.Rows.Fixed Then
                    Exit Sub
                End If
                If MessageBox.Show("현재 줄을 변경전 값으로 초기하 하시겠습니까?", "현재줄 초기화", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK Then
                    RestoreRow(fGrid.Row)
                Else
                    Exit Sub
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Undoes edits in the grid only; nothing is written to the database.
    ''' </summary>
    Private Sub RestoreRow(v As Integer)
        '변경전값을 변경후값에 덮어씌움
        fGrid.Item(v, "수정재고") = fGrid.Item(v, "현재고")
        fGrid.Item(v, "CHK") = 0
    End Sub
    ''' <summary>
    ''' Called only after a row's database write succeeds, so before again matches the stored value.
    ''' </summary>
    Private Sub ApplyRow(v As Integer)
        '변경후값을 변경전값에 덮어씌움
        fGrid.Item(v, "현재고") = fGrid.Item(v, "수정재고")
        fGrid.Item(v, "CHK") = 0
    End Sub

    ''' <summary>
    ''' Draws negative quantities in either stock column with the CRITICAL style. If that style is
    ''' missing, the lookup error is ignored and the cell is drawn normally.
    ''' </summary>
    Private Sub fGrid_OwnerDrawCell(sender As Object, e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles fGrid.OwnerDrawCell
        ' row and column headers are handled normally:
        If e.Row < fGrid.Rows.Fixed OrElse e.Col < fGrid.Cols.Fixed Then
            Exit Sub
        End If
        Try
            '현재고
            If fGrid.Cols(e.Col).Name = "현재고" Then
                If fGrid.Item(e.Row, "현재고") < 0 Then
                    Try
                        e.Style = fGrid.Styles("CRITICAL")
                    Catch ex As Exception

                    End Try
                    ' negative value, abort formatting:
                    Exit Sub
                End If
            End If

            If fGrid.Cols(e.Col).Name = "수정재고" Then
                If fGrid.Item(e.Row, "수정재고") < 0 Then
                    Try
                        e.Style = fGrid.Styles("CRITICAL")
                    Catch ex As Exception

                    End Try
                    ' negative value, abort formatting:
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Resets and reloads. tbl.Clear keeps the columns but drops old rows, so repeated loads do not
    ''' stack duplicates.
    ''' </summary>
    Private Sub btn불러오기_Click(sender As Object, e As EventArgs) Handles btn불러오기.Click
        fGrid.DataSource = Nothing
        fGrid.Rows.Count = 1
        fGrid.Cols.Count = 7
        tbl.Clear()
        InitGrid()
        LoadGdsBaseStockList(GetYearMonth())
    End Sub

    ''' <summary>
    ''' Builds the month key used for both the query and the save. Example: SelectedIndex 2 gives
    ''' month 3, which Format pads to "03", so the key ends in "-03".
    ''' </summary>
    Public Function GetYearMonth() As String
        Return udResultYear.Value.ToString & "-" & Format(cbResultMonth.SelectedIndex + 1, "0#")
    End Function

    ''' <summary>
    ''' Handles both year and month changes. Dropping the data here keeps the grid from holding rows
    ''' of another month under a new selection.
    ''' </summary>
    Private Sub cbResultMonth_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbResultMonth.SelectedIndexChanged, udResultYear.ValueChanged
        fGrid.DataSource = Nothing
        fGrid.Rows.Count = 1
        fGrid.Cols.Count = 7
        tbl.Clear()
        InitGrid()
        lblMessage.Text = GetYearMonth() & "월달 >> 자재 << 재고 조정 중입니다."

    End Sub

    ''' <summary>
    ''' Search state: the last search text, and the row where the next Enter search starts. Row 1 is
    ''' the first data row.
    ''' </summary>
    Dim lastfindstring As String = ""
    Dim lastRowPos As Integer = 1
    Private Sub txtFindList1_GotFocus(sender As Object, e As EventArgs) Handles txtFindList1.GotFocus
        ' Switches input to Hangul so item names can be typed directly. Selecting all lets a new
        ' search replace the old text.
        CType(sender, TextBox).ImeMode = Windows.Forms.ImeMode.Hangul
        sender.SelectAll()
        txtBoxGotFocusColor(sender, e)
    End Sub

    Private Sub txtFindList1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFindList1.KeyDown
        Dim txtBox As TextBox = CType(sender, TextBox)
        Select Case e.KeyCode
            Case Keys.Enter
                txtBox.SelectAll()
                If txtBox.Text.Trim() = "" Then
                    Exit Sub
                End If
                Try
                    ' The typed text is used as a regular expression on the item name column,
                    ' starting at lastRowPos. Errors here, such as an invalid pattern or no match,
                    ' are swallowed and leave the selection as it was.
                    fGrid.Row = fGrid.FindRowRegex(txtBox.Text.Trim(), lastRowPos, fGrid.Cols("품명").Index, True)
                    fGrid.TopRow = fGrid.Row

                    ' Example: with 100 data rows (Rows.Count 101), a hit on row 100 gives 101,
                    ' which wraps back to 1.
                    lastRowPos = fGrid.Row + 1
                    ' The search wraps to the first data row once the next start position passes
                    ' the last row.
                    If lastRowPos >= fGrid.Rows.Count Then
                        lastRowPos = 1
                    End If

                Catch ex As Exception

                End Try


        End Select
    End Sub

    Private Sub txtFindList1_TextChanged(sender As Object, e As EventArgs) Handles txtFindList1.TextChanged
        Dim txtBox As TextBox = CType(sender, TextBox)
        ' Emptying the box resets the search and scrolls back to the first data row.
        If txtBox.Text = "" Then
            fGrid.Row = 1
            fGrid.TopRow = fGrid.Row
            lastRowPos = 1

        End If
    End Sub

    Private Sub fmInfoBaseGdsStock_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
            Case Keys.F5
            Case Keys.F6
            Case Keys.F7
                ' F7 moves focus to the item name search box.
                txtFindList1.Focus()
            Case Keys.F9

            Case Keys.F11

            Case Keys.F11 And e.Control
                Exit Sub
            Case Keys.F12

        End Select

    End Sub
End Class
