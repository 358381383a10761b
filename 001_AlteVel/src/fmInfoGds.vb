' Declares the designer-side fields of a Windows Forms form: two combo boxes with their labels,
' three list BindingSource and TableAdapter pairs from the typed dataset, and a group box of
' C1TextBox inputs with caption labels. The constructor builds these controls through
' InitializeComponent, and Dispose releases the shared components container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class fmInfoGds
    Inherits System.Windows.Forms.Form

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cbo구분2 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl구분2추가 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cbo구분1 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl구분1추가 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each BindingSource is paired with the TableAdapter of the same list on the next line; three
    ''' such pairs exist, while only two combo boxes are declared.
    ''' </summary>
    Friend WithEvents 구분1목록BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents 구분1목록TableAdapter As AlteVel.VELTAFEN21DBDataSetTableAdapters.구분1목록TableAdapter
    Friend WithEvents 구분2목록BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents 구분2목록TableAdapter As AlteVel.VELTAFEN21DBDataSetTableAdapters.구분2목록TableAdapter
    Friend WithEvents 구분3목록BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents 구분3목록TableAdapter As AlteVel.VELTAFEN21DBDataSetTableAdapters.구분3목록TableAdapter
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txt인증메모 As C1.Win.C1Input.C1TextBox
    Friend WithEvents txt연색성 As C1.Win.C1Input.C1TextBox
    Friend WithEvents txt역률 As C1.Win.C1Input.C1TextBox
    Friend WithEvents txt색온도 As C1.Win.C1Input.C1TextBox
    Friend WithEvents txt정격광속도 As C1.Win.C1Input.C1TextBox
    Friend WithEvents txt정격입력전류 As C1.Win.C1Input.C1TextBox
    Friend WithEvents txt광효율 As C1.Win.C1Input.C1TextBox
    Friend WithEvents txtKS고효율인증번호 As C1.Win.C1Input.C1TextBox
    Friend WithEvents txt인증정보 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txt특징 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label

    ''' <summary>
    ''' These per-instance fields get their initial values when the form is constructed, before
    ''' InitializeComponent runs in the constructor body.
    ''' </summary>
    Dim lastfindstring As String = ""
    Dim lastdrpos As Integer = 0
    Private DR As DataRow()

    ''' <summary>
    ''' InitializeComponent must run first, or every control field stays Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone; components is Nothing if no component needed a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally, the base form is still disposed even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
