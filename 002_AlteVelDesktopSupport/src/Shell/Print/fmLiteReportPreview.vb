' A modal preview window with a print/close toolbar above a ReportPreviewControl.
' SetContentFromFile validates the path and loads the document, then runs the optional prepare
' callback. It then defaults the title to the file name and hands off to SetContent. SetContent
' binds the document and data and marks the form as having content; PrintReport refuses to print
' until then. Escape closes the window and Enter prints.
Imports System
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports LiteReport.Engine.Model
Imports LiteReport.Engine.Serialization
Imports LiteReport.Viewer.Win

Namespace Shell.Print

Partial Public Class fmLiteReportPreview
    Inherits Form


    ''' <summary>
    ''' This flag is set only by SetContent and is never cleared.
    ''' </summary>
    Private _hasContent As Boolean

    Public Sub New()
        _preview = New ReportPreviewControl()
        _btnPrint = New Button()
        _btnClose = New Button()

        Text = "리포트 미리보기"
        WindowState = FormWindowState.Maximized
        KeyPreview = True
        StartPosition = FormStartPosition.CenterParent
        Font = New Font("맑은 고딕", 9.0F)
        MinimizeBox = False
        ShowIcon = False

        Dim toolbar As New FlowLayoutPanel() With {
            .Dock = DockStyle.Top,
            .Height = 40,
            .Padding = New Padding(8, 6, 8, 4),
            .WrapContents = False
        }

        _btnPrint.Text = "인쇄"
        _btnPrint.AutoSize = True


        _btnClose.Text = "닫기"
        _btnClose.AutoSize = True


        AddHandler _btnPrint.Click, Sub(s, e) PrintReport()
        AddHandler _btnClose.Click, Sub(s, e) Close()

        toolbar.Controls.Add(_btnPrint)
        toolbar.Controls.Add(_btnClose)

        _preview.Dock = DockStyle.Fill
        _preview.CloseHostFormOnEscape = True

        ' WinForms docks controls in reverse order of addition, so the toolbar, added last, takes
        ' the top first and the preview fills the remaining area.
        Controls.Add(_preview)
        Controls.Add(toolbar)
    End Sub

#Region "Public API"

    Public Sub SetContent(reportDocument As Document, reportData As ReportData, Optional title As String = Nothing)
        If reportDocument Is Nothing Then Throw New ArgumentNullException(NameOf(reportDocument))
        If reportData Is Nothing Then Throw New ArgumentNullException(NameOf(reportData))

        ' A blank or whitespace title leaves the default caption in place.
        If Not String.IsNullOrWhiteSpace(title) Then
            Text = "미리보기 — " & title.Trim()
        End If

        _preview.SetContent(reportDocument, reportData)
        _hasContent = True
    End Sub

    Public Sub SetContentFromFile(lrdPath As String, reportData As ReportData, Optional title As String = Nothing,
                                  Optional prepareDocument As Action(Of Document) = Nothing)
        If String.IsNullOrWhiteSpace(lrdPath) Then
            Throw New ArgumentException("리포트 파일 경로가 없습니다.", NameOf(lrdPath))
        End If

        If Not System.IO.File.Exists(lrdPath) Then
            Throw New FileNotFoundException("리포트 파일을 찾을 수 없습니다.", lrdPath)
        End If

        Dim loadedDocument As Document = DocumentSerializer.Load(lrdPath)

        If prepareDocument IsNot Nothing Then
            prepareDocument(loadedDocument)
        End If

        ' If() falls back only on Nothing. For "C:\r\sales.lrd" with no title, the title becomes
        ' "sales", but an empty title passes through and SetContent then keeps the default
        ' caption.
        Dim resolvedTitle As String = If(title, Path.GetFileNameWithoutExtension(lrdPath))
        SetContent(loadedDocument, reportData, resolvedTitle)
    End Sub

    Public Sub PrintReport()
        If Not _hasContent Then
            MessageBox.Show("미리볼 리포트가 없습니다.", "인쇄", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        _preview.Print()
    End Sub

#End Region

    ''' <summary>
    ''' ProcessCmdKey runs before the focused control sees the key. Enter therefore prints even
    ''' while a toolbar button has focus, and returning True consumes the key.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If keyData = Keys.Escape Then
            Close()
            Return True
        End If

        If keyData = Keys.Enter Then
            PrintReport()
            Return True
        End If

        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
End Class

End Namespace
