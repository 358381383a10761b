''' <summary>
''' Works as a small menu that opens the two Excel import forms as modal dialogs and disposes itself
''' when it is exited or closed.
''' </summary>
Public Class fmInputXlsToDb


    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub

    Private Sub fmInputXlsToDb_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub btnInputXlsGds_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInputXlsGds.Click
        ' The default form instance is used, so this form waits until that dialog is closed.
        fmInputXlsGds.ShowDialog()
    End Sub

    Private Sub btnInputXlsClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInputXlsClient.Click
        fmInputXlsClient.ShowDialog()
    End Sub
End Class
