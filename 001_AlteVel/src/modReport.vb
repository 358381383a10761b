''' <summary>
''' Copies the report name, parameters and user data into the shared Report fields before opening
''' fmReport as a modal dialog, skipping everything when RptPara1 is empty and showing any
''' exception's message in a message box.
''' </summary>
Module modReport

    Public Sub PrtReport(ByVal RptName As String, ByVal RptPara1 As String, ByVal RptPara2 As String, ByVal RptUserData1 As String, ByVal RptUserData2 As String, ByVal RptUserData3 As String, ByVal RptUserData4 As String)

        Try
            If RptPara1 = "" Then Exit Sub
            ReportName = RptName
            ReportPara1 = RptPara1
            ReportPara2 = RptPara2
            ReportUserData1 = RptUserData1
            ReportUserData2 = RptUserData2
            ReportUserData3 = RptUserData3
            ReportUserData4 = RptUserData4
            Cursor.Current = Cursors.WaitCursor
            fmReport.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub

End Module
