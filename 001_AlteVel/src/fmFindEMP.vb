' A search dialog for looking up employees and returning a choice. The find button builds a LIKE
' pattern from the name box and fills the 사용자검색 table with one of two adapter queries, picked by
' chk퇴사제외. Load must run first, because it sets the adapter's connection string. Choosing a row,
' by button or double-click, copies 사원ID and 사원명 into ReciveValue1/ReciveValue2, then closes and
' disposes the form.
Imports System.Windows.Forms

Public Class fmFindEMP
    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        Try

            '2014-06-10,추가(퇴사자 제외)
            Select Case chk퇴사제외.Checked
                Case False
                    ' The trimmed text is wrapped in % on both sides for a contains-match, so "
                    ' Kim " becomes "%Kim%", and empty text gives "%%".
                    Me.사용자검색TableAdapter.Fill(Me.VELTAFEN21DBDataSet.사용자검색, "%" + txtEmpName.Text.Trim + "%")
                ' This branch runs when the box is checked, which is its default.
                Case True
                    Me.사용자검색TableAdapter.FillByFindCurrentEmp(Me.VELTAFEN21DBDataSet.사용자검색, "%" + txtEmpName.Text.Trim + "%")
            End Select
            '2014-06-10,추가(퇴사자 제외)

        Catch ex As Exception
            ' Clearing on failure stops rows from an earlier search from staying in the grid.
            Me.VELTAFEN21DBDataSet.사용자검색.Clear()
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        If fGrid.Rows.Count > 1 Then
            fGrid.Focus()
        End If
    End Sub

    Private Sub fmFindEMP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GridStyleEnable(fGrid)

        Me.사용자검색TableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString
        ' With this set, each fill replaces earlier search results instead of adding to them.
        Me.사용자검색TableAdapter.ClearBeforeFill = True

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        Try
            '더블클릭 체크 
            If fGrid.RowSel < 1 Then
                Exit Sub
            End If

            SetReciveValue()
        Catch ex As Exception

        End Try

        ' Any exception from SetReciveValue is swallowed above, so the form still closes.
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub SetReciveValue()
        ReciveValue1 = fGrid(fGrid.Row, "사원ID")
        ReciveValue2 = fGrid(fGrid.Row, "사원명")
    End Sub



    Private Sub fGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fGrid.DoubleClick
        btnSelect_Click(sender, e)
    End Sub

    Private Sub fGrid_OwnerDrawCell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles fGrid.OwnerDrawCell
        Dim r As Integer = e.Row
        Dim c As Integer = e.Col

        ' Fixed header rows and columns are left with their default style.
        If r < fGrid.Rows.Fixed OrElse c < fGrid.Cols.Fixed Then Return
        Select Case fGrid.Cols(c).Name

            Case "현재상태"
                If fGrid(r, "현재상태") <> "재직" Then
                    e.Style = fGrid.Styles(GridStyleSetName(GridStyleNames.부정_배경강조))
                End If
        End Select
    End Sub
End Class
