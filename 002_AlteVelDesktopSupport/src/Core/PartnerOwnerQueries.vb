' Maintains per-company partner rows in Supp거래처 and a dated owner history in Supp거래처담당이력. The
' partner methods validate the code and name, check that the ERP code is unique within the
' company, then insert or update. EnsurePartner combines the lookup and the insert. AssignOwner
' and ClearOwner validate their input and confirm the partner exists. Then, inside one SqlDbHelper
' transaction, they close the open history row (종료일 NULL), add a new row where needed, and mirror
' the result onto 현재직원Id. Every query filters by company id, so an id that belongs to another
' company is treated as missing.
Imports System.Data
Imports System.Data.SqlClient
Imports AlteVel.DesktopSupport.Core.Data

Namespace Core
    ''' <summary>거래처(매출처) 및 담당자 이력 쿼리 (짧은 SQL: Supp거래처, Supp거래처담당이력)</summary>
    Public NotInheritable Class PartnerOwnerQueries

        ''' <summary>
        ''' These are the values written to 변경유형. AssignOwner chooses between the first two, and
        ''' ClearOwner stamps the last one on the row it closes.
        ''' </summary>
        Public Const TypeAssign As String = "지정"
        Public Const TypeChange As String = "변경"
        Public Const TypeRelease As String = "해제"

        Private Sub New()
        End Sub

#Region "거래처"

        ''' <summary>
        ''' The LEFT JOIN keeps partners that have no owner; their owner name and number come back
        ''' as DBNull. Only rows with 사용여부 = 1 are returned unless includeInactive is set.
        ''' </summary>
        Public Shared Function LoadPartners(companyId As Long, Optional includeInactive As Boolean = False) As DataTable
            Dim sql As String =
                "SELECT p.Id, p.Erp업체코드, p.거래처명, p.현재직원Id, p.사용여부, " &
                "       e.이름 AS 현재담당명, e.직원번호 AS 현재담당사번 " &
                "FROM dbo.[Supp거래처] p " &
                "LEFT JOIN dbo.[Supp직원] e ON e.Id = p.현재직원Id " &
                "WHERE p.회사Id = @C "
            If Not includeInactive Then
                sql &= "AND p.사용여부 = 1 "
            End If
            sql &= "ORDER BY p.거래처명, p.Erp업체코드"
            Return SqlDbHelper.FillDataTable(sql, New SqlParameter("@C", companyId))
        End Function

        Public Shared Function LoadPartner(companyId As Long, partnerId As Long) As DataRow
            Dim dt As DataTable = SqlDbHelper.FillDataTable(
                "SELECT Id, 회사Id, Erp업체코드, 거래처명, 현재직원Id, 사용여부 " &
                "FROM dbo.[Supp거래처] WHERE 회사Id = @C AND Id = @Id",
                New SqlParameter("@C", companyId), New SqlParameter("@Id", partnerId))
            ' When no row matches both the company and the id, the result is Nothing, so callers
            ' must check before reading columns.
            If dt.Rows.Count = 0 Then Return Nothing
            Return dt.Rows(0)
        End Function

        Public Shared Function LoadPartnerByErpCode(companyId As Long, erpCode As String) As DataRow
            ' A blank code returns Nothing. Otherwise the code is trimmed before matching, which
            ' is the same form InsertPartner stores.
            If String.IsNullOrWhiteSpace(erpCode) Then Return Nothing
            Dim dt As DataTable = SqlDbHelper.FillDataTable(
                "SELECT Id, 회사Id, Erp업체코드, 거래처명, 현재직원Id, 사용여부 " &
                "FROM dbo.[Supp거래처] WHERE 회사Id = @C AND Erp업체코드 = @Code",
                New SqlParameter("@C", companyId), New SqlParameter("@Code", erpCode.Trim()))
            If dt.Rows.Count = 0 Then Return Nothing
            Return dt.Rows(0)
        End Function

        ''' <summary>
        ''' Gets or creates a partner by ERP code. An existing row only has its name refreshed; its
        ''' code and 사용여부 stay as they are. Otherwise a new active row is inserted. outPartnerId is
        ''' left unchanged when validation or the insert fails.
        ''' </summary>
        Public Shared Function EnsurePartner(companyId As Long, erpCode As String, name As String, ByRef outPartnerId As Long) As DbExecutionResult
            Dim v = ValidatePartnerFields(erpCode, name)
            If Not v.Success Then Return v

            erpCode = erpCode.Trim()
            name = name.Trim()
            Dim existing As DataRow = LoadPartnerByErpCode(companyId, erpCode)
            If existing IsNot Nothing Then
                ' The id is assigned before the UPDATE runs, so the caller receives it even when
                ' the returned result reports a failure.
                outPartnerId = Convert.ToInt64(existing("Id"))
                Return SqlDbHelper.ExecuteNonQuery(
                    "UPDATE dbo.[Supp거래처] SET 거래처명=@Name, 수정일시=SYSUTCDATETIME() WHERE Id=@Id AND 회사Id=@C",
                    New SqlParameter("@Name", name),
                    New SqlParameter("@Id", outPartnerId),
                    New SqlParameter("@C", companyId))
            End If

            Dim newId As Long = 0
            Dim saveRes = InsertPartner(companyId, erpCode, name, True, newId)
            If saveRes.Success Then outPartnerId = newId
            Return saveRes
        End Function

        ''' <summary>
        ''' The INNER JOIN drops history rows whose 직원Id has no Supp직원 row. The newest start date
        ''' comes first, and rows sharing a start date are ordered by descending Id, so the latest
        ''' insert leads.
        ''' </summary>
        Public Shared Function LoadHistory(companyId As Long, partnerId As Long) As DataTable
            Return SqlDbHelper.FillDataTable(
                "SELECT h.Id, h.직원Id, e.이름 AS 담당명, e.직원번호 AS 사번, " &
                "       h.담당코드, h.시작일, h.종료일, h.변경유형, h.비고 " &
                "FROM dbo.[Supp거래처담당이력] h " &
                "INNER JOIN dbo.[Supp직원] e ON e.Id = h.직원Id " &
                "WHERE h.회사Id = @C AND h.거래처Id = @P " &
                "ORDER BY h.시작일 DESC, h.Id DESC",
                New SqlParameter("@C", companyId), New SqlParameter("@P", partnerId))
        End Function

        ''' <summary>
        ''' First rejects an ERP code already used by a partner of the same company, passing
        ''' exceptId 0. It then inserts and reads back the identity in the same batch;
        ''' SCOPE_IDENTITY returns the id generated by this INSERT rather than one from another
        ''' session.
        ''' </summary>
        Public Shared Function InsertPartner(companyId As Long, erpCode As String, name As String, active As Boolean, ByRef outNewId As Long) As DbExecutionResult
            Dim v = ValidatePartnerFields(erpCode, name)
            If Not v.Success Then Return v

            erpCode = erpCode.Trim()
            name = name.Trim()
            If ExistsErpCode(companyId, erpCode, 0) Then
                Return DbExecutionResult.Fail("같은 매출처코드가 이미 있습니다.")
            End If

            Try
                Dim newId As Long = SqlDbHelper.ExecuteScalar(Of Long)(
                    "INSERT INTO dbo.[Supp거래처] (회사Id, Erp업체코드, 거래처명, 사용여부) " &
                    "VALUES (@Cid, @Code, @Name, @On); " &
                    "SELECT CAST(SCOPE_IDENTITY() AS BIGINT);",
                    0L,
                    New SqlParameter("@Cid", companyId),
                    New SqlParameter("@Code", erpCode),
                    New SqlParameter("@Name", name),
                    New SqlParameter("@On", If(active, 1, 0)))

                ' A non-positive id is treated as a failed insert, and outNewId is assigned only
                ' after this check passes.
                If newId <= 0 Then Return DbExecutionResult.Fail("등록에 실패했습니다.")
                outNewId = newId
                Return DbExecutionResult.Ok(1)
            Catch ex As Exception
                Return DbExecutionResult.Fail(ex.Message)
            End Try
        End Function

        Public Shared Function UpdatePartner(companyId As Long, partnerId As Long, erpCode As String, name As String, active As Boolean) As DbExecutionResult
            If partnerId <= 0 Then Return DbExecutionResult.Fail("거래처가 없습니다.")
            Dim v = ValidatePartnerFields(erpCode, name)
            If Not v.Success Then Return v

            erpCode = erpCode.Trim()
            name = name.Trim()
            ' Passing partnerId excludes the row being edited, so saving a partner with its own
            ' unchanged code is not reported as a duplicate.
            If ExistsErpCode(companyId, erpCode, partnerId) Then
                Return DbExecutionResult.Fail("같은 매출처코드가 이미 있습니다.")
            End If

            ' The code, the name and 사용여부 are all overwritten; active is stored as 1 or 0.
            Return SqlDbHelper.ExecuteNonQuery(
                "UPDATE dbo.[Supp거래처] SET Erp업체코드=@Code, 거래처명=@Name, 사용여부=@On, " &
                "수정일시=SYSUTCDATETIME() WHERE Id=@Id AND 회사Id=@Cid",
                New SqlParameter("@Cid", companyId),
                New SqlParameter("@Id", partnerId),
                New SqlParameter("@Code", erpCode),
                New SqlParameter("@Name", name),
                New SqlParameter("@On", If(active, 1, 0)))
        End Function

#End Region

#Region "담당자"

        ''' <summary>담당 지정 또는 지정된 담당자 변경 (열린 이력 종료 + 새 행 INSERT)</summary>
        Public Shared Function AssignOwner(companyId As Long, partnerId As Long, employeeId As Long,
                                           effectiveDate As Date, Optional ownerCode As String = Nothing,
                                           Optional changeType As String = Nothing,
                                           Optional note As String = Nothing) As DbExecutionResult
            ' These checks run before any transaction is opened, so invalid input, or a partner
            ' not in this company, fails without writing anything.
            If partnerId <= 0 Then Return DbExecutionResult.Fail("거래처가 없습니다.")
            If employeeId <= 0 Then Return DbExecutionResult.Fail("담당 직원을 선택하세요.")

            Dim partner As DataRow = LoadPartner(companyId, partnerId)
            If partner Is Nothing Then Return DbExecutionResult.Fail("거래처가 없습니다.")

            Dim startDate As Date = effectiveDate.Date
            ' A blank changeType starts as TypeChange. Inside the transaction it becomes
            ' TypeAssign when no open row exists. An explicit TypeAssign is turned into TypeChange
            ' when an open row is being replaced. Any other non-blank text passes through trimmed.
            Dim type As String = If(String.IsNullOrWhiteSpace(changeType), TypeChange, changeType.Trim())
            Dim code As String = If(String.IsNullOrWhiteSpace(ownerCode), Nothing, ownerCode.Trim())
            ' The owner code is limited to 32 characters and the trimmed note to 200. A Nothing
            ' note becomes an empty string through the concatenation.
            If code IsNot Nothing AndAlso code.Length > 32 Then Return DbExecutionResult.Fail("담당코드는 32자 이내입니다.")
            Dim noteText As String = (note & "").Trim()
            If noteText.Length > 200 Then Return DbExecutionResult.Fail("비고는 200자 이내입니다.")

            Return SqlDbHelper.ExecuteInTransaction(
                Function(conn, tx)
                    ' The open row is read with the transaction's own connection and transaction,
                    ' which SqlClient requires for a command on a connection that has a pending
                    ' transaction.
                    Dim open As DataRow = LoadOpenHistory(conn, tx, companyId, partnerId)
                    If open IsNot Nothing Then
                        Dim openEmp As Long = Convert.ToInt64(open("직원Id"))
                        ' Assigning the employee who already holds the open row is refused, and
                        ' both the history and the partner row are left untouched.
                        If openEmp = employeeId Then
                            Return DbExecutionResult.Fail("이미 같은 담당자가 지정되어 있습니다.")
                        End If
                        ' The old row ends the day before the new start. For example, if the open
                        ' row started on day 10 and the effective day is 15, the old row ends on
                        ' day 14. An effective day of 10 or earlier would give day 9 or less, so
                        ' the end is clamped to day 10 and never precedes the start.
                        Dim openStart As Date = Convert.ToDateTime(open("시작일")).Date
                        Dim openEnd As Date = startDate.AddDays(-1)
                        If openEnd < openStart Then openEnd = openStart
                        SqlDbHelper.ExecuteNonQuery(conn, tx,
                            "UPDATE dbo.[Supp거래처담당이력] SET 종료일=@End, 수정일시=SYSUTCDATETIME() " &
                            "WHERE Id=@Id AND 회사Id=@C AND 종료일 IS NULL",
                            New SqlParameter("@End", openEnd),
                            New SqlParameter("@Id", Convert.ToInt64(open("Id"))),
                            New SqlParameter("@C", companyId))
                        If String.Equals(type, TypeAssign, StringComparison.Ordinal) Then type = TypeChange
                    ElseIf String.IsNullOrWhiteSpace(changeType) Then
                        type = TypeAssign
                    End If

                    ' The new row opens with 종료일 NULL, which makes it the row LoadOpenHistory
                    ' finds next time. OwnerCodeParam stores a missing code as NULL.
                    SqlDbHelper.ExecuteNonQuery(conn, tx,
                        "INSERT INTO dbo.[Supp거래처담당이력] " &
                        "(회사Id, 거래처Id, 직원Id, 담당코드, 시작일, 종료일, 변경유형, 비고) " &
                        "VALUES (@C, @P, @E, @Code, @Start, NULL, @Type, @Note)",
                        New SqlParameter("@C", companyId),
                        New SqlParameter("@P", partnerId),
                        New SqlParameter("@E", employeeId),
                        OwnerCodeParam("@Code", code),
                        New SqlParameter("@Start", startDate),
                        New SqlParameter("@Type", type),
                        New SqlParameter("@Note", noteText))
                    ' 현재직원Id is kept in step with the open history row, so partner lists show the
                    ' owner without reading the history table.
                    SqlDbHelper.ExecuteNonQuery(conn, tx,
                        "UPDATE dbo.[Supp거래처] SET 현재직원Id=@E, 수정일시=SYSUTCDATETIME() WHERE Id=@P AND 회사Id=@C",
                        New SqlParameter("@E", employeeId),
                        New SqlParameter("@P", partnerId),
                        New SqlParameter("@C", companyId))

                    Return DbExecutionResult.Ok(1)
                End Function)
        End Function

        ''' <summary>담당 해제 (열린 이력 종료 + 거래처.현재직원Id=NULL)</summary>
        Public Shared Function ClearOwner(companyId As Long, partnerId As Long,
                                          effectiveDate As Date,
                                          Optional note As String = Nothing) As DbExecutionResult
            ' The partner is checked outside the transaction, so a missing partner, or one from
            ' another company, fails before anything is written.
            If partnerId <= 0 Then Return DbExecutionResult.Fail("매출처가 없습니다.")
            Dim partner As DataRow = LoadPartner(companyId, partnerId)
            If partner Is Nothing Then Return DbExecutionResult.Fail("매출처가 없습니다.")

            Dim endDate As Date = effectiveDate.Date
            Dim noteText As String = (note & "").Trim()
            If noteText.Length > 200 Then Return DbExecutionResult.Fail("비고는 200자 이내입니다.")

            Return SqlDbHelper.ExecuteInTransaction(
                Function(conn, tx)
                    ' With no open row there is nothing to release, so the call fails and nothing
                    ' is changed.
                    Dim open As DataRow = LoadOpenHistory(conn, tx, companyId, partnerId)
                    If open Is Nothing Then Return DbExecutionResult.Fail("현재 지정된 담당자가 없습니다.")

                    Dim openStart As Date = Convert.ToDateTime(open("시작일")).Date
                    ' This uses the same day-before rule and clamp as AssignOwner: effective day
                    ' 15 on a row started on day 10 ends that row on day 14.
                    Dim openEnd As Date = endDate.AddDays(-1)
                    If openEnd < openStart Then openEnd = openStart

                    ' The closed row itself is relabelled 해제; no new row is added. An empty note
                    ' keeps the row's existing 비고 instead of blanking it.
                    SqlDbHelper.ExecuteNonQuery(conn, tx,
                        "UPDATE dbo.[Supp거래처담당이력] SET 종료일=@End, 변경유형=@Type, " &
                        "비고=CASE WHEN @Note=N'' THEN 비고 ELSE @Note END, 수정일시=SYSUTCDATETIME() " &
                        "WHERE Id=@Id AND 회사Id=@C AND 종료일 IS NULL",
                        New SqlParameter("@End", openEnd),
                        New SqlParameter("@Type", TypeRelease),
                        New SqlParameter("@Note", noteText),
                        New SqlParameter("@Id", Convert.ToInt64(open("Id"))),
                        New SqlParameter("@C", companyId))

                    ' Setting 현재직원Id to NULL makes LoadPartners report no current owner for this
                    ' partner.
                    SqlDbHelper.ExecuteNonQuery(conn, tx,
                        "UPDATE dbo.[Supp거래처] SET 현재직원Id=NULL, 수정일시=SYSUTCDATETIME() WHERE Id=@P AND 회사Id=@C",
                        New SqlParameter("@P", partnerId),
                        New SqlParameter("@C", companyId))

                    Return DbExecutionResult.Ok(1)
                End Function)
        End Function

#End Region

#Region "Private"

        ''' <summary>
        ''' Checks run in order and the first failure is returned: the code is required, the code
        ''' may have at most 32 characters after trimming, the name is required, and the name may
        ''' have at most 100 characters.
        ''' </summary>
        Private Shared Function ValidatePartnerFields(erpCode As String, name As String) As DbExecutionResult
            If String.IsNullOrWhiteSpace(erpCode) Then Return DbExecutionResult.Fail("매출처를 검색해 선택하세요.")
            If erpCode.Trim().Length > 32 Then Return DbExecutionResult.Fail("매출처코드는 32자 이내입니다.")
            If String.IsNullOrWhiteSpace(name) Then Return DbExecutionResult.Fail("매출처명을 입력하세요.")
            If name.Trim().Length > 100 Then Return DbExecutionResult.Fail("매출처명은 100자 이내입니다.")
            Return DbExecutionResult.Ok(0)
        End Function

        ''' <summary>
        ''' Counts rows in the company that have this code, ignoring the row whose Id equals
        ''' exceptId. InsertPartner passes 0, and UpdatePartner passes its own id.
        ''' </summary>
        Private Shared Function ExistsErpCode(companyId As Long, erpCode As String, exceptId As Long) As Boolean
            Dim cnt As Integer = SqlDbHelper.ExecuteScalar(Of Integer)(
                "SELECT COUNT(1) FROM dbo.[Supp거래처] WHERE 회사Id=@C AND Erp업체코드=@Code AND Id<>@Id",
                0,
                New SqlParameter("@C", companyId),
                New SqlParameter("@Code", erpCode),
                New SqlParameter("@Id", exceptId))
            Return cnt > 0
        End Function

        Private Shared Function LoadOpenHistory(connection As SqlConnection, transaction As SqlTransaction,
                                                companyId As Long, partnerId As Long) As DataRow
            Dim dt As New DataTable()
            ' TOP 1 with ORDER BY Id DESC picks the newest open row if more than one row has 종료일
            ' NULL.
            Using cmd As New SqlCommand(
                "SELECT TOP 1 Id, 직원Id, 시작일, 종료일 FROM dbo.[Supp거래처담당이력] " &
                "WHERE 회사Id=@C AND 거래처Id=@P AND 종료일 IS NULL " &
                "ORDER BY Id DESC", connection, transaction)
                cmd.Parameters.Add(New SqlParameter("@C", companyId))
                cmd.Parameters.Add(New SqlParameter("@P", partnerId))
                Using da As New SqlDataAdapter(cmd)
                    da.Fill(dt)
                End Using
            End Using
            If dt.Rows.Count = 0 Then Return Nothing
            Return dt.Rows(0)
        End Function

        ''' <summary>
        ''' A blank code becomes DBNull.Value because an SqlParameter whose Value is Nothing is not
        ''' sent at all. The INSERT would then fail with a missing parameter.
        ''' </summary>
        Private Shared Function OwnerCodeParam(name As String, code As String) As SqlParameter
            If String.IsNullOrWhiteSpace(code) Then
                Return New SqlParameter(name, DBNull.Value)
            End If
            Return New SqlParameter(name, code)
        End Function

#End Region

    End Class
End Namespace
