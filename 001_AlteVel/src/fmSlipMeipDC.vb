' Keeps purchase deduction records in the [구매공제] table for one date at a time. The date picker
' drives ReloadDailyLIst, which fills the day grid and copies a row into the entry controls
' through ReloadSlipData and ReloadSlipHeader. The save and delete buttons build a SQL batch as
' text and run it through modDatabase.RunQryInsert. Success is then logged with Add_Emp_His, and
' the list is reloaded. Other forms hand in a client or a slip to open through shared formSend*
' variables read by MenuCalled, and the client search dialog answers through SendValue1 and
' ReciveValue1/2.
Imports System.Data.SqlClient
Imports System.ComponentModel
Public Class fmSlipMeipDC
    ''' <summary>
    ''' Text an input control held when it got focus; Validating compares against it so the client
    ''' search opens only when the client name really changed.
    ''' </summary>
    Dim StartEditValue As String = ""
    ''' <summary>
    ''' Together with DayListHeight, lets the exit button first shrink an enlarged day list back to
    ''' the height captured in Form_Load instead of closing the form.
    ''' </summary>
    Dim DayListHeightIsBig As Boolean = False
    Dim DayListHeight As Integer
    ''' <summary>
    ''' Last slip number written to the read history, so showing the same slip again does not log it
    ''' twice.
    ''' </summary>
    Dim LastSlipNo As String = ""

    ''' <summary>
    ''' Trims the client code and memo in place and accepts the slip only when a client code is
    ''' present; an empty code shows a message, focuses the client name box and returns False.
    ''' </summary>
    Private Function InputDataOK() As Boolean
        Dim RtnVal As Boolean = True
        Dim ErrGbn As Boolean = False
        InputDataOK = False

        lblClientCode.Text = Trim(lblClientCode.Text)
        txtSlipMemo1.Text = Trim(txtSlipMemo1.Text)

        If (lblClientCode.Text = "") Then
            MessageBox.Show("거래처가 선택되지 않았습니다.")
            txtClientName.Focus()
        Else
            InputDataOK = True
        End If
        Return InputDataOK
    End Function

    ''' <summary>
    ''' Returns True only when RunQryInsert reports 0; -1 gives False with no message here, other
    ''' results show a stop message, and exceptions are shown and also give False. btnDelete_Click
    ''' tells the user about any False.
    ''' </summary>
    Private Function DeleteSlip() As Boolean
        DeleteSlip = False
        Dim SqlStr As String = ""

        SqlStr = MakeSqlDelete()
        Debug.Print(SqlStr)
        Try
            Select Case modDatabase.RunQryInsert(SqlStr)
                Case -1
                    'error
                Case 0
                    '성공
                    DeleteSlip = True
                Case Else
                    'error
                    MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Builds an INSERT or UPDATE batch according to st and returns True only on a 0 result. The
    ''' batch is built before the update confirmation, so cancelling just discards it and returns
    ''' False, and btnSave_Click then skips the history entry and reload.
    ''' </summary>
    Private Function SaveSlip(ByVal st As modVar.EnumSaveType) As Boolean
        SaveSlip = False
        Dim rtnVal As Integer = 1
        Dim SqlStr As String = ""

        Select Case st
            Case modVar.EnumSaveType.TypeNewSave
                SqlStr = MakeSqlNew()
            Case modVar.EnumSaveType.TypeUpdateSave
                SqlStr = MakeSqlUpdate()
        End Select
        Debug.Print(SqlStr)

        If st = modVar.EnumSaveType.TypeUpdateSave Then
            ' Overwriting an existing slip needs confirmation; Button2 makes Cancel the default so
            ' a stray Enter does not save.
            If MessageBox.Show("현재 전표를 수정 저장하시겠습니까?" & vbCrLf & vbCrLf &
                           "수정사항은 복구되지 않습니다.", "업데이트 확인", MessageBoxButtons.OKCancel,
                           MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Cancel Then
                Exit Function
            End If
        End If

        Try
            Select Case modDatabase.RunQryInsert(SqlStr)
                Case -1
                    'error
                Case 0
                    '성공
                    SaveSlip = True
                    Debug.Print(modGlobalVal.ReciveValue1)
                Case Else
                    'error
                    MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Enter in any entry control is swallowed and moves focus to the next tab stop, which also
    ''' runs Validating on the control being left.
    ''' </summary>
    Private Sub txtClientName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtClientName.KeyPress, dtSlipDate.KeyPress, cbo공제종류.KeyPress, txt공제금액.KeyPress, txtSlipMemo1.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub

    Private Sub InputControl_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtClientName.Enter, cbo공제종류.Enter, txt공제금액.Enter, txtSlipMemo1.Enter
        ' The type test is exact, so a control whose runtime type is a subclass of these types
        ' records no starting value.
        Dim s As Type = sender.GetType

        If s Is GetType(TextBox) Then
            StartEditValue = CType(sender, TextBox).Text.ToString
        ElseIf s Is GetType(ComboBox) Then
            StartEditValue = CType(sender, ComboBox).Text.ToString
        ElseIf s Is GetType(C1.Win.C1Input.C1TextBox) Then
            StartEditValue = CType(sender, C1.Win.C1Input.C1TextBox).Text.ToString
        End If
    End Sub

    ''' <summary>
    ''' For the client name, an unchanged trimmed value does nothing and an emptied value resets the
    ''' whole slip. Any other value opens the client search seeded through SendValue1. The dialog
    ''' answers with the code in ReciveValue1 and the name in ReciveValue2. An empty code means
    ''' nothing was chosen, so the name reverts to its text on entry.
    ''' </summary>
    Private Sub InputControl_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtClientName.Validating, cbo공제종류.Validating, txt공제금액.Validating, txtSlipMemo1.Validating
        Dim s As Type = sender.GetType
        Dim txtName As String

        If s Is GetType(TextBox) Then
            txtName = CType(sender, TextBox).Name.ToString
            Select Case txtName
                Case Is = "txtClientName"
                    If StartEditValue = txtClientName.Text.Trim Then
                        Exit Sub
                    Else
                        If txtClientName.Text.Trim = "" Then
                            Call SlipInit()
                        Else
                            modGlobalFunction.InitReciveValue()
                            Try
                                SendValue1 = txtClientName.Text.Trim
                                fmSlipFindClientMeip.ShowDialog()
                                If ReciveValue1 = "" Then
                                    txtClientName.Text = StartEditValue
                                Else
                                    txtClientName.Text = ReciveValue2
                                    lblClientCode.Text = ReciveValue1
                                    Call ReloadMisuMiju(ReciveValue1)
                                End If
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                Case Is = "txtSlipMemo1"
                    If StartEditValue = txtSlipMemo1.Text.Trim Then
                        Exit Sub
                    End If
            End Select
        ElseIf s Is GetType(ComboBox) Then
            ' Combo boxes and numeric boxes are not checked; their current text just becomes the
            ' new baseline.
            StartEditValue = CType(sender, ComboBox).Text.ToString
        ElseIf s Is GetType(C1.Win.C1Input.C1TextBox) Then
            StartEditValue = CType(sender, C1.Win.C1Input.C1TextBox).Text.ToString
        End If
    End Sub

    ''' <summary>
    ''' Called by other forms, which pass data through the formSend* variables. With a client key it
    ''' starts a new slip for that client. Otherwise, with a slip number, it shows that slip's date
    ''' and loads its row. Every handoff variable is cleared at the end so a later call does not
    ''' repeat the request.
    ''' </summary>
    Public Sub MenuCalled(ByVal sender As Object, ByVal e As System.EventArgs)
        If formSendKey <> "" Then
            btnNew_Click(sender, e)
            lblClientCode.Text = formSendKey
            txtClientName.Text = formSendName
            txtClientName.Focus()
            ' Focusing the name box recorded formSendName as StartEditValue, so this move
            ' validates an unchanged name and the search dialog is not opened.
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        ElseIf formSendSlipNo <> "" Then
            dtSlipDate.Value = CType(formSendSlipDate, Date) ' -> value change -> reload
            ' Searches the 전표번호 column from row 1; if the number is not found, Row ends up below 1
            ' and fGridDayList_Click loads nothing.
            fGridDayList.Row = fGridDayList.FindRow(formSendSlipNo, 1, fGridDayList.Cols("전표번호").Index, True, True, True)
            fGridDayList_Click(sender, e)
        End If
        formSendKey = ""
        formSendName = ""
        formSendSlipDate = ""
        formSendSlipNo = ""
        formSendSlipSubKey = ""
    End Sub

    Private Sub fmSlipMech_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' Each key And modifier case is the key code when the modifier is held and zero
            ' otherwise, so Left, Right, Up, Down and Home below match only with Alt. By the same
            ' rule Ctrl+F11 stops at this empty case.
            Case Keys.F11 And e.Control
            Case Keys.F2
            Case Keys.F3
                Call btnNew_Click(sender, e)
            Case Keys.F5
                ' F5 and F9 follow the enabled state of their buttons, so the shortcuts cannot act
                ' where the button is disabled.
                If btnSave.Enabled = False Then
                    Exit Sub
                Else
                    Call btnSave_Click(sender, e)
                End If
            Case Keys.F9
                If btnDelete.Enabled = False Then
                    Exit Sub
                Else
                    Call btnDelete_Click(sender, e)
                End If

            Case Keys.F11
                fGridDayList.Focus()
                Call fGridDayList_Click(sender, e)
            Case Keys.F12
            Case Keys.Left And e.Alt
                ' Focus goes to the grid before the date changes, so an input box still being
                ' edited is validated before the list is replaced.
                e.Handled = True
                fGridDayList.Focus()
                Call btnPrevDay_Click(sender, e)
            Case Keys.Right And e.Alt
                e.Handled = True
                fGridDayList.Focus()
                Call btnNextDay_Click(sender, e)
            Case Keys.Up And e.Alt
                e.Handled = True
                fGridDayList.Focus()
                Call btnPrevMonth_Click(sender, e)
            Case Keys.Down And e.Alt
                e.Handled = True
                fGridDayList.Focus()
                Call btnNextMonth_Click(sender, e)
            Case Keys.Home And e.Alt
                e.Handled = True
                fGridDayList.Focus()
                Call btnToDay_Click(sender, e)
            Case Else
        End Select
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' Adding a deduction is gated by the withdrawal slip add permission; with it, the form is
        ' reset to a blank slip ready for a client.
        If UserPermission.P_SLIP_출금_ADD = False Then
            MessageBox.Show("매입관련 공제 이므로" & vbCrLf & "출금전표 추가 권한이 필요합니다. 관리자에게 문의하세요.",
                            "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Call SlipInit()
            txtClientName.Focus()
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Moving focus first runs the edited field's Validating, so a cleared client name resets
        ' the slip before the check.
        btnSave.Focus()
        ' InputDataOK has already shown its message when it fails.
        If Not InputDataOK() Then
            Exit Sub
        End If

        ' A slip number in lblSlipCode means a loaded slip, updated under the modify permission;
        ' an empty number means a new slip under the add permission.
        If lblSlipCode.Text.Trim <> "" Then '전표이지만 확인해야할 사항
            If UserPermission.P_SLIP_출금_MOD = False Then
                MessageBox.Show("권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                If SaveSlip(EnumSaveType.TypeUpdateSave) Then
                    '이력추가
                    Try
                        ' A failing history write is ignored, so the already committed save is
                        ' still followed by the reload and reset.
                        Add_Emp_His(Uid, "매입공제_수정", "구매공제", "전표번호 ( " & ReciveValue1 & " ) 수정 성공", ReciveValue1)
                    Catch ex As Exception

                    End Try


                    ' Reload first, then reset: ReloadDailyLIst loads row 1 into the fields and
                    ' SlipInit clears them, leaving a blank slip for the next entry on the same
                    ' date.
                    Call ReloadDailyLIst()
                    Call SlipInit()
                    txtClientName.Focus()
                End If
            End If
        Else
            If UserPermission.P_SLIP_출금_ADD = False Then
                MessageBox.Show("권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                If SaveSlip(EnumSaveType.TypeNewSave) Then
                    '이력추가
                    Try
                        Add_Emp_His(Uid, "매입공제_추가", "구매공제", "전표번호 ( " & ReciveValue1 & " ) 추가 성공", ReciveValue1)
                    Catch ex As Exception

                    End Try

                    Call ReloadDailyLIst()
                    Call SlipInit()
                    txtClientName.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If UserPermission.P_SLIP_출금_DEL = False Then
            MessageBox.Show("권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Taking focus validates any field still being edited before the slip number is read.
        btnDelete.Focus()
        If lblSlipCode.Text = "" Then
            MessageBox.Show("삭제할 전표가 선택되지 않았습니다.", "전표 선택 오류", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            If lblSlipCode.Text = "" Then
                Exit Sub
            End If
            ' The warning says deleting changes the unpaid balance; Cancel is preselected.
            If MessageBox.Show("전표번호 : " & lblSlipCode.Text & " 를 삭제 하시겠습니까?" & vbCrLf & vbCrLf &
                           "주 의 : 삭제 후에는 복구 되지 않습니다.!!!" & vbCrLf & vbCrLf &
                           "주 의 : 삭제시 미지급금의 변동있습니다!!!",
                           "경고: 삭제 확인", MessageBoxButtons.OKCancel,
                           MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK Then

                If DeleteSlip() Then
                    'Sucess delete sales slip
                    '이력추가
                    Try
                        Add_Emp_His(Uid, "매입공제_삭제", "구매공제", "전표번호 ( " & ReciveValue1 & " ) 삭제 성공", ReciveValue1)
                    Catch ex As Exception

                    End Try

                    ' Here the reset comes before the reload, so after a delete the form shows row
                    ' 1 of the refreshed list if any slip remains, unlike after a save.
                    Call SlipInit()
                    Call ReloadDailyLIst()
                    txtClientName.Focus()
                    MessageBox.Show("삭제가 성공하였습니다.", "확인", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("삭제가 실패하였습니다. 관리자에게 문의하세요.", "오류", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' In the enlarged state the first press only restores the saved height; otherwise the form
        ' is disposed.
        If DayListHeightIsBig = True Then
            gbDayList.Height = DayListHeight
            DayListHeightIsBig = False
        Else
            MyBase.Dispose()
        End If
    End Sub

    Private Sub fGridDayList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fGridDayList.Click
        '더미
        If fGridDayList.Row < 1 Then
        Else
            Call ReloadSlipData(fGridDayList.Row)
        End If
    End Sub

    Private Sub dtSlipDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtSlipDate.ValueChanged
        '날짜 변경 이벤트
        Call ReloadDailyLIst()
    End Sub

    Private Sub btnPrevMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevMonth.Click
        ' The navigation buttons only set the date, and the reload comes from
        ' dtSlipDate_ValueChanged. AddMonths clamps the day to the target month, so the 31st
        ' becomes the 30th in a 30-day month.
        dtSlipDate.Value = dtSlipDate.Value.AddMonths(-1)
    End Sub

    Private Sub btnPrevDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevDay.Click
        dtSlipDate.Value = dtSlipDate.Value.AddDays(-1)
    End Sub

    Private Sub btnToDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnToDay.Click
        ' Now() carries the time of day; ReloadDailyLIst drops it before filtering.
        dtSlipDate.Value = Now()
    End Sub

    Private Sub btnNextDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextDay.Click
        dtSlipDate.Value = dtSlipDate.Value.AddDays(1)
    End Sub

    Private Sub btnNextMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextMonth.Click
        dtSlipDate.Value = dtSlipDate.Value.AddMonths(1)
    End Sub

    Private Sub fGridDayList_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fGridDayList.AfterRowColChange
        '그리드 행 변경시
        Try
            ' Every row change resets the form first; the new row loads only when both the old and
            ' new ranges are valid, and errors are swallowed, leaving the blank slip.
            Call SlipInit()
            If e.OldRange.IsValid = True AndAlso e.NewRange.IsValid = True Then
                ReloadSlipData(e.NewRange.r1)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Clearing lblSlipCode makes the next save an insert. SelectedIndex 0 needs at least one
    ''' deduction type in the combo, which is why Form_Load runs ComboSetup before the first list
    ''' load.
    ''' </summary>
    Private Sub SlipInit()
        lblSlipCode.Text = ""
        txtClientName.Text = ""
        lblClientCode.Text = ""
        txtSlipMemo1.Text = ""
        txt공제금액.Value = 0
        cbo공제종류.SelectedIndex = 0
        btnSave.Enabled = True
        txtClientName.Enabled = True

    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Font name and size are read from the registry, with 굴림 and 9 passed as defaults.
        fGridDayList.Font = New Font(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_DETAIL_GRID_FONTNAME", "굴림"), CType(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_DETAIL_GRID_FONTSIZE", 9), Single))
        '-----fGridDayList setup
        매입공제일리스트TableAdapter.ClearBeforeFill = True

        매입공제일리스트TableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString

        '----- ComboBox Setup
        Call ComboSetup()
        '날자 입다
        Call ReloadDailyLIst()

        '작은그리드가 화면에 보이게..
        fGridDayList.BringToFront()
        DayListHeightIsBig = False
        ' The height at load is the normal size that btnExit_Click restores.
        DayListHeight = gbDayList.Height


    End Sub

    ''' <summary>
    ''' Refills the selected date's list and auto-sizes the columns, then loads the first slip or
    ''' clears the form when the day is empty. Errors only reach the debug output.
    ''' </summary>
    Private Sub ReloadDailyLIst()

        Try
            ' Formatting to yyyy-MM-dd and converting back drops the time part, so a value from
            ' Now() filters by calendar day only.
            Me.매입공제일리스트TableAdapter.Fill(VeltafenDBDataSet.매입공제일리스트, CType(Format(dtSlipDate.Value, "yyyy-MM-dd").ToString, Date))
            fGridDayList.AutoResize = True
            fGridDayList.AutoSizeCols()

            ' Row 0 is the header, so a day with one slip gives a count of 2 and row 1 is loaded.
            If fGridDayList.Rows.Count > 1 Then
                ReloadSlipData(1)
            Else
                SlipInit()
            End If
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try

    End Sub
    Private Sub ReloadSlipData(ByVal RowNum As Integer)
        ' Reset first so fields from the previous slip never survive a partial load.
        SlipInit()

        Try
            Call ReloadSlipHeader(RowNum)
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try

    End Sub

    Private Sub ReloadMisuMiju(ByVal ClientNo As String)
        Try

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Copies one grid row into the controls, turning nulls into empty text or a zero amount.
    ''' Setting lblSlipCode fires lblSlipCode_TextChanged, which logs the read. Any error stops the
    ''' copy silently, and later fields keep the blanks left by SlipInit.
    ''' </summary>
    Private Sub ReloadSlipHeader(ByVal RowNum As Integer)
        Try
            '--레코드가 0개가 아닐때 
            lblSlipCode.Text = IIf(IsDBNull(fGridDayList.Item(RowNum, "전표번호")), "", fGridDayList.Item(RowNum, "전표번호"))
            txtClientName.Text = IIf(IsDBNull(fGridDayList.Item(RowNum, "업체명")), "", fGridDayList.Item(RowNum, "업체명"))
            lblClientCode.Text = IIf(IsDBNull(fGridDayList.Item(RowNum, "업체코드")), "", fGridDayList.Item(RowNum, "업체코드"))
            txtSlipMemo1.Text = IIf(IsDBNull(fGridDayList.Item(RowNum, "비고")), "", fGridDayList.Item(RowNum, "비고"))

            ' Rebuilt in the same ID:name form that ComboSetup adds, so it matches that type's
            ' list entry.
            cbo공제종류.SelectedItem = fGridDayList.Item(RowNum, "공제종류ID") + ":" + fGridDayList.Item(RowNum, "공제종류")
            txt공제금액.Value = IIf(IsDBNull(fGridDayList.Item(RowNum, "공제액")), 0, fGridDayList.Item(RowNum, "공제액"))

            Call ReloadMisuMiju(fGridDayList.Item(RowNum, "매출처코드"))


        Catch ex As Exception

        End Try
    End Sub

    Private Sub ReloadSlipDetail(ByVal SlipNo As String)
    End Sub

    ''' <summary>
    ''' One batch finds the next number for the slip date's month, inserts the row under it and
    ''' selects the number as its last result. Only the slip date's yy and MM go into the number, so
    ''' each month has its own 000–999 range.
    ''' </summary>
    Private Function MakeSqlNew() As String
        Dim RtnStr As String = ""
        MakeSqlNew = ""
        Try
            RtnStr += "-- 변수 선언 시작                                                  " & vbCrLf
            RtnStr += "DECLARE @NEW_SLIP_NO     NVARCHAR(50)                              " & vbCrLf
            RtnStr += "-- 변수 선언 끝                                                    " & vbCrLf
            RtnStr += "SELECT                                                             " & vbCrLf
            ' T-SQL joins the two strings and then converts to int for + 1. If the highest ID in
            ' the range ends in 017, the result is yyMM017 + 1, so the new ID is d + yyMM018. With
            ' no row, ISNULL gives 000 and the ID ends in 001.
            RtnStr += "    @NEW_SLIP_NO = '" & Format(dtSlipDate.Value, "yy") & Format(dtSlipDate.Value, "MM") & "' + B.최종발행순번 + 1 --) AS 신규발행순번              " & vbCrLf
            RtnStr += "FROM                                                               " & vbCrLf
            RtnStr += "(                                                                  " & vbCrLf
            RtnStr += "	SELECT                                                            " & vbCrLf
            RtnStr += "		ISNULL(RIGHT(A.최종전표번호,3),'000') AS 최종발행순번         " & vbCrLf
            RtnStr += "	FROM                                                              " & vbCrLf
            RtnStr += "		(                                                             " & vbCrLf
            RtnStr += "		SELECT MAX([공제 ID]) 최종전표번호                             " & vbCrLf
            RtnStr += "		FROM   [구매공제]                                             " & vbCrLf
            ' Keeps MAX inside this month's IDs, from d+yyMM000 to d+yyMM999.
            RtnStr += "		WHERE  [공제 ID] >= 'd" & Format(dtSlipDate.Value, "yy") & Format(dtSlipDate.Value, "MM") & "000'" & vbCrLf
            RtnStr += "		       AND                                                    " & vbCrLf
            RtnStr += "		       [공제 ID] <= 'd" & Format(dtSlipDate.Value, "yy") & Format(dtSlipDate.Value, "MM") & "999'" & vbCrLf
            RtnStr += "		) AS A                                                        " & vbCrLf
            RtnStr += ") AS B;                                                            " & vbCrLf
            RtnStr += "SET @NEW_SLIP_NO = 'd' + @NEW_SLIP_NO                              " & vbCrLf
            RtnStr += "-- 새 전표 번호 만들기 끝...                                       " & vbCrLf
            RtnStr += "INSERT INTO [구매공제]                                             " & vbCrLf
            RtnStr += "(                                                                  " & vbCrLf
            RtnStr += "	 [공제 ID]      -- 전표번호                                       " & vbCrLf
            RtnStr += "	,[업체코드]                                                       " & vbCrLf
            RtnStr += "	,[공제일]                                                         " & vbCrLf
            RtnStr += "	,[공제종류]     -- 공제코드                                       " & vbCrLf
            RtnStr += "	,[공제액]                                                         " & vbCrLf
            RtnStr += "	,[비고]                                                           " & vbCrLf
            RtnStr += ")                                                                  " & vbCrLf
            RtnStr += "    Values                                                         " & vbCrLf
            RtnStr += "(                                                                  " & vbCrLf
            RtnStr += "   @NEW_SLIP_NO                                       -- 전표번호              " & vbCrLf
            ' Text values go in as literals with single quotes doubled.
            RtnStr += ",'" & lblClientCode.Text.Trim.Replace("'", "''") & "'                    -- 매출처 - 출금처 코드  " & vbCrLf
            RtnStr += ",'" & Format(dtSlipDate.Value, "yyyy-MM-dd") & "'     -- 공제일                " & vbCrLf
            ' Takes the first character of the ID:name entry, so an item starting 3: stores 3.
            RtnStr += ",'" & Strings.Left(cbo공제종류.SelectedItem, 1).Replace("'", "''") & "' -- 공제종류코드  " & vbCrLf
            ' The amount is written as a bare number without quotes.
            RtnStr += ", " & txt공제금액.Value & "                           -- 공제액                " & vbCrLf
            RtnStr += ",'" & txtSlipMemo1.Text.Trim.Replace("'", "''") & "'                     -- 전표 비고             " & vbCrLf
            RtnStr += ");                                                                            " & vbCrLf
            RtnStr += "/* ------------------------------------------------------------------------  */" & vbCrLf

            RtnStr += "SELECT @NEW_SLIP_NO;                                           " & vbCrLf


            MakeSqlNew = RtnStr
        Catch ex As Exception
            Debug.Print(ex.Message)
            MakeSqlNew = ""
        End Try
        Debug.Print(RtnStr)
    End Function

    ''' <summary>
    ''' Updates the client, type, amount and memo of the slip whose ID is in lblSlipCode; the
    ''' deduction date and the ID are left unchanged.
    ''' </summary>
    Private Function MakeSqlUpdate() As String
        Dim RtnStr As String = ""
        MakeSqlUpdate = ""

        Try
            RtnStr = ""
            RtnStr += "-- 변수 선언 시작                                                  " & vbCrLf
            RtnStr += "DECLARE @UPDATE_SLIP_NO  NVARCHAR(50)                              " & vbCrLf
            RtnStr += "-- 변수 선언 끝                                                                           " & vbCrLf
            RtnStr += "SET @UPDATE_SLIP_NO = '" & lblSlipCode.Text.Trim.Replace("'", "''") & "'                                     " & vbCrLf
            RtnStr += "-- 전표 번호 만들기 끝...                                                                 " & vbCrLf
            RtnStr += "UPDATE [구매공제]                                                                         " & vbCrLf
            RtnStr += "SET                                                                                       " & vbCrLf
            RtnStr += "  [업체코드]           = '" & lblClientCode.Text.Trim.Replace("'", "''") & "'                                 " & vbCrLf
            RtnStr += "	,[공제종류]           = '" & Strings.Left(cbo공제종류.SelectedItem, 1).Replace("'", "''") & "' -- 공제종류코드  " & vbCrLf
            RtnStr += "	,[공제액]             =  " & txt공제금액.Value & "                                        -- 공제액        " & vbCrLf
            RtnStr += "	,[비고]               = '" & txtSlipMemo1.Text.Trim.Replace("'", "''") & "'                                  " & vbCrLf
            RtnStr += "WHERE                                                                                     " & vbCrLf
            RtnStr += "    [공제 ID]          = @UPDATE_SLIP_NO                                                  " & vbCrLf
            RtnStr += "/* ------------------------------------------------------------------------  */" & vbCrLf

            RtnStr += "SELECT @UPDATE_SLIP_NO;                                           " & vbCrLf

            MakeSqlUpdate = RtnStr
        Catch ex As Exception
            Debug.Print(ex.Message)
            MakeSqlUpdate = ""
        End Try
        Debug.Print(RtnStr)
    End Function

    ''' <summary>
    ''' Deletes the row whose [공제 ID] equals the loaded slip number and returns that number;
    ''' btnDelete_Click blocks an empty number before this runs.
    ''' </summary>
    Private Function MakeSqlDelete() As String
        Dim RtnStr As String = ""
        MakeSqlDelete = ""
        Try
            RtnStr += "-- 변수 선언 시작                                                  " & vbCrLf
            RtnStr += "-- 변수 선언 시작                                                  " & vbCrLf
            RtnStr += "DECLARE @DELETE_SLIP_NO  NVARCHAR(50)                              " & vbCrLf
            RtnStr += "-- 변수 선언 끝                                                    " & vbCrLf
            RtnStr += "SET @DELETE_SLIP_NO = '" & lblSlipCode.Text.Trim.Replace("'", "''") & "'              " & vbCrLf
            RtnStr += "-- 전표 번호 만들기 끝...                                          " & vbCrLf

            RtnStr += "DELETE FROM [구매공제]  WHERE [공제 ID]  = @DELETE_SLIP_NO         " & vbCrLf
            RtnStr += "-------------------------------------------------------------------" & vbCrLf
            RtnStr += "---------------삭제 끝 - 삭제 쿼리 끝...     ----------------------" & vbCrLf

            RtnStr += "SELECT @DELETE_SLIP_NO;                                           " & vbCrLf

            MakeSqlDelete = RtnStr
        Catch ex As Exception
            Debug.Print(ex.Message)
            MakeSqlDelete = ""
        End Try
        Debug.Print(RtnStr)
    End Function

    ''' <summary>
    ''' Fills the deduction type combo with ID:name entries in ID order, so index 0, the default
    ''' chosen by SlipInit, is the lowest ID. ReloadSlipHeader and the SQL builders rely on this
    ''' format.
    ''' </summary>
    Private Sub ComboSetup()
        '----- CBO종류 Setup
        Dim slCbo As New SortedList
        Dim SqlStr As String = ""
        SqlStr = ""
        SqlStr += "SELECT                           " & vbCrLf
        SqlStr += "    공제종류ID , 공제종류        " & vbCrLf
        SqlStr += "FROM                             " & vbCrLf
        SqlStr += "    공제종류CODE AS 매입공제코드 " & vbCrLf
        SqlStr += "ORDER BY 공제종류ID              " & vbCrLf
        Try
            ' Result 1 means rows to read; the shared reader is closed on every outcome so the
            ' next query can reuse it.
            Select Case RunQrySelect(SqlStr, OleRdr)
                Case 0
                    OleRdr.Close()
                Case 1
                    Do While OleRdr.Read
                        cbo공제종류.Items.Add(OleRdr.Item("공제종류ID") & ":" & OleRdr.Item("공제종류"))
                    Loop
                    OleRdr.Close()
                Case -1
                    OleRdr.Close()
                Case Else
                    OleRdr.Close()
            End Select
        Catch ex As Exception

        End Try
    End Sub
    Private Sub txtClientName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClientName.GotFocus, txtSlipMemo1.GotFocus
        ' Name and memo boxes share focus highlighting through common helpers.
        Call modGlobalFunction.txtBoxGotFocusColor(sender, e)
    End Sub

    Private Sub txtClientName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClientName.LostFocus, txtSlipMemo1.LostFocus
        Call modGlobalFunction.txtBoxLostFocusColor(sender, e)
    End Sub

    ''' <summary>
    ''' Logs a read history entry once for each newly shown slip number.
    ''' </summary>
    Private Sub lblSlipCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSlipCode.TextChanged
        ' Clearing the label exits before LastSlipNo changes, so showing the same slip again after
        ' SlipInit, for example from AfterRowColChange, does not log a second read.
        If lblSlipCode.Text = "" Then Exit Sub
        If LastSlipNo = lblSlipCode.Text Then Exit Sub
        Try
            '이력추가
            Add_Emp_His(modGlobalVal.Uid, "매입공제전표_읽음", "구매공제", "전표번호 ( " & lblSlipCode.Text & " ) 읽기 성공", lblSlipCode.Text)
        Catch ex As Exception

        End Try
        LastSlipNo = lblSlipCode.Text
    End Sub

End Class
