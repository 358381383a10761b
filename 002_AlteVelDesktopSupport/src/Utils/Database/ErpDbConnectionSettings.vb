Imports System.Configuration
Imports System.Data.SqlClient
Imports AlteVel.DesktopSupport.Utils.Registry

Namespace Utils.Database
''' <summary>DB 계정, 포트 포함 ADO 연결 문자열 조립. 호스트는 레지스트리의 DATABASEPATH / DATABASEPORT 또는 ErpRegistry 기본값(선호스팅)에서 얻습니다.</summary>
Public NotInheritable Class ErpDbConnectionSettings

    Private Const DbUserId As String = "sa"
    ''' <summary>The sa password is the DbUserPassword setting in the program's .config file, not a constant of the program.</summary>
    Private Shared ReadOnly DbUserPassword As String = If(ConfigurationManager.AppSettings("DbUserPassword"), "")

    ''' <summary>
    ''' Every connection built here uses this catalog, whatever host the registry names.
    ''' </summary>
    Private Const DbInitialCatalog As String = "VELTAFEN21DB"

    ''' <summary>
    ''' ConnectTimeout is in seconds: opening a connection fails after 20 seconds without a reply.
    ''' </summary>
    Private Const DbConnectionTimeout As Integer = 20

    Private Sub New()
    End Sub

    ''' <summary>Server,Port (logic)</summary>
    Public Shared Function CreateSqlConnectionString() As String

        ' With Encrypt on and TrustServerCertificate off, the server certificate must validate on
        ' this machine or Open fails.
        Dim b = New SqlConnectionStringBuilder With {
            .DataSource = ErpRegistry.GetDataSourceString(), ' Server,Port
            .UserID = DbUserId,
            .Password = DbUserPassword,
            .InitialCatalog = DbInitialCatalog,
            .PersistSecurityInfo = True,
            .ConnectTimeout = DbConnectionTimeout,
            .Encrypt = True,
            .TrustServerCertificate = False
        }

        Return b.ConnectionString
    End Function

    ''' <summary>ADO 호환 Server,Port (로그 확인용)</summary>
    Public Shared Function GetCurrentDataSource() As String
        ' Same Server,Port text as in the connection string, without credentials, so it can be
        ' logged.
        Return ErpRegistry.GetDataSourceString()
    End Function

End Class
End Namespace
