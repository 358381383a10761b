Namespace Shell.Menu

''' <summary>권한키 → 표시명·설명(역할·권한 화면의 미리보기용).</summary>
Public NotInheritable Class SupportPermissionCatalog

    ''' <summary>
    ''' Resolve builds a new instance on each call, so no instance is shared between callers.
    ''' </summary>
    Public NotInheritable Class PermissionInfo
        Public Property Key As String
        Public Property DisplayName As String
        Public Property Description As String
    End Class

    ''' <summary>
    ''' Lookups ignore case. Each value holds the display name at index 0 and the description at
    ''' index 1, and Resolve reads them by position.
    ''' </summary>
    Private Shared ReadOnly Known As New Dictionary(Of String, String())(StringComparer.OrdinalIgnoreCase) From {
        {"core.admin", {"시스템 관리자", "모든 메뉴와 기능(다른 권한 전체 포함)."}},
        {"core.dev", {"개발 관리자", "준비 중(stub) 패널 표시, 역할 지정."}},
        {"core.role", {"역할·권한 관리", "직원에게 역할을 지정합니다."}},
        {"core.employee", {"직원 관리", "직원 마스터 등록·수정, ERP 계정 연결."}},
        {"core.org", {"조직 관리", "조직 마스터 등록·수정."}},
        {"core.partner", {"매출처 담당 관리", "매출처 담당자 지정·해제."}},
        {"attendance.confirm", {"근태 결재", "근태계 처리 완결·반려, 취소 처리."}},
        {"attendance.dateCorrect", {"근태 정정", "확정된 근태계의 종류·기간·사유 정정."}},
        {"attendance.dateAudit", {"정정 이력 조회", "근태 정정 이력 탭 조회."}},
        {"attendance.edit", {"연차 부여/관리", "연도별 부여·일괄 부여·원장 수동 조정."}},
        {"attendance.policy", {"근태 정책 설정", "회사환경설정의 근무제·환산·부여표 저장."}},
        {"attendance.all", {"전사 근태 조회", "연차 달력 전사 범위, 연차 현황."}}
    }

    Private Sub New()
    End Sub

    ''' <summary>모르는 키는 키 자체를 표시명으로 돌려줍니다.</summary>
    Public Shared Function Resolve(key As String) As PermissionInfo
        ' Null becomes an empty string and the key is trimmed before lookup, so " Core.Admin "
        ' resolves to the core.admin entry and the returned Key is the trimmed form.
        Dim k = If(key, "").Trim()
        Dim entry As String() = Nothing
        If Known.TryGetValue(k, entry) Then
            Return New PermissionInfo With {.Key = k, .DisplayName = entry(0), .Description = entry(1)}
        End If
        ' An unknown or empty key still returns an object rather than Nothing, with a fixed
        ' description marking it as unregistered.
        Return New PermissionInfo With {.Key = k, .DisplayName = k, .Description = "(등록되지 않은 권한 키)"}
    End Function

End Class

End Namespace
