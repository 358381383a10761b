<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmUpdate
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
        Me._lblTitle = New System.Windows.Forms.Label()
        Me._lblStatus = New System.Windows.Forms.Label()
        Me._progress = New System.Windows.Forms.ProgressBar()
        Me._btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        '_lblTitle
        '
        Me._lblTitle.AutoSize = True
        Me._lblTitle.Font = New System.Drawing.Font("맑은 고딕", 11.25!, System.Drawing.FontStyle.Bold)
        Me._lblTitle.Location = New System.Drawing.Point(16, 16)
        Me._lblTitle.Name = "_lblTitle"
        Me._lblTitle.Size = New System.Drawing.Size(191, 20)
        Me._lblTitle.TabIndex = 0
        Me._lblTitle.Text = "업무지원 업데이트"
        '
        '_lblStatus
        '
        Me._lblStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._lblStatus.Location = New System.Drawing.Point(18, 52)
        Me._lblStatus.Name = "_lblStatus"
        Me._lblStatus.Size = New System.Drawing.Size(404, 48)
        Me._lblStatus.TabIndex = 1
        Me._lblStatus.Text = "준비 중…"
        '
        '_progress
        '
        Me._progress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._progress.Location = New System.Drawing.Point(20, 112)
        Me._progress.Name = "_progress"
        Me._progress.Size = New System.Drawing.Size(400, 18)
        Me._progress.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me._progress.TabIndex = 2
        '
        '_btnCancel
        '
        Me._btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._btnCancel.Location = New System.Drawing.Point(345, 150)
        Me._btnCancel.Name = "_btnCancel"
        Me._btnCancel.Size = New System.Drawing.Size(75, 28)
        Me._btnCancel.TabIndex = 3
        Me._btnCancel.Text = "닫기"
        Me._btnCancel.UseVisualStyleBackColor = True
        '
        'fmUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(444, 191)
        Me.Controls.Add(Me._btnCancel)
        Me.Controls.Add(Me._progress)
        Me.Controls.Add(Me._lblStatus)
        Me.Controls.Add(Me._lblTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fmUpdate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AlteVel 업무지원"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents _lblTitle As System.Windows.Forms.Label
    Friend WithEvents _lblStatus As System.Windows.Forms.Label
    Friend WithEvents _progress As System.Windows.Forms.ProgressBar
    Friend WithEvents _btnCancel As System.Windows.Forms.Button
End Class
