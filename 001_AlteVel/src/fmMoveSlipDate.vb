Imports System.Data.SqlClient

''' <summary>
''' 매출전표 날짜이동. formSendSlipType/formSendSlipNo/formSendSlipDate 를 받아 전표의 일자를 바꾸고,
''' 전표번호도 옮길 달의 다음 번호로 바꾼다. 성공하면 ReciveValue1 = 새 전표번호, ReciveValue2 = 새 날짜, 취소하면 "".
''' </summary>
Public Class fmMoveSlipDate

    Private Sub fmMoveSlipDate_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Clears the shared return slots first, so the caller reads "" unless a move succeeds.
        InitReciveValue()
        lblSlipNo.Text = formSendSlipNo
        dtMoveDate.Value = CDate(formSendSlipDate)
    End Sub

    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        Call InitReciveValue()
        Call Me.Close() : Call Me.Dispose()
    End Sub

    Private Sub btnMove_Click(sender As System.Object, e As System.EventArgs) Handles btnMove.Click
        ' Only SLIP_TYPE_MECH slips may be moved; others stop before any database work.
        If formSendSlipType <> enumSlipTypeCode.SLIP_TYPE_MECH Then
            MessageBox.Show("날짜이동을 할 수 없는 전표입니다.", "전표이동 안내", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Compares dates only, so the same day with another time is still refused.
        If dtMoveDate.Value.Date = CDate(formSendSlipDate).Date Then
            MessageBox.Show("현재 전표의 날짜와 같습니다.", "전표이동 안내", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' 옮길 달의 다음 번호(yyMM####, 매출전표 저장과 같은 방식)로 머리와 내역의 전표번호를 함께 바꾼다.
        Dim sql As String = "DECLARE @NEW_SLIP_NO NVARCHAR(50); " &
            "SELECT @NEW_SLIP_NO = @YYMM + ISNULL(RIGHT(MAX([sale no]),4),'0000') + 1 FROM sale " &
            "WHERE [sale no] >= @YYMM + '0000' AND [sale no] <= @YYMM + '9999'; " &
            "UPDATE sale SET [sale no] = @NEW_SLIP_NO, 일자 = @일자 WHERE [sale no] = @SLIP_NO; " &
            "UPDATE [sale-sub] SET [sale no] = @NEW_SLIP_NO WHERE [sale no] = @SLIP_NO; " &
            "SELECT [sale no] FROM sale WHERE [sale no] = @NEW_SLIP_NO;"
        Dim newSlipNo As Object
        Try
            Using con As New SqlConnection(SqlConnectString.ConnectionString)
                con.Open()
                ' Both UPDATEs run in one transaction so header and detail rows get the new number
                ' together; leaving the Using without Commit, as an exception does, rolls the
                ' transaction back.
                Using tran As SqlTransaction = con.BeginTransaction(), cmd As New SqlCommand(sql, con, tran)
                    ' @YYMM is the target month as yyMM; the query joins it as text with the
                    ' month's highest four-digit tail and the + 1 makes the result numeric, so
                    ' tail 0017 gives 0018 and an empty month gives 0001.
                    cmd.Parameters.AddWithValue("@YYMM", Format(dtMoveDate.Value, "yyMM"))
                    cmd.Parameters.AddWithValue("@일자", dtMoveDate.Value.Date)
                    cmd.Parameters.AddWithValue("@SLIP_NO", formSendSlipNo)
                    ' ExecuteScalar returns the final SELECT's value, the only statement that
                    ' yields rows; it is Nothing when no sale row had the old number, so nothing
                    ' was renamed.
                    newSlipNo = cmd.ExecuteScalar()
                    If newSlipNo Is Nothing OrElse IsDBNull(newSlipNo) Then
                        tran.Rollback()
                        MessageBox.Show("이동할 전표가 없습니다.", "전표이동 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    tran.Commit()
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show("전표이동이 실패하였습니다." & vbCrLf & ex.Message, "전표이동 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' Passes the new number and date back; DialogResult OK tells the caller the move
        ' succeeded.
        ReciveValue1 = CStr(newSlipNo)
        ReciveValue2 = dtMoveDate.Value.ToShortDateString
        Me.DialogResult = DialogResult.OK
        Call Me.Dispose()
    End Sub
End Class
