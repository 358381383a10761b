Imports System.Data.SqlClient

Public Class fmLogin

    ''' <summary>
    ''' The saved id is restored only when the stored keep flag is "1"; on first run the default "0"
    ''' leaves the box empty.
    ''' </summary>
    Private Sub fmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Reg_Get_Value(REGKEY_REGISTRYPATH, REGKEY_APPNAME, REGKEY_LAST_USERID_KEEP, "0") = "1" Then
            chkKeepId.Checked = True
            txtId.Text = Reg_Get_Value(REGKEY_REGISTRYPATH, REGKEY_APPNAME, REGKEY_LAST_USERID, "")
        End If
    End Sub

    ''' <summary>
    ''' When Load filled in the id, the caret starts in the password box instead.
    ''' </summary>
    Private Sub fmLogin_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If txtId.Text <> "" Then txtPw.Focus()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        Dim msg As String
        Me.Cursor = Cursors.WaitCursor
        ' The cursor is reset after the Try, so it returns to normal both when LoginUser returns a
        ' message and when an exception is turned into one.
        Try
            ' Only the id is trimmed; the password is passed as typed.
            msg = LoginUser(txtId.Text.Trim, txtPw.Text)
        Catch ex As Exception
            msg = "DB 연결 또는 조회에 실패했습니다." & vbCrLf & vbCrLf & ex.Message
        End Try
        Me.Cursor = Cursors.Default

        If msg <> "" Then
            MessageBox.Show(msg, "로그인 실패", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtPw.Focus()
            txtPw.SelectAll()
            Exit Sub
        End If

        ' Runs only after a successful login; Uid is the id read from TBL_EMP, and unchecking the
        ' box stores "" so the id is not refilled next time.
        Reg_Set_Value(REGKEY_REGISTRYPATH, REGKEY_APPNAME, REGKEY_LAST_USERID_KEEP, IIf(chkKeepId.Checked, "1", "0"))
        Reg_Set_Value(REGKEY_REGISTRYPATH, REGKEY_APPNAME, REGKEY_LAST_USERID, IIf(chkKeepId.Checked, Uid, ""))

        ' The main form is opened before this one closes.
        My.Application.OpenMainAfterLogin()
        Me.Close()
    End Sub

    ''' <summary>
    ''' TBL_EMP 의 아이디/비밀번호(평문)와 재직상태(0)를 확인하고, 맞으면 사용자 정보, 권한, 회사 정보를
    ''' 전역변수에 채운다. 거부 사유를 돌려주며 성공이면 "".
    ''' </summary>
    Friend Shared Function LoginUser(ByVal id As String, ByVal pw As String) As String
        ' Resets the result flag first, so every early Return leaves it False.
        LoginTryResult = False
        If id = "" OrElse pw = "" Then Return "아이디와 비밀번호를 입력하세요."

        Using con As New SqlConnection(SqlConnectString.ConnectionString)
            con.Open()
            Dim emp As DataRow = ReadRow(con, "SELECT EMP_PKEY, EMP_ID, EMP_PS, EMP_NAME, EMP_STATUS, EMP_TEL, EMP_TEL_EXTENSION, EMP_ADMIN FROM TBL_EMP WHERE EMP_ID = @EMP_ID", id)
            ' The stored password is trimmed but the typed one is not: a stored "abc " matches
            ' "abc", while a typed "abc " is rejected.
            If emp Is Nothing OrElse Convert.ToString(emp("EMP_PS")).Trim <> pw Then Return "아이디 또는 비밀번호가 올바르지 않습니다."
            ' Only status "0" falls through; every other value returns its reason before any user
            ' global is assigned.
            Select Case Convert.ToString(emp("EMP_STATUS"))
                Case "0"
                Case "1" : Return "현재 휴직중인 사용자의 ID입니다."
                Case "2" : Return "현재 퇴사한 사용자의 ID입니다."
                Case Else : Return "사용자의 상태값이 잘못 저장되어 있습니다."
            End Select

            Uid = Convert.ToString(emp("EMP_ID"))
            Ups = pw
            Unm = Convert.ToString(emp("EMP_NAME"))
            UTel = Convert.ToString(emp("EMP_TEL"))
            UTelExt = Convert.ToString(emp("EMP_TEL_EXTENSION"))
            UPkey = CInt(emp("EMP_PKEY"))
            UAdmin = CInt(emp("EMP_ADMIN"))

            ' 권한 : TBL_USER_PERMISSION 의 열 이름이 StructureUserPermission 의 필드 이름과 같다. 행이 없으면 모두 False.
            Dim fields = GetType(StructureUserPermission).GetFields()
            ' The column list comes from the structure's fields, e.g. fields A and B give "SELECT
            ' A, B FROM TBL_USER_PERMISSION ...".
            Dim perm As DataRow = ReadRow(con, "SELECT " & String.Join(", ", fields.Select(Function(f) f.Name)) & " FROM TBL_USER_PERMISSION WHERE EMP_ID = @EMP_ID", Uid)
            ' ValueType, not Object: VB passes a copy of a boxed structure held in an Object, and SetValue would fill the copy.
            Dim p As ValueType = New StructureUserPermission()
            For Each f In fields
                ' A field becomes True only when a row exists, the column is not NULL and it
                ' converts to True.
                f.SetValue(p, perm IsNot Nothing AndAlso Not IsDBNull(perm(f.Name)) AndAlso CBool(perm(f.Name)))
            Next
            UserPermission = CType(p, StructureUserPermission)

            ' No parameter is passed; the first row returned is used, and with no row the company
            ' globals keep their previous values.
            Dim cm As DataRow = ReadRow(con, "SELECT CMNAME, CMNUM, CMOWNER, CMADDR, CMCONDITIONS, CMTYPE, CMTEL, CMFAX, CMEMAIL, CMBANK, CMREGKEY, CMREGSTATUS, CMREGDATE, SlipPaperTypeNumber FROM TBL_COMPANY_INFO", Nothing)
            If cm IsNot Nothing Then
                CMNAME = Convert.ToString(cm("CMNAME"))
                CMNUM = Convert.ToString(cm("CMNUM"))
                CMOWNER = Convert.ToString(cm("CMOWNER"))
                CMADDR = Convert.ToString(cm("CMADDR"))
                CMCONDITIONS = Convert.ToString(cm("CMCONDITIONS"))
                CMTYPE = Convert.ToString(cm("CMTYPE"))
                CMTEL = Convert.ToString(cm("CMTEL"))
                CMFAX = Convert.ToString(cm("CMFAX"))
                CMEMAIL = Convert.ToString(cm("CMEMAIL"))
                CMBANK = Convert.ToString(cm("CMBANK"))
                CMREGKEY = Convert.ToString(cm("CMREGKEY"))
                CMREGSTATUS = Convert.ToString(cm("CMREGSTATUS"))
                CMREGDATE = Convert.ToString(cm("CMREGDATE"))
                ' A NULL paper type becomes 0.
                SlipPaperTypeNumber = If(IsDBNull(cm("SlipPaperTypeNumber")), 0, CInt(cm("SlipPaperTypeNumber")))
            End If
        End Using

        ' These flags are set only once every check has passed and the connection has been
        ' disposed.
        DbConnectStatus = True
        ULoginDateTime = Now
        LoginTryResult = True
        Return ""
    End Function

    ''' <summary>첫 행(없으면 Nothing). empId 가 있으면 @EMP_ID 로 넘긴다.</summary>
    Private Shared Function ReadRow(ByVal con As SqlConnection, ByVal sql As String, ByVal empId As String) As DataRow
        Dim tbl As New DataTable()
        Using cmd As New SqlCommand(sql, con)
            If empId IsNot Nothing Then cmd.Parameters.AddWithValue("@EMP_ID", empId)
            ' The reader is fully loaded into the table and closed before the next command runs on
            ' the same connection.
            Using rdr As SqlDataReader = cmd.ExecuteReader()
                tbl.Load(rdr)
            End Using
        End Using
        ' Any rows after the first are ignored.
        Return If(tbl.Rows.Count = 0, Nothing, tbl.Rows(0))
    End Function
End Class
