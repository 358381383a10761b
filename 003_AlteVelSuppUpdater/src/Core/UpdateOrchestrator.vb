Imports System.IO
Imports System.IO.Compression
Imports System.Net.Http
Imports System.Security.Cryptography
Imports System.Text

Namespace Core
''' <summary>
''' Checks whether the installed support program is current and, when it is not, downloads a zip
''' package, checks its hash, extracts it and copies it over the install folder, then starts the
''' program. RunAsync drives the whole flow. It resolves paths, makes sure the program is closed,
''' reads the local version, fetches and parses the manifest and compares versions. It then calls
''' DownloadAndApplyAsync, which relies on ResolveExtractRoot, CopyDirectoryOverwrite and
''' ComputeSha256Hex. True comes back only through LaunchSupport. Progress text goes through the
''' StatusHandler delegate, always invoked with ?. so a null handler is allowed.
''' </summary>
Public NotInheritable Class UpdateOrchestrator
    ''' <summary>
    ''' The private constructor blocks instances, since every member is Shared.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' A blank or missing path gives a status message, an error box and False. Otherwise the
    ''' process is started without waiting for it, and any exception from Process.Start reaches the
    ''' caller.
    ''' </summary>
    Public Shared Function LaunchSupport(supportExePath As String, report As StatusHandler) As Boolean
        If String.IsNullOrWhiteSpace(supportExePath) OrElse Not File.Exists(supportExePath) Then
            report?.Invoke("본체 exe를 찾을 수 없습니다: " & supportExePath)
            MessageBox.Show(
                "업무지원 실행 파일을 찾을 수 없습니다." & Environment.NewLine & supportExePath,
                "업무지원 업데이트",
                MessageBoxButtons.OK,
                MessageBoxIcon.Error)
            Return False
        End If

        ' The working directory is the exe's own folder, so relative paths inside the started
        ' program resolve against its install location.
        Dim psi As New ProcessStartInfo() With {
            .FileName = supportExePath,
            .Arguments = UpdatePaths.SupportRunArgument,
            .WorkingDirectory = Path.GetDirectoryName(supportExePath),
            .UseShellExecute = False
        }

        Process.Start(psi)
        report?.Invoke("업무지원을 시작했습니다.")
        Return True
    End Function

    ''' <summary>
    ''' Handles packages that wrap everything in one top-level folder. If extract holds only App\
    ''' and App\ contains the support exe, App\ becomes the copy source. If neither layout matches,
    ''' extractDir is used unchanged.
    ''' </summary>
    Private Shared Function ResolveExtractRoot(extractDir As String) As String
        If File.Exists(Path.Combine(extractDir, UpdatePaths.SupportExeName)) Then
            Return extractDir
        End If

        Dim subdirs = Directory.GetDirectories(extractDir)
        If subdirs.Length = 1 AndAlso File.Exists(Path.Combine(subdirs(0), UpdatePaths.SupportExeName)) Then
            Return subdirs(0)
        End If

        Return extractDir
    End Function

    ''' <summary>
    ''' Directories are created first and files are copied after, overwriting existing ones. Files
    ''' in destDir that the package lacks are left in place. The relative path drops the source
    ''' prefix and leading separators, so C:\s\extract\bin\a.dll under C:\s\extract becomes
    ''' bin\a.dll.
    ''' </summary>
    Private Shared Sub CopyDirectoryOverwrite(sourceDir As String, destDir As String)
        Dim updaterExeName As String = Path.GetFileName(Application.ExecutablePath)
        For Each dirPath In Directory.GetDirectories(sourceDir, "*", SearchOption.AllDirectories)
            Dim relativeDir As String = dirPath.Substring(sourceDir.Length).TrimStart(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar)
            Dim targetDir As String = Path.Combine(destDir, relativeDir)
            If Not Directory.Exists(targetDir) Then
                Directory.CreateDirectory(targetDir)
            End If
        Next

        For Each filePath In Directory.GetFiles(sourceDir, "*", SearchOption.AllDirectories)
            Dim relativePath As String = filePath.Substring(sourceDir.Length).TrimStart(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar)
            Dim fileName = Path.GetFileName(filePath)
            ' 실행 중인 갱신기 exe / config 는 잠겨 있으므로 덮어쓰지 않음
            If String.Equals(fileName, updaterExeName, StringComparison.OrdinalIgnoreCase) _
                    OrElse String.Equals(fileName, updaterExeName & ".config", StringComparison.OrdinalIgnoreCase) Then
                Continue For
            End If
            Dim destFile As String = Path.Combine(destDir, relativePath)
            Dim destParent As String = Path.GetDirectoryName(destFile)
            If Not String.IsNullOrEmpty(destParent) AndAlso Not Directory.Exists(destParent) Then
                Directory.CreateDirectory(destParent)
            End If
            File.Copy(filePath, destFile, True)
        Next
    End Sub

    ''' <summary>
    ''' Produces 64 lowercase hex characters. "x2" pads each byte, so 0x0A gives "0a". The caller
    ''' compares the result case-insensitively.
    ''' </summary>
    Private Shared Function ComputeSha256Hex(filePath As String) As String
        Using sha As SHA256 = SHA256.Create()
            Using stream As FileStream = File.OpenRead(filePath)
                Dim hash As Byte() = sha.ComputeHash(stream)
                Dim sb As New StringBuilder(hash.Length * 2)
                For Each b In hash
                    sb.Append(b.ToString("x2"))
                Next

                Return sb.ToString()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns True only when the support program was started. ConfigureAwait(True) keeps the
    ''' continuations on the UI thread, which the owner-bound message boxes below need.
    ''' </summary>
    Public Shared Async Function RunAsync(owner As IWin32Window, report As StatusHandler) As Task(Of Boolean)
        Dim notify = Sub(msg As String) report?.Invoke(msg)

        notify("경로 확인 중…")
        Dim supportExe As String = UpdatePaths.ResolveSupportExePath()
        Dim versionFile As String = UpdatePaths.VersionFilePath()
        Dim waitSeconds As Integer = UpdatePaths.ProcessExitWaitSeconds()

        notify("실행 중인 업무지원 확인…")
        If Not ProcessGate.EnsureSupportClosed(owner, waitSeconds) Then
            notify("업데이트가 취소되었습니다.")
            Return False
        End If

        Dim localVer As String = UpdateManifest.ReadLocalVersion(versionFile)
        ' An empty local version counts as a first install and makes the up-to-date check below
        ' fail, so a download always follows.
        If localVer.Length = 0 Then
            notify("로컬 version.txt 없음(최초 설치 또는 미기록).")
        Else
            notify("로컬 버전: " & localVer)
        End If

        Dim manifestUrl As String = UpdatePaths.ManifestUrl()
        ' With no manifest URL configured, the update is skipped and the installed program runs as
        ' is.
        If manifestUrl.Length = 0 Then
            notify("ManifestUrl 미설정 → 업데이트 확인 생략.")
            Return LaunchSupport(supportExe, notify)
        End If

        notify("서버 버전 확인 중…")
        Dim manifest As UpdateManifest
        Try
            Dim json As String = Await DownloadStringAsync(manifestUrl).ConfigureAwait(True)
            manifest = UpdateManifest.ParseJson(json)
        Catch ex As Exception
            If MessageBox.Show(
                owner,
                "업데이트 정보를 받지 못했습니다." & Environment.NewLine & ex.Message & Environment.NewLine & Environment.NewLine &
                "설치된 업무지원을 그대로 실행할까요?",
                "업무지원 업데이트",
                MessageBoxButtons.YesNo,
                MessageBoxIcon.Warning) <> DialogResult.Yes Then
                Return False
            End If

            Return LaunchSupport(supportExe, notify)
        End Try

        notify("서버 버전: " & manifest.Version)
        ' Skips the update only when a local version exists and compares equal to or above the
        ' server version. An empty local version proceeds to download whatever the comparison
        ' says.
        If UpdateManifest.CompareVersions(localVer, manifest.Version) >= 0 AndAlso localVer.Length > 0 Then
            notify("최신 버전입니다. 업무지원을 시작합니다.")
            Return LaunchSupport(supportExe, notify)
        End If

        ' Checked again because the program may have been started while the manifest was being
        ' fetched.
        If Not ProcessGate.EnsureSupportClosed(owner, waitSeconds) Then
            notify("업데이트가 취소되었습니다.")
            Return False
        End If

        Try
            notify("패키지 다운로드 중…")
            Await DownloadAndApplyAsync(manifest, supportExe, versionFile, notify).ConfigureAwait(True)
            notify("업데이트 적용 완료: " & manifest.Version)
        Catch ex As Exception
            MessageBox.Show(
                owner,
                "업데이트 적용에 실패했습니다." & Environment.NewLine & ex.Message,
                "업무지원 업데이트",
                MessageBoxButtons.OK,
                MessageBoxIcon.Error)
            notify("업데이트 실패.")
            If File.Exists(supportExe) Then
                If MessageBox.Show(owner, "이전에 설치된 업무지원을 실행할까요?", "업무지원 업데이트", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Return LaunchSupport(supportExe, notify)
                End If
            End If

            Return False
        End Try

        Return LaunchSupport(supportExe, notify)
    End Function

    ''' <summary>
    ''' Each call creates its own HttpClient with a 60-second timeout. GetStringAsync throws on a
    ''' non-success status, and RunAsync catches that.
    ''' </summary>
    Private Shared Async Function DownloadStringAsync(url As String) As Task(Of String)
        Using client As New HttpClient()
            client.Timeout = TimeSpan.FromSeconds(60)
            Return Await client.GetStringAsync(url).ConfigureAwait(False)
        End Using
    End Function

    ''' <summary>
    ''' Runs in this order: clear staging, download, verify hash, extract, copy, record version,
    ''' delete staging. Any exception stops the sequence before the version file is written.
    ''' </summary>
    Private Shared Async Function DownloadAndApplyAsync(manifest As UpdateManifest, supportExePath As String, versionFilePath As String, report As StatusHandler) As Task
        Dim staging As String = UpdatePaths.StagingDirectory()
        ' Leftovers are removed first, because ZipFile.ExtractToDirectory throws when a target
        ' file already exists.
        If Directory.Exists(staging) Then
            Directory.Delete(staging, True)
        End If

        Directory.CreateDirectory(staging)
        Dim zipPath As String = Path.Combine(staging, "package.zip")

        Using client As New HttpClient()
            client.Timeout = TimeSpan.FromMinutes(10)
            ' ResponseHeadersRead streams the body straight to disk instead of buffering the whole
            ' package. The ten-minute timeout allows for large packages.
            Using response As HttpResponseMessage = Await client.GetAsync(manifest.Url, HttpCompletionOption.ResponseHeadersRead).ConfigureAwait(False)
                response.EnsureSuccessStatusCode()
                Using fs As FileStream = File.Create(zipPath)
                    Await response.Content.CopyToAsync(fs).ConfigureAwait(False)
                End Using
            End Using
        End Using

        report?.Invoke("다운로드 완료. 검증 중…")
        ' Verification runs only when the manifest supplies a hash. The expected value is trimmed,
        ' and case is ignored in the comparison.
        If Not String.IsNullOrWhiteSpace(manifest.Sha256) Then
            Dim actual As String = ComputeSha256Hex(zipPath)
            If Not String.Equals(actual, manifest.Sha256.Trim(), StringComparison.OrdinalIgnoreCase) Then
                Throw New InvalidOperationException("SHA-256 불일치." & Environment.NewLine & "기대: " & manifest.Sha256 & Environment.NewLine & "실제: " & actual)
            End If
        End If

        Dim extractDir As String = Path.Combine(staging, "extract")
        Directory.CreateDirectory(extractDir)
        ZipFile.ExtractToDirectory(zipPath, extractDir)

        report?.Invoke("파일 교체 중…")
        Dim installRoot As String = Path.GetDirectoryName(supportExePath)
        ' GetDirectoryName returns null or empty for a root or malformed path, which leaves no
        ' folder to copy into.
        If String.IsNullOrEmpty(installRoot) Then
            Throw New InvalidOperationException("본체 설치 폴더를 알 수 없습니다.")
        End If

        Dim sourceRoot As String = ResolveExtractRoot(extractDir)
        CopyDirectoryOverwrite(sourceRoot, installRoot)

        ' Written only after every file has been copied, so the new version is recorded only for a
        ' completed copy.
        UpdateManifest.WriteLocalVersion(versionFilePath, manifest.Version)

        ' Cleanup errors are ignored, and the next apply deletes the staging folder before it
        ' starts anyway.
        Try
            Directory.Delete(staging, True)
        Catch
        End Try
    End Function

    Public Delegate Sub StatusHandler(message As String)
End Class
End Namespace
