' Builds the T-SQL batches that add or change a row in the [dbo].[품목코드] item table from the values
' on the form, and loads the grid and lookup lists the form shows. MakeSqlNew and MakeSqlUpdate
' follow the same pattern. Each declares one variable per column and SETs each variable from a
' control through SqlText, SqlNumber or inline quote doubling. Each then runs one INSERT or UPDATE
' and ends with SELECT @품목코드, so the batch returns the item code. fmInfoGds_Load points every
' table adapter at SqlConnectString before the first Fill, fills the lookup tables once, and then
' calls GridDataReload, which refills only the item table. The export and import buttons are gated
' by UserPermission flags.
Partial Public Class fmInfoGds
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns any object into text for a quoted SQL literal by doubling each single quote, so O'Neil
    ''' becomes O''Neil inside the surrounding quotes. Convert.ToString gives an empty string for
    ''' Nothing and for DBNull, so a combo with no selection ends up as '' in the batch rather than
    ''' NULL.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    Private Shared Function SqlNumber(ByVal value As Object) As String
        ' Nothing and DBNull give NULL here, so the variable is set to NULL after the = sign.
        If value Is Nothing OrElse IsDBNull(value) Then Return "NULL"
        ' InvariantCulture keeps the decimal separator a dot whatever the PC's regional settings
        ' are, so 1234.5 is written as 1234.5 and not 1234,5, which SQL would read as two values.
        ' Convert.ToDecimal throws on a value that is not numeric; both builders call this inside
        ' their Try and then return an empty string.
        Return Convert.ToDecimal(value).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ' 신규 업데이트 구문 생성 
    Private Function MakeSqlNew() As String
        ' Builds the whole INSERT batch as one string. strResult stays empty unless every append
        ' finishes, so an empty return means the text could not be built.
        Dim strSql As String
        Dim strResult As String

        strResult = ""
        strSql = ""

        Try
            ' The batch declares one T-SQL variable per column first, so the VALUES list below
            ' only names variables and each control value is escaped in exactly one SET line.
            strSql += "-- 변수 선언 시작                                                         " & ControlChars.CrLf
            strSql += "-- 변수 선언 시작                                                         " & ControlChars.CrLf
            strSql += "DECLARE @품목코드    NVARCHAR(50)                                         " & ControlChars.CrLf
            strSql += "DECLARE @품명        NVARCHAR(50)                                         " & ControlChars.CrLf
            strSql += "DECLARE @특징        NVARCHAR(50)                                         " & ControlChars.CrLf
            strSql += "DECLARE @단위        NVARCHAR(50)                                         " & ControlChars.CrLf
            strSql += "DECLARE @계정        NVARCHAR(50)                                         " & ControlChars.CrLf
            strSql += "DECLARE @그룹        NVARCHAR(50)                                         " & ControlChars.CrLf
            strSql += "DECLARE @ITEM        NVARCHAR(50)                                         " & ControlChars.CrLf
            strSql += "DECLARE @구분1       NVARCHAR(50)                                         " & ControlChars.CrLf
            strSql += "DECLARE @구분2       NVARCHAR(50)                                         " & ControlChars.CrLf
            strSql += "DECLARE @구분3       NVARCHAR(50)                                         " & ControlChars.CrLf
            ' @UP, @PP and @포장수량 are INT while the rest are NVARCHAR(50). The number variables get
            ' a bare literal or NULL from SqlNumber, and the others get a quoted string.
            strSql += "DECLARE @UP          INT                                                  " & ControlChars.CrLf
            strSql += "DECLARE @PP          INT                                                  " & ControlChars.CrLf
            strSql += "DECLARE @생성일자    NVARCHAR(50)                                         " & ControlChars.CrLf
            strSql += "DECLARE @재고유무    NVARCHAR(50)                                         " & ControlChars.CrLf
            strSql += "DECLARE @단종여부    NVARCHAR(50)                                         " & ControlChars.CrLf
            strSql += "DECLARE @포장수량    INT                                                  " & ControlChars.CrLf
            strSql += "DECLARE @인증정보           NVARCHAR(50)                                  " & ControlChars.CrLf
            strSql += "DECLARE @KS고효율인증번호   NVARCHAR(50)                                  " & ControlChars.CrLf
            strSql += "DECLARE @정격입력전류       NVARCHAR(50)                                  " & ControlChars.CrLf
            strSql += "DECLARE @광효율             NVARCHAR(50)                                  " & ControlChars.CrLf
            strSql += "DECLARE @정격광속도         NVARCHAR(50)                                  " & ControlChars.CrLf
            strSql += "DECLARE @색온도             NVARCHAR(50)                                  " & ControlChars.CrLf
            strSql += "DECLARE @역률               NVARCHAR(50)                                  " & ControlChars.CrLf
            strSql += "DECLARE @연색성             NVARCHAR(50)                                  " & ControlChars.CrLf
            strSql += "DECLARE @인증메모           NVARCHAR(50)                                  " & ControlChars.CrLf
            strSql += "                                                                          " & ControlChars.CrLf
            ' Text boxes are trimmed and have their quotes doubled inline, the same escaping
            ' SqlText does. An empty box stores an empty string, not NULL. Example: ' A-01 '
            ' becomes SET @품목코드 = 'A-01'.
            strSql += "SET @품목코드 = '" & txt품목코드.Text.Trim.Replace("'", "''") & "'                           " & ControlChars.CrLf
            strSql += "SET @품명     = '" & txt품명.Text.Trim.Replace("'", "''") & "'                               " & ControlChars.CrLf
            strSql += "SET @특징     = '" & txt특징.Text.Trim.Replace("'", "''") & "'                               " & ControlChars.CrLf
            strSql += "SET @단위     = '" & txt단위.Text.Trim.Replace("'", "''") & "'                               " & ControlChars.CrLf
            ' Combos contribute their SelectedValue rather than the text they display, so the
            ' stored value is the bound value of the chosen entry.
            strSql += "SET @계정     = '" & SqlText(cbo계정.SelectedValue) & "'                           " & ControlChars.CrLf
            strSql += "SET @그룹     = '" & SqlText(cbo그룹.SelectedValue) & "'                           " & ControlChars.CrLf
            strSql += "SET @ITEM     = '" & SqlText(cbo아이템.SelectedValue) & "'                         " & ControlChars.CrLf
            strSql += "SET @구분1    = '" & SqlText(cbo구분1.SelectedValue) & "'                          " & ControlChars.CrLf
            strSql += "SET @구분2    = '" & SqlText(cbo구분2.SelectedValue) & "'                          " & ControlChars.CrLf
            strSql += "SET @구분3    = '" & SqlText(cbo구분3.SelectedValue) & "'                          " & ControlChars.CrLf
            ' SqlNumber puts no quotes around its result, so an empty value gives SET @UP = NULL
            ' and 1500 gives SET @UP = 1500.
            strSql += "SET @UP       =  " & SqlNumber(txtUP.Value) & "                                      " & ControlChars.CrLf
            strSql += "SET @PP       =  " & SqlNumber(txtPP.Value) & "                                      " & ControlChars.CrLf
            ' GETDATE() runs on the database server when the batch executes, so the creation date
            ' follows the server's clock. It is converted to text when it lands in the
            ' NVARCHAR(50) variable.
            strSql += "SET @생성일자 = GETDATE()                                                 " & ControlChars.CrLf
            ' A checked box writes the flag letter 'v' (stock) or 'x' (discontinued), quotes
            ' included. An unchecked box writes the bare word NULL, so these columns hold either
            ' the letter or NULL, never an empty string.
            strSql += "SET @재고유무 =  " & IIf(chk재고유무.Checked = True, "'v'", "NULL") & "          " & ControlChars.CrLf
            strSql += "SET @단종여부 =  " & IIf(chk단종여부.Checked = True, "'x'", "NULL") & "          " & ControlChars.CrLf
            strSql += "SET @포장수량 =  " & SqlNumber(txt포장수량.Value) & "                                " & ControlChars.CrLf
            strSql += "SET @인증정보           = '" & txt인증정보.Text.Trim.Replace("'", "''") & "'                 " & ControlChars.CrLf
            strSql += "SET @KS고효율인증번호   = '" & txtKS고효율인증번호.Text.Trim.Replace("'", "''") & "'         " & ControlChars.CrLf
            strSql += "SET @정격입력전류       = '" & txt정격입력전류.Text.Trim.Replace("'", "''") & "'             " & ControlChars.CrLf
            strSql += "SET @광효율             = '" & txt광효율.Text.Trim.Replace("'", "''") & "'                   " & ControlChars.CrLf
            strSql += "SET @정격광속도         = '" & txt정격광속도.Text.Trim.Replace("'", "''") & "'               " & ControlChars.CrLf
            strSql += "SET @색온도             = '" & txt색온도.Text.Trim.Replace("'", "''") & "'                   " & ControlChars.CrLf
            strSql += "SET @역률               = '" & txt역률.Text.Trim.Replace("'", "''") & "'                     " & ControlChars.CrLf
            strSql += "SET @연색성             = '" & txt연색성.Text.Trim.Replace("'", "''") & "'                   " & ControlChars.CrLf
            strSql += "SET @인증메모           = '" & txt인증메모.Text.Trim.Replace("'", "''") & "'                 " & ControlChars.CrLf
            ' The column list and the VALUES list are in the same order. Adding a column means
            ' adding its DECLARE, its SET, its column name and its variable at matching places.
            strSql += "INSERT INTO [dbo].[품목코드]                                              " & ControlChars.CrLf
            strSql += "            (                                                             " & ControlChars.CrLf
            strSql += "             [품목코드],[품명],[특징],[단위],[계정],[그룹],[item]         " & ControlChars.CrLf
            strSql += "            ,[구분1],[구분2],[구분3],[U/P],[p/p]                          " & ControlChars.CrLf
            strSql += "            ,[생성일자],[재고유무],[단종여부],[포장수량]                  " & ControlChars.CrLf
            strSql += "            ,[인증정보],[KS고효율인증번호],[정격입력전류],[광효율]        " & ControlChars.CrLf
            strSql += "            ,[정격광속도],[색온도],[역률],[연색성]                        " & ControlChars.CrLf
            strSql += "            ,[인증메모]                                                   " & ControlChars.CrLf
            strSql += "            )                                                             " & ControlChars.CrLf
            strSql += "     VALUES                                                               " & ControlChars.CrLf
            strSql += "           (                                                              " & ControlChars.CrLf
            strSql += "             @품목코드,@품명,@특징,@단위,@계정,@그룹,@ITEM                " & ControlChars.CrLf
            strSql += "            ,@구분1,@구분2,@구분3,@UP,@PP                                 " & ControlChars.CrLf
            strSql += "            ,@생성일자,@재고유무,@단종여부,@포장수량                      " & ControlChars.CrLf
            strSql += "            ,@인증정보,@KS고효율인증번호,@정격입력전류,@광효율            " & ControlChars.CrLf
            strSql += "            ,@정격광속도,@색온도,@역률,@연색성                            " & ControlChars.CrLf
            strSql += "            ,@인증메모                                                    " & ControlChars.CrLf
            strSql += "           )                                                              " & ControlChars.CrLf
            strSql += "/* ------------------------------------------------------------------------  */   " & ControlChars.CrLf
            strSql += "/* ------------------------------------------------------------------------  */   " & ControlChars.CrLf
            ' The final SELECT gives the batch a one-row, one-column result holding the code just
            ' inserted.
            strSql += "SELECT @품목코드;                                                                 " & ControlChars.CrLf
            strResult = strSql
        Catch ex As Exception
            ' On failure the partial text is discarded and an empty string is returned. The
            ' Debug.Print after the block still prints whatever was built, which shows how far the
            ' build got before it threw.
            Debug.Print(ex.Message)
            strResult = ""
        End Try
        Debug.Print(strSql)
        Return strResult
    End Function
    ' 업데이트 구문 생성 
    Private Function MakeSqlUpdate() As String
        ' Builds the UPDATE batch with the same variables and SET lines as MakeSqlNew. Both
        ' builders write the same columns, so a column added to one needs the same change in the
        ' other.
        Dim strSql As String
        Dim strResult As String

        strResult = ""
        strSql = ""

        Try
            strSql += "-- 변수 선언 시작                                                  " & ControlChars.CrLf
            strSql += "-- 변수 선언 시작                                                  " & ControlChars.CrLf
            strSql += "DECLARE @품목코드    NVARCHAR(50)                                  " & ControlChars.CrLf
            strSql += "DECLARE @품명        NVARCHAR(50)                                  " & ControlChars.CrLf
            strSql += "DECLARE @특징        NVARCHAR(50)                                  " & ControlChars.CrLf
            strSql += "DECLARE @단위        NVARCHAR(50)                                  " & ControlChars.CrLf
            strSql += "DECLARE @계정        NVARCHAR(50)                                  " & ControlChars.CrLf
            strSql += "DECLARE @그룹        NVARCHAR(50)                                  " & ControlChars.CrLf
            strSql += "DECLARE @ITEM        NVARCHAR(50)                                  " & ControlChars.CrLf
            strSql += "DECLARE @구분1       NVARCHAR(50)                                  " & ControlChars.CrLf
            strSql += "DECLARE @구분2       NVARCHAR(50)                                  " & ControlChars.CrLf
            strSql += "DECLARE @구분3       NVARCHAR(50)                                  " & ControlChars.CrLf
            strSql += "DECLARE @UP          INT                                           " & ControlChars.CrLf
            strSql += "DECLARE @PP          INT                                           " & ControlChars.CrLf
            strSql += "DECLARE @생성일자    NVARCHAR(50)                                  " & ControlChars.CrLf
            strSql += "DECLARE @재고유무    NVARCHAR(50)                                  " & ControlChars.CrLf
            strSql += "DECLARE @단종여부    NVARCHAR(50)                                  " & ControlChars.CrLf
            strSql += "DECLARE @포장수량    INT                                           " & ControlChars.CrLf
            strSql += "DECLARE @인증정보           NVARCHAR(50)                           " & ControlChars.CrLf
            strSql += "DECLARE @KS고효율인증번호   NVARCHAR(50)                           " & ControlChars.CrLf
            strSql += "DECLARE @정격입력전류       NVARCHAR(50)                           " & ControlChars.CrLf
            strSql += "DECLARE @광효율             NVARCHAR(50)                           " & ControlChars.CrLf
            strSql += "DECLARE @정격광속도         NVARCHAR(50)                           " & ControlChars.CrLf
            strSql += "DECLARE @색온도             NVARCHAR(50)                           " & ControlChars.CrLf
            strSql += "DECLARE @역률               NVARCHAR(50)                           " & ControlChars.CrLf
            strSql += "DECLARE @연색성             NVARCHAR(50)                           " & ControlChars.CrLf
            strSql += "DECLARE @인증메모           NVARCHAR(50)                           " & ControlChars.CrLf
            strSql += "                                                                   " & ControlChars.CrLf
            ' The new code comes from txt품목코드, while the WHERE clause below matches on lbl품목코드, so
            ' the row can be renamed. Example: label A100 and text box A101 turn row A100 into
            ' A101.
            strSql += "SET @품목코드 = '" & txt품목코드.Text.Trim.Replace("'", "''") & "'                    " & ControlChars.CrLf
            strSql += "SET @품명     = '" & txt품명.Text.Trim.Replace("'", "''") & "'                        " & ControlChars.CrLf
            strSql += "SET @특징     = '" & txt특징.Text.Trim.Replace("'", "''") & "'                        " & ControlChars.CrLf
            strSql += "SET @단위     = '" & txt단위.Text.Trim.Replace("'", "''") & "'                        " & ControlChars.CrLf
            strSql += "SET @계정     = '" & SqlText(cbo계정.SelectedValue) & "'                    " & ControlChars.CrLf
            strSql += "SET @그룹     = '" & SqlText(cbo그룹.SelectedValue) & "'                    " & ControlChars.CrLf
            strSql += "SET @ITEM     = '" & SqlText(cbo아이템.SelectedValue) & "'                  " & ControlChars.CrLf
            strSql += "SET @구분1    = '" & SqlText(cbo구분1.SelectedValue) & "'                   " & ControlChars.CrLf
            strSql += "SET @구분2    = '" & SqlText(cbo구분2.SelectedValue) & "'                   " & ControlChars.CrLf
            strSql += "SET @구분3    = '" & SqlText(cbo구분3.SelectedValue) & "'                   " & ControlChars.CrLf
            ' As in the insert, a blank numeric control sets the INT variable to NULL, which then
            ' overwrites the stored value.
            strSql += "SET @UP       =  " & SqlNumber(txtUP.Value) & "                               " & ControlChars.CrLf
            strSql += "SET @PP       =  " & SqlNumber(txtPP.Value) & "                               " & ControlChars.CrLf
            ' 생성일자 keeps the date the item was made; only a row without one gets the time of this save.
            strSql += "SET @생성일자 = GETDATE()                                          " & ControlChars.CrLf
            strSql += "SET @재고유무 =  " & IIf(chk재고유무.Checked = True, "'v'", "NULL") & "   " & ControlChars.CrLf
            strSql += "SET @단종여부 =  " & IIf(chk단종여부.Checked = True, "'x'", "NULL") & "   " & ControlChars.CrLf
            strSql += "SET @포장수량 =  " & SqlNumber(txt포장수량.Value) & "                         " & ControlChars.CrLf
            strSql += "SET @인증정보           = '" & txt인증정보.Text.Trim.Replace("'", "''") & "'          " & ControlChars.CrLf
            strSql += "SET @KS고효율인증번호   = '" & txtKS고효율인증번호.Text.Trim.Replace("'", "''") & "'  " & ControlChars.CrLf
            strSql += "SET @정격입력전류       = '" & txt정격입력전류.Text.Trim.Replace("'", "''") & "'      " & ControlChars.CrLf
            strSql += "SET @광효율             = '" & txt광효율.Text.Trim.Replace("'", "''") & "'            " & ControlChars.CrLf
            strSql += "SET @정격광속도         = '" & txt정격광속도.Text.Trim.Replace("'", "''") & "'        " & ControlChars.CrLf
            strSql += "SET @색온도             = '" & txt색온도.Text.Trim.Replace("'", "''") & "'            " & ControlChars.CrLf
            strSql += "SET @역률               = '" & txt역률.Text.Trim.Replace("'", "''") & "'              " & ControlChars.CrLf
            strSql += "SET @연색성             = '" & txt연색성.Text.Trim.Replace("'", "''") & "'            " & ControlChars.CrLf
            strSql += "SET @인증메모           = '" & txt인증메모.Text.Trim.Replace("'", "''") & "'          " & ControlChars.CrLf
            strSql += "                                                                   " & ControlChars.CrLf
            ' Every listed column is overwritten with the form's value except 생성일자. Clearing a
            ' text box therefore blanks the stored text, and unchecking a box sets its flag column
            ' to NULL.
            strSql += "UPDATE [dbo].[품목코드]                                            " & ControlChars.CrLf
            strSql += "    SET                                                            " & ControlChars.CrLf
            strSql += "           [품목코드]   = @품목코드                                " & ControlChars.CrLf
            strSql += "          ,[품명]       = @품명                                    " & ControlChars.CrLf
            strSql += "          ,[특징]       = @특징                                    " & ControlChars.CrLf
            strSql += "          ,[단위]       = @단위                                    " & ControlChars.CrLf
            strSql += "          ,[계정]       = @계정                                    " & ControlChars.CrLf
            strSql += "          ,[그룹]       = @그룹                                    " & ControlChars.CrLf
            strSql += "          ,[item]       = @ITEM                                    " & ControlChars.CrLf
            strSql += "          ,[구분1]      = @구분1                                   " & ControlChars.CrLf
            strSql += "          ,[구분2]      = @구분2                                   " & ControlChars.CrLf
            strSql += "          ,[구분3]      = @구분3                                   " & ControlChars.CrLf
            strSql += "          ,[U/P]        = @UP                                      " & ControlChars.CrLf
            strSql += "          ,[p/p]        = @PP                                      " & ControlChars.CrLf
            strSql += "          ,[생성일자]   = ISNULL([생성일자], @생성일자)            " & ControlChars.CrLf
            strSql += "          ,[재고유무]   = @재고유무                                " & ControlChars.CrLf
            strSql += "          ,[단종여부]   = @단종여부                                " & ControlChars.CrLf
            strSql += "          ,[포장수량]   = @포장수량                                " & ControlChars.CrLf
            strSql += "          ,[인증정보]          = @인증정보                         " & ControlChars.CrLf
            strSql += "          ,[KS고효율인증번호]  = @KS고효율인증번호                 " & ControlChars.CrLf
            strSql += "          ,[정격입력전류]      = @정격입력전류                     " & ControlChars.CrLf
            strSql += "          ,[광효율]            = @광효율                           " & ControlChars.CrLf
            strSql += "          ,[정격광속도]        = @정격광속도                       " & ControlChars.CrLf
            strSql += "          ,[색온도]            = @색온도                           " & ControlChars.CrLf
            strSql += "          ,[역률]              = @역률                             " & ControlChars.CrLf
            strSql += "          ,[연색성]            = @연색성                           " & ControlChars.CrLf
            strSql += "          ,[인증메모]          = @인증메모                         " & ControlChars.CrLf
            strSql += "WHERE                                                              " & ControlChars.CrLf
            ' The key comes from the label text, not from the editable text box, and it is
            ' quote-doubled like the other values. If no row has that code, the UPDATE changes
            ' nothing, but the SELECT below still returns @품목코드.
            strSql += "      [품목코드]  = '" & lbl품목코드.Text.Trim.Replace("'", "''") & "'                " & ControlChars.CrLf
            strSql += "/* ------------------------------------------------------------------------  */   " & ControlChars.CrLf
            ' Returns the possibly new code, which differs from the WHERE key whenever the code
            ' was edited.
            strSql += "SELECT @품목코드;                                                  " & ControlChars.CrLf
            strResult = strSql
        Catch ex As Exception
            ' Same failure handling as the insert builder: an empty string is returned and the
            ' partial text is only printed.
            Debug.Print(ex.Message)
            strResult = ""
        End Try
        Debug.Print(strSql)
        Return strResult
    End Function

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        ' Users without import permission get a notice, and the handler returns before doing
        ' anything else.
        If UserPermission.P_IMPORT = False Then
            MessageBox.Show("권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

    End Sub
    ' 엑셀로 내보내기
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        ' Export is checked against its own permission flag, separately from import.
        If UserPermission.P_EXPORT = False Then
            MessageBox.Show("권한이 부족합니다. 관리자에게 문의하세요.", "권한 부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' A row count of 0 or 1 is treated as having no results, so exporting needs at least two
        ' rows in fGrid.
        If fGrid.Rows.Count <= 1 Then
            MessageBox.Show("검색 결과가 없습니다.", "조회결과 없음", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Reached only with export permission and at least two grid rows. The grid is handed over
        ' together with the form and the name 품목리스트.
        ExportXLS(Me, fGrid, "품목리스트")
    End Sub

    Private Sub fmInfoGds_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The grid font name and size are looked up through Reg_Get_Value under SOFTWARE and the
        ' application key, passing 굴림 and 9 as the last arguments. The size comes back untyped and
        ' is cast to Single, the type the Font constructor takes for the em size.
        fGrid.Font = New Font(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "REPORT_GRID_FONTNAME", "굴림"), CType(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "REPORT_GRID_FONTSIZE", 9), Single))

        ' 테이블아답터 연결 및 초기화
        Me.품목코드TableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString
        ' ClearBeforeFill makes each Fill empty the DataTable first, so GridDataReload can run
        ' again and again without duplicating rows.
        Me.품목코드TableAdapter.ClearBeforeFill = True
        ' Each adapter's connection is pointed at SqlConnectString before any Fill below runs. A
        ' Fill placed above these lines would use whatever connection string the adapter was
        ' created with.
        Me.계정목록TableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString
        Me.계정목록TableAdapter.ClearBeforeFill = True

        Me.그룹목록TableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString
        Me.그룹목록TableAdapter.ClearBeforeFill = True

        Me.아이템목록TableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString
        Me.아이템목록TableAdapter.ClearBeforeFill = True

        Me.구분1목록TableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString
        Me.구분1목록TableAdapter.ClearBeforeFill = True
        Me.구분2목록TableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString
        Me.구분2목록TableAdapter.ClearBeforeFill = True
        Me.구분3목록TableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString
        Me.구분3목록TableAdapter.ClearBeforeFill = True

        ' The lookup lists are filled here only, not in GridDataReload. Changes to them made
        ' elsewhere therefore appear only when the form is loaded again.
        Me.계정목록TableAdapter.Fill(Me.VELTAFEN21DBDataSet.계정목록)
        Me.그룹목록TableAdapter.Fill(Me.VELTAFEN21DBDataSet.그룹목록)
        Me.아이템목록TableAdapter.Fill(Me.VELTAFEN21DBDataSet.아이템목록)
        Me.구분1목록TableAdapter.Fill(Me.VELTAFEN21DBDataSet.구분1목록)
        Me.구분2목록TableAdapter.Fill(Me.VELTAFEN21DBDataSet.구분2목록)
        Me.구분3목록TableAdapter.Fill(Me.VELTAFEN21DBDataSet.구분3목록)

        ' Item rows are loaded last, after every adapter has its connection string.
        GridDataReload()
    End Sub
    ' 그리드 데이타 갱신
    Private Sub GridDataReload()
        ' Refills the whole item table from the database. Because ClearBeforeFill is set, any rows
        ' already in the DataTable, including unsaved edits, are replaced by what the database
        ' returns.
        Me.품목코드TableAdapter.Fill(Me.VELTAFEN21DBDataSet.품목코드)
        fGrid.AutoResize = True
    End Sub

End Class
