' Edits one company's attendance and leave policy: a header with the work-week preset, days per
' week, effective date, note and default work and lunch times, plus two editable grids, one
' mapping leave kinds to day fractions and one mapping years of service to granted days.
' LoadFromDb reads the active policy for AppSession.CompanyId, or fills defaults when there is
' none, and binds both DataTables to the grids. OnSave commits grid edits, passes every value to
' AttendancePolicyQueries.SavePolicy and reloads on success. The _loading flag stays raised for
' the whole load, so selecting the stored work-week code cannot overwrite the stored days-per-week
' with a preset value.
Imports System.Globalization
Imports AlteVel.DesktopSupport.Attendance
Imports AlteVel.DesktopSupport.Core.Data
Imports AlteVel.DesktopSupport.Shell.Ui

Namespace Shell.Views
Public Class ucAttendancePolicyPanel

    ''' <summary>
    ''' Id of the policy on screen; 0 when no active policy was found, which the status line reports
    ''' as a new policy. It is passed unchanged to SavePolicy.
    ''' </summary>
    Private _policyId As Long
    ''' <summary>
    ''' Bound as the grid's DataSource, so cell edits land directly in this table, and OnSave hands
    ''' the same instance to SavePolicy.
    ''' </summary>
    Private _fracTable As DataTable
    Private _grantTable As DataTable
    ''' <summary>
    ''' True only while LoadFromDb runs; OnWeekChanged checks it to ignore selection changes made by
    ''' the load itself.
    ''' </summary>
    Private _loading As Boolean

    ''' <summary>
    ''' Pairs a stored work-week code with its display label; ToString returns the label, so the
    ''' combo shows the label while lookups and saving use Code.
    ''' </summary>
    Private NotInheritable Class WeekItem
        Public ReadOnly Code As String
        Public ReadOnly Label As String

        Public Sub New(code As String, label As String)
            Me.Code = code
            Me.Label = label
        End Sub

        Public Overrides Function ToString() As String
            Return Label
        End Function
    End Class

    ''' <summary>
    ''' Builds a five-row layout (title, header fields, two grids sharing the remaining height
    ''' 50/50, button strip), then loads data last so every control LoadFromDb touches already
    ''' exists.
    ''' </summary>
    Public Sub New()
        SuspendLayout()
        Dock = DockStyle.Fill
        BackColor = Color.White
        Font = New Font("맑은 고딕", 9.0!)
        AutoScroll = True

        _tips.IsBalloon = False
        _tips.AutoPopDelay = 20000
        _tips.InitialDelay = 400
        _tips.ReshowDelay = 200

        Dim root As New TableLayoutPanel With {
            .Dock = DockStyle.Fill,
            .ColumnCount = 1,
            .RowCount = 5,
            .Padding = New Padding(12)
        }
        root.RowStyles.Add(New RowStyle(SizeType.Absolute, 32))
        ' The 142 px row holds the four 32 px header rows (128 px) with a little slack.
        root.RowStyles.Add(New RowStyle(SizeType.Absolute, 142))
        root.RowStyles.Add(New RowStyle(SizeType.Percent, 50))
        root.RowStyles.Add(New RowStyle(SizeType.Percent, 50))
        root.RowStyles.Add(New RowStyle(SizeType.Absolute, 40))

        Dim lblTitle As New Label With {
            .Dock = DockStyle.Fill,
            .Text = "근태·연차 정책",
            .Font = New Font("맑은 고딕", 12.0!, FontStyle.Bold),
            .TextAlign = ContentAlignment.MiddleLeft
        }
        _tips.SetToolTip(lblTitle,
            "「연차 사용·달력」이 참조할 회사 규칙입니다. 로그인 계정(TBL_EMP)과는 별개입니다." & Environment.NewLine &
            "근무제·일수 환산·부여표를 저장하면 이후 신규 사용·부여 계산에 반영됩니다.")

        Dim headerGrid As New TableLayoutPanel With {
            .Dock = DockStyle.Fill,
            .ColumnCount = 5,
            .RowCount = 4
        }
        headerGrid.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 90))
        headerGrid.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 160))
        headerGrid.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 90))
        headerGrid.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 220))
        headerGrid.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
        headerGrid.RowStyles.Add(New RowStyle(SizeType.Absolute, 32))
        headerGrid.RowStyles.Add(New RowStyle(SizeType.Absolute, 32))
        headerGrid.RowStyles.Add(New RowStyle(SizeType.Absolute, 32))
        headerGrid.RowStyles.Add(New RowStyle(SizeType.Absolute, 32))

        _cboWeek.DropDownStyle = ComboBoxStyle.DropDownList
        _cboWeek.Dock = DockStyle.Fill
        ' Item order matters: SelectWeekCode falls back to index 1, which is the Days4_5 item
        ' here.
        _cboWeek.Items.AddRange(New Object() {
            New WeekItem("Days4", "주 4일"),
            New WeekItem("Days4_5", "주 4.5일"),
            New WeekItem("Days5", "주 5일"),
            New WeekItem("Custom", "사용자 설정")
        })
        ' This also fires when LoadFromDb sets SelectedIndex, which is why OnWeekChanged returns
        ' early while _loading is set.
        AddHandler _cboWeek.SelectedIndexChanged, AddressOf OnWeekChanged
        _tips.SetToolTip(_cboWeek,
            "주당 근무일 기준입니다. 시간 단위 연차의 일수 환산 기준이 됩니다." & Environment.NewLine &
            "주 4.5일: 고객 연차대장과 동일(1시간=0.125일)." & Environment.NewLine &
            "사용자 설정: 오른쪽 「주근무일수」를 직접 입력." & Environment.NewLine &
            "근무제 변경 시 아래 일수 환산표도 점검하세요.")

        _numDays.DecimalPlaces = 2
        _numDays.Increment = 0.5D
        ' Range 0.5 to 7 in steps of 0.5; assigning a value outside it raises
        ' ArgumentOutOfRangeException from NumericUpDown.
        _numDays.Minimum = 0.5D
        _numDays.Maximum = 7D
        _numDays.Dock = DockStyle.Left
        _numDays.Width = 80
        ' Starts disabled; UpdateDaysEnabled enables it only for the Custom preset.
        _numDays.Enabled = False
        _tips.SetToolTip(_numDays,
            "한 주를 몇 일로 볼지. 프리셋(4/4.5/5일)은 자동, 「사용자 설정」일 때만 수정.")

        _dtEff.Format = DateTimePickerFormat.Short
        _dtEff.Dock = DockStyle.Fill
        _tips.SetToolTip(_dtEff,
            "이 날짜부터 신규 사용·부여 계산에 반영. 이미 기록된 과거 사용분은 바꾸지 않습니다.")

        _dtWorkIn.Format = DateTimePickerFormat.Custom
        _dtWorkIn.CustomFormat = "HH:mm"
        _dtWorkIn.ShowUpDown = True
        _dtWorkIn.Dock = DockStyle.Left
        _dtWorkIn.Width = 90
        ' Placeholder until LoadFromDb sets it; only the time of day is ever read back, so the
        ' date part does not matter.
        _dtWorkIn.Value = Date.Today.AddHours(9)
        _tips.SetToolTip(_dtWorkIn,
            "회사 기본 출근 시각. 근태계 작성 시 시작 시간 기본값으로 사용합니다.")

        _dtWorkOut.Format = DateTimePickerFormat.Custom
        _dtWorkOut.CustomFormat = "HH:mm"
        _dtWorkOut.ShowUpDown = True
        _dtWorkOut.Dock = DockStyle.Left
        _dtWorkOut.Width = 90
        _dtWorkOut.Value = Date.Today.AddHours(18)
        _tips.SetToolTip(_dtWorkOut,
            "회사 기본 퇴근 시각. 근태계 작성 시 종료 시간 기본값으로 사용합니다. (동·하절기는 후행)")

        _dtLunchIn.Format = DateTimePickerFormat.Custom
        _dtLunchIn.CustomFormat = "HH:mm"
        _dtLunchIn.ShowUpDown = True
        _dtLunchIn.Dock = DockStyle.Left
        _dtLunchIn.Width = 90
        _dtLunchIn.Value = Date.Today.AddHours(12).AddMinutes(30)
        _tips.SetToolTip(_dtLunchIn,
            "점심(휴게) 시작. 시간 단위 연차 차감 시 이 시각부터는 근무시간에서 뺍니다.")

        _dtLunchOut.Format = DateTimePickerFormat.Custom
        _dtLunchOut.CustomFormat = "HH:mm"
        _dtLunchOut.ShowUpDown = True
        _dtLunchOut.Dock = DockStyle.Left
        _dtLunchOut.Width = 90
        _dtLunchOut.Value = Date.Today.AddHours(13).AddMinutes(30)
        _tips.SetToolTip(_dtLunchOut,
            "점심(휴게) 종료. 이 시각까지는 근무시간에서 제외합니다.")

        _txtNote.Dock = DockStyle.Fill
        _tips.SetToolTip(_txtNote,
            "관리자용 메모(고객명·변경 사유 등). 계산에는 사용하지 않습니다.")

        Dim lbWeek = SimpleLabel("근무제")
        Dim lbDays = SimpleLabel("주근무일수")
        Dim lbEff = SimpleLabel("적용시작일")
        Dim lbNote = SimpleLabel("비고")
        Dim lbWorkIn = SimpleLabel("기본출근")
        Dim lbWorkOut = SimpleLabel("기본퇴근")
        Dim lbLunchIn = SimpleLabel("점심시작")
        Dim lbLunchOut = SimpleLabel("점심종료")
        _tips.SetToolTip(lbWeek, "주당 근무일 프리셋")
        _tips.SetToolTip(lbDays, "한 주를 몇 일로 볼지")
        _tips.SetToolTip(lbEff, "정책 효력 시작일")
        _tips.SetToolTip(lbNote, "메모(계산 무관)")
        _tips.SetToolTip(lbWorkIn, "근태계 기본 시작 시각")
        _tips.SetToolTip(lbWorkOut, "근태계 기본 종료 시각")
        _tips.SetToolTip(lbLunchIn, "휴게 시작(차감 제외)")
        _tips.SetToolTip(lbLunchOut, "휴게 종료(차감 제외)")

        headerGrid.Controls.Add(lbWeek, 0, 0)
        headerGrid.Controls.Add(_cboWeek, 1, 0)
        headerGrid.Controls.Add(lbDays, 2, 0)
        headerGrid.Controls.Add(_numDays, 3, 0)
        headerGrid.Controls.Add(lbEff, 0, 1)
        headerGrid.Controls.Add(_dtEff, 1, 1)
        headerGrid.Controls.Add(lbNote, 2, 1)
        headerGrid.Controls.Add(_txtNote, 3, 1)
        headerGrid.Controls.Add(lbWorkIn, 0, 2)
        headerGrid.Controls.Add(_dtWorkIn, 1, 2)
        headerGrid.Controls.Add(lbWorkOut, 2, 2)
        headerGrid.Controls.Add(_dtWorkOut, 3, 2)
        headerGrid.Controls.Add(lbLunchIn, 0, 3)
        headerGrid.Controls.Add(_dtLunchIn, 1, 3)
        headerGrid.Controls.Add(lbLunchOut, 2, 3)
        headerGrid.Controls.Add(_dtLunchOut, 3, 3)

        SupportFlexGrid.ApplyEditableListDefaults(_gridFrac)
        SupportFlexGrid.ApplyEditableListDefaults(_gridGrant)
        _gridFrac.Dock = DockStyle.Fill
        _gridGrant.Dock = DockStyle.Fill

        _tips.SetToolTip(_gridFrac,
            "사용·달력에서 종류를 고를 때 잔여에서 빼는 일수입니다." & Environment.NewLine &
            "종류코드: 프로그램·엑셀 연동 키(예: H1)." & Environment.NewLine &
            "종류명: 화면에 보이는 이름." & Environment.NewLine &
            "일수환산: 소수 3자리까지(예: 3시간=0.375, 7시간=0.875)." & Environment.NewLine &
            "시드: 연차1 · 반차0.5 · 1~7시간 0.125~0.875 · 경조1." & Environment.NewLine &
            "사용여부 해제 시 선택 목록에서 숨김.")

        _tips.SetToolTip(_gridGrant,
            "근속 기간별 연간 부여 일수입니다." & Environment.NewLine &
            "근속시작년~종료년: 입사 후 N년차 구간(포함). 종료년 비우면 상한 없음." & Environment.NewLine &
            "부여일수: 그 구간에 주는 연차 일수." & Environment.NewLine &
            "시드 예: 1~2년 15일 … 21년 이상 25일." & Environment.NewLine &
            "개인별 부여는 「연차 부여」화면의 「정책 부여」에서 이 표를 읽습니다.")

        Dim gbFrac = WrapGrid("종류 → 일수 환산", _gridFrac)
        Dim gbGrant = WrapGrid("근속년차 → 부여일수", _gridGrant)
        _tips.SetToolTip(gbFrac, "마우스를 표 위에 올리면 컬럼·시드 설명이 나옵니다.")
        _tips.SetToolTip(gbGrant, "마우스를 표 위에 올리면 구간·부여 설명이 나옵니다.")

        Dim flow As New FlowLayoutPanel With {
            .Dock = DockStyle.Fill,
            .FlowDirection = FlowDirection.LeftToRight,
            .WrapContents = False
        }
        _btnReload.Text = "다시 불러오기"
        _btnReload.AutoSize = True
        _tips.SetToolTip(_btnReload, "저장하지 않은 편집을 버리고 DB 값을 다시 읽습니다.")
        ' Rebinds freshly loaded tables, so any unsaved grid or header edits are discarded.
        AddHandler _btnReload.Click, Sub() LoadFromDb()

        _btnSave.Text = "저장"
        _btnSave.AutoSize = True
        _tips.SetToolTip(_btnSave,
            "근무제·환산표·부여표를 DB에 저장합니다. (권한: attendance.policy 또는 core.admin)")
        AddHandler _btnSave.Click, AddressOf OnSave

        _lblStatus.AutoSize = True
        _lblStatus.Padding = New Padding(12, 8, 0, 0)

        flow.Controls.Add(_btnReload)
        flow.Controls.Add(_btnSave)
        flow.Controls.Add(_lblStatus)

        root.Controls.Add(lblTitle, 0, 0)
        root.Controls.Add(headerGrid, 0, 1)
        root.Controls.Add(gbFrac, 0, 2)
        root.Controls.Add(gbGrant, 0, 3)
        root.Controls.Add(flow, 0, 4)

        Controls.Add(root)
        ResumeLayout(False)

        ' Fills the panel immediately on creation; with no company session only the status text is
        ' set and the grids stay unbound.
        LoadFromDb()
    End Sub

    Private Shared Function SimpleLabel(text As String) As Label
        Return New Label With {
            .Dock = DockStyle.Fill,
            .Text = text,
            .TextAlign = ContentAlignment.MiddleLeft
        }
    End Function

    Private Shared Function WrapGrid(title As String, grid As C1.Win.C1FlexGrid.C1FlexGrid) As Control
        Dim gb As New GroupBox With {
            .Dock = DockStyle.Fill,
            .Text = title,
            .Padding = New Padding(8)
        }
        gb.Controls.Add(grid)
        Return gb
    End Function

    ''' <summary>
    ''' Fills the header and grids either from the active policy row plus its fraction and grant
    ''' tables, or from fixed defaults when no policy exists, then rebinds both grids and updates
    ''' the status line.
    ''' </summary>
    Public Sub LoadFromDb()
        _loading = True
        Try
            _lblStatus.Text = ""
            ' Returns before touching any control except the status label; Finally still clears
            ' _loading.
            If AppSession.CompanyId <= 0 Then
                _lblStatus.Text = "회사 세션이 없습니다. 다시 로그인하세요."
                Return
            End If

            Dim row As DataRow = AttendancePolicyQueries.LoadActivePolicy(AppSession.CompanyId)
            ' Defaults mirror the constructor: today as the effective date, the 4.5-day preset,
            ' 09:00 to 18:00 work, 12:30 to 13:30 lunch, and empty tables with the expected
            ' columns.
            If row Is Nothing Then
                _policyId = 0
                _dtEff.Value = Date.Today
                SelectWeekCode("Days4_5")
                _numDays.Value = 4.5D
                _txtNote.Text = ""
                SetWorkTimePickers(TimeSpan.FromHours(9), TimeSpan.FromHours(18))
                SetLunchTimePickers(New TimeSpan(12, 30, 0), New TimeSpan(13, 30, 0))
                _fracTable = EmptyFracTable()
                _grantTable = EmptyGrantTable()
            Else
                _policyId = Convert.ToInt64(row("Id"))
                _dtEff.Value = Convert.ToDateTime(row("적용시작일"))
                SelectWeekCode(Convert.ToString(row("근무제코드")))
                ' A stored value outside 0.5 to 7 makes this assignment throw; _loading is still
                ' reset by Finally.
                _numDays.Value = Convert.ToDecimal(row("주근무일수"), CultureInfo.InvariantCulture)
                _txtNote.Text = Convert.ToString(row("비고"))
                Dim wIn As TimeSpan
                Dim wOut As TimeSpan
                ' Work and lunch hours come from separate company-level queries through ByRef
                ' outputs, not from the policy row.
                AttendancePolicyQueries.GetDefaultWorkHours(AppSession.CompanyId, wIn, wOut)
                SetWorkTimePickers(wIn, wOut)
                Dim lIn As TimeSpan
                Dim lOut As TimeSpan
                AttendancePolicyQueries.GetDefaultLunchHours(AppSession.CompanyId, lIn, lOut)
                SetLunchTimePickers(lIn, lOut)
                _fracTable = AttendancePolicyQueries.LoadDayFractions(_policyId)
                _grantTable = AttendancePolicyQueries.LoadGrantBands(_policyId)
            End If

            ' Binding runs after both branches so the grids always show the tables chosen above,
            ' with any missing columns added.
            ApplyFracBinding()
            ApplyGrantBinding()
            ' Called directly because OnWeekChanged returned early during the load and did not
            ' update the enabled state.
            UpdateDaysEnabled()

            _lblStatus.Text = If(_policyId > 0, "정책 Id=" & _policyId.ToString(), "신규 정책(저장 시 생성)")
        Finally
            _loading = False
        End Try
    End Sub

    ''' <summary>
    ''' Checks permission, pushes pending grid edits into the tables, saves header and both tables
    ''' in one SavePolicy call, and reloads only on success.
    ''' </summary>
    Private Sub OnSave(sender As Object, e As EventArgs)
        If Not AppSession.HasPermission("attendance.policy") AndAlso
           Not AppSession.HasPermission("core.admin") Then
            MessageBox.Show("근태 정책 저장 권한이 없습니다.", "권한",
                MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        ' Commits a cell that is still open in an editor, so a value typed but not yet confirmed
        ' reaches the DataTable before saving.
        _gridFrac.FinishEditing()
        _gridGrant.FinishEditing()

        If _fracTable IsNot Nothing Then
            ' AcceptChanges marks every row Unchanged and removes rows marked Deleted, so the
            ' tables are passed holding only their current rows.
            _fracTable.AcceptChanges()
        End If
        If _grantTable IsNot Nothing Then
            _grantTable.AcceptChanges()
        End If

        Dim selectedWeek As WeekItem = TryCast(_cboWeek.SelectedItem, WeekItem)
        ' With nothing selected the code falls back to Days4_5, the same default LoadFromDb uses.
        Dim weekCode As String = If(selectedWeek Is Nothing, "Days4_5", selectedWeek.Code)
        Dim r As DbExecutionResult = AttendancePolicyQueries.SavePolicy(
            AppSession.CompanyId,
            _policyId,
            _dtEff.Value.Date,
            weekCode,
            _numDays.Value,
            _dtWorkIn.Value.TimeOfDay,
            _dtWorkOut.Value.TimeOfDay,
            _dtLunchIn.Value.TimeOfDay,
            _dtLunchOut.Value.TimeOfDay,
            _txtNote.Text,
            _fracTable,
            _grantTable)

        ' On failure no reload happens, so the user's edits stay on screen for another attempt.
        If Not r.Success Then
            MessageBox.Show("저장 실패: " & If(r.ErrorMessage, "알 수 없는 오류") &
                Environment.NewLine & "sql/attendance 가 적용됐는지 확인하세요.",
                "근태 정책", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        MessageBox.Show("저장되었습니다.", "근태 정책",
            MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Reloading shows the saved Id in the status line, which is new after a first save, and
        ' rebinds the tables.
        LoadFromDb()
    End Sub

    ''' <summary>
    ''' For a preset, replaces days-per-week with AttendancePolicyQueries.DefaultWorkDays for that
    ''' code; for Custom, keeps the current value so the user edits from it.
    ''' </summary>
    Private Sub OnWeekChanged(sender As Object, e As EventArgs)
        If _loading Then Return
        Dim item = TryCast(_cboWeek.SelectedItem, WeekItem)
        If item Is Nothing Then Return
        UpdateDaysEnabled()
        If Not String.Equals(item.Code, "Custom", StringComparison.OrdinalIgnoreCase) Then
            _numDays.Value = AttendancePolicyQueries.DefaultWorkDays(item.Code)
        End If
    End Sub

    ''' <summary>
    ''' Enables the days field only when the selected item's code equals Custom, ignoring case;
    ''' nothing selected leaves it disabled.
    ''' </summary>
    Private Sub UpdateDaysEnabled()
        Dim item = TryCast(_cboWeek.SelectedItem, WeekItem)
        _numDays.Enabled = item IsNot Nothing AndAlso
                           String.Equals(item.Code, "Custom", StringComparison.OrdinalIgnoreCase)
    End Sub

    ''' <summary>
    ''' Pickers need a full DateTime, so each TimeSpan is added to today's date, e.g. 9 hours
    ''' becomes today 09:00; OnSave reads back only TimeOfDay.
    ''' </summary>
    Private Sub SetWorkTimePickers(workIn As TimeSpan, workOut As TimeSpan)
        Dim d = Date.Today
        _dtWorkIn.Value = d.Add(workIn)
        _dtWorkOut.Value = d.Add(workOut)
    End Sub

    Private Sub SetLunchTimePickers(lunchIn As TimeSpan, lunchOut As TimeSpan)
        Dim d = Date.Today
        _dtLunchIn.Value = d.Add(lunchIn)
        _dtLunchOut.Value = d.Add(lunchOut)
    End Sub

    ''' <summary>
    ''' Matches codes ignoring case, so "days5" selects the Days5 item; a null or unknown code falls
    ''' through to index 1, the 4.5-day preset.
    ''' </summary>
    Private Sub SelectWeekCode(code As String)
        For i As Integer = 0 To _cboWeek.Items.Count - 1
            Dim item = TryCast(_cboWeek.Items(i), WeekItem)
            If item IsNot Nothing AndAlso
               String.Equals(item.Code, code, StringComparison.OrdinalIgnoreCase) Then
                _cboWeek.SelectedIndex = i
                Return
            End If
        Next
        _cboWeek.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Replaces a null table with an empty one and adds missing columns before binding, then hides
    ''' the Id column and shows fractions with three decimals, e.g. 0.375 or 1.000.
    ''' </summary>
    Private Sub ApplyFracBinding()
        If _fracTable Is Nothing Then _fracTable = EmptyFracTable()
        EnsureFracColumns(_fracTable)
        _gridFrac.DataSource = _fracTable
        SupportFlexGrid.HideIdColumn(_gridFrac)
        If _gridFrac.Cols.Contains("일수환산") Then _gridFrac.Cols("일수환산").Format = "0.000"
    End Sub

    ''' <summary>
    ''' Same steps as ApplyFracBinding for the grant bands; 15 granted days display as 15.000.
    ''' </summary>
    Private Sub ApplyGrantBinding()
        If _grantTable Is Nothing Then _grantTable = EmptyGrantTable()
        EnsureGrantColumns(_grantTable)
        _gridGrant.DataSource = _grantTable
        SupportFlexGrid.HideIdColumn(_gridGrant)
        If _gridGrant.Cols.Contains("부여일수") Then _gridGrant.Cols("부여일수").Format = "0.000"
    End Sub

    Private Shared Function EmptyFracTable() As DataTable
        Dim t As New DataTable()
        EnsureFracColumns(t)
        Return t
    End Function

    Private Shared Function EmptyGrantTable() As DataTable
        Dim t As New DataTable()
        EnsureGrantColumns(t)
        Return t
    End Function

    ''' <summary>
    ''' Adds only the columns that are missing, so it is safe to run on an empty table and on one
    ''' filled from the database.
    ''' </summary>
    Private Shared Sub EnsureFracColumns(t As DataTable)
        If Not t.Columns.Contains("Id") Then t.Columns.Add("Id", GetType(Long))
        If Not t.Columns.Contains("종류코드") Then t.Columns.Add("종류코드", GetType(String))
        If Not t.Columns.Contains("종류명") Then t.Columns.Add("종류명", GetType(String))
        If Not t.Columns.Contains("일수환산") Then t.Columns.Add("일수환산", GetType(Decimal))
        If Not t.Columns.Contains("정렬순서") Then t.Columns.Add("정렬순서", GetType(Integer))
        If Not t.Columns.Contains("사용여부") Then t.Columns.Add("사용여부", GetType(Boolean))
    End Sub

    ''' <summary>
    ''' The end-year column must accept nulls, since an empty end year means no upper limit.
    ''' </summary>
    Private Shared Sub EnsureGrantColumns(t As DataTable)
        If Not t.Columns.Contains("Id") Then t.Columns.Add("Id", GetType(Long))
        If Not t.Columns.Contains("근속시작년") Then t.Columns.Add("근속시작년", GetType(Integer))
        If Not t.Columns.Contains("근속종료년") Then
            Dim colEnd As DataColumn = t.Columns.Add("근속종료년", GetType(Integer))
            colEnd.AllowDBNull = True
        Else
            ' Forced even on an existing column, so a table filled from the database still accepts
            ' an empty end year.
            t.Columns("근속종료년").AllowDBNull = True
        End If
        If Not t.Columns.Contains("부여일수") Then t.Columns.Add("부여일수", GetType(Decimal))
        If Not t.Columns.Contains("정렬순서") Then t.Columns.Add("정렬순서", GetType(Integer))
    End Sub

End Class
End Namespace
