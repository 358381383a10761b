' Runs SQL Server commands on the connection string from DatabaseConfig, and each call opens and
' disposes its own connection. ExecuteNonQuery, ExecuteScalar, FillDataTable and
' ExecuteInTransaction catch failures, pass them to LogSqlError and return a fallback: a Fail
' result, the default value, or a table. FillDataTableOrThrow rethrows instead.
' ExecuteInTransaction hands one open connection and transaction to a callback, which should use
' the connection/transaction overloads so its commands join the transaction. Those overloads catch
' nothing, so their errors reach the rollback. Every path attaches parameters through
' AddParameters.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text

Namespace Core.Data
''' <summary>
'''     SQL Server 공통 실행/조회 헬퍼
''' </summary>
Public NotInheritable Class SqlDbHelper

    ''' <summary>
    ''' Private constructor: only the shared members are meant to be used.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Returns Ok with the count that SqlCommand.ExecuteNonQuery reports, which is -1 for
    ''' statements other than INSERT, UPDATE or DELETE. Any exception, including failure to open the
    ''' connection, becomes Fail with the exception message instead of propagating.
    ''' </summary>
    Public Shared Function ExecuteNonQuery(sql As String, ParamArray parameters() As SqlParameter) As DbExecutionResult
        Try

            Using conn As New SqlConnection(DatabaseConfig.GetSqlConnectionString())

                Using cmd As New SqlCommand(sql, conn)

                    AddParameters(cmd, parameters)
                    conn.Open()

                    Dim rows As Integer =
                        cmd.ExecuteNonQuery()

                    ' Returning inside both Using blocks still disposes the command and then the
                    ' connection.
                    Return DbExecutionResult.Ok(rows)

                End Using
            End Using
        Catch ex As Exception

            LogSqlError(
                "ExecuteNonQuery",
                sql,
                ex
            )
            Return DbExecutionResult.Fail(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns the first column of the first row converted to T. A query with no rows yields
    ''' Nothing and a NULL value yields DBNull, and both give defaultValue; for example, SELECT
    ''' MAX(Id) on an empty table returns the default.
    ''' </summary>
    Public Shared Function ExecuteScalar(Of T)(
    sql As String,
    defaultValue As T,
    ParamArray parameters() As SqlParameter) As T
        Try

            Using conn As New SqlConnection(DatabaseConfig.GetSqlConnectionString())

                Using cmd As New SqlCommand(sql, conn)

                    AddParameters(cmd, parameters)
                    conn.Open()
                    Dim value As Object = cmd.ExecuteScalar()

                    If value Is Nothing OrElse value Is DBNull.Value Then
                        Return defaultValue
                    End If

                    ' The conversion sits inside the Try, so a value that cannot convert to T is
                    ' caught and also yields defaultValue.
                    Return CType(value, T)

                End Using
            End Using
        Catch ex As Exception

            LogSqlError(
                "ExecuteScalar",
                sql,
                ex
            )

            Return defaultValue
        End Try
    End Function

    ''' <summary>
    ''' SqlDataAdapter.Fill opens and closes a closed connection itself, so no Open call is needed
    ''' here. On failure the table is still returned, either empty or holding whatever Fill added
    ''' before the error, so callers cannot tell failure from an empty result.
    ''' </summary>
    Public Shared Function FillDataTable(sql As String, ParamArray parameters() As SqlParameter) As DataTable
        Dim dt As New DataTable()

        Try

            Using conn As New SqlConnection(DatabaseConfig.GetSqlConnectionString()
            )

                Using cmd As New SqlCommand(sql, conn)

                    AddParameters(cmd, parameters)

                    Using adp As New SqlDataAdapter(cmd)

                        adp.Fill(dt)

                    End Using
                End Using
            End Using

        Catch ex As Exception

            LogSqlError("FillDataTable",
                        sql,
                        ex
            )

        End Try

        Return dt
    End Function

    ''' <summary>
    ''' 조회 실패 시 예외 전파. 프로그램 정보 등 실패를 결과로 구분해야 할 때 사용합니다.
    ''' </summary>
    Public Shared Function FillDataTableOrThrow(sql As String,
        ParamArray parameters() As SqlParameter) As DataTable
        Dim dt As New DataTable()

        Try
            Using conn As New SqlConnection(DatabaseConfig.GetSqlConnectionString())
                Using cmd As New SqlCommand(sql, conn)
                    AddParameters(cmd, parameters)

                    Using adp As New SqlDataAdapter(cmd)
                        adp.Fill(dt)
                    End Using
                End Using
            End Using
        Catch ex As Exception
            LogSqlError("FillDataTableOrThrow",
                        sql,
                        ex
            )
            ' Rethrows with the original stack trace; the Return below runs only when Fill
            ' succeeded.
            Throw
        End Try

        Return dt
    End Function

    ''' <summary>진단/사용자 메시지용 예외 요약 (Inner + SqlException 번호 등).</summary>
    Public Shared Function FormatExceptionDetail(ex As Exception) As String
        ' Builds lines of type name, message, SQL error number, line and server when the exception
        ' is a SqlException, then only the first inner exception's message.
        If ex Is Nothing Then Return "(예외 없음)"
        Dim sb As New System.Text.StringBuilder()
        sb.AppendLine(ex.GetType().FullName)
        sb.AppendLine(ex.Message)
        Dim sqlEx = TryCast(ex, System.Data.SqlClient.SqlException)
        If sqlEx IsNot Nothing Then
            sb.AppendLine(String.Format("Number={0}, LineNumber={1}, Server={2}", sqlEx.Number, sqlEx.LineNumber, sqlEx.Server))
        End If
        If ex.InnerException IsNot Nothing Then
            sb.AppendLine("--- Inner ---")
            sb.AppendLine(ex.InnerException.Message)
        End If
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' 단일 트랜잭션으로 여러 명령을 실행합니다. 콜백이 Success=False 를 반환하면 롤백합니다.
    ''' </summary>
    Public Shared Function ExecuteInTransaction(work As Func(Of SqlConnection, SqlTransaction, DbExecutionResult)) As DbExecutionResult
        ' A null callback fails at once, before any connection is opened.
        If work Is Nothing Then
            Return DbExecutionResult.Fail("work 가 없습니다.")
        End If

        Try
            Using cn As New SqlConnection(DatabaseConfig.GetSqlConnectionString())
                cn.Open()
                Using tx As SqlTransaction = cn.BeginTransaction()
                    Try
                        ' The callback receives the already-open connection and the live
                        ' transaction. SqlClient rejects a command on this connection unless its
                        ' Transaction is set, so the callback must pass tx to every command it
                        ' runs.
                        Dim r = work(cn, tx)
                        ' A null result is treated like Success=False: the work is rolled back and
                        ' a generic Fail is returned.
                        If r Is Nothing OrElse Not r.Success Then
                            tx.Rollback()
                            If r Is Nothing Then
                                Return DbExecutionResult.Fail("트랜잭션 작업 실패")
                            End If
                            Return r
                        End If
                        tx.Commit()
                        Return r
                    Catch
                        Try
                            tx.Rollback()
                        Catch
                        End Try
                        Throw
                    End Try
                End Using
            End Using
        Catch ex As Exception
            ' No single statement exists here, so a fixed label is passed in place of the SQL
            ' text.
            LogSqlError("ExecuteInTransaction", "(transaction)", ex)
            Return DbExecutionResult.Fail(ex.Message)
        End Try
    End Function

    ''' <summary>열린 연결·트랜잭션에서 비조회 실행(카운트 해석용).</summary>
    Public Shared Function ExecuteNonQuery(connection As SqlConnection, transaction As SqlTransaction, sql As String, ParamArray parameters() As SqlParameter) As Integer
        ' Needs an already-open connection and its transaction. This overload neither opens,
        ' closes nor catches, so errors propagate to the caller, normally the ExecuteInTransaction
        ' callback.
        Using cmd As New SqlCommand(sql, connection, transaction)
            AddParameters(cmd, parameters)
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>열린 연결·트랜잭션에서 스칼라 조회(카운트 해석용).</summary>
    Public Shared Function ExecuteScalar(Of T)(
        connection As SqlConnection, transaction As SqlTransaction,
        sql As String, defaultValue As T,
        ParamArray parameters() As SqlParameter) As T
        ' Same null/DBNull-to-default rule as the other ExecuteScalar, but a failed conversion or
        ' query error propagates instead of returning the default.
        Using cmd As New SqlCommand(sql, connection, transaction)
            AddParameters(cmd, parameters)
            Dim value As Object = cmd.ExecuteScalar()
            If value Is Nothing OrElse value Is DBNull.Value Then
                Return defaultValue
            End If
            Return CType(value, T)
        End Using
    End Function

    ''' <summary>
    ''' A null array or null entries are skipped. An SqlParameter can belong to only one command's
    ''' collection, so reusing the same parameter object for a second command throws.
    ''' </summary>
    Private Shared Sub AddParameters(command As SqlCommand, parameters() As SqlParameter)

        If parameters Is Nothing Then Exit Sub

        For Each p In parameters
            If p Is Nothing Then Continue For
            command.Parameters.Add(p)

        Next

    End Sub

    Private Shared Sub LogSqlError(operation As String, sql As String, ex As Exception)

        Dim msg As String = If(sql, "")

        If msg.Length > 200 Then
            msg = msg.Substring(0, 200) & "..."
        End If

    End Sub

End Class
End Namespace
