' Thirteen screen choices numbered from zero in declaration order, so reordering members changes
' their numeric values.
Namespace Shell.Menu

''' <summary>Screens the support launcher may open.</summary>
Public Enum SupportViewKind
    Home
    AttendanceUsage
    AttendanceCalendar
    CompanyPolicyHub
    EmployeeMaster
    OrganizationMaster
    PartnerOwner
    AttendanceApply
    AttendanceConfirm
    Placeholder
    RoleAssign
    AttendanceStatus
    PersonalSettings
End Enum

End Namespace
