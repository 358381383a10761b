Namespace Shell.Dialogs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmAttendanceCorrect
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
        Me.lblHead = New System.Windows.Forms.Label()
        Me.lblType = New System.Windows.Forms.Label()
        Me._cboType = New System.Windows.Forms.ComboBox()
        Me.lblStart = New System.Windows.Forms.Label()
        Me._dtStart = New System.Windows.Forms.DateTimePicker()
        Me.lblEnd = New System.Windows.Forms.Label()
        Me._dtEnd = New System.Windows.Forms.DateTimePicker()
        Me.lblDuration = New System.Windows.Forms.Label()
        Me._txtDuration = New System.Windows.Forms.TextBox()
        Me.lblSlipReason = New System.Windows.Forms.Label()
        Me._txtSlipReason = New System.Windows.Forms.TextBox()
        Me.lblCorrectReason = New System.Windows.Forms.Label()
        Me._txtCorrectReason = New System.Windows.Forms.TextBox()
        Me.lblNote = New System.Windows.Forms.Label()
        Me._txtNote = New System.Windows.Forms.TextBox()
        Me.flpButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me._btnSave = New System.Windows.Forms.Button()
        Me._btnCancel = New System.Windows.Forms.Button()
        Me.lblHint = New System.Windows.Forms.Label()
        Me.flpButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblHead
        '
        Me.lblHead.Font = New System.Drawing.Font("맑은 고딕", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblHead.Location = New System.Drawing.Point(16, 12)
        Me.lblHead.Name = "lblHead"
        Me.lblHead.Size = New System.Drawing.Size(460, 28)
        Me.lblHead.TabIndex = 0
        Me.lblHead.Text = "근태계 정정"
        Me.lblHead.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.ForeColor = System.Drawing.Color.DimGray
        Me.lblType.Location = New System.Drawing.Point(16, 52)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(33, 19)
        Me.lblType.TabIndex = 1
        Me.lblType.Text = "종류"
        '
        '_cboType
        '
        Me._cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboType.Font = New System.Drawing.Font("맑은 고딕", 10.5!)
        Me._cboType.FormattingEnabled = True
        Me._cboType.Location = New System.Drawing.Point(88, 48)
        Me._cboType.Name = "_cboType"
        Me._cboType.Size = New System.Drawing.Size(220, 27)
        Me._cboType.TabIndex = 2
        '
        'lblStart
        '
        Me.lblStart.AutoSize = True
        Me.lblStart.ForeColor = System.Drawing.Color.DimGray
        Me.lblStart.Location = New System.Drawing.Point(16, 92)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.Size = New System.Drawing.Size(33, 19)
        Me.lblStart.TabIndex = 3
        Me.lblStart.Text = "시작"
        '
        '_dtStart
        '
        Me._dtStart.CustomFormat = "yyyy-MM-dd HH:mm"
        Me._dtStart.Font = New System.Drawing.Font("맑은 고딕", 10.5!)
        Me._dtStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me._dtStart.Location = New System.Drawing.Point(88, 88)
        Me._dtStart.Name = "_dtStart"
        Me._dtStart.ShowUpDown = True
        Me._dtStart.Size = New System.Drawing.Size(170, 26)
        Me._dtStart.TabIndex = 4
        '
        'lblEnd
        '
        Me.lblEnd.AutoSize = True
        Me.lblEnd.ForeColor = System.Drawing.Color.DimGray
        Me.lblEnd.Location = New System.Drawing.Point(270, 92)
        Me.lblEnd.Name = "lblEnd"
        Me.lblEnd.Size = New System.Drawing.Size(33, 19)
        Me.lblEnd.TabIndex = 5
        Me.lblEnd.Text = "종료"
        '
        '_dtEnd
        '
        Me._dtEnd.CustomFormat = "yyyy-MM-dd HH:mm"
        Me._dtEnd.Font = New System.Drawing.Font("맑은 고딕", 10.5!)
        Me._dtEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me._dtEnd.Location = New System.Drawing.Point(310, 88)
        Me._dtEnd.Name = "_dtEnd"
        Me._dtEnd.ShowUpDown = True
        Me._dtEnd.Size = New System.Drawing.Size(170, 26)
        Me._dtEnd.TabIndex = 6
        '
        'lblDuration
        '
        Me.lblDuration.AutoSize = True
        Me.lblDuration.ForeColor = System.Drawing.Color.DimGray
        Me.lblDuration.Location = New System.Drawing.Point(16, 132)
        Me.lblDuration.Name = "lblDuration"
        Me.lblDuration.Size = New System.Drawing.Size(61, 19)
        Me.lblDuration.TabIndex = 7
        Me.lblDuration.Text = "기간표기"
        '
        '_txtDuration
        '
        Me._txtDuration.Font = New System.Drawing.Font("맑은 고딕", 10.5!)
        Me._txtDuration.Location = New System.Drawing.Point(88, 128)
        Me._txtDuration.Name = "_txtDuration"
        Me._txtDuration.ReadOnly = True
        Me._txtDuration.Size = New System.Drawing.Size(220, 26)
        Me._txtDuration.TabIndex = 8
        Me._txtDuration.TabStop = False
        '
        'lblSlipReason
        '
        Me.lblSlipReason.AutoSize = True
        Me.lblSlipReason.ForeColor = System.Drawing.Color.DimGray
        Me.lblSlipReason.Location = New System.Drawing.Point(16, 168)
        Me.lblSlipReason.Name = "lblSlipReason"
        Me.lblSlipReason.Size = New System.Drawing.Size(61, 19)
        Me.lblSlipReason.TabIndex = 9
        Me.lblSlipReason.Text = "신청사유"
        '
        '_txtSlipReason
        '
        Me._txtSlipReason.Font = New System.Drawing.Font("맑은 고딕", 10.5!)
        Me._txtSlipReason.Location = New System.Drawing.Point(16, 192)
        Me._txtSlipReason.Multiline = True
        Me._txtSlipReason.Name = "_txtSlipReason"
        Me._txtSlipReason.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._txtSlipReason.Size = New System.Drawing.Size(464, 64)
        Me._txtSlipReason.TabIndex = 10
        '
        'lblCorrectReason
        '
        Me.lblCorrectReason.AutoSize = True
        Me.lblCorrectReason.ForeColor = System.Drawing.Color.DimGray
        Me.lblCorrectReason.Location = New System.Drawing.Point(16, 268)
        Me.lblCorrectReason.Name = "lblCorrectReason"
        Me.lblCorrectReason.Size = New System.Drawing.Size(105, 19)
        Me.lblCorrectReason.TabIndex = 11
        Me.lblCorrectReason.Text = "정정사유(필수)"
        '
        '_txtCorrectReason
        '
        Me._txtCorrectReason.Font = New System.Drawing.Font("맑은 고딕", 10.5!)
        Me._txtCorrectReason.Location = New System.Drawing.Point(16, 292)
        Me._txtCorrectReason.Multiline = True
        Me._txtCorrectReason.Name = "_txtCorrectReason"
        Me._txtCorrectReason.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._txtCorrectReason.Size = New System.Drawing.Size(464, 64)
        Me._txtCorrectReason.TabIndex = 12
        '
        'lblNote
        '
        Me.lblNote.AutoSize = True
        Me.lblNote.ForeColor = System.Drawing.Color.DimGray
        Me.lblNote.Location = New System.Drawing.Point(16, 368)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(73, 19)
        Me.lblNote.TabIndex = 13
        Me.lblNote.Text = "비고(선택)"
        '
        '_txtNote
        '
        Me._txtNote.Font = New System.Drawing.Font("맑은 고딕", 10.5!)
        Me._txtNote.Location = New System.Drawing.Point(96, 364)
        Me._txtNote.Name = "_txtNote"
        Me._txtNote.Size = New System.Drawing.Size(384, 26)
        Me._txtNote.TabIndex = 14
        '
        'flpButtons
        '
        Me.flpButtons.Controls.Add(Me._btnSave)
        Me.flpButtons.Controls.Add(Me._btnCancel)
        Me.flpButtons.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.flpButtons.Location = New System.Drawing.Point(16, 420)
        Me.flpButtons.Name = "flpButtons"
        Me.flpButtons.Size = New System.Drawing.Size(464, 40)
        Me.flpButtons.TabIndex = 15
        '
        '_btnSave
        '
        Me._btnSave.Location = New System.Drawing.Point(348, 3)
        Me._btnSave.Margin = New System.Windows.Forms.Padding(6, 3, 0, 3)
        Me._btnSave.Name = "_btnSave"
        Me._btnSave.Size = New System.Drawing.Size(116, 34)
        Me._btnSave.TabIndex = 0
        Me._btnSave.Text = "정정 저장"
        Me._btnSave.UseVisualStyleBackColor = True
        '
        '_btnCancel
        '
        Me._btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me._btnCancel.Location = New System.Drawing.Point(246, 3)
        Me._btnCancel.Margin = New System.Windows.Forms.Padding(6, 3, 0, 3)
        Me._btnCancel.Name = "_btnCancel"
        Me._btnCancel.Size = New System.Drawing.Size(96, 34)
        Me._btnCancel.TabIndex = 1
        Me._btnCancel.Text = "닫기"
        Me._btnCancel.UseVisualStyleBackColor = True
        '
        'lblHint
        '
        Me.lblHint.ForeColor = System.Drawing.Color.DimGray
        Me.lblHint.Location = New System.Drawing.Point(16, 464)
        Me.lblHint.Name = "lblHint"
        Me.lblHint.Size = New System.Drawing.Size(464, 40)
        Me.lblHint.TabIndex = 16
        Me.lblHint.Text = "저장 시 사용 원장을 덮어쓰고 정정로그에 남습니다. 종류·일시가 같아도 재기장할 수 있습니다. 재상신은 하지 않습니다."
        '
        'fmAttendanceCorrect
        '
        Me.AcceptButton = Me._btnSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me._btnCancel
        Me.ClientSize = New System.Drawing.Size(500, 520)
        Me.Controls.Add(Me.lblHint)
        Me.Controls.Add(Me.flpButtons)
        Me.Controls.Add(Me._txtNote)
        Me.Controls.Add(Me.lblNote)
        Me.Controls.Add(Me._txtCorrectReason)
        Me.Controls.Add(Me.lblCorrectReason)
        Me.Controls.Add(Me._txtSlipReason)
        Me.Controls.Add(Me.lblSlipReason)
        Me.Controls.Add(Me._txtDuration)
        Me.Controls.Add(Me.lblDuration)
        Me.Controls.Add(Me._dtEnd)
        Me.Controls.Add(Me.lblEnd)
        Me.Controls.Add(Me._dtStart)
        Me.Controls.Add(Me.lblStart)
        Me.Controls.Add(Me._cboType)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.lblHead)
        Me.Font = New System.Drawing.Font("맑은 고딕", 10.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fmAttendanceCorrect"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "근태계 정정"
        Me.flpButtons.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblHead As Label
    Friend WithEvents lblType As Label
    Friend WithEvents _cboType As ComboBox
    Friend WithEvents lblStart As Label
    Friend WithEvents _dtStart As DateTimePicker
    Friend WithEvents lblEnd As Label
    Friend WithEvents _dtEnd As DateTimePicker
    Friend WithEvents lblDuration As Label
    Friend WithEvents _txtDuration As TextBox
    Friend WithEvents lblSlipReason As Label
    Friend WithEvents _txtSlipReason As TextBox
    Friend WithEvents lblCorrectReason As Label
    Friend WithEvents _txtCorrectReason As TextBox
    Friend WithEvents lblNote As Label
    Friend WithEvents _txtNote As TextBox
    Friend WithEvents flpButtons As FlowLayoutPanel
    Friend WithEvents _btnSave As Button
    Friend WithEvents _btnCancel As Button
    Friend WithEvents lblHint As Label
End Class
End Namespace
