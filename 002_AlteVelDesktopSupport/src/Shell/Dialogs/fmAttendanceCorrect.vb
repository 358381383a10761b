' Loads one attendance request for the company and fills the type, start/end and reason controls
' from it. Requests that are missing or whose 상태 is not "Confirmed" are rejected. Changing the
' type or either date recomputes a duration hint from the selected type's 일수환산 fraction. Saving
' checks for a type and a correction reason, asks for confirmation, and passes the inputs to
' AttendanceRequestQueries.CorrectConfirmedRequest. _loading suppresses recalculation while
' controls are being filled, and _closeOnLoad carries a rejection from the constructor to the Load
' event.
Imports System.Globalization
Imports AlteVel.DesktopSupport.Attendance
Imports AlteVel.DesktopSupport.Core.Data

Namespace Shell.Dialogs
''' <summary>
''' 기존 사용 원장을 덮어쓰기 정정하고 정정로그에 남긴다(확정 건).
''' </summary>
Public Class fmAttendanceCorrect
    Private ReadOnly _companyId As Long
    Private ReadOnly _actorEmployeeId As Long
    Private ReadOnly _requestId As Long

    Private _types As DataTable
    Private _loading As Boolean
    ''' <summary>
    ''' Set only by LoadRequest when the request is missing or not confirmed.
    ''' </summary>
    Private _closeOnLoad As Boolean

    Public Sub New(companyId As Long, actorEmployeeId As Long, requestId As Long)
        _companyId = companyId
        _actorEmployeeId = actorEmployeeId
        _requestId = requestId
        InitializeComponent()
        WireEvents()
        ' Handlers are already attached at this point, so LoadRequest must set _loading before
        ' touching any control that raises events.
        LoadRequest()
    End Sub

    Private Sub WireEvents()
        AddHandler _cboType.SelectedIndexChanged, AddressOf OnInputChanged
        AddHandler _dtStart.ValueChanged, AddressOf OnInputChanged
        AddHandler _dtEnd.ValueChanged, AddressOf OnInputChanged
        AddHandler _btnSave.Click, AddressOf OnSave
        AddHandler Load, AddressOf OnFormLoad
    End Sub

    Private Sub OnFormLoad(sender As Object, e As EventArgs)
        ' LoadRequest runs inside the constructor, before the form is shown, so a rejection closes
        ' the form here; the Cancel result it set is kept.
        If Not _closeOnLoad Then Return
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub LoadRequest()
        Dim row As DataRow = AttendanceRequestQueries.LoadById(_companyId, _requestId)
        If row Is Nothing Then
            MessageBox.Show("신청을 찾을 수 없습니다.", "근태계 정정", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            DialogResult = DialogResult.Cancel
            _closeOnLoad = True
            Return
        End If

        If Not String.Equals(Convert.ToString(row("상태")), "Confirmed", StringComparison.OrdinalIgnoreCase) Then
            MessageBox.Show("결재완료 건만 정정할 수 있습니다.", "근태계 정정", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            DialogResult = DialogResult.Cancel
            _closeOnLoad = True
            Return
        End If

        lblHead.Text = Convert.ToString(row("이름스냅")) & " / " & Convert.ToString(row("조직명소냅")) & " · 근태계 정정"

        _types = AttendanceRequestQueries.LoadFormTypeChoices(_companyId)

        ' Setting DataSource, SelectedIndex and the date values all raise wired events; the flag
        ' stops each of them from calling RefreshDuration on half-filled inputs, and Finally
        ' clears it even if a conversion throws.
        _loading = True
        Try
            _cboType.DisplayMember = "종류명"
            _cboType.ValueMember = "종류코드"
            _cboType.DataSource = _types

            Dim origCode As String = Convert.ToString(row("종류코드"))
            Dim matched As Boolean = False
            If _types IsNot Nothing Then
                For i As Integer = 0 To _types.Rows.Count - 1
                    ' Codes are compared case-insensitively and the first match wins; with no
                    ' match, the next line falls back to the first type, so an unknown original
                    ' code shows the first entry.
                    If String.Equals(Convert.ToString(_types.Rows(i)("종류코드")), origCode, StringComparison.OrdinalIgnoreCase) Then
                        _cboType.SelectedIndex = i
                        matched = True
                        Exit For
                    End If
                Next
            End If
            If Not matched AndAlso _cboType.Items.Count > 0 Then _cboType.SelectedIndex = 0

            _dtStart.Value = Convert.ToDateTime(row("시작일시"))
            _dtEnd.Value = Convert.ToDateTime(row("종료일시"))
            _txtSlipReason.Text = Convert.ToString(row("사유"))
            _txtCorrectReason.Text = ""
            _txtNote.Text = ""
        Finally
            _loading = False
        End Try

        ' The duration hint is computed once, after every field is in place.
        RefreshDuration()
    End Sub

    Private Sub OnInputChanged(sender As Object, e As EventArgs)
        If _loading Then Return
        RefreshDuration()
    End Sub

    ''' <summary>
    ''' Returns 0 when nothing is selected, the column is absent or the value is DBNull; a row
    ''' holding 0.5 yields 0.5D, and string values are parsed with invariant culture.
    ''' </summary>
    Private Function CurrentTypeFraction() As Decimal
        If _cboType.SelectedIndex < 0 OrElse _types Is Nothing Then Return 0D
        Dim drv As DataRowView = TryCast(_cboType.SelectedItem, DataRowView)
        If drv Is Nothing Then Return 0D
        If drv.Row.Table.Columns.Contains("일수환산") AndAlso drv("일수환산") IsNot DBNull.Value Then
            Return Convert.ToDecimal(drv("일수환산"), CultureInfo.InvariantCulture)
        End If
        Return 0D
    End Function

    Private Sub RefreshDuration()
        ' SelectedValue is Nothing when nothing is selected, so the code becomes an empty string.
        Dim code As String = (If(_cboType.SelectedValue, "")).ToString()
        Dim typeName As String = If(_cboType.Text, "")
        Dim fraction As Decimal = CurrentTypeFraction()
        _txtDuration.Text = AttendanceDayExpand.FormatDurationHint(
            code, fraction, _dtStart.Value, _dtEnd.Value, typeName,
            Nothing, Nothing, Nothing, Nothing)
    End Sub

    Private Sub OnSave(sender As Object, e As EventArgs)
        If _cboType.SelectedIndex < 0 Then
            MessageBox.Show("종류를 선택하세요.", "근태계 정정", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        If String.IsNullOrWhiteSpace(_txtCorrectReason.Text) Then
            MessageBox.Show("정정사유를 입력하세요.", "근태계 정정", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        Dim typeCode As String = Convert.ToString(_cboType.SelectedValue)
        Dim typeName As String = _cboType.Text

        ' Nothing here compares against the original values, so an unchanged save still re-posts
        ' the ledger, as the prompt warns.
        Dim dr As DialogResult = MessageBox.Show(
            "종류: " & typeName & Environment.NewLine &
            "기간: " & _dtStart.Value.ToString("yyyy-MM-dd HH:mm") & " ~ " &
            _dtEnd.Value.ToString("yyyy-MM-dd HH:mm") & Environment.NewLine &
            "정정할까요? 사용 원장을 덮어쓰고 정정로그에 남습니다." & Environment.NewLine &
            "(종류·일시가 같아도 원장 재기장이 됩니다.)",
            "근태계 정정", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If dr <> DialogResult.Yes Then Return

        ' The fraction is read again from the current selection, so it matches the type being
        ' saved.
        Dim result As DbExecutionResult =
            AttendanceRequestQueries.CorrectConfirmedRequest(
                _companyId, _actorEmployeeId, _requestId, typeCode, typeName,
                CurrentTypeFraction(), _dtStart.Value, _dtEnd.Value,
                _txtSlipReason.Text, _txtCorrectReason.Text, _txtNote.Text)
        ' On failure the dialog stays open with its inputs so the user can adjust and retry.
        If Not result.Success Then
            MessageBox.Show(result.ErrorMessage, "근태계 정정", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        MessageBox.Show("정정되었습니다.", "근태계 정정", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DialogResult = DialogResult.OK
        Close()
    End Sub

End Class
End Namespace
