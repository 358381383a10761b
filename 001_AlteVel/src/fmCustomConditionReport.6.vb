' Lets a user save up to twelve named report setups and reload them later; each setup holds the
' chosen job plus five rows of field, condition and sort order from grdCondition. Saving builds a
' tagged string with MakeConditionString and stores it in registry value
' CUSTOM_CONDITION_REPORT_VAL1 to VAL12. LoadCondtionReg then re-reads every slot to refresh the
' title boxes. Loading resets the grids and hands the stored string to ApplyCondition, which
' selects the job and refills the condition rows. Double-clicking a result row copies its date,
' slip number and sub key into the shared formSendSlip values and opens the matching slip screen
' through fmMain, while the export button writes grdResult to a spreadsheet.
Partial Class fmCustomConditionReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves all twelve load buttons and picks the registry slot by the sender's Name,
    ''' so a button whose Name matches no case loads nothing.
    ''' </summary>
    Private Sub btnConditionLoad1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConditionLoad1.Click, _
        btnConditionLoad2.Click, btnConditionLoad3.Click, btnConditionLoad4.Click, btnConditionLoad5.Click, btnConditionLoad6.Click, _
        btnConditionLoad7.Click, btnConditionLoad8.Click, btnConditionLoad9.Click, btnConditionLoad10.Click, btnConditionLoad11.Click, btnConditionLoad12.Click

        '설정값 읽기 및-> 적용
        InitClearGrid(grdCondition)
        InitGrid(grdResult)
        Try
            ' Name is read late-bound from sender. An exception thrown anywhere in ApplyCondition,
            ' such as from a malformed stored string, lands in the Catch below and shows one
            ' generic message.
            Select Case sender.NAME
                Case "btnConditionLoad1"
                    Call ApplyCondition(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL1", ""))
                Case "btnConditionLoad2"
                    Call ApplyCondition(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL2", ""))
                Case "btnConditionLoad3"
                    Call ApplyCondition(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL3", ""))
                Case "btnConditionLoad4"
                    Call ApplyCondition(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL4", ""))
                Case "btnConditionLoad5"
                    Call ApplyCondition(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL5", ""))
                Case "btnConditionLoad6"
                    Call ApplyCondition(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL6", ""))
                Case "btnConditionLoad7"
                    Call ApplyCondition(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL7", ""))
                Case "btnConditionLoad8"
                    Call ApplyCondition(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL8", ""))
                Case "btnConditionLoad9"
                    Call ApplyCondition(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL9", ""))
                Case "btnConditionLoad10"
                    Call ApplyCondition(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL10", ""))
                Case "btnConditionLoad11"
                    Call ApplyCondition(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL11", ""))
                Case "btnConditionLoad12"
                    Call ApplyCondition(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL12", ""))
            End Select
        Catch ex As Exception
            MessageBox.Show("설정값 지정하기 오류.")
        End Try
    End Sub

    ''' <summary>
    ''' Parses a string in the layout MakeConditionString writes. The job combo is set before any
    ''' field parsing, so a string with a valid job but no field tags still changes the selected job
    ''' before the second check exits.
    ''' </summary>
    Private Sub ApplyCondition(ByVal v As String)
        Dim idx As Integer

        Dim strhaystack As String
        Dim ifind As Integer
        If v = "" Then
            MessageBox.Show("조건 설정값이 없습니다.", "설정값 오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        '1. 업무설정 적용

        idx = GetJobIndex(v)
        ' GetJobIndex returning -1 stops here, so that value is never assigned to the combo.
        If idx = -1 Then
            MessageBox.Show("선택업무 설정값 오류입니다.", "설정값 오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        cboSelectJob.SelectedIndex = idx

        '2. 조건필드 적용
        ifind = InStr(v, "<field>", CompareMethod.Text)
        ' CompareMethod.Text makes the search ignore case; zero means no field tag exists anywhere
        ' in the string.
        If ifind <= 0 Then
            MessageBox.Show("설정된 조건이 없습니다.", "설정값 오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Debug.Print(v)
        ' Keeps everything from the first field tag to the end. Example: in a 100-character string
        ' with the tag at position 40, the length is 100 - 39 = 61, covering characters 40 to 100.
        strhaystack = Mid(v, ifind, Len(v) - (ifind - 1))
        Debug.Print(strhaystack)

        ' Reads at most five field, condition and order groups, matching the five rows
        ' MakeConditionString writes. idx doubles as the grid row, so group n goes to row n.
        For idx = 1 To 5
            Dim strfield As String = ""
            Dim strcondition As String = ""
            Dim strorder As String = ""
            ifind = 0

            strfield = GetFieldString(strhaystack)
            strcondition = GetConditionString(strhaystack)
            strorder = GetOrderString(strhaystack)
            ' The next line drops everything up to and including the first closing order tag, so
            ' the next pass starts at the next group. Example: a 200-character haystack with the
            ' tag at 50 restarts at 50 + 8 = 58 with length 200 - 57 = 143, which reaches the end.
            ifind = InStr(strhaystack, "</order>", CompareMethod.Text)
            strhaystack = Mid(strhaystack, ifind + Len("</order>"), Len(strhaystack) - (ifind - 1 + Len("</order>")))
            Debug.Print(strhaystack)

            ' A group with any empty part leaves its grid row untouched, while later groups still
            ' land on their own row index.
            If strfield = "" OrElse strcondition = "" OrElse strorder = "" Then
                GoTo Label_Next_Line : 'field에 초기화되지 않은 조건 처리
            End If

            grdCondition(idx, "필드") = strfield
            grdCondition(idx, "조건") = strcondition
            grdCondition(idx, "정렬") = strorder
Label_Next_Line:
        Next

    End Sub

    ''' <summary>
    ''' Opens the slip behind the double-clicked result row; header rows and subtotal nodes are
    ''' ignored.
    ''' </summary>
    Private Sub grdResult_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdResult.DoubleClick
        '전표 이면 연동- 전표번호 취득 후 바로 연동
        If grdResult.Rows.Count <= 1 Then Exit Sub
        ' Row 1 is the first slip line when the subtotal sits below the data; subtotal rows open nothing.
        If grdResult.RowSel < 1 OrElse grdResult.Rows(grdResult.RowSel).IsNode Then Exit Sub

        ' Each job keeps its date in a differently named column, so the case picks that column,
        ' while slip number and sub key use the same columns for every job. The three shared
        ' values are set before the fmMain handler is called, so they are in place when it runs. A
        ' job value not listed here does nothing.
        Select Case cboSelectJob.SelectedValue.ToString
            Case "생산의뢰"
                formSendSlipDate = grdResult.Item(grdResult.RowSel, "작성일자")
                formSendSlipNo = grdResult.Item(grdResult.RowSel, "전표번호")
                formSendSlipSubKey = grdResult.Item(grdResult.RowSel, "서브키")
                Call fmMain.mnuSlipJob_ProductionRequest_Click(sender, e)
            Case "생산완료"
                formSendSlipDate = grdResult.Item(grdResult.RowSel, "생산일")
                formSendSlipNo = grdResult.Item(grdResult.RowSel, "전표번호")
                formSendSlipSubKey = grdResult.Item(grdResult.RowSel, "서브키")
                Call fmMain.mnuSlipJob_ProductionRequestComplete_Click(sender, e)
            Case "구매발주"
                formSendSlipDate = grdResult.Item(grdResult.RowSel, "주문일자")
                formSendSlipNo = grdResult.Item(grdResult.RowSel, "전표번호")
                formSendSlipSubKey = grdResult.Item(grdResult.RowSel, "서브키")
                Call fmMain.mnuSlipJob_BuyOrder_Click(sender, e)
            Case "매입"
                formSendSlipDate = grdResult.Item(grdResult.RowSel, "매입일자")
                formSendSlipNo = grdResult.Item(grdResult.RowSel, "전표번호")
                formSendSlipSubKey = grdResult.Item(grdResult.RowSel, "서브키")
                Call fmMain.mnuSlipJob_Meip_Click(sender, e)
            Case "매출"
                formSendSlipDate = grdResult.Item(grdResult.RowSel, "매출일자")
                formSendSlipNo = grdResult.Item(grdResult.RowSel, "전표번호")
                formSendSlipSubKey = grdResult.Item(grdResult.RowSel, "서브키")
                Call fmMain.mnuSlipJob_Mech_Click(sender, e)
            Case "반품"
                formSendSlipDate = grdResult.Item(grdResult.RowSel, "반품일자")
                formSendSlipNo = grdResult.Item(grdResult.RowSel, "전표번호")
                formSendSlipSubKey = grdResult.Item(grdResult.RowSel, "서브키")
                Call fmMain.mnuSlipJob_ReturnMech_Click(sender, e)
            Case "입금"
                formSendSlipDate = grdResult.Item(grdResult.RowSel, "입금일자")
                formSendSlipNo = grdResult.Item(grdResult.RowSel, "전표번호")
                formSendSlipSubKey = grdResult.Item(grdResult.RowSel, "서브키")
                Call fmMain.mnuSlipJob_MoneyIN_Click(sender, e)
            Case "출금"
                formSendSlipDate = grdResult.Item(grdResult.RowSel, "출금일자")
                formSendSlipNo = grdResult.Item(grdResult.RowSel, "전표번호")
                formSendSlipSubKey = grdResult.Item(grdResult.RowSel, "서브키")
                Call fmMain.mnuSlipJob_MoneyOUT_Click(sender, e)
        End Select
    End Sub

    ''' <summary>
    ''' Export needs the P_EXPORT permission and at least one row below the header, since a count of
    ''' 1 is the header row alone.
    ''' </summary>
    Private Sub btnSaveXls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveXls.Click
        If UserPermission.P_EXPORT = False Then MessageBox.Show("권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit Sub
        If grdResult.Rows.Count <= 1 Then MessageBox.Show("검색 결과가 없습니다.", "조회결과 없음", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
        Call ExportXLS(Me, grdResult, "조건조회")
    End Sub

    Private Sub btnConditionSave1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConditionSave1.Click, btnConditionSave2.Click, _
       btnConditionSave3.Click, btnConditionSave4.Click, btnConditionSave5.Click, btnConditionSave6.Click, btnConditionSave7.Click, btnConditionSave8.Click, btnConditionSave9.Click, _
       btnConditionSave10.Click, btnConditionSave11.Click, btnConditionSave12.Click

        '레지스트리로 저장

        Dim strTitle As String = ""
        strTitle = InputBox("설정 제목을 지정하세요.(예:구매업체별 특정품목 조회)", "설정값 제목 지정", "")
        ' Cancel on the InputBox also returns an empty string, so cancelling aborts the save the
        ' same way.
        If strTitle = "" Then
            MessageBox.Show("제목 없이 저장 되지 않습니다.", "저장 실패 확인", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' As with loading, the slot is chosen by the sender's Name; save button n writes the same
        ' registry value that load button n reads, so saving overwrites whatever that slot held.
        Select Case sender.NAME
            Case "btnConditionSave1"
                Call Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL1", MakeConditionString(strTitle))
            Case "btnConditionSave2"
                Call Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL2", MakeConditionString(strTitle))
            Case "btnConditionSave3"
                Call Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL3", MakeConditionString(strTitle))
            Case "btnConditionSave4"
                Call Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL4", MakeConditionString(strTitle))
            Case "btnConditionSave5"
                Call Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL5", MakeConditionString(strTitle))
            Case "btnConditionSave6"
                Call Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL6", MakeConditionString(strTitle))
            Case "btnConditionSave7"
                Call Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL7", MakeConditionString(strTitle))
            Case "btnConditionSave8"
                Call Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL8", MakeConditionString(strTitle))
            Case "btnConditionSave9"
                Call Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL9", MakeConditionString(strTitle))
            Case "btnConditionSave10"
                Call Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL10", MakeConditionString(strTitle))
            Case "btnConditionSave11"
                Call Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL11", MakeConditionString(strTitle))
            Case "btnConditionSave12"
                Call Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL12", MakeConditionString(strTitle))
        End Select

        ' Re-reads all twelve slots so the new title shows beside its button right after saving.
        Call LoadCondtionReg()

    End Sub

    ''' <summary>
    ''' Builds the stored text as title, job index, then five field, condition and order tag groups
    ''' in grid row order, which is exactly what GetConditionTitle, GetJobIndex and ApplyCondition
    ''' read back.
    ''' </summary>
    Private Function MakeConditionString(ByVal strtitle As String) As String
        Dim strVal As String = ""

        strVal &= "<title>"
        strVal &= strtitle
        strVal &= "</title>"

        strVal &= "<jobindex>"
        ' String concatenation turns the index into digits; with nothing selected it is stored as
        ' -1.
        strVal &= cboSelectJob.SelectedIndex
        strVal &= "</jobindex>"

        ' Empty cells still produce their tags, so every saved string has exactly five groups
        ' whatever the grid holds.
        For i As Integer = 1 To 5
            strVal &= "<field>"
            strVal &= grdCondition(i, "필드")
            strVal &= "</field>"

            strVal &= "<condition>"
            strVal &= grdCondition(i, "조건")
            strVal &= "</condition>"

            strVal &= "<order>"
            strVal &= grdCondition(i, "정렬")
            strVal &= "</order>"

        Next

        Debug.Print(strVal)
        Return strVal
    End Function

    ''' <summary>
    ''' Fills the twelve title boxes from the registry, each prefixed with two spaces; an empty slot
    ''' shows only those spaces.
    ''' </summary>
    Private Sub LoadCondtionReg()

        '레지스트리 읽기

        txtCondition1.Text = "  " & GetConditionTitle(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL1", ""))
        txtCondition2.Text = "  " & GetConditionTitle(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL2", ""))
        txtCondition3.Text = "  " & GetConditionTitle(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL3", ""))
        txtCondition4.Text = "  " & GetConditionTitle(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL4", ""))
        txtCondition5.Text = "  " & GetConditionTitle(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL5", ""))
        txtCondition6.Text = "  " & GetConditionTitle(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL6", ""))
        txtCondition7.Text = "  " & GetConditionTitle(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL7", ""))
        txtCondition8.Text = "  " & GetConditionTitle(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL8", ""))
        txtCondition9.Text = "  " & GetConditionTitle(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL9", ""))
        txtCondition10.Text = "  " & GetConditionTitle(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL10", ""))
        txtCondition11.Text = "  " & GetConditionTitle(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL11", ""))
        txtCondition12.Text = "  " & GetConditionTitle(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "CUSTOM_CONDITION_REPORT_VAL12", ""))

    End Sub

    ''' <summary>
    ''' Returns the text between the first opening and first closing title tags, or an empty string
    ''' when the Mid call fails.
    ''' </summary>
    Private Function GetConditionTitle(ByVal s As String) As String
        Dim strBack As String = ""
        Dim idx1, idx2 As Integer
        Dim strval As String

        Try
            idx1 = InStr(s, "<title>", CompareMethod.Text)
            idx2 = InStr(s, "</title>", CompareMethod.Text)
            ' Example: for a value starting with the title tag and holding ABC, idx1 = 1 and idx2
            ' = 11, so the start is 1 + 7 = 8 and the length 11 - 8 = 3, giving ABC. For an empty
            ' s both positions are 0, the length becomes -7 and Mid throws.
            strval = Mid(s, idx1 + Len("<title>"), idx2 - (idx1 + Len("<title>")))
            strBack = strval
        Catch ex As Exception
            ' The failure case, such as an empty registry slot, yields an empty title instead of
            ' stopping LoadCondtionReg partway through its twelve reads.
            strval = ""
        End Try
        Debug.Print(strval)
        strBack = strval
        Return strBack
    End Function
End Class
