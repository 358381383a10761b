' Validates, saves and deletes a slip on this form, and drives the editing behaviour of its detail
' grid. InputDataOK checks the client, the item rows, the quantities and any zero-amount lines
' before a save. SaveSlip builds a new or update SQL statement and runs it through
' modDatabase.RunQryInsert, which DeleteSlip also uses, with 0 meaning success. After a successful
' save it may auto-print by passing the slip date and code through modGlobalVal.SendValue1 and
' SendValue2, then clears them. Grid events recompute the row and the slip totals on every cell
' change and skip locked columns during navigation.
Imports C1.Win.C1Input.C1Localizer
Imports C1.Win.C1Report

Partial Public Class fmSlipMech
    Inherits System.Windows.Forms.Form

#Region "출력 기본옵션"

#End Region

#Region "전표입력 시작"

#Region "변수설정"

#End Region

#Region "전표입력을 위한 각종 함수"

#Region "입력전 체크 및 입력완료후 삭제 및 저장함수 실행 모듈"
    Private Function InputDataOK() As Boolean
        '체크완료전 데이터 오류 없음으로 전제함.
        Dim ReturnBool As Boolean = True
        '수량 체크 i만큼만 사용됨.
        Dim i As Integer
        '금액 체크를 위한 변수임
        Dim ZeroCheck As Boolean = False
        ' The result starts as False so every early Exit Function reports failure; only reaching
        ' the last line sets True.
        InputDataOK = False

        ' Trimmed values are written back to the controls, so a client code of only spaces counts
        ' as empty.
        lblClientCode.Text = Trim(lblClientCode.Text)
        txtSlipMemo1.Text = Trim(txtSlipMemo1.Text)

        If lblClientCode.Text = "" Then
            MessageBox.Show("거래처가 선택되지 않았습니다.")
            txtClientName.Focus()
            Exit Function
        End If

        Try
            ' Row 0 is not a detail row, so a count of 2 means one detail line; if its item code
            ' is empty, there is nothing to save. Any exception in this check is swallowed and
            ' validation continues.
            If fGrid.Rows.Count = 2 And IsNothing(fGrid.Item(1, "품목코드")) Then
                ReturnBool = False
                MessageBox.Show("거래내역이 없습니다. 최소 한개 이상의 품목을 선택하세요." & vbCrLf & vbCrLf _
                                & "품목을 선택하지 않고 전표를 저장할 수 없습니다.", "내역 에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Function
            End If
        Catch ex As Exception
        End Try

        ' Rows without an item code pass only when their subtotal is 0, so blank lines are
        ' allowed. Item rows need a quantity, and 0 is accepted. Zero-amount item rows are only
        ' flagged here, and the user is asked once after the loop.
        For i = 1 To fGrid.Rows.Count - 1
            If IsNothing((fGrid.Item(i, "품목코드"))) Then
                If fGrid.Item(i, "소계") <> 0 Then
                    ReturnBool = False
                    MessageBox.Show("거래내역이 없습니다. 품목을 선택하세요." & vbCrLf & vbCrLf _
                                    & "품목을 선택하지 않고 금액만 처리 할 수 없습니다.", "내역 에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Function
                End If
            Else
                If IsNothing(fGrid.Item(i, "수량")) Then
                    ReturnBool = False
                    MessageBox.Show("수량이 지정되지 않았습니다." & vbCrLf & vbCrLf _
                                    & "품목 수량을 입력 하세요.수량이 없으면 0을 입력하세요", "내역 에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Function
                End If

                If fGrid.Item(i, "소계") = 0 Then
                    ZeroCheck = True
                End If
            End If
        Next

        If ZeroCheck = True Then
            ' The default button is Cancel, so pressing Enter stops the save.
            If MessageBox.Show("금액이 0원이 항목이 있습니다." & vbCrLf & vbCrLf _
                            & "비용발생 없이 품목의 입/출고가 발생합니다." & vbCrLf & vbCrLf _
                            & "계속 하시겠습니까?", "내역 확인",
                            MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Cancel Then
                ReturnBool = False
                Exit Function
            End If
        End If

        InputDataOK = True
    End Function

    ''' <summary>
    ''' Returns True only when RunQryInsert returns 0. A result of -1 returns False with no message,
    ''' any other result shows a generic error, and exceptions show their message.
    ''' </summary>
    Private Function DeleteSlip() As Boolean
        DeleteSlip = False
        Dim strQuery As String = ""

        strQuery = MakeSqlDelete()
        Debug.Print(strQuery)

        Try
            Select Case modDatabase.RunQryInsert(strQuery)
                Case Is = -1
                Case Is = 0
                    DeleteSlip = True
                Case Else
                    MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
            End Select

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' The SQL is built before the update confirmation; if the user cancels, the function returns
    ''' False without running it.
    ''' </summary>
    Private Function SaveSlip(ByVal st As modVar.EnumSaveType) As Boolean
        SaveSlip = False
        Dim i As Integer = 1
        Dim strQuery As String = ""

        Select Case st
            Case modVar.EnumSaveType.TypeNewSave
                strQuery = MakeSqlNew()
            Case modVar.EnumSaveType.TypeUpdateSave
                strQuery = MakeSqlUpdate()
        End Select
        Debug.Print(strQuery)

        If st = modVar.EnumSaveType.TypeUpdateSave Then
            If MessageBox.Show("현재 전표를 수정 저장하시겠습니까?" & vbCrLf & vbCrLf _
                            & "수정사항은 복구되지 않습니다.", "업데이트 확인",
                            MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Cancel Then

                Exit Function
            End If
        End If

        Try
            Select Case modDatabase.RunQryInsert(strQuery)
                Case Is = -1
                Case Is = 0
                    SaveSlip = True
                    Debug.Print(modGlobalVal.ReciveValue1)

                    ' Printing needs the registry value SLIP_AUTOPRINTMECH to be other than "0"
                    ' (it defaults to "0" when absent) and chkAutoPrint to be checked.
                    If modGlobalFunction.Reg_Get_Value("SOFTWARE", modGlobalVal.REGKEY_APPNAME, "SLIP_AUTOPRINTMECH", "0") = "0" Then Exit Function

                    ' An existing slip keeps its code; for a new slip, the code is read from
                    ' ReciveValue1 after the insert has run.
                    If lblSlipCode.Text <> "" Then
                        modGlobalVal.SendValue1 = dtSlipDate.Value.ToShortDateString
                        modGlobalVal.SendValue2 = lblSlipCode.Text
                    Else
                        modGlobalVal.SendValue1 = dtSlipDate.Value.ToShortDateString
                        modGlobalVal.SendValue2 = modGlobalVal.ReciveValue1
                    End If

                    If chkAutoPrint.Checked = True Then PrtSlip()

                    ' The shared values are cleared after printing.
                    modGlobalVal.SendValue1 = ""
                    modGlobalVal.SendValue2 = ""
                Case Else
                    MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function
#End Region

#Region "이벤트 제어함수"
#Region "Grid RowColumn 이동 제어"
    ''' <summary>
    ''' Moving right onto a non-editable column advances one more column. Moving left skips one
    ''' column if it is non-editable or hidden. Each move skips at most one column.
    ''' </summary>
    Private Sub fGrid_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fGrid.AfterRowColChange
        Dim NewPos As Integer = e.NewRange.c1
        Dim OldPos As Integer = e.OldRange.c1

        If NewPos > OldPos Then  '오른쪽으로 이동
            If fGrid.Cols(NewPos).AllowEditing = False Then
                fGrid.Col = NewPos + 1
            End If
        ElseIf NewPos < OldPos Then '왼쪽으로 이동
            If fGrid.Cols(NewPos).AllowEditing = False Or fGrid.Cols(NewPos).Visible = False Then
                fGrid.Col = NewPos - 1
            End If
        Else    '같은값
        End If
    End Sub
#End Region

#Region "Grid 값 변경확인 계산 처리"
    Private Sub fGrid_CellChanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fGrid.CellChanged
        Try
            ' Errors in the row calculation are ignored, but the slip totals below are still
            ' recomputed.
            CalcGridRow(e.Row)
        Catch ex As Exception
        End Try

        ''Row의 계산
        c1lblSlipTotal.Value = modGlobalFunction.CalcColSum(fGrid, fGrid.Cols("소계").Index)
        ' The grand total is the column sum times 1.1, and tax is the difference; for a sum of
        ' 10,000 the grand total is 11,000 and tax is 1,000.
        c1lblSlipGrandTotal.Value = c1lblSlipTotal.Value * 1.1
        c1lblSlipTax.Value = c1lblSlipGrandTotal.Value - c1lblSlipTotal.Value
    End Sub
#End Region

#Region "Grid 수정전 값 확인 입력된값 Sting으로변환"
    Private Sub fGrid_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fGrid.StartEdit
        ' Keeps the cell value from before the edit; printing an empty cell throws, which is
        ' caught.
        StartEditValue = fGrid.GetData(e.Row, e.Col)
        Try
            Debug.Print(StartEditValue.ToString)
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Sub
#End Region

    Private Sub txtClientName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtClientName.KeyPress, txtProductionRequest.KeyPress, dtSlipDate.KeyPress, cboLogis.KeyPress, txt현장명.KeyPress
        ' Enter is suppressed and moves focus to the next control in tab order; from
        ' txtProductionRequest, the grid's current column is also set to 품명.
        If e.KeyChar = ChrW(Keys.Return) Then
            e.Handled = True
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
            If CType(sender, Windows.Forms.Control).Name = "txtProductionRequest" Then fGrid.Col = fGrid.Cols("품명").Index
        End If
    End Sub


#End Region
#End Region

#End Region


End Class
