' Fills and drives the AS QC slip form's input area. A selected row from the completed-list or
' not-complete-list grid is copied into the input controls, with null cells turned into blanks,
' zeros or "미지정". Focus, Enter-key and function-key handlers move the user through the fields and
' run the new, save, print and delivery-date actions. Text boxes share StartEditValue: GotFocus
' stores it and the product-name Validating handler compares against it, so the product lookup
' runs only when that name has changed. The status radio buttons and a toggle label decide whether
' the completion and delivery date pickers are shown.
Imports System
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid

Partial Public Class fmSlipQcAs
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' GroupBox : 접수완료리스트 클릭 시 자료 로드
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="rowpos"></param>
    ''' <remarks></remarks>
    Private Sub InputDataLoadCompleteList(ByVal sender As Object, ByVal rowpos As Integer)

        ' 이전 입력란clear
        InputDataClear()

        '///////////////// 입력필드 Load ///////////////

        '------------------ 접수전표 Load

        lbl전표번호.Text = IIf(IsDBNull(fGridCompleteList(rowpos, "AS접수전표번호")), "", fGridCompleteList(rowpos, "AS접수전표번호"))

        ' IIf evaluates both of its arguments, so the grid cell is always read; the IsDBNull test
        ' only picks which value is assigned.
        lbl접수직원.Text = IIf(IsDBNull(fGridCompleteList(rowpos, "사원명")), "", fGridCompleteList(rowpos, "사원명"))
        lbl담당.Text = IIf(IsDBNull(fGridCompleteList(rowpos, "담당")), "", fGridCompleteList(rowpos, "담당"))

        dt접수일시.Value = IIf(IsDBNull(fGridCompleteList(rowpos, "접수일시")), "", fGridCompleteList(rowpos, "접수일시"))

        txt매출거래처명.Text = IIf(IsDBNull(fGridCompleteList(rowpos, "매출처명")), "", fGridCompleteList(rowpos, "매출처명"))
        lbl매출처코드.Text = IIf(IsDBNull(fGridCompleteList(rowpos, "매출처코드")), "", fGridCompleteList(rowpos, "매출처코드"))
        txt매출처전화.Text = IIf(IsDBNull(fGridCompleteList(rowpos, "전화")), "", fGridCompleteList(rowpos, "전화"))
        txt매출처주소.Text = IIf(IsDBNull(fGridCompleteList(rowpos, "주소")), "", fGridCompleteList(rowpos, "주소"))

        lbl품목코드.Text = IIf(IsDBNull(fGridCompleteList(rowpos, "품목코드")), "", fGridCompleteList(rowpos, "품목코드"))
        txt품명.Text = IIf(IsDBNull(fGridCompleteList(rowpos, "품명")), "", fGridCompleteList(rowpos, "품명"))

        ' SelectedValue is set only when the combo already has items, so a combo whose list has
        ' not been loaded is left alone; a null cell selects the "미지정" entry.
        If cb접수불량유형.Items.Count >= 1 Then
            cb접수불량유형.SelectedValue = IIf(IsDBNull(fGridCompleteList(rowpos, "접수불량유형")), "미지정", fGridCompleteList(rowpos, "접수불량유형"))
        End If

        txt접수불량기타.Text = IIf(IsDBNull(fGridCompleteList(rowpos, "접수불량유형기타")), "", fGridCompleteList(rowpos, "접수불량유형기타"))

        ' A null delivery date hides the picker instead of showing a placeholder date, so a
        ' visible dt납품일자 means the slip has a delivery date; lbl납품일자지정 (or F12) can toggle it
        ' later.
        If IsDBNull(fGridCompleteList(rowpos, "납품일자")) Then
            dt납품일자.Visible = False
        Else
            dt납품일자.Visible = True
            dt납품일자.Value = IIf(IsDBNull(fGridCompleteList(rowpos, "납품일자")), "", fGridCompleteList(rowpos, "납품일자"))
        End If

        ' Quantity and cost controls take numeric values, so null cells become 0 rather than an
        ' empty string.
        txt납품수량.Value = IIf(IsDBNull(fGridCompleteList(rowpos, "납품수량")), 0, fGridCompleteList(rowpos, "납품수량"))
        txt접수불량수량.Value = IIf(IsDBNull(fGridCompleteList(rowpos, "접수불량수량")), 0, fGridCompleteList(rowpos, "접수불량수량"))

        txt현장담당자.Text = IIf(IsDBNull(fGridCompleteList(rowpos, "현장담당자")), "", fGridCompleteList(rowpos, "현장담당자"))
        txt현장담당자연락처.Text = IIf(IsDBNull(fGridCompleteList(rowpos, "연락처")), "", fGridCompleteList(rowpos, "연락처"))
        txt현장주소.Text = IIf(IsDBNull(fGridCompleteList(rowpos, "현장주소")), "", fGridCompleteList(rowpos, "현장주소"))

        txt추정불량원인업체.Text = IIf(IsDBNull(fGridCompleteList(rowpos, "추정불량원인업체")), "", fGridCompleteList(rowpos, "추정불량원인업체"))
        lbl추정불량원인업체코드담당자.Text = IIf(IsDBNull(fGridCompleteList(rowpos, "추정불량원인업체담당자")), "", fGridCompleteList(rowpos, "추정불량원인업체담당자"))
        lbl추정불량원인업체전화.Text = IIf(IsDBNull(fGridCompleteList(rowpos, "추정불량원인업체전화")), "", fGridCompleteList(rowpos, "추정불량원인업체전화"))
        lbl추정불량원인업체팩스.Text = IIf(IsDBNull(fGridCompleteList(rowpos, "추정불량원인업체팩스")), "", fGridCompleteList(rowpos, "추정불량원인업체팩스"))

        txt접수비고.Text = IIf(IsDBNull(fGridCompleteList(rowpos, "접수비고")), "", fGridCompleteList(rowpos, "접수비고"))

        ' A null status counts as 1, so rbt접수 is checked, and rbt완료_CheckedChanged then hides the
        ' completion date; values outside 1 to 4 leave the radio buttons as InputDataClear left
        ' them.
        Select Case IIf(IsDBNull(fGridCompleteList(rowpos, "처리상태")), 1, fGridCompleteList(rowpos, "처리상태"))
            Case 1
                rbt접수.Checked = True
            Case 2
                rbt완료.Checked = True
            Case 3
                rbt취소.Checked = True
            Case 4
                rbt고객과실.Checked = True
        End Select

        ' The fax flag is checked only when the cell equals 1; any other value leaves the box
        ' unchecked.
        chk팩스전송처리.Checked = IIf(fGridCompleteList(rowpos, "팩스전송") = 1, True, False)

        ' With no processing time the completion date picker is hidden; otherwise only its value
        ' is loaded and its visibility is left to the status radio buttons set above.
        If IsDBNull(fGridCompleteList(rowpos, "처리일시")) Then
            dt완료일시.Visible = False
        Else
            dt완료일시.Value = IIf(IsDBNull(fGridCompleteList(rowpos, "처리일시")), "", fGridCompleteList(rowpos, "처리일시"))
        End If

        txt확정불량원인업체.Text = IIf(IsDBNull(fGridCompleteList(rowpos, "확정불량원인업체")), "", fGridCompleteList(rowpos, "확정불량원인업체"))
        ' Same guard as the received-defect combo: assign only when items exist, and fall back to
        ' "미지정" for null.
        If cb처리방법.Items.Count >= 1 Then
            cb처리방법.SelectedValue = IIf(IsDBNull(fGridCompleteList(rowpos, "AS처리방법")), "미지정", fGridCompleteList(rowpos, "AS처리방법"))
        End If
        If cb처리불량유형.Items.Count >= 1 Then
            cb처리불량유형.SelectedValue = IIf(IsDBNull(fGridCompleteList(rowpos, "처리불량유형")), "미지정", fGridCompleteList(rowpos, "처리불량유형"))
        End If
        txt처리불량유형기타.Text = IIf(IsDBNull(fGridCompleteList(rowpos, "처리불량유형기타")), "", fGridCompleteList(rowpos, "처리불량유형기타"))

        txt처리업체.Text = IIf(IsDBNull(fGridCompleteList(rowpos, "처리업체")), "", fGridCompleteList(rowpos, "처리업체"))
        txt처리불량수량.Value = IIf(IsDBNull(fGridCompleteList(rowpos, "처리불량수량")), 0, fGridCompleteList(rowpos, "처리불량수량"))
        txt처리비용.Value = IIf(IsDBNull(fGridCompleteList(rowpos, "처리비용")), 0, fGridCompleteList(rowpos, "처리비용"))
        txt처리비고.Text = IIf(IsDBNull(fGridCompleteList(rowpos, "처리비고")), "", fGridCompleteList(rowpos, "처리비고"))
        txt처리업체담당자.Text = IIf(IsDBNull(fGridCompleteList(rowpos, "처리업체담당자")), "", fGridCompleteList(rowpos, "처리업체담당자"))
        txt처리업체전화번호.Text = IIf(IsDBNull(fGridCompleteList(rowpos, "처리업체전화번호")), "", fGridCompleteList(rowpos, "처리업체전화번호"))

        '----------------------- 접수전표 입력란 Load 완료.........

        Call Add_Emp_His(Uid, "AS완료전표_읽음", "QCAS", "전표번호 ( " & IIf(IsDBNull(fGridCompleteList(rowpos, "AS접수전표번호")), "", fGridCompleteList(rowpos, "AS접수전표번호")) & " ) 읽기 성공", "")

    End Sub

    ' <summary>
    ' Field변경시 색상변경 txtBox_GotFocus
    ' </summary>
    ' <param name="sender"></param>
    ' <param name="e"></param>
    ' <remarks></remarks>
    Private Sub txtBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt처리비고.GotFocus, txt처리업체.GotFocus, txt처리불량유형기타.GotFocus, txt확정불량원인업체.GotFocus, txt접수비고.GotFocus, txt추정불량원인업체.GotFocus, txt현장담당자연락처.GotFocus, txt현장주소.GotFocus, txt접수불량기타.GotFocus, txt품명.GotFocus, txt현장담당자.GotFocus, txt매출처전화.GotFocus, txt매출처주소.GotFocus, txt출고처명.GotFocus, txt매출거래처명.GotFocus, txt처리업체전화번호.GotFocus, txt처리업체담당자.GotFocus
        ' Stores the text as it was on entry, so txt품명_Validating can skip the product lookup when
        ' the user left the text unchanged.
        StartEditValue = DirectCast(sender, System.Windows.Forms.TextBox).Text.ToString()
        modGlobalFunction.txtBoxGotFocusColor(sender, e)
    End Sub

    Private Sub txtBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt처리비고.LostFocus, txt처리업체.LostFocus, txt처리불량유형기타.LostFocus, txt확정불량원인업체.LostFocus, txt접수비고.LostFocus, txt추정불량원인업체.LostFocus, txt현장담당자연락처.LostFocus, txt현장주소.LostFocus, txt접수불량기타.LostFocus, txt품명.LostFocus, txt현장담당자.LostFocus, txt매출처전화.LostFocus, txt매출처주소.LostFocus, txt출고처명.LostFocus, txt매출거래처명.LostFocus, txt처리업체전화번호.LostFocus, txt처리업체담당자.LostFocus
        modGlobalFunction.txtBoxLostFocusColor(sender, e)
    End Sub

    ''' <summary>
    ''' input keypress시 IME 해제 및 Focus 이동
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtBox_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt처리비고.KeyPress, txt처리비용.KeyPress, txt처리업체.KeyPress, txt처리불량수량.KeyPress, txt처리불량유형기타.KeyPress, cb처리불량유형.KeyPress, txt확정불량원인업체.KeyPress, cb처리방법.KeyPress, rbt완료.KeyPress, dt완료일시.KeyPress, txt접수비고.KeyPress, txt추정불량원인업체.KeyPress, txt현장담당자연락처.KeyPress, txt현장주소.KeyPress, txt납품수량.KeyPress, txt접수불량수량.KeyPress, dt납품일자.KeyPress, txt접수불량기타.KeyPress, cb접수불량유형.KeyPress, txt품명.KeyPress, txt현장담당자.KeyPress, txt매출처전화.KeyPress, txt매출처주소.KeyPress, txt출고처명.KeyPress, txt매출거래처명.KeyPress, dt접수일시.KeyPress, txt처리업체전화번호.KeyPress, txt처리업체담당자.KeyPress

        ' Enter acts like Tab. Setting Handled stops the key from reaching the control, and
        ' SelectNextControl moves forward through tab-stop controls, including nested ones,
        ' wrapping at the end.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            e.Handled = True
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)

            ' When focus lands on a combo box its list is opened, so the user can pick a value
            ' straight from the keyboard.
            If TypeOf (Me.ActiveControl) Is ComboBox Then
                DirectCast(Me.ActiveControl, ComboBox).DroppedDown = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' form keydown시  새로입력,저장,전표출력,납품일자지정 단축키
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub fm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F3 new slip, F5 save, F7 print slip, F12 toggle the delivery date. F4 and F6 are matched
        ' but do nothing. Keys pressed in child controls reach this handler only if the form
        ' previews keys.
        Select Case e.KeyCode
            Case Keys.F3
                btnNew_Click(sender, e)
            Case Keys.F5
                btnSave_Click(sender, e)
            Case Keys.F7
                btnSlipPrint_Click(sender, e)
            Case Keys.F12
                lbl납품일자지정_Click(sender, e)
            Case Keys.F4
            Case Keys.F6
        End Select
    End Sub

    Private Sub txt품명_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt품명.Validating

        Dim value As String

        ' If the trimmed text equals the value stored on GotFocus, nothing was edited, so the code
        ' and name stay as they are.
        If StartEditValue = txt품명.Text.Trim Then Exit Sub

        value = txt품명.Text.Trim

        ' Clearing the name also clears the item code, so the form never keeps a code without a
        ' name.
        If value = "" Then
            txt품명.Text = ""
            lbl품목코드.Text = ""
        Else
            ' ReciveValue1 and ReciveValue2 are reset before the lookup, so a result from an
            ' earlier search cannot be mistaken for a match.
            InitReciveValue()
            mFindGdsTextBoxKeydonw(value)

            ' An empty ReciveValue1 means no item was chosen, and both fields are cleared.
            ' Otherwise the typed text is replaced: a partial name such as "abc" becomes the full
            ' name in ReciveValue2, and the code goes in ReciveValue1. e.Cancel is never set, so
            ' focus always leaves.
            If ReciveValue1 = "" Then
                txt품명.Text = ""
                lbl품목코드.Text = ""
            Else
                txt품명.Text = ReciveValue2
                lbl품목코드.Text = ReciveValue1
            End If
        End If

    End Sub

    Private Sub fmSlipQcAs_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Button2 (Cancel) is the default, so pressing Enter on the prompt keeps the form open.
        Dim result As DialogResult = MessageBox.Show(Me.Text & "창을 닫으시겠습니까?", "창 닫기 확인", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        If result = System.Windows.Forms.DialogResult.OK Then
            e.Cancel = False
            MyBase.Dispose()
        Else
            ' Cancelling the FormClosing event keeps the form and its unsaved input open.
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' 완료일시 라디오버튼 클릭시 visible
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rbt완료_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbt완료.CheckedChanged, rbt접수.CheckedChanged, rbt취소.CheckedChanged, rbt고객과실.CheckedChanged
        ' One handler serves all four status buttons. Only rbt접수 hides the completion date;
        ' completed, cancelled and customer-fault statuses all show it. The event fires for both
        ' the button being cleared and the one being checked, and both calls give the same result.
        If rbt접수.Checked Then dt완료일시.Visible = False
        If rbt완료.Checked Then dt완료일시.Visible = True
        If rbt취소.Checked Then dt완료일시.Visible = True
        If rbt고객과실.Checked Then dt완료일시.Visible = True
    End Sub

    Private Sub fGridNotCompleteList_AfterRowColChange(sender As Object, e As RangeEventArgs) Handles fGridNotCompleteList.AfterRowColChange
        ' Row indexes below 1 cover the fixed header row and the -1 reported when nothing is
        ' selected, so only data rows are loaded.
        If e.NewRange.r1 < 1 Then Exit Sub
        InputDataLoadNotCompleteList(sender, e.NewRange.r1)
    End Sub

    ''' <summary>
    ''' Entering the grid reloads the selected row, so the input area matches the highlighted row
    ''' even if the user edited fields or looked at the other list in between.
    ''' </summary>
    Private Sub fGridNotCompleteList_GotFocus(sender As Object, e As System.EventArgs) Handles fGridNotCompleteList.GotFocus
        If fGridNotCompleteList.RowSel < 1 Then Exit Sub
        InputDataLoadNotCompleteList(sender, fGridNotCompleteList.RowSel)
    End Sub
    ''' <summary>
    ''' Same as the not-complete grid, but loads through InputDataLoadCompleteList.
    ''' </summary>
    Private Sub fGridCompleteList_GotFocus(sender As Object, e As System.EventArgs)
        If fGridCompleteList.RowSel < 1 Then Exit Sub
        InputDataLoadCompleteList(sender, fGridCompleteList.RowSel)
    End Sub

    ''' <summary>
    ''' A click on the row that is already selected raises no row change, so the click handler
    ''' reloads the row explicitly.
    ''' </summary>
    Private Sub fGridNotCompleteList_Click(sender As Object, e As System.EventArgs) Handles fGridNotCompleteList.Click
        If fGridNotCompleteList.RowSel < 1 Then Exit Sub
        InputDataLoadNotCompleteList(sender, fGridNotCompleteList.RowSel)
    End Sub

    ''' <summary>
    ''' Sorting moves different data under the same row index, so the input area is reloaded from
    ''' whatever row now sits at RowSel.
    ''' </summary>
    Private Sub fGridNotCompleteList_AfterSort(sender As Object, e As SortColEventArgs) Handles fGridNotCompleteList.AfterSort
        If fGridNotCompleteList.RowSel < 1 Then Exit Sub
        InputDataLoadNotCompleteList(sender, fGridNotCompleteList.RowSel)
    End Sub

    Private Sub lbl납품일자지정_Click(sender As System.Object, e As System.EventArgs) Handles lbl납품일자지정.Click
        ' Toggles whether the slip has a delivery date at all; a hidden picker stands for no
        ' delivery date.
        dt납품일자.Visible = Not dt납품일자.Visible

        ' Focus goes to the picker that was just shown, or to the delivery quantity when the
        ' picker is hidden, so focus never stays on a hidden control.
        If dt납품일자.Visible Then
            dt납품일자.Focus()
        Else
            txt납품수량.Focus()
        End If
    End Sub

End Class
