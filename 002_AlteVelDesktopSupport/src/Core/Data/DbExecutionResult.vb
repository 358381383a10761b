' Carries the outcome of a database write. Ok sets Success with an optional row count. Fail clears
' Success and stores the message, turning Nothing into an empty string so callers never get a null
' message.
Namespace Core.Data
    ''' <summary>DB 작업 실행 결과를 나타내는 클래스</summary>
    Public Class DbExecutionResult

        Public Property Success As Boolean
        Public Property RowsAffected As Integer
        Public Property ErrorMessage As String

        Public Shared Function Ok(Optional rowsAffected As Integer = 0) As DbExecutionResult
            Return New DbExecutionResult() With {.Success = True, .RowsAffected = rowsAffected}
        End Function

        Public Shared Function Fail(message As String) As DbExecutionResult
            Return New DbExecutionResult() With {.Success = False, .ErrorMessage = If(message, "")}
        End Function

    End Class
End Namespace
