' Runs the slip entry screen: a day list grid shows the slips for the chosen date, and picking a
' row clears the form and then fills the header fields and detail grid for that slip. New, save,
' delete and print each check a UserPermission flag first, and a successful save or delete writes
' an employee history entry and refills the day list. lblSlipCode.Text is the shared state that
' decides most behaviour: empty means a new slip, and a code means a loaded slip to update, delete
' or print. Load reads display and print options from the registry and points both table adapters
' at the shared connection before the first list fill.
Imports C1.Win.C1FlexGrid

Partial Public Class fmSlipMech
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 전표 인쇄
    ''' </summary>
    Private Sub btnSlipPrint_Click(sender As Object, e As EventArgs) Handles btnSlipPrint.Click
        ' An empty lblSlipCode means no slip is loaded, so printing stops with a warning;
        ' otherwise the slip date and code are stored in SendValue1 and SendValue2 before PrtSlip
        ' runs.
        If UserPermission.P_REPORTPRINT Then
            If lblSlipCode.Text <> "" Then
                SendValue1 = dtSlipDate.Value.ToShortDateString
                SendValue2 = lblSlipCode.Text
            Else
                MessageBox.Show("인쇄할 전표를 먼저 선택하세요...", "전표선택오류", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            PrtSlip()
        Else
            MessageBox.Show("권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        ' SlipInit empties lblSlipCode, so the next save takes the new-slip branch.
        If UserPermission.P_SLIP_매출_ADD = True Then
            SlipInit()
            txtClientName.Focus()
        Else
            MessageBox.Show("권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' Moving focus to the button takes it away from any open editor, and runs the edited
        ' field's Validating, before the slip is checked and saved.
        btnSave.Focus()
        ' A failed input check stops the save before any permission is checked.
        If Not InputDataOK() Then Exit Sub

        ' The mode follows lblSlipCode: a loaded code means update, which needs the MOD
        ' permission; an empty code means a new slip, which needs the ADD permission.
        If lblSlipCode.Text.Trim <> "" Then
            '기존전표 수정모드
            If UserPermission.P_SLIP_매출_MOD = True Then
                If SaveSlip(EnumSaveType.TypeUpdateSave) = True Then
                    ' A history logging failure is swallowed so it cannot stop the refresh that
                    ' follows a successful save; ReciveValue1 is logged as the slip number.
                    Try
                        Add_Emp_His(Uid, "매출전표_수정", "sale", "전표번호 ( " & ReciveValue1 & " ) 수정 성공", ReciveValue1)
                    Catch ex As Exception

                    End Try
                    ' ReloadDailyLIst loads row 1 into the form, and SlipInit then clears it
                    ' again, so after a save the list is current and the form is blank for the
                    ' next slip.
                    ReloadDailyLIst()
                    SlipInit()
                    txtClientName.Focus()
                End If
            Else
                MessageBox.Show("권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            '---------------------------------------------------------------------------------------------
        Else
            'new 전표-----------------------------------------------------------------------------------
            If UserPermission.P_SLIP_매출_ADD = True Then
                If SaveSlip(EnumSaveType.TypeNewSave) = True Then
                    Try
                        Add_Emp_His(Uid, "매출전표_추가", "sale", "전표번호 ( " & ReciveValue1 & " ) 추가 성공", ReciveValue1)
                    Catch ex As Exception
                    End Try
                    ReloadDailyLIst()
                    SlipInit()
                    txtClientName.Focus()
                End If
            Else
                MessageBox.Show("권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            '---------------------------------------------------------------------------------------------
        End If
    End Sub


    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' The delete permission is checked before focus moves or any prompt is shown.
        If UserPermission.P_SLIP_매출_DEL = False Then
            MessageBox.Show("권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        btnDelete.Focus()

        If lblSlipCode.Text = "" Then
            MessageBox.Show("삭제할 전표가 선택되지 않았습니다.", "전표 선택 오류", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub

        ElseIf lblSlipCode.Text = "" Then
            Exit Sub

        ElseIf MessageBox.Show("전표번호 : " & lblSlipCode.Text & " 를 삭제 하시겠습니까?" + vbCrLf + vbCrLf + _
            "주 의 : 삭제 후에는 복구 되지 않습니다.!!!" + vbCrLf + vbCrLf + "주 의 : 삭제시 물품재고 및 미수금,미지급금의 변동있습니다!!!", "경고: 삭제 확인", _
            MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.OK Then

            Exit Sub
        End If

        If DeleteSlip() = True Then
            Try
                Add_Emp_His(Uid, "매출전표_삭제", "sale", "전표번호 ( " & ReciveValue1 & " ) 삭제 성공", ReciveValue1)
            Catch ex As Exception
            End Try

            ' Here the form is cleared before the list reloads, so the first remaining slip of the
            ' day is shown afterwards, or a blank form if none remain.
            SlipInit()
            ReloadDailyLIst()
            txtClientName.Focus()
            MessageBox.Show("삭제가 성공하였습니다.", "확인", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("삭제가 실패하였습니다. 관리자에게 문의하세요.", "오류", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Exit first shrinks an enlarged day list back to the height saved at load, and the form
        ' closes only when the list is not enlarged.
        If DayListHeightIsBig Then
            gbDayList.Height = DayListHeight
            DayListHeightIsBig = False
        Else
            Me.Close()
        End If
    End Sub

    Private Sub fGridDayList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fGridDayList.Click
        ' Row 0 is the header row, so only data rows load a slip.
        If fGridDayList.Row >= 1 Then
            ReloadSlipData(fGridDayList.Row)
        End If
    End Sub

    Private Sub dtSlipDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtSlipDate.ValueChanged
        ' Every date change, including those from the navigation buttons below, refills the list,
        ' which then loads the first slip of that day.
        Call ReloadDailyLIst()
    End Sub

    Private Sub btnPrevMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevMonth.Click
        dtSlipDate.Value = dtSlipDate.Value.AddMonths(-1)
    End Sub

    Private Sub btnPrevDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevDay.Click
        dtSlipDate.Value = dtSlipDate.Value.AddDays(-1)
    End Sub

    Private Sub btnToDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnToDay.Click
        ' Now carries a time of day, but the list filter uses only the formatted date, so the time
        ' has no effect.
        dtSlipDate.Value = Now
    End Sub

    Private Sub btnNextDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextDay.Click
        dtSlipDate.Value = dtSlipDate.Value.AddDays(1)
    End Sub

    Private Sub btnNextMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextMonth.Click
        dtSlipDate.Value = dtSlipDate.Value.AddMonths(1)
    End Sub

    Private Sub fGridDayList_AfterRowColChange(sender As Object, e As RangeEventArgs) Handles fGridDayList.AfterRowColChange

        Try
            ' The form is cleared on every row or column change, including a column move within
            ' the same row. A slip is reloaded only when both the old and the new range are valid,
            ' and any error is ignored.
            SlipInit()

            If e.OldRange.IsValid AndAlso e.NewRange.IsValid Then
                ReloadSlipData(e.NewRange.r1)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SlipModeStatus(ByVal st As SlipEditStatType)

    End Sub

    Private Sub SlipInit()

        ' Setting the count to 1 keeps only the header row; user data is cleared, and one blank
        ' row is added for entry.
        fGrid.Rows.Count = 1
        fGrid.Clear(ClearFlags.UserData)
        fGrid.Rows.Add()

        lblSlipCode.Text = ""
        txtClientName.Text = ""
        txt현장명.Clear()
        txt현장ID.Clear()

        lblClientCode.Text = ""
        lblDcRate.Text = ""
        lblLogisInfo.Text = ""
        ' Index 0 needs the combo to hold at least one item, which ComboSetup_운송ID provides at
        ' load.
        cboLogis.SelectedIndex = 0
        txtProductionRequest.Text = ""
        txtSlipMemo1.Text = ""

        c1lblCurrentMisu.Value = 0
        c1lblSlipTotal.Value = 0
        c1lblSlipGrandTotal.Value = 0
        c1lblSlipTax.Value = 0

        txtClientName.Enabled = True

    End Sub

    Private Sub fmSlipMech_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both grids use the same registry keys for font name and size, with 굴림 and 9 as defaults
        ' when a key is absent.
        fGrid.Font = New System.Drawing.Font(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_DETAIL_GRID_FONTNAME", "굴림"), Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_DETAIL_GRID_FONTSIZE", 9))
        fGridDayList.Font = New System.Drawing.Font(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_DETAIL_GRID_FONTNAME", "굴림"), Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_DETAIL_GRID_FONTSIZE", 9))

        ' Each option checkbox is ticked only when its registry value is exactly "1"; a missing
        ' key defaults to "0", which leaves it unticked.
        If Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_AUTOPRINTMECH", "0") = "1" Then
            chkAutoPrint.Checked = True
        Else
            chkAutoPrint.Checked = False
        End If

        If Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_PRINTPREVIEWMECH", "0") = "1" Then
            chkPrintPreview.Checked = True
        Else
            chkPrintPreview.Checked = False
        End If

        If Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_MECH_PRINT단가", "0") = "1" Then
            chkPrint단가.Checked = True
        Else
            chkPrint단가.Checked = False
        End If

        If Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_MECH_PRINT소계", "0") = "1" Then
            chkPrint소계.Checked = True
        Else
            chkPrint소계.Checked = False
        End If

        If Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_MECH_PRINT합계", "0") = "1" Then
            chkPrint합계.Checked = True
        Else
            chkPrint합계.Checked = False
        End If

        If Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_MECH_PRINT박스인쇄", "0") = "1" Then
            chkPrint박스인쇄.Checked = True
        Else
            chkPrint박스인쇄.Checked = False
        End If

        If Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_MECH_PRINT박스잔량인쇄", "0") = "1" Then
            chkPrint박스잔량인쇄.Checked = True
        Else
            chkPrint박스잔량인쇄.Checked = False
        End If

        일매출리스트TableAdapter.ClearBeforeFill = True
        일매출리스트TableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString

        미수금TableAdapter.ClearBeforeFill = True
        미수금TableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString

        ' The transport combo is filled before the first list load, because loading a slip sets
        ' cboLogis.SelectedValue and SlipInit sets its index.
        ComboSetup_운송ID()

        ReloadDailyLIst()

        fGridDayList.BringToFront()
        DayListHeightIsBig = False
        ' The height captured here is the normal size that the Exit button restores.
        DayListHeight = gbDayList.Height
    End Sub

    Private Sub ReloadDailyLIst()
        Try
            일매출리스트TableAdapter.Fill(VeltafenDBDataSet.일매출리스트, Format(dtSlipDate.Value, "yyyy-MM-dd").ToString)
            fGridDayList.AutoResize = True
            fGridDayList.AutoSizeCols()
            ' A count of 1 means only the header row came back, so the form is cleared; otherwise
            ' the first data row is loaded.
            If fGridDayList.Rows.Count <= 1 Then
                SlipInit()
            Else
                ReloadSlipData(1)
            End If
        Catch ex As Exception
            Debug.Print(ex.Message)
        Finally
            ' Row numbers are redrawn even when the fill fails.
            GridNumbering(fGridDayList)
        End Try
    End Sub

    Private Sub lblSlipCode_TextChanged(sender As Object, e As EventArgs) Handles lblSlipCode.TextChanged
        ' Clearing the form sets the code to "" and exits here without touching LastSlipNo, so
        ' reloading the same slip does not log a second read; only a change to a different code is
        ' logged.
        If lblSlipCode.Text = "" Then Exit Sub
        If LastSlipNo = lblSlipCode.Text Then Exit Sub

        Try
            Add_Emp_His(Uid, "매출전표_읽음", "sale", "전표번호 ( " & lblSlipCode.Text & " ) 읽기 성공", lblSlipCode.Text)
        Catch ex As Exception

        End Try
        LastSlipNo = lblSlipCode.Text
    End Sub

    Private Sub ReloadSlipData(ByVal RowNum As Integer)
        ' Fields are cleared first, so any value that fails to load stays blank rather than
        ' keeping the previous slip's value.
        SlipInit()
        Try
            ReloadSlipHeader(RowNum)
            ' Detail rows are looked up by the slip number in the list row, not by the label just
            ' set.
            ReloadSlipDetail(fGridDayList.Item(RowNum, "전표번호"))
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try

    End Sub

    Private Sub ReloadMisuMiju(ClientNo As String)
        Try
            미수금TableAdapter.Fill(VeltafenDBDataSet.미수금, ClientNo)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ReloadSlipHeader(ByVal RowNum As Integer)
        Try
            Try
                ' Each field has its own Try, so a missing column or bad value leaves only that
                ' field blank while the rest still load. A DBNull becomes "".
                lblSlipCode.Text = IIf(IsDBNull(fGridDayList.Item(RowNum, "전표번호")), "", fGridDayList.Item(RowNum, "전표번호"))
            Catch ex As Exception
            End Try

            Try
                txtClientName.Text = IIf(IsDBNull(fGridDayList.Item(RowNum, "업체명")), "", fGridDayList.Item(RowNum, "업체명"))
            Catch ex As Exception
            End Try

            Try
                lblClientCode.Text = IIf(IsDBNull(fGridDayList.Item(RowNum, "업체코드")), "", fGridDayList.Item(RowNum, "업체코드"))
            Catch ex As Exception

            End Try

            Try
                txt현장ID.Text = IIf(IsDBNull(fGridDayList.Item(RowNum, "현장code")), "", fGridDayList.Item(RowNum, "현장code"))
            Catch ex As Exception

            End Try

            Try
                txt현장명.Text = IIf(IsDBNull(fGridDayList.Item(RowNum, "현장명")), "", fGridDayList.Item(RowNum, "현장명"))
            Catch ex As Exception

            End Try

            Try
                ' A DBNull transport ID is passed as "-1" to SelectedValue.
                cboLogis.SelectedValue = IIf(IsDBNull(fGridDayList.Item(RowNum, "운송ID")), "-1", fGridDayList.Item(RowNum, "운송ID"))
            Catch ex As Exception

            End Try

            Try
                txtProductionRequest.Text = IIf(IsDBNull(fGridDayList.Item(RowNum, "생산의뢰전표번호")), "", fGridDayList.Item(RowNum, "생산의뢰전표번호"))
            Catch ex As Exception

            End Try

            Try
                txtSlipMemo1.Text = IIf(IsDBNull(fGridDayList.Item(RowNum, "output_bill_remark")), "", fGridDayList.Item(RowNum, "output_bill_remark"))
            Catch ex As Exception

            End Try

            Try
                lblLogisInfo.Text = IIf(IsDBNull(fGridDayList.Item(RowNum, "배송지")), "", fGridDayList.Item(RowNum, "배송지"))
            Catch ex As Exception

            End Try

            Try
                ' This reads lblClientCode, so it must run after that label is set above.
                lblDcRate.Text = GetClientDcRate(lblClientCode.Text)
            Catch ex As Exception

            End Try

            Try
                ' The client code is read from the grid cell, not from the label.
                ReloadMisuMiju(fGridDayList.Item(RowNum, "업체코드"))
            Catch ex As Exception

            End Try
        Catch ex As Exception
            Debug.Print(ex.Message.ToString)
        End Try
    End Sub
End Class
