Imports AlteVel.DesktopSupport.Auth
Imports AlteVel.DesktopSupport.Shell.Menu

Public Class SupportMenuFilterTests

    ''' <summary>
    ''' Signs in with the given permissions and the core and attendance modules, reads the visible
    ''' menus, and always signs out again.
    ''' </summary>
    Private Shared Function VisibleAs(permissions As String()) As List(Of SupportMenuItem)
        AppSession.SignIn(New SupportAuthResult With {
            .Success = True, .LoginId = "menu.test",
            .PermissionKeys = permissions.ToList(),
            .ActiveModules = New List(Of String) From {"core", "attendance"}
        })
        Try
            Return SupportMenuFilter.GetVisibleMenus()
        Finally
            AppSession.SignOut()
        End Try
    End Function

    <Fact>
    Public Sub AttendanceRightsShowOnlyTheirScreens()
        Dim ids = VisibleAs({"attendance.confirm"}).Select(Function(m) m.MenuId).ToList()
        ' The comparison is exact and in order, so any extra or reordered menu fails the test.
        Assert.Equal({"grp.attendance", "attendance.calendar", "attendance.apply", "attendance.confirm", "personal.settings"}, ids)
    End Sub

    <Fact>
    Public Sub AdminSeesEveryScreenOfTheModulesSwitchedOn()
        Dim menus = VisibleAs({"core.admin"})
        Dim kinds = menus.Where(Function(m) Not m.IsGroup).Select(Function(m) m.ViewKind).ToList()
        ' Every view kind except Home and Placeholder must back at least one non-group item.
        For Each k As SupportViewKind In [Enum].GetValues(GetType(SupportViewKind))
            If k <> SupportViewKind.Home AndAlso k <> SupportViewKind.Placeholder Then Assert.Contains(k, kinds)
        Next
        ' hr is not switched on here, so its placeholder screens stay hidden.
        Assert.DoesNotContain(menus, Function(m) m.ModuleId = "hr")
    End Sub

End Class
