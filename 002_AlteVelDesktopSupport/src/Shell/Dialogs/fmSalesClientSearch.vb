' Lets the user look up a sales client by part of its code or name and hand the chosen code and
' name back to the caller. RunSearch sends the trimmed key to ErpSalesClientQueries.Search. It
' copies the result into a fixed eight-column table and binds that table to the grid through
' BindResultGrid. Double-click, Enter on the grid and the Select button all lead to
' AcceptCurrentRow. That method stores the row's code and name and closes the dialog with OK. A
' non-blank initial key runs the search as soon as the dialog is shown, and a single hit is
' accepted automatically, so the dialog can close without the user picking anything.
Imports System.Globalization
Imports C1.Win.C1FlexGrid
Imports AlteVel.DesktopSupport.Core
Imports AlteVel.DesktopSupport.Shell.Ui

Namespace Shell.Dialogs
Public Class fmSalesClientSearch

    ''' <summary>
    ''' Holds the trimmed initial key, or an empty string when none was passed; OnDialogShown uses
    ''' it to decide whether to search at once.
    ''' </summary>
    Private _autoSearchKey As String

    ''' <summary>
    ''' Both selected values stay empty unless AcceptCurrentRow accepts a row, so they are
    ''' meaningful only when the dialog returns OK.
    ''' </summary>
    Private _selectedCode As String = ""
    Private _selectedName As String = ""

    Public ReadOnly Property SelectedCode As String
        Get
            Return _selectedCode
        End Get
    End Property

    Public ReadOnly Property SelectedName As String
        Get
            Return _selectedName
        End Get
    End Property

    Public Sub New(Optional initialKey As String = Nothing)
        ' A Nothing key is treated as an empty string before trimming, so the field is never
        ' Nothing.
        _autoSearchKey = (If(initialKey, "")).Trim()

        Text = "매출처 검색"
        Font = New Font("맑은 고딕", 9.0F)
        StartPosition = FormStartPosition.CenterParent
        FormBorderStyle = FormBorderStyle.Sizable
        MinimizeBox = False
        MaximizeBox = True
        ShowInTaskbar = False
        Size = New Size(780, 480)
        MinimumSize = New Size(560, 360)
        KeyPreview = True

        Dim root As New TableLayoutPanel() With {
            .Dock = DockStyle.Fill,
            .ColumnCount = 1,
            .RowCount = 3,
            .Padding = New Padding(10)
        }
        root.RowStyles.Add(New RowStyle(SizeType.Absolute, 36.0F))
        root.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0F))
        root.RowStyles.Add(New RowStyle(SizeType.Absolute, 40.0F))

        Dim searchBar As New TableLayoutPanel() With {
            .Dock = DockStyle.Fill,
            .ColumnCount = 3,
            .RowCount = 1
        }
        searchBar.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 70.0F))
        searchBar.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0F))
        searchBar.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 88.0F))

        Dim lblKey As New Label() With {.Dock = DockStyle.Fill, .Text = "검색어", .TextAlign = ContentAlignment.MiddleLeft}
        _txtKey.Dock = DockStyle.Fill
        _txtKey.MaxLength = 100
        ' The search box starts with the same trimmed key that an automatic search will use.
        _txtKey.Text = _autoSearchKey
        _btnFind.Text = "검색"
        _btnFind.Dock = DockStyle.Fill
        AddHandler _btnFind.Click, AddressOf OnFind
        AddHandler _txtKey.KeyDown, AddressOf OnKeyKeyDown

        searchBar.Controls.Add(lblKey, 0, 0)
        searchBar.Controls.Add(_txtKey, 1, 0)
        searchBar.Controls.Add(_btnFind, 2, 0)

        _grid.Dock = DockStyle.Fill
        SupportFlexGrid.ApplyListDefaults(_grid)
        ' An empty result table is bound up front so the grid already has its columns and widths
        ' before any search runs.
        BindEmptyGrid()
        AddHandler _grid.DoubleClick, AddressOf OnSelect
        AddHandler _grid.KeyDown, AddressOf OnGridKeyDown

        Dim buttonBar As New TableLayoutPanel() With {
            .Dock = DockStyle.Fill,
            .ColumnCount = 3,
            .RowCount = 1
        }
        buttonBar.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0F))
        buttonBar.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 88.0F))
        buttonBar.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 88.0F))

        _lblStatus.Dock = DockStyle.Fill
        _lblStatus.ForeColor = Color.DimGray
        _lblStatus.TextAlign = ContentAlignment.MiddleLeft
        _btnSelect.Text = "선택"
        _btnSelect.Dock = DockStyle.Fill
        _btnCancel.Text = "취소"
        _btnCancel.Dock = DockStyle.Fill
        _btnCancel.DialogResult = DialogResult.Cancel
        AddHandler _btnSelect.Click, AddressOf OnSelect
        buttonBar.Controls.Add(_lblStatus, 0, 0)
        buttonBar.Controls.Add(_btnSelect, 1, 0)
        buttonBar.Controls.Add(_btnCancel, 2, 0)

        root.Controls.Add(searchBar, 0, 0)
        root.Controls.Add(_grid, 0, 1)
        root.Controls.Add(buttonBar, 0, 2)

        Controls.Add(root)
        CancelButton = _btnCancel
        ' Enter on the form presses Find rather than Select, so selecting from the grid relies on
        ' the grid's own Enter handler and on double-click.
        AcceptButton = _btnFind

        AddHandler Shown, AddressOf OnDialogShown
        AddHandler KeyDown, AddressOf OnFormKeyDown
    End Sub

    Private Sub OnDialogShown(sender As Object, e As EventArgs)
        ' With an initial key the search replaces the empty grid; otherwise the empty grid is
        ' rebound, the prompt status is reset and the key box gets focus.
        If Not String.IsNullOrWhiteSpace(_autoSearchKey) Then
            RunSearch(_autoSearchKey)
            Return
        End If

        BindEmptyGrid()
        _txtKey.Focus()
    End Sub

    Private Sub BindEmptyGrid()
        Dim bind As DataTable = CreateResultTable()
        BindResultGrid(bind)
        _lblStatus.Text = "검색어를 입력하세요"
    End Sub

    ''' <summary>
    ''' These column names are also looked up by RunSearch in the query result, by BindResultGrid
    ''' for widths and by AcceptCurrentRow for the returned values, so renaming one means changing
    ''' all of those places.
    ''' </summary>
    Private Shared Function CreateResultTable() As DataTable
        Dim table As New DataTable()
        table.Columns.Add("업체코드", GetType(String))
        table.Columns.Add("업체명", GetType(String))
        table.Columns.Add("담당", GetType(String))
        table.Columns.Add("대표자", GetType(String))
        table.Columns.Add("전화", GetType(String))
        table.Columns.Add("사업자번호", GetType(String))
        table.Columns.Add("거래여부", GetType(String))
        table.Columns.Add("출고정지", GetType(String))
        Return table
    End Function

    Private Sub BindResultGrid(bind As DataTable)
        _grid.DataSource = bind

        ' Only the first five columns get explicit widths; the remaining three keep the grid's
        ' defaults.
        If _grid.Cols.Contains("업체코드") Then
            _grid.Cols("업체코드").Width = 90
        End If
        If _grid.Cols.Contains("업체명") Then
            _grid.Cols("업체명").Width = 160
        End If
        If _grid.Cols.Contains("담당") Then
            _grid.Cols("담당").Width = 60
        End If
        If _grid.Cols.Contains("대표자") Then
            _grid.Cols("대표자").Width = 70
        End If
        If _grid.Cols.Contains("전화") Then
            _grid.Cols("전화").Width = 100
        End If
        If bind Is Nothing OrElse bind.Rows.Count = 0 Then
            ' With no data rows, Row is set to -1 so no row is current, and AcceptCurrentRow then
            ' does nothing.
            _grid.Row = -1
        End If
    End Sub

    Private Sub OnFormKeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            DialogResult = DialogResult.Cancel
            Close()
        End If
    End Sub

    Private Sub OnKeyKeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key keeps Enter from being processed further by the text box after
            ' the search has run.
            e.SuppressKeyPress = True
            OnFind(sender, EventArgs.Empty)
        End If
    End Sub

    Private Sub OnGridKeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            ' Enter on the grid accepts the current row, the same as a double-click.
            OnSelect(sender, EventArgs.Empty)
        End If
    End Sub

    Private Sub OnFind(sender As Object, e As EventArgs)
        RunSearch(_txtKey.Text)
    End Sub

    Private Sub RunSearch(rawKey As String)
        Dim key As String = (If(rawKey, "")).Trim()
        ' A blank key never reaches the query; the user is warned and focus returns to the key
        ' box.
        If key.Length = 0 Then
            MessageBox.Show("검색할 업체코드 또는 업체명의 일부를 입력하세요.",
                            "검색", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            _txtKey.Focus()
            Return
        End If

        ' The returned table must expose all eight column names, because each row is read by name.
        Dim raw As DataTable = ErpSalesClientQueries.Search(key)
        Dim bind As DataTable = CreateResultTable()
        If raw IsNot Nothing Then
            For Each row As DataRow In raw.Rows
                ' Convert.ToString turns DBNull cells into empty strings, so the bound table holds
                ' no nulls.
                bind.Rows.Add(
                    Convert.ToString(row("업체코드")),
                    Convert.ToString(row("업체명")),
                    Convert.ToString(row("담당")),
                    Convert.ToString(row("대표자")),
                    Convert.ToString(row("전화")),
                    Convert.ToString(row("사업자번호")),
                    Convert.ToString(row("거래여부")),
                    Convert.ToString(row("출고정지")))
            Next
        End If

        BindResultGrid(bind)
        Dim hitCount As Integer = bind.Rows.Count
        ' The status shows the hit count formatted with the invariant culture, for example three
        ' rows give "3건".
        _lblStatus.Text = hitCount.ToString(CultureInfo.InvariantCulture) & "건"

        ' With zero hits the grid shows the empty table, a message is shown and focus returns to
        ' the key box.
        If hitCount = 0 Then
            MessageBox.Show("미등록 업체입니다.", "검색",
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            _txtKey.Focus()
            Return
        End If

        ' A single hit is selected and accepted immediately, closing the dialog with OK.
        If hitCount = 1 Then
            ' Rows.Fixed is the number of header rows, so it is the index of the first data row;
            ' with one fixed row, Row becomes 1.
            _grid.Row = _grid.Rows.Fixed
            AcceptCurrentRow()
            Return
        End If

        ' With several hits the first data row is highlighted and the grid takes focus, so arrow
        ' keys and Enter work at once.
        _grid.Row = _grid.Rows.Fixed
        _grid.Focus()
    End Sub

    Private Sub OnSelect(sender As Object, e As EventArgs)
        AcceptCurrentRow()
    End Sub

    Private Sub AcceptCurrentRow()
        ' A current row below Rows.Fixed, such as -1 after an empty search, fails this guard and
        ' the call returns silently.
        If _grid.Row >= _grid.Rows.Fixed AndAlso _grid.Cols.Contains("업체코드") AndAlso _grid.Cols.Contains("업체명") Then
            Dim codeValue As Object = _grid(_grid.Row, "업체코드")
            Dim nameValue As Object = _grid(_grid.Row, "업체명")
            ' Null and DBNull cells become empty strings before trimming, so both values are
            ' always non-null strings.
            Dim code As String = If(codeValue Is Nothing OrElse IsDBNull(codeValue), "", Convert.ToString(codeValue)).Trim()
            Dim clientName As String = If(nameValue Is Nothing OrElse IsDBNull(nameValue), "", Convert.ToString(nameValue)).Trim()
            ' A row with a blank code is rejected with a warning; the dialog stays open and any
            ' earlier selection is left unchanged.
            If code.Length = 0 Then
                MessageBox.Show("업체코드가 없는 행입니다.", "선택",
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
            _selectedCode = code
            _selectedName = clientName
            DialogResult = DialogResult.OK
            Close()
        End If
    End Sub

End Class
End Namespace
