''' <summary>
''' Lets the user choose an Excel workbook and loads it into fGrid. Exiting or closing the window
''' disposes the form.
''' </summary>
Public Class fmInputXlsGds


    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub fmInputXlsGds_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub btnSelectXlsFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectXlsFile.Click
        ' Clearing FileName and setting FilterIndex back to the .xls filter stops a previous
        ' choice being preselected.
        Me.OpenXlsDialog.FileName = ""
        Me.OpenXlsDialog.Filter = "엑셀 2003 files (*.xls)|*.xls|엑셀 2007 files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
        Me.OpenXlsDialog.FilterIndex = 1
        Me.OpenXlsDialog.RestoreDirectory = True

        If Me.OpenXlsDialog.ShowDialog() = DialogResult.OK Then

        Else
            ' Cancelling the dialog returns without touching the grid.
            Exit Sub
        End If

        Try
            ' Any load error is shown as its exception message, and the form stays open.
            Me.fGrid.LoadExcel(Me.OpenXlsDialog.FileName)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
End Class
