Partial Class fmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmMain))
        Me.tsConfigProgram.Size = New System.Drawing.Size(36, 36)
        Me.tsConfigProgram.Text = "프로그램 설정"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(27, 36)
        Me.ToolStripLabel1.Text = "     "
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(71, 36)
        Me.ToolStripLabel2.Text = "상품검색(&G)"
        Me.ToolStripLabel2.Visible = False
        '
        'tsTxtGdsFind
        '
        Me.tsTxtGdsFind.AutoSize = False
        Me.tsTxtGdsFind.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tsTxtGdsFind.Name = "tsTxtGdsFind"
        Me.tsTxtGdsFind.Size = New System.Drawing.Size(170, 23)
        Me.tsTxtGdsFind.Visible = False
        '
        'tsBtnFindGds
        '
        Me.tsBtnFindGds.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsBtnFindGds.Image = CType(resources.GetObject("tsBtnFindGds.Image"), System.Drawing.Image)
        Me.tsBtnFindGds.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnFindGds.Name = "tsBtnFindGds"
        Me.tsBtnFindGds.Size = New System.Drawing.Size(35, 36)
        Me.tsBtnFindGds.Text = "검색"
        Me.tsBtnFindGds.Visible = False
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(27, 36)
        Me.ToolStripLabel3.Text = "     "
        Me.ToolStripLabel3.Visible = False
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(82, 36)
        Me.ToolStripLabel4.Text = "거래처검색(&K)"
        Me.ToolStripLabel4.Visible = False
        '
        'tsTxtClientFind
        '
        Me.tsTxtClientFind.AutoSize = False
        Me.tsTxtClientFind.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tsTxtClientFind.Name = "tsTxtClientFind"
        Me.tsTxtClientFind.Size = New System.Drawing.Size(120, 23)
        Me.tsTxtClientFind.Visible = False
        '
        'tsBtnFindClient
        '
        Me.tsBtnFindClient.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsBtnFindClient.Image = CType(resources.GetObject("tsBtnFindClient.Image"), System.Drawing.Image)
        Me.tsBtnFindClient.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnFindClient.Name = "tsBtnFindClient"
        Me.tsBtnFindClient.Size = New System.Drawing.Size(35, 36)
        Me.tsBtnFindClient.Text = "검색"
        Me.tsBtnFindClient.Visible = False
        '
        'tsBtnUpdateAlter
        '
        Me.tsBtnUpdateAlter.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsBtnUpdateAlter.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.tsBtnUpdateAlter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsBtnUpdateAlter.Image = CType(resources.GetObject("tsBtnUpdateAlter.Image"), System.Drawing.Image)
        Me.tsBtnUpdateAlter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnUpdateAlter.Name = "tsBtnUpdateAlter"
        Me.tsBtnUpdateAlter.Size = New System.Drawing.Size(253, 36)
        Me.tsBtnUpdateAlter.Text = "-->> 업데이트가 있습니다. 클릭하세요. <<--"
        Me.tsBtnUpdateAlter.Visible = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 63)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer1.Panel1MinSize = 210
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Panel2MinSize = 32
        Me.SplitContainer1.Size = New System.Drawing.Size(1285, 656)
        Me.SplitContainer1.SplitterDistance = 450
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 16
        '
        'SplitContainer3
        '
        Me.SplitContainer3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer3.IsSplitterFixed = True
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.btnTest1)
        Me.SplitContainer3.Panel1.Controls.Add(Me.btnTest2)
        Me.SplitContainer3.Panel1.Controls.Add(Me.btnClientReload)
        Me.SplitContainer3.Panel1MinSize = 10
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.tabClientType)
        Me.SplitContainer3.Size = New System.Drawing.Size(450, 656)
        Me.SplitContainer3.SplitterDistance = 25
        Me.SplitContainer3.SplitterWidth = 5
        Me.SplitContainer3.TabIndex = 0
        '
        'btnTest1
        '
        Me.btnTest1.AutoSize = True
        Me.btnTest1.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnTest1.Location = New System.Drawing.Point(364, 0)
        Me.btnTest1.Name = "btnTest1"
        Me.btnTest1.Size = New System.Drawing.Size(42, 23)
        Me.btnTest1.TabIndex = 2
        Me.btnTest1.Text = "test"
        Me.btnTest1.UseVisualStyleBackColor = True
        Me.btnTest1.Visible = False
        '
        'btnTest2
        '
        Me.btnTest2.AutoSize = True
        Me.btnTest2.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnTest2.Location = New System.Drawing.Point(406, 0)
        Me.btnTest2.Name = "btnTest2"
        Me.btnTest2.Size = New System.Drawing.Size(42, 23)
        Me.btnTest2.TabIndex = 1
        Me.btnTest2.Text = "test"
        Me.btnTest2.UseVisualStyleBackColor = True
        Me.btnTest2.Visible = False
        '
        'btnClientReload
        '
        Me.btnClientReload.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnClientReload.Location = New System.Drawing.Point(0, 0)
        Me.btnClientReload.Name = "btnClientReload"
        Me.btnClientReload.Size = New System.Drawing.Size(141, 23)
        Me.btnClientReload.TabIndex = 0
        Me.btnClientReload.Text = "업체목록 새로고침"
        Me.btnClientReload.UseVisualStyleBackColor = True
        '
        'tabClientType
        '
        Me.tabClientType.Controls.Add(Me.C1DockingTabPage1)
        Me.tabClientType.Controls.Add(Me.C1DockingTabPage2)
        Me.tabClientType.Controls.Add(Me.C1DockingTabPage3)
        Me.tabClientType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabClientType.Location = New System.Drawing.Point(0, 0)
        Me.tabClientType.Name = "tabClientType"
        Me.tabClientType.SelectedIndex = 2
        Me.tabClientType.Size = New System.Drawing.Size(448, 624)
        Me.tabClientType.TabIndex = 17
        Me.tabClientType.TabSizeMode = CType(1, C1.Win.C1Command.TabSizeModeEnum)
        Me.tabClientType.TabsSpacing = 5
        Me.tabClientType.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007
        Me.tabClientType.VisualStyle = C1.Win.C1Command.VisualStyle.Office2010Blue
        Me.tabClientType.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Blue
        '
        'C1DockingTabPage1
        '
        Me.C1DockingTabPage1.Controls.Add(Me.fGrdClientMeip)
        Me.C1DockingTabPage1.Controls.Add(Me.Panel30)
        Me.C1DockingTabPage1.Location = New System.Drawing.Point(1, 25)
        Me.C1DockingTabPage1.Name = "C1DockingTabPage1"
        Me.C1DockingTabPage1.Size = New System.Drawing.Size(446, 598)
        Me.C1DockingTabPage1.TabIndex = 0
        Me.C1DockingTabPage1.Text = "매입처"
        '
        'fGrdClientMeip
        '
        Me.fGrdClientMeip.AllowEditing = False
        Me.fGrdClientMeip.AllowFiltering = True
        Me.fGrdClientMeip.AutoResize = True
        Me.fGrdClientMeip.AutoSearch = C1.Win.C1FlexGrid.AutoSearchEnum.FromTop
        Me.fGrdClientMeip.ColumnInfo = resources.GetString("fGrdClientMeip.ColumnInfo")
        Me.fGrdClientMeip.ContextMenuStrip = Me.ctMenuMeip
        Me.fGrdClientMeip.DataSource = Me.ClientInfoListMeipBindingSource
        Me.fGrdClientMeip.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fGrdClientMeip.Location = New System.Drawing.Point(0, 56)
        Me.fGrdClientMeip.Name = "fGrdClientMeip"
        Me.fGrdClientMeip.Rows.Count = 1
        Me.fGrdClientMeip.Rows.DefaultSize = 20
        Me.fGrdClientMeip.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fGrdClientMeip.Size = New System.Drawing.Size(446, 542)
        Me.fGrdClientMeip.TabIndex = 3
        Me.ToolTipBtn.SetToolTip(Me.fGrdClientMeip, "매입처 더블클릭시" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  : 거래처 매입리스트-월간" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "매출처 더블클릭시" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  : " &
        "거래처 매출리스트-월간")
        Me.fGrdClientMeip.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'ctMenuMeip
        '
        Me.ctMenuMeip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctmnuMeipSlipBuyOrder, Me.ToolStripSeparator16, Me.ctmnuMeipSlipJob_Meip, Me.ToolStripSeparator17, Me.ctmnuMeipSlipJob_MoneyOut, Me.ToolStripSeparator19, Me.ctmnuMeipSlipJob_Return, Me.ToolStripSeparator2})
        Me.ctMenuMeip.Name = "ctMenu"
        Me.ctMenuMeip.Size = New System.Drawing.Size(159, 116)
        '
        'ctmnuMeipSlipBuyOrder
        '
        Me.ctmnuMeipSlipBuyOrder.Name = "ctmnuMeipSlipBuyOrder"
        Me.ctmnuMeipSlipBuyOrder.Size = New System.Drawing.Size(158, 22)
        Me.ctmnuMeipSlipBuyOrder.Text = "구매 발주서"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(155, 6)
        '
        'ctmnuMeipSlipJob_Meip
        '
        Me.ctmnuMeipSlipJob_Meip.Name = "ctmnuMeipSlipJob_Meip"
        Me.ctmnuMeipSlipJob_Meip.Size = New System.Drawing.Size(158, 22)
        Me.ctmnuMeipSlipJob_Meip.Text = "매입 전표(구매)"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(155, 6)
        '
        'ctmnuMeipSlipJob_MoneyOut
        '
        Me.ctmnuMeipSlipJob_MoneyOut.Name = "ctmnuMeipSlipJob_MoneyOut"
        Me.ctmnuMeipSlipJob_MoneyOut.Size = New System.Drawing.Size(158, 22)
        Me.ctmnuMeipSlipJob_MoneyOut.Text = "출금 전표"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(155, 6)
        '
        'ctmnuMeipSlipJob_Return
        '
        Me.ctmnuMeipSlipJob_Return.Name = "ctmnuMeipSlipJob_Return"
        Me.ctmnuMeipSlipJob_Return.Size = New System.Drawing.Size(158, 22)
        Me.ctmnuMeipSlipJob_Return.Text = "매입 반품 전표"
        Me.ctmnuMeipSlipJob_Return.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(155, 6)
        Me.ToolStripSeparator2.Visible = False
        '
        'ClientInfoListMeipBindingSource
        '
        Me.ClientInfoListMeipBindingSource.DataMember = "ClientInfoList_Meip"
        Me.ClientInfoListMeipBindingSource.DataSource = Me.VELTAFEN21DBDataSet
        '
        'VELTAFEN21DBDataSet
        '
        Me.VELTAFEN21DBDataSet.DataSetName = "VELTAFEN21DBDataSet"
        Me.VELTAFEN21DBDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Panel30
        '
        Me.Panel30.Controls.Add(Me.btnExport매입처목록)
        Me.Panel30.Controls.Add(Me.chk하일라이트매입)
        Me.Panel30.Controls.Add(Me.Label1)
        Me.Panel30.Controls.Add(Me.txtFindList1)
        Me.Panel30.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel30.Location = New System.Drawing.Point(0, 0)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(446, 56)
        Me.Panel30.TabIndex = 2
        '
        'btnExport매입처목록
        '
        Me.btnExport매입처목록.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExport매입처목록.BackgroundImage = Global.AlteVel.My.Resources.Resources.x_office_spreadsheet
        Me.btnExport매입처목록.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExport매입처목록.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnExport매입처목록.Location = New System.Drawing.Point(396, 8)
        Me.btnExport매입처목록.Name = "btnExport매입처목록"
        Me.btnExport매입처목록.Size = New System.Drawing.Size(37, 42)
        Me.btnExport매입처목록.TabIndex = 9
        Me.ToolTipBtn.SetToolTip(Me.btnExport매입처목록, "매입처목록 내보내기")
        Me.btnExport매입처목록.UseVisualStyleBackColor = True
        '
        'chk하일라이트매입
        '
        Me.chk하일라이트매입.AutoSize = True
        Me.chk하일라이트매입.Location = New System.Drawing.Point(83, 37)
        Me.chk하일라이트매입.Name = "chk하일라이트매입"
        Me.chk하일라이트매입.Size = New System.Drawing.Size(100, 16)
        Me.chk하일라이트매입.TabIndex = 2
        Me.chk하일라이트매입.TabStop = False
        Me.chk하일라이트매입.Text = "거래정지 강조"
        Me.chk하일라이트매입.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "검색명(F7)"
        '
        'txtFindList1
        '
        Me.txtFindList1.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txtFindList1.Location = New System.Drawing.Point(83, 12)
        Me.txtFindList1.Name = "txtFindList1"
        Me.txtFindList1.Size = New System.Drawing.Size(116, 21)
        Me.txtFindList1.TabIndex = 0
        '
        'C1DockingTabPage2
        '
        Me.C1DockingTabPage2.Controls.Add(Me.fGrdClientMech)
        Me.C1DockingTabPage2.Controls.Add(Me.Panel31)
        Me.C1DockingTabPage2.Location = New System.Drawing.Point(1, 25)
        Me.C1DockingTabPage2.Name = "C1DockingTabPage2"
        Me.C1DockingTabPage2.Size = New System.Drawing.Size(446, 598)
        Me.C1DockingTabPage2.TabIndex = 1
        Me.C1DockingTabPage2.Text = "매출처"
        '
        'fGrdClientMech
        '
        Me.fGrdClientMech.AllowEditing = False
        Me.fGrdClientMech.AllowFiltering = True
        Me.fGrdClientMech.AutoResize = True
        Me.fGrdClientMech.AutoSearch = C1.Win.C1FlexGrid.AutoSearchEnum.FromTop
        Me.fGrdClientMech.ColumnInfo = resources.GetString("fGrdClientMech.ColumnInfo")
        Me.fGrdClientMech.ContextMenuStrip = Me.ctMenuMech
        Me.fGrdClientMech.DataSource = Me.ClientInfoListMechBindingSource
        Me.fGrdClientMech.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fGrdClientMech.Location = New System.Drawing.Point(0, 56)
        Me.fGrdClientMech.Name = "fGrdClientMech"
        Me.fGrdClientMech.Rows.Count = 1
        Me.fGrdClientMech.Rows.DefaultSize = 20
        Me.fGrdClientMech.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fGrdClientMech.Size = New System.Drawing.Size(446, 542)
        Me.fGrdClientMech.TabIndex = 4
        Me.ToolTipBtn.SetToolTip(Me.fGrdClientMech, "매입처 더블클릭시" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  : 거래처 매입리스트-월간" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "매출처 더블클릭시" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  : " &
        "거래처 매출리스트-월간")
        Me.fGrdClientMech.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'ClientInfoListMechBindingSource
        '
        Me.ClientInfoListMechBindingSource.DataMember = "ClientInfoList_Mech"
        Me.ClientInfoListMechBindingSource.DataSource = Me.VELTAFEN21DBDataSet
        '
        'Panel31
        '
        Me.Panel31.Controls.Add(Me.btnExport매출처목록)
        Me.Panel31.Controls.Add(Me.chk하일라이트매출)
        Me.Panel31.Controls.Add(Me.Label2)
        Me.Panel31.Controls.Add(Me.txtFindList2)
        Me.Panel31.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel31.Location = New System.Drawing.Point(0, 0)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(446, 56)
        Me.Panel31.TabIndex = 3
        '
        'btnExport매출처목록
        '
        Me.btnExport매출처목록.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExport매출처목록.BackgroundImage = Global.AlteVel.My.Resources.Resources.x_office_spreadsheet
        Me.btnExport매출처목록.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExport매출처목록.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnExport매출처목록.Location = New System.Drawing.Point(396, 8)
        Me.btnExport매출처목록.Name = "btnExport매출처목록"
        Me.btnExport매출처목록.Size = New System.Drawing.Size(37, 42)
        Me.btnExport매출처목록.TabIndex = 8
        Me.ToolTipBtn.SetToolTip(Me.btnExport매출처목록, "매출처목록 내보내기")
        Me.btnExport매출처목록.UseVisualStyleBackColor = True
        '
        'chk하일라이트매출
        '
        Me.chk하일라이트매출.AutoSize = True
        Me.chk하일라이트매출.Location = New System.Drawing.Point(83, 37)
        Me.chk하일라이트매출.Name = "chk하일라이트매출"
        Me.chk하일라이트매출.Size = New System.Drawing.Size(100, 16)
        Me.chk하일라이트매출.TabIndex = 4
        Me.chk하일라이트매출.TabStop = False
        Me.chk하일라이트매출.Text = "거래정지 강조"
        Me.chk하일라이트매출.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "검색명(F7)"
        '
        'txtFindList2
        '
        Me.txtFindList2.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txtFindList2.Location = New System.Drawing.Point(83, 12)
        Me.txtFindList2.Name = "txtFindList2"
        Me.txtFindList2.Size = New System.Drawing.Size(116, 21)
        Me.txtFindList2.TabIndex = 2
        '
        'C1DockingTabPage3
        '
        Me.C1DockingTabPage3.Controls.Add(Me.outbar업무종합)
        Me.C1DockingTabPage3.Controls.Add(Me.Panel4)
        Me.C1DockingTabPage3.Location = New System.Drawing.Point(1, 25)
        Me.C1DockingTabPage3.Name = "C1DockingTabPage3"
        Me.C1DockingTabPage3.Size = New System.Drawing.Size(446, 598)
        Me.C1DockingTabPage3.TabIndex = 2
        Me.C1DockingTabPage3.Text = "업무종합"
        '
        'outbar업무종합
        '
        Me.outbar업무종합.Controls.Add(Me.opage매출현황)
        Me.outbar업무종합.Controls.Add(Me.opage매입현황)
        Me.outbar업무종합.Controls.Add(Me.opage생산의뢰현황)
        Me.outbar업무종합.Controls.Add(Me.opage생산완료현황)
        Me.outbar업무종합.Controls.Add(Me.opage출고현황)
        Me.outbar업무종합.Controls.Add(Me.opage재고현황)
        Me.outbar업무종합.Controls.Add(Me.opage미수금현황)
        Me.outbar업무종합.Controls.Add(Me.opage미지급현황)
        Me.outbar업무종합.Dock = System.Windows.Forms.DockStyle.Fill
        Me.outbar업무종합.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.outbar업무종합.Location = New System.Drawing.Point(0, 10)
        Me.outbar업무종합.Name = "outbar업무종합"
        Me.outbar업무종합.PageTitleHeight = 28
        Me.outbar업무종합.Size = New System.Drawing.Size(446, 588)
        Me.outbar업무종합.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.outbar업무종합.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'opage매출현황
        '
        Me.opage매출현황.Controls.Add(Me.fgrid월간매출현황)
        Me.opage매출현황.Controls.Add(Me.Panel5)
        Me.opage매출현황.Name = "opage매출현황"
        Me.opage매출현황.Size = New System.Drawing.Size(446, 364)
        Me.opage매출현황.Text = "매출 현황"
        '
        'fgrid월간매출현황
        '
        Me.fgrid월간매출현황.AllowEditing = False
        Me.fgrid월간매출현황.AutoResize = True
        Me.fgrid월간매출현황.ColumnInfo = resources.GetString("fgrid월간매출현황.ColumnInfo")
        Me.fgrid월간매출현황.DataSource = Me.월간일별매출현황BindingSource
        Me.fgrid월간매출현황.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgrid월간매출현황.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgrid월간매출현황.Font = New System.Drawing.Font("굴림", 10.0!)
        Me.fgrid월간매출현황.Location = New System.Drawing.Point(0, 42)
        Me.fgrid월간매출현황.Name = "fgrid월간매출현황"
        Me.fgrid월간매출현황.Rows.Count = 1
        Me.fgrid월간매출현황.Rows.DefaultSize = 22
        Me.fgrid월간매출현황.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgrid월간매출현황.Size = New System.Drawing.Size(446, 322)
        Me.fgrid월간매출현황.StyleInfo = resources.GetString("fgrid월간매출현황.StyleInfo")
        Me.fgrid월간매출현황.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        Me.fgrid월간매출현황.TabIndex = 1
        Me.fgrid월간매출현황.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        '월간일별매출현황BindingSource
        '
        Me.월간일별매출현황BindingSource.DataMember = "월간일별매출현황"
        Me.월간일별매출현황BindingSource.DataSource = Me.VELTAFEN21DBDataSet
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.btnExport업무종합_매출현황)
        Me.Panel5.Controls.Add(Me.btnNext매출현황)
        Me.Panel5.Controls.Add(Me.btnCurrent매출현황)
        Me.Panel5.Controls.Add(Me.btnPrev매출현황)
        Me.Panel5.Controls.Add(Me.Panel1)
        Me.Panel5.Controls.Add(Me.btn매출현황Reload)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(446, 42)
        Me.Panel5.TabIndex = 0
        '
        'btnExport업무종합_매출현황
        '
        Me.btnExport업무종합_매출현황.BackgroundImage = Global.AlteVel.My.Resources.Resources.x_office_spreadsheet
        Me.btnExport업무종합_매출현황.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExport업무종합_매출현황.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExport업무종합_매출현황.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnExport업무종합_매출현황.Location = New System.Drawing.Point(367, 0)
        Me.btnExport업무종합_매출현황.Name = "btnExport업무종합_매출현황"
        Me.btnExport업무종합_매출현황.Size = New System.Drawing.Size(37, 42)
        Me.btnExport업무종합_매출현황.TabIndex = 9
        Me.ToolTipBtn.SetToolTip(Me.btnExport업무종합_매출현황, "업무종합 매출현황 내보내기")
        Me.btnExport업무종합_매출현황.UseVisualStyleBackColor = True
        '
        'btnNext매출현황
        '
        Me.btnNext매출현황.BackgroundImage = Global.AlteVel.My.Resources.Resources.go_next_5
        Me.btnNext매출현황.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNext매출현황.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnNext매출현황.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnNext매출현황.Location = New System.Drawing.Point(244, 0)
        Me.btnNext매출현황.Name = "btnNext매출현황"
        Me.btnNext매출현황.Size = New System.Drawing.Size(37, 42)
        Me.btnNext매출현황.TabIndex = 7
        Me.ToolTipBtn.SetToolTip(Me.btnNext매출현황, "익월")
        Me.btnNext매출현황.UseVisualStyleBackColor = True
        '
        'btnCurrent매출현황
        '
        Me.btnCurrent매출현황.BackgroundImage = Global.AlteVel.My.Resources.Resources.go_home_5
        Me.btnCurrent매출현황.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCurrent매출현황.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCurrent매출현황.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnCurrent매출현황.Location = New System.Drawing.Point(207, 0)
        Me.btnCurrent매출현황.Name = "btnCurrent매출현황"
        Me.btnCurrent매출현황.Size = New System.Drawing.Size(37, 42)
        Me.btnCurrent매출현황.TabIndex = 6
        Me.ToolTipBtn.SetToolTip(Me.btnCurrent매출현황, "금월")
        Me.btnCurrent매출현황.UseVisualStyleBackColor = True
        '
        'btnPrev매출현황
        '
        Me.btnPrev매출현황.BackgroundImage = Global.AlteVel.My.Resources.Resources.go_previous_5
        Me.btnPrev매출현황.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrev매출현황.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnPrev매출현황.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnPrev매출현황.Location = New System.Drawing.Point(170, 0)
        Me.btnPrev매출현황.Name = "btnPrev매출현황"
        Me.btnPrev매출현황.Size = New System.Drawing.Size(37, 42)
        Me.btnPrev매출현황.TabIndex = 5
        Me.ToolTipBtn.SetToolTip(Me.btnPrev매출현황, "전월")
        Me.btnPrev매출현황.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dt매출현황끝)
        Me.Panel1.Controls.Add(Me.dt매출현황시작)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(170, 42)
        Me.Panel1.TabIndex = 4
        '
        'dt매출현황끝
        '
        Me.dt매출현황끝.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dt매출현황끝.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.dt매출현황끝.Location = New System.Drawing.Point(0, 21)
        Me.dt매출현황끝.Name = "dt매출현황끝"
        Me.dt매출현황끝.Size = New System.Drawing.Size(170, 21)
        Me.dt매출현황끝.TabIndex = 1
        '
        'dt매출현황시작
        '
        Me.dt매출현황시작.Dock = System.Windows.Forms.DockStyle.Top
        Me.dt매출현황시작.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.dt매출현황시작.Location = New System.Drawing.Point(0, 0)
        Me.dt매출현황시작.Name = "dt매출현황시작"
        Me.dt매출현황시작.Size = New System.Drawing.Size(170, 21)
        Me.dt매출현황시작.TabIndex = 0
        '
        'btn매출현황Reload
        '
        Me.btn매출현황Reload.BackgroundImage = Global.AlteVel.My.Resources.Resources.view_refresh_4
        Me.btn매출현황Reload.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn매출현황Reload.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn매출현황Reload.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn매출현황Reload.Location = New System.Drawing.Point(404, 0)
        Me.btn매출현황Reload.Name = "btn매출현황Reload"
        Me.btn매출현황Reload.Size = New System.Drawing.Size(42, 42)
        Me.btn매출현황Reload.TabIndex = 3
        Me.ToolTipBtn.SetToolTip(Me.btn매출현황Reload, "새로고침")
        Me.btn매출현황Reload.UseVisualStyleBackColor = True
        '
        'opage매입현황
        '
        Me.opage매입현황.Controls.Add(Me.fgrid월간매입현황)
        Me.opage매입현황.Controls.Add(Me.Panel2)
        Me.opage매입현황.Name = "opage매입현황"
        Me.opage매입현황.Size = New System.Drawing.Size(446, 364)
        Me.opage매입현황.Text = "매입 현황"
        '
        'fgrid월간매입현황
        '
        Me.fgrid월간매입현황.AllowEditing = False
        Me.fgrid월간매입현황.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Rows
        Me.fgrid월간매입현황.ColumnInfo = resources.GetString("fgrid월간매입현황.ColumnInfo")
        Me.fgrid월간매입현황.DataSource = Me.월간일별구매현황BindingSource
        Me.fgrid월간매입현황.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgrid월간매입현황.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgrid월간매입현황.Font = New System.Drawing.Font("굴림", 10.0!)
        Me.fgrid월간매입현황.Location = New System.Drawing.Point(0, 42)
        Me.fgrid월간매입현황.Name = "fgrid월간매입현황"
        Me.fgrid월간매입현황.Rows.Count = 1
        Me.fgrid월간매입현황.Rows.DefaultSize = 22
        Me.fgrid월간매입현황.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgrid월간매입현황.Size = New System.Drawing.Size(446, 322)
        Me.fgrid월간매입현황.StyleInfo = resources.GetString("fgrid월간매입현황.StyleInfo")
        Me.fgrid월간매입현황.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        Me.fgrid월간매입현황.TabIndex = 3
        Me.fgrid월간매입현황.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        '월간일별구매현황BindingSource
        '
        Me.월간일별구매현황BindingSource.DataMember = "월간일별구매현황"
        Me.월간일별구매현황BindingSource.DataSource = Me.VELTAFEN21DBDataSet
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.chk소수점자르기)
        Me.Panel2.Controls.Add(Me.btnNext매입현황)
        Me.Panel2.Controls.Add(Me.btnCurrent매입현황)
        Me.Panel2.Controls.Add(Me.btnPrev매입현황)
        Me.Panel2.Controls.Add(Me.btn매입현황Reload)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(446, 42)
        Me.Panel2.TabIndex = 2
        '
        'chk소수점자르기
        '
        Me.chk소수점자르기.AutoSize = True
        Me.chk소수점자르기.Checked = True
        Me.chk소수점자르기.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk소수점자르기.Location = New System.Drawing.Point(286, 13)
        Me.chk소수점자르기.Name = "chk소수점자르기"
        Me.chk소수점자르기.Size = New System.Drawing.Size(110, 18)
        Me.chk소수점자르기.TabIndex = 13
        Me.chk소수점자르기.Text = "소수점자르기"
        Me.chk소수점자르기.UseVisualStyleBackColor = True
        '
        'btnNext매입현황
        '
        Me.btnNext매입현황.BackgroundImage = Global.AlteVel.My.Resources.Resources.go_next_5
        Me.btnNext매입현황.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNext매입현황.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnNext매입현황.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnNext매입현황.Location = New System.Drawing.Point(244, 0)
        Me.btnNext매입현황.Name = "btnNext매입현황"
        Me.btnNext매입현황.Size = New System.Drawing.Size(37, 42)
        Me.btnNext매입현황.TabIndex = 12
        Me.ToolTipBtn.SetToolTip(Me.btnNext매입현황, "익월")
        Me.btnNext매입현황.UseVisualStyleBackColor = True
        '
        'btnCurrent매입현황
        '
        Me.btnCurrent매입현황.BackgroundImage = Global.AlteVel.My.Resources.Resources.go_home_5
        Me.btnCurrent매입현황.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCurrent매입현황.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCurrent매입현황.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnCurrent매입현황.Location = New System.Drawing.Point(207, 0)
        Me.btnCurrent매입현황.Name = "btnCurrent매입현황"
        Me.btnCurrent매입현황.Size = New System.Drawing.Size(37, 42)
        Me.btnCurrent매입현황.TabIndex = 11
        Me.ToolTipBtn.SetToolTip(Me.btnCurrent매입현황, "금월")
        Me.btnCurrent매입현황.UseVisualStyleBackColor = True
        '
        'btnPrev매입현황
        '
        Me.btnPrev매입현황.BackgroundImage = Global.AlteVel.My.Resources.Resources.go_previous_5
        Me.btnPrev매입현황.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrev매입현황.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnPrev매입현황.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnPrev매입현황.Location = New System.Drawing.Point(170, 0)
        Me.btnPrev매입현황.Name = "btnPrev매입현황"
        Me.btnPrev매입현황.Size = New System.Drawing.Size(37, 42)
        Me.btnPrev매입현황.TabIndex = 10
        Me.ToolTipBtn.SetToolTip(Me.btnPrev매입현황, "전월")
        Me.btnPrev매입현황.UseVisualStyleBackColor = True
        '
        'btn매입현황Reload
        '
        Me.btn매입현황Reload.BackgroundImage = Global.AlteVel.My.Resources.Resources.view_refresh_4
        Me.btn매입현황Reload.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn매입현황Reload.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn매입현황Reload.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn매입현황Reload.Location = New System.Drawing.Point(404, 0)
        Me.btn매입현황Reload.Name = "btn매입현황Reload"
        Me.btn매입현황Reload.Size = New System.Drawing.Size(42, 42)
        Me.btn매입현황Reload.TabIndex = 9
        Me.ToolTipBtn.SetToolTip(Me.btn매입현황Reload, "새로고침")
        Me.btn매입현황Reload.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.dt매입현황끝)
        Me.Panel3.Controls.Add(Me.dt매입현황시작)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(170, 42)
        Me.Panel3.TabIndex = 4
        '
        'dt매입현황끝
        '
        Me.dt매입현황끝.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dt매입현황끝.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.dt매입현황끝.Location = New System.Drawing.Point(0, 21)
        Me.dt매입현황끝.Name = "dt매입현황끝"
        Me.dt매입현황끝.Size = New System.Drawing.Size(170, 21)
        Me.dt매입현황끝.TabIndex = 1
        '
        'dt매입현황시작
        '
        Me.dt매입현황시작.Dock = System.Windows.Forms.DockStyle.Top
        Me.dt매입현황시작.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.dt매입현황시작.Location = New System.Drawing.Point(0, 0)
        Me.dt매입현황시작.Name = "dt매입현황시작"
        Me.dt매입현황시작.Size = New System.Drawing.Size(170, 21)
        Me.dt매입현황시작.TabIndex = 0
        '
        'opage생산의뢰현황
        '
        Me.opage생산의뢰현황.Controls.Add(Me.fgrid월간생산의뢰현황)
        Me.opage생산의뢰현황.Controls.Add(Me.Panel19)
        Me.opage생산의뢰현황.Name = "opage생산의뢰현황"
        Me.opage생산의뢰현황.Size = New System.Drawing.Size(446, 364)
        Me.opage생산의뢰현황.Text = "생산 의뢰 현황"
        '
        'fgrid월간생산의뢰현황
        '
        Me.fgrid월간생산의뢰현황.AllowEditing = False
        Me.fgrid월간생산의뢰현황.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Rows
        Me.fgrid월간생산의뢰현황.ColumnInfo = resources.GetString("fgrid월간생산의뢰현황.ColumnInfo")
        Me.fgrid월간생산의뢰현황.DataSource = Me.월간일별생산의뢰현황BindingSource
        Me.fgrid월간생산의뢰현황.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgrid월간생산의뢰현황.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgrid월간생산의뢰현황.Font = New System.Drawing.Font("굴림", 10.0!)
        Me.fgrid월간생산의뢰현황.Location = New System.Drawing.Point(0, 42)
        Me.fgrid월간생산의뢰현황.Name = "fgrid월간생산의뢰현황"
        Me.fgrid월간생산의뢰현황.Rows.Count = 1
        Me.fgrid월간생산의뢰현황.Rows.DefaultSize = 22
        Me.fgrid월간생산의뢰현황.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgrid월간생산의뢰현황.Size = New System.Drawing.Size(446, 322)
        Me.fgrid월간생산의뢰현황.StyleInfo = resources.GetString("fgrid월간생산의뢰현황.StyleInfo")
        Me.fgrid월간생산의뢰현황.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        Me.fgrid월간생산의뢰현황.TabIndex = 4
        Me.fgrid월간생산의뢰현황.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        '월간일별생산의뢰현황BindingSource
        '
        Me.월간일별생산의뢰현황BindingSource.DataMember = "월간일별생산의뢰현황"
        Me.월간일별생산의뢰현황BindingSource.DataSource = Me.VELTAFEN21DBDataSet
        '
        'Panel19
        '
        Me.Panel19.Controls.Add(Me.btnNext생산의뢰)
        Me.Panel19.Controls.Add(Me.btnCurrent생산의뢰)
        Me.Panel19.Controls.Add(Me.btnPrev생산의뢰)
        Me.Panel19.Controls.Add(Me.btn생산의뢰Reload)
        Me.Panel19.Controls.Add(Me.Panel29)
        Me.Panel19.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel19.Location = New System.Drawing.Point(0, 0)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(446, 42)
        Me.Panel19.TabIndex = 3
        '
        'btnNext생산의뢰
        '
        Me.btnNext생산의뢰.BackgroundImage = Global.AlteVel.My.Resources.Resources.go_next_5
        Me.btnNext생산의뢰.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNext생산의뢰.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnNext생산의뢰.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnNext생산의뢰.Location = New System.Drawing.Point(244, 0)
        Me.btnNext생산의뢰.Name = "btnNext생산의뢰"
        Me.btnNext생산의뢰.Size = New System.Drawing.Size(37, 42)
        Me.btnNext생산의뢰.TabIndex = 12
        Me.ToolTipBtn.SetToolTip(Me.btnNext생산의뢰, "익월")
        Me.btnNext생산의뢰.UseVisualStyleBackColor = True
        '
        'btnCurrent생산의뢰
        '
        Me.btnCurrent생산의뢰.BackgroundImage = Global.AlteVel.My.Resources.Resources.go_home_5
        Me.btnCurrent생산의뢰.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCurrent생산의뢰.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCurrent생산의뢰.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnCurrent생산의뢰.Location = New System.Drawing.Point(207, 0)
        Me.btnCurrent생산의뢰.Name = "btnCurrent생산의뢰"
        Me.btnCurrent생산의뢰.Size = New System.Drawing.Size(37, 42)
        Me.btnCurrent생산의뢰.TabIndex = 11
        Me.ToolTipBtn.SetToolTip(Me.btnCurrent생산의뢰, "금월")
        Me.btnCurrent생산의뢰.UseVisualStyleBackColor = True
        '
        'btnPrev생산의뢰
        '
        Me.btnPrev생산의뢰.BackgroundImage = Global.AlteVel.My.Resources.Resources.go_previous_5
        Me.btnPrev생산의뢰.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrev생산의뢰.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnPrev생산의뢰.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnPrev생산의뢰.Location = New System.Drawing.Point(170, 0)
        Me.btnPrev생산의뢰.Name = "btnPrev생산의뢰"
        Me.btnPrev생산의뢰.Size = New System.Drawing.Size(37, 42)
        Me.btnPrev생산의뢰.TabIndex = 10
        Me.ToolTipBtn.SetToolTip(Me.btnPrev생산의뢰, "전월")
        Me.btnPrev생산의뢰.UseVisualStyleBackColor = True
        '
        'btn생산의뢰Reload
        '
        Me.btn생산의뢰Reload.BackgroundImage = Global.AlteVel.My.Resources.Resources.view_refresh_4
        Me.btn생산의뢰Reload.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn생산의뢰Reload.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn생산의뢰Reload.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn생산의뢰Reload.Location = New System.Drawing.Point(404, 0)
        Me.btn생산의뢰Reload.Name = "btn생산의뢰Reload"
        Me.btn생산의뢰Reload.Size = New System.Drawing.Size(42, 42)
        Me.btn생산의뢰Reload.TabIndex = 9
        Me.ToolTipBtn.SetToolTip(Me.btn생산의뢰Reload, "새로고침")
        Me.btn생산의뢰Reload.UseVisualStyleBackColor = True
        '
        'Panel29
        '
        Me.Panel29.Controls.Add(Me.dt생산의뢰현황끝)
        Me.Panel29.Controls.Add(Me.dt생산의뢰현황시작)
        Me.Panel29.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel29.Location = New System.Drawing.Point(0, 0)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(170, 42)
        Me.Panel29.TabIndex = 4
        '
        'dt생산의뢰현황끝
        '
        Me.dt생산의뢰현황끝.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dt생산의뢰현황끝.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.dt생산의뢰현황끝.Location = New System.Drawing.Point(0, 21)
        Me.dt생산의뢰현황끝.Name = "dt생산의뢰현황끝"
        Me.dt생산의뢰현황끝.Size = New System.Drawing.Size(170, 21)
        Me.dt생산의뢰현황끝.TabIndex = 1
        '
        'dt생산의뢰현황시작
        '
        Me.dt생산의뢰현황시작.Dock = System.Windows.Forms.DockStyle.Top
        Me.dt생산의뢰현황시작.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.dt생산의뢰현황시작.Location = New System.Drawing.Point(0, 0)
        Me.dt생산의뢰현황시작.Name = "dt생산의뢰현황시작"
        Me.dt생산의뢰현황시작.Size = New System.Drawing.Size(170, 21)
        Me.dt생산의뢰현황시작.TabIndex = 0
        '
        'opage생산완료현황
        '
        Me.opage생산완료현황.Controls.Add(Me.fgrid월간생산완료현황)
        Me.opage생산완료현황.Controls.Add(Me.Panel6)
        Me.opage생산완료현황.Name = "opage생산완료현황"
        Me.opage생산완료현황.Size = New System.Drawing.Size(446, 364)
        Me.opage생산완료현황.Text = "생산 완료 현황"
        '
        'fgrid월간생산완료현황
        '
        Me.fgrid월간생산완료현황.AllowEditing = False
        Me.fgrid월간생산완료현황.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Rows
        Me.fgrid월간생산완료현황.ColumnInfo = resources.GetString("fgrid월간생산완료현황.ColumnInfo")
        Me.fgrid월간생산완료현황.DataSource = Me.월간일별생산완료현황BindingSource
        Me.fgrid월간생산완료현황.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgrid월간생산완료현황.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgrid월간생산완료현황.Font = New System.Drawing.Font("굴림", 10.0!)
        Me.fgrid월간생산완료현황.Location = New System.Drawing.Point(0, 42)
        Me.fgrid월간생산완료현황.Name = "fgrid월간생산완료현황"
        Me.fgrid월간생산완료현황.Rows.Count = 1
        Me.fgrid월간생산완료현황.Rows.DefaultSize = 22
        Me.fgrid월간생산완료현황.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgrid월간생산완료현황.Size = New System.Drawing.Size(446, 322)
        Me.fgrid월간생산완료현황.StyleInfo = resources.GetString("fgrid월간생산완료현황.StyleInfo")
        Me.fgrid월간생산완료현황.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        Me.fgrid월간생산완료현황.TabIndex = 5
        Me.fgrid월간생산완료현황.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        '월간일별생산완료현황BindingSource
        '
        Me.월간일별생산완료현황BindingSource.DataMember = "월간일별생산완료현황"
        Me.월간일별생산완료현황BindingSource.DataSource = Me.VELTAFEN21DBDataSet
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.btnNext생산완료)
        Me.Panel6.Controls.Add(Me.btnCurrent생산완료)
        Me.Panel6.Controls.Add(Me.btnPrev생산완료)
        Me.Panel6.Controls.Add(Me.btn생산완료Reload)
        Me.Panel6.Controls.Add(Me.Panel25)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(446, 42)
        Me.Panel6.TabIndex = 4
        '
        'btnNext생산완료
        '
        Me.btnNext생산완료.BackgroundImage = Global.AlteVel.My.Resources.Resources.go_next_5
        Me.btnNext생산완료.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNext생산완료.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnNext생산완료.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnNext생산완료.Location = New System.Drawing.Point(244, 0)
        Me.btnNext생산완료.Name = "btnNext생산완료"
        Me.btnNext생산완료.Size = New System.Drawing.Size(37, 42)
        Me.btnNext생산완료.TabIndex = 12
        Me.ToolTipBtn.SetToolTip(Me.btnNext생산완료, "익월")
        Me.btnNext생산완료.UseVisualStyleBackColor = True
        '
        'btnCurrent생산완료
        '
        Me.btnCurrent생산완료.BackgroundImage = Global.AlteVel.My.Resources.Resources.go_home_5
        Me.btnCurrent생산완료.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCurrent생산완료.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCurrent생산완료.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnCurrent생산완료.Location = New System.Drawing.Point(207, 0)
        Me.btnCurrent생산완료.Name = "btnCurrent생산완료"
        Me.btnCurrent생산완료.Size = New System.Drawing.Size(37, 42)
        Me.btnCurrent생산완료.TabIndex = 11
        Me.ToolTipBtn.SetToolTip(Me.btnCurrent생산완료, "금월")
        Me.btnCurrent생산완료.UseVisualStyleBackColor = True
        '
        'btnPrev생산완료
        '
        Me.btnPrev생산완료.BackgroundImage = Global.AlteVel.My.Resources.Resources.go_previous_5
        Me.btnPrev생산완료.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrev생산완료.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnPrev생산완료.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnPrev생산완료.Location = New System.Drawing.Point(170, 0)
        Me.btnPrev생산완료.Name = "btnPrev생산완료"
        Me.btnPrev생산완료.Size = New System.Drawing.Size(37, 42)
        Me.btnPrev생산완료.TabIndex = 10
        Me.ToolTipBtn.SetToolTip(Me.btnPrev생산완료, "전월")
        Me.btnPrev생산완료.UseVisualStyleBackColor = True
        '
        'btn생산완료Reload
        '
        Me.btn생산완료Reload.BackgroundImage = Global.AlteVel.My.Resources.Resources.view_refresh_4
        Me.btn생산완료Reload.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn생산완료Reload.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn생산완료Reload.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn생산완료Reload.Location = New System.Drawing.Point(404, 0)
        Me.btn생산완료Reload.Name = "btn생산완료Reload"
        Me.btn생산완료Reload.Size = New System.Drawing.Size(42, 42)
        Me.btn생산완료Reload.TabIndex = 9
        Me.ToolTipBtn.SetToolTip(Me.btn생산완료Reload, "새로고침")
        Me.btn생산완료Reload.UseVisualStyleBackColor = True
        '
        'Panel25
        '
        Me.Panel25.Controls.Add(Me.dt생산완료현황끝)
        Me.Panel25.Controls.Add(Me.dt생산완료현황시작)
        Me.Panel25.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel25.Location = New System.Drawing.Point(0, 0)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(170, 42)
        Me.Panel25.TabIndex = 4
        '
        'dt생산완료현황끝
        '
        Me.dt생산완료현황끝.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dt생산완료현황끝.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.dt생산완료현황끝.Location = New System.Drawing.Point(0, 21)
        Me.dt생산완료현황끝.Name = "dt생산완료현황끝"
        Me.dt생산완료현황끝.Size = New System.Drawing.Size(170, 21)
        Me.dt생산완료현황끝.TabIndex = 1
        '
        'dt생산완료현황시작
        '
        Me.dt생산완료현황시작.Dock = System.Windows.Forms.DockStyle.Top
        Me.dt생산완료현황시작.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.dt생산완료현황시작.Location = New System.Drawing.Point(0, 0)
        Me.dt생산완료현황시작.Name = "dt생산완료현황시작"
        Me.dt생산완료현황시작.Size = New System.Drawing.Size(170, 21)
        Me.dt생산완료현황시작.TabIndex = 0
        '
        'opage출고현황
        '
        Me.opage출고현황.Controls.Add(Me.fgrid월간출고현황)
        Me.opage출고현황.Controls.Add(Me.Panel8)
        Me.opage출고현황.Name = "opage출고현황"
        Me.opage출고현황.PageVisible = False
        Me.opage출고현황.Size = New System.Drawing.Size(446, 364)
        Me.opage출고현황.Text = "출고 현황"
        '
        'fgrid월간출고현황
        '
        Me.fgrid월간출고현황.AllowEditing = False
        Me.fgrid월간출고현황.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Rows
        Me.fgrid월간출고현황.ColumnInfo = resources.GetString("fgrid월간출고현황.ColumnInfo")
        Me.fgrid월간출고현황.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgrid월간출고현황.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgrid월간출고현황.Font = New System.Drawing.Font("굴림", 10.0!)
        Me.fgrid월간출고현황.Location = New System.Drawing.Point(0, 42)
        Me.fgrid월간출고현황.Name = "fgrid월간출고현황"
        Me.fgrid월간출고현황.Rows.Count = 1
        Me.fgrid월간출고현황.Rows.DefaultSize = 22
        Me.fgrid월간출고현황.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgrid월간출고현황.Size = New System.Drawing.Size(446, 322)
        Me.fgrid월간출고현황.StyleInfo = resources.GetString("fgrid월간출고현황.StyleInfo")
        Me.fgrid월간출고현황.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        Me.fgrid월간출고현황.TabIndex = 7
        Me.fgrid월간출고현황.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Button12)
        Me.Panel8.Controls.Add(Me.Button13)
        Me.Panel8.Controls.Add(Me.Button14)
        Me.Panel8.Controls.Add(Me.Button15)
        Me.Panel8.Controls.Add(Me.Panel9)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.Location = New System.Drawing.Point(0, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(446, 42)
        Me.Panel8.TabIndex = 6
        '
        'Button12
        '
        Me.Button12.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button12.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Button12.Location = New System.Drawing.Point(285, 0)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(44, 42)
        Me.Button12.TabIndex = 12
        Me.Button12.Text = "익월"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button13.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Button13.Location = New System.Drawing.Point(241, 0)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(44, 42)
        Me.Button13.TabIndex = 11
        Me.Button13.Text = "금월"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button14.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Button14.Location = New System.Drawing.Point(197, 0)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(44, 42)
        Me.Button14.TabIndex = 10
        Me.Button14.Text = "전월"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button15.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Button15.Location = New System.Drawing.Point(380, 0)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(66, 42)
        Me.Button15.TabIndex = 9
        Me.Button15.Text = "새로고침"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.DateTimePicker3)
        Me.Panel9.Controls.Add(Me.DateTimePicker4)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
    End Sub
End Class
