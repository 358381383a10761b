Namespace Shell.Views
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAttendanceConfirmView
    Inherits System.Windows.Forms.UserControl

    'UserControl은 구성 요소 목록을 정리하는 Dispose를 재정의합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.splitMain = New System.Windows.Forms.SplitContainer()
        Me.pnlList = New System.Windows.Forms.Panel()
        Me._tabs = New System.Windows.Forms.TabControl()
        Me.pagePending = New System.Windows.Forms.TabPage()
        Me.pnlPending = New System.Windows.Forms.Panel()
        Me._gridPending = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.flpPendingBar = New System.Windows.Forms.FlowLayoutPanel()
        Me._btnReloadPending = New System.Windows.Forms.Button()
        Me.pageCancel = New System.Windows.Forms.TabPage()
        Me.pnlCancel = New System.Windows.Forms.Panel()
        Me._gridCancel = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.flpCancelBar = New System.Windows.Forms.FlowLayoutPanel()
        Me._btnReloadCancel = New System.Windows.Forms.Button()
        Me.pageResult = New System.Windows.Forms.TabPage()
        Me.pnlResult = New System.Windows.Forms.Panel()
        Me._gridResult = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.flpResultBar = New System.Windows.Forms.FlowLayoutPanel()
        Me._btnReloadResult = New System.Windows.Forms.Button()
        Me._btnAttendanceCorrect = New System.Windows.Forms.Button()
        Me.flpResultNameBar = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblResultName = New System.Windows.Forms.Label()
        Me._txtResultNameFilter = New System.Windows.Forms.TextBox()
        Me._lblResultConfirmedSum = New System.Windows.Forms.Label()
        Me.flpResultMonthBar = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblResultMonth = New System.Windows.Forms.Label()
        Me._cboResultYear = New System.Windows.Forms.ComboBox()
        Me._cboResultMonth = New System.Windows.Forms.ComboBox()
        Me._btnResultPrev = New System.Windows.Forms.Button()
        Me._btnResultNext = New System.Windows.Forms.Button()
        Me._btnResultToday = New System.Windows.Forms.Button()
        Me._cboResultStatus = New System.Windows.Forms.ComboBox()
        Me.pageCorrectLog = New System.Windows.Forms.TabPage()
        Me.pnlCorrectLog = New System.Windows.Forms.Panel()
        Me._gridCorrectLog = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.flpCorrectLogBar = New System.Windows.Forms.FlowLayoutPanel()
        Me._btnReloadCorrectLog = New System.Windows.Forms.Button()
        Me.pnlDetail = New System.Windows.Forms.Panel()
        Me.tlpDetail = New System.Windows.Forms.TableLayoutPanel()
        Me._lblDetail = New System.Windows.Forms.Label()
        Me._lblRejectHint = New System.Windows.Forms.Label()
        Me._txtReason = New System.Windows.Forms.TextBox()
        Me._pnlCancelFields = New System.Windows.Forms.Panel()
        Me._txtCancelNote = New System.Windows.Forms.TextBox()
        Me._lblCancelNoteHint = New System.Windows.Forms.Label()
        Me._dtCancelFrom = New System.Windows.Forms.DateTimePicker()
        Me._lblCancelFromHint = New System.Windows.Forms.Label()
        Me.flpActionBar = New System.Windows.Forms.FlowLayoutPanel()
        Me._btnConfirm = New System.Windows.Forms.Button()
        Me._btnReject = New System.Windows.Forms.Button()
        Me._btnRequestCancel = New System.Windows.Forms.Button()
        Me._chkPreviewBeforePrint = New System.Windows.Forms.CheckBox()
        Me._btnPrint = New System.Windows.Forms.Button()
        Me._lblStatus = New System.Windows.Forms.Label()
        Me._lblDetailTitle = New System.Windows.Forms.Label()
        CType(Me.splitMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitMain.Panel1.SuspendLayout()
        Me.splitMain.Panel2.SuspendLayout()
        Me.splitMain.SuspendLayout()
        Me.pnlList.SuspendLayout()
        Me._tabs.SuspendLayout()
        Me.pagePending.SuspendLayout()
        Me.pnlPending.SuspendLayout()
        CType(Me._gridPending, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpPendingBar.SuspendLayout()
        Me.pageCancel.SuspendLayout()
        Me.pnlCancel.SuspendLayout()
        CType(Me._gridCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpCancelBar.SuspendLayout()
        Me.pageResult.SuspendLayout()
        Me.pnlResult.SuspendLayout()
        CType(Me._gridResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpResultBar.SuspendLayout()
        Me.flpResultNameBar.SuspendLayout()
        Me.flpResultMonthBar.SuspendLayout()
        Me.pageCorrectLog.SuspendLayout()
        Me.pnlCorrectLog.SuspendLayout()
        CType(Me._gridCorrectLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpCorrectLogBar.SuspendLayout()
        Me.pnlDetail.SuspendLayout()
        Me.tlpDetail.SuspendLayout()
        Me._pnlCancelFields.SuspendLayout()
        Me.flpActionBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'splitMain
        '
        Me.splitMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.splitMain.Location = New System.Drawing.Point(0, 0)
        Me.splitMain.Name = "splitMain"
        '
        'splitMain.Panel1
        '
        Me.splitMain.Panel1.Controls.Add(Me.pnlList)
        Me.splitMain.Panel1MinSize = 280
        '
        'splitMain.Panel2
        '
        Me.splitMain.Panel2.Controls.Add(Me.pnlDetail)
        Me.splitMain.Panel2MinSize = 320
        Me.splitMain.Size = New System.Drawing.Size(1100, 700)
        Me.splitMain.SplitterDistance = 440
        Me.splitMain.SplitterWidth = 6
        Me.splitMain.TabIndex = 0
        '
        'pnlList
        '
        Me.pnlList.Controls.Add(Me._tabs)
        Me.pnlList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlList.Location = New System.Drawing.Point(0, 0)
        Me.pnlList.Name = "pnlList"
        Me.pnlList.Padding = New System.Windows.Forms.Padding(8)
        Me.pnlList.Size = New System.Drawing.Size(440, 700)
        Me.pnlList.TabIndex = 0
        '
        '_tabs
        '
        Me._tabs.Controls.Add(Me.pagePending)
        Me._tabs.Controls.Add(Me.pageCancel)
        Me._tabs.Controls.Add(Me.pageResult)
        Me._tabs.Controls.Add(Me.pageCorrectLog)
        Me._tabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me._tabs.Font = New System.Drawing.Font("맑은 고딕", 10.0!)
        Me._tabs.Location = New System.Drawing.Point(8, 8)
        Me._tabs.Name = "_tabs"
        Me._tabs.SelectedIndex = 0
        Me._tabs.Size = New System.Drawing.Size(424, 684)
        Me._tabs.TabIndex = 0
        '
        'pagePending
        '
        Me.pagePending.BackColor = System.Drawing.Color.White
        Me.pagePending.Controls.Add(Me.pnlPending)
        Me.pagePending.Location = New System.Drawing.Point(4, 26)
        Me.pagePending.Name = "pagePending"
        Me.pagePending.Size = New System.Drawing.Size(416, 654)
        Me.pagePending.TabIndex = 0
        Me.pagePending.Text = "미처리"
        '
        'pnlPending
        '
        Me.pnlPending.Controls.Add(Me._gridPending)
        Me.pnlPending.Controls.Add(Me.flpPendingBar)
        Me.pnlPending.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPending.Location = New System.Drawing.Point(0, 0)
        Me.pnlPending.Name = "pnlPending"
        Me.pnlPending.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.pnlPending.Size = New System.Drawing.Size(416, 654)
        Me.pnlPending.TabIndex = 0
        '
        '_gridPending
        '
        Me._gridPending.ColumnInfo = "10,1,0,0,0,105,Columns:"
        Me._gridPending.Dock = System.Windows.Forms.DockStyle.Fill
        Me._gridPending.Font = New System.Drawing.Font("맑은 고딕", 10.0!)
        Me._gridPending.Location = New System.Drawing.Point(0, 4)
        Me._gridPending.Name = "_gridPending"
        Me._gridPending.Size = New System.Drawing.Size(416, 606)
        Me._gridPending.TabIndex = 0
        '
        'flpPendingBar
        '
        Me.flpPendingBar.Controls.Add(Me._btnReloadPending)
        Me.flpPendingBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.flpPendingBar.Location = New System.Drawing.Point(0, 610)
        Me.flpPendingBar.Name = "flpPendingBar"
        Me.flpPendingBar.Padding = New System.Windows.Forms.Padding(0, 4, 0, 4)
        Me.flpPendingBar.Size = New System.Drawing.Size(416, 44)
        Me.flpPendingBar.TabIndex = 1
        Me.flpPendingBar.WrapContents = False
        '
        '_btnReloadPending
        '
        Me._btnReloadPending.Location = New System.Drawing.Point(0, 6)
        Me._btnReloadPending.Margin = New System.Windows.Forms.Padding(0, 2, 6, 2)
        Me._btnReloadPending.Name = "_btnReloadPending"
        Me._btnReloadPending.Size = New System.Drawing.Size(96, 34)
        Me._btnReloadPending.TabIndex = 0
        Me._btnReloadPending.Text = "새로고침"
        Me._btnReloadPending.UseVisualStyleBackColor = True
        '
        'pageCancel
        '
        Me.pageCancel.BackColor = System.Drawing.Color.White
        Me.pageCancel.Controls.Add(Me.pnlCancel)
        Me.pageCancel.Location = New System.Drawing.Point(4, 26)
        Me.pageCancel.Name = "pageCancel"
        Me.pageCancel.Size = New System.Drawing.Size(416, 654)
        Me.pageCancel.TabIndex = 1
        Me.pageCancel.Text = "취소"
        '
        'pnlCancel
        '
        Me.pnlCancel.Controls.Add(Me._gridCancel)
        Me.pnlCancel.Controls.Add(Me.flpCancelBar)
        Me.pnlCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCancel.Location = New System.Drawing.Point(0, 0)
        Me.pnlCancel.Name = "pnlCancel"
        Me.pnlCancel.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.pnlCancel.Size = New System.Drawing.Size(416, 654)
        Me.pnlCancel.TabIndex = 0
        '
        '_gridCancel
        '
        Me._gridCancel.ColumnInfo = "10,1,0,0,0,105,Columns:"
        Me._gridCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._gridCancel.Font = New System.Drawing.Font("맑은 고딕", 10.0!)
        Me._gridCancel.Location = New System.Drawing.Point(0, 4)
        Me._gridCancel.Name = "_gridCancel"
        Me._gridCancel.Size = New System.Drawing.Size(416, 606)
        Me._gridCancel.TabIndex = 0
        '
        'flpCancelBar
        '
        Me.flpCancelBar.Controls.Add(Me._btnReloadCancel)
        Me.flpCancelBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.flpCancelBar.Location = New System.Drawing.Point(0, 610)
        Me.flpCancelBar.Name = "flpCancelBar"
        Me.flpCancelBar.Padding = New System.Windows.Forms.Padding(0, 4, 0, 4)
        Me.flpCancelBar.Size = New System.Drawing.Size(416, 44)
        Me.flpCancelBar.TabIndex = 1
        Me.flpCancelBar.WrapContents = False
        '
        '_btnReloadCancel
        '
        Me._btnReloadCancel.Location = New System.Drawing.Point(0, 6)
        Me._btnReloadCancel.Margin = New System.Windows.Forms.Padding(0, 2, 6, 2)
        Me._btnReloadCancel.Name = "_btnReloadCancel"
        Me._btnReloadCancel.Size = New System.Drawing.Size(96, 34)
        Me._btnReloadCancel.TabIndex = 0
        Me._btnReloadCancel.Text = "새로고침"
        Me._btnReloadCancel.UseVisualStyleBackColor = True
        '
        'pageResult
        '
        Me.pageResult.BackColor = System.Drawing.Color.White
        Me.pageResult.Controls.Add(Me.pnlResult)
        Me.pageResult.Location = New System.Drawing.Point(4, 26)
        Me.pageResult.Name = "pageResult"
        Me.pageResult.Size = New System.Drawing.Size(416, 654)
        Me.pageResult.TabIndex = 2
        Me.pageResult.Text = "처리 결과"
        '
        'pnlResult
        '
        Me.pnlResult.Controls.Add(Me._gridResult)
        Me.pnlResult.Controls.Add(Me.flpResultBar)
        Me.pnlResult.Controls.Add(Me.flpResultNameBar)
        Me.pnlResult.Controls.Add(Me.flpResultMonthBar)
        Me.pnlResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlResult.Location = New System.Drawing.Point(0, 0)
        Me.pnlResult.Name = "pnlResult"
        Me.pnlResult.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.pnlResult.Size = New System.Drawing.Size(416, 654)
        Me.pnlResult.TabIndex = 0
        '
        '_gridResult
        '
        Me._gridResult.ColumnInfo = "10,1,0,0,0,105,Columns:"
        Me._gridResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me._gridResult.Font = New System.Drawing.Font("맑은 고딕", 10.0!)
        Me._gridResult.Location = New System.Drawing.Point(0, 74)
        Me._gridResult.Name = "_gridResult"
        Me._gridResult.Size = New System.Drawing.Size(416, 536)
        Me._gridResult.TabIndex = 0
        '
        'flpResultBar
        '
        Me.flpResultBar.Controls.Add(Me._btnReloadResult)
        Me.flpResultBar.Controls.Add(Me._btnAttendanceCorrect)
        Me.flpResultBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.flpResultBar.Location = New System.Drawing.Point(0, 610)
        Me.flpResultBar.Name = "flpResultBar"
        Me.flpResultBar.Padding = New System.Windows.Forms.Padding(0, 4, 0, 4)
        Me.flpResultBar.Size = New System.Drawing.Size(416, 44)
        Me.flpResultBar.TabIndex = 1
        Me.flpResultBar.WrapContents = False
        '
        '_btnReloadResult
        '
        Me._btnReloadResult.Location = New System.Drawing.Point(0, 6)
        Me._btnReloadResult.Margin = New System.Windows.Forms.Padding(0, 2, 6, 2)
        Me._btnReloadResult.Name = "_btnReloadResult"
        Me._btnReloadResult.Size = New System.Drawing.Size(96, 34)
        Me._btnReloadResult.TabIndex = 0
        Me._btnReloadResult.Text = "새로고침"
        Me._btnReloadResult.UseVisualStyleBackColor = True
        '
        '_btnAttendanceCorrect
        '
        Me._btnAttendanceCorrect.Location = New System.Drawing.Point(102, 6)
        Me._btnAttendanceCorrect.Margin = New System.Windows.Forms.Padding(0, 2, 6, 2)
        Me._btnAttendanceCorrect.Name = "_btnAttendanceCorrect"
        Me._btnAttendanceCorrect.Size = New System.Drawing.Size(110, 34)
        Me._btnAttendanceCorrect.TabIndex = 1
        Me._btnAttendanceCorrect.Text = "근태계 정정"
        Me._btnAttendanceCorrect.UseVisualStyleBackColor = True
        Me._btnAttendanceCorrect.Visible = False
        '
        'flpResultNameBar
        '
        Me.flpResultNameBar.Controls.Add(Me.lblResultName)
        Me.flpResultNameBar.Controls.Add(Me._txtResultNameFilter)
        Me.flpResultNameBar.Controls.Add(Me._lblResultConfirmedSum)
        Me.flpResultNameBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.flpResultNameBar.Location = New System.Drawing.Point(0, 40)
        Me.flpResultNameBar.Name = "flpResultNameBar"
        Me.flpResultNameBar.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.flpResultNameBar.Size = New System.Drawing.Size(416, 34)
        Me.flpResultNameBar.TabIndex = 2
        Me.flpResultNameBar.WrapContents = False
        '
        'lblResultName
        '
        Me.lblResultName.AutoSize = True
        Me.lblResultName.Location = New System.Drawing.Point(0, 10)
        Me.lblResultName.Margin = New System.Windows.Forms.Padding(0, 8, 4, 0)
        Me.lblResultName.Name = "lblResultName"
        Me.lblResultName.Size = New System.Drawing.Size(65, 19)
        Me.lblResultName.TabIndex = 0
        Me.lblResultName.Text = "직원이름"
        '
        '_txtResultNameFilter
        '
        Me._txtResultNameFilter.Font = New System.Drawing.Font("맑은 고딕", 10.0!)
        Me._txtResultNameFilter.Location = New System.Drawing.Point(69, 6)
        Me._txtResultNameFilter.Margin = New System.Windows.Forms.Padding(0, 4, 8, 0)
        Me._txtResultNameFilter.Name = "_txtResultNameFilter"
        Me._txtResultNameFilter.Size = New System.Drawing.Size(160, 25)
        Me._txtResultNameFilter.TabIndex = 1
        '
        '_lblResultConfirmedSum
        '
        Me._lblResultConfirmedSum.AutoSize = True
        Me._lblResultConfirmedSum.Font = New System.Drawing.Font("맑은 고딕", 10.0!, System.Drawing.FontStyle.Bold)
        Me._lblResultConfirmedSum.ForeColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(80, Byte), Integer))
        Me._lblResultConfirmedSum.Location = New System.Drawing.Point(237, 10)
        Me._lblResultConfirmedSum.Margin = New System.Windows.Forms.Padding(0, 8, 0, 0)
        Me._lblResultConfirmedSum.Name = "_lblResultConfirmedSum"
        Me._lblResultConfirmedSum.Size = New System.Drawing.Size(171, 19)
        Me._lblResultConfirmedSum.TabIndex = 2
        Me._lblResultConfirmedSum.Text = "결재완료 합계: 0 일 (0건)"
        Me._lblResultConfirmedSum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'flpResultMonthBar
        '
        Me.flpResultMonthBar.Controls.Add(Me.lblResultMonth)
        Me.flpResultMonthBar.Controls.Add(Me._cboResultYear)
        Me.flpResultMonthBar.Controls.Add(Me._cboResultMonth)
        Me.flpResultMonthBar.Controls.Add(Me._btnResultPrev)
        Me.flpResultMonthBar.Controls.Add(Me._btnResultNext)
        Me.flpResultMonthBar.Controls.Add(Me._btnResultToday)
        Me.flpResultMonthBar.Controls.Add(Me._cboResultStatus)
        Me.flpResultMonthBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.flpResultMonthBar.Location = New System.Drawing.Point(0, 4)
        Me.flpResultMonthBar.Name = "flpResultMonthBar"
        Me.flpResultMonthBar.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.flpResultMonthBar.Size = New System.Drawing.Size(416, 36)
        Me.flpResultMonthBar.TabIndex = 3
        Me.flpResultMonthBar.WrapContents = False
        '
        'lblResultMonth
        '
        Me.lblResultMonth.AutoSize = True
        Me.lblResultMonth.Location = New System.Drawing.Point(0, 10)
        Me.lblResultMonth.Margin = New System.Windows.Forms.Padding(0, 8, 4, 0)
        Me.lblResultMonth.Name = "lblResultMonth"
        Me.lblResultMonth.Size = New System.Drawing.Size(51, 19)
        Me.lblResultMonth.TabIndex = 0
        Me.lblResultMonth.Text = "처리월"
        '
        '_cboResultYear
        '
        Me._cboResultYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboResultYear.FormattingEnabled = True
        Me._cboResultYear.Location = New System.Drawing.Point(55, 6)
        Me._cboResultYear.Margin = New System.Windows.Forms.Padding(0, 4, 4, 0)
        Me._cboResultYear.Name = "_cboResultYear"
        Me._cboResultYear.Size = New System.Drawing.Size(72, 25)
        Me._cboResultYear.TabIndex = 1
        '
        '_cboResultMonth
        '
        Me._cboResultMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboResultMonth.FormattingEnabled = True
        Me._cboResultMonth.Location = New System.Drawing.Point(131, 6)
        Me._cboResultMonth.Margin = New System.Windows.Forms.Padding(0, 4, 4, 0)
        Me._cboResultMonth.Name = "_cboResultMonth"
        Me._cboResultMonth.Size = New System.Drawing.Size(52, 25)
        Me._cboResultMonth.TabIndex = 2
        '
        '_btnResultPrev
        '
        Me._btnResultPrev.Font = New System.Drawing.Font("Segoe UI Symbol", 9.0!)
        Me._btnResultPrev.Location = New System.Drawing.Point(187, 4)
        Me._btnResultPrev.Margin = New System.Windows.Forms.Padding(0, 2, 2, 0)
        Me._btnResultPrev.Name = "_btnResultPrev"
        Me._btnResultPrev.Size = New System.Drawing.Size(32, 28)
        Me._btnResultPrev.TabIndex = 3
        Me._btnResultPrev.Text = "◀"
        Me._btnResultPrev.UseVisualStyleBackColor = True
        '
        '_btnResultNext
        '
        Me._btnResultNext.Font = New System.Drawing.Font("Segoe UI Symbol", 9.0!)
        Me._btnResultNext.Location = New System.Drawing.Point(221, 4)
        Me._btnResultNext.Margin = New System.Windows.Forms.Padding(0, 2, 8, 0)
        Me._btnResultNext.Name = "_btnResultNext"
        Me._btnResultNext.Size = New System.Drawing.Size(32, 28)
        Me._btnResultNext.TabIndex = 4
        Me._btnResultNext.Text = "▶"
        Me._btnResultNext.UseVisualStyleBackColor = True
        '
        '_btnResultToday
        '
        Me._btnResultToday.Location = New System.Drawing.Point(261, 4)
        Me._btnResultToday.Margin = New System.Windows.Forms.Padding(0, 2, 8, 0)
        Me._btnResultToday.Name = "_btnResultToday"
        Me._btnResultToday.Size = New System.Drawing.Size(56, 28)
        Me._btnResultToday.TabIndex = 5
        Me._btnResultToday.Text = "오늘"
        Me._btnResultToday.UseVisualStyleBackColor = True
        '
        '_cboResultStatus
        '
        Me._cboResultStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboResultStatus.FormattingEnabled = True
        Me._cboResultStatus.Items.AddRange(New Object() {"전체", "결재완료", "반려", "취소", "부분취소"})
        Me._cboResultStatus.Location = New System.Drawing.Point(325, 6)
        Me._cboResultStatus.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me._cboResultStatus.Name = "_cboResultStatus"
        Me._cboResultStatus.Size = New System.Drawing.Size(100, 25)
        Me._cboResultStatus.TabIndex = 6
        '
        'pageCorrectLog
        '
        Me.pageCorrectLog.BackColor = System.Drawing.Color.White
        Me.pageCorrectLog.Controls.Add(Me.pnlCorrectLog)
        Me.pageCorrectLog.Location = New System.Drawing.Point(4, 26)
        Me.pageCorrectLog.Name = "pageCorrectLog"
        Me.pageCorrectLog.Size = New System.Drawing.Size(416, 654)
        Me.pageCorrectLog.TabIndex = 3
        Me.pageCorrectLog.Text = "정정로그"
        '
        'pnlCorrectLog
        '
        Me.pnlCorrectLog.Controls.Add(Me._gridCorrectLog)
        Me.pnlCorrectLog.Controls.Add(Me.flpCorrectLogBar)
        Me.pnlCorrectLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCorrectLog.Location = New System.Drawing.Point(0, 0)
        Me.pnlCorrectLog.Name = "pnlCorrectLog"
        Me.pnlCorrectLog.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.pnlCorrectLog.Size = New System.Drawing.Size(416, 654)
        Me.pnlCorrectLog.TabIndex = 0
        '
        '_gridCorrectLog
        '
        Me._gridCorrectLog.ColumnInfo = "10,1,0,0,0,95,Columns:"
        Me._gridCorrectLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me._gridCorrectLog.Font = New System.Drawing.Font("맑은 고딕", 9.0!)
        Me._gridCorrectLog.Location = New System.Drawing.Point(0, 4)
        Me._gridCorrectLog.Name = "_gridCorrectLog"
        Me._gridCorrectLog.Size = New System.Drawing.Size(416, 606)
        Me._gridCorrectLog.TabIndex = 0
        '
        'flpCorrectLogBar
        '
        Me.flpCorrectLogBar.Controls.Add(Me._btnReloadCorrectLog)
        Me.flpCorrectLogBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.flpCorrectLogBar.Location = New System.Drawing.Point(0, 610)
        Me.flpCorrectLogBar.Name = "flpCorrectLogBar"
        Me.flpCorrectLogBar.Padding = New System.Windows.Forms.Padding(0, 4, 0, 4)
        Me.flpCorrectLogBar.Size = New System.Drawing.Size(416, 44)
        Me.flpCorrectLogBar.TabIndex = 1
        Me.flpCorrectLogBar.WrapContents = False
        '
        '_btnReloadCorrectLog
        '
        Me._btnReloadCorrectLog.Location = New System.Drawing.Point(0, 6)
        Me._btnReloadCorrectLog.Margin = New System.Windows.Forms.Padding(0, 2, 6, 2)
        Me._btnReloadCorrectLog.Name = "_btnReloadCorrectLog"
        Me._btnReloadCorrectLog.Size = New System.Drawing.Size(96, 34)
        Me._btnReloadCorrectLog.TabIndex = 0
        Me._btnReloadCorrectLog.Text = "새로고침"
        Me._btnReloadCorrectLog.UseVisualStyleBackColor = True
        '
        'pnlDetail
        '
        Me.pnlDetail.AutoScroll = True
        Me.pnlDetail.Controls.Add(Me.tlpDetail)
        Me.pnlDetail.Controls.Add(Me._lblDetailTitle)
        Me.pnlDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDetail.Location = New System.Drawing.Point(0, 0)
        Me.pnlDetail.Name = "pnlDetail"
        Me.pnlDetail.Padding = New System.Windows.Forms.Padding(8)
        Me.pnlDetail.Size = New System.Drawing.Size(654, 700)
        Me.pnlDetail.TabIndex = 0
        '
        'tlpDetail
        '
        Me.tlpDetail.AutoSize = True
        Me.tlpDetail.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpDetail.ColumnCount = 1
        Me.tlpDetail.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 638.0!))
        Me.tlpDetail.Controls.Add(Me._lblDetail, 0, 0)
        Me.tlpDetail.Controls.Add(Me._lblRejectHint, 0, 1)
        Me.tlpDetail.Controls.Add(Me._txtReason, 0, 2)
        Me.tlpDetail.Controls.Add(Me._pnlCancelFields, 0, 3)
        Me.tlpDetail.Controls.Add(Me.flpActionBar, 0, 4)
        Me.tlpDetail.Controls.Add(Me._lblStatus, 0, 5)
        Me.tlpDetail.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlpDetail.Location = New System.Drawing.Point(8, 36)
        Me.tlpDetail.Name = "tlpDetail"
        Me.tlpDetail.RowCount = 6
        Me.tlpDetail.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 148.0!))
        Me.tlpDetail.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tlpDetail.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 72.0!))
        Me.tlpDetail.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpDetail.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.tlpDetail.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.tlpDetail.Size = New System.Drawing.Size(638, 425)
        Me.tlpDetail.TabIndex = 1
        '
        '_lblDetail
        '
        Me._lblDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me._lblDetail.Font = New System.Drawing.Font("맑은 고딕", 11.0!)
        Me._lblDetail.Location = New System.Drawing.Point(0, 0)
        Me._lblDetail.Margin = New System.Windows.Forms.Padding(0)
        Me._lblDetail.Name = "_lblDetail"
        Me._lblDetail.Size = New System.Drawing.Size(638, 148)
        Me._lblDetail.TabIndex = 0
        Me._lblDetail.Text = "제출된 근태계를 선택하세요."
        '
        '_lblRejectHint
        '
        Me._lblRejectHint.Dock = System.Windows.Forms.DockStyle.Fill
        Me._lblRejectHint.Font = New System.Drawing.Font("맑은 고딕", 10.0!)
        Me._lblRejectHint.ForeColor = System.Drawing.Color.DimGray
        Me._lblRejectHint.Location = New System.Drawing.Point(0, 148)
        Me._lblRejectHint.Margin = New System.Windows.Forms.Padding(0)
        Me._lblRejectHint.Name = "_lblRejectHint"
        Me._lblRejectHint.Size = New System.Drawing.Size(638, 26)
        Me._lblRejectHint.TabIndex = 1
        Me._lblRejectHint.Text = "반려 시 비고(선택)"
        Me._lblRejectHint.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_txtReason
        '
        Me._txtReason.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._txtReason.Font = New System.Drawing.Font("맑은 고딕", 11.0!)
        Me._txtReason.Location = New System.Drawing.Point(0, 174)
        Me._txtReason.Margin = New System.Windows.Forms.Padding(0, 0, 0, 4)
        Me._txtReason.Multiline = True
        Me._txtReason.Name = "_txtReason"
        Me._txtReason.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._txtReason.Size = New System.Drawing.Size(210, 68)
        Me._txtReason.TabIndex = 2
        '
        '_pnlCancelFields
        '
        Me._pnlCancelFields.AutoSize = True
        Me._pnlCancelFields.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._pnlCancelFields.Controls.Add(Me._txtCancelNote)
        Me._pnlCancelFields.Controls.Add(Me._lblCancelNoteHint)
        Me._pnlCancelFields.Controls.Add(Me._dtCancelFrom)
        Me._pnlCancelFields.Controls.Add(Me._lblCancelFromHint)
        Me._pnlCancelFields.Dock = System.Windows.Forms.DockStyle.Fill
        Me._pnlCancelFields.Location = New System.Drawing.Point(0, 246)
        Me._pnlCancelFields.Margin = New System.Windows.Forms.Padding(0, 0, 0, 4)
        Me._pnlCancelFields.MinimumSize = New System.Drawing.Size(210, 0)
        Me._pnlCancelFields.Name = "_pnlCancelFields"
        Me._pnlCancelFields.Size = New System.Drawing.Size(638, 99)
        Me._pnlCancelFields.TabIndex = 3
        Me._pnlCancelFields.Visible = False
        '
        '_txtCancelNote
        '
        Me._txtCancelNote.Font = New System.Drawing.Font("맑은 고딕", 10.0!)
        Me._txtCancelNote.Location = New System.Drawing.Point(0, 52)
        Me._txtCancelNote.Multiline = True
        Me._txtCancelNote.Name = "_txtCancelNote"
        Me._txtCancelNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._txtCancelNote.Size = New System.Drawing.Size(210, 44)
        Me._txtCancelNote.TabIndex = 3
        '
        '_lblCancelNoteHint
        '
        Me._lblCancelNoteHint.AutoSize = True
        Me._lblCancelNoteHint.ForeColor = System.Drawing.Color.DimGray
        Me._lblCancelNoteHint.Location = New System.Drawing.Point(0, 32)
        Me._lblCancelNoteHint.Name = "_lblCancelNoteHint"
        Me._lblCancelNoteHint.Size = New System.Drawing.Size(101, 19)
        Me._lblCancelNoteHint.TabIndex = 2
        Me._lblCancelNoteHint.Text = "취소비고(선택)"
        '
        '_dtCancelFrom
        '
        Me._dtCancelFrom.CustomFormat = "yyyy-MM-dd"
        Me._dtCancelFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me._dtCancelFrom.Location = New System.Drawing.Point(90, 0)
        Me._dtCancelFrom.Name = "_dtCancelFrom"
        Me._dtCancelFrom.Size = New System.Drawing.Size(140, 26)
        Me._dtCancelFrom.TabIndex = 1
        '
        '_lblCancelFromHint
        '
        Me._lblCancelFromHint.AutoSize = True
        Me._lblCancelFromHint.ForeColor = System.Drawing.Color.DimGray
        Me._lblCancelFromHint.Location = New System.Drawing.Point(0, 4)
        Me._lblCancelFromHint.Name = "_lblCancelFromHint"
        Me._lblCancelFromHint.Size = New System.Drawing.Size(84, 19)
        Me._lblCancelFromHint.TabIndex = 0
        Me._lblCancelFromHint.Text = "취소 시작일"
        '
        'flpActionBar
        '
        Me.flpActionBar.Controls.Add(Me._btnConfirm)
        Me.flpActionBar.Controls.Add(Me._btnReject)
        Me.flpActionBar.Controls.Add(Me._btnRequestCancel)
        Me.flpActionBar.Controls.Add(Me._chkPreviewBeforePrint)
        Me.flpActionBar.Controls.Add(Me._btnPrint)
        Me.flpActionBar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpActionBar.Location = New System.Drawing.Point(0, 349)
        Me.flpActionBar.Margin = New System.Windows.Forms.Padding(0)
        Me.flpActionBar.Name = "flpActionBar"
        Me.flpActionBar.Padding = New System.Windows.Forms.Padding(0, 4, 0, 4)
        Me.flpActionBar.Size = New System.Drawing.Size(638, 48)
        Me.flpActionBar.TabIndex = 4
        Me.flpActionBar.WrapContents = False
        '
        '_btnConfirm
        '
        Me._btnConfirm.Location = New System.Drawing.Point(0, 6)
        Me._btnConfirm.Margin = New System.Windows.Forms.Padding(0, 2, 6, 2)
        Me._btnConfirm.Name = "_btnConfirm"
        Me._btnConfirm.Size = New System.Drawing.Size(120, 34)
        Me._btnConfirm.TabIndex = 0
        Me._btnConfirm.Text = "처리 완결"
        Me._btnConfirm.UseVisualStyleBackColor = True
        '
        '_btnReject
        '
        Me._btnReject.Location = New System.Drawing.Point(126, 6)
        Me._btnReject.Margin = New System.Windows.Forms.Padding(0, 2, 6, 2)
        Me._btnReject.Name = "_btnReject"
        Me._btnReject.Size = New System.Drawing.Size(96, 34)
        Me._btnReject.TabIndex = 1
        Me._btnReject.Text = "반려"
        Me._btnReject.UseVisualStyleBackColor = True
        '
        '_btnRequestCancel
        '
        Me._btnRequestCancel.Location = New System.Drawing.Point(228, 6)
        Me._btnRequestCancel.Margin = New System.Windows.Forms.Padding(0, 2, 6, 2)
        Me._btnRequestCancel.Name = "_btnRequestCancel"
        Me._btnRequestCancel.Size = New System.Drawing.Size(100, 34)
        Me._btnRequestCancel.TabIndex = 2
        Me._btnRequestCancel.Text = "취소 상신"
        Me._btnRequestCancel.UseVisualStyleBackColor = True
        Me._btnRequestCancel.Visible = False
        '
        '_chkPreviewBeforePrint
        '
        Me._chkPreviewBeforePrint.AutoSize = True
        Me._chkPreviewBeforePrint.Checked = True
        Me._chkPreviewBeforePrint.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkPreviewBeforePrint.Location = New System.Drawing.Point(334, 12)
        Me._chkPreviewBeforePrint.Margin = New System.Windows.Forms.Padding(0, 8, 8, 0)
        Me._chkPreviewBeforePrint.Name = "_chkPreviewBeforePrint"
        Me._chkPreviewBeforePrint.Size = New System.Drawing.Size(136, 23)
        Me._chkPreviewBeforePrint.TabIndex = 3
        Me._chkPreviewBeforePrint.Text = "인쇄 전 미리보기"
        Me._chkPreviewBeforePrint.UseVisualStyleBackColor = True
        '
        '_btnPrint
        '
        Me._btnPrint.Location = New System.Drawing.Point(478, 6)
        Me._btnPrint.Margin = New System.Windows.Forms.Padding(0, 2, 6, 2)
        Me._btnPrint.Name = "_btnPrint"
        Me._btnPrint.Size = New System.Drawing.Size(96, 34)
        Me._btnPrint.TabIndex = 4
        Me._btnPrint.Text = "인쇄"
        Me._btnPrint.UseVisualStyleBackColor = True
        '
        '_lblStatus
        '
        Me._lblStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me._lblStatus.ForeColor = System.Drawing.Color.DimGray
        Me._lblStatus.Location = New System.Drawing.Point(0, 397)
        Me._lblStatus.Margin = New System.Windows.Forms.Padding(0)
        Me._lblStatus.Name = "_lblStatus"
        Me._lblStatus.Size = New System.Drawing.Size(638, 28)
        Me._lblStatus.TabIndex = 5
        Me._lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblDetailTitle
        '
        Me._lblDetailTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me._lblDetailTitle.Font = New System.Drawing.Font("맑은 고딕", 11.0!, System.Drawing.FontStyle.Bold)
        Me._lblDetailTitle.Location = New System.Drawing.Point(8, 8)
        Me._lblDetailTitle.Name = "_lblDetailTitle"
        Me._lblDetailTitle.Size = New System.Drawing.Size(638, 28)
        Me._lblDetailTitle.TabIndex = 0
        Me._lblDetailTitle.Text = "선택 상세"
        Me._lblDetailTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ucAttendanceConfirmView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.splitMain)
        Me.Font = New System.Drawing.Font("맑은 고딕", 10.5!)
        Me.Name = "ucAttendanceConfirmView"
        Me.Size = New System.Drawing.Size(1100, 700)
        Me.splitMain.Panel1.ResumeLayout(False)
        Me.splitMain.Panel2.ResumeLayout(False)
        CType(Me.splitMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitMain.ResumeLayout(False)
        Me.pnlList.ResumeLayout(False)
        Me._tabs.ResumeLayout(False)
        Me.pagePending.ResumeLayout(False)
        Me.pnlPending.ResumeLayout(False)
        CType(Me._gridPending, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpPendingBar.ResumeLayout(False)
        Me.pageCancel.ResumeLayout(False)
        Me.pnlCancel.ResumeLayout(False)
        CType(Me._gridCancel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpCancelBar.ResumeLayout(False)
        Me.pageResult.ResumeLayout(False)
        Me.pnlResult.ResumeLayout(False)
        CType(Me._gridResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpResultBar.ResumeLayout(False)
        Me.flpResultNameBar.ResumeLayout(False)
        Me.flpResultNameBar.PerformLayout()
        Me.flpResultMonthBar.ResumeLayout(False)
        Me.flpResultMonthBar.PerformLayout()
        Me.pageCorrectLog.ResumeLayout(False)
        Me.pnlCorrectLog.ResumeLayout(False)
        CType(Me._gridCorrectLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpCorrectLogBar.ResumeLayout(False)
        Me.pnlDetail.ResumeLayout(False)
        Me.pnlDetail.PerformLayout()
        Me.tlpDetail.ResumeLayout(False)
        Me.tlpDetail.PerformLayout()
        Me._pnlCancelFields.ResumeLayout(False)
        Me._pnlCancelFields.PerformLayout()
        Me.flpActionBar.ResumeLayout(False)
        Me.flpActionBar.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents splitMain As SplitContainer
    Friend WithEvents pnlList As Panel
    Friend WithEvents _tabs As TabControl
    Friend WithEvents pagePending As TabPage
    Friend WithEvents pnlPending As Panel
    Friend WithEvents _gridPending As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents flpPendingBar As FlowLayoutPanel
    Friend WithEvents _btnReloadPending As Button
    Friend WithEvents pageCancel As TabPage
    Friend WithEvents pnlCancel As Panel
    Friend WithEvents _gridCancel As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents flpCancelBar As FlowLayoutPanel
    Friend WithEvents _btnReloadCancel As Button
    Friend WithEvents pageResult As TabPage
    Friend WithEvents pnlResult As Panel
    Friend WithEvents _gridResult As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents flpResultBar As FlowLayoutPanel
    Friend WithEvents _btnReloadResult As Button
    Friend WithEvents flpResultNameBar As FlowLayoutPanel
    Friend WithEvents lblResultName As Label
    Friend WithEvents _txtResultNameFilter As TextBox
    Friend WithEvents _lblResultConfirmedSum As Label
    Friend WithEvents flpResultMonthBar As FlowLayoutPanel
    Friend WithEvents lblResultMonth As Label
    Friend WithEvents _cboResultYear As ComboBox
    Friend WithEvents _cboResultMonth As ComboBox
    Friend WithEvents _btnResultPrev As Button
    Friend WithEvents _btnResultNext As Button
    Friend WithEvents _btnResultToday As Button
    Friend WithEvents _cboResultStatus As ComboBox
    Friend WithEvents pnlDetail As Panel
    Friend WithEvents tlpDetail As TableLayoutPanel
    Friend WithEvents _lblDetail As Label
    Friend WithEvents _lblRejectHint As Label
    Friend WithEvents _txtReason As TextBox
    Friend WithEvents _pnlCancelFields As Panel
    Friend WithEvents _lblCancelFromHint As Label
    Friend WithEvents _dtCancelFrom As DateTimePicker
    Friend WithEvents _lblCancelNoteHint As Label
    Friend WithEvents _txtCancelNote As TextBox
    Friend WithEvents flpActionBar As FlowLayoutPanel
    Friend WithEvents _btnConfirm As Button
    Friend WithEvents _btnReject As Button
    Friend WithEvents _btnRequestCancel As Button
    Friend WithEvents _chkPreviewBeforePrint As CheckBox
    Friend WithEvents _btnPrint As Button
    Friend WithEvents _lblStatus As Label
    Friend WithEvents _lblDetailTitle As Label
    Friend WithEvents _btnAttendanceCorrect As Button
    Friend WithEvents pageCorrectLog As TabPage
    Friend WithEvents pnlCorrectLog As Panel
    Friend WithEvents _gridCorrectLog As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents flpCorrectLogBar As FlowLayoutPanel
    Friend WithEvents _btnReloadCorrectLog As Button
End Class
End Namespace
