Imports System.Windows.Forms
Imports LiteReport.Viewer.Win

Namespace Shell.Print

Partial Public Class fmLiteReportPreview

    Private ReadOnly _preview As ReportPreviewControl
    Private ReadOnly _btnPrint As Button
    Private ReadOnly _btnClose As Button

End Class

End Namespace
