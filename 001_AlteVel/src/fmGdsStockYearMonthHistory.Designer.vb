<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmGdsStockYearMonthHistory
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmGdsStockYearMonthHistory))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkViewAll = New System.Windows.Forms.CheckBox()
        Me.cboResultType = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkAllView = New System.Windows.Forms.CheckBox()
        Me.chkViewMoneyOnly = New System.Windows.Forms.CheckBox()
        Me.chkViewChangeItemOnly = New System.Windows.Forms.CheckBox()
        Me.chkInVisibleType = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.udFontSize = New System.Windows.Forms.NumericUpDown()
        Me.chkHighLightMinus현재고 = New System.Windows.Forms.CheckBox()
        Me.chkHighlight현재고 = New System.Windows.Forms.CheckBox()
        Me.btnSaveXls = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblClientName = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblClientCode = New System.Windows.Forms.Label()
        Me.txtClientName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.udResultYear = New System.Windows.Forms.NumericUpDown()
        Me.btnResult = New System.Windows.Forms.Button()
        Me.chkZeroSumCountExcept = New System.Windows.Forms.CheckBox()
        Me.chkZeroSumDayExcept = New System.Windows.Forms.CheckBox()
        Me.chkSumPosTop = New System.Windows.Forms.CheckBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.fGrid = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel1.SuspendLayout()
        CType(Me.udFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.udResultYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.chkViewAll)
        Me.Panel1.Controls.Add(Me.cboResultType)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.chkAllView)
        Me.Panel1.Controls.Add(Me.chkViewMoneyOnly)
        Me.Panel1.Controls.Add(Me.chkViewChangeItemOnly)
        Me.Panel1.Controls.Add(Me.chkInVisibleType)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.udFontSize)
        Me.Panel1.Controls.Add(Me.chkHighLightMinus현재고)
        Me.Panel1.Controls.Add(Me.chkHighlight현재고)
        Me.Panel1.Controls.Add(Me.btnSaveXls)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.chkZeroSumCountExcept)
        Me.Panel1.Controls.Add(Me.chkZeroSumDayExcept)
        Me.Panel1.Controls.Add(Me.chkSumPosTop)
        Me.Panel1.Controls.Add(Me.btnExit)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1116, 121)
        Me.Panel1.TabIndex = 2
        '
        'chkViewAll
        '
        Me.chkViewAll.AutoSize = True
        Me.chkViewAll.Location = New System.Drawing.Point(399, 31)
        Me.chkViewAll.Name = "chkViewAll"
        Me.chkViewAll.Size = New System.Drawing.Size(112, 16)
        Me.chkViewAll.TabIndex = 20
        Me.chkViewAll.Text = "전체항목 다보기"
        Me.chkViewAll.UseVisualStyleBackColor = True
        '
        'cboResultType
        '
        Me.cboResultType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboResultType.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cboResultType.FormattingEnabled = True
        Me.cboResultType.Location = New System.Drawing.Point(906, 168)
        Me.cboResultType.Name = "cboResultType"
        Me.cboResultType.Size = New System.Drawing.Size(113, 24)
        Me.cboResultType.TabIndex = 9
        Me.cboResultType.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(835, 183)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "기준"
        Me.Label6.Visible = False
        '
        'chkAllView
        '
        Me.chkAllView.AutoSize = True
        Me.chkAllView.Location = New System.Drawing.Point(641, 39)
        Me.chkAllView.Name = "chkAllView"
        Me.chkAllView.Size = New System.Drawing.Size(186, 16)
        Me.chkAllView.TabIndex = 13
        Me.chkAllView.Text = "단종 모델 포함(집계시작필요)"
        Me.chkAllView.UseVisualStyleBackColor = True
        Me.chkAllView.Visible = False
        '
        'chkViewMoneyOnly
        '
        Me.chkViewMoneyOnly.AutoSize = True
        Me.chkViewMoneyOnly.Location = New System.Drawing.Point(780, 212)
        Me.chkViewMoneyOnly.Name = "chkViewMoneyOnly"
        Me.chkViewMoneyOnly.Size = New System.Drawing.Size(84, 16)
        Me.chkViewMoneyOnly.TabIndex = 1
        Me.chkViewMoneyOnly.Text = "금액만보기"
        Me.chkViewMoneyOnly.UseVisualStyleBackColor = True
        Me.chkViewMoneyOnly.Visible = False
        '
        'chkViewChangeItemOnly
        '
        Me.chkViewChangeItemOnly.AutoSize = True
        Me.chkViewChangeItemOnly.Location = New System.Drawing.Point(641, 62)
        Me.chkViewChangeItemOnly.Name = "chkViewChangeItemOnly"
        Me.chkViewChangeItemOnly.Size = New System.Drawing.Size(326, 16)
        Me.chkViewChangeItemOnly.TabIndex = 14
        Me.chkViewChangeItemOnly.Text = "전월재고가 있거나 수량변동 모델만 집계(집계시작필요)"
        Me.chkViewChangeItemOnly.UseVisualStyleBackColor = True
        Me.chkViewChangeItemOnly.Visible = False
        '
        'chkInVisibleType
        '
        Me.chkInVisibleType.AutoSize = True
        Me.chkInVisibleType.Location = New System.Drawing.Point(641, 86)
        Me.chkInVisibleType.Name = "chkInVisibleType"
        Me.chkInVisibleType.Size = New System.Drawing.Size(156, 16)
        Me.chkInVisibleType.TabIndex = 15
        Me.chkInVisibleType.Text = "아이템,계정,그룹 숨기기"
        Me.chkInVisibleType.UseVisualStyleBackColor = True
        Me.chkInVisibleType.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(395, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "폰트크기"
        '
        'udFontSize
        '
        Me.udFontSize.Location = New System.Drawing.Point(459, 79)
        Me.udFontSize.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.udFontSize.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.udFontSize.Name = "udFontSize"
        Me.udFontSize.Size = New System.Drawing.Size(76, 21)
        Me.udFontSize.TabIndex = 6
        Me.udFontSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.udFontSize.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'chkHighLightMinus현재고
        '
        Me.chkHighLightMinus현재고.AutoSize = True
        Me.chkHighLightMinus현재고.Checked = True
        Me.chkHighLightMinus현재고.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHighLightMinus현재고.Location = New System.Drawing.Point(553, 94)
        Me.chkHighLightMinus현재고.Name = "chkHighLightMinus현재고"
        Me.chkHighLightMinus현재고.Size = New System.Drawing.Size(218, 16)
        Me.chkHighLightMinus현재고.TabIndex = 5
        Me.chkHighLightMinus현재고.Text = "전재고,현재고,재고금액 0 미만 강조"
        Me.chkHighLightMinus현재고.UseVisualStyleBackColor = True
        Me.chkHighLightMinus현재고.Visible = False
        '
        'chkHighlight현재고
        '
        Me.chkHighlight현재고.AutoSize = True
        Me.chkHighlight현재고.Checked = True
        Me.chkHighlight현재고.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHighlight현재고.Location = New System.Drawing.Point(553, 72)
        Me.chkHighlight현재고.Name = "chkHighlight현재고"
        Me.chkHighlight현재고.Size = New System.Drawing.Size(180, 16)
        Me.chkHighlight현재고.TabIndex = 4
        Me.chkHighlight현재고.Text = "전재고,현재고,재고금액 강조"
        Me.chkHighlight현재고.UseVisualStyleBackColor = True
        Me.chkHighlight현재고.Visible = False
        '
        'btnSaveXls
        '
        Me.btnSaveXls.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveXls.Location = New System.Drawing.Point(1002, 28)
        Me.btnSaveXls.Name = "btnSaveXls"
        Me.btnSaveXls.Size = New System.Drawing.Size(104, 27)
        Me.btnSaveXls.TabIndex = 1
        Me.btnSaveXls.Text = "내보내기"
        Me.btnSaveXls.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.lblClientName)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblClientCode)
        Me.GroupBox1.Controls.Add(Me.txtClientName)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.udResultYear)
        Me.GroupBox1.Controls.Add(Me.btnResult)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(389, 117)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "집계기간"
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(15, 88)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(267, 12)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "* 선택 품목 더블클릭시 개별 품목 수불조회 실행"
        '
        'lblClientName
        '
        Me.lblClientName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblClientName.Font = New System.Drawing.Font("굴림", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblClientName.Location = New System.Drawing.Point(79, 250)
        Me.lblClientName.Name = "lblClientName"
        Me.lblClientName.Size = New System.Drawing.Size(203, 15)
        Me.lblClientName.TabIndex = 19
        Me.lblClientName.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 247)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 12)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "검색업체 :"
        Me.Label1.Visible = False
        '
        'lblClientCode
        '
        Me.lblClientCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblClientCode.Font = New System.Drawing.Font("굴림", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblClientCode.Location = New System.Drawing.Point(6, 250)
        Me.lblClientCode.Name = "lblClientCode"
        Me.lblClientCode.Size = New System.Drawing.Size(66, 15)
        Me.lblClientCode.TabIndex = 17
        Me.lblClientCode.Visible = False
        '
        'txtClientName
        '
        Me.txtClientName.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txtClientName.Location = New System.Drawing.Point(79, 243)
        Me.txtClientName.Name = "txtClientName"
        Me.txtClientName.Size = New System.Drawing.Size(203, 21)
        Me.txtClientName.TabIndex = 2
        Me.txtClientName.Visible = False
        Me.txtClientName.WordWrap = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(184, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "년"
        Me.Label4.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 12)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "집계년도 :"
        '
        'udResultYear
        '
        Me.udResultYear.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.udResultYear.Location = New System.Drawing.Point(88, 44)
        Me.udResultYear.Maximum = New Decimal(New Integer() {2099, 0, 0, 0})
        Me.udResultYear.Minimum = New Decimal(New Integer() {1900, 0, 0, 0})
        Me.udResultYear.Name = "udResultYear"
        Me.udResultYear.Size = New System.Drawing.Size(90, 26)
        Me.udResultYear.TabIndex = 0
        Me.udResultYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.udResultYear.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'btnResult
        '
        Me.btnResult.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnResult.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnResult.Location = New System.Drawing.Point(293, 17)
        Me.btnResult.Name = "btnResult"
        Me.btnResult.Size = New System.Drawing.Size(93, 97)
        Me.btnResult.TabIndex = 2
        Me.btnResult.Text = "집계 시작"
        Me.btnResult.UseVisualStyleBackColor = True
        '
        'chkZeroSumCountExcept
        '
        Me.chkZeroSumCountExcept.AutoSize = True
        Me.chkZeroSumCountExcept.Location = New System.Drawing.Point(568, 153)
        Me.chkZeroSumCountExcept.Name = "chkZeroSumCountExcept"
        Me.chkZeroSumCountExcept.Size = New System.Drawing.Size(166, 16)
        Me.chkZeroSumCountExcept.TabIndex = 12
        Me.chkZeroSumCountExcept.Text = "수량 소계가 0인 날짜 제외"
        Me.chkZeroSumCountExcept.UseVisualStyleBackColor = True
        Me.chkZeroSumCountExcept.Visible = False
        '
        'chkZeroSumDayExcept
        '
        Me.chkZeroSumDayExcept.AutoSize = True
        Me.chkZeroSumDayExcept.Location = New System.Drawing.Point(568, 130)
        Me.chkZeroSumDayExcept.Name = "chkZeroSumDayExcept"
        Me.chkZeroSumDayExcept.Size = New System.Drawing.Size(178, 16)
        Me.chkZeroSumDayExcept.TabIndex = 11
        Me.chkZeroSumDayExcept.Text = "매출액 소계가 0인 날짜 제외"
        Me.chkZeroSumDayExcept.UseVisualStyleBackColor = True
        Me.chkZeroSumDayExcept.Visible = False
        '
        'chkSumPosTop
        '
        Me.chkSumPosTop.AutoSize = True
        Me.chkSumPosTop.Checked = True
        Me.chkSumPosTop.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSumPosTop.Location = New System.Drawing.Point(399, 10)
        Me.chkSumPosTop.Name = "chkSumPosTop"
        Me.chkSumPosTop.Size = New System.Drawing.Size(96, 16)
        Me.chkSumPosTop.TabIndex = 3
        Me.chkSumPosTop.Text = "합계상단보기"
        Me.chkSumPosTop.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(1002, 62)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(104, 27)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "닫기(Esc)"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'fGrid
        '
        Me.fGrid.AllowEditing = False
        Me.fGrid.AllowFiltering = True
        Me.fGrid.AutoResize = True
        Me.fGrid.ColumnInfo = "10,1,0,0,0,100,Columns:1{Width:63;AllowEditing:False;}" & Global.Microsoft.VisualBasic.ChrW(9) & "2{Width:63;AllowEditing:False;}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fGrid.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.fGrid.Location = New System.Drawing.Point(0, 121)
        Me.fGrid.Name = "fGrid"
        Me.fGrid.Rows.Count = 1
        Me.fGrid.Rows.DefaultSize = 20
        Me.fGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fGrid.Size = New System.Drawing.Size(1116, 477)
        Me.fGrid.StyleInfo = resources.GetString("fGrid.StyleInfo")
        Me.fGrid.TabIndex = 0
        '
        'fmGdsStockYearMonthHistory
        '
        Me.AcceptButton = Me.btnResult
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(1116, 598)
        Me.Controls.Add(Me.fGrid)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "fmGdsStockYearMonthHistory"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "품목별 연간 월별 재고"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.udFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.udResultYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cboResultType As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkAllView As System.Windows.Forms.CheckBox
    Friend WithEvents chkViewMoneyOnly As System.Windows.Forms.CheckBox
    Friend WithEvents chkViewChangeItemOnly As System.Windows.Forms.CheckBox
    Friend WithEvents chkInVisibleType As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents udFontSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkHighLightMinus현재고 As System.Windows.Forms.CheckBox
    Friend WithEvents chkHighlight현재고 As System.Windows.Forms.CheckBox
    Friend WithEvents btnSaveXls As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblClientName As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblClientCode As System.Windows.Forms.Label
    Friend WithEvents txtClientName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents udResultYear As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnResult As System.Windows.Forms.Button
    Friend WithEvents chkZeroSumCountExcept As System.Windows.Forms.CheckBox
    Friend WithEvents chkZeroSumDayExcept As System.Windows.Forms.CheckBox
    Friend WithEvents chkSumPosTop As System.Windows.Forms.CheckBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents fGrid As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents chkViewAll As System.Windows.Forms.CheckBox
End Class
