Namespace Shell.Menu

''' <summary>메뉴 트리의 한 항목(그룹 또는 화면). ParentMenuId 가 빈 문자열이면 최상위.</summary>
Public NotInheritable Class SupportMenuItem

    Public Property MenuId As String = ""

    Public Property ParentMenuId As String = ""

    Public Property Title As String = ""

    Public Property IsGroup As Boolean

    Public Property ViewKind As SupportViewKind = SupportViewKind.Placeholder

    ''' <summary>빈 문자열이면 모듈 설정과 무관하게 표시.</summary>
    Public Property ModuleId As String = ""

    ''' <summary>빈 문자열이면 로그인한 누구에게나 표시.</summary>
    Public Property PermissionKey As String = ""

End Class

End Namespace
