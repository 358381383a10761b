<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmRegSite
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmRegSite))
        Me.btnNew = New System.Windows.Forms.Button()
        Me.txt현장명 = New System.Windows.Forms.TextBox()
        Me.txtEmpName = New System.Windows.Forms.TextBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblFindEmp = New System.Windows.Forms.Label()
        Me.fGrid = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.현장BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.VELTAFEN21DBDataSet = New AlteVel.VELTAFEN21DBDataSet()
        Me.lblFindClient = New System.Windows.Forms.Label()
        Me.txt연결매출처명 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt현장주소 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt현장메모 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt현장담당자 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt현장전화 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt현장등록일 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.현장TableAdapter = New AlteVel.VELTAFEN21DBDataSetTableAdapters.현장TableAdapter()
        Me.panDebug = New System.Windows.Forms.Panel()
        Me.lbl연결매출처code = New System.Windows.Forms.Label()
        Me.lbl현장코드 = New System.Windows.Forms.Label()
        Me.lblEmpid = New System.Windows.Forms.Label()
        CType(Me.fGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.현장BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VELTAFEN21DBDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panDebug.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(217, 591)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(118, 32)
        Me.btnNew.TabIndex = 11
        Me.btnNew.Text = "새로작성"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'txt현장명
        '
        Me.txt현장명.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt현장명.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt현장명.Location = New System.Drawing.Point(217, 469)
        Me.txt현장명.MaxLength = 20
        Me.txt현장명.Name = "txt현장명"
        Me.txt현장명.Size = New System.Drawing.Size(501, 24)
        Me.txt현장명.TabIndex = 4
        '
        'txtEmpName
        '
        Me.txtEmpName.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtEmpName.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txtEmpName.Location = New System.Drawing.Point(676, 436)
        Me.txtEmpName.MaxLength = 15
        Me.txtEmpName.Name = "txtEmpName"
        Me.txtEmpName.ReadOnly = True
        Me.txtEmpName.Size = New System.Drawing.Size(169, 24)
        Me.txtEmpName.TabIndex = 2
        Me.txtEmpName.TabStop = False
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(743, 591)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(118, 32)
        Me.btnExit.TabIndex = 10
        Me.btnExit.Text = "닫기(Esc)"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(352, 591)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(118, 32)
        Me.btnSave.TabIndex = 9
        Me.btnSave.Text = "저장"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(170, 475)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "현장명"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(631, 442)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "담당자"
        '
        'lblFindEmp
        '
        Me.lblFindEmp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFindEmp.Location = New System.Drawing.Point(851, 433)
        Me.lblFindEmp.Name = "lblFindEmp"
        Me.lblFindEmp.Size = New System.Drawing.Size(67, 30)
        Me.lblFindEmp.TabIndex = 3
        Me.lblFindEmp.Text = "검색"
        Me.lblFindEmp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fGrid
        '
        Me.fGrid.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fGrid.AllowEditing = False
        Me.fGrid.AllowFiltering = True
        Me.fGrid.AutoResize = True
        Me.fGrid.ColumnInfo = resources.GetString("fGrid.ColumnInfo")
        Me.fGrid.DataSource = Me.현장BindingSource
        Me.fGrid.Dock = System.Windows.Forms.DockStyle.Top
        Me.fGrid.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Heavy
        Me.fGrid.Location = New System.Drawing.Point(0, 0)
        Me.fGrid.Name = "fGrid"
        Me.fGrid.Rows.Count = 1
        Me.fGrid.Rows.DefaultSize = 20
        Me.fGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fGrid.Size = New System.Drawing.Size(1074, 387)
        Me.fGrid.TabIndex = 12
        Me.fGrid.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Silver
        '
        '현장BindingSource
        '
        Me.현장BindingSource.DataMember = "현장"
        Me.현장BindingSource.DataSource = Me.VELTAFEN21DBDataSet
        '
        'VELTAFEN21DBDataSet
        '
        Me.VELTAFEN21DBDataSet.DataSetName = "VELTAFEN21DBDataSet"
        Me.VELTAFEN21DBDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'lblFindClient
        '
        Me.lblFindClient.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFindClient.Location = New System.Drawing.Point(549, 433)
        Me.lblFindClient.Name = "lblFindClient"
        Me.lblFindClient.Size = New System.Drawing.Size(67, 30)
        Me.lblFindClient.TabIndex = 1
        Me.lblFindClient.Text = "검색"
        Me.lblFindClient.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt연결매출처명
        '
        Me.txt연결매출처명.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt연결매출처명.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txt연결매출처명.Location = New System.Drawing.Point(217, 436)
        Me.txt연결매출처명.MaxLength = 15
        Me.txt연결매출처명.Name = "txt연결매출처명"
        Me.txt연결매출처명.ReadOnly = True
        Me.txt연결매출처명.Size = New System.Drawing.Size(326, 24)
        Me.txt연결매출처명.TabIndex = 0
        Me.txt연결매출처명.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(146, 442)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "연결매출처"
        '
        'txt현장주소
        '
        Me.txt현장주소.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt현장주소.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt현장주소.Location = New System.Drawing.Point(217, 529)
        Me.txt현장주소.MaxLength = 20
        Me.txt현장주소.Name = "txt현장주소"
        Me.txt현장주소.Size = New System.Drawing.Size(644, 24)
        Me.txt현장주소.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(158, 535)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "현장주소"
        '
        'txt현장메모
        '
        Me.txt현장메모.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt현장메모.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt현장메모.Location = New System.Drawing.Point(217, 559)
        Me.txt현장메모.MaxLength = 20
        Me.txt현장메모.Name = "txt현장메모"
        Me.txt현장메모.Size = New System.Drawing.Size(644, 24)
        Me.txt현장메모.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(158, 565)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "현장메모"
        '
        'txt현장담당자
        '
        Me.txt현장담당자.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt현장담당자.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt현장담당자.Location = New System.Drawing.Point(217, 499)
        Me.txt현장담당자.MaxLength = 20
        Me.txt현장담당자.Name = "txt현장담당자"
        Me.txt현장담당자.Size = New System.Drawing.Size(201, 24)
        Me.txt현장담당자.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(148, 505)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "현장담당자"
        '
        'txt현장전화
        '
        Me.txt현장전화.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt현장전화.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt현장전화.Location = New System.Drawing.Point(517, 499)
        Me.txt현장전화.MaxLength = 20
        Me.txt현장전화.Name = "txt현장전화"
        Me.txt현장전화.Size = New System.Drawing.Size(201, 24)
        Me.txt현장전화.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(448, 505)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "현장전화"
        '
        'txt현장등록일
        '
        Me.txt현장등록일.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt현장등록일.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txt현장등록일.Location = New System.Drawing.Point(217, 406)
        Me.txt현장등록일.MaxLength = 15
        Me.txt현장등록일.Name = "txt현장등록일"
        Me.txt현장등록일.ReadOnly = True
        Me.txt현장등록일.Size = New System.Drawing.Size(169, 24)
        Me.txt현장등록일.TabIndex = 13
        Me.txt현장등록일.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(146, 412)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 12)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "현장등록일"
        '
        '현장TableAdapter
        '
        Me.현장TableAdapter.ClearBeforeFill = True
        '
        'panDebug
        '
        Me.panDebug.Controls.Add(Me.lbl연결매출처code)
        Me.panDebug.Controls.Add(Me.lbl현장코드)
        Me.panDebug.Controls.Add(Me.lblEmpid)
        Me.panDebug.Location = New System.Drawing.Point(928, 475)
        Me.panDebug.Name = "panDebug"
        Me.panDebug.Size = New System.Drawing.Size(186, 96)
        Me.panDebug.TabIndex = 25
        Me.panDebug.Visible = False
        '
        'lbl연결매출처code
        '
        Me.lbl연결매출처code.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lbl연결매출처code.Location = New System.Drawing.Point(34, 11)
        Me.lbl연결매출처code.Name = "lbl연결매출처code"
        Me.lbl연결매출처code.Size = New System.Drawing.Size(118, 21)
        Me.lbl연결매출처code.TabIndex = 25
        Me.lbl연결매출처code.Text = "lbl연결매출처code"
        Me.lbl연결매출처code.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl현장코드
        '
        Me.lbl현장코드.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lbl현장코드.Location = New System.Drawing.Point(34, 38)
        Me.lbl현장코드.Name = "lbl현장코드"
        Me.lbl현장코드.Size = New System.Drawing.Size(118, 21)
        Me.lbl현장코드.TabIndex = 26
        Me.lbl현장코드.Text = "lbl현장코드"
        Me.lbl현장코드.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEmpid
        '
        Me.lblEmpid.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblEmpid.Location = New System.Drawing.Point(34, 65)
        Me.lblEmpid.Name = "lblEmpid"
        Me.lblEmpid.Size = New System.Drawing.Size(118, 21)
        Me.lblEmpid.TabIndex = 27
        Me.lblEmpid.Text = "lblEmp_id"
        Me.lblEmpid.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fmRegSite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(1074, 640)
        Me.ControlBox = False
        Me.Controls.Add(Me.panDebug)
        Me.Controls.Add(Me.txt현장등록일)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txt현장전화)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txt현장담당자)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txt현장메모)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txt현장주소)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblFindClient)
        Me.Controls.Add(Me.txt연결매출처명)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.fGrid)
        Me.Controls.Add(Me.lblFindEmp)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.txt현장명)
        Me.Controls.Add(Me.txtEmpName)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "fmRegSite"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "현장등록 및 담당등록"
        CType(Me.fGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.현장BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VELTAFEN21DBDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panDebug.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents txt현장명 As System.Windows.Forms.TextBox
    Friend WithEvents txtEmpName As System.Windows.Forms.TextBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblFindEmp As System.Windows.Forms.Label
    Friend WithEvents fGrid As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lblFindClient As System.Windows.Forms.Label
    Friend WithEvents txt연결매출처명 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt현장주소 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt현장메모 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt현장담당자 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt현장전화 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt현장등록일 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents VELTAFEN21DBDataSet As AlteVel.VELTAFEN21DBDataSet
    Friend WithEvents 현장BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents 현장TableAdapter As AlteVel.VELTAFEN21DBDataSetTableAdapters.현장TableAdapter
    Friend WithEvents panDebug As System.Windows.Forms.Panel
    Friend WithEvents lbl연결매출처code As System.Windows.Forms.Label
    Friend WithEvents lbl현장코드 As System.Windows.Forms.Label
    Friend WithEvents lblEmpid As System.Windows.Forms.Label
End Class
