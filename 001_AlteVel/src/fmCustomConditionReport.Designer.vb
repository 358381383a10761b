Partial Class fmCustomConditionReport
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmCustomConditionReport))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtFindList = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnSaveXls = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.chkSumPosTop = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnResult = New System.Windows.Forms.Button()
        Me.btnNextYear = New System.Windows.Forms.Button()
        Me.btnNowYear = New System.Windows.Forms.Button()
        Me.btnPrevYear = New System.Windows.Forms.Button()
        Me.btnNextMonth = New System.Windows.Forms.Button()
        Me.btnNowMonth = New System.Windows.Forms.Button()
        Me.btnPrevMonth = New System.Windows.Forms.Button()
        Me.btnNextDay = New System.Windows.Forms.Button()
        Me.btnToday = New System.Windows.Forms.Button()
        Me.btnPrevDay = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtEnd = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dtStart = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboSelectJob = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtCondition12 = New System.Windows.Forms.TextBox()
        Me.btnConditionSave12 = New System.Windows.Forms.Button()
        Me.btnConditionLoad12 = New System.Windows.Forms.Button()
        Me.txtCondition11 = New System.Windows.Forms.TextBox()
        Me.btnConditionSave11 = New System.Windows.Forms.Button()
        Me.btnConditionLoad11 = New System.Windows.Forms.Button()
        Me.txtCondition10 = New System.Windows.Forms.TextBox()
        Me.btnConditionSave10 = New System.Windows.Forms.Button()
        Me.btnConditionLoad10 = New System.Windows.Forms.Button()
        Me.txtCondition9 = New System.Windows.Forms.TextBox()
        Me.btnConditionSave9 = New System.Windows.Forms.Button()
        Me.btnConditionLoad9 = New System.Windows.Forms.Button()
        Me.txtCondition8 = New System.Windows.Forms.TextBox()
        Me.btnConditionSave8 = New System.Windows.Forms.Button()
        Me.btnConditionLoad8 = New System.Windows.Forms.Button()
        Me.txtCondition7 = New System.Windows.Forms.TextBox()
        Me.btnConditionSave7 = New System.Windows.Forms.Button()
        Me.btnConditionLoad7 = New System.Windows.Forms.Button()
        Me.txtCondition6 = New System.Windows.Forms.TextBox()
        Me.btnConditionSave6 = New System.Windows.Forms.Button()
        Me.btnConditionLoad6 = New System.Windows.Forms.Button()
        Me.txtCondition5 = New System.Windows.Forms.TextBox()
        Me.btnConditionSave5 = New System.Windows.Forms.Button()
        Me.btnConditionLoad5 = New System.Windows.Forms.Button()
        Me.txtCondition4 = New System.Windows.Forms.TextBox()
        Me.txtCondition3 = New System.Windows.Forms.TextBox()
        Me.txtCondition2 = New System.Windows.Forms.TextBox()
        Me.txtCondition1 = New System.Windows.Forms.TextBox()
        Me.btnConditionSave4 = New System.Windows.Forms.Button()
        Me.btnConditionLoad4 = New System.Windows.Forms.Button()
        Me.btnConditionSave3 = New System.Windows.Forms.Button()
        Me.btnConditionLoad3 = New System.Windows.Forms.Button()
        Me.btnConditionSave2 = New System.Windows.Forms.Button()
        Me.btnConditionLoad2 = New System.Windows.Forms.Button()
        Me.btnConditionSave1 = New System.Windows.Forms.Button()
        Me.btnConditionLoad1 = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.richSql = New System.Windows.Forms.RichTextBox()
        Me.grdCondition = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.grdResult = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ctHideMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.감추기ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.모두보이기ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.grdCondition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctHideMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.txtFindList)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.btnSaveXls)
        Me.Panel1.Controls.Add(Me.btnExit)
        Me.Panel1.Controls.Add(Me.chkSumPosTop)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.btnResult)
        Me.Panel1.Controls.Add(Me.btnNextYear)
        Me.Panel1.Controls.Add(Me.btnNowYear)
        Me.Panel1.Controls.Add(Me.btnPrevYear)
        Me.Panel1.Controls.Add(Me.btnNextMonth)
        Me.Panel1.Controls.Add(Me.btnNowMonth)
        Me.Panel1.Controls.Add(Me.btnPrevMonth)
        Me.Panel1.Controls.Add(Me.btnNextDay)
        Me.Panel1.Controls.Add(Me.btnToday)
        Me.Panel1.Controls.Add(Me.btnPrevDay)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.dtEnd)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.dtStart)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cboSelectJob)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1307, 108)
        Me.Panel1.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(253, 85)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(177, 12)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "* 계속찾기(F3) ,그리드선택(F6)"
        '
        'txtFindList
        '
        Me.txtFindList.Location = New System.Drawing.Point(139, 81)
        Me.txtFindList.Name = "txtFindList"
        Me.txtFindList.Size = New System.Drawing.Size(110, 21)
        Me.txtFindList.TabIndex = 33
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(17, 85)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(121, 12)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = "* 결과내 찾기(Ctrl+F)"
        '
        'btnSaveXls
        '
        Me.btnSaveXls.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveXls.Location = New System.Drawing.Point(1189, 17)
        Me.btnSaveXls.Name = "btnSaveXls"
        Me.btnSaveXls.Size = New System.Drawing.Size(104, 37)
        Me.btnSaveXls.TabIndex = 31
        Me.btnSaveXls.Text = "내보내기"
        Me.btnSaveXls.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(1189, 61)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(104, 27)
        Me.btnExit.TabIndex = 29
        Me.btnExit.Text = "닫기(Esc)"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'chkSumPosTop
        '
        Me.chkSumPosTop.AutoSize = True
        Me.chkSumPosTop.Checked = True
        Me.chkSumPosTop.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSumPosTop.Location = New System.Drawing.Point(493, 83)
        Me.chkSumPosTop.Name = "chkSumPosTop"
        Me.chkSumPosTop.Size = New System.Drawing.Size(96, 16)
        Me.chkSumPosTop.TabIndex = 28
        Me.chkSumPosTop.Text = "합계상단보기"
        Me.chkSumPosTop.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(17, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(268, 12)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "* 필드,조건 삭제는 DEL키, 결과창 복사는 Ctrl+C"
        '
        'btnResult
        '
        Me.btnResult.Location = New System.Drawing.Point(753, 23)
        Me.btnResult.Name = "btnResult"
        Me.btnResult.Size = New System.Drawing.Size(106, 52)
        Me.btnResult.TabIndex = 26
        Me.btnResult.Text = "조회 시작(F5)"
        Me.btnResult.UseVisualStyleBackColor = True
        '
        'btnNextYear
        '
        Me.btnNextYear.Location = New System.Drawing.Point(696, 63)
        Me.btnNextYear.Name = "btnNextYear"
        Me.btnNextYear.Size = New System.Drawing.Size(52, 27)
        Me.btnNextYear.TabIndex = 25
        Me.btnNextYear.Text = "익년"
        Me.btnNextYear.UseVisualStyleBackColor = True
        '
        'btnNowYear
        '
        Me.btnNowYear.Location = New System.Drawing.Point(644, 63)
        Me.btnNowYear.Name = "btnNowYear"
        Me.btnNowYear.Size = New System.Drawing.Size(52, 27)
        Me.btnNowYear.TabIndex = 24
        Me.btnNowYear.Text = "금년"
        Me.btnNowYear.UseVisualStyleBackColor = True
        '
        'btnPrevYear
        '
        Me.btnPrevYear.Location = New System.Drawing.Point(592, 63)
        Me.btnPrevYear.Name = "btnPrevYear"
        Me.btnPrevYear.Size = New System.Drawing.Size(52, 27)
        Me.btnPrevYear.TabIndex = 23
        Me.btnPrevYear.Text = "전년"
        Me.btnPrevYear.UseVisualStyleBackColor = True
        '
        'btnNextMonth
        '
        Me.btnNextMonth.Location = New System.Drawing.Point(696, 36)
        Me.btnNextMonth.Name = "btnNextMonth"
        Me.btnNextMonth.Size = New System.Drawing.Size(52, 27)
        Me.btnNextMonth.TabIndex = 22
        Me.btnNextMonth.Text = "익월"
        Me.btnNextMonth.UseVisualStyleBackColor = True
        '
        'btnNowMonth
        '
        Me.btnNowMonth.Location = New System.Drawing.Point(644, 36)
        Me.btnNowMonth.Name = "btnNowMonth"
        Me.btnNowMonth.Size = New System.Drawing.Size(52, 27)
        Me.btnNowMonth.TabIndex = 21
        Me.btnNowMonth.Text = "금월"
        Me.btnNowMonth.UseVisualStyleBackColor = True
        '
        'btnPrevMonth
        '
        Me.btnPrevMonth.Location = New System.Drawing.Point(592, 36)
        Me.btnPrevMonth.Name = "btnPrevMonth"
        Me.btnPrevMonth.Size = New System.Drawing.Size(52, 27)
        Me.btnPrevMonth.TabIndex = 20
        Me.btnPrevMonth.Text = "전월"
        Me.btnPrevMonth.UseVisualStyleBackColor = True
        '
        'btnNextDay
        '
        Me.btnNextDay.Location = New System.Drawing.Point(696, 9)
        Me.btnNextDay.Name = "btnNextDay"
        Me.btnNextDay.Size = New System.Drawing.Size(52, 27)
        Me.btnNextDay.TabIndex = 19
        Me.btnNextDay.Text = "익일"
        Me.btnNextDay.UseVisualStyleBackColor = True
        '
        'btnToday
        '
        Me.btnToday.Location = New System.Drawing.Point(644, 9)
        Me.btnToday.Name = "btnToday"
        Me.btnToday.Size = New System.Drawing.Size(52, 27)
        Me.btnToday.TabIndex = 18
        Me.btnToday.Text = "금일"
        Me.btnToday.UseVisualStyleBackColor = True
        '
        'btnPrevDay
        '
        Me.btnPrevDay.Location = New System.Drawing.Point(592, 9)
        Me.btnPrevDay.Name = "btnPrevDay"
        Me.btnPrevDay.Size = New System.Drawing.Size(52, 27)
        Me.btnPrevDay.TabIndex = 17
        Me.btnPrevDay.Text = "전일"
        Me.btnPrevDay.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(364, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "종료일"
        '
        'dtEnd
        '
        Me.dtEnd.Location = New System.Drawing.Point(411, 52)
        Me.dtEnd.Name = "dtEnd"
        Me.dtEnd.Size = New System.Drawing.Size(175, 21)
        Me.dtEnd.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(364, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "시작일"
        '
        'dtStart
        '
        Me.dtStart.Location = New System.Drawing.Point(411, 28)
        Me.dtStart.Name = "dtStart"
        Me.dtStart.Size = New System.Drawing.Size(175, 21)
        Me.dtStart.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(310, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "조회기간"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "선택 업무"
        '
        'cboSelectJob
        '
        Me.cboSelectJob.DisplayMember = "1"
        Me.cboSelectJob.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSelectJob.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cboSelectJob.FormattingEnabled = True
        Me.cboSelectJob.Location = New System.Drawing.Point(79, 25)
        Me.cboSelectJob.Name = "cboSelectJob"
        Me.cboSelectJob.Size = New System.Drawing.Size(225, 24)
        Me.cboSelectJob.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.grdCondition)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 108)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1307, 134)
        Me.Panel2.TabIndex = 2
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.TabControl1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(556, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(747, 130)
        Me.Panel3.TabIndex = 5
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(747, 130)
        Me.TabControl1.TabIndex = 6
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage1.Controls.Add(Me.Panel5)
        Me.TabPage1.Controls.Add(Me.Panel4)
        Me.TabPage1.Controls.Add(Me.txtCondition12)
        Me.TabPage1.Controls.Add(Me.btnConditionSave12)
        Me.TabPage1.Controls.Add(Me.btnConditionLoad12)
        Me.TabPage1.Controls.Add(Me.txtCondition11)
        Me.TabPage1.Controls.Add(Me.btnConditionSave11)
        Me.TabPage1.Controls.Add(Me.btnConditionLoad11)
        Me.TabPage1.Controls.Add(Me.txtCondition10)
        Me.TabPage1.Controls.Add(Me.btnConditionSave10)
        Me.TabPage1.Controls.Add(Me.btnConditionLoad10)
        Me.TabPage1.Controls.Add(Me.txtCondition9)
        Me.TabPage1.Controls.Add(Me.btnConditionSave9)
        Me.TabPage1.Controls.Add(Me.btnConditionLoad9)
        Me.TabPage1.Controls.Add(Me.txtCondition8)
        Me.TabPage1.Controls.Add(Me.btnConditionSave8)
        Me.TabPage1.Controls.Add(Me.btnConditionLoad8)
        Me.TabPage1.Controls.Add(Me.txtCondition7)
        Me.TabPage1.Controls.Add(Me.btnConditionSave7)
        Me.TabPage1.Controls.Add(Me.btnConditionLoad7)
        Me.TabPage1.Controls.Add(Me.txtCondition6)
        Me.TabPage1.Controls.Add(Me.btnConditionSave6)
        Me.TabPage1.Controls.Add(Me.btnConditionLoad6)
        Me.TabPage1.Controls.Add(Me.txtCondition5)
        Me.TabPage1.Controls.Add(Me.btnConditionSave5)
        Me.TabPage1.Controls.Add(Me.btnConditionLoad5)
        Me.TabPage1.Controls.Add(Me.txtCondition4)
        Me.TabPage1.Controls.Add(Me.txtCondition3)
        Me.TabPage1.Controls.Add(Me.txtCondition2)
        Me.TabPage1.Controls.Add(Me.txtCondition1)
        Me.TabPage1.Controls.Add(Me.btnConditionSave4)
        Me.TabPage1.Controls.Add(Me.btnConditionLoad4)
        Me.TabPage1.Controls.Add(Me.btnConditionSave3)
        Me.TabPage1.Controls.Add(Me.btnConditionLoad3)
        Me.TabPage1.Controls.Add(Me.btnConditionSave2)
        Me.TabPage1.Controls.Add(Me.btnConditionLoad2)
        Me.TabPage1.Controls.Add(Me.btnConditionSave1)
        Me.TabPage1.Controls.Add(Me.btnConditionLoad1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(739, 104)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "조건 저장"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.Desktop
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Location = New System.Drawing.Point(488, 1)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(4, 98)
        Me.Panel5.TabIndex = 37
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.Desktop
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(243, 1)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(4, 98)
        Me.Panel4.TabIndex = 36
        '
        'txtCondition12
        '
        Me.txtCondition12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCondition12.Location = New System.Drawing.Point(632, 74)
        Me.txtCondition12.Name = "txtCondition12"
        Me.txtCondition12.ReadOnly = True
        Me.txtCondition12.Size = New System.Drawing.Size(99, 21)
        Me.txtCondition12.TabIndex = 35
        '
        'btnConditionSave12
        '
        Me.btnConditionSave12.Location = New System.Drawing.Point(553, 73)
        Me.btnConditionSave12.Name = "btnConditionSave12"
        Me.btnConditionSave12.Size = New System.Drawing.Size(78, 23)
        Me.btnConditionSave12.TabIndex = 34
        Me.btnConditionSave12.Text = "조건12저장"
        Me.btnConditionSave12.UseVisualStyleBackColor = True
        '
        'btnConditionLoad12
        '
        Me.btnConditionLoad12.Location = New System.Drawing.Point(492, 73)
        Me.btnConditionLoad12.Name = "btnConditionLoad12"
        Me.btnConditionLoad12.Size = New System.Drawing.Size(62, 23)
        Me.btnConditionLoad12.TabIndex = 33
        Me.btnConditionLoad12.Text = "조건지정"
        Me.btnConditionLoad12.UseVisualStyleBackColor = True
        '
        'txtCondition11
        '
        Me.txtCondition11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCondition11.Location = New System.Drawing.Point(632, 51)
        Me.txtCondition11.Name = "txtCondition11"
        Me.txtCondition11.ReadOnly = True
        Me.txtCondition11.Size = New System.Drawing.Size(99, 21)
        Me.txtCondition11.TabIndex = 32
        '
        'btnConditionSave11
        '
        Me.btnConditionSave11.Location = New System.Drawing.Point(553, 50)
        Me.btnConditionSave11.Name = "btnConditionSave11"
        Me.btnConditionSave11.Size = New System.Drawing.Size(78, 23)
        Me.btnConditionSave11.TabIndex = 31
        Me.btnConditionSave11.Text = "조건11저장"
        Me.btnConditionSave11.UseVisualStyleBackColor = True
        '
        'btnConditionLoad11
        '
        Me.btnConditionLoad11.Location = New System.Drawing.Point(492, 50)
        Me.btnConditionLoad11.Name = "btnConditionLoad11"
        Me.btnConditionLoad11.Size = New System.Drawing.Size(62, 23)
        Me.btnConditionLoad11.TabIndex = 30
        Me.btnConditionLoad11.Text = "조건지정"
        Me.btnConditionLoad11.UseVisualStyleBackColor = True
        '
        'txtCondition10
        '
        Me.txtCondition10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCondition10.Location = New System.Drawing.Point(632, 28)
        Me.txtCondition10.Name = "txtCondition10"
        Me.txtCondition10.ReadOnly = True
        Me.txtCondition10.Size = New System.Drawing.Size(99, 21)
        Me.txtCondition10.TabIndex = 29
        '
        'btnConditionSave10
        '
        Me.btnConditionSave10.Location = New System.Drawing.Point(553, 27)
        Me.btnConditionSave10.Name = "btnConditionSave10"
        Me.btnConditionSave10.Size = New System.Drawing.Size(78, 23)
        Me.btnConditionSave10.TabIndex = 28
        Me.btnConditionSave10.Text = "조건10저장"
        Me.btnConditionSave10.UseVisualStyleBackColor = True
        '
        'btnConditionLoad10
        '
        Me.btnConditionLoad10.Location = New System.Drawing.Point(492, 27)
        Me.btnConditionLoad10.Name = "btnConditionLoad10"
        Me.btnConditionLoad10.Size = New System.Drawing.Size(62, 23)
        Me.btnConditionLoad10.TabIndex = 27
        Me.btnConditionLoad10.Text = "조건지정"
        Me.btnConditionLoad10.UseVisualStyleBackColor = True
        '
        'txtCondition9
        '
        Me.txtCondition9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCondition9.Location = New System.Drawing.Point(632, 5)
        Me.txtCondition9.Name = "txtCondition9"
        Me.txtCondition9.ReadOnly = True
        Me.txtCondition9.Size = New System.Drawing.Size(99, 21)
        Me.txtCondition9.TabIndex = 26
        '
        'btnConditionSave9
        '
        Me.btnConditionSave9.Location = New System.Drawing.Point(553, 4)
        Me.btnConditionSave9.Name = "btnConditionSave9"
        Me.btnConditionSave9.Size = New System.Drawing.Size(78, 23)
        Me.btnConditionSave9.TabIndex = 25
        Me.btnConditionSave9.Text = "조건9저장"
        Me.btnConditionSave9.UseVisualStyleBackColor = True
        '
        'btnConditionLoad9
        '
        Me.btnConditionLoad9.Location = New System.Drawing.Point(492, 4)
        Me.btnConditionLoad9.Name = "btnConditionLoad9"
        Me.btnConditionLoad9.Size = New System.Drawing.Size(62, 23)
        Me.btnConditionLoad9.TabIndex = 24
        Me.btnConditionLoad9.Text = "조건지정"
        Me.btnConditionLoad9.UseVisualStyleBackColor = True
        '
        'txtCondition8
        '
        Me.txtCondition8.Location = New System.Drawing.Point(379, 74)
        Me.txtCondition8.Name = "txtCondition8"
        Me.txtCondition8.ReadOnly = True
        Me.txtCondition8.Size = New System.Drawing.Size(108, 21)
        Me.txtCondition8.TabIndex = 23
        '
        'btnConditionSave8
        '
        Me.btnConditionSave8.Location = New System.Drawing.Point(309, 73)
        Me.btnConditionSave8.Name = "btnConditionSave8"
        Me.btnConditionSave8.Size = New System.Drawing.Size(70, 23)
        Me.btnConditionSave8.TabIndex = 22
        Me.btnConditionSave8.Text = "조건8저장"
        Me.btnConditionSave8.UseVisualStyleBackColor = True
        '
        'btnConditionLoad8
        '
        Me.btnConditionLoad8.Location = New System.Drawing.Point(247, 73)
        Me.btnConditionLoad8.Name = "btnConditionLoad8"
        Me.btnConditionLoad8.Size = New System.Drawing.Size(62, 23)
        Me.btnConditionLoad8.TabIndex = 21
        Me.btnConditionLoad8.Text = "조건지정"
        Me.btnConditionLoad8.UseVisualStyleBackColor = True
        '
        'txtCondition7
        '
        Me.txtCondition7.Location = New System.Drawing.Point(379, 51)
        Me.txtCondition7.Name = "txtCondition7"
        Me.txtCondition7.ReadOnly = True
        Me.txtCondition7.Size = New System.Drawing.Size(108, 21)
        Me.txtCondition7.TabIndex = 20
        '
        'btnConditionSave7
        '
        Me.btnConditionSave7.Location = New System.Drawing.Point(309, 50)
        Me.btnConditionSave7.Name = "btnConditionSave7"
        Me.btnConditionSave7.Size = New System.Drawing.Size(70, 23)
        Me.btnConditionSave7.TabIndex = 19
        Me.btnConditionSave7.Text = "조건7저장"
        Me.btnConditionSave7.UseVisualStyleBackColor = True
        '
        'btnConditionLoad7
        '
        Me.btnConditionLoad7.Location = New System.Drawing.Point(247, 50)
        Me.btnConditionLoad7.Name = "btnConditionLoad7"
        Me.btnConditionLoad7.Size = New System.Drawing.Size(62, 23)
        Me.btnConditionLoad7.TabIndex = 18
        Me.btnConditionLoad7.Text = "조건지정"
        Me.btnConditionLoad7.UseVisualStyleBackColor = True
        '
        'txtCondition6
        '
        Me.txtCondition6.Location = New System.Drawing.Point(379, 28)
        Me.txtCondition6.Name = "txtCondition6"
        Me.txtCondition6.ReadOnly = True
        Me.txtCondition6.Size = New System.Drawing.Size(108, 21)
        Me.txtCondition6.TabIndex = 17
        '
        'btnConditionSave6
        '
        Me.btnConditionSave6.Location = New System.Drawing.Point(309, 27)
        Me.btnConditionSave6.Name = "btnConditionSave6"
        Me.btnConditionSave6.Size = New System.Drawing.Size(70, 23)
        Me.btnConditionSave6.TabIndex = 16
        Me.btnConditionSave6.Text = "조건6저장"
        Me.btnConditionSave6.UseVisualStyleBackColor = True
        '
        'btnConditionLoad6
        '
        Me.btnConditionLoad6.Location = New System.Drawing.Point(247, 27)
        Me.btnConditionLoad6.Name = "btnConditionLoad6"
        Me.btnConditionLoad6.Size = New System.Drawing.Size(62, 23)
        Me.btnConditionLoad6.TabIndex = 15
        Me.btnConditionLoad6.Text = "조건지정"
        Me.btnConditionLoad6.UseVisualStyleBackColor = True
        '
        'txtCondition5
        '
        Me.txtCondition5.Location = New System.Drawing.Point(379, 5)
        Me.txtCondition5.Name = "txtCondition5"
        Me.txtCondition5.ReadOnly = True
        Me.txtCondition5.Size = New System.Drawing.Size(108, 21)
        Me.txtCondition5.TabIndex = 14
        '
        'btnConditionSave5
        '
        Me.btnConditionSave5.Location = New System.Drawing.Point(309, 4)
        Me.btnConditionSave5.Name = "btnConditionSave5"
        Me.btnConditionSave5.Size = New System.Drawing.Size(70, 23)
        Me.btnConditionSave5.TabIndex = 13
        Me.btnConditionSave5.Text = "조건5저장"
        Me.btnConditionSave5.UseVisualStyleBackColor = True
        '
        'btnConditionLoad5
        '
        Me.btnConditionLoad5.Location = New System.Drawing.Point(247, 4)
        Me.btnConditionLoad5.Name = "btnConditionLoad5"
        Me.btnConditionLoad5.Size = New System.Drawing.Size(62, 23)
        Me.btnConditionLoad5.TabIndex = 12
        Me.btnConditionLoad5.Text = "조건지정"
        Me.btnConditionLoad5.UseVisualStyleBackColor = True
        '
        'txtCondition4
        '
        Me.txtCondition4.Location = New System.Drawing.Point(134, 74)
        Me.txtCondition4.Name = "txtCondition4"
        Me.txtCondition4.ReadOnly = True
        Me.txtCondition4.Size = New System.Drawing.Size(108, 21)
        Me.txtCondition4.TabIndex = 11
        '
        'txtCondition3
        '
        Me.txtCondition3.Location = New System.Drawing.Point(134, 51)
        Me.txtCondition3.Name = "txtCondition3"
        Me.txtCondition3.ReadOnly = True
        Me.txtCondition3.Size = New System.Drawing.Size(108, 21)
        Me.txtCondition3.TabIndex = 10
        '
        'txtCondition2
        '
        Me.txtCondition2.Location = New System.Drawing.Point(134, 28)
        Me.txtCondition2.Name = "txtCondition2"
        Me.txtCondition2.ReadOnly = True
        Me.txtCondition2.Size = New System.Drawing.Size(108, 21)
        Me.txtCondition2.TabIndex = 9
        '
        'txtCondition1
        '
        Me.txtCondition1.Location = New System.Drawing.Point(134, 5)
        Me.txtCondition1.Name = "txtCondition1"
        Me.txtCondition1.ReadOnly = True
        Me.txtCondition1.Size = New System.Drawing.Size(108, 21)
        Me.txtCondition1.TabIndex = 8
        '
        'btnConditionSave4
        '
        Me.btnConditionSave4.Location = New System.Drawing.Point(64, 73)
        Me.btnConditionSave4.Name = "btnConditionSave4"
        Me.btnConditionSave4.Size = New System.Drawing.Size(70, 23)
        Me.btnConditionSave4.TabIndex = 7
        Me.btnConditionSave4.Text = "조건4저장"
        Me.btnConditionSave4.UseVisualStyleBackColor = True
        '
        'btnConditionLoad4
        '
        Me.btnConditionLoad4.Location = New System.Drawing.Point(2, 73)
        Me.btnConditionLoad4.Name = "btnConditionLoad4"
        Me.btnConditionLoad4.Size = New System.Drawing.Size(62, 23)
        Me.btnConditionLoad4.TabIndex = 6
        Me.btnConditionLoad4.Text = "조건지정"
        Me.btnConditionLoad4.UseVisualStyleBackColor = True
        '
        'btnConditionSave3
        '
        Me.btnConditionSave3.Location = New System.Drawing.Point(64, 50)
        Me.btnConditionSave3.Name = "btnConditionSave3"
        Me.btnConditionSave3.Size = New System.Drawing.Size(70, 23)
        Me.btnConditionSave3.TabIndex = 5
        Me.btnConditionSave3.Text = "조건3저장"
        Me.btnConditionSave3.UseVisualStyleBackColor = True
        '
        'btnConditionLoad3
        '
        Me.btnConditionLoad3.Location = New System.Drawing.Point(2, 50)
        Me.btnConditionLoad3.Name = "btnConditionLoad3"
        Me.btnConditionLoad3.Size = New System.Drawing.Size(62, 23)
        Me.btnConditionLoad3.TabIndex = 4
        Me.btnConditionLoad3.Text = "조건지정"
        Me.btnConditionLoad3.UseVisualStyleBackColor = True
        '
        'btnConditionSave2
        '
        Me.btnConditionSave2.Location = New System.Drawing.Point(64, 27)
        Me.btnConditionSave2.Name = "btnConditionSave2"
        Me.btnConditionSave2.Size = New System.Drawing.Size(70, 23)
        Me.btnConditionSave2.TabIndex = 3
        Me.btnConditionSave2.Text = "조건2저장"
        Me.btnConditionSave2.UseVisualStyleBackColor = True
        '
        'btnConditionLoad2
        '
        Me.btnConditionLoad2.Location = New System.Drawing.Point(2, 27)
        Me.btnConditionLoad2.Name = "btnConditionLoad2"
        Me.btnConditionLoad2.Size = New System.Drawing.Size(62, 23)
        Me.btnConditionLoad2.TabIndex = 2
        Me.btnConditionLoad2.Text = "조건지정"
        Me.btnConditionLoad2.UseVisualStyleBackColor = True
        '
        'btnConditionSave1
        '
        Me.btnConditionSave1.Location = New System.Drawing.Point(64, 4)
        Me.btnConditionSave1.Name = "btnConditionSave1"
        Me.btnConditionSave1.Size = New System.Drawing.Size(70, 23)
        Me.btnConditionSave1.TabIndex = 1
        Me.btnConditionSave1.Text = "조건1저장"
        Me.btnConditionSave1.UseVisualStyleBackColor = True
        '
        'btnConditionLoad1
        '
        Me.btnConditionLoad1.Location = New System.Drawing.Point(2, 4)
        Me.btnConditionLoad1.Name = "btnConditionLoad1"
        Me.btnConditionLoad1.Size = New System.Drawing.Size(62, 23)
        Me.btnConditionLoad1.TabIndex = 0
        Me.btnConditionLoad1.Text = "조건지정"
        Me.btnConditionLoad1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.richSql)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(739, 104)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "생성 조건"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'richSql
        '
        Me.richSql.DetectUrls = False
        Me.richSql.Dock = System.Windows.Forms.DockStyle.Fill
        Me.richSql.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.richSql.Location = New System.Drawing.Point(3, 3)
        Me.richSql.Name = "richSql"
        Me.richSql.ReadOnly = True
        Me.richSql.Size = New System.Drawing.Size(733, 98)
        Me.richSql.TabIndex = 6
        Me.richSql.Text = ""
        '
        'grdCondition
        '
        Me.grdCondition.ColumnInfo = resources.GetString("grdCondition.ColumnInfo")
        Me.grdCondition.Dock = System.Windows.Forms.DockStyle.Left
        Me.grdCondition.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.grdCondition.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.grdCondition.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.grdCondition.Location = New System.Drawing.Point(0, 0)
        Me.grdCondition.Name = "grdCondition"
        Me.grdCondition.Rows.Count = 6
        Me.grdCondition.Rows.DefaultSize = 20
        Me.grdCondition.Size = New System.Drawing.Size(556, 130)
        Me.grdCondition.TabIndex = 3
        '
        'grdResult
        '
        Me.grdResult.AllowEditing = False
        Me.grdResult.AllowFiltering = True
        Me.grdResult.ColumnInfo = "1,1,0,0,0,100,Columns:"
        Me.grdResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdResult.Location = New System.Drawing.Point(0, 242)
        Me.grdResult.Name = "grdResult"
        Me.grdResult.Rows.Count = 1
        Me.grdResult.Rows.DefaultSize = 20
        Me.grdResult.Size = New System.Drawing.Size(1307, 498)
        Me.grdResult.TabIndex = 3
        '
        'ctHideMenu
        '
        Me.ctHideMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.감추기ToolStripMenuItem, Me.ToolStripMenuItem1, Me.모두보이기ToolStripMenuItem})
        Me.ctHideMenu.Name = "ctHideMenu"
        Me.ctHideMenu.Size = New System.Drawing.Size(167, 54)
        Me.ctHideMenu.Text = "컬럼 숨기기/보이기"
        '
        '감추기ToolStripMenuItem
        '
        Me.감추기ToolStripMenuItem.Name = "감추기ToolStripMenuItem"
        Me.감추기ToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.감추기ToolStripMenuItem.Text = "현재 컬럼 숨기기"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(163, 6)
        '
        '모두보이기ToolStripMenuItem
        '
        Me.모두보이기ToolStripMenuItem.Name = "모두보이기ToolStripMenuItem"
        Me.모두보이기ToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.모두보이기ToolStripMenuItem.Text = "모든 컬럼 보이기"
        '
        'fmCustomConditionReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(1307, 740)
        Me.Controls.Add(Me.grdResult)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.KeyPreview = True
        Me.Name = "fmCustomConditionReport"
        Me.Text = "조건 조회 보고서"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.grdCondition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctHideMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
