Namespace Shell.Views
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAttendanceApplyView
    Inherits System.Windows.Forms.UserControl

    'UserControl은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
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
        Me._grid = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.flpListBar = New System.Windows.Forms.FlowLayoutPanel()
        Me._btnReload = New System.Windows.Forms.Button()
        Me._btnNew = New System.Windows.Forms.Button()
        Me._lblUsedSum = New System.Windows.Forms.Label()
        Me.lblListTitle = New System.Windows.Forms.Label()
        Me.pnlEditor = New System.Windows.Forms.Panel()
        Me.txtDeduct = New System.Windows.Forms.TextBox()
        Me.lblDeductCaption = New System.Windows.Forms.Label()
        Me.btnPresetPm = New System.Windows.Forms.Button()
        Me.btnPresetAm = New System.Windows.Forms.Button()
        Me.btnToday = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me._lblGranted = New System.Windows.Forms.Label()
        Me._lblRemain = New System.Windows.Forms.Label()
        Me.lblRemainCaption = New System.Windows.Forms.Label()
        Me.lblGrantedCaption = New System.Windows.Forms.Label()
        Me.lblNameCaption = New System.Windows.Forms.Label()
        Me.lblOrgCaption = New System.Windows.Forms.Label()
        Me._lblName = New System.Windows.Forms.Label()
        Me._lblOrg = New System.Windows.Forms.Label()
        Me._btnSave = New System.Windows.Forms.Button()
        Me._lblHint = New System.Windows.Forms.Label()
        Me._btnSubmit = New System.Windows.Forms.Button()
        Me.lblReasonCaption = New System.Windows.Forms.Label()
        Me._chkPreviewBeforePrint = New System.Windows.Forms.CheckBox()
        Me._txtReason = New System.Windows.Forms.TextBox()
        Me._btnPrint = New System.Windows.Forms.Button()
        Me.lblStartCaption = New System.Windows.Forms.Label()
        Me._btnCancel = New System.Windows.Forms.Button()
        Me.lblStatusCaption = New System.Windows.Forms.Label()
        Me._lblStatus = New System.Windows.Forms.Label()
        Me._dtStartDate = New System.Windows.Forms.DateTimePicker()
        Me._dtStartTime = New System.Windows.Forms.DateTimePicker()
        Me.lblRejectCaption = New System.Windows.Forms.Label()
        Me.lblEndCaption = New System.Windows.Forms.Label()
        Me._txtRejectNote = New System.Windows.Forms.TextBox()
        Me._dtEndDate = New System.Windows.Forms.DateTimePicker()
        Me._dtEndTime = New System.Windows.Forms.DateTimePicker()
        Me.lblDurationCaption = New System.Windows.Forms.Label()
        Me._txtDuration = New System.Windows.Forms.TextBox()
        Me.lblTypeCaption = New System.Windows.Forms.Label()
        Me._cboType = New System.Windows.Forms.ComboBox()
        Me.lblEditorTitle = New System.Windows.Forms.Label()
        CType(Me.splitMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitMain.Panel1.SuspendLayout()
        Me.splitMain.Panel2.SuspendLayout()
        Me.splitMain.SuspendLayout()
        Me.pnlList.SuspendLayout()
        CType(Me._grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpListBar.SuspendLayout()
        Me.pnlEditor.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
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
        Me.splitMain.Panel1MinSize = 180
        '
        'splitMain.Panel2
        '
        Me.splitMain.Panel2.Controls.Add(Me.pnlEditor)
        Me.splitMain.Panel2MinSize = 280
        Me.splitMain.Size = New System.Drawing.Size(1018, 655)
        Me.splitMain.SplitterDistance = 551
        Me.splitMain.SplitterWidth = 6
        Me.splitMain.TabIndex = 0
        '
        'pnlList
        '
        Me.pnlList.Controls.Add(Me._grid)
        Me.pnlList.Controls.Add(Me.flpListBar)
        Me.pnlList.Controls.Add(Me._lblUsedSum)
        Me.pnlList.Controls.Add(Me.lblListTitle)
        Me.pnlList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlList.Location = New System.Drawing.Point(0, 0)
        Me.pnlList.Name = "pnlList"
        Me.pnlList.Padding = New System.Windows.Forms.Padding(8)
        Me.pnlList.Size = New System.Drawing.Size(551, 655)
        Me.pnlList.TabIndex = 0
        '
        '_grid
        '
        Me._grid.ColumnInfo = "10,1,0,0,0,95,Columns:"
        Me._grid.Dock = System.Windows.Forms.DockStyle.Fill
        Me._grid.Font = New System.Drawing.Font("맑은 고딕", 10.0!)
        Me._grid.Location = New System.Drawing.Point(8, 62)
        Me._grid.Name = "_grid"
        Me._grid.Size = New System.Drawing.Size(535, 541)
        Me._grid.TabIndex = 2
        '
        'flpListBar
        '
        Me.flpListBar.Controls.Add(Me._btnReload)
        Me.flpListBar.Controls.Add(Me._btnNew)
        Me.flpListBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.flpListBar.Location = New System.Drawing.Point(8, 603)
        Me.flpListBar.Name = "flpListBar"
        Me.flpListBar.Padding = New System.Windows.Forms.Padding(0, 4, 0, 4)
        Me.flpListBar.Size = New System.Drawing.Size(535, 44)
        Me.flpListBar.TabIndex = 3
        Me.flpListBar.WrapContents = False
        '
        '_btnReload
        '
        Me._btnReload.Font = New System.Drawing.Font("맑은 고딕", 10.5!)
        Me._btnReload.Location = New System.Drawing.Point(0, 6)
        Me._btnReload.Margin = New System.Windows.Forms.Padding(0, 2, 6, 2)
        Me._btnReload.Name = "_btnReload"
        Me._btnReload.Size = New System.Drawing.Size(100, 34)
        Me._btnReload.TabIndex = 0
        Me._btnReload.Text = "새로고침"
        Me._btnReload.UseVisualStyleBackColor = True
        '
        '_btnNew
        '
        Me._btnNew.Font = New System.Drawing.Font("맑은 고딕", 10.5!)
        Me._btnNew.Location = New System.Drawing.Point(106, 6)
        Me._btnNew.Margin = New System.Windows.Forms.Padding(0, 2, 6, 2)
        Me._btnNew.Name = "_btnNew"
        Me._btnNew.Size = New System.Drawing.Size(100, 34)
        Me._btnNew.TabIndex = 1
        Me._btnNew.Text = "새 작성"
        Me._btnNew.UseVisualStyleBackColor = True
        '
        '_lblUsedSum
        '
        Me._lblUsedSum.Dock = System.Windows.Forms.DockStyle.Top
        Me._lblUsedSum.Font = New System.Drawing.Font("맑은 고딕", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me._lblUsedSum.ForeColor = System.Drawing.Color.Red
        Me._lblUsedSum.Location = New System.Drawing.Point(8, 36)
        Me._lblUsedSum.Name = "_lblUsedSum"
        Me._lblUsedSum.Size = New System.Drawing.Size(535, 26)
        Me._lblUsedSum.TabIndex = 1
        Me._lblUsedSum.Text = "사용일수합계: —"
        Me._lblUsedSum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblListTitle
        '
        Me.lblListTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblListTitle.Font = New System.Drawing.Font("맑은 고딕", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblListTitle.Location = New System.Drawing.Point(8, 8)
        Me.lblListTitle.Name = "lblListTitle"
        Me.lblListTitle.Size = New System.Drawing.Size(535, 28)
        Me.lblListTitle.TabIndex = 0
        Me.lblListTitle.Text = "내 근태계"
        Me.lblListTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlEditor
        '
        Me.pnlEditor.AutoScroll = True
        Me.pnlEditor.Controls.Add(Me.txtDeduct)
        Me.pnlEditor.Controls.Add(Me.lblDeductCaption)
        Me.pnlEditor.Controls.Add(Me.btnPresetPm)
        Me.pnlEditor.Controls.Add(Me.btnPresetAm)
        Me.pnlEditor.Controls.Add(Me.btnToday)
        Me.pnlEditor.Controls.Add(Me.GroupBox1)
        Me.pnlEditor.Controls.Add(Me._btnSave)
        Me.pnlEditor.Controls.Add(Me._lblHint)
        Me.pnlEditor.Controls.Add(Me._btnSubmit)
        Me.pnlEditor.Controls.Add(Me.lblReasonCaption)
        Me.pnlEditor.Controls.Add(Me._chkPreviewBeforePrint)
        Me.pnlEditor.Controls.Add(Me._txtReason)
        Me.pnlEditor.Controls.Add(Me._btnPrint)
        Me.pnlEditor.Controls.Add(Me.lblStartCaption)
        Me.pnlEditor.Controls.Add(Me._btnCancel)
        Me.pnlEditor.Controls.Add(Me.lblStatusCaption)
        Me.pnlEditor.Controls.Add(Me._lblStatus)
        Me.pnlEditor.Controls.Add(Me._dtStartDate)
        Me.pnlEditor.Controls.Add(Me._dtStartTime)
        Me.pnlEditor.Controls.Add(Me.lblRejectCaption)
        Me.pnlEditor.Controls.Add(Me.lblEndCaption)
        Me.pnlEditor.Controls.Add(Me._txtRejectNote)
        Me.pnlEditor.Controls.Add(Me._dtEndDate)
        Me.pnlEditor.Controls.Add(Me._dtEndTime)
        Me.pnlEditor.Controls.Add(Me.lblDurationCaption)
        Me.pnlEditor.Controls.Add(Me._txtDuration)
        Me.pnlEditor.Controls.Add(Me.lblTypeCaption)
        Me.pnlEditor.Controls.Add(Me._cboType)
        Me.pnlEditor.Controls.Add(Me.lblEditorTitle)
        Me.pnlEditor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlEditor.Location = New System.Drawing.Point(0, 0)
        Me.pnlEditor.Name = "pnlEditor"
        Me.pnlEditor.Padding = New System.Windows.Forms.Padding(8)
        Me.pnlEditor.Size = New System.Drawing.Size(461, 655)
        Me.pnlEditor.TabIndex = 0
        '
        'txtDeduct
        '
        Me.txtDeduct.Font = New System.Drawing.Font("맑은 고딕", 10.5!)
        Me.txtDeduct.Location = New System.Drawing.Point(103, 305)
        Me.txtDeduct.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.txtDeduct.Name = "txtDeduct"
        Me.txtDeduct.Size = New System.Drawing.Size(339, 26)
        Me.txtDeduct.TabIndex = 29
        '
        'lblDeductCaption
        '
        Me.lblDeductCaption.AutoSize = True
        Me.lblDeductCaption.Location = New System.Drawing.Point(20, 309)
        Me.lblDeductCaption.Name = "lblDeductCaption"
        Me.lblDeductCaption.Size = New System.Drawing.Size(37, 19)
        Me.lblDeductCaption.TabIndex = 28
        Me.lblDeductCaption.Text = "차감"
        '
        'btnPresetPm
        '
        Me.btnPresetPm.Location = New System.Drawing.Point(352, 163)
        Me.btnPresetPm.Name = "btnPresetPm"
        Me.btnPresetPm.Size = New System.Drawing.Size(90, 31)
        Me.btnPresetPm.TabIndex = 27
        Me.btnPresetPm.Text = "오후반차"
        Me.btnPresetPm.UseVisualStyleBackColor = True
        '
        'btnPresetAm
        '
        Me.btnPresetAm.Location = New System.Drawing.Point(256, 163)
        Me.btnPresetAm.Name = "btnPresetAm"
        Me.btnPresetAm.Size = New System.Drawing.Size(90, 31)
        Me.btnPresetAm.TabIndex = 26
        Me.btnPresetAm.Text = "오전반차"
        Me.btnPresetAm.UseVisualStyleBackColor = True
        '
        'btnToday
        '
        Me.btnToday.Location = New System.Drawing.Point(324, 204)
        Me.btnToday.Name = "btnToday"
        Me.btnToday.Size = New System.Drawing.Size(118, 60)
        Me.btnToday.TabIndex = 25
        Me.btnToday.Text = "오늘 날짜로"
        Me.btnToday.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox1.Controls.Add(Me._lblGranted)
        Me.GroupBox1.Controls.Add(Me._lblRemain)
        Me.GroupBox1.Controls.Add(Me.lblRemainCaption)
        Me.GroupBox1.Controls.Add(Me.lblGrantedCaption)
        Me.GroupBox1.Controls.Add(Me.lblNameCaption)
        Me.GroupBox1.Controls.Add(Me.lblOrgCaption)
        Me.GroupBox1.Controls.Add(Me._lblName)
        Me.GroupBox1.Controls.Add(Me._lblOrg)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 47)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(439, 107)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = False
        '
        '_lblGranted
        '
        Me._lblGranted.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblGranted.Font = New System.Drawing.Font("맑은 고딕", 10.5!, System.Drawing.FontStyle.Bold)
        Me._lblGranted.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me._lblGranted.Location = New System.Drawing.Point(92, 63)
        Me._lblGranted.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me._lblGranted.Name = "_lblGranted"
        Me._lblGranted.Size = New System.Drawing.Size(142, 24)
        Me._lblGranted.TabIndex = 5
        Me._lblGranted.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblRemain
        '
        Me._lblRemain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblRemain.Font = New System.Drawing.Font("맑은 고딕", 10.5!, System.Drawing.FontStyle.Bold)
        Me._lblRemain.ForeColor = System.Drawing.Color.Red
        Me._lblRemain.Location = New System.Drawing.Point(313, 63)
        Me._lblRemain.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me._lblRemain.Name = "_lblRemain"
        Me._lblRemain.Size = New System.Drawing.Size(118, 24)
        Me._lblRemain.TabIndex = 7
        Me._lblRemain.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRemainCaption
        '
        Me.lblRemainCaption.AutoSize = True
        Me.lblRemainCaption.Font = New System.Drawing.Font("맑은 고딕", 10.5!, System.Drawing.FontStyle.Bold)
        Me.lblRemainCaption.Location = New System.Drawing.Point(234, 66)
        Me.lblRemainCaption.Margin = New System.Windows.Forms.Padding(0, 2, 6, 2)
        Me.lblRemainCaption.Name = "lblRemainCaption"
        Me.lblRemainCaption.Size = New System.Drawing.Size(75, 19)
        Me.lblRemainCaption.TabIndex = 6
        Me.lblRemainCaption.Text = "잔여(원장)"
        Me.lblRemainCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblGrantedCaption
        '
        Me.lblGrantedCaption.AutoSize = True
        Me.lblGrantedCaption.Font = New System.Drawing.Font("맑은 고딕", 10.5!, System.Drawing.FontStyle.Bold)
        Me.lblGrantedCaption.Location = New System.Drawing.Point(9, 66)
        Me.lblGrantedCaption.Margin = New System.Windows.Forms.Padding(0, 2, 6, 2)
        Me.lblGrantedCaption.Name = "lblGrantedCaption"
        Me.lblGrantedCaption.Size = New System.Drawing.Size(75, 19)
        Me.lblGrantedCaption.TabIndex = 4
        Me.lblGrantedCaption.Text = "발생(원장)"
        Me.lblGrantedCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNameCaption
        '
        Me.lblNameCaption.AutoSize = True
        Me.lblNameCaption.Font = New System.Drawing.Font("맑은 고딕", 10.5!)
        Me.lblNameCaption.Location = New System.Drawing.Point(234, 29)
        Me.lblNameCaption.Margin = New System.Windows.Forms.Padding(0, 2, 6, 2)
        Me.lblNameCaption.Name = "lblNameCaption"
        Me.lblNameCaption.Size = New System.Drawing.Size(37, 19)
        Me.lblNameCaption.TabIndex = 2
        Me.lblNameCaption.Text = "성명"
        Me.lblNameCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOrgCaption
        '
        Me.lblOrgCaption.AutoSize = True
        Me.lblOrgCaption.Font = New System.Drawing.Font("맑은 고딕", 10.5!)
        Me.lblOrgCaption.Location = New System.Drawing.Point(9, 29)
        Me.lblOrgCaption.Margin = New System.Windows.Forms.Padding(0, 2, 6, 2)
        Me.lblOrgCaption.Name = "lblOrgCaption"
        Me.lblOrgCaption.Size = New System.Drawing.Size(37, 19)
        Me.lblOrgCaption.TabIndex = 0
        Me.lblOrgCaption.Text = "소속"
        Me.lblOrgCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblName
        '
        Me._lblName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblName.Font = New System.Drawing.Font("맑은 고딕", 10.5!, System.Drawing.FontStyle.Bold)
        Me._lblName.Location = New System.Drawing.Point(313, 26)
        Me._lblName.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me._lblName.Name = "_lblName"
        Me._lblName.Size = New System.Drawing.Size(118, 24)
        Me._lblName.TabIndex = 3
        Me._lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblOrg
        '
        Me._lblOrg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblOrg.Font = New System.Drawing.Font("맑은 고딕", 10.5!, System.Drawing.FontStyle.Bold)
        Me._lblOrg.Location = New System.Drawing.Point(92, 26)
        Me._lblOrg.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me._lblOrg.Name = "_lblOrg"
        Me._lblOrg.Size = New System.Drawing.Size(142, 24)
        Me._lblOrg.TabIndex = 1
        Me._lblOrg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_btnSave
        '
        Me._btnSave.Font = New System.Drawing.Font("맑은 고딕", 10.5!)
        Me._btnSave.Location = New System.Drawing.Point(32, 494)
        Me._btnSave.Margin = New System.Windows.Forms.Padding(0, 2, 6, 2)
        Me._btnSave.Name = "_btnSave"
        Me._btnSave.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._btnSave.Size = New System.Drawing.Size(84, 34)
        Me._btnSave.TabIndex = 0
        Me._btnSave.Text = "임시저장"
        Me._btnSave.UseVisualStyleBackColor = True
        '
        '_lblHint
        '
        Me._lblHint.Font = New System.Drawing.Font("맑은 고딕", 9.5!)
        Me._lblHint.ForeColor = System.Drawing.Color.DimGray
        Me._lblHint.Location = New System.Drawing.Point(39, 537)
        Me._lblHint.Margin = New System.Windows.Forms.Padding(0, 8, 0, 0)
        Me._lblHint.Name = "_lblHint"
        Me._lblHint.Size = New System.Drawing.Size(364, 106)
        Me._lblHint.TabIndex = 23
        Me._lblHint.Text = "· 임시저장: 작성 중이며 본인만 볼 수 있습니다." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "· 제출: 부여 없음·잔여 부족(마이너스)이어도 " &
    "가능합니다." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         제출 후 수정·취소 불가." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "· 취소: 임시저장·반려 문서만 가능합니다." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "· 반려된 문서는 수정 후 다시 제출할 수 있습니다." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "· 발생일수=당해+추가+전년잔여 · 잔여일수=발생−사용합계."
        '
        '_btnSubmit
        '
        Me._btnSubmit.Font = New System.Drawing.Font("맑은 고딕", 10.5!)
        Me._btnSubmit.Location = New System.Drawing.Point(122, 494)
        Me._btnSubmit.Margin = New System.Windows.Forms.Padding(0, 2, 6, 2)
        Me._btnSubmit.Name = "_btnSubmit"
        Me._btnSubmit.Size = New System.Drawing.Size(80, 34)
        Me._btnSubmit.TabIndex = 1
        Me._btnSubmit.Text = "제출"
        Me._btnSubmit.UseVisualStyleBackColor = True
        '
        'lblReasonCaption
        '
        Me.lblReasonCaption.Font = New System.Drawing.Font("맑은 고딕", 10.5!)
        Me.lblReasonCaption.Location = New System.Drawing.Point(20, 336)
        Me.lblReasonCaption.Margin = New System.Windows.Forms.Padding(0, 2, 6, 2)
        Me.lblReasonCaption.Name = "lblReasonCaption"
        Me.lblReasonCaption.Size = New System.Drawing.Size(75, 61)
        Me.lblReasonCaption.TabIndex = 18
        Me.lblReasonCaption.Text = "사유"
        '
        '_chkPreviewBeforePrint
        '
        Me._chkPreviewBeforePrint.AutoSize = True
        Me._chkPreviewBeforePrint.Checked = True
        Me._chkPreviewBeforePrint.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkPreviewBeforePrint.Font = New System.Drawing.Font("맑은 고딕", 10.5!)
        Me._chkPreviewBeforePrint.Location = New System.Drawing.Point(210, 468)
        Me._chkPreviewBeforePrint.Margin = New System.Windows.Forms.Padding(0, 8, 6, 0)
        Me._chkPreviewBeforePrint.Name = "_chkPreviewBeforePrint"
        Me._chkPreviewBeforePrint.Size = New System.Drawing.Size(136, 23)
        Me._chkPreviewBeforePrint.TabIndex = 2
        Me._chkPreviewBeforePrint.Text = "인쇄 전 미리보기"
        Me._chkPreviewBeforePrint.UseVisualStyleBackColor = True
        '
        '_txtReason
        '
        Me._txtReason.Font = New System.Drawing.Font("맑은 고딕", 11.0!)
        Me._txtReason.Location = New System.Drawing.Point(103, 336)
        Me._txtReason.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me._txtReason.Multiline = True
        Me._txtReason.Name = "_txtReason"
        Me._txtReason.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._txtReason.Size = New System.Drawing.Size(339, 61)
        Me._txtReason.TabIndex = 18
        '
        '_btnPrint
        '
        Me._btnPrint.Font = New System.Drawing.Font("맑은 고딕", 10.5!)
        Me._btnPrint.Location = New System.Drawing.Point(210, 494)
        Me._btnPrint.Margin = New System.Windows.Forms.Padding(0, 2, 6, 2)
        Me._btnPrint.Name = "_btnPrint"
        Me._btnPrint.Size = New System.Drawing.Size(80, 34)
        Me._btnPrint.TabIndex = 3
        Me._btnPrint.Text = "인쇄"
        Me._btnPrint.UseVisualStyleBackColor = True
        '
        'lblStartCaption
        '
        Me.lblStartCaption.Font = New System.Drawing.Font("맑은 고딕", 10.5!)
        Me.lblStartCaption.Location = New System.Drawing.Point(20, 203)
        Me.lblStartCaption.Margin = New System.Windows.Forms.Padding(0, 2, 6, 2)
        Me.lblStartCaption.Name = "lblStartCaption"
        Me.lblStartCaption.Size = New System.Drawing.Size(75, 28)
        Me.lblStartCaption.TabIndex = 8
        Me.lblStartCaption.Text = "시작"
        Me.lblStartCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_btnCancel
        '
        Me._btnCancel.Font = New System.Drawing.Font("맑은 고딕", 10.5!)
        Me._btnCancel.Location = New System.Drawing.Point(296, 494)
        Me._btnCancel.Margin = New System.Windows.Forms.Padding(0, 2, 6, 2)
        Me._btnCancel.Name = "_btnCancel"
        Me._btnCancel.Size = New System.Drawing.Size(80, 34)
        Me._btnCancel.TabIndex = 4
        Me._btnCancel.Text = "취소"
        Me._btnCancel.UseVisualStyleBackColor = True
        '
        'lblStatusCaption
        '
        Me.lblStatusCaption.Font = New System.Drawing.Font("맑은 고딕", 10.5!)
        Me.lblStatusCaption.Location = New System.Drawing.Point(99, 8)
        Me.lblStatusCaption.Margin = New System.Windows.Forms.Padding(0, 2, 6, 2)
        Me.lblStatusCaption.Name = "lblStatusCaption"
        Me.lblStatusCaption.Size = New System.Drawing.Size(47, 28)
        Me.lblStatusCaption.TabIndex = 18
        Me.lblStatusCaption.Text = "상태"
        Me.lblStatusCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblStatus
        '
        Me._lblStatus.Font = New System.Drawing.Font("맑은 고딕", 10.5!)
        Me._lblStatus.ForeColor = System.Drawing.Color.DimGray
        Me._lblStatus.Location = New System.Drawing.Point(146, 10)
        Me._lblStatus.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me._lblStatus.Name = "_lblStatus"
        Me._lblStatus.Size = New System.Drawing.Size(257, 24)
        Me._lblStatus.TabIndex = 19
        Me._lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_dtStartDate
        '
        Me._dtStartDate.CustomFormat = "yyyy-MM-dd"
        Me._dtStartDate.Font = New System.Drawing.Font("맑은 고딕", 10.5!)
        Me._dtStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me._dtStartDate.Location = New System.Drawing.Point(103, 204)
        Me._dtStartDate.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me._dtStartDate.Name = "_dtStartDate"
        Me._dtStartDate.Size = New System.Drawing.Size(118, 26)
        Me._dtStartDate.TabIndex = 9
        '
        '_dtStartTime
        '
        Me._dtStartTime.CustomFormat = "HH:mm"
        Me._dtStartTime.Font = New System.Drawing.Font("맑은 고딕", 10.5!)
        Me._dtStartTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me._dtStartTime.Location = New System.Drawing.Point(227, 204)
        Me._dtStartTime.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me._dtStartTime.Name = "_dtStartTime"
        Me._dtStartTime.ShowUpDown = True
        Me._dtStartTime.Size = New System.Drawing.Size(70, 26)
        Me._dtStartTime.TabIndex = 10
        '
        'lblRejectCaption
        '
        Me.lblRejectCaption.Font = New System.Drawing.Font("맑은 고딕", 10.5!)
        Me.lblRejectCaption.Location = New System.Drawing.Point(20, 405)
        Me.lblRejectCaption.Margin = New System.Windows.Forms.Padding(0, 2, 6, 2)
        Me.lblRejectCaption.Name = "lblRejectCaption"
        Me.lblRejectCaption.Size = New System.Drawing.Size(75, 56)
        Me.lblRejectCaption.TabIndex = 20
        Me.lblRejectCaption.Text = "반려사유"
        '
        'lblEndCaption
        '
        Me.lblEndCaption.Font = New System.Drawing.Font("맑은 고딕", 10.5!)
        Me.lblEndCaption.Location = New System.Drawing.Point(20, 237)
        Me.lblEndCaption.Margin = New System.Windows.Forms.Padding(0, 2, 6, 2)
        Me.lblEndCaption.Name = "lblEndCaption"
        Me.lblEndCaption.Size = New System.Drawing.Size(75, 28)
        Me.lblEndCaption.TabIndex = 11
        Me.lblEndCaption.Text = "종료"
        Me.lblEndCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_txtRejectNote
        '
        Me._txtRejectNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me._txtRejectNote.Font = New System.Drawing.Font("맑은 고딕", 10.5!)
        Me._txtRejectNote.Location = New System.Drawing.Point(103, 405)
        Me._txtRejectNote.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me._txtRejectNote.Multiline = True
        Me._txtRejectNote.Name = "_txtRejectNote"
        Me._txtRejectNote.ReadOnly = True
        Me._txtRejectNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._txtRejectNote.Size = New System.Drawing.Size(339, 56)
        Me._txtRejectNote.TabIndex = 21
        Me._txtRejectNote.TabStop = False
        '
        '_dtEndDate
        '
        Me._dtEndDate.CustomFormat = "yyyy-MM-dd"
        Me._dtEndDate.Font = New System.Drawing.Font("맑은 고딕", 10.5!)
        Me._dtEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me._dtEndDate.Location = New System.Drawing.Point(103, 238)
        Me._dtEndDate.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me._dtEndDate.Name = "_dtEndDate"
        Me._dtEndDate.Size = New System.Drawing.Size(118, 26)
        Me._dtEndDate.TabIndex = 12
        '
        '_dtEndTime
        '
        Me._dtEndTime.CustomFormat = "HH:mm"
        Me._dtEndTime.Font = New System.Drawing.Font("맑은 고딕", 10.5!)
        Me._dtEndTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me._dtEndTime.Location = New System.Drawing.Point(227, 238)
        Me._dtEndTime.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me._dtEndTime.Name = "_dtEndTime"
        Me._dtEndTime.ShowUpDown = True
        Me._dtEndTime.Size = New System.Drawing.Size(70, 26)
        Me._dtEndTime.TabIndex = 13
        '
        'lblDurationCaption
        '
        Me.lblDurationCaption.Font = New System.Drawing.Font("맑은 고딕", 10.5!)
        Me.lblDurationCaption.Location = New System.Drawing.Point(20, 271)
        Me.lblDurationCaption.Margin = New System.Windows.Forms.Padding(0, 2, 6, 2)
        Me.lblDurationCaption.Name = "lblDurationCaption"
        Me.lblDurationCaption.Size = New System.Drawing.Size(75, 28)
        Me.lblDurationCaption.TabIndex = 14
        Me.lblDurationCaption.Text = "기간"
        Me.lblDurationCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_txtDuration
        '
        Me._txtDuration.Font = New System.Drawing.Font("맑은 고딕", 10.5!)
        Me._txtDuration.Location = New System.Drawing.Point(103, 272)
        Me._txtDuration.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me._txtDuration.Name = "_txtDuration"
        Me._txtDuration.Size = New System.Drawing.Size(339, 26)
        Me._txtDuration.TabIndex = 15
        '
        'lblTypeCaption
        '
        Me.lblTypeCaption.Font = New System.Drawing.Font("맑은 고딕", 10.5!, System.Drawing.FontStyle.Bold)
        Me.lblTypeCaption.Location = New System.Drawing.Point(20, 164)
        Me.lblTypeCaption.Margin = New System.Windows.Forms.Padding(0, 2, 6, 2)
        Me.lblTypeCaption.Name = "lblTypeCaption"
        Me.lblTypeCaption.Size = New System.Drawing.Size(75, 28)
        Me.lblTypeCaption.TabIndex = 16
        Me.lblTypeCaption.Text = "구분"
        Me.lblTypeCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_cboType
        '
        Me._cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboType.Font = New System.Drawing.Font("맑은 고딕", 10.5!, System.Drawing.FontStyle.Bold)
        Me._cboType.FormattingEnabled = True
        Me._cboType.Location = New System.Drawing.Point(103, 165)
        Me._cboType.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me._cboType.Name = "_cboType"
        Me._cboType.Size = New System.Drawing.Size(142, 27)
        Me._cboType.TabIndex = 17
        '
        'lblEditorTitle
        '
        Me.lblEditorTitle.Font = New System.Drawing.Font("맑은 고딕", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblEditorTitle.Location = New System.Drawing.Point(8, 8)
        Me.lblEditorTitle.Name = "lblEditorTitle"
        Me.lblEditorTitle.Size = New System.Drawing.Size(56, 28)
        Me.lblEditorTitle.TabIndex = 0
        Me.lblEditorTitle.Text = "작성"
        Me.lblEditorTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ucAttendanceApplyView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.splitMain)
        Me.Font = New System.Drawing.Font("맑은 고딕", 10.5!)
        Me.Name = "ucAttendanceApplyView"
        Me.Size = New System.Drawing.Size(1018, 655)
        Me.splitMain.Panel1.ResumeLayout(False)
        Me.splitMain.Panel2.ResumeLayout(False)
        CType(Me.splitMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitMain.ResumeLayout(False)
        Me.pnlList.ResumeLayout(False)
        CType(Me._grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpListBar.ResumeLayout(False)
        Me.pnlEditor.ResumeLayout(False)
        Me.pnlEditor.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents splitMain As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlList As System.Windows.Forms.Panel
    Friend WithEvents _grid As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents flpListBar As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _btnReload As System.Windows.Forms.Button
    Friend WithEvents _btnNew As System.Windows.Forms.Button
    Friend WithEvents _lblUsedSum As System.Windows.Forms.Label
    Friend WithEvents lblListTitle As System.Windows.Forms.Label
    Friend WithEvents pnlEditor As System.Windows.Forms.Panel
    Friend WithEvents lblOrgCaption As System.Windows.Forms.Label
    Friend WithEvents _lblOrg As System.Windows.Forms.Label
    Friend WithEvents lblNameCaption As System.Windows.Forms.Label
    Friend WithEvents _lblName As System.Windows.Forms.Label
    Friend WithEvents lblGrantedCaption As System.Windows.Forms.Label
    Friend WithEvents _lblGranted As System.Windows.Forms.Label
    Friend WithEvents lblRemainCaption As System.Windows.Forms.Label
    Friend WithEvents _lblRemain As System.Windows.Forms.Label
    Friend WithEvents lblTypeCaption As System.Windows.Forms.Label
    Friend WithEvents _cboType As System.Windows.Forms.ComboBox
    Friend WithEvents lblStartCaption As System.Windows.Forms.Label
    Friend WithEvents _dtStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents _dtStartTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblEndCaption As System.Windows.Forms.Label
    Friend WithEvents _dtEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents _dtEndTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDurationCaption As System.Windows.Forms.Label
    Friend WithEvents _txtDuration As System.Windows.Forms.TextBox
    Friend WithEvents lblReasonCaption As System.Windows.Forms.Label
    Friend WithEvents _txtReason As System.Windows.Forms.TextBox
    Friend WithEvents lblStatusCaption As System.Windows.Forms.Label
    Friend WithEvents _lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblRejectCaption As System.Windows.Forms.Label
    Friend WithEvents _txtRejectNote As System.Windows.Forms.TextBox
    Friend WithEvents _btnSave As System.Windows.Forms.Button
    Friend WithEvents _btnSubmit As System.Windows.Forms.Button
    Friend WithEvents _chkPreviewBeforePrint As System.Windows.Forms.CheckBox
    Friend WithEvents _btnPrint As System.Windows.Forms.Button
    Friend WithEvents _btnCancel As System.Windows.Forms.Button
    Friend WithEvents _lblHint As System.Windows.Forms.Label
    Friend WithEvents lblEditorTitle As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnToday As System.Windows.Forms.Button
    Friend WithEvents btnPresetPm As System.Windows.Forms.Button
    Friend WithEvents btnPresetAm As System.Windows.Forms.Button
    Friend WithEvents lblDeductCaption As System.Windows.Forms.Label
    Friend WithEvents txtDeduct As System.Windows.Forms.TextBox

End Class
End Namespace
