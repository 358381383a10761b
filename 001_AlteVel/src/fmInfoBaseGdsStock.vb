''' <summary>
''' Lets the user review and correct the opening stock of products for a chosen year and month, and
''' writes the changes to TBL_GDS_마감재고. Loading fills the DataTable tbl from the database and binds
''' it to fGrid. The user edits only the 수정재고 column, and each edit sets that row's CHK flag when
''' the new value differs from 현재고. Saving sends every flagged row to the database and then copies
''' the saved value back into 현재고. Changing the year or month clears the grid, so rows are saved
''' only under the month they were loaded for.
''' </summary>
Public Class fmInfoBaseGdsStock

    ''' <summary>
    ''' Backing table for fGrid. Its columns are created once at load, and each reload clears only
    ''' its rows.
    ''' </summary>
    Private tbl As New DataTable("tbl")
    Private lastfindstring As String = ""
    ''' <summary>
    ''' Grid row where the next 품명 search starts. Row 0 is the header, so 1 is the first data row.
    ''' </summary>
    Private lastRowPos As Integer = 1

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub
    Private Sub fmInfoBaseGdsStock_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Reads the grid font name and size from the registry, with defaults when missing. Fills the
    ''' month list and selects the current month. Leaves the grid with only its header row until the
    ''' user presses 불러오기.
    ''' </summary>
    Private Sub fmInfoBaseStock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        GridStyleEnable(fGrid)

        fGrid.Font = New System.Drawing.Font(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "REPORT_GRID_FONTNAME", "굴림"), _
                                        CSng(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "REPORT_GRID_FONTSIZE", CStr(9))))

        Me.udResultYear.Value = Now.Year

        For i As Integer = 1 To 12
            ' Items are added in order 1..12, so list index = month - 1. GetYearMonth depends on
            ' this mapping.
            Me.cbResultMonth.Items.Add(CStr(i) & "월")
        Next

        Me.cbResultMonth.SelectedIndex = Now.Month - 1
        fGrid.Rows.Count = 1
        fGrid.Cols.Count = 7

        ' The table is still empty here. Its columns are added just below.
        tbl.Clear()
        Call initDataTable()

    End Sub

    ''' <summary>
    ''' Column order must match the argument order in LoadGdsBaseStockList's Rows.Add and the
    ''' positional names set in InitGrid. Run it once per form, because adding an existing column
    ''' name to a DataTable throws.
    ''' </summary>
    Private Sub initDataTable()
        tbl.Columns.Add("CHK", GetType(Boolean))
        tbl.Columns("CHK").Caption = "확인"
        tbl.Columns.Add("품목코드", GetType(String))
        tbl.Columns("품목코드").Caption = "코드"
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
    ''' Takes a year-month in GetYearMonth's format. Appends one row per non-discontinued item with
    ''' 계정 'P', ordered by 품명, and binds the table to the grid. Callers must clear tbl first, or
    ''' rows pile up across loads.
    ''' </summary>
    Private Sub LoadGdsBaseStockList(ByVal 작업년월 As String)

        Dim strSql As String

        strSql = ""
        strSql = strSql & "SELECT                                                         " & vbCrLf
        strSql = strSql & "	  품목.품목코드             AS 품목코드                       " & vbCrLf
        strSql = strSql & "	, 품목.계정                 AS 계정                           " & vbCrLf
        strSql = strSql & "	, 품목.그룹                 AS 그룹                           " & vbCrLf
        strSql = strSql & "	, 품목.품명                 AS 품명                           " & vbCrLf
        ' An item with no closing-stock row for the month shows 0. 현재고 and 수정재고 start equal, so
        ' every row loads with CHK = 0.
        strSql = strSql & "	, ISNULL(재고.전월수량,0)   AS 현재고                         " & vbCrLf
        strSql = strSql & "	, ISNULL(재고.전월수량,0)   AS 수정재고                       " & vbCrLf
        strSql = strSql & "FROM                                                           " & vbCrLf
        strSql = strSql & "	품목코드 AS 품목                                              " & vbCrLf
        strSql = strSql & "	LEFT JOIN                                                     " & vbCrLf
        strSql = strSql & "	(                                                             " & vbCrLf
        strSql = strSql & "		SELECT * FROM TBL_GDS_마감재고                            " & vbCrLf
        strSql = strSql & "		WHERE TBL_GDS_마감재고.작업년월 = '" & 작업년월 & "'      " & vbCrLf
        strSql = strSql & "	) AS 재고                                                     " & vbCrLf
        strSql = strSql & "	ON                                                            " & vbCrLf
        strSql = strSql & "	품목.품목코드 = 재고.품목코드                                 " & vbCrLf
        strSql = strSql & "WHERE                                                          " & vbCrLf
        strSql = strSql & "	 품목.단종여부 IS NULL                                        " & vbCrLf
        strSql = strSql & "  AND                                                          " & vbCrLf
        strSql = strSql & "  품목.계정 = 'P'                                              " & vbCrLf
        strSql = strSql & "ORDER BY                                                       " & vbCrLf
        strSql = strSql & " 품목.품명                                                     " & vbCrLf

        Debug.Print(strSql)

        ' Unbinds the grid before tbl is refilled.
        fGrid.DataSource = Nothing

        Try
            ' Only a result of 1 leads to reading rows. 0, -1 and any other value close the reader
            ' and show the failure message.
            Select Case RunQrySelect(strSql, OleRdr)
                Case 0
                    OleRdr.Close()
                    MessageBox.Show("품목 정보 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case 1

                    Do Until OleRdr.Read = False
                        tbl.Rows.Add(0, OleRdr("품목코드"), OleRdr("계정"), OleRdr("그룹"), OleRdr("품명"), OleRdr("현재고"), OleRdr("수정재고"))
                    Loop
                    OleRdr.Close()
                    Me.fGrid.DataSource = tbl

                    ' Binding rebuilds the grid columns, so names, captions and edit rules are
                    ' applied again after each bind.
                    Call InitGrid()

                    fGrid.AutoSizeCols()
                    fGrid.Row = 1

                Case -1
                    OleRdr.Close()
                    MessageBox.Show("품목 정보 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case Else
                    OleRdr.Close()
                    MessageBox.Show("품목 정보 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Select
        Catch ex As Exception
            MessageBox.Show("품목 정보 검색이 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Recomputes the row's change flag after each edit. An emptied cell becomes 0. Example: 현재고 10
    ''' edited to 12 gives CHK 1, and editing it back to 10 gives CHK 0.
    ''' </summary>
    Private Sub fGrid_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fGrid.AfterEdit
        If (IsDBNull(Me.fGrid.Item(e.Row, "수정재고"))) Then Me.fGrid.Item(e.Row, "수정재고") = 0

        If (Me.fGrid.Item(e.Row, "현재고") = Me.fGrid.Item(e.Row, "수정재고")) Then
            Me.fGrid.Item(e.Row, "CHK") = 0
        Else
            Me.fGrid.Item(e.Row, "CHK") = 1
        End If
    End Sub

    Private Sub fGrid_ValidateEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.ValidateEditEventArgs) Handles fGrid.ValidateEdit

    End Sub
    ''' <summary>
    ''' Names columns by position 0..6, so a change in tbl's column order would mislabel them. Only
    ''' 수정재고 stays editable. 품목코드 is hidden but still read when saving.
    ''' </summary>
    Private Sub InitGrid()
        Me.fGrid.Cols(0).Name = ("CHK")
        Me.fGrid.Cols(1).Name = ("품목코드")
        Me.fGrid.Cols(2).Name = ("계정")
        Me.fGrid.Cols(3).Name = ("그룹")
        Me.fGrid.Cols(4).Name = ("품명")
        Me.fGrid.Cols(5).Name = ("현재고")
        Me.fGrid.Cols(6).Name = ("수정재고")

        Me.fGrid(0, "CHK") = ("CHK")
        Me.fGrid(0, "품목코드") = ("품목코드")
        Me.fGrid(0, "계정") = ("계정")
        Me.fGrid(0, "그룹") = ("그룹")
        Me.fGrid(0, "품명") = ("품명")
        ' The two quantity headers read as "before change" and "after change".
        Me.fGrid(0, "현재고") = ("재고수량(변경전)")
        Me.fGrid(0, "수정재고") = ("재고수량(변경후)")

        Me.fGrid.Cols("CHK").TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        Me.fGrid.Cols("품목코드").TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        Me.fGrid.Cols("계정").TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        Me.fGrid.Cols("그룹").TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        Me.fGrid.Cols("품명").TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

        Me.fGrid.Cols("현재고").TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        Me.fGrid.Cols("수정재고").TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

        Me.fGrid.Cols("현재고").Format = "N0"
        Me.fGrid.Cols("수정재고").Format = "N0"

        Me.fGrid.Cols("CHK").AllowEditing = False

        Me.fGrid.Cols("품목코드").AllowEditing = False
        Me.fGrid.Cols("계정").AllowEditing = False
        Me.fGrid.Cols("그룹").AllowEditing = False
        Me.fGrid.Cols("품명").AllowEditing = False

        Me.fGrid.Cols("현재고").AllowEditing = False
        Me.fGrid.Cols("수정재고").AllowEditing = True

        Me.fGrid.Cols("현재고").StyleNew.BackColor = Color.LightGray

        Me.fGrid.Cols("품목코드").Visible = False

        Me.fGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row

    End Sub

    ''' <summary>
    ''' The warning says that changing the opening stock alters current item quantities. Cancel is
    ''' the default button, so pressing Enter does not save.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim sMsg As String

        sMsg = "기초 재고를 변경하면 거래 품목들의 현재 재고수량이 변경됩니다." & vbCrLf & vbCrLf
        sMsg = sMsg & "가능하면 프로그램 설치 후 최초에 한번만 입력하기를 권장합니다." & vbCrLf & vbCrLf
        sMsg = sMsg & "변경한 재고수량을 저장하시겠습니까?"

        If MessageBox.Show(sMsg, "저장 확인", _
                           MessageBoxButtons.OKCancel, _
                           MessageBoxIcon.Exclamation, _
                           MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Cancel Then Exit Sub

        Call SaveBaseStock()
        Me.fGrid.Focus()
    End Sub

    ''' <summary>
    ''' Walks data rows from 1, skipping the header. For each row that is flagged and changed, it
    ''' sends one batch that deletes the item's row for the selected month and inserts a new one
    ''' with 수정재고 as 전월수량. The first failure stops the loop, but rows already saved keep their new
    ''' 현재고.
    ''' </summary>
    Private Sub SaveBaseStock()
        Dim i As Integer
        Dim sSql As String
        Dim bRtn As Boolean = True
        For i = 1 To fGrid.Rows.Count - 1

            ' Column 0 is CHK, so rows the user has not changed are skipped.
            If (fGrid(i, 0) = 0) Then Continue For
            ' Catches a row whose flag is still set even though its values match again.
            If (fGrid(i, "현재고") = fGrid(i, "수정재고")) Then Continue For
            sSql = ""
            sSql = sSql & "DECLARE @품목코드                 NVARCHAR(50);                                  " & vbCrLf
            sSql = sSql & "DECLARE @수정재고                 DECIMAL(18,0);                                 " & vbCrLf
            sSql = sSql & "DECLARE @현재고                   DECIMAL(18,0);                                 " & vbCrLf
            ' Single quotes in the item code are doubled so the literal stays intact.
            sSql = sSql & "SET  @품목코드       =  '" & Replace(Convert.ToString(fGrid(i, "품목코드")), "'", "''") & "';       --품목코드 변수" & vbCrLf
            sSql = sSql & "SET  @수정재고       =   " & fGrid(i, "수정재고") & ";                       " & vbCrLf
            sSql = sSql & "SET  @현재고         =   " & fGrid(i, "현재고") & ";                         " & vbCrLf
            sSql = sSql & "/* 해당 품목 삭제 시작   */                                                                " & vbCrLf
            sSql = sSql & "DELETE                                                                                     " & vbCrLf
            sSql = sSql & "    FROM  [dbo].[TBL_GDS_마감재고]                                                         " & vbCrLf
            sSql = sSql & "    WHERE                                                                                  " & vbCrLf
            ' Uses the month selected at save time. That month matches the loaded rows only
            ' because changing the year or month clears the grid.
            sSql = sSql & "            [dbo].[TBL_GDS_마감재고].작업년월 = '" & GetYearMonth() & "'                   " & vbCrLf
            sSql = sSql & "        AND [dbo].[TBL_GDS_마감재고].품목코드 = @품목코드                                  " & vbCrLf
            sSql = sSql & "/* 해당 품목 삭제끝   */                                                                   " & vbCrLf

            sSql = sSql & "/* 해당 품목 추가 시작  */                     " & vbCrLf
            sSql = sSql & "INSERT INTO [dbo].[TBL_GDS_마감재고]           " & vbCrLf
            sSql = sSql & "           ([작업년월]                         " & vbCrLf
            sSql = sSql & "           ,[품목코드]                         " & vbCrLf
            sSql = sSql & "           ,[전월수량])                        " & vbCrLf
            sSql = sSql & "     VALUES                                    " & vbCrLf
            sSql = sSql & "           ( '" & GetYearMonth() & "'          " & vbCrLf
            sSql = sSql & "           , @품목코드                         " & vbCrLf
            sSql = sSql & "           , @수정재고 )                       " & vbCrLf
            sSql = sSql & "/* 해당 품목 추가 끝  */                       " & vbCrLf

            Debug.Print(sSql)


            Try
                ' 0 counts as success and commits the row in the grid. 3 reports an over-long
                ' value. Any other result, or an exception, ends the whole save.
                Select Case RunQryUpdate(sSql)
                    Case -1
                        bRtn = False
                        MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
                        Exit For
                    Case 0
                        ' Copies 수정재고 into 현재고 and clears CHK, so a second save skips this row.
                        ApplyRow(i)
                    Case 3
                        bRtn = False
                        MessageBox.Show("입력한 자료의 길이가 지정된 자리수를 초과합니다." & vbCrLf & "오류에 의해 처리가 중지되었습니다.")
                        Exit For
                    Case Else
                        bRtn = False
                        MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
                        Exit For
                End Select
            Catch ex As Exception
                bRtn = False
                MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
                Exit For
            End Try
        Next

        ' The success message also appears when no row qualified. A failure while writing the
        ' history log is ignored and does not block the message.
        If (bRtn = True) Then
            Try
                Call Add_Emp_His(Uid, "기초품목재고_수정", "TBL_GDS_마감재고", "수정 성공", "")
            Catch ex As Exception
            End Try
            MessageBox.Show("기초 품목 재고의 저장 성공하였습니다.", "저장성공", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Delete, after confirmation that defaults to Cancel, puts the current row back to its loaded
    ''' value.
    ''' </summary>
    Private Sub fGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fGrid.KeyDown
        Select Case e.KeyCode
            Case Keys.Delete
                If MessageBox.Show("현재 줄을 변경전 값으로 초기하 하시겠습니까?", "현재줄 초기화", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK Then
                    RestoreRow(fGrid.Row)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Undoes an unsaved edit. The database is not touched.
    ''' </summary>
    Private Sub RestoreRow(ByVal v As Integer)
        Me.fGrid(v, "수정재고") = Me.fGrid(v, "현재고")
        Me.fGrid(v, "CHK") = 0
    End Sub

    ''' <summary>
    ''' Commits a saved value locally so the grid matches the new TBL_GDS_마감재고 row.
    ''' </summary>
    Private Sub ApplyRow(ByVal v As Integer)
        Me.fGrid(v, "현재고") = Me.fGrid(v, "수정재고")
        Me.fGrid(v, "CHK") = 0

    End Sub

    ''' <summary>
    ''' Draws negative quantities in either stock column with the "CRITICAL" style. Errors are
    ''' swallowed, including a missing style or a value that cannot be compared, so drawing never
    ''' fails.
    ''' </summary>
    Private Sub fGrid_OwnerDrawCell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles fGrid.OwnerDrawCell
        With Me.fGrid
            ' Header rows and fixed columns keep their normal style.
            If (e.Row < .Rows.Fixed) Then Exit Sub
            If (e.Col < .Cols.Fixed) Then Exit Sub
            Try
                If (.Cols(e.Col).Name = "현재고") Then
                    If (.Item(e.Row, "현재고") < 0) Then
                        Try
                            e.Style = .Styles("CRITICAL")
                        Catch ex As Exception
                        End Try
                        Exit Sub
                    End If

                End If
                If (.Cols(e.Col).Name = "수정재고") Then
                    If (.Item(e.Row, "수정재고") < 0) Then
                        Try
                            e.Style = .Styles("CRITICAL")
                        Catch ex As Exception
                        End Try
                        Exit Sub
                    End If
                End If
            Catch ex As Exception
            End Try

        End With
    End Sub

    ''' <summary>
    ''' Resets the grid to a header row with 7 columns and clears tbl's rows while keeping its
    ''' columns. Then it reloads for the selected year and month.
    ''' </summary>
    Private Sub btn불러오기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn불러오기.Click
        fGrid.DataSource = Nothing
        fGrid.Rows.Count = 1
        fGrid.Cols.Count = 7

        tbl.Clear()
        Call InitGrid()
        Call LoadGdsBaseStockList(Me.GetYearMonth())
    End Sub
    ''' <summary>
    ''' Builds the year-month key used in both queries. Month index 2 gives month 3, and the "0#"
    ''' format pads it to "03", so the result is the year, a hyphen, then "03".
    ''' </summary>
    Function GetYearMonth() As String
        Return udResultYear.Value.ToString + "-" + Format(Me.cbResultMonth.SelectedIndex + 1, "0#")
    End Function

    ''' <summary>
    ''' Handles both the month list and the year control. It drops loaded rows and any unsaved
    ''' edits, so a save can never write them under a different month.
    ''' </summary>
    Private Sub cbResultMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbResultMonth.SelectedIndexChanged, udResultYear.ValueChanged
        fGrid.DataSource = Nothing
        fGrid.Rows.Count = 1
        fGrid.Cols.Count = 7

        tbl.Clear()
        Call InitGrid()
        Me.lblMessage.Text = Me.GetYearMonth + "월달 >> 품목 << 재고 조정 중입니다."

    End Sub

    ''' <summary>
    ''' Switches input to Hangul for typing item names, and selects the existing text so new typing
    ''' replaces it.
    ''' </summary>
    Private Sub txtFindList1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFindList1.GotFocus
        CType(sender, TextBox).ImeMode = Windows.Forms.ImeMode.Hangul
        sender.SelectAll()
        txtBoxGotFocusColor(sender, e)
    End Sub

    ''' <summary>
    ''' Enter searches the 품명 column from lastRowPos and scrolls the match to the top. Repeating
    ''' Enter moves on to later matches.
    ''' </summary>
    Private Sub txtFindList1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFindList1.KeyDown
        ' 검색대상 : 품명 
        Dim txtBox As TextBox
        txtBox = sender

        Select Case e.KeyCode
            Case Keys.Enter
                txtBox.SelectAll()
                If txtBox.Text.Trim() = "" Then Exit Sub

                Try
                    ' The text is passed to a regular-expression search, so characters such as (
                    ' or * act as pattern syntax. Any exception from the search is ignored.
                    Me.fGrid.Row = Me.fGrid.FindRowRegex(txtBox.Text.Trim(), lastRowPos, fGrid.Cols("품명").Index, True)
                    Me.fGrid.TopRow = fGrid.Row
                    lastRowPos = fGrid.Row + 1
                    ' Past the last data row the search wraps back to the first data row.
                    If lastRowPos >= fGrid.Rows.Count Then lastRowPos = 1
                Catch ex As Exception

                End Try
        End Select

    End Sub

    ''' <summary>
    ''' Clearing the search box returns to the first data row and restarts the next search from
    ''' there.
    ''' </summary>
    Private Sub txtFindList1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFindList1.TextChanged
        If CType(sender, TextBox).Text = "" Then
            Me.fGrid.Row = 1
            Me.fGrid.TopRow = fGrid.Row
            lastRowPos = 1
        End If
    End Sub

    ''' <summary>
    ''' Of the keys listed, only F7 acts: it moves focus to the search box. The other cases do
    ''' nothing.
    ''' </summary>
    Private Sub fmInfoBaseGdsStock_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
            Case Keys.F5
            Case Keys.F6
            Case Keys.F7
                txtFindList1.Focus()
            Case Keys.F9
            Case Keys.F11
            Case Keys.F11 And e.Control
            Case Keys.F12
        End Select

    End Sub
End Class
