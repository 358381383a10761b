' Gates startup on a check of the launch command line, then swaps the application's main form
' between the login and main windows as the user logs in or out. When the app is launched again,
' the current main form is restored and brought forward.
Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Function OnStartup(eventArgs As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) As Boolean
            ' If the check fails, returning False cancels startup before any form is shown.
            If Not AlteVel.DesktopSupport.Utils.SupportLaunchGate.EnsureLaunchedViaUpdater(eventArgs.CommandLine) Then
                Return False
            End If

            Return MyBase.OnStartup(eventArgs)
        End Function

        Friend Sub OpenMainAfterLogin()
            Dim oMainForm As New Global.AlteVel.DesktopSupport.fmMain()
            ' Reassigning MainForm lets BringExistingWindowToFront restore whichever window is
            ' current.
            MainForm = oMainForm
            oMainForm.Show()
        End Sub

        Friend Sub OpenLoginAfterLogout()
            Dim oLoginForm As New Global.AlteVel.DesktopSupport.fmLogin()
            MainForm = oLoginForm
            oLoginForm.Show()
        End Sub

        ''' <summary>
        ''' Runs in the already running instance when the application is launched again.
        ''' </summary>
        Protected Overrides Sub OnStartupNextInstance(eventArgs As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs)
            MyBase.OnStartupNextInstance(eventArgs)
            BringExistingWindowToFront()
        End Sub

        Private Sub BringExistingWindowToFront()
            Dim oMainWindow As Form = MainForm
            ' Nothing to restore if no main form is set or it has already been closed.
            If oMainWindow Is Nothing OrElse oMainWindow.IsDisposed Then
                Return
            End If

            ' A minimized window is restored first, since activating it alone would leave it
            ' minimized.
            If oMainWindow.WindowState = FormWindowState.Minimized Then
                oMainWindow.WindowState = FormWindowState.Normal
            End If

            oMainWindow.Show()
            oMainWindow.Activate()
            oMainWindow.BringToFront()
        End Sub
    End Class
End Namespace
