' Holds one shared employee id that can be set and cleared; Clear and negative input leave it at
' zero.
Namespace Hr
Public NotInheritable Class HrNavContext

    Public Shared Property FocusEmployeeId As Long

    Private Sub New()
    End Sub

    Public Shared Sub SetFocusEmployee(employeeId As Long)
        FocusEmployeeId = Math.Max(0L, employeeId)
    End Sub

    Public Shared Sub Clear()
        FocusEmployeeId = 0
    End Sub

End Class
End Namespace
