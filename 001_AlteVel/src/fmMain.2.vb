Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input

''' <summary>
''' 주 창 왼쪽의 매입처/매출처 목록과 오른쪽 업체 정보판.
''' 정보판의 상자 이름(txt매입_열이름, chk매출_열이름)이 곧 업체코드/매출처code 테이블의 열 이름이다.
''' </summary>
Partial Public Class fmMain

    ''' <summary>
    ''' Whether the next save of the 매입 panel runs an INSERT or an UPDATE. ClientMeipEditStart sets
    ''' it and btn매입업체저장_Click passes it on to SaveClient.
    ''' </summary>
    Private meipSaveType As EnumSaveType
    ''' <summary>
    ''' True while the 매입 panel is unlocked for input. While it is true, a cell move within the same
    ''' grid row keeps the typed values, and the save button only acts when it is true.
    ''' </summary>
    Private meipEditing As Boolean
    ''' <summary>
    ''' Same role as meipSaveType, for the 매출 panel.
    ''' </summary>
    Private mechSaveType As EnumSaveType
    ''' <summary>
    ''' Same role as meipEditing, for the 매출 panel and its grid.
    ''' </summary>
    Private mechEditing As Boolean

    ''' <summary>
    ''' Runs from fmMain_Load, so it also runs again after a re-login. Resetting the editing flags
    ''' here drops any unsaved panel input from the earlier session.
    ''' </summary>
    Friend Sub ClientListLoad()
        GridStyleEnable(fGrdClientMeip)
        GridStyleEnable(fGrdClientMech)
        ' The connection strings must be set before the reload at the end of this method runs the
        ' adapters' Fill.
        Me.ClientInfoList_MeipTableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString
        Me.ClientInfoList_MechTableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString
        ' Both panels start out empty and locked until a grid row fills them.
        Call ClientPanelInit(PanMeipInfo, lbl매입_업체코드)
        Call ClientPanelInit(PanMechInfo, lbl매출_업체코드)
        meipEditing = False
        mechEditing = False
        ' The handler does not use sender or e, so passing Nothing is enough to reuse it.
        Call btnClientReload_Click(Nothing, Nothing)
    End Sub

    Private Sub btnClientReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClientReload.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Both Fill calls share one Try block. If the 매입 fill throws, the 매출 list is not
            ' refreshed either, and only the message is shown.
            Me.ClientInfoList_MeipTableAdapter.Fill(Me.VELTAFEN21DBDataSet.ClientInfoList_Meip)
            Me.ClientInfoList_MechTableAdapter.Fill(Me.VELTAFEN21DBDataSet.ClientInfoList_Mech)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "업체목록 읽기 오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        ' This line is reached on success and after a caught error alike, so the wait cursor never
        ' stays on.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>왼쪽 탭에 맞는 정보판을 오른쪽 앞에 놓는다.</summary>
    Private Sub tabClientType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabClientType.SelectedIndexChanged
        ' Tab 0 brings the 매입 panel forward and tab 1 the 매출 panel. Any other tab index shows
        ' gboxTotalInfo.
        Select Case tabClientType.SelectedIndex
            Case 0 : gboxClientMeip.BringToFront()
            Case 1 : gboxClientMech.BringToFront()
            Case Else : gboxTotalInfo.BringToFront()
        End Select
    End Sub

    '****************************************************************************************************************************************
    ' 목록 : 검색(F7), 거래정지 강조, 엑셀
    '****************************************************************************************************************************************
    ''' <summary>업체명에 검색어가 들어 있는 첫 업체로 간다. 비우면 첫 줄로.</summary>
    Private Sub txtFindList_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFindList1.TextChanged, txtFindList2.TextChanged
        ' Each keystroke searches again from the first data row, not from the current row.
        Call FindClient(sender, False)
    End Sub

    ''' <summary>Enter : 같은 검색어의 다음 업체로.</summary>
    Private Sub txtFindList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFindList1.KeyDown, txtFindList2.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call FindClient(sender, True)
            ' Stops the Enter key from reaching the text box itself once it has been used as "find
            ' next".
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub FindClient(ByVal sender As Object, ByVal findNext As Boolean)
        ' Only txtFindList1 maps to the 매입 grid. Any other sender is searched in the 매출 grid.
        Dim grid As C1FlexGrid = IIf(sender Is txtFindList1, fGrdClientMeip, fGrdClientMech)
        Dim findText As String = CType(sender, TextBox).Text.Trim
        ' With only header rows there is nothing to search or select.
        If grid.Rows.Count <= grid.Rows.Fixed Then Exit Sub
        With grid
            If findText = "" Then
                .Row = .Rows.Fixed
            Else
                ' FindRow arguments are the start row, the 업체명 column, case-insensitive, partial
                ' match, and wrap at the end. With rows 가나상사 and 나라상사, searching 상사 from 가나상사 with
                ' Enter finds 나라상사, and a second Enter wraps back to 가나상사.
                Dim r As Integer = .FindRow(findText, IIf(findNext, .Row + 1, .Rows.Fixed), .Cols("업체명").Index, False, False, True)
                ' When nothing matches, the selection stays where it was.
                If r < 0 Then Exit Sub
                .Row = r
            End If
            ' Scrolls so the found row is the top visible row.
            .TopRow = .Row
        End With
    End Sub

    Private Sub chk하일라이트_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk하일라이트매입.CheckedChanged, chk하일라이트매출.CheckedChanged
        ' Both grids are repainted so that OwnerDrawCell re-applies or drops the highlight at
        ' once.
        fGrdClientMeip.Invalidate()
        fGrdClientMech.Invalidate()
    End Sub

    ''' <summary>거래정지 강조 : 계속거래(매입처) / 거래여부(매출처)에 값이 있으면 거래정지다.</summary>
    Private Sub fGrdClient_OwnerDrawCell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles fGrdClientMeip.OwnerDrawCell, fGrdClientMech.OwnerDrawCell
        Dim grid As C1FlexGrid = CType(sender, C1FlexGrid)
        Dim chk As CheckBox = IIf(grid Is fGrdClientMeip, chk하일라이트매입, chk하일라이트매출)
        Dim stopCol As String = IIf(grid Is fGrdClientMeip, "계속거래", "거래여부")
        ' Nothing is restyled when highlighting is off, and header rows and columns are never
        ' restyled.
        If chk.Checked = False OrElse e.Row < grid.Rows.Fixed OrElse e.Col < grid.Cols.Fixed Then Exit Sub
        ' Any non-blank value counts as a stop mark. A NULL cell becomes "" and keeps the normal
        ' style, while "X", as SaveClient writes it, is highlighted.
        If Convert.ToString(grid(e.Row, stopCol)).Trim <> "" Then
            e.Style = grid.Styles(GridStyleSetName(GridStyleNames.부정_배경강조))
        End If
    End Sub

    Private Sub btnExport매입처목록_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport매입처목록.Click, btnExport매출처목록.Click
        ' Export is checked against the user's permission before any file is written.
        If UserPermission.P_EXPORT = False Then
            MessageBox.Show("권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If sender Is btnExport매입처목록 Then
            ExportXLS(Me, fGrdClientMeip, "매입처목록")
        Else
            ExportXLS(Me, fGrdClientMech, "매출처목록")
        End If
    End Sub

    '****************************************************************************************************************************************
    ' 목록 → 정보판
    '****************************************************************************************************************************************
    Private Sub fGrdClientMeip_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fGrdClientMeip.AfterRowColChange
        ' 입력 중에 같은 줄 안에서 칸만 옮긴 것은 무시한다. 다른 업체로 가면 입력은 버려진다.
        If meipEditing AndAlso e.NewRange.r1 = e.OldRange.r1 Then Exit Sub
        ' Reaching this line means the selected row changed, so pending input is dropped.
        ' ClientPanelFill then clears and relocks the panel.
        meipEditing = False
        ' The key column is 업체코드 in the 매입 grid and 업체code in the 매출 grid.
        Call ClientPanelFill(fGrdClientMeip, PanMeipInfo, lbl매입_업체코드, "업체코드")
    End Sub

    Private Sub fGrdClientMech_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fGrdClientMech.AfterRowColChange
        If mechEditing AndAlso e.NewRange.r1 = e.OldRange.r1 Then Exit Sub
        mechEditing = False
        Call ClientPanelFill(fGrdClientMech, PanMechInfo, lbl매출_업체코드, "업체code")
    End Sub

    ''' <summary>txt매입_더존code 만 열 이름(더존코드)과 다르게 지어져 있다.</summary>
    Private Function ClientPanelColumn(ByVal box As Control) As String
        ' Takes the text after the first underscore, so txt매입_업체명 gives 업체명. A name with no
        ' underscore gives IndexOf = -1, so the whole name is used.
        ClientPanelColumn = box.Name.Substring(box.Name.IndexOf("_") + 1)
        If ClientPanelColumn = "더존code" Then ClientPanelColumn = "더존코드"
    End Function

    Private Function ClientPanelBoxes(ByVal pan As Control) As List(Of Control)
        ' Only direct children of the panel that are C1TextBox or C1CheckBox are taken. Their
        ' order in pan.Controls also sets the @p numbering in SaveClient.
        Return pan.Controls.Cast(Of Control).Where(Function(c) TypeOf c Is C1TextBox OrElse TypeOf c Is C1CheckBox).ToList()
    End Function

    Private Sub ClientPanelInit(ByVal pan As Control, ByVal lblCode As Label)
        lblCode.Text = ""
        For Each box As Control In ClientPanelBoxes(pan)
            ' Check boxes are unchecked and text boxes emptied. The code label is cleared too,
            ' which marks "no company chosen" for the edit buttons.
            If TypeOf box Is C1CheckBox Then CType(box, C1CheckBox).Checked = False Else box.Text = ""
        Next
        Call ClientPanelLock(pan, True)
    End Sub

    Private Sub ClientPanelLock(ByVal pan As Control, ByVal bLock As Boolean)
        For Each box As Control In ClientPanelBoxes(pan)
            ' Check boxes are disabled while locked. Text boxes are only made read-only, so their
            ' text can still be selected.
            If TypeOf box Is C1CheckBox Then box.Enabled = Not bLock Else CType(box, C1TextBox).ReadOnly = bLock
        Next
    End Sub

    Private Sub ClientPanelFill(ByVal grid As C1FlexGrid, ByVal pan As Control, ByVal lblCode As Label, ByVal keyCol As String)
        ' The panel is cleared first, so no value from the previous company survives when the
        ' current row is a header row.
        Call ClientPanelInit(pan, lblCode)
        ' With no data row selected, the panel stays empty and locked.
        If grid.Row < grid.Rows.Fixed Then Exit Sub
        lblCode.Text = Convert.ToString(grid(grid.Row, keyCol))
        For Each box As Control In ClientPanelBoxes(pan)
            ' Each box's derived column name must be a column of the grid for this lookup to work.
            Dim v As Object = grid(grid.Row, ClientPanelColumn(box))
            If TypeOf box Is C1CheckBox Then
                ' Any non-blank cell checks the box. This is the same rule as the stop highlight,
                ' and it matches the "X" written on save.
                CType(box, C1CheckBox).Checked = (Convert.ToString(v).Trim <> "")
            ElseIf TypeOf v Is Date Then
                ' Dates are shown as yyyy-MM-dd text. SaveClient parses that text back with
                ' IsDate/CDate.
                box.Text = CDate(v).ToString("yyyy-MM-dd")
            Else
                box.Text = Convert.ToString(v)
            End If
        Next
    End Sub

    '****************************************************************************************************************************************
    ' 업체 추가 / 수정 / 저장
    '****************************************************************************************************************************************
    Private Sub btn매입업체추가_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn매입업체추가.Click
        ' InputBox returns an empty string on Cancel, so cancelling and a blank entry both stop
        ' here. Whether the code already exists is only checked when saving.
        Dim code As String = InputBox("추가할 매입처의 업체코드를 입력하세요.", "업체 추가").Trim
        If code = "" Then Exit Sub
        Call ClientMeipEditStart(EnumSaveType.TypeNewSave, code)
    End Sub

    Private Sub btn매출업체추가_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn매출업체추가.Click
        Dim code As String = InputBox("추가할 매출처의 업체코드를 입력하세요.", "업체 추가").Trim
        If code = "" Then Exit Sub
        Call ClientMechEditStart(EnumSaveType.TypeNewSave, code)
    End Sub

    Friend Sub btn매입업체수정_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn매입업체수정.Click
        ' An empty label means no data row is selected, because ClientPanelFill left it cleared.
        If lbl매입_업체코드.Text = "" Then
            MessageBox.Show("수정할 매입처를 목록에서 고르세요.", "업체 수정", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Call ClientMeipEditStart(EnumSaveType.TypeUpdateSave, lbl매입_업체코드.Text)
    End Sub

    Friend Sub btn매출업체수정_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn매출업체수정.Click
        If lbl매출_업체코드.Text = "" Then
            MessageBox.Show("수정할 매출처를 목록에서 고르세요.", "업체 수정", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Call ClientMechEditStart(EnumSaveType.TypeUpdateSave, lbl매출_업체코드.Text)
    End Sub

    ''' <summary>새 업체는 빈 상자에 코드만 놓고, 수정은 보이는 값 그대로 상자를 연다.</summary>
    Friend Sub ClientMeipEditStart(ByVal st As EnumSaveType, ByVal code As String)
        ' A new company starts from an empty panel. An update keeps the values already shown as
        ' its starting input.
        If st = EnumSaveType.TypeNewSave Then Call ClientPanelInit(PanMeipInfo, lbl매입_업체코드)
        ' The code is set after ClientPanelInit, because Init blanks the label.
        lbl매입_업체코드.Text = code
        meipSaveType = st
        ' Set before any further grid movement, so column moves within the current row no longer
        ' refill the panel.
        meipEditing = True
        Call ClientPanelLock(PanMeipInfo, False)
        ' Focus goes to the name box, the one field SaveClient requires.
        txt매입_업체명.Focus()
    End Sub

    Friend Sub ClientMechEditStart(ByVal st As EnumSaveType, ByVal code As String)
        If st = EnumSaveType.TypeNewSave Then
            Call ClientPanelInit(PanMechInfo, lbl매출_업체코드)
            ' A new 매출 company gets today's date as its default registration date. This is written
            ' after Init, which would otherwise blank it.
            txt매출_업체등록일.Text = Today.ToString("yyyy-MM-dd")
        End If
        lbl매출_업체코드.Text = code
        mechSaveType = st
        mechEditing = True
        Call ClientPanelLock(PanMechInfo, False)
        txt매출_업체명.Focus()
    End Sub

    Friend Sub btn매입업체저장_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn매입업체저장.Click
        ' A save click while the panel is locked does nothing.
        If meipEditing = False Then Exit Sub
        ' On any failure the panel stays unlocked and editing stays true, so the user can correct
        ' the input and save again.
        If SaveClient(meipSaveType, "업체코드", "업체코드", PanMeipInfo, lbl매입_업체코드, txt매입_업체명, Me.VELTAFEN21DBDataSet.ClientInfoList_Meip) = False Then Exit Sub
        meipEditing = False
        Call ClientPanelLock(PanMeipInfo, True)
        ' The code is read here as an argument before the reload runs. The reload can move the
        ' grid row and rewrite the label.
        Call ClientSavedReload(fGrdClientMeip, "업체코드", lbl매입_업체코드.Text)
    End Sub

    Friend Sub btn매출업체저장_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn매출업체저장.Click
        If mechEditing = False Then Exit Sub
        ' The 매출 rows go to table 매출처code, keyed by 업체code.
        If SaveClient(mechSaveType, "매출처code", "업체code", PanMechInfo, lbl매출_업체코드, txt매출_업체명, Me.VELTAFEN21DBDataSet.ClientInfoList_Mech) = False Then Exit Sub
        mechEditing = False
        Call ClientPanelLock(PanMechInfo, True)
        Call ClientSavedReload(fGrdClientMech, "업체code", lbl매출_업체코드.Text)
    End Sub

    ''' <summary>목록을 다시 읽고 저장한 업체에 줄을 맞춘다(정보판도 그 업체로 다시 채워진다).</summary>
    Private Sub ClientSavedReload(ByVal grid As C1FlexGrid, ByVal keyCol As String, ByVal code As String)
        ' Both lists are re-read, not only the one that was saved.
        Call btnClientReload_Click(Nothing, Nothing)
        ' Exact, case-sensitive match on the key column, without wrapping. If the saved code is
        ' not in the reloaded list, the row is left where the reload put it.
        Dim r As Integer = grid.FindRow(code, grid.Rows.Fixed, grid.Cols(keyCol).Index, True, True, False)
        If r < 0 Then Exit Sub
        ' Setting Row raises AfterRowColChange. Editing is already false at this point, so the
        ' panel is refilled from the saved row.
        grid.Row = r
        grid.TopRow = r
    End Sub

    ''' <summary>
    ''' 정보판의 값으로 업체를 추가(INSERT)하거나 수정(UPDATE)한다. 값은 모두 매개변수로 넘기며,
    ''' 빈 칸은 NULL, 체크는 'X' 이다. 이미 있는 코드로의 추가는 거절한다. 성공이면 True.
    ''' </summary>
    Private Function SaveClient(ByVal st As EnumSaveType, ByVal tableName As String, ByVal keyCol As String, ByVal pan As Control,
                                ByVal lblCode As Label, ByVal txtName As Control, ByVal listTable As DataTable) As Boolean
        ' Every early Exit Function below therefore returns False.
        SaveClient = False
        ' The name is the only field required before anything is sent to the database.
        If txtName.Text.Trim = "" Then
            MessageBox.Show("업체명이 없습니다.", "입력값 체크 오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtName.Focus()
            Exit Function
        End If

        ' cols keeps the column names in box order. The entry at index i is bound to parameter
        ' @p(i+1), and @p0 always holds the code.
        Dim cols As New List(Of String)
        Using con As New SqlConnection(SqlConnectString.ConnectionString), cmd As New SqlCommand()
            cmd.Connection = con
            ' @p0 is the key value of an INSERT and the WHERE value of an UPDATE.
            cmd.Parameters.AddWithValue("@p0", lblCode.Text)
            For Each box As Control In ClientPanelBoxes(pan)
                Dim col As String = ClientPanelColumn(box)
                ' An unchecked box or a blank text box is written as NULL.
                Dim v As Object = DBNull.Value
                If TypeOf box Is C1CheckBox Then
                    If CType(box, C1CheckBox).Checked Then v = "X"
                ElseIf box.Text.Trim <> "" Then
                    ' The type comes from the list table's column of the same name. Every text
                    ' box's column must therefore also be a column of listTable.
                    Select Case listTable.Columns(col).DataType
                        Case GetType(Decimal)
                            ' 할인율, Vat 상자는 숫자형이라 숫자가 아닌 글은 상자를 떠날 때 이미 지워진다.
                            If IsNumeric(box.Text) Then v = CDec(box.Text)
                        Case GetType(Date)
                            ' A bad date stops the save before the command is run, so nothing is
                            ' written.
                            If Not IsDate(box.Text) Then
                                MessageBox.Show(col & " 에는 날짜를 입력하세요.", "입력값 체크 오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                box.Focus()
                                Exit Function
                            End If
                            v = CDate(box.Text)
                        Case Else
                            ' Text columns are stored trimmed.
                            v = box.Text.Trim
                    End Select
                End If
                cols.Add(col)
                ' The parameter is numbered after the Add, so the first box gets @p1, the second
                ' @p2, and so on.
                cmd.Parameters.AddWithValue("@p" & cols.Count, v)
            Next

            If st = EnumSaveType.TypeNewSave Then
                ' With boxes 업체명 and 대표자 this gives INSERT INTO [업체코드] ([업체코드], [업체명], [대표자])
                ' VALUES (@p0, @p1, @p2). The Select index i is shifted by 1 to skip @p0.
                cmd.CommandText = "INSERT INTO [" & tableName & "] ([" & keyCol & "], " & String.Join(", ", cols.Select(Function(c) "[" & c & "]")) & ") " &
                                  "VALUES (@p0, " & String.Join(", ", cols.Select(Function(c, i) "@p" & (i + 1))) & ")"
            Else
                ' The same boxes give UPDATE [업체코드] SET [업체명] = @p1, [대표자] = @p2 WHERE [업체코드] =
                ' @p0. Every panel column is written, so a box left blank stores NULL.
                cmd.CommandText = "UPDATE [" & tableName & "] SET " & String.Join(", ", cols.Select(Function(c, i) "[" & c & "] = @p" & (i + 1))) &
                                  " WHERE [" & keyCol & "] = @p0"
            End If
            Debug.Print(cmd.CommandText)

            Try
                con.Open()
                cmd.ExecuteNonQuery()
            Catch ex As SqlException When ex.Number = 2627 OrElse ex.Number = 2601
                MessageBox.Show("업체코드 " & lblCode.Text & " 는 이미 등록되어 있습니다.", "중복 업체코드", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Function
            Catch ex As Exception
                ' Any other failure shows its message and returns False. The Using block still
                ' closes the connection.
                MessageBox.Show(ex.Message, "저장 오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Function
            End Try
        End Using

        ' The history entry is written only after a successful save, and any error from it is
        ' ignored. The save is therefore still reported as a success.
        Try
            Add_Emp_His(Uid, IIf(st = EnumSaveType.TypeNewSave, "업체정보 추가", "업체정보 수정"), tableName, txtName.Text.Trim + " 의 업체정보 저장 성공", "")
        Catch ex As Exception

        End Try
        SaveClient = True
    End Function

    '****************************************************************************************************************************************
    ' 목록의 오른쪽 메뉴 : 고른 거래처로 새 전표를 연다(화면이 있는 것만).
    '****************************************************************************************************************************************
    Private Sub ctmnuMechSlipJob_Mech_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmnuMechSlipJob_Mech.Click
        ' The menu does nothing unless a 매출 data row is selected.
        If fGrdClientMech.Row < fGrdClientMech.Rows.Fixed Then Exit Sub
        ' The chosen company's code and name go through the shared formSend values, which the 매출
        ' slip screen reads when it is opened.
        formSendKey = Convert.ToString(fGrdClientMech(fGrdClientMech.Row, "업체code"))
        formSendName = Convert.ToString(fGrdClientMech(fGrdClientMech.Row, "업체명"))
        ' The menu item is passed as sender, so the slip screen can tell this call apart from the
        ' main menu.
        Call mnuSlipJob_Mech_Click(sender, e)
    End Sub
End Class
