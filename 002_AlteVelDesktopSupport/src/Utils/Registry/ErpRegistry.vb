' Reads the SQL Server host and port from string values under HKCU\SOFTWARE\ErpAppName and joins
' them as "host,port" for ADO connection strings. GetDatabasePath and GetDatabasePort first call
' EnsureHostedDefaultsIfMissing, which once per process writes the default host, and the port if
' blank, when no host value exists. They then fall back to the defaults in code if the registry
' still yields nothing. GetStringRaw performs all reads and turns any registry error into Nothing.
Imports Microsoft.Win32

Namespace Utils.Registry

''' <summary>
''' ERP 레지스트리 읽기 전용 유틸
''' (ERP 프로젝트 구조 완전 호환)
''' </summary>
Public NotInheritable Class ErpRegistry

    Public Const RegistryRoot As String = "SOFTWARE"
    Public Const ErpAppName As String = "AlteVel"

    Public Const DatabasePathValue As String = "DATABASEPATH"
    Public Const DatabasePortValue As String = "DATABASEPORT"

    ''' <summary>선호스팅 기본값. 레지스트리에 값이 없으면 읽기 시 적용되며, 첫 DB 조회 전 한 번 기록을 시도합니다.</summary>
    Public Const DefaultHost As String = "203.0.113.10"
    Public Const DefaultPort As String = "49512"

    ''' <summary>
    ''' Set before the attempt, so a failed or skipped write is not retried during this process.
    ''' </summary>
    Private Shared _defaultsEnsured As Boolean = False

    Private Sub New()
    End Sub

    ''' <summary>CurrentUser\SOFTWARE\AlteVel에 호스팅 값이 없으면 기록 (관리자/정책상 쓰기 불가면 무시)</summary>
    Public Shared Sub EnsureHostedDefaultsIfMissing()
        If _defaultsEnsured Then Return
        _defaultsEnsured = True
        Try
            ' Only the host value is checked: an existing host leaves a missing port unwritten,
            ' and GetDatabasePort then supplies DefaultPort in code.
            If Not String.IsNullOrWhiteSpace(GetStringRaw(DatabasePathValue)) Then
                Return
            End If
            Using root As RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(RegistryRoot)
                If root Is Nothing Then Return
                Using appKey As RegistryKey = root.CreateSubKey(ErpAppName)
                    If appKey Is Nothing Then Return
                    appKey.SetValue(DatabasePathValue, DefaultHost, RegistryValueKind.String)
                    ' An existing non-blank port is kept even when the host had to be written.
                    Dim portVal = appKey.GetValue(DatabasePortValue, Nothing)
                    If portVal Is Nothing OrElse String.IsNullOrWhiteSpace(Convert.ToString(portVal)) Then
                        appKey.SetValue(DatabasePortValue, DefaultPort, RegistryValueKind.String)
                    End If
                End Using
            End Using
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' SQL Server host
    ''' </summary>
    Public Shared Function GetDatabasePath() As String
        EnsureHostedDefaultsIfMissing()
        Dim s As String = GetString(DatabasePathValue, Nothing)
        ' A blank or whitespace-only host also falls back to DefaultHost.
        If String.IsNullOrWhiteSpace(s) Then
            Return DefaultHost
        End If
        Return s.Trim()
    End Function

    ''' <summary>SQL Server port
    ''' (e.g. 49512)</summary>
    Public Shared Function GetDatabasePort() As String
        EnsureHostedDefaultsIfMissing()
        ' A missing port value gives DefaultPort, but an existing empty string is kept and makes
        ' GetDataSourceString return the host alone.
        Dim p As String = GetString(DatabasePortValue, DefaultPort)
        If p Is Nothing Then Return DefaultPort
        Return p.Trim()
    End Function


    ''' <summary>Returns ADO-compatible Server,Port</summary>
    Public Shared Function GetDataSourceString() As String
        Dim host As String = GetDatabasePath()
        Dim port As String = GetDatabasePort()

        ' For example, host "db1" with port "" gives "db1", and with port "1433" gives "db1,1433".
        If port.Length = 0 Then
            Return host
        End If

        Return host & "," & port
    End Function

    ''' <summary>SOFTWARE\AlteVel\[ValueName]값 읽기</summary>
    Public Shared Function GetString(valueName As String, defaultValue As String) As String
        Dim s As String = GetStringRaw(valueName)
        If s Is Nothing Then Return defaultValue
        Return s
    End Function

    ''' <summary>
    ''' Opens keys read-only. Convert.ToString lets a non-string value such as a DWORD 1433 read
    ''' back as "1433".
    ''' </summary>
    Private Shared Function GetStringRaw(valueName As String) As String
        Try
            Using root As RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RegistryRoot)
                If root Is Nothing Then Return Nothing

                Using appKey As RegistryKey = root.OpenSubKey(ErpAppName)
                    If appKey Is Nothing Then Return Nothing

                    Dim value As Object = appKey.GetValue(valueName, Nothing)
                    If value Is Nothing Then Return Nothing

                    Return Convert.ToString(value)
                End Using
            End Using
        Catch
            Return Nothing
        End Try
    End Function

End Class
End Namespace
