' Shows one employee's leave usage ledger for a single year and lets the user add or delete manual
' corrections. The constructor builds a five-row layout, then LoadTypes fills the type list and
' Reload binds the grid and the remaining-balance label. Choosing a type reshapes the days spinner
' through SyncDaysFromSelectedType. OnAdd and OnDelete validate input and write through
' AttendanceUsageQueries. Each calls Reload afterwards, so the grid and balance always show stored
' data rather than local edits.
Option Explicit On
Option Strict On

Imports System.Globalization
Imports AlteVel.DesktopSupport.Attendance
Imports AlteVel.DesktopSupport.Core.Data
Imports AlteVel.DesktopSupport.Shell.Ui

Namespace Shell.Dialogs

    Public Class fmManualUsageAdjust

        ''' <summary>
        ''' These identifiers are fixed for the dialog's lifetime. Types are loaded by company,
        ''' while usages and the remaining balance are loaded by company, employee and year.
        ''' </summary>
        Private ReadOnly _companyId As Long
        Private ReadOnly _employeeId As Long
        Private ReadOnly _year As Integer
        Private ReadOnly _employeeName As String

        ''' <summary>
        ''' Keeps the full type table from the last LoadTypes call. Only the rows that pass its
        ''' filters become combo items.
        ''' </summary>
        Private _types As DataTable
        ''' <summary>
        ''' Re-entry guard for SyncDaysFromSelectedType. It stops a nested call while the spinner's
        ''' properties are being rewritten.
        ''' </summary>
        Private _syncingTypeDays As Boolean

        Public Sub New(companyId As Long, employeeId As Long, year As Integer, employeeName As String)
            _companyId = companyId
            _employeeId = employeeId
            _year = year
            ' A null name becomes empty, so the Trim call and the header text never fail.
            _employeeName = If(employeeName, "").Trim()

            Text = "수동 조정·사용"
            Font = New Font("맑은 고딕", 9.0F)
            StartPosition = FormStartPosition.CenterParent
            FormBorderStyle = FormBorderStyle.Sizable
            MinimizeBox = False
            MaximizeBox = True
            ShowInTaskbar = False
            Size = New Size(640, 480)
            MinimumSize = New Size(520, 360)

            Dim root = New TableLayoutPanel With {
                .Dock = DockStyle.Fill,
                .ColumnCount = 1,
                .RowCount = 5,
                .Padding = New Padding(12)
            }
            ' The header and hint rows have fixed heights, and the grid takes all remaining
            ' height. The 56-pixel input row holds a 20-pixel caption line and a 28-pixel control
            ' line.
            root.RowStyles.Add(New RowStyle(SizeType.Absolute, 28.0F))
            root.RowStyles.Add(New RowStyle(SizeType.Absolute, 40.0F))
            root.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0F))
            root.RowStyles.Add(New RowStyle(SizeType.Absolute, 56.0F))
            root.RowStyles.Add(New RowStyle(SizeType.Absolute, 40.0F))

            _lblHead.Dock = DockStyle.Fill
            _lblHead.Font = New Font("맑은 고딕", 10.0F, FontStyle.Bold)
            _lblHead.Text = $"{_employeeName} · {_year.ToString(CultureInfo.InvariantCulture)}년"

            _lblHint.Dock = DockStyle.Fill
            _lblHint.ForeColor = Color.DimGray
            _lblHint.Text = "잔여를 깎는 연차·기타만 보정합니다. 일수는 종류 환산 단위로 증감합니다(예: 0.125·0.020). 조정사유(비고)는 필수입니다. 교육·경조·휴일근무는 근태계로 등록하세요. 일상 사용은 근태계 제출→처리 완결이 정본입니다."

            SupportFlexGrid.ApplyListDefaults(_grid)
            _grid.Dock = DockStyle.Fill

            Dim inputRow = New TableLayoutPanel With {
                .Dock = DockStyle.Fill,
                .ColumnCount = 7,
                .RowCount = 2,
                .Margin = New Padding(0)
            }
            inputRow.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 110.0F))
            inputRow.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 150.0F))
            inputRow.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 88.0F))
            inputRow.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0F))
            inputRow.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 70.0F))
            inputRow.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 70.0F))
            inputRow.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 4.0F))
            inputRow.RowStyles.Add(New RowStyle(SizeType.Absolute, 20.0F))
            inputRow.RowStyles.Add(New RowStyle(SizeType.Absolute, 28.0F))
            inputRow.Controls.Add(MakeFieldCaption("사용일"), 0, 0)
            inputRow.Controls.Add(MakeFieldCaption("종류"), 1, 0)
            inputRow.Controls.Add(MakeFieldCaption("일수"), 2, 0)
            inputRow.Controls.Add(MakeFieldCaption("조정사유(필수)"), 3, 0)

            _dtUsage.Format = DateTimePickerFormat.Short
            _dtUsage.Dock = DockStyle.Fill
            ' The picker is limited to the dialog's year, the only year the grid and balance show.
            _dtUsage.MinDate = New DateTime(_year, 1, 1)
            _dtUsage.MaxDate = New DateTime(_year, 12, 31)
            ' The default date is the first day of today's month, moved into the dialog's year.
            ' This keeps it inside the MinDate and MaxDate range above.
            _dtUsage.Value = New DateTime(_year, Math.Min(DateTime.Today.Month, 12), 1)

            _cboType.DropDownStyle = ComboBoxStyle.DropDownList
            _cboType.Dock = DockStyle.Fill
            AddHandler _cboType.SelectedIndexChanged, AddressOf OnTypeChanged

            ' These spinner settings are only placeholders at 0.001 resolution. Once a type is
            ' selected, SyncDaysFromSelectedType replaces the decimals, step and minimum.
            _numDays.DecimalPlaces = 3
            _numDays.Increment = 0.001D
            _numDays.Minimum = 0.001D
            _numDays.Maximum = 31D
            _numDays.Value = 0.001D
            _numDays.Dock = DockStyle.Fill
            _numDays.TextAlign = HorizontalAlignment.Right

            _txtNote.Dock = DockStyle.Fill
            _txtNote.MaxLength = 200

            _btnAdd.Text = "추가"
            _btnAdd.Dock = DockStyle.Fill
            AddHandler _btnAdd.Click, AddressOf OnAdd
            _btnDelete.Text = "삭제"
            _btnDelete.Dock = DockStyle.Fill
            AddHandler _btnDelete.Click, AddressOf OnDelete

            inputRow.Controls.Add(_dtUsage, 0, 1)
            inputRow.Controls.Add(_cboType, 1, 1)
            inputRow.Controls.Add(_numDays, 2, 1)
            inputRow.Controls.Add(_txtNote, 3, 1)
            inputRow.Controls.Add(_btnAdd, 4, 1)
            inputRow.Controls.Add(_btnDelete, 5, 1)

            Dim footer = New Panel With {.Dock = DockStyle.Fill}
            _lblRemain.AutoSize = True
            _lblRemain.Location = New Point(0, 10)
            _btnClose.Text = "닫기"
            _btnClose.Anchor = AnchorStyles.Top Or AnchorStyles.Right
            _btnClose.Location = New Point(520, 4)
            ' The close button returns OK and is also the CancelButton, so Escape closes the
            ' dialog too. Additions and deletions are saved immediately, so there is nothing to
            ' discard.
            _btnClose.DialogResult = DialogResult.OK
            ' The footer uses absolute positions. This handler keeps the close button flush right
            ' and clamps it at 0 when the footer is narrower than the button.
            AddHandler footer.Resize, Sub() _btnClose.Left = Math.Max(0, footer.ClientSize.Width - _btnClose.Width)
            footer.Controls.Add(_lblRemain)
            footer.Controls.Add(_btnClose)

            root.Controls.Add(_lblHead, 0, 0)
            root.Controls.Add(_lblHint, 0, 1)
            root.Controls.Add(_grid, 0, 2)
            root.Controls.Add(inputRow, 0, 3)
            root.Controls.Add(footer, 0, 4)
            Controls.Add(root)
            CancelButton = _btnClose

            ' Both loads run in the constructor, so the database is queried before the dialog is
            ' shown.
            LoadTypes()
            Reload()
        End Sub

        Private Shared Function MakeFieldCaption(text As String) As Label
            Return New Label With {
                .Text = text,
                .Dock = DockStyle.Fill,
                .TextAlign = ContentAlignment.BottomLeft,
                .ForeColor = Color.FromArgb(70, 70, 70),
                .Margin = New Padding(0, 0, 4, 0)
            }
        End Function

        ''' <summary>
        ''' A type is offered only if it deducts from the remaining balance and has a positive day
        ''' conversion. If none qualify, the combo stays empty, the spinner keeps its placeholders,
        ''' and OnAdd reports the missing types.
        ''' </summary>
        Private Sub LoadTypes()
            _types = AttendanceUsageQueries.LoadActiveTypeChoices(_companyId)
            _cboType.Items.Clear()
            If _types IsNot Nothing Then
                For Each row As DataRow In _types.Rows
                    Dim code = Convert.ToString(row("종류코드"))
                    If Not AttendanceDayExpand.IsRemainDeductType(code) Then Continue For
                    Dim days = Convert.ToDecimal(row("일수환산"), CultureInfo.InvariantCulture)
                    If days <= 0D Then Continue For
                    _cboType.Items.Add(New TypeItem(code, Convert.ToString(row("종류명")), days))
                Next
            End If
            If _cboType.Items.Count > 0 Then
                ' Setting SelectedIndex raises SelectedIndexChanged, which already runs the sync.
                ' The explicit call that follows simply repeats it with the same result.
                _cboType.SelectedIndex = 0
                SyncDaysFromSelectedType()
            End If
        End Sub

        Private Sub OnTypeChanged(sender As Object, e As EventArgs)
            SyncDaysFromSelectedType()
        End Sub

        ''' <summary>
        ''' Makes the spinner work in units of the selected type: the step, starting value and
        ''' minimum all equal the type's day conversion. For example, a unit of 0.125 gives 3
        ''' decimals, starts at 0.125, and the arrows move to 0.25 and then 0.375.
        ''' </summary>
        Private Sub SyncDaysFromSelectedType()
            If _syncingTypeDays Then Return
            Dim ti = TryCast(_cboType.SelectedItem, TypeItem)
            If ti Is Nothing Then Return
            _syncingTypeDays = True
            Try
                Dim typeDays = ti.Days
                ' Out-of-range units are clamped into the spinner's range, so the Value and
                ' Increment assignments below cannot be refused.
                If typeDays <= 0D Then typeDays = 0.001D
                If typeDays > _numDays.Maximum Then typeDays = _numDays.Maximum

                _numDays.Enabled = True
                _numDays.DecimalPlaces = CountDecimalPlaces(typeDays)
                ' The minimum is lowered before Value is assigned, because NumericUpDown rejects a
                ' value below its current minimum. Going from a 1.0 unit to 0.125 would otherwise
                ' fail.
                _numDays.Minimum = 0.001D
                _numDays.Increment = typeDays
                _numDays.Value = typeDays
                ' Raised after Value is set, so the user cannot enter less than one unit of the
                ' chosen type.
                If typeDays > 0D Then _numDays.Minimum = typeDays
            Finally
                _syncingTypeDays = False
            End Try
        End Sub

        ''' <summary>
        ''' Formats with at most three decimals, dropping trailing zeros, and counts the digits
        ''' after the point. For example, 0.125 gives "0.125" and 3, 0.020 gives "0.02" and 2, and 1
        ''' gives "1" and 0.
        ''' </summary>
        Private Shared Function CountDecimalPlaces(stepVal As Decimal) As Integer
            Dim raw = stepVal.ToString("0.###", CultureInfo.InvariantCulture)
            Dim pos = raw.IndexOf("."c)
            If pos < 0 Then Return 0
            Return Math.Min(3, raw.Length - pos - 1)
        End Function

        ''' <summary>
        ''' Binds a freshly loaded table on every call, so captions, formats and hidden columns must
        ''' be reapplied each time. The Contains checks skip any column the query does not return.
        ''' </summary>
        Private Sub Reload()
            Dim dt = AttendanceUsageQueries.LoadUsages(_companyId, _employeeId, _year)
            _grid.DataSource = dt
            SupportFlexGrid.HideIdColumn(_grid)
            If _grid.Cols.Contains("종류코드") Then _grid.Cols("종류코드").Visible = False
            If _grid.Cols.Contains("신청Id") Then _grid.Cols("신청Id").Visible = False
            If _grid.Cols.Contains("사용일") Then _grid.Cols("사용일").Caption = "사용일"
            If _grid.Cols.Contains("종류명") Then _grid.Cols("종류명").Caption = "종류"
            If _grid.Cols.Contains("일수") Then
                _grid.Cols("일수").Caption = "소모일"
                _grid.Cols("일수").Format = "0.000"
            End If
            If _grid.Cols.Contains("비고") Then _grid.Cols("비고").Caption = "비고"

            ' The balance comes from a separate ledger query, not from summing the grid. This is
            ' why Reload must run after every insert or delete.
            Dim remain = AttendanceUsageQueries.GetRemainDays(_companyId, _employeeId, _year)
            _lblRemain.Text = "잔여(원장) " & AttendanceDayExpand.FormatLedgerDisplay(remain)
        End Sub

        Private Sub OnAdd(sender As Object, e As EventArgs)
            Dim ti = TryCast(_cboType.SelectedItem, TypeItem)
            If ti Is Nothing Then
                MessageBox.Show("연차·기타 종류가 없습니다. 회사 정책 환산표를 확인하세요.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If

            ' Re-checks the type even though LoadTypes already filtered the list. This keeps
            ' non-deducting types out of this dialog.
            If Not AttendanceDayExpand.IsRemainDeductType(ti.Code) Then
                MessageBox.Show("교육·경조·휴일근무는 근태계로 등록하세요.", Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            Dim days = _numDays.Value
            ' The allowed range is more than 0 and at most 31, matching the spinner's ceiling.
            If days <= 0 OrElse days > 31 Then
                MessageBox.Show("일수는 0 초과 31 이하입니다.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                _numDays.Focus()
                Return
            End If

            Dim note = If(_txtNote.Text, "").Trim()
            If note.Length = 0 Then
                MessageBox.Show("조정사유를 비고에 입력하세요.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                _txtNote.Focus()
                Return
            End If
            ' The prefix tags the note as a manual adjustment. The ordinal StartsWith check stops
            ' the tag from being doubled when the user has already typed it.
            If Not note.StartsWith("[수동조정]", StringComparison.Ordinal) Then
                note = "[수동조정] " & note
            End If

            ' Only the date part of the picker value is stored.
            Dim r = AttendanceUsageQueries.InsertUsage(_companyId, _employeeId, _dtUsage.Value.Date, ti.Code, ti.Name, days, note, True)
            If Not r.Success Then
                MessageBox.Show(r.ErrorMessage, Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            ' On success only the note is cleared. Date, type and days stay as they were, so
            ' similar entries can be added one after another.
            _txtNote.Clear()
            Reload()
        End Sub

        Private Sub OnDelete(sender As Object, e As EventArgs)
            ' Does nothing unless the current row is a data row below the fixed header rows and
            ' the bound table has an Id column.
            If _grid.Row < _grid.Rows.Fixed OrElse Not _grid.Cols.Contains("Id") Then Return
            Dim idVal = _grid(_grid.Row, "Id")
            If idVal Is Nothing OrElse idVal Is DBNull.Value Then Return
            Dim id = Convert.ToInt64(idVal)
            Dim warn As String = ""
            ' A positive 신청Id marks a row linked to an attendance request. For such rows the
            ' confirmation adds a warning paragraph, but deletion uses the same DeleteUsage call
            ' either way.
            If _grid.Cols.Contains("신청Id") Then
                Dim attVal = _grid(_grid.Row, "신청Id")
                If attVal IsNot Nothing AndAlso attVal IsNot DBNull.Value AndAlso Convert.ToInt64(attVal) > 0 Then
                    warn = Environment.NewLine & Environment.NewLine & "근태계에 연결된 원장입니다. 삭제 시 사용Id를 정리하고," & Environment.NewLine & "남은 원장이 없으면 결재완료가 해제되어 다시 결재완료할 수 있습니다."
                End If
            End If
            If MessageBox.Show("선택한 사용 내역을 삭제할까요?" & warn, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
            Dim r = AttendanceUsageQueries.DeleteUsage(_companyId, id)
            If Not r.Success Then
                MessageBox.Show(r.ErrorMessage, Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            Reload()
        End Sub

        ''' <summary>
        ''' Combo item holding a type's code, name and per-unit day conversion. ToString supplies
        ''' the displayed text: the name followed by the formatted unit.
        ''' </summary>
        Private NotInheritable Class TypeItem
            Public ReadOnly Property Code As String
            Public ReadOnly Property Name As String
            Public ReadOnly Property Days As Decimal
            Public Sub New(code As String, name As String, days As Decimal)
                Me.Code = code
                Me.Name = name
                Me.Days = days
            End Sub
            Public Overrides Function ToString() As String
                Return Name & " (" & AttendanceDayExpand.FormatDays(Days) & ")"
            End Function
        End Class

    End Class

End Namespace
