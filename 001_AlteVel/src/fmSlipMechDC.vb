' Maintains sales-deduction slips, which are rows of the [판매공제] table, for one chosen date. The
' day list grid shows that date's slips, and clicking or moving to a row copies it into the edit
' fields. Save and Delete turn those fields into a T-SQL script that is run through RunQryInsert.
' Whether Save inserts or updates depends on lblSlipCode: an empty code means a new slip, and a
' filled code means the loaded slip. Changing dtSlipDate refills the grid and loads its first row,
' and SlipInit clears the fields between these steps.
Option Explicit On

Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Collections
Imports C1.C1Excel


Public Class fmSlipMechDC

    ''' <summary>
    ''' Text of the input control at the moment it got focus. InputControl_Validating compares
    ''' against it so the client lookup runs only when the name really changed, and puts it back
    ''' when the lookup returns nothing.
    ''' </summary>
    Private StartEditValue As String = ""
    ''' <summary>
    ''' DayListHeight holds the height of gbDayList as measured in Form_Load. While
    ''' DayListHeightIsBig is True, btnExit_Click restores that height instead of closing the form.
    ''' </summary>
    Private DayListHeightIsBig As Boolean = False
    Private DayListHeight As Integer

    ''' <summary>
    ''' Trims the client code and memo in place, then passes only when a client code is present.
    ''' Otherwise it warns and sends focus to the client name box, where typing a name starts the
    ''' lookup. The memo is trimmed but may stay empty.
    ''' </summary>
    Private Function InputDataOK() As Boolean
        Dim InputDataOK_Return As Boolean = True
        Dim GoOk As Boolean = False

        InputDataOK_Return = False


        '-----------------------------------------------------------------

        lblClientCode.Text = Trim(lblClientCode.Text)
        txtSlipMemo1.Text = Trim(txtSlipMemo1.Text)

        If lblClientCode.Text = "" Then
            MessageBox.Show("거래처가 선택되지 않았습니다.")
            txtClientName.Focus()
        Else
            InputDataOK_Return = True
        End If

        Return InputDataOK_Return
    End Function

    '여기에서 전표 삭제를 수행 한다.
    Private Function DeleteSlip() As Boolean
        ' Runs the delete script for the slip in lblSlipCode and returns True only when
        ' RunQryInsert returns 0. A result of -1 gives False with no message here, and any other
        ' value shows a stop message. An exception is shown and also gives False, and
        ' btnDelete_Click then reports the failure.
        Dim DeleteSlip_RET As Boolean = False
        Dim DeleteSlipNo As String = ""

        Dim SqlDeleteSlip As String = ""


        '삭제 sql 만들기
        SqlDeleteSlip = MakeSqlDelete()


        Debug.Print(SqlDeleteSlip)

        Try

            Select Case RunQryInsert(SqlDeleteSlip)

                Case -1 '오류

                Case 0  '성공


                    DeleteSlip_RET = True

                Case Else
                    MessageBox.Show("오류에 의해 처리가 중지되었습니다.")

            End Select

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

        Return DeleteSlip_RET
    End Function

    ''' <summary>
    ''' Builds the insert or update script for st and runs it, returning True only on a 0 result.
    ''' Other results are handled as in DeleteSlip. For an update, the script is built before the
    ''' confirmation prompt, so a cancelled update just discards it.
    ''' </summary>
    Private Function SaveSlip(ByVal st As EnumSaveType) As Boolean

        Dim SaveSlip_RET As Boolean = False
        Dim SaveRoop As Integer = 1


        Dim sqlString As String = ""

        '전표 시작
        Select Case st
            Case EnumSaveType.TypeNewSave       '신규저장
                sqlString = MakeSqlNew()
            Case EnumSaveType.TypeUpdateSave    '수정저장
                sqlString = MakeSqlUpdate()
        End Select

        Debug.Print(sqlString)

        '작업이 수정저장인 경우 무조건 재확인
        If st = EnumSaveType.TypeUpdateSave Then
            ' Button2, which is Cancel, is the default, so pressing Enter at this prompt cancels
            ' the update.
            If MessageBox.Show("현재 전표를 수정 저장하시겠습니까?" & vbCrLf & vbCrLf & "수정사항은 복구되지 않습니다.", "업데이트 확인", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Cancel Then
                Return SaveSlip_RET
            End If
        End If


        Try

            Select Case RunQryInsert(sqlString)

                Case -1 '오류

                Case 0  '성공

                    SaveSlip_RET = True

                    ' btnSave_Click writes ReciveValue1 into the history entry as the slip number.
                    Debug.Print(ReciveValue1)


                Case Else
                    MessageBox.Show("오류에 의해 처리가 중지되었습니다.")

            End Select

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

        Return SaveSlip_RET
    End Function


    ''' <summary>
    ''' Enter in any of the five input controls is swallowed and moves focus to the next tab stop,
    ''' so the user can move field to field from the keyboard. Leaving the client name box this way
    ''' raises its Validating event, which is where the client lookup happens.
    ''' </summary>
    Private Sub txtClientName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtClientName.KeyPress, cbo공제종류.KeyPress, dtSlipDate.KeyPress, txt공제금액.KeyPress, txtSlipMemo1.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            e.Handled = True
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If


    End Sub

    ''' <summary>
    ''' Records the control's text on entry for InputControl_Validating. The type check is an exact
    ''' match, so a control derived from TextBox or ComboBox records nothing here.
    ''' </summary>
    Private Sub InputControl_Enter(sender As Object, e As EventArgs) Handles txtClientName.Enter, cbo공제종류.Enter, txt공제금액.Enter, txtSlipMemo1.Enter
        Dim tp As Type = sender.GetType

        If tp = GetType(TextBox) Then
            StartEditValue = DirectCast(sender, TextBox).Text.ToString
        ElseIf tp = GetType(ComboBox) Then
            StartEditValue = DirectCast(sender, ComboBox).Text.ToString
        ElseIf tp = GetType(C1.Win.C1Input.C1TextBox) Then
            StartEditValue = DirectCast(sender, C1.Win.C1Input.C1TextBox).Text.ToString
        End If

    End Sub
    ''' <summary>
    ''' Only the client name box does real work. If its trimmed text differs from the entry value,
    ''' an empty name clears the whole slip; any other name goes in SendValue1 to the modal client
    ''' search dialog. An empty ReciveValue1 afterwards counts as no selection and restores the old
    ''' text. Otherwise ReciveValue2 becomes the name and ReciveValue1 the code. The memo case exits
    ''' early, and combo and C1 boxes only refresh StartEditValue. Lookup exceptions are ignored and
    ''' e.Cancel is never set, so focus always moves on.
    ''' </summary>
    Private Sub InputControl_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtClientName.Validating, cbo공제종류.Validating, txt공제금액.Validating, txtSlipMemo1.Validating

        Dim tp As Type = sender.GetType

        If tp = GetType(TextBox) Then
            Select Case DirectCast(sender, TextBox).Name.ToString
                Case "txtClientName"
                    If StartEditValue = txtClientName.Text.Trim Then Exit Sub

                    If txtClientName.Text.Trim = "" Then
                        SlipInit()
                        Exit Sub
                    End If
                    Call InitReciveValue()

                    Try
                        '작업 수행
                        SendValue1 = txtClientName.Text.Trim
                        My.Forms.fmSlipFindClientMech.ShowDialog()

                        If ReciveValue1 = "" Then
                            txtClientName.Text = StartEditValue
                        Else
                            txtClientName.Text = ReciveValue2
                            lblClientCode.Text = ReciveValue1
                            ReloadMisuMiju(ReciveValue1)

                        End If

                    Catch ex As Exception
                    End Try
                Case "txtSlipMemo1"
                    If StartEditValue = txtSlipMemo1.Text.Trim Then Exit Sub
            End Select

        ElseIf tp = GetType(ComboBox) Then
            StartEditValue = DirectCast(sender, ComboBox).Text.ToString
        ElseIf tp = GetType(C1.Win.C1Input.C1TextBox) Then
            StartEditValue = DirectCast(sender, C1.Win.C1Input.C1TextBox).Text.ToString
        End If

    End Sub

    ''' <summary>
    ''' Acts on the shared formSend values. A non-empty formSendKey starts a new slip for that
    ''' client. Otherwise a non-empty formSendSlipNo jumps to that slip's date and row. All five
    ''' values are cleared at the end, so a later call does not repeat the request.
    ''' </summary>
    Public Sub MenuCalled(sender As System.Object, e As System.EventArgs)

        If formSendKey <> "" Then
            btnNew_Click(sender, e)
            lblClientCode.Text = formSendKey
            txtClientName.Text = formSendName
            txtClientName.Focus()
            ' Focusing the name box first sets StartEditValue to the name just placed there.
            ' Moving on then finds the text unchanged in Validating, so no lookup dialog opens.
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)

        ElseIf formSendSlipNo <> "" Then

            ' A new date raises ValueChanged and refills the list before the search below. If the
            ' date already matches, the list is not refilled.
            dtSlipDate.Value = CDate(formSendSlipDate)
            ' The search starts at row 1, below the header, and looks for an exact, case-sensitive
            ' match in the 전표번호 column, wrapping around. When no row matches, Row becomes -1 and
            ' fGridDayList_Click ignores it.
            fGridDayList.Row = fGridDayList.FindRow(formSendSlipNo, 1, fGridDayList.Cols("전표번호").Index, True, True, True)
            fGridDayList_Click(sender, e)

        End If

        formSendKey = ""
        formSendName = ""
        formSendSlipDate = ""
        formSendSlipNo = ""
        formSendSlipSubKey = ""

    End Sub


    ''' <summary>
    ''' F3 starts a new slip. F5 saves and F9 deletes, each only while its button is enabled. F11
    ''' loads the current grid row. Alt with Left, Right, Up, Down or Home moves the date by a day
    ''' or a month, or back to today. Those keys focus the grid first, which raises Validating on
    ''' the control being left before the list reloads.
    ''' </summary>
    Private Sub fmSlipMech_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            ' In And, a Boolean acts as -1 when True and 0 when False, so Keys.F11 And e.Control
            ' equals F11 only while Ctrl is held. Because this case comes first, Ctrl+F11 does
            ' nothing and plain F11 falls to its own case below. The Alt cases rely on the same
            ' rule.
            Case Keys.F11 And e.Control
            Case Keys.F2
                Exit Sub
            Case Keys.F3
                btnNew_Click(sender, e)
            Case Keys.F5
                If btnSave.Enabled = False Then Exit Sub
                btnSave_Click(sender, e)
            Case Keys.F9
                If btnDelete.Enabled = False Then Exit Sub
                btnDelete_Click(sender, e)
            Case Keys.F11

                fGridDayList.Focus()
                fGridDayList_Click(sender, e)

            Case Keys.F12
                Exit Sub

            Case Keys.Left And e.Alt '이전 작업 일자
                e.Handled = True
                fGridDayList.Focus()
                btnPrevDay_Click(sender, e)
            Case Keys.Right And e.Alt '다음 작업 일자
                e.Handled = True
                fGridDayList.Focus()
                btnNextDay_Click(sender, e)
            Case Keys.Up And e.Alt '이전달  btnPrevMonth
                e.Handled = True
                fGridDayList.Focus()
                btnPrevMonth_Click(sender, e)
            Case Keys.Down And e.Alt '다음달  btnNextMonth
                e.Handled = True
                fGridDayList.Focus()
                btnNextMonth_Click(sender, e)

            Case Keys.Home And e.Alt '오늘   btnToDay
                e.Handled = True
                fGridDayList.Focus()
                btnToDay_Click(sender, e)

            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Requires the deposit-slip add permission even though this is a deduction slip. Clearing the
    ''' fields empties lblSlipCode, so the next Save takes the insert path.
    ''' </summary>
    Private Sub btnNew_Click(sender As System.Object, e As System.EventArgs) Handles btnNew.Click

        If UserPermission.P_SLIP_입금_ADD = False Then
            MessageBox.Show("매출관련 공제 이므로" & vbCrLf & "입금전표 추가 권한이 필요합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        SlipInit()
        txtClientName.Focus()
    End Sub

    ''' <summary>
    ''' Focusing the button first makes the control being left run its Validating handler. A typed
    ''' client name is therefore resolved through the lookup before InputDataOK checks the code.
    ''' </summary>
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        btnSave.Focus()
        If Not InputDataOK() Then Exit Sub

        '업데이트 인지 확인
        If lblSlipCode.Text.Trim <> "" Then

            '수정 권한 확인
            If UserPermission.P_SLIP_입금_MOD = False Then
                MessageBox.Show("권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' Update path, which needs the modify permission. Logging failures are swallowed, so a
            ' saved slip is never reported as failed because of the history entry.
            If SaveSlip(EnumSaveType.TypeUpdateSave) Then
                '로그 시작
                Try
                    Add_Emp_His(Uid, "매출공제_수정", "판매공제", "전표번호 ( " & ReciveValue1 & " ) 수정 성공", ReciveValue1)
                Catch ex As Exception
                End Try

                ' The reload puts row 1 into the fields and SlipInit clears them again. After a
                ' save, the list shows the updated day and the form is empty for the next entry.
                ReloadDailyLIst()

                SlipInit()
                txtClientName.Focus()
            End If

        Else
            '신규 전표 저장 루틴
1:
            If UserPermission.P_SLIP_입금_ADD = False  Then
                MessageBox.Show("권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' Insert path, which needs the add permission. The new number comes from MakeSqlNew,
            ' and ReciveValue1 is logged as the slip number.
            If SaveSlip(EnumSaveType.TypeNewSave) Then
                Try
                    Add_Emp_His(Uid, "매출공제_추가", "판매공제", "전표번호 ( " & ReciveValue1 & " ) 추가 성공", ReciveValue1)
                Catch ex As Exception
                End Try

                ReloadDailyLIst()

                SlipInit()
                txtClientName.Focus()
            End If
        End If
    End Sub

    Private Sub btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click
        If UserPermission.P_SLIP_입금_DEL = False Then
            MessageBox.Show("권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If


        btnDelete.Focus()
        If lblSlipCode.Text = "" Then
            MessageBox.Show("삭제할 전표가 선택되지 않았습니다.", "전표 선택 오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If lblSlipCode.Text = "" Then Exit Sub
        ' Cancel is the default button here, so Enter does not delete.
        If MessageBox.Show("전표번호 :  " & lblSlipCode.Text & " 를 삭제 하시겠습니까?" & vbCrLf & vbCrLf & "주 의 : 삭제 후에는 복구 되지 않습니다.!!!" & vbCrLf & vbCrLf & "주 의 : 삭제시 미수금의 변동있습니다!!!", "경고: 삭제 확인", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK Then
            If DeleteSlip() Then

                '로그 시작
                Try
                    Add_Emp_His(Uid, "매출공제_삭제", "판매공제", "전표번호 ( " & ReciveValue1 & " ) 삭제 성공", ReciveValue1)
                Catch ex As Exception
                End Try

                ' The fields are cleared before the list is refilled, the reverse of the save
                ' path. When the day still has slips, the first one ends up loaded in the fields.
                SlipInit()
                ReloadDailyLIst()
                txtClientName.Focus()
                MessageBox.Show("삭제가 성공하였습니다.", "확인", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Else

                MessageBox.Show("삭제가 실패하였습니다. 관리자에게 문의하세요.", "오류", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If
        Else

            '상이한 키가 입력되어 작업 취소
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Works as a two-step close. When the day list is enlarged, the first press only shrinks
    ''' gbDayList back to its load-time height; otherwise the form is disposed.
    ''' </summary>
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click

        '일리스트가 커진상태 이면...작아지게 한다..

        If DayListHeightIsBig Then
            gbDayList.Height = DayListHeight
            DayListHeightIsBig = False
        Else
            Me.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Row 0 is the header and -1 means no row, so both are ignored.
    ''' </summary>
    Private Sub fGridDayList_Click(sender As Object, e As EventArgs) Handles fGridDayList.Click
        If fGridDayList.Row < 1 Then Exit Sub

        ReloadSlipData(fGridDayList.Row)

    End Sub

    ''' <summary>
    ''' Every date change refills the list for the new day. This includes the picker, the day and
    ''' month buttons, MenuCalled and the Alt keys.
    ''' </summary>
    Private Sub dtSlipDate_ValueChanged(sender As Object, e As EventArgs) Handles dtSlipDate.ValueChanged
        ReloadDailyLIst()
    End Sub

    Private Sub btnPrevMonth_Click(sender As System.Object, e As System.EventArgs) Handles btnPrevMonth.Click
        ' AddMonths clamps to the last day of the target month, so the 31st stepping back into a
        ' 30-day month lands on the 30th.
        dtSlipDate.Value = dtSlipDate.Value.AddMonths(-1)
    End Sub

    Private Sub btnPrevDay_Click(sender As System.Object, e As System.EventArgs) Handles btnPrevDay.Click
        dtSlipDate.Value = dtSlipDate.Value.AddDays(-1)
    End Sub

    Private Sub btnToDay_Click(sender As System.Object, e As System.EventArgs) Handles btnToDay.Click
        ' Now() carries the time of day, but ReloadDailyLIst formats the date down to yyyy-MM-dd,
        ' so only the day matters.
        dtSlipDate.Value = Now()
    End Sub


    Private Sub btnNextDay_Click(sender As System.Object, e As System.EventArgs) Handles btnNextDay.Click
        dtSlipDate.Value = dtSlipDate.Value.AddDays(1)
    End Sub

    Private Sub btnNextMonth_Click(sender As System.Object, e As System.EventArgs) Handles btnNextMonth.Click
        dtSlipDate.Value = dtSlipDate.Value.AddMonths(+1)
    End Sub
    ''' <summary>
    ''' Clears the fields, then loads the new row only when both the old and the new range are
    ''' valid. Moving from no selection leaves the fields blank. A column change within the same row
    ''' reloads that row.
    ''' </summary>
    Private Sub fGridDayList_AfterRowColChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fGridDayList.AfterRowColChange
        Try
            SlipInit()
            If e.OldRange.IsValid AndAlso e.NewRange.IsValid Then
                Call ReloadSlipData(e.NewRange.r1)
            End If

        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Puts the form into the new-slip state. The empty lblSlipCode selects the insert path in
    ''' btnSave_Click. Setting SelectedIndex to 0 needs ComboSetup to have added at least one item.
    ''' The empty code also reaches lblSlipCode_TextChanged, which ignores it.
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

    Private Sub Form_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' The grid font name and size come from the registry, defaulting to 굴림 at size 9.
        fGridDayList.Font = New Font(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_DETAIL_GRID_FONTNAME", "굴림"), CType(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_DETAIL_GRID_FONTSIZE", CStr(9)), Single))

        '-------- Veltafen DB 연결 ---- 자동으로 됨...

        매출공제일리스트TableAdapter.ClearBeforeFill = True
        매출공제일리스트TableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString


        ' The combo must be filled before ReloadDailyLIst, because that method ends in SlipInit or
        ' ReloadSlipHeader, and both set the combo's selection.
        ComboSetup()

        ReloadDailyLIst()
        fGridDayList.BringToFront()

        DayListHeightIsBig = False
        ' Stores the load-time height that btnExit_Click restores.
        DayListHeight = gbDayList.Height
    End Sub





    ''' <summary>
    ''' Fills the 매출공제일리스트 table for the picker's date. The date is cut to its day part and turned
    ''' back into a DateTime at midnight. More than one row means the grid has data below its
    ''' header, so the first slip is loaded; otherwise the fields are cleared. Errors only go to
    ''' debug output.
    ''' </summary>
    Private Sub ReloadDailyLIst()
        Try
            매출공제일리스트TableAdapter.Fill(VeltafenDBDataSet.매출공제일리스트, CDate(Format(dtSlipDate.Value, "yyyy-MM-dd").ToString))

            fGridDayList.AutoResize = True
            fGridDayList.AutoSizeCols()

            If fGridDayList.Rows.Count > 1 Then

                '첫번째 행의 전표를 읽어 들인다
                Call ReloadSlipData(1)
            Else
                SlipInit()
            End If


        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the fields before copying, so cells that fail to copy do not keep values from the
    ''' previously shown slip.
    ''' </summary>
    Private Sub ReloadSlipData(ByVal RowNum As Integer)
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
    ''' Copies the grid row into the edit fields by column name, turning DBNull into an empty string
    ''' or 0. Setting lblSlipCode first raises lblSlipCode_TextChanged, which writes the
    ''' read-history entry. The deduction kind is chosen by rebuilding the same ID:name text that
    ''' ComboSetup adds. An exception stops the rest of the copy silently.
    ''' </summary>
    Private Sub ReloadSlipHeader(ByVal RowNum As Integer)

        Try

            '전표번호
            lblSlipCode.Text = IIf(IsDBNull(fGridDayList(RowNum, "전표번호")), "", fGridDayList(RowNum, "전표번호"))
            txtClientName.Text = IIf(IsDBNull(fGridDayList(RowNum, "업체명")), "", fGridDayList(RowNum, "업체명"))
            lblClientCode.Text = IIf(IsDBNull(fGridDayList(RowNum, "업체코드")), "", fGridDayList(RowNum, "업체코드"))
            txtSlipMemo1.Text = IIf(IsDBNull(fGridDayList(RowNum, "비고")), "", fGridDayList(RowNum, "비고"))
            cbo공제종류.SelectedItem = fGridDayList(RowNum, "공제종류ID") + ":" + fGridDayList(RowNum, "공제종류")
            txt공제금액.Value = IIf(IsDBNull(fGridDayList(RowNum, "공제액")), 0, fGridDayList(RowNum, "공제액"))

            ReloadMisuMiju(fGridDayList(RowNum, "매출처코드"))
        Catch ex As Exception

        End Try

    End Sub


    Private Sub ReloadSlipDetail(ByVal SlipNo As String)
    End Sub


    '새 전표 번호를 생성해주는 쿼리를 만든다
    Private Function MakeSqlNew() As String

        ' Builds one script that works out the next slip number for the slip month, inserts the
        ' row under it and selects the number as the script's last result.
        Dim sqlString As String = ""
        Dim ReturnSql As String = ""

        Try

            sqlString += "-- 변수 선언 시작                                                  " & vbCrLf
            sqlString += "DECLARE @NEW_SLIP_NO     NVARCHAR(50)                              " & vbCrLf
            sqlString += "-- 변수 선언 끝                                                    " & vbCrLf

            ' 새로운 전표 NO 생성
            sqlString += "SELECT                                                             " & vbCrLf
            ' T-SQL evaluates + from left to right. The yyMM text plus the three-digit sequence is
            ' joined as a string, and adding 1 then converts the whole string to an integer. For
            ' example, yyMM with sequence 017 gives yyMM017 + 1 = yyMM018. With no slip yet that
            ' month, MAX returns NULL, ISNULL supplies 000 and the result is yyMM001.
            sqlString += "    @NEW_SLIP_NO = '" & Format(dtSlipDate.Value, "yy") & Format(dtSlipDate.Value, "MM") & "' + B.최종발행순번 + 1 --) AS 신규발행순번              " & vbCrLf
            sqlString += "FROM                                                               " & vbCrLf
            sqlString += "(                                                                  " & vbCrLf
            sqlString += "	SELECT                                                            " & vbCrLf
            sqlString += "		ISNULL(RIGHT(A.최종전표번호,3),'000') AS 최종발행순번         " & vbCrLf
            sqlString += "	FROM                                                              " & vbCrLf
            sqlString += "		(                                                             " & vbCrLf
            sqlString += "		SELECT MAX([공제 NO]) 최종전표번호                             " & vbCrLf
            sqlString += "		FROM   [판매공제]                                             " & vbCrLf
            ' Compares strings, so only numbers from 'd' + yyMM + 000 to 'd' + yyMM + 999 count
            ' toward that month's maximum.
            sqlString += "		WHERE  [공제 NO] >= 'd" & Format(dtSlipDate.Value, "yy") & Format(dtSlipDate.Value, "MM") & "000'" & vbCrLf
            sqlString += "		       AND                                                    " & vbCrLf
            sqlString += "		       [공제 NO] <= 'd" & Format(dtSlipDate.Value, "yy") & Format(dtSlipDate.Value, "MM") & "999'" & vbCrLf
            sqlString += "		) AS A                                                        " & vbCrLf
            sqlString += ") AS B;                                                            " & vbCrLf
            ' The arithmetic above yields only digits, so the leading 'd' is added afterwards to
            ' match the stored format.
            sqlString += "SET @NEW_SLIP_NO = 'd' + @NEW_SLIP_NO                              " & vbCrLf
            '새로운 전표 번호 생성 종료
            sqlString += "-- 새 전표 번호 만들기 끝...                                       " & vbCrLf

            sqlString += "INSERT INTO [판매공제]                                             " & vbCrLf
            sqlString += "(                                                                  " & vbCrLf
            sqlString += "	 [공제 NO]      -- 전표번호                                       " & vbCrLf
            sqlString += "	,[일자]                                                           " & vbCrLf
            sqlString += "	,[매출처코드]                                                     " & vbCrLf
            sqlString += "	,[종류ID]       -- 공제코드                                       " & vbCrLf
            sqlString += "	,[공제액]                                                         " & vbCrLf
            sqlString += "	,[비고]                                                           " & vbCrLf
            sqlString += ")                                                                  " & vbCrLf
            sqlString += "    Values                                                         " & vbCrLf
            sqlString += "(                                                                  " & vbCrLf

            sqlString += "   @NEW_SLIP_NO                                       -- 전표번호              " & vbCrLf
            sqlString += ",'" & Format(dtSlipDate.Value, "yyyy-MM-dd") & "'     -- 공제일                " & vbCrLf
            ' Doubling single quotes keeps a name that contains an apostrophe inside the string
            ' literal.
            sqlString += ",'" & lblClientCode.Text.Trim.Replace("'", "''") & "'                    -- 매출처 - 입금처 코드  " & vbCrLf
            ' Takes the first character of the combo item's ID:name text. For example, an item
            ' 3:name stores '3' in [종류ID].
            sqlString += ",'" & Strings.Left(CStr(cbo공제종류.SelectedItem), 1) & "' -- 공제종류코드  " & vbCrLf
            ' The amount is placed without quotes, so it goes into the script as a numeric
            ' literal.
            sqlString += ", " & txt공제금액.Value & "                           -- 공제액                " & vbCrLf
            sqlString += ",'" & txtSlipMemo1.Text.Trim.Replace("'", "''") & "'                     -- 전표 비고             " & vbCrLf
            sqlString += ");                                                                            " & vbCrLf


            sqlString += "    /* --================================================ */                  " & vbCrLf
            sqlString += "SELECT @NEW_SLIP_NO;                                           " & vbCrLf

            ReturnSql = sqlString

        Catch ex As Exception
            Debug.Print(ex.Message)
            ReturnSql = ""
        End Try

        Debug.Print(sqlString)

        Return ReturnSql
    End Function

    '수정 존재 하는 전표에 대해서만 하는 작업
    Private Function MakeSqlUpdate() As String

        ' Updates the client, kind, amount and memo of the slip in lblSlipCode. The slip number
        ' and [일자] are left unchanged. Changing dtSlipDate reloads the list and replaces the
        ' fields rather than moving the slip.
        Dim sqlString As String = ""
        Dim ReturnSql As String = ""

        Try
            sqlString = ""

            sqlString += "-- 변수 선언 시작                                                  " & vbCrLf
            sqlString += "DECLARE @UPDATE_SLIP_NO  NVARCHAR(50)                              " & vbCrLf
            sqlString += "-- 변수 선언 끝                                                                           " & vbCrLf

            sqlString += "SET @UPDATE_SLIP_NO = '" & lblSlipCode.Text.Trim.Replace("'", "''") & "'                                     " & vbCrLf
            sqlString += "-- 전표 번호 만들기 끝...                                                                 " & vbCrLf

            sqlString += "UPDATE [판매공제]                                                                         " & vbCrLf
            sqlString += "SET                                                                                       " & vbCrLf
            sqlString += "  [매출처코드]         = '" & lblClientCode.Text.Trim.Replace("'", "''") & "'                                 " & vbCrLf
            sqlString += "	,[종류ID]             = '" & Strings.Left(CStr(cbo공제종류.SelectedItem), 1) & "' -- 공제종류코드  " & vbCrLf
            sqlString += "	,[공제액]             =  " & txt공제금액.Value & "                                        -- 공제액        " & vbCrLf
            sqlString += "	,[비고]               = '" & txtSlipMemo1.Text.Trim.Replace("'", "''") & "'                                  " & vbCrLf
            sqlString += "WHERE                                                                                     " & vbCrLf
            sqlString += "    [공제 NO]          = @UPDATE_SLIP_NO                                                  " & vbCrLf

            sqlString += "SELECT @UPDATE_SLIP_NO;                                           " & vbCrLf

            ReturnSql = sqlString

        Catch ex As Exception
            Debug.Print(ex.Message)
            ReturnSql = ""
        End Try

        Debug.Print(sqlString)

        Return ReturnSql

    End Function

    Private Function MakeSqlDelete() As String

        ' Deletes the row whose [공제 NO] equals lblSlipCode, then selects that number as the
        ' script's last result.
        Dim sqlString As String = ""
        Dim ReturnSql As String = ""

        Try
            sqlString += "-- 변수 선언 시작                                                  " & vbCrLf
            sqlString += "-- 변수 선언 시작                                                  " & vbCrLf
            sqlString += "DECLARE @DELETE_SLIP_NO  NVARCHAR(50)                              " & vbCrLf
            sqlString += "-- 변수 선언 끝                                                    " & vbCrLf

            sqlString += "SET @DELETE_SLIP_NO = '" & lblSlipCode.Text.Trim.Replace("'", "''") & "'              " & vbCrLf
            sqlString += "-- 전표 번호 만들기 끝...                                          " & vbCrLf

            sqlString += "DELETE FROM [판매공제]  WHERE [공제 NO]  = @DELETE_SLIP_NO         " & vbCrLf
            sqlString += "-------------------------------------------------------------------" & vbCrLf
            sqlString += "---------------삭제 끝 - 삭제 쿼리 끝...     ----------------------" & vbCrLf

            sqlString += "SELECT @DELETE_SLIP_NO;                                           " & vbCrLf

            ReturnSql = sqlString

        Catch ex As Exception
            Debug.Print(ex.Message)
            ReturnSql = ""
        End Try

        Debug.Print(sqlString)

        Return ReturnSql

    End Function

    ''' <summary>
    ''' Loads the deduction kinds in ID order as ID:name items. ReloadSlipHeader rebuilds the same
    ''' text to select an item, and the SQL builders take its first character as the ID. Items are
    ''' added without clearing the list, so each call appends another full set. A result of 1 is the
    ''' only case that reads rows, and every case closes the shared OleRdr.
    ''' </summary>
    Private Sub ComboSetup()
        Dim sqlstring As String
        Dim TmpSortList As New SortedList
        sqlstring = ""
        sqlstring += "SELECT                           " & vbCrLf
        sqlstring += "    [종류ID] , 공제종류          " & vbCrLf
        sqlstring += "FROM                             " & vbCrLf
        sqlstring += "    판매공제코드 AS 매출공제코드 " & vbCrLf
        sqlstring += "ORDER BY [종류ID]                " & vbCrLf

        Try
            Select Case RunQrySelect(sqlstring, OleRdr)
                Case 0
                    OleRdr.Close()
                Case 1
                    While (OleRdr.Read = True)

                        cbo공제종류.Items.Add(OleRdr.Item("종류ID") & ":" & OleRdr.Item("공제종류"))

                    End While
                    OleRdr.Close()
                Case -1
                    OleRdr.Close()
                Case Else
                    OleRdr.Close()
            End Select

        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtClientName_GotFocus(sender As Object, e As EventArgs) Handles txtClientName.GotFocus, txtSlipMemo1.GotFocus
        txtBoxGotFocusColor(sender, e)
    End Sub
    Private Sub txtClientName_LostFocus(sender As Object, e As EventArgs) Handles txtClientName.LostFocus, txtSlipMemo1.LostFocus
        txtBoxLostFocusColor(sender, e)
    End Sub


    ''' <summary>
    ''' Number of the last slip logged as read. SlipInit empties lblSlipCode without resetting this
    ''' field, so a clear followed by a reload of the same slip writes no second entry. Only a
    ''' different slip is logged.
    ''' </summary>
    Private LastSlipNo As String = ""
    Private Sub lblSlipCode_TextChanged(sender As Object, e As EventArgs) Handles lblSlipCode.TextChanged
        If lblSlipCode.Text = "" Then Exit Sub
        '바로 직전 전표 번호와 같으면 취소
        If LastSlipNo = lblSlipCode.Text Then Exit Sub

        Try
            Add_Emp_His(Uid, "매출공제전표_읽음", "매출공제", "전표번호 ( " & lblSlipCode.Text & " ) 읽기 성공", lblSlipCode.Text)
        Catch ex As Exception
        End Try


        LastSlipNo = lblSlipCode.Text

    End Sub

End Class
