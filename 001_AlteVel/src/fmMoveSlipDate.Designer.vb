<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmMoveSlipDate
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblSlipNo = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtMoveDate = New System.Windows.Forms.DateTimePicker()
        Me.btnMove = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 21)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "전표번호"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSlipNo
        '
        Me.lblSlipNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSlipNo.Location = New System.Drawing.Point(112, 18)
        Me.lblSlipNo.Name = "lblSlipNo"
        Me.lblSlipNo.Size = New System.Drawing.Size(150, 21)
        Me.lblSlipNo.TabIndex = 5
        Me.lblSlipNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 21)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "이동할 날짜"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtMoveDate
        '
        Me.dtMoveDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtMoveDate.Location = New System.Drawing.Point(112, 50)
        Me.dtMoveDate.Name = "dtMoveDate"
        Me.dtMoveDate.Size = New System.Drawing.Size(150, 21)
        Me.dtMoveDate.TabIndex = 0
        '
        'btnMove
        '
        Me.btnMove.Location = New System.Drawing.Point(60, 88)
        Me.btnMove.Name = "btnMove"
        Me.btnMove.Size = New System.Drawing.Size(98, 30)
        Me.btnMove.TabIndex = 1
        Me.btnMove.Text = "이동"
        Me.btnMove.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(164, 88)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(98, 30)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "닫기(Esc)"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'fmMoveSlipDate
        '
        Me.AcceptButton = Me.btnMove
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(284, 136)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnMove)
        Me.Controls.Add(Me.dtMoveDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblSlipNo)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "fmMoveSlipDate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "전표 날짜이동"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSlipNo As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtMoveDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnMove As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
End Class
