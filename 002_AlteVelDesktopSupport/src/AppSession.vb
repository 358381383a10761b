Imports AlteVel.DesktopSupport.Auth

''' <summary>
''' Holds the logged-in user's identity and role/permission data for the application
''' session. Populated after successful login and cleared on sign-out.
''' </summary>
Public NotInheritable Class AppSession

    ''' <summary>Loaded permission keys for the active login.</summary>
    Private Shared ReadOnly PermissionSet As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

    ''' <summary>Enabled product module ids.</summary>
    Private Shared ReadOnly ModuleSet As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

    Private Sub New()
    End Sub

    ''' <summary>Primary key of the logged-in user.</summary>
    Public Shared Property LoginId As String = ""

    ''' <summary>Display name of the logged-in user.</summary>
    Public Shared Property UserName As String = ""

    ''' <summary>HR employee number linked to the login.</summary>
    Public Shared Property EmployeeNo As String = ""

    ''' <summary>Employee id of the logged-in user.</summary>
    Public Shared Property EmployeeId As Long

    ''' <summary>Company id of the logged-in user.</summary>
    Public Shared Property CompanyId As Long

    ''' <summary>Backward-compatible alias for <see cref="LoginId"/>.</summary>
    Public Shared ReadOnly Property UserId As String
        Get
            Return LoginId
        End Get
    End Property

    ''' <summary>
    ''' Set all session properties from a successful login result and load
    ''' permission/module caches.
    ''' </summary>
    Public Shared Sub SignIn(result As SupportAuthResult)
        ' A null or failed result clears any earlier session, so a failed login never leaves the
        ' previous user signed in.
        If result Is Nothing OrElse Not result.Success Then
            SignOut()
            Return
        End If

        ' Null fields become empty strings, so IsSignedIn can read Length without a null check; a
        ' whitespace-only login id ends up empty and counts as signed out.
        LoginId = If(result.LoginId, "").Trim()
        UserName = If(result.EmployeeName, "").Trim()
        EmployeeNo = If(result.EmployeeNo, "").Trim()
        EmployeeId = result.EmployeeId
        CompanyId = result.CompanyId
        ' Display name falls back to the login id when the result carries no name.
        If UserName.Length = 0 Then UserName = LoginId

        ' Cleared before loading so keys from a previous login cannot carry over; blank keys are
        ' skipped and the rest trimmed, matched case-insensitively.
        PermissionSet.Clear()
        If result.PermissionKeys IsNot Nothing Then
            For Each key In result.PermissionKeys
                If Not String.IsNullOrWhiteSpace(key) Then PermissionSet.Add(key.Trim())
            Next
        End If

        ModuleSet.Clear()
        If result.ActiveModules IsNot Nothing Then
            For Each moduleId In result.ActiveModules
                If Not String.IsNullOrWhiteSpace(moduleId) Then ModuleSet.Add(moduleId.Trim())
            Next
        End If
    End Sub

    ''' <summary>
    ''' Minimal sign-in without permission or module data.
    ''' </summary>
    Public Shared Sub SignIn(userId As String, userName As String)
        ' Clearing first leaves no permissions or modules, so HasPermission and IsModuleOn return
        ' False for every key after this overload.
        SignOut()
        LoginId = If(userId, "").Trim()
        ' Qualified with the class name because the userName parameter shadows the property.
        AppSession.UserName = If(userName, "").Trim()
        If AppSession.UserName.Length = 0 Then AppSession.UserName = LoginId
    End Sub

    ''' <summary> Clear all session properties (logout / app exit). </summary>
    Public Shared Sub SignOut()
        LoginId = ""
        UserName = ""
        EmployeeNo = ""
        EmployeeId = 0
        CompanyId = 0
        PermissionSet.Clear()
        ModuleSet.Clear()
    End Sub

    ''' <summary> True when a user is signed in. </summary>
    Public Shared ReadOnly Property IsSignedIn As Boolean
        Get
            Return LoginId.Length > 0
        End Get
    End Property

    ''' <summary> True when the logged-in user holds the given permission key. </summary>
    Public Shared Function HasPermission(permissionKey As String) As Boolean
        ' Blank input returns False rather than matching a key.
        If String.IsNullOrWhiteSpace(permissionKey) Then Return False
        Return PermissionSet.Contains(permissionKey.Trim())
    End Function

    ''' <summary> True when the product module is enabled. </summary>
    Public Shared Function IsModuleOn(moduleId As String) As Boolean
        If String.IsNullOrWhiteSpace(moduleId) Then Return False
        Return ModuleSet.Contains(moduleId.Trim())
    End Function

End Class
