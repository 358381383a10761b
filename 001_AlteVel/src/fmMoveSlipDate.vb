Imports System.Data.SqlClient

''' <summary>
''' 매출전표 날짜이동. formSendSlipType/formSendSlipNo/formSendSlipDate 를 받아 전표의 일자를 바꾸고,
''' 성공하면 ReciveValue1 = 새 날짜, 취소하면 "".
''' </summary>
Public Class fmMoveSlipDate

    Private Sub fmMoveSlipDate_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        InitReciveValue()
        lblSlipNo.Text = formSendSlipNo
        dtMoveDate.Value = CDate(formSendSlipDate)
    End Sub

    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        Call InitReciveValue()
        Call Me.Dispose()
    End Sub

    Private Sub btnMove_Click(sender As System.Object, e As System.EventArgs) Handles btnMove.Click
        If formSendSlipType <> enumSlipTypeCode.SLIP_TYPE_MECH Then
            MessageBox.Show("날짜이동을 할 수 없는 전표입니다.", "전표이동 안내", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If dtMoveDate.Value.Date = CDate(formSendSlipDate).Date Then
            MessageBox.Show("현재 전표의 날짜와 같습니다.", "전표이동 안내", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Try
            Using con As New SqlConnection(SqlConnectString.ConnectionString),
                  cmd As New SqlCommand("UPDATE sale SET 일자 = @일자 WHERE [sale no] = @SLIP_NO", con)
                cmd.Parameters.AddWithValue("@일자", dtMoveDate.Value.Date)
                cmd.Parameters.AddWithValue("@SLIP_NO", formSendSlipNo)
                con.Open()
                If cmd.ExecuteNonQuery() <> 1 Then
                    MessageBox.Show("이동할 전표가 없습니다.", "전표이동 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show("전표이동이 실패하였습니다." & vbCrLf & ex.Message, "전표이동 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ReciveValue1 = dtMoveDate.Value.ToShortDateString
        Call Me.Dispose()
    End Sub
End Class
