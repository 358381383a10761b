Imports System.IO.Compression
Imports System.Net
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.Threading
Imports System.Threading.Tasks
Imports AlteVel.SuppUpdater.Core

''' <summary>Runs the updater's flow against an HTTP server on 127.0.0.1 that serves a manifest and a zip.</summary>
<Collection("InstallFolder")>
Public Class UpdateOrchestratorTests
    Implements IDisposable

    ''' <summary>
    ''' A fresh instance is built for each test, so every test starts at version 1.0.0 with its own
    ''' listener on port 18765.
    ''' </summary>
    Private ReadOnly _installDir As String = Path.Combine(UpdatePaths.UpdaterDirectory(), "DesktopSupport")
    Private ReadOnly _listener As New HttpListener()
    Private _manifest As String = ""
    Private _zip As Byte() = {}

    Public Sub New()
        Directory.CreateDirectory(_installDir)
        ' A native program stands in for 002's exe so that starting it works and it ends at once.
        File.Copy("/bin/true", Path.Combine(_installDir, UpdatePaths.SupportExeName), True)
        UpdateManifest.WriteLocalVersion(UpdatePaths.VersionFilePath(), "1.0.0")
        _listener.Prefixes.Add("http://127.0.0.1:18765/")
        _listener.Start()
        ' Serve runs on a worker thread so that GetContext can block without holding up the test.
        Task.Run(AddressOf Serve)
    End Sub

    ''' <summary>
    ''' Answers every request: paths ending in .zip get the zip bytes, and anything else gets the
    ''' manifest. The loop ends when GetContext throws after the listener is closed.
    ''' </summary>
    Private Sub Serve()
        While _listener.IsListening
            Dim ctx As HttpListenerContext
            Try
                ctx = _listener.GetContext()
            Catch
                Return
            End Try
            Dim body = If(ctx.Request.Url.AbsolutePath.EndsWith(".zip"), _zip, Text.Encoding.UTF8.GetBytes(_manifest))
            ctx.Response.OutputStream.Write(body, 0, body.Length)
            ctx.Response.Close()
        End While
    End Sub

    Private Sub Publish(version As String, Optional sha As String = Nothing)
        Using ms As New MemoryStream()
            ' leaveOpen True keeps ms usable, and the archive is disposed before ToArray so the
            ' zip is complete.
            Using zip As New ZipArchive(ms, ZipArchiveMode.Create, True)
                Using w As New StreamWriter(zip.CreateEntry("new.txt").Open())
                    w.Write(version)
                End Using
            End Using
            _zip = ms.ToArray()
        End Using
        If sha Is Nothing Then
            Using h = SHA256.Create()
                ' Lower-case hex with no dashes, the same form as the manifest's sha256 field.
                sha = BitConverter.ToString(h.ComputeHash(_zip)).Replace("-", "").ToLowerInvariant()
            End Using
        End If
        ' The manifest's url points back at this same server.
        _manifest = "{""version"": """ & version & """, ""url"": ""http://127.0.0.1:18765/p.zip"", ""sha256"": """ & sha & """}"
    End Sub

    Private Function NewFile() As String
        Return Path.Combine(_installDir, "new.txt")
    End Function

    <Fact>
    Public Async Function NewerVersionIsDownloadedCopiedAndRecorded() As Task
        Publish("1.1.0")
        Assert.True(Await UpdateOrchestrator.RunAsync(Nothing, Nothing))
        Assert.Equal("1.1.0", File.ReadAllText(NewFile()))
        Assert.Equal("1.1.0", UpdateManifest.ReadLocalVersion(UpdatePaths.VersionFilePath()))
        ' The staging folder is gone after a successful update.
        Assert.False(Directory.Exists(UpdatePaths.StagingDirectory()))
    End Function

    <Fact>
    Public Async Function EqualVersionChangesNothing() As Task
        Publish("1.0.0")
        ' An equal version still reports success but downloads nothing, so new.txt never appears.
        Assert.True(Await UpdateOrchestrator.RunAsync(Nothing, Nothing))
        Assert.False(File.Exists(NewFile()))
        Assert.Equal("1.0.0", UpdateManifest.ReadLocalVersion(UpdatePaths.VersionFilePath()))
    End Function

    <Fact>
    Public Async Function ShaMismatchLeavesTheInstallUntouched() As Task
        ' Sixty-four zeros cannot match the real hash of the zip.
        Publish("1.1.0", New String("0"c, 64))
        ' Calls the private apply step directly so its exception reaches the test.
        Dim apply = GetType(UpdateOrchestrator).GetMethod("DownloadAndApplyAsync", BindingFlags.NonPublic Or BindingFlags.Static)
        Dim manifest = UpdateManifest.ParseJson(_manifest)
        Dim ex = Await Assert.ThrowsAsync(Of InvalidOperationException)(
            Function() DirectCast(apply.Invoke(Nothing, {manifest, Path.Combine(_installDir, UpdatePaths.SupportExeName), UpdatePaths.VersionFilePath(), Nothing}), Task))
        Assert.Contains("SHA-256", ex.Message)
        Assert.False(File.Exists(NewFile()))
        Assert.Equal("1.0.0", UpdateManifest.ReadLocalVersion(UpdatePaths.VersionFilePath()))
    End Function

    ''' <summary>
    ''' Closing the listener ends Serve. Both folders are deleted so the next test starts from an
    ''' empty install.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        _listener.Close()
        Directory.Delete(_installDir, True)
        If Directory.Exists(UpdatePaths.StagingDirectory()) Then Directory.Delete(UpdatePaths.StagingDirectory(), True)
    End Sub

End Class
