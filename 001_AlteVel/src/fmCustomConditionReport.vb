' Declares the designer half of a partial Windows Forms class: it disposes designer-created
' components and holds the numbered condition text boxes with their load and save buttons, a find
' box, labels and panels. Form-level fields keep a query string, a binding source and the last
' search position. The constructor must call InitializeComponent before any of these controls are
' touched, since the control fields stay Nothing until then.
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Report

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class fmCustomConditionReport
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base Form still releases its handle and child controls even
        ' if disposing the container throws.
        Try
            ' The container is disposed only on an explicit Dispose call, when disposing is True.
            ' During finalization, managed objects are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnConditionLoad6 As System.Windows.Forms.Button
    Friend WithEvents txtCondition5 As System.Windows.Forms.TextBox
    Friend WithEvents btnConditionSave5 As System.Windows.Forms.Button
    Friend WithEvents btnConditionLoad5 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtFindList As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents txtCondition12 As System.Windows.Forms.TextBox
    Friend WithEvents btnConditionSave12 As System.Windows.Forms.Button
    Friend WithEvents btnConditionLoad12 As System.Windows.Forms.Button
    Friend WithEvents txtCondition11 As System.Windows.Forms.TextBox
    Friend WithEvents btnConditionSave11 As System.Windows.Forms.Button
    Friend WithEvents btnConditionLoad11 As System.Windows.Forms.Button
    Friend WithEvents txtCondition10 As System.Windows.Forms.TextBox
    Friend WithEvents btnConditionSave10 As System.Windows.Forms.Button
    Friend WithEvents btnConditionLoad10 As System.Windows.Forms.Button
    Friend WithEvents txtCondition9 As System.Windows.Forms.TextBox
    Friend WithEvents btnConditionSave9 As System.Windows.Forms.Button
    Friend WithEvents btnConditionLoad9 As System.Windows.Forms.Button

    Dim fmTitleString As String = "조건조회보고서"
    Dim isFirst As Boolean = True
    Dim QrySql As String = ""
    Public lp As Integer

    Dim bindingSource1 As New BindingSource

    Dim lastfindstring As String = ""
    ''' <summary>
    ''' The row and column of the last search start at 1, not 0. The last search string starts
    ''' empty.
    ''' </summary>
    Dim lastFindRowPos As Integer = 1
    Dim lastFindColPos As Integer = 1

    ''' <summary>
    ''' VB runs the field initializers above before this body, so the binding source and search
    ''' defaults exist when InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
