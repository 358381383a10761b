Partial Class fmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.구매조회ToolStripMenuItem.Visible = False
        Me.ToolStripMenuItem45.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSlipJob_ProductionReques, Me.ToolStripMenuItem51, Me.mnuSlipJob_ProductionRequestComplete, Me.ToolStripMenuItem56, Me.mnuSlipJob_ProductionReques_list, Me.ToolStripMenuItem60, Me.mnuSlipJob_ElectioncBallastUsage})
        Me.ToolStripMenuItem45.Name = "ToolStripMenuItem45"
        Me.ToolStripMenuItem45.Size = New System.Drawing.Size(182, 22)
        Me.ToolStripMenuItem45.Text = "생       산"
        '
        'mnuSlipJob_ProductionReques
        '
        Me.mnuSlipJob_ProductionReques.Name = "mnuSlipJob_ProductionReques"
        Me.mnuSlipJob_ProductionReques.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D2), System.Windows.Forms.Keys)
        Me.mnuSlipJob_ProductionReques.Size = New System.Drawing.Size(238, 22)
        Me.mnuSlipJob_ProductionReques.Text = "생산 의뢰서"
        '
        'ToolStripMenuItem51
        '
        Me.ToolStripMenuItem51.Name = "ToolStripMenuItem51"
        Me.ToolStripMenuItem51.Size = New System.Drawing.Size(235, 6)
        '
        'mnuSlipJob_ProductionRequestComplete
        '
        Me.mnuSlipJob_ProductionRequestComplete.Name = "mnuSlipJob_ProductionRequestComplete"
        Me.mnuSlipJob_ProductionRequestComplete.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D3), System.Windows.Forms.Keys)
        Me.mnuSlipJob_ProductionRequestComplete.Size = New System.Drawing.Size(238, 22)
        Me.mnuSlipJob_ProductionRequestComplete.Text = "생산 완료 전표"
        '
        'ToolStripMenuItem56
        '
        Me.ToolStripMenuItem56.Name = "ToolStripMenuItem56"
        Me.ToolStripMenuItem56.Size = New System.Drawing.Size(235, 6)
        '
        'mnuSlipJob_ProductionReques_list
        '
        Me.mnuSlipJob_ProductionReques_list.Name = "mnuSlipJob_ProductionReques_list"
        Me.mnuSlipJob_ProductionReques_list.Size = New System.Drawing.Size(238, 22)
        Me.mnuSlipJob_ProductionReques_list.Text = "생산 의뢰 집계표"
        Me.mnuSlipJob_ProductionReques_list.Visible = False
        '
        'ToolStripMenuItem60
        '
        Me.ToolStripMenuItem60.Name = "ToolStripMenuItem60"
        Me.ToolStripMenuItem60.Size = New System.Drawing.Size(235, 6)
        Me.ToolStripMenuItem60.Visible = False
        '
        'mnuSlipJob_ElectioncBallastUsage
        '
        Me.mnuSlipJob_ElectioncBallastUsage.Name = "mnuSlipJob_ElectioncBallastUsage"
        Me.mnuSlipJob_ElectioncBallastUsage.Size = New System.Drawing.Size(238, 22)
        Me.mnuSlipJob_ElectioncBallastUsage.Text = "사급자재 전표 (안정기 사용량)"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(179, 6)
        '
        'ToolStripMenuItem31
        '
        Me.ToolStripMenuItem31.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSlipJob_Mech, Me.ToolStripSeparator1, Me.mnuSlipJob_MechList, Me.ToolStripMenuItem72, Me.매출처거래내역ToolStripMenuItem, Me.ToolStripMenuItem73, Me.화물지조회ToolStripMenuItem, Me.ToolStripMenuItem74, Me.원가내역조회ToolStripMenuItem, Me.ToolStripMenuItem75, Me.출고확인ToolStripMenuItem, Me.ToolStripMenuItem84, Me.판매조회ToolStripMenuItem})
        Me.ToolStripMenuItem31.Name = "ToolStripMenuItem31"
        Me.ToolStripMenuItem31.Size = New System.Drawing.Size(182, 22)
        Me.ToolStripMenuItem31.Text = "매       출"
        '
        'mnuSlipJob_Mech
        '
        Me.mnuSlipJob_Mech.Name = "mnuSlipJob_Mech"
        Me.mnuSlipJob_Mech.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D4), System.Windows.Forms.Keys)
        Me.mnuSlipJob_Mech.Size = New System.Drawing.Size(251, 22)
        Me.mnuSlipJob_Mech.Text = "매 출 전 표 ( 거래명세서 )"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(248, 6)
        Me.ToolStripSeparator1.Visible = False
        '
        'mnuSlipJob_MechList
        '
        Me.mnuSlipJob_MechList.Name = "mnuSlipJob_MechList"
        Me.mnuSlipJob_MechList.Size = New System.Drawing.Size(251, 22)
        Me.mnuSlipJob_MechList.Text = "매 출 집 계 표"
        Me.mnuSlipJob_MechList.Visible = False
        '
        'ToolStripMenuItem72
        '
        Me.ToolStripMenuItem72.Name = "ToolStripMenuItem72"
        Me.ToolStripMenuItem72.Size = New System.Drawing.Size(248, 6)
        Me.ToolStripMenuItem72.Visible = False
        '
        '매출처거래내역ToolStripMenuItem
        '
        Me.매출처거래내역ToolStripMenuItem.Name = "매출처거래내역ToolStripMenuItem"
        Me.매출처거래내역ToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.매출처거래내역ToolStripMenuItem.Text = "매 출 처 거래 내역"
        Me.매출처거래내역ToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem73
        '
        Me.ToolStripMenuItem73.Name = "ToolStripMenuItem73"
        Me.ToolStripMenuItem73.Size = New System.Drawing.Size(248, 6)
        Me.ToolStripMenuItem73.Visible = False
        '
        '화물지조회ToolStripMenuItem
        '
        Me.화물지조회ToolStripMenuItem.Name = "화물지조회ToolStripMenuItem"
        Me.화물지조회ToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.화물지조회ToolStripMenuItem.Text = "화물지 조회"
        Me.화물지조회ToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem74
        '
        Me.ToolStripMenuItem74.Name = "ToolStripMenuItem74"
        Me.ToolStripMenuItem74.Size = New System.Drawing.Size(248, 6)
        Me.ToolStripMenuItem74.Visible = False
        '
        '원가내역조회ToolStripMenuItem
        '
        Me.원가내역조회ToolStripMenuItem.Name = "원가내역조회ToolStripMenuItem"
        Me.원가내역조회ToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.원가내역조회ToolStripMenuItem.Text = "원가 내역 조회"
        Me.원가내역조회ToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem75
        '
        Me.ToolStripMenuItem75.Name = "ToolStripMenuItem75"
        Me.ToolStripMenuItem75.Size = New System.Drawing.Size(248, 6)
        Me.ToolStripMenuItem75.Visible = False
        '
        '출고확인ToolStripMenuItem
        '
        Me.출고확인ToolStripMenuItem.Name = "출고확인ToolStripMenuItem"
        Me.출고확인ToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.출고확인ToolStripMenuItem.Text = "출고 확인"
        Me.출고확인ToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem84
        '
        Me.ToolStripMenuItem84.Name = "ToolStripMenuItem84"
        Me.ToolStripMenuItem84.Size = New System.Drawing.Size(248, 6)
        Me.ToolStripMenuItem84.Visible = False
        '
        '판매조회ToolStripMenuItem
        '
        Me.판매조회ToolStripMenuItem.Name = "판매조회ToolStripMenuItem"
        Me.판매조회ToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.판매조회ToolStripMenuItem.Text = "판매 조회"
        Me.판매조회ToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSlipJob_Meip, Me.ToolStripMenuItem3, Me.mnuSlipJob_MeipList})
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(182, 22)
        Me.ToolStripMenuItem4.Text = "매       입(구매)"
        '
        'mnuSlipJob_Meip
        '
        Me.mnuSlipJob_Meip.Name = "mnuSlipJob_Meip"
        Me.mnuSlipJob_Meip.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D5), System.Windows.Forms.Keys)
        Me.mnuSlipJob_Meip.Size = New System.Drawing.Size(203, 22)
        Me.mnuSlipJob_Meip.Text = "매 입 전 표(구매)"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(200, 6)
        Me.ToolStripMenuItem3.Visible = False
        '
        'mnuSlipJob_MeipList
        '
        Me.mnuSlipJob_MeipList.Name = "mnuSlipJob_MeipList"
        Me.mnuSlipJob_MeipList.Size = New System.Drawing.Size(203, 22)
        Me.mnuSlipJob_MeipList.Text = "매 입 집 계 표"
        Me.mnuSlipJob_MeipList.Visible = False
        '
        'ToolStripMenuItem46
        '
        Me.ToolStripMenuItem46.Name = "ToolStripMenuItem46"
        Me.ToolStripMenuItem46.Size = New System.Drawing.Size(179, 6)
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSlipJob_ReturnMech, Me.ToolStripSeparator4, Me.mnuSlipJob_ReturnMechList, Me.ToolStripMenuItem28, Me.ToolStripMenuItem82, Me.매입반품전표ToolStripMenuItem, Me.ToolStripMenuItem80, Me.매입반품집계표ToolStripMenuItem})
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        Me.ToolStripMenuItem26.Size = New System.Drawing.Size(182, 22)
        Me.ToolStripMenuItem26.Text = "반       품"
        '
        'mnuSlipJob_ReturnMech
        '
        Me.mnuSlipJob_ReturnMech.Name = "mnuSlipJob_ReturnMech"
        Me.mnuSlipJob_ReturnMech.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D6), System.Windows.Forms.Keys)
        Me.mnuSlipJob_ReturnMech.Size = New System.Drawing.Size(163, 22)
        Me.mnuSlipJob_ReturnMech.Text = "반품 전표"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(160, 6)
        Me.ToolStripSeparator4.Visible = False
        '
        'mnuSlipJob_ReturnMechList
        '
        Me.mnuSlipJob_ReturnMechList.Name = "mnuSlipJob_ReturnMechList"
        Me.mnuSlipJob_ReturnMechList.Size = New System.Drawing.Size(163, 22)
        Me.mnuSlipJob_ReturnMechList.Text = "매출 반품 집계"
        Me.mnuSlipJob_ReturnMechList.Visible = False
        '
        'ToolStripMenuItem28
        '
        Me.ToolStripMenuItem28.Name = "ToolStripMenuItem28"
        Me.ToolStripMenuItem28.Size = New System.Drawing.Size(160, 6)
        Me.ToolStripMenuItem28.Visible = False
        '
        'ToolStripMenuItem82
        '
        Me.ToolStripMenuItem82.Name = "ToolStripMenuItem82"
        Me.ToolStripMenuItem82.Size = New System.Drawing.Size(160, 6)
        Me.ToolStripMenuItem82.Visible = False
        '
        '매입반품전표ToolStripMenuItem
        '
        Me.매입반품전표ToolStripMenuItem.Name = "매입반품전표ToolStripMenuItem"
        Me.매입반품전표ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.매입반품전표ToolStripMenuItem.Text = "매입 반품 전표"
        Me.매입반품전표ToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem80
        '
        Me.ToolStripMenuItem80.Name = "ToolStripMenuItem80"
        Me.ToolStripMenuItem80.Size = New System.Drawing.Size(160, 6)
        Me.ToolStripMenuItem80.Visible = False
        '
        '매입반품집계표ToolStripMenuItem
        '
        Me.매입반품집계표ToolStripMenuItem.Name = "매입반품집계표ToolStripMenuItem"
        Me.매입반품집계표ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.매입반품집계표ToolStripMenuItem.Text = "매입 반품 집계"
        Me.매입반품집계표ToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(179, 6)
        Me.ToolStripSeparator10.Visible = False
        '
        '입고출고ToolStripMenuItem
        '
        Me.입고출고ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.입고전표ToolStripMenuItem, Me.ToolStripMenuItem77, Me.입고조회ToolStripMenuItem, Me.ToolStripMenuItem78, Me.mnuSlipJob_StorageOut, Me.ToolStripMenuItem79, Me.출고조회ToolStripMenuItem})
        Me.입고출고ToolStripMenuItem.Name = "입고출고ToolStripMenuItem"
        Me.입고출고ToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.입고출고ToolStripMenuItem.Text = "입고 출고"
        Me.입고출고ToolStripMenuItem.Visible = False
        '
        '입고전표ToolStripMenuItem
        '
        Me.입고전표ToolStripMenuItem.Name = "입고전표ToolStripMenuItem"
        Me.입고전표ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D7), System.Windows.Forms.Keys)
        Me.입고전표ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.입고전표ToolStripMenuItem.Text = "입고 전표"
        '
        'ToolStripMenuItem77
        '
        Me.ToolStripMenuItem77.Name = "ToolStripMenuItem77"
        Me.ToolStripMenuItem77.Size = New System.Drawing.Size(160, 6)
        '
        '입고조회ToolStripMenuItem
        '
        Me.입고조회ToolStripMenuItem.Name = "입고조회ToolStripMenuItem"
        Me.입고조회ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.입고조회ToolStripMenuItem.Text = "입고 조회"
        '
        'ToolStripMenuItem78
        '
        Me.ToolStripMenuItem78.Name = "ToolStripMenuItem78"
        Me.ToolStripMenuItem78.Size = New System.Drawing.Size(160, 6)
        '
        'mnuSlipJob_StorageOut
        '
        Me.mnuSlipJob_StorageOut.Name = "mnuSlipJob_StorageOut"
        Me.mnuSlipJob_StorageOut.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D8), System.Windows.Forms.Keys)
        Me.mnuSlipJob_StorageOut.Size = New System.Drawing.Size(163, 22)
        Me.mnuSlipJob_StorageOut.Text = "출고 전표"
        '
        'ToolStripMenuItem79
        '
        Me.ToolStripMenuItem79.Name = "ToolStripMenuItem79"
        Me.ToolStripMenuItem79.Size = New System.Drawing.Size(160, 6)
        '
        '출고조회ToolStripMenuItem
        '
        Me.출고조회ToolStripMenuItem.Name = "출고조회ToolStripMenuItem"
        Me.출고조회ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.출고조회ToolStripMenuItem.Text = "출고 조회"
        '
        'ToolStripMenuItem76
        '
        Me.ToolStripMenuItem76.Name = "ToolStripMenuItem76"
        Me.ToolStripMenuItem76.Size = New System.Drawing.Size(179, 6)
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSlipJob_MoneyIN, Me.ToolStripSeparator6, Me.mnuSlipJob_MoneyINList})
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(182, 22)
        Me.ToolStripMenuItem24.Text = "입       금"
        '
        'mnuSlipJob_MoneyIN
        '
        Me.mnuSlipJob_MoneyIN.Name = "mnuSlipJob_MoneyIN"
        Me.mnuSlipJob_MoneyIN.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D9), System.Windows.Forms.Keys)
        Me.mnuSlipJob_MoneyIN.Size = New System.Drawing.Size(171, 22)
        Me.mnuSlipJob_MoneyIN.Text = "입 금 전 표"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(168, 6)
        Me.ToolStripSeparator6.Visible = False
        '
        'mnuSlipJob_MoneyINList
        '
        Me.mnuSlipJob_MoneyINList.Name = "mnuSlipJob_MoneyINList"
        Me.mnuSlipJob_MoneyINList.Size = New System.Drawing.Size(171, 22)
        Me.mnuSlipJob_MoneyINList.Text = "입 금 집 계 표"
        Me.mnuSlipJob_MoneyINList.Visible = False
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSlipJob_MoneyOUT, Me.ToolStripSeparator7, Me.mnuSlipJob_MoneyOUTList})
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(182, 22)
        Me.ToolStripMenuItem10.Text = "출       금"
        '
        'mnuSlipJob_MoneyOUT
        '
        Me.mnuSlipJob_MoneyOUT.Name = "mnuSlipJob_MoneyOUT"
        Me.mnuSlipJob_MoneyOUT.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D0), System.Windows.Forms.Keys)
        Me.mnuSlipJob_MoneyOUT.Size = New System.Drawing.Size(171, 22)
        Me.mnuSlipJob_MoneyOUT.Text = "출 금 전 표"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(168, 6)
        Me.ToolStripSeparator7.Visible = False
        '
        'mnuSlipJob_MoneyOUTList
        '
        Me.mnuSlipJob_MoneyOUTList.Name = "mnuSlipJob_MoneyOUTList"
        Me.mnuSlipJob_MoneyOUTList.Size = New System.Drawing.Size(171, 22)
        Me.mnuSlipJob_MoneyOUTList.Text = "출 금 집 계 표"
        Me.mnuSlipJob_MoneyOUTList.Visible = False
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(179, 6)
        '
        'ToolStripMenuItem92
        '
        Me.ToolStripMenuItem92.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSlipJob_매입공제, Me.ToolStripSeparator23, Me.mnuSlipJob_매출공제})
        Me.ToolStripMenuItem92.Name = "ToolStripMenuItem92"
        Me.ToolStripMenuItem92.Size = New System.Drawing.Size(182, 22)
        Me.ToolStripMenuItem92.Text = "공       제"
        '
        'mnuSlipJob_매입공제
        '
        Me.mnuSlipJob_매입공제.Name = "mnuSlipJob_매입공제"
        Me.mnuSlipJob_매입공제.Size = New System.Drawing.Size(126, 22)
        Me.mnuSlipJob_매입공제.Text = "매입 공제"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(123, 6)
        '
        'mnuSlipJob_매출공제
        '
        Me.mnuSlipJob_매출공제.Name = "mnuSlipJob_매출공제"
        Me.mnuSlipJob_매출공제.Size = New System.Drawing.Size(126, 22)
        Me.mnuSlipJob_매출공제.Text = "매출 공제"
        '
        'mnuSlipJob_Estimate
        '
        Me.mnuSlipJob_Estimate.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSlipJob_EstimateMake, Me.ToolStripMenuItem5, Me.mnuSlipJob_EstimateFind})
        Me.mnuSlipJob_Estimate.Enabled = False
        Me.mnuSlipJob_Estimate.Name = "mnuSlipJob_Estimate"
        Me.mnuSlipJob_Estimate.Size = New System.Drawing.Size(182, 22)
        Me.mnuSlipJob_Estimate.Text = "견  적  서"
        Me.mnuSlipJob_Estimate.Visible = False
        '
        'mnuSlipJob_EstimateMake
        '
        Me.mnuSlipJob_EstimateMake.Enabled = False
        Me.mnuSlipJob_EstimateMake.Name = "mnuSlipJob_EstimateMake"
        Me.mnuSlipJob_EstimateMake.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D7), System.Windows.Forms.Keys)
        Me.mnuSlipJob_EstimateMake.Size = New System.Drawing.Size(187, 22)
        Me.mnuSlipJob_EstimateMake.Text = "견 적 서 작 성"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(184, 6)
        '
        'mnuSlipJob_EstimateFind
        '
        Me.mnuSlipJob_EstimateFind.Enabled = False
        Me.mnuSlipJob_EstimateFind.Name = "mnuSlipJob_EstimateFind"
        Me.mnuSlipJob_EstimateFind.Size = New System.Drawing.Size(187, 22)
        Me.mnuSlipJob_EstimateFind.Text = "견 적 서 조 회"
        '
        'ToolStripMenuItem53
        '
        Me.ToolStripMenuItem53.Name = "ToolStripMenuItem53"
        Me.ToolStripMenuItem53.Size = New System.Drawing.Size(179, 6)
        Me.ToolStripMenuItem53.Visible = False
        '
        'ToolStripMenuItem67
        '
        Me.ToolStripMenuItem67.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.청구서작성ToolStripMenuItem, Me.ToolStripMenuItem68, Me.청구서조회ToolStripMenuItem})
        Me.ToolStripMenuItem67.Enabled = False
        Me.ToolStripMenuItem67.Name = "ToolStripMenuItem67"
        Me.ToolStripMenuItem67.Size = New System.Drawing.Size(182, 22)
        Me.ToolStripMenuItem67.Text = "청  구  서"
        Me.ToolStripMenuItem67.Visible = False
        '
        '청구서작성ToolStripMenuItem
        '
        Me.청구서작성ToolStripMenuItem.Enabled = False
        Me.청구서작성ToolStripMenuItem.Name = "청구서작성ToolStripMenuItem"
        Me.청구서작성ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D8), System.Windows.Forms.Keys)
        Me.청구서작성ToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.청구서작성ToolStripMenuItem.Text = "청 구 서 작 성"
        '
        'ToolStripMenuItem68
        '
        Me.ToolStripMenuItem68.Name = "ToolStripMenuItem68"
        Me.ToolStripMenuItem68.Size = New System.Drawing.Size(184, 6)
        '
        '청구서조회ToolStripMenuItem
        '
        Me.청구서조회ToolStripMenuItem.Enabled = False
        Me.청구서조회ToolStripMenuItem.Name = "청구서조회ToolStripMenuItem"
        Me.청구서조회ToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.청구서조회ToolStripMenuItem.Text = "청 구 서 조 회"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(179, 6)
        Me.ToolStripSeparator14.Visible = False
        '
        'mnuSlipJobTotalStatus
        '
        Me.mnuSlipJobTotalStatus.Enabled = False
        Me.mnuSlipJobTotalStatus.Name = "mnuSlipJobTotalStatus"
        Me.mnuSlipJobTotalStatus.Size = New System.Drawing.Size(182, 22)
        Me.mnuSlipJobTotalStatus.Text = "업 무 총 괄 현 황 판"
        Me.mnuSlipJobTotalStatus.Visible = False
        '
        'ToolStripMenuItem93
        '
        Me.ToolStripMenuItem93.Name = "ToolStripMenuItem93"
        Me.ToolStripMenuItem93.Size = New System.Drawing.Size(179, 6)
        '
        'mnuSlipJob_QCAS접수처리
        '
        Me.mnuSlipJob_QCAS접수처리.Name = "mnuSlipJob_QCAS접수처리"
        Me.mnuSlipJob_QCAS접수처리.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.mnuSlipJob_QCAS접수처리.Size = New System.Drawing.Size(182, 22)
        Me.mnuSlipJob_QCAS접수처리.Text = "A/S 입 력"
        '
        'mnuReport
        '
        Me.mnuReport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuReportMisuMiji, Me.ToolStripMenuItem11, Me.mnuReportGds, Me.ToolStripMenuItem21, Me.mnuReportClient, Me.ToolStripSeparator18, Me.ToolStripMenuItem20, Me.ToolStripSeparator22, Me.ToolStripMenuItem89, Me.ToolStripMenuItem14, Me.mnuReportEmp, Me.ToolStripMenuItem22, Me.mnuReportMoney, Me.ToolStripMenuItem27, Me.mnuReportJego, Me.ToolStripMenuItem34, Me.ToolStripMenuItem86, Me.ToolStripSeparator21, Me.ToolStripMenuItem57, Me.ToolStripSeparator20, Me.mnuReportProfit, Me.ToolStripMenuItem69, Me.업무일지ToolStripMenuItem, Me.ToolStripMenuItem59, Me.mnu조건조회보고서})
        Me.mnuReport.Name = "mnuReport"
        Me.mnuReport.Size = New System.Drawing.Size(70, 20)
        Me.mnuReport.Text = "보고서(&R)"
        '
        'mnuReportMisuMiji
        '
        Me.mnuReportMisuMiji.Enabled = False
        Me.mnuReportMisuMiji.Name = "mnuReportMisuMiji"
        Me.mnuReportMisuMiji.Size = New System.Drawing.Size(219, 22)
        Me.mnuReportMisuMiji.Text = "업체별 미수금/미지급 집계"
        Me.mnuReportMisuMiji.Visible = False
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(216, 6)
        '
        'mnuReportGds
        '
        Me.mnuReportGds.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuReportGds_Mech_Year, Me.mnuReportGds_Mech_Month, Me.ToolStripMenuItem15, Me.mnuReportGds_Meip_Year, Me.mnuReportGds_Meip_Month, Me.ToolStripSeparator15, Me.ToolStripMenuItem18, Me.ToolStripMenuItem17, Me.ToolStripMenuItem16, Me.mnuReportGds_Return_Year, Me.mnuReportGds_Return_Month, Me.ToolStripMenuItem36, Me.상품원장ToolStripMenuItem})
        Me.mnuReportGds.Name = "mnuReportGds"
        Me.mnuReportGds.Size = New System.Drawing.Size(219, 22)
        Me.mnuReportGds.Text = "품목별"
        '
        'mnuReportGds_Mech_Year
        '
        Me.mnuReportGds_Mech_Year.Name = "mnuReportGds_Mech_Year"
        Me.mnuReportGds_Mech_Year.Size = New System.Drawing.Size(179, 22)
        Me.mnuReportGds_Mech_Year.Text = "매출 집계-년간"
        '
        'mnuReportGds_Mech_Month
        '
        Me.mnuReportGds_Mech_Month.Name = "mnuReportGds_Mech_Month"
        Me.mnuReportGds_Mech_Month.Size = New System.Drawing.Size(179, 22)
        Me.mnuReportGds_Mech_Month.Text = "매출 집계-월간"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(176, 6)
        '
        'mnuReportGds_Meip_Year
        '
        Me.mnuReportGds_Meip_Year.Name = "mnuReportGds_Meip_Year"
        Me.mnuReportGds_Meip_Year.Size = New System.Drawing.Size(179, 22)
        Me.mnuReportGds_Meip_Year.Text = "매입 집계-년간"
        '
        'mnuReportGds_Meip_Month
        '
        Me.mnuReportGds_Meip_Month.Name = "mnuReportGds_Meip_Month"
        Me.mnuReportGds_Meip_Month.Size = New System.Drawing.Size(179, 22)
        Me.mnuReportGds_Meip_Month.Text = "매입 집계-월간"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(176, 6)
        Me.ToolStripSeparator15.Visible = False
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(179, 22)
        Me.ToolStripMenuItem18.Text = "생산완료 집계-년간"
        Me.ToolStripMenuItem18.Visible = False
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(179, 22)
        Me.ToolStripMenuItem17.Text = "생산완료 집계-월간"
        Me.ToolStripMenuItem17.Visible = False
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(176, 6)
        Me.ToolStripMenuItem16.Visible = False
        '
        'mnuReportGds_Return_Year
        '
        Me.mnuReportGds_Return_Year.Name = "mnuReportGds_Return_Year"
        Me.mnuReportGds_Return_Year.Size = New System.Drawing.Size(179, 22)
        Me.mnuReportGds_Return_Year.Text = "반품 집계-년간"
        Me.mnuReportGds_Return_Year.Visible = False
        '
        'mnuReportGds_Return_Month
        '
        Me.mnuReportGds_Return_Month.Name = "mnuReportGds_Return_Month"
        Me.mnuReportGds_Return_Month.Size = New System.Drawing.Size(179, 22)
        Me.mnuReportGds_Return_Month.Text = "반품 집계-월간"
        Me.mnuReportGds_Return_Month.Visible = False
        '
        'ToolStripMenuItem36
        '
        Me.ToolStripMenuItem36.Name = "ToolStripMenuItem36"
        Me.ToolStripMenuItem36.Size = New System.Drawing.Size(176, 6)
        Me.ToolStripMenuItem36.Visible = False
        '
        '상품원장ToolStripMenuItem
        '
        Me.상품원장ToolStripMenuItem.Name = "상품원장ToolStripMenuItem"
        Me.상품원장ToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.상품원장ToolStripMenuItem.Text = "품목 원장"
        Me.상품원장ToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(216, 6)
        '
        'mnuReportClient
        '
        Me.mnuReportClient.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuReportClient_Mech_Year, Me.mnuReportClient_Mech_Month, Me.ToolStripMenuItem12, Me.mnuReportClient_Meip_Year, Me.mnuReportClient_Meip_Month, Me.ToolStripMenuItem13, Me.mnuReportClient_Return, Me.ToolStripMenuItem43, Me.ToolStripMenuItem29, Me.거래처원장ToolStripMenuItem})
        Me.mnuReportClient.Name = "mnuReportClient"
        Me.mnuReportClient.Size = New System.Drawing.Size(219, 22)
        Me.mnuReportClient.Text = "거래처별"
        '
        'mnuReportClient_Mech_Year
        '
        Me.mnuReportClient_Mech_Year.Name = "mnuReportClient_Mech_Year"
        Me.mnuReportClient_Mech_Year.Size = New System.Drawing.Size(183, 22)
        Me.mnuReportClient_Mech_Year.Text = "매출집계-연간(담당)"
        '
        'mnuReportClient_Mech_Month
        '
        Me.mnuReportClient_Mech_Month.Name = "mnuReportClient_Mech_Month"
        Me.mnuReportClient_Mech_Month.Size = New System.Drawing.Size(183, 22)
        Me.mnuReportClient_Mech_Month.Text = "매출집계-월간(담당)"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(180, 6)
        '
        'mnuReportClient_Meip_Year
        '
        Me.mnuReportClient_Meip_Year.Name = "mnuReportClient_Meip_Year"
        Me.mnuReportClient_Meip_Year.Size = New System.Drawing.Size(183, 22)
        Me.mnuReportClient_Meip_Year.Text = "매입집계-연간"
        '
        'mnuReportClient_Meip_Month
        '
        Me.mnuReportClient_Meip_Month.Name = "mnuReportClient_Meip_Month"
        Me.mnuReportClient_Meip_Month.Size = New System.Drawing.Size(183, 22)
        Me.mnuReportClient_Meip_Month.Text = "매입집계-월간"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(180, 6)
        Me.ToolStripMenuItem13.Visible = False
        '
        'mnuReportClient_Return
        '
        Me.mnuReportClient_Return.Name = "mnuReportClient_Return"
        Me.mnuReportClient_Return.Size = New System.Drawing.Size(183, 22)
        Me.mnuReportClient_Return.Text = "반품집계-연간"
        Me.mnuReportClient_Return.Visible = False
        '
        'ToolStripMenuItem43
        '
        Me.ToolStripMenuItem43.Name = "ToolStripMenuItem43"
        Me.ToolStripMenuItem43.Size = New System.Drawing.Size(183, 22)
        Me.ToolStripMenuItem43.Text = "반품집계-월간"
        Me.ToolStripMenuItem43.Visible = False
        '
        'ToolStripMenuItem29
        '
        Me.ToolStripMenuItem29.Name = "ToolStripMenuItem29"
        Me.ToolStripMenuItem29.Size = New System.Drawing.Size(180, 6)
        Me.ToolStripMenuItem29.Visible = False
        '
        '거래처원장ToolStripMenuItem
        '
        Me.거래처원장ToolStripMenuItem.Name = "거래처원장ToolStripMenuItem"
        Me.거래처원장ToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.거래처원장ToolStripMenuItem.Text = "거래처 원장"
        Me.거래처원장ToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(216, 6)
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.거래처별품목별매출집계연간ToolStripMenuItem, Me.거래처별품목별매출집계월간ToolStripMenuItem, Me.mnu거래처매출리스트월간, Me.ToolStripMenuItem25, Me.거래처별품목별매입집계연간ToolStripMenuItem, Me.거래처별품목별매입집계월간ToolStripMenuItem, Me.mnu거래처매입리스트월간, Me.ToolStripMenuItem41})
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(219, 22)
        Me.ToolStripMenuItem20.Text = "거래처별 품목별"
        '
        '거래처별품목별매출집계연간ToolStripMenuItem
        '
        Me.거래처별품목별매출집계연간ToolStripMenuItem.Name = "거래처별품목별매출집계연간ToolStripMenuItem"
        Me.거래처별품목별매출집계연간ToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.거래처별품목별매출집계연간ToolStripMenuItem.Text = "거래처별 품목별 매출집계-연간"
        '
        '거래처별품목별매출집계월간ToolStripMenuItem
        '
        Me.거래처별품목별매출집계월간ToolStripMenuItem.Name = "거래처별품목별매출집계월간ToolStripMenuItem"
        Me.거래처별품목별매출집계월간ToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.거래처별품목별매출집계월간ToolStripMenuItem.Text = "거래처별 품목별 매출집계-월간"
        '
        'mnu거래처매출리스트월간
        '
        Me.mnu거래처매출리스트월간.Name = "mnu거래처매출리스트월간"
        Me.mnu거래처매출리스트월간.Size = New System.Drawing.Size(243, 22)
        Me.mnu거래처매출리스트월간.Text = "거래처 매출 리스트 - 월간"
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.Size = New System.Drawing.Size(240, 6)
        '
        '거래처별품목별매입집계연간ToolStripMenuItem
        '
        Me.거래처별품목별매입집계연간ToolStripMenuItem.Name = "거래처별품목별매입집계연간ToolStripMenuItem"
        Me.거래처별품목별매입집계연간ToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.거래처별품목별매입집계연간ToolStripMenuItem.Text = "거래처별 품목별 매입집계-연간"
        '
        '거래처별품목별매입집계월간ToolStripMenuItem
        '
        Me.거래처별품목별매입집계월간ToolStripMenuItem.Name = "거래처별품목별매입집계월간ToolStripMenuItem"
        Me.거래처별품목별매입집계월간ToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.거래처별품목별매입집계월간ToolStripMenuItem.Text = "거래처별 품목별 매입집계-월간"
        '
        'mnu거래처매입리스트월간
        '
        Me.mnu거래처매입리스트월간.Name = "mnu거래처매입리스트월간"
        Me.mnu거래처매입리스트월간.Size = New System.Drawing.Size(243, 22)
        Me.mnu거래처매입리스트월간.Text = "거래처 매입 리스트 - 월간"
        '
        'ToolStripMenuItem41
        '
        Me.ToolStripMenuItem41.Name = "ToolStripMenuItem41"
        Me.ToolStripMenuItem41.Size = New System.Drawing.Size(240, 6)
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(216, 6)
        '
        'ToolStripMenuItem89
        '
        Me.ToolStripMenuItem89.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.거래처별그룹별매출집계})
        Me.ToolStripMenuItem89.Name = "ToolStripMenuItem89"
        Me.ToolStripMenuItem89.Size = New System.Drawing.Size(219, 22)
        Me.ToolStripMenuItem89.Text = "거래처별 그룹별"
        '
        '거래처별그룹별매출집계
        '
        Me.거래처별그룹별매출집계.Name = "거래처별그룹별매출집계"
        Me.거래처별그룹별매출집계.Size = New System.Drawing.Size(267, 22)
        Me.거래처별그룹별매출집계.Text = "거래처별 그룹별 매출집계-기간지정"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(216, 6)
        '
        'mnuReportEmp
        '
        Me.mnuReportEmp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuReportEmp_Mech, Me.ToolStripMenuItem23, Me.mnuReportEmp_Return})
        Me.mnuReportEmp.Enabled = False
        Me.mnuReportEmp.Name = "mnuReportEmp"
        Me.mnuReportEmp.Size = New System.Drawing.Size(219, 22)
        Me.mnuReportEmp.Text = "직원별"
        Me.mnuReportEmp.Visible = False
        '
        'mnuReportEmp_Mech
        '
        Me.mnuReportEmp_Mech.Name = "mnuReportEmp_Mech"
        Me.mnuReportEmp_Mech.Size = New System.Drawing.Size(122, 22)
        Me.mnuReportEmp_Mech.Text = "매출집계"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(119, 6)
        '
        'mnuReportEmp_Return
        '
        Me.mnuReportEmp_Return.Name = "mnuReportEmp_Return"
        Me.mnuReportEmp_Return.Size = New System.Drawing.Size(122, 22)
        Me.mnuReportEmp_Return.Text = "반품집계"
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(216, 6)
        Me.ToolStripMenuItem22.Visible = False
        '
        'mnuReportMoney
        '
        Me.mnuReportMoney.Enabled = False
        Me.mnuReportMoney.Name = "mnuReportMoney"
        Me.mnuReportMoney.Size = New System.Drawing.Size(219, 22)
        Me.mnuReportMoney.Text = "입/출금 보고서"
        Me.mnuReportMoney.Visible = False
        '
        'ToolStripMenuItem27
        '
        Me.ToolStripMenuItem27.Name = "ToolStripMenuItem27"
        Me.ToolStripMenuItem27.Size = New System.Drawing.Size(216, 6)
        Me.ToolStripMenuItem27.Visible = False
        '
        'mnuReportJego
        '
        Me.mnuReportJego.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu품목별년간재고수불, Me.ToolStripMenuItem37, Me.mnu품목별월간재고수불, Me.ToolStripMenuItem47, Me.mnu기간별품목재고수불})
        Me.mnuReportJego.Name = "mnuReportJego"
        Me.mnuReportJego.Size = New System.Drawing.Size(219, 22)
        Me.mnuReportJego.Text = "품 목 재 고"
        '
        'mnu품목별년간재고수불
        '
        Me.mnu품목별년간재고수불.Name = "mnu품목별년간재고수불"
        Me.mnu품목별년간재고수불.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.mnu품목별년간재고수불.Size = New System.Drawing.Size(311, 22)
        Me.mnu품목별년간재고수불.Text = "품목별 연간 월별 재고"
        '
        'ToolStripMenuItem37
        '
        Me.ToolStripMenuItem37.Name = "ToolStripMenuItem37"
        Me.ToolStripMenuItem37.Size = New System.Drawing.Size(308, 6)
        '
        'mnu품목별월간재고수불
        '
        Me.mnu품목별월간재고수불.Name = "mnu품목별월간재고수불"
        Me.mnu품목별월간재고수불.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.mnu품목별월간재고수불.Size = New System.Drawing.Size(311, 22)
        Me.mnu품목별월간재고수불.Text = "품목별 월간 재고 수불(중복실행가능)"
        '
        'ToolStripMenuItem47
        '
        Me.ToolStripMenuItem47.Name = "ToolStripMenuItem47"
        Me.ToolStripMenuItem47.Size = New System.Drawing.Size(308, 6)
        '
        'mnu기간별품목재고수불
        '
        Me.mnu기간별품목재고수불.Name = "mnu기간별품목재고수불"
        Me.mnu기간별품목재고수불.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.mnu기간별품목재고수불.Size = New System.Drawing.Size(311, 22)
        Me.mnu기간별품목재고수불.Text = "월간  품목 수불 조회"
        '
        'ToolStripMenuItem34
        '
        Me.ToolStripMenuItem34.Name = "ToolStripMenuItem34"
        Me.ToolStripMenuItem34.Size = New System.Drawing.Size(216, 6)
        '
        'ToolStripMenuItem86
        '
        Me.ToolStripMenuItem86.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.자재별연간재고수불ToolStripMenuItem, Me.ToolStripMenuItem87, Me.mnu자재별월간재고수불, Me.ToolStripMenuItem88, Me.mnu기간별자재재고수불})
        Me.ToolStripMenuItem86.Name = "ToolStripMenuItem86"
        Me.ToolStripMenuItem86.Size = New System.Drawing.Size(219, 22)
        Me.ToolStripMenuItem86.Text = "자 재 재 고"
        '
        '자재별연간재고수불ToolStripMenuItem
        '
        Me.자재별연간재고수불ToolStripMenuItem.Name = "자재별연간재고수불ToolStripMenuItem"
        Me.자재별연간재고수불ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.자재별연간재고수불ToolStripMenuItem.Text = "자재별 연간 재고 수불"
        Me.자재별연간재고수불ToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem87
        '
        Me.ToolStripMenuItem87.Name = "ToolStripMenuItem87"
        Me.ToolStripMenuItem87.Size = New System.Drawing.Size(271, 6)
        Me.ToolStripMenuItem87.Visible = False
        '
        'mnu자재별월간재고수불
        '
        Me.mnu자재별월간재고수불.Name = "mnu자재별월간재고수불"
        Me.mnu자재별월간재고수불.Size = New System.Drawing.Size(274, 22)
        Me.mnu자재별월간재고수불.Text = "자재별 월간 재고 수불(중복실행가능)"
        '
        'ToolStripMenuItem88
        '
        Me.ToolStripMenuItem88.Name = "ToolStripMenuItem88"
        Me.ToolStripMenuItem88.Size = New System.Drawing.Size(271, 6)
        '
        'mnu기간별자재재고수불
        '
        Me.mnu기간별자재재고수불.Name = "mnu기간별자재재고수불"
        Me.mnu기간별자재재고수불.Size = New System.Drawing.Size(274, 22)
        Me.mnu기간별자재재고수불.Text = "월간  자재 수불 조회"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(216, 6)
        '
        'ToolStripMenuItem57
        '
        Me.ToolStripMenuItem57.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu구매주문잔량, Me.ToolStripMenuItem58, Me.mnu생산의뢰잔량})
        Me.ToolStripMenuItem57.Name = "ToolStripMenuItem57"
        Me.ToolStripMenuItem57.Size = New System.Drawing.Size(219, 22)
        Me.ToolStripMenuItem57.Text = "잔 량 확 인"
        '
        'mnu구매주문잔량
        '
        Me.mnu구매주문잔량.Name = "mnu구매주문잔량"
        Me.mnu구매주문잔량.Size = New System.Drawing.Size(154, 22)
        Me.mnu구매주문잔량.Text = "구매 주문 잔량"
        '
        'ToolStripMenuItem58
        '
        Me.ToolStripMenuItem58.Name = "ToolStripMenuItem58"
        Me.ToolStripMenuItem58.Size = New System.Drawing.Size(151, 6)
        '
        'mnu생산의뢰잔량
        '
        Me.mnu생산의뢰잔량.Name = "mnu생산의뢰잔량"
        Me.mnu생산의뢰잔량.Size = New System.Drawing.Size(154, 22)
        Me.mnu생산의뢰잔량.Text = "생산 의뢰 잔량"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(216, 6)
        Me.ToolStripSeparator20.Visible = False
        '
        'mnuReportProfit
        '
        Me.mnuReportProfit.Enabled = False
        Me.mnuReportProfit.Name = "mnuReportProfit"
        Me.mnuReportProfit.Size = New System.Drawing.Size(219, 22)
        Me.mnuReportProfit.Text = "수 익 분 석"
        Me.mnuReportProfit.Visible = False
        '
        'ToolStripMenuItem69
        '
        Me.ToolStripMenuItem69.Name = "ToolStripMenuItem69"
        Me.ToolStripMenuItem69.Size = New System.Drawing.Size(216, 6)
        Me.ToolStripMenuItem69.Visible = False
        '
        '업무일지ToolStripMenuItem
        '
        Me.업무일지ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDayReportNew, Me.ToolStripMenuItem70, Me.mnuDayReportFind})
        Me.업무일지ToolStripMenuItem.Enabled = False
        Me.업무일지ToolStripMenuItem.Name = "업무일지ToolStripMenuItem"
        Me.업무일지ToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.업무일지ToolStripMenuItem.Text = "업무일지"
        Me.업무일지ToolStripMenuItem.Visible = False
        '
        'mnuDayReportNew
        '
        Me.mnuDayReportNew.Name = "mnuDayReportNew"
        Me.mnuDayReportNew.Size = New System.Drawing.Size(162, 22)
        Me.mnuDayReportNew.Text = "업무일지 작성"
        '
        'ToolStripMenuItem70
        '
        Me.ToolStripMenuItem70.Name = "ToolStripMenuItem70"
        Me.ToolStripMenuItem70.Size = New System.Drawing.Size(159, 6)
        '
        'mnuDayReportFind
        '
        Me.mnuDayReportFind.Name = "mnuDayReportFind"
        Me.mnuDayReportFind.Size = New System.Drawing.Size(162, 22)
        Me.mnuDayReportFind.Text = "업무일지 리스트"
        '
        'ToolStripMenuItem59
        '
        Me.ToolStripMenuItem59.Name = "ToolStripMenuItem59"
        Me.ToolStripMenuItem59.Size = New System.Drawing.Size(216, 6)
        '
        'mnu조건조회보고서
        '
        Me.mnu조건조회보고서.Name = "mnu조건조회보고서"
        Me.mnu조건조회보고서.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnu조건조회보고서.Size = New System.Drawing.Size(219, 22)
        Me.mnu조건조회보고서.Text = "조건 조회 보고서"
        '
        'mnuBasicInfo
        '
        Me.mnuBasicInfo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem9, Me.ToolStripMenuItem42, Me.mnuBasicInfo_Gds, Me.ToolStripMenuItem44, Me.mnuBasicJobInfo, Me.ToolStripMenuItem71, Me.ToolStripMenuItem94, Me.ToolStripSeparator24, Me.mnuDbToXls, Me.ToolStripMenuItem91, Me.mnuXlsToDb})
        Me.mnuBasicInfo.Name = "mnuBasicInfo"
        Me.mnuBasicInfo.Size = New System.Drawing.Size(82, 20)
        Me.mnuBasicInfo.Text = "기초자료(&B)"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBasicInfo_Emp, Me.ToolStripSeparator13, Me.mnuBasicInfo_EmpPerm})
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(206, 22)
        Me.ToolStripMenuItem9.Text = "사 용 자 정 보"
        '
        'mnuBasicInfo_Emp
        '
        Me.mnuBasicInfo_Emp.Name = "mnuBasicInfo_Emp"
        Me.mnuBasicInfo_Emp.Size = New System.Drawing.Size(162, 22)
        Me.mnuBasicInfo_Emp.Text = "사용자 등록정보"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(159, 6)
        '
        'mnuBasicInfo_EmpPerm
        '
        Me.mnuBasicInfo_EmpPerm.Name = "mnuBasicInfo_EmpPerm"
        Me.mnuBasicInfo_EmpPerm.Size = New System.Drawing.Size(162, 22)
        Me.mnuBasicInfo_EmpPerm.Text = "사용자 권한설정"
        '
        'ToolStripMenuItem42
        '
        Me.ToolStripMenuItem42.Name = "ToolStripMenuItem42"
        Me.ToolStripMenuItem42.Size = New System.Drawing.Size(203, 6)
        '
        'mnuBasicInfo_Gds
        '
        Me.mnuBasicInfo_Gds.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBasicInfo_Gds_Config, Me.ToolStripMenuItem19, Me.mnuBasicInfo_Gds_Group_Config, Me.ToolStripMenuItem85, Me.원가정보ToolStripMenuItem, Me.ToolStripMenuItem38, Me.BOM뷰어, Me.ToolStripMenuItem49, Me.BOM추가수정})
        Me.mnuBasicInfo_Gds.Name = "mnuBasicInfo_Gds"
        Me.mnuBasicInfo_Gds.Size = New System.Drawing.Size(206, 22)
        Me.mnuBasicInfo_Gds.Text = "품목 등록정보"
        '
        'mnuBasicInfo_Gds_Config
        '
        Me.mnuBasicInfo_Gds_Config.Name = "mnuBasicInfo_Gds_Config"
        Me.mnuBasicInfo_Gds_Config.Size = New System.Drawing.Size(158, 22)
        Me.mnuBasicInfo_Gds_Config.Text = "품목 정보 설정"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(155, 6)
        Me.ToolStripMenuItem19.Visible = False
        '
        'mnuBasicInfo_Gds_Group_Config
        '
        Me.mnuBasicInfo_Gds_Group_Config.Name = "mnuBasicInfo_Gds_Group_Config"
        Me.mnuBasicInfo_Gds_Group_Config.Size = New System.Drawing.Size(158, 22)
        Me.mnuBasicInfo_Gds_Group_Config.Text = "품목 그룹 설정"
        Me.mnuBasicInfo_Gds_Group_Config.Visible = False
        '
        'ToolStripMenuItem85
        '
        Me.ToolStripMenuItem85.Name = "ToolStripMenuItem85"
        Me.ToolStripMenuItem85.Size = New System.Drawing.Size(155, 6)
        Me.ToolStripMenuItem85.Visible = False
        '
        '원가정보ToolStripMenuItem
        '
        Me.원가정보ToolStripMenuItem.Name = "원가정보ToolStripMenuItem"
        Me.원가정보ToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.원가정보ToolStripMenuItem.Text = "원가 정보"
        Me.원가정보ToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem38
        '
        Me.ToolStripMenuItem38.Name = "ToolStripMenuItem38"
        Me.ToolStripMenuItem38.Size = New System.Drawing.Size(155, 6)
        '
        'BOM뷰어
        '
        Me.BOM뷰어.Name = "BOM뷰어"
        Me.BOM뷰어.Size = New System.Drawing.Size(158, 22)
        Me.BOM뷰어.Text = "BOM 뷰어"
        '
        'ToolStripMenuItem49
        '
        Me.ToolStripMenuItem49.Name = "ToolStripMenuItem49"
        Me.ToolStripMenuItem49.Size = New System.Drawing.Size(155, 6)
        '
        'BOM추가수정
        '
        Me.BOM추가수정.Name = "BOM추가수정"
        Me.BOM추가수정.Size = New System.Drawing.Size(158, 22)
        Me.BOM추가수정.Text = "BOM 추가/수정"
        '
        'ToolStripMenuItem44
        '
        Me.ToolStripMenuItem44.Name = "ToolStripMenuItem44"
        Me.ToolStripMenuItem44.Size = New System.Drawing.Size(203, 6)
        '
        'mnuBasicJobInfo
        '
        Me.mnuBasicJobInfo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBasicJobInfoJego, Me.ToolStripMenuItem35, Me.mnuBasicJobInfoPartsJego, Me.ToolStripMenuItem61, Me.mnuBasicJobInfoMisu, Me.ToolStripMenuItem30, Me.mnuBasicJobInfoMiji})
        Me.mnuBasicJobInfo.Name = "mnuBasicJobInfo"
        Me.mnuBasicJobInfo.Size = New System.Drawing.Size(206, 22)
        Me.mnuBasicJobInfo.Text = "기초 업무 자료 등록정보"
        '
        'mnuBasicJobInfoJego
        '
        Me.mnuBasicJobInfoJego.Name = "mnuBasicJobInfoJego"
        Me.mnuBasicJobInfoJego.Size = New System.Drawing.Size(206, 22)
        Me.mnuBasicJobInfoJego.Text = "기초 품목 재고 등록정보"
        '
        'ToolStripMenuItem35
        '
        Me.ToolStripMenuItem35.Name = "ToolStripMenuItem35"
        Me.ToolStripMenuItem35.Size = New System.Drawing.Size(203, 6)
        Me.ToolStripMenuItem35.Visible = False
        '
        'mnuBasicJobInfoPartsJego
        '
        Me.mnuBasicJobInfoPartsJego.Name = "mnuBasicJobInfoPartsJego"
        Me.mnuBasicJobInfoPartsJego.Size = New System.Drawing.Size(206, 22)
        Me.mnuBasicJobInfoPartsJego.Text = "기초 자재 재고 등록정보"
        '
        'ToolStripMenuItem61
        '
        Me.ToolStripMenuItem61.Name = "ToolStripMenuItem61"
        Me.ToolStripMenuItem61.Size = New System.Drawing.Size(203, 6)
        Me.ToolStripMenuItem61.Visible = False
        '
        'mnuBasicJobInfoMisu
        '
        Me.mnuBasicJobInfoMisu.Name = "mnuBasicJobInfoMisu"
        Me.mnuBasicJobInfoMisu.Size = New System.Drawing.Size(206, 22)
        Me.mnuBasicJobInfoMisu.Text = "기초 미수금 등록정보"
        Me.mnuBasicJobInfoMisu.Visible = False
        '
        'ToolStripMenuItem30
        '
        Me.ToolStripMenuItem30.Name = "ToolStripMenuItem30"
        Me.ToolStripMenuItem30.Size = New System.Drawing.Size(203, 6)
        Me.ToolStripMenuItem30.Visible = False
        '
        'mnuBasicJobInfoMiji
        '
        Me.mnuBasicJobInfoMiji.Name = "mnuBasicJobInfoMiji"
        Me.mnuBasicJobInfoMiji.Size = New System.Drawing.Size(206, 22)
        Me.mnuBasicJobInfoMiji.Text = "기초 미지급 등록정보"
        Me.mnuBasicJobInfoMiji.Visible = False
        '
        'ToolStripMenuItem71
        '
        Me.ToolStripMenuItem71.Name = "ToolStripMenuItem71"
        Me.ToolStripMenuItem71.Size = New System.Drawing.Size(203, 6)
        '
        'ToolStripMenuItem94
        '
        Me.ToolStripMenuItem94.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRegSite})
        Me.ToolStripMenuItem94.Name = "ToolStripMenuItem94"
        Me.ToolStripMenuItem94.Size = New System.Drawing.Size(206, 22)
        Me.ToolStripMenuItem94.Text = "현장 등록 정보"
        Me.ToolStripMenuItem94.Visible = False
        '
        'mnuRegSite
        '
        Me.mnuRegSite.Name = "mnuRegSite"
        Me.mnuRegSite.Size = New System.Drawing.Size(198, 22)
        Me.mnuRegSite.Text = "현장 추가 및 담당 지정"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(203, 6)
        Me.ToolStripSeparator24.Visible = False
        '
        'mnuDbToXls
        '
        Me.mnuDbToXls.Name = "mnuDbToXls"
        Me.mnuDbToXls.Size = New System.Drawing.Size(206, 22)
        Me.mnuDbToXls.Text = "DB->엑셀 저장"
        Me.mnuDbToXls.Visible = False
        '
        'ToolStripMenuItem91
        '
        Me.ToolStripMenuItem91.Name = "ToolStripMenuItem91"
        Me.ToolStripMenuItem91.Size = New System.Drawing.Size(203, 6)
        Me.ToolStripMenuItem91.Visible = False
        '
        'mnuXlsToDb
        '
        Me.mnuXlsToDb.Name = "mnuXlsToDb"
        Me.mnuXlsToDb.Size = New System.Drawing.Size(206, 22)
        Me.mnuXlsToDb.Text = "엑셀->DB 입력"
        Me.mnuXlsToDb.Visible = False
        '
        'mnuBasicConfig
        '
        Me.mnuBasicConfig.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBasicConfig_DB, Me.ToolStripMenuItem40, Me.mnuBasicConfig_Program, Me.ToolStripMenuItem7, Me.mnuViewToolbar})
        Me.mnuBasicConfig.Name = "mnuBasicConfig"
        Me.mnuBasicConfig.Size = New System.Drawing.Size(88, 20)
        Me.mnuBasicConfig.Text = "설정/도구(&C)"
        '
        'mnuBasicConfig_DB
        '
        Me.mnuBasicConfig_DB.Name = "mnuBasicConfig_DB"
        Me.mnuBasicConfig_DB.Size = New System.Drawing.Size(154, 22)
        Me.mnuBasicConfig_DB.Text = "DB서버 설정"
        '
        'ToolStripMenuItem40
        '
        Me.ToolStripMenuItem40.Name = "ToolStripMenuItem40"
        Me.ToolStripMenuItem40.Size = New System.Drawing.Size(151, 6)
        '
        'mnuBasicConfig_Program
        '
        Me.mnuBasicConfig_Program.Name = "mnuBasicConfig_Program"
        Me.mnuBasicConfig_Program.Size = New System.Drawing.Size(154, 22)
        Me.mnuBasicConfig_Program.Text = "프로그램 설정"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(151, 6)
        '
        'mnuViewToolbar
        '
        Me.mnuViewToolbar.CheckOnClick = True
        Me.mnuViewToolbar.Name = "mnuViewToolbar"
        Me.mnuViewToolbar.Size = New System.Drawing.Size(154, 22)
        Me.mnuViewToolbar.Text = "단축 툴바 보기"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelp_View, Me.ToolStripMenuItem62, Me.mnuHelp_UserIdea, Me.ToolStripMenuItem63, Me.mnuHelp_Faq, Me.ToolStripMenuItem64, Me.mnuHelp_RemoteAS, Me.ToolStripMenuItem65, Me.mnuHelp_ProgramUpdate, Me.ToolStripMenuItem66, Me.mnuHelp_ProgramCertify, Me.ToolStripMenuItem81, Me.mnuHelp_ProgramInfomation, Me.전체DB삭제ToolStripMenuItem, Me.ToolStripMenuItem6, Me.출력물테스트ToolStripMenuItem, Me.ToolStripMenuItem90, Me.챠트ToolStripMenuItem})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(72, 20)
        Me.mnuHelp.Text = "도움말(&H)"
        '
        'mnuHelp_View
        '
        Me.mnuHelp_View.Enabled = False
        Me.mnuHelp_View.Name = "mnuHelp_View"
        Me.mnuHelp_View.Size = New System.Drawing.Size(256, 22)
        Me.mnuHelp_View.Text = "도움말 보기"
        Me.mnuHelp_View.Visible = False
        '
        'ToolStripMenuItem62
        '
        Me.ToolStripMenuItem62.Name = "ToolStripMenuItem62"
        Me.ToolStripMenuItem62.Size = New System.Drawing.Size(253, 6)
        Me.ToolStripMenuItem62.Visible = False
        '
        'mnuHelp_UserIdea
        '
        Me.mnuHelp_UserIdea.Enabled = False
        Me.mnuHelp_UserIdea.Name = "mnuHelp_UserIdea"
        Me.mnuHelp_UserIdea.Size = New System.Drawing.Size(256, 22)
        Me.mnuHelp_UserIdea.Text = "사용자 의견 보내기"
        Me.mnuHelp_UserIdea.Visible = False
        '
        'ToolStripMenuItem63
        '
        Me.ToolStripMenuItem63.Name = "ToolStripMenuItem63"
        Me.ToolStripMenuItem63.Size = New System.Drawing.Size(253, 6)
        Me.ToolStripMenuItem63.Visible = False
        '
        'mnuHelp_Faq
        '
        Me.mnuHelp_Faq.Enabled = False
        Me.mnuHelp_Faq.Name = "mnuHelp_Faq"
        Me.mnuHelp_Faq.Size = New System.Drawing.Size(256, 22)
        Me.mnuHelp_Faq.Text = "묻고 답하기"
        Me.mnuHelp_Faq.Visible = False
        '
        'ToolStripMenuItem64
        '
        Me.ToolStripMenuItem64.Name = "ToolStripMenuItem64"
        Me.ToolStripMenuItem64.Size = New System.Drawing.Size(253, 6)
        Me.ToolStripMenuItem64.Visible = False
        '
        'mnuHelp_RemoteAS
        '
        Me.mnuHelp_RemoteAS.Enabled = False
        Me.mnuHelp_RemoteAS.Name = "mnuHelp_RemoteAS"
        Me.mnuHelp_RemoteAS.Size = New System.Drawing.Size(256, 22)
        Me.mnuHelp_RemoteAS.Text = "원격 A/S 요청"
        Me.mnuHelp_RemoteAS.Visible = False
        '
        'ToolStripMenuItem65
        '
        Me.ToolStripMenuItem65.Name = "ToolStripMenuItem65"
        Me.ToolStripMenuItem65.Size = New System.Drawing.Size(253, 6)
        Me.ToolStripMenuItem65.Visible = False
        '
        'mnuHelp_ProgramUpdate
        '
        Me.mnuHelp_ProgramUpdate.Name = "mnuHelp_ProgramUpdate"
        Me.mnuHelp_ProgramUpdate.Size = New System.Drawing.Size(256, 22)
        Me.mnuHelp_ProgramUpdate.Text = "업데이트 내역"
        '
        'ToolStripMenuItem66
        '
        Me.ToolStripMenuItem66.Name = "ToolStripMenuItem66"
        Me.ToolStripMenuItem66.Size = New System.Drawing.Size(253, 6)
        '
        'mnuHelp_ProgramCertify
        '
        Me.mnuHelp_ProgramCertify.Name = "mnuHelp_ProgramCertify"
        Me.mnuHelp_ProgramCertify.Size = New System.Drawing.Size(256, 22)
        Me.mnuHelp_ProgramCertify.Text = "프로그램 인증 설정"
        '
        'ToolStripMenuItem81
        '
        Me.ToolStripMenuItem81.Name = "ToolStripMenuItem81"
        Me.ToolStripMenuItem81.Size = New System.Drawing.Size(253, 6)
        '
        'mnuHelp_ProgramInfomation
        '
        Me.mnuHelp_ProgramInfomation.Name = "mnuHelp_ProgramInfomation"
        Me.mnuHelp_ProgramInfomation.Size = New System.Drawing.Size(256, 22)
        Me.mnuHelp_ProgramInfomation.Text = "프로그램 정보"
        '
        '전체DB삭제ToolStripMenuItem
        '
        Me.전체DB삭제ToolStripMenuItem.Name = "전체DB삭제ToolStripMenuItem"
        Me.전체DB삭제ToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)), System.Windows.Forms.Keys)
        Me.전체DB삭제ToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.전체DB삭제ToolStripMenuItem.Text = "전체 DB 삭제"
        Me.전체DB삭제ToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(253, 6)
        '
        '출력물테스트ToolStripMenuItem
        '
        Me.출력물테스트ToolStripMenuItem.Name = "출력물테스트ToolStripMenuItem"
        Me.출력물테스트ToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.출력물테스트ToolStripMenuItem.Text = "출력물 테스트"
        Me.출력물테스트ToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem90
        '
        Me.ToolStripMenuItem90.Name = "ToolStripMenuItem90"
        Me.ToolStripMenuItem90.Size = New System.Drawing.Size(253, 6)
        '
        '챠트ToolStripMenuItem
        '
        Me.챠트ToolStripMenuItem.Name = "챠트ToolStripMenuItem"
        Me.챠트ToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.챠트ToolStripMenuItem.Text = "챠트"
        Me.챠트ToolStripMenuItem.Visible = False
        '
        'ctMenuMech
        '
        Me.ctMenuMech.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctmnuMechSlipProductionRequest, Me.ToolStripMenuItem39, Me.ctmnuMechSlipProductionRequestComplete, Me.ToolStripSeparator5, Me.ctmnuMechSlipJob_Mech, Me.ToolStripMenuItem50, Me.ctmnuMechSlipJob_MoneyIN, Me.ToolStripMenuItem48, Me.ctmnuMechSlipJob_Return, Me.ToolStripSeparator3, Me.ctmnuSlipJob_ElectioncBallastUsage, Me.ToolStripSeparator11, Me.ctmnuSlipJob_StorageOut, Me.ToolStripSeparator9})
        Me.ctMenuMech.Name = "ctMenu"
        Me.ctMenuMech.Size = New System.Drawing.Size(195, 200)
        '
        'ctmnuMechSlipProductionRequest
        '
        Me.ctmnuMechSlipProductionRequest.Name = "ctmnuMechSlipProductionRequest"
        Me.ctmnuMechSlipProductionRequest.Size = New System.Drawing.Size(194, 22)
        Me.ctmnuMechSlipProductionRequest.Text = "생산 의뢰서"
        '
        'ToolStripMenuItem39
        '
        Me.ToolStripMenuItem39.Name = "ToolStripMenuItem39"
        Me.ToolStripMenuItem39.Size = New System.Drawing.Size(191, 6)
        '
        'ctmnuMechSlipProductionRequestComplete
        '
        Me.ctmnuMechSlipProductionRequestComplete.Name = "ctmnuMechSlipProductionRequestComplete"
        Me.ctmnuMechSlipProductionRequestComplete.Size = New System.Drawing.Size(194, 22)
        Me.ctmnuMechSlipProductionRequestComplete.Text = "생산 완료 전표"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(191, 6)
        '
        'ctmnuMechSlipJob_Mech
        '
        Me.ctmnuMechSlipJob_Mech.Name = "ctmnuMechSlipJob_Mech"
        Me.ctmnuMechSlipJob_Mech.Size = New System.Drawing.Size(194, 22)
        Me.ctmnuMechSlipJob_Mech.Text = "매출 전표(거래명세표)"
        '
        'ToolStripMenuItem50
        '
        Me.ToolStripMenuItem50.Name = "ToolStripMenuItem50"
        Me.ToolStripMenuItem50.Size = New System.Drawing.Size(191, 6)
        '
        'ctmnuMechSlipJob_MoneyIN
        '
        Me.ctmnuMechSlipJob_MoneyIN.Name = "ctmnuMechSlipJob_MoneyIN"
        Me.ctmnuMechSlipJob_MoneyIN.Size = New System.Drawing.Size(194, 22)
        Me.ctmnuMechSlipJob_MoneyIN.Text = "입금 전표"
        '
        'ToolStripMenuItem48
        '
        Me.ToolStripMenuItem48.Name = "ToolStripMenuItem48"
        Me.ToolStripMenuItem48.Size = New System.Drawing.Size(191, 6)
        '
        'ctmnuMechSlipJob_Return
        '
        Me.ctmnuMechSlipJob_Return.Name = "ctmnuMechSlipJob_Return"
        Me.ctmnuMechSlipJob_Return.Size = New System.Drawing.Size(194, 22)
        Me.ctmnuMechSlipJob_Return.Text = "반품 전표"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(191, 6)
        '
        'ctmnuSlipJob_ElectioncBallastUsage
        '
        Me.ctmnuSlipJob_ElectioncBallastUsage.Name = "ctmnuSlipJob_ElectioncBallastUsage"
        Me.ctmnuSlipJob_ElectioncBallastUsage.Size = New System.Drawing.Size(194, 22)
        Me.ctmnuSlipJob_ElectioncBallastUsage.Text = "안정기 사용량 전표"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(191, 6)
        '
        'ctmnuSlipJob_StorageOut
        '
        Me.ctmnuSlipJob_StorageOut.Name = "ctmnuSlipJob_StorageOut"
        Me.ctmnuSlipJob_StorageOut.Size = New System.Drawing.Size(194, 22)
        Me.ctmnuSlipJob_StorageOut.Text = "출고 전표"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(191, 6)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 719)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1285, 22)
        Me.StatusStrip1.TabIndex = 7
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tsButton
        '
        Me.tsButton.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsButton.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsButton.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsSlipMeip, Me.tsSlipMech, Me.tsSlipMoneyIn, Me.tsSlipMoneyOut, Me.tsRptMisuMiji, Me.tsRptGdsJego, Me.tsConfigClient, Me.tsConfigGds, Me.tsCascade, Me.ToolStripSeparator12, Me.tsConfigProgram, Me.ToolStripLabel1, Me.ToolStripLabel2, Me.tsTxtGdsFind, Me.tsBtnFindGds, Me.ToolStripLabel3, Me.ToolStripLabel4, Me.tsTxtClientFind, Me.tsBtnFindClient, Me.tsBtnUpdateAlter})
        Me.tsButton.Location = New System.Drawing.Point(0, 24)
        Me.tsButton.Name = "tsButton"
        Me.tsButton.Size = New System.Drawing.Size(1285, 39)
        Me.tsButton.TabIndex = 9
        Me.tsButton.TabStop = True
        Me.tsButton.Text = "ToolStrip1"
        '
        'tsSlipMeip
        '
        Me.tsSlipMeip.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSlipMeip.Image = Global.AlteVel.My.Resources.Resources.slip_meip
        Me.tsSlipMeip.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSlipMeip.Name = "tsSlipMeip"
        Me.tsSlipMeip.Size = New System.Drawing.Size(36, 36)
        Me.tsSlipMeip.Text = "매입전표"
        '
        'tsSlipMech
        '
        Me.tsSlipMech.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSlipMech.Image = Global.AlteVel.My.Resources.Resources.slip_mech
        Me.tsSlipMech.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSlipMech.Name = "tsSlipMech"
        Me.tsSlipMech.Size = New System.Drawing.Size(36, 36)
        Me.tsSlipMech.Text = "매출전표"
        '
        'tsSlipMoneyIn
        '
        Me.tsSlipMoneyIn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSlipMoneyIn.Image = Global.AlteVel.My.Resources.Resources.slip_money_in
        Me.tsSlipMoneyIn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSlipMoneyIn.Name = "tsSlipMoneyIn"
        Me.tsSlipMoneyIn.Size = New System.Drawing.Size(36, 36)
        Me.tsSlipMoneyIn.Text = "입금전표"
        '
        'tsSlipMoneyOut
        '
        Me.tsSlipMoneyOut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSlipMoneyOut.Image = Global.AlteVel.My.Resources.Resources.slip_money_out
        Me.tsSlipMoneyOut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSlipMoneyOut.Name = "tsSlipMoneyOut"
        Me.tsSlipMoneyOut.Size = New System.Drawing.Size(36, 36)
        Me.tsSlipMoneyOut.Text = "출금전표"
        '
        'tsRptMisuMiji
        '
        Me.tsRptMisuMiji.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsRptMisuMiji.Image = Global.AlteVel.My.Resources.Resources.report_misumiji
        Me.tsRptMisuMiji.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsRptMisuMiji.Name = "tsRptMisuMiji"
        Me.tsRptMisuMiji.Size = New System.Drawing.Size(36, 36)
        Me.tsRptMisuMiji.Text = "미수/미지급 집계"
        Me.tsRptMisuMiji.Visible = False
        '
        'tsRptGdsJego
        '
        Me.tsRptGdsJego.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsRptGdsJego.Image = Global.AlteVel.My.Resources.Resources.report_jego
        Me.tsRptGdsJego.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsRptGdsJego.Name = "tsRptGdsJego"
        Me.tsRptGdsJego.Size = New System.Drawing.Size(36, 36)
        Me.tsRptGdsJego.Text = "재고 현황"
        Me.tsRptGdsJego.Visible = False
        '
        'tsConfigClient
        '
        Me.tsConfigClient.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsConfigClient.Image = Global.AlteVel.My.Resources.Resources.client_info
        Me.tsConfigClient.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsConfigClient.Name = "tsConfigClient"
        Me.tsConfigClient.Size = New System.Drawing.Size(36, 36)
        Me.tsConfigClient.Text = "거래처 정보 설정"
        Me.tsConfigClient.Visible = False
        '
        'tsConfigGds
        '
        Me.tsConfigGds.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsConfigGds.Image = Global.AlteVel.My.Resources.Resources.gds_info
        Me.tsConfigGds.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsConfigGds.Name = "tsConfigGds"
        Me.tsConfigGds.Size = New System.Drawing.Size(36, 36)
        Me.tsConfigGds.Text = "상품 정보 설정"
        Me.tsConfigGds.Visible = False
        '
        'tsCascade
        '
        Me.tsCascade.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsCascade.Image = Global.AlteVel.My.Resources.Resources.cascade
        Me.tsCascade.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsCascade.Name = "tsCascade"
        Me.tsCascade.Size = New System.Drawing.Size(36, 36)
        Me.tsCascade.Text = "창 계단식 배치"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 39)
        '
        'tsConfigProgram
        '
        Me.tsConfigProgram.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsConfigProgram.Image = Global.AlteVel.My.Resources.Resources.config
        Me.tsConfigProgram.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsConfigProgram.Name = "tsConfigProgram"
    End Sub
End Class
