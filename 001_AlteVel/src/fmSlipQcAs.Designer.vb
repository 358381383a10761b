Partial Class fmSlipQcAs
    Inherits System.Windows.Forms.Form

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmSlipQcAs))
        Me.gbList = New System.Windows.Forms.GroupBox()
        Me.fGridNotCompleteList = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.미처리QCBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.VELTAFEN21DBDataSet = New AlteVel.VELTAFEN21DBDataSet()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnNotCompleteListRefresh = New System.Windows.Forms.Button()
        Me.btnXls_NotComplete = New System.Windows.Forms.Button()
        Me.월간처리완료QCBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txt처리업체전화번호 = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txt처리업체담당자 = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txt확정불량원인업체 = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.chkPrintPreview = New System.Windows.Forms.CheckBox()
        Me.chkAutoPrint = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txt처리비고 = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txt처리비용 = New C1.Win.C1Input.C1TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txt처리업체 = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txt처리불량수량 = New C1.Win.C1Input.C1TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txt처리불량유형기타 = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cb처리불량유형 = New System.Windows.Forms.ComboBox()
        Me.QCAS처리불량유형BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.cb처리방법 = New System.Windows.Forms.ComboBox()
        Me.QCAS처리방법BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.rbt고객과실 = New System.Windows.Forms.RadioButton()
        Me.rbt취소 = New System.Windows.Forms.RadioButton()
        Me.rbt완료 = New System.Windows.Forms.RadioButton()
        Me.rbt접수 = New System.Windows.Forms.RadioButton()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.dt완료일시 = New System.Windows.Forms.DateTimePicker()
        Me.lbl처리일자 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnSlipPrint = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbl항목추가 = New System.Windows.Forms.Label()
        Me.chk팩스전송처리 = New System.Windows.Forms.CheckBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lbl추정불량원인업체팩스 = New System.Windows.Forms.Label()
        Me.lbl추정불량원인업체전화 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txt추정불량원인업체 = New System.Windows.Forms.TextBox()
        Me.lbl납품일자지정 = New System.Windows.Forms.Label()
        Me.lbl추정불량원인업체코드담당자 = New System.Windows.Forms.Label()
        Me.txt접수비고 = New System.Windows.Forms.TextBox()
        Me.txt출고처명 = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txt현장담당자연락처 = New System.Windows.Forms.TextBox()
        Me.txt현장주소 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txt납품수량 = New C1.Win.C1Input.C1TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txt접수불량수량 = New C1.Win.C1Input.C1TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.dt납품일자 = New System.Windows.Forms.DateTimePicker()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txt접수불량기타 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cb접수불량유형 = New System.Windows.Forms.ComboBox()
        Me.QCAS접수불량유형BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.txt품명 = New System.Windows.Forms.TextBox()
        Me.lbl품목코드 = New System.Windows.Forms.Label()
        Me.txt현장담당자 = New System.Windows.Forms.TextBox()
        Me.lbl담당 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lbl접수직원 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txt매출처전화 = New System.Windows.Forms.TextBox()
        Me.txt매출처주소 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt매출거래처명 = New System.Windows.Forms.TextBox()
        Me.lbl전표번호 = New System.Windows.Forms.Label()
        Me.lbl매출처코드 = New System.Windows.Forms.Label()
        Me.dt접수일시 = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl출고처코드 = New System.Windows.Forms.Label()
        Me.lbl납품일자 = New System.Windows.Forms.Label()
        Me.월간처리완료QCTableAdapter = New AlteVel.VELTAFEN21DBDataSetTableAdapters.월간처리완료QCTableAdapter()
        Me.미처리QCTableAdapter = New AlteVel.VELTAFEN21DBDataSetTableAdapters.미처리QCTableAdapter()
        Me.QCAS_불량유형TableAdapter = New AlteVel.VELTAFEN21DBDataSetTableAdapters.QCAS_불량유형TableAdapter()
        Me.QCAS_처리방법TableAdapter = New AlteVel.VELTAFEN21DBDataSetTableAdapters.QCAS_처리방법TableAdapter()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.rbt처리일기준 = New System.Windows.Forms.RadioButton()
        Me.rbt접수일기준 = New System.Windows.Forms.RadioButton()
        Me.btn현재월 = New System.Windows.Forms.Button()
        Me.btnXls_Complete = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbResultMonth = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.udResultYear = New System.Windows.Forms.NumericUpDown()
        Me.fGridCompleteList = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.gbList.SuspendLayout()
        CType(Me.fGridNotCompleteList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.미처리QCBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VELTAFEN21DBDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.월간처리완료QCBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.txt처리비용, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt처리불량수량, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QCAS처리불량유형BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QCAS처리방법BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.txt납품수량, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt접수불량수량, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QCAS접수불량유형BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.udResultYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fGridCompleteList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbList
        '
        Me.gbList.Controls.Add(Me.fGridNotCompleteList)
        Me.gbList.Controls.Add(Me.Panel3)
        Me.gbList.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbList.Location = New System.Drawing.Point(5, 5)
        Me.gbList.Name = "gbList"
        Me.gbList.Size = New System.Drawing.Size(1602, 211)
        Me.gbList.TabIndex = 0
        Me.gbList.TabStop = False
        Me.gbList.Text = "A/S 미처리 리스트"
        '
        'fGridNotCompleteList
        '
        Me.fGridNotCompleteList.AllowEditing = False
        Me.fGridNotCompleteList.AllowFiltering = True
        Me.fGridNotCompleteList.AutoResize = True
        Me.fGridNotCompleteList.ColumnInfo = resources.GetString("fGridNotCompleteList.ColumnInfo")
        Me.fGridNotCompleteList.DataSource = Me.미처리QCBindingSource
        Me.fGridNotCompleteList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fGridNotCompleteList.ExtendLastCol = True
        Me.fGridNotCompleteList.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.fGridNotCompleteList.Location = New System.Drawing.Point(3, 17)
        Me.fGridNotCompleteList.Name = "fGridNotCompleteList"
        Me.fGridNotCompleteList.Rows.Count = 1
        Me.fGridNotCompleteList.Rows.DefaultSize = 20
        Me.fGridNotCompleteList.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fGridNotCompleteList.Size = New System.Drawing.Size(1494, 191)
        Me.fGridNotCompleteList.TabIndex = 0
        Me.fGridNotCompleteList.TabStop = False
        Me.fGridNotCompleteList.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Silver
        '
        '미처리QCBindingSource
        '
        Me.미처리QCBindingSource.DataMember = "미처리QC"
        Me.미처리QCBindingSource.DataSource = Me.VELTAFEN21DBDataSet
        '
        'VELTAFEN21DBDataSet
        '
        Me.VELTAFEN21DBDataSet.DataSetName = "VELTAFEN21DBDataSet"
        Me.VELTAFEN21DBDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btnNotCompleteListRefresh)
        Me.Panel3.Controls.Add(Me.btnXls_NotComplete)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(1497, 17)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(102, 191)
        Me.Panel3.TabIndex = 3
        '
        'btnNotCompleteListRefresh
        '
        Me.btnNotCompleteListRefresh.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnNotCompleteListRefresh.Location = New System.Drawing.Point(0, 0)
        Me.btnNotCompleteListRefresh.Name = "btnNotCompleteListRefresh"
        Me.btnNotCompleteListRefresh.Size = New System.Drawing.Size(102, 88)
        Me.btnNotCompleteListRefresh.TabIndex = 2
        Me.btnNotCompleteListRefresh.TabStop = False
        Me.btnNotCompleteListRefresh.Text = "새로고침"
        Me.btnNotCompleteListRefresh.UseVisualStyleBackColor = True
        '
        'btnXls_NotComplete
        '
        Me.btnXls_NotComplete.Location = New System.Drawing.Point(8, 120)
        Me.btnXls_NotComplete.Name = "btnXls_NotComplete"
        Me.btnXls_NotComplete.Size = New System.Drawing.Size(86, 49)
        Me.btnXls_NotComplete.TabIndex = 1
        Me.btnXls_NotComplete.TabStop = False
        Me.btnXls_NotComplete.Text = "내보내기"
        Me.btnXls_NotComplete.UseVisualStyleBackColor = True
        '
        '월간처리완료QCBindingSource
        '
        Me.월간처리완료QCBindingSource.DataMember = "월간처리완료QC"
        Me.월간처리완료QCBindingSource.DataSource = Me.VELTAFEN21DBDataSet
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox2)
        Me.GroupBox3.Controls.Add(Me.Panel1)
        Me.GroupBox3.Controls.Add(Me.GroupBox1)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox3.Location = New System.Drawing.Point(5, 216)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(5)
        Me.GroupBox3.Size = New System.Drawing.Size(802, 745)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "A/S 접수 - 처리 정보"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBox2.Controls.Add(Me.txt처리업체전화번호)
        Me.GroupBox2.Controls.Add(Me.Label43)
        Me.GroupBox2.Controls.Add(Me.txt처리업체담당자)
        Me.GroupBox2.Controls.Add(Me.Label42)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.txt확정불량원인업체)
        Me.GroupBox2.Controls.Add(Me.Panel4)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.txt처리비고)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Controls.Add(Me.txt처리비용)
        Me.GroupBox2.Controls.Add(Me.Label38)
        Me.GroupBox2.Controls.Add(Me.txt처리업체)
        Me.GroupBox2.Controls.Add(Me.Label37)
        Me.GroupBox2.Controls.Add(Me.txt처리불량수량)
        Me.GroupBox2.Controls.Add(Me.Label36)
        Me.GroupBox2.Controls.Add(Me.txt처리불량유형기타)
        Me.GroupBox2.Controls.Add(Me.Label35)
        Me.GroupBox2.Controls.Add(Me.cb처리불량유형)
        Me.GroupBox2.Controls.Add(Me.Label34)
        Me.GroupBox2.Controls.Add(Me.Label33)
        Me.GroupBox2.Controls.Add(Me.cb처리방법)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.Label31)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Controls.Add(Me.dt완료일시)
        Me.GroupBox2.Controls.Add(Me.lbl처리일자)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(5, 427)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(792, 261)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "처리 정보"
        '
        'txt처리업체전화번호
        '
        Me.txt처리업체전화번호.BackColor = System.Drawing.SystemColors.Window
        Me.txt처리업체전화번호.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt처리업체전화번호.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt처리업체전화번호.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt처리업체전화번호.Location = New System.Drawing.Point(518, 180)
        Me.txt처리업체전화번호.Margin = New System.Windows.Forms.Padding(0)
        Me.txt처리업체전화번호.MaxLength = 50
        Me.txt처리업체전화번호.Name = "txt처리업체전화번호"
        Me.txt처리업체전화번호.Size = New System.Drawing.Size(262, 24)
        Me.txt처리업체전화번호.TabIndex = 10
        Me.txt처리업체전화번호.WordWrap = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(441, 186)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(73, 12)
        Me.Label43.TabIndex = 138
        Me.Label43.Text = "전 화 번 호 :"
        '
        'txt처리업체담당자
        '
        Me.txt처리업체담당자.BackColor = System.Drawing.SystemColors.Window
        Me.txt처리업체담당자.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt처리업체담당자.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt처리업체담당자.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt처리업체담당자.Location = New System.Drawing.Point(119, 180)
        Me.txt처리업체담당자.Margin = New System.Windows.Forms.Padding(0)
        Me.txt처리업체담당자.MaxLength = 50
        Me.txt처리업체담당자.Name = "txt처리업체담당자"
        Me.txt처리업체담당자.Size = New System.Drawing.Size(242, 24)
        Me.txt처리업체담당자.TabIndex = 9
        Me.txt처리업체담당자.WordWrap = False
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(52, 186)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(65, 12)
        Me.Label42.TabIndex = 136
        Me.Label42.Text = "담  당  자 :"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(366, 158)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(79, 12)
        Me.Label21.TabIndex = 130
        Me.Label21.Text = "(등록 매입처)"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(366, 84)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(79, 12)
        Me.Label16.TabIndex = 129
        Me.Label16.Text = "(등록 매입처)"
        '
        'txt확정불량원인업체
        '
        Me.txt확정불량원인업체.BackColor = System.Drawing.SystemColors.Window
        Me.txt확정불량원인업체.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt확정불량원인업체.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt확정불량원인업체.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt확정불량원인업체.Location = New System.Drawing.Point(119, 78)
        Me.txt확정불량원인업체.Margin = New System.Windows.Forms.Padding(0)
        Me.txt확정불량원인업체.MaxLength = 50
        Me.txt확정불량원인업체.Name = "txt확정불량원인업체"
        Me.txt확정불량원인업체.Size = New System.Drawing.Size(242, 24)
        Me.txt확정불량원인업체.TabIndex = 2
        Me.txt확정불량원인업체.WordWrap = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.Control
        Me.Panel4.Controls.Add(Me.chkPrintPreview)
        Me.Panel4.Controls.Add(Me.chkAutoPrint)
        Me.Panel4.Location = New System.Drawing.Point(657, 55)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(123, 46)
        Me.Panel4.TabIndex = 124
        '
        'chkPrintPreview
        '
        Me.chkPrintPreview.AutoSize = True
        Me.chkPrintPreview.Location = New System.Drawing.Point(5, 25)
        Me.chkPrintPreview.Name = "chkPrintPreview"
        Me.chkPrintPreview.Size = New System.Drawing.Size(112, 16)
        Me.chkPrintPreview.TabIndex = 3
        Me.chkPrintPreview.TabStop = False
        Me.chkPrintPreview.Text = "인쇄시 미리보기"
        Me.chkPrintPreview.UseVisualStyleBackColor = True
        '
        'chkAutoPrint
        '
        Me.chkAutoPrint.AutoSize = True
        Me.chkAutoPrint.Location = New System.Drawing.Point(5, 7)
        Me.chkAutoPrint.Name = "chkAutoPrint"
        Me.chkAutoPrint.Size = New System.Drawing.Size(116, 16)
        Me.chkAutoPrint.TabIndex = 2
        Me.chkAutoPrint.TabStop = False
        Me.chkAutoPrint.Text = "저장후 자동 인쇄"
        Me.chkAutoPrint.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label12.Location = New System.Drawing.Point(325, 61)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(55, 24)
        Me.Label12.TabIndex = 123
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label12.Visible = False
        '
        'txt처리비고
        '
        Me.txt처리비고.BackColor = System.Drawing.SystemColors.Window
        Me.txt처리비고.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt처리비고.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt처리비고.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt처리비고.Location = New System.Drawing.Point(119, 230)
        Me.txt처리비고.Margin = New System.Windows.Forms.Padding(0)
        Me.txt처리비고.MaxLength = 100
        Me.txt처리비고.Name = "txt처리비고"
        Me.txt처리비고.Size = New System.Drawing.Size(661, 24)
        Me.txt처리비고.TabIndex = 13
        Me.txt처리비고.WordWrap = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(51, 236)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(65, 12)
        Me.Label39.TabIndex = 121
        Me.Label39.Text = "처리 비고 :"
        '
        'txt처리비용
        '
        Me.txt처리비용.AutoSize = False
        Me.txt처리비용.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt처리비용.CustomFormat = "#,###,###,##0"
        Me.txt처리비용.DataType = GetType(Decimal)
        Me.txt처리비용.DateTimeInput = False
        Me.txt처리비용.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.txt처리비용.DisplayFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt처리비용.DisplayFormat.NullText = "0"
        Me.txt처리비용.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.txt처리비용.EditFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt처리비용.EditFormat.NullText = "0"
        Me.txt처리비용.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt처리비용.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.txt처리비용.Location = New System.Drawing.Point(370, 207)
        Me.txt처리비용.MaxLength = 13
        Me.txt처리비용.Name = "txt처리비용"
        Me.txt처리비용.NullText = "0"
        Me.txt처리비용.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txt처리비용.Size = New System.Drawing.Size(139, 21)
        Me.txt처리비용.TabIndex = 12
        Me.txt처리비용.Tag = Nothing
        Me.txt처리비용.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt처리비용.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt처리비용.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt처리비용.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.txt처리비용.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(302, 211)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(65, 12)
        Me.Label38.TabIndex = 120
        Me.Label38.Text = "처리 비용 :"
        '
        'txt처리업체
        '
        Me.txt처리업체.BackColor = System.Drawing.SystemColors.Window
        Me.txt처리업체.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt처리업체.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt처리업체.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt처리업체.Location = New System.Drawing.Point(119, 152)
        Me.txt처리업체.Margin = New System.Windows.Forms.Padding(0)
        Me.txt처리업체.MaxLength = 50
        Me.txt처리업체.Name = "txt처리업체"
        Me.txt처리업체.Size = New System.Drawing.Size(242, 24)
        Me.txt처리업체.TabIndex = 7
        Me.txt처리업체.WordWrap = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(55, 158)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(61, 12)
        Me.Label37.TabIndex = 117
        Me.Label37.Text = "처리업체 :"
        '
        'txt처리불량수량
        '
        Me.txt처리불량수량.AutoSize = False
        Me.txt처리불량수량.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt처리불량수량.CustomFormat = "#,###,###,##0"
        Me.txt처리불량수량.DataType = GetType(Integer)
        Me.txt처리불량수량.DateTimeInput = False
        Me.txt처리불량수량.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.txt처리불량수량.DisplayFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt처리불량수량.DisplayFormat.NullText = "0"
        Me.txt처리불량수량.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.txt처리불량수량.EditFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt처리불량수량.EditFormat.NullText = "0"
        Me.txt처리불량수량.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt처리불량수량.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.txt처리불량수량.Location = New System.Drawing.Point(119, 207)
        Me.txt처리불량수량.MaxLength = 13
        Me.txt처리불량수량.Name = "txt처리불량수량"
        Me.txt처리불량수량.NullText = "0"
        Me.txt처리불량수량.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txt처리불량수량.Size = New System.Drawing.Size(139, 21)
        Me.txt처리불량수량.TabIndex = 11
        Me.txt처리불량수량.Tag = Nothing
        Me.txt처리불량수량.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt처리불량수량.Value = 0
        Me.txt처리불량수량.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt처리불량수량.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.txt처리불량수량.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(23, 211)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(93, 12)
        Me.Label36.TabIndex = 116
        Me.Label36.Text = "처리 불량 수량 :"
        '
        'txt처리불량유형기타
        '
        Me.txt처리불량유형기타.BackColor = System.Drawing.SystemColors.Window
        Me.txt처리불량유형기타.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt처리불량유형기타.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt처리불량유형기타.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt처리불량유형기타.Location = New System.Drawing.Point(119, 126)
        Me.txt처리불량유형기타.Margin = New System.Windows.Forms.Padding(0)
        Me.txt처리불량유형기타.MaxLength = 100
        Me.txt처리불량유형기타.Name = "txt처리불량유형기타"
        Me.txt처리불량유형기타.Size = New System.Drawing.Size(661, 24)
        Me.txt처리불량유형기타.TabIndex = 6
        Me.txt처리불량유형기타.WordWrap = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(7, 132)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(109, 12)
        Me.Label35.TabIndex = 113
        Me.Label35.Text = "처리불량유형기타 :"
        '
        'cb처리불량유형
        '
        Me.cb처리불량유형.DataSource = Me.QCAS처리불량유형BindingSource
        Me.cb처리불량유형.DisplayMember = "불량유형"
        Me.cb처리불량유형.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb처리불량유형.FormattingEnabled = True
        Me.cb처리불량유형.Location = New System.Drawing.Point(518, 104)
        Me.cb처리불량유형.Name = "cb처리불량유형"
        Me.cb처리불량유형.Size = New System.Drawing.Size(262, 20)
        Me.cb처리불량유형.TabIndex = 5
        Me.cb처리불량유형.ValueMember = "불량유형"
        '
        'QCAS처리불량유형BindingSource
        '
        Me.QCAS처리불량유형BindingSource.DataMember = "QCAS_불량유형"
        Me.QCAS처리불량유형BindingSource.DataSource = Me.VELTAFEN21DBDataSet
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(429, 106)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(85, 12)
        Me.Label34.TabIndex = 111
        Me.Label34.Text = "처리불량유형 :"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(9, 84)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(109, 12)
        Me.Label33.TabIndex = 109
        Me.Label33.Text = "확정불량원인업체 :"
        '
        'cb처리방법
        '
        Me.cb처리방법.DataSource = Me.QCAS처리방법BindingSource
        Me.cb처리방법.DisplayMember = "AS처리방법유형"
        Me.cb처리방법.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb처리방법.FormattingEnabled = True
        Me.cb처리방법.Location = New System.Drawing.Point(119, 104)
        Me.cb처리방법.Name = "cb처리방법"
        Me.cb처리방법.Size = New System.Drawing.Size(242, 20)
        Me.cb처리방법.TabIndex = 4
        Me.cb처리방법.ValueMember = "AS처리방법유형"
        '
        'QCAS처리방법BindingSource
        '
        Me.QCAS처리방법BindingSource.DataMember = "QCAS_처리방법"
        Me.QCAS처리방법BindingSource.DataSource = Me.VELTAFEN21DBDataSet
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(29, 108)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(87, 12)
        Me.Label32.TabIndex = 93
        Me.Label32.Text = "A/S 처리방법 :"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(51, 30)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(65, 12)
        Me.Label31.TabIndex = 65
        Me.Label31.Text = "처리 상태 :"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.rbt고객과실)
        Me.GroupBox4.Controls.Add(Me.rbt취소)
        Me.GroupBox4.Controls.Add(Me.rbt완료)
        Me.GroupBox4.Controls.Add(Me.rbt접수)
        Me.GroupBox4.Location = New System.Drawing.Point(119, 12)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(662, 37)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'rbt고객과실
        '
        Me.rbt고객과실.AutoSize = True
        Me.rbt고객과실.Location = New System.Drawing.Point(363, 15)
        Me.rbt고객과실.Name = "rbt고객과실"
        Me.rbt고객과실.Size = New System.Drawing.Size(75, 16)
        Me.rbt고객과실.TabIndex = 3
        Me.rbt고객과실.Text = "고객 과실"
        Me.rbt고객과실.UseVisualStyleBackColor = True
        '
        'rbt취소
        '
        Me.rbt취소.AutoSize = True
        Me.rbt취소.Location = New System.Drawing.Point(267, 15)
        Me.rbt취소.Name = "rbt취소"
        Me.rbt취소.Size = New System.Drawing.Size(73, 16)
        Me.rbt취소.TabIndex = 2
        Me.rbt취소.Text = "A/S 취소"
        Me.rbt취소.UseVisualStyleBackColor = True
        '
        'rbt완료
        '
        Me.rbt완료.AutoSize = True
        Me.rbt완료.Location = New System.Drawing.Point(171, 15)
        Me.rbt완료.Name = "rbt완료"
        Me.rbt완료.Size = New System.Drawing.Size(73, 16)
        Me.rbt완료.TabIndex = 1
        Me.rbt완료.Text = "A/S 완료"
        Me.rbt완료.UseVisualStyleBackColor = True
        '
        'rbt접수
        '
        Me.rbt접수.AutoSize = True
        Me.rbt접수.Checked = True
        Me.rbt접수.Location = New System.Drawing.Point(13, 15)
        Me.rbt접수.Name = "rbt접수"
        Me.rbt접수.Size = New System.Drawing.Size(135, 16)
        Me.rbt접수.TabIndex = 0
        Me.rbt접수.TabStop = True
        Me.rbt접수.Text = "(미처리) A/S 진행중"
        Me.rbt접수.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(51, 59)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(65, 12)
        Me.Label30.TabIndex = 63
        Me.Label30.Text = "처리 일자 :"
        '
        'dt완료일시
        '
        Me.dt완료일시.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.dt완료일시.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dt완료일시.Location = New System.Drawing.Point(119, 53)
        Me.dt완료일시.Name = "dt완료일시"
        Me.dt완료일시.Size = New System.Drawing.Size(181, 24)
        Me.dt완료일시.TabIndex = 1
        Me.dt완료일시.Visible = False
        '
        'lbl처리일자
        '
        Me.lbl처리일자.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl처리일자.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl처리일자.ForeColor = System.Drawing.Color.Red
        Me.lbl처리일자.Location = New System.Drawing.Point(119, 53)
        Me.lbl처리일자.Name = "lbl처리일자"
        Me.lbl처리일자.Size = New System.Drawing.Size(181, 24)
        Me.lbl처리일자.TabIndex = 125
        Me.lbl처리일자.Text = "미 처 리"
        Me.lbl처리일자.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.btnSlipPrint)
        Me.Panel1.Controls.Add(Me.btnExit)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnNew)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(5, 688)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel1.Size = New System.Drawing.Size(792, 52)
        Me.Panel1.TabIndex = 1
        '
        'btnSlipPrint
        '
        Me.btnSlipPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSlipPrint.Location = New System.Drawing.Point(299, 13)
        Me.btnSlipPrint.Name = "btnSlipPrint"
        Me.btnSlipPrint.Size = New System.Drawing.Size(144, 31)
        Me.btnSlipPrint.TabIndex = 1
        Me.btnSlipPrint.Text = "접수증 인쇄(F7)"
        Me.btnSlipPrint.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(668, 12)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(103, 32)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "닫기(Esc)"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(162, 12)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(103, 32)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "저장(F5)"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNew.Location = New System.Drawing.Point(25, 12)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(103, 32)
        Me.btnNew.TabIndex = 3
        Me.btnNew.Text = "새로작성(F3)"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Bisque
        Me.GroupBox1.Controls.Add(Me.lbl항목추가)
        Me.GroupBox1.Controls.Add(Me.chk팩스전송처리)
        Me.GroupBox1.Controls.Add(Me.Label40)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.lbl추정불량원인업체팩스)
        Me.GroupBox1.Controls.Add(Me.lbl추정불량원인업체전화)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txt추정불량원인업체)
        Me.GroupBox1.Controls.Add(Me.lbl납품일자지정)
        Me.GroupBox1.Controls.Add(Me.lbl추정불량원인업체코드담당자)
        Me.GroupBox1.Controls.Add(Me.txt접수비고)
        Me.GroupBox1.Controls.Add(Me.txt출고처명)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.txt현장담당자연락처)
        Me.GroupBox1.Controls.Add(Me.txt현장주소)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.txt납품수량)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.txt접수불량수량)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.dt납품일자)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.txt접수불량기타)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.cb접수불량유형)
        Me.GroupBox1.Controls.Add(Me.txt품명)
        Me.GroupBox1.Controls.Add(Me.lbl품목코드)
        Me.GroupBox1.Controls.Add(Me.txt현장담당자)
        Me.GroupBox1.Controls.Add(Me.lbl담당)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.lbl접수직원)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.txt매출처전화)
        Me.GroupBox1.Controls.Add(Me.txt매출처주소)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txt매출거래처명)
        Me.GroupBox1.Controls.Add(Me.lbl전표번호)
        Me.GroupBox1.Controls.Add(Me.lbl매출처코드)
        Me.GroupBox1.Controls.Add(Me.dt접수일시)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lbl출고처코드)
        Me.GroupBox1.Controls.Add(Me.lbl납품일자)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(5, 19)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(792, 408)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "접수 정보"
        '
        'lbl항목추가
        '
        Me.lbl항목추가.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl항목추가.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl항목추가.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl항목추가.ForeColor = System.Drawing.Color.Black
        Me.lbl항목추가.Location = New System.Drawing.Point(654, 15)
        Me.lbl항목추가.Name = "lbl항목추가"
        Me.lbl항목추가.Size = New System.Drawing.Size(124, 42)
        Me.lbl항목추가.TabIndex = 141
        Me.lbl항목추가.Text = "기존전표 항목추가"
        Me.lbl항목추가.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chk팩스전송처리
        '
        Me.chk팩스전송처리.AutoSize = True
        Me.chk팩스전송처리.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk팩스전송처리.Location = New System.Drawing.Point(671, 359)
        Me.chk팩스전송처리.Name = "chk팩스전송처리"
        Me.chk팩스전송처리.Size = New System.Drawing.Size(104, 16)
        Me.chk팩스전송처리.TabIndex = 140
        Me.chk팩스전송처리.TabStop = False
        Me.chk팩스전송처리.Text = "팩스전송처리 :"
        Me.chk팩스전송처리.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(429, 335)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(41, 12)
        Me.Label40.TabIndex = 133
        Me.Label40.Text = "담 당 :"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(373, 361)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(41, 12)
        Me.Label20.TabIndex = 132
        Me.Label20.Text = "팩 스 :"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(76, 361)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(41, 12)
        Me.Label18.TabIndex = 131
        Me.Label18.Text = "전 화 :"
        '
        'lbl추정불량원인업체팩스
        '
        Me.lbl추정불량원인업체팩스.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl추정불량원인업체팩스.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl추정불량원인업체팩스.Location = New System.Drawing.Point(419, 355)
        Me.lbl추정불량원인업체팩스.Name = "lbl추정불량원인업체팩스"
        Me.lbl추정불량원인업체팩스.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.lbl추정불량원인업체팩스.Size = New System.Drawing.Size(236, 24)
        Me.lbl추정불량원인업체팩스.TabIndex = 130
        Me.lbl추정불량원인업체팩스.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl추정불량원인업체전화
        '
        Me.lbl추정불량원인업체전화.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl추정불량원인업체전화.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl추정불량원인업체전화.Location = New System.Drawing.Point(119, 355)
        Me.lbl추정불량원인업체전화.Name = "lbl추정불량원인업체전화"
        Me.lbl추정불량원인업체전화.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.lbl추정불량원인업체전화.Size = New System.Drawing.Size(236, 24)
        Me.lbl추정불량원인업체전화.TabIndex = 129
        Me.lbl추정불량원인업체전화.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(339, 336)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(79, 12)
        Me.Label13.TabIndex = 128
        Me.Label13.Text = "(등록 매입처)"
        '
        'txt추정불량원인업체
        '
        Me.txt추정불량원인업체.BackColor = System.Drawing.SystemColors.Window
        Me.txt추정불량원인업체.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt추정불량원인업체.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt추정불량원인업체.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt추정불량원인업체.Location = New System.Drawing.Point(119, 330)
        Me.txt추정불량원인업체.Margin = New System.Windows.Forms.Padding(0)
        Me.txt추정불량원인업체.MaxLength = 50
        Me.txt추정불량원인업체.Name = "txt추정불량원인업체"
        Me.txt추정불량원인업체.Size = New System.Drawing.Size(216, 24)
        Me.txt추정불량원인업체.TabIndex = 14
        Me.txt추정불량원인업체.WordWrap = False
        '
        'lbl납품일자지정
        '
        Me.lbl납품일자지정.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl납품일자지정.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl납품일자지정.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl납품일자지정.ForeColor = System.Drawing.Color.Black
        Me.lbl납품일자지정.Location = New System.Drawing.Point(306, 224)
        Me.lbl납품일자지정.Name = "lbl납품일자지정"
        Me.lbl납품일자지정.Size = New System.Drawing.Size(181, 24)
        Me.lbl납품일자지정.TabIndex = 127
        Me.lbl납품일자지정.Text = "납품일 지정/취소 (F12)"
        Me.lbl납품일자지정.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl추정불량원인업체코드담당자
        '
        Me.lbl추정불량원인업체코드담당자.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl추정불량원인업체코드담당자.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl추정불량원인업체코드담당자.Location = New System.Drawing.Point(475, 329)
        Me.lbl추정불량원인업체코드담당자.Name = "lbl추정불량원인업체코드담당자"
        Me.lbl추정불량원인업체코드담당자.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.lbl추정불량원인업체코드담당자.Size = New System.Drawing.Size(305, 24)
        Me.lbl추정불량원인업체코드담당자.TabIndex = 111
        Me.lbl추정불량원인업체코드담당자.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt접수비고
        '
        Me.txt접수비고.BackColor = System.Drawing.SystemColors.Window
        Me.txt접수비고.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt접수비고.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt접수비고.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt접수비고.Location = New System.Drawing.Point(119, 380)
        Me.txt접수비고.Margin = New System.Windows.Forms.Padding(0)
        Me.txt접수비고.MaxLength = 100
        Me.txt접수비고.Name = "txt접수비고"
        Me.txt접수비고.Size = New System.Drawing.Size(661, 24)
        Me.txt접수비고.TabIndex = 16
        Me.txt접수비고.WordWrap = False
        '
        'txt출고처명
        '
        Me.txt출고처명.BackColor = System.Drawing.SystemColors.Window
        Me.txt출고처명.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt출고처명.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt출고처명.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt출고처명.Location = New System.Drawing.Point(726, 120)
        Me.txt출고처명.Margin = New System.Windows.Forms.Padding(0)
        Me.txt출고처명.MaxLength = 100
        Me.txt출고처명.Name = "txt출고처명"
        Me.txt출고처명.Size = New System.Drawing.Size(71, 24)
        Me.txt출고처명.TabIndex = 2
        Me.txt출고처명.Visible = False
        Me.txt출고처명.WordWrap = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(52, 386)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(65, 12)
        Me.Label29.TabIndex = 109
        Me.Label29.Text = "접수 비고 :"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(8, 336)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(109, 12)
        Me.Label28.TabIndex = 107
        Me.Label28.Text = "추정불량원인업체 :"
        '
        'txt현장담당자연락처
        '
        Me.txt현장담당자연락처.BackColor = System.Drawing.SystemColors.Window
        Me.txt현장담당자연락처.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt현장담당자연락처.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt현장담당자연락처.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt현장담당자연락처.Location = New System.Drawing.Point(475, 276)
        Me.txt현장담당자연락처.Margin = New System.Windows.Forms.Padding(0)
        Me.txt현장담당자연락처.MaxLength = 50
        Me.txt현장담당자연락처.Name = "txt현장담당자연락처"
        Me.txt현장담당자연락처.Size = New System.Drawing.Size(305, 24)
        Me.txt현장담당자연락처.TabIndex = 12
        Me.txt현장담당자연락처.WordWrap = False
        '
        'txt현장주소
        '
        Me.txt현장주소.BackColor = System.Drawing.SystemColors.Window
        Me.txt현장주소.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt현장주소.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt현장주소.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt현장주소.Location = New System.Drawing.Point(119, 303)
        Me.txt현장주소.Margin = New System.Windows.Forms.Padding(0)
        Me.txt현장주소.MaxLength = 100
        Me.txt현장주소.Name = "txt현장주소"
        Me.txt현장주소.Size = New System.Drawing.Size(661, 24)
        Me.txt현장주소.TabIndex = 13
        Me.txt현장주소.WordWrap = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(52, 309)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(65, 12)
        Me.Label26.TabIndex = 104
        Me.Label26.Text = "현장 주소 :"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(405, 282)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(65, 12)
        Me.Label27.TabIndex = 103
        Me.Label27.Text = "연  락  처 :"
        '
        'txt납품수량
        '
        Me.txt납품수량.AutoSize = False
        Me.txt납품수량.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt납품수량.CustomFormat = "#,###,###,##0"
        Me.txt납품수량.DataType = GetType(Integer)
        Me.txt납품수량.DateTimeInput = False
        Me.txt납품수량.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.txt납품수량.DisplayFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt납품수량.DisplayFormat.NullText = "0"
        Me.txt납품수량.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.txt납품수량.EditFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt납품수량.EditFormat.NullText = "0"
        Me.txt납품수량.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt납품수량.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.txt납품수량.Location = New System.Drawing.Point(119, 252)
        Me.txt납품수량.MaxLength = 13
        Me.txt납품수량.Name = "txt납품수량"
        Me.txt납품수량.NullText = "0"
        Me.txt납품수량.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txt납품수량.Size = New System.Drawing.Size(139, 21)
        Me.txt납품수량.TabIndex = 9
        Me.txt납품수량.Tag = Nothing
        Me.txt납품수량.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt납품수량.Value = 0
        Me.txt납품수량.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt납품수량.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.txt납품수량.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(52, 256)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(65, 12)
        Me.Label24.TabIndex = 102
        Me.Label24.Text = "납품 수량 :"
        '
        'txt접수불량수량
        '
        Me.txt접수불량수량.AutoSize = False
        Me.txt접수불량수량.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt접수불량수량.CustomFormat = "#,###,###,##0"
        Me.txt접수불량수량.DataType = GetType(Integer)
        Me.txt접수불량수량.DateTimeInput = False
        Me.txt접수불량수량.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.txt접수불량수량.DisplayFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt접수불량수량.DisplayFormat.NullText = "0"
        Me.txt접수불량수량.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.txt접수불량수량.EditFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt접수불량수량.EditFormat.NullText = "0"
        Me.txt접수불량수량.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt접수불량수량.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.txt접수불량수량.Location = New System.Drawing.Point(475, 252)
        Me.txt접수불량수량.MaxLength = 13
        Me.txt접수불량수량.Name = "txt접수불량수량"
        Me.txt접수불량수량.NullText = "0"
        Me.txt접수불량수량.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txt접수불량수량.Size = New System.Drawing.Size(139, 21)
        Me.txt접수불량수량.TabIndex = 10
        Me.txt접수불량수량.Tag = Nothing
        Me.txt접수불량수량.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt접수불량수량.Value = 0
        Me.txt접수불량수량.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt접수불량수량.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.txt접수불량수량.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(377, 256)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(93, 12)
        Me.Label25.TabIndex = 100
        Me.Label25.Text = "접수 불량 수량 :"
        '
        'dt납품일자
        '
        Me.dt납품일자.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.dt납품일자.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dt납품일자.Location = New System.Drawing.Point(119, 224)
        Me.dt납품일자.Name = "dt납품일자"
        Me.dt납품일자.Size = New System.Drawing.Size(181, 24)
        Me.dt납품일자.TabIndex = 8
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(52, 230)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(65, 12)
        Me.Label23.TabIndex = 96
        Me.Label23.Text = "납품 일자 :"
        '
        'txt접수불량기타
        '
        Me.txt접수불량기타.BackColor = System.Drawing.SystemColors.Window
        Me.txt접수불량기타.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt접수불량기타.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt접수불량기타.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt접수불량기타.Location = New System.Drawing.Point(119, 197)
        Me.txt접수불량기타.Margin = New System.Windows.Forms.Padding(0)
        Me.txt접수불량기타.MaxLength = 100
        Me.txt접수불량기타.Name = "txt접수불량기타"
        Me.txt접수불량기타.Size = New System.Drawing.Size(529, 24)
        Me.txt접수불량기타.TabIndex = 7
        Me.txt접수불량기타.WordWrap = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(8, 203)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(109, 12)
        Me.Label22.TabIndex = 93
        Me.Label22.Text = "접수불량유형기타 :"
        '
        'cb접수불량유형
        '
        Me.cb접수불량유형.DataSource = Me.QCAS접수불량유형BindingSource
        Me.cb접수불량유형.DisplayMember = "불량유형"
        Me.cb접수불량유형.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb접수불량유형.FormattingEnabled = True
        Me.cb접수불량유형.Location = New System.Drawing.Point(119, 173)
        Me.cb접수불량유형.Name = "cb접수불량유형"
        Me.cb접수불량유형.Size = New System.Drawing.Size(216, 20)
        Me.cb접수불량유형.TabIndex = 6
        Me.cb접수불량유형.ValueMember = "불량유형"
        '
        'QCAS접수불량유형BindingSource
        '
        Me.QCAS접수불량유형BindingSource.DataMember = "QCAS_불량유형"
        Me.QCAS접수불량유형BindingSource.DataSource = Me.VELTAFEN21DBDataSet
        '
        'txt품명
        '
        Me.txt품명.BackColor = System.Drawing.SystemColors.Window
        Me.txt품명.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt품명.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt품명.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt품명.Location = New System.Drawing.Point(119, 146)
        Me.txt품명.Margin = New System.Windows.Forms.Padding(0)
        Me.txt품명.MaxLength = 50
        Me.txt품명.Name = "txt품명"
        Me.txt품명.Size = New System.Drawing.Size(661, 24)
        Me.txt품명.TabIndex = 5
        Me.txt품명.WordWrap = False
        '
        'lbl품목코드
        '
        Me.lbl품목코드.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lbl품목코드.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl품목코드.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl품목코드.Location = New System.Drawing.Point(119, 122)
        Me.lbl품목코드.Name = "lbl품목코드"
        Me.lbl품목코드.Size = New System.Drawing.Size(183, 21)
        Me.lbl품목코드.TabIndex = 4
        Me.lbl품목코드.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt현장담당자
        '
        Me.txt현장담당자.BackColor = System.Drawing.SystemColors.Window
        Me.txt현장담당자.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt현장담당자.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt현장담당자.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt현장담당자.Location = New System.Drawing.Point(119, 276)
        Me.txt현장담당자.Margin = New System.Windows.Forms.Padding(0)
        Me.txt현장담당자.MaxLength = 50
        Me.txt현장담당자.Name = "txt현장담당자"
        Me.txt현장담당자.Size = New System.Drawing.Size(261, 24)
        Me.txt현장담당자.TabIndex = 11
        Me.txt현장담당자.WordWrap = False
        '
        'lbl담당
        '
        Me.lbl담당.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lbl담당.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl담당.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl담당.Location = New System.Drawing.Point(519, 15)
        Me.lbl담당.Name = "lbl담당"
        Me.lbl담당.Size = New System.Drawing.Size(129, 21)
        Me.lbl담당.TabIndex = 86
        Me.lbl담당.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(452, 19)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(65, 12)
        Me.Label19.TabIndex = 87
        Me.Label19.Text = "담       당 :"
        '
        'lbl접수직원
        '
        Me.lbl접수직원.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lbl접수직원.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl접수직원.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl접수직원.Location = New System.Drawing.Point(298, 15)
        Me.lbl접수직원.Name = "lbl접수직원"
        Me.lbl접수직원.Size = New System.Drawing.Size(144, 21)
        Me.lbl접수직원.TabIndex = 84
        Me.lbl접수직원.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(236, 19)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(61, 12)
        Me.Label17.TabIndex = 85
        Me.Label17.Text = "접수직원 :"
        '
        'txt매출처전화
        '
        Me.txt매출처전화.BackColor = System.Drawing.SystemColors.Window
        Me.txt매출처전화.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매출처전화.Enabled = False
        Me.txt매출처전화.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt매출처전화.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt매출처전화.Location = New System.Drawing.Point(519, 66)
        Me.txt매출처전화.Margin = New System.Windows.Forms.Padding(0)
        Me.txt매출처전화.MaxLength = 50
        Me.txt매출처전화.Name = "txt매출처전화"
        Me.txt매출처전화.Size = New System.Drawing.Size(261, 24)
        Me.txt매출처전화.TabIndex = 2
        Me.txt매출처전화.WordWrap = False
        '
        'txt매출처주소
        '
        Me.txt매출처주소.BackColor = System.Drawing.SystemColors.Window
        Me.txt매출처주소.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매출처주소.Enabled = False
        Me.txt매출처주소.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt매출처주소.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt매출처주소.Location = New System.Drawing.Point(119, 94)
        Me.txt매출처주소.Margin = New System.Windows.Forms.Padding(0)
        Me.txt매출처주소.MaxLength = 50
        Me.txt매출처주소.Name = "txt매출처주소"
        Me.txt매출처주소.Size = New System.Drawing.Size(661, 24)
        Me.txt매출처주소.TabIndex = 3
        Me.txt매출처주소.WordWrap = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(52, 152)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 12)
        Me.Label14.TabIndex = 79
        Me.Label14.Text = "품       명 :"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(32, 177)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(85, 12)
        Me.Label15.TabIndex = 78
        Me.Label15.Text = "접수불량유형 :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(52, 126)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 12)
        Me.Label8.TabIndex = 77
        Me.Label8.Text = "품목 코드 :"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(40, 282)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 12)
        Me.Label9.TabIndex = 76
        Me.Label9.Text = "현장 담당자 :"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(52, 100)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(65, 12)
        Me.Label10.TabIndex = 75
        Me.Label10.Text = "주       소 :"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(452, 72)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 12)
        Me.Label11.TabIndex = 74
        Me.Label11.Text = "전       화 :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(721, 108)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 71
        Me.Label5.Text = "출  고  처 :"
        Me.Label5.Visible = False
        '
        'txt매출거래처명
        '
        Me.txt매출거래처명.BackColor = System.Drawing.SystemColors.Window
        Me.txt매출거래처명.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매출거래처명.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt매출거래처명.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt매출거래처명.Location = New System.Drawing.Point(119, 66)
        Me.txt매출거래처명.Margin = New System.Windows.Forms.Padding(0)
        Me.txt매출거래처명.MaxLength = 50
        Me.txt매출거래처명.Name = "txt매출거래처명"
        Me.txt매출거래처명.Size = New System.Drawing.Size(215, 24)
        Me.txt매출거래처명.TabIndex = 1
        Me.txt매출거래처명.WordWrap = False
        '
        'lbl전표번호
        '
        Me.lbl전표번호.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lbl전표번호.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl전표번호.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl전표번호.Location = New System.Drawing.Point(119, 15)
        Me.lbl전표번호.Name = "lbl전표번호"
        Me.lbl전표번호.Size = New System.Drawing.Size(104, 21)
        Me.lbl전표번호.TabIndex = 59
        Me.lbl전표번호.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl매출처코드
        '
        Me.lbl매출처코드.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl매출처코드.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl매출처코드.Location = New System.Drawing.Point(338, 66)
        Me.lbl매출처코드.Name = "lbl매출처코드"
        Me.lbl매출처코드.Size = New System.Drawing.Size(55, 24)
        Me.lbl매출처코드.TabIndex = 64
        Me.lbl매출처코드.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl매출처코드.Visible = False
        '
        'dt접수일시
        '
        Me.dt접수일시.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.dt접수일시.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dt접수일시.Location = New System.Drawing.Point(119, 39)
        Me.dt접수일시.Name = "dt접수일시"
        Me.dt접수일시.Size = New System.Drawing.Size(181, 24)
        Me.dt접수일시.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(52, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 63
        Me.Label3.Text = "매  출  처 :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(52, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 62
        Me.Label2.Text = "전표 번호 :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(52, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 61
        Me.Label1.Text = "접수 일자 :"
        '
        'lbl출고처코드
        '
        Me.lbl출고처코드.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl출고처코드.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl출고처코드.Location = New System.Drawing.Point(731, 155)
        Me.lbl출고처코드.Name = "lbl출고처코드"
        Me.lbl출고처코드.Size = New System.Drawing.Size(55, 24)
        Me.lbl출고처코드.TabIndex = 72
        Me.lbl출고처코드.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl출고처코드.Visible = False
        '
        'lbl납품일자
        '
        Me.lbl납품일자.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl납품일자.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl납품일자.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl납품일자.ForeColor = System.Drawing.Color.Red
        Me.lbl납품일자.Location = New System.Drawing.Point(119, 224)
        Me.lbl납품일자.Name = "lbl납품일자"
        Me.lbl납품일자.Size = New System.Drawing.Size(181, 24)
        Me.lbl납품일자.TabIndex = 126
        Me.lbl납품일자.Text = "미 확 인"
        Me.lbl납품일자.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '월간처리완료QCTableAdapter
        '
        Me.월간처리완료QCTableAdapter.ClearBeforeFill = True
        '
        '미처리QCTableAdapter
        '
        Me.미처리QCTableAdapter.ClearBeforeFill = True
        '
        'QCAS_불량유형TableAdapter
        '
        Me.QCAS_불량유형TableAdapter.ClearBeforeFill = True
        '
        'QCAS_처리방법TableAdapter
        '
        Me.QCAS_처리방법TableAdapter.ClearBeforeFill = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.fGridCompleteList)
        Me.GroupBox5.Controls.Add(Me.Panel2)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox5.Location = New System.Drawing.Point(807, 216)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(5)
        Me.GroupBox5.Size = New System.Drawing.Size(800, 745)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "A/S 처리 완료 리스트 ,  A/S 처리 취소 리스트"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.GroupBox6)
        Me.Panel2.Controls.Add(Me.btn현재월)
        Me.Panel2.Controls.Add(Me.btnXls_Complete)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.cbResultMonth)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.udResultYear)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(5, 19)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(790, 53)
        Me.Panel2.TabIndex = 2
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.rbt처리일기준)
        Me.GroupBox6.Controls.Add(Me.rbt접수일기준)
        Me.GroupBox6.Location = New System.Drawing.Point(379, 2)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(200, 39)
        Me.GroupBox6.TabIndex = 14
        Me.GroupBox6.TabStop = False
        '
        'rbt처리일기준
        '
        Me.rbt처리일기준.AutoSize = True
        Me.rbt처리일기준.Checked = True
        Me.rbt처리일기준.Location = New System.Drawing.Point(17, 15)
        Me.rbt처리일기준.Name = "rbt처리일기준"
        Me.rbt처리일기준.Size = New System.Drawing.Size(83, 16)
        Me.rbt처리일기준.TabIndex = 1
        Me.rbt처리일기준.TabStop = True
        Me.rbt처리일기준.Text = "처리일기준"
        Me.rbt처리일기준.UseVisualStyleBackColor = True
        '
        'rbt접수일기준
        '
        Me.rbt접수일기준.AutoSize = True
        Me.rbt접수일기준.Location = New System.Drawing.Point(106, 15)
        Me.rbt접수일기준.Name = "rbt접수일기준"
        Me.rbt접수일기준.Size = New System.Drawing.Size(83, 16)
        Me.rbt접수일기준.TabIndex = 0
        Me.rbt접수일기준.Text = "접수일기준"
        Me.rbt접수일기준.UseVisualStyleBackColor = True
        '
        'btn현재월
        '
        Me.btn현재월.Location = New System.Drawing.Point(289, 8)
        Me.btn현재월.Name = "btn현재월"
        Me.btn현재월.Size = New System.Drawing.Size(64, 33)
        Me.btn현재월.TabIndex = 13
        Me.btn현재월.TabStop = False
        Me.btn현재월.Text = "현재월"
        Me.btn현재월.UseVisualStyleBackColor = True
        '
        'btnXls_Complete
        '
        Me.btnXls_Complete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnXls_Complete.Location = New System.Drawing.Point(695, 4)
        Me.btnXls_Complete.Name = "btnXls_Complete"
        Me.btnXls_Complete.Size = New System.Drawing.Size(90, 42)
        Me.btnXls_Complete.TabIndex = 12
        Me.btnXls_Complete.TabStop = False
        Me.btnXls_Complete.Text = "내보내기"
        Me.btnXls_Complete.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(246, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "월"
        '
        'cbResultMonth
        '
        Me.cbResultMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbResultMonth.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cbResultMonth.FormattingEnabled = True
        Me.cbResultMonth.Location = New System.Drawing.Point(173, 12)
        Me.cbResultMonth.Name = "cbResultMonth"
        Me.cbResultMonth.Size = New System.Drawing.Size(68, 24)
        Me.cbResultMonth.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(149, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 12)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "년"
        Me.Label6.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 12)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "집계년도 :"
        '
        'udResultYear
        '
        Me.udResultYear.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.udResultYear.Location = New System.Drawing.Point(78, 11)
        Me.udResultYear.Maximum = New Decimal(New Integer() {2099, 0, 0, 0})
        Me.udResultYear.Minimum = New Decimal(New Integer() {1900, 0, 0, 0})
        Me.udResultYear.Name = "udResultYear"
        Me.udResultYear.Size = New System.Drawing.Size(71, 26)
        Me.udResultYear.TabIndex = 7
        Me.udResultYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.udResultYear.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'fGridCompleteList
        '
        Me.fGridCompleteList.AllowEditing = False
        Me.fGridCompleteList.AllowFiltering = True
        Me.fGridCompleteList.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fGridCompleteList.ColumnInfo = resources.GetString("fGridCompleteList.ColumnInfo")
        Me.fGridCompleteList.DataSource = Me.월간처리완료QCBindingSource
        Me.fGridCompleteList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fGridCompleteList.ExtendLastCol = True
        Me.fGridCompleteList.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Heavy
        Me.fGridCompleteList.Font = New System.Drawing.Font("굴림", 10.0!)
        Me.fGridCompleteList.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.fGridCompleteList.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fGridCompleteList.Location = New System.Drawing.Point(5, 72)
        Me.fGridCompleteList.Name = "fGridCompleteList"
        Me.fGridCompleteList.Rows.Count = 1
        Me.fGridCompleteList.Rows.DefaultSize = 22
        Me.fGridCompleteList.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.RowRange
        Me.fGridCompleteList.Size = New System.Drawing.Size(790, 668)
        Me.fGridCompleteList.StyleInfo = resources.GetString("fGridCompleteList.StyleInfo")
        Me.fGridCompleteList.TabIndex = 3
        Me.fGridCompleteList.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Silver
        '
        'fmSlipQcAs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(1612, 961)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.gbList)
        Me.KeyPreview = True
        Me.Name = "fmSlipQcAs"
        Me.Padding = New System.Windows.Forms.Padding(5, 5, 5, 0)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "A/S 입력"
        Me.gbList.ResumeLayout(False)
        CType(Me.fGridNotCompleteList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.미처리QCBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VELTAFEN21DBDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.월간처리완료QCBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.txt처리비용, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt처리불량수량, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QCAS처리불량유형BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QCAS처리방법BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.txt납품수량, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt접수불량수량, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QCAS접수불량유형BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.udResultYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fGridCompleteList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
