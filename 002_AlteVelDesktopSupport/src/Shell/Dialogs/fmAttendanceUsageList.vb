' Shows one employee's attendance usage entries for a single year in a resizable list dialog. The
' constructor stores the company, employee, year and name, builds a three-row layout (header
' labels, grid, close-button footer) and then calls Reload once. Reload reads the usage rows and
' the company's default work and lunch hours, turns each row into a display row with felt-time
' text and effective deduction days, totals the active deductions into the summary label, and
' binds the result to the grid before setting column widths.
Imports System.Data
Imports System.Globalization
Imports C1.Win.C1FlexGrid
Imports AlteVel.DesktopSupport.Attendance
Imports AlteVel.DesktopSupport.Shell.Ui

Namespace Shell.Dialogs
Public Class fmAttendanceUsageList

    Private ReadOnly _companyId As Long
    Private ReadOnly _employeeId As Long
    Private ReadOnly _year As Integer
    Private ReadOnly _employeeName As String

    Public Sub New(companyId As Long, employeeId As Long, year As Integer, employeeName As String)
        MyBase.New()
        _companyId = companyId
        _employeeId = employeeId
        _year = year
        ' A missing name becomes an empty string, so the header text built below never includes
        ' Nothing.
        _employeeName = If(employeeName, "").Trim()
        Text = "사용 내역"
        Font = New Font("맑은 고딕", 9.0F)
        StartPosition = FormStartPosition.CenterParent
        FormBorderStyle = FormBorderStyle.Sizable
        MinimizeBox = False
        MaximizeBox = True
        ShowInTaskbar = False
        Size = New Size(780, 420)
        MinimumSize = New Size(600, 320)

        Dim root As New TableLayoutPanel() With {
            .Dock = DockStyle.Fill,
            .ColumnCount = 1,
            .RowCount = 3,
            .Padding = New Padding(12)
        }
        ' The fixed 52-pixel header row holds both labels (24 + 22 high), the percent row gives
        ' the grid all remaining height, and the footer keeps 40 pixels for the button.
        root.RowStyles.Add(New RowStyle(SizeType.Absolute, 52))
        root.RowStyles.Add(New RowStyle(SizeType.Percent, 100))
        root.RowStyles.Add(New RowStyle(SizeType.Absolute, 40))

        _lblHead.Dock = DockStyle.Top
        _lblHead.Height = 24
        _lblHead.Font = New Font("맑은 고딕", 10.0F, FontStyle.Bold)
        _lblHead.Text = _employeeName & " · " & _year.ToString(CultureInfo.InvariantCulture) & "년 사용 내역"

        _lblSum.Dock = DockStyle.Top
        _lblSum.Height = 22
        _lblSum.ForeColor = Color.DarkSlateBlue

        Dim headPanel As New Panel() With {.Dock = DockStyle.Fill}
        ' Order matters for top docking: the control added last docks first, so _lblHead sits on
        ' top and _lblSum sits below it.
        headPanel.Controls.Add(_lblSum)
        headPanel.Controls.Add(_lblHead)

        SupportFlexGrid.ApplyListDefaults(_grid)
        _grid.Dock = DockStyle.Fill

        Dim footer As New FlowLayoutPanel() With {
            .Dock = DockStyle.Fill,
            .FlowDirection = FlowDirection.RightToLeft,
            .WrapContents = False,
            .Padding = New Padding(0, 6, 0, 0)
        }
        _btnClose.Text = "닫기"
        _btnClose.AutoSize = True
        ' Close is also called explicitly, and CancelButton is set below so the Esc key closes the
        ' dialog too.
        _btnClose.DialogResult = DialogResult.Cancel
        AddHandler _btnClose.Click, Sub() Close()
        footer.Controls.Add(_btnClose)

        root.Controls.Add(headPanel, 0, 0)
        root.Controls.Add(_grid, 0, 1)
        root.Controls.Add(footer, 0, 2)
        Controls.Add(root)

        CancelButton = _btnClose

        ' Data is loaded during construction, so both queries run before the dialog is first
        ' shown.
        Reload()
    End Sub

    Private Sub Reload()
        Dim src As DataTable = AttendanceUsageQueries.LoadUsages(_companyId, _employeeId, _year)
        Dim defStart, defEnd As TimeSpan
        AttendancePolicyQueries.GetDefaultWorkHours(_companyId, defStart, defEnd)
        Dim lunchStart, lunchEnd As TimeSpan
        AttendancePolicyQueries.GetDefaultLunchHours(_companyId, lunchStart, lunchEnd)

        Dim dt As New DataTable()
        dt.Columns.Add("사용일", GetType(String))
        dt.Columns.Add("종류", GetType(String))
        dt.Columns.Add("체감", GetType(String))
        dt.Columns.Add("차감일수", GetType(Decimal))
        dt.Columns.Add("취소", GetType(String))
        dt.Columns.Add("비고", GetType(String))

        Dim sumActive As Decimal = 0D
        If src IsNot Nothing Then
            For Each r As DataRow In src.Rows
                ' Fields of a deleted DataRow cannot be read, so such rows are skipped.
                If r.RowState = DataRowState.Deleted Then Continue For
                Dim cancelled As Boolean = Convert.ToBoolean(r("취소여부"))
                Dim deductDays As Decimal = Convert.ToDecimal(r("일수"), CultureInfo.InvariantCulture)
                Dim typeCode As String = Convert.ToString(r("종류코드"))

                '' 조회 결과에 잔여차감 컬럼이 없는 경우 대비
                Dim isRemainDeduct As Boolean = True
                ' When the column is absent or null, whether the entry draws down the balance is
                ' decided from the type code instead.
                If src.Columns.Contains("잔여차감") AndAlso Not IsDBNull(r("잔여차감")) Then
                    isRemainDeduct = Convert.ToBoolean(r("잔여차감"))
                Else
                    isRemainDeduct = AttendanceDayExpand.IsRemainDeductType(typeCode)
                End If

                '' 체감 문자열: 저장 days(전날 단독은 duration≠days)에 맞춰 원장 기준 복원
                Dim felt As String = AttendanceDayExpand.FormatFeltFromLedgerDays(
                    typeCode, deductDays, defStart, defEnd, lunchStart, lunchEnd, 0D)
                ' Only a positive day count gets fallback text; a zero-day row with empty felt
                ' text stays blank.
                If String.IsNullOrWhiteSpace(felt) AndAlso deductDays > 0D Then
                    '' 체감 문자열이 비어도 일수가 있으면 원장 일수 표시로 폴백
                    felt = AttendanceDayExpand.FormatLedgerDisplay(deductDays)
                End If

                ' Non-deducting types show 0 in the grid, while cancelled deducting rows still
                ' show their days but are left out of the total. For example, active 1.0,
                ' cancelled 0.5 and non-deducting 1.0 display as 1.000, 0.500 and 0.000, and the
                ' summary reads 1.
                Dim eff As Decimal = If(isRemainDeduct, deductDays, 0D)
                If Not cancelled Then
                    '' 합계는 원장 days 기준(전날 duration 비례 아님), 취소·비차감 제외
                    If isRemainDeduct Then sumActive += deductDays
                End If

                ' The column order must match the six columns added above; the date is written as
                ' invariant yyyy-MM-dd.
                dt.Rows.Add(
                    Convert.ToDateTime(r("사용일")).ToString("yyyy-MM-dd", CultureInfo.InvariantCulture),
                    Convert.ToString(r("종류명")),
                    felt,
                    eff,
                    If(cancelled, "취소", ""),
                    Convert.ToString(r("비고")))
            Next
        End If

        _lblSum.Text = "차감 합계(원장) " & AttendanceDayExpand.FormatDays(sumActive) & "일 (취소·비차감 제외)"
        _grid.DataSource = dt
        ' Each column setting is guarded by Contains, so a grid without the column is left as it
        ' is; the "0.000" format shows 0.5 as 0.500.
        If _grid.Cols.Contains("차감일수") Then
            _grid.Cols("차감일수").Caption = "차감일수"
            _grid.Cols("차감일수").Format = "0.000"
            _grid.Cols("차감일수").TextAlign = TextAlignEnum.RightCenter
            _grid.Cols("차감일수").Width = 72
        End If
        If _grid.Cols.Contains("체감") Then
            _grid.Cols("체감").Caption = "체감"
            _grid.Cols("체감").Width = 88
        End If
        If _grid.Cols.Contains("사용일") Then _grid.Cols("사용일").Width = 96
        If _grid.Cols.Contains("종류") Then _grid.Cols("종류").Width = 100
        If _grid.Cols.Contains("취소") Then _grid.Cols("취소").Width = 48
        SupportFlexGrid.ScheduleAutoSize(_grid)
    End Sub

End Class
End Namespace
