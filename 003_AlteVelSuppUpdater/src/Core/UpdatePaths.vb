' Gathers the file locations and configuration values for the support update. Every path is built
' from the updater's own base directory. The support executable is looked for beside the updater
' and then in a DesktopSupport subfolder, and the version file sits next to whichever executable
' path results. The manifest URL and the exit-wait seconds are read from appSettings, with
' fallbacks when they are absent.
Imports System.IO
Imports System.Configuration

Namespace Core
''' <summary>지원(SUPP) 업데이트 경로/설정 상수·유틸.</summary>
Public NotInheritable Class UpdatePaths

    Public Const SupportExeName As String = "AlteVel.DesktopSupport.exe"
    Public Const SupportRunArgument As String = "/runmain"
    Public Const VersionFileName As String = "version.txt"
    Public Const StagingFolderName As String = "_supp_update_staging"

    Private Sub New()
    End Sub

    ''' <summary>업데이터 자체가 놓인 폴더.</summary>
    Public Shared Function UpdaterDirectory() As String
        ' BaseDirectory usually ends with a separator; trimming it yields a plain folder path.
        Return AppDomain.CurrentDomain.BaseDirectory.TrimEnd(
            Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar)
    End Function

    ''' <summary>업무지원 exe 경로 추정: 같은 폴더 우선, [Root]\DesktopSupport\... 폴백.</summary>
    Public Shared Function ResolveSupportExePath() As String
        Dim root = UpdaterDirectory()
        Dim candidates As String() = {
            Path.Combine(root, SupportExeName),
            Path.Combine(root, "DesktopSupport", SupportExeName)
        }
        ' Candidates are checked in order, so a copy beside the updater wins over one in
        ' DesktopSupport.
        For Each c In candidates
            If File.Exists(c) Then Return c
        Next
        ' When neither file exists, the same-folder path is still returned, so callers may get a
        ' path that does not exist yet.
        Return Path.Combine(root, SupportExeName)
    End Function

    ''' <summary>version.txt 경로 — exe가 있는 폴더 기준.</summary>
    Public Shared Function VersionFilePath() As String
        Dim dir = Path.GetDirectoryName(ResolveSupportExePath())
        ' Guards against an empty directory part, keeping the version file beside the updater in
        ' that case.
        If String.IsNullOrEmpty(dir) Then dir = UpdaterDirectory()
        Return Path.Combine(dir, VersionFileName)
    End Function

    ''' <summary>신규 패키지 staging 다운로드 폴더(업데이터 옆).</summary>
    Public Shared Function StagingDirectory() As String
        Return Path.Combine(UpdaterDirectory(), StagingFolderName)
    End Function

    ''' <summary>manifest URL — app.config ManifestUrl.</summary>
    Public Shared Function ManifestUrl() As String
        Dim u = ConfigurationManager.AppSettings("ManifestUrl")
        ' A missing key gives "", leaving callers to treat an empty URL as unconfigured.
        Return If(u, "").Trim()
    End Function

    ''' <summary>업무지원 종료 대기 초(app.config).</summary>
    Public Shared Function ProcessExitWaitSeconds() As Integer
        Dim raw = ConfigurationManager.AppSettings("ProcessExitWaitSeconds")
        Dim v As Integer
        ' Missing, non-numeric, zero or negative values all fall back to 15 seconds.
        If Integer.TryParse(If(raw, ""), v) AndAlso v > 0 Then Return v
        Return 15
    End Function

End Class
End Namespace
