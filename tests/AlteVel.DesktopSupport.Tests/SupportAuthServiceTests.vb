Imports AlteVel.DesktopSupport.Auth

Public Class SupportAuthServiceTests

    <Fact>
    Public Sub AdminLoginReturnsPermissionsAndModules()
        TestDb.UseStandIn()
        Dim r = SupportAuthService.Authenticate("admin", "1111")
        Assert.True(r.Success, r.ErrorMessage)
        Assert.Contains("core.admin", r.PermissionKeys)
        Assert.Contains("attendance", r.ActiveModules)
    End Sub

    <Fact>
    Public Sub GoodAccountSignsInWithItsProfile()
        ' AddAccount calls UseStandIn itself, so these tests need no separate call.
        Dim id = TestDb.NewLoginId()
        Dim empId = TestDb.AddAccount(id, "pw12", 0, True)
        ' The spaces around the id are ignored.
        Dim r = SupportAuthService.Authenticate(" " & id & " ", "pw12")
        Assert.True(r.Success, r.ErrorMessage)
        Assert.Equal(empId, r.EmployeeId)
        Assert.Equal(id, r.LoginId)
        ' The name comes from the EMP_NAME that AddAccount wrote.
        Assert.Equal("테스트 " & id, r.EmployeeName)
    End Sub

    <Fact>
    Public Sub WrongPasswordAndUnknownIdAreRefused()
        Dim id = TestDb.NewLoginId()
        TestDb.AddAccount(id, "pw12", 0, True)
        ' The password check is case-sensitive, and a wrong password and an unknown id both get
        ' the same message.
        Assert.Equal("계정 또는 비밀번호가 올바르지 않습니다.", SupportAuthService.Authenticate(id, "PW12").ErrorMessage)
        Assert.Equal("계정 또는 비밀번호가 올바르지 않습니다.", SupportAuthService.Authenticate(TestDb.NewLoginId(), "pw12").ErrorMessage)
    End Sub

    <Fact>
    Public Sub RetiredAccountIsRefused()
        Dim id = TestDb.NewLoginId()
        ' EMP_STATUS 2 is refused with the retired message even though the password is right.
        TestDb.AddAccount(id, "pw12", 2, True)
        Dim r = SupportAuthService.Authenticate(id, "pw12")
        Assert.False(r.Success)
        Assert.Equal("현재 퇴사한 사용자의 ID입니다.", r.ErrorMessage)
    End Sub

    <Fact>
    Public Sub ErpAccountWithoutProfileIsRefused()
        Dim id = TestDb.NewLoginId()
        ' A valid login with no Supp직원 profile is still refused.
        TestDb.AddAccount(id, "pw12", 0, False)
        Dim r = SupportAuthService.Authenticate(id, "pw12")
        Assert.False(r.Success)
        Assert.StartsWith("업무지원 직원 프로필이 없습니다.", r.ErrorMessage)
    End Sub

    <Fact>
    Public Sub ChangePasswordChecksCurrentAndLengthThenTakesEffect()
        Dim id = TestDb.NewLoginId()
        TestDb.AddAccount(id, "pw12", 0, True)
        ' Three characters is below the four-character minimum.
        Assert.Equal("새 비밀번호는 최소 4자 이상입니다.", SupportAuthService.ChangePassword(id, "pw12", "abc").ErrorMessage)
        Assert.Equal("현재 비밀번호가 틀렸습니다.", SupportAuthService.ChangePassword(id, "nope", "abcd").ErrorMessage)
        Assert.True(SupportAuthService.ChangePassword(id, "pw12", "abcd").Success)
        ' After the change the old password no longer signs in.
        Assert.False(SupportAuthService.Authenticate(id, "pw12").Success)
        Assert.True(SupportAuthService.Authenticate(id, "abcd").Success)
    End Sub

End Class
