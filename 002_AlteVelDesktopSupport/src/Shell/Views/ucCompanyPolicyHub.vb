' Builds a two-pane company policy hub: the left grid lists policy panels picked from a fixed
' catalog, and the right pane shows either the attendance policy editor or a text description of
' the selected panel. ReloadPanels filters the catalog by module on/off state and developer
' permission. It then binds a DataTable whose Id column is the index into _panels, selects the
' first data row and calls LoadSelectedPanel. Grid row changes reach LoadSelectedPanel through
' OnGridAfterRowColChange, and GetSelectedEntry maps the row's Id back to an entry.
' ShowAttendancePanel and ShowLabel toggle visibility so only one detail control is visible at a
' time, while _loading mutes the grid event during rebinding.
Imports System.Data
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid
Imports AlteVel.DesktopSupport.Core.Data
Imports AlteVel.DesktopSupport.Shell.Menu
Imports AlteVel.DesktopSupport.Shell.Ui

Namespace Shell.Views

    ''' <summary>회사환경설정 (2 코어) — 개발자는 예정 패널까지 보이고, 그 외 사용자는 on+구현만 표시한다.</summary>
    Public Class ucCompanyPolicyHub
        Inherits UserControl

        ''' <summary>
        ''' The left side holds the panel list and the right side the detail host; Panel1 is fixed,
        ''' so resizing the hub widens only the detail pane.
        ''' </summary>
        Private ReadOnly _split As New SplitContainer
        Private ReadOnly _grid As New C1FlexGrid
        Private ReadOnly _detailHost As New Panel
        Private ReadOnly _lblDetail As New Label
        ''' <summary>
        ''' Created lazily on the first attendance selection and then reused; it stays Nothing until
        ''' then, which ShowLabel checks for.
        ''' </summary>
        Private _attendancePanel As ucAttendancePolicyPanel
        ''' <summary>
        ''' The filtered catalog in grid order; a grid row's Id value is the index into this list.
        ''' </summary>
        Private _panels As List(Of PolicyPanelEntry)
        ''' <summary>
        ''' True while ReloadPanels rebinds the grid, so row-change events raised by the rebinding
        ''' do not load a panel from a half-built list.
        ''' </summary>
        Private _loading As Boolean

        ''' <summary>
        ''' An immutable catalog row. An empty ModuleId skips the module check in ReloadPanels, and
        ''' IsImplemented decides both visibility for non-developers and whether the attendance
        ''' editor opens.
        ''' </summary>
        Private NotInheritable Class PolicyPanelEntry
            Public ReadOnly ModuleId As String
            Public ReadOnly Title As String
            Public ReadOnly Detail As String
            Public ReadOnly IsImplemented As Boolean

            Public Sub New(moduleIdValue As String, titleValue As String, detailValue As String, isImplementedValue As Boolean)
                Me.ModuleId = moduleIdValue
                Me.Title = titleValue
                Me.Detail = detailValue
                Me.IsImplemented = isImplementedValue
            End Sub
        End Class

        Public Sub New()
            SuspendLayout()
            Dock = DockStyle.Fill
            BackColor = Color.White

            _split.Dock = DockStyle.Fill
            _split.Orientation = Orientation.Vertical
            _split.SplitterDistance = 220
            _split.Panel1MinSize = 160
            _split.FixedPanel = FixedPanel.Panel1
            SupportMasterSplit.StyleVertical(_split)

            _grid.Dock = DockStyle.Fill
            SupportFlexGrid.ApplyListDefaults(_grid)
            AddHandler _grid.AfterRowColChange, AddressOf OnGridAfterRowColChange

            _detailHost.Dock = DockStyle.Fill
            _lblDetail.Dock = DockStyle.Fill
            _lblDetail.Font = New Font("맑은 고딕", 10.0F)
            _lblDetail.Padding = New Padding(16)
            _lblDetail.TextAlign = ContentAlignment.TopLeft
            _detailHost.Controls.Add(_lblDetail)

            _split.Panel1.Controls.Add(_grid)
            _split.Panel2.Controls.Add(_detailHost)
            Controls.Add(_split)

            ResumeLayout(False)
            ' Fills the grid during construction, so the hub is usable without a further call.
            ReloadPanels()
        End Sub

        ''' <summary>
        ''' Rebuilds the list from scratch on each call, so module or permission changes take effect
        ''' whenever it is invoked again.
        ''' </summary>
        Public Sub ReloadPanels()
            _loading = True
            Try
                _panels = New List(Of PolicyPanelEntry)()
                ' Holders of "core.dev" also see unimplemented (stub) entries.
                Dim devView = AppSession.HasPermission("core.dev")
                For Each cat In GetPanelCatalog()
                    ' A switched-off module hides its entry even for developers; for example, with
                    ' "holiday" off, that stub is skipped regardless of devView.
                    If cat.ModuleId.Length > 0 AndAlso Not AppSession.IsModuleOn(cat.ModuleId) Then Continue For
                    If Not cat.IsImplemented AndAlso Not devView Then Continue For
                    _panels.Add(cat)
                Next

                ' Id stores the list index rather than the ModuleId, so GetSelectedEntry can index
                ' _panels directly; for example, a non-developer with attendance on gets the
                ' single row Id 0 → attendance.
                Dim dt As New DataTable()
                dt.Columns.Add("Id", GetType(Integer))
                dt.Columns.Add("패널", GetType(String))
                For i As Integer = 0 To _panels.Count - 1
                    dt.Rows.Add(i, _panels(i).Title)
                Next
                _grid.DataSource = dt
                ' The Id column stays in the data for lookup after being hidden from view.
                SupportFlexGrid.HideIdColumn(_grid)
                If _grid.Cols.Contains("패널") Then
                    _grid.Cols("패널").Caption = "정책 패널"
                    _grid.Cols("패널").Width = 180
                End If
            Finally
                _loading = False
            End Try

            ' With no visible entries, the label shows a hint to turn modules on, and no row is
            ' selected.
            If _panels.Count = 0 Then
                ShowLabel("표시할 정책 패널이 없습니다." & Environment.NewLine & "Supp모듈설정에서 모듈을 켜 주세요.")
                Return
            End If

            ' Rows.Fixed is the first data row after the header. The direct LoadSelectedPanel call
            ' refreshes the pane even when the row did not change, in which case the event handler
            ' returns early.
            _grid.Row = _grid.Rows.Fixed
            LoadSelectedPanel()
        End Sub

        ''' <summary>
        ''' Catalog order sets grid order. Only the attendance entry is implemented, so a
        ''' non-developer sees at most that one entry.
        ''' </summary>
        Private Shared Function GetPanelCatalog() As IReadOnlyList(Of PolicyPanelEntry)
            Return New List(Of PolicyPanelEntry) From {
                New PolicyPanelEntry("core", "공통 (stub)", "회사·조직 기본값, 전역 공통코드 기본.", False),
                New PolicyPanelEntry("attendance", "근태·연차", "근무제·일수 환산·부여표.", True),
                New PolicyPanelEntry("holiday", "공휴일·캘린더 (stub)", "법정/회사 휴일·대체휴일 정책.", False),
                New PolicyPanelEntry("leave", "휴가·잔여 (stub)", "이월·촉진·잔여 산정 규칙(근태와 분리 시).", False),
                New PolicyPanelEntry("hr", "인사 (stub)", "입퇴사·발령·인사카드 운영 기준.", False),
                New PolicyPanelEntry("eval", "평가 (stub)", "고과 등급·평가 기준.", False),
                New PolicyPanelEntry("labor", "노무 (stub)", "근로계약·보험·서류 보존 기준.", False),
                New PolicyPanelEntry("welfare", "복리후생 (stub)", "경조비·식대 등 복리 규칙.", False),
                New PolicyPanelEntry("ga", "총무 (stub)", "비품·차량 등 총무 운영 기준.", False),
                New PolicyPanelEntry("recruit", "채용 (stub)", "채용 단계·합격→입사 연계 규칙.", False),
                New PolicyPanelEntry("learning", "교육 (stub)", "의무교육·자격 이수 기준.", False),
                New PolicyPanelEntry("cert", "증명 (stub)", "재직·경력 증명 발급 규칙.", False),
                New PolicyPanelEntry("selfsvc", "셀프서비스 (stub)", "직원 포털 노출·신청 범위.", False),
                New PolicyPanelEntry("payroll.link", "급여 연계 (stub)", "확정 근태·인사 → export/요약 규칙(급여 엔진 비목표).", False)
            }
        End Function

        Private Sub OnGridAfterRowColChange(sender As Object, e As RangeEventArgs)
            ' Only a change of row counts; moving between columns in the same row does not reload
            ' the attendance editor from the database.
            If _loading OrElse e.NewRange.TopRow = e.OldRange.TopRow Then Return
            LoadSelectedPanel()
        End Sub

        ''' <summary>
        ''' Attendance is the only entry with a real editor; every other entry falls through to a
        ''' text description built from its fields plus the data source display.
        ''' </summary>
        Private Sub LoadSelectedPanel()
            Dim entry = GetSelectedEntry()
            If entry Is Nothing Then
                ShowLabel("")
                Return
            End If

            ' The module id is compared case-insensitively, and the entry must also be marked
            ' implemented.
            If entry.IsImplemented AndAlso String.Equals(entry.ModuleId, "attendance", StringComparison.OrdinalIgnoreCase) Then
                ShowAttendancePanel()
                Return
            End If

            ' Stubs get extra explanatory lines, while implemented entries add an empty string.
            Dim stubNote As String = If(entry.IsImplemented, "",
                                        Environment.NewLine & Environment.NewLine &
                                        "「(stub)」 — 구현 후 제목에서 stub 글자만 제거하면 됩니다." & Environment.NewLine &
                                        "납품 시 해당 모듈을 off 하면 이 패널도 숨겨집니다." & Environment.NewLine &
                                        "stub 목록은 core.dev(개발자)에게만 보입니다.")
            ShowLabel(entry.Title & Environment.NewLine & Environment.NewLine &
                      entry.Detail & stubNote & Environment.NewLine & Environment.NewLine &
                      "모듈Id: " & entry.ModuleId & Environment.NewLine &
                      "DB: " & DatabaseConfig.GetDataSourceDisplay() & " (ERP 레지스트리)")
        End Sub

        ''' <summary>
        ''' Returns Nothing for any inconsistent state: an empty list, the header or no row selected
        ''' (Row below Rows.Fixed), a missing Id column, a null cell, or an Id outside the current
        ''' list.
        ''' </summary>
        Private Function GetSelectedEntry() As PolicyPanelEntry
            If _panels Is Nothing OrElse _panels.Count = 0 Then Return Nothing
            If _grid.Row < _grid.Rows.Fixed Then Return Nothing
            If Not _grid.Cols.Contains("Id") Then Return Nothing
            Dim idObj = _grid(_grid.Row, "Id")
            If idObj Is Nothing OrElse IsDBNull(idObj) Then Return Nothing
            Dim idx As Integer = Convert.ToInt32(idObj)
            If idx < 0 OrElse idx >= _panels.Count Then Return Nothing
            Return _panels(idx)
        End Function

        ''' <summary>
        ''' Hides the label, creates the editor only once, and reloads it from the database each
        ''' time it is shown, so it reflects the current stored values.
        ''' </summary>
        Private Sub ShowAttendancePanel()
            _lblDetail.Visible = False
            If _attendancePanel Is Nothing Then
                _attendancePanel = New ucAttendancePolicyPanel()
                _attendancePanel.Dock = DockStyle.Fill
                _detailHost.Controls.Add(_attendancePanel)
            End If
            _attendancePanel.Visible = True
            ' Both detail controls are docked Fill in the same host, so z-order decides which one
            ' is drawn on top.
            _attendancePanel.BringToFront()
            _attendancePanel.LoadFromDb()
        End Sub

        ''' <summary>
        ''' The counterpart of ShowAttendancePanel; the editor is hidden only if it was ever
        ''' created.
        ''' </summary>
        Private Sub ShowLabel(text As String)
            If _attendancePanel IsNot Nothing Then
                _attendancePanel.Visible = False
            End If
            _lblDetail.Visible = True
            _lblDetail.Text = text
            _lblDetail.BringToFront()
        End Sub

    End Class

End Namespace
