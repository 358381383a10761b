''' <summary>
''' A data-entry form for site records: it lists the records in fGrid, bound to 현장TableAdapter,
''' copies the selected row into the edit controls, and saves them back as an insert or an update
''' built as a T-SQL batch. lbl현장코드 decides which save runs. FillDataBox fills it from the selected
''' grid row, which gives an update, and InputDataClear empties it, which gives an insert. After a
''' save succeeds, the grid is refilled and the inputs are cleared, so the form goes back to
''' new-entry mode. The employee and customer lookup dialogs pass their picks back through the
''' shared ReciveValue1 and ReciveValue2 values.
''' </summary>
Public Class fmRegSite
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        ' The same P_BASE_INFO_ADD flag also gates btnSave, so it controls both inserts and
        ' updates.
        If UserPermission.P_BASE_INFO_ADD = False Then
            MessageBox.Show("권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Clearing empties lbl현장코드, which is what sends the next save down the insert path.
        InputDataClear()
        Me.txt현장명.Focus()
    End Sub

    ''' <summary>
    ''' The three labels hold the keys that the SQL builders read: the customer code, the employee
    ''' id and the site code. They are reset along with the text boxes so that a key from the
    ''' previously selected row can't carry into the next save.
    ''' </summary>
    Private Sub InputDataClear()
        Call ClearAllTextbox(Me)
        lbl연결매출처code.Text = ""
        Me.lblEmpid.Text = ""
        Me.lbl현장코드.Text = ""
    End Sub

    ''' <summary>
    ''' Only the site name is required. Every other field may be blank and is then saved as an empty
    ''' string.
    ''' </summary>
    Private Function InputDataOK() As Boolean
        InputDataOK = False

        If Me.txt현장명.Text.Trim = "" Then
            MessageBox.Show("현장명이 없습니다.", "입력값 체크 오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.txt현장명.Focus()
            Exit Function
        End If

        InputDataOK = True
    End Function

    Private Sub fmRegSite_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        InputDataClear()
        ' The connection string is set before the first Fill, so the adapter loads through the
        ' runtime connection rather than whatever it was built with.
        Me.현장TableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString
        ' With ClearBeforeFill on, the later refills in GridDataReload replace the table's rows
        ' instead of appending duplicates.
        Me.현장TableAdapter.ClearBeforeFill = True
        Me.현장TableAdapter.Fill(Me.VELTAFEN21DBDataSet.현장)

    End Sub

    Private Sub fGrid_AfterRowColChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs)
        If e.OldRange.IsValid = True AndAlso e.NewRange.IsValid = True Then
            FillDataBox()
        End If
    End Sub

    Private Sub FillDataBox()
        ' A count of one or less means only the fixed header row exists, so there is no data row
        ' to copy.
        If fGrid.Rows.Count <= 1 Then Exit Sub

        ' Each control takes the named column of RowSel, and DBNull becomes an empty string. If
        ' any GetData call throws, the empty Catch stops the copying at that field, and the later
        ' controls keep their earlier text.
        Try
            Me.txt현장등록일.Text = IIf(IsDBNull(fGrid.GetData(fGrid.RowSel, "현장등록일")) = True, "", fGrid.GetData(fGrid.RowSel, "현장등록일"))
            Me.txt연결매출처명.Text = IIf(IsDBNull(fGrid.GetData(fGrid.RowSel, "매출처명")) = True, "", fGrid.GetData(fGrid.RowSel, "매출처명"))

            ' lbl연결매출처code, lblEmpid and lbl현장코드 come from hidden key columns. Filling lbl현장코드
            ' switches btnSave into update mode.
            Me.lbl연결매출처code.Text = IIf(IsDBNull(fGrid.GetData(fGrid.RowSel, "매출처code")) = True, "", fGrid.GetData(fGrid.RowSel, "매출처code"))
            Me.txtEmpName.Text = IIf(IsDBNull(fGrid.GetData(fGrid.RowSel, "직원명")) = True, "", fGrid.GetData(fGrid.RowSel, "직원명"))
            Me.lblEmpid.Text = IIf(IsDBNull(fGrid.GetData(fGrid.RowSel, "EMP_ID")) = True, "", fGrid.GetData(fGrid.RowSel, "EMP_ID"))
            Me.txt현장명.Text = IIf(IsDBNull(fGrid.GetData(fGrid.RowSel, "현장명")) = True, "", fGrid.GetData(fGrid.RowSel, "현장명"))
            Me.lbl현장코드.Text = IIf(IsDBNull(fGrid.GetData(fGrid.RowSel, "현장ID")) = True, "", fGrid.GetData(fGrid.RowSel, "현장ID"))
            Me.txt현장담당자.Text = IIf(IsDBNull(fGrid.GetData(fGrid.RowSel, "현장담당자")) = True, "", fGrid.GetData(fGrid.RowSel, "현장담당자"))
            Me.txt현장전화.Text = IIf(IsDBNull(fGrid.GetData(fGrid.RowSel, "현장전화")) = True, "", fGrid.GetData(fGrid.RowSel, "현장전화"))
            Me.txt현장주소.Text = IIf(IsDBNull(fGrid.GetData(fGrid.RowSel, "현장주소")) = True, "", fGrid.GetData(fGrid.RowSel, "현장주소"))
            Me.txt현장메모.Text = IIf(IsDBNull(fGrid.GetData(fGrid.RowSel, "현장메모")) = True, "", fGrid.GetData(fGrid.RowSel, "현장메모"))


        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If UserPermission.P_BASE_INFO_ADD = False Then
            MessageBox.Show("권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Moving focus off the text box being edited raises its leave and validation events before
        ' InputDataOK and the SQL builders read the values.
        Me.btnSave.Focus()
        If InputDataOK() = False Then Exit Sub

        ' A non-empty site code means a grid row was loaded, so the record is updated. An empty
        ' one means a new record is inserted.
        If Me.lbl현장코드.Text.Trim <> "" Then
            '수정작업 진행
            If SaveSite(EnumSaveType.TypeUpdateSave) Then
                ' A failure while writing the history entry is swallowed, so a record that was
                ' saved still gets the grid reload and the form reset below.
                Try
                    Add_Emp_His(Uid, "현장정보 수정", "현장", txt현장명.Text.Trim + " 의 현장정보 수정 성공", "")
                Catch ex As Exception

                End Try
                ' The grid is reloaded first so it shows the saved row, and the inputs are cleared
                ' afterwards to return to new-entry mode.
                Call GridDataReload()
                InputDataClear()
            End If
        Else
            '신규작업 저장
            If SaveSite(EnumSaveType.TypeNewSave) Then
                Try
                    Add_Emp_His(Uid, "현장정보 추가", "현장", txt현장명.Text.Trim + " 의 현장정보 추가 성공", "")
                Catch ex As Exception

                End Try

                Call GridDataReload()
                InputDataClear()
            End If
        End If

    End Sub

    Private Sub GridDataReload()
        Me.Cursor = Cursors.WaitCursor
        Me.현장TableAdapter.Fill(Me.VELTAFEN21DBDataSet.현장)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Returns True only when RunQryInsert reports 0. The SQL is built before the update
    ''' confirmation, and cancelling that prompt returns False without any message, leaving the
    ''' inputs untouched for another try.
    ''' </summary>
    Private Function SaveSite(st As EnumSaveType) As Boolean
        SaveSite = False
        Dim o As Integer = 1 '실패
        Dim strSQL As String = ""

        Select Case st
            Case EnumSaveType.TypeNewSave
                strSQL = MakeSqlNew()
            Case EnumSaveType.TypeUpdateSave
                strSQL = MakeSqlUpdate()
        End Select
        Debug.Print(strSQL)
        If st = EnumSaveType.TypeUpdateSave Then
            ' MessageBoxDefaultButton.Button2 makes Cancel the default, so pressing Enter does not
            ' overwrite the record.
            If MessageBox.Show("현재 현장정보를 수정 저장하시겠습니까?" + vbCrLf + vbCrLf + "수정사항은 복구되지 않습니다.", "업데이트 확인", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Cancel Then
                '취소
                Exit Function
            End If
        End If
        '적용
        Try
            ' The result code sets the outcome. 0 succeeds, -1 returns False silently, and any
            ' other value, for example 2, jumps to ErrMessage, shows the generic error and returns
            ' False.
            o = RunQryInsert(strSQL)
            If o = -1 Then
                Exit Function
            ElseIf o <> 0 Then
                GoTo ErrMessage
            Else
                '정상처리
                SaveSite = True
                Debug.Print(ReciveValue1)
                ' The shared SendValue1 and SendValue2 are emptied after a successful save so
                ' later screens don't pick up leftover values.
                SendValue1 = ""
                SendValue2 = ""
            End If
            ' This exit keeps the success path from falling through into the ErrMessage label
            ' below.
            Exit Function
ErrMessage:
            MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Builds a single T-SQL batch. It declares typed variables, assigns them from the trimmed
    ''' inputs, and inserts them into TBL_현장. Each text value has its single quotes doubled so it
    ''' stays one literal. For example, O'Neil becomes 'O''Neil'. On an exception it returns "",
    ''' which SaveSite still passes on to RunQryInsert.
    ''' </summary>
    Private Function MakeSqlNew() As String
        Dim strSQL As String = ""
        MakeSqlNew = ""
        Try
            strSQL += "--변수 선언 시작                                          " + vbCrLf
            strSQL += "--DECLARE @현장ID      Int	<-- 자동생성이므로 사용 안함 " + vbCrLf
            strSQL += "DECLARE @현장명      nvarchar(50)	                     " + vbCrLf
            strSQL += "DECLARE @현장담당자  nvarchar(50)	                     " + vbCrLf
            strSQL += "DECLARE @현장전화    nvarchar(50)	                     " + vbCrLf
            strSQL += "DECLARE @현장주소    nvarchar(100)	                     " + vbCrLf
            strSQL += "DECLARE @현장비고    nvarchar(100)	                     " + vbCrLf
            strSQL += "DECLARE @현장등록일  Date	                             " + vbCrLf
            strSQL += "DECLARE @매출처CODE  nvarchar(50)	                     " + vbCrLf
            strSQL += "DECLARE @EMP_ID      nvarchar(15)	                     " + vbCrLf
            strSQL += "-- 변수 선언 끝                                           " + vbCrLf
            strSQL += "-- 변수 지정 시작                                         " + vbCrLf
            strSQL += "SET @현장명      = '" + Me.txt현장명.Text.Trim.Replace("'", "''") + "'          " + vbCrLf
            strSQL += "SET @현장담당자  = '" + Me.txt현장담당자.Text.Trim.Replace("'", "''") + "'      " + vbCrLf
            strSQL += "SET @현장전화    = '" + Me.txt현장전화.Text.Trim.Replace("'", "''") + "'        " + vbCrLf
            strSQL += "SET @현장주소    = '" + Me.txt현장주소.Text.Trim.Replace("'", "''") + "'        " + vbCrLf
            strSQL += "SET @현장비고    = '" + Me.txt현장메모.Text.Trim.Replace("'", "''") + "'        " + vbCrLf
            ' The registration date is taken from the server clock, so whatever txt현장등록일 shows is
            ' ignored on insert.
            strSQL += "SET @현장등록일  = GETDATE()	                             " + vbCrLf
            ' If no customer or employee was picked, the label is empty and an empty string is
            ' stored rather than NULL.
            strSQL += "SET @매출처CODE  = '" + Me.lbl연결매출처code.Text.Trim.Replace("'", "''") + "'  " + vbCrLf
            strSQL += "SET @EMP_ID      = '" + Me.lblEmpid.Text.Trim.Replace("'", "''") + "'           " + vbCrLf
            strSQL += "-- 변수 지정 끝                                           " + vbCrLf
            strSQL += "INSERT INTO [TBL_현장]                                    " + vbCrLf
            strSQL += "(                                                         " + vbCrLf
            strSQL += "             현장명                                       " + vbCrLf
            strSQL += "           , 현장담당자                                   " + vbCrLf
            strSQL += "           , 현장전화                                     " + vbCrLf
            strSQL += "           , 현장주소                                     " + vbCrLf
            strSQL += "           , 현장비고                                     " + vbCrLf
            strSQL += "           , 현장등록일                                   " + vbCrLf
            strSQL += "           , 매출처CODE                                   " + vbCrLf
            strSQL += "           , EMP_ID                                       " + vbCrLf
            strSQL += ")                                                         " + vbCrLf
            strSQL += "    Values                                                " + vbCrLf
            strSQL += "(                                                         " + vbCrLf
            strSQL += "             @현장명                                      " + vbCrLf
            strSQL += "           , @현장담당자                                  " + vbCrLf
            strSQL += "           , @현장전화                                    " + vbCrLf
            strSQL += "           , @현장주소                                    " + vbCrLf
            strSQL += "           , @현장비고                                    " + vbCrLf
            strSQL += "           , @현장등록일                                  " + vbCrLf
            strSQL += "           , @매출처CODE                                  " + vbCrLf
            strSQL += "           , @EMP_ID                                      " + vbCrLf
            strSQL += ");                                                        " + vbCrLf
            strSQL += "    /* --================================================ */       " + vbCrLf
            Debug.Print(strSQL)
            MakeSqlNew = strSQL
        Catch ex As Exception
            Debug.Print(ex.Message)
            MakeSqlNew = ""
        End Try
        Debug.Print(strSQL)
    End Function

    ''' <summary>
    ''' Builds the matching UPDATE batch, keyed on the site ID held in lbl현장코드. The registration
    ''' date is not part of SET, so it keeps its original value.
    ''' </summary>
    Private Function MakeSqlUpdate() As String
        Dim strSQL As String = ""
        MakeSqlUpdate = ""
        Try
            strSQL += "--변수 선언 시작                                          " + vbCrLf
            strSQL += "DECLARE @현장ID      Int	                                 " + vbCrLf
            strSQL += "DECLARE @현장명      nvarchar(50)	                     " + vbCrLf
            strSQL += "DECLARE @현장담당자  nvarchar(50)	                     " + vbCrLf
            strSQL += "DECLARE @현장전화    nvarchar(50)	                     " + vbCrLf
            strSQL += "DECLARE @현장주소    nvarchar(100)	                     " + vbCrLf
            strSQL += "DECLARE @현장비고    nvarchar(100)	                     " + vbCrLf
            strSQL += "DECLARE @매출처CODE  nvarchar(50)	                     " + vbCrLf
            strSQL += "DECLARE @EMP_ID      nvarchar(15)	                     " + vbCrLf
            strSQL += "-- 변수 선언 끝                                           " + vbCrLf
            strSQL += "-- 변수 지정 시작                                         " + vbCrLf
            ' The site ID goes in without quotes as an integer literal. For example, a label
            ' holding 37 produces SET @현장ID = 37 and then WHERE 현장ID = @현장ID. This path is reached
            ' only when SaveSite's caller has found the label non-empty.
            strSQL += "SET @현장ID      =  " + Me.lbl현장코드.Text.Trim + "         " + vbCrLf
            strSQL += "SET @현장명      = '" + Me.txt현장명.Text.Trim.Replace("'", "''") + "'          " + vbCrLf
            strSQL += "SET @현장담당자  = '" + Me.txt현장담당자.Text.Trim.Replace("'", "''") + "'      " + vbCrLf
            strSQL += "SET @현장전화    = '" + Me.txt현장전화.Text.Trim.Replace("'", "''") + "'        " + vbCrLf
            strSQL += "SET @현장주소    = '" + Me.txt현장주소.Text.Trim.Replace("'", "''") + "'        " + vbCrLf
            strSQL += "SET @현장비고    = '" + Me.txt현장메모.Text.Trim.Replace("'", "''") + "'        " + vbCrLf
            strSQL += "SET @매출처CODE  = '" + Me.lbl연결매출처code.Text.Trim.Replace("'", "''") + "'  " + vbCrLf
            strSQL += "SET @EMP_ID      = '" + Me.lblEmpid.Text.Trim.Replace("'", "''") + "'           " + vbCrLf
            strSQL += "-- 변수 지정 끝                                           " + vbCrLf
            strSQL += "UPDATE [TBL_현장]                                         " + vbCrLf
            strSQL += "SET                                                       " + vbCrLf
            strSQL += "        현장명         = @현장명          " + vbCrLf
            strSQL += "      , 현장담당자     = @현장담당자      " + vbCrLf
            strSQL += "      , 현장전화       = @현장전화        " + vbCrLf
            strSQL += "      , 현장주소       = @현장주소        " + vbCrLf
            strSQL += "      , 현장비고       = @현장비고        " + vbCrLf
            strSQL += "      , 매출처CODE     = @매출처CODE      " + vbCrLf
            strSQL += "      , EMP_ID         = @EMP_ID          " + vbCrLf
            strSQL += "WHERE                                     " + vbCrLf
            strSQL += "        현장ID        = @현장ID           " + vbCrLf
            strSQL += "/* ------------------------------------------------------------------------  */   " + vbCrLf
            MakeSqlUpdate = strSQL
        Catch ex As Exception
            Debug.Print(ex.Message)
            MakeSqlUpdate = ""
        End Try
        Debug.Print(strSQL)
    End Function


    ''' <summary>
    ''' After a sort, the same selected row index can hold a different record, so the edit boxes are
    ''' refilled to match the grid.
    ''' </summary>
    Private Sub fGrid_AfterSort(sender As Object, e As C1.Win.C1FlexGrid.SortColEventArgs) Handles fGrid.AfterSort
        Call FillDataBox()
    End Sub

    Private Sub fGrid_AfterRowColChange_1(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fGrid.AfterRowColChange
        ' Requiring both ranges to be valid skips the row changes raised while the grid is being
        ' loaded or emptied, when no real row is selected.
        If e.OldRange.IsValid = True AndAlso e.NewRange.IsValid = True Then
            Call FillDataBox()
        End If
    End Sub

    Private Sub lblFindEmp_Click(sender As Object, e As EventArgs) Handles lblFindEmp.Click

        ' The lookup follows a fixed protocol: clear the shared values, show the dialog modally,
        ' then read ReciveValue1 as the employee id and ReciveValue2 as the name. An empty
        ' ReciveValue1 means nothing was chosen, and the current employee is kept.
        InitReciveValue()

        fmFindEMP.ShowDialog()

        If ReciveValue1 = "" Then Exit Sub

        lblEmpid.Text = ReciveValue1
        txtEmpName.Text = ReciveValue2

        ' The shared values are cleared again so the next dialog, or SaveSite's debug print,
        ' doesn't see this pick.
        Call InitReciveValue()
    End Sub

    ''' <summary>
    ''' Uses the same protocol as the employee lookup, but here ReciveValue1 is the customer code
    ''' and ReciveValue2 the customer name. The Try ensures the shared values are still cleared
    ''' afterwards if the dialog throws.
    ''' </summary>
    Private Sub lblFindClient_Click(sender As Object, e As EventArgs) Handles lblFindClient.Click
        InitReciveValue()
        Try
            fmSlipFindClientMech.ShowDialog()

            If ReciveValue1 <> "" Then
                txt연결매출처명.Text = ReciveValue2
                lbl연결매출처code.Text = ReciveValue1
            End If
        Catch ex As Exception

        End Try

        InitReciveValue()
    End Sub
End Class
