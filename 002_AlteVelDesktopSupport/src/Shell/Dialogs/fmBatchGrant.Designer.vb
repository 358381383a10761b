Namespace Shell.Dialogs
Partial Class fmBatchGrant
    Inherits Form

    Private ReadOnly _lblInfo As New Label()
    Private ReadOnly _numGrant As New NumericUpDown()
    Private ReadOnly _numExtra As New NumericUpDown()
    Private ReadOnly _numCarry As New NumericUpDown()
    Private ReadOnly _txtNote As New TextBox()
    Private ReadOnly _btnOk As New Button()
    Private ReadOnly _btnCancel As New Button()

End Class
End Namespace
