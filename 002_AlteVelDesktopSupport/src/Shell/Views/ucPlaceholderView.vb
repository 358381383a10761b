' Fills the whole view with one centered label for screens that have no dedicated content;
' SetContent replaces its text on each call.
Imports System.Windows.Forms

Namespace Shell.Views

    Public Class ucPlaceholderView
        Inherits UserControl

        Private ReadOnly _lbl As New Label()

        Public Sub New()
            SuspendLayout()
            Dock = DockStyle.Fill
            BackColor = Color.White

            _lbl.Dock = DockStyle.Fill
            _lbl.Font = New Font("맑은 고딕", 11.0F)
            _lbl.TextAlign = ContentAlignment.MiddleCenter
            _lbl.Padding = New Padding(24)
            Controls.Add(_lbl)
            ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Null values count as empty and both parts are trimmed; a non-empty detail follows the
        ''' title after a blank line, so ("A", "") shows just "A".
        ''' </summary>
        Public Sub SetContent(title As String, Optional detail As String = "")
            Dim t = If(title, "").Trim()
            Dim d = If(detail, "").Trim()
            If d.Length = 0 Then
                _lbl.Text = t
            Else
                _lbl.Text = t & Environment.NewLine & Environment.NewLine & d
            End If
        End Sub

    End Class

End Namespace
