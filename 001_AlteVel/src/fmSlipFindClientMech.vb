Imports System.Data.SqlClient

''' <summary>
''' 매출처 검색. SendValue1 = 검색어(업체명 또는 코드). 선택하면 ReciveValue1 업체code, 2 업체명, 3 담당, 6 할인율,
''' 9 전화, E 주소, F 화물지. 취소하면 ReciveValue1 = "".
''' 매입처 검색과 생산의뢰서 검색이 이 폼을 상속해 검색문, 열, 반환값만 바꾼다.
''' </summary>
Public Class fmSlipFindClientMech

    Private Sub fmSlipFindClientMech_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Columns come from the overridable GridColumns, so the grid must be built before any
        ' search fills it by name.
        Call InitGrid()
        txtFindName.Text = SendValue1

        If SendValue1 = "" Then Exit Sub
        InitReciveValue()

        ' 한 건이면 바로 선택
        If FindClientInfo(SendValue1) = 1 Then
            fGrid.Row = 1
            Call SetReciveValue()
            ' Load 중에는 닫지 못하므로(Mono) 결과를 정하고 창이 뜬 뒤 닫는다.
            Me.DialogResult = DialogResult.OK
            ' Dispose is queued with BeginInvoke so it runs after Load returns.
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
        End If
    End Sub

    ' --------------------------------------------------------------------------------------------
    ' 검색 : 결과 건수, 실패 -1
    ' --------------------------------------------------------------------------------------------
    Private Function FindClientInfo(ByVal findKey As String) As Integer
        ' A blank search term returns 0 without clearing the grid or querying.
        FindClientInfo = 0
        If findKey.Trim = "" Then Exit Function

        Try
            ' Resets the grid to its header row so earlier results are dropped before the new rows
            ' are added.
            Call InitGrid()
            Using con As New SqlConnection(SqlConnectString.ConnectionString), cmd As New SqlCommand(FindSql(), con)
                ' Both parameters are added every time so an overriding FindSql may use either
                ' one.
                cmd.Parameters.AddWithValue("@KEY", findKey)
                ' LIKE wildcards in the term are bracketed so they match literally; "[" is
                ' replaced first so the brackets added for % and _ are not escaped again, e.g. A_1
                ' becomes %A[_]1%.
                cmd.Parameters.AddWithValue("@LIKEKEY", "%" & findKey.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]") & "%")
                con.Open()
                Using rdr As SqlDataReader = cmd.ExecuteReader()
                    Do While rdr.Read()
                        fGrid.Rows.Add()
                        For c As Integer = 1 To fGrid.Cols.Count - 1
                            ' Each grid column is filled from the reader field of the same name,
                            ' so FindSql must alias its columns to the GridColumns names; a
                            ' missing name throws and the search returns -1.
                            fGrid.SetData(fGrid.Rows.Count - 1, c, rdr(fGrid.Cols(c).Name))
                        Next
                    Loop
                End Using
            End Using
            Call GridNumbering(fGrid)
            ' Count of data rows, the header excluded.
            FindClientInfo = fGrid.Rows.Count - 1
            If FindClientInfo = 0 Then
                MessageBox.Show("검색 결과가 없습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                fGrid.Focus()
            End If
        Catch ex As Exception
            ' Rows read before the error stay in the grid.
            FindClientInfo = -1
            MessageBox.Show("검색이 실패하였습니다." & vbCrLf & ex.Message, "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>@KEY(검색어) 또는 @LIKEKEY(%검색어%) 로 찾는 검색문. 열 이름은 GridColumns 와 같다.</summary>
    Protected Overridable Function FindSql() As String
        Return "SELECT 업체code, 업체명, ISNULL(담당,'') AS 담당, ISNULL(전화,'') AS 전화, ISNULL(주소,'') AS 주소, " &
               "ISNULL(할인율,0) AS 할인율, ISNULL(화물지,'') AS 화물지 FROM 매출처code " &
               "WHERE 업체code LIKE @LIKEKEY OR 업체명 LIKE @LIKEKEY ORDER BY 업체명"
    End Function

    ''' <summary>그리드 열 이름(0 은 순번)</summary>
    Protected Overridable Function GridColumns() As String()
        Return {"업체code", "업체명", "담당", "전화", "주소", "할인율", "화물지"}
    End Function

    Protected Overridable Sub SetReciveValue()
        ' Reads the selected row by column name; slots this form does not set keep the "" left by
        ' InitReciveValue.
        ReciveValue1 = fGrid(fGrid.Row, "업체code")
        ReciveValue2 = fGrid(fGrid.Row, "업체명")
        ReciveValue3 = fGrid(fGrid.Row, "담당")
        ReciveValue6 = fGrid(fGrid.Row, "할인율")
        ReciveValue9 = fGrid(fGrid.Row, "전화")
        ReciveValueE = fGrid(fGrid.Row, "주소")
        ReciveValueF = fGrid(fGrid.Row, "화물지")
    End Sub

    Private Sub fmSlipFindClientMech_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        ' More than one data row means the user must choose, so the grid gets focus; a single hit
        ' was already taken in Load.
        If fGrid.Rows.Count > 2 Then
            fGrid.Focus()
        End If
    End Sub

    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        Call InitReciveValue()
        Call Me.Close() : Call Me.Dispose()
    End Sub

    Private Sub btnFind_Click(sender As System.Object, e As System.EventArgs) Handles btnFind.Click
        txtFindName.Text = Trim(txtFindName.Text)

        If txtFindName.Text <> "" Then
            FindClientInfo(txtFindName.Text)
        Else
            MessageBox.Show("검색어를 입력하세요.", "검색키 입력 오류", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFindName.Focus()
        End If
    End Sub

    Private Sub btnSelect_Click(sender As System.Object, e As System.EventArgs) Handles btnSelect.Click
        ' A row below 1 is the header or no selection, so nothing is returned.
        If fGrid.Row < 1 Then Exit Sub

        Call InitReciveValue()
        Call SetReciveValue()
        Me.DialogResult = DialogResult.OK
        Call Me.Dispose()
    End Sub

    ' --------------------------------------------------------------------------------------------
    ' 그리드의 초기화
    ' --------------------------------------------------------------------------------------------
    Private Sub InitGrid()
        Dim names As String() = GridColumns()
        With fGrid
            .Rows.Count = 1
            ' One extra column at index 0 holds the row numbers written by GridNumbering.
            .Cols.Count = names.Length + 1
            For c As Integer = 1 To names.Length
                ' Name is what searches and SetReciveValue look up; Caption is the header text
                ' shown.
                .Cols(c).Name = names(c - 1)
                .Cols(c).Caption = names(c - 1)
            Next
        End With
    End Sub

    Private Sub txtFindName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFindName.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Marks the key handled so the Enter does not reach the text box as a character.
            e.Handled = True
            Call btnFind_Click(sender, e)
        End If
    End Sub

    Private Sub fGrid_KeyPress(sender As Object, e As KeyPressEventArgs) Handles fGrid.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Enter in the grid picks the current row, like the select button.
            Call btnSelect_Click(sender, e)
        End If
    End Sub

    Private Sub fGrid_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles fGrid.MouseDoubleClick
        Call btnSelect_Click(sender, e)
    End Sub
End Class
