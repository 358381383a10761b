''' <summary>
''' Drives fmLogin.LoginUser, which returns an empty string on success and a message otherwise, and
''' checks the shared state it leaves behind. That state is LoginTryResult, the user fields Uid
''' through UPkey, the UserPermission flags copied from TBL_USER_PERMISSION, and the company name. A
''' permission not set in the inserted row, such as P_SLIP_매출_DEL, stays False. A wrong password is
''' refused, and so is an account added with 2 as AddEmp's last argument.
''' </summary>
Public Class LoginTests

    <Fact>
    Public Sub AdminLoginFillsUserPermissionsAndCompany()
        Dim id = NewKey()
        AddEmp(id, "pw1", 0)
        Scalar("UPDATE TBL_EMP SET EMP_ADMIN = 1 WHERE EMP_ID = @p0", id)
        Scalar("INSERT INTO TBL_USER_PERMISSION (EMP_ID, P_ADMIN, P_SLIP_매출_ADD, P_EXPORT) VALUES (@p0, 1, 1, 1)", id)

        Assert.Equal("", fmLogin.LoginUser(id, "pw1"))

        Assert.True(LoginTryResult)
        Assert.Equal(id, Uid)
        Assert.Equal("pw1", Ups)
        Assert.Equal("테스트", Unm)
        Assert.Equal("010-1234-5678", UTel)
        Assert.Equal(1, UAdmin)
        Assert.Equal(CInt(Scalar("SELECT EMP_PKEY FROM TBL_EMP WHERE EMP_ID = @p0", id)), UPkey)
        Assert.True(UserPermission.P_ADMIN AndAlso UserPermission.P_SLIP_매출_ADD AndAlso UserPermission.P_EXPORT)
        Assert.False(UserPermission.P_SLIP_매출_DEL)
        Assert.Equal(Scalar("SELECT CMNAME FROM TBL_COMPANY_INFO"), CMNAME)
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefused()
        Dim id = NewKey()
        AddEmp(id, "pw1", 0)

        Assert.NotEqual("", fmLogin.LoginUser(id, "pw2"))
        Assert.False(LoginTryResult)
    End Sub

    <Fact>
    Public Sub RetiredAccountIsRefused()
        Dim id = NewKey()
        AddEmp(id, "pw1", 2)

        Assert.Equal("현재 퇴사한 사용자의 ID입니다.", fmLogin.LoginUser(id, "pw1"))
        Assert.False(LoginTryResult)
    End Sub
End Class
