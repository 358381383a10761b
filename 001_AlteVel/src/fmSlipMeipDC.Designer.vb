<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmSlipMeipDC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmSlipMeipDC))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cbo공제종류 = New System.Windows.Forms.ComboBox()
        Me.txt공제금액 = New C1.Win.C1Input.C1TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSlipMemo1 = New C1.Win.C1Input.C1TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblSlipStatus = New System.Windows.Forms.Label()
        Me.btnNextDay = New System.Windows.Forms.Button()
        Me.btnNextMonth = New System.Windows.Forms.Button()
        Me.btnToDay = New System.Windows.Forms.Button()
        Me.btnPrevDay = New System.Windows.Forms.Button()
        Me.btnPrevMonth = New System.Windows.Forms.Button()
        Me.txtClientName = New System.Windows.Forms.TextBox()
        Me.lblSlipCode = New System.Windows.Forms.Label()
        Me.lblAddClient = New System.Windows.Forms.Label()
        Me.lblClientCode = New System.Windows.Forms.Label()
        Me.dtSlipDate = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gbDayList = New System.Windows.Forms.GroupBox()
        Me.fGridDayList = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.매입공제일리스트BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.VeltafenDBDataSet = New AlteVel.VELTAFEN21DBDataSet()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.매입공제일리스트TableAdapter = New AlteVel.VELTAFEN21DBDataSetTableAdapters.매입공제일리스트TableAdapter()
        Me.GroupBox3.SuspendLayout()
        CType(Me.txt공제금액, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSlipMemo1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDayList.SuspendLayout()
        CType(Me.fGridDayList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.매입공제일리스트BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VeltafenDBDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cbo공제종류)
        Me.GroupBox3.Controls.Add(Me.txt공제금액)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.txtSlipMemo1)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.lblSlipStatus)
        Me.GroupBox3.Controls.Add(Me.btnNextDay)
        Me.GroupBox3.Controls.Add(Me.btnNextMonth)
        Me.GroupBox3.Controls.Add(Me.btnToDay)
        Me.GroupBox3.Controls.Add(Me.btnPrevDay)
        Me.GroupBox3.Controls.Add(Me.btnPrevMonth)
        Me.GroupBox3.Controls.Add(Me.txtClientName)
        Me.GroupBox3.Controls.Add(Me.lblSlipCode)
        Me.GroupBox3.Controls.Add(Me.lblAddClient)
        Me.GroupBox3.Controls.Add(Me.lblClientCode)
        Me.GroupBox3.Controls.Add(Me.dtSlipDate)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(420, 302)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "매입공제 (DC) 전표 기본 정보"
        '
        'cbo공제종류
        '
        Me.cbo공제종류.BackColor = System.Drawing.SystemColors.Window
        Me.cbo공제종류.DisplayMember = "구분1"
        Me.cbo공제종류.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo공제종류.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbo공제종류.FormattingEnabled = True
        Me.cbo공제종류.Location = New System.Drawing.Point(69, 114)
        Me.cbo공제종류.Name = "cbo공제종류"
        Me.cbo공제종류.Size = New System.Drawing.Size(208, 20)
        Me.cbo공제종류.TabIndex = 2
        Me.cbo공제종류.ValueMember = "구분1"
        '
        'txt공제금액
        '
        Me.txt공제금액.AutoSize = False
        Me.txt공제금액.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt공제금액.CustomFormat = "#,###,###,##0"
        Me.txt공제금액.DataType = GetType(Integer)
        Me.txt공제금액.DateTimeInput = False
        Me.txt공제금액.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.txt공제금액.DisplayFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt공제금액.DisplayFormat.NullText = "0"
        Me.txt공제금액.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.txt공제금액.EditFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txt공제금액.EditFormat.NullText = "0"
        Me.txt공제금액.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt공제금액.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.txt공제금액.Location = New System.Drawing.Point(70, 142)
        Me.txt공제금액.MaxLength = 13
        Me.txt공제금액.Name = "txt공제금액"
        Me.txt공제금액.NullText = "0"
        Me.txt공제금액.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txt공제금액.Size = New System.Drawing.Size(139, 21)
        Me.txt공제금액.TabIndex = 3
        Me.txt공제금액.Tag = Nothing
        Me.txt공제금액.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt공제금액.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
        Me.txt공제금액.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.txt공제금액.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(215, 146)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(17, 12)
        Me.Label21.TabIndex = 101
        Me.Label21.Text = "원"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 146)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 12)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "공제 금액"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 117)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 12)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "공제 종류"
        '
        'txtSlipMemo1
        '
        Me.txtSlipMemo1.BackColor = System.Drawing.SystemColors.Window
        Me.txtSlipMemo1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSlipMemo1.DateTimeInput = False
        Me.txtSlipMemo1.DisplayFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txtSlipMemo1.EditFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txtSlipMemo1.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtSlipMemo1.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txtSlipMemo1.Location = New System.Drawing.Point(69, 173)
        Me.txtSlipMemo1.MaxLength = 50
        Me.txtSlipMemo1.Name = "txtSlipMemo1"
        Me.txtSlipMemo1.Padding = New System.Windows.Forms.Padding(5, 5, 0, 0)
        Me.txtSlipMemo1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtSlipMemo1.Size = New System.Drawing.Size(327, 26)
        Me.txtSlipMemo1.TabIndex = 4
        Me.txtSlipMemo1.Tag = Nothing
        Me.txtSlipMemo1.TrimStart = True
        Me.txtSlipMemo1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 180)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 12)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "비    고"
        '
        'lblSlipStatus
        '
        Me.lblSlipStatus.BackColor = System.Drawing.Color.White
        Me.lblSlipStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSlipStatus.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblSlipStatus.ForeColor = System.Drawing.Color.Red
        Me.lblSlipStatus.Location = New System.Drawing.Point(179, 52)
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
        'txtClientName
        '
        Me.txtClientName.BackColor = System.Drawing.SystemColors.Window
        Me.txtClientName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtClientName.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtClientName.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txtClientName.Location = New System.Drawing.Point(69, 78)
        Me.txtClientName.Margin = New System.Windows.Forms.Padding(0)
        Me.txtClientName.MaxLength = 100
        Me.txtClientName.Name = "txtClientName"
        Me.txtClientName.Size = New System.Drawing.Size(193, 24)
        Me.txtClientName.TabIndex = 1
        Me.txtClientName.WordWrap = False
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
        'lblAddClient
        '
        Me.lblAddClient.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAddClient.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblAddClient.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblAddClient.Location = New System.Drawing.Point(343, 78)
        Me.lblAddClient.Name = "lblAddClient"
        Me.lblAddClient.Size = New System.Drawing.Size(53, 24)
        Me.lblAddClient.TabIndex = 10
        Me.lblAddClient.Text = "추가"
        Me.lblAddClient.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAddClient.Visible = False
        '
        'lblClientCode
        '
        Me.lblClientCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblClientCode.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblClientCode.Location = New System.Drawing.Point(265, 80)
        Me.lblClientCode.Name = "lblClientCode"
        Me.lblClientCode.Size = New System.Drawing.Size(69, 21)
        Me.lblClientCode.TabIndex = 9
        Me.lblClientCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.Label3.Location = New System.Drawing.Point(7, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 12)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "거  래  처"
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
        'gbDayList
        '
        Me.gbDayList.Controls.Add(Me.fGridDayList)
        Me.gbDayList.Location = New System.Drawing.Point(432, 8)
        Me.gbDayList.Name = "gbDayList"
        Me.gbDayList.Size = New System.Drawing.Size(469, 305)
        Me.gbDayList.TabIndex = 23
        Me.gbDayList.TabStop = False
        Me.gbDayList.Text = "일리스트(F11),하루전(<-) , 오늘(HOME) ,익일(->)"
        '
        'fGridDayList
        '
        Me.fGridDayList.AllowEditing = False
        Me.fGridDayList.ColumnInfo = resources.GetString("fGridDayList.ColumnInfo")
        Me.fGridDayList.DataSource = Me.매입공제일리스트BindingSource
        Me.fGridDayList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fGridDayList.ExtendLastCol = True
        Me.fGridDayList.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.fGridDayList.Location = New System.Drawing.Point(3, 17)
        Me.fGridDayList.Name = "fGridDayList"
        Me.fGridDayList.Rows.Count = 1
        Me.fGridDayList.Rows.DefaultSize = 20
        Me.fGridDayList.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fGridDayList.Size = New System.Drawing.Size(463, 285)
        Me.fGridDayList.TabIndex = 0
        Me.fGridDayList.TabStop = False
        Me.fGridDayList.VisualStyle = CType(6, C1.Win.C1FlexGrid.VisualStyle)
        '
        '매입공제일리스트BindingSource
        '
        Me.매입공제일리스트BindingSource.DataMember = "매입공제일리스트"
        Me.매입공제일리스트BindingSource.DataSource = Me.VeltafenDBDataSet
        '
        'VeltafenDBDataSet
        '
        Me.VeltafenDBDataSet.DataSetName = "VeltafenDBDataSet"
        Me.VeltafenDBDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(436, 323)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(116, 31)
        Me.btnDelete.TabIndex = 4
        Me.btnDelete.Text = "삭제(F9)"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(794, 323)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(92, 31)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "닫기(Esc)"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(143, 323)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(116, 31)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "저장(F5)"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(19, 323)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(116, 31)
        Me.btnNew.TabIndex = 3
        Me.btnNew.Text = "새로작성(F3)"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        '매입공제일리스트TableAdapter
        '
        Me.매입공제일리스트TableAdapter.ClearBeforeFill = True
        '
        'fmSlipMeipDC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(904, 362)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.gbDayList)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "fmSlipMeipDC"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "매입공제 (DC) 전표"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.txt공제금액, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSlipMemo1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDayList.ResumeLayout(False)
        CType(Me.fGridDayList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.매입공제일리스트BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VeltafenDBDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSlipStatus As System.Windows.Forms.Label
    Friend WithEvents btnNextDay As System.Windows.Forms.Button
    Friend WithEvents btnNextMonth As System.Windows.Forms.Button
    Friend WithEvents btnToDay As System.Windows.Forms.Button
    Friend WithEvents btnPrevDay As System.Windows.Forms.Button
    Friend WithEvents btnPrevMonth As System.Windows.Forms.Button
    Friend WithEvents txtClientName As System.Windows.Forms.TextBox
    Friend WithEvents lblSlipCode As System.Windows.Forms.Label
    Friend WithEvents lblAddClient As System.Windows.Forms.Label
    Friend WithEvents lblClientCode As System.Windows.Forms.Label
    Friend WithEvents dtSlipDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gbDayList As System.Windows.Forms.GroupBox
    Friend WithEvents fGridDayList As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents txtSlipMemo1 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt공제금액 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cbo공제종류 As System.Windows.Forms.ComboBox
    Friend WithEvents 매입공제일리스트BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents VeltafenDBDataSet As AlteVel.VELTAFEN21DBDataSet
    Friend WithEvents 매입공제일리스트TableAdapter As AlteVel.VELTAFEN21DBDataSetTableAdapters.매입공제일리스트TableAdapter

End Class
