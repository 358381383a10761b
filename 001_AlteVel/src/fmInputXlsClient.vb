''' <summary>
''' Declares fmInputXlsClient, which fmInputXlsToDb opens as a modal dialog.
''' </summary>
Public Class fmInputXlsClient

End Class
