Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid
Imports Microsoft.Win32

''' <summary>
''' 화면들이 함께 쓰는 함수 : 레지스트리, 화면간 값 주고받기, 그리드, 엑셀, 인쇄, 날짜, 할인, 클립보드, 품목 조회.
''' </summary>
Module modGlobalFunction

    '****************************************************************************************************************************************
    ' 레지스트리 : HKEY_CURRENT_USER\root\appName 아래 문자열 값
    '****************************************************************************************************************************************
    ''' <summary>저장된 값이 없으면 defaultValue 를 문자열로 돌려준다.</summary>
    Public Function Reg_Get_Value(ByVal root As String, ByVal appName As String, ByVal keyName As String, ByVal defaultValue As Object) As String
        ' OpenSubKey opens read-only and yields Nothing when the key path does not exist, which
        ' falls through to the default.
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(root & "\" & appName)
            Dim value As Object = Nothing
            If key IsNot Nothing Then value = key.GetValue(keyName)
            ' A missing key or value returns the default as text; Convert.ToString turns a Nothing
            ' default into "".
            If value Is Nothing Then Return Convert.ToString(defaultValue)
            Return Convert.ToString(value)
        End Using
    End Function

    Public Sub Reg_Set_Value(ByVal root As String, ByVal appName As String, ByVal keyName As String, ByVal value As Object)
        ' CreateSubKey opens the key for writing, creating it and any missing parents; every value
        ' is stored as a string.
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(root & "\" & appName)
            key.SetValue(keyName, Convert.ToString(value))
        End Using
    End Sub

    '****************************************************************************************************************************************
    ' 화면간 데이타 주고 받기 초기화
    '****************************************************************************************************************************************
    Public Sub InitSendValue()
        ' Resets all fifteen send slots to "" so values from one form's call do not reach the next
        ' form opened.
        SendValue1 = "" : SendValue2 = "" : SendValue3 = "" : SendValue4 = "" : SendValue5 = ""
        SendValue6 = "" : SendValue7 = "" : SendValue8 = "" : SendValue9 = "" : SendValueA = ""
        SendValueB = "" : SendValueC = "" : SendValueD = "" : SendValueE = "" : SendValueF = ""
    End Sub

    Public Sub InitReciveValue()
        ' Resets all twenty-two return slots; forms call this before filling their own so unused
        ' slots read "" to the caller.
        ReciveValue1 = "" : ReciveValue2 = "" : ReciveValue3 = "" : ReciveValue4 = "" : ReciveValue5 = ""
        ReciveValue6 = "" : ReciveValue7 = "" : ReciveValue8 = "" : ReciveValue9 = "" : ReciveValueA = ""
        ReciveValueB = "" : ReciveValueC = "" : ReciveValueD = "" : ReciveValueE = "" : ReciveValueF = ""
        ReciveValueG = "" : ReciveValueH = "" : ReciveValueI = "" : ReciveValueJ = "" : ReciveValueK = ""
        ReciveValueL = "" : ReciveValueM = ""
    End Sub

    '****************************************************************************************************************************************
    ' 그리드
    '****************************************************************************************************************************************
    ''' <summary>고정열(0)에 1부터 행번호를 매긴다.</summary>
    Public Sub GridNumbering(ByVal grid As C1FlexGrid)
        ' Starts at the first row under the fixed header rows, so with one header row the first
        ' data row gets 1.
        GridNumbering2(grid, grid.Rows.Fixed)
    End Sub

    ''' <summary>startRow 부터 1, 2, 3 ... (위쪽 소계행이 있으면 2 부터)</summary>
    Public Sub GridNumbering2(ByVal grid As C1FlexGrid, ByVal startRow As Integer)
        For r As Integer = startRow To grid.Rows.Count - 1
            ' Writes into column 0; with startRow 2, row 2 gets 1 and row 3 gets 2.
            grid(r, 0) = r - startRow + 1
        Next
    End Sub

    ''' <summary>OwnerDrawCell 에서 쓰는 강조 스타일 이름</summary>
    Public Enum GridStyleNames
        긍정_전경강조
        부정_배경강조
    End Enum

    Public Function GridStyleSetName(ByVal styleName As GridStyleNames) As String
        ' The enum member's name is used as the style name, so the style is registered and looked
        ' up under the same Korean text.
        Return styleName.ToString()
    End Function

    ''' <summary>강조 스타일을 그리드에 등록한다.</summary>
    Public Sub GridStyleEnable(ByVal grid As C1FlexGrid)
        ' Styles.Add returns the new style, whose colour is set in the same statement.
        grid.Styles.Add(GridStyleSetName(GridStyleNames.긍정_전경강조)).ForeColor = Color.Blue
        grid.Styles.Add(GridStyleSetName(GridStyleNames.부정_배경강조)).BackColor = Color.LightPink
    End Sub

    ''' <summary>col 열의 데이타행 합계</summary>
    Public Function CalcColSum(ByVal grid As C1FlexGrid, ByVal col As Integer) As Decimal
        Dim sum As Decimal = 0
        ' Fixed header rows are skipped, and cells that are empty or not numeric add nothing.
        For r As Integer = grid.Rows.Fixed To grid.Rows.Count - 1
            If IsNumeric(grid(r, col)) Then sum += CDec(grid(r, col))
        Next
        Return sum
    End Function

    ''' <summary>전표 상세 한 행의 값을 지운다(행번호 열 제외).</summary>
    Public Sub InitSlipGridRow(ByVal grid As C1FlexGrid, ByVal row As Integer)
        ' Starts after the fixed columns, so the row number in column 0 survives.
        For c As Integer = grid.Cols.Fixed To grid.Cols.Count - 1
            grid(row, c) = Nothing
        Next
    End Sub

    ''' <summary>저장 위치를 물어 그리드를 엑셀 파일로 저장한다.</summary>
    Public Sub ExportXLS(ByVal owner As Form, ByVal grid As C1FlexGrid, ByVal title As String)
        ' Characters not allowed in file names become '_' so the title can be offered as the
        ' default file name.
        For Each ch As Char In IO.Path.GetInvalidFileNameChars()
            title = title.Replace(ch, "_"c)
        Next
        Using dlg As New SaveFileDialog()
            dlg.Filter = "Excel 파일 (*.xls)|*.xls"
            dlg.FileName = title & ".xls"
            ' Cancelling the dialog returns without writing a file or showing the message.
            If dlg.ShowDialog(owner) <> DialogResult.OK Then Exit Sub
            grid.SaveExcel(dlg.FileName)
        End Using
        MessageBox.Show(owner, "엑셀 파일로 저장하였습니다.", "엑셀 저장", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    '****************************************************************************************************************************************
    ' 인쇄 : p1 - p2 사각형 안에 글자를 쓰고, bLine 이면 지정한 변에 선을 긋는다.
    '****************************************************************************************************************************************
    Public Sub DrawTextString(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal p1 As Point, ByVal p2 As Point, ByVal text As String,
                              ByVal fontName As String, ByVal textColor As Color, ByVal fontSize As Single, ByVal style As FontStyle,
                              ByVal align As ContentAlignment, ByVal bWordWrap As Boolean, ByVal lineColor As Color, ByVal lineWidth As Single,
                              ByVal bLine As Boolean, ByVal bLeft As Boolean, ByVal bTop As Boolean, ByVal bRight As Boolean, ByVal bBottom As Boolean,
                              ByVal bFill As Boolean)
        ' p1 is the top-left and p2 the bottom-right corner; the width and height are their
        ' differences.
        Dim rect As New RectangleF(p1.X, p1.Y, p2.X - p1.X, p2.Y - p1.Y)
        If bFill Then
            ' The fill uses lineColor and is painted first so the lines and text land on top.
            Using b As New SolidBrush(lineColor)
                e.Graphics.FillRectangle(b, rect)
            End Using
        End If
        If bLine Then
            Using pen As New Pen(lineColor, lineWidth)
                ' Each side is drawn independently along the rectangle's edge, so any mix of sides
                ' is possible.
                If bLeft Then e.Graphics.DrawLine(pen, p1.X, p1.Y, p1.X, p2.Y)
                If bTop Then e.Graphics.DrawLine(pen, p1.X, p1.Y, p2.X, p1.Y)
                If bRight Then e.Graphics.DrawLine(pen, p2.X, p1.Y, p2.X, p2.Y)
                If bBottom Then e.Graphics.DrawLine(pen, p1.X, p2.Y, p2.X, p2.Y)
            End Using
        End If
        ' Empty text still gets its fill and lines; only the text drawing is skipped.
        If String.IsNullOrEmpty(text) Then Exit Sub

        Using f As New Font(fontName, fontSize, style), b As New SolidBrush(textColor), sf As New StringFormat()
            ' The horizontal part of the alignment picks Near, Center or Far; the Else branch
            ' takes the Right values.
            Select Case align
                Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft
                    sf.Alignment = StringAlignment.Near
                Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                    sf.Alignment = StringAlignment.Center
                Case Else
                    sf.Alignment = StringAlignment.Far
            End Select
            ' The vertical part is read the same way: Top, Middle, then Bottom in the Else branch.
            Select Case align
                Case ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight
                    sf.LineAlignment = StringAlignment.Near
                Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight
                    sf.LineAlignment = StringAlignment.Center
                Case Else
                    sf.LineAlignment = StringAlignment.Far
            End Select
            ' This assignment replaces the flags, so NoClip must be OR-ed in after it.
            If Not bWordWrap Then sf.FormatFlags = StringFormatFlags.NoWrap
            ' NoClip: on Mono's print path a text's layout box otherwise stays as the clip for what follows.
            sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.NoClip
            ' Mono's printer surface (the one graphics whose visible clip reads empty) places text in points
            ' whatever the PageUnit, so the box is given in points there.
            If e.Graphics.VisibleClipBounds.IsEmpty Then
                ' k turns the box into points: with a Pixel unit at 96 dpi k is 0.75, so x 200
                ' becomes 150; any other unit is taken as hundredths of an inch, so x 100 becomes
                ' 72.
                Dim k As Single = 72.0F / If(e.Graphics.PageUnit = GraphicsUnit.Pixel, e.Graphics.DpiX, 100.0F)
                rect = New RectangleF(rect.X * k, rect.Y * k, rect.Width * k, rect.Height * k)
            End If
            e.Graphics.DrawString(text, f, b, rect, sf)
        End Using
    End Sub

    '****************************************************************************************************************************************
    ' 날짜 : 날짜 문자열이 속한 달의 첫날 / 마지막날
    '****************************************************************************************************************************************
    Public Function DateFirstDayOfString(ByVal dateString As String) As Date
        ' CDate throws if the string is not a date, and the time part is dropped.
        Dim d As Date = CDate(dateString)
        Return New Date(d.Year, d.Month, 1)
    End Function

    Public Function DateLastDayOfString(ByVal dateString As String) As Date
        ' The first day plus one month minus one day gives the last day, so month length and leap
        ' years come from Date arithmetic.
        Return DateFirstDayOfString(dateString).AddMonths(1).AddDays(-1)
    End Function

    '****************************************************************************************************************************************
    ' 할인
    '****************************************************************************************************************************************
    ''' <summary>단가에 할인율(%)을 적용한 금액(원 단위 반올림)</summary>
    Public Function CalcDcRateToMoney(ByVal money As Decimal, ByVal dcRate As Decimal) As Decimal
        ' Keeps (100 - rate)% of the price and rounds halves away from zero: 10,000 at 15 gives
        ' 8,500, and 1,005 at 10 gives 904.5, which becomes 905.
        Return Math.Round(money * (100 - dcRate) / 100, 0, MidpointRounding.AwayFromZero)
    End Function

    ''' <summary>매출처의 할인율, 없으면 "0"</summary>
    Public Function GetClientDcRate(ByVal clientCode As String) As String
        Using con As New SqlConnection(SqlConnectString.ConnectionString),
              cmd As New SqlCommand("SELECT ISNULL(할인율,0) FROM 매출처code WHERE 업체code = @업체code", con)
            cmd.Parameters.AddWithValue("@업체code", clientCode)
            con.Open()
            Dim o As Object = cmd.ExecuteScalar()
            ' No matching client yields Nothing from ExecuteScalar, and a null rate is already
            ' turned into 0 by ISNULL; both give "0".
            Return If(o Is Nothing OrElse IsDBNull(o), "0", Convert.ToString(o))
        End Using
    End Function

    ''' <summary>이 거래처에 이 품목을 마지막으로 판 단가를 ReciveValue1 에 돌려준다(없으면 "").</summary>
    Public Sub RemindPrice(ByVal slipType As enumSlipTypeCode, ByVal clientCode As String, ByVal clientName As String,
                           ByVal gdsCode As String, ByVal gdsName As String)
        ReciveValue1 = ""
        ' Rows are ordered newest first by slip date, then by the higher slip number, so the first
        ' row read is the latest sale of this item to this client.
        Dim sql As String = "SELECT SD.단가 FROM [sale-sub] AS SD LEFT OUTER JOIN sale AS SM ON SD.[sale no] = SM.[sale no] " &
                            "WHERE SM.업체code = @업체code AND SD.code = @code ORDER BY SM.일자 DESC, SD.[sale no] DESC"
        Using con As New SqlConnection(SqlConnectString.ConnectionString), cmd As New SqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@업체code", clientCode)
            cmd.Parameters.AddWithValue("@code", gdsCode)
            con.Open()
            Using rdr As SqlDataReader = cmd.ExecuteReader()
                ' Only the first row is read; no sale or a null price leaves ReciveValue1 as "".
                If rdr.Read() AndAlso Not IsDBNull(rdr(0)) Then ReciveValue1 = Convert.ToString(rdr(0))
            End Using
        End Using
    End Sub

    '****************************************************************************************************************************************
    ' 클립보드
    '****************************************************************************************************************************************
    Public Sub ClipboardSet(ByVal value As Object)
        ' Nothing or an empty string is skipped, since Clipboard.SetText rejects empty text.
        If IsNothing(value) OrElse Convert.ToString(value) = "" Then Exit Sub
        Clipboard.SetText(Convert.ToString(value))
    End Sub

    Public Function ClipboardGet() As String
        ' Returns "" when the clipboard holds no text.
        Return Clipboard.GetText()
    End Function

    '****************************************************************************************************************************************
    ' 입력상자
    '****************************************************************************************************************************************
    ''' <summary>폼 안의 모든 TextBox 내용을 지운다.</summary>
    Public Sub ClearAllTextbox(ByVal parent As Control)
        For Each c As Control In parent.Controls
            ' TextBoxBase also covers RichTextBox and MaskedTextBox.
            If TypeOf c Is TextBoxBase Then c.Text = ""
            ' Recurses into every child, so text boxes inside panels and group boxes are cleared
            ' too.
            ClearAllTextbox(c)
        Next
    End Sub

    Public Sub txtBoxGotFocusColor(ByVal sender As Object, ByVal e As EventArgs)
        ' Has the EventHandler signature so it can be attached to any control's GotFocus;
        ' txtBoxLostFocusColor restores the default background.
        CType(sender, Control).BackColor = Color.LightYellow
    End Sub

    Public Sub txtBoxLostFocusColor(ByVal sender As Object, ByVal e As EventArgs)
        CType(sender, Control).BackColor = SystemColors.Window
    End Sub

    '****************************************************************************************************************************************
    ' 품목 조회 : fmSlipFindGds 가 SendValue1(검색어), SendValue2(거래처코드)를 읽고 ReciveValue 에 고른 품목을 돌려준다.
    '****************************************************************************************************************************************
    Public Sub mFindGdsValidateEdit(ByVal sender As Object, ByVal e As ValidateEditEventArgs, ByVal grid As C1FlexGrid,
                                    ByVal startEditValue As String, ByVal clientCode As String)
        ' Clears the send slots before setting them, so only the term and client code reach the
        ' search form.
        InitSendValue()
        ' Takes the text being typed in the cell editor, not the stored cell value.
        SendValue1 = grid.Editor.Text.Trim
        SendValue2 = clientCode
        ' ShowDialog blocks until the search form closes; the chosen item comes back through the
        ' ReciveValue slots.
        fmSlipFindGds.ShowDialog()
        ' Clears again so the term does not leak to the next caller.
        InitSendValue()
    End Sub

    Public Sub mFindGdsTextBoxKeydonw(ByVal findText As String)
        InitSendValue()
        ' No client code is set here, so SendValue2 stays "" for the search form.
        SendValue1 = findText
        fmSlipFindGds.ShowDialog()
        InitSendValue()
    End Sub
End Module
