Imports System.Data.SqlClient

Partial Public Class fmInfoGds
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Disposing the form closes it and releases its controls, so nothing entered on it remains
    ''' afterwards.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' Starting a new item needs only the item-add permission, and the button does nothing but
        ' clear the inputs for fresh entry.
        If UserPermission.P_BASE_INFO_GDS_ADD = False Then
            MessageBox.Show("품목코드 추가 권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Call InputDataClear()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The base-info add permission is always required, and the item-add permission is also
        ' required whenever the save would create an item: the loaded code label is blank, or the
        ' typed code differs from it. For example, label "A1" with text "A1" is an update and
        ' needs only the first permission.
        If UserPermission.P_BASE_INFO_ADD = False OrElse (UserPermission.P_BASE_INFO_GDS_ADD = False AndAlso (lbl품목코드.Text.Trim = "" OrElse lbl품목코드.Text.Trim <> txt품목코드.Text.Trim)) Then
            MessageBox.Show("권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        btnSave.Focus()

        If InputDataOK() = False Then Exit Sub
        btnSave.Focus()

        ' The label holds the code of the loaded item, so an unchanged code means an update of
        ' that row.
        If lbl품목코드.Text.Trim <> "" AndAlso lbl품목코드.Text.Trim = txt품목코드.Text.Trim Then
            If SaveGds(EnumSaveType.TypeUpdateSave) = True Then
                Try
                    ' A failure to write the history entry is swallowed, so the save that already
                    ' succeeded still reloads the grid and clears the inputs.
                    Add_Emp_His(Uid, "품목정보_수정", "품목코드", lbl품목코드.Text + "->" + txt품목코드.Text + "수정 성공 ," + txt품명.Text + " 수정 성공", "")
                Catch ex As Exception
                End Try
                GridDataReload()
                InputDataClear()
            End If
        ElseIf lbl품목코드.Text.Trim <> "" AndAlso lbl품목코드.Text.Trim <> txt품목코드.Text.Trim Then
            ' A changed code is saved as a new item after confirmation, and the loaded item is
            ' left as it was.
            If MessageBox.Show("불러온 품목코드와 수정된 품목코드가 다릅니다. 신규 품목으로 추가 저장하시겠습니까?", "품목 추가 확인", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
                If SaveGds(EnumSaveType.TypeNewSave) = True Then
                    Try
                        Add_Emp_His(Uid, "품목정보_추가", "품목코드", txt품목코드.Text + "추가 성공 ," + txt품명.Text + " 추가 성공", "")
                    Catch ex As Exception
                    End Try
                    GridDataReload()
                    InputDataClear()
                End If
            End If
        Else
            ' With no loaded item, the save is always a new insert.
            If SaveGds(EnumSaveType.TypeNewSave) = True Then
                Try
                    Add_Emp_His(Uid, "품목정보_추가", "품목코드", txt품목코드.Text + "추가 성공 ," + txt품명.Text + " 추가 성공", "")
                Catch ex As Exception
                End Try
                GridDataReload()
                InputDataClear()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when RunQryInsert reports 0, and the insert or update SQL is chosen by the
    ''' save type.
    ''' </summary>
    Private Function SaveGds(ByVal st As EnumSaveType) As Boolean

        Dim ResultVal As Boolean = False
        Dim rC As Integer = 1
        Dim strQry As String = ""

        Select Case st
            Case EnumSaveType.TypeNewSave
                strQry = MakeSqlNew()
            Case EnumSaveType.TypeUpdateSave
                strQry = MakeSqlUpdate()
        End Select
        Debug.Print(strQry)
        ' Updates need explicit confirmation, with Cancel as the default button; cancelling leaves
        ' the result False.
        If st = EnumSaveType.TypeUpdateSave Then
            If MessageBox.Show("현재 품목을 수정 저장하시겠습니까?" & vbCrLf & vbCrLf _
                           & "수정사항은 복구되지 않습니다.", "업데이트 확인", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, _
                           MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Cancel Then Exit Function
        End If

        Try
            rC = RunQryInsert(strQry)
            Select Case rC
                ' A result of -1 fails silently with no message, unlike the other non-zero codes.
                Case -1
                Case 0
                    ResultVal = True

                    ' ReadOnly is lifted briefly so the just-saved code can be written into the
                    ' last-work field.
                    txt직전작업코드.ReadOnly = False
                    txt직전작업코드.Text = txt품목코드.Text.Trim
                    txt직전작업코드.ReadOnly = True
                    Debug.Print(ReciveValue1)
                    SendValue1 = ""
                    SendValue2 = ""

                Case Else
                    MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
            End Select
        Catch ex As Exception
            ' Any exception is shown to the user, and the function returns False.
            MessageBox.Show(ex.Message)
        End Try

        Return ResultVal

    End Function

End Class
