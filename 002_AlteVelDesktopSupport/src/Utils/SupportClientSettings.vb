' Stores per-user preferences (last user id, start menu id and two font-size adjustments) as
' values under HKCU\SOFTWARE plus AppKey. Public accessors go through private helpers that swallow
' every registry error: reads fall back to the given default and writes are silently dropped. Font
' deltas are clamped on both write and read, so a value edited out of range in the registry still
' comes back in range.
Imports Microsoft.Win32

Namespace Utils

''' <summary>업무지원 사용자별 환경(레지스트리 HKCU\SOFTWARE\AlteVel\DesktopSupport).</summary>
Public NotInheritable Class SupportClientSettings

    Private Const RegistryRoot As String = "SOFTWARE"
    ''' <summary>
    ''' Contains a backslash, so OpenSubKey on the root opens the nested key in one step. SetString
    ''' and SetInt32 spell out the same path literally, so both must change together with these
    ''' constants.
    ''' </summary>
    Private Const AppKey As String = "AlteVel\DesktopSupport"

    Private Const LastUserIdValue As String = "LastUserId"
    Private Const CalendarNameFontDeltaValue As String = "CalendarNameFontDelta"
    Private Const StatusGridFontDeltaValue As String = "StatusGridFontDelta"
    Private Const StartMenuIdValue As String = "StartMenuId"

    ''' <summary>
    ''' Bounds both directions: valid deltas run from -5 to +5 points.
    ''' </summary>
    Public Const FontDeltaMax As Integer = 5

    Private Sub New()
    End Sub

    Public Shared Function GetLastUserId() As String
        Return GetString(LastUserIdValue, "")
    End Function

    Public Shared Sub SetLastUserId(userId As String)
        ' Null is stored as an empty string, and surrounding spaces are trimmed before saving.
        SetString(LastUserIdValue, If(userId, "").Trim())
    End Sub

    Public Shared Function GetStartMenuId() As String
        Return GetString(StartMenuIdValue, "")
    End Function

    Public Shared Sub SetStartMenuId(menuId As String)
        SetString(StartMenuIdValue, If(menuId, "").Trim())
    End Sub

    ''' <summary>일정 화면 사원명 폰트 크기 보정값(-5~+5 포인트).</summary>
    Public Shared Function GetCalendarNameFontDelta() As Integer
        ' A missing value gives 0; a stored 9 reads as 5 and a stored -7 as -5.
        Return ClampFontDelta(GetInt32(CalendarNameFontDeltaValue, 0))
    End Function

    Public Shared Sub SetCalendarNameFontDelta(delta As Integer)
        SetInt32(CalendarNameFontDeltaValue, ClampFontDelta(delta))
    End Sub

    Public Shared Function GetStatusGridFontDelta() As Integer
        Return ClampFontDelta(GetInt32(StatusGridFontDeltaValue, 0))
    End Function

    Public Shared Sub SetStatusGridFontDelta(delta As Integer)
        SetInt32(StatusGridFontDeltaValue, ClampFontDelta(delta))
    End Sub

    ''' <summary>
    ''' For example, 8 becomes 5, -6 becomes -5 and 3 stays 3.
    ''' </summary>
    Public Shared Function ClampFontDelta(delta As Integer) As Integer
        If delta < -FontDeltaMax Then Return -FontDeltaMax
        If delta > FontDeltaMax Then Return FontDeltaMax
        Return delta
    End Function

    Private Shared Function GetString(valueName As String, defaultValue As String) As String
        Try

            Using root As RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RegistryRoot)
                If root Is Nothing Then Return defaultValue

                Using appKey As RegistryKey = root.OpenSubKey(SupportClientSettings.AppKey)
                    If appKey Is Nothing Then Return defaultValue

                    Dim value As Object = appKey.GetValue(valueName, Nothing)
                    If value Is Nothing Then Return defaultValue

                    ' Values are trimmed again on read, and non-string values are converted to
                    ' text.
                    Return Convert.ToString(value).Trim()
                End Using
            End Using
        Catch

            Return defaultValue
        End Try
    End Function

    Private Shared Sub SetString(valueName As String, value As String)
        Try

            ' CreateSubKey opens the key writable or creates it along with any missing parents.
            Using appKey As RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\AlteVel\DesktopSupport")
                If appKey Is Nothing Then Return
                appKey.SetValue(valueName, If(value, ""), RegistryValueKind.String)
            End Using
        Catch

        End Try
    End Sub

    Private Shared Function GetInt32(valueName As String, defaultValue As Integer) As Integer
        Try

            Using root As RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RegistryRoot)
                If root Is Nothing Then Return defaultValue

                Using appKey As RegistryKey = root.OpenSubKey(SupportClientSettings.AppKey)
                    If appKey Is Nothing Then Return defaultValue

                    Dim value As Object = appKey.GetValue(valueName, Nothing)
                    If value Is Nothing Then Return defaultValue

                    ' A numeric string such as "3" also converts; a non-numeric string throws and
                    ' is caught below, returning the default.
                    Return Convert.ToInt32(value)
                End Using
            End Using
        Catch

            Return defaultValue
        End Try
    End Function

    Private Shared Sub SetInt32(valueName As String, value As Integer)
        Try

            Using appKey As RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\AlteVel\DesktopSupport")
                If appKey Is Nothing Then Return
                ' Saved as a DWORD; negative deltas round-trip because GetValue returns a DWORD as
                ' a signed Int32.
                appKey.SetValue(valueName, value, RegistryValueKind.DWord)
            End Using
        Catch

        End Try
    End Sub

End Class
End Namespace
