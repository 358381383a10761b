' Handles navigation in the fGrid list. Emptying txtFindKey returns the grid to row 1. Enter in
' the grid moves focus to txt품목코드. Clicking lblCopyInfo moves the grid to the row whose 품목코드
' matches txt직전작업코드 and readies txt품목코드 for typing.
Partial Public Class fmInfoGds
    Inherits System.Windows.Forms.Form

    Private Sub txtFindKey_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFindKey.TextChanged
        ' Only an empty search box triggers the reset; any other text leaves the grid where it is.
        If DirectCast(sender, TextBox).Text = "" Then
            '라인을 첫라인 위치
            With Me.fGrid
                .Row = 1
                ' Setting TopRow to the current row scrolls that row to the top of the visible
                ' area.
                .TopRow = .Row
            End With
        End If
    End Sub
    Private Sub fGrid_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fGrid.KeyDown

        Select Case e.KeyCode
            Case Keys.Enter
                txt품목코드.Focus()
        End Select

    End Sub
    Private Sub lblCopyInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCopyInfo.Click

        ' A blank or whitespace-only previous code shows a message and stops, so no search runs
        ' with an empty key.
        If txt직전작업코드.Text.Trim = "" Then
            MessageBox.Show("이전에 작업한 내용이 없습니다.", "작업 누락", MessageBoxButtons.OK)
            Exit Sub
        End If

        Try
            With Me.fGrid

                .Row = -1
                ' FindRow searches the 품목코드 column from row 1 for the trimmed previous code, and
                ' the row it returns becomes the current row.
                .Row = .FindRow(Me.txt직전작업코드.Text.Trim(), 1, (.Cols("품목코드").Index), False, True, True)
                .TopRow = .Row '라인을 첫라인 위치

            End With

            lbl품목코드.Text = ""
            ' The caret goes to the end of the existing text, so typing appends to it.
            Me.txt품목코드.Focus()
            Me.txt품목코드.SelectionStart = Me.txt품목코드.TextLength

        Catch ex As Exception

        End Try



    End Sub

    Private Sub txt품목코드_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt품목코드.TextChanged

    End Sub

End Class
