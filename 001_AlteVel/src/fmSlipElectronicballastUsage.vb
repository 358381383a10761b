''' <summary>
''' Records usage slips as a dated header in [ebt사용] with a department, plus item and usage lines in
''' [ebt사용-sub]. The date picker drives a day list filled by a table adapter, and picking a row
''' there loads that slip's header into lblSlipCode and the combo and its lines into fGrid. Saving
''' validates the grid and then runs one SQL batch that either inserts a new header numbered per
''' month or updates the header and replaces all of its lines; deleting runs a similar batch. State
''' is shared through module globals such as ReciveValue1 and the formSend values, and through
''' lblSlipCode, whose empty text marks the slip as new.
''' </summary>
Public Class fmSlipElectronicballastUsage
    ''' <summary>
    ''' Holds the value captured when a grid edit starts or the department combo is entered.
    ''' fGrid_ValidateEdit restores it after a cancelled lookup, and cboLogis_Validating compares
    ''' against it to detect a real change. Both controls share this field, so it holds whichever
    ''' one was entered last.
    ''' </summary>
    Private StartEditValue As String = ""
    ''' <summary>
    ''' True while gbDayList_DoubleClick has enlarged the day list. btnExit_Click checks it, so the
    ''' first exit press only shrinks the list back.
    ''' </summary>
    Private DayListHeightIsBig As Boolean = False
    ''' <summary>
    ''' Original height of gbDayList, captured once at load and used to undo the enlargement.
    ''' </summary>
    Private DayListHeight As Integer
    ''' <summary>
    ''' Last slip number written to the read log, so showing the same slip again does not log it
    ''' twice.
    ''' </summary>
    Private LastSlipNo As String = ""

    ''' <summary>
    ''' Returns True only when a real department is chosen and every grid row is consistent. A row
    ''' without an item code must have zero usage, and a row with an item code must have non-zero
    ''' usage. It shows a message and stops at the first failure, so only one problem is reported
    ''' per save attempt.
    ''' </summary>
    Private Function InputDataOK() As Boolean
        Dim i As Integer
        Dim ReturnValue As Boolean = True

        InputDataOK = False
        ' "-1" is the value of the placeholder entry that ComboSetup puts first and SlipInit
        ' selects, so it means no department was picked.
        If cboDeptName.SelectedValue = "-1" Then
            MessageBox.Show("사용부서가 선택되지 않았습니다.")
            cboDeptName.Focus()
            Exit Function
        End If

        '내역에 하나라도 존재 하여야 한다.
        Try
            ' Row 0 is the header, so a count of 2 means a single data row; if that row has no
            ' item code, the slip has no lines at all. An exception from this lookup is swallowed
            ' and the loop below still runs.
            If fGrid.Rows.Count = 2 And IsNothing(fGrid(1, "품목코드")) Then
                ReturnValue = False
                MessageBox.Show("완료내역이 없습니다. 최소 한개 이상의 품목을 선택하세요." & vbCrLf & vbCrLf & _
                    "품목을 선택하지 않고 전표를 저장할 수 없습니다.", "내역 에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Function
            End If
        Catch ex As Exception

        End Try
        '
        '내역에 Row가 존재하면 반드시 완료량은 양수, 영으로 공란이 저장되지 않도록 조치
        '
        For i = 1 To fGrid.Rows.Count - 1
            ' The trailing blank row that SlipInit and ReloadSlipDetail always leave has no code,
            ' and its empty usage cell compares equal to 0, so it passes. Example: a row with no
            ' code and usage 5 fails the first test; a row with a code and usage 0 fails the
            ' second.
            If IsNothing(fGrid(i, "품목코드")) Then
                If fGrid(i, "사용량") <> 0 Then
                    ReturnValue = False
                    MessageBox.Show("거래내역이 없습니다. 품명을 선택하세요." & vbCrLf & vbCrLf & _
                        "품명을 선택하지 않고 사용량만 처리 할 수 없습니다.", "내역 에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Function
                End If
            Else
                If fGrid(i, "사용량") = 0 Then
                    ReturnValue = False
                    MessageBox.Show("사용량이 지정되지 않았습니다." & vbCrLf & vbCrLf & _
                        "사용량 지정없이 전표를 발행 하실 수 없습니다.", "내역 에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Function
                End If
            End If
        Next
        ' Reached only after every row has passed both tests.
        InputDataOK = True
    End Function

    ''' <summary>
    ''' Builds the delete batch from lblSlipCode and runs it. Returns True only when
    ''' modDatabase.RunQryInsert reports 0; any other result or any exception leaves it False, and
    ''' btnDelete_Click then shows its failure message.
    ''' </summary>
    Private Function DeleteSlip() As Boolean
        Dim sqlQry As String = ""
        Dim InsertResult As Integer
        DeleteSlip = False

        sqlQry = MakeSqlDelete()

        System.Diagnostics.Debug.Print(sqlQry)
        Try
            ' Result 0 is success, -1 gets no message here, and any other value shows a general
            ' stop message.
            InsertResult = modDatabase.RunQryInsert(sqlQry)
            Select Case InsertResult
                Case 0
                    DeleteSlip = True
                Case -1 '개발자가 버그가 있는것 - Transaction까지 Rollback 처리 된것임.....
                Case Else
                    MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Builds either the insert batch or the update batch and runs it as one command string,
    ''' returning True only on result 0. On success it may also print the slip right away, depending
    ''' on a registry flag.
    ''' </summary>
    Private Function SaveSlip(ByVal st As EnumSaveType) As Boolean
        Dim sqlQry As String = ""
        Dim InsertResult As Integer = 1
        SaveSlip = False

        ' btnSave_Click picks TypeUpdateSave when lblSlipCode holds a number and TypeNewSave when
        ' it is empty. Any other enum value would leave sqlQry empty.
        Select Case st
            Case EnumSaveType.TypeNewSave
                '디테일 경우는 전표와 달리 헤더를 남긴상태에서 다시 새로운 헤더 + 디테일로 복사하는 경우가 있기때문에 
                ' 혹시 처리번호를 다시 채번후 처리함... 
                sqlQry = MakeSqlNew()
            Case EnumSaveType.TypeUpdateSave
                sqlQry = MakeSqlUpdate()
        End Select
        System.Diagnostics.Debug.Print(sqlQry)
        Try
            ' Both batches end by selecting the slip number. After a successful save, the code
            ' here and the save handlers use ReciveValue1 as that number for logging and printing.
            InsertResult = modDatabase.RunQryInsert(sqlQry)
            Select Case InsertResult
                Case 0
                    SaveSlip = True
                    System.Diagnostics.Debug.Print(modGlobalVal.ReciveValue1)
                    ' Auto-print runs only when the registry value SLIP_AUTOPRINTMECH exists and
                    ' is not "0". The default "0" means a missing value disables it.
                    If modGlobalFunction.Reg_Get_Value("SOFTWARE", modGlobalVal.REGKEY_APPNAME, "SLIP_AUTOPRINTMECH", "0") <> "0" Then
                        modGlobalVal.SendValue1 = dtSlipDate.Value.Date.ToShortDateString      ' 전표 발행전에 쿼리 만들면서 계산할때 최신정리된 단가로 계산처리되어 있고 단지 전표번호가 SQL문이 실행되면서 만들어진다. 그것을 추출해와 해야함
                        ' PrtSlip takes its parameters from the SendValue globals: the slip date
                        ' and the number from ReciveValue1. Both are cleared afterward so later
                        ' code does not pick up stale values.
                        modGlobalVal.SendValue2 = modGlobalVal.ReciveValue1
                        PrtSlip()
                        modGlobalVal.SendValue1 = ""
                        modGlobalVal.SendValue2 = ""
                    End If

                Case -1 '개발자가 버그가 있는것 - Transaction까지 Rollback 처리 된것임.....
                Case Else
                    MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function
    Private Sub fGrid_CellChanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fGrid.CellChanged
        Try
            CalcGridRow(e.Row)
        Catch ex As Exception
            ' 현재 계산로직으로 볼때... 디자인 모드 또는 전표 초기화, 그리드 Row = 1개인경우... 계산 row가 존재하지 않으므로 에러 발생하는 경우가 있다.
        End Try
    End Sub
    ''' <summary>
    ''' When editing starts on an existing slip (lblSlipCode not empty), the status label switches
    ''' to the modify state, unless it is already pink, which SlipModeStatus uses only for modify.
    ''' The cell's value before editing is kept for fGrid_ValidateEdit.
    ''' </summary>
    Private Sub fGrid_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fGrid.StartEdit
        If lblSlipCode.Text <> "" Then
            If lblSlipStatus.BackColor <> Color.Pink Then
                SlipModeStatus(SlipEditStatType.SlipModify)
            End If
        End If
        ' GetData returns Nothing for an empty cell. ToString on Nothing throws, so the debug
        ' print is wrapped in Try.
        StartEditValue = fGrid.GetData(e.Row, e.Col)
        Try
            System.Diagnostics.Debug.Print(StartEditValue.ToString)
        Catch ex As Exception
            System.Diagnostics.Debug.Print(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Enter in the department combo or the date picker acts like Tab: the key is consumed and
    ''' focus moves to the next control in tab order. Leaving the combo this way also sets the
    ''' grid's current column to 품명, so typing in the grid starts at the item name.
    ''' </summary>
    Private Sub txtRequestSlipNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                                                            Handles cboDeptName.KeyPress, dtSlipDate.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
            If CType(sender, Control).Name = "cboDeptName" Then fGrid.Col = fGrid.Cols("품명").Index
        End If
    End Sub

    ''' <summary>
    ''' Handles grid keys outside edit mode. Enter moves right to the next editable column, Delete
    ''' removes the selected rows after confirmation, and any other key turns grid editing back on.
    ''' </summary>
    Private Sub fGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fGrid.KeyDown
        Dim GridCol As Integer = 0

        System.Diagnostics.Debug.Print("fGrid_KeyDown")
        Select Case e.KeyCode
            Case Keys.Return      ' 엔터키 처리 
                e.SuppressKeyPress = True ' 엔터키 소리 제거

                Try
                    ' Stepping past the last column makes the Cols indexer throw
                    ' IndexOutOfRangeException, and that is how the end of a row is detected here.
                    ' Example: Enter on the last editable column keeps incrementing Col until the
                    ' index exceeds the column count, and control lands in the catch.
                    Do
                        fGrid.Col += 1
                    Loop Until fGrid.Cols(fGrid.Col).AllowEditing

                Catch ex As IndexOutOfRangeException
                    ' 그리드 제일 마지막 Cell로 이동하면 다음 행이 존재하지 않는 경우임..
                    If IsNothing(fGrid.Item(fGrid.Row, "품목코드")) Then
                        ' A row without an item code may not advance. The cursor returns to 품명 on
                        ' the same row, so the user must pick an item first.
                        fGrid.Col = fGrid.Cols("품명").Index
                        Exit Sub
                    End If

                    ' 일단 다음줄로 커서 이동 시키고, 에러 발생시 Exception처리로 이동 하여 해당 그리드 행추가 처리 하고, 추가적으로 다음줄의 첫번째 Col로 이동한다.
                    Try
                        ' Moving past the last row throws as well. The inner catch then appends a
                        ' row, selects it and renumbers the grid, so Enter at the end of the last
                        ' filled row grows the grid by one.
                        fGrid.Row += 1
                    Catch ex2 As IndexOutOfRangeException
                        ' 그리드에서 엔터키 입력이 마지막 행에서 일어나면 행을 추가한다.
                        fGrid.Rows.Add()
                        fGrid.Row = fGrid.Rows.Count - 1
                        GridNumbering(fGrid)
                    End Try

                    ' Whether the row already existed or was just added, editing resumes at the 품명
                    ' column.
                    fGrid.Col = fGrid.Cols("품명").Index    ' 첫번째 editflex 칼럼 번호로 이동

                Catch ex As Exception
                End Try
            ' Asks for confirmation with Cancel as the default button, so a stray Enter does not
            ' delete anything.
            Case Keys.Delete
                If MessageBox.Show("현재 선택된 줄을 삭제 하시겠습니까?", _
                                    "선택줄 삭제확인", _
                                    MessageBoxButtons.OKCancel, _
                                    MessageBoxIcon.Question, _
                                    MessageBoxDefaultButton.Button2) = DialogResult.OK _
                Then
                    ' A single-row selection removes only the current row. Otherwise RemoveRange
                    ' gets the count r2 - (r1 - 1), which is r2 - r1 + 1. Example: rows 2 to 4
                    ' selected gives 4 - 1 = 3 rows removed, starting at row 2.
                    If fGrid.Selection.r1 = fGrid.Selection.r2 Then
                        fGrid.Rows.Remove(fGrid.Row)
                    Else
                        fGrid.Rows.RemoveRange(fGrid.Selection.r1, fGrid.Selection.r2 - (fGrid.Selection.r1 - 1))
                    End If
                    ' A count below 2 means only the header is left. One data row is restored and
                    ' initialised, so the grid always has a row to type into.
                    If fGrid.Rows.Count < 2 Then
                        fGrid.Rows.Count = 2            ' 1줄은 최소한 존재하도록...
                        InitSlipGridRow(fGrid, fGrid.Rows.Count - 1)
                    End If
                    ' Removing lines from an existing slip counts as modifying it, the same as
                    ' starting an edit.
                    If lblSlipCode.Text <> "" Then
                        If lblSlipStatus.BackColor <> Color.Pink Then
                            SlipModeStatus(SlipEditStatType.SlipModify)
                        End If
                    End If
                    ' 삭제후 행번호 재정리
                    GridNumbering(fGrid)
                    e.Handled = True
                    fGrid.Col = fGrid.Cols("품명").Index
                End If

            Case Else
                fGrid.AllowEditing = True
        End Select

    End Sub
    ''' <summary>
    ''' Handles Enter while a cell editor is open, but only on the last column. On the last row it
    ''' appends a row, renumbers, and scrolls the new row to the top; on an earlier row it moves to
    ''' the next row. Either way the column becomes 품명. Enter on any other column gets no action in
    ''' this handler.
    ''' </summary>
    Private Sub fGrid_KeyDownEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyEditEventArgs) Handles fGrid.KeyDownEdit
        System.Diagnostics.Debug.Print("fGrid_KeyDownEdit")
        Select Case e.KeyCode
            Case Keys.Return
                '엔터키는 바로다음 Colum으로 옮겨가는것을 기본. 열위치가 마지막이면 다음줄로..
                '다음줄 마저 없으면 행을 추가하고 포커스 처리...
                If fGrid.Row = fGrid.Rows.Count - 1 And fGrid.Col = fGrid.Cols.Count - 1 Then
                    '행 추가 
                    fGrid.Rows.Add()
                    fGrid.Row = fGrid.Rows.Count - 1
                    GridNumbering(fGrid)
                    fGrid.TopRow = fGrid.Row
                    fGrid.Col = fGrid.Cols("품명").Index
                ElseIf fGrid.Row < fGrid.Rows.Count - 1 And fGrid.Col = fGrid.Cols.Count - 1 Then
                    ' 중간줄 마지막 칼럼에서 엔터키 처리시는 다음줄로 가는것이 아니라 다음줄의 첫번째 칼럼으로..
                    fGrid.Row += 1
                    fGrid.TopRow = fGrid.Row
                    fGrid.Col = fGrid.Cols("품명").Index
                Else
                End If
            Case Else

        End Select
    End Sub
    ''' <summary>
    ''' Only the 품명 column triggers an item lookup. If the editor text equals the stored cell value,
    ''' nothing changed and the edit ends normally.
    ''' </summary>
    Private Sub fGrid_ValidateEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.ValidateEditEventArgs) Handles fGrid.ValidateEdit
        If e.Col = fGrid.Cols("품명").Index Then
            ' Editting 상태의 데이타가 변경되지 않았으면 그냥 벗어난다.
            If fGrid.Editor.Text.Equals(fGrid(e.Row, e.Col)) Then Exit Sub
            '
            ' 팝업을 출력하는 칼럼은 edit텍스트가 변경되면 조회 하도록 처리(엔터키로 변경 조회도 되도록)
            InitReciveValue()
            ' InitReciveValue clears the result globals first, so an older lookup result cannot be
            ' mistaken for a new one. The result is read back from ReciveValue1 (the code) and
            ' ReciveValue2 (the name).
            mFindGdsValidateEdit(sender, e, fGrid, StartEditValue, "")
            ' An empty code means no item was chosen. The editor text goes back to the pre-edit
            ' value, and e.Cancel keeps the editor open.
            If ReciveValue1 = "" Then
                ' 취소 처리
                fGrid.Editor.Text = StartEditValue
                e.Cancel = True     ' 편집모드 빠져나가지 못하게 처리
            Else
                ' On a match the row is re-initialised first, then the code is written to 품목코드 and
                ' the trimmed name is placed in the editor, which becomes the cell value once the
                ' edit is accepted.
                InitSlipGridRow(fGrid, e.Row)
                fGrid.Item(fGrid.Row, "품목코드") = ReciveValue1           ' 일단 코드값을 먼저 지정.... 
                fGrid.Editor.Text = Trim(ReciveValue2)            ' 화면에 표시 문구를 넣어주면 최종적으로 저장되는것임.....
            End If
        End If

    End Sub

    Private Sub CalcGridRow(ByVal r As Integer)

    End Sub

    Private Sub txtRequestSlipNo_GotFocus(sender As Object, e As EventArgs)

    End Sub

    Private Sub txtRequestSlipNo_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)

    End Sub

    Private Sub txtRequestSlipNo_ModifiedChanged(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Entry point for another screen that opens this form with a slip in the formSend globals.
    ''' Setting the date reloads the day list through dtSlipDate_ValueChanged; the slip row is then
    ''' found and loaded. The grid cursor is placed on the line matching the subkey if one was
    ''' given, otherwise on the line matching the item code.
    ''' </summary>
    Public Sub MenuCalled(sender As Object, e As System.EventArgs)
        If formSendSlipNo <> "" Then        ' 이전화면에서 call시에 전표번호 파라메타를 폼에 보내졌을때는 처리..
            dtSlipDate.Value = formSendSlipDate
            ' C1FlexGrid's FindRow returns -1 when nothing matches, and fGridDayList_Click then
            ' exits because the row is below 1.
            fGridDayList.Row = fGridDayList.FindRow(formSendSlipNo, 1, fGridDayList.Cols("전표번호").Index, True, True, True)
            fGridDayList_Click(sender, e)
            '
            '전표 디테일 부분을 검색 하여 디테일 편집 화면 조정......
            '
            If formSendSlipSubKey <> "" Then
                fGrid.Row = fGrid.FindRow(formSendSlipSubKey, 1, fGrid.Cols("subkey").Index, True, True, True)
                fGrid.Focus()
            ElseIf formSendSlipGdsCode <> "" Then
                fGrid.Row = fGrid.FindRow(formSendSlipGdsCode, 1, fGrid.Cols("품목코드").Index, True, True, True)
                fGrid.Focus()
            End If
        End If

        ' The incoming globals are cleared whether or not a slip was passed, so the next call
        ' starts without stale parameters.
        formSendKey = ""
        formSendName = ""
        formSendSlipDate = ""
        formSendSlipNo = ""
        formSendSlipSubKey = ""
        formSendSlipGdsCode = ""

    End Sub

    ''' <summary>
    ''' Form-level shortcuts. F3 starts a new slip, F5 saves and F9 deletes (each of these two only
    ''' while its button is enabled), and F11 focuses and reloads the day list. The Alt branches
    ''' call the day and month navigation buttons, the today button and the list-size toggle.
    ''' </summary>
    Private Sub fmSlipProductionRequestComplete_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                btnNew_Click(sender, e)
            Case Keys.F5                ' F5는 INSERT 예제...
                If btnSave.Enabled = False Then Exit Sub
                btnSave_Click(sender, e)
            Case Keys.F6
                btnRequestSlipNo_Click(sender, e)
            Case Keys.F7
            Case Keys.F9
                If btnDelete.Enabled = False Then Exit Sub
                btnDelete_Click(sender, e)
            Case Keys.F11 And e.Control
                ' 현재처리 : Ctrl - F11
                Exit Sub
            Case Keys.F11
                fGridDayList.Focus()
                fGridDayList_Click(sender, e)
            Case Keys.F12
            Case e.Alt And Keys.Left
                e.Handled = True
                fGridDayList.Focus()
                btnPrevDay_Click(sender, e)
            Case e.Alt And Keys.Right
                e.Handled = True
                fGridDayList.Focus()
                btnNextDay_Click(sender, e)
            Case e.Alt And Keys.Up
                e.Handled = True
                fGridDayList.Focus()
                btnPrevMonth_Click(sender, e)
            Case e.Alt And Keys.Down
                e.Handled = True
                fGridDayList.Focus()
                btnNextMonth_Click(sender, e)
            Case e.Alt And Keys.Home
                e.Handled = True
                fGridDayList.Focus()
                btnToDay_Click(sender, e)
            Case e.Alt And Keys.Add
                e.Handled = True
                gbDayList_DoubleClick(sender, e)
                fGridDayList.Focus()
            Case Else

        End Select
    End Sub

    Private Sub PrtSlip()
        Dim Rpt As C1.C1Report.C1Report

    End Sub
    ''' <summary>
    ''' A new slip needs the ADD permission. The handler clears the formSend name and key and resets
    ''' the form, leaving focus on the department combo.
    ''' </summary>
    Private Sub btnNew_Click(sender As Object, e As System.EventArgs) Handles btnNew.Click
        If modGlobalVal.UserPermission.P_SLIP_생산완료_ADD = False Then
            MessageBox.Show("권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        formSendName = ""
        formSendKey = ""
        SlipInit()
        cboDeptName.Focus()
    End Sub

    ''' <summary>
    ''' InputDataOK runs before any permission check. Moving focus to the button lets any pending
    ''' Validating on the previously focused control run first. The slip label then decides update
    ''' or insert, and each path checks its own permission flag.
    ''' </summary>
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        If InputDataOK() = False Then Exit Sub
        btnSave.Focus()

        If lblSlipCode.Text.Trim <> "" Then
            If modGlobalVal.UserPermission.P_SLIP_생산완료_MOD = False Then
                MessageBox.Show("권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' The history entry takes ReciveValue1 as the slip number, and logging errors are
            ' ignored so they cannot affect the saved result. ReloadDailyLIst loads the day's
            ' first slip, and SlipInit then clears the form, so the user ends on an empty new
            ' slip.
            If SaveSlip(EnumSaveType.TypeUpdateSave) Then
                Try
                    Add_Emp_His(Uid, "사급자재 사용전표_수정", "ebt사용", "전표번호 ( " & ReciveValue1 & " ) 수정 성공", ReciveValue1)
                Catch ex As Exception
                End Try
                ReloadDailyLIst()
                SlipInit()
                cboDeptName.Focus()
            End If
        Else
            If modGlobalVal.UserPermission.P_SLIP_생산완료_ADD = False Then
                MessageBox.Show("권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' Same sequence as the update path, but for a new slip: the ADD permission and an add
            ' log entry.
            If SaveSlip(EnumSaveType.TypeNewSave) Then
                Try
                    Add_Emp_His(Uid, "사급자재 사용전표_추가", "ebt사용", "전표번호 ( " & ReciveValue1 & " ) 추가 성공", ReciveValue1)
                Catch ex As Exception
                End Try
                ReloadDailyLIst()
                SlipInit()
                cboDeptName.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletion needs the DEL permission and a loaded slip. The confirmation warns that deletion
    ''' cannot be undone and changes stock, and Cancel is the default.
    ''' </summary>
    Private Sub btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click
        If modGlobalVal.UserPermission.P_SLIP_생산완료_DEL = False Then
            MessageBox.Show("권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        btnDelete.Focus()
        ' 전표번호가 존재할때만 삭제 처리가능..
        If lblSlipCode.Text = "" Then
            Exit Sub    ' 전표번호가 없으면 그냥 빠져 나가게 처리... 
        End If

        ' 삭제 처리 시작...
        '
        If MessageBox.Show("전표번호 : " & lblSlipCode.Text & " 를 삭제 하시겠습니까?" & vbCrLf & vbCrLf & _
                "주 의 : 삭제 후에는 복구 되지 않습니다.!!!" & vbCrLf & vbCrLf & _
                "주 의 : 삭제시 물품재고의 변동있습니다!!!", _
                "경고: 삭제 확인", _
                MessageBoxButtons.OKCancel, _
                MessageBoxIcon.Warning, _
                MessageBoxDefaultButton.Button2) = DialogResult.OK _
        Then
            ' On success the form is cleared before the day list is reloaded. Unlike after saving,
            ' this leaves the first remaining slip of the day loaded. Any failure shows one error
            ' message.
            If DeleteSlip() Then
                Try
                    Add_Emp_His(Uid, "사급자재 사용전표_삭제", "ebt사용", "전표번호 ( " & ReciveValue1 & " ) 삭제 성공", ReciveValue1)
                Catch ex As Exception
                End Try
                SlipInit()
                ReloadDailyLIst()
                cboDeptName.Focus()
                MessageBox.Show("삭제가 성공하였습니다.", "확인", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("삭제가 실패하였습니다. 관리자에게 문의하세요.", "오류", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If


    End Sub

    ''' <summary>
    ''' The first press shrinks an enlarged day list; only a press while the list is normal disposes
    ''' the form.
    ''' </summary>
    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        If DayListHeightIsBig = True Then
            gbDayList.Height = DayListHeight
            DayListHeightIsBig = False
        Else
            MyBase.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Row 0 is the header and a negative row means no selection, so only data rows load a slip.
    ''' </summary>
    Private Sub fGridDayList_Click(sender As Object, e As System.EventArgs) Handles fGridDayList.Click
        If fGridDayList.Row < 1 Then Exit Sub
        ReloadSlipData(fGridDayList.Row)
    End Sub
    ''' <summary>
    ''' Every date change refills the day list for that date, including changes made by the
    ''' navigation buttons below, which only move dtSlipDate.
    ''' </summary>
    Private Sub dtSlipDate_ValueChanged(sender As Object, e As System.EventArgs) Handles dtSlipDate.ValueChanged
        ReloadDailyLIst()
    End Sub
    Private Sub btnPrevMonth_Click(sender As System.Object, e As System.EventArgs) Handles btnPrevMonth.Click
        dtSlipDate.Value = dtSlipDate.Value.AddMonths(-1)
    End Sub

    Private Sub btnPrevDay_Click(sender As System.Object, e As System.EventArgs) Handles btnPrevDay.Click
        dtSlipDate.Value = dtSlipDate.Value.AddDays(-1)
    End Sub

    Private Sub btnToDay_Click(sender As System.Object, e As System.EventArgs) Handles btnToDay.Click
        ' Now() includes the time of day; ReloadDailyLIst uses only the date part in its query.
        dtSlipDate.Value = Now()
    End Sub

    Private Sub btnNextDay_Click(sender As System.Object, e As System.EventArgs) Handles btnNextDay.Click
        dtSlipDate.Value = dtSlipDate.Value.AddDays(1)
    End Sub

    Private Sub btnNextMonth_Click(sender As System.Object, e As System.EventArgs) Handles btnNextMonth.Click
        dtSlipDate.Value = dtSlipDate.Value.AddMonths(1)
    End Sub

    ''' <summary>
    ''' Moving the selection in the day list clears the form and loads the newly selected slip.
    ''' Nothing is loaded when either range is invalid, for example when there was no previous
    ''' selection.
    ''' </summary>
    Private Sub fGridDayList_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fGridDayList.AfterRowColChange
        Try
            SlipInit()
            If e.OldRange.IsValid AndAlso e.NewRange.IsValid Then
                ReloadSlipData(e.NewRange.r1)
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Pink with the modify text marks an existing slip being changed. Other handlers test for Pink
    ''' to avoid switching the label again.
    ''' </summary>
    Private Sub SlipModeStatus(ByVal st As SlipEditStatType)
        ' 수정중인 전표는 분홍, 새 전표는 흰 바탕으로 상태를 보인다.
        lblSlipStatus.Text = IIf(st = SlipEditStatType.SlipModify, "전표수정중", "전표작성중")
        lblSlipStatus.BackColor = IIf(st = SlipEditStatType.SlipModify, Color.Pink, Color.White)
    End Sub
    ''' <summary>
    ''' Resets the editor to an empty new slip. It keeps only the header row, clears user data and
    ''' adds one blank data row. Emptying lblSlipCode marks the slip as new, and index 0 of the
    ''' combo is the "-1" placeholder.
    ''' </summary>
    Private Sub SlipInit()
        fGrid.Rows.Count = 1
        fGrid.Clear(C1.Win.C1FlexGrid.ClearFlags.UserData)
        fGrid.Rows.Add()
        lblSlipCode.Text = ""
        cboDeptName.SelectedIndex = 0
        btnSave.Enabled = True
        btnDelete.Enabled = True
        cboDeptName.Enabled = True

    End Sub


    ''' <summary>
    ''' Fonts come from the registry, defaulting to 굴림 at size 9, and the table adapter gets the
    ''' shared connection string. ComboSetup runs before ReloadDailyLIst so that loading the first
    ''' slip can set the combo's SelectedValue. The list group's starting height is recorded for
    ''' later restore.
    ''' </summary>
    Private Sub fmSlipBuyOrder_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        fGrid.Font = New Font(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_DETAIL_GRID_FONTNAME", "굴림"), _
                               Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_DETAIL_GRID_FONTSIZE", 9))
        fGridDayList.Font = New Font(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_DETAIL_GRID_FONTNAME", "굴림"), _
                               Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_DETAIL_GRID_FONTSIZE", 9))

        '모든 테이블의 경우 채움전에 클리어 시킨다.
        일안정기사용리스트TableAdapter.ClearBeforeFill = True
        일안정기사용리스트TableAdapter.Connection.ConnectionString = modDatabase.SqlConnectString.ConnectionString

        ComboSetup()
        ReloadDailyLIst()

        fGridDayList.BringToFront()

        ' 하단리스트 그리드 확대여부 파라메터
        DayListHeightIsBig = False
        DayListHeight = gbDayList.Height
    End Sub

    ''' <summary>
    ''' Fills the day list for the selected date only; Format followed by CType drops the time of
    ''' day, so the query gets that date at midnight. The first slip is then loaded if the list has
    ''' one, otherwise the form is reset. Row numbers are rewritten in Finally, so they are
    ''' refreshed even when loading fails.
    ''' </summary>
    Private Sub ReloadDailyLIst()
        Try
            Me.일안정기사용리스트TableAdapter.Fill(Me.VeltafenDBDataSet.일안정기사용리스트, _
                                              CType(Format(dtSlipDate.Value, "yyyy-MM-dd").ToString, Date))
            ' fGridDayList칼럼 오토 체인지...
            fGridDayList.AutoResize = True
            fGridDayList.AutoSizeCols()

            '그리드 내역이 -1 이므로 행이 존재하면 조건문 실행, 헤더만 존재하면 > 1 조건문 실행 안됨.
            If fGridDayList.Rows.Count > 1 Then
                ReloadSlipData(1)
            Else
                SlipInit()
            End If
        Catch ex As Exception
            System.Diagnostics.Debug.Print(ex.Message)
        Finally
            modGlobalFunction.GridNumbering(fGridDayList)

        End Try
    End Sub

    ''' <summary>
    ''' Writes one read-history entry per distinct slip shown. The empty text set by SlipInit is
    ''' ignored and does not reset LastSlipNo. So when the same slip is reloaded (cleared to "" and
    ''' then set back), it is logged only once.
    ''' </summary>
    Private Sub lblSlipCode_TextChanged(sender As System.Object, e As System.EventArgs) Handles lblSlipCode.TextChanged
        If lblSlipCode.Text = "" Then
            Exit Sub
        End If
        If LastSlipNo = lblSlipCode.Text Then
            Exit Sub
        End If
        ' 전표확대 로그값...
        Try
            Add_Emp_His(modGlobalVal.Uid, "사급자재사용전표_읽음", "ebt-사용", "전표번호 ( " & lblSlipCode.Text & " ) 읽기 성공", lblSlipCode.Text)
        Catch ex As Exception
        End Try
        LastSlipNo = lblSlipCode.Text
    End Sub

    ''' <summary>
    ''' Always clears the form first, then fills the header from the given day-list row and the
    ''' lines from that row's 전표번호. Errors only go to the debug output, which can leave the form
    ''' partly filled.
    ''' </summary>
    Private Sub ReloadSlipData(ByVal RowNum As Integer)
        SlipInit()
        Try
            ReloadSlipHeader(RowNum)
            ReloadSlipDetail(fGridDayList.Item(RowNum, "전표번호"))
        Catch ex As Exception
            System.Diagnostics.Debug.Print(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' DBNull cells become "" for the slip number and "-1" for the department, matching the
    ''' empty-slip and placeholder conventions. Any error is ignored.
    ''' </summary>
    Private Sub ReloadSlipHeader(ByVal RowNum As Integer)

        Try
            lblSlipCode.Text = IIf(IsDBNull(fGridDayList.Item(RowNum, "전표번호")) = True, "", fGridDayList.Item(RowNum, "전표번호"))
            cboDeptName.SelectedValue = IIf(IsDBNull(fGridDayList.Item(RowNum, "부서ID")) = True, "-1", fGridDayList.Item(RowNum, "부서ID"))

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads one slip's lines ordered by subkey. The LEFT OUTER JOIN keeps lines whose item code
    ''' has no row in 품목코드, with a null name. The slip number is embedded through SqlQuote.
    ''' </summary>
    Private Sub ReloadSlipDetail(ByVal SlipNo As String)
        Dim SqlQuery As String = ""

        SqlQuery = "SELECT                                                                    " & vbCrLf
        SqlQuery = SqlQuery & "    사급서브.subkey            AS subkey                         " & vbCrLf
        SqlQuery = SqlQuery & "  , 사급서브.일련번호          AS 전표번호                         " & vbCrLf
        SqlQuery = SqlQuery & "  , 사급서브.품목코드          as 품목코드                       " & vbCrLf
        SqlQuery = SqlQuery & "  , 품목.품명                  as 품명                           " & vbCrLf
        SqlQuery = SqlQuery & "  , 사급서브.사용량            as 사용량                         " & vbCrLf
        SqlQuery = SqlQuery & "  , ISNULL(사급서브.비고,'')   as 비고                           " & vbCrLf
        SqlQuery = SqlQuery & "FROM                                                             " & vbCrLf
        SqlQuery = SqlQuery & "  [ebt사용-sub] AS 사급서브 LEFT OUTER JOIN 품목코드 AS 품목     " & vbCrLf
        SqlQuery = SqlQuery & "  ON 사급서브.품목코드= 품목.품목코드                            " & vbCrLf
        SqlQuery = SqlQuery & "  WHERE                                                          " & vbCrLf
        SqlQuery = SqlQuery & "	사급서브.일련번호 = '" & SqlQuote(SlipNo) & "'                            " & vbCrLf
        SqlQuery = SqlQuery & "	--사급서브.일련번호 = '1403201'                                 " & vbCrLf
        SqlQuery = SqlQuery & "Order by                                                         " & vbCrLf
        SqlQuery = SqlQuery & "  사급서브.subkey "
        System.Diagnostics.Debug.Print(SqlQuery.ToString)
        Try
            ' Result 1 is read record by record. Result 0 closes the reader without adding rows,
            ' and -1 or any other value reports a search failure.
            Select Case modDatabase.RunQrySelect(SqlQuery, OleRdr)
                Case 0
                    OleRdr.Close()
                Case 1
                    Do Until Not OleRdr.Read
                        ' 기타내역 - 사급 - Sub
                        fGrid.Item(fGrid.Rows.Count - 1, "subkey") = OleRdr.Item("subkey")
                        fGrid.Item(fGrid.Rows.Count - 1, "전표번호") = OleRdr.Item("전표번호")
                        fGrid.Item(fGrid.Rows.Count - 1, "품목코드") = OleRdr.Item("품목코드")
                        fGrid.Item(fGrid.Rows.Count - 1, "품명") = OleRdr.Item("품명")
                        fGrid.Item(fGrid.Rows.Count - 1, "사용량") = OleRdr.Item("사용량")
                        fGrid.Item(fGrid.Rows.Count - 1, "비고") = OleRdr.Item("비고")
                        fGrid.Rows.Add()
                    Loop
                    GridNumbering(fGrid)
                    OleRdr.Close()
                Case -1
                    OleRdr.Close()
                    MessageBox.Show("사급자재 사용 전표 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case Else
                    OleRdr.Close()
                    MessageBox.Show("사급자재 사용 전표 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Select
            ' 품목별 통계의 경우 하나도 가져온게 없을때 오류처리 필요없다.
        Catch ex As Exception
            MessageBox.Show("사급자재 사용 전표 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Doubles single quotes so the value can be embedded in a SQL string literal. Convert.ToString
    ''' turns Nothing into "", so an empty grid cell becomes ''. Example: a'b becomes a''b.
    ''' </summary>
    Private Function SqlQuote(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    Private Function MakeSqlNew() As String
        Dim StrHead As String = ""
        MakeSqlNew = ""

        Try
            StrHead = StrHead & "-- 변수 선언 시작                                    " & vbCrLf
            StrHead = StrHead & "DECLARE @NEW_SLIP_NO     NVARCHAR(50)                " & vbCrLf
            StrHead = StrHead & "DECLARE @품목코드       nvarchar(50)	                " & vbCrLf
            StrHead = StrHead & "DECLARE @사용량         int	                        " & vbCrLf
            StrHead = StrHead & "DECLARE @비고           nvarchar(50)	                " & vbCrLf
            StrHead = StrHead & "-- 변수 선언 끝                                                                           " & vbCrLf
            StrHead = StrHead & "SELECT                                                                                    " & vbCrLf
            ' Slip numbers are yyMM followed by four digits. The subquery takes the highest number
            ' between yyMM0000 and yyMM9999 and keeps its last four characters, or 0000 when the
            ' month has none. The prefix and those digits are joined as text, and + 1 then adds
            ' numerically. Example: a highest number ending 0005 gives a new one ending 0006; an
            ' empty month gives one ending 0001.
            StrHead = StrHead & "    @NEW_SLIP_NO = '" & Format(dtSlipDate.Value, "yy") & Format(dtSlipDate.Value, "MM") & "' + B.최종발행순번 + 1 --) AS 신규발행순번              " & vbCrLf
            StrHead = StrHead & "FROM                                                                                      " & vbCrLf
            StrHead = StrHead & "(                                                                                        " & vbCrLf
            StrHead = StrHead & "	SELECT                                                                                  " & vbCrLf
            StrHead = StrHead & "		ISNULL(RIGHT(A.최종전표번호,4),'0000') AS 최종발행순번                              " & vbCrLf
            StrHead = StrHead & "	FROM                                                                                    " & vbCrLf
            StrHead = StrHead & "		(                                                                                   " & vbCrLf
            StrHead = StrHead & "		SELECT MAX([일련번호]) 최종전표번호                                                  " & vbCrLf
            StrHead = StrHead & "		FROM   [EBT사용]                                                                       " & vbCrLf
            StrHead = StrHead & "		WHERE  [일련번호] >= '" & Format(dtSlipDate.Value, "yy") & Format(dtSlipDate.Value, "MM") & "0000'" & vbCrLf
            StrHead = StrHead & "		       AND                                                                                       " & vbCrLf
            StrHead = StrHead & "		       [일련번호] <= '" & Format(dtSlipDate.Value, "yy") & Format(dtSlipDate.Value, "MM") & "9999'" & vbCrLf

            StrHead = StrHead & "		) AS A                                                                              " & vbCrLf
            StrHead = StrHead & ") AS B;                                                                                  " & vbCrLf
            StrHead = StrHead & "INSERT INTO [EBT사용]                                                                    " & vbCrLf
            StrHead = StrHead & "(                                                                                        " & vbCrLf
            StrHead = StrHead & "	 [일련번호]                                                                            " & vbCrLf
            StrHead = StrHead & "	,[사용일]                                                                               " & vbCrLf
            StrHead = StrHead & "	,[부서ID]                                                                               " & vbCrLf
            StrHead = StrHead & ")                                                                                        " & vbCrLf
            StrHead = StrHead & "    Values                                                                               " & vbCrLf
            StrHead = StrHead & "(                                                                                        " & vbCrLf
            StrHead = StrHead & "   @NEW_SLIP_NO                                                                          " & vbCrLf
            ' The header date is sent as yyyy-MM-dd text. The department is the combo value, which
            ' InputDataOK has already checked is not "-1".
            StrHead = StrHead & ",'" & Format(dtSlipDate.Value, "yyyy-MM-dd") & "'                                        " & vbCrLf
            StrHead = StrHead & ",'" & SqlQuote(cboDeptName.SelectedValue.ToString.Trim) & "'                                       " & vbCrLf
            StrHead = StrHead & ");                                                                                       " & vbCrLf

            ' 그리드에서 제품칼럼이 있는 행만 
            ' 추가( 마지막에 빈줄이있음 - 거기는 품목코드가 null 이므로 조건 체크해서 구문 제외시킴)

            StrHead = StrHead & "    /* --================================================ */       " & vbCrLf
            ' Rows without an item code, including the trailing blank row, are skipped. Usage is
            ' written unquoted, with an empty cell written as 0. Remarks go through SqlQuote, so
            ' an empty remark becomes ''.
            For i As Integer = 1 To fGrid.Rows.Count - 1

                If IsNothing(fGrid.Item(i, "품목코드")) Then
                    Continue For
                End If

                StrHead = StrHead & "SET @품목코드       =  '" & SqlQuote(fGrid.Item(i, "품목코드")) & "';                                           " & vbCrLf
                StrHead = StrHead & "SET @사용량         =  " & IIf(IsNothing(fGrid.Item(i, "사용량")) = True, 0, fGrid.Item(i, "사용량")) & ";   " & vbCrLf
                StrHead = StrHead & "SET @비고           =  '" & SqlQuote(fGrid.Item(i, "비고")) & "';                                               " & vbCrLf
                StrHead = StrHead & "INSERT INTO [ebt사용-sub]             " & vbCrLf
                StrHead = StrHead & "    (                              " & vbCrLf
                StrHead = StrHead & "     [일련번호]                    " & vbCrLf
                StrHead = StrHead & "     , 품목코드                    " & vbCrLf
                StrHead = StrHead & "     , 사용량                      " & vbCrLf
                StrHead = StrHead & "     , 비고                        " & vbCrLf
                StrHead = StrHead & "    )                              " & vbCrLf
                StrHead = StrHead & "    VALUES                         " & vbCrLf
                StrHead = StrHead & "    (                              " & vbCrLf
                StrHead = StrHead & "        @NEW_SLIP_NO               " & vbCrLf
                StrHead = StrHead & "       ,@품목코드                  " & vbCrLf
                StrHead = StrHead & "       ,@사용량                    " & vbCrLf
                StrHead = StrHead & "       ,@비고                      " & vbCrLf
                StrHead = StrHead & "    );                             " & vbCrLf
            Next
            ' The final SELECT returns the generated number, which the save handlers then read as
            ' ReciveValue1.
            StrHead = StrHead & "SELECT  @NEW_SLIP_NO;                " & vbCrLf
            MakeSqlNew = StrHead
        Catch ex As Exception
            System.Diagnostics.Debug.Print(ex.Message)
            MakeSqlNew = ""
        End Try
        System.Diagnostics.Debug.Print(StrHead)
    End Function

    ''' <summary>
    ''' Builds the update batch. It sets the header's date and department, deletes every existing
    ''' line of the slip one at a time through a cursor, re-inserts the current grid rows, and
    ''' selects the slip number. Lines are replaced rather than matched, so even an unchanged line
    ''' is deleted and inserted again. The slip number comes from lblSlipCode.
    ''' </summary>
    Private Function MakeSqlUpdate() As String
        Dim StrHead As String = ""
        MakeSqlUpdate = ""

        Try
            StrHead = StrHead & "-- 변수 선언 시작                                                                        " & vbCrLf
            StrHead = StrHead & "DECLARE @UPDATE_SLIP_NO      NVARCHAR(50)                                                " & vbCrLf
            StrHead = StrHead & "DECLARE @사용일              DATETIME                                                    " & vbCrLf
            StrHead = StrHead & "DECLARE @부서ID              NVARCHAR(50)                                                " & vbCrLf
            StrHead = StrHead & "-- 변수 선언 끝                                                                          " & vbCrLf
            StrHead = StrHead & "SET @UPDATE_SLIP_NO       = '" & SqlQuote(lblSlipCode.Text.Trim) & "'                              " & vbCrLf
            StrHead = StrHead & "SET @사용일               = '" & Format(dtSlipDate.Value, "yyyy-MM-dd") & "'             " & vbCrLf
            StrHead = StrHead & "SET @부서ID               = '" & SqlQuote(cboDeptName.SelectedValue.ToString.Trim) & "'            " & vbCrLf
            StrHead = StrHead & "-- 전표 번호 만들기 끝...                                                                " & vbCrLf
            StrHead = StrHead & "UPDATE  [ebt사용]                                                                           " & vbCrLf
            StrHead = StrHead & "   set                                                                                   " & vbCrLf
            StrHead = StrHead & "      사용일             = @사용일                                                       " & vbCrLf
            StrHead = StrHead & "     ,부서ID             = @부서ID                                                       " & vbCrLf
            StrHead = StrHead & "WHERE                                                                                    " & vbCrLf
            StrHead = StrHead & "    [일련번호]         = @UPDATE_SLIP_NO                                                " & vbCrLf
            StrHead = StrHead & "-----------------------------------------------------------------------                  " & vbCrLf
            StrHead = StrHead & "-- 매입디테일 테이블에서 전표의 상세 리스트 개별 삭제 처리 쿼리                          " & vbCrLf
            StrHead = StrHead & "-----------------------------------------------------------------------                  " & vbCrLf
            StrHead = StrHead & "DECLARE @SlipNo         nvarchar(50)                                                     " & vbCrLf
            StrHead = StrHead & "DECLARE @SlipSubNo      int                                                              " & vbCrLf
            StrHead = StrHead & "DECLARE @품목코드       nvarchar(50)	                                                    " & vbCrLf
            StrHead = StrHead & "DECLARE @사용량         int	                                                            " & vbCrLf
            StrHead = StrHead & "DECLARE @비고           nvarchar(50)	                                                    " & vbCrLf
            StrHead = StrHead & "-- 변수 선언 끝                                                                          " & vbCrLf
            StrHead = StrHead & "-----------------------------------------------------------------------                  " & vbCrLf
            StrHead = StrHead & "-- 커서 선언 및 사용테이블 정의                                                          " & vbCrLf
            StrHead = StrHead & "-----------------------------------------------------------------------                  " & vbCrLf
            ' The cursor opens, fetches the first row, deletes by slip number and subkey while
            ' @@FETCH_STATUS is 0, and is closed and deallocated before the inserts run.
            StrHead = StrHead & "DECLARE Cur CURSOR FOR                                                                   " & vbCrLf
            StrHead = StrHead & "SELECT PD.[일련번호] , PD.subkey FROM [ebt사용-sub] as pd                                  " & vbCrLf
            StrHead = StrHead & "WHERE  PD.[일련번호] = @UPDATE_SLIP_NO;                                                 " & vbCrLf
            StrHead = StrHead & "-----------------------------------------------------------------------                  " & vbCrLf
            StrHead = StrHead & "OPEN Cur;                                       -- 커서 오픈                             " & vbCrLf
            StrHead = StrHead & "FETCH NEXT FROM Cur INTO @SlipNo, @SlipSubNo;   -- 최초 레코드 한개 읽어 오기            " & vbCrLf
            StrHead = StrHead & "-----------------------------------------------------------------------                  " & vbCrLf
            StrHead = StrHead & "WHILE @@FETCH_STATUS = 0                                                                 " & vbCrLf
            StrHead = StrHead & "BEGIN                                                                                    " & vbCrLf
            StrHead = StrHead & "    -- 삭제성공이면 트리거 동작하여 재고 변경됨.                                         " & vbCrLf
            StrHead = StrHead & "    DELETE FROM [ebt사용-sub] WHERE [일련번호] = @SlipNo AND [SUBKEY] = @SlipSubNo         " & vbCrLf
            StrHead = StrHead & "	FETCH NEXT FROM Cur	INTO @SlipNo, @SlipSubNo;   -- 다음 레코드 한개 읽어 오기           " & vbCrLf

            StrHead = StrHead & "END                                                                                      " & vbCrLf
            StrHead = StrHead & "-----------------------------------------------------------------------                  " & vbCrLf
            StrHead = StrHead & "CLOSE Cur;                                                                               " & vbCrLf
            StrHead = StrHead & "DEALLOCATE Cur;                                                                          " & vbCrLf
            StrHead = StrHead & "-----------------------------------------------------------------------                  " & vbCrLf
            StrHead = StrHead & "-- 커서 닫고 메모리 해제                                                                 " & vbCrLf
            StrHead = StrHead & "-- 위에서 사용한 지역변수는 아직 살아 있음 , GO 명령을 사용하면 변수들을 사용할 수 없음  " & vbCrLf

            ' 그리드에서 제품칼럼이 있는 행만 추가( 마지막에 빈줄이있음 - 거기는 품목코드가 null 이므로 조건 체크해서 구문 제외시킴)
            For i As Integer = 1 To fGrid.Rows.Count - 1

                ' Uses the same row filter as MakeSqlNew. Here an empty remark is turned into ""
                ' explicitly before quoting.
                If IsNothing(fGrid.Item(i, "품목코드")) Then
                    Continue For
                End If
                StrHead = StrHead & "SET @품목코드       =  '" & SqlQuote(fGrid.Item(i, "품목코드")) & "';                                            " & vbCrLf
                StrHead = StrHead & "SET @사용량         =  " & IIf(IsNothing(fGrid.Item(i, "사용량")) = True, 0, fGrid.Item(i, "사용량")) & ";    " & vbCrLf
                StrHead = StrHead & "SET @비고           =  '" & SqlQuote(IIf(IsNothing(fGrid.Item(i, "비고")) = True, "", fGrid.Item(i, "비고"))) & "';     " & vbCrLf
                StrHead = StrHead & "INSERT INTO [ebt사용-sub]                                                                                 " & vbCrLf
                StrHead = StrHead & "    (                                                                                                  " & vbCrLf
                StrHead = StrHead & "       [일련번호]                                                                                     " & vbCrLf
                StrHead = StrHead & "     , 품목코드                                                                                        " & vbCrLf
                StrHead = StrHead & "     , 사용량                                                                                          " & vbCrLf
                StrHead = StrHead & "     , 비고                                                                                            " & vbCrLf
                StrHead = StrHead & "    )                                                                                                  " & vbCrLf
                StrHead = StrHead & "    VALUES                                                                                             " & vbCrLf
                StrHead = StrHead & "    (                                                                                                  " & vbCrLf
                StrHead = StrHead & "        @UPDATE_SLIP_NO                                                                                " & vbCrLf
                StrHead = StrHead & "       ,@품목코드                                                                                      " & vbCrLf
                StrHead = StrHead & "       ,@사용량                                                                                        " & vbCrLf
                StrHead = StrHead & "       ,@비고                                                                                          " & vbCrLf
                StrHead = StrHead & "    );                                                                                                 " & vbCrLf
            Next
            StrHead = StrHead & "SELECT  @UPDATE_SLIP_NO;                " & vbCrLf
            MakeSqlUpdate = StrHead
        Catch ex As Exception
            System.Diagnostics.Debug.Print(ex.Message)
            MakeSqlUpdate = ""
        End Try
        System.Diagnostics.Debug.Print(StrHead)
    End Function

    ''' <summary>
    ''' Builds the delete batch for the slip in lblSlipCode. Its lines are removed one cursor fetch
    ''' at a time by subkey, and the header row is removed only afterward. The batch then prints a
    ''' note and selects the slip number. Returns "" on failure.
    ''' </summary>
    Private Function MakeSqlDelete() As String
        Dim StrHead As String = ""
        MakeSqlDelete = ""

        Try
            StrHead = StrHead & "-- 변수 선언 시작                                                                         " & vbCrLf
            StrHead = StrHead & "-----------------------------------------------------------------------                   " & vbCrLf
            StrHead = StrHead & "-- 생산디테일 테이블에서 전표의 상세 리스트 개별 삭제 처리 쿼리                           " & vbCrLf
            StrHead = StrHead & "-----------------------------------------------------------------------                   " & vbCrLf

            StrHead = StrHead & "DECLARE @SlipNo     nvarchar(50)                                                          " & vbCrLf
            StrHead = StrHead & "DECLARE @SlipSubNo  int                                                                   " & vbCrLf
            StrHead = StrHead & "-- 변수 선언 끝                                                                           " & vbCrLf
            StrHead = StrHead & "-----------------------------------------------------------------------                   " & vbCrLf
            StrHead = StrHead & "-- 커서 선언 및 사용테이블 정의                                                           " & vbCrLf
            StrHead = StrHead & "SET @SlipNo = '" & SqlQuote(lblSlipCode.Text.Trim) & "';                                            " & vbCrLf

            ' Only subkeys are fetched here, because the slip number is already fixed in @SlipNo.
            StrHead = StrHead & "DECLARE Cur CURSOR FOR                                                                    " & vbCrLf
            StrHead = StrHead & "SELECT SD.subkey                    FROM [ebt사용-sub] as sd                                 " & vbCrLf
            StrHead = StrHead & "WHERE  SD.[일련번호] = @SlipNo                                                           " & vbCrLf
            StrHead = StrHead & "-----------------------------------------------------------------------                   " & vbCrLf
            StrHead = StrHead & "OPEN Cur;                                       -- 커서 오픈                              " & vbCrLf
            StrHead = StrHead & "FETCH NEXT FROM Cur INTO @SlipSubNo;            -- 최초 레코드 한개 읽어 오기             " & vbCrLf
            StrHead = StrHead & "-----------------------------------------------------------------------                   " & vbCrLf
            StrHead = StrHead & "WHILE @@FETCH_STATUS = 0                                                                  " & vbCrLf
            StrHead = StrHead & "BEGIN                                                                                     " & vbCrLf
            StrHead = StrHead & "    -- 삭제성공이면 트리거 동작하여 재고 변경됨.                                          " & vbCrLf
            StrHead = StrHead & "    DELETE FROM [ebt사용-sub]  WHERE [일련번호] = @SlipNO AND [SUBKEY] = @SlipSubNo         " & vbCrLf
            StrHead = StrHead & "	FETCH NEXT FROM Cur	INTO @SlipSubNo;            -- 다음 레코드 한개 읽어 오기            " & vbCrLf
            StrHead = StrHead & "END                                                                                       " & vbCrLf
            StrHead = StrHead & "-----------------------------------------------------------------------                   " & vbCrLf
            StrHead = StrHead & "CLOSE Cur;                                                                                " & vbCrLf
            StrHead = StrHead & "DEALLOCATE Cur;                                                                           " & vbCrLf
            StrHead = StrHead & "-----------------------------------------------------------------------                   " & vbCrLf
            StrHead = StrHead & "-- 커서 닫고 메모리 해제                                                                  " & vbCrLf
            StrHead = StrHead & "-----------------------------------------------------------------------                   " & vbCrLf
            StrHead = StrHead & "-- 위에서 사용한 지역변수는 아직 살아 있음 , GO 명령을 사용하면 변수들을 사용할 수 없음   " & vbCrLf
            StrHead = StrHead & "-- 생산마스터 테이블에서 삭제 처리 쿼리                                                   " & vbCrLf
            StrHead = StrHead & "-----------------------------------------------------------------------                   " & vbCrLf
            StrHead = StrHead & "DELETE FROM [ebt사용]  WHERE [일련번호] = @SlipNO                                           " & vbCrLf
            StrHead = StrHead & "-----------------------------------------------------------------------                   " & vbCrLf
            StrHead = StrHead & "PRINT @SlipNo + ' 사급자재 사용 전표 삭제됨..'                                                     " & vbCrLf
            StrHead = StrHead & "-----------------------------------------------------------------------                   " & vbCrLf
            StrHead = StrHead & "---------------삭제 끝 - 삭제 쿼리 끝...     --------------------------                   " & vbCrLf
            StrHead = StrHead & "-----------------------------------------------------------------------                   " & vbCrLf

            StrHead = StrHead & "SELECT  @SlipNo;                " & vbCrLf
            MakeSqlDelete = StrHead
        Catch ex As Exception
            System.Diagnostics.Debug.Print(ex.Message)
            MakeSqlDelete = ""
        End Try
        System.Diagnostics.Debug.Print(StrHead)
    End Function

    ''' <summary>
    ''' When the grid gains focus, the cursor is forced onto a data row and to a column no further
    ''' left than 품명.
    ''' </summary>
    Private Sub fGrid_Enter(sender As Object, e As System.EventArgs) Handles fGrid.Enter
        If fGrid.Row < 1 Then fGrid.Row = 1
        If fGrid.Col < fGrid.Cols("품명").Index Then fGrid.Col = fGrid.Cols("품명").Index
    End Sub

    ''' <summary>
    ''' Fills the department combo from [부서ID] ordered by id. The first entry has value "-1" and
    ''' label 미지정; SlipInit selects it and InputDataOK rejects it. The value column is hidden, and
    ''' the display column is sized to the combo width minus 20. If the query returns nothing or
    ''' fails, the combo gets no data source, and all errors are swallowed.
    ''' </summary>
    Private Sub ComboSetup()
        Dim sqlQry As String
        Dim LogisList As ArrayList = New ArrayList


        sqlQry = "SELECT                                  " & vbCrLf
        sqlQry = sqlQry & "     부서.[부서id] AS 부서코드 " & vbCrLf
        sqlQry = sqlQry & "    ,부서.[부서명] AS 부서명   " & vbCrLf
        sqlQry = sqlQry & "FROM                           " & vbCrLf
        sqlQry = sqlQry & "     [부서ID] AS 부서          " & vbCrLf
        sqlQry = sqlQry & "ORDER BY                       " & vbCrLf
        sqlQry = sqlQry & "    부서.[부서id]              " & vbCrLf

        Try
            Select Case modDatabase.RunQrySelect(sqlQry, OleRdr)
                Case 0
                    OleRdr.Close()
                Case 1
                    ' 추가 - 미지정
                    LogisList.Add(New modGlobalVal.ClsComboDataSource("-1", "미지정"))
                    Do Until Not OleRdr.Read
                        LogisList.Add(New modGlobalVal.ClsComboDataSource(OleRdr("부서코드"), OleRdr("부서명")))
                    Loop
                    OleRdr.Close()
                    cboDeptName.ValueMember = "CboValue"
                    cboDeptName.DisplayMember = "CboDisplay"
                    cboDeptName.DataSource = LogisList
                    cboDeptName.Splits(0).DisplayColumns("CboValue").Visible = False  ' Hide the desired column.
                    cboDeptName.Splits(0).DisplayColumns("CboDisplay").Width = cboDeptName.Width - 20
                    cboDeptName.ColumnHeaders = False
                    Try
                        cboDeptName.SelectedIndex = 0 ' 제일위에 것을 기본으로 
                    Catch ex As Exception
                    End Try

                Case -1
                    OleRdr.Close()
                Case Else
                    OleRdr.Close()
            End Select
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Stores the department value at the moment the combo is entered, for comparison in
    ''' cboLogis_Validating.
    ''' </summary>
    Private Sub cboSite_Enter(sender As Object, e As System.EventArgs) Handles cboDeptName.Enter
        StartEditValue = CType(sender, C1.Win.C1List.C1Combo).SelectedValue
    End Sub
    ''' <summary>
    ''' If the combo is left with a different value, the status label shows new input for an unsaved
    ''' slip or modify for a loaded one. An unchanged value leaves the label alone.
    ''' </summary>
    Private Sub cboLogis_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cboDeptName.Validating
        ' 변경되지 않은 경우 처리없음..
        If StartEditValue = CType(sender, C1.Win.C1List.C1Combo).SelectedValue Then
            Exit Sub
        End If
        If lblSlipCode.Text = "" Then
            SlipModeStatus(SlipEditStatType.SlipNewInput)
        Else
            SlipModeStatus(SlipEditStatType.SlipModify)
        End If
    End Sub

    Private Sub btnRequestSlipNo_Click(sender As Object, e As System.EventArgs)
    End Sub

    Private Function AddLoadRequestSlip(ByVal ReqSlipNo As String, ByVal LoadType As SlipListAddType) As String
    End Function

    ''' <summary>
    ''' Keeps keyboard movement on usable columns. Moving right onto a non-editable column jumps one
    ''' further right; moving left onto a non-editable or hidden column jumps one further left. Each
    ''' jump raises this event again, so runs of such columns are skipped one step at a time.
    ''' Example: moving right from column 3 onto read-only column 4 sets column 5.
    ''' </summary>
    Private Sub fGrid_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fGrid.AfterRowColChange
        If e.NewRange.c1 > e.OldRange.c1 Then
            If fGrid.Cols(e.NewRange.c1).AllowEditing = False Then
                fGrid.Col = e.NewRange.c1 + 1
            End If
        ElseIf e.NewRange.c1 < e.OldRange.c1 Then
            If fGrid.Cols(e.NewRange.c1).AllowEditing = False Or fGrid.Cols(e.NewRange.c1).Visible = False Then
                fGrid.Col = e.NewRange.c1 - 1
            End If
        Else

        End If
    End Sub
    Private Sub ProductionRequestComplete()
    End Sub

    Private Sub txtRequestSlipNo_LostFocus(sender As Object, e As EventArgs)
        txtBoxLostFocusColor(sender, e)
    End Sub

    ''' <summary>
    ''' Toggles the day list between 70 percent of the form height and the height saved at load.
    ''' Example: a form 600 pixels high gives a 420-pixel list.
    ''' </summary>
    Private Sub gbDayList_DoubleClick(sender As Object, e As System.EventArgs) Handles gbDayList.DoubleClick
        If DayListHeightIsBig = False Then
            gbDayList.Height = Me.Height * 0.7
            DayListHeightIsBig = True
        Else
            gbDayList.Height = DayListHeight
            DayListHeightIsBig = False

        End If

    End Sub

    ''' <summary>
    ''' Sets the grid's input method to Hangul on every cell entry, so item names can be typed in
    ''' Korean without a manual toggle.
    ''' </summary>
    Private Sub fGrid_EnterCell(sender As Object, e As System.EventArgs) Handles fGrid.EnterCell
        If fGrid.ImeMode <> Windows.Forms.ImeMode.Hangul Then fGrid.ImeMode = Windows.Forms.ImeMode.Hangul
    End Sub

End Class
