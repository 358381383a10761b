Namespace Shell.Views
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucEmployeeMasterView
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
        Me.components = New System.ComponentModel.Container()
        Me._tips = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlHost = New System.Windows.Forms.Panel()
        Me.splitMain = New System.Windows.Forms.SplitContainer()
        Me.pnlLeftCard = New System.Windows.Forms.Panel()
        Me.tblLeft = New System.Windows.Forms.TableLayoutPanel()
        Me.tblLeftHeader = New System.Windows.Forms.TableLayoutPanel()
        Me.flpTitle = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me._lblCount = New System.Windows.Forms.Label()
        Me._chkExcludeRetired = New System.Windows.Forms.CheckBox()
        Me._grid = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlRightCard = New System.Windows.Forms.Panel()
        Me.tblRight = New System.Windows.Forms.TableLayoutPanel()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.pnlFormHost = New System.Windows.Forms.Panel()
        Me.tblForm = New System.Windows.Forms.TableLayoutPanel()
        Me.lblEmpNo = New System.Windows.Forms.Label()
        Me.flpEmpNo = New System.Windows.Forms.FlowLayoutPanel()
        Me._txtNo = New System.Windows.Forms.TextBox()
        Me._btnGenNo = New System.Windows.Forms.Button()
        Me.lblName = New System.Windows.Forms.Label()
        Me._txtName = New System.Windows.Forms.TextBox()
        Me.lblTitleField = New System.Windows.Forms.Label()
        Me._txtTitle = New System.Windows.Forms.TextBox()
        Me.lblOrg = New System.Windows.Forms.Label()
        Me._cboOrg = New System.Windows.Forms.ComboBox()
        Me.lblStatusField = New System.Windows.Forms.Label()
        Me._cboStatus = New System.Windows.Forms.ComboBox()
        Me.lblHire = New System.Windows.Forms.Label()
        Me.flpHire = New System.Windows.Forms.FlowLayoutPanel()
        Me._chkHire = New System.Windows.Forms.CheckBox()
        Me._dtHire = New System.Windows.Forms.DateTimePicker()
        Me.lblErp = New System.Windows.Forms.Label()
        Me.flpLogin = New System.Windows.Forms.FlowLayoutPanel()
        Me._lblLoginLink = New System.Windows.Forms.Label()
        Me._btnLoginLink = New System.Windows.Forms.Button()
        Me.flpAction = New System.Windows.Forms.FlowLayoutPanel()
        Me._lblStatus = New System.Windows.Forms.Label()
        Me.flpBar = New System.Windows.Forms.FlowLayoutPanel()
        Me._btnNew = New System.Windows.Forms.Button()
        Me._btnSave = New System.Windows.Forms.Button()
        Me._btnReload = New System.Windows.Forms.Button()
        Me.pnlHost.SuspendLayout()
        CType(Me.splitMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitMain.Panel1.SuspendLayout()
        Me.splitMain.Panel2.SuspendLayout()
        Me.splitMain.SuspendLayout()
        Me.pnlLeftCard.SuspendLayout()
        Me.tblLeft.SuspendLayout()
        Me.tblLeftHeader.SuspendLayout()
        Me.flpTitle.SuspendLayout()
        CType(Me._grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRightCard.SuspendLayout()
        Me.tblRight.SuspendLayout()
        Me.pnlFormHost.SuspendLayout()
        Me.tblForm.SuspendLayout()
        Me.flpEmpNo.SuspendLayout()
        Me.flpHire.SuspendLayout()
        Me.flpLogin.SuspendLayout()
        Me.flpAction.SuspendLayout()
        Me.flpBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlHost
        '
        Me.pnlHost.BackColor = System.Drawing.Color.White
        Me.pnlHost.Controls.Add(Me.splitMain)
        Me.pnlHost.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlHost.Location = New System.Drawing.Point(0, 0)
        Me.pnlHost.Name = "pnlHost"
        Me.pnlHost.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlHost.Size = New System.Drawing.Size(980, 640)
        Me.pnlHost.TabIndex = 0
        '
        'splitMain
        '
        Me.splitMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.splitMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.splitMain.Location = New System.Drawing.Point(10, 10)
        Me.splitMain.Name = "splitMain"
        '
        'splitMain.Panel1
        '
        Me.splitMain.Panel1.Controls.Add(Me.pnlLeftCard)
        Me.splitMain.Panel1MinSize = 180
        '
        'splitMain.Panel2
        '
        Me.splitMain.Panel2.Controls.Add(Me.pnlRightCard)
        Me.splitMain.Panel2MinSize = 280
        Me.splitMain.Size = New System.Drawing.Size(960, 620)
        Me.splitMain.SplitterDistance = 360
        Me.splitMain.SplitterWidth = 6
        Me.splitMain.TabIndex = 0
        '
        'pnlLeftCard
        '
        Me.pnlLeftCard.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.pnlLeftCard.Controls.Add(Me.tblLeft)
        Me.pnlLeftCard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLeftCard.Location = New System.Drawing.Point(0, 0)
        Me.pnlLeftCard.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlLeftCard.Name = "pnlLeftCard"
        Me.pnlLeftCard.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlLeftCard.Size = New System.Drawing.Size(360, 620)
        Me.pnlLeftCard.TabIndex = 0
        '
        'tblLeft
        '
        Me.tblLeft.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.tblLeft.ColumnCount = 1
        Me.tblLeft.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblLeft.Controls.Add(Me.tblLeftHeader, 0, 0)
        Me.tblLeft.Controls.Add(Me._grid, 0, 1)
        Me.tblLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblLeft.Location = New System.Drawing.Point(1, 1)
        Me.tblLeft.Name = "tblLeft"
        Me.tblLeft.Padding = New System.Windows.Forms.Padding(8)
        Me.tblLeft.RowCount = 2
        Me.tblLeft.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tblLeft.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblLeft.Size = New System.Drawing.Size(358, 618)
        Me.tblLeft.TabIndex = 0
        '
        'tblLeftHeader
        '
        Me.tblLeftHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.tblLeftHeader.ColumnCount = 2
        Me.tblLeftHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblLeftHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tblLeftHeader.Controls.Add(Me.flpTitle, 0, 0)
        Me.tblLeftHeader.Controls.Add(Me._chkExcludeRetired, 1, 0)
        Me.tblLeftHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblLeftHeader.Location = New System.Drawing.Point(8, 8)
        Me.tblLeftHeader.Margin = New System.Windows.Forms.Padding(0)
        Me.tblLeftHeader.Name = "tblLeftHeader"
        Me.tblLeftHeader.RowCount = 1
        Me.tblLeftHeader.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblLeftHeader.Size = New System.Drawing.Size(342, 30)
        Me.tblLeftHeader.TabIndex = 0
        '
        'flpTitle
        '
        Me.flpTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.flpTitle.Controls.Add(Me.lblTitle)
        Me.flpTitle.Controls.Add(Me._lblCount)
        Me.flpTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpTitle.Location = New System.Drawing.Point(0, 0)
        Me.flpTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.flpTitle.Name = "flpTitle"
        Me.flpTitle.Size = New System.Drawing.Size(246, 30)
        Me.flpTitle.TabIndex = 0
        Me.flpTitle.WrapContents = False
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lblTitle.Font = New System.Drawing.Font("맑은 고딕", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(0, 2)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(0, 2, 8, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(96, 21)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "직원 마스터"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblCount
        '
        Me._lblCount.AutoSize = True
        Me._lblCount.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer))
        Me._lblCount.ForeColor = System.Drawing.Color.DimGray
        Me._lblCount.Location = New System.Drawing.Point(104, 6)
        Me._lblCount.Margin = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me._lblCount.Name = "_lblCount"
        Me._lblCount.Size = New System.Drawing.Size(54, 15)
        Me._lblCount.TabIndex = 1
        Me._lblCount.Text = "직원 0명"
        Me._lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_chkExcludeRetired
        '
        Me._chkExcludeRetired.AutoSize = True
        Me._chkExcludeRetired.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer))
        Me._chkExcludeRetired.Checked = True
        Me._chkExcludeRetired.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkExcludeRetired.Dock = System.Windows.Forms.DockStyle.Fill
        Me._chkExcludeRetired.Location = New System.Drawing.Point(249, 3)
        Me._chkExcludeRetired.Name = "_chkExcludeRetired"
        Me._chkExcludeRetired.Size = New System.Drawing.Size(90, 24)
        Me._chkExcludeRetired.TabIndex = 1
        Me._chkExcludeRetired.Text = "퇴직자 제외"
        Me._chkExcludeRetired.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkExcludeRetired.UseVisualStyleBackColor = False
        '
        '_grid
        '
        Me._grid.ColumnInfo = "10,1,0,0,0,95,Columns:"
        Me._grid.Dock = System.Windows.Forms.DockStyle.Fill
        Me._grid.Location = New System.Drawing.Point(11, 41)
        Me._grid.Name = "_grid"
        Me._grid.Rows.DefaultSize = 20
        Me._grid.Size = New System.Drawing.Size(336, 566)
        Me._grid.TabIndex = 1
        '
        'pnlRightCard
        '
        Me.pnlRightCard.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.pnlRightCard.Controls.Add(Me.tblRight)
        Me.pnlRightCard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRightCard.Location = New System.Drawing.Point(0, 0)
        Me.pnlRightCard.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlRightCard.Name = "pnlRightCard"
        Me.pnlRightCard.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlRightCard.Size = New System.Drawing.Size(594, 620)
        Me.pnlRightCard.TabIndex = 0
        '
        'tblRight
        '
        Me.tblRight.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.tblRight.ColumnCount = 1
        Me.tblRight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblRight.Controls.Add(Me.lblNote, 0, 0)
        Me.tblRight.Controls.Add(Me.pnlFormHost, 0, 1)
        Me.tblRight.Controls.Add(Me.flpAction, 0, 2)
        Me.tblRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblRight.Location = New System.Drawing.Point(1, 1)
        Me.tblRight.Margin = New System.Windows.Forms.Padding(0)
        Me.tblRight.Name = "tblRight"
        Me.tblRight.Padding = New System.Windows.Forms.Padding(8, 10, 12, 8)
        Me.tblRight.RowCount = 3
        Me.tblRight.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.tblRight.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 278.0!))
        Me.tblRight.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 56.0!))
        Me.tblRight.Size = New System.Drawing.Size(592, 618)
        Me.tblRight.TabIndex = 0
        '
        'lblNote
        '
        Me.lblNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lblNote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNote.ForeColor = System.Drawing.Color.DimGray
        Me.lblNote.Location = New System.Drawing.Point(8, 10)
        Me.lblNote.Margin = New System.Windows.Forms.Padding(0)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(562, 24)
        Me.lblNote.TabIndex = 0
        Me.lblNote.Text = "사진·연락처는 「인사카드」 · ERP 계정은 「ERP-업무지원 계정 관리」에서."
        Me.lblNote.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlFormHost
        '
        Me.pnlFormHost.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.pnlFormHost.Controls.Add(Me.tblForm)
        Me.pnlFormHost.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFormHost.Location = New System.Drawing.Point(8, 34)
        Me.pnlFormHost.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlFormHost.Name = "pnlFormHost"
        Me.pnlFormHost.Size = New System.Drawing.Size(568, 278)
        Me.pnlFormHost.TabIndex = 1
        '
        'tblForm
        '
        Me.tblForm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tblForm.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.tblForm.ColumnCount = 2
        Me.tblForm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.tblForm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 300.0!))
        Me.tblForm.Controls.Add(Me.lblEmpNo, 0, 0)
        Me.tblForm.Controls.Add(Me.flpEmpNo, 1, 0)
        Me.tblForm.Controls.Add(Me.lblName, 0, 1)
        Me.tblForm.Controls.Add(Me._txtName, 1, 1)
        Me.tblForm.Controls.Add(Me.lblTitleField, 0, 2)
        Me.tblForm.Controls.Add(Me._txtTitle, 1, 2)
        Me.tblForm.Controls.Add(Me.lblOrg, 0, 3)
        Me.tblForm.Controls.Add(Me._cboOrg, 1, 3)
        Me.tblForm.Controls.Add(Me.lblStatusField, 0, 4)
        Me.tblForm.Controls.Add(Me._cboStatus, 1, 4)
        Me.tblForm.Controls.Add(Me.lblHire, 0, 5)
        Me.tblForm.Controls.Add(Me.flpHire, 1, 5)
        Me.tblForm.Controls.Add(Me.lblErp, 0, 6)
        Me.tblForm.Controls.Add(Me.flpLogin, 1, 6)
        Me.tblForm.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.FixedSize
        Me.tblForm.Location = New System.Drawing.Point(0, 0)
        Me.tblForm.Margin = New System.Windows.Forms.Padding(0)
        Me.tblForm.Name = "tblForm"
        Me.tblForm.Padding = New System.Windows.Forms.Padding(8)
        Me.tblForm.RowCount = 7
        Me.tblForm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.tblForm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.tblForm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.tblForm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.tblForm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.tblForm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.tblForm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 58.0!))
        Me.tblForm.Size = New System.Drawing.Size(396, 278)
        Me.tblForm.TabIndex = 0
        '
        'lblEmpNo
        '
        Me.lblEmpNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lblEmpNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblEmpNo.Location = New System.Drawing.Point(8, 8)
        Me.lblEmpNo.Margin = New System.Windows.Forms.Padding(0)
        Me.lblEmpNo.Name = "lblEmpNo"
        Me.lblEmpNo.Size = New System.Drawing.Size(80, 34)
        Me.lblEmpNo.TabIndex = 0
        Me.lblEmpNo.Text = "사번"
        Me.lblEmpNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'flpEmpNo
        '
        Me.flpEmpNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.flpEmpNo.Controls.Add(Me._txtNo)
        Me.flpEmpNo.Controls.Add(Me._btnGenNo)
        Me.flpEmpNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpEmpNo.Location = New System.Drawing.Point(88, 8)
        Me.flpEmpNo.Margin = New System.Windows.Forms.Padding(0)
        Me.flpEmpNo.Name = "flpEmpNo"
        Me.flpEmpNo.Size = New System.Drawing.Size(300, 34)
        Me.flpEmpNo.TabIndex = 1
        Me.flpEmpNo.WrapContents = False
        '
        '_txtNo
        '
        Me._txtNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(242, Byte), Integer))
        Me._txtNo.Location = New System.Drawing.Point(0, 2)
        Me._txtNo.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me._txtNo.MaxLength = 4
        Me._txtNo.Name = "_txtNo"
        Me._txtNo.ReadOnly = True
        Me._txtNo.Size = New System.Drawing.Size(88, 23)
        Me._txtNo.TabIndex = 0
        Me._txtNo.TabStop = False
        '
        '_btnGenNo
        '
        Me._btnGenNo.Location = New System.Drawing.Point(94, 0)
        Me._btnGenNo.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me._btnGenNo.Name = "_btnGenNo"
        Me._btnGenNo.Size = New System.Drawing.Size(80, 28)
        Me._btnGenNo.TabIndex = 1
        Me._btnGenNo.Text = "자동생성"
        Me._btnGenNo.UseVisualStyleBackColor = True
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lblName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblName.Location = New System.Drawing.Point(8, 42)
        Me.lblName.Margin = New System.Windows.Forms.Padding(0)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(80, 34)
        Me.lblName.TabIndex = 2
        Me.lblName.Text = "이름"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_txtName
        '
        Me._txtName.Location = New System.Drawing.Point(88, 44)
        Me._txtName.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me._txtName.MaxLength = 40
        Me._txtName.Name = "_txtName"
        Me._txtName.Size = New System.Drawing.Size(220, 23)
        Me._txtName.TabIndex = 3
        '
        'lblTitleField
        '
        Me.lblTitleField.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lblTitleField.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitleField.Location = New System.Drawing.Point(8, 76)
        Me.lblTitleField.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTitleField.Name = "lblTitleField"
        Me.lblTitleField.Size = New System.Drawing.Size(80, 34)
        Me.lblTitleField.TabIndex = 4
        Me.lblTitleField.Text = "표시직책"
        Me.lblTitleField.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_txtTitle
        '
        Me._txtTitle.Location = New System.Drawing.Point(88, 78)
        Me._txtTitle.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me._txtTitle.MaxLength = 40
        Me._txtTitle.Name = "_txtTitle"
        Me._txtTitle.Size = New System.Drawing.Size(220, 23)
        Me._txtTitle.TabIndex = 5
        '
        'lblOrg
        '
        Me.lblOrg.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lblOrg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOrg.Location = New System.Drawing.Point(8, 110)
        Me.lblOrg.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOrg.Name = "lblOrg"
        Me.lblOrg.Size = New System.Drawing.Size(80, 34)
        Me.lblOrg.TabIndex = 6
        Me.lblOrg.Text = "조직"
        Me.lblOrg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_cboOrg
        '
        Me._cboOrg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOrg.FormattingEnabled = True
        Me._cboOrg.Location = New System.Drawing.Point(88, 112)
        Me._cboOrg.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me._cboOrg.Name = "_cboOrg"
        Me._cboOrg.Size = New System.Drawing.Size(220, 23)
        Me._cboOrg.TabIndex = 7
        '
        'lblStatusField
        '
        Me.lblStatusField.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lblStatusField.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStatusField.Location = New System.Drawing.Point(8, 144)
        Me.lblStatusField.Margin = New System.Windows.Forms.Padding(0)
        Me.lblStatusField.Name = "lblStatusField"
        Me.lblStatusField.Size = New System.Drawing.Size(80, 34)
        Me.lblStatusField.TabIndex = 8
        Me.lblStatusField.Text = "재직상태"
        Me.lblStatusField.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_cboStatus
        '
        Me._cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboStatus.FormattingEnabled = True
        Me._cboStatus.Location = New System.Drawing.Point(88, 146)
        Me._cboStatus.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me._cboStatus.Name = "_cboStatus"
        Me._cboStatus.Size = New System.Drawing.Size(220, 23)
        Me._cboStatus.TabIndex = 9
        '
        'lblHire
        '
        Me.lblHire.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lblHire.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHire.Location = New System.Drawing.Point(8, 178)
        Me.lblHire.Margin = New System.Windows.Forms.Padding(0)
        Me.lblHire.Name = "lblHire"
        Me.lblHire.Size = New System.Drawing.Size(80, 34)
        Me.lblHire.TabIndex = 10
        Me.lblHire.Text = "입사일"
        Me.lblHire.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'flpHire
        '
        Me.flpHire.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.flpHire.Controls.Add(Me._chkHire)
        Me.flpHire.Controls.Add(Me._dtHire)
        Me.flpHire.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpHire.Location = New System.Drawing.Point(88, 178)
        Me.flpHire.Margin = New System.Windows.Forms.Padding(0)
        Me.flpHire.Name = "flpHire"
        Me.flpHire.Size = New System.Drawing.Size(300, 34)
        Me.flpHire.TabIndex = 11
        Me.flpHire.WrapContents = False
        '
        '_chkHire
        '
        Me._chkHire.AutoSize = True
        Me._chkHire.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer))
        Me._chkHire.Location = New System.Drawing.Point(0, 4)
        Me._chkHire.Margin = New System.Windows.Forms.Padding(0, 4, 4, 0)
        Me._chkHire.Name = "_chkHire"
        Me._chkHire.Size = New System.Drawing.Size(15, 14)
        Me._chkHire.TabIndex = 0
        Me._chkHire.UseVisualStyleBackColor = False
        '
        '_dtHire
        '
        Me._dtHire.Enabled = False
        Me._dtHire.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._dtHire.Location = New System.Drawing.Point(19, 0)
        Me._dtHire.Margin = New System.Windows.Forms.Padding(0)
        Me._dtHire.Name = "_dtHire"
        Me._dtHire.Size = New System.Drawing.Size(140, 23)
        Me._dtHire.TabIndex = 1
        '
        'lblErp
        '
        Me.lblErp.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lblErp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblErp.Location = New System.Drawing.Point(8, 212)
        Me.lblErp.Margin = New System.Windows.Forms.Padding(0)
        Me.lblErp.Name = "lblErp"
        Me.lblErp.Size = New System.Drawing.Size(80, 58)
        Me.lblErp.TabIndex = 12
        Me.lblErp.Text = "ERP 계정"
        Me.lblErp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'flpLogin
        '
        Me.flpLogin.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.flpLogin.Controls.Add(Me._lblLoginLink)
        Me.flpLogin.Controls.Add(Me._btnLoginLink)
        Me.flpLogin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpLogin.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpLogin.Location = New System.Drawing.Point(88, 212)
        Me.flpLogin.Margin = New System.Windows.Forms.Padding(0)
        Me.flpLogin.Name = "flpLogin"
        Me.flpLogin.Size = New System.Drawing.Size(300, 58)
        Me.flpLogin.TabIndex = 13
        Me.flpLogin.WrapContents = False
        '
        '_lblLoginLink
        '
        Me._lblLoginLink.AutoSize = True
        Me._lblLoginLink.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer))
        Me._lblLoginLink.Location = New System.Drawing.Point(0, 0)
        Me._lblLoginLink.Margin = New System.Windows.Forms.Padding(0, 0, 0, 4)
        Me._lblLoginLink.Name = "_lblLoginLink"
        Me._lblLoginLink.Size = New System.Drawing.Size(41, 12)
        Me._lblLoginLink.TabIndex = 0
        Me._lblLoginLink.Text = "미연결"
        Me._lblLoginLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_btnLoginLink
        '
        Me._btnLoginLink.Location = New System.Drawing.Point(0, 16)
        Me._btnLoginLink.Margin = New System.Windows.Forms.Padding(0)
        Me._btnLoginLink.Name = "_btnLoginLink"
        Me._btnLoginLink.Size = New System.Drawing.Size(196, 28)
        Me._btnLoginLink.TabIndex = 1
        Me._btnLoginLink.Text = "ERP-업무지원 계정 관리"
        Me._btnLoginLink.UseVisualStyleBackColor = True
        '
        'flpAction
        '
        Me.flpAction.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.flpAction.Controls.Add(Me._lblStatus)
        Me.flpAction.Controls.Add(Me.flpBar)
        Me.flpAction.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpAction.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpAction.Location = New System.Drawing.Point(8, 312)
        Me.flpAction.Margin = New System.Windows.Forms.Padding(0)
        Me.flpAction.Name = "flpAction"
        Me.flpAction.Padding = New System.Windows.Forms.Padding(88, 2, 0, 0)
        Me.flpAction.Size = New System.Drawing.Size(568, 56)
        Me.flpAction.TabIndex = 2
        Me.flpAction.WrapContents = False
        '
        '_lblStatus
        '
        Me._lblStatus.AutoSize = True
        Me._lblStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer))
        Me._lblStatus.ForeColor = System.Drawing.Color.DimGray
        Me._lblStatus.Location = New System.Drawing.Point(88, 2)
        Me._lblStatus.Margin = New System.Windows.Forms.Padding(0, 0, 0, 4)
        Me._lblStatus.Name = "_lblStatus"
        Me._lblStatus.Size = New System.Drawing.Size(0, 12)
        Me._lblStatus.TabIndex = 0
        Me._lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'flpBar
        '
        Me.flpBar.AutoSize = True
        Me.flpBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.flpBar.Controls.Add(Me._btnNew)
        Me.flpBar.Controls.Add(Me._btnSave)
        Me.flpBar.Controls.Add(Me._btnReload)
        Me.flpBar.FlowDirection = System.Windows.Forms.FlowDirection.LeftToRight
        Me.flpBar.Location = New System.Drawing.Point(88, 18)
        Me.flpBar.Margin = New System.Windows.Forms.Padding(0)
        Me.flpBar.Name = "flpBar"
        Me.flpBar.Size = New System.Drawing.Size(288, 28)
        Me.flpBar.TabIndex = 1
        Me.flpBar.WrapContents = False
        '
        '_btnNew
        '
        Me._btnNew.Location = New System.Drawing.Point(0, 0)
        Me._btnNew.Margin = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me._btnNew.Name = "_btnNew"
        Me._btnNew.Size = New System.Drawing.Size(88, 28)
        Me._btnNew.TabIndex = 0
        Me._btnNew.Text = "신규"
        Me._btnNew.UseVisualStyleBackColor = True
        '
        '_btnSave
        '
        Me._btnSave.Location = New System.Drawing.Point(96, 0)
        Me._btnSave.Margin = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me._btnSave.Name = "_btnSave"
        Me._btnSave.Size = New System.Drawing.Size(88, 28)
        Me._btnSave.TabIndex = 1
        Me._btnSave.Text = "저장"
        Me._btnSave.UseVisualStyleBackColor = True
        '
        '_btnReload
        '
        Me._btnReload.Location = New System.Drawing.Point(192, 0)
        Me._btnReload.Margin = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me._btnReload.Name = "_btnReload"
        Me._btnReload.Size = New System.Drawing.Size(88, 28)
        Me._btnReload.TabIndex = 2
        Me._btnReload.Text = "새로고침"
        Me._btnReload.UseVisualStyleBackColor = True
        '
        'ucEmployeeMasterView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.pnlHost)
        Me.Font = New System.Drawing.Font("맑은 고딕", 9.0!)
        Me.Name = "ucEmployeeMasterView"
        Me.Size = New System.Drawing.Size(980, 640)
        Me.pnlHost.ResumeLayout(False)
        Me.splitMain.Panel1.ResumeLayout(False)
        Me.splitMain.Panel2.ResumeLayout(False)
        CType(Me.splitMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitMain.ResumeLayout(False)
        Me.pnlLeftCard.ResumeLayout(False)
        Me.tblLeft.ResumeLayout(False)
        Me.tblLeftHeader.ResumeLayout(False)
        Me.tblLeftHeader.PerformLayout()
        Me.flpTitle.ResumeLayout(False)
        Me.flpTitle.PerformLayout()
        CType(Me._grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRightCard.ResumeLayout(False)
        Me.tblRight.ResumeLayout(False)
        Me.pnlFormHost.ResumeLayout(False)
        Me.tblForm.ResumeLayout(False)
        Me.tblForm.PerformLayout()
        Me.flpEmpNo.ResumeLayout(False)
        Me.flpEmpNo.PerformLayout()
        Me.flpHire.ResumeLayout(False)
        Me.flpHire.PerformLayout()
        Me.flpLogin.ResumeLayout(False)
        Me.flpLogin.PerformLayout()
        Me.flpAction.ResumeLayout(False)
        Me.flpAction.PerformLayout()
        Me.flpBar.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents _tips As System.Windows.Forms.ToolTip
    Friend WithEvents pnlHost As System.Windows.Forms.Panel
    Friend WithEvents splitMain As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlLeftCard As System.Windows.Forms.Panel
    Friend WithEvents tblLeft As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tblLeftHeader As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents flpTitle As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents _lblCount As System.Windows.Forms.Label
    Friend WithEvents _chkExcludeRetired As System.Windows.Forms.CheckBox
    Friend WithEvents _grid As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents pnlRightCard As System.Windows.Forms.Panel
    Friend WithEvents tblRight As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents pnlFormHost As System.Windows.Forms.Panel
    Friend WithEvents tblForm As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblEmpNo As System.Windows.Forms.Label
    Friend WithEvents flpEmpNo As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _txtNo As System.Windows.Forms.TextBox
    Friend WithEvents _btnGenNo As System.Windows.Forms.Button
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents _txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblTitleField As System.Windows.Forms.Label
    Friend WithEvents _txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblOrg As System.Windows.Forms.Label
    Friend WithEvents _cboOrg As System.Windows.Forms.ComboBox
    Friend WithEvents lblStatusField As System.Windows.Forms.Label
    Friend WithEvents _cboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents lblHire As System.Windows.Forms.Label
    Friend WithEvents flpHire As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _chkHire As System.Windows.Forms.CheckBox
    Friend WithEvents _dtHire As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblErp As System.Windows.Forms.Label
    Friend WithEvents flpLogin As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _lblLoginLink As System.Windows.Forms.Label
    Friend WithEvents _btnLoginLink As System.Windows.Forms.Button
    Friend WithEvents flpAction As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _lblStatus As System.Windows.Forms.Label
    Friend WithEvents flpBar As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _btnNew As System.Windows.Forms.Button
    Friend WithEvents _btnSave As System.Windows.Forms.Button
    Friend WithEvents _btnReload As System.Windows.Forms.Button

End Class
End Namespace
