' Runs the update once when the form first appears, relaying status text from UpdateOrchestrator,
' then shows the result on the progress bar and closes only on success.
Imports AlteVel.SuppUpdater.Core

Public Class fmUpdate
    Private _started As Boolean

    Private Sub OnCancelClick(sender As Object, e As EventArgs) Handles _btnCancel.Click
        Me.Close()
    End Sub

    Private Sub SetStatusSafe(message As String)
        If Me.IsDisposed Then Return
        If Me.InvokeRequired Then
            ' Re-queues this call on the UI thread, so the orchestrator can report status from any
            ' thread.
            Me.BeginInvoke(New Action(Of String)(AddressOf SetStatusSafe), message)
            Return
        End If
        _lblStatus.Text = If(message, "")
    End Sub

    Private Async Sub fmUpdate_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        If _started Then Return
        _started = True
        _btnCancel.Enabled = False

        Dim success As Boolean
        Try
            ' ConfigureAwait(True) resumes on the UI thread, which the control updates below
            ' require.
            success = Await UpdateOrchestrator.RunAsync(Me, AddressOf SetStatusSafe).ConfigureAwait(True)
        Catch ex As Exception
            SetStatusSafe("오류: " & ex.Message)
            MessageBox.Show(Me, ex.Message, "업무지원 업데이트", MessageBoxButtons.OK, MessageBoxIcon.Error)
            success = False
        End Try

        _progress.Style = ProgressBarStyle.Continuous
        _progress.Value = If(success, 100, 0)
        _btnCancel.Enabled = True

        If success Then Me.Close()
    End Sub
End Class
