' Checks for the running support desktop process and shuts it down before an update overwrites its
' files. EnsureSupportClosed asks the user with a Yes/No prompt whose default is No, then
' TryCloseSupport asks each instance to close its main window, polls until a deadline and finally
' kills any survivors. Processes are looked up by name on every check, so each result reflects the
' current process list.
Imports System.Diagnostics
Imports System.Threading
Imports System.Windows.Forms

Namespace Core
''' <summary>업데이트 덮어쓰기 전 업무지원(SUPP) 종료 관리.</summary>
Public NotInheritable Class ProcessGate

    ''' <summary>업무지원 프로세스 이름(확장자 제외).</summary>
    Public Const SupportProcessName As String = "AlteVel.DesktopSupport"

    Private Sub New()
    End Sub

    Public Shared Function IsSupportRunning() As Boolean
        Return GetSupportProcesses().Length > 0
    End Function

    Public Shared Function GetSupportProcesses() As Process()
        Return Process.GetProcessesByName(SupportProcessName)
    End Function

    ''' <summary>실행 중이면 사용자에게 종료 확인 후 닫고, 아니면 true. false면 사용자가 "나중에".</summary>
    Public Shared Function EnsureSupportClosed(owner As IWin32Window, waitSeconds As Integer) As Boolean
        ' Returns True at once when nothing is running, without showing a prompt.
        If Not IsSupportRunning() Then Return True
        Dim r = MessageBox.Show(owner,
            "업무지원(SUPP)이 실행 중입니다." & Environment.NewLine & Environment.NewLine &
            "업데이트를 위해 프로그램을 종료할까요?" & Environment.NewLine & "(저장하지 않은 내용은 사라질 수 있습니다.)",
            "업무지원 업데이트", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If r <> DialogResult.Yes Then Return False
        Return TryCloseSupport(waitSeconds)
    End Function

    ''' <summary>업무지원 종료 요청. 지정 시간 안에 닫히지 않으면 강제 종료(Kill).</summary>
    Public Shared Function TryCloseSupport(waitSeconds As Integer) As Boolean
        ' A zero or negative wait falls back to 15 seconds, the same default as
        ' UpdatePaths.ProcessExitWaitSeconds.
        If waitSeconds <= 0 Then waitSeconds = 15
        For Each p In GetSupportProcesses()
            Try
                ' An exception from one process is ignored so the remaining instances are still
                ' asked to close.
                If Not p.HasExited Then p.CloseMainWindow()
            Catch
            End Try
        Next
        Dim deadline = DateTime.UtcNow.AddSeconds(waitSeconds)
        While DateTime.UtcNow < deadline
            If Not IsSupportRunning() Then Return True
            Thread.Sleep(200)
            ' DoEvents keeps the calling UI thread's message pump running during the blocking
            ' wait.
            Application.DoEvents()
        End While
        For Each p In GetSupportProcesses()
            Try
                If Not p.HasExited Then
                    p.Kill()
                    p.WaitForExit(3000)
                End If
            Catch
            End Try
        Next
        ' Short pause after killing so the final lookup sees the processes gone.
        Thread.Sleep(300)
        Return Not IsSupportRunning()
    End Function

End Class
End Namespace
