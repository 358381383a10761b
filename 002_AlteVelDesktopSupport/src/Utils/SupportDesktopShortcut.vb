' Creates or overwrites a desktop shortcut that points at the running executable, driving the
' Windows Script Host shell object through late-bound reflection. CreateOrUpdate returns an empty
' string on success and a user-facing message otherwise, and no exception escapes it.
' ResolveIconLocation chooses the icon.
Imports System.IO

Namespace Utils

''' <summary>업무지원 바탕화면 바로가기(.lnk) 생성·갱신.</summary>
Public NotInheritable Class SupportDesktopShortcut

    Private Const ShortcutFileName As String = "AlteVel 업무지원.lnk"

    Private Sub New()
    End Sub

    Public Shared Function CreateOrUpdate() As String
        Try
            Dim desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
            If String.IsNullOrWhiteSpace(desktop) OrElse Not Directory.Exists(desktop) Then
                Return "바탕화면 폴더를 찾을 수 없습니다."
            End If

            Dim targetPath As String = Application.ExecutablePath
            If String.IsNullOrWhiteSpace(targetPath) OrElse Not File.Exists(targetPath) Then
                Return "실행 파일 경로를 확인할 수 없습니다."
            End If

            ' The file name is fixed, so each call overwrites the same shortcut rather than adding
            ' another.
            Dim shortcutPath As String = Path.Combine(desktop, ShortcutFileName)

            ' Late-bound through the WScript.Shell ProgID with VB's CreateObject, so no interop
            ' assembly is referenced.
            Dim shell = CreateObject("WScript.Shell")
            ' The COM object is driven through its runtime type with InvokeMember, for both method
            ' calls and property sets.
            Dim shellType As Type = shell.GetType()
            Dim shortcut = shellType.InvokeMember(
                "CreateShortcut",
                Reflection.BindingFlags.InvokeMethod,
                Nothing,
                shell,
                New Object() {shortcutPath})

            If shortcut Is Nothing Then
                Return "바로가기 객체를 만들지 못했습니다."
            End If

            Dim t = shortcut.GetType()
            t.InvokeMember("TargetPath", Reflection.BindingFlags.SetProperty, Nothing, shortcut, New Object() {targetPath})
            ' The working directory is the executable's own folder, so relative paths resolve as
            ' in a direct launch.
            t.InvokeMember("WorkingDirectory", Reflection.BindingFlags.SetProperty, Nothing, shortcut,
                         New Object() {Path.GetDirectoryName(targetPath)})
            t.InvokeMember("Description", Reflection.BindingFlags.SetProperty, Nothing, shortcut,
                         New Object() {"AlteVel 업무지원"})

            Dim iconLocation = ResolveIconLocation(targetPath)
            t.InvokeMember("IconLocation", Reflection.BindingFlags.SetProperty, Nothing, shortcut,
                         New Object() {iconLocation})
            ' Nothing reaches disk until Save; an exception in any earlier property set leaves no
            ' shortcut file.
            t.InvokeMember("Save", Reflection.BindingFlags.InvokeMethod, Nothing, shortcut, Nothing)
            Return ""
        Catch ex As Exception
            Return "바로가기를 만들지 못했습니다." & Environment.NewLine & ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Looks for the icon file beside the executable, then in the startup path. ",0" selects the
    ''' first icon in the chosen file, and without a match the executable's own first icon is used.
    ''' </summary>
    Private Shared Function ResolveIconLocation(exePath As String) As String
        For Each searchRoot In {IO.Path.GetDirectoryName(exePath), Application.StartupPath}
            If String.IsNullOrWhiteSpace(searchRoot) Then Continue For
            Dim candidate = IO.Path.Combine(searchRoot, "mirotix-support.ico")
            If IO.File.Exists(candidate) Then
                Return candidate & ",0"
            End If
        Next
        Return exePath & ",0"
    End Function

End Class
End Namespace
