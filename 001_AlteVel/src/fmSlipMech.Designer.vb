Partial Class fmSlipMech
    Inherits System.Windows.Forms.Form

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmSlipMech))
        Me.btnNextDay = New System.Windows.Forms.Button()
        Me.btnNextMonth = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnToDay = New System.Windows.Forms.Button()
        Me.btnPrevDay = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.fGrid = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.btnPrevMonth = New System.Windows.Forms.Button()
        Me.txtClientName = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.c1lblSlipGrandTotal = New C1.Win.C1Input.C1Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.c1lblSlipTax = New C1.Win.C1Input.C1Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.c1lblSlipTotal = New C1.Win.C1Input.C1Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblSlipCode = New System.Windows.Forms.Label()
        Me.lblClientCode = New System.Windows.Forms.Label()
        Me.dtSlipDate = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSlipMemo1 = New C1.Win.C1Input.C1TextBox()
        Me.gbDayList = New System.Windows.Forms.GroupBox()
        Me.fGridDayList = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.일매출리스트BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.VeltafenDBDataSet = New AlteVel.VELTAFEN21DBDataSet()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lbl현장검색 = New System.Windows.Forms.Label()
        Me.lbl운송ID추가 = New System.Windows.Forms.Label()
        Me.lbl현장추가 = New System.Windows.Forms.Label()
        Me.pnlOption = New System.Windows.Forms.Panel()
        Me.chkPrint합계 = New System.Windows.Forms.CheckBox()
        Me.chkPrint박스잔량인쇄 = New System.Windows.Forms.CheckBox()
        Me.chkPrint박스인쇄 = New System.Windows.Forms.CheckBox()
        Me.chkPrint소계 = New System.Windows.Forms.CheckBox()
        Me.chkPrint단가 = New System.Windows.Forms.CheckBox()
        Me.btnCloseOption = New System.Windows.Forms.Button()
        Me.chkPrintPreview = New System.Windows.Forms.CheckBox()
        Me.chkAutoPrint = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cboLogis = New C1.Win.C1List.C1Combo()
        Me.cboSite = New C1.Win.C1List.C1Combo()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblDcRate = New System.Windows.Forms.Label()
        Me.c1lblCurrentMisu = New C1.Win.C1Input.C1Label()
        Me.미수금BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.btnProductionRequestLoad = New System.Windows.Forms.Button()
        Me.txtProductionRequest = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblSlipStatus = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblOption = New System.Windows.Forms.Label()
        Me.txt현장ID = New System.Windows.Forms.TextBox()
        Me.txt현장명 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btnSlipPrint = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnSlipMove = New System.Windows.Forms.Button()
        Me.lbl배송정보복사 = New System.Windows.Forms.Label()
        Me.lblLogisInfo = New System.Windows.Forms.Label()
        Me.lbl비고복사_출력내부 = New System.Windows.Forms.Label()
        Me.lbl비고복사_내부출력 = New System.Windows.Forms.Label()
        Me.일매출리스트TableAdapter = New AlteVel.VELTAFEN21DBDataSetTableAdapters.일매출리스트TableAdapter()
        Me.미수금TableAdapter = New AlteVel.VELTAFEN21DBDataSetTableAdapters.미수금TableAdapter()
        Me.tt도움말 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox5.SuspendLayout()
        CType(Me.fGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.c1lblSlipGrandTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1lblSlipTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1lblSlipTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSlipMemo1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDayList.SuspendLayout()
        CType(Me.fGridDayList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.일매출리스트BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VeltafenDBDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.pnlOption.SuspendLayout()
        CType(Me.cboLogis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1lblCurrentMisu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.미수금BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnNextDay
        '
        Me.btnNextDay.Location = New System.Drawing.Point(414, 17)
        Me.btnNextDay.Name = "btnNextDay"
        Me.btnNextDay.Size = New System.Drawing.Size(32, 29)
        Me.btnNextDay.TabIndex = 10
        Me.btnNextDay.TabStop = False
        Me.btnNextDay.Text = ">"
        Me.btnNextDay.UseVisualStyleBackColor = True
        '
        'btnNextMonth
        '
        Me.btnNextMonth.Location = New System.Drawing.Point(446, 17)
        Me.btnNextMonth.Name = "btnNextMonth"
        Me.btnNextMonth.Size = New System.Drawing.Size(32, 29)
        Me.btnNextMonth.TabIndex = 11
        Me.btnNextMonth.TabStop = False
        Me.btnNextMonth.Text = ">>"
        Me.btnNextMonth.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(1216, 655)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(92, 31)
        Me.btnExit.TabIndex = 12
        Me.btnExit.Text = "닫기(Esc)"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnToDay
        '
        Me.btnToDay.Location = New System.Drawing.Point(354, 17)
        Me.btnToDay.Name = "btnToDay"
        Me.btnToDay.Size = New System.Drawing.Size(60, 29)
        Me.btnToDay.TabIndex = 9
        Me.btnToDay.TabStop = False
        Me.btnToDay.Text = "오늘로"
        Me.btnToDay.UseVisualStyleBackColor = True
        '
        'btnPrevDay
        '
        Me.btnPrevDay.Location = New System.Drawing.Point(322, 17)
        Me.btnPrevDay.Name = "btnPrevDay"
        Me.btnPrevDay.Size = New System.Drawing.Size(32, 29)
        Me.btnPrevDay.TabIndex = 8
        Me.btnPrevDay.TabStop = False
        Me.btnPrevDay.Text = "<"
        Me.btnPrevDay.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.fGrid)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 219)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(1329, 321)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "그리드 단축키 : F12-이전 거래내역에서 단가 가져오기"
        '
        'fGrid
        '
        Me.fGrid.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fGrid.ColumnInfo = resources.GetString("fGrid.ColumnInfo")
        Me.fGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fGrid.ExtendLastCol = True
        Me.fGrid.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Inset
        Me.fGrid.Font = New System.Drawing.Font("굴림", 12.0!)
        Me.fGrid.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.fGrid.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fGrid.Location = New System.Drawing.Point(3, 17)
        Me.fGrid.Name = "fGrid"
        Me.fGrid.Rows.Count = 2
        Me.fGrid.Rows.DefaultSize = 25
        Me.fGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fGrid.Size = New System.Drawing.Size(1323, 301)
        Me.fGrid.StyleInfo = resources.GetString("fGrid.StyleInfo")
        Me.fGrid.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        Me.fGrid.TabIndex = 0
        '
        'btnPrevMonth
        '
        Me.btnPrevMonth.Location = New System.Drawing.Point(290, 17)
        Me.btnPrevMonth.Name = "btnPrevMonth"
        Me.btnPrevMonth.Size = New System.Drawing.Size(32, 29)
        Me.btnPrevMonth.TabIndex = 7
        Me.btnPrevMonth.TabStop = False
        Me.btnPrevMonth.Text = "<<"
        Me.btnPrevMonth.UseVisualStyleBackColor = True
        '
        'txtClientName
        '
        Me.txtClientName.BackColor = System.Drawing.SystemColors.Window
        Me.txtClientName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtClientName.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtClientName.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txtClientName.Location = New System.Drawing.Point(69, 69)
        Me.txtClientName.Margin = New System.Windows.Forms.Padding(0)
        Me.txtClientName.MaxLength = 100
        Me.txtClientName.Name = "txtClientName"
        Me.txtClientName.Size = New System.Drawing.Size(264, 24)
        Me.txtClientName.TabIndex = 2
        Me.txtClientName.WordWrap = False
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.c1lblSlipGrandTotal)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.c1lblSlipTax)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.c1lblSlipTotal)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Location = New System.Drawing.Point(1035, 550)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(290, 96)
        Me.Panel2.TabIndex = 11
        '
        'c1lblSlipGrandTotal
        '
        Me.c1lblSlipGrandTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.c1lblSlipGrandTotal.BorderColor = System.Drawing.Color.Empty
        Me.c1lblSlipGrandTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c1lblSlipGrandTotal.DataType = GetType(Decimal)
        Me.c1lblSlipGrandTotal.Font = New System.Drawing.Font("굴림", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.c1lblSlipGrandTotal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.c1lblSlipGrandTotal.FormatInfo.CustomFormat = "#,##0"
        Me.c1lblSlipGrandTotal.FormatInfo.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.c1lblSlipGrandTotal.FormatInfo.Inherit = CType(216, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.c1lblSlipGrandTotal.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.c1lblSlipGrandTotal.Location = New System.Drawing.Point(63, 61)
        Me.c1lblSlipGrandTotal.Name = "c1lblSlipGrandTotal"
        Me.c1lblSlipGrandTotal.NullText = "0"
        Me.c1lblSlipGrandTotal.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.c1lblSlipGrandTotal.Size = New System.Drawing.Size(193, 24)
        Me.c1lblSlipGrandTotal.TabIndex = 42
        Me.c1lblSlipGrandTotal.Tag = Nothing
        Me.c1lblSlipGrandTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label13.Location = New System.Drawing.Point(258, 65)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(25, 16)
        Me.Label13.TabIndex = 41
        Me.Label13.Text = "원"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("굴림체", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label14.Location = New System.Drawing.Point(4, 67)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(53, 12)
        Me.Label14.TabIndex = 40
        Me.Label14.Text = "전표합계"
        '
        'c1lblSlipTax
        '
        Me.c1lblSlipTax.BackColor = System.Drawing.SystemColors.Window
        Me.c1lblSlipTax.BorderColor = System.Drawing.Color.Empty
        Me.c1lblSlipTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c1lblSlipTax.DataType = GetType(Decimal)
        Me.c1lblSlipTax.Font = New System.Drawing.Font("굴림", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.c1lblSlipTax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.c1lblSlipTax.FormatInfo.CustomFormat = "#,##0"
        Me.c1lblSlipTax.FormatInfo.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.c1lblSlipTax.FormatInfo.Inherit = CType(216, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.c1lblSlipTax.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.c1lblSlipTax.Location = New System.Drawing.Point(63, 34)
        Me.c1lblSlipTax.Name = "c1lblSlipTax"
        Me.c1lblSlipTax.NullText = "0"
        Me.c1lblSlipTax.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.c1lblSlipTax.Size = New System.Drawing.Size(193, 24)
        Me.c1lblSlipTax.TabIndex = 39
        Me.c1lblSlipTax.Tag = Nothing
        Me.c1lblSlipTax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label8.Location = New System.Drawing.Point(258, 38)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(25, 16)
        Me.Label8.TabIndex = 38
        Me.Label8.Text = "원"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("굴림체", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label10.Location = New System.Drawing.Point(10, 40)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 12)
        Me.Label10.TabIndex = 37
        Me.Label10.Text = "부가세"
        '
        'c1lblSlipTotal
        '
        Me.c1lblSlipTotal.BackColor = System.Drawing.SystemColors.Window
        Me.c1lblSlipTotal.BorderColor = System.Drawing.Color.Empty
        Me.c1lblSlipTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c1lblSlipTotal.DataType = GetType(Decimal)
        Me.c1lblSlipTotal.Font = New System.Drawing.Font("굴림", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.c1lblSlipTotal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.c1lblSlipTotal.FormatInfo.CustomFormat = "#,##0"
        Me.c1lblSlipTotal.FormatInfo.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.c1lblSlipTotal.FormatInfo.Inherit = CType(216, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.c1lblSlipTotal.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.c1lblSlipTotal.Location = New System.Drawing.Point(63, 7)
        Me.c1lblSlipTotal.Name = "c1lblSlipTotal"
        Me.c1lblSlipTotal.NullText = "0"
        Me.c1lblSlipTotal.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.c1lblSlipTotal.Size = New System.Drawing.Size(193, 24)
        Me.c1lblSlipTotal.TabIndex = 36
        Me.c1lblSlipTotal.Tag = Nothing
        Me.c1lblSlipTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label9.Location = New System.Drawing.Point(258, 11)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(25, 16)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "원"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("굴림체", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label12.Location = New System.Drawing.Point(10, 13)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 12)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "공급가"
        '
        'lblSlipCode
        '
        Me.lblSlipCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSlipCode.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblSlipCode.Location = New System.Drawing.Point(69, 47)
        Me.lblSlipCode.Name = "lblSlipCode"
        Me.lblSlipCode.Size = New System.Drawing.Size(96, 21)
        Me.lblSlipCode.TabIndex = 1
        Me.lblSlipCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblClientCode
        '
        Me.lblClientCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblClientCode.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblClientCode.Location = New System.Drawing.Point(484, 27)
        Me.lblClientCode.Name = "lblClientCode"
        Me.lblClientCode.Size = New System.Drawing.Size(77, 19)
        Me.lblClientCode.TabIndex = 9
        Me.lblClientCode.Text = "151211"
        Me.lblClientCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblClientCode.Visible = False
        '
        'dtSlipDate
        '
        Me.dtSlipDate.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.dtSlipDate.Location = New System.Drawing.Point(69, 22)
        Me.dtSlipDate.Name = "dtSlipDate"
        Me.dtSlipDate.Size = New System.Drawing.Size(215, 24)
        Me.dtSlipDate.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 12)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "거  래  처"
        '
        'txtSlipMemo1
        '
        Me.txtSlipMemo1.AutoSize = False
        Me.txtSlipMemo1.BackColor = System.Drawing.SystemColors.Window
        Me.txtSlipMemo1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSlipMemo1.DateTimeInput = False
        Me.txtSlipMemo1.DisplayFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txtSlipMemo1.Dock = System.Windows.Forms.DockStyle.Right
        Me.txtSlipMemo1.EditFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txtSlipMemo1.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtSlipMemo1.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txtSlipMemo1.Location = New System.Drawing.Point(4, 17)
        Me.txtSlipMemo1.MaxLength = 100
        Me.txtSlipMemo1.Multiline = True
        Me.txtSlipMemo1.Name = "txtSlipMemo1"
        Me.txtSlipMemo1.Padding = New System.Windows.Forms.Padding(5, 5, 5, 0)
        Me.txtSlipMemo1.Size = New System.Drawing.Size(376, 76)
        Me.txtSlipMemo1.TabIndex = 0
        Me.txtSlipMemo1.Tag = Nothing
        Me.txtSlipMemo1.VisualStyleBaseStyle = CType(5, C1.Win.C1Input.VisualStyle)
        '
        'gbDayList
        '
        Me.gbDayList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbDayList.Controls.Add(Me.fGridDayList)
        Me.gbDayList.Location = New System.Drawing.Point(582, 12)
        Me.gbDayList.Name = "gbDayList"
        Me.gbDayList.Size = New System.Drawing.Size(750, 201)
        Me.gbDayList.TabIndex = 1
        Me.gbDayList.TabStop = False
        Me.gbDayList.Text = "일 매출 리스트(F11) , 하루전(<-) , 오늘(HOME) , 익일(->)"
        '
        'fGridDayList
        '
        Me.fGridDayList.AllowEditing = False
        Me.fGridDayList.ColumnInfo = resources.GetString("fGridDayList.ColumnInfo")
        Me.fGridDayList.DataSource = Me.일매출리스트BindingSource
        Me.fGridDayList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fGridDayList.ExtendLastCol = True
        Me.fGridDayList.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.fGridDayList.Location = New System.Drawing.Point(3, 17)
        Me.fGridDayList.Name = "fGridDayList"
        Me.fGridDayList.Rows.Count = 1
        Me.fGridDayList.Rows.DefaultSize = 20
        Me.fGridDayList.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fGridDayList.Size = New System.Drawing.Size(744, 181)
        Me.fGridDayList.TabIndex = 0
        Me.fGridDayList.TabStop = False
        Me.fGridDayList.VisualStyle = CType(6, C1.Win.C1FlexGrid.VisualStyle)
        '
        '일매출리스트BindingSource
        '
        Me.일매출리스트BindingSource.DataMember = "일매출리스트"
        Me.일매출리스트BindingSource.DataSource = Me.VeltafenDBDataSet
        '
        'VeltafenDBDataSet
        '
        Me.VeltafenDBDataSet.DataSetName = "VeltafenDBDataSet"
        Me.VeltafenDBDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lbl현장검색)
        Me.GroupBox3.Controls.Add(Me.lbl운송ID추가)
        Me.GroupBox3.Controls.Add(Me.lbl현장추가)
        Me.GroupBox3.Controls.Add(Me.pnlOption)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.cboLogis)
        Me.GroupBox3.Controls.Add(Me.cboSite)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.lblDcRate)
        Me.GroupBox3.Controls.Add(Me.c1lblCurrentMisu)
        Me.GroupBox3.Controls.Add(Me.btnProductionRequestLoad)
        Me.GroupBox3.Controls.Add(Me.txtProductionRequest)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.lblSlipStatus)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.lblOption)
        Me.GroupBox3.Controls.Add(Me.btnNextDay)
        Me.GroupBox3.Controls.Add(Me.btnNextMonth)
        Me.GroupBox3.Controls.Add(Me.btnToDay)
        Me.GroupBox3.Controls.Add(Me.btnPrevDay)
        Me.GroupBox3.Controls.Add(Me.btnPrevMonth)
        Me.GroupBox3.Controls.Add(Me.txt현장ID)
        Me.GroupBox3.Controls.Add(Me.txt현장명)
        Me.GroupBox3.Controls.Add(Me.txtClientName)
        Me.GroupBox3.Controls.Add(Me.lblSlipCode)
        Me.GroupBox3.Controls.Add(Me.lblClientCode)
        Me.GroupBox3.Controls.Add(Me.dtSlipDate)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(570, 201)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "매출 전표 기본 정보"
        '
        'lbl현장검색
        '
        Me.lbl현장검색.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl현장검색.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl현장검색.Font = New System.Drawing.Font("굴림", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl현장검색.Image = Global.AlteVel.My.Resources.Resources.abc_ic_search_api_mtrl_alpha
        Me.lbl현장검색.Location = New System.Drawing.Point(336, 94)
        Me.lbl현장검색.Name = "lbl현장검색"
        Me.lbl현장검색.Size = New System.Drawing.Size(36, 24)
        Me.lbl현장검색.TabIndex = 112
        Me.lbl현장검색.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tt도움말.SetToolTip(Me.lbl현장검색, "현장 찾기")
        Me.lbl현장검색.Visible = False
        '
        'lbl운송ID추가
        '
        Me.lbl운송ID추가.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl운송ID추가.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl운송ID추가.Font = New System.Drawing.Font("굴림", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl운송ID추가.Location = New System.Drawing.Point(290, 121)
        Me.lbl운송ID추가.Name = "lbl운송ID추가"
        Me.lbl운송ID추가.Size = New System.Drawing.Size(39, 21)
        Me.lbl운송ID추가.TabIndex = 111
        Me.lbl운송ID추가.Text = "+"
        Me.lbl운송ID추가.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl운송ID추가.Visible = False
        '
        'lbl현장추가
        '
        Me.lbl현장추가.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl현장추가.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl현장추가.Font = New System.Drawing.Font("굴림", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl현장추가.Image = Global.AlteVel.My.Resources.Resources.abc_ic_menu_share_mtrl_alpha
        Me.lbl현장추가.Location = New System.Drawing.Point(375, 94)
        Me.lbl현장추가.Name = "lbl현장추가"
        Me.lbl현장추가.Size = New System.Drawing.Size(36, 24)
        Me.lbl현장추가.TabIndex = 110
        Me.lbl현장추가.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tt도움말.SetToolTip(Me.lbl현장추가, "현장 추가")
        Me.lbl현장추가.Visible = False
        '
        'pnlOption
        '
        Me.pnlOption.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.pnlOption.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlOption.Controls.Add(Me.chkPrint합계)
        Me.pnlOption.Controls.Add(Me.chkPrint박스잔량인쇄)
        Me.pnlOption.Controls.Add(Me.chkPrint박스인쇄)
        Me.pnlOption.Controls.Add(Me.chkPrint소계)
        Me.pnlOption.Controls.Add(Me.chkPrint단가)
        Me.pnlOption.Controls.Add(Me.btnCloseOption)
        Me.pnlOption.Controls.Add(Me.chkPrintPreview)
        Me.pnlOption.Controls.Add(Me.chkAutoPrint)
        Me.pnlOption.Location = New System.Drawing.Point(416, 51)
        Me.pnlOption.Name = "pnlOption"
        Me.pnlOption.Size = New System.Drawing.Size(149, 145)
        Me.pnlOption.TabIndex = 12
        '
        'chkPrint합계
        '
        Me.chkPrint합계.AutoSize = True
        Me.chkPrint합계.Location = New System.Drawing.Point(8, 85)
        Me.chkPrint합계.Name = "chkPrint합계"
        Me.chkPrint합계.Size = New System.Drawing.Size(116, 16)
        Me.chkPrint합계.TabIndex = 4
        Me.chkPrint합계.TabStop = False
        Me.chkPrint합계.Text = "인쇄시 합계 출력"
        Me.chkPrint합계.UseVisualStyleBackColor = True
        '
        'chkPrint박스잔량인쇄
        '
        Me.chkPrint박스잔량인쇄.AutoSize = True
        Me.chkPrint박스잔량인쇄.Location = New System.Drawing.Point(8, 123)
        Me.chkPrint박스잔량인쇄.Name = "chkPrint박스잔량인쇄"
        Me.chkPrint박스잔량인쇄.Size = New System.Drawing.Size(140, 16)
        Me.chkPrint박스잔량인쇄.TabIndex = 6
        Me.chkPrint박스잔량인쇄.TabStop = False
        Me.chkPrint박스잔량인쇄.Text = "인쇄시 박스잔량 출력"
        Me.chkPrint박스잔량인쇄.UseVisualStyleBackColor = True
        '
        'chkPrint박스인쇄
        '
        Me.chkPrint박스인쇄.AutoSize = True
        Me.chkPrint박스인쇄.Location = New System.Drawing.Point(8, 104)
        Me.chkPrint박스인쇄.Name = "chkPrint박스인쇄"
        Me.chkPrint박스인쇄.Size = New System.Drawing.Size(128, 16)
        Me.chkPrint박스인쇄.TabIndex = 5
        Me.chkPrint박스인쇄.TabStop = False
        Me.chkPrint박스인쇄.Text = "인쇄시 박스량 출력"
        Me.chkPrint박스인쇄.UseVisualStyleBackColor = True
        '
        'chkPrint소계
        '
        Me.chkPrint소계.AutoSize = True
        Me.chkPrint소계.Location = New System.Drawing.Point(8, 66)
        Me.chkPrint소계.Name = "chkPrint소계"
        Me.chkPrint소계.Size = New System.Drawing.Size(116, 16)
        Me.chkPrint소계.TabIndex = 3
        Me.chkPrint소계.TabStop = False
        Me.chkPrint소계.Text = "인쇄시 소계 출력"
        Me.chkPrint소계.UseVisualStyleBackColor = True
        '
        'chkPrint단가
        '
        Me.chkPrint단가.AutoSize = True
        Me.chkPrint단가.Location = New System.Drawing.Point(8, 47)
        Me.chkPrint단가.Name = "chkPrint단가"
        Me.chkPrint단가.Size = New System.Drawing.Size(116, 16)
        Me.chkPrint단가.TabIndex = 2
        Me.chkPrint단가.TabStop = False
        Me.chkPrint단가.Text = "인쇄시 단가 출력"
        Me.chkPrint단가.UseVisualStyleBackColor = True
        '
        'btnCloseOption
        '
        Me.btnCloseOption.Location = New System.Drawing.Point(130, 39)
        Me.btnCloseOption.Name = "btnCloseOption"
        Me.btnCloseOption.Size = New System.Drawing.Size(99, 27)
        Me.btnCloseOption.TabIndex = 7
        Me.btnCloseOption.TabStop = False
        Me.btnCloseOption.Text = "닫기(Esc)"
        Me.btnCloseOption.UseVisualStyleBackColor = True
        Me.btnCloseOption.Visible = False
        '
        'chkPrintPreview
        '
        Me.chkPrintPreview.AutoSize = True
        Me.chkPrintPreview.Location = New System.Drawing.Point(8, 28)
        Me.chkPrintPreview.Name = "chkPrintPreview"
        Me.chkPrintPreview.Size = New System.Drawing.Size(112, 16)
        Me.chkPrintPreview.TabIndex = 1
        Me.chkPrintPreview.TabStop = False
        Me.chkPrintPreview.Text = "인쇄시 미리보기"
        Me.chkPrintPreview.UseVisualStyleBackColor = True
        '
        'chkAutoPrint
        '
        Me.chkAutoPrint.AutoSize = True
        Me.chkAutoPrint.Location = New System.Drawing.Point(8, 9)
        Me.chkAutoPrint.Name = "chkAutoPrint"
        Me.chkAutoPrint.Size = New System.Drawing.Size(116, 16)
        Me.chkAutoPrint.TabIndex = 0
        Me.chkAutoPrint.TabStop = False
        Me.chkAutoPrint.Text = "저장후 자동 인쇄"
        Me.chkAutoPrint.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(500, 15)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 12)
        Me.Label15.TabIndex = 39
        Me.Label15.Text = "업체코드"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label15.Visible = False
        '
        'cboLogis
        '
        Me.cboLogis.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cboLogis.AllowColSelect = True
        Me.cboLogis.Caption = ""
        Me.cboLogis.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboLogis.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
        Me.cboLogis.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cboLogis.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cboLogis.EditorFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cboLogis.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLogis.Images.Add(CType(resources.GetObject("cboLogis.Images"), System.Drawing.Image))
        Me.cboLogis.Location = New System.Drawing.Point(70, 120)
        Me.cboLogis.MatchEntryTimeout = CType(2000, Long)
        Me.cboLogis.MaxDropDownItems = CType(10, Short)
        Me.cboLogis.MaxLength = 32767
        Me.cboLogis.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cboLogis.Name = "cboLogis"
        Me.cboLogis.PropBag = resources.GetString("cboLogis.PropBag")
        Me.cboLogis.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cboLogis.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cboLogis.Size = New System.Drawing.Size(204, 22)
        Me.cboLogis.TabIndex = 4
        Me.cboLogis.Text = "C1Combo1"
        '
        'cboSite
        '
        Me.cboSite.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cboSite.AllowColSelect = True
        Me.cboSite.Caption = ""
        Me.cboSite.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboSite.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
        Me.cboSite.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cboSite.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cboSite.EditorFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cboSite.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSite.Images.Add(CType(resources.GetObject("cboSite.Images"), System.Drawing.Image))
        Me.cboSite.Location = New System.Drawing.Point(322, 144)
        Me.cboSite.MatchEntryTimeout = CType(2000, Long)
        Me.cboSite.MaxDropDownItems = CType(10, Short)
        Me.cboSite.MaxLength = 32767
        Me.cboSite.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cboSite.Name = "cboSite"
        Me.cboSite.PropBag = resources.GetString("cboSite.PropBag")
        Me.cboSite.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cboSite.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cboSite.Size = New System.Drawing.Size(82, 22)
        Me.cboSite.TabIndex = 2
        Me.cboSite.Text = "C1Combo1"
        Me.cboSite.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(355, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "할인율"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDcRate
        '
        Me.lblDcRate.BackColor = System.Drawing.Color.DarkGray
        Me.lblDcRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDcRate.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblDcRate.Location = New System.Drawing.Point(341, 71)
        Me.lblDcRate.Name = "lblDcRate"
        Me.lblDcRate.Size = New System.Drawing.Size(69, 21)
        Me.lblDcRate.TabIndex = 37
        Me.lblDcRate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'c1lblCurrentMisu
        '
        Me.c1lblCurrentMisu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.c1lblCurrentMisu.BorderColor = System.Drawing.Color.Empty
        Me.c1lblCurrentMisu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.c1lblCurrentMisu.CustomFormat = "#,##0"
        Me.c1lblCurrentMisu.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.미수금BindingSource, "MISU", True))
        Me.c1lblCurrentMisu.DataType = GetType(Decimal)
        Me.c1lblCurrentMisu.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.c1lblCurrentMisu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.c1lblCurrentMisu.FormatInfo.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.c1lblCurrentMisu.FormatInfo.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.c1lblCurrentMisu.Location = New System.Drawing.Point(69, 170)
        Me.c1lblCurrentMisu.Name = "c1lblCurrentMisu"
        Me.c1lblCurrentMisu.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.c1lblCurrentMisu.Size = New System.Drawing.Size(205, 24)
        Me.c1lblCurrentMisu.TabIndex = 36
        Me.c1lblCurrentMisu.Tag = Nothing
        Me.c1lblCurrentMisu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.c1lblCurrentMisu.Visible = False
        '
        '미수금BindingSource
        '
        Me.미수금BindingSource.DataMember = "미수금"
        Me.미수금BindingSource.DataSource = Me.VeltafenDBDataSet
        '
        'btnProductionRequestLoad
        '
        Me.btnProductionRequestLoad.Location = New System.Drawing.Point(193, 145)
        Me.btnProductionRequestLoad.Name = "btnProductionRequestLoad"
        Me.btnProductionRequestLoad.Size = New System.Drawing.Size(115, 23)
        Me.btnProductionRequestLoad.TabIndex = 6
        Me.btnProductionRequestLoad.TabStop = False
        Me.btnProductionRequestLoad.Text = "불러오기(F6)"
        Me.btnProductionRequestLoad.UseVisualStyleBackColor = True
        '
        'txtProductionRequest
        '
        Me.txtProductionRequest.BackColor = System.Drawing.SystemColors.Window
        Me.txtProductionRequest.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProductionRequest.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtProductionRequest.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txtProductionRequest.Location = New System.Drawing.Point(69, 144)
        Me.txtProductionRequest.Margin = New System.Windows.Forms.Padding(0)
        Me.txtProductionRequest.MaxLength = 100
        Me.txtProductionRequest.Name = "txtProductionRequest"
        Me.txtProductionRequest.Size = New System.Drawing.Size(121, 24)
        Me.txtProductionRequest.TabIndex = 5
        Me.txtProductionRequest.WordWrap = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 150)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 12)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "생산 의뢰"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 125)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 12)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "운송ID"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 12)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "현  장  명"
        Me.Label5.Visible = False
        '
        'lblSlipStatus
        '
        Me.lblSlipStatus.BackColor = System.Drawing.Color.White
        Me.lblSlipStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSlipStatus.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblSlipStatus.ForeColor = System.Drawing.Color.Red
        Me.lblSlipStatus.Location = New System.Drawing.Point(169, 47)
        Me.lblSlipStatus.Name = "lblSlipStatus"
        Me.lblSlipStatus.Size = New System.Drawing.Size(85, 21)
        Me.lblSlipStatus.TabIndex = 25
        Me.lblSlipStatus.Text = "전표작성중"
        Me.lblSlipStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSlipStatus.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(7, 175)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(57, 12)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "현재 미수"
        Me.Label11.Visible = False
        '
        'lblOption
        '
        Me.lblOption.AutoSize = True
        Me.lblOption.Location = New System.Drawing.Point(173, 1)
        Me.lblOption.Name = "lblOption"
        Me.lblOption.Size = New System.Drawing.Size(91, 12)
        Me.lblOption.TabIndex = 19
        Me.lblOption.Text = "옵션(Ctrl + F11)"
        Me.lblOption.Visible = False
        '
        'txt현장ID
        '
        Me.txt현장ID.BackColor = System.Drawing.SystemColors.Window
        Me.txt현장ID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt현장ID.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt현장ID.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt현장ID.Location = New System.Drawing.Point(341, 120)
        Me.txt현장ID.Margin = New System.Windows.Forms.Padding(0)
        Me.txt현장ID.MaxLength = 50
        Me.txt현장ID.Name = "txt현장ID"
        Me.txt현장ID.ReadOnly = True
        Me.txt현장ID.Size = New System.Drawing.Size(61, 24)
        Me.txt현장ID.TabIndex = 1
        Me.txt현장ID.Visible = False
        Me.txt현장ID.WordWrap = False
        '
        'txt현장명
        '
        Me.txt현장명.BackColor = System.Drawing.SystemColors.Window
        Me.txt현장명.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt현장명.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt현장명.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt현장명.Location = New System.Drawing.Point(69, 94)
        Me.txt현장명.Margin = New System.Windows.Forms.Padding(0)
        Me.txt현장명.MaxLength = 50
        Me.txt현장명.Name = "txt현장명"
        Me.txt현장명.Size = New System.Drawing.Size(264, 24)
        Me.txt현장명.TabIndex = 3
        Me.txt현장명.Visible = False
        Me.txt현장명.WordWrap = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 12)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "전표 번호"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 12)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "작업 일자"
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(157, 655)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(147, 31)
        Me.btnSave.TabIndex = 9
        Me.btnSave.Text = "저장(F5)"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNew.Location = New System.Drawing.Point(9, 655)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(147, 31)
        Me.btnNew.TabIndex = 13
        Me.btnNew.Text = "새로작성(F3)"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.txtSlipMemo1)
        Me.GroupBox4.Location = New System.Drawing.Point(9, 550)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(383, 96)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "비고"
        '
        'btnSlipPrint
        '
        Me.btnSlipPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSlipPrint.Location = New System.Drawing.Point(305, 655)
        Me.btnSlipPrint.Name = "btnSlipPrint"
        Me.btnSlipPrint.Size = New System.Drawing.Size(147, 31)
        Me.btnSlipPrint.TabIndex = 10
        Me.btnSlipPrint.Text = "거래명세표 인쇄(F7)"
        Me.btnSlipPrint.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Location = New System.Drawing.Point(1035, 655)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(147, 31)
        Me.btnDelete.TabIndex = 11
        Me.btnDelete.Text = "삭제(F9)"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnSlipMove
        '
        Me.btnSlipMove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSlipMove.Location = New System.Drawing.Point(453, 655)
        Me.btnSlipMove.Name = "btnSlipMove"
        Me.btnSlipMove.Size = New System.Drawing.Size(147, 31)
        Me.btnSlipMove.TabIndex = 14
        Me.btnSlipMove.Text = "전표 날짜이동(F8)"
        Me.btnSlipMove.UseVisualStyleBackColor = True
        '
        'lbl배송정보복사
        '
        Me.lbl배송정보복사.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl배송정보복사.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl배송정보복사.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl배송정보복사.Location = New System.Drawing.Point(400, 594)
        Me.lbl배송정보복사.Name = "lbl배송정보복사"
        Me.lbl배송정보복사.Size = New System.Drawing.Size(219, 23)
        Me.lbl배송정보복사.TabIndex = 7
        Me.lbl배송정보복사.Text = "<<<-----   배송정보 복사 (Ctrl+L)"
        Me.lbl배송정보복사.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLogisInfo
        '
        Me.lblLogisInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblLogisInfo.BackColor = System.Drawing.SystemColors.Window
        Me.lblLogisInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLogisInfo.Location = New System.Drawing.Point(400, 617)
        Me.lblLogisInfo.Name = "lblLogisInfo"
        Me.lblLogisInfo.Size = New System.Drawing.Size(350, 26)
        Me.lblLogisInfo.TabIndex = 8
        Me.lblLogisInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl비고복사_출력내부
        '
        Me.lbl비고복사_출력내부.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl비고복사_출력내부.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl비고복사_출력내부.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl비고복사_출력내부.Location = New System.Drawing.Point(400, 548)
        Me.lbl비고복사_출력내부.Name = "lbl비고복사_출력내부"
        Me.lbl비고복사_출력내부.Size = New System.Drawing.Size(219, 23)
        Me.lbl비고복사_출력내부.TabIndex = 5
        Me.lbl비고복사_출력내부.Text = "출력비고 -> 내부비고 복사 (Ctrl+J)"
        Me.lbl비고복사_출력내부.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl비고복사_내부출력
        '
        Me.lbl비고복사_내부출력.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl비고복사_내부출력.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl비고복사_내부출력.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl비고복사_내부출력.Location = New System.Drawing.Point(400, 571)
        Me.lbl비고복사_내부출력.Name = "lbl비고복사_내부출력"
        Me.lbl비고복사_내부출력.Size = New System.Drawing.Size(219, 23)
        Me.lbl비고복사_내부출력.TabIndex = 6
        Me.lbl비고복사_내부출력.Text = "출력비고 <- 내부비고 복사 (Ctrl+K)"
        Me.lbl비고복사_내부출력.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '일매출리스트TableAdapter
        '
        Me.일매출리스트TableAdapter.ClearBeforeFill = True
        '
        '미수금TableAdapter
        '
        Me.미수금TableAdapter.ClearBeforeFill = True
        '
        'fmSlipMech
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(1337, 695)
        Me.Controls.Add(Me.lbl비고복사_내부출력)
        Me.Controls.Add(Me.lbl비고복사_출력내부)
        Me.Controls.Add(Me.gbDayList)
        Me.Controls.Add(Me.lblLogisInfo)
        Me.Controls.Add(Me.lbl배송정보복사)
        Me.Controls.Add(Me.btnSlipMove)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnSlipPrint)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox3)
        Me.KeyPreview = True
        Me.Name = "fmSlipMech"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "매출 전표 - 매출 거래명세표"
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.fGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.c1lblSlipGrandTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1lblSlipTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1lblSlipTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSlipMemo1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDayList.ResumeLayout(False)
        CType(Me.fGridDayList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.일매출리스트BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VeltafenDBDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.pnlOption.ResumeLayout(False)
        Me.pnlOption.PerformLayout()
        CType(Me.cboLogis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1lblCurrentMisu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.미수금BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
