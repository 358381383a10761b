Partial Class fmMain
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    '메모: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
        '이 메서드의 코드 창에서 수정하지 마십시오.
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmMain))
        Me.Panel9.Size = New System.Drawing.Size(197, 42)
        Me.Panel9.TabIndex = 4
        '
        'DateTimePicker3
        '
        Me.DateTimePicker3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DateTimePicker3.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.DateTimePicker3.Location = New System.Drawing.Point(0, 21)
        Me.DateTimePicker3.Name = "DateTimePicker3"
        Me.DateTimePicker3.Size = New System.Drawing.Size(197, 21)
        Me.DateTimePicker3.TabIndex = 1
        '
        'DateTimePicker4
        '
        Me.DateTimePicker4.Dock = System.Windows.Forms.DockStyle.Top
        Me.DateTimePicker4.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.DateTimePicker4.Location = New System.Drawing.Point(0, 0)
        Me.DateTimePicker4.Name = "DateTimePicker4"
        Me.DateTimePicker4.Size = New System.Drawing.Size(197, 21)
        Me.DateTimePicker4.TabIndex = 0
        '
        'opage재고현황
        '
        Me.opage재고현황.Controls.Add(Me.Panel26)
        Me.opage재고현황.Name = "opage재고현황"
        Me.opage재고현황.PageVisible = False
        Me.opage재고현황.Size = New System.Drawing.Size(446, 364)
        Me.opage재고현황.Text = "재고 현황"
        '
        'Panel26
        '
        Me.Panel26.Controls.Add(Me.Button16)
        Me.Panel26.Controls.Add(Me.Button58)
        Me.Panel26.Controls.Add(Me.Button59)
        Me.Panel26.Controls.Add(Me.Button60)
        Me.Panel26.Controls.Add(Me.Panel27)
        Me.Panel26.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel26.Location = New System.Drawing.Point(0, 0)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(446, 42)
        Me.Panel26.TabIndex = 7
        '
        'Button16
        '
        Me.Button16.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button16.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Button16.Location = New System.Drawing.Point(285, 0)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(44, 42)
        Me.Button16.TabIndex = 12
        Me.Button16.Text = "익월"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button58
        '
        Me.Button58.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button58.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Button58.Location = New System.Drawing.Point(241, 0)
        Me.Button58.Name = "Button58"
        Me.Button58.Size = New System.Drawing.Size(44, 42)
        Me.Button58.TabIndex = 11
        Me.Button58.Text = "금월"
        Me.Button58.UseVisualStyleBackColor = True
        '
        'Button59
        '
        Me.Button59.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button59.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Button59.Location = New System.Drawing.Point(197, 0)
        Me.Button59.Name = "Button59"
        Me.Button59.Size = New System.Drawing.Size(44, 42)
        Me.Button59.TabIndex = 10
        Me.Button59.Text = "전월"
        Me.Button59.UseVisualStyleBackColor = True
        '
        'Button60
        '
        Me.Button60.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button60.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Button60.Location = New System.Drawing.Point(380, 0)
        Me.Button60.Name = "Button60"
        Me.Button60.Size = New System.Drawing.Size(66, 42)
        Me.Button60.TabIndex = 9
        Me.Button60.Text = "새로고침"
        Me.Button60.UseVisualStyleBackColor = True
        '
        'Panel27
        '
        Me.Panel27.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel27.Location = New System.Drawing.Point(0, 0)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(197, 42)
        Me.Panel27.TabIndex = 4
        '
        'opage미수금현황
        '
        Me.opage미수금현황.Name = "opage미수금현황"
        Me.opage미수금현황.PageVisible = False
        Me.opage미수금현황.Size = New System.Drawing.Size(446, 364)
        Me.opage미수금현황.Text = "미수금 현황"
        '
        'opage미지급현황
        '
        Me.opage미지급현황.Name = "opage미지급현황"
        Me.opage미지급현황.PageVisible = False
        Me.opage미지급현황.Size = New System.Drawing.Size(446, 336)
        Me.opage미지급현황.Text = "미지급 현황"
        '
        'Panel4
        '
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(446, 10)
        Me.Panel4.TabIndex = 1
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.IsSplitterFixed = True
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.lbl조건조회)
        Me.SplitContainer2.Panel1.Controls.Add(Me.lbl품목별월간재고수불)
        Me.SplitContainer2.Panel1.Controls.Add(Me.lblDetail출금)
        Me.SplitContainer2.Panel1.Controls.Add(Me.lblDetail입금)
        Me.SplitContainer2.Panel1.Controls.Add(Me.lblDetail출고)
        Me.SplitContainer2.Panel1.Controls.Add(Me.lblDetail매입반품)
        Me.SplitContainer2.Panel1.Controls.Add(Me.lblDetail반품)
        Me.SplitContainer2.Panel1.Controls.Add(Me.lblDetail매입)
        Me.SplitContainer2.Panel1.Controls.Add(Me.lblDetail매출)
        Me.SplitContainer2.Panel1.Controls.Add(Me.lblDetail생산완료)
        Me.SplitContainer2.Panel1.Controls.Add(Me.lblDetail생산의뢰)
        Me.SplitContainer2.Panel1.Controls.Add(Me.lblDetail구매발주)
        Me.SplitContainer2.Panel1MinSize = 10
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.AutoScroll = True
        Me.SplitContainer2.Panel2.Controls.Add(Me.gboxTotalInfo)
        Me.SplitContainer2.Panel2.Controls.Add(Me.gboxClientMeip)
        Me.SplitContainer2.Panel2.Controls.Add(Me.gboxClientMech)
        Me.SplitContainer2.Panel2MinSize = 0
        Me.SplitContainer2.Size = New System.Drawing.Size(830, 656)
        Me.SplitContainer2.SplitterDistance = 25
        Me.SplitContainer2.SplitterWidth = 5
        Me.SplitContainer2.TabIndex = 0
        '
        'lbl조건조회
        '
        Me.lbl조건조회.AutoEllipsis = True
        Me.lbl조건조회.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl조건조회.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl조건조회.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl조건조회.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl조건조회.Location = New System.Drawing.Point(902, 0)
        Me.lbl조건조회.Name = "lbl조건조회"
        Me.lbl조건조회.Size = New System.Drawing.Size(92, 23)
        Me.lbl조건조회.TabIndex = 11
        Me.lbl조건조회.Text = "조건조회:Alt+A"
        Me.lbl조건조회.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl품목별월간재고수불
        '
        Me.lbl품목별월간재고수불.AutoEllipsis = True
        Me.lbl품목별월간재고수불.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl품목별월간재고수불.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl품목별월간재고수불.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl품목별월간재고수불.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl품목별월간재고수불.Location = New System.Drawing.Point(810, 0)
        Me.lbl품목별월간재고수불.Name = "lbl품목별월간재고수불"
        Me.lbl품목별월간재고수불.Size = New System.Drawing.Size(92, 23)
        Me.lbl품목별월간재고수불.TabIndex = 10
        Me.lbl품목별월간재고수불.Text = "재고수불:Alt+Z"
        Me.lbl품목별월간재고수불.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDetail출금
        '
        Me.lblDetail출금.AutoEllipsis = True
        Me.lblDetail출금.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDetail출금.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDetail출금.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblDetail출금.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblDetail출금.Location = New System.Drawing.Point(740, 0)
        Me.lblDetail출금.Name = "lblDetail출금"
        Me.lblDetail출금.Size = New System.Drawing.Size(70, 23)
        Me.lblDetail출금.TabIndex = 9
        Me.lblDetail출금.Text = "출금:Alt+0"
        Me.lblDetail출금.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDetail입금
        '
        Me.lblDetail입금.AutoEllipsis = True
        Me.lblDetail입금.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDetail입금.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDetail입금.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblDetail입금.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblDetail입금.Location = New System.Drawing.Point(670, 0)
        Me.lblDetail입금.Name = "lblDetail입금"
        Me.lblDetail입금.Size = New System.Drawing.Size(70, 23)
        Me.lblDetail입금.TabIndex = 8
        Me.lblDetail입금.Text = "입금:Alt+9"
        Me.lblDetail입금.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDetail출고
        '
        Me.lblDetail출고.AutoEllipsis = True
        Me.lblDetail출고.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDetail출고.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDetail출고.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblDetail출고.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblDetail출고.Location = New System.Drawing.Point(600, 0)
        Me.lblDetail출고.Name = "lblDetail출고"
        Me.lblDetail출고.Size = New System.Drawing.Size(70, 23)
        Me.lblDetail출고.TabIndex = 7
        Me.lblDetail출고.Text = "출고:Alt+8"
        Me.lblDetail출고.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblDetail출고.Visible = False
        '
        'lblDetail매입반품
        '
        Me.lblDetail매입반품.AutoEllipsis = True
        Me.lblDetail매입반품.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDetail매입반품.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDetail매입반품.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblDetail매입반품.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblDetail매입반품.Location = New System.Drawing.Point(508, 0)
        Me.lblDetail매입반품.Name = "lblDetail매입반품"
        Me.lblDetail매입반품.Size = New System.Drawing.Size(92, 23)
        Me.lblDetail매입반품.TabIndex = 6
        Me.lblDetail매입반품.Text = "매입반품:Alt+7"
        Me.lblDetail매입반품.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblDetail매입반품.Visible = False
        '
        'lblDetail반품
        '
        Me.lblDetail반품.AutoEllipsis = True
        Me.lblDetail반품.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDetail반품.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDetail반품.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblDetail반품.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblDetail반품.Location = New System.Drawing.Point(438, 0)
        Me.lblDetail반품.Name = "lblDetail반품"
        Me.lblDetail반품.Size = New System.Drawing.Size(70, 23)
        Me.lblDetail반품.TabIndex = 5
        Me.lblDetail반품.Text = "반품:Alt+6"
        Me.lblDetail반품.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDetail매입
        '
        Me.lblDetail매입.AutoEllipsis = True
        Me.lblDetail매입.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDetail매입.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDetail매입.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblDetail매입.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblDetail매입.Location = New System.Drawing.Point(346, 0)
        Me.lblDetail매입.Name = "lblDetail매입"
        Me.lblDetail매입.Size = New System.Drawing.Size(92, 23)
        Me.lblDetail매입.TabIndex = 4
        Me.lblDetail매입.Text = "매입구매:Alt+5"
        Me.lblDetail매입.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDetail매출
        '
        Me.lblDetail매출.AutoEllipsis = True
        Me.lblDetail매출.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDetail매출.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDetail매출.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblDetail매출.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblDetail매출.Location = New System.Drawing.Point(276, 0)
        Me.lblDetail매출.Name = "lblDetail매출"
        Me.lblDetail매출.Size = New System.Drawing.Size(70, 23)
        Me.lblDetail매출.TabIndex = 3
        Me.lblDetail매출.Text = "매출:Alt+4"
        Me.lblDetail매출.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDetail생산완료
        '
        Me.lblDetail생산완료.AutoEllipsis = True
        Me.lblDetail생산완료.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDetail생산완료.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDetail생산완료.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblDetail생산완료.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblDetail생산완료.Location = New System.Drawing.Point(184, 0)
        Me.lblDetail생산완료.Name = "lblDetail생산완료"
        Me.lblDetail생산완료.Size = New System.Drawing.Size(92, 23)
        Me.lblDetail생산완료.TabIndex = 2
        Me.lblDetail생산완료.Text = "생산완료:Alt+3"
        Me.lblDetail생산완료.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDetail생산의뢰
        '
        Me.lblDetail생산의뢰.AutoEllipsis = True
        Me.lblDetail생산의뢰.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDetail생산의뢰.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDetail생산의뢰.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblDetail생산의뢰.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblDetail생산의뢰.Location = New System.Drawing.Point(92, 0)
        Me.lblDetail생산의뢰.Name = "lblDetail생산의뢰"
        Me.lblDetail생산의뢰.Size = New System.Drawing.Size(92, 23)
        Me.lblDetail생산의뢰.TabIndex = 1
        Me.lblDetail생산의뢰.Text = "생산의뢰:Alt+2"
        Me.lblDetail생산의뢰.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDetail구매발주
        '
        Me.lblDetail구매발주.AutoEllipsis = True
        Me.lblDetail구매발주.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDetail구매발주.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDetail구매발주.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblDetail구매발주.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblDetail구매발주.Location = New System.Drawing.Point(0, 0)
        Me.lblDetail구매발주.Name = "lblDetail구매발주"
        Me.lblDetail구매발주.Size = New System.Drawing.Size(92, 23)
        Me.lblDetail구매발주.TabIndex = 0
        Me.lblDetail구매발주.Text = "구매발주:Alt+1"
        Me.lblDetail구매발주.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gboxTotalInfo
        '
        Me.gboxTotalInfo.BackColor = System.Drawing.SystemColors.Control
        Me.gboxTotalInfo.Controls.Add(Me.pan매출현황)
        Me.gboxTotalInfo.Controls.Add(Me.pan매입현황)
        Me.gboxTotalInfo.Controls.Add(Me.pan생산현황)
        Me.gboxTotalInfo.Controls.Add(Me.pan재고현황)
        Me.gboxTotalInfo.Controls.Add(Me.pan출고현황)
        Me.gboxTotalInfo.Controls.Add(Me.pan미지급현황)
        Me.gboxTotalInfo.Controls.Add(Me.pan미수금현황)
        Me.gboxTotalInfo.Controls.Add(Me.pan생산의뢰현황)
        Me.gboxTotalInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gboxTotalInfo.Location = New System.Drawing.Point(0, 0)
        Me.gboxTotalInfo.Name = "gboxTotalInfo"
        Me.gboxTotalInfo.Size = New System.Drawing.Size(828, 624)
        Me.gboxTotalInfo.TabIndex = 3
        Me.gboxTotalInfo.TabStop = False
        '
        'pan매출현황
        '
        Me.pan매출현황.Controls.Add(Me.fgrid매출Detail)
        Me.pan매출현황.Controls.Add(Me.Panel13)
        Me.pan매출현황.Controls.Add(Me.fgrid매출Master)
        Me.pan매출현황.Controls.Add(Me.Panel12)
        Me.pan매출현황.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pan매출현황.Location = New System.Drawing.Point(3, 17)
        Me.pan매출현황.Name = "pan매출현황"
        Me.pan매출현황.Size = New System.Drawing.Size(822, 604)
        Me.pan매출현황.TabIndex = 0
        '
        'fgrid매출Detail
        '
        Me.fgrid매출Detail.AllowEditing = False
        Me.fgrid매출Detail.AutoResize = True
        Me.fgrid매출Detail.ColumnInfo = resources.GetString("fgrid매출Detail.ColumnInfo")
        Me.fgrid매출Detail.DataSource = Me.매출디테일BindingSource
        Me.fgrid매출Detail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgrid매출Detail.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgrid매출Detail.Location = New System.Drawing.Point(0, 399)
        Me.fgrid매출Detail.Name = "fgrid매출Detail"
        Me.fgrid매출Detail.Rows.Count = 1
        Me.fgrid매출Detail.Rows.DefaultSize = 20
        Me.fgrid매출Detail.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgrid매출Detail.Size = New System.Drawing.Size(822, 205)
        Me.fgrid매출Detail.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        Me.fgrid매출Detail.TabIndex = 8
        Me.fgrid매출Detail.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        '매출디테일BindingSource
        '
        Me.매출디테일BindingSource.DataMember = "매출디테일"
        Me.매출디테일BindingSource.DataSource = Me.VELTAFEN21DBDataSet
        '
        'Panel13
        '
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel13.Controls.Add(Me.lbl매출Detail)
        Me.Panel13.Controls.Add(Me.Button19)
        Me.Panel13.Controls.Add(Me.Button20)
        Me.Panel13.Controls.Add(Me.Button21)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel13.Location = New System.Drawing.Point(0, 367)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(822, 32)
        Me.Panel13.TabIndex = 7
        '
        'lbl매출Detail
        '
        Me.lbl매출Detail.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl매출Detail.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl매출Detail.Location = New System.Drawing.Point(0, 0)
        Me.lbl매출Detail.Name = "lbl매출Detail"
        Me.lbl매출Detail.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.lbl매출Detail.Size = New System.Drawing.Size(370, 28)
        Me.lbl매출Detail.TabIndex = 6
        Me.lbl매출Detail.Text = "매출전표상세"
        Me.lbl매출Detail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button19
        '
        Me.Button19.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button19.Location = New System.Drawing.Point(626, 0)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(64, 28)
        Me.Button19.TabIndex = 5
        Me.Button19.Text = "Button19"
        Me.Button19.UseVisualStyleBackColor = True
        Me.Button19.Visible = False
        '
        'Button20
        '
        Me.Button20.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button20.Location = New System.Drawing.Point(690, 0)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(64, 28)
        Me.Button20.TabIndex = 4
        Me.Button20.Text = "Button20"
        Me.Button20.UseVisualStyleBackColor = True
        Me.Button20.Visible = False
        '
        'Button21
        '
        Me.Button21.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button21.Location = New System.Drawing.Point(754, 0)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(64, 28)
        Me.Button21.TabIndex = 3
        Me.Button21.Text = "Button21"
        Me.Button21.UseVisualStyleBackColor = True
        Me.Button21.Visible = False
        '
        'fgrid매출Master
        '
        Me.fgrid매출Master.AllowEditing = False
        Me.fgrid매출Master.AllowFiltering = True
        Me.fgrid매출Master.AutoResize = True
        Me.fgrid매출Master.ColumnInfo = resources.GetString("fgrid매출Master.ColumnInfo")
        Me.fgrid매출Master.DataSource = Me.일매출리스트BindingSource
        Me.fgrid매출Master.Dock = System.Windows.Forms.DockStyle.Top
        Me.fgrid매출Master.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgrid매출Master.Location = New System.Drawing.Point(0, 32)
        Me.fgrid매출Master.Name = "fgrid매출Master"
        Me.fgrid매출Master.Rows.Count = 1
        Me.fgrid매출Master.Rows.DefaultSize = 20
        Me.fgrid매출Master.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgrid매출Master.Size = New System.Drawing.Size(822, 335)
        Me.fgrid매출Master.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        Me.fgrid매출Master.TabIndex = 6
        Me.fgrid매출Master.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        '일매출리스트BindingSource
        '
        Me.일매출리스트BindingSource.DataMember = "일매출리스트"
        Me.일매출리스트BindingSource.DataSource = Me.VELTAFEN21DBDataSet
        '
        'Panel12
        '
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel12.Controls.Add(Me.lbl매출Master)
        Me.Panel12.Controls.Add(Me.Button18)
        Me.Panel12.Controls.Add(Me.Button17)
        Me.Panel12.Controls.Add(Me.Button1)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel12.Location = New System.Drawing.Point(0, 0)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(822, 32)
        Me.Panel12.TabIndex = 5
        '
        'lbl매출Master
        '
        Me.lbl매출Master.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl매출Master.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl매출Master.Location = New System.Drawing.Point(0, 0)
        Me.lbl매출Master.Name = "lbl매출Master"
        Me.lbl매출Master.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.lbl매출Master.Size = New System.Drawing.Size(370, 28)
        Me.lbl매출Master.TabIndex = 3
        Me.lbl매출Master.Text = "매출현황"
        Me.lbl매출Master.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button18
        '
        Me.Button18.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button18.Location = New System.Drawing.Point(626, 0)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(64, 28)
        Me.Button18.TabIndex = 2
        Me.Button18.Text = "Button18"
        Me.Button18.UseVisualStyleBackColor = True
        Me.Button18.Visible = False
        '
        'Button17
        '
        Me.Button17.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button17.Location = New System.Drawing.Point(690, 0)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(64, 28)
        Me.Button17.TabIndex = 1
        Me.Button17.Text = "Button17"
        Me.Button17.UseVisualStyleBackColor = True
        Me.Button17.Visible = False
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button1.Location = New System.Drawing.Point(754, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(64, 28)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'pan매입현황
        '
        Me.pan매입현황.Controls.Add(Me.fgrid매입Detail)
        Me.pan매입현황.Controls.Add(Me.Panel7)
        Me.pan매입현황.Controls.Add(Me.fgrid매입Master)
        Me.pan매입현황.Controls.Add(Me.Panel10)
        Me.pan매입현황.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pan매입현황.Location = New System.Drawing.Point(3, 17)
        Me.pan매입현황.Name = "pan매입현황"
        Me.pan매입현황.Size = New System.Drawing.Size(822, 604)
        Me.pan매입현황.TabIndex = 1
        '
        'fgrid매입Detail
        '
        Me.fgrid매입Detail.AllowEditing = False
        Me.fgrid매입Detail.AutoResize = True
        Me.fgrid매입Detail.ColumnInfo = resources.GetString("fgrid매입Detail.ColumnInfo")
        Me.fgrid매입Detail.DataSource = Me.구매디테일BindingSource
        Me.fgrid매입Detail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgrid매입Detail.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgrid매입Detail.Location = New System.Drawing.Point(0, 399)
        Me.fgrid매입Detail.Name = "fgrid매입Detail"
        Me.fgrid매입Detail.Rows.Count = 1
        Me.fgrid매입Detail.Rows.DefaultSize = 20
        Me.fgrid매입Detail.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgrid매입Detail.Size = New System.Drawing.Size(822, 205)
        Me.fgrid매입Detail.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        Me.fgrid매입Detail.TabIndex = 8
        Me.fgrid매입Detail.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        '구매디테일BindingSource
        '
        Me.구매디테일BindingSource.DataMember = "구매디테일"
        Me.구매디테일BindingSource.DataSource = Me.VELTAFEN21DBDataSet
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel7.Controls.Add(Me.lbl매입Detail)
        Me.Panel7.Controls.Add(Me.Button2)
        Me.Panel7.Controls.Add(Me.Button3)
        Me.Panel7.Controls.Add(Me.Button4)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(0, 367)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(822, 32)
        Me.Panel7.TabIndex = 7
        '
        'lbl매입Detail
        '
        Me.lbl매입Detail.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl매입Detail.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl매입Detail.Location = New System.Drawing.Point(0, 0)
        Me.lbl매입Detail.Name = "lbl매입Detail"
        Me.lbl매입Detail.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.lbl매입Detail.Size = New System.Drawing.Size(370, 28)
        Me.lbl매입Detail.TabIndex = 6
        Me.lbl매입Detail.Text = "매입전표상세"
        Me.lbl매입Detail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button2
        '
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button2.Location = New System.Drawing.Point(626, 0)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(64, 28)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Button3
        '
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button3.Location = New System.Drawing.Point(690, 0)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(64, 28)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'Button4
        '
        Me.Button4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button4.Location = New System.Drawing.Point(754, 0)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(64, 28)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'fgrid매입Master
        '
        Me.fgrid매입Master.AllowEditing = False
        Me.fgrid매입Master.AutoResize = True
        Me.fgrid매입Master.ColumnInfo = resources.GetString("fgrid매입Master.ColumnInfo")
        Me.fgrid매입Master.DataSource = Me.일구매리스트BindingSource
        Me.fgrid매입Master.Dock = System.Windows.Forms.DockStyle.Top
        Me.fgrid매입Master.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgrid매입Master.Location = New System.Drawing.Point(0, 32)
        Me.fgrid매입Master.Name = "fgrid매입Master"
        Me.fgrid매입Master.Rows.Count = 1
        Me.fgrid매입Master.Rows.DefaultSize = 20
        Me.fgrid매입Master.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgrid매입Master.Size = New System.Drawing.Size(822, 335)
        Me.fgrid매입Master.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        Me.fgrid매입Master.TabIndex = 6
        Me.fgrid매입Master.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        '일구매리스트BindingSource
        '
        Me.일구매리스트BindingSource.DataMember = "일구매리스트"
        Me.일구매리스트BindingSource.DataSource = Me.VELTAFEN21DBDataSet
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel10.Controls.Add(Me.lbl매입Master)
        Me.Panel10.Controls.Add(Me.Button5)
        Me.Panel10.Controls.Add(Me.Button6)
        Me.Panel10.Controls.Add(Me.Button7)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel10.Location = New System.Drawing.Point(0, 0)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(822, 32)
        Me.Panel10.TabIndex = 5
        '
        'lbl매입Master
        '
        Me.lbl매입Master.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl매입Master.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl매입Master.Location = New System.Drawing.Point(0, 0)
        Me.lbl매입Master.Name = "lbl매입Master"
        Me.lbl매입Master.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.lbl매입Master.Size = New System.Drawing.Size(370, 28)
        Me.lbl매입Master.TabIndex = 3
        Me.lbl매입Master.Text = "매입현황"
        Me.lbl매입Master.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button5
        '
        Me.Button5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button5.Location = New System.Drawing.Point(626, 0)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(64, 28)
        Me.Button5.TabIndex = 2
        Me.Button5.Text = "Button5"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'Button6
        '
        Me.Button6.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button6.Location = New System.Drawing.Point(690, 0)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(64, 28)
        Me.Button6.TabIndex = 1
        Me.Button6.Text = "Button6"
        Me.Button6.UseVisualStyleBackColor = True
        Me.Button6.Visible = False
        '
        'Button7
        '
        Me.Button7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button7.Location = New System.Drawing.Point(754, 0)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(64, 28)
        Me.Button7.TabIndex = 0
        Me.Button7.Text = "Button7"
        Me.Button7.UseVisualStyleBackColor = True
        Me.Button7.Visible = False
        '
        'pan생산현황
        '
        Me.pan생산현황.Controls.Add(Me.fgrid생산완료Detail)
        Me.pan생산현황.Controls.Add(Me.Panel11)
        Me.pan생산현황.Controls.Add(Me.fgrid생산완료Master)
        Me.pan생산현황.Controls.Add(Me.Panel14)
        Me.pan생산현황.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pan생산현황.Location = New System.Drawing.Point(3, 17)
        Me.pan생산현황.Name = "pan생산현황"
        Me.pan생산현황.Size = New System.Drawing.Size(822, 604)
        Me.pan생산현황.TabIndex = 2
        '
        'fgrid생산완료Detail
        '
        Me.fgrid생산완료Detail.AllowEditing = False
        Me.fgrid생산완료Detail.ColumnInfo = resources.GetString("fgrid생산완료Detail.ColumnInfo")
        Me.fgrid생산완료Detail.DataSource = Me.생산완료디테일BindingSource
        Me.fgrid생산완료Detail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgrid생산완료Detail.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgrid생산완료Detail.Location = New System.Drawing.Point(0, 399)
        Me.fgrid생산완료Detail.Name = "fgrid생산완료Detail"
        Me.fgrid생산완료Detail.Rows.Count = 1
        Me.fgrid생산완료Detail.Rows.DefaultSize = 20
        Me.fgrid생산완료Detail.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgrid생산완료Detail.Size = New System.Drawing.Size(822, 205)
        Me.fgrid생산완료Detail.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        Me.fgrid생산완료Detail.TabIndex = 8
        Me.fgrid생산완료Detail.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        '생산완료디테일BindingSource
        '
        Me.생산완료디테일BindingSource.DataMember = "생산완료디테일"
        Me.생산완료디테일BindingSource.DataSource = Me.VELTAFEN21DBDataSet
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel11.Controls.Add(Me.lbl생산완료Detail)
        Me.Panel11.Controls.Add(Me.Button8)
        Me.Panel11.Controls.Add(Me.Button9)
        Me.Panel11.Controls.Add(Me.Button10)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel11.Location = New System.Drawing.Point(0, 367)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(822, 32)
        Me.Panel11.TabIndex = 7
        '
        'lbl생산완료Detail
        '
        Me.lbl생산완료Detail.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl생산완료Detail.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl생산완료Detail.Location = New System.Drawing.Point(0, 0)
        Me.lbl생산완료Detail.Name = "lbl생산완료Detail"
        Me.lbl생산완료Detail.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.lbl생산완료Detail.Size = New System.Drawing.Size(370, 28)
        Me.lbl생산완료Detail.TabIndex = 6
        Me.lbl생산완료Detail.Text = "생산완료현황 상세"
        Me.lbl생산완료Detail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button8
        '
        Me.Button8.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button8.Location = New System.Drawing.Point(626, 0)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(64, 28)
        Me.Button8.TabIndex = 5
        Me.Button8.Text = "Button8"
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Visible = False
        '
        'Button9
        '
        Me.Button9.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button9.Location = New System.Drawing.Point(690, 0)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(64, 28)
        Me.Button9.TabIndex = 4
        Me.Button9.Text = "Button9"
        Me.Button9.UseVisualStyleBackColor = True
        Me.Button9.Visible = False
        '
        'Button10
        '
        Me.Button10.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button10.Location = New System.Drawing.Point(754, 0)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(64, 28)
        Me.Button10.TabIndex = 3
        Me.Button10.Text = "Button10"
        Me.Button10.UseVisualStyleBackColor = True
        Me.Button10.Visible = False
        '
        'fgrid생산완료Master
        '
        Me.fgrid생산완료Master.AllowEditing = False
        Me.fgrid생산완료Master.ColumnInfo = resources.GetString("fgrid생산완료Master.ColumnInfo")
        Me.fgrid생산완료Master.DataSource = Me.일생산완료리스트BindingSource
        Me.fgrid생산완료Master.Dock = System.Windows.Forms.DockStyle.Top
        Me.fgrid생산완료Master.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgrid생산완료Master.Location = New System.Drawing.Point(0, 32)
        Me.fgrid생산완료Master.Name = "fgrid생산완료Master"
        Me.fgrid생산완료Master.Rows.Count = 1
        Me.fgrid생산완료Master.Rows.DefaultSize = 20
        Me.fgrid생산완료Master.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgrid생산완료Master.Size = New System.Drawing.Size(822, 335)
        Me.fgrid생산완료Master.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        Me.fgrid생산완료Master.TabIndex = 6
        Me.fgrid생산완료Master.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        '일생산완료리스트BindingSource
        '
        Me.일생산완료리스트BindingSource.DataMember = "일생산완료리스트"
        Me.일생산완료리스트BindingSource.DataSource = Me.VELTAFEN21DBDataSet
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel14.Controls.Add(Me.lbl생산완료Master)
        Me.Panel14.Controls.Add(Me.Button11)
        Me.Panel14.Controls.Add(Me.Button22)
        Me.Panel14.Controls.Add(Me.Button23)
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel14.Location = New System.Drawing.Point(0, 0)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(822, 32)
        Me.Panel14.TabIndex = 5
        '
        'lbl생산완료Master
        '
        Me.lbl생산완료Master.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl생산완료Master.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl생산완료Master.Location = New System.Drawing.Point(0, 0)
        Me.lbl생산완료Master.Name = "lbl생산완료Master"
        Me.lbl생산완료Master.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.lbl생산완료Master.Size = New System.Drawing.Size(370, 28)
        Me.lbl생산완료Master.TabIndex = 3
        Me.lbl생산완료Master.Text = "생산완료현황"
        Me.lbl생산완료Master.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button11
        '
        Me.Button11.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button11.Location = New System.Drawing.Point(626, 0)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(64, 28)
        Me.Button11.TabIndex = 2
        Me.Button11.Text = "Button11"
        Me.Button11.UseVisualStyleBackColor = True
        Me.Button11.Visible = False
        '
        'Button22
        '
        Me.Button22.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button22.Location = New System.Drawing.Point(690, 0)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(64, 28)
        Me.Button22.TabIndex = 1
        Me.Button22.Text = "Button22"
        Me.Button22.UseVisualStyleBackColor = True
        Me.Button22.Visible = False
        '
        'Button23
        '
        Me.Button23.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button23.Location = New System.Drawing.Point(754, 0)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(64, 28)
        Me.Button23.TabIndex = 0
        Me.Button23.Text = "Button23"
        Me.Button23.UseVisualStyleBackColor = True
        Me.Button23.Visible = False
        '
        'pan재고현황
        '
        Me.pan재고현황.Controls.Add(Me.C1FlexGrid8)
        Me.pan재고현황.Controls.Add(Me.Panel17)
        Me.pan재고현황.Controls.Add(Me.C1FlexGrid9)
        Me.pan재고현황.Controls.Add(Me.Panel18)
        Me.pan재고현황.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pan재고현황.Location = New System.Drawing.Point(3, 17)
        Me.pan재고현황.Name = "pan재고현황"
        Me.pan재고현황.Size = New System.Drawing.Size(822, 604)
        Me.pan재고현황.TabIndex = 4
        '
        'C1FlexGrid8
        '
        Me.C1FlexGrid8.AllowEditing = False
        Me.C1FlexGrid8.ColumnInfo = resources.GetString("C1FlexGrid8.ColumnInfo")
        Me.C1FlexGrid8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1FlexGrid8.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.C1FlexGrid8.Location = New System.Drawing.Point(0, 399)
        Me.C1FlexGrid8.Name = "C1FlexGrid8"
        Me.C1FlexGrid8.Rows.Count = 1
        Me.C1FlexGrid8.Rows.DefaultSize = 20
        Me.C1FlexGrid8.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.C1FlexGrid8.Size = New System.Drawing.Size(822, 205)
        Me.C1FlexGrid8.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        Me.C1FlexGrid8.TabIndex = 8
        Me.C1FlexGrid8.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'Panel17
        '
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel17.Controls.Add(Me.Label8)
        Me.Panel17.Controls.Add(Me.Button30)
        Me.Panel17.Controls.Add(Me.Button31)
        Me.Panel17.Controls.Add(Me.Button32)
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel17.Location = New System.Drawing.Point(0, 367)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(822, 32)
        Me.Panel17.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label8.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.Label8.Size = New System.Drawing.Size(370, 28)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "재고현황 상세"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button30
        '
        Me.Button30.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button30.Location = New System.Drawing.Point(626, 0)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(64, 28)
        Me.Button30.TabIndex = 5
        Me.Button30.Text = "Button30"
        Me.Button30.UseVisualStyleBackColor = True
        Me.Button30.Visible = False
        '
        'Button31
        '
        Me.Button31.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button31.Location = New System.Drawing.Point(690, 0)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(64, 28)
        Me.Button31.TabIndex = 4
        Me.Button31.Text = "Button31"
        Me.Button31.UseVisualStyleBackColor = True
        Me.Button31.Visible = False
        '
        'Button32
        '
        Me.Button32.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button32.Location = New System.Drawing.Point(754, 0)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(64, 28)
        Me.Button32.TabIndex = 3
        Me.Button32.Text = "Button32"
        Me.Button32.UseVisualStyleBackColor = True
        Me.Button32.Visible = False
        '
        'C1FlexGrid9
        '
        Me.C1FlexGrid9.AllowEditing = False
        Me.C1FlexGrid9.ColumnInfo = resources.GetString("C1FlexGrid9.ColumnInfo")
        Me.C1FlexGrid9.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1FlexGrid9.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.C1FlexGrid9.Location = New System.Drawing.Point(0, 32)
        Me.C1FlexGrid9.Name = "C1FlexGrid9"
        Me.C1FlexGrid9.Rows.Count = 1
        Me.C1FlexGrid9.Rows.DefaultSize = 20
        Me.C1FlexGrid9.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.C1FlexGrid9.Size = New System.Drawing.Size(822, 335)
        Me.C1FlexGrid9.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        Me.C1FlexGrid9.TabIndex = 6
        Me.C1FlexGrid9.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'Panel18
        '
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel18.Controls.Add(Me.Label9)
        Me.Panel18.Controls.Add(Me.Button33)
        Me.Panel18.Controls.Add(Me.Button34)
        Me.Panel18.Controls.Add(Me.Button35)
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel18.Location = New System.Drawing.Point(0, 0)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(822, 32)
        Me.Panel18.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label9.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.Label9.Size = New System.Drawing.Size(370, 28)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "재고현황"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button33
        '
        Me.Button33.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button33.Location = New System.Drawing.Point(626, 0)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(64, 28)
        Me.Button33.TabIndex = 2
        Me.Button33.Text = "Button33"
        Me.Button33.UseVisualStyleBackColor = True
        Me.Button33.Visible = False
        '
        'Button34
        '
        Me.Button34.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button34.Location = New System.Drawing.Point(690, 0)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(64, 28)
        Me.Button34.TabIndex = 1
        Me.Button34.Text = "Button34"
        Me.Button34.UseVisualStyleBackColor = True
        Me.Button34.Visible = False
        '
        'Button35
        '
        Me.Button35.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button35.Location = New System.Drawing.Point(754, 0)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(64, 28)
        Me.Button35.TabIndex = 0
        Me.Button35.Text = "Button35"
        Me.Button35.UseVisualStyleBackColor = True
        Me.Button35.Visible = False
        '
        'pan출고현황
        '
        Me.pan출고현황.Controls.Add(Me.C1FlexGrid6)
        Me.pan출고현황.Controls.Add(Me.Panel15)
        Me.pan출고현황.Controls.Add(Me.C1FlexGrid7)
        Me.pan출고현황.Controls.Add(Me.Panel16)
        Me.pan출고현황.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pan출고현황.Location = New System.Drawing.Point(3, 17)
        Me.pan출고현황.Name = "pan출고현황"
        Me.pan출고현황.Size = New System.Drawing.Size(822, 604)
        Me.pan출고현황.TabIndex = 3
        '
        'C1FlexGrid6
        '
        Me.C1FlexGrid6.AllowEditing = False
        Me.C1FlexGrid6.ColumnInfo = resources.GetString("C1FlexGrid6.ColumnInfo")
        Me.C1FlexGrid6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1FlexGrid6.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.C1FlexGrid6.Location = New System.Drawing.Point(0, 399)
        Me.C1FlexGrid6.Name = "C1FlexGrid6"
        Me.C1FlexGrid6.Rows.Count = 1
        Me.C1FlexGrid6.Rows.DefaultSize = 20
        Me.C1FlexGrid6.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.C1FlexGrid6.Size = New System.Drawing.Size(822, 205)
        Me.C1FlexGrid6.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        Me.C1FlexGrid6.TabIndex = 8
        Me.C1FlexGrid6.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'Panel15
        '
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel15.Controls.Add(Me.Label6)
        Me.Panel15.Controls.Add(Me.Button24)
        Me.Panel15.Controls.Add(Me.Button25)
        Me.Panel15.Controls.Add(Me.Button26)
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel15.Location = New System.Drawing.Point(0, 367)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(822, 32)
        Me.Panel15.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label6.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.Label6.Size = New System.Drawing.Size(370, 28)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "출고현황 상세"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button24
        '
        Me.Button24.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button24.Location = New System.Drawing.Point(626, 0)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(64, 28)
        Me.Button24.TabIndex = 5
        Me.Button24.Text = "Button24"
        Me.Button24.UseVisualStyleBackColor = True
        Me.Button24.Visible = False
        '
        'Button25
        '
        Me.Button25.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button25.Location = New System.Drawing.Point(690, 0)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(64, 28)
        Me.Button25.TabIndex = 4
        Me.Button25.Text = "Button25"
        Me.Button25.UseVisualStyleBackColor = True
        Me.Button25.Visible = False
        '
        'Button26
        '
        Me.Button26.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button26.Location = New System.Drawing.Point(754, 0)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(64, 28)
        Me.Button26.TabIndex = 3
        Me.Button26.Text = "Button26"
        Me.Button26.UseVisualStyleBackColor = True
        Me.Button26.Visible = False
        '
        'C1FlexGrid7
        '
        Me.C1FlexGrid7.AllowEditing = False
        Me.C1FlexGrid7.ColumnInfo = resources.GetString("C1FlexGrid7.ColumnInfo")
        Me.C1FlexGrid7.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1FlexGrid7.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.C1FlexGrid7.Location = New System.Drawing.Point(0, 32)
        Me.C1FlexGrid7.Name = "C1FlexGrid7"
        Me.C1FlexGrid7.Rows.Count = 1
        Me.C1FlexGrid7.Rows.DefaultSize = 20
        Me.C1FlexGrid7.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.C1FlexGrid7.Size = New System.Drawing.Size(822, 335)
        Me.C1FlexGrid7.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        Me.C1FlexGrid7.TabIndex = 6
        Me.C1FlexGrid7.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'Panel16
        '
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel16.Controls.Add(Me.Label7)
        Me.Panel16.Controls.Add(Me.Button27)
    End Sub

#End Region
End Class
