Namespace Shell.Dialogs
''' <summary>
''' 체크한 직원들에게 같은 당해 부여·추가 부여·전년 잔여·비고를 입력받습니다. 범위는 연차 부여 화면의
''' 입력란과 같습니다(부여·추가 0~365, 전년 잔여 -365~365, 0.125 단위, 비고 200자).
''' </summary>
Public Class fmBatchGrant

    ''' <summary>
    ''' Builds the whole layout in code. employeeCount and year appear only in the heading label,
    ''' and the caller reads the four values back through the read-only properties after ShowDialog
    ''' returns.
    ''' </summary>
    Public Sub New(employeeCount As Integer, year As Integer)
        Text = "일괄 부여"
        Font = New Font("맑은 고딕", 9.0F)
        StartPosition = FormStartPosition.CenterParent
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        ClientSize = New Size(360, 250)

        Dim root As New TableLayoutPanel() With {
            .Dock = DockStyle.Fill,
            .ColumnCount = 2,
            .RowCount = 6,
            .Padding = New Padding(16, 12, 16, 12)
        }
        root.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 100.0F))
        root.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0F))
        ' Rows 0 to 4 are fixed at 32 pixels for the heading, the three day counts and the note;
        ' row 5 takes the remaining height for the buttons.
        For i = 0 To 4
            root.RowStyles.Add(New RowStyle(SizeType.Absolute, 32.0F))
        Next
        root.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0F))

        _lblInfo.Dock = DockStyle.Fill
        _lblInfo.TextAlign = ContentAlignment.MiddleLeft
        _lblInfo.Text = $"{year}년 · 선택 {employeeCount}명"
        root.Controls.Add(_lblInfo, 0, 0)
        root.SetColumnSpan(_lblInfo, 2)

        ' Grant and extra grant start at 0, and carry-over can go down to -365, so a balance below
        ' zero can be entered; all three share the 365 maximum set in ConfigureNum.
        ConfigureNum(_numGrant, 0D)
        ConfigureNum(_numExtra, 0D)
        ConfigureNum(_numCarry, -365D)
        root.Controls.Add(MakeLabel("당해 부여"), 0, 1)
        root.Controls.Add(_numGrant, 1, 1)
        root.Controls.Add(MakeLabel("추가 부여"), 0, 2)
        root.Controls.Add(_numExtra, 1, 2)
        root.Controls.Add(MakeLabel("전년 잔여"), 0, 3)
        root.Controls.Add(_numCarry, 1, 3)

        _txtNote.Dock = DockStyle.Fill
        _txtNote.MaxLength = 200
        _txtNote.Margin = New Padding(0, 4, 0, 4)
        root.Controls.Add(MakeLabel("비고"), 0, 4)
        root.Controls.Add(_txtNote, 1, 4)

        Dim buttonBar As New FlowLayoutPanel() With {
            .Dock = DockStyle.Fill,
            .FlowDirection = FlowDirection.RightToLeft,
            .WrapContents = False,
            .Padding = New Padding(0, 8, 0, 0)
        }
        _btnCancel.Text = "취소"
        _btnCancel.AutoSize = True
        ' Because DialogResult is set on both buttons, a click closes the modal dialog and hands
        ' that result to ShowDialog without any click handler.
        _btnCancel.DialogResult = DialogResult.Cancel
        _btnOk.Text = "확인"
        _btnOk.AutoSize = True
        _btnOk.DialogResult = DialogResult.OK
        ' The flow runs right to left, so Cancel, added first, sits at the right edge and OK sits
        ' to its left.
        buttonBar.Controls.Add(_btnCancel)
        buttonBar.Controls.Add(_btnOk)
        root.Controls.Add(buttonBar, 0, 5)
        root.SetColumnSpan(buttonBar, 2)

        Controls.Add(root)
        AcceptButton = _btnOk
        CancelButton = _btnCancel
    End Sub

    ''' <summary>
    ''' These properties read the controls live, so their values only matter after an OK result; on
    ''' Cancel they still return whatever was entered.
    ''' </summary>
    Public ReadOnly Property GrantDays As Decimal
        Get
            Return _numGrant.Value
        End Get
    End Property

    Public ReadOnly Property ExtraGrantDays As Decimal
        Get
            Return _numExtra.Value
        End Get
    End Property

    Public ReadOnly Property CarryDays As Decimal
        Get
            Return _numCarry.Value
        End Get
    End Property

    Public ReadOnly Property Note As String
        Get
            Return _txtNote.Text.Trim()
        End Get
    End Property

    Private Shared Function MakeLabel(labelText As String) As Label
        Return New Label() With {
            .Dock = DockStyle.Fill,
            .Text = labelText,
            .TextAlign = ContentAlignment.MiddleLeft
        }
    End Function

    ''' <summary>
    ''' Three decimal places let 0.125 steps such as 0.375 show exactly. The increment only drives
    ''' the spin arrows, so a typed value is rounded to three decimals but not snapped to a multiple
    ''' of 0.125.
    ''' </summary>
    Private Shared Sub ConfigureNum(n As NumericUpDown, minimum As Decimal)
        n.DecimalPlaces = 3
        n.Increment = 0.125D
        n.Minimum = minimum
        n.Maximum = 365D
        n.Width = 90
        n.Margin = New Padding(0, 4, 0, 4)
    End Sub

End Class
End Namespace
