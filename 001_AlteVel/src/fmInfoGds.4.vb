' Keeps a product entry panel in step with the product grid, and adds new lookup values for its
' drop-down lists. Each change of grid selection copies the chosen row into the entry controls,
' with null cells turned into blanks, zeros or "미지정". The form's keys route to the new, save and
' search actions. Enter in the search box looks up a product code and moves the grid to it. The
' add labels insert a value into a lookup table and refill the matching dataset table that feeds
' the drop-downs.
Imports C1.Win.C1FlexGrid
Imports System.Data.SqlClient
Imports C1.C1Excel


Partial Public Class fmInfoGds
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads each field of row r1 by column name, so the grid's column order does not matter. Row
    ''' values below 1 stop the load, so row 0 and any negative row leave the controls as they are.
    ''' </summary>
    Private Sub InputDataLoad(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs)
        If e.NewRange.r1 < 1 Then Exit Sub

        ' Null cells become empty text. The code is written both to the read-only label and to the
        ' editable box, so the label keeps the loaded code while the box is edited.
        lbl품목코드.Text = IIf(IsDBNull(fGrid.Item(e.NewRange.r1, "품목코드")), "", fGrid.Item(e.NewRange.r1, "품목코드"))
        txt품목코드.Text = IIf(IsDBNull(fGrid.Item(e.NewRange.r1, "품목코드")), "", fGrid.Item(e.NewRange.r1, "품목코드"))
        txt품명.Text = IIf(IsDBNull(fGrid.Item(e.NewRange.r1, "품명")), "", fGrid.Item(e.NewRange.r1, "품명"))
        txt특징.Text = IIf(IsDBNull(fGrid.Item(e.NewRange.r1, "특징")), "", fGrid.Item(e.NewRange.r1, "특징"))
        txt단위.Text = IIf(IsDBNull(fGrid.Item(e.NewRange.r1, "단위")), "", fGrid.Item(e.NewRange.r1, "단위"))
        ' A combo is set only when its list has at least one item. A null cell asks the combo for
        ' the value "미지정" instead of leaving the previous choice.
        If cbo계정.Items.Count >= 1 Then cbo계정.SelectedValue = IIf(IsDBNull(fGrid.Item(e.NewRange.r1, "계정")), "미지정", fGrid.Item(e.NewRange.r1, "계정"))
        If cbo그룹.Items.Count >= 1 Then cbo그룹.SelectedValue = IIf(IsDBNull(fGrid.Item(e.NewRange.r1, "그룹")), "미지정", fGrid.Item(e.NewRange.r1, "그룹"))
        If cbo아이템.Items.Count >= 1 Then cbo아이템.SelectedValue = IIf(IsDBNull(fGrid.Item(e.NewRange.r1, "item")), "미지정", fGrid.Item(e.NewRange.r1, "item"))
        If cbo구분1.Items.Count >= 1 Then cbo구분1.SelectedValue = IIf(IsDBNull(fGrid.Item(e.NewRange.r1, "구분1")), "미지정", fGrid.Item(e.NewRange.r1, "구분1"))
        If cbo구분2.Items.Count >= 1 Then cbo구분2.SelectedValue = IIf(IsDBNull(fGrid.Item(e.NewRange.r1, "구분2")), "미지정", fGrid.Item(e.NewRange.r1, "구분2"))
        If cbo구분3.Items.Count >= 1 Then cbo구분3.SelectedValue = IIf(IsDBNull(fGrid.Item(e.NewRange.r1, "구분3")), "미지정", fGrid.Item(e.NewRange.r1, "구분3"))
        ' Numeric controls take 0 for a null cell, so a missing price shows as 0 rather than
        ' blank.
        txtUP.Value = IIf(IsDBNull(fGrid.Item(e.NewRange.r1, "U/P")), 0, fGrid.Item(e.NewRange.r1, "U/P"))
        txtPP.Value = IIf(IsDBNull(fGrid.Item(e.NewRange.r1, "P/P")), 0, fGrid.Item(e.NewRange.r1, "P/P"))
        ' A check box is ticked whenever the cell is not null, whatever the cell holds. For
        ' example, an empty string still ticks it; only DBNull clears it.
        chk단종여부.Checked = Not IsDBNull(fGrid.Item(e.NewRange.r1, "단종여부"))
        chk재고유무.Checked = Not IsDBNull(fGrid.Item(e.NewRange.r1, "재고유무"))
        txt포장수량.Value = IIf(IsDBNull(fGrid.Item(e.NewRange.r1, "포장수량")), 0, fGrid.Item(e.NewRange.r1, "포장수량"))
        txt인증정보.Text = IIf(IsDBNull(fGrid.Item(e.NewRange.r1, "인증정보")), "", fGrid.Item(e.NewRange.r1, "인증정보"))
        txtKS고효율인증번호.Text = IIf(IsDBNull(fGrid.Item(e.NewRange.r1, "KS고효율인증번호")), "", fGrid.Item(e.NewRange.r1, "KS고효율인증번호"))
        txt정격입력전류.Text = IIf(IsDBNull(fGrid.Item(e.NewRange.r1, "정격입력전류")), "", fGrid.Item(e.NewRange.r1, "정격입력전류"))
        txt광효율.Text = IIf(IsDBNull(fGrid.Item(e.NewRange.r1, "광효율")), "", fGrid.Item(e.NewRange.r1, "광효율"))
        txt정격광속도.Text = IIf(IsDBNull(fGrid.Item(e.NewRange.r1, "정격광속도")), "", fGrid.Item(e.NewRange.r1, "정격광속도"))
        txt색온도.Text = IIf(IsDBNull(fGrid.Item(e.NewRange.r1, "색온도")), "", fGrid.Item(e.NewRange.r1, "색온도"))
        txt역률.Text = IIf(IsDBNull(fGrid.Item(e.NewRange.r1, "역률")), "", fGrid.Item(e.NewRange.r1, "역률"))
        txt연색성.Text = IIf(IsDBNull(fGrid.Item(e.NewRange.r1, "연색성")), "", fGrid.Item(e.NewRange.r1, "연색성"))
        txt인증메모.Text = IIf(IsDBNull(fGrid.Item(e.NewRange.r1, "인증메모")), "", fGrid.Item(e.NewRange.r1, "인증메모"))
    End Sub

    ''' <summary>
    ''' Resets the panel for a new entry. Combos go to their first item rather than to "미지정", and
    ''' are left alone when empty. Focus moves to the code box partway through, and the remaining
    ''' boxes are still cleared after that.
    ''' </summary>
    Private Sub InputDataClear()
        lbl품목코드.Text = ""
        txt품목코드.Text = ""
        txt품명.Text = ""
        txt특징.Text = ""
        txt단위.Text = ""
        If cbo계정.Items.Count >= 1 Then cbo계정.SelectedIndex = 0
        If cbo그룹.Items.Count >= 1 Then cbo그룹.SelectedIndex = 0
        If cbo아이템.Items.Count >= 1 Then cbo아이템.SelectedIndex = 0
        If cbo구분1.Items.Count >= 1 Then cbo구분1.SelectedIndex = 0
        If cbo구분2.Items.Count >= 1 Then cbo구분2.SelectedIndex = 0
        If cbo구분3.Items.Count >= 1 Then cbo구분3.SelectedIndex = 0
        txtUP.Value = 0
        txtPP.Value = 0
        chk단종여부.Checked = False
        chk재고유무.Checked = False
        txt포장수량.Value = 0
        txt품목코드.Focus()
        txt인증정보.Text = ""
        txtKS고효율인증번호.Text = ""
        txt정격입력전류.Text = ""
        txt광효율.Text = ""
        txt정격광속도.Text = ""
        txt색온도.Text = ""
        txt역률.Text = ""
        txt연색성.Text = ""
        txt인증메모.Text = ""
    End Sub

    ''' <summary>
    ''' Every row or column change in the grid reloads the panel, so moving across columns of the
    ''' same row reloads the same data.
    ''' </summary>
    Private Sub fGrid_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fGrid.AfterRowColChange
        InputDataLoad(sender, e)
    End Sub

    ''' <summary>
    ''' Only F3 (new), F5 (save), F7 (search box) and plain F11 (grid) do anything. The other cases
    ''' are empty and swallow nothing.
    ''' </summary>
    Private Sub fmInfoGds_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                btnNew_Click(sender, e)

            Case Keys.F5
                btnSave_Click(sender, e)

            Case Keys.F6

            Case Keys.F7
                txtFindKey.Focus()

            Case Keys.F8

            Case Keys.F9

            ' This case is tested before plain F11. So F11 with Control held matches here and does
            ' nothing, while F11 without Control falls to the next case.
            Case Keys.F11 And e.Control

            Case Keys.F11
                fGrid.Focus()

            Case Keys.F12

            Case Keys.Left And e.Alt

            Case Keys.Right And e.Alt

            Case Keys.Up And e.Alt

            Case Keys.Down And e.Alt

            Case Keys.Home And e.Alt

        End Select
    End Sub

    ''' <summary>
    ''' Checks the trimmed code first, then the trimmed name. Only the first blank field is reported
    ''' and focused. True is returned only when both hold text.
    ''' </summary>
    Private Function InputDataOK() As Boolean
        InputDataOK = False

        If txt품목코드.Text.Trim = "" Then
            MessageBox.Show("품목코드가 없습니다.", "입력값 체크 오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txt품목코드.Focus()
        ElseIf txt품명.Text.Trim = "" Then
            MessageBox.Show("품명이 없습니다.", "입력값 체크 오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txt품명.Focus()
        Else
            InputDataOK = True
        End If
    End Function


    ''' <summary>
    ''' Switches the input method to alphabetic whenever the code box gets focus, so codes are typed
    ''' in Latin letters.
    ''' </summary>
    Private Sub txt품목코드_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt품목코드.GotFocus
        txt품목코드.ImeMode = Windows.Forms.ImeMode.Alpha
    End Sub

    ''' <summary>
    ''' Shared by every entry control. Marking Enter as handled stops it from reaching the control.
    ''' Focus then moves to the next tab-stop control, wrapping from the last control back to the
    ''' first.
    ''' </summary>
    Private Sub txt품목코드_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
    txt품목코드.KeyPress, txt품명.KeyPress, txt특징.KeyPress, txt단위.KeyPress, txtPP.KeyPress, txtUP.KeyPress, chk단종여부.KeyPress, txt포장수량.KeyPress, _
    chk재고유무.KeyPress, cbo구분1.KeyPress, cbo구분2.KeyPress, cbo구분3.KeyPress, cbo계정.KeyPress, cbo그룹.KeyPress, cbo아이템.KeyPress, txt인증정보.KeyPress, _
    txtKS고효율인증번호.KeyPress, txt정격입력전류.KeyPress, txt광효율.KeyPress, txt정격광속도.KeyPress, txt색온도.KeyPress, txt역률.KeyPress, txt연색성.KeyPress, txt인증메모.KeyPress


        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub

    ''' <summary>
    ''' Adds one value to a lookup table chosen by which label was clicked. The user needs the
    ''' base-info add permission. An empty reply to the input box, as Cancel gives, stops here. A
    ''' reply of only spaces passes the check and is trimmed to an empty name in the SQL.
    ''' </summary>
    Private Sub lbl그룹추가_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl계정추가.Click, lbl그룹추가.Click, lbl아이템추가.Click, lbl구분1추가.Click, lbl구분2추가.Click, lbl구분3추가.Click
        Dim InputTableName As String = ""
        Dim InputTableKey As String = ""
        Dim inputVal As String
        Dim InsertSQL As String = ""

        '관리자 권한 체크
        If UserPermission.P_BASE_INFO_ADD = False Then
            MessageBox.Show("권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        '공통사항
        Select Case sender.Name       '대상테이블 결정
            ' The label name gives the title used in the input box and in the result messages.
            Case "lbl그룹추가" : InputTableName = "그룹추가"
            Case "lbl계정추가" : InputTableName = "계정추가"
            Case "lbl아이템추가" : InputTableName = "아이템추가"
            Case "lbl구분1추가" : InputTableName = "구분1추가"
            Case "lbl구분2추가" : InputTableName = "구분2추가"
            Case "lbl구분3추가" : InputTableName = "구분3추가"
        End Select


        '입력값 받기
        inputVal = InputBox("", InputTableName)

        '입력값 체크
        If inputVal = "" Then Exit Sub

        '대상 테이블에 Insert 문 생성
        Try
            ' Builds a batch that puts the value into an NVARCHAR(50) variable and then inserts
            ' it. Quotes are doubled so the value stays one literal. For example, A'B becomes
            ' 'A''B'. A value longer than 50 characters is cut to 50 when assigned to the
            ' variable.
            Select Case sender.Name       '대상테이블 결정
                Case "lbl그룹추가"
                    InsertSQL &= "-- 변수 선언 시작                           " & vbNewLine
                    InsertSQL &= "DECLARE @그룹명    NVARCHAR(50)             " & vbNewLine
                    InsertSQL &= "SET @그룹명     = '" & inputVal.Trim.Replace("'", "''") & "'   " & vbNewLine

                    '최종 실행구문 Insert 하기
                    InsertSQL &= "INSERT INTO TBL_그룹                        " & vbNewLine
                    InsertSQL &= "           ( [그룹명]  )                    " & vbNewLine
                    InsertSQL &= "     VALUES                                 " & vbNewLine
                    InsertSQL &= "           ( @그룹명   )                    " & vbNewLine
                Case "lbl계정추가"
                    InsertSQL &= "-- 변수 선언 시작                           " & vbNewLine
                    InsertSQL &= "DECLARE @계정명    NVARCHAR(50)             " & vbNewLine
                    InsertSQL &= "SET @계정명     = '" & inputVal.Trim.Replace("'", "''") & "'   " & vbNewLine

                    InsertSQL &= "INSERT INTO TBL_계정                        " & vbNewLine
                    InsertSQL &= "           ( [계정명] )                     " & vbNewLine
                    InsertSQL &= "     VALUES                                 " & vbNewLine
                    InsertSQL &= "           ( @계정명 )                      " & vbNewLine
                Case "lbl아이템추가"
                    InsertSQL &= "-- 변수 선언 시작                            " & vbNewLine
                    InsertSQL &= "DECLARE @아이템명    NVARCHAR(50)            " & vbNewLine
                    InsertSQL &= "SET @아이템명     = '" & inputVal.Trim.Replace("'", "''") & "'  " & vbNewLine

                    InsertSQL &= "INSERT INTO TBL_아이템                       " & vbNewLine
                    InsertSQL &= "           ( [아이템명] )                    " & vbNewLine
                    InsertSQL &= "     VALUES                                  " & vbNewLine
                    InsertSQL &= "           ( @아이템명 )                     " & vbNewLine
                Case "lbl구분1추가"
                    InsertSQL &= "-- 변수 선언 시작                           " & vbNewLine
                    InsertSQL &= "DECLARE @구분1명    NVARCHAR(50)            " & vbNewLine
                    InsertSQL &= "SET @구분1명     = '" & inputVal.Trim.Replace("'", "''") & "'  " & vbNewLine

                    InsertSQL &= "INSERT INTO TBL_구분1                       " & vbNewLine
                    InsertSQL &= "           ( [구분1] )                    " & vbNewLine
                    InsertSQL &= "     VALUES                                 " & vbNewLine
                    InsertSQL &= "           ( @구분1명 )                     " & vbNewLine
                Case "lbl구분2추가"
                    InsertSQL &= "-- 변수 선언 시작                           " & vbNewLine
                    InsertSQL &= "DECLARE @구분2명    NVARCHAR(50)            " & vbNewLine
                    InsertSQL &= "SET @구분2명     = '" & inputVal.Trim.Replace("'", "''") & "'  " & vbNewLine

                    InsertSQL &= "INSERT INTO TBL_구분2                       " & vbNewLine
                    InsertSQL &= "           ( [구분2] )                    " & vbNewLine
                    InsertSQL &= "     VALUES                                 " & vbNewLine
                    InsertSQL &= "           ( @구분2명 )                     " & vbNewLine
                Case "lbl구분3추가"
                    InsertSQL &= "-- 변수 선언 시작                           " & vbNewLine
                    InsertSQL &= "DECLARE @구분3명    NVARCHAR(50)            " & vbNewLine
                    InsertSQL &= "SET @구분3명     = '" & inputVal.Trim.Replace("'", "''") & "'  " & vbNewLine

                    InsertSQL &= "INSERT INTO TBL_구분3                       " & vbNewLine
                    InsertSQL &= "           ( [구분3] )                    " & vbNewLine
                    InsertSQL &= "     VALUES                                 " & vbNewLine
                    InsertSQL &= "           ( @구분3명 )                     " & vbNewLine
            End Select
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try

        '최종 Insert 실행
        Try
            ' Only a return of 0 counts as success. A return of 1 is reported as a duplicate. A
            ' return of -1 shows nothing, and any other value shows a generic stop message.
            Select Case RunQryInsert(InsertSQL)
                Case -1  '키 없이 저장 요청
                Case 1
                    MessageBox.Show("이미 저장된 " & InputTableName & " 입니다.", "저장오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Case 0
                    '저장 성공한 경우 콤보박스 리프레쉬 처리

                    Select Case sender.Name       '대상테이블 결정
                        ' Only the table matching the clicked label is refilled. This makes the
                        ' new value appear in its combo without reloading the other lists.
                        Case "lbl그룹추가" : Me.그룹목록TableAdapter.Fill(Me.VELTAFEN21DBDataSet.그룹목록)
                        Case "lbl계정추가" : Me.계정목록TableAdapter.Fill(Me.VELTAFEN21DBDataSet.계정목록)
                        Case "lbl아이템추가" : Me.아이템목록TableAdapter.Fill(Me.VELTAFEN21DBDataSet.아이템목록)
                        Case "lbl구분1추가" : Me.구분1목록TableAdapter.Fill(Me.VELTAFEN21DBDataSet.구분1목록)
                        Case "lbl구분2추가" : Me.구분2목록TableAdapter.Fill(Me.VELTAFEN21DBDataSet.구분2목록)
                        Case "lbl구분3추가" : Me.구분3목록TableAdapter.Fill(Me.VELTAFEN21DBDataSet.구분3목록)
                    End Select

                    MessageBox.Show(InputTableName & " 저장 성공", "저장성공", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

                Case Else
                    MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Selecting all on focus lets a new search term replace the old one as soon as typing starts.
    ''' The input method is switched on the form to Hangul.
    ''' </summary>
    Private Sub txtFindKey_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFindKey.GotFocus
        Me.ImeMode = Windows.Forms.ImeMode.Hangul
        sender.SelectAll()
        Call txtBoxGotFocusColor(sender, e)
    End Sub

    ''' <summary>
    ''' Enter on a blank box clears it and moves on. If the text matches lastfindstring, the
    ''' previous ReciveValue1 is reused without a new lookup. Otherwise the value is reset,
    ''' mFindGdsTextBoxKeydonw is called, and an empty ReciveValue1 afterwards ends the search.
    ''' </summary>
    Private Sub txtFindList1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFindKey.KeyDown
        Dim txt As TextBox = CType(sender, TextBox)
        Select Case e.KeyCode
            Case Keys.Enter
                txt.SelectAll()
                If txt.Text.Trim = "" Then
                    txt.Text = ""
                    Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
                    Exit Sub
                Else
                    If txt.Text.Trim = lastfindstring Then
                    Else
                        InitReciveValue()
                        mFindGdsTextBoxKeydonw(txt.Text.Trim)
                        If ReciveValue1 = "" Then Exit Sub
                    End If
                    ' FindRow starts at row 1 in the code column. It does a case-insensitive,
                    ' whole-value match and wraps to the top when it reaches the end.
                    fGrid.Row = fGrid.FindRow(ReciveValue1, 1, fGrid.Cols("품목코드").Index, False, True, True)
                    ' Scrolls so the found row is the first visible row, and the focus move then
                    ' shows it selected. lastdrpos is advanced on every jump, repeats included.
                    fGrid.TopRow = fGrid.Row
                    fGrid.Focus()
                    lastdrpos += 1
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Pairs with the got-focus handler, so the box's highlight colour is undone when the search
    ''' box is left.
    ''' </summary>
    Private Sub txtFindKey_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFindKey.LostFocus
        Call txtBoxLostFocusColor(sender, e)
    End Sub
End Class
