Imports System.Data.SqlClient
Imports AlteVel.DesktopSupport.Utils.Database

Namespace Core.Data
    ''' <summary>
    ''' ERP DB 연결 정적 유틸.
    ''' 접속 문자열 단일 소스: ErpDbConnectionSettings.CreateSqlConnectionString()
    ''' </summary>
    Public NotInheritable Class DatabaseConfig

        ''' <summary>
        ''' Cached connection string. Nothing or blank means it is rebuilt from settings on the next
        ''' Get.
        ''' </summary>
        Private Shared _connectionString As String

        Private Sub New()
        End Sub

        Public Shared Function GetSqlConnectionString() As String
            EnsureConfigured()
            Return _connectionString
        End Function

        ''' <summary>DB 설정 변경 후 캐시 초기화 (다음 Get 시 재생성)</summary>
        Public Shared Sub ResetConnectionCache()
            _connectionString = Nothing
        End Sub

        ''' <summary>
        ''' 단위 테스트·고급 시나리오용. 빈 문자열/Null이면 캐시만 비우고 다음 Get 시 앱 설정으로 다시 생성.
        ''' </summary>
        Public Shared Sub SetConnectionStringOverride(connectionString As String)
            ' A blank override only clears the cache. It does not store an empty string.
            Dim t As String = If(connectionString, "").Trim()
            If t.Length = 0 Then
                _connectionString = Nothing
            Else
                _connectionString = t
            End If
        End Sub

        Private Shared Sub EnsureConfigured()
            If String.IsNullOrWhiteSpace(_connectionString) Then
                _connectionString = ErpDbConnectionSettings.CreateSqlConnectionString()
            End If
        End Sub

        ''' <summary>
        ''' Any exception yields False, so the error detail is lost.
        ''' </summary>
        Public Shared Function TestConnection() As Boolean
            Try
                Using conn As New SqlConnection(GetSqlConnectionString())
                    conn.Open()
                End Using
                Return True
            Catch
                Return False
            End Try
        End Function

        ''' <summary>Configuration과 동일한 값 (로그·설정화면 등)</summary>
        Public Shared Function GetDataSourceDisplay() As String
            ' Read from settings directly, so this can differ from an override set through
            ' SetConnectionStringOverride.
            Return ErpDbConnectionSettings.GetCurrentDataSource()
        End Function

    End Class
End Namespace
