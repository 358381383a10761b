' Finds, loads, previews and prints LiteReport .lrd files for the desktop client. Every entry
' point first runs the name or path through ResolveLrdPath. If the resolved file is missing,
' ShowPreview and Print show a warning box instead of throwing, and LoadDocument returns Nothing.
' Print either hands off to ShowPreview, which opens the modal fmLiteReportPreview, or prints
' directly through a ReportPreviewControl placed on a hidden host form. The optional
' prepareDocument callback runs on the loaded Document before any data is bound to it.
Imports System
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports LiteReport.Engine.Model
Imports LiteReport.Engine.Serialization
Imports LiteReport.Viewer.Win

Namespace Shell.Print

''' <summary>
''' Support DesktopClient(.NET Framework)용 LiteReport 서비스.
''' - .lrd 파일은 Reports\ 우선, 없으면 실행 폴더에서 찾습니다.
''' </summary>
Public NotInheritable Class SupportLiteReportService

    ''' <summary>
    ''' The private constructor blocks instances, since every member is Shared.
    ''' </summary>
    Private Sub New()
    End Sub


#Region "Path"

    ''' <summary>
    ''' Support 프로젝트의 .lrd 파일 경로를 반환합니다.
    ''' </summary>
    Public Shared Function ResolveLrdPath(lrdFileNameOrPath As String) As String


        If String.IsNullOrWhiteSpace(lrdFileNameOrPath) Then
            Return String.Empty
        End If

        ' Leading and trailing spaces are removed, so " a.lrd " resolves the same as "a.lrd".
        Dim nameOrPath As String = lrdFileNameOrPath.Trim()

        ' A rooted path is returned without an existence check, so callers test File.Exists
        ' themselves.
        If System.IO.Path.IsPathRooted(nameOrPath) Then
            Return nameOrPath
        End If

        Dim baseDirectory As String = AppDomain.CurrentDomain.BaseDirectory
        ' For "a.lrd", the Reports subfolder of the base directory is tried first, for example
        ' base\Reports\a.lrd.
        Dim inReports As String = System.IO.Path.Combine(baseDirectory, "Reports", nameOrPath)

        If System.IO.File.Exists(inReports) Then
            Return inReports
        End If

        ' The fallback path is returned even when it does not exist, so a missing file surfaces
        ' here as base\a.lrd.
        Return System.IO.Path.Combine(baseDirectory, nameOrPath)
    End Function

    Public Shared Function LoadDocument(lrdFileNameOrPath As String) As Document
        Dim resolvedPath As String = ResolveLrdPath(lrdFileNameOrPath)

        ' A blank name or a missing file gives Nothing rather than an exception.
        If resolvedPath.Length = 0 OrElse Not System.IO.File.Exists(resolvedPath) Then
            Return Nothing
        End If

        Return DocumentSerializer.Load(resolvedPath)
    End Function

#End Region

#Region "Preview / Print"

    Public Shared Sub ShowPreview(
        lrdFileNameOrPath As String,
        reportData As ReportData,
        Optional title As String = Nothing,
        Optional owner As IWin32Window = Nothing,
        Optional prepareDocument As Action(Of Document) = Nothing)

        If reportData Is Nothing Then Throw New ArgumentNullException(NameOf(reportData))

        Dim resolvedPath As String = ResolveLrdPath(lrdFileNameOrPath)

        If resolvedPath.Length = 0 OrElse Not System.IO.File.Exists(resolvedPath) Then
            MessageBox.Show(
                "리포트 파일이 없습니다." & Environment.NewLine & resolvedPath,
                "미리보기",
                MessageBoxButtons.OK,
                MessageBoxIcon.Warning)
            Return
        End If

        ' Using disposes the form once the modal dialog returns.
        Using dialog As New fmLiteReportPreview()
            dialog.SetContentFromFile(resolvedPath, reportData, title, prepareDocument)

            If owner Is Nothing Then
                dialog.ShowDialog()
            Else
                dialog.ShowDialog(owner)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' .lrd 리포트를 인쇄합니다.
    ''' </summary>
    Public Shared Function Print(
        lrdFileNameOrPath As String,
        reportData As ReportData,
        Optional owner As IWin32Window = Nothing,
        Optional previewFirst As Boolean = True,
        Optional title As String = Nothing,
        Optional prepareDocument As Action(Of Document) = Nothing) As Boolean


        If reportData Is Nothing Then Throw New ArgumentNullException(NameOf(reportData))

        Dim resolvedPath As String = ResolveLrdPath(lrdFileNameOrPath)

        If resolvedPath.Length = 0 OrElse Not System.IO.File.Exists(resolvedPath) Then
            MessageBox.Show(
                "리포트 파일이 없습니다." & Environment.NewLine & resolvedPath,
                "인쇄",
                MessageBoxButtons.OK,
                MessageBoxIcon.Warning)
            Return False
        End If

        If previewFirst Then
            ' The path is already rooted, so ShowPreview's second resolve leaves it unchanged.
            ' True here means the preview was shown, not that anything was printed.
            ShowPreview(resolvedPath, reportData, title, owner, prepareDocument)
            Return True
        End If

        Dim loadedDocument As Document = DocumentSerializer.Load(resolvedPath)

        If prepareDocument IsNot Nothing Then
            prepareDocument(loadedDocument)
        End If

        ' This borderless 1x1 form is placed far off-screen and kept out of the taskbar, so the
        ' control has a shown parent window while nothing appears to the user.
        Dim hostForm As New Form() With {
            .ShowInTaskbar = False,
            .FormBorderStyle = FormBorderStyle.None,
            .Size = New Size(1, 1),
            .StartPosition = FormStartPosition.Manual,
            .Location = New Point(-32000, -32000)
        }

        Using hostForm

            Dim preview As New ReportPreviewControl() With {
                .Dock = DockStyle.Fill
            }

            hostForm.Controls.Add(preview)
            hostForm.Show()
            ' Content is bound only after the host is shown, and Print follows immediately on the
            ' same thread.
            preview.SetContent(loadedDocument, reportData)
            preview.Print()
            ' The form is closed before Using disposes it.
            hostForm.Close()
        End Using

        Return True
    End Function

#End Region

End Class

End Namespace
