Imports System.Data.SqlClient
Imports AlteVel.DesktopSupport.Core.Data

Namespace Auth

''' <summary>
''' 현재는 ERP(TBL_EMP)에서 표시용 정보·기본 검증을 조회합니다.
'''
''' 향후 업무지원 전용 계정(Supp계정 등 별도 테이블)을 도입할 경우,
''' <para>
''' 1) 계정/비밀번호 해시 검증을 이 서비스 안에서 전환하고
''' </para>
''' <para>
''' 2) ERP EMP_ID ↔ 업무지원 사용자 매핑(FK)이 필요하면 컬럼을 추가하면 됩니다.
''' </para>
''' <para>
''' 3) ERP TBL_EMP 스키마가 바뀌면 LoadErpEmpForLogin() 및 표시 컬럼을 함께 수정하세요.
''' </para>
''' </summary>
Public NotInheritable Class SupportAuthService

    ''' <summary>
    ''' The private constructor stops instances from being created; every member is Shared.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Each check returns Fail at its first miss, in this order: blank input, ERP row lookup,
    ''' password match, ERP status, support profile, its enabled flag and 재직상태. Permissions and
    ''' modules load only after all of these pass.
    ''' </summary>
    Public Shared Function Authenticate(loginId As String, password As String) As SupportAuthResult
        ' The login id is trimmed but the password is not, so spaces typed around the password
        ' count in the comparison.
        Dim id = (If(loginId, "")).Trim()
        Dim pw = If(password, "")
        If id.Length = 0 OrElse pw.Length = 0 Then
            Return SupportAuthResult.Fail("계정 또는 비밀번호가 올바르지 않습니다.")
        End If

        Dim erpRow As DataRow = Nothing
        Try
            erpRow = LoadErpEmpForLogin(id)
        Catch
            Return SupportAuthResult.Fail("DB 연결 또는 조회에 실패했습니다.")
        End Try

        If erpRow Is Nothing Then
            Return SupportAuthResult.Fail("계정 또는 비밀번호가 올바르지 않습니다.")
        End If

        ' Only the stored value is trimmed before the case-sensitive ordinal compare. For example,
        ' stored "abcd  " matches input "abcd", but input "abcd " fails.
        Dim storedPs = Convert.ToString(erpRow("EMP_PS")).Trim()
        ' 비밀번호: ERP 정책과 동일(평문 비교). 향후 업무지원 전용 비번은 이 블록만 교체하면 됨.
        If Not String.Equals(storedPs, pw, StringComparison.Ordinal) Then
            Return SupportAuthResult.Fail("계정 또는 비밀번호가 올바르지 않습니다.")
        End If

        Dim statusInt As Integer
        ' A null or non-numeric status fails here, because Convert.ToString turns DBNull into ""
        ' and TryParse rejects that.
        If Not Integer.TryParse(Convert.ToString(erpRow("EMP_STATUS")), statusInt) Then
            Return SupportAuthResult.Fail("사용자의 상태값이 잘못 저장되어 있습니다.")
        End If

        ' Status 0 is the only value that passes. Statuses 1 and 2 get their own messages, and any
        ' other integer, such as 3 or -1, falls into the Is <> 0 case.
        Select Case statusInt
            Case 1
                Return SupportAuthResult.Fail("현재 휴직중인 사용자의 ID입니다.")
            Case 2
                Return SupportAuthResult.Fail("현재 퇴사한 사용자의 ID입니다.")
            Case Is <> 0
                Return SupportAuthResult.Fail("사용자의 상태값이 잘못 저장되어 있습니다.")
        End Select

        Dim emp As DataRow = Nothing
        Try
            ' The support profile is found by matching Supp직원.ErpEmpId to the trimmed ERP login
            ' id.
            emp = LoadSupportEmployeeByErpEmpId(id)
        Catch
            Return SupportAuthResult.Fail("DB 연결 또는 조회에 실패했습니다.")
        End Try

        If emp Is Nothing Then
            Return SupportAuthResult.Fail(
                "업무지원 직원 프로필이 없습니다." & Environment.NewLine &
                "Supp직원.ErpEmpId 에 ERP EMP_ID 를 연결하세요.")
        End If
        ' EmpOn is the aliased 사용여부 column; a false value blocks login even when the ERP status is
        ' 0.
        If Not CBool(emp("EmpOn")) Then
            Return SupportAuthResult.Fail("사용할 수 없는 계정입니다.")
        End If
        ' Only the text "Active", in any letter case, passes; a null status becomes "" and fails.
        If Not String.Equals(Convert.ToString(emp("재직상태")), "Active", StringComparison.OrdinalIgnoreCase) Then
            Return SupportAuthResult.Fail("재직 상태가 아닌 계정입니다.")
        End If

        Dim empId As Long = Convert.ToInt64(emp("EmployeeId"))
        Dim coId As Long = Convert.ToInt64(emp("회사Id"))
        ' The display name prefers the profile's 이름 and falls back to ERP EMP_NAME when that is
        ' blank.
        Dim empName = Convert.ToString(emp("이름"))
        If String.IsNullOrWhiteSpace(empName) Then
            empName = Convert.ToString(erpRow("EMP_NAME"))
        End If

        ' The two list loaders run here, outside the Try blocks above, and use FillDataTable
        ' rather than the OrThrow variant.
        Return New SupportAuthResult With {
            .Success = True,
            .EmployeeId = empId,
            .CompanyId = coId,
            .LoginId = id,
            .EmployeeName = empName,
            .EmployeeNo = Convert.ToString(emp("직원번호")),
            .PermissionKeys = LoadPermissionKeys(empId),
            .ActiveModules = LoadActiveModules(coId)
        }
    End Function

    ''' <summary>
    ''' ERP TBL_EMP 비밀번호를 변경합니다. 업무지원만 쓰는 경우에도 동일 행을 갱신합니다.
    ''' </summary>
    Public Shared Function ChangePassword(loginId As String, currentPassword As String, newPassword As String) As SupportAuthResult
        ' The id is trimmed the same way as in Authenticate, and the guards run in order, so a
        ' missing id is reported before any password error.
        Dim id = (If(loginId, "")).Trim()
        Dim cur = If(currentPassword, "")
        Dim nw = If(newPassword, "")
        If id.Length = 0 Then Return SupportAuthResult.Fail("로그인 계정이 없습니다.")
        If cur.Length = 0 Then Return SupportAuthResult.Fail("현재 비밀번호를 입력하세요.")
        ' Only the length is checked (at least 4 characters), and spaces count toward it.
        If nw.Length < 4 Then Return SupportAuthResult.Fail("새 비밀번호는 최소 4자 이상입니다.")

        Dim erpRow As DataRow = Nothing
        Try
            erpRow = LoadErpEmpForLogin(id)
        Catch
            Return SupportAuthResult.Fail("DB 연결 또는 조회에 실패했습니다.")
        End Try

        If erpRow Is Nothing Then Return SupportAuthResult.Fail("계정을 찾을 수 없습니다.")

        ' This repeats Authenticate's rule: the stored value is trimmed and the input is compared
        ' ordinally as typed.
        If Not String.Equals(Convert.ToString(erpRow("EMP_PS")).Trim(), cur, StringComparison.Ordinal) Then
            Return SupportAuthResult.Fail("현재 비밀번호가 틀렸습니다.")
        End If

        ' The new password is stored exactly as given. The WHERE clause uses the trimmed id, so it
        ' targets the row the lookup found.
        Dim r = SqlDbHelper.ExecuteNonQuery(
            "UPDATE dbo.TBL_EMP SET EMP_PS = @NewPs WHERE EMP_ID = @EmpId",
            New SqlParameter("@NewPs", nw),
            New SqlParameter("@EmpId", id))

        ' A failed call passes on the helper's message, or a fallback text when that message is
        ' Nothing.
        If Not r.Success Then
            Return SupportAuthResult.Fail(If(r.ErrorMessage, "비밀번호 변경에 실패했습니다."))
        End If
        ' Zero affected rows is reported separately from a failed call.
        If r.RowsAffected <= 0 Then Return SupportAuthResult.Fail("비밀번호를 변경할 행이 없습니다.")

        ' On success only LoginId and the empty lists are filled; EmployeeId, CompanyId and the
        ' name fields keep their defaults.
        Return New SupportAuthResult With {
            .Success = True,
            .LoginId = id,
            .PermissionKeys = New List(Of String)(),
            .ActiveModules = New List(Of String)()
        }
    End Function

    ' --- ERP: EMP_ID 는 문자열 키, 계정 정보는 TBL_EMP 단일 행 ---
    Private Shared Function LoadErpEmpForLogin(empId As String) As DataRow
        ' Any exception raised here reaches the callers' Catch blocks, which turn it into the
        ' DB-failure message.
        Dim tbl = SqlDbHelper.FillDataTableOrThrow(
            "SELECT EMP_ID, EMP_PS, EMP_NAME, EMP_STATUS " &
            "FROM dbo.TBL_EMP " &
            "WHERE EMP_ID = @EmpId",
            New SqlParameter("@EmpId", empId))

        ' No match returns Nothing, which callers report as a missing account rather than a DB
        ' error.
        If tbl.Rows.Count = 0 Then
            Return Nothing
        End If

        Return tbl.Rows(0)
    End Function

    Private Shared Function LoadSupportEmployeeByErpEmpId(erpEmpId As String) As DataRow
        ' The aliases (Id→EmployeeId, 사용여부→EmpOn) match the names Authenticate reads. If several
        ' profiles share an ErpEmpId, only the first returned row is used.
        Dim tbl = SqlDbHelper.FillDataTableOrThrow(
            "SELECT e.Id AS EmployeeId, e.회사Id, e.직원번호, e.이름, e.사용여부 AS EmpOn, e.재직상태 " &
            "FROM dbo.[Supp직원] e " &
            "WHERE e.ErpEmpId = @ErpEmpId",
            New SqlParameter("@ErpEmpId", erpEmpId))

        If tbl.Rows.Count = 0 Then
            Return Nothing
        End If

        Return tbl.Rows(0)
    End Function

    Private Shared Function LoadPermissionKeys(employeeId As Long) As List(Of String)
        ' DISTINCT collapses a key granted through more than one role into a single row.
        Dim tbl = SqlDbHelper.FillDataTable(
            "SELECT DISTINCT p.권한키 " &
            "FROM dbo.[Supp직원역할] er " &
            "INNER JOIN dbo.[Supp역할권한] p ON p.역할Id = er.역할Id " &
            "WHERE er.직원Id = @employeeId",
            New SqlParameter("@employeeId", employeeId))

        ' Blank keys are skipped and the rest trimmed; because trimming happens after DISTINCT,
        ' keys differing only by surrounding spaces can both appear.
        Dim keys As New List(Of String)()
        For Each r As DataRow In tbl.Rows
            Dim k = Convert.ToString(r("권한키"))
            If Not String.IsNullOrWhiteSpace(k) Then
                keys.Add(k.Trim())
            End If
        Next
        Return keys
    End Function

    Private Shared Function LoadActiveModules(companyId As Long) As List(Of String)
        ' Only modules with 사용여부 = 1 for this company are returned.
        Dim tbl = SqlDbHelper.FillDataTable(
            "SELECT 모듈Id FROM dbo.[Supp모듈설정] WHERE 회사Id = @companyId AND 사용여부 = 1",
            New SqlParameter("@companyId", companyId))

        ' Blank module ids are skipped and the rest trimmed, as in LoadPermissionKeys.
        Dim lst As New List(Of String)()
        For Each r As DataRow In tbl.Rows
            Dim m = Convert.ToString(r("모듈Id"))
            If Not String.IsNullOrWhiteSpace(m) Then
                lst.Add(m.Trim())
            End If
        Next
        Return lst
    End Function

End Class

End Namespace
