' Supports a form for QC AS slips by reloading its data sets for a chosen month, exporting the
' 미처리QC grid to Excel and copying one grid row into the detail controls. GridDataReload builds the
' month range from udResultYear and cbResultMonth into the shared ResultDateFrist and
' ResultDateLast fields. It then refills 미처리QC, and refills 월간처리완료QC by accepted or processed
' date. InputDataLoadNotCompleteList clears the inputs, fills each control from one row of
' fGridNotCompleteList while replacing DB nulls with empty text, zero or "미지정", and then writes a
' history entry.
Imports C1.Win.C1FlexGrid
Partial Public Class fmSlipQcAs
    Inherits System.Windows.Forms.Form

    Private Sub GridDataReload()

        ' The month combo is zero-based, so SelectedIndex 2 becomes Format(3, "0#") = "03", giving
        ' "<year>-03-01". The same first-of-month string goes to both helpers, which produce the
        ' first and last bounds.
        ResultDateFrist = DateFirstDayOfString(udResultYear.Value & "-" & Format(cbResultMonth.SelectedIndex + 1, "0#") & "-01")
        ResultDateLast = DateLastDayOfString(udResultYear.Value & "-" & Format(cbResultMonth.SelectedIndex + 1, "0#") & "-01")

        ' The wait cursor covers both table fills and is restored only at the end.
        Me.Cursor = Cursors.WaitCursor
        미처리QCTableAdapter.Fill(VELTAFEN21DBDataSet.미처리QC)

        ' The radio button decides whether the monthly table is filtered on the acceptance date or
        ' the processing date, using the same bounds either way.
        If rbt접수일기준.Checked = True Then
            월간처리완료QCTableAdapter.FillByMonthAccepted(VELTAFEN21DBDataSet.월간처리완료QC, CDate(ResultDateFrist), CDate(ResultDateLast))
        Else
            월간처리완료QCTableAdapter.FillByMonthProcessed(VELTAFEN21DBDataSet.월간처리완료QC, CDate(ResultDateFrist), CDate(ResultDateLast))
        End If

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Reloads only the 미처리QC table, so the monthly table and the date range keep their current
    ''' contents.
    ''' </summary>
    Private Sub btnNotCompleteListRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNotCompleteListRefresh.Click
        Me.Cursor = Cursors.WaitCursor
        미처리QCTableAdapter.Fill(VELTAFEN21DBDataSet.미처리QC)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnXls_NotComplete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXls_NotComplete.Click
        ' The export permission is checked before the grid is looked at, so a user without it gets
        ' no export at all.
        If UserPermission.P_EXPORT = False Then
            MessageBox.Show("권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Rows.Count includes the fixed header row, so a count of 1 or less means there are no
        ' data rows to export.
        If fGridNotCompleteList.Rows.Count <= 1 Then
            MessageBox.Show("검색 결과가 없습니다.", "조회결과 없음", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ExportXLS(Me, fGridNotCompleteList, "QC AS 미처리 리스트")
    End Sub

    Private Sub InputDataLoadNotCompleteList(ByVal sender As Object, ByVal rowpos As Integer)
        ' Runs before any field is filled, so every value set below replaces whatever the clear
        ' left behind.
        InputDataClear()

        lbl전표번호.Text = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "AS접수전표번호")), "", fGridNotCompleteList.Item(rowpos, "AS접수전표번호"))
        lbl접수직원.Text = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "사원명")), "", fGridNotCompleteList.Item(rowpos, "사원명"))
        lbl담당.Text = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "담당")), "", fGridNotCompleteList.Item(rowpos, "담당"))

        dt접수일시.Value = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "접수일시")), "", fGridNotCompleteList.Item(rowpos, "접수일시"))

        txt매출거래처명.Text = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "매출처명")), "", fGridNotCompleteList.Item(rowpos, "매출처명"))
        lbl매출처코드.Text = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "매출처코드")), "", fGridNotCompleteList.Item(rowpos, "매출처코드"))
        txt매출처전화.Text = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "전화")), "", fGridNotCompleteList.Item(rowpos, "전화"))
        txt매출처주소.Text = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "주소")), "", fGridNotCompleteList.Item(rowpos, "주소"))

        lbl품목코드.Text = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "품목코드")), "", fGridNotCompleteList.Item(rowpos, "품목코드"))
        txt품명.Text = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "품명")), "", fGridNotCompleteList.Item(rowpos, "품명"))

        ' SelectedValue is set only when the combo has items, and a null cell selects "미지정".
        If Not cb접수불량유형.Items.Count < 1 Then cb접수불량유형.SelectedValue = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "접수불량유형")), "미지정", fGridNotCompleteList.Item(rowpos, "접수불량유형"))
        txt접수불량기타.Text = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "접수불량유형기타")), "", fGridNotCompleteList.Item(rowpos, "접수불량유형기타"))

        ' A null delivery date hides the picker rather than giving it a value. Otherwise the
        ' picker is shown and set.
        If IsDBNull(fGridNotCompleteList.Item(rowpos, "납품일자")) Then
            dt납품일자.Visible = False
        Else
            dt납품일자.Visible = True
            dt납품일자.Value = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "납품일자")), "", fGridNotCompleteList.Item(rowpos, "납품일자"))
        End If

        ' Numeric inputs get 0 for null cells.
        txt납품수량.Value = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "납품수량")), 0, fGridNotCompleteList.Item(rowpos, "납품수량"))
        txt접수불량수량.Value = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "접수불량수량")), 0, fGridNotCompleteList.Item(rowpos, "접수불량수량"))

        txt현장담당자.Text = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "현장담당자")), "", fGridNotCompleteList.Item(rowpos, "현장담당자"))
        txt현장담당자연락처.Text = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "연락처")), "", fGridNotCompleteList.Item(rowpos, "연락처"))
        txt현장주소.Text = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "현장주소")), "", fGridNotCompleteList.Item(rowpos, "현장주소"))

        txt추정불량원인업체.Text = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "추정불량원인업체")), "", fGridNotCompleteList.Item(rowpos, "추정불량원인업체"))
        lbl추정불량원인업체코드담당자.Text = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "추정불량원인업체담당자")), "", fGridNotCompleteList.Item(rowpos, "추정불량원인업체담당자"))
        lbl추정불량원인업체전화.Text = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "추정불량원인업체전화")), "", fGridNotCompleteList.Item(rowpos, "추정불량원인업체전화"))
        lbl추정불량원인업체팩스.Text = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "추정불량원인업체팩스")), "", fGridNotCompleteList.Item(rowpos, "추정불량원인업체팩스"))
        txt접수비고.Text = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "접수비고")), "", fGridNotCompleteList.Item(rowpos, "접수비고"))

        ' A null status counts as 1. Codes 1 to 4 each check one radio button, and any other code
        ' leaves the radios as the clear left them.
        Dim MaintStatus As Object = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "처리상태")), 1, fGridNotCompleteList.Item(rowpos, "처리상태"))
        Select Case MaintStatus
            Case 1
                rbt접수.Checked = True
            Case 2
                rbt완료.Checked = True
            Case 3
                rbt취소.Checked = True
            Case 4
                rbt고객과실.Checked = True
        End Select
        ' The checkbox is ticked only when the 팩스전송 cell equals 1.
        chk팩스전송처리.Checked = IIf(fGridNotCompleteList.Item(rowpos, "팩스전송") = 1, True, False)
        ' A null processing time hides the completion picker, and a non-null one is copied into
        ' it.
        If IsDBNull(fGridNotCompleteList.Item(rowpos, "처리일시")) Then
            dt완료일시.Visible = False
        Else
            dt완료일시.Value = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "처리일시")), "", fGridNotCompleteList.Item(rowpos, "처리일시"))
        End If
        txt확정불량원인업체.Text = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "확정불량원인업체")), "", fGridNotCompleteList.Item(rowpos, "확정불량원인업체"))
        ' Both 처리 combos follow the same rule as the 접수 combo: they are skipped when empty and
        ' fall back to "미지정" on null.
        If Not cb처리방법.Items.Count < 1 Then cb처리방법.SelectedValue = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "AS처리방법")), "미지정", fGridNotCompleteList.Item(rowpos, "AS처리방법"))
        If Not cb처리불량유형.Items.Count < 1 Then cb처리불량유형.SelectedValue = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "처리불량유형")), "미지정", fGridNotCompleteList.Item(rowpos, "처리불량유형"))
        txt처리불량유형기타.Text = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "처리불량유형기타")), "", fGridNotCompleteList.Item(rowpos, "처리불량유형기타"))
        txt처리업체.Text = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "처리업체")), "", fGridNotCompleteList.Item(rowpos, "처리업체"))
        txt처리불량수량.Value = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "처리불량수량")), 0, fGridNotCompleteList.Item(rowpos, "처리불량수량"))
        txt처리비용.Value = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "처리비용")), 0, fGridNotCompleteList.Item(rowpos, "처리비용"))
        txt처리비고.Text = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "처리비고")), "", fGridNotCompleteList.Item(rowpos, "처리비고"))
        txt처리업체담당자.Text = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "처리업체담당자")), "", fGridNotCompleteList.Item(rowpos, "처리업체담당자"))
        txt처리업체전화번호.Text = IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "처리업체전화번호")), "", fGridNotCompleteList.Item(rowpos, "처리업체전화번호"))

        ' The read is logged under the current Uid together with the slip number, and only after
        ' every control has been filled.
        Add_Emp_His(Uid, "AS미처리전표_읽음", "QCAS", "전표번호 ( " & IIf(IsDBNull(fGridNotCompleteList.Item(rowpos, "AS접수전표번호")), "", fGridNotCompleteList.Item(rowpos, "AS접수전표번호")) & " ) 읽기 성공", "")
    End Sub

End Class
