' Declares one part of a designer-generated Windows Forms class: the form's controls, held in
' fields, and four form-level variables. Option Strict Off allows implicit narrowing conversions
' and late binding anywhere in this file.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports C1.C1Excel
Imports System.Data.OleDb
Imports C1.C1Pdf


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class fmSlipQcAs
    Inherits System.Windows.Forms.Form

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is declared WithEvents, so any method in the class can handle its events
    ''' through a Handles clause. Assigning a new control to the field moves those handlers onto it.
    ''' </summary>
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lbl추정불량원인업체팩스 As System.Windows.Forms.Label
    Friend WithEvents lbl추정불량원인업체전화 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents rbt고객과실 As System.Windows.Forms.RadioButton
    Friend WithEvents chk팩스전송처리 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl항목추가 As System.Windows.Forms.Label
    Friend WithEvents fGridCompleteList As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents rbt처리일기준 As System.Windows.Forms.RadioButton
    Friend WithEvents rbt접수일기준 As System.Windows.Forms.RadioButton
    Friend WithEvents btn현재월 As System.Windows.Forms.Button
    Friend WithEvents btnXls_Complete As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbResultMonth As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents udResultYear As System.Windows.Forms.NumericUpDown

#Region "변수 선언"
    ''' <summary>
    ''' These date values are stored as String, not Date, so they hold any assigned text and do no
    ''' date checking of their own.
    ''' </summary>
    Dim ResultDateFrist As String
    Dim ResultDateLast As String

    ''' <summary>
    ''' As class fields, LoadComplete starts as False and StartEditValue starts as Nothing until
    ''' code assigns them.
    ''' </summary>
    Dim LoadComplete As Boolean
    Dim StartEditValue As String
#End Region

End Class
