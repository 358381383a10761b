' Reads the ERP sales-client table for two screens. One lists clients together with the owner
' currently recorded in Supp거래처 for a given company. The other looks clients up by a single search
' key. Both build the SQL as a string, pass every value as a parameter and return a DataTable
' filled by SqlDbHelper.
Imports System.Data
Imports System.Data.SqlClient
Imports AlteVel.DesktopSupport.Core.Data

Namespace Core
    ''' <summary>ERP 매출처 조회 (ERP DB: 매출처)</summary>
    Public NotInheritable Class ErpSalesClientQueries

        Private Sub New()
        End Sub

        ''' <summary>
        ''' 담당자 지정용 매출처 목록 (Supp거래처 LEFT JOIN으로 현재 담당까지 표시)
        ''' </summary>
        Public Shared Function LoadForOwnerView(companyId As Long, Optional excludeTradeStop As Boolean = True,
                                                Optional quickFilter As String = Nothing) As DataTable
            Dim sql As String =
                "SELECT   m.매출처코드 AS 업체코드,   ISNULL(m.업체명, N'') AS 매출처명,   " &
                "ISNULL(m.담당, N'') AS Erp담당코드,   ISNULL(m.담당자, N'') AS Erp담당자,   " &
                "CASE WHEN m.거래여부 IS NULL THEN N'거래중' ELSE N'거래정지' END AS 거래상태,   " &
                "p.Id AS Supp거래처Id,   p.현재직원Id AS Supp직원Id,   ISNULL(e.이름, N'') AS Supp담당명 " &
                "FROM dbo.[매출처] AS m " &
                "LEFT JOIN dbo.[Supp거래처] AS p   ON p.회사Id = @C AND p.Erp업체코드 = m.매출처코드 " &
                "LEFT JOIN dbo.[Supp직원] AS e ON e.Id = p.현재직원Id " &
                "WHERE 1 = 1 "
            ' The CASE above reads a NULL 거래여부 as trading, so keeping only NULL rows drops the
            ' stopped clients.
            If excludeTradeStop Then
                sql &= "AND m.거래여부 IS NULL "
            End If
            ' Concatenating with an empty string turns Nothing into an empty string, so Trim
            ' cannot fail when no filter is given.
            Dim q As String = (quickFilter & "").Trim()
            If q.Length > 0 Then
                sql &= "AND (m.매출처코드 LIKE N'%' + @Q + N'%' OR m.업체명 LIKE N'%' + @Q + N'%') "
            End If
            sql &= "ORDER BY m.매출처코드"
            ' @Q is added only when the filter clause that uses it was appended. @C is always
            ' needed because the LEFT JOIN refers to it.
            If q.Length > 0 Then
                Return SqlDbHelper.FillDataTable(sql,
                    New SqlParameter("@C", companyId),
                    New SqlParameter("@Q", q))
            End If
            Return SqlDbHelper.FillDataTable(sql, New SqlParameter("@C", companyId))
        End Function

        ''' <summary>
        ''' ERP 매출처 검색 (매출처코드·사업자번호·업체명)
        ''' </summary>
        Public Shared Function Search(findKey As String) As DataTable
            ' A blank key returns a DataTable with no columns and no rows, and the database is not
            ' queried.
            If String.IsNullOrWhiteSpace(findKey) Then Return New DataTable()

            Dim t As String = findKey.Trim()

            ' The name is matched as a substring, while the client code and the business number
            ' must equal the trimmed key exactly.
            Return SqlDbHelper.FillDataTable(
                "SELECT " &
                "  [매출처].매출처코드 AS 업체코드, " &
                "  ISNULL([매출처].업체명, N'') AS 업체명, " &
                "  ISNULL([매출처].담당, N'') AS 담당, " &
                "  ISNULL([매출처].대표자, N'') AS 대표자, " &
                "  ISNULL([매출처].전화, N'') AS 전화, " &
                "  ISNULL([매출처].사업자번호, N'') AS 사업자번호, " &
                "  ISNULL([매출처].거래여부, N'') AS 거래여부, " &
                "  ISNULL([매출처].출고정지, N'') AS 출고정지 " &
                "FROM dbo.[매출처] AS [매출처] " &
                "WHERE [매출처].업체명 LIKE N'%' + @key + N'%' " &
                "   OR [매출처].매출처코드 = @key " &
                "   OR [매출처].사업자번호 = @key " &
                "ORDER BY [매출처].매출처코드",
                New SqlParameter("@key", t)
            )
        End Function

    End Class
End Namespace
