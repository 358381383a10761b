' Designer-managed half of a Windows Forms form: it declares the form's buttons, labels,
' print-option check boxes, site text boxes and tooltip, keeps a few private string, flag and
' height fields, builds the controls in the constructor and releases the component container on
' disposal.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class fmSlipMech
    Inherits System.Windows.Forms.Form

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers bind to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents btnSlipMove As System.Windows.Forms.Button
    Friend WithEvents lbl배송정보복사 As System.Windows.Forms.Label
    Friend WithEvents lblLogisInfo As System.Windows.Forms.Label
    Friend WithEvents pnlOption As System.Windows.Forms.Panel
    Friend WithEvents chkPrint박스잔량인쇄 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrint박스인쇄 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrint소계 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrint단가 As System.Windows.Forms.CheckBox
    Friend WithEvents btnCloseOption As System.Windows.Forms.Button
    Friend WithEvents chkPrintPreview As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoPrint As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrint합계 As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lbl운송ID추가 As System.Windows.Forms.Label
    Friend WithEvents lbl현장추가 As System.Windows.Forms.Label
    Friend WithEvents lbl비고복사_출력내부 As System.Windows.Forms.Label
    Friend WithEvents lbl비고복사_내부출력 As System.Windows.Forms.Label
    Friend WithEvents txt현장ID As System.Windows.Forms.TextBox
    Friend WithEvents txt현장명 As System.Windows.Forms.TextBox
    Friend WithEvents lbl현장검색 As System.Windows.Forms.Label
    Friend WithEvents tt도움말 As System.Windows.Forms.ToolTip

    ''' <summary>
    ''' The string fields start as "" rather than Nothing, so comparisons and concatenation work
    ''' before any assignment; DayListHeight starts at 0.
    ''' </summary>
    Dim tmpGdsKey As String = ""
    Dim StartEditValue As String = ""
    Dim DayListHeightIsBig As Boolean = False
    Dim DayListHeight As Int32
    Dim LastSlipNo As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees the base Dispose runs even if disposing the container throws.
        Try
            ' When disposing is False, the call comes from finalization, so managed components are
            ' skipped.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
