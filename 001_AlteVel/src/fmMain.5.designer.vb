Partial Class fmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmMain))
        Me.Panel16.Controls.Add(Me.Button28)
        Me.Panel16.Controls.Add(Me.Button29)
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel16.Location = New System.Drawing.Point(0, 0)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(822, 32)
        Me.Panel16.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label7.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.Label7.Size = New System.Drawing.Size(370, 28)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "출고현황"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button27
        '
        Me.Button27.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button27.Location = New System.Drawing.Point(626, 0)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(64, 28)
        Me.Button27.TabIndex = 2
        Me.Button27.Text = "Button27"
        Me.Button27.UseVisualStyleBackColor = True
        Me.Button27.Visible = False
        '
        'Button28
        '
        Me.Button28.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button28.Location = New System.Drawing.Point(690, 0)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(64, 28)
        Me.Button28.TabIndex = 1
        Me.Button28.Text = "Button28"
        Me.Button28.UseVisualStyleBackColor = True
        Me.Button28.Visible = False
        '
        'Button29
        '
        Me.Button29.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button29.Location = New System.Drawing.Point(754, 0)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(64, 28)
        Me.Button29.TabIndex = 0
        Me.Button29.Text = "Button29"
        Me.Button29.UseVisualStyleBackColor = True
        Me.Button29.Visible = False
        '
        'pan미지급현황
        '
        Me.pan미지급현황.Controls.Add(Me.C1FlexGrid14)
        Me.pan미지급현황.Controls.Add(Me.Panel23)
        Me.pan미지급현황.Controls.Add(Me.C1FlexGrid15)
        Me.pan미지급현황.Controls.Add(Me.Panel24)
        Me.pan미지급현황.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pan미지급현황.Location = New System.Drawing.Point(3, 17)
        Me.pan미지급현황.Name = "pan미지급현황"
        Me.pan미지급현황.Size = New System.Drawing.Size(822, 604)
        Me.pan미지급현황.TabIndex = 7
        '
        'C1FlexGrid14
        '
        Me.C1FlexGrid14.AllowEditing = False
        Me.C1FlexGrid14.ColumnInfo = resources.GetString("C1FlexGrid14.ColumnInfo")
        Me.C1FlexGrid14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1FlexGrid14.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.C1FlexGrid14.Location = New System.Drawing.Point(0, 399)
        Me.C1FlexGrid14.Name = "C1FlexGrid14"
        Me.C1FlexGrid14.Rows.Count = 1
        Me.C1FlexGrid14.Rows.DefaultSize = 20
        Me.C1FlexGrid14.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.C1FlexGrid14.Size = New System.Drawing.Size(822, 205)
        Me.C1FlexGrid14.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        Me.C1FlexGrid14.TabIndex = 8
        Me.C1FlexGrid14.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'Panel23
        '
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel23.Controls.Add(Me.Label15)
        Me.Panel23.Controls.Add(Me.Button48)
        Me.Panel23.Controls.Add(Me.Button49)
        Me.Panel23.Controls.Add(Me.Button50)
        Me.Panel23.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel23.Location = New System.Drawing.Point(0, 367)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(822, 32)
        Me.Panel23.TabIndex = 7
        '
        'Label15
        '
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label15.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label15.Location = New System.Drawing.Point(0, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.Label15.Size = New System.Drawing.Size(370, 28)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "미지급상세"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button48
        '
        Me.Button48.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button48.Location = New System.Drawing.Point(626, 0)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(64, 28)
        Me.Button48.TabIndex = 5
        Me.Button48.Text = "Button48"
        Me.Button48.UseVisualStyleBackColor = True
        Me.Button48.Visible = False
        '
        'Button49
        '
        Me.Button49.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button49.Location = New System.Drawing.Point(690, 0)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(64, 28)
        Me.Button49.TabIndex = 4
        Me.Button49.Text = "Button49"
        Me.Button49.UseVisualStyleBackColor = True
        Me.Button49.Visible = False
        '
        'Button50
        '
        Me.Button50.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button50.Location = New System.Drawing.Point(754, 0)
        Me.Button50.Name = "Button50"
        Me.Button50.Size = New System.Drawing.Size(64, 28)
        Me.Button50.TabIndex = 3
        Me.Button50.Text = "Button50"
        Me.Button50.UseVisualStyleBackColor = True
        Me.Button50.Visible = False
        '
        'C1FlexGrid15
        '
        Me.C1FlexGrid15.AllowEditing = False
        Me.C1FlexGrid15.ColumnInfo = resources.GetString("C1FlexGrid15.ColumnInfo")
        Me.C1FlexGrid15.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1FlexGrid15.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.C1FlexGrid15.Location = New System.Drawing.Point(0, 32)
        Me.C1FlexGrid15.Name = "C1FlexGrid15"
        Me.C1FlexGrid15.Rows.Count = 1
        Me.C1FlexGrid15.Rows.DefaultSize = 20
        Me.C1FlexGrid15.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.C1FlexGrid15.Size = New System.Drawing.Size(822, 335)
        Me.C1FlexGrid15.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        Me.C1FlexGrid15.TabIndex = 6
        Me.C1FlexGrid15.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'Panel24
        '
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel24.Controls.Add(Me.Label16)
        Me.Panel24.Controls.Add(Me.Button51)
        Me.Panel24.Controls.Add(Me.Button52)
        Me.Panel24.Controls.Add(Me.Button53)
        Me.Panel24.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel24.Location = New System.Drawing.Point(0, 0)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(822, 32)
        Me.Panel24.TabIndex = 5
        '
        'Label16
        '
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label16.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label16.Location = New System.Drawing.Point(0, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.Label16.Size = New System.Drawing.Size(370, 28)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "미지급현황"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button51
        '
        Me.Button51.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button51.Location = New System.Drawing.Point(626, 0)
        Me.Button51.Name = "Button51"
        Me.Button51.Size = New System.Drawing.Size(64, 28)
        Me.Button51.TabIndex = 2
        Me.Button51.Text = "Button51"
        Me.Button51.UseVisualStyleBackColor = True
        Me.Button51.Visible = False
        '
        'Button52
        '
        Me.Button52.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button52.Location = New System.Drawing.Point(690, 0)
        Me.Button52.Name = "Button52"
        Me.Button52.Size = New System.Drawing.Size(64, 28)
        Me.Button52.TabIndex = 1
        Me.Button52.Text = "Button52"
        Me.Button52.UseVisualStyleBackColor = True
        Me.Button52.Visible = False
        '
        'Button53
        '
        Me.Button53.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button53.Location = New System.Drawing.Point(754, 0)
        Me.Button53.Name = "Button53"
        Me.Button53.Size = New System.Drawing.Size(64, 28)
        Me.Button53.TabIndex = 0
        Me.Button53.Text = "Button53"
        Me.Button53.UseVisualStyleBackColor = True
        Me.Button53.Visible = False
        '
        'pan미수금현황
        '
        Me.pan미수금현황.Controls.Add(Me.C1FlexGrid12)
        Me.pan미수금현황.Controls.Add(Me.Panel21)
        Me.pan미수금현황.Controls.Add(Me.C1FlexGrid13)
        Me.pan미수금현황.Controls.Add(Me.Panel22)
        Me.pan미수금현황.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pan미수금현황.Location = New System.Drawing.Point(3, 17)
        Me.pan미수금현황.Name = "pan미수금현황"
        Me.pan미수금현황.Size = New System.Drawing.Size(822, 604)
        Me.pan미수금현황.TabIndex = 6
        '
        'C1FlexGrid12
        '
        Me.C1FlexGrid12.AllowEditing = False
        Me.C1FlexGrid12.ColumnInfo = resources.GetString("C1FlexGrid12.ColumnInfo")
        Me.C1FlexGrid12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1FlexGrid12.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.C1FlexGrid12.Location = New System.Drawing.Point(0, 399)
        Me.C1FlexGrid12.Name = "C1FlexGrid12"
        Me.C1FlexGrid12.Rows.Count = 1
        Me.C1FlexGrid12.Rows.DefaultSize = 20
        Me.C1FlexGrid12.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.C1FlexGrid12.Size = New System.Drawing.Size(822, 205)
        Me.C1FlexGrid12.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        Me.C1FlexGrid12.TabIndex = 8
        Me.C1FlexGrid12.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'Panel21
        '
        Me.Panel21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel21.Controls.Add(Me.Label13)
        Me.Panel21.Controls.Add(Me.Button42)
        Me.Panel21.Controls.Add(Me.Button43)
        Me.Panel21.Controls.Add(Me.Button44)
        Me.Panel21.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel21.Location = New System.Drawing.Point(0, 367)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(822, 32)
        Me.Panel21.TabIndex = 7
        '
        'Label13
        '
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label13.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label13.Location = New System.Drawing.Point(0, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.Label13.Size = New System.Drawing.Size(370, 28)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "미수금상세"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button42
        '
        Me.Button42.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button42.Location = New System.Drawing.Point(626, 0)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(64, 28)
        Me.Button42.TabIndex = 5
        Me.Button42.Text = "Button42"
        Me.Button42.UseVisualStyleBackColor = True
        Me.Button42.Visible = False
        '
        'Button43
        '
        Me.Button43.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button43.Location = New System.Drawing.Point(690, 0)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(64, 28)
        Me.Button43.TabIndex = 4
        Me.Button43.Text = "Button43"
        Me.Button43.UseVisualStyleBackColor = True
        Me.Button43.Visible = False
        '
        'Button44
        '
        Me.Button44.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button44.Location = New System.Drawing.Point(754, 0)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(64, 28)
        Me.Button44.TabIndex = 3
        Me.Button44.Text = "Button44"
        Me.Button44.UseVisualStyleBackColor = True
        Me.Button44.Visible = False
        '
        'C1FlexGrid13
        '
        Me.C1FlexGrid13.AllowEditing = False
        Me.C1FlexGrid13.ColumnInfo = resources.GetString("C1FlexGrid13.ColumnInfo")
        Me.C1FlexGrid13.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1FlexGrid13.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.C1FlexGrid13.Location = New System.Drawing.Point(0, 32)
        Me.C1FlexGrid13.Name = "C1FlexGrid13"
        Me.C1FlexGrid13.Rows.Count = 1
        Me.C1FlexGrid13.Rows.DefaultSize = 20
        Me.C1FlexGrid13.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.C1FlexGrid13.Size = New System.Drawing.Size(822, 335)
        Me.C1FlexGrid13.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        Me.C1FlexGrid13.TabIndex = 6
        Me.C1FlexGrid13.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'Panel22
        '
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel22.Controls.Add(Me.Label14)
        Me.Panel22.Controls.Add(Me.Button45)
        Me.Panel22.Controls.Add(Me.Button46)
        Me.Panel22.Controls.Add(Me.Button47)
        Me.Panel22.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel22.Location = New System.Drawing.Point(0, 0)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(822, 32)
        Me.Panel22.TabIndex = 5
        '
        'Label14
        '
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label14.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label14.Location = New System.Drawing.Point(0, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.Label14.Size = New System.Drawing.Size(370, 28)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "미수금현황"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button45
        '
        Me.Button45.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button45.Location = New System.Drawing.Point(626, 0)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(64, 28)
        Me.Button45.TabIndex = 2
        Me.Button45.Text = "Button45"
        Me.Button45.UseVisualStyleBackColor = True
        Me.Button45.Visible = False
        '
        'Button46
        '
        Me.Button46.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button46.Location = New System.Drawing.Point(690, 0)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(64, 28)
        Me.Button46.TabIndex = 1
        Me.Button46.Text = "Button46"
        Me.Button46.UseVisualStyleBackColor = True
        Me.Button46.Visible = False
        '
        'Button47
        '
        Me.Button47.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button47.Location = New System.Drawing.Point(754, 0)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(64, 28)
        Me.Button47.TabIndex = 0
        Me.Button47.Text = "Button47"
        Me.Button47.UseVisualStyleBackColor = True
        Me.Button47.Visible = False
        '
        'pan생산의뢰현황
        '
        Me.pan생산의뢰현황.Controls.Add(Me.fgrid생산의뢰Detail)
        Me.pan생산의뢰현황.Controls.Add(Me.Panel20)
        Me.pan생산의뢰현황.Controls.Add(Me.fgrid생산의뢰Master)
        Me.pan생산의뢰현황.Controls.Add(Me.Panel28)
        Me.pan생산의뢰현황.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pan생산의뢰현황.Location = New System.Drawing.Point(3, 17)
        Me.pan생산의뢰현황.Name = "pan생산의뢰현황"
        Me.pan생산의뢰현황.Size = New System.Drawing.Size(822, 604)
        Me.pan생산의뢰현황.TabIndex = 8
        '
        'fgrid생산의뢰Detail
        '
        Me.fgrid생산의뢰Detail.AllowEditing = False
        Me.fgrid생산의뢰Detail.ColumnInfo = resources.GetString("fgrid생산의뢰Detail.ColumnInfo")
        Me.fgrid생산의뢰Detail.DataSource = Me.생산의뢰디테일BindingSource
        Me.fgrid생산의뢰Detail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgrid생산의뢰Detail.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgrid생산의뢰Detail.Location = New System.Drawing.Point(0, 399)
        Me.fgrid생산의뢰Detail.Name = "fgrid생산의뢰Detail"
        Me.fgrid생산의뢰Detail.Rows.Count = 1
        Me.fgrid생산의뢰Detail.Rows.DefaultSize = 20
        Me.fgrid생산의뢰Detail.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgrid생산의뢰Detail.Size = New System.Drawing.Size(822, 205)
        Me.fgrid생산의뢰Detail.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        Me.fgrid생산의뢰Detail.TabIndex = 8
        Me.fgrid생산의뢰Detail.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        '생산의뢰디테일BindingSource
        '
        Me.생산의뢰디테일BindingSource.DataMember = "생산의뢰디테일"
        Me.생산의뢰디테일BindingSource.DataSource = Me.VELTAFEN21DBDataSet
        '
        'Panel20
        '
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel20.Controls.Add(Me.lbl생산의뢰Detail)
        Me.Panel20.Controls.Add(Me.Button36)
        Me.Panel20.Controls.Add(Me.Button37)
        Me.Panel20.Controls.Add(Me.Button38)
        Me.Panel20.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel20.Location = New System.Drawing.Point(0, 367)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(822, 32)
        Me.Panel20.TabIndex = 7
        '
        'lbl생산의뢰Detail
        '
        Me.lbl생산의뢰Detail.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl생산의뢰Detail.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl생산의뢰Detail.Location = New System.Drawing.Point(0, 0)
        Me.lbl생산의뢰Detail.Name = "lbl생산의뢰Detail"
        Me.lbl생산의뢰Detail.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.lbl생산의뢰Detail.Size = New System.Drawing.Size(370, 28)
        Me.lbl생산의뢰Detail.TabIndex = 6
        Me.lbl생산의뢰Detail.Text = "생산의뢰현황 상세"
        Me.lbl생산의뢰Detail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button36
        '
        Me.Button36.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button36.Location = New System.Drawing.Point(626, 0)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(64, 28)
        Me.Button36.TabIndex = 5
        Me.Button36.Text = "Button36"
        Me.Button36.UseVisualStyleBackColor = True
        Me.Button36.Visible = False
        '
        'Button37
        '
        Me.Button37.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button37.Location = New System.Drawing.Point(690, 0)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(64, 28)
        Me.Button37.TabIndex = 4
        Me.Button37.Text = "Button37"
        Me.Button37.UseVisualStyleBackColor = True
        Me.Button37.Visible = False
        '
        'Button38
        '
        Me.Button38.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button38.Location = New System.Drawing.Point(754, 0)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(64, 28)
        Me.Button38.TabIndex = 3
        Me.Button38.Text = "Button38"
        Me.Button38.UseVisualStyleBackColor = True
        Me.Button38.Visible = False
        '
        'fgrid생산의뢰Master
        '
        Me.fgrid생산의뢰Master.AllowEditing = False
        Me.fgrid생산의뢰Master.ColumnInfo = resources.GetString("fgrid생산의뢰Master.ColumnInfo")
        Me.fgrid생산의뢰Master.DataSource = Me.일생산의뢰리스트BindingSource
        Me.fgrid생산의뢰Master.Dock = System.Windows.Forms.DockStyle.Top
        Me.fgrid생산의뢰Master.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgrid생산의뢰Master.Location = New System.Drawing.Point(0, 32)
        Me.fgrid생산의뢰Master.Name = "fgrid생산의뢰Master"
        Me.fgrid생산의뢰Master.Rows.Count = 1
        Me.fgrid생산의뢰Master.Rows.DefaultSize = 20
        Me.fgrid생산의뢰Master.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgrid생산의뢰Master.Size = New System.Drawing.Size(822, 335)
        Me.fgrid생산의뢰Master.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        Me.fgrid생산의뢰Master.TabIndex = 6
        Me.fgrid생산의뢰Master.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        '일생산의뢰리스트BindingSource
        '
        Me.일생산의뢰리스트BindingSource.DataMember = "일생산의뢰리스트"
        Me.일생산의뢰리스트BindingSource.DataSource = Me.VELTAFEN21DBDataSet
        '
        'Panel28
        '
        Me.Panel28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel28.Controls.Add(Me.lbl생산의뢰Master)
        Me.Panel28.Controls.Add(Me.Button39)
        Me.Panel28.Controls.Add(Me.Button40)
        Me.Panel28.Controls.Add(Me.Button41)
        Me.Panel28.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel28.Location = New System.Drawing.Point(0, 0)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(822, 32)
        Me.Panel28.TabIndex = 5
        '
        'lbl생산의뢰Master
        '
        Me.lbl생산의뢰Master.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl생산의뢰Master.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl생산의뢰Master.Location = New System.Drawing.Point(0, 0)
        Me.lbl생산의뢰Master.Name = "lbl생산의뢰Master"
        Me.lbl생산의뢰Master.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.lbl생산의뢰Master.Size = New System.Drawing.Size(370, 28)
        Me.lbl생산의뢰Master.TabIndex = 3
        Me.lbl생산의뢰Master.Text = "생산의뢰현황"
        Me.lbl생산의뢰Master.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button39
        '
        Me.Button39.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button39.Location = New System.Drawing.Point(626, 0)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(64, 28)
        Me.Button39.TabIndex = 2
        Me.Button39.Text = "Button39"
        Me.Button39.UseVisualStyleBackColor = True
        Me.Button39.Visible = False
        '
        'Button40
        '
        Me.Button40.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button40.Location = New System.Drawing.Point(690, 0)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(64, 28)
        Me.Button40.TabIndex = 1
        Me.Button40.Text = "Button40"
        Me.Button40.UseVisualStyleBackColor = True
        Me.Button40.Visible = False
        '
        'Button41
        '
        Me.Button41.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button41.Location = New System.Drawing.Point(754, 0)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(64, 28)
        Me.Button41.TabIndex = 0
        Me.Button41.Text = "Button41"
        Me.Button41.UseVisualStyleBackColor = True
        Me.Button41.Visible = False
        '
        'gboxClientMeip
        '
        Me.gboxClientMeip.Controls.Add(Me.PanMeipInfo)
        Me.gboxClientMeip.Controls.Add(Me.Panel36)
        Me.gboxClientMeip.Controls.Add(Me.Panel35)
        Me.gboxClientMeip.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gboxClientMeip.Location = New System.Drawing.Point(0, 0)
        Me.gboxClientMeip.Name = "gboxClientMeip"
        Me.gboxClientMeip.Size = New System.Drawing.Size(828, 624)
        Me.gboxClientMeip.TabIndex = 5
        Me.gboxClientMeip.TabStop = False
        '
        'PanMeipInfo
        '
        Me.PanMeipInfo.AutoScroll = True
        Me.PanMeipInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanMeipInfo.Controls.Add(Me.txt매입_더존code)
        Me.PanMeipInfo.Controls.Add(Me.Label37)
        Me.PanMeipInfo.Controls.Add(Me.chk매입_외부가공업체)
        Me.PanMeipInfo.Controls.Add(Me.Label20)
        Me.PanMeipInfo.Controls.Add(Me.txt매입_부가세)
        Me.PanMeipInfo.Controls.Add(Me.Label32)
        Me.PanMeipInfo.Controls.Add(Me.txt매입_출금계좌)
        Me.PanMeipInfo.Controls.Add(Me.chk매입_계속거래)
        Me.PanMeipInfo.Controls.Add(Me.txt매입_결제일자)
        Me.PanMeipInfo.Controls.Add(Me.txt매입_결제코드)
        Me.PanMeipInfo.Controls.Add(Me.txt매입_팩스)
        Me.PanMeipInfo.Controls.Add(Me.txt매입_전화번호)
        Me.PanMeipInfo.Controls.Add(Me.txt매입_담당자)
        Me.PanMeipInfo.Controls.Add(Me.txt매입_대표자)
        Me.PanMeipInfo.Controls.Add(Me.txt매입_주소)
        Me.PanMeipInfo.Controls.Add(Me.txt매입_사업자번호)
        Me.PanMeipInfo.Controls.Add(Me.txt매입_업체명)
        Me.PanMeipInfo.Controls.Add(Me.lbl매입_업체코드)
        Me.PanMeipInfo.Controls.Add(Me.Label33)
        Me.PanMeipInfo.Controls.Add(Me.Label34)
        Me.PanMeipInfo.Controls.Add(Me.Label38)
        Me.PanMeipInfo.Controls.Add(Me.Label39)
        Me.PanMeipInfo.Controls.Add(Me.Label40)
        Me.PanMeipInfo.Controls.Add(Me.Label42)
        Me.PanMeipInfo.Controls.Add(Me.Label46)
        Me.PanMeipInfo.Controls.Add(Me.Label47)
        Me.PanMeipInfo.Controls.Add(Me.Label48)
        Me.PanMeipInfo.Controls.Add(Me.Label49)
        Me.PanMeipInfo.Controls.Add(Me.Label50)
        Me.PanMeipInfo.Controls.Add(Me.Label51)
        Me.PanMeipInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanMeipInfo.Location = New System.Drawing.Point(3, 70)
        Me.PanMeipInfo.Name = "PanMeipInfo"
        Me.PanMeipInfo.Size = New System.Drawing.Size(822, 506)
        Me.PanMeipInfo.TabIndex = 0
        '
        'txt매입_더존code
        '
        Me.txt매입_더존code.AutoSize = False
        Me.txt매입_더존code.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매입_더존code.Location = New System.Drawing.Point(132, 380)
        Me.txt매입_더존code.MaxLength = 50
        Me.txt매입_더존code.Name = "txt매입_더존code"
        Me.txt매입_더존code.ReadOnly = True
        Me.txt매입_더존code.Size = New System.Drawing.Size(306, 22)
        Me.txt매입_더존code.TabIndex = 12
        Me.txt매입_더존code.Tag = Nothing
        Me.txt매입_더존code.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
        Me.txt매입_더존code.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(43, 385)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(53, 12)
        Me.Label37.TabIndex = 63
        Me.Label37.Text = "더존코드"
        '
        'chk매입_외부가공업체
        '
        Me.chk매입_외부가공업체.BackColor = System.Drawing.Color.Transparent
        Me.chk매입_외부가공업체.BorderColor = System.Drawing.Color.Transparent
        Me.chk매입_외부가공업체.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.chk매입_외부가공업체.Enabled = False
        Me.chk매입_외부가공업체.ForeColor = System.Drawing.Color.Black
        Me.chk매입_외부가공업체.Location = New System.Drawing.Point(132, 411)
        Me.chk매입_외부가공업체.Name = "chk매입_외부가공업체"
        Me.chk매입_외부가공업체.Padding = New System.Windows.Forms.Padding(1)
        Me.chk매입_외부가공업체.Size = New System.Drawing.Size(476, 24)
        Me.chk매입_외부가공업체.TabIndex = 13
        Me.chk매입_외부가공업체.Text = "외부 가공업체 지정(지정 후 매입 수불에서 거래수량 제외됨)"
        Me.chk매입_외부가공업체.UseVisualStyleBackColor = True
        Me.chk매입_외부가공업체.Value = Nothing
        Me.chk매입_외부가공업체.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(43, 414)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 12)
        Me.Label20.TabIndex = 61
        Me.Label20.Text = "가공업체"
        '
        'txt매입_부가세
        '
        Me.txt매입_부가세.AutoSize = False
        Me.txt매입_부가세.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매입_부가세.DataType = GetType(Decimal)
        Me.txt매입_부가세.Location = New System.Drawing.Point(132, 295)
        Me.txt매입_부가세.MaxLength = 50
        Me.txt매입_부가세.Name = "txt매입_부가세"
        Me.txt매입_부가세.ReadOnly = True
        Me.txt매입_부가세.Size = New System.Drawing.Size(131, 22)
        Me.txt매입_부가세.TabIndex = 9
        Me.txt매입_부가세.Tag = Nothing
        Me.txt매입_부가세.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
        Me.txt매입_부가세.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(43, 300)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(41, 12)
        Me.Label32.TabIndex = 59
        Me.Label32.Text = "부가세"
        '
        'txt매입_출금계좌
        '
        Me.txt매입_출금계좌.AutoSize = False
        Me.txt매입_출금계좌.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매입_출금계좌.Location = New System.Drawing.Point(132, 349)
        Me.txt매입_출금계좌.MaxLength = 50
        Me.txt매입_출금계좌.Name = "txt매입_출금계좌"
        Me.txt매입_출금계좌.ReadOnly = True
        Me.txt매입_출금계좌.Size = New System.Drawing.Size(306, 22)
        Me.txt매입_출금계좌.TabIndex = 11
        Me.txt매입_출금계좌.Tag = Nothing
        Me.txt매입_출금계좌.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
        Me.txt매입_출금계좌.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'chk매입_계속거래
        '
        Me.chk매입_계속거래.BackColor = System.Drawing.Color.Transparent
        Me.chk매입_계속거래.BorderColor = System.Drawing.Color.Transparent
        Me.chk매입_계속거래.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.chk매입_계속거래.Enabled = False
        Me.chk매입_계속거래.ForeColor = System.Drawing.Color.Black
        Me.chk매입_계속거래.Location = New System.Drawing.Point(132, 323)
        Me.chk매입_계속거래.Name = "chk매입_계속거래"
        Me.chk매입_계속거래.Padding = New System.Windows.Forms.Padding(1)
        Me.chk매입_계속거래.Size = New System.Drawing.Size(104, 24)
        Me.chk매입_계속거래.TabIndex = 10
        Me.chk매입_계속거래.Text = "거래 중지"
        Me.chk매입_계속거래.UseVisualStyleBackColor = True
        Me.chk매입_계속거래.Value = Nothing
        Me.chk매입_계속거래.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'txt매입_결제일자
        '
        Me.txt매입_결제일자.AutoSize = False
        Me.txt매입_결제일자.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매입_결제일자.Location = New System.Drawing.Point(132, 267)
        Me.txt매입_결제일자.MaxLength = 50
        Me.txt매입_결제일자.Name = "txt매입_결제일자"
        Me.txt매입_결제일자.ReadOnly = True
        Me.txt매입_결제일자.Size = New System.Drawing.Size(131, 22)
        Me.txt매입_결제일자.TabIndex = 8
        Me.txt매입_결제일자.Tag = Nothing
        Me.txt매입_결제일자.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
        Me.txt매입_결제일자.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'txt매입_결제코드
        '
        Me.txt매입_결제코드.AutoSize = False
        Me.txt매입_결제코드.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매입_결제코드.Location = New System.Drawing.Point(132, 239)
        Me.txt매입_결제코드.MaxLength = 50
        Me.txt매입_결제코드.Name = "txt매입_결제코드"
        Me.txt매입_결제코드.ReadOnly = True
        Me.txt매입_결제코드.Size = New System.Drawing.Size(106, 22)
        Me.txt매입_결제코드.TabIndex = 7
        Me.txt매입_결제코드.Tag = Nothing
        Me.txt매입_결제코드.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
        Me.txt매입_결제코드.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'txt매입_팩스
        '
        Me.txt매입_팩스.AutoSize = False
        Me.txt매입_팩스.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매입_팩스.Location = New System.Drawing.Point(132, 211)
        Me.txt매입_팩스.MaxLength = 50
        Me.txt매입_팩스.Name = "txt매입_팩스"
        Me.txt매입_팩스.ReadOnly = True
        Me.txt매입_팩스.Size = New System.Drawing.Size(433, 22)
        Me.txt매입_팩스.TabIndex = 6
        Me.txt매입_팩스.Tag = Nothing
        Me.txt매입_팩스.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
        Me.txt매입_팩스.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'txt매입_전화번호
        '
        Me.txt매입_전화번호.AutoSize = False
        Me.txt매입_전화번호.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매입_전화번호.Location = New System.Drawing.Point(132, 183)
        Me.txt매입_전화번호.MaxLength = 50
        Me.txt매입_전화번호.Name = "txt매입_전화번호"
        Me.txt매입_전화번호.ReadOnly = True
        Me.txt매입_전화번호.Size = New System.Drawing.Size(433, 22)
        Me.txt매입_전화번호.TabIndex = 5
        Me.txt매입_전화번호.Tag = Nothing
        Me.txt매입_전화번호.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
        Me.txt매입_전화번호.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'txt매입_담당자
        '
        Me.txt매입_담당자.AutoSize = False
        Me.txt매입_담당자.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매입_담당자.Location = New System.Drawing.Point(132, 156)
        Me.txt매입_담당자.MaxLength = 50
        Me.txt매입_담당자.Name = "txt매입_담당자"
        Me.txt매입_담당자.ReadOnly = True
        Me.txt매입_담당자.Size = New System.Drawing.Size(433, 22)
        Me.txt매입_담당자.TabIndex = 4
        Me.txt매입_담당자.Tag = Nothing
        Me.txt매입_담당자.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
        Me.txt매입_담당자.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'txt매입_대표자
        '
        Me.txt매입_대표자.AutoSize = False
        Me.txt매입_대표자.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매입_대표자.Location = New System.Drawing.Point(132, 128)
        Me.txt매입_대표자.MaxLength = 50
        Me.txt매입_대표자.Name = "txt매입_대표자"
        Me.txt매입_대표자.ReadOnly = True
        Me.txt매입_대표자.Size = New System.Drawing.Size(216, 22)
        Me.txt매입_대표자.TabIndex = 3
        Me.txt매입_대표자.Tag = Nothing
        Me.txt매입_대표자.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
        Me.txt매입_대표자.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'txt매입_주소
        '
        Me.txt매입_주소.AutoSize = False
        Me.txt매입_주소.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매입_주소.Location = New System.Drawing.Point(132, 100)
        Me.txt매입_주소.MaxLength = 50
        Me.txt매입_주소.Name = "txt매입_주소"
        Me.txt매입_주소.ReadOnly = True
        Me.txt매입_주소.Size = New System.Drawing.Size(433, 22)
        Me.txt매입_주소.TabIndex = 2
        Me.txt매입_주소.Tag = Nothing
        Me.txt매입_주소.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
        Me.txt매입_주소.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'txt매입_사업자번호
        '
        Me.txt매입_사업자번호.AutoSize = False
        Me.txt매입_사업자번호.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매입_사업자번호.Location = New System.Drawing.Point(132, 72)
        Me.txt매입_사업자번호.MaxLength = 50
        Me.txt매입_사업자번호.Name = "txt매입_사업자번호"
        Me.txt매입_사업자번호.ReadOnly = True
        Me.txt매입_사업자번호.Size = New System.Drawing.Size(216, 22)
        Me.txt매입_사업자번호.TabIndex = 1
        Me.txt매입_사업자번호.Tag = Nothing
        Me.txt매입_사업자번호.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
        Me.txt매입_사업자번호.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'txt매입_업체명
        '
        Me.txt매입_업체명.AutoSize = False
        Me.txt매입_업체명.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매입_업체명.Location = New System.Drawing.Point(132, 44)
        Me.txt매입_업체명.MaxLength = 50
        Me.txt매입_업체명.Name = "txt매입_업체명"
        Me.txt매입_업체명.ReadOnly = True
        Me.txt매입_업체명.Size = New System.Drawing.Size(216, 22)
        Me.txt매입_업체명.TabIndex = 0
        Me.txt매입_업체명.Tag = Nothing
        Me.txt매입_업체명.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
        Me.txt매입_업체명.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'lbl매입_업체코드
        '
        Me.lbl매입_업체코드.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl매입_업체코드.Location = New System.Drawing.Point(132, 17)
        Me.lbl매입_업체코드.Name = "lbl매입_업체코드"
        Me.lbl매입_업체코드.Size = New System.Drawing.Size(93, 20)
        Me.lbl매입_업체코드.TabIndex = 57
        Me.lbl매입_업체코드.Text = "Label20"
        Me.lbl매입_업체코드.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(43, 354)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(53, 12)
        Me.Label33.TabIndex = 56
        Me.Label33.Text = "출금계좌"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(43, 326)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(53, 12)
        Me.Label34.TabIndex = 55
        Me.Label34.Text = "계속거래"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(43, 244)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(53, 12)
        Me.Label38.TabIndex = 51
        Me.Label38.Text = "결제코드"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(43, 188)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(53, 12)
        Me.Label39.TabIndex = 50
        Me.Label39.Text = "전화번호"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(43, 133)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(41, 12)
        Me.Label40.TabIndex = 49
        Me.Label40.Text = "대표자"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(43, 77)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(65, 12)
        Me.Label42.TabIndex = 47
        Me.Label42.Text = "사업자번호"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(43, 272)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(53, 12)
        Me.Label46.TabIndex = 43
        Me.Label46.Text = "결제일자"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(43, 216)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(29, 12)
        Me.Label47.TabIndex = 42
        Me.Label47.Text = "팩스"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(43, 161)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(41, 12)
        Me.Label48.TabIndex = 41
        Me.Label48.Text = "담당자"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(43, 105)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(29, 12)
        Me.Label49.TabIndex = 40
        Me.Label49.Text = "주소"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(43, 49)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(41, 12)
        Me.Label50.TabIndex = 39
        Me.Label50.Text = "업체명"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(43, 21)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(53, 12)
        Me.Label51.TabIndex = 38
        Me.Label51.Text = "업체코드"
        '
        'Panel36
        '
        Me.Panel36.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel36.Controls.Add(Me.lbl매입처정보타이틀)
        Me.Panel36.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel36.Location = New System.Drawing.Point(3, 17)
        Me.Panel36.Name = "Panel36"
        Me.Panel36.Size = New System.Drawing.Size(822, 53)
        Me.Panel36.TabIndex = 43
        '
        'lbl매입처정보타이틀
        '
        Me.lbl매입처정보타이틀.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl매입처정보타이틀.Font = New System.Drawing.Font("굴림", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl매입처정보타이틀.Location = New System.Drawing.Point(0, 0)
        Me.lbl매입처정보타이틀.Name = "lbl매입처정보타이틀"
        Me.lbl매입처정보타이틀.Padding = New System.Windows.Forms.Padding(40, 0, 0, 0)
        Me.lbl매입처정보타이틀.Size = New System.Drawing.Size(818, 49)
        Me.lbl매입처정보타이틀.TabIndex = 39
        Me.lbl매입처정보타이틀.Text = "매입처 정보"
        Me.lbl매입처정보타이틀.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel35
        '
        Me.Panel35.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel35.Controls.Add(Me.btn매입업체수정)
        Me.Panel35.Controls.Add(Me.btn매입업체저장)
        Me.Panel35.Controls.Add(Me.btn매입업체추가)
        Me.Panel35.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel35.Location = New System.Drawing.Point(3, 576)
        Me.Panel35.Name = "Panel35"
        Me.Panel35.Size = New System.Drawing.Size(822, 45)
        Me.Panel35.TabIndex = 1
        '
        'btn매입업체수정
        '
        Me.btn매입업체수정.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn매입업체수정.Location = New System.Drawing.Point(262, 6)
        Me.btn매입업체수정.Name = "btn매입업체수정"
        Me.btn매입업체수정.Size = New System.Drawing.Size(106, 28)
        Me.btn매입업체수정.TabIndex = 1
        Me.btn매입업체수정.Text = "업체 수정"
        Me.btn매입업체수정.UseVisualStyleBackColor = True
        '
        'btn매입업체저장
        '
        Me.btn매입업체저장.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn매입업체저장.Location = New System.Drawing.Point(392, 6)
        Me.btn매입업체저장.Name = "btn매입업체저장"
        Me.btn매입업체저장.Size = New System.Drawing.Size(106, 28)
        Me.btn매입업체저장.TabIndex = 0
        Me.btn매입업체저장.Text = "저장"
        Me.btn매입업체저장.UseVisualStyleBackColor = True
        '
        'btn매입업체추가
        '
        Me.btn매입업체추가.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn매입업체추가.Location = New System.Drawing.Point(132, 6)
        Me.btn매입업체추가.Name = "btn매입업체추가"
        Me.btn매입업체추가.Size = New System.Drawing.Size(106, 28)
        Me.btn매입업체추가.TabIndex = 2
        Me.btn매입업체추가.Text = "업체 추가"
        Me.btn매입업체추가.UseVisualStyleBackColor = True
        '
        'gboxClientMech
        '
        Me.gboxClientMech.Controls.Add(Me.PanMechInfo)
        Me.gboxClientMech.Controls.Add(Me.Panel34)
        Me.gboxClientMech.Controls.Add(Me.Panel33)
        Me.gboxClientMech.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gboxClientMech.Location = New System.Drawing.Point(0, 0)
        Me.gboxClientMech.Name = "gboxClientMech"
        Me.gboxClientMech.Size = New System.Drawing.Size(828, 624)
        Me.gboxClientMech.TabIndex = 4
        Me.gboxClientMech.TabStop = False
        '
        'PanMechInfo
        '
        Me.PanMechInfo.AutoScroll = True
        Me.PanMechInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanMechInfo.Controls.Add(Me.txt매출_업체등록일)
        Me.PanMechInfo.Controls.Add(Me.Label36)
        Me.PanMechInfo.Controls.Add(Me.txt매출_이메일)
        Me.PanMechInfo.Controls.Add(Me.Label35)
        Me.PanMechInfo.Controls.Add(Me.txt매출_화물지)
        Me.PanMechInfo.Controls.Add(Me.Label31)
        Me.PanMechInfo.Controls.Add(Me.txt매출_더존코드)
        Me.PanMechInfo.Controls.Add(Me.chk매출_거래여부)
        Me.PanMechInfo.Controls.Add(Me.txt매출_수금조건)
        Me.PanMechInfo.Controls.Add(Me.txt매출_수금일)
        Me.PanMechInfo.Controls.Add(Me.txt매출_팩스)
        Me.PanMechInfo.Controls.Add(Me.txt매출_전화)
        Me.PanMechInfo.Controls.Add(Me.txt매출_주민번호)
        Me.PanMechInfo.Controls.Add(Me.txt매출_종목)
        Me.PanMechInfo.Controls.Add(Me.txt매출_업태)
        Me.PanMechInfo.Controls.Add(Me.txt매출_주소)
        Me.PanMechInfo.Controls.Add(Me.txt매출_사업자번호)
        Me.PanMechInfo.Controls.Add(Me.txt매출_대표자)
        Me.PanMechInfo.Controls.Add(Me.txt매출_Vat)
        Me.PanMechInfo.Controls.Add(Me.txt매출_할인율)
        Me.PanMechInfo.Controls.Add(Me.txt매출_영업형태)
        Me.PanMechInfo.Controls.Add(Me.chk매출_출고정지)
        Me.PanMechInfo.Controls.Add(Me.txt매출_담당)
        Me.PanMechInfo.Controls.Add(Me.txt매출_업체명)
        Me.PanMechInfo.Controls.Add(Me.lbl매출_업체코드)
        Me.PanMechInfo.Controls.Add(Me.Label19)
        Me.PanMechInfo.Controls.Add(Me.Label18)
        Me.PanMechInfo.Controls.Add(Me.Label17)
        Me.PanMechInfo.Controls.Add(Me.Label3)
        Me.PanMechInfo.Controls.Add(Me.Label4)
        Me.PanMechInfo.Controls.Add(Me.Label5)
        Me.PanMechInfo.Controls.Add(Me.Label10)
        Me.PanMechInfo.Controls.Add(Me.Label12)
        Me.PanMechInfo.Controls.Add(Me.Label11)
        Me.PanMechInfo.Controls.Add(Me.Label21)
        Me.PanMechInfo.Controls.Add(Me.Label22)
        Me.PanMechInfo.Controls.Add(Me.Label23)
        Me.PanMechInfo.Controls.Add(Me.Label24)
        Me.PanMechInfo.Controls.Add(Me.Label25)
        Me.PanMechInfo.Controls.Add(Me.Label26)
        Me.PanMechInfo.Controls.Add(Me.Label27)
        Me.PanMechInfo.Controls.Add(Me.Label28)
        Me.PanMechInfo.Controls.Add(Me.Label29)
        Me.PanMechInfo.Controls.Add(Me.Label30)
        Me.PanMechInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanMechInfo.Location = New System.Drawing.Point(3, 70)
        Me.PanMechInfo.Name = "PanMechInfo"
        Me.PanMechInfo.Size = New System.Drawing.Size(822, 506)
        Me.PanMechInfo.TabIndex = 0
        '
        'txt매출_업체등록일
        '
        Me.txt매출_업체등록일.AutoSize = False
        Me.txt매출_업체등록일.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매출_업체등록일.Location = New System.Drawing.Point(132, 604)
        Me.txt매출_업체등록일.MaxLength = 50
        Me.txt매출_업체등록일.Name = "txt매출_업체등록일"
        Me.txt매출_업체등록일.ReadOnly = True
        Me.txt매출_업체등록일.Size = New System.Drawing.Size(175, 22)
        Me.txt매출_업체등록일.TabIndex = 64
        Me.txt매출_업체등록일.Tag = Nothing
        Me.txt매출_업체등록일.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
        Me.txt매출_업체등록일.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(43, 609)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(65, 12)
        Me.Label36.TabIndex = 63
        Me.Label36.Text = "업체등록일"
        '
        'txt매출_이메일
        '
        Me.txt매출_이메일.AutoSize = False
        Me.txt매출_이메일.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매출_이메일.Location = New System.Drawing.Point(132, 576)
        Me.txt매출_이메일.MaxLength = 50
        Me.txt매출_이메일.Name = "txt매출_이메일"
        Me.txt매출_이메일.ReadOnly = True
        Me.txt매출_이메일.Size = New System.Drawing.Size(311, 22)
        Me.txt매출_이메일.TabIndex = 60
        Me.txt매출_이메일.Tag = Nothing
        Me.txt매출_이메일.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
        Me.txt매출_이메일.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(43, 581)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(41, 12)
        Me.Label35.TabIndex = 61
        Me.Label35.Text = "이메일"
        '
        'txt매출_화물지
        '
        Me.txt매출_화물지.AutoSize = False
        Me.txt매출_화물지.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매출_화물지.Location = New System.Drawing.Point(132, 548)
        Me.txt매출_화물지.MaxLength = 50
        Me.txt매출_화물지.Name = "txt매출_화물지"
        Me.txt매출_화물지.ReadOnly = True
        Me.txt매출_화물지.Size = New System.Drawing.Size(366, 22)
        Me.txt매출_화물지.TabIndex = 58
        Me.txt매출_화물지.Tag = Nothing
        Me.txt매출_화물지.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
        Me.txt매출_화물지.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(43, 553)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(41, 12)
        Me.Label31.TabIndex = 59
        Me.Label31.Text = "화물지"
        '
        'txt매출_더존코드
        '
        Me.txt매출_더존코드.AutoSize = False
        Me.txt매출_더존코드.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt매출_더존코드.Location = New System.Drawing.Point(132, 520)
        Me.txt매출_더존코드.MaxLength = 50
        Me.txt매출_더존코드.Name = "txt매출_더존코드"
        Me.txt매출_더존코드.ReadOnly = True
        Me.txt매출_더존코드.Size = New System.Drawing.Size(216, 22)
        Me.txt매출_더존코드.TabIndex = 17
        Me.txt매출_더존코드.Tag = Nothing
    End Sub

End Class
