Imports C1.Win.C1Preview
Imports C1.Win
Imports C1.C1Report

Public Class fmReport
  Private WithEvents tcReport As New C1Report

#Region "Form Events - Disposed, Closed, KeyDown, Load"

  Private Sub fmReport_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
    ' Preview mode is reset on dispose, so the next report prints directly unless the caller sets
    ' PrintPreviewType to True again.
    PrintPreviewType = False
  End Sub

  Private Sub fmReport_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    Me.Dispose()
  End Sub

  Private Sub fmReport_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

    'If the computer is slow, then the ENTER key from the Preview button will be caught by this Event.
    Select Case e.KeyCode
      Case Keys.Escape
        e.Handled = True
        Me.Close() : Me.Dispose()
      Case Keys.Enter
        e.Handled = True
        Call ManualPrint()
        Me.Close() : Me.Dispose()
    End Select
  End Sub

  Private Sub fmReport_Load(sender As Object, e As System.EventArgs) Handles Me.Load

    ' The preview stays hidden until a document is assigned, so direct-print mode never shows it.
    crPreview.Visible = False

    If ReportName = "" Then
      MessageBox.Show("보고서 이름이 지정되지 않았습니다." & vbNewLine & vbNewLine & "보고서 XML 형식 파일을 업데이트하세요.", "보고서 이름 오류", MessageBoxButtons.OK, MessageBoxIcon.Error)
      crPreview.Document = Nothing
      Me.Dispose()
      Exit Sub
    End If

    Try
      System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

      '1. Load Report
      tcReport.Load(Application.StartupPath.ToString & "\Reports\Report.xml", ReportName)

      '2. Set DB ConStr
      tcReport.DataSource.ConnectionString = OleConnectString.ConnectionString

      crPreview.Dock = DockStyle.Fill

      'Set zoom mode and hide navigation panel
      crPreview.PreviewPane.ZoomMode = CType(0, C1.Win.C1Preview.ZoomModeEnum)
      crPreview.PreviewNavigationPanel.Visible = False

      '3. Set Parameters
      Select Case ReportName
        ' Fields must be set before the report is assigned to the preview or printed.
        Case "발주서양식"
          ' 4. Set the Report Fields and Formulas - 추가 필요시 추가 작업
          tcReport.Fields("lblEmpTel").Text = "TEL : " & ReportUserData1 & " " & ReportUserData2 & "  / 내선직통 : " & ReportUserData3 & " "
          tcReport.Fields("lblMemo").Text = ReportUserData4
        Case "생산의뢰서"
        Case "A/S접수증"
        Case "기타"
      End Select

      '1.PrintPreview Type
      If PrintPreviewType = True Then
        '1. Preview Report - Show Form
        crPreview.Document = tcReport
        crPreview.Visible = True
      Else
        '2. Direct Print - Hide Form
        Call ManualPrint()
        Me.Cursor = System.Windows.Forms.Cursors.Default
        ' Load 중에는 닫지 못하므로(Mono) 창이 뜬 뒤 닫는다(FormClosed 가 Dispose 한다).
        Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
      End If

    Catch ex As Exception
      MessageBox.Show(ex.Message)
      Me.Dispose()
    Finally
      System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Try

    Exit Sub

  End Sub

  Private Sub ManualPrint()

    Dim lCopies As Integer = 1

    If ReportName = "" Then Exit Sub

    Dim dlgPrint As New System.Windows.Forms.PrintDialog

    ' A missing registry value counts as "TRUE", so the printer dialog shows by default; the
    ' comparison ignores case.
    If UCase(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "PRINT_SELECT", "TRUE")) = UCase("TRUE") Then

      '보고서 인쇄 - 프린터 선택 옵션 켬.
      dlgPrint.AllowSomePages = True
      ' The dialog is bound to the report's own document, so the printer chosen here is the one
      ' Print uses below.
      dlgPrint.Document = tcReport.Document

      '1-1. Direct Print Report
      Dim intResult As DialogResult = dlgPrint.ShowDialog
      ' Cancelling the dialog returns without printing anything.
      If intResult = Windows.Forms.DialogResult.OK Then
        prtDoc.PrinterSettings = dlgPrint.PrinterSettings

        lCopies = dlgPrint.PrinterSettings.Copies
      Else
        dlgPrint.Dispose()
        Exit Sub
      End If
    Else
      '보고서 인쇄 - 프린터 선택 옵션 DISABLE 상태
    End If

    ' 미리보기 창이 문서에 걸어 둔 미리보기용 인쇄 방식(Mono) 대신 프린터로 보낸다.
    tcReport.Document.PrintController = New System.Drawing.Printing.StandardPrintController
    tcReport.Document.Print()

    Try
      dlgPrint.Dispose()
    Catch ex As Exception
      '메시지 출력 생략
    End Try

  End Sub

#End Region


  Private Sub tcReport_InitializeParametersDialog(ByVal sender As Object, ByVal e As C1.C1Report.DialogEventArgs) Handles tcReport.InitializeParametersDialog
    ' Turning off the dialog keeps the report from prompting; SlipNo is filled from ReportPara1
    ' instead, and "기타" passes no parameter.
    e.ShowDialog = False
    '3. Set Parameters
    Select Case ReportName
      Case "발주서양식"
        e.Parameters("SlipNo").Value = ReportPara1
      Case "생산의뢰서"
        e.Parameters("SlipNo").Value = ReportPara1
      Case "A/S접수증"
        e.Parameters("SlipNo").Value = ReportPara1
      Case "기타"
    End Select
  End Sub
End Class
