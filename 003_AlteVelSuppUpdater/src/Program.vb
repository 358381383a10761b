' Entry point: allows one updater per session through a named mutex, then runs the update form on
' an STA thread.
Imports System.Threading
Imports AlteVel.SuppUpdater.Core

Module Program

    ''' <summary>업데이터 단일 실행 보장용 mutex 이름.</summary>
    Private Const SingleInstanceMutexName As String = "Local\AlteVel.SuppUpdater.SingleInstance"

    <STAThread>
    Sub Main()
        Dim createdNew As Boolean
        ' The Using block keeps the mutex owned until the form closes, so a second launch returns
        ' immediately.
        Using mx As New Mutex(True, SingleInstanceMutexName, createdNew)
            If Not createdNew Then
                Return
            End If

            Application.EnableVisualStyles()
            Application.SetCompatibleTextRenderingDefault(False)
            Application.Run(New fmUpdate())
        End Using
    End Sub

End Module
