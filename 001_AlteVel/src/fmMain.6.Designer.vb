Partial Class fmMain
    Inherits System.Windows.Forms.Form

    'Windows Form 디자이너를 사용하여 수정하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmMain))
        Me.txt매출_더존코드.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt매출_더존코드.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        Me.chk매출_거래여부.BackColor = System.Drawing.Color.Transparent
        Me.chk매출_거래여부.BorderColor = System.Drawing.Color.Transparent
        Me.chk매출_거래여부.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.chk매출_거래여부.Enabled = False
        Me.chk매출_거래여부.ForeColor = System.Drawing.Color.Black
        Me.chk매출_거래여부.Location = New System.Drawing.Point(132, 494)
        Me.chk매출_거래여부.Name = "chk매출_거래여부"
        Me.chk매출_거래여부.Padding = New System.Windows.Forms.Padding(1)
        Me.chk매출_거래여부.Size = New System.Drawing.Size(104, 24)
        Me.chk매출_거래여부.TabIndex = 16
        Me.chk매출_거래여부.Text = "거래 중지"
        Me.chk매출_거래여부.UseVisualStyleBackColor = True
        Me.chk매출_거래여부.Value = Nothing
        Me.chk매출_거래여부.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        Me.txt매출_수금조건.AutoSize = False
        Me.txt매출_수금조건.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매출_수금조건.Location = New System.Drawing.Point(132, 466)
        Me.txt매출_수금조건.MaxLength = 50
        Me.txt매출_수금조건.Name = "txt매출_수금조건"
        Me.txt매출_수금조건.ReadOnly = True
        Me.txt매출_수금조건.Size = New System.Drawing.Size(175, 22)
        Me.txt매출_수금조건.TabIndex = 15
        Me.txt매출_수금조건.Tag = Nothing
        Me.txt매출_수금조건.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt매출_수금조건.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        Me.txt매출_수금일.AutoSize = False
        Me.txt매출_수금일.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매출_수금일.Location = New System.Drawing.Point(132, 438)
        Me.txt매출_수금일.MaxLength = 50
        Me.txt매출_수금일.Name = "txt매출_수금일"
        Me.txt매출_수금일.ReadOnly = True
        Me.txt매출_수금일.Size = New System.Drawing.Size(175, 22)
        Me.txt매출_수금일.TabIndex = 14
        Me.txt매출_수금일.Tag = Nothing
        Me.txt매출_수금일.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt매출_수금일.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        Me.txt매출_팩스.AutoSize = False
        Me.txt매출_팩스.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매출_팩스.Location = New System.Drawing.Point(132, 408)
        Me.txt매출_팩스.MaxLength = 50
        Me.txt매출_팩스.Name = "txt매출_팩스"
        Me.txt매출_팩스.ReadOnly = True
        Me.txt매출_팩스.Size = New System.Drawing.Size(216, 22)
        Me.txt매출_팩스.TabIndex = 13
        Me.txt매출_팩스.Tag = Nothing
        Me.txt매출_팩스.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt매출_팩스.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        Me.txt매출_전화.AutoSize = False
        Me.txt매출_전화.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매출_전화.Location = New System.Drawing.Point(132, 380)
        Me.txt매출_전화.MaxLength = 50
        Me.txt매출_전화.Name = "txt매출_전화"
        Me.txt매출_전화.ReadOnly = True
        Me.txt매출_전화.Size = New System.Drawing.Size(216, 22)
        Me.txt매출_전화.TabIndex = 12
        Me.txt매출_전화.Tag = Nothing
        Me.txt매출_전화.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt매출_전화.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        Me.txt매출_주민번호.AutoSize = False
        Me.txt매출_주민번호.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매출_주민번호.Location = New System.Drawing.Point(132, 352)
        Me.txt매출_주민번호.MaxLength = 50
        Me.txt매출_주민번호.Name = "txt매출_주민번호"
        Me.txt매출_주민번호.ReadOnly = True
        Me.txt매출_주민번호.Size = New System.Drawing.Size(175, 22)
        Me.txt매출_주민번호.TabIndex = 11
        Me.txt매출_주민번호.Tag = Nothing
        Me.txt매출_주민번호.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt매출_주민번호.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        Me.txt매출_종목.AutoSize = False
        Me.txt매출_종목.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매출_종목.Location = New System.Drawing.Point(132, 324)
        Me.txt매출_종목.MaxLength = 50
        Me.txt매출_종목.Name = "txt매출_종목"
        Me.txt매출_종목.ReadOnly = True
        Me.txt매출_종목.Size = New System.Drawing.Size(433, 22)
        Me.txt매출_종목.TabIndex = 10
        Me.txt매출_종목.Tag = Nothing
        Me.txt매출_종목.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt매출_종목.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        Me.txt매출_업태.AutoSize = False
        Me.txt매출_업태.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매출_업태.Location = New System.Drawing.Point(132, 296)
        Me.txt매출_업태.MaxLength = 50
        Me.txt매출_업태.Name = "txt매출_업태"
        Me.txt매출_업태.ReadOnly = True
        Me.txt매출_업태.Size = New System.Drawing.Size(433, 22)
        Me.txt매출_업태.TabIndex = 9
        Me.txt매출_업태.Tag = Nothing
        Me.txt매출_업태.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt매출_업태.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        Me.txt매출_주소.AutoSize = False
        Me.txt매출_주소.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매출_주소.Location = New System.Drawing.Point(132, 268)
        Me.txt매출_주소.MaxLength = 50
        Me.txt매출_주소.Name = "txt매출_주소"
        Me.txt매출_주소.ReadOnly = True
        Me.txt매출_주소.Size = New System.Drawing.Size(433, 22)
        Me.txt매출_주소.TabIndex = 8
        Me.txt매출_주소.Tag = Nothing
        Me.txt매출_주소.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt매출_주소.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        Me.txt매출_사업자번호.AutoSize = False
        Me.txt매출_사업자번호.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매출_사업자번호.Location = New System.Drawing.Point(132, 240)
        Me.txt매출_사업자번호.MaxLength = 50
        Me.txt매출_사업자번호.Name = "txt매출_사업자번호"
        Me.txt매출_사업자번호.ReadOnly = True
        Me.txt매출_사업자번호.Size = New System.Drawing.Size(175, 22)
        Me.txt매출_사업자번호.TabIndex = 7
        Me.txt매출_사업자번호.Tag = Nothing
        Me.txt매출_사업자번호.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt매출_사업자번호.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        Me.txt매출_대표자.AutoSize = False
        Me.txt매출_대표자.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매출_대표자.Location = New System.Drawing.Point(132, 212)
        Me.txt매출_대표자.MaxLength = 50
        Me.txt매출_대표자.Name = "txt매출_대표자"
        Me.txt매출_대표자.ReadOnly = True
        Me.txt매출_대표자.Size = New System.Drawing.Size(216, 22)
        Me.txt매출_대표자.TabIndex = 6
        Me.txt매출_대표자.Tag = Nothing
        Me.txt매출_대표자.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt매출_대표자.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        Me.txt매출_Vat.AutoSize = False
        Me.txt매출_Vat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매출_Vat.DataType = GetType(Decimal)
        Me.txt매출_Vat.Location = New System.Drawing.Point(132, 184)
        Me.txt매출_Vat.MaxLength = 50
        Me.txt매출_Vat.Name = "txt매출_Vat"
        Me.txt매출_Vat.ReadOnly = True
        Me.txt매출_Vat.Size = New System.Drawing.Size(104, 22)
        Me.txt매출_Vat.TabIndex = 5
        Me.txt매출_Vat.Tag = Nothing
        Me.txt매출_Vat.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt매출_Vat.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        Me.txt매출_할인율.AutoSize = False
        Me.txt매출_할인율.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매출_할인율.DataType = GetType(Decimal)
        Me.txt매출_할인율.Location = New System.Drawing.Point(132, 156)
        Me.txt매출_할인율.MaxLength = 50
        Me.txt매출_할인율.Name = "txt매출_할인율"
        Me.txt매출_할인율.ReadOnly = True
        Me.txt매출_할인율.Size = New System.Drawing.Size(104, 22)
        Me.txt매출_할인율.TabIndex = 4
        Me.txt매출_할인율.Tag = Nothing
        Me.txt매출_할인율.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt매출_할인율.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        Me.txt매출_영업형태.AutoSize = False
        Me.txt매출_영업형태.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매출_영업형태.DataType = GetType(Decimal)
        Me.txt매출_영업형태.Location = New System.Drawing.Point(132, 128)
        Me.txt매출_영업형태.MaxLength = 50
        Me.txt매출_영업형태.Name = "txt매출_영업형태"
        Me.txt매출_영업형태.ReadOnly = True
        Me.txt매출_영업형태.Size = New System.Drawing.Size(104, 22)
        Me.txt매출_영업형태.TabIndex = 3
        Me.txt매출_영업형태.Tag = Nothing
        Me.txt매출_영업형태.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt매출_영업형태.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        Me.chk매출_출고정지.BackColor = System.Drawing.Color.Transparent
        Me.chk매출_출고정지.BorderColor = System.Drawing.Color.Transparent
        Me.chk매출_출고정지.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.chk매출_출고정지.Enabled = False
        Me.chk매출_출고정지.ForeColor = System.Drawing.Color.Black
        Me.chk매출_출고정지.Location = New System.Drawing.Point(132, 99)
        Me.chk매출_출고정지.Name = "chk매출_출고정지"
        Me.chk매출_출고정지.Padding = New System.Windows.Forms.Padding(1)
        Me.chk매출_출고정지.Size = New System.Drawing.Size(104, 24)
        Me.chk매출_출고정지.TabIndex = 2
        Me.chk매출_출고정지.Text = "출고 정지"
        Me.chk매출_출고정지.UseVisualStyleBackColor = True
        Me.chk매출_출고정지.Value = Nothing
        Me.chk매출_출고정지.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        Me.txt매출_담당.AutoSize = False
        Me.txt매출_담당.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매출_담당.Location = New System.Drawing.Point(132, 72)
        Me.txt매출_담당.MaxLength = 10
        Me.txt매출_담당.Name = "txt매출_담당"
        Me.txt매출_담당.ReadOnly = True
        Me.txt매출_담당.Size = New System.Drawing.Size(104, 22)
        Me.txt매출_담당.TabIndex = 1
        Me.txt매출_담당.Tag = Nothing
        Me.txt매출_담당.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt매출_담당.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        Me.txt매출_업체명.AutoSize = False
        Me.txt매출_업체명.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매출_업체명.Location = New System.Drawing.Point(132, 44)
        Me.txt매출_업체명.MaxLength = 50
        Me.txt매출_업체명.Name = "txt매출_업체명"
        Me.txt매출_업체명.ReadOnly = True
        Me.txt매출_업체명.Size = New System.Drawing.Size(216, 22)
        Me.txt매출_업체명.TabIndex = 0
        Me.txt매출_업체명.Tag = Nothing
        Me.txt매출_업체명.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        Me.txt매출_업체명.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        Me.lbl매출_업체코드.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl매출_업체코드.Location = New System.Drawing.Point(132, 17)
        Me.lbl매출_업체코드.Name = "lbl매출_업체코드"
        Me.lbl매출_업체코드.Size = New System.Drawing.Size(93, 20)
        Me.lbl매출_업체코드.TabIndex = 57
        Me.lbl매출_업체코드.Text = "Label20"
        Me.lbl매출_업체코드.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(43, 525)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(53, 12)
        Me.Label19.TabIndex = 56
        Me.Label19.Text = "더존코드"
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(43, 497)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(53, 12)
        Me.Label18.TabIndex = 55
        Me.Label18.Text = "거래여부"
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(43, 469)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 12)
        Me.Label17.TabIndex = 54
        Me.Label17.Text = "수금조건"
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(43, 385)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 53
        Me.Label3.Text = "전화"
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(43, 329)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 52
        Me.Label4.Text = "종목"
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(43, 273)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 51
        Me.Label5.Text = "주소"
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(43, 217)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 12)
        Me.Label10.TabIndex = 50
        Me.Label10.Text = "대표자"
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(43, 161)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 12)
        Me.Label12.TabIndex = 49
        Me.Label12.Text = "할인율"
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(43, 105)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 12)
        Me.Label11.TabIndex = 48
        Me.Label11.Text = "출고정지"
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(43, 77)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(29, 12)
        Me.Label21.TabIndex = 47
        Me.Label21.Text = "담당"
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(43, 441)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(41, 12)
        Me.Label22.TabIndex = 46
        Me.Label22.Text = "수금일"
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(43, 413)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(29, 12)
        Me.Label23.TabIndex = 45
        Me.Label23.Text = "팩스"
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(43, 357)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(53, 12)
        Me.Label24.TabIndex = 44
        Me.Label24.Text = "주민번호"
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(43, 301)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(29, 12)
        Me.Label25.TabIndex = 43
        Me.Label25.Text = "업태"
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(43, 245)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(65, 12)
        Me.Label26.TabIndex = 42
        Me.Label26.Text = "사업자번호"
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(43, 189)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(43, 12)
        Me.Label27.TabIndex = 41
        Me.Label27.Text = "Vat(%)"
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(43, 133)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(53, 12)
        Me.Label28.TabIndex = 40
        Me.Label28.Text = "영업형태"
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(43, 49)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(41, 12)
        Me.Label29.TabIndex = 39
        Me.Label29.Text = "업체명"
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(43, 21)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(53, 12)
        Me.Label30.TabIndex = 38
        Me.Label30.Text = "업체코드"
        Me.Panel34.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel34.Controls.Add(Me.lbl매출처정보타이틀)
        Me.Panel34.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel34.Location = New System.Drawing.Point(3, 17)
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(822, 53)
        Me.Panel34.TabIndex = 3
        Me.lbl매출처정보타이틀.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl매출처정보타이틀.Font = New System.Drawing.Font("굴림", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl매출처정보타이틀.Location = New System.Drawing.Point(0, 0)
        Me.lbl매출처정보타이틀.Name = "lbl매출처정보타이틀"
        Me.lbl매출처정보타이틀.Padding = New System.Windows.Forms.Padding(40, 0, 0, 0)
        Me.lbl매출처정보타이틀.Size = New System.Drawing.Size(818, 49)
        Me.lbl매출처정보타이틀.TabIndex = 39
        Me.lbl매출처정보타이틀.Text = "매출처 정보"
        Me.lbl매출처정보타이틀.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Panel33.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel33.Controls.Add(Me.btn매출업체수정)
        Me.Panel33.Controls.Add(Me.btn매출업체저장)
        Me.Panel33.Controls.Add(Me.btn매출업체추가)
        Me.Panel33.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel33.Location = New System.Drawing.Point(3, 576)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(822, 45)
        Me.Panel33.TabIndex = 1
        Me.btn매출업체수정.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn매출업체수정.Location = New System.Drawing.Point(262, 6)
        Me.btn매출업체수정.Name = "btn매출업체수정"
        Me.btn매출업체수정.Size = New System.Drawing.Size(106, 28)
        Me.btn매출업체수정.TabIndex = 1
        Me.btn매출업체수정.Text = "업체 수정"
        Me.btn매출업체수정.UseVisualStyleBackColor = True
        Me.btn매출업체저장.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn매출업체저장.Location = New System.Drawing.Point(392, 6)
        Me.btn매출업체저장.Name = "btn매출업체저장"
        Me.btn매출업체저장.Size = New System.Drawing.Size(106, 28)
        Me.btn매출업체저장.TabIndex = 0
        Me.btn매출업체저장.Text = "저장"
        Me.btn매출업체저장.UseVisualStyleBackColor = True
        Me.btn매출업체추가.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn매출업체추가.Location = New System.Drawing.Point(132, 6)
        Me.btn매출업체추가.Name = "btn매출업체추가"
        Me.btn매출업체추가.Size = New System.Drawing.Size(106, 28)
        Me.btn매출업체추가.TabIndex = 2
        Me.btn매출업체추가.Text = "업체 추가"
        Me.btn매출업체추가.UseVisualStyleBackColor = True
        '
        '미지급BindingSource
        '
        Me.미지급BindingSource.DataMember = "미지급"
        Me.미지급BindingSource.DataSource = Me.VELTAFEN21DBDataSet
        '
        '미수금BindingSource
        '
        Me.미수금BindingSource.DataMember = "미수금"
        Me.미수금BindingSource.DataSource = Me.VELTAFEN21DBDataSet
        '
        '미지급TableAdapter
        '
        Me.미지급TableAdapter.ClearBeforeFill = True
        '
        '일구매리스트TableAdapter
        '
        Me.일구매리스트TableAdapter.ClearBeforeFill = True
        '
        'ClientInfoList_MechTableAdapter
        '
        Me.ClientInfoList_MechTableAdapter.ClearBeforeFill = True
        '
        'ClientInfoList_MeipTableAdapter
        '
        Me.ClientInfoList_MeipTableAdapter.ClearBeforeFill = True
        '
        '미수금TableAdapter
        '
        Me.미수금TableAdapter.ClearBeforeFill = True
        '
        '월간일별매출현황TableAdapter
        '
        Me.월간일별매출현황TableAdapter.ClearBeforeFill = True
        '
        '일매출리스트TableAdapter
        '
        Me.일매출리스트TableAdapter.ClearBeforeFill = True
        '
        '매출디테일TableAdapter
        '
        Me.매출디테일TableAdapter.ClearBeforeFill = True
        '
        '월간일별구매현황TableAdapter
        '
        Me.월간일별구매현황TableAdapter.ClearBeforeFill = True
        '
        '구매디테일TableAdapter
        '
        Me.구매디테일TableAdapter.ClearBeforeFill = True
        '
        '월간일별생산의뢰현황TableAdapter
        '
        Me.월간일별생산의뢰현황TableAdapter.ClearBeforeFill = True
        '
        '월간일별생산완료현황TableAdapter
        '
        Me.월간일별생산완료현황TableAdapter.ClearBeforeFill = True
        '
        '일생산의뢰리스트TableAdapter
        '
        Me.일생산의뢰리스트TableAdapter.ClearBeforeFill = True
        '
        '생산의뢰디테일TableAdapter
        '
        Me.생산의뢰디테일TableAdapter.ClearBeforeFill = True
        '
        '일생산완료리스트TableAdapter
        '
        Me.일생산완료리스트TableAdapter.ClearBeforeFill = True
        '
        '생산완료디테일TableAdapter
        '
        Me.생산완료디테일TableAdapter.ClearBeforeFill = True
        '
        'fmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1285, 741)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.tsButton)
        Me.Controls.Add(Me.mnu)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Name = "fmMain"
        Me.Text = "58"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.mnu.ResumeLayout(False)
        Me.mnu.PerformLayout()
        Me.ctMenuMech.ResumeLayout(False)
        Me.tsButton.ResumeLayout(False)
        Me.tsButton.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.PerformLayout()
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.tabClientType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabClientType.ResumeLayout(False)
        Me.C1DockingTabPage1.ResumeLayout(False)
        CType(Me.fGrdClientMeip, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctMenuMeip.ResumeLayout(False)
        CType(Me.ClientInfoListMeipBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VELTAFEN21DBDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel30.ResumeLayout(False)
        Me.Panel30.PerformLayout()
        Me.C1DockingTabPage2.ResumeLayout(False)
        CType(Me.fGrdClientMech, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientInfoListMechBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel31.ResumeLayout(False)
        Me.Panel31.PerformLayout()
        Me.C1DockingTabPage3.ResumeLayout(False)
        CType(Me.outbar업무종합, System.ComponentModel.ISupportInitialize).EndInit()
        Me.outbar업무종합.ResumeLayout(False)
        Me.opage매출현황.ResumeLayout(False)
        CType(Me.fgrid월간매출현황, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.월간일별매출현황BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.opage매입현황.ResumeLayout(False)
        CType(Me.fgrid월간매입현황, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.월간일별구매현황BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.opage생산의뢰현황.ResumeLayout(False)
        CType(Me.fgrid월간생산의뢰현황, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.월간일별생산의뢰현황BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel19.ResumeLayout(False)
        Me.Panel29.ResumeLayout(False)
        Me.opage생산완료현황.ResumeLayout(False)
        CType(Me.fgrid월간생산완료현황, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.월간일별생산완료현황BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel25.ResumeLayout(False)
        Me.opage출고현황.ResumeLayout(False)
        CType(Me.fgrid월간출고현황, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.opage재고현황.ResumeLayout(False)
        Me.Panel26.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.gboxTotalInfo.ResumeLayout(False)
        Me.pan매출현황.ResumeLayout(False)
        CType(Me.fgrid매출Detail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.매출디테일BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel13.ResumeLayout(False)
        CType(Me.fgrid매출Master, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.일매출리스트BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel12.ResumeLayout(False)
        Me.pan매입현황.ResumeLayout(False)
        CType(Me.fgrid매입Detail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.구매디테일BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        CType(Me.fgrid매입Master, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.일구매리스트BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel10.ResumeLayout(False)
        Me.pan생산현황.ResumeLayout(False)
        CType(Me.fgrid생산완료Detail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.생산완료디테일BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        CType(Me.fgrid생산완료Master, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.일생산완료리스트BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel14.ResumeLayout(False)
        Me.pan재고현황.ResumeLayout(False)
        CType(Me.C1FlexGrid8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel17.ResumeLayout(False)
        CType(Me.C1FlexGrid9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel18.ResumeLayout(False)
        Me.pan출고현황.ResumeLayout(False)
        CType(Me.C1FlexGrid6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel15.ResumeLayout(False)
        CType(Me.C1FlexGrid7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel16.ResumeLayout(False)
        Me.pan미지급현황.ResumeLayout(False)
        CType(Me.C1FlexGrid14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel23.ResumeLayout(False)
        CType(Me.C1FlexGrid15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel24.ResumeLayout(False)
        Me.pan미수금현황.ResumeLayout(False)
        CType(Me.C1FlexGrid12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel21.ResumeLayout(False)
        CType(Me.C1FlexGrid13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel22.ResumeLayout(False)
        Me.pan생산의뢰현황.ResumeLayout(False)
        CType(Me.fgrid생산의뢰Detail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.생산의뢰디테일BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel20.ResumeLayout(False)
        CType(Me.fgrid생산의뢰Master, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.일생산의뢰리스트BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel28.ResumeLayout(False)
        Me.gboxClientMeip.ResumeLayout(False)
        Me.PanMeipInfo.ResumeLayout(False)
        Me.PanMeipInfo.PerformLayout()
        CType(Me.txt매입_더존code, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk매입_외부가공업체, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt매입_부가세, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt매입_출금계좌, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk매입_계속거래, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt매입_결제일자, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt매입_결제코드, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt매입_팩스, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt매입_전화번호, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt매입_담당자, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt매입_대표자, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt매입_주소, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt매입_사업자번호, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt매입_업체명, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel36.ResumeLayout(False)
        Me.Panel35.ResumeLayout(False)
        Me.gboxClientMech.ResumeLayout(False)
        Me.PanMechInfo.ResumeLayout(False)
        Me.PanMechInfo.PerformLayout()
        CType(Me.txt매출_업체등록일, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt매출_이메일, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt매출_화물지, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt매출_더존코드, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk매출_거래여부, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt매출_수금조건, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt매출_수금일, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt매출_팩스, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt매출_전화, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt매출_주민번호, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt매출_종목, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt매출_업태, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt매출_주소, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt매출_사업자번호, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt매출_대표자, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt매출_Vat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt매출_할인율, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt매출_영업형태, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk매출_출고정지, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt매출_담당, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt매출_업체명, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel34.ResumeLayout(False)
        Me.Panel33.ResumeLayout(False)
        CType(Me.미지급BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.미수금BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
