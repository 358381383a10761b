' Manages the input, validation, saving and printing of A/S receipt slips on this form. Whether
' lbl전표번호 is filled is the state every handler reads: empty means a new slip, and filled means a
' loaded slip that will be updated. Saving runs btnSave_Click, then a permission check, then
' InputDataOK, then SaveGds, which builds SQL with MakeSqlNew or MakeSqlUpdate and runs it through
' RunQryInsert. It can then auto-print, logs the change with Add_Emp_His, and clears the inputs.
Partial Public Class fmSlipQcAs
    Inherits System.Windows.Forms.Form

    '닫기
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        '-- 창닫기
        Me.Close()
    End Sub

    '새전표
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click

        '-- 전표번호(lbl전표번호.text)에 값이 있으면 새전표 발행여부 물어본다.

        If UserPermission.P_SLIP_QCAS_ADD = False Then
            ' Without the add permission the handler stops here, before any input is touched.
            MessageBox.Show("A/S 신규 접수 권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' A filled slip number means a slip is loaded. The user must confirm before it is
        ' discarded, and the default button is Cancel.
        If lbl전표번호.Text <> "" Then
            If MessageBox.Show("현재 불러온 전표가 있습니다. 새 전표추가를 하시겠습니까?", "전표 추가 확인", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.OK Then
                Call InputDataClear()
                dt접수일시.Focus()
            End If
        Else
            Call InputDataClear()
            dt접수일시.Focus()
        End If

    End Sub

    '입력자료 Clear
    Private Sub InputDataClear()
        ' Resets every input to a blank new-slip state. Clearing lbl전표번호 is what makes the next
        ' save an insert instead of an update.
        txt납품수량.Value = 0
        txt접수불량수량.Value = 0
        txt처리불량수량.Value = 0
        txt처리비용.Value = 0
        txt매출거래처명.Text = ""
        txt매출처전화.Text = ""
        txt매출처주소.Text = ""
        txt접수불량기타.Text = ""
        txt접수비고.Text = ""
        txt현장담당자연락처.Text = ""
        txt현장담당자.Text = ""
        txt처리불량유형기타.Text = ""
        txt처리비고.Text = ""
        txt처리업체.Text = ""
        txt추정불량원인업체.Text = ""
        txt처리업체담당자.Text = ""
        txt처리업체전화번호.Text = ""
        txt출고처명.Text = ""
        txt품명.Text = ""
        txt현장주소.Text = ""
        txt확정불량원인업체.Text = ""

        ' Index 0 needs each combo box to hold at least one item, or the assignment throws.
        cb처리불량유형.SelectedIndex = 0
        cb처리방법.SelectedIndex = 0
        cb접수불량유형.SelectedIndex = 0

        ' A cleared slip always starts with the 접수 status selected.
        rbt접수.Checked = True
        rbt완료.Checked = False
        rbt취소.Checked = False
        rbt고객과실.Checked = False

        chk팩스전송처리.Checked = False

        dt접수일시.Value = Now
        dt완료일시.Value = Now
        dt납품일자.Value = Now

        ' The completion and delivery dates are hidden again after a reset.
        dt완료일시.Visible = False
        dt납품일자.Visible = False

        lbl품목코드.Text = ""
        lbl접수직원.Text = ""
        lbl전표번호.Text = ""
        lbl매출처코드.Text = ""
        lbl담당.Text = ""
        lbl추정불량원인업체코드담당자.Text = ""
        lbl추정불량원인업체전화.Text = ""
        lbl추정불량원인업체팩스.Text = ""
    End Sub

    '같은 현장 등록용 입력값 Clear
    Private Sub InputDataClearSameClient()
        ' Only the item, quantity, receipt defect and slip-number fields are reset. Customer,
        ' site, contact and handling fields are kept, so another item for the same site can be
        ' entered.
        txt납품수량.Value = 0
        txt접수불량수량.Value = 0
        txt접수불량기타.Text = ""
        txt품명.Text = ""

        cb접수불량유형.SelectedIndex = 0

        dt납품일자.Value = Now
        dt납품일자.Visible = False

        lbl품목코드.Text = ""
        lbl접수직원.Text = ""
        ' Clearing the slip number makes the next save insert a new row rather than overwrite the
        ' slip just saved.
        lbl전표번호.Text = ""
        lbl담당.Text = ""
    End Sub

    '입력값 체크
    Private Function InputDataOK() As Boolean
        ' Fields are checked in order and the check stops at the first blank one, which gets
        ' focus. The result is True only when both fields are non-blank after trimming.
        Dim rtn As Boolean = False
        If txt현장담당자.Text.Trim() = "" Then
            MessageBox.Show("현장담당자가 없습니다.", "입력값 체크 오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txt현장담당자.Focus()
        ElseIf txt현장담당자연락처.Text.Trim() = "" Then
            MessageBox.Show("현장담당자 연락처가 없습니다.", "입력값 체크 오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txt현장담당자연락처.Focus()
        Else
            rtn = True
        End If
        Return rtn
    End Function

    '저장
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        ' Both the add and the modify permission are required, whether the save is new or an
        ' update.
        If (UserPermission.P_SLIP_QCAS_ADD = False) Or (UserPermission.P_SLIP_QCAS_MOD = False) Then
            MessageBox.Show("권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Moving focus to the button takes it off the current editor first, so any value still
        ' being typed is committed before the fields are read.
        btnSave.Focus()

        If InputDataOK() = False Then Exit Sub

        '"lbl전표번호" 텍스트값에 따라 새로 입력된건지, 기존의 업데이트 하는건지 결정한다...
        If lbl전표번호.Text.Trim() <> "" Then '수정 업데이트
            If SaveGds(EnumSaveType.TypeUpdateSave) Then
                MessageBox.Show("저장되었습니다.", "확인", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' A failure to write the history is swallowed, so it never undoes or hides a save
                ' that succeeded.
                Try
                    Call Add_Emp_His(Uid, "A/S정보 수정", "QCAS", txt현장담당자.Text.Trim & " 의 A/S정보 수정 성공", "")
                Catch ex As Exception

                End Try
                GridDataReload()
                InputDataClear()
                dt접수일시.Focus()
            End If
        Else '신규입력
            If SaveGds(EnumSaveType.TypeNewSave) Then
                Try
                    Call Add_Emp_His(Uid, "A/S정보 접수", "QCAS", txt현장담당자.Text.Trim & " 의 A/S정보 접수 성공", "")
                Catch ex As Exception

                End Try
                ' The default is No. Choosing Yes keeps the site data and only clears the item
                ' fields for the next entry.
                If MessageBox.Show("저장되었습니다." & vbCrLf & "같은 현장의 다른 품목으로 계속 등록하시겠습니까?",
                                   "계속 등록 확인", MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                   MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    GridDataReload()
                    InputDataClear()
                    dt접수일시.Focus()
                Else
                    InputDataClearSameClient()
                    txt품명.Focus()
                End If

            End If
        End If
    End Sub

    '전표출력
    Private Sub btnSlipPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSlipPrint.Click
        If UserPermission.P_REPORTPRINT = False Then
            MessageBox.Show("권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Printing needs a loaded slip. Its receipt date and slip number are handed on through
        ' SendValue1 and SendValue2.
        If (lbl전표번호.Text <> "") Then
            SendValue1 = dt접수일시.Value.ToShortDateString '날자보냄
            SendValue2 = lbl전표번호.Text               '전표번호 보냄
        Else
            MessageBox.Show("인쇄할 전표를 먼저 선택하세요...", "전표선택오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        '전표인쇄
        PrintPreviewType = chkPrintPreview.Checked '미리보기 체크값
        Call PrtReport("A/S접수증", lbl전표번호.Text.Trim(), "", "", "", "", "")
    End Sub

    '실 저장처리
    Private Function SaveGds(ByVal st As EnumSaveType) As Boolean

        Dim IntRtn As Integer = 1
        Dim strSql As String = ""
        Dim r As Boolean = False

        ' The SQL is built before the update confirmation, so cancelling discards a statement that
        ' is already made.
        Select Case st
            Case EnumSaveType.TypeNewSave
                strSql = MakeSqlNew()   '입력 SQL 가져오기
            Case EnumSaveType.TypeUpdateSave
                strSql = MakeSqlUpdate()   '수정 SQL 가져오기
        End Select
        Debug.Print(strSql)
        '--수정, 입력에 따른 반응...
        If st = modVar.EnumSaveType.TypeUpdateSave Then

            ' Cancelling returns False, so the caller neither reloads the grid nor clears the
            ' inputs.
            If MessageBox.Show("현재 접수건을 수정 저장하시겠습니까?" & vbCrLf & vbCrLf & "수정사항은 복구되지 않습니다.",
                               "업데이트 확인", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Cancel Then
                Return r
            End If

        End If

        Try
            ' The result is mapped as follows. 0 means success. -1 jumps straight to the end, so
            ' the function returns False with no message. Any other value, for example 2, shows
            ' the error message.
            Select Case RunQryInsert(strSql)
                Case -1
                    GoTo EndOut
                Case 0
                    GoTo NormalOut
                Case Else
                    GoTo ErrorOut
            End Select
NormalOut:
            '--Main에 입력 성공시
            r = True
            '자동인쇄 체크값 확인
            If chkAutoPrint.Checked = True Then
                PrintPreviewType = chkPrintPreview.Checked
                Call PrtReport("A/S접수증", ReciveValue1, "", "", "", "", "")
            End If

            Debug.Print(ReciveValue1)

            ' SendValue1 and SendValue2 are cleared only after a successful save.
            SendValue1 = ""
            SendValue2 = ""
            GoTo EndOut
ErrorOut:
            MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
EndOut:
        Catch ex As Exception

            ' Any exception is shown to the user, and the function then returns False.
            MessageBox.Show(ex.Message)
        End Try

        Return r

    End Function

End Class
