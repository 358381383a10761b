<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmFindEMP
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmFindEMP))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnFind = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtEmpName = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.fGrid = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.chk퇴사제외 = New System.Windows.Forms.CheckBox()
        Me.사용자검색BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.VELTAFEN21DBDataSet = New AlteVel.VELTAFEN21DBDataSet()
        Me.사용자검색TableAdapter = New AlteVel.VELTAFEN21DBDataSetTableAdapters.사용자검색TableAdapter()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.fGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.사용자검색BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VELTAFEN21DBDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chk퇴사제외)
        Me.Panel1.Controls.Add(Me.btnFind)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtEmpName)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(598, 62)
        Me.Panel1.TabIndex = 0
        '
        'btnFind
        '
        Me.btnFind.Location = New System.Drawing.Point(401, 14)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(108, 34)
        Me.btnFind.TabIndex = 1
        Me.btnFind.Text = "검색"
        Me.btnFind.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(137, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "직원명"
        '
        'txtEmpName
        '
        Me.txtEmpName.Location = New System.Drawing.Point(183, 21)
        Me.txtEmpName.Name = "txtEmpName"
        Me.txtEmpName.Size = New System.Drawing.Size(212, 21)
        Me.txtEmpName.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnExit)
        Me.Panel2.Controls.Add(Me.btnSelect)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 487)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(598, 71)
        Me.Panel2.TabIndex = 2
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(401, 15)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(108, 35)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "닫기(ESC)"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnSelect
        '
        Me.btnSelect.Location = New System.Drawing.Point(43, 15)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(171, 35)
        Me.btnSelect.TabIndex = 0
        Me.btnSelect.Text = "선택(Enter)"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'fGrid
        '
        Me.fGrid.AllowEditing = False
        Me.fGrid.ColumnInfo = resources.GetString("fGrid.ColumnInfo")
        Me.fGrid.DataSource = Me.사용자검색BindingSource
        Me.fGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fGrid.ExtendLastCol = True
        Me.fGrid.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Heavy
        Me.fGrid.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.fGrid.Location = New System.Drawing.Point(0, 62)
        Me.fGrid.Name = "fGrid"
        Me.fGrid.Rows.Count = 1
        Me.fGrid.Rows.DefaultSize = 23
        Me.fGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fGrid.Size = New System.Drawing.Size(598, 425)
        Me.fGrid.StyleInfo = resources.GetString("fGrid.StyleInfo")
        Me.fGrid.TabIndex = 3
        '
        'chk퇴사제외
        '
        Me.chk퇴사제외.AutoSize = True
        Me.chk퇴사제외.Checked = True
        Me.chk퇴사제외.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk퇴사제외.Location = New System.Drawing.Point(22, 23)
        Me.chk퇴사제외.Name = "chk퇴사제외"
        Me.chk퇴사제외.Size = New System.Drawing.Size(100, 16)
        Me.chk퇴사제외.TabIndex = 2
        Me.chk퇴사제외.TabStop = False
        Me.chk퇴사제외.Text = "퇴사,휴직제외"
        Me.chk퇴사제외.UseVisualStyleBackColor = True
        '
        '사용자검색BindingSource
        '
        Me.사용자검색BindingSource.DataMember = "사용자검색"
        Me.사용자검색BindingSource.DataSource = Me.VELTAFEN21DBDataSet
        '
        'VELTAFEN21DBDataSet
        '
        Me.VELTAFEN21DBDataSet.DataSetName = "VELTAFEN21DBDataSet"
        Me.VELTAFEN21DBDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        '사용자검색TableAdapter
        '
        Me.사용자검색TableAdapter.ClearBeforeFill = True
        '
        'fmFindEMP
        '
        Me.AcceptButton = Me.btnSelect
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(598, 558)
        Me.ControlBox = False
        Me.Controls.Add(Me.fGrid)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "fmFindEMP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "직원 검색"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.fGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.사용자검색BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VELTAFEN21DBDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtEmpName As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents fGrid As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents 사용자검색BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents VELTAFEN21DBDataSet As AlteVel.VELTAFEN21DBDataSet
    Friend WithEvents 사용자검색TableAdapter As AlteVel.VELTAFEN21DBDataSetTableAdapters.사용자검색TableAdapter
    Friend WithEvents chk퇴사제외 As System.Windows.Forms.CheckBox
End Class
