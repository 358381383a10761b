' Runs a user-chosen report and shows the results in a FlexGrid. The click handler first checks
' the date range and then builds SQL from the selected job: a SELECT part, a literal Where, then
' the WHERE clause. It binds the query result through bindingSource1 and then calls SetDecFormat
' before SubTotalCalc. The subtotal pass reads chkSumPosTop to decide whether the sum row sits
' above or below the data. That same choice decides the frozen rows and where row numbering
' starts.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports C1.Win.C1Chart

Partial Public Class fmCustomConditionReport
    Inherits System.Windows.Forms.Form

    Private Sub btnResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResult.Click

        '필수 검사
        '--> 시작시점이 종료시점보다 클 경우
        If Me.dtStart.Value.Date > Me.dtEnd.Value.Date Then
            Dim msg
            msg = "시작일이 종료일보다 클 수 없습니다." & vbCrLf
            MessageBox.Show(msg, "기간 지정 오류", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        '--> 조회 기간 제한 (1년을 넘어갈 지)
        Dim lngDiff As Integer = DateDiff(DateInterval.Month, Me.dtStart.Value.Date, Me.dtEnd.Value.Date)
        If lngDiff > 11 Then
            Dim msg
            msg = "조회기간이 너무 장기간입니다." & vbCrLf
            msg += "최장 조회기간은 1년입니다." & vbCrLf
            MessageBox.Show(msg, "기간 지정 오류", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Try
            'Wheresql --> 쿼리조건절
            QrySql = MakeSqlSelect(cboSelectJob.SelectedValue.ToString) & "Where" & vbCrLf & MakeSqlWhere(cboSelectJob.SelectedValue.ToString)
            Debug.Print(QrySql)

            ' Clears the old binding and trims the grid to one row, so old data and subtotal rows
            ' are gone before the new result is bound.
            bindingSource1.DataSource = Nothing
            grdResult.DataSource = Nothing
            grdResult.Rows.Count = 1

            grdResult.AutoGenerateColumns = True
            bindingSource1.DataSource = GetData(QrySql)

            Me.Cursor = Cursors.WaitCursor
            Panel1.Enabled = False
            grdResult.DataSource = bindingSource1
            ' Formats are set first, then sum rows are added, then columns are autosized. This way
            ' the widths also measure the inserted subtotal rows.
            SetDecFormat() '항목별 소수점 지정
            SubTotalCalc() 'Sub Total 계산
            grdResult.AutoResize = True
            grdResult.AutoSizeCols()
            Me.Cursor = Cursors.Default
            Panel1.Enabled = True

            If cboSelectJob.SelectedValue.ToString = "생산의뢰_전표열람현황" Then
                ' SubTotalCalc has already read this box above, so clearing it only changes the
                ' position used on the next run.
                chkSumPosTop.Checked = False
            End If
            HideSubkeyCols()
            grdResult.Focus()

        Catch ex As Exception
            MessageBox.Show("-- 에러 --" & vbCrLf & ex.Message & vbCrLf & "-- 관리자에게 문의하세요. --")
        End Try
    End Sub

    ''' <summary>
    ''' SubTotal
    ''' </summary>
    Private Sub SubTotalCalc()

        ' The position must be set before any Subtotal call, because it decides where the total
        ' row is inserted.
        If chkSumPosTop.Checked = True Then
            grdResult.SubtotalPosition = SubtotalPositionEnum.AboveData  '소계가 맨 위에 올 지 (맨 밑에 올 지) 결정
        Else
            grdResult.SubtotalPosition = SubtotalPositionEnum.BelowData  '소계가 맨 위에 올 지 (맨 밑에 올 지) 결정
        End If

        For Each colTemp As C1.Win.C1FlexGrid.Column In grdResult.Cols
            Try
                ' InStr with text compare returns 0 when the word is absent. A column is summed if
                ' its name contains any one of the five words.
                If (InStr(colTemp.Name, "수량", CompareMethod.Text) <> 0) OrElse (InStr(colTemp.Name, "의뢰량", CompareMethod.Text) <> 0) _
                    OrElse (InStr(colTemp.Name, "생산량", CompareMethod.Text) <> 0) OrElse (InStr(colTemp.Name, "합계", CompareMethod.Text) <> 0) _
                    OrElse (InStr(colTemp.Name, "금액", CompareMethod.Text) <> 0) Then
                    ' Group column -1 at level 0 gives a total over the whole grid, not per group.
                    ' A failure on one column is only printed, and the loop goes on.
                    grdResult.Subtotal(AggregateEnum.Sum, 0, -1, colTemp.Index, "소계") 'Sub Total 계산
                End If
            Catch ex As Exception
                Debug.Print("집계 오류")
            End Try
        Next

        If chkSumPosTop.Checked = True Then
            ' Freezing one row keeps a total row at the top visible while scrolling.
            grdResult.Rows.Frozen = 1
        Else
            grdResult.Rows.Frozen = 0
        End If

        If grdResult.SubtotalPosition = SubtotalPositionEnum.AboveData Then  '소계가 위 있으면
            ' Passes 2 when the total row sits above the data, for one extra row before it, and 1
            ' otherwise.
            modGlobalFunction.GridNumbering2(grdResult, 2)
        Else
            modGlobalFunction.GridNumbering2(grdResult, 1)
        End If

    End Sub

    ''' <summary>
    ''' 항목별 소수점 지정
    ''' </summary>
    Private Sub SetDecFormat()

        For Each colTemp As C1.Win.C1FlexGrid.Column In grdResult.Cols
            Try
                Select Case cboSelectJob.SelectedValue.ToString
                    Case "생산의뢰_전표열람현황"
                        If InStr(colTemp.Name, "열람일시", CompareMethod.Text) Then
                            colTemp.Format = "f" '열람 일시는 소수점 없음 "f"
                        End If

                    Case "매입"
                        ' The bitwise Or of two InStr results is nonzero when either word is
                        ' found, so this acts like a logical Or.
                        If InStr(colTemp.Name, "단가", CompareMethod.Text) Or InStr(colTemp.Name, "합계", CompareMethod.Text) Then
                            colTemp.Format = "N3"
                        ElseIf InStr(colTemp.Name, "수량", CompareMethod.Text) Then
                            colTemp.Format = "N0"
                        End If

                    Case Else
                        If InStr(colTemp.Name, "단가", CompareMethod.Text) Or InStr(colTemp.Name, "합계", CompareMethod.Text) Then
                            colTemp.Format = "N3"
                        ElseIf InStr(colTemp.Name, "수량", CompareMethod.Text) Then
                            colTemp.Format = "N0"
                        End If
                        ' This second test runs after the first, so in this branch any 단가 or 합계
                        ' column ends as N0. For example, a column named 판매단가 first gets N3 and
                        ' then N0. Only the 매입 case keeps N3.
                        If InStr(colTemp.Name, "의뢰량", CompareMethod.Text) Or InStr(colTemp.Name, "생산량", CompareMethod.Text) Or _
                            InStr(colTemp.Name, "수량", CompareMethod.Text) Or InStr(colTemp.Name, "금액", CompareMethod.Text) Or _
                            InStr(colTemp.Name, "단가", CompareMethod.Text) Or InStr(colTemp.Name, "합계", CompareMethod.Text) Then
                            colTemp.Format = "N0"
                        End If
                End Select

            Catch ex As Exception
                Debug.Print("집계 오류")
            End Try
        Next
    End Sub
End Class
