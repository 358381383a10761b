Namespace Auth

''' <summary>
''' Holds the outcome of a login or a password change. On failure only Success, ErrorMessage and the
''' two empty lists are set, so callers check Success before reading any employee field.
''' </summary>
Public Class SupportAuthResult

    Public Property Success As Boolean

    Public Property ErrorMessage As String

    Public Property EmployeeId As Long

    Public Property CompanyId As Long

    Public Property LoginId As String

    Public Property EmployeeName As String

    Public Property EmployeeNo As String

    Public Property PermissionKeys As List(Of String)

    Public Property ActiveModules As List(Of String)

    ''' <summary>
    ''' Returns non-null empty lists so callers can loop over them without null checks. A Nothing
    ''' message falls back to the generic login-failure text.
    ''' </summary>
    Public Shared Function Fail(message As String) As SupportAuthResult
        Return New SupportAuthResult With {
            .Success = False,
            .ErrorMessage = If(message, "로그인에 실패했습니다."),
            .PermissionKeys = New List(Of String)(),
            .ActiveModules = New List(Of String)()
        }
    End Function

End Class

End Namespace
