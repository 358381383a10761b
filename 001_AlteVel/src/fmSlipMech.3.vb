' Handles keyboard navigation, editing and validation for the slip form's item grid (fGrid), the
' client and site search boxes, and the form-wide shortcut keys. Editing the item-name column
' calls mFindGdsValidateEdit, which returns its pick through the shared ReciveValue fields; the
' row is then filled, its subtotal recomputed, and the slip subtotal, VAT and grand total
' refreshed. The text boxes save their text in StartEditValue on focus. Their Validating handlers
' compare against it and open a search dialog, passing the query in SendValue1 and reading
' ReciveValue1/2 back. MenuCalled and PrtSlip consume shared formSend/SendValue fields set
' elsewhere, then clear them.
Imports System.Diagnostics.Debug

Partial Public Class fmSlipMech
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Enter moves right to the next editable column and relies on an IndexOutOfRangeException,
    ''' from either the Col assignment or the Cols lookup, to detect running past the last column
    ''' and wrap to the item-name column.
    ''' </summary>
    Private Sub fGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fGrid.KeyDown
        Print("fGrid_KeyDown")
        Dim idx&

        Select Case e.KeyCode
            Case Keys.Enter
                ' Suppressing the key press keeps the grid from also handling Enter, so only this
                ' navigation runs.
                e.SuppressKeyPress = True

                Try
                    Do
                        With fGrid
                            .Col = .Col + 1
                        End With
                    Loop Until fGrid.Cols(fGrid.Col).AllowEditing

                Catch eIdx As IndexOutOfRangeException
                    ' A row without an item code is not left; focus returns to its item-name
                    ' column so an item must be chosen first.
                    If IsNothing(fGrid.Item(fGrid.Row, "품목코드")) Then
                        fGrid.Col = fGrid.Cols("품명").Index
                    Else
                        Try
                            With fGrid
                                .Row = .Row + 1
                            End With

                        Catch eIdx2 As IndexOutOfRangeException
                            ' Moving below the last row throws, so a blank row is appended,
                            ' selected and renumbered.
                            fGrid.Rows.Add()
                            fGrid.Row = fGrid.Rows.Count - 1
                            Call GridNumbering(fGrid)
                        End Try
                        fGrid.Col = fGrid.Cols("품명").Index
                    End If
                Catch ex As Exception

                End Try
            Case Keys.Delete
                If MessageBox.Show("현재 선택된 줄을 삭제 하시겠습니까?", "선택줄 삭제확인", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.OK Then
                    ' A single-row selection removes the current row; otherwise r2 - (r1 - 1) rows
                    ' are removed from r1, e.g. r1 = 3, r2 = 5 removes rows 3, 4 and 5.
                    If fGrid.Selection.r1 = fGrid.Selection.r2 Then
                        fGrid.Rows.Remove(fGrid.Row)
                    Else
                        fGrid.Rows.RemoveRange(fGrid.Selection.r1, fGrid.Selection.r2 - (fGrid.Selection.r1 - 1))
                    End If
                    ' At least one row is kept after row 0, which the other handlers treat as
                    ' non-data by exiting when Row < 1, and that row is initialised again.
                    If fGrid.Rows.Count < 2 Then
                        fGrid.Rows.Count = 2
                        Call InitSlipGridRow(fGrid, fGrid.Rows.Count - 1)
                    End If

                    Call GridNumbering(fGrid)
                    e.Handled = True

                    fGrid.Col = fGrid.Cols("품명").Index


                    'SUB TOTAL 금액 집계
                    c1lblSlipTotal.Value = CalcColSum(fGrid, fGrid.Cols("소계").Index)

                    'Grand Total. VAT포함 집계
                    c1lblSlipGrandTotal.Value = c1lblSlipTotal.Value * 1.1
                    ' Tax is the grand total minus the subtotal, e.g. subtotal 10,000 gives grand
                    ' total 11,000 and tax 1,000.
                    c1lblSlipTax.Value = c1lblSlipGrandTotal.Value - (c1lblSlipTotal.Value)
                Else

                End If
            ' F12 recalls a price for this client and item through RemindPrice, but only with a
            ' client chosen, a data row selected and an item code present.
            Case Keys.F12
                e.Handled = True

                If lblClientCode.Text.Trim = "" Then
                    Print("F12 OK 1")
                    Exit Sub
                End If
                If fGrid.Row < 1 Then
                    Print("F12 OK 2")
                    Exit Sub
                End If

                If IsNothing(fGrid.Item(fGrid.Row, "품목코드")) Then
                    Print("F12 OK 3")
                    Exit Sub
                End If

                Call RemindPrice(enumSlipTypeCode.SLIP_TYPE_MECH, lblClientCode.Text, _
                                 txtClientName.Text.Trim, fGrid.Item(fGrid.Row, "품목코드"), _
                                 fGrid.Item(fGrid.Row, "품명"))

                ' An empty ReciveValue1 means no price was picked; otherwise CInt rounds the text,
                ' throws on non-numeric text, and focus moves to the internal-remark column.
                If ReciveValue1.Trim = "" Then Exit Sub
                fGrid.Item(fGrid.Row, "단가") = CInt(ReciveValue1)
                fGrid.Col = fGrid.Cols("내부비고").Index

            ' The case value is Keys.C only while Ctrl is held, since And with True (-1) keeps
            ' every bit and with False gives 0, so a plain C falls through to Case Else.
            Case Keys.C And e.Control = True
                If fGrid.Row < 1 Then Exit Sub

                ' Copies the current row's item code, not the selected cell.
                Call ClipboardSet(fGrid.Item(fGrid.Row, "품목코드"))
            Case Keys.V And e.Control = True
                If fGrid.Row < 1 Then Exit Sub
                ' Ctrl+V opens the item-name editor with the clipboard text and sends End so the
                ' caret sits after it; committing runs the lookup in fGrid_KeyDownEdit's sibling
                ' ValidateEdit.
                fGrid.Col = fGrid.Cols("품명").Index
                fGrid.StartEditing()
                fGrid.Editor.Text = ClipboardGet()
                SendKeys.Send("{END}")
            Case Else

                ' Any other key turns grid editing back on.
                fGrid.AllowEditing = True

        End Select
    End Sub

    ''' <summary>
    ''' While editing, Enter in the last column goes to the next row's item-name column, appending
    ''' and numbering a row when already on the last row; TopRow scrolls that row to the top.
    ''' </summary>
    Private Sub fGrid_KeyDownEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyEditEventArgs) Handles fGrid.KeyDownEdit
        Print("fGrid_KeyDownEdit")
        Select Case e.KeyCode
            Case Keys.Enter

                If fGrid.Row = fGrid.Rows.Count - 1 And fGrid.Col = fGrid.Cols.Count - 1 Then
                    fGrid.Rows.Add()
                    fGrid.Row = fGrid.Rows.Count - 1
                    Call GridNumbering(fGrid)

                    fGrid.TopRow = fGrid.Row

                    fGrid.Col = fGrid.Cols("품명").Index

                ElseIf fGrid.Row < fGrid.Rows.Count - 1 And fGrid.Col = fGrid.Cols.Count - 1 Then
                    fGrid.Row = fGrid.Row + 1
                    fGrid.TopRow = fGrid.Row
                    fGrid.Col = fGrid.Cols("품명").Index
                Else

                End If

        End Select
    End Sub

    ''' <summary>
    ''' Entering an item name before a client is chosen cancels the edit, clears the editor and
    ''' sends focus to the client box.
    ''' </summary>
    Private Sub fGrid_ValidateEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.ValidateEditEventArgs) Handles fGrid.ValidateEdit

        If e.Col = fGrid.Cols("품명").Index And lblClientCode.Text.Trim = "" Then
            e.Cancel = True
            fGrid.Editor.Text = ""
            fGrid.FinishEditing(True)
            txtClientName.Focus()
            MessageBox.Show("작업할 거래처를 먼저 선택하세요.", "거래처 선택오류", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else



            If e.Col = fGrid.Cols("품명").Index Then

                ' Unchanged item-name text skips the lookup as well as the total refresh below.
                If fGrid.Editor.Text.Equals(fGrid(e.Row, e.Col)) Then
                    Exit Sub
                End If


                ' Clearing the shared return fields first makes an empty ReciveValue1 mean that
                ' nothing was chosen.
                Call InitReciveValue()
                Call mFindGdsValidateEdit(sender, e, fGrid, StartEditValue, lblClientCode.Text)

                ' No item picked: the editor gets back the text captured at edit start and the
                ' edit is cancelled.
                If ReciveValue1 = "" Then
                    fGrid.Editor.Text = StartEditValue
                    e.Cancel = True
                Else
                    Call InitSlipGridRow(fGrid, e.Row)
                    fGrid.Item(fGrid.Row, "품목코드") = ReciveValue1
                    fGrid.Editor.Text = Trim(ReciveValue2)
                    fGrid.Item(fGrid.Row, "특징") = ReciveValueE
                    fGrid.Item(fGrid.Row, "up") = ReciveValue7
                    ' The base price from ReciveValue7 goes to "up", and the price after the
                    ' client's discount rate (0 when lblDcRate is blank) goes to both 기본할인단가 and
                    ' 단가.
                    fGrid.Item(fGrid.Row, "기본할인단가") = _
                    CalcDcRateToMoney(CDec(ReciveValue7), _
                                IIf(lblDcRate.Text = "", 0, lblDcRate.Text))

                    fGrid.Item(fGrid.Row, "단가") = _
                    CalcDcRateToMoney(CDec(ReciveValue7), _
                                IIf(lblDcRate.Text = "", 0, lblDcRate.Text))
                    GridNumbering(fGrid)

                End If

            End If

            ' The subtotal is recomputed for an edit in any column, so quantity and price changes
            ' also reach the totals.
            CalcGridRow(e.Row)


            '/* SUB TOTAL 금액 집계
            c1lblSlipTotal.Value = CalcColSum(fGrid, fGrid.Cols("소계").Index)

            'Grand Total. VAT포함 집계
            c1lblSlipGrandTotal.Value = c1lblSlipTotal.Value * 1.1
            c1lblSlipTax.Value = c1lblSlipGrandTotal.Value - (c1lblSlipTotal.Value)

        End If
    End Sub

    Private Sub CalcGridRow(ByVal r As Integer)
        '/* 선택줄 소계 재계산
        Try
            ' Quantity times unit price, e.g. 3 × 1,500 = 4,500; non-numeric text makes CDec
            ' throw, and the error is only printed, leaving the old subtotal.
            fGrid.Item(r, "소계") = CDec(fGrid.Item(r, "수량")) * CDec(fGrid.Item(r, "단가"))
        Catch ex As Exception
            Print(ex.Message)
        End Try
    End Sub
    '/*---------------------------------------------------
    '/* Title : txtGotFocus
    '/* Contents : 텍스트 박스 포커스 얻을때 색상 바꿔준다
    '/*---------------------------------------------------
    Private Sub txtClientName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClientName.GotFocus, _
                                                                                                   txtSlipMemo1.GotFocus, _
                                                                                                   txtProductionRequest.GotFocus, _
                                                                                                   txt현장명.GotFocus
        ' Shared by four text boxes; the Validating handlers use this saved text to skip unchanged
        ' entries and to restore it after a cancelled search.
        StartEditValue = CType(sender, TextBox).Text.ToString
        Call txtBoxGotFocusColor(sender, e)
    End Sub

    '/*----------------------------------------------------------
    '/* Title : txtClientName_Validating
    '/* Contents : 텍스트 박스 c1FidByPrefix 찾기
    '/*----------------------------------------------------------
    Private Sub txtClientName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtClientName.Validating
        ' Unchanged text does nothing, and a cleared client name resets the whole slip through
        ' SlipInit.
        If StartEditValue = txtClientName.Text.Trim Then Exit Sub
        If txtClientName.Text.Trim = "" Then
            Call SlipInit()
            Exit Sub
        End If

        Call InitReciveValue()
        Try
            SendValue1 = txtClientName.Text.Trim

            ' The dialog returns the client code, name, discount rate and logistics info in
            ' ReciveValue1, 2, 6 and F.
            fmSlipFindClientMech.ShowDialog()

            '/* 검색후 창닫을때 아무것도 반환되는 값이 없을때 원래값으로
            '/* Grid 값 바뀌나 확인
            If ReciveValue1 = "" Then
                txtClientName.Text = StartEditValue
                ' Client code, discount rate and logistics info are cleared only when no slip is
                ' loaded; with a loaded slip they keep their values.
                If lblSlipCode.Text = "" Then
                    lblClientCode.Text = ""
                    lblDcRate.Text = ""
                    lblLogisInfo.Text = ""
                End If
                txtClientName.Focus()
            Else
                txtClientName.Text = ReciveValue2
                lblClientCode.Text = ReciveValue1
                lblDcRate.Text = ReciveValue6
                lblLogisInfo.Text = ReciveValueF
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub txt현장명_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt현장명.Validating
        ' A site left unchanged or emptied returns at once, so txt현장ID keeps its last value.
        If StartEditValue = txt현장명.Text.Trim Then Exit Sub
        If txt현장명.Text.Trim = "" Then
            Exit Sub
        End If


        Call InitReciveValue()
        Try
            SendValue1 = txt현장명.Text.Trim
            fmFindSite.ShowDialog()

            '/* 검색후 창닫을때 아무것도 반환되는 값이 없을때 원래값으로
            '/* Grid 값 바뀌나 확인
            If ReciveValue1 = "" Then
                txt현장명.Text = StartEditValue

            Else
                txt현장명.Text = ReciveValue2
                txt현장ID.Text = ReciveValue1

            End If
        Catch ex As Exception

        End Try

    End Sub


    Private Sub txtClientName_ModifiedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClientName.ModifiedChanged, _
                                                                                                          txt현장명.ModifiedChanged, _
                                                                                                          txtSlipMemo1.ModifiedChanged, _
                                                                                                          txtProductionRequest.ModifiedChanged

    End Sub


    ''' <summary>
    ''' Called from other forms. formSendKey starts a new slip for that client; otherwise
    ''' formSendSlipNo opens that day's slip, then optionally selects a line by sub key or item
    ''' code.
    ''' </summary>
    Public Sub MenuCalled(ByVal sender As Object, ByVal e As System.EventArgs)
        If formSendKey <> "" Then
            Call btnNew_Click(sender, e)
            lblClientCode.Text = formSendKey
            txtClientName.Text = formSendName

            txtClientName.Focus()

            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        ElseIf formSendSlipNo <> "" Then
            dtSlipDate.Value = formSendSlipDate

            ' FindRow searches the slip-number column from row 1, and the click handler then loads
            ' the found slip into fGrid.
            fGridDayList.Row = fGridDayList.FindRow(formSendSlipNo, 1, fGridDayList.Cols("전표번호").Index, True, True, True)
            Call fGridDayList_Click(sender, e)

            If formSendSlipSubKey <> "" Then

                fGrid.Row = fGrid.FindRow(formSendSlipSubKey, 1, fGrid.Cols("subkey").Index, True, True, True)
                fGrid.Focus()
            ElseIf formSendSlipGdsCode <> "" Then

                fGrid.Row = fGrid.FindRow(formSendSlipGdsCode, 1, fGrid.Cols("품목코드").Index, True, True, True)
                fGrid.Focus()

            End If
        End If

        ' Every handoff field is cleared, whichever branch ran, so a later call cannot reuse stale
        ' values.
        formSendKey = ""
        formSendName = ""
        formSendSlipDate = ""
        formSendSlipNo = ""
        formSendSlipSubKey = ""
        formSendSlipGdsCode = ""
    End Sub

    Private Sub fmSlipMech_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only OK lets the close go ahead and disposes the form; Cancel keeps it open.
        If MessageBox.Show(Me.Text & " 입력창을 닫으시겠습니까?", "창 닫기 확인", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.OK Then
            e.Cancel = False
            Me.Dispose()

        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' F5, F7, F8 and F9 honour their buttons' Enabled state, so a shortcut cannot run a disabled
    ''' action.
    ''' </summary>
    Private Sub fmSlipMech_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode

            Case Keys.F3
                Call btnNew_Click(sender, e)
            Case Keys.F5
                If btnSave.Enabled = False Then Exit Sub
                Call btnSave_Click(sender, e)
            Case Keys.F6

                Call btnProductionRequestLoad_Click(sender, e)
            Case Keys.F7

                If btnSlipPrint.Enabled = False Then Exit Sub
                Call btnSlipPrint_Click(sender, e)

            Case Keys.F8
                If btnSlipMove.Enabled = False Then Exit Sub
                Call btnSlipMove_Click(sender, e)

            Case Keys.F9
                If btnDelete.Enabled = False Then Exit Sub
                Call btnDelete_Click(sender, e)

            ' Ctrl+F11 must come before plain F11, because the Keys.F11 case also matches with
            ' Ctrl held and Select Case takes the first match.
            Case Keys.F11 And e.Control = True
                Call lblOption_DoubleClick(sender, e) '/* 옵션열기

            Case Keys.F11

                Call fGridDayList.Focus()
                Call fGridDayList_Click(sender, e)

            Case Keys.F12
                ' F12 is left to fGrid_KeyDown, which uses it for price recall.
                Exit Sub
            Case Keys.Left And e.Alt = True

                e.Handled = True
                fGridDayList.Focus()
                Call btnPrevDay_Click(sender, e)

            Case Keys.Right And e.Alt = True
                e.Handled = True
                fGridDayList.Focus()
                Call btnNextDay_Click(sender, e)

            Case Keys.Up And e.Alt = True
                e.Handled = True
                fGridDayList.Focus()
                Call btnPrevMonth_Click(sender, e)

            Case Keys.Down And e.Alt = True
                e.Handled = True
                fGridDayList.Focus()
                Call btnNextMonth_Click(sender, e)

            Case Keys.Home And e.Alt = True
                e.Handled = True
                fGridDayList.Focus()
                Call btnToDay_Click(sender, e)
            Case Keys.Add And e.Alt = True
                e.Handled = True
                gbDayList_DoubleClick(sender, e)
                fGridDayList.Focus()

            Case Keys.J And e.Control = True
                Call lbl비고복사_출력내부_Click(sender, e)

            Case Keys.K And e.Control = True
                Call lbl비고복사_내부출력_Click(sender, e)

            Case Keys.L And e.Control = True
                Call lbl배송정보복사_Click(sender, e)

            ' Ctrl+C is matched here and does nothing at form level.
            Case Keys.C And e.Control = True

            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' The preview form reads the SendValue fields set before this call; all fifteen, 1 to F, are
    ''' cleared once it closes.
    ''' </summary>
    Private Sub PrtSlip()

        PrintPreviewType = chkPrintPreview.Checked
        fmPrtPreviewSlipMech.ShowDialog()
        SendValue1 = ""
        SendValue2 = ""
        SendValue3 = ""
        SendValue4 = ""
        SendValue5 = ""
        SendValue6 = ""
        SendValue7 = ""
        SendValue8 = ""
        SendValue9 = ""
        SendValueA = ""
        SendValueB = ""
        SendValueC = ""
        SendValueD = ""
        SendValueE = ""
        SendValueF = ""

    End Sub

End Class
