' Decides at startup whether the main program may run. It may run only when "/runmain" appears in
' the passed arguments or on the process command line. Otherwise it starts the updater executable
' from the program's folder, or shows a message, and returns False so the caller stops. A running
' updater process also gives False, with no launch or message.
Imports System.Diagnostics
Imports System.IO

Namespace Utils

''' <summary>업무지원 실행 경로(업데이터 경유·직접 실행 방지).</summary>
Public NotInheritable Class SupportLaunchGate

    Public Const RunMainArgument As String = "/runmain"
    Public Const UpdaterExeName As String = "AlteVel.SuppUpdater.exe"

    Private Sub New()
    End Sub

    Public Shared Function HasRunMainArgument(args As IEnumerable(Of String)) As Boolean
        If args Is Nothing Then Return False
        For Each raw In args
            ' Spaces and surrounding quotes are removed and case is ignored, so "\"/RUNMAIN\""
            ' matches.
            Dim a = If(raw, "").Trim().Trim(""""c)
            If String.Equals(a, RunMainArgument, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function

    Public Shared Function HasRunMainFromEnvironment() As Boolean
        Try
            ' GetCommandLineArgs also includes the executable path as its first item, which never
            ' equals the flag.
            Return HasRunMainArgument(Environment.GetCommandLineArgs())
        Catch
            Return False
        End Try
    End Function

    ''' <summary>루트 경로로 실행한 경우 업데이터로 전환 후 종료한다.</summary>
    Public Shared Function EnsureLaunchedViaUpdater(args As IEnumerable(Of String)) As Boolean
        If HasRunMainArgument(args) OrElse HasRunMainFromEnvironment() Then Return True
        ' An updater already running means exit quietly, without launching a second one or showing
        ' a message.
        If IsUpdaterProcessRunning() Then Return False

        ' The trailing separator is trimmed so the folder serves both as the Combine base and as
        ' the working directory.
        Dim support As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(
            IO.Path.DirectorySeparatorChar, IO.Path.AltDirectorySeparatorChar)
        Dim updaterPath As String = Path.Combine(support, UpdaterExeName)

        If File.Exists(updaterPath) Then
            Try
                ' UseShellExecute False starts the executable directly rather than through the
                ' shell.
                Process.Start(New ProcessStartInfo With {
                    .FileName = updaterPath,
                    .WorkingDirectory = support,
                    .UseShellExecute = False
                })
            Catch ex As Exception
                MessageBox.Show("업무지원 업데이터로 전환하지 못했습니다." & Environment.NewLine & ex.Message & Environment.NewLine & Environment.NewLine &
                                "Mirotix Support(업데이터)를 실행해 주세요.", "Mirotix Support",
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        Else
            MessageBox.Show("업무지원은 업데이터를 통해 실행해야 합니다." & Environment.NewLine & Environment.NewLine &
                            "바탕화면의 「Mirotix Support」또는 ERP 메뉴「업무지원」을 사용하세요.", "Mirotix Support",
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' Every path past the flag check returns False, even after a successful launch, because
        ' the updater is expected to start the program again with the flag.
        Return False
    End Function

    Private Shared Function IsUpdaterProcessRunning() As Boolean
        Try
            ' Process names exclude ".exe", so this matches any local process named after the
            ' updater file.
            Return Process.GetProcessesByName(Path.GetFileNameWithoutExtension(UpdaterExeName)).Length > 0
        Catch
            Return False
        End Try
    End Function

End Class
End Namespace
