' Partial form class behind one kind of sales slip screen. It builds the SQL batch that deletes
' the current slip, loads production request lines into the slip grid, and fills and extends the
' transport combo. It also moves a slip to another date, saves print options to the registry,
' copies memo text between grid columns and looks up a site. Dialogs exchange data through shared
' globals: SendValue1 and the formSend* values go in, and ReciveValue1 and ReciveValue2 come back.
' Queries run through RunQrySelect and RunQryInsert, and selects read through the shared OleRdr
' reader, which each branch closes after use.
Partial Public Class fmSlipMech
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------------------------------------------------------------
    ' [  해당 전표를 삭제하기위한 SQL 문자열 생성 ]
    '------------------------------------------------------------------------------------------------------------------------------------
    Private Function MakeSqlDelete() As String

        ' tmpSql collects the batch text. FinalSql is set from it only after every append
        ' succeeds, so any exception makes the function return an empty string.
        Dim tmpSql As String = "", FinalSql As String = ""

        Try
            tmpSql &= "-----------------------------------------------------------------------                   " & vbCrLf
            tmpSql &= "-- 매출디테일 테이블에서 전표의 상세 리스트 개별 삭제 처리 쿼리                           " & vbCrLf
            tmpSql &= "-----------------------------------------------------------------------                   " & vbCrLf
            ' Nothing in the batch splits it with GO, so both variables stay in scope from the
            ' cursor loop through the final master delete and SELECT.
            tmpSql &= "DECLARE @SlipNo     nvarchar(50)                                                          " & vbCrLf
            tmpSql &= "DECLARE @SlipSubNo  int                                                                   " & vbCrLf
            tmpSql &= "-- 변수 선언 끝                                                                           " & vbCrLf

            tmpSql &= "-----------------------------------------------------------------------                   " & vbCrLf
            tmpSql &= "-- 커서 선언 및 사용테이블 정의                                                           " & vbCrLf
            tmpSql &= "-----------------------------------------------------------------------                   " & vbCrLf
            ' The slip number comes from the label, trimmed, with each single quote doubled so the
            ' value stays inside the T-SQL string literal.
            tmpSql &= "SET @SlipNo = '" & Me.lblSlipCode.Text.Trim.Replace("'", "''") & "';                                            " & vbCrLf

            ' The cursor walks only the subkeys of detail rows that belong to this slip number.
            tmpSql &= "DECLARE Cur CURSOR FOR                                                                    " & vbCrLf
            tmpSql &= "SELECT SD.subkey FROM [sale-sub] as sd                                     " & vbCrLf
            tmpSql &= "WHERE  SD.[sale no] = @SlipNo;                                                            " & vbCrLf

            tmpSql &= "-----------------------------------------------------------------------                   " & vbCrLf
            tmpSql &= "OPEN Cur;                              -- 커서 오픈                              " & vbCrLf
            tmpSql &= "FETCH NEXT FROM Cur INTO @SlipSubNo;   -- 최초 레코드 한개 읽어 오기             " & vbCrLf

            tmpSql &= "-----------------------------------------------------------------------                   " & vbCrLf
            ' Each fetched subkey is removed with its own DELETE, so each detail row goes through
            ' a separate statement instead of one bulk delete.
            tmpSql &= "WHILE @@FETCH_STATUS = 0                                                                  " & vbCrLf
            tmpSql &= "BEGIN                                                                                     " & vbCrLf
            tmpSql &= "    -- 삭제성공이면 트리거 동작하여 재고 변경됨.                                          " & vbCrLf
            tmpSql &= "    DELETE FROM [sale-sub]  WHERE [SALE NO] = @SlipNo AND [SUBKEY] = @SlipSubNo              " & vbCrLf
            tmpSql &= "	FETCH NEXT FROM Cur	INTO @SlipSubNo;   -- 다음 레코드 한개 읽어 오기            " & vbCrLf
            tmpSql &= "END                                                                                       " & vbCrLf

            tmpSql &= "-----------------------------------------------------------------------                   " & vbCrLf
            tmpSql &= "CLOSE Cur;                                                                                " & vbCrLf
            tmpSql &= "DEALLOCATE Cur;                                                                           " & vbCrLf

            tmpSql &= "-----------------------------------------------------------------------                   " & vbCrLf
            tmpSql &= "-- 커서 닫고 메모리 해제                                                                  " & vbCrLf
            tmpSql &= "-----------------------------------------------------------------------                   " & vbCrLf
            tmpSql &= "-- 위에서 사용한 지역변수는 아직 살아 있음 , GO 명령을 사용하면 변수들을 사용할 수 없음   " & vbCrLf
            tmpSql &= "-- 매출마스터 테이블에서 삭제 처리 쿼리                                                   " & vbCrLf
            tmpSql &= "-----------------------------------------------------------------------                   " & vbCrLf
            ' The master row is deleted only after the loop has removed every detail row, so
            ' details always go before their header.
            tmpSql &= "DELETE FROM SALE  WHERE [SALE NO] = @SlipNo                                               " & vbCrLf
            tmpSql &= "-----------------------------------------------------------------------                   " & vbCrLf
            tmpSql &= "PRINT @SlipNo + ' 매출 전표 삭제됨..'                                                     " & vbCrLf
            tmpSql &= "-----------------------------------------------------------------------                   " & vbCrLf
            tmpSql &= "---------------삭제 끝 - 삭제 쿼리 끝...     --------------------------                   " & vbCrLf
            ' The final SELECT returns the slip number as a one-row result set, after the PRINT
            ' message.
            tmpSql &= "SELECT @SLIPNO;                                                                           " & vbCrLf

            FinalSql = tmpSql

        Catch ex As Exception
            Debug.Print(ex.Message)
            FinalSql = ""
        End Try
        ' The batch text is printed to the debug output whether or not building it succeeded.
        Debug.Print(tmpSql)
        Return FinalSql

    End Function

    Private Sub fGrid_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles fGrid.Enter

        ' Row 0 is the header, so entering the grid moves to at least data row 1. The column is
        ' raised to the 품명 column when it sits left of it. For example, entering at row 0, column
        ' 0 lands on row 1 in the 품명 column.
        If Me.fGrid.Row < 1 Then Me.fGrid.Row = 1
        If Me.fGrid.Col < Me.fGrid.Cols("품명").Index Then Me.fGrid.Col = Me.fGrid.Cols("품명").Index

    End Sub

    '////////////////////////////////////////운송 id 목록/////////////////////////////////////////////
    Private Sub ComboSetup_운송ID()

        ' SendMsg holds the transport list query: id as 운송코드 plus the method text, ordered by id.
        Dim SendMsg As String

        Dim TmplIst As New ArrayList
        Dim ListCombo As New ArrayList


        SendMsg = "SELECT                                  " & vbCrLf
        SendMsg &= "     운송.운송id AS 운송코드   " & vbCrLf
        SendMsg &= "    ,운송방법                  " & vbCrLf
        SendMsg &= "FROM                           " & vbCrLf
        SendMsg &= "     운송code AS 운송          " & vbCrLf
        SendMsg &= "ORDER BY                       " & vbCrLf
        SendMsg &= "     운송.운송ID               " & vbCrLf

        Try

            ' Only a RunQrySelect result of 1 rebuilds the combo. Every other code just closes the
            ' shared reader and leaves the combo's existing data source as it was.
            Select Case (RunQrySelect(SendMsg, OleRdr))
                Case 0
                    OleRdr.Close()
                Case 1
                    ' 0번째 항목(콤보박스 초기화시 빈값) 한개 추가후, 테이블의 내용으로 콤보 박스 목록 구성  
                    ListCombo.Add(New ClsComboDataSource("-1", "0:미지정"))
                    ' dataCount numbers the display text from 1. A placeholder with value "-1" is
                    ' always first, so the first table row shows as "1:<method>" and the
                    ' placeholder as "0:미지정".
                    Dim dataCount As Integer = 0
                    While OleRdr.Read
                        dataCount = dataCount + 1
                        ' The stored value is the raw transport id. Only the display text carries
                        ' the running number.
                        ListCombo.Add(New ClsComboDataSource(OleRdr("운송코드"), dataCount.ToString & ":" & OleRdr("운송방법")))
                    End While

                    OleRdr.Close()                                  ' 리더기 닫기
                    ' 콤보박스에 배열결과 셋팅 

                    Me.cboLogis.ValueMember = "CboValue"                                    ' 실제값
                    Me.cboLogis.DisplayMember = "CboDisplay"                                ' 표시값
                    Me.cboLogis.DataSource = ListCombo                                      ' 리스트 배열 
                    ' The value column is hidden, and the display column is sized 20 pixels
                    ' narrower than the combo so the whole list shows as a single text column.
                    Me.cboLogis.Splits(0).DisplayColumns("CboValue").Visible = False         ' 0번째 칼럼 숨김 
                    Me.cboLogis.Splits(0).DisplayColumns("CboDisplay").Width = Me.cboLogis.Width - 20 ' 1번째 칼럼 넓이 조절 
                    Me.cboLogis.ColumnHeaders = False                                       ' 칼럼헤더(상단) 숨김 
                    ' Index 0 is the placeholder entry. Any error while selecting it is swallowed
                    ' so the setup still finishes.
                    Try
                        Me.cboLogis.SelectedIndex = 0    ' 처음 자료 선택된 것으로 인덱스 설정 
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

    Private Sub cboLogis_Enter(sender As Object, e As System.EventArgs) Handles cboLogis.Enter
        ' Records the selected value when the combo gains focus, so the Validating handler can
        ' compare it with the value on leaving.
        StartEditValue = CType(sender, C1.Win.C1List.C1Combo).SelectedValue
    End Sub

    Private Sub cboLogis_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cboLogis.Validating
        If StartEditValue = CType(sender, C1.Win.C1List.C1Combo).SelectedValue Then

        End If
    End Sub

    Private Sub btnProductionRequestLoad_Click(sender As System.Object, e As System.EventArgs) Handles btnProductionRequestLoad.Click

        ' A client code must be present, because it is passed to the request search dialog as its
        ' filter.
        If Me.lblClientCode.Text = "" Then
            MessageBox.Show("거래처가 선택되지 않았습니다." & vbCrLf & vbCrLf & "먼저 거래처를 선택하세요.", "거래처 선택 확인", MessageBoxButtons.OK)
            Me.txtClientName.Focus()
            Exit Sub
        End If

        ' Clearing both global sets first means a value left over from an earlier dialog cannot be
        ' taken for this dialog's result.
        InitReciveValue()
        InitSendValue()

        ' The search dialog reads the client code from SendValue1 and returns the chosen request
        ' number in ReciveValue1.
        SendValue1 = Me.lblClientCode.Text.Trim
        fmFindProductionRequestByClientNo.ShowDialog()

        If ReciveValue1 = "" Then
            ' 불러올 생산의뢰서 번호가 넘어온 값이 없을 경우 - 취소 버튼 누른것으로 간주
            Exit Sub
        End If

        ' Yes appends after the current lines, No clears the grid first, and Cancel, the default
        ' button, stops here.
        Select Case MessageBox.Show("전표의 마지막줄에 추가 - (예)" & vbCrLf & vbCrLf & _
                                    "전표의 전체 입력값 지우고 새로 추가 - (아니오)" & vbCrLf & vbCrLf & _
                                    "불러오기 취소는 (취소) 버튼을 누르세요.", _
                                    "추가 방법 확인", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3)
            Case Windows.Forms.DialogResult.Yes
                ' The text box receives whatever AddLoadRequestSlip returns: the request number on
                ' success, or an empty string when the query or the fill fails.
                Me.txtProductionRequest.Text = AddLoadRequestSlip(ReciveValue1, SlipListAddType.AddLast)
            Case Windows.Forms.DialogResult.No
                Me.txtProductionRequest.Text = AddLoadRequestSlip(ReciveValue1, SlipListAddType.AddNew)
            Case Windows.Forms.DialogResult.Cancel
                Exit Sub
        End Select

    End Sub

    ''' <summary>
    ''' Returns ReqSlipNo only when its lines were read into the grid, and an empty string in every
    ''' other case, including an empty ReqSlipNo.
    ''' </summary>
    Private Function AddLoadRequestSlip(ByVal ReqSlipNo As String, ByVal LoadType As modVar.SlipListAddType) As String

        Dim LoadedSlipNo As String = ""

        If ReqSlipNo = "" Then
            Return LoadedSlipNo
        End If

        Dim SendMsg As String

        ' Request lines are left-joined to the item master by code, so a line whose code has no
        ' item still loads with an empty name. ISNULL makes quantity and price default to 0 and
        ' the memo to ''. Ordering by SUBKEY keeps the grid lines in request order.
        SendMsg = "SELECT                                                                 " & vbCrLf
        SendMsg &= "     생산의뢰서브.CODE              AS 품목코드               " & vbCrLf
        SendMsg &= "    ,품목.품명                      AS 품명                   " & vbCrLf
        SendMsg &= "    ,품목.특징                      AS 특징                   " & vbCrLf
        SendMsg &= "    ,생산의뢰서브.Number            AS 의뢰번호               " & vbCrLf
        SendMsg &= "    ,ISNULL(생산의뢰서브.수량,0)    AS 수량                   " & vbCrLf
        SendMsg &= "    ,ISNULL(품목.[U/P],0)           AS 단가     -- U/P        " & vbCrLf
        SendMsg &= "    ,ISNULL(생산의뢰서브.비고,'')   AS 비고                   " & vbCrLf
        SendMsg &= "FROM                                                          " & vbCrLf
        SendMsg &= "    [생산의뢰-SUB] AS 생산의뢰서브 LEFT JOIN 품목코드 AS 품목 " & vbCrLf
        SendMsg &= "    ON 생산의뢰서브.CODE = 품목.품목코드                      " & vbCrLf
        SendMsg &= "WHERE                                                         " & vbCrLf
        ' Single quotes in the request number are doubled so it stays inside the string literal.
        SendMsg &= "    생산의뢰서브.NUMBER = '" & ReqSlipNo.Replace("'", "''") & "'                 " & vbCrLf
        SendMsg &= "ORDER BY                                                      " & vbCrLf
        SendMsg &= "    SUBKEY                                                    " & vbCrLf

        Try

            Select Case (RunQrySelect(SendMsg, OleRdr))
                Case 0
                    OleRdr.Close()
                    Exit Try
                Case 1
                    ' In AddNew mode the grid is cut back to the header, its content is cleared,
                    ' and one blank row is added to receive the first line. In AddLast mode,
                    ' writing starts at whatever row is currently last.
                    If LoadType = SlipListAddType.AddNew Then
                        ' 전체 삭제후 추가인 경우 
                        Me.fGrid.Rows.Count = 1
                        Me.fGrid.Clear(C1.Win.C1FlexGrid.ClearFlags.Content)
                        Me.fGrid.Rows.Add()
                    End If
                    ' 불러온 제조사양서 디테일 자동 할당하여 전표에 기입
                    While OleRdr.Read()
                        ' 품목코드 보이지 않게 입력 
                        Me.fGrid.Item(Me.fGrid.Rows.Count - 1, "품목코드") = OleRdr("품목코드")
                        ' Every field is written to the last row, Rows.Count - 1. A new row is
                        ' added after each record, so the grid always ends with one trailing empty
                        ' row.
                        Me.fGrid.Item(Me.fGrid.Rows.Count - 1, "품명") = OleRdr("품명")
                        Me.fGrid.Item(Me.fGrid.Rows.Count - 1, "특징") = OleRdr("특징")
                        Me.fGrid.Item(Me.fGrid.Rows.Count - 1, "수량") = OleRdr("수량")
                        Me.fGrid.Item(Me.fGrid.Rows.Count - 1, "UP") = OleRdr("단가")
                        ' UP keeps the list price. 기본할인단가 and 단가 both get that price passed
                        ' through CalcDcRateToMoney with the rate in lblDcRate, and a DBNull price
                        ' is treated as 0. If lblDcRate is not numeric, CDbl throws, the Catch is
                        ' reached, and the function returns an empty string.
                        Me.fGrid.Item(Me.fGrid.Rows.Count - 1, "기본할인단가") = CalcDcRateToMoney(IIf(IsDBNull(OleRdr("단가")), 0, OleRdr("단가")), CDbl(lblDcRate.Text))
                        Me.fGrid.Item(Me.fGrid.Rows.Count - 1, "단가") = CalcDcRateToMoney(IIf(IsDBNull(OleRdr("단가")), 0, OleRdr("단가")), CDbl(lblDcRate.Text))
                        Me.fGrid.Item(Me.fGrid.Rows.Count - 1, "내부비고") = OleRdr("비고")
                        ' 소계는 계산공식으로 입력 
                        CalcGridRow(Me.fGrid.Rows.Count - 1)
                        Me.fGrid.Rows.Add()
                    End While
                    ' Row numbers are assigned once after the loop, so appended rows follow on
                    ' from the existing ones.
                    GridNumbering(Me.fGrid)
                    OleRdr.Close()

                    ' This is the only place LoadedSlipNo is set, so success means the query
                    ' returned code 1 and the whole loop completed.
                    LoadedSlipNo = ReqSlipNo
                Case -1
                    OleRdr.Close()
                Case Else
                    OleRdr.Close()
            End Select

        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try

        Return LoadedSlipNo

    End Function

    Private Sub txtClientName_LostFocus(sender As Object, e As EventArgs) Handles txtClientName.LostFocus, txtSlipMemo1.LostFocus,
                                                                                  txtProductionRequest.LostFocus, txt현장명.LostFocus
        ' One handler covers the lost-focus colouring for all four text boxes listed.
        txtBoxLostFocusColor(sender, e)
    End Sub

    ' =======================================================================================================================
    ' [전표 날짜이동]
    '  - 해당 전표를 다른 날짜로 이동을 처리(전표번호변경으로 인한 Trigger 이벤트 및 동시에 관련된 테이블 Relation 처리) 
    '  - 날짜이동 절차 
    '    1. 날짜 이동전 이동할 날짜 전표가 존재하는지 검사하여 존재하지 않면 실행 
    '    2. 동시에 주문 마스타 테이블의 전표번호 변경, 관련 출하 주문 마스타의 의뢰번호 변경 처리  
    ' =======================================================================================================================
    Private Sub btnSlipMove_Click(sender As System.Object, e As System.EventArgs) Handles btnSlipMove.Click

        ' The modify permission is checked before anything else, so users without it never reach
        ' the dialog.
        If UserPermission.P_SLIP_매출_MOD = False Then
            MessageBox.Show("권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' Focusing the button takes focus off any editor first, so that control's leave handling
        ' runs before the dialog opens.
        Me.btnSlipMove.Focus()

        If Me.lblSlipCode.Text = "" Then
            MessageBox.Show("이동할 전표가 지정되지 않았습니다." & vbCrLf & "이동할 전표를 먼저 선택하세요.", "전표이동 안내", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' 전표 날짜 변경 이벤트 발생. returnValue 를 체크하여 성공시 날짜 리로드
        formSendSlipType = enumSlipTypeCode.SLIP_TYPE_MECH                      ' 전표이동 dialog 로 보낼 현재 전표 코드 
        formSendSlipNo = Me.lblSlipCode.Text                                    ' 전표이동 dialog 로 보낼 현재 전표 번호 
        formSendSlipDate = Me.dtSlipDate.Value.ToShortDateString                ' 전표이동 dialog 로 보낼 현재 전표 날짜 
        fmMoveSlipDate.ShowDialog()

        ' A non-empty ReciveValue1 is taken as a successful move. Any other result leaves the
        ' screen untouched.
        If ReciveValue1 <> "" Then  ' 새로운 전표번호로 리턴후 변경된 날짜로 이동 처리 
            Try
                ' An error while writing the history record is ignored, so a logging failure does
                ' not stop the follow-up steps.
                Add_Emp_His(Uid, "매출전표_날짜이동", "sale", "전표번호 ( " & ReciveValue1 & " ) 날짜이동 성공", ReciveValue1)
            Catch ex As Exception
            End Try

            If MessageBox.Show("전표이동이 성공하였습니다." & vbCrLf & "변경된 날짜로 이동하시겠습니까?", "날짜 이동 확인", _
                                      MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                ' 변경된 날짜(ReciveValue2)로 옮겨 해당 날짜의 전표를 리로드 
                dtSlipDate.Value = ReciveValue2
            Else
                ' 변경된 날짜로 이동하지 않았으면, 이동전 날짜 유지한 상태로
                ' 일일 내역을 다시 리로드받게 하여 이동된 전표 리스트 제거 
                ReloadDailyLIst()
                ' The moved slip no longer belongs to the shown date, so the daily list is
                ' reloaded and the entry area is reset before focus returns to the client name.
                SlipInit()
                Me.txtClientName.Focus()
            End If
        End If

    End Sub


    ' =======================================================================================================================
    ' [옵션 패널 화면 제어]
    ' =======================================================================================================================
    Private Sub btnCloseOption_Click(sender As System.Object, e As System.EventArgs) Handles btnCloseOption.Click
        ' The option panel is only hidden here. Double-clicking lblOption shows it again.
        pnlOption.Visible = False
    End Sub

    Private Sub lblOption_DoubleClick(sender As System.Object, e As System.EventArgs) Handles lblOption.DoubleClick
        ' BringToFront puts the panel above the other controls it overlaps.
        pnlOption.Visible = True
        pnlOption.BringToFront()
    End Sub

    Private Sub chkAutoPrint_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkAutoPrint.CheckedChanged

        If chkAutoPrint.Checked Then
            ' Each print option is saved as "1" or "0" under its own value name as soon as the box
            ' changes.
            Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_AUTOPRINTMECH", "1")
        Else
            Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_AUTOPRINTMECH", "0")
        End If

    End Sub

    Private Sub chkPrintPreview_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkPrintPreview.CheckedChanged

        If chkPrintPreview.Checked Then
            Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_PRINTPREVIEWMECH", "1")
        Else
            Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_PRINTPREVIEWMECH", "0")
        End If

    End Sub

    Private Sub chkPrint단가_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkPrint단가.CheckedChanged

        If chkPrint단가.Checked Then
            Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_MECH_PRINT단가", "1")
        Else
            Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_MECH_PRINT단가", "0")
        End If

    End Sub

    Private Sub chkPrint소계_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkPrint소계.CheckedChanged

        If chkPrint소계.Checked Then
            Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_MECH_PRINT소계", "1")
        Else
            Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_MECH_PRINT소계", "0")
        End If

    End Sub

    Private Sub chkPrint합계_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkPrint합계.CheckedChanged

        If chkPrint합계.Checked Then
            Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_MECH_PRINT합계", "1")
        Else
            Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_MECH_PRINT합계", "0")
        End If

    End Sub

    Private Sub chkPrint박스인쇄_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkPrint박스인쇄.CheckedChanged

        If chkPrint박스인쇄.Checked Then
            Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_MECH_PRINT박스인쇄", "1")
        Else
            Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_MECH_PRINT박스인쇄", "0")
            ' Unchecking box printing also unchecks remainder printing. If that box was checked,
            ' its own handler then runs and writes "0" for it as well.
            chkPrint박스잔량인쇄.Checked = False
        End If

    End Sub

    Private Sub chkPrint박스잔량인쇄_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkPrint박스잔량인쇄.CheckedChanged

        ' Remainder printing can only be saved as "1" while box printing is checked. Checking it
        ' while box printing is off stores "0" and unchecks it straight away.
        If chkPrint박스인쇄.Checked = True Then
            If chkPrint박스잔량인쇄.Checked Then
                Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_MECH_PRINT박스잔량인쇄", "1")
            Else
                Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_MECH_PRINT박스잔량인쇄", "0")
            End If
        Else
            Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_MECH_PRINT박스잔량인쇄", "0")
            chkPrint박스잔량인쇄.Checked = False
        End If
       
    End Sub


    Private Sub gbDayList_DoubleClick(sender As System.Object, e As System.EventArgs) Handles gbDayList.DoubleClick

        ' Double-clicking toggles the day list between 70% of the form height and the stored
        ' DayListHeight. For example, an 800-pixel-high form gives 560 pixels.
        If DayListHeightIsBig = False Then
            gbDayList.Height = Me.Height * 0.7
            DayListHeightIsBig = True
        Else
            gbDayList.Height = DayListHeight
            DayListHeightIsBig = False
        End If
    End Sub

 
    ' ===================================================================================
    ' 마우스 포인터를 그리드 내부로 가져올시, 자동으로 그리드 이동은 없으나, 
    ' 한글 입력상태로 변경하여 주는 이벤트 
    ' ===================================================================================
    Private Sub fGrid_EnterCell(sender As System.Object, e As System.EventArgs) Handles fGrid.EnterCell
        ' The IME mode is set to Hangul only when it differs, so each cell entry does not reassign
        ' it.
        If Me.fGrid.ImeMode <> Windows.Forms.ImeMode.Hangul Then Me.fGrid.ImeMode = Windows.Forms.ImeMode.Hangul
    End Sub

    '////////////////////////////////////////////////////////////////////////////////////////////////
    '// 현장명 자동완성 관련 코드 
    '////////////////////////////////////////////////////////////////////////////////////////////////
    '함수의 기능 : 현장명 추가 폼을 출력
    Private Sub lbl현장명추가_Click(sender As System.Object, e As System.EventArgs) Handles lbl현장추가.Click
        ' The site registration dialog is shown modally. Nothing on this form is refreshed when it
        ' closes.
        fmRegSite.ShowDialog()
    End Sub

    '/////////////////////////////////////////////////////////////////////////////////////////////////
    '//운송ID 가 추가될 경우 처리 
    '/////////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub lbl운송ID추가_Click(sender As System.Object, e As System.EventArgs) Handles lbl운송ID추가.Click

        ' Adding a transport id needs the base-info add permission.
        If UserPermission.P_BASE_INFO_ADD = False Then
            MessageBox.Show("권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        Dim SendMsg As String = ""
        ' An empty result, from Cancel or blank input, ends the handler without touching the
        ' database.
        Dim newName As String = InputBox("", "운송ID 추가")
        If newName = "" Then
            Exit Sub
        End If

        Try

            SendMsg &= "-- 변수 선언 시작                                                                 " & vbCrLf
            SendMsg &= "DECLARE @운송ID명    NVARCHAR(50)                                                 " & vbCrLf
            ' The new name is trimmed, and single quotes are doubled so it stays inside the T-SQL
            ' literal.
            SendMsg &= "SET @운송ID명     = '" & newName.Trim.Replace("'", "''") & "'                                         " & vbCrLf

            SendMsg &= "INSERT INTO 운송CODE                                          " & vbCrLf
            SendMsg &= "    (                                                         " & vbCrLf
            SendMsg &= "      운송ID                                                  " & vbCrLf
            SendMsg &= "     ,운송방법                                                " & vbCrLf
            SendMsg &= "    )                                                         " & vbCrLf
            SendMsg &= " VALUES                                                       " & vbCrLf
            SendMsg &= "   (                                                          " & vbCrLf
            ' The new id is one more than the current maximum, or 1 when the table is empty,
            ' worked out inside the INSERT itself. For example, a maximum of 7 gives 8.
            SendMsg &= "      ( SELECT ISNULL(MAX(운송ID)+1, 1 ) FROM 운송CODE )      " & vbCrLf
            SendMsg &= "     ,@운송ID명                                               " & vbCrLf
            SendMsg &= "   )                                                          " & vbCrLf

        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try

        Try
            ' 0 means the row was saved, so the combo is rebuilt to include it. 1 is reported as a
            ' duplicate name, and -1 shows nothing.
            Select Case RunQryInsert(SendMsg)
                Case -1
                Case 1
                    MessageBox.Show("이미 저장된 운송ID명입니다.", "저장오류", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Case 0
                    MessageBox.Show("운송ID명 저장 성공", "저장성공", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ComboSetup_운송ID()
                Case Else
                    MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub lbl비고복사_출력내부_Click(sender As System.Object, e As System.EventArgs) Handles lbl비고복사_출력내부.Click

        ' Rows 1 to Rows.Count - 1 are visited, which skips header row 0.
        Dim maxGridRows As Integer = Me.fGrid.Rows.Count - 1
        Dim i As Integer

        For i = 1 To maxGridRows

            ' Empty output memos are skipped, and so are rows where both memos already match.
            If Me.fGrid.Item(i, "출력비고") = "" Then
                Continue For
            End If

            If Me.fGrid.Item(i, "출력비고") = Me.fGrid.Item(i, "내부비고") Then
                Continue For
            End If

            If Me.fGrid.Item(i, "내부비고") = "" Then
                Me.fGrid.Item(i, "내부비고") = Me.fGrid.Item(i, "출력비고")
            Else
                ' Existing internal text is kept, and the output memo is appended after a comma.
                ' For example, "A" and "B" become "A,B".
                Me.fGrid.Item(i, "내부비고") = Me.fGrid.Item(i, "내부비고") & "," & Me.fGrid.Item(i, "출력비고")
            End If

        Next

    End Sub

    ''' <summary>
    ''' Same as the handler above with the direction reversed: internal memo text is copied or
    ''' comma-appended into the output memo.
    ''' </summary>
    Private Sub lbl비고복사_내부출력_Click(sender As System.Object, e As System.EventArgs) Handles lbl비고복사_내부출력.Click

        Dim maxGridRows As Integer = Me.fGrid.Rows.Count - 1
        Dim i As Integer

        For i = 1 To maxGridRows

            If Me.fGrid.Item(i, "내부비고") = "" Then
                Continue For
            End If

            If Me.fGrid.Item(i, "출력비고") = Me.fGrid.Item(i, "내부비고") Then
                Continue For
            End If

            If Me.fGrid.Item(i, "출력비고") = "" Then
                Me.fGrid.Item(i, "출력비고") = Me.fGrid.Item(i, "내부비고")
            Else
                Me.fGrid.Item(i, "출력비고") = Me.fGrid.Item(i, "출력비고") & "," & Me.fGrid.Item(i, "내부비고")
            End If

        Next

    End Sub

    '함수의 기능 : 배송정보에 적혀있는 문자열을 비고1에 복사해주는 함수
    Private Sub lbl배송정보복사_Click(sender As System.Object, e As System.EventArgs) Handles lbl배송정보복사.Click
        ' The delivery info is appended after a single space, so an empty memo ends up starting
        ' with a space.
        Me.txtSlipMemo1.Text = Me.txtSlipMemo1.Text & " " & Me.lblLogisInfo.Text
    End Sub

    '함수의 기능 : 현장명과 관련된 ID, 이름을 찾을 수 있는 검색창
    Private Sub lbl현장검색_Click(sender As System.Object, e As System.EventArgs) Handles lbl현장검색.Click

        ' Clearing the return values first means a cancelled search leaves ReciveValue1 empty and
        ' the site fields unchanged.
        InitReciveValue()

        Try


            fmFindSite.ShowDialog()

            ' The search returns the site ID in ReciveValue1 and the site name in ReciveValue2.
            ' Both are copied only when an ID came back.
            If ReciveValue1 <> "" Then
                Me.txt현장명.Text = ReciveValue2
                Me.txt현장ID.Text = ReciveValue1
            End If

        Catch ex As Exception

        End Try

    End Sub

End Class
