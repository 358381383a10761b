Partial Class fmInfoGds
    Inherits System.Windows.Forms.Form

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmInfoGds))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnExport = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnImport = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.grpCliDefaultInfo = New System.Windows.Forms.GroupBox
        Me.txt특징 = New C1.Win.C1Input.C1TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txt인증메모 = New C1.Win.C1Input.C1TextBox
        Me.txt연색성 = New C1.Win.C1Input.C1TextBox
        Me.txt역률 = New C1.Win.C1Input.C1TextBox
        Me.txt색온도 = New C1.Win.C1Input.C1TextBox
        Me.txt정격광속도 = New C1.Win.C1Input.C1TextBox
        Me.txt정격입력전류 = New C1.Win.C1Input.C1TextBox
        Me.txt광효율 = New C1.Win.C1Input.C1TextBox
        Me.txtKS고효율인증번호 = New C1.Win.C1Input.C1TextBox
        Me.txt인증정보 = New C1.Win.C1Input.C1TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.cbo구분3 = New System.Windows.Forms.ComboBox
        Me.구분3목록BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.VELTAFEN21DBDataSet = New AlteVel.VELTAFEN21DBDataSet
        Me.lbl구분3추가 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.cbo구분2 = New System.Windows.Forms.ComboBox
        Me.구분2목록BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.lbl구분2추가 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.cbo구분1 = New System.Windows.Forms.ComboBox
        Me.구분1목록BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.lbl구분1추가 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblCopyInfo = New System.Windows.Forms.Label
        Me.txt직전작업코드 = New C1.Win.C1Input.C1TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lbl품목코드 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cbo계정 = New System.Windows.Forms.ComboBox
        Me.계정목록BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.lbl계정추가 = New System.Windows.Forms.Label
        Me.cbo아이템 = New System.Windows.Forms.ComboBox
        Me.아이템목록BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.cbo그룹 = New System.Windows.Forms.ComboBox
        Me.그룹목록BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.txt포장수량 = New C1.Win.C1Input.C1TextBox
        Me.chk단종여부 = New System.Windows.Forms.CheckBox
        Me.chk재고유무 = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtPP = New C1.Win.C1Input.C1TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtUP = New C1.Win.C1Input.C1TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.lbl아이템추가 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txt단위 = New C1.Win.C1Input.C1TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lbl그룹추가 = New System.Windows.Forms.Label
        Me.lblEditType = New System.Windows.Forms.Label
        Me.txt품명 = New C1.Win.C1Input.C1TextBox
        Me.txt품목코드 = New C1.Win.C1Input.C1TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblGdsType = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.품목코드BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.품목코드TableAdapter = New AlteVel.VELTAFEN21DBDataSetTableAdapters.품목코드TableAdapter
        Me.그룹목록TableAdapter = New AlteVel.VELTAFEN21DBDataSetTableAdapters.그룹목록TableAdapter
        Me.아이템목록TableAdapter = New AlteVel.VELTAFEN21DBDataSetTableAdapters.아이템목록TableAdapter
        Me.계정목록TableAdapter = New AlteVel.VELTAFEN21DBDataSetTableAdapters.계정목록TableAdapter
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.txtFindKey = New System.Windows.Forms.TextBox
        Me.fGrid = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.구분1목록TableAdapter = New AlteVel.VELTAFEN21DBDataSetTableAdapters.구분1목록TableAdapter
        Me.구분2목록TableAdapter = New AlteVel.VELTAFEN21DBDataSetTableAdapters.구분2목록TableAdapter
        Me.구분3목록TableAdapter = New AlteVel.VELTAFEN21DBDataSetTableAdapters.구분3목록TableAdapter
        Me.Panel1.SuspendLayout()
        Me.grpCliDefaultInfo.SuspendLayout()
        CType(Me.txt특징, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.txt인증메모, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt연색성, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt역률, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt색온도, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt정격광속도, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt정격입력전류, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt광효율, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKS고효율인증번호, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt인증정보, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.구분3목록BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VELTAFEN21DBDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.구분2목록BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.구분1목록BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt직전작업코드, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.계정목록BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.아이템목록BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.그룹목록BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt포장수량, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt단위, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt품명, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt품목코드, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.품목코드BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnExport)
        Me.Panel1.Controls.Add(Me.btnExit)
        Me.Panel1.Controls.Add(Me.btnImport)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnNew)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 676)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1294, 47)
        Me.Panel1.TabIndex = 1
        '
        'btnExport
        '
        Me.btnExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExport.Location = New System.Drawing.Point(580, 9)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(105, 28)
        Me.btnExport.TabIndex = 3
        Me.btnExport.Text = "내보내기"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(1101, 7)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(103, 32)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "닫기(Esc)"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnImport
        '
        Me.btnImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnImport.Location = New System.Drawing.Point(469, 9)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(105, 28)
        Me.btnImport.TabIndex = 2
        Me.btnImport.Text = "가져오기"
        Me.btnImport.UseVisualStyleBackColor = True
        Me.btnImport.Visible = False
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(257, 9)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(106, 28)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "저장(F5)"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNew.Location = New System.Drawing.Point(75, 9)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(106, 28)
        Me.btnNew.TabIndex = 1
        Me.btnNew.Text = "새로작성(F3)"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'grpCliDefaultInfo
        '
        Me.grpCliDefaultInfo.Controls.Add(Me.txt특징)
        Me.grpCliDefaultInfo.Controls.Add(Me.Label29)
        Me.grpCliDefaultInfo.Controls.Add(Me.GroupBox1)
        Me.grpCliDefaultInfo.Controls.Add(Me.cbo구분3)
        Me.grpCliDefaultInfo.Controls.Add(Me.lbl구분3추가)
        Me.grpCliDefaultInfo.Controls.Add(Me.Label19)
        Me.grpCliDefaultInfo.Controls.Add(Me.cbo구분2)
        Me.grpCliDefaultInfo.Controls.Add(Me.lbl구분2추가)
        Me.grpCliDefaultInfo.Controls.Add(Me.Label16)
        Me.grpCliDefaultInfo.Controls.Add(Me.cbo구분1)
        Me.grpCliDefaultInfo.Controls.Add(Me.lbl구분1추가)
        Me.grpCliDefaultInfo.Controls.Add(Me.Label14)
        Me.grpCliDefaultInfo.Controls.Add(Me.lblCopyInfo)
        Me.grpCliDefaultInfo.Controls.Add(Me.txt직전작업코드)
        Me.grpCliDefaultInfo.Controls.Add(Me.Label12)
        Me.grpCliDefaultInfo.Controls.Add(Me.Label5)
        Me.grpCliDefaultInfo.Controls.Add(Me.lbl품목코드)
        Me.grpCliDefaultInfo.Controls.Add(Me.Label7)
        Me.grpCliDefaultInfo.Controls.Add(Me.cbo계정)
        Me.grpCliDefaultInfo.Controls.Add(Me.lbl계정추가)
        Me.grpCliDefaultInfo.Controls.Add(Me.cbo아이템)
        Me.grpCliDefaultInfo.Controls.Add(Me.cbo그룹)
        Me.grpCliDefaultInfo.Controls.Add(Me.txt포장수량)
        Me.grpCliDefaultInfo.Controls.Add(Me.chk단종여부)
        Me.grpCliDefaultInfo.Controls.Add(Me.chk재고유무)
        Me.grpCliDefaultInfo.Controls.Add(Me.Label11)
        Me.grpCliDefaultInfo.Controls.Add(Me.txtPP)
        Me.grpCliDefaultInfo.Controls.Add(Me.Label9)
        Me.grpCliDefaultInfo.Controls.Add(Me.txtUP)
        Me.grpCliDefaultInfo.Controls.Add(Me.Label21)
        Me.grpCliDefaultInfo.Controls.Add(Me.Label22)
        Me.grpCliDefaultInfo.Controls.Add(Me.Label23)
        Me.grpCliDefaultInfo.Controls.Add(Me.lbl아이템추가)
        Me.grpCliDefaultInfo.Controls.Add(Me.Label6)
        Me.grpCliDefaultInfo.Controls.Add(Me.txt단위)
        Me.grpCliDefaultInfo.Controls.Add(Me.Label4)
        Me.grpCliDefaultInfo.Controls.Add(Me.lbl그룹추가)
        Me.grpCliDefaultInfo.Controls.Add(Me.lblEditType)
        Me.grpCliDefaultInfo.Controls.Add(Me.txt품명)
        Me.grpCliDefaultInfo.Controls.Add(Me.txt품목코드)
        Me.grpCliDefaultInfo.Controls.Add(Me.Label10)
        Me.grpCliDefaultInfo.Controls.Add(Me.Label1)
        Me.grpCliDefaultInfo.Controls.Add(Me.Label18)
        Me.grpCliDefaultInfo.Controls.Add(Me.Label8)
        Me.grpCliDefaultInfo.Controls.Add(Me.Label3)
        Me.grpCliDefaultInfo.Controls.Add(Me.lblGdsType)
        Me.grpCliDefaultInfo.Controls.Add(Me.Label2)
        Me.grpCliDefaultInfo.Dock = System.Windows.Forms.DockStyle.Left
        Me.grpCliDefaultInfo.Location = New System.Drawing.Point(0, 0)
        Me.grpCliDefaultInfo.Name = "grpCliDefaultInfo"
        Me.grpCliDefaultInfo.Size = New System.Drawing.Size(574, 676)
        Me.grpCliDefaultInfo.TabIndex = 0
        Me.grpCliDefaultInfo.TabStop = False
        '
        'txt특징
        '
        Me.txt특징.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt특징.AutoSize = False
        Me.txt특징.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt특징.DateTimeInput = False
        Me.txt특징.DisplayFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt특징.EditFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt특징.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt특징.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt특징.Location = New System.Drawing.Point(87, 137)
        Me.txt특징.MaxLength = 50
        Me.txt특징.Name = "txt특징"
        Me.txt특징.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txt특징.Size = New System.Drawing.Size(481, 21)
        Me.txt특징.TabIndex = 2
        Me.txt특징.Tag = Nothing
        Me.txt특징.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt특징.VisualStyle = CType(5, C1.Win.C1Input.VisualStyle)
        Me.txt특징.VisualStyleBaseStyle = CType(5, C1.Win.C1Input.VisualStyle)
        Me.txt특징.WordWrap = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label29.Location = New System.Drawing.Point(35, 141)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(46, 12)
        Me.Label29.TabIndex = 127
        Me.Label29.Text = "특 징 :"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txt인증메모)
        Me.GroupBox1.Controls.Add(Me.txt연색성)
        Me.GroupBox1.Controls.Add(Me.txt역률)
        Me.GroupBox1.Controls.Add(Me.txt색온도)
        Me.GroupBox1.Controls.Add(Me.txt정격광속도)
        Me.GroupBox1.Controls.Add(Me.txt정격입력전류)
        Me.GroupBox1.Controls.Add(Me.txt광효율)
        Me.GroupBox1.Controls.Add(Me.txtKS고효율인증번호)
        Me.GroupBox1.Controls.Add(Me.txt인증정보)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Location = New System.Drawing.Point(22, 474)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(522, 172)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "인 증 정 보 내 역"
        '
        'txt인증메모
        '
        Me.txt인증메모.AutoSize = False
        Me.txt인증메모.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt인증메모.DateTimeInput = False
        Me.txt인증메모.DisplayFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt인증메모.EditFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt인증메모.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt인증메모.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt인증메모.Location = New System.Drawing.Point(98, 143)
        Me.txt인증메모.MaxLength = 50
        Me.txt인증메모.Name = "txt인증메모"
        Me.txt인증메모.NullText = """"""
        Me.txt인증메모.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txt인증메모.Size = New System.Drawing.Size(399, 21)
        Me.txt인증메모.TabIndex = 8
        Me.txt인증메모.Tag = Nothing
        Me.txt인증메모.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt인증메모.VisualStyle = CType(5, C1.Win.C1Input.VisualStyle)
        Me.txt인증메모.VisualStyleBaseStyle = CType(5, C1.Win.C1Input.VisualStyle)
        Me.txt인증메모.WordWrap = False
        '
        'txt연색성
        '
        Me.txt연색성.AutoSize = False
        Me.txt연색성.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt연색성.DateTimeInput = False
        Me.txt연색성.DisplayFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt연색성.EditFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt연색성.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt연색성.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt연색성.Location = New System.Drawing.Point(364, 111)
        Me.txt연색성.MaxLength = 50
        Me.txt연색성.Name = "txt연색성"
        Me.txt연색성.NullText = """"""
        Me.txt연색성.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txt연색성.Size = New System.Drawing.Size(133, 21)
        Me.txt연색성.TabIndex = 7
        Me.txt연색성.Tag = Nothing
        Me.txt연색성.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt연색성.VisualStyle = CType(5, C1.Win.C1Input.VisualStyle)
        Me.txt연색성.VisualStyleBaseStyle = CType(5, C1.Win.C1Input.VisualStyle)
        Me.txt연색성.WordWrap = False
        '
        'txt역률
        '
        Me.txt역률.AutoSize = False
        Me.txt역률.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt역률.DateTimeInput = False
        Me.txt역률.DisplayFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt역률.EditFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt역률.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt역률.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt역률.Location = New System.Drawing.Point(98, 111)
        Me.txt역률.MaxLength = 50
        Me.txt역률.Name = "txt역률"
        Me.txt역률.NullText = """"""
        Me.txt역률.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txt역률.Size = New System.Drawing.Size(133, 21)
        Me.txt역률.TabIndex = 6
        Me.txt역률.Tag = Nothing
        Me.txt역률.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt역률.VisualStyle = CType(5, C1.Win.C1Input.VisualStyle)
        Me.txt역률.VisualStyleBaseStyle = CType(5, C1.Win.C1Input.VisualStyle)
        Me.txt역률.WordWrap = False
        '
        'txt색온도
        '
        Me.txt색온도.AutoSize = False
        Me.txt색온도.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt색온도.DateTimeInput = False
        Me.txt색온도.DisplayFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt색온도.EditFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt색온도.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt색온도.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt색온도.Location = New System.Drawing.Point(364, 81)
        Me.txt색온도.MaxLength = 50
        Me.txt색온도.Name = "txt색온도"
        Me.txt색온도.NullText = """"""
        Me.txt색온도.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txt색온도.Size = New System.Drawing.Size(133, 21)
        Me.txt색온도.TabIndex = 5
        Me.txt색온도.Tag = Nothing
        Me.txt색온도.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt색온도.VisualStyle = CType(5, C1.Win.C1Input.VisualStyle)
        Me.txt색온도.VisualStyleBaseStyle = CType(5, C1.Win.C1Input.VisualStyle)
        Me.txt색온도.WordWrap = False
        '
        'txt정격광속도
        '
        Me.txt정격광속도.AutoSize = False
        Me.txt정격광속도.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt정격광속도.DateTimeInput = False
        Me.txt정격광속도.DisplayFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt정격광속도.EditFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt정격광속도.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt정격광속도.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt정격광속도.Location = New System.Drawing.Point(98, 81)
        Me.txt정격광속도.MaxLength = 50
        Me.txt정격광속도.Name = "txt정격광속도"
        Me.txt정격광속도.NullText = """"""
        Me.txt정격광속도.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txt정격광속도.Size = New System.Drawing.Size(133, 21)
        Me.txt정격광속도.TabIndex = 4
        Me.txt정격광속도.Tag = Nothing
        Me.txt정격광속도.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt정격광속도.VisualStyle = CType(5, C1.Win.C1Input.VisualStyle)
        Me.txt정격광속도.VisualStyleBaseStyle = CType(5, C1.Win.C1Input.VisualStyle)
        Me.txt정격광속도.WordWrap = False
        '
        'txt정격입력전류
        '
        Me.txt정격입력전류.AutoSize = False
        Me.txt정격입력전류.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt정격입력전류.DateTimeInput = False
        Me.txt정격입력전류.DisplayFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt정격입력전류.EditFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt정격입력전류.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt정격입력전류.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt정격입력전류.Location = New System.Drawing.Point(364, 50)
        Me.txt정격입력전류.MaxLength = 50
        Me.txt정격입력전류.Name = "txt정격입력전류"
        Me.txt정격입력전류.NullText = """"""
        Me.txt정격입력전류.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txt정격입력전류.Size = New System.Drawing.Size(133, 21)
        Me.txt정격입력전류.TabIndex = 3
        Me.txt정격입력전류.Tag = Nothing
        Me.txt정격입력전류.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt정격입력전류.VisualStyle = CType(5, C1.Win.C1Input.VisualStyle)
        Me.txt정격입력전류.VisualStyleBaseStyle = CType(5, C1.Win.C1Input.VisualStyle)
        Me.txt정격입력전류.WordWrap = False
        '
        'txt광효율
        '
        Me.txt광효율.AutoSize = False
        Me.txt광효율.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt광효율.DateTimeInput = False
        Me.txt광효율.DisplayFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt광효율.EditFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt광효율.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt광효율.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt광효율.Location = New System.Drawing.Point(98, 50)
        Me.txt광효율.MaxLength = 50
        Me.txt광효율.Name = "txt광효율"
        Me.txt광효율.NullText = """"""
        Me.txt광효율.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txt광효율.Size = New System.Drawing.Size(133, 21)
        Me.txt광효율.TabIndex = 2
        Me.txt광효율.Tag = Nothing
        Me.txt광효율.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt광효율.VisualStyle = CType(5, C1.Win.C1Input.VisualStyle)
        Me.txt광효율.VisualStyleBaseStyle = CType(5, C1.Win.C1Input.VisualStyle)
        Me.txt광효율.WordWrap = False
        '
        'txtKS고효율인증번호
        '
        Me.txtKS고효율인증번호.AutoSize = False
        Me.txtKS고효율인증번호.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKS고효율인증번호.DateTimeInput = False
        Me.txtKS고효율인증번호.DisplayFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txtKS고효율인증번호.EditFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txtKS고효율인증번호.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtKS고효율인증번호.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txtKS고효율인증번호.Location = New System.Drawing.Point(364, 19)
        Me.txtKS고효율인증번호.MaxLength = 50
        Me.txtKS고효율인증번호.Name = "txtKS고효율인증번호"
        Me.txtKS고효율인증번호.NullText = """"""
        Me.txtKS고효율인증번호.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txtKS고효율인증번호.Size = New System.Drawing.Size(133, 21)
        Me.txtKS고효율인증번호.TabIndex = 1
        Me.txtKS고효율인증번호.Tag = Nothing
        Me.txtKS고효율인증번호.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txtKS고효율인증번호.VisualStyle = CType(5, C1.Win.C1Input.VisualStyle)
        Me.txtKS고효율인증번호.VisualStyleBaseStyle = CType(5, C1.Win.C1Input.VisualStyle)
        Me.txtKS고효율인증번호.WordWrap = False
        '
        'txt인증정보
        '
        Me.txt인증정보.AutoSize = False
        Me.txt인증정보.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt인증정보.DateTimeInput = False
        Me.txt인증정보.DisplayFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt인증정보.EditFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt인증정보.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt인증정보.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt인증정보.Location = New System.Drawing.Point(98, 19)
        Me.txt인증정보.MaxLength = 50
        Me.txt인증정보.Name = "txt인증정보"
        Me.txt인증정보.NullText = """"""
        Me.txt인증정보.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txt인증정보.Size = New System.Drawing.Size(133, 21)
        Me.txt인증정보.TabIndex = 0
        Me.txt인증정보.Tag = Nothing
        Me.txt인증정보.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt인증정보.VisualStyle = CType(5, C1.Win.C1Input.VisualStyle)
        Me.txt인증정보.VisualStyleBaseStyle = CType(5, C1.Win.C1Input.VisualStyle)
        Me.txt인증정보.WordWrap = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(30, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 12)
        Me.Label13.TabIndex = 131
        Me.Label13.Text = "인증 정보 :"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(38, 147)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(57, 12)
        Me.Label28.TabIndex = 129
        Me.Label28.Text = "인증메모:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(317, 115)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(45, 12)
        Me.Label27.TabIndex = 128
        Me.Label27.Text = "연색성:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(62, 115)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(33, 12)
        Me.Label26.TabIndex = 129
        Me.Label26.Text = "역률:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(317, 85)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(45, 12)
        Me.Label25.TabIndex = 128
        Me.Label25.Text = "색온도:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(26, 85)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(69, 12)
        Me.Label24.TabIndex = 129
        Me.Label24.Text = "정격광속도:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(50, 54)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(45, 12)
        Me.Label20.TabIndex = 128
        Me.Label20.Text = "광효율:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(281, 54)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(81, 12)
        Me.Label17.TabIndex = 129
        Me.Label17.Text = "정격입력전류:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(253, 23)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(109, 12)
        Me.Label15.TabIndex = 128
        Me.Label15.Text = "KS고효율인증번호:"
        '
        'cbo구분3
        '
        Me.cbo구분3.BackColor = System.Drawing.SystemColors.Window
        Me.cbo구분3.DataSource = Me.구분3목록BindingSource
        Me.cbo구분3.DisplayMember = "구분3"
        Me.cbo구분3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo구분3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbo구분3.FormattingEnabled = True
        Me.cbo구분3.Location = New System.Drawing.Point(87, 347)
        Me.cbo구분3.Name = "cbo구분3"
        Me.cbo구분3.Size = New System.Drawing.Size(208, 20)
        Me.cbo구분3.TabIndex = 9
        Me.cbo구분3.ValueMember = "구분3"
        '
        '구분3목록BindingSource
        '
        Me.구분3목록BindingSource.DataMember = "구분3목록"
        Me.구분3목록BindingSource.DataSource = Me.VELTAFEN21DBDataSet
        '
        'VELTAFEN21DBDataSet
        '
        Me.VELTAFEN21DBDataSet.DataSetName = "VELTAFEN21DBDataSet"
        Me.VELTAFEN21DBDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'lbl구분3추가
        '
        Me.lbl구분3추가.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl구분3추가.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl구분3추가.Font = New System.Drawing.Font("굴림", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl구분3추가.Location = New System.Drawing.Point(304, 347)
        Me.lbl구분3추가.Name = "lbl구분3추가"
        Me.lbl구분3추가.Size = New System.Drawing.Size(39, 21)
        Me.lbl구분3추가.TabIndex = 125
        Me.lbl구분3추가.Text = "+"
        Me.lbl구분3추가.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(38, 351)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(43, 12)
        Me.Label19.TabIndex = 124
        Me.Label19.Text = "구분3 :"
        '
        'cbo구분2
        '
        Me.cbo구분2.BackColor = System.Drawing.SystemColors.Window
        Me.cbo구분2.DataSource = Me.구분2목록BindingSource
        Me.cbo구분2.DisplayMember = "구분2"
        Me.cbo구분2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo구분2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbo구분2.FormattingEnabled = True
        Me.cbo구분2.Location = New System.Drawing.Point(87, 317)
        Me.cbo구분2.Name = "cbo구분2"
        Me.cbo구분2.Size = New System.Drawing.Size(208, 20)
        Me.cbo구분2.TabIndex = 8
        Me.cbo구분2.ValueMember = "구분2"
        '
        '구분2목록BindingSource
        '
        Me.구분2목록BindingSource.DataMember = "구분2목록"
        Me.구분2목록BindingSource.DataSource = Me.VELTAFEN21DBDataSet
        '
        'lbl구분2추가
        '
        Me.lbl구분2추가.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl구분2추가.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl구분2추가.Font = New System.Drawing.Font("굴림", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl구분2추가.Location = New System.Drawing.Point(304, 317)
        Me.lbl구분2추가.Name = "lbl구분2추가"
        Me.lbl구분2추가.Size = New System.Drawing.Size(39, 21)
        Me.lbl구분2추가.TabIndex = 122
        Me.lbl구분2추가.Text = "+"
        Me.lbl구분2추가.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(38, 321)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(43, 12)
        Me.Label16.TabIndex = 121
        Me.Label16.Text = "구분2 :"
        '
        'cbo구분1
        '
        Me.cbo구분1.BackColor = System.Drawing.SystemColors.Window
        Me.cbo구분1.DataSource = Me.구분1목록BindingSource
        Me.cbo구분1.DisplayMember = "구분1"
        Me.cbo구분1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo구분1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbo구분1.FormattingEnabled = True
        Me.cbo구분1.Location = New System.Drawing.Point(87, 287)
        Me.cbo구분1.Name = "cbo구분1"
        Me.cbo구분1.Size = New System.Drawing.Size(208, 20)
        Me.cbo구분1.TabIndex = 7
        Me.cbo구분1.ValueMember = "구분1"
        '
        '구분1목록BindingSource
        '
        Me.구분1목록BindingSource.DataMember = "구분1목록"
        Me.구분1목록BindingSource.DataSource = Me.VELTAFEN21DBDataSet
        '
        'lbl구분1추가
        '
        Me.lbl구분1추가.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl구분1추가.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl구분1추가.Font = New System.Drawing.Font("굴림", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl구분1추가.Location = New System.Drawing.Point(304, 287)
        Me.lbl구분1추가.Name = "lbl구분1추가"
        Me.lbl구분1추가.Size = New System.Drawing.Size(39, 21)
        Me.lbl구분1추가.TabIndex = 119
        Me.lbl구분1추가.Text = "+"
        Me.lbl구분1추가.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(38, 291)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 12)
        Me.Label14.TabIndex = 118
        Me.Label14.Text = "구분1 :"
        '
        'lblCopyInfo
        '
        Me.lblCopyInfo.BackColor = System.Drawing.SystemColors.Control
        Me.lblCopyInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCopyInfo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCopyInfo.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblCopyInfo.Location = New System.Drawing.Point(233, 20)
        Me.lblCopyInfo.Name = "lblCopyInfo"
        Me.lblCopyInfo.Size = New System.Drawing.Size(69, 21)
        Me.lblCopyInfo.TabIndex = 116
        Me.lblCopyInfo.Text = "내용복사"
        Me.lblCopyInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt직전작업코드
        '
        Me.txt직전작업코드.AutoSize = False
        Me.txt직전작업코드.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt직전작업코드.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt직전작업코드.DateTimeInput = False
        Me.txt직전작업코드.DisplayFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt직전작업코드.EditFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt직전작업코드.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt직전작업코드.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txt직전작업코드.Location = New System.Drawing.Point(87, 20)
        Me.txt직전작업코드.MaxLength = 40
        Me.txt직전작업코드.Name = "txt직전작업코드"
        Me.txt직전작업코드.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txt직전작업코드.ReadOnly = True
        Me.txt직전작업코드.Size = New System.Drawing.Size(144, 21)
        Me.txt직전작업코드.TabIndex = 115
        Me.txt직전작업코드.TabStop = False
        Me.txt직전작업코드.Tag = Nothing
        Me.txt직전작업코드.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt직전작업코드.VisualStyle = CType(5, C1.Win.C1Input.VisualStyle)
        Me.txt직전작업코드.VisualStyleBaseStyle = CType(5, C1.Win.C1Input.VisualStyle)
        Me.txt직전작업코드.WordWrap = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label12.Location = New System.Drawing.Point(3, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(83, 12)
        Me.Label12.TabIndex = 114
        Me.Label12.Text = "직전작업코드"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label5.Location = New System.Drawing.Point(448, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(117, 12)
        Me.Label5.TabIndex = 113
        Me.Label5.Text = "품목 검색(F7) -->"
        '
        'lbl품목코드
        '
        Me.lbl품목코드.BackColor = System.Drawing.SystemColors.Control
        Me.lbl품목코드.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl품목코드.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl품목코드.Location = New System.Drawing.Point(87, 48)
        Me.lbl품목코드.Name = "lbl품목코드"
        Me.lbl품목코드.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lbl품목코드.Size = New System.Drawing.Size(215, 24)
        Me.lbl품목코드.TabIndex = 112
        Me.lbl품목코드.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label7.Location = New System.Drawing.Point(9, 54)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 12)
        Me.Label7.TabIndex = 111
        Me.Label7.Text = "품목 코드 :"
        '
        'cbo계정
        '
        Me.cbo계정.BackColor = System.Drawing.SystemColors.Window
        Me.cbo계정.DataSource = Me.계정목록BindingSource
        Me.cbo계정.DisplayMember = "계정명"
        Me.cbo계정.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo계정.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbo계정.FormattingEnabled = True
        Me.cbo계정.Location = New System.Drawing.Point(87, 197)
        Me.cbo계정.Name = "cbo계정"
        Me.cbo계정.Size = New System.Drawing.Size(208, 20)
        Me.cbo계정.TabIndex = 4
        Me.cbo계정.ValueMember = "계정명"
        '
        '계정목록BindingSource
        '
        Me.계정목록BindingSource.DataMember = "계정목록"
        Me.계정목록BindingSource.DataSource = Me.VELTAFEN21DBDataSet
        '
        'lbl계정추가
        '
        Me.lbl계정추가.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl계정추가.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl계정추가.Font = New System.Drawing.Font("굴림", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl계정추가.Location = New System.Drawing.Point(304, 197)
        Me.lbl계정추가.Name = "lbl계정추가"
        Me.lbl계정추가.Size = New System.Drawing.Size(39, 21)
        Me.lbl계정추가.TabIndex = 109
        Me.lbl계정추가.Text = "+"
        Me.lbl계정추가.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbo아이템
        '
        Me.cbo아이템.BackColor = System.Drawing.SystemColors.Window
        Me.cbo아이템.DataSource = Me.아이템목록BindingSource
        Me.cbo아이템.DisplayMember = "아이템명"
        Me.cbo아이템.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo아이템.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbo아이템.FormattingEnabled = True
        Me.cbo아이템.Location = New System.Drawing.Point(87, 257)
        Me.cbo아이템.Name = "cbo아이템"
        Me.cbo아이템.Size = New System.Drawing.Size(208, 20)
        Me.cbo아이템.TabIndex = 6
        Me.cbo아이템.ValueMember = "아이템명"
        '
        '아이템목록BindingSource
        '
        Me.아이템목록BindingSource.DataMember = "아이템목록"
        Me.아이템목록BindingSource.DataSource = Me.VELTAFEN21DBDataSet
        '
        'cbo그룹
        '
        Me.cbo그룹.BackColor = System.Drawing.SystemColors.Window
        Me.cbo그룹.DataSource = Me.그룹목록BindingSource
        Me.cbo그룹.DisplayMember = "그룹명"
        Me.cbo그룹.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo그룹.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbo그룹.FormattingEnabled = True
        Me.cbo그룹.Location = New System.Drawing.Point(87, 227)
        Me.cbo그룹.Name = "cbo그룹"
        Me.cbo그룹.Size = New System.Drawing.Size(208, 20)
        Me.cbo그룹.TabIndex = 5
        Me.cbo그룹.ValueMember = "그룹명"
        '
        '그룹목록BindingSource
        '
        Me.그룹목록BindingSource.DataMember = "그룹목록"
        Me.그룹목록BindingSource.DataSource = Me.VELTAFEN21DBDataSet
        '
        'txt포장수량
        '
        Me.txt포장수량.AutoSize = False
        Me.txt포장수량.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt포장수량.CustomFormat = "#,###,###,##0"
        Me.txt포장수량.DataType = GetType(Integer)
        Me.txt포장수량.DateTimeInput = False
        Me.txt포장수량.DisplayFormat.FormatType = CType(2, C1.Win.C1Input.FormatTypeEnum)
        Me.txt포장수량.DisplayFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt포장수량.DisplayFormat.NullText = "0"
        Me.txt포장수량.EditFormat.FormatType = CType(2, C1.Win.C1Input.FormatTypeEnum)
        Me.txt포장수량.EditFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt포장수량.EditFormat.NullText = "0"
        Me.txt포장수량.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt포장수량.FormatType = CType(2, C1.Win.C1Input.FormatTypeEnum)
        Me.txt포장수량.Location = New System.Drawing.Point(87, 440)
        Me.txt포장수량.MaxLength = 13
        Me.txt포장수량.Name = "txt포장수량"
        Me.txt포장수량.NullText = "0"
        Me.txt포장수량.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txt포장수량.Size = New System.Drawing.Size(139, 21)
        Me.txt포장수량.TabIndex = 14
        Me.txt포장수량.Tag = Nothing
        Me.txt포장수량.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt포장수량.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt포장수량.VisualStyle = CType(5, C1.Win.C1Input.VisualStyle)
        Me.txt포장수량.VisualStyleBaseStyle = CType(5, C1.Win.C1Input.VisualStyle)
        '
        'chk단종여부
        '
        Me.chk단종여부.AutoSize = True
        Me.chk단종여부.Location = New System.Drawing.Point(360, 412)
        Me.chk단종여부.Name = "chk단종여부"
        Me.chk단종여부.Size = New System.Drawing.Size(76, 16)
        Me.chk단종여부.TabIndex = 13
        Me.chk단종여부.Text = "  단 종 됨"
        Me.chk단종여부.UseVisualStyleBackColor = True
        '
        'chk재고유무
        '
        Me.chk재고유무.AutoSize = True
        Me.chk재고유무.Location = New System.Drawing.Point(91, 412)
        Me.chk재고유무.Name = "chk재고유무"
        Me.chk재고유무.Size = New System.Drawing.Size(84, 16)
        Me.chk재고유무.TabIndex = 12
        Me.chk재고유무.Text = "  재고 있음"
        Me.chk재고유무.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label11.Location = New System.Drawing.Point(28, 654)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(452, 12)
        Me.Label11.TabIndex = 102
        Me.Label11.Text = "* 품목 삭제시 기존 자료와 연결이 끊어지므로 삭제대신 단종처리를 하세요."
        '
        'txtPP
        '
        Me.txtPP.AutoSize = False
        Me.txtPP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPP.CustomFormat = "#,###,###,##0"
        Me.txtPP.DataType = GetType(Integer)
        Me.txtPP.DateTimeInput = False
        Me.txtPP.DisplayFormat.FormatType = CType(2, C1.Win.C1Input.FormatTypeEnum)
        Me.txtPP.DisplayFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txtPP.DisplayFormat.NullText = "0"
        Me.txtPP.EditFormat.FormatType = CType(2, C1.Win.C1Input.FormatTypeEnum)
        Me.txtPP.EditFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txtPP.EditFormat.NullText = "0"
        Me.txtPP.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtPP.FormatType = CType(2, C1.Win.C1Input.FormatTypeEnum)
        Me.txtPP.Location = New System.Drawing.Point(341, 377)
        Me.txtPP.MaxLength = 13
        Me.txtPP.Name = "txtPP"
        Me.txtPP.NullText = "0"
        Me.txtPP.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txtPP.Size = New System.Drawing.Size(139, 21)
        Me.txtPP.TabIndex = 11
        Me.txtPP.Tag = Nothing
        Me.txtPP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPP.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txtPP.VisualStyle = CType(5, C1.Win.C1Input.VisualStyle)
        Me.txtPP.VisualStyleBaseStyle = CType(5, C1.Win.C1Input.VisualStyle)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(486, 381)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(17, 12)
        Me.Label9.TabIndex = 100
        Me.Label9.Text = "원"
        '
        'txtUP
        '
        Me.txtUP.AutoSize = False
        Me.txtUP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUP.CustomFormat = "#,###,###,##0"
        Me.txtUP.DataType = GetType(Integer)
        Me.txtUP.DateTimeInput = False
        Me.txtUP.DisplayFormat.FormatType = CType(2, C1.Win.C1Input.FormatTypeEnum)
        Me.txtUP.DisplayFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txtUP.DisplayFormat.NullText = "0"
        Me.txtUP.EditFormat.FormatType = CType(2, C1.Win.C1Input.FormatTypeEnum)
        Me.txtUP.EditFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txtUP.EditFormat.NullText = "0"
        Me.txtUP.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtUP.FormatType = CType(2, C1.Win.C1Input.FormatTypeEnum)
        Me.txtUP.Location = New System.Drawing.Point(87, 377)
        Me.txtUP.MaxLength = 13
        Me.txtUP.Name = "txtUP"
        Me.txtUP.NullText = "0"
        Me.txtUP.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txtUP.Size = New System.Drawing.Size(139, 21)
        Me.txtUP.TabIndex = 10
        Me.txtUP.Tag = Nothing
        Me.txtUP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtUP.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txtUP.VisualStyle = CType(5, C1.Win.C1Input.VisualStyle)
        Me.txtUP.VisualStyleBaseStyle = CType(5, C1.Win.C1Input.VisualStyle)
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(232, 381)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(17, 12)
        Me.Label21.TabIndex = 99
        Me.Label21.Text = "원"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(296, 381)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(39, 12)
        Me.Label22.TabIndex = 98
        Me.Label22.Text = "P/P  :"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(42, 381)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(39, 12)
        Me.Label23.TabIndex = 97
        Me.Label23.Text = "U/P  :"
        '
        'lbl아이템추가
        '
        Me.lbl아이템추가.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl아이템추가.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl아이템추가.Font = New System.Drawing.Font("굴림", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl아이템추가.Location = New System.Drawing.Point(304, 257)
        Me.lbl아이템추가.Name = "lbl아이템추가"
        Me.lbl아이템추가.Size = New System.Drawing.Size(39, 21)
        Me.lbl아이템추가.TabIndex = 94
        Me.lbl아이템추가.Text = "+"
        Me.lbl아이템추가.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(38, 261)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 12)
        Me.Label6.TabIndex = 93
        Me.Label6.Text = "ITEM :"
        '
        'txt단위
        '
        Me.txt단위.AutoSize = False
        Me.txt단위.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt단위.DateTimeInput = False
        Me.txt단위.DisplayFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt단위.EditFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt단위.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt단위.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt단위.Location = New System.Drawing.Point(87, 167)
        Me.txt단위.MaxLength = 50
        Me.txt단위.Name = "txt단위"
        Me.txt단위.NullText = """"""
        Me.txt단위.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txt단위.Size = New System.Drawing.Size(256, 21)
        Me.txt단위.TabIndex = 3
        Me.txt단위.Tag = Nothing
        Me.txt단위.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt단위.VisualStyle = CType(5, C1.Win.C1Input.VisualStyle)
        Me.txt단위.VisualStyleBaseStyle = CType(5, C1.Win.C1Input.VisualStyle)
        Me.txt단위.WordWrap = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 171)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 91
        Me.Label4.Text = "품목 단위 :"
        '
        'lbl그룹추가
        '
        Me.lbl그룹추가.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl그룹추가.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl그룹추가.Font = New System.Drawing.Font("굴림", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl그룹추가.Location = New System.Drawing.Point(304, 227)
        Me.lbl그룹추가.Name = "lbl그룹추가"
        Me.lbl그룹추가.Size = New System.Drawing.Size(39, 21)
        Me.lbl그룹추가.TabIndex = 88
        Me.lbl그룹추가.Text = "+"
        Me.lbl그룹추가.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEditType
        '
        Me.lblEditType.AutoSize = True
        Me.lblEditType.Location = New System.Drawing.Point(12, 32)
        Me.lblEditType.Name = "lblEditType"
        Me.lblEditType.Size = New System.Drawing.Size(0, 12)
        Me.lblEditType.TabIndex = 82
        '
        'txt품명
        '
        Me.txt품명.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt품명.AutoSize = False
        Me.txt품명.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt품명.DateTimeInput = False
        Me.txt품명.DisplayFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt품명.EditFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt품명.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt품명.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt품명.Location = New System.Drawing.Point(87, 110)
        Me.txt품명.MaxLength = 50
        Me.txt품명.Name = "txt품명"
        Me.txt품명.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txt품명.Size = New System.Drawing.Size(481, 21)
        Me.txt품명.TabIndex = 1
        Me.txt품명.Tag = Nothing
        Me.txt품명.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt품명.VisualStyle = CType(5, C1.Win.C1Input.VisualStyle)
        Me.txt품명.VisualStyleBaseStyle = CType(5, C1.Win.C1Input.VisualStyle)
        Me.txt품명.WordWrap = False
        '
        'txt품목코드
        '
        Me.txt품목코드.AutoSize = False
        Me.txt품목코드.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt품목코드.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt품목코드.DateTimeInput = False
        Me.txt품목코드.DisplayFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt품목코드.EditFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt품목코드.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt품목코드.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txt품목코드.Location = New System.Drawing.Point(87, 80)
        Me.txt품목코드.MaxLength = 40
        Me.txt품목코드.Name = "txt품목코드"
        Me.txt품목코드.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txt품목코드.Size = New System.Drawing.Size(215, 21)
        Me.txt품목코드.TabIndex = 0
        Me.txt품목코드.Tag = Nothing
        Me.txt품목코드.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt품목코드.VisualStyle = CType(5, C1.Win.C1Input.VisualStyle)
        Me.txt품목코드.VisualStyleBaseStyle = CType(5, C1.Win.C1Input.VisualStyle)
        Me.txt품목코드.WordWrap = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(281, 414)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(69, 12)
        Me.Label10.TabIndex = 57
        Me.Label10.Text = "단종 여부  :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 12)
        Me.Label1.TabIndex = 47
        Me.Label1.Text = "품목 코드 :"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(16, 444)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(65, 12)
        Me.Label18.TabIndex = 45
        Me.Label18.Text = "포장 수량 :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 414)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 12)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "재고 유무 :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(44, 201)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 12)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "계정 :"
        '
        'lblGdsType
        '
        Me.lblGdsType.AutoSize = True
        Me.lblGdsType.Location = New System.Drawing.Point(44, 231)
        Me.lblGdsType.Name = "lblGdsType"
        Me.lblGdsType.Size = New System.Drawing.Size(37, 12)
        Me.lblGdsType.TabIndex = 25
        Me.lblGdsType.Text = "그룹 :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label2.Location = New System.Drawing.Point(35, 114)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 12)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "품 명 :"
        '
        '품목코드BindingSource
        '
        Me.품목코드BindingSource.DataMember = "품목코드"
        Me.품목코드BindingSource.DataSource = Me.VELTAFEN21DBDataSet
        '
        '품목코드TableAdapter
        '
        Me.품목코드TableAdapter.ClearBeforeFill = True
        '
        '그룹목록TableAdapter
        '
        Me.그룹목록TableAdapter.ClearBeforeFill = True
        '
        '아이템목록TableAdapter
        '
        Me.아이템목록TableAdapter.ClearBeforeFill = True
        '
        '계정목록TableAdapter
        '
        Me.계정목록TableAdapter.ClearBeforeFill = True
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Splitter1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Splitter1.Location = New System.Drawing.Point(574, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(7, 676)
        Me.Splitter1.TabIndex = 3
        Me.Splitter1.TabStop = False
        '
        'txtFindKey
        '
        Me.txtFindKey.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtFindKey.Font = New System.Drawing.Font("굴림", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtFindKey.Location = New System.Drawing.Point(581, 0)
        Me.txtFindKey.Name = "txtFindKey"
        Me.txtFindKey.Size = New System.Drawing.Size(713, 29)
        Me.txtFindKey.TabIndex = 1
        Me.txtFindKey.WordWrap = False
        '
        'fGrid
        '
        Me.fGrid.AllowEditing = False
        Me.fGrid.AllowFiltering = True
        Me.fGrid.ColumnInfo = resources.GetString("fGrid.ColumnInfo")
        Me.fGrid.DataSource = Me.품목코드BindingSource
        Me.fGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fGrid.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Inset
        Me.fGrid.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.fGrid.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.None
        Me.fGrid.Location = New System.Drawing.Point(581, 29)
        Me.fGrid.Name = "fGrid"
        Me.fGrid.Rows.Count = 1
        Me.fGrid.Rows.DefaultSize = 20
        Me.fGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fGrid.Size = New System.Drawing.Size(713, 647)
        Me.fGrid.StyleInfo = resources.GetString("fGrid.StyleInfo")
        Me.fGrid.TabIndex = 2
        Me.fGrid.TabStop = False
        Me.fGrid.VisualStyle = CType(5, C1.Win.C1FlexGrid.VisualStyle)
        '
        '구분1목록TableAdapter
        '
        Me.구분1목록TableAdapter.ClearBeforeFill = True
        '
        '구분2목록TableAdapter
        '
        Me.구분2목록TableAdapter.ClearBeforeFill = True
        '
        '구분3목록TableAdapter
        '
        Me.구분3목록TableAdapter.ClearBeforeFill = True
        '
        'fmInfoGds
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(1294, 723)
        Me.Controls.Add(Me.fGrid)
        Me.Controls.Add(Me.txtFindKey)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.grpCliDefaultInfo)
        Me.Controls.Add(Me.Panel1)
        Me.KeyPreview = True
        Me.Name = "fmInfoGds"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "품목 정보 설정 - 리스트선택 F11"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.grpCliDefaultInfo.ResumeLayout(False)
        Me.grpCliDefaultInfo.PerformLayout()
        CType(Me.txt특징, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.txt인증메모, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt연색성, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt역률, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt색온도, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt정격광속도, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt정격입력전류, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt광효율, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKS고효율인증번호, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt인증정보, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.구분3목록BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VELTAFEN21DBDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.구분2목록BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.구분1목록BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt직전작업코드, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.계정목록BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.아이템목록BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.그룹목록BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt포장수량, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt단위, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt품명, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt품목코드, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.품목코드BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
