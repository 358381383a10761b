' Handles client lookups, print settings and the monthly completed list on an AS receipt form.
' Each client-name box, when left with changed text, passes the trimmed text through SendValue1
' and SendValueF to a modal client search form. It then copies the ReciveValue fields that form
' leaves behind into the related boxes and labels, and an empty ReciveValue1 is read as no
' selection. The year and month controls and the two date-basis radio buttons rebuild a month
' range and refill the 월간처리완료QC table. Clicks, sorts and row moves on fGridCompleteList load the
' chosen row into the input fields.
Partial Public Class fmSlipQcAs
    Inherits System.Windows.Forms.Form

    Private Sub txt매출거래처명_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txt매출거래처명.Validating
        ' 기존과 동일하면 작업 안함
        If StartEditValue = txt매출거래처명.Text.Trim Then Exit Sub

        ' Clearing the name also blanks the code, phone, address and 담당 fields, so no details of
        ' the previous client remain beside an empty name.
        If txt매출거래처명.Text.Trim = "" Then
            txt매출거래처명.Text = ""
            lbl매출처코드.Text = ""
            txt매출처전화.Text = ""
            txt매출처주소.Text = ""
            lbl담당.Text = ""
        Else
            ' The ReciveValue fields are reset first, so values from an earlier lookup cannot be
            ' read as a result when the dialog closes without a pick.
            Call InitReciveValue()

            Try
                SendValue1 = txt매출거래처명.Text.Trim
                SendValueF = "AS접수창"
                ' ShowDialog blocks until the search form closes; the result is then read from the
                ' shared ReciveValue fields, not from a return value.
                fmSlipFindAllClientMech.ShowDialog()

                ' An empty ReciveValue1 means nothing was chosen, so the box goes back to
                ' StartEditValue and the other fields keep what they had.
                If ReciveValue1 = "" Then
                    txt매출거래처명.Text = StartEditValue
                Else
                    txt매출거래처명.Text = ReciveValue2
                    lbl매출처코드.Text = ReciveValue1
                    txt매출처전화.Text = ReciveValue9
                    txt매출처주소.Text = ReciveValueE
                    lbl담당.Text = ReciveValue3
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub txt추정불량원인업체_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txt추정불량원인업체.Validating
        ' 기존과 동일하면 작업 안함
        If StartEditValue = txt추정불량원인업체.Text.Trim Then Exit Sub

        If txt추정불량원인업체.Text.Trim = "" Then
            txt추정불량원인업체.Text = ""
            lbl추정불량원인업체코드담당자.Text = ""
            lbl추정불량원인업체전화.Text = ""
            lbl추정불량원인업체팩스.Text = ""
        Else
            Call InitReciveValue()

            Try
                SendValue1 = txt추정불량원인업체.Text.Trim
                SendValueF = "AS접수창"
                ' This box uses fmSlipFindAllClientMeip rather than the Mech search, and maps
                ' ReciveValue6 to 8 into the code/contact, phone and fax labels.
                fmSlipFindAllClientMeip.ShowDialog()

                If ReciveValue1 = "" Then
                    txt추정불량원인업체.Text = StartEditValue
                Else
                    txt추정불량원인업체.Text = ReciveValue2
                    lbl추정불량원인업체코드담당자.Text = ReciveValue6
                    lbl추정불량원인업체전화.Text = ReciveValue7
                    lbl추정불량원인업체팩스.Text = ReciveValue8
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub txt확정불량원인업체_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txt확정불량원인업체.Validating
        ' 기존과 동일하면 작업 안함
        If StartEditValue = txt확정불량원인업체.Text.Trim Then Exit Sub

        ' Unlike the sales client and estimated-cause boxes, clearing this box changes no other
        ' field and runs no lookup.
        If txt확정불량원인업체.Text.Trim = "" Then Exit Sub

        Call InitReciveValue()

        Try
            SendValue1 = txt확정불량원인업체.Text.Trim
            SendValueF = "AS접수창"
            fmSlipFindAllClientMeip.ShowDialog()

            If ReciveValue1 = "" Then
                txt확정불량원인업체.Text = StartEditValue
            Else
                ' Only the name is taken from the result; no code or contact is shown for this
                ' company.
                txt확정불량원인업체.Text = ReciveValue2
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txt처리업체_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txt처리업체.Validating
        ' 기존과 동일하면 작업 안함
        If StartEditValue = txt처리업체.Text.Trim Then Exit Sub

        If txt처리업체.Text.Trim = "" Then Exit Sub

        Call InitReciveValue()

        Try
            SendValue1 = txt처리업체.Text.Trim
            SendValueF = "AS접수창"
            fmSlipFindAllClientMeip.ShowDialog()

            ' With no selection, the typed text stays in the box instead of going back to
            ' StartEditValue.
            If ReciveValue1 = "" Then
            Else
                txt처리업체.Text = ReciveValue2
                txt처리업체담당자.Text = ReciveValue6
                txt처리업체전화번호.Text = ReciveValue7
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub chkAutoPrint_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkAutoPrint.CheckedChanged
        If chkAutoPrint.Checked Then
            ' The option is written on every toggle, as "1" or "0" under the value name
            ' SLIP_AUTOPRINT_AS.
            Call Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_AUTOPRINT_AS", "1")
        Else
            Call Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_AUTOPRINT_AS", "0")
        End If
    End Sub

    Private Sub chkPrintPreview_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkPrintPreview.CheckedChanged
        If chkPrintPreview.Checked Then
            ' Stored the same way as the auto-print option, under SLIP_PRINTPREVIEW_AS.
            Call Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_PRINTPREVIEW_AS", "1")
        Else
            Call Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_PRINTPREVIEW_AS", "0")
        End If
    End Sub

    Private Sub lbl항목추가_Click(sender As System.Object, e As System.EventArgs) Handles lbl항목추가.Click
        Call InputDataClearSameClient()

        txt품명.Focus()
    End Sub

    Private Sub cbResultMonth_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbResultMonth.SelectedIndexChanged, udResultYear.ValueChanged
        ' No query runs until LoadComplete is set, so value changes made before then do not reach
        ' the database.
        If Not LoadComplete Then Exit Sub

        ' The month is zero-padded. For example, SelectedIndex 2 gives Format(3, "0#") = "03", so
        ' the input is year & "-03-01". From that, DateFirstDayOfString and DateLastDayOfString
        ' give the first and last days of that month.
        ResultDateFrist = DateFirstDayOfString(udResultYear.Value & "-" & Format(cbResultMonth.SelectedIndex + 1, "0#") & "-01")
        ResultDateLast = DateLastDayOfString(udResultYear.Value & "-" & Format(cbResultMonth.SelectedIndex + 1, "0#") & "-01")

        ' rbt접수일기준 selects FillByMonthAccepted and otherwise FillByMonthProcessed. Both receive
        ' the month bounds converted with CDate.
        Me.Cursor = Cursors.WaitCursor

        '### 월간처리완료리스트 조회 - START
        If rbt접수일기준.Checked Then
            월간처리완료QCTableAdapter.FillByMonthAccepted(VELTAFEN21DBDataSet.월간처리완료QC, CDate(ResultDateFrist), CDate(ResultDateLast))
        Else
            월간처리완료QCTableAdapter.FillByMonthProcessed(VELTAFEN21DBDataSet.월간처리완료QC, CDate(ResultDateFrist), CDate(ResultDateLast))
        End If
        '### 월간처리완료리스트 조회 - END

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btn현재월_Click(sender As System.Object, e As System.EventArgs) Handles btn현재월.Click
        ' Setting these controls raises ValueChanged and SelectedIndexChanged, so
        ' cbResultMonth_SelectedIndexChanged reloads the list once for each value that actually
        ' changes.
        udResultYear.Value = Now.Year
        cbResultMonth.SelectedIndex = Now.Month - 1
    End Sub

    ''' <summary>
    ''' Switching between the two radio buttons raises CheckedChanged on both, so the refill runs
    ''' once for each button's event.
    ''' </summary>
    Private Sub rbt접수일기준_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbt처리일기준.CheckedChanged, rbt접수일기준.CheckedChanged
        If Not LoadComplete Then Exit Sub

        ResultDateFrist = DateFirstDayOfString(udResultYear.Value & "-" & Format(cbResultMonth.SelectedIndex + 1, "0#") & "-01")
        ResultDateLast = DateLastDayOfString(udResultYear.Value & "-" & Format(cbResultMonth.SelectedIndex + 1, "0#") & "-01")

        Me.Cursor = Cursors.WaitCursor

        '### 월간처리완료리스트 조회 - START
        If rbt접수일기준.Checked Then
            월간처리완료QCTableAdapter.FillByMonthAccepted(VELTAFEN21DBDataSet.월간처리완료QC, CDate(ResultDateFrist), CDate(ResultDateLast))
        Else
            월간처리완료QCTableAdapter.FillByMonthProcessed(VELTAFEN21DBDataSet.월간처리완료QC, CDate(ResultDateFrist), CDate(ResultDateLast))
        End If
        '### 월간처리완료리스트 조회 - END

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnXls_Complete_Click(sender As System.Object, e As System.EventArgs) Handles btnXls_Complete.Click
        ' Export requires the P_EXPORT permission; without it a message is shown and nothing is
        ' written.
        If Not UserPermission.P_EXPORT Then
            MessageBox.Show("권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Row 0 is the grid header, so a count of 1 or less means there are no data rows.
        If fGridCompleteList.Rows.Count <= 1 Then
            MessageBox.Show("검색 결과가 없습니다.", "조회결과 없음", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The title uses cbResultMonth.SelectedValue, not the index used to build the query range.
        Call ExportXLS(Me, fGridCompleteList, "QC AS " & udResultYear.Value.ToString & "년 " & cbResultMonth.SelectedValue & "월 처리완료 리스트")

    End Sub

    Private Sub fGridCompleteList_AfterRowColChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fGridCompleteList.AfterRowColChange
        ' A range that starts on row 0, the header, is ignored, so only data rows are loaded into
        ' the input fields.
        If e.NewRange.r1 < 1 Then Exit Sub

        Call InputDataLoadCompleteList(sender, e.NewRange.r1)
    End Sub

    Private Sub fGridCompleteList_AfterSort(sender As Object, e As C1.Win.C1FlexGrid.SortColEventArgs) Handles fGridCompleteList.AfterSort
        ' After a sort the selected row can hold a different record, so the row at RowSel is
        ' loaded again.
        If fGridCompleteList.RowSel < 1 Then Exit Sub

        Call InputDataLoadCompleteList(sender, fGridCompleteList.RowSel)

    End Sub

    Private Sub fGridCompleteList_Click(sender As Object, e As System.EventArgs) Handles fGridCompleteList.Click
        ' Click loads again even when the row did not change, so clicking the current row
        ' refreshes its fields.
        If fGridCompleteList.RowSel < 1 Then Exit Sub

        Call InputDataLoadCompleteList(sender, fGridCompleteList.RowSel)
    End Sub

End Class
