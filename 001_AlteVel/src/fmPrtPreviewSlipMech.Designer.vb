<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmPrtPreviewSlipMech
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnLast = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnPrev = New System.Windows.Forms.Button()
        Me.btnFirst = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.btnScaleFit = New System.Windows.Forms.Button()
        Me.btnScaleDown = New System.Windows.Forms.Button()
        Me.btnScaleUp = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.prtDoc = New System.Drawing.Printing.PrintDocument()
        Me.prtPrevewCtrl = New System.Windows.Forms.PrintPreviewControl()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnLast)
        Me.Panel1.Controls.Add(Me.btnNext)
        Me.Panel1.Controls.Add(Me.btnPrev)
        Me.Panel1.Controls.Add(Me.btnFirst)
        Me.Panel1.Controls.Add(Me.btnExit)
        Me.Panel1.Controls.Add(Me.btnSend)
        Me.Panel1.Controls.Add(Me.btnScaleFit)
        Me.Panel1.Controls.Add(Me.btnScaleDown)
        Me.Panel1.Controls.Add(Me.btnScaleUp)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(775, 45)
        Me.Panel1.TabIndex = 0
        '
        'btnLast
        '
        Me.btnLast.Location = New System.Drawing.Point(563, 7)
        Me.btnLast.Name = "btnLast"
        Me.btnLast.Size = New System.Drawing.Size(38, 31)
        Me.btnLast.TabIndex = 9
        Me.btnLast.Text = ">>|"
        Me.btnLast.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(525, 7)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(38, 31)
        Me.btnNext.TabIndex = 8
        Me.btnNext.Text = ">"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnPrev
        '
        Me.btnPrev.Location = New System.Drawing.Point(487, 7)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(38, 31)
        Me.btnPrev.TabIndex = 7
        Me.btnPrev.Text = "<"
        Me.btnPrev.UseVisualStyleBackColor = True
        '
        'btnFirst
        '
        Me.btnFirst.Location = New System.Drawing.Point(449, 7)
        Me.btnFirst.Name = "btnFirst"
        Me.btnFirst.Size = New System.Drawing.Size(38, 31)
        Me.btnFirst.TabIndex = 6
        Me.btnFirst.Text = "|<<"
        Me.btnFirst.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(644, 7)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(112, 31)
        Me.btnExit.TabIndex = 5
        Me.btnExit.Text = "닫기(Esc)"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnSend
        '
        Me.btnSend.Location = New System.Drawing.Point(154, 7)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(84, 31)
        Me.btnSend.TabIndex = 1
        Me.btnSend.Text = "전송"
        Me.btnSend.UseVisualStyleBackColor = True
        Me.btnSend.Visible = False
        '
        'btnScaleFit
        '
        Me.btnScaleFit.Location = New System.Drawing.Point(365, 7)
        Me.btnScaleFit.Name = "btnScaleFit"
        Me.btnScaleFit.Size = New System.Drawing.Size(38, 31)
        Me.btnScaleFit.TabIndex = 4
        Me.btnScaleFit.Text = "맞춤"
        Me.btnScaleFit.UseVisualStyleBackColor = True
        '
        'btnScaleDown
        '
        Me.btnScaleDown.Location = New System.Drawing.Point(327, 7)
        Me.btnScaleDown.Name = "btnScaleDown"
        Me.btnScaleDown.Size = New System.Drawing.Size(38, 31)
        Me.btnScaleDown.TabIndex = 3
        Me.btnScaleDown.Text = "축소"
        Me.btnScaleDown.UseVisualStyleBackColor = True
        '
        'btnScaleUp
        '
        Me.btnScaleUp.Location = New System.Drawing.Point(289, 7)
        Me.btnScaleUp.Name = "btnScaleUp"
        Me.btnScaleUp.Size = New System.Drawing.Size(38, 31)
        Me.btnScaleUp.TabIndex = 2
        Me.btnScaleUp.Text = "확대"
        Me.btnScaleUp.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(19, 7)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(123, 31)
        Me.btnPrint.TabIndex = 0
        Me.btnPrint.Text = "인쇄"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'prtDoc
        '
        '
        'prtPrevewCtrl
        '
        Me.prtPrevewCtrl.AutoZoom = False
        Me.prtPrevewCtrl.BackgroundImage = My.Resources.Resources.거래명세서양식
        Me.prtPrevewCtrl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.prtPrevewCtrl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.prtPrevewCtrl.Location = New System.Drawing.Point(0, 45)
        Me.prtPrevewCtrl.Name = "prtPrevewCtrl"
        Me.prtPrevewCtrl.Size = New System.Drawing.Size(775, 653)
        Me.prtPrevewCtrl.TabIndex = 1
        Me.prtPrevewCtrl.Zoom = 1.0R
        '
        'fmPrtPreviewSlipMech
        '
        Me.AcceptButton = Me.btnPrint
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(775, 698)
        Me.Controls.Add(Me.prtPrevewCtrl)
        Me.Controls.Add(Me.Panel1)
        Me.KeyPreview = True
        Me.Name = "fmPrtPreviewSlipMech"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "매출전표 - 거래명세표 인쇄 미리보기"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents btnScaleFit As System.Windows.Forms.Button
    Friend WithEvents btnScaleDown As System.Windows.Forms.Button
    Friend WithEvents btnScaleUp As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents prtDoc As System.Drawing.Printing.PrintDocument
    Friend WithEvents prtPrevewCtrl As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents btnLast As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnPrev As System.Windows.Forms.Button
    Friend WithEvents btnFirst As System.Windows.Forms.Button
End Class
