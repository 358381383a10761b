<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmSlipElectronicballastUsage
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmSlipElectronicballastUsage))
        Me.gbDayList = New System.Windows.Forms.GroupBox()
        Me.fGridDayList = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.일안정기사용리스트BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.VeltafenDBDataSet = New AlteVel.VELTAFEN21DBDataSet()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cboDeptName = New C1.Win.C1List.C1Combo()
        Me.lblSlipStatus = New System.Windows.Forms.Label()
        Me.btnNextDay = New System.Windows.Forms.Button()
        Me.btnNextMonth = New System.Windows.Forms.Button()
        Me.btnToDay = New System.Windows.Forms.Button()
        Me.btnPrevDay = New System.Windows.Forms.Button()
        Me.btnPrevMonth = New System.Windows.Forms.Button()
        Me.lblSlipCode = New System.Windows.Forms.Label()
        Me.dtSlipDate = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.fGrid = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.일안정기사용리스트TableAdapter = New AlteVel.VELTAFEN21DBDataSetTableAdapters.일안정기사용리스트TableAdapter()
        Me.gbDayList.SuspendLayout()
        CType(Me.fGridDayList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.일안정기사용리스트BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VeltafenDBDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.cboDeptName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.fGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbDayList
        '
        Me.gbDayList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbDayList.Controls.Add(Me.fGridDayList)
        Me.gbDayList.Location = New System.Drawing.Point(480, 10)
        Me.gbDayList.Name = "gbDayList"
        Me.gbDayList.Size = New System.Drawing.Size(509, 186)
        Me.gbDayList.TabIndex = 33
        Me.gbDayList.TabStop = False
        Me.gbDayList.Text = "사급자재 사용 리스트(F11),하루전(<-) , 오늘(HOME) ,익일(->)"
        '
        'fGridDayList
        '
        Me.fGridDayList.AllowEditing = False
        Me.fGridDayList.ColumnInfo = resources.GetString("fGridDayList.ColumnInfo")
        Me.fGridDayList.DataSource = Me.일안정기사용리스트BindingSource
        Me.fGridDayList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fGridDayList.ExtendLastCol = True
        Me.fGridDayList.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.fGridDayList.Location = New System.Drawing.Point(3, 17)
        Me.fGridDayList.Name = "fGridDayList"
        Me.fGridDayList.Rows.Count = 1
        Me.fGridDayList.Rows.DefaultSize = 20
        Me.fGridDayList.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fGridDayList.Size = New System.Drawing.Size(503, 166)
        Me.fGridDayList.TabIndex = 0
        Me.fGridDayList.TabStop = False
        Me.fGridDayList.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Silver
        '
        '일안정기사용리스트BindingSource
        '
        Me.일안정기사용리스트BindingSource.DataMember = "일안정기사용리스트"
        Me.일안정기사용리스트BindingSource.DataSource = Me.VeltafenDBDataSet
        '
        'VeltafenDBDataSet
        '
        Me.VeltafenDBDataSet.DataSetName = "VeltafenDBDataSet"
        Me.VeltafenDBDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cboDeptName)
        Me.GroupBox3.Controls.Add(Me.lblSlipStatus)
        Me.GroupBox3.Controls.Add(Me.btnNextDay)
        Me.GroupBox3.Controls.Add(Me.btnNextMonth)
        Me.GroupBox3.Controls.Add(Me.btnToDay)
        Me.GroupBox3.Controls.Add(Me.btnPrevDay)
        Me.GroupBox3.Controls.Add(Me.btnPrevMonth)
        Me.GroupBox3.Controls.Add(Me.lblSlipCode)
        Me.GroupBox3.Controls.Add(Me.dtSlipDate)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 10)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(466, 183)
        Me.GroupBox3.TabIndex = 32
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "사급자재 사용 전표 기본 정보"
        '
        'cboDeptName
        '
        Me.cboDeptName.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cboDeptName.AllowColSelect = True
        Me.cboDeptName.Caption = ""
        Me.cboDeptName.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboDeptName.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
        Me.cboDeptName.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cboDeptName.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cboDeptName.EditorFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cboDeptName.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDeptName.Images.Add(CType(resources.GetObject("cboDeptName.Images"), System.Drawing.Image))
        Me.cboDeptName.Location = New System.Drawing.Point(69, 80)
        Me.cboDeptName.MatchEntryTimeout = CType(2000, Long)
        Me.cboDeptName.MaxDropDownItems = CType(10, Short)
        Me.cboDeptName.MaxLength = 32767
        Me.cboDeptName.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cboDeptName.Name = "cboDeptName"
        Me.cboDeptName.PropBag = resources.GetString("cboDeptName.PropBag")
        Me.cboDeptName.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cboDeptName.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cboDeptName.Size = New System.Drawing.Size(194, 22)
        Me.cboDeptName.TabIndex = 1
        '
        'lblSlipStatus
        '
        Me.lblSlipStatus.BackColor = System.Drawing.Color.White
        Me.lblSlipStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSlipStatus.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblSlipStatus.ForeColor = System.Drawing.Color.Red
        Me.lblSlipStatus.Location = New System.Drawing.Point(188, 52)
        Me.lblSlipStatus.Name = "lblSlipStatus"
        Me.lblSlipStatus.Size = New System.Drawing.Size(132, 21)
        Me.lblSlipStatus.TabIndex = 26
        Me.lblSlipStatus.Text = "전표작성중"
        Me.lblSlipStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSlipStatus.Visible = False
        '
        'btnNextDay
        '
        Me.btnNextDay.Location = New System.Drawing.Point(355, 22)
        Me.btnNextDay.Name = "btnNextDay"
        Me.btnNextDay.Size = New System.Drawing.Size(29, 23)
        Me.btnNextDay.TabIndex = 18
        Me.btnNextDay.TabStop = False
        Me.btnNextDay.Text = ">"
        Me.btnNextDay.UseVisualStyleBackColor = True
        '
        'btnNextMonth
        '
        Me.btnNextMonth.Location = New System.Drawing.Point(384, 22)
        Me.btnNextMonth.Name = "btnNextMonth"
        Me.btnNextMonth.Size = New System.Drawing.Size(29, 23)
        Me.btnNextMonth.TabIndex = 17
        Me.btnNextMonth.TabStop = False
        Me.btnNextMonth.Text = ">>"
        Me.btnNextMonth.UseVisualStyleBackColor = True
        '
        'btnToDay
        '
        Me.btnToDay.Location = New System.Drawing.Point(326, 22)
        Me.btnToDay.Name = "btnToDay"
        Me.btnToDay.Size = New System.Drawing.Size(29, 23)
        Me.btnToDay.TabIndex = 16
        Me.btnToDay.TabStop = False
        Me.btnToDay.Text = "="
        Me.btnToDay.UseVisualStyleBackColor = True
        '
        'btnPrevDay
        '
        Me.btnPrevDay.Location = New System.Drawing.Point(297, 22)
        Me.btnPrevDay.Name = "btnPrevDay"
        Me.btnPrevDay.Size = New System.Drawing.Size(29, 23)
        Me.btnPrevDay.TabIndex = 15
        Me.btnPrevDay.TabStop = False
        Me.btnPrevDay.Text = "<"
        Me.btnPrevDay.UseVisualStyleBackColor = True
        '
        'btnPrevMonth
        '
        Me.btnPrevMonth.Location = New System.Drawing.Point(268, 22)
        Me.btnPrevMonth.Name = "btnPrevMonth"
        Me.btnPrevMonth.Size = New System.Drawing.Size(29, 23)
        Me.btnPrevMonth.TabIndex = 14
        Me.btnPrevMonth.TabStop = False
        Me.btnPrevMonth.Text = "<<"
        Me.btnPrevMonth.UseVisualStyleBackColor = True
        '
        'lblSlipCode
        '
        Me.lblSlipCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSlipCode.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblSlipCode.Location = New System.Drawing.Point(69, 52)
        Me.lblSlipCode.Name = "lblSlipCode"
        Me.lblSlipCode.Size = New System.Drawing.Size(104, 21)
        Me.lblSlipCode.TabIndex = 1
        Me.lblSlipCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtSlipDate
        '
        Me.dtSlipDate.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.dtSlipDate.Location = New System.Drawing.Point(69, 22)
        Me.dtSlipDate.Name = "dtSlipDate"
        Me.dtSlipDate.Size = New System.Drawing.Size(194, 24)
        Me.dtSlipDate.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 12)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "사용 부서"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 56)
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
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GroupBox5.Controls.Add(Me.fGrid)
        Me.GroupBox5.Location = New System.Drawing.Point(10, 202)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(983, 311)
        Me.GroupBox5.TabIndex = 34
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "<F3:새로작성><F5:저장>"
        '
        'fGrid
        '
        Me.fGrid.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fGrid.ColumnInfo = resources.GetString("fGrid.ColumnInfo")
        Me.fGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fGrid.ExtendLastCol = True
        Me.fGrid.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.fGrid.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fGrid.Location = New System.Drawing.Point(3, 17)
        Me.fGrid.Name = "fGrid"
        Me.fGrid.Rows.Count = 2
        Me.fGrid.Rows.DefaultSize = 20
        Me.fGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fGrid.Size = New System.Drawing.Size(977, 291)
        Me.fGrid.TabIndex = 0
        Me.fGrid.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Location = New System.Drawing.Point(288, 524)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(128, 31)
        Me.btnDelete.TabIndex = 39
        Me.btnDelete.Text = "삭제(F9)"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(896, 524)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(92, 31)
        Me.btnExit.TabIndex = 40
        Me.btnExit.Text = "닫기(Esc)"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(152, 524)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(128, 31)
        Me.btnSave.TabIndex = 38
        Me.btnSave.Text = "저장(F5)"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNew.Location = New System.Drawing.Point(16, 524)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(128, 31)
        Me.btnNew.TabIndex = 41
        Me.btnNew.Text = "새로작성(F3)"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        '일안정기사용리스트TableAdapter
        '
        Me.일안정기사용리스트TableAdapter.ClearBeforeFill = True
        '
        'fmSlipElectronicballastUsage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(1004, 567)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.gbDayList)
        Me.Controls.Add(Me.GroupBox3)
        Me.KeyPreview = True
        Me.Name = "fmSlipElectronicballastUsage"
        Me.Text = "사급자재 사용 전표"
        Me.gbDayList.ResumeLayout(False)
        CType(Me.fGridDayList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.일안정기사용리스트BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VeltafenDBDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.cboDeptName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.fGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbDayList As System.Windows.Forms.GroupBox
    Friend WithEvents fGridDayList As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cboDeptName As C1.Win.C1List.C1Combo
    Friend WithEvents lblSlipStatus As System.Windows.Forms.Label
    Friend WithEvents btnNextDay As System.Windows.Forms.Button
    Friend WithEvents btnNextMonth As System.Windows.Forms.Button
    Friend WithEvents btnToDay As System.Windows.Forms.Button
    Friend WithEvents btnPrevDay As System.Windows.Forms.Button
    Friend WithEvents btnPrevMonth As System.Windows.Forms.Button
    Friend WithEvents lblSlipCode As System.Windows.Forms.Label
    Friend WithEvents dtSlipDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents fGrid As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents 일안정기사용리스트BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents VeltafenDBDataSet As AlteVel.VELTAFEN21DBDataSet
    Friend WithEvents 일안정기사용리스트TableAdapter As AlteVel.VELTAFEN21DBDataSetTableAdapters.일안정기사용리스트TableAdapter
End Class
