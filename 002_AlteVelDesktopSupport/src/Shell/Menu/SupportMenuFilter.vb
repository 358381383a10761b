Namespace Shell.Menu

''' <summary>
''' 메뉴 카탈로그와 로그인 사용자 기준 필터. 화면은 Supp모듈설정(모듈 ON)과 권한키를 모두 만족해야
''' 보이고, core.admin 은 권한키 검사를 건너뜁니다. 보이는 화면이 없는 그룹은 빠집니다.
''' </summary>
Public NotInheritable Class SupportMenuFilter

    ''' <summary>
    ''' The private constructor limits the class to its shared members.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Works in two passes over one catalog list. The first pass collects the visible screens. The
    ''' second keeps a group only if some visible screen names it as ParentMenuId (compared without
    ''' case) and keeps a screen only if the first pass kept it. Catalog order survives, so the
    ''' result still reads as a tree. Contains matches by reference, which works because both passes
    ''' use the same list instance.
    ''' </summary>
    Public Shared Function GetVisibleMenus() As List(Of SupportMenuItem)
        Dim catalog = GetCatalog()
        Dim leaves = catalog.Where(Function(m) Not m.IsGroup AndAlso IsVisible(m)).ToList()
        Return catalog.Where(
            Function(m) If(m.IsGroup,
                           leaves.Any(Function(l) String.Equals(l.ParentMenuId, m.MenuId, StringComparison.OrdinalIgnoreCase)),
                           leaves.Contains(m))).ToList()
    End Function

    ''' <summary>
    ''' The module check comes first, so core.admin does not reveal screens of a module that is off.
    ''' Example: attendance.status needs the attendance module on and then either core.admin or
    ''' attendance.all; personal.settings, with no module and no key, is shown to everyone.
    ''' </summary>
    Private Shared Function IsVisible(item As SupportMenuItem) As Boolean
        If item.ModuleId.Length > 0 AndAlso Not AppSession.IsModuleOn(item.ModuleId) Then Return False
        If item.PermissionKey.Length = 0 OrElse AppSession.HasPermission("core.admin") Then Return True
        Return AppSession.HasPermission(item.PermissionKey)
    End Function

    ''' <summary>목록 순서가 트리 순서입니다. 호출마다 새 목록을 만듭니다.</summary>
    Private Shared Function GetCatalog() As List(Of SupportMenuItem)
        ' Group entries carry no module or permission, and IsVisible is never asked about them, so
        ' a group's visibility comes only from its screens. The last entry has an empty parent, so
        ' it stands at the top level outside every group.
        Return New List(Of SupportMenuItem) From {
            Group("grp.attendance", "근태·연차"),
            Leaf("attendance.calendar", "grp.attendance", "연차 달력", SupportViewKind.AttendanceCalendar, "attendance", ""),
            Leaf("attendance.apply", "grp.attendance", "근태계 작성", SupportViewKind.AttendanceApply, "attendance", ""),
            Leaf("attendance.confirm", "grp.attendance", "근태 결재/처리", SupportViewKind.AttendanceConfirm, "attendance", "attendance.confirm"),
            Leaf("attendance.usage", "grp.attendance", "연차 부여/관리", SupportViewKind.AttendanceUsage, "attendance", "attendance.edit"),
            Leaf("attendance.status", "grp.attendance", "연차 현황", SupportViewKind.AttendanceStatus, "attendance", "attendance.all"),
            Group("grp.hr", "인사"),
            Leaf("core.employee", "grp.hr", "직원 마스터", SupportViewKind.EmployeeMaster, "core", "core.employee"),
            Leaf("core.org", "grp.hr", "조직 마스터", SupportViewKind.OrganizationMaster, "core", "core.org"),
            Leaf("hr.card", "grp.hr", "인사카드 (stub)", SupportViewKind.Placeholder, "hr", "core.employee"),
            Leaf("hr.appoint", "grp.hr", "발령 이력 (stub)", SupportViewKind.Placeholder, "hr", "core.employee"),
            Group("grp.sales", "영업"),
            Leaf("core.partner", "grp.sales", "매출처 담당", SupportViewKind.PartnerOwner, "core", "core.partner"),
            Group("grp.system", "시스템"),
            Leaf("core.role", "grp.system", "역할·권한", SupportViewKind.RoleAssign, "core", "core.role"),
            Leaf("core.policy", "grp.system", "회사환경설정", SupportViewKind.CompanyPolicyHub, "core", "attendance.policy"),
            Leaf("personal.settings", "", "개인 환경설정", SupportViewKind.PersonalSettings, "", "")
        }
    End Function

    Private Shared Function Group(menuId As String, title As String) As SupportMenuItem
        Return New SupportMenuItem With {.MenuId = menuId, .Title = title, .IsGroup = True}
    End Function

    ''' <summary>
    ''' Fills every field a screen needs; IsGroup stays False.
    ''' </summary>
    Private Shared Function Leaf(menuId As String, parentMenuId As String, title As String, viewKind As SupportViewKind,
                                 moduleId As String, permissionKey As String) As SupportMenuItem
        Return New SupportMenuItem With {
            .MenuId = menuId,
            .ParentMenuId = parentMenuId,
            .Title = title,
            .ViewKind = viewKind,
            .ModuleId = moduleId,
            .PermissionKey = permissionKey
        }
    End Function

End Class

End Namespace
