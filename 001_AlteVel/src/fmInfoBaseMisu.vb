Imports C1.Win.C1FlexGrid
Public Class fmInfoBaseMisu

    ''' <summary>
    ''' Backing table for fGrid. initDataTable creates its six columns once, and their order must
    ''' match the column indexes used elsewhere: 0 is CHK, 4 is MISU_OLD and 5 is MISU_NEW. Refresh
    ''' clears only its rows.
    ''' </summary>
    Private tbl As New DataTable("tbl")

    ''' <summary>
    ''' Keeps the cursor off the read-only columns. Any move onto a column at or left of MISU_OLD is
    ''' undone by returning to the previous column. Example: with MISU_OLD at index 4, moving from
    ''' column 5 to column 3 puts the cursor back on 5.
    ''' </summary>
    Private Sub fGrid_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fGrid.AfterRowColChange

        Try

            ' A negative column index means there is no real cell on one side of the move, so
            ' nothing is corrected.
            If e.OldRange.c1 < 0 Or e.NewRange.c1 < 0 Then Exit Sub
            If Not (e.NewRange.c1 > fGrid.Cols("MISU_OLD").Index) Then
                fGrid.Col = (e.OldRange.c1)
                Exit Sub
            End If

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Colors the client-type column by its text, using the grid style that has the same name as
    ''' the label. This method looks the styles up but does not create them. A failed lookup is
    ''' caught, and the cell keeps its default style.
    ''' </summary>
    Private Sub fGrid_OwnerDrawCell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles fGrid.OwnerDrawCell

        ' Fixed header rows and columns keep their default drawing.
        If e.Row < (fGrid.Rows.Fixed) _
            OrElse e.Col < (fGrid.Cols.Fixed) Then Exit Sub

        Try

            If fGrid.Cols(e.Col).Name = "CLIENT_TYPE_NAME" Then

                ' The labels must match the CASE output of the load query exactly. Any other
                ' value, including NULL, matches no case and leaves the style unchanged.
                Select Case fGrid(e.Row, "CLIENT_TYPE_NAME")

                    Case "미지정"
                        e.Style = fGrid.Styles("미지정")
                    Case "공통"
                        e.Style = fGrid.Styles("공통")
                    Case "매입처"
                        e.Style = fGrid.Styles("매입처")
                    Case "매출처"
                        e.Style = fGrid.Styles("매출처")
                    Case "소매"
                        e.Style = fGrid.Styles("소매")

                End Select

            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        Me.Dispose()

    End Sub

    ''' <summary>
    ''' The order matters. The grid gets one header row and six columns, then the table is built,
    ''' captions are set and data is loaded. Loading binds the table and calls InitGrid again, since
    ''' binding resets the columns.
    ''' </summary>
    Private Sub fmInfoBaseMisu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        fGrid.Rows.Count = 1
        fGrid.Cols.Count = 6

        initDataTable()
        InitGrid()
        LoadClientMisuList()

    End Sub

    ''' <summary>
    ''' Called only at load. Refresh does not call it again because adding the same column names a
    ''' second time would throw.
    ''' </summary>
    Private Sub initDataTable()
        ' 데이터 바인딩을 위한 데이터 테이블을 초기화한다.
        tbl.Clear()

        tbl.Columns.Add("CHK", GetType(Boolean))
        tbl.Columns.Add("CLIENT_ID", GetType(Integer))
        tbl.Columns.Add("CLIENT_TYPE_NAME", GetType(String))
        tbl.Columns.Add("CLIENT_NAME_COMPANY", GetType(String))
        tbl.Columns.Add("MISU_OLD", GetType(Decimal))
        tbl.Columns.Add("MISU_NEW", GetType(Decimal))

    End Sub

    ''' <summary>
    ''' Lists every base row with its client's type and name. MISU_OLD and MISU_NEW both start as
    ''' the same stored value, so an untouched row compares equal in AfterEdit.
    ''' </summary>
    Private Sub LoadClientMisuList()
        Dim strSQL As String = ""

        strSQL += "SELECT                                                      " + vbCrLf
        strSQL += "        A.CLIENT_ID            AS CLIENT_ID                 " + vbCrLf
        ' A missing client row gives a NULL deal type, which maps to -1 and gets its own label. A
        ' deal type outside 0 to 3 yields NULL.
        strSQL += "      , CASE ISNULL(B.CLIENT_DEAL_TYPE, -1)                 " + vbCrLf
        strSQL += "            WHEN -1 THEN '미지정'                           " + vbCrLf
        strSQL += "            WHEN 0 THEN '공통'                              " + vbCrLf
        strSQL += "            WHEN 1 THEN '매입처'                            " + vbCrLf
        strSQL += "            WHEN 2 THEN '매출처'                            " + vbCrLf
        strSQL += "            WHEN 3 THEN '소매'                              " + vbCrLf
        strSQL += "        END                    AS CLIENT_TYPE_NAME          " + vbCrLf
        strSQL += "      , B.CLIENT_NAME_COMPANY  AS CLIENT_NAME_COMPANY       " + vbCrLf
        strSQL += "      , A.MISU                 AS MISU_OLD                  " + vbCrLf
        strSQL += "      , A.MISU                 AS MISU_NEW                  " + vbCrLf
        strSQL += "FROM                                                        " + vbCrLf
        strSQL += "      TBL_BASE_MISU            AS A                         " + vbCrLf
        strSQL += "      LEFT JOIN TBL_CLIENT     AS B                         " + vbCrLf
        strSQL += "      ON A.CLIENT_ID = B.CLIENT_ID                          " + vbCrLf

        ' This filter tests B, so rows with no matching TBL_CLIENT entry are also dropped, because
        ' their deal type is NULL.
        If (chkMechOnly.Checked) Then
            strSQL += "WHERE                                                " + vbCrLf
            strSQL += "      B.CLIENT_DEAL_TYPE = 2                         " + vbCrLf
        End If

        strSQL += "ORDER BY                                                    " + vbCrLf
        strSQL += "      A.CLIENT_ID                                           " + vbCrLf

        Try
            ' RunQrySelect fills the shared reader OleRdr. Only result 1 loads rows. Every other
            ' result closes the reader and shows the same failure message.
            Select Case RunQrySelect(strSQL, OleRdr)

                Case 0
                    OleRdr.Close()
                    MessageBox.Show("업체 정보 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Case 1 ' 정상적으로 행이 검색되었습니다.

                    Do While OleRdr.Read()
                        ' CHK starts as 0 (False). The rows are added to tbl, which refresh clears
                        ' before each reload.
                        tbl.Rows.Add(0, OleRdr("CLIENT_ID"), OleRdr("CLIENT_TYPE_NAME"), _
                                        OleRdr("CLIENT_NAME_COMPANY"), OleRdr("MISU_OLD"), _
                                        OleRdr("MISU_NEW"))
                    Loop
                    OleRdr.Close()

                    ' Binding happens after all rows are in the table. The cursor is placed on the
                    ' first data row and on column 5, the only editable column.
                    fGrid.DataSource = tbl
                    fGrid.Row = 1
                    fGrid.Col = 5

                    InitGrid()

                Case -1
                    OleRdr.Close()
                    MessageBox.Show("업체 정보 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Case Else ' 에러 발생
                    OleRdr.Close()
                    MessageBox.Show("업체 정보 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Select
        Catch ex As Exception
            MessageBox.Show("업체 정보 검색이 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Marks the row in column 0 (CHK) when the new value differs from the old one, and clears the
    ''' mark if the original value is typed back. Example: old 50000 and new 70000 set CHK to 1, and
    ''' editing back to 50000 sets it to 0. SaveBaseMisu sends only rows whose mark is nonzero.
    ''' </summary>
    Private Sub fGrid_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fGrid.AfterEdit

        If fGrid(e.Row, "MISU_OLD") <> fGrid(e.Row, "MISU_NEW") Then
            fGrid(e.Row, 0) = 1
        Else
            fGrid(e.Row, "CHK") = 0
        End If

    End Sub

    ''' <summary>
    ''' Copies the editor text into MISU_NEW before AfterEdit runs, so the comparison there sees the
    ''' typed value.
    ''' </summary>
    Private Sub fGrid_ValidateEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.ValidateEditEventArgs) Handles fGrid.ValidateEdit

        If fGrid.Cols(e.Col).Name = "MISU_NEW" Then
            fGrid(e.Row, "MISU_NEW") = fGrid.Editor.Text

        End If

    End Sub

    ''' <summary>
    ''' Applies settings by column index, so it relies on the column order from initDataTable. Only
    ''' column 5 is editable. Columns 4 and 5 use the N0 format, which shows thousands separators
    ''' and no decimals.
    ''' </summary>
    Private Sub InitGrid()

        fGrid(0, 0) = "확인"
        fGrid(0, 1) = "업체코드"
        fGrid(0, 2) = "구분"
        fGrid(0, 3) = "업체명"
        fGrid(0, 4) = "변경전"
        fGrid(0, 5) = "변경후"

        fGrid.Cols(0).TextAlignFixed = TextAlignEnum.CenterCenter
        fGrid.Cols(1).TextAlignFixed = TextAlignEnum.CenterCenter
        fGrid.Cols(1).TextAlign = TextAlignEnum.CenterCenter
        fGrid.Cols(2).TextAlignFixed = TextAlignEnum.CenterCenter
        fGrid.Cols(2).TextAlign = TextAlignEnum.CenterCenter
        fGrid.Cols(3).TextAlignFixed = TextAlignEnum.CenterCenter
        fGrid.Cols(4).TextAlignFixed = TextAlignEnum.CenterCenter

        fGrid.Cols(0).AllowEditing = False
        fGrid.Cols(1).AllowEditing = False
        fGrid.Cols(2).AllowEditing = False
        fGrid.Cols(3).AllowEditing = False
        fGrid.Cols(4).AllowEditing = False
        fGrid.Cols(5).AllowEditing = True

        fGrid.Cols(1).Width = 90
        fGrid.Cols(2).Width = 90
        fGrid.Cols(3).Width = 220
        fGrid.Cols(4).Width = 100
        fGrid.Cols(5).Width = 100

        fGrid.Cols(4).Format = "N0"
        fGrid.Cols(5).Format = "N0"

        fGrid.SelectionMode = SelectionModeEnum.Row

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim strMsg As String = "기초 미수금을 변경하면 거래 업체들의 현재 미수금이 변경됩니다." + vbCrLf + vbCrLf
        strMsg += "가능하면 프로그램 설치 후 최초에 한번만 입력하기를 권장합니다." + vbCrLf + vbCrLf
        strMsg += "변경한 미수금을 저장하시겠습니까?"

        ' Button2 (Cancel) is the default button, so pressing Enter does not save.
        If MessageBox.Show(strMsg, "저장 확인", MessageBoxButtons.OKCancel, _
                           MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = DialogResult.Cancel Then Return
        SaveBaseMisu()

    End Sub

    ''' <summary>
    ''' Sends one SQL batch per marked row. Each batch moves the current value by the change in the
    ''' base value: the new current equals current minus old base plus new base. Example: current
    ''' 120000, old base 50000 and new base 70000 give 140000, and then the base is set to 70000.
    ''' </summary>
    Private Sub SaveBaseMisu()
        Dim r As Integer
        Dim strSQL As String

        For r = 1 To fGrid.Rows.Count - 1

            ' Row 0 is the header row. Unmarked rows are skipped.
            If fGrid(r, 0) = 0 Then Continue For

            strSQL = ""

            strSQL += "DECLARE @CLIENT_ID         INT;                                   " + vbCrLf
            strSQL += "DECLARE @NEW_MONEY_BASE    DECIMAL(18,0);                         " + vbCrLf
            strSQL += "DECLARE @OLD_MONEY_BASE    DECIMAL(18,0);                         " + vbCrLf
            strSQL += "DECLARE @CURRENT_MONEY     DECIMAL(18,0);                         " + vbCrLf

            ' The client id and the new value are concatenated into the SQL text exactly as the
            ' grid holds them.
            strSQL = strSQL & "SET @CLIENT_ID   =  " & fGrid(r, "CLIENT_ID") & ";      --거래처ID 변수  " & vbCrLf
            strSQL = strSQL & "SET    @NEW_MONEY_BASE = " & fGrid(r, "MISU_NEW") & ";   " & vbCrLf

            strSQL += "SET    @OLD_MONEY_BASE = (                          " + vbCrLf
            strSQL += "           SELECT                                   " + vbCrLf
            strSQL += "               ISNULL( MISU  , 0 )                  " + vbCrLf
            strSQL += "           FROM                                     " + vbCrLf
            strSQL += "               TBL_BASE_MISU                        " + vbCrLf
            strSQL += "           WHERE                                    " + vbCrLf
            strSQL += "               CLIENT_ID = @CLIENT_ID               " + vbCrLf
            strSQL += "       );                                           " + vbCrLf

            strSQL += "SET    @CURRENT_MONEY = (                           " + vbCrLf
            strSQL += "           SELECT                                   " + vbCrLf
            strSQL += "               ISNULL( MISU  , 0 )                  " + vbCrLf
            strSQL += "           FROM                                     " + vbCrLf
            strSQL += "               TBL_CURRENT_MISU                     " + vbCrLf
            strSQL += "           WHERE                                    " + vbCrLf
            strSQL += "               CLIENT_ID = @CLIENT_ID               " + vbCrLf
            strSQL += "       );                                           " + vbCrLf

            ' @OLD_MONEY_BASE was read above, before TBL_BASE_MISU is overwritten below. If the
            ' client has no TBL_CURRENT_MISU row, this UPDATE matches nothing.
            strSQL += "/* 현재미수에 적용을 먼저 해주어야 함.   */                                      " + vbCrLf
            strSQL += "UPDATE TBL_CURRENT_MISU                                                        " + vbCrLf
            strSQL += "    SET                                                                        " + vbCrLf
            strSQL += "         MISU       = (@CURRENT_MONEY - @OLD_MONEY_BASE ) + @NEW_MONEY_BASE    " + vbCrLf
            strSQL += "WHERE                                            " + vbCrLf
            strSQL += "         CLIENT_ID  = @CLIENT_ID;                " + vbCrLf
            strSQL += "/* 현재미수에 적용을 먼저 해주어야 함.   */                                      " + vbCrLf
            strSQL += "                                                 " + vbCrLf

            strSQL += "/* 기초 미수에 적용  */                                      " + vbCrLf
            strSQL += "UPDATE TBL_BASE_MISU                             " + vbCrLf
            strSQL += "    SET                                          " + vbCrLf
            strSQL += "         MISU       = @NEW_MONEY_BASE            " + vbCrLf
            strSQL += "WHERE                                            " + vbCrLf
            strSQL += "         CLIENT_ID  = @CLIENT_ID;                " + vbCrLf
            strSQL += "/* 기초미수 변경 끝 */                            " + vbCrLf

            Debug.Print(strSQL)

            Try

                ' On result 0 the row is unmarked and MISU_OLD is set to the saved value, so
                ' saving again skips it. Results -1, 3 and any others leave the row marked. An
                ' exception stops the loop, and rows saved before it stay saved.
                Select Case RunQryUpdate(strSQL)

                    Case -1
                    Case 0 ' 성공적으로 저장되었습니다.
                        fGrid(r, 0) = 0
                        fGrid(r, "MISU_OLD") = fGrid(r, "MISU_NEW")
                    Case 3 ' 입력한 자료의 길이가 지정된 자리수를 초과합니다.
                        MessageBox.Show("입력한 자료의 길이가 지정된 자리수를 초과합니다.")
                End Select

            Catch ex As Exception
                MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
                Exit For
            End Try

        Next

    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click

        ' Clears rows but not columns, then reloads with the current state of chkMechOnly.
        tbl.Clear()
        InitGrid()
        LoadClientMisuList()

    End Sub
End Class
