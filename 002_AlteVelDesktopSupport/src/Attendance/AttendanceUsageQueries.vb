' Reads and writes an annual-allowance ledger held in SQL Server: per-year grants in SuppAtt연도부여,
' individual usage rows in SuppAtt사용, and linked requests in SuppAtt신청. Read methods return
' DataTables through SqlDbHelper. The two status-sheet builders merge LoadGrantListForYear with
' per-day or per-month usage sums into pivoted grids keyed by employee Id. The remaining balance
' is grant plus extra plus carry, minus the sum of non-cancelled usage rows flagged 잔여차감 for that
' calendar year; LoadGrantListForYear and LoadYearSummary compute it this way, and GetRemainDays
' and EnsureEnoughRemain read it back. Writes check ids and ranges first and return
' DbExecutionResult.Fail with a message, while multi-row saves and deletion run inside
' ExecuteInTransaction.
Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports AlteVel.DesktopSupport.Core.Data

Namespace Attendance
''' <summary>
''' Holds only Shared members; the private constructor stops anyone creating instances.
''' </summary>
Public NotInheritable Class AttendanceUsageQueries

    ''' <summary>
    ''' DeleteUsage puts this text at the start of request notes. The LIKE pattern there repeats the
    ''' same text, so if this constant changes, that pattern must change with it.
    ''' </summary>
    Public Const ManualLedgerDeletedNotePrefix As String = "[원장 수동삭제]"

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Lists employees who are in use, Active, and not marked 연차적용제외 (NULL counts as 0). ErpEmpId
    ''' 'admin' is excluded in any letter case. The explicit IS NULL test keeps employees with no
    ''' ErpEmpId, because NULL &lt;&gt; 'admin' is unknown and would otherwise drop them.
    ''' </summary>
    Public Shared Function LoadEmployees(companyId As Long) As DataTable
        Return SqlDbHelper.FillDataTable(
            "SELECT Id, 직원번호, 이름, 표시직책, 입사일 " &
            "FROM dbo.[Supp직원] " &
            "WHERE 회사Id = @C AND 사용여부 = 1 AND 재직상태 = N'Active' " &
            "AND ISNULL(연차적용제외, 0) = 0 " &
            "AND (ErpEmpId IS NULL OR LOWER(ErpEmpId) <> N'admin') " &
            "ORDER BY 이름, 직원번호",
            New SqlParameter("@C", companyId))
    End Function

    ''' <summary>
    ''' Returns one row per employee, using the same eligibility filter as LoadEmployees. The LEFT
    ''' JOIN keeps employees with no grant row for the year: their amounts come back as 0 and 부여있음
    ''' as 0. The OUTER APPLY sum is NULL when there is no usage, so ISNULL turns it into 0.
    ''' Example: grant 15, extra 1, carry 2 and used 3.5 give 잔여근태일 14.5.
    ''' </summary>
    Public Shared Function LoadGrantListForYear(companyId As Long, year As Integer) As DataTable
        Return SqlDbHelper.FillDataTable(
            "SELECT e.Id, ISNULL(o.조직명, N'') AS 조직, e.이름, ISNULL(e.표시직책, N'') AS 직책, e.입사일, " &
            "  ISNULL(g.부여일수, 0) AS 부여일수, " &
            "  ISNULL(g.추가부여일수, 0) AS 추가부여일수, " &
            "  ISNULL(g.이월일수, 0) AS 이월일수, " &
            "  ISNULL(g.비고, N'') AS 비고, " &
            "  ISNULL(u.사용합, 0) AS 소모근태일, " &
            "  ISNULL(g.부여일수, 0) + ISNULL(g.추가부여일수, 0) + ISNULL(g.이월일수, 0) - ISNULL(u.사용합, 0) AS 잔여근태일, " &
            "  CASE WHEN g.Id IS NULL THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END AS 부여있음 " &
            "FROM dbo.[Supp직원] e " &
            "LEFT JOIN dbo.[Supp조직] o ON o.Id = e.조직Id " &
            "LEFT JOIN dbo.[SuppAtt연도부여] g ON g.직원Id = e.Id AND g.연도 = @Y AND g.회사Id = @C " &
            "OUTER APPLY ( " &
            "  SELECT SUM(일수) AS 사용합 FROM dbo.[SuppAtt사용] " &
            "  WHERE 회사Id = @C AND 직원Id = e.Id AND YEAR(사용일) = @Y " &
            "    AND 잔여차감 = 1 AND 취소여부 = 0 " &
            ") u " &
            "WHERE e.회사Id = @C AND e.사용여부 = 1 AND e.재직상태 = N'Active' " &
            "AND ISNULL(e.연차적용제외, 0) = 0 " &
            "AND (e.ErpEmpId IS NULL OR LOWER(e.ErpEmpId) <> N'admin') " &
            "ORDER BY o.조직명, e.이름, e.직원번호",
            New SqlParameter("@C", companyId),
            New SqlParameter("@Y", year))
    End Function

    ''' <summary>
    ''' Builds a month grid with one row per employee from the grant list. Fixed summary columns
    ''' come first, then a D01..Dnn column for each day, then the month total.
    ''' </summary>
    Public Shared Function LoadStatusSheet(companyId As Long, year As Integer, month As Integer) As DataTable
        Dim grants As DataTable = LoadGrantListForYear(companyId, year)
        ' Passing True for remainDeductOnly keeps daily cells to deducting usage, the same rows
        ' that 사용일수 counts. Employee and organization 0 and Nothing mean no filter.
        Dim usages As DataTable = LoadMonthUsages(companyId, year, month, 0L, 0L, Nothing, True)
        ' Sets how many day columns exist. For example, February 2024 gives 29, so D01..D29.
        Dim dayCount As Integer = DateTime.DaysInMonth(year, month)

        Dim sheet As New DataTable()
        sheet.Columns.Add("Id", GetType(Long))
        sheet.Columns.Add("부서", GetType(String))
        sheet.Columns.Add("성명", GetType(String))
        sheet.Columns.Add("직급", GetType(String))
        sheet.Columns.Add("입사일", GetType(String))
        sheet.Columns.Add("근속년수", GetType(Decimal))
        sheet.Columns.Add("발생연차", GetType(Decimal))
        sheet.Columns.Add("사용가능연차", GetType(Decimal))
        sheet.Columns.Add("사용일수", GetType(Decimal))
        sheet.Columns.Add("잔여연차", GetType(Decimal))
        sheet.Columns.Add("전년이월", GetType(Decimal))
        For dayNo As Integer = 1 To dayCount
            sheet.Columns.Add("D" & dayNo.ToString("00", Globalization.CultureInfo.InvariantCulture), GetType(Decimal))
        Next
        sheet.Columns.Add("월합계", GetType(Decimal))

        ' Each employee gets one array of length dayCount, indexed by day minus 1. Several rows on
        ' the same day add up, so two 0.5 entries on the 3rd make D03 = 1.0.
        Dim dailyByEmployee As New Dictionary(Of Long, Decimal())()
        If usages IsNot Nothing Then
            For Each usageRow As DataRow In usages.Rows
                ' Skips rows that are deleted in the DataTable or flagged cancelled before any
                ' conversion is done.
                If usageRow.RowState <> DataRowState.Deleted AndAlso Not Convert.ToBoolean(usageRow("취소여부")) Then
                    Dim empId As Long = Convert.ToInt64(usageRow("직원Id"))
                    Dim dayNo As Integer = Convert.ToDateTime(usageRow("사용일")).Day
                    ' Ignores any day outside the month, so the array index can never go out of
                    ' range.
                    If dayNo >= 1 AndAlso dayNo <= dayCount Then
                        Dim daily As Decimal() = Nothing
                        If Not dailyByEmployee.TryGetValue(empId, daily) Then
                            daily = New Decimal(dayCount - 1) {}
                            dailyByEmployee(empId) = daily
                        End If
                        daily(dayNo - 1) += Convert.ToDecimal(usageRow("일수"), Globalization.CultureInfo.InvariantCulture)
                    End If
                End If
            Next
        End If

        ' Service years are measured at 31 December for other years, and at today's date for the
        ' current year.
        Dim asOf As DateTime = New DateTime(year, 12, 31)
        If year = DateTime.Today.Year Then
            asOf = DateTime.Today
        End If

        ' Only employees in the grant list get a row. Usage by employees missing from that list
        ' (for example inactive ones) is counted above but never shown.
        If grants IsNot Nothing Then
            For Each grantRow As DataRow In grants.Rows
                If grantRow.RowState <> DataRowState.Deleted Then
                    Dim empId As Long = Convert.ToInt64(grantRow("Id"))
                    Dim grantDays As Decimal = Convert.ToDecimal(grantRow("부여일수"), Globalization.CultureInfo.InvariantCulture)
                    Dim extraDays As Decimal = Convert.ToDecimal(grantRow("추가부여일수"), Globalization.CultureInfo.InvariantCulture)
                    Dim carryDays As Decimal = Convert.ToDecimal(grantRow("이월일수"), Globalization.CultureInfo.InvariantCulture)
                    Dim usedDays As Decimal = Convert.ToDecimal(grantRow("소모근태일"), Globalization.CultureInfo.InvariantCulture)
                    Dim availableDays As Decimal = grantDays + extraDays + carryDays
                    ' When the hire date is NULL, the row keeps an empty date text and 0 service
                    ' years.
                    Dim hireText As String = ""
                    Dim serviceYears As Decimal = 0D

                    If Not IsDBNull(grantRow("입사일")) Then
                        Dim hireDate As DateTime = Convert.ToDateTime(grantRow("입사일")).Date
                        hireText = hireDate.ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
                        serviceYears = CalcServiceYears(hireDate, asOf)
                    End If

                    Dim newRow As DataRow = sheet.NewRow()
                    newRow("Id") = empId
                    newRow("부서") = Convert.ToString(grantRow("조직"))
                    newRow("성명") = Convert.ToString(grantRow("이름"))
                    newRow("직급") = Convert.ToString(grantRow("직책"))
                    newRow("입사일") = hireText
                    newRow("근속년수") = serviceYears
                    newRow("발생연차") = grantDays
                    newRow("사용가능연차") = availableDays
                    newRow("사용일수") = usedDays
                    ' The remaining balance is taken from the SQL-computed column, not recomputed
                    ' here from availableDays minus usedDays.
                    newRow("잔여연차") = Convert.ToDecimal(grantRow("잔여근태일"), Globalization.CultureInfo.InvariantCulture)
                    newRow("전년이월") = carryDays

                    ' Only nonzero days are written; the other day cells stay DBNull, so they show
                    ' as blanks. The month total adds only those written values.
                    Dim monthTotal As Decimal = 0D
                    Dim daily As Decimal() = Nothing
                    ' An employee with no usage in the month has no entry in the dictionary, so
                    ' every day stays blank and the total is 0.
                    If dailyByEmployee.TryGetValue(empId, daily) Then
                        For dayNo As Integer = 1 To dayCount
                            Dim value As Decimal = daily(dayNo - 1)
                            If value <> 0D Then
                                newRow("D" & dayNo.ToString("00", Globalization.CultureInfo.InvariantCulture)) = value
                                monthTotal += value
                            End If
                        Next
                    End If
                    newRow("월합계") = monthTotal
                    sheet.Rows.Add(newRow)
                End If
            Next
        End If

        Return sheet
    End Function

    ''' <summary>
    ''' Same summary columns as LoadStatusSheet, but with twelve M01..M12 month columns and a year
    ''' total. The month values come from LoadYearMonthUsageSums.
    ''' </summary>
    Public Shared Function LoadStatusYearSheet(companyId As Long, year As Integer) As DataTable
        Dim grants As DataTable = LoadGrantListForYear(companyId, year)
        Dim monthSums As DataTable = LoadYearMonthUsageSums(companyId, year)

        Dim sheet As New DataTable()
        sheet.Columns.Add("Id", GetType(Long))
        sheet.Columns.Add("부서", GetType(String))
        sheet.Columns.Add("성명", GetType(String))
        sheet.Columns.Add("직급", GetType(String))
        sheet.Columns.Add("입사일", GetType(String))
        sheet.Columns.Add("근속년수", GetType(Decimal))
        sheet.Columns.Add("발생연차", GetType(Decimal))
        sheet.Columns.Add("사용가능연차", GetType(Decimal))
        sheet.Columns.Add("사용일수", GetType(Decimal))
        sheet.Columns.Add("잔여연차", GetType(Decimal))
        sheet.Columns.Add("전년이월", GetType(Decimal))
        For monthNo As Integer = 1 To 12
            sheet.Columns.Add("M" & monthNo.ToString("00", Globalization.CultureInfo.InvariantCulture), GetType(Decimal))
        Next
        sheet.Columns.Add("년합계", GetType(Decimal))

        ' Each employee gets a 12-element array indexed by month minus 1.
        Dim monthlyByEmployee As New Dictionary(Of Long, Decimal())()
        If monthSums IsNot Nothing Then
            For Each sumRow As DataRow In monthSums.Rows
                If sumRow.RowState <> DataRowState.Deleted Then
                    Dim empId As Long = Convert.ToInt64(sumRow("직원Id"))
                    Dim monthNo As Integer = Convert.ToInt32(sumRow("월"), Globalization.CultureInfo.InvariantCulture)
                    ' Guards the array index in case a month value falls outside 1..12.
                    If monthNo >= 1 AndAlso monthNo <= 12 Then
                        Dim monthly As Decimal() = Nothing
                        If Not monthlyByEmployee.TryGetValue(empId, monthly) Then
                            monthly = New Decimal(11) {}
                            monthlyByEmployee(empId) = monthly
                        End If
                        ' Plain assignment is used instead of += because the source query groups
                        ' by employee and month, giving one row per pair.
                        monthly(monthNo - 1) = Convert.ToDecimal(sumRow("일수"), Globalization.CultureInfo.InvariantCulture)
                    End If
                End If
            Next
        End If

        ' Same as-of rule as the month sheet: year end, or today for the current year.
        Dim asOf As DateTime = New DateTime(year, 12, 31)
        If year = DateTime.Today.Year Then
            asOf = DateTime.Today
        End If

        If grants IsNot Nothing Then
            For Each grantRow As DataRow In grants.Rows
                If grantRow.RowState <> DataRowState.Deleted Then
                    Dim empId As Long = Convert.ToInt64(grantRow("Id"))
                    Dim grantDays As Decimal = Convert.ToDecimal(grantRow("부여일수"), Globalization.CultureInfo.InvariantCulture)
                    Dim extraDays As Decimal = Convert.ToDecimal(grantRow("추가부여일수"), Globalization.CultureInfo.InvariantCulture)
                    Dim carryDays As Decimal = Convert.ToDecimal(grantRow("이월일수"), Globalization.CultureInfo.InvariantCulture)
                    Dim usedDays As Decimal = Convert.ToDecimal(grantRow("소모근태일"), Globalization.CultureInfo.InvariantCulture)
                    Dim availableDays As Decimal = grantDays + extraDays + carryDays
                    Dim hireText As String = ""
                    Dim serviceYears As Decimal = 0D

                    If Not IsDBNull(grantRow("입사일")) Then
                        Dim hireDate As DateTime = Convert.ToDateTime(grantRow("입사일")).Date
                        hireText = hireDate.ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
                        serviceYears = CalcServiceYears(hireDate, asOf)
                    End If

                    ' Row filling matches LoadStatusSheet field for field. A change to one sheet's
                    ' fixed columns usually needs the same change in the other.
                    Dim newRow As DataRow = sheet.NewRow()
                    newRow("Id") = empId
                    newRow("부서") = Convert.ToString(grantRow("조직"))
                    newRow("성명") = Convert.ToString(grantRow("이름"))
                    newRow("직급") = Convert.ToString(grantRow("직책"))
                    newRow("입사일") = hireText
                    newRow("근속년수") = serviceYears
                    newRow("발생연차") = grantDays
                    newRow("사용가능연차") = availableDays
                    newRow("사용일수") = usedDays
                    newRow("잔여연차") = Convert.ToDecimal(grantRow("잔여근태일"), Globalization.CultureInfo.InvariantCulture)
                    newRow("전년이월") = carryDays

                    Dim yearTotal As Decimal = 0D
                    Dim monthly As Decimal() = Nothing
                    If monthlyByEmployee.TryGetValue(empId, monthly) Then
                        For monthNo As Integer = 1 To 12
                            Dim value As Decimal = monthly(monthNo - 1)
                            ' Zero months stay DBNull, and the year total adds only the nonzero
                            ' months.
                            If value <> 0D Then
                                newRow("M" & monthNo.ToString("00", Globalization.CultureInfo.InvariantCulture)) = value
                                yearTotal += value
                            End If
                        Next
                    End If
                    newRow("년합계") = yearTotal
                    sheet.Rows.Add(newRow)
                End If
            Next
        End If

        Return sheet
    End Function

    ''' <summary>
    ''' Sums deducting, non-cancelled usage per employee and month of the year. The employee join is
    ''' used only to drop 연차적용제외 employees; active status is not checked here.
    ''' </summary>
    Public Shared Function LoadYearMonthUsageSums(companyId As Long, year As Integer) As DataTable
        Return SqlDbHelper.FillDataTable(
            "SELECT u.직원Id, MONTH(u.사용일) AS 월, SUM(u.일수) AS 일수 " &
            "FROM dbo.[SuppAtt사용] u " &
            "INNER JOIN dbo.[Supp직원] e ON e.Id = u.직원Id " &
            "WHERE u.회사Id = @C AND YEAR(u.사용일) = @Y AND u.취소여부 = 0 AND u.잔여차감 = 1 " &
            "AND ISNULL(e.연차적용제외, 0) = 0 " &
            "GROUP BY u.직원Id, MONTH(u.사용일)",
            New SqlParameter("@C", companyId),
            New SqlParameter("@Y", year))
    End Function

    ''' <summary>
    ''' Counts whole months from hire to asOf, then divides by 12 and rounds to one decimal, with
    ''' halves rounded away from zero. Example: hire 2020-03-15 and asOf 2024-03-10 give 48 months,
    ''' minus 1 because 10 &lt; 15, so 47; 47/12 ≈ 3.917, which rounds to 3.9.
    ''' </summary>
    Public Shared Function CalcServiceYears(hireDate As DateTime, asOf As DateTime) As Decimal
        ' An asOf before the hire date gives 0 instead of a negative value.
        If asOf < hireDate Then Return 0D

        Dim months As Integer = (asOf.Year - hireDate.Year) * 12 + (asOf.Month - hireDate.Month)
        ' A month counts only once its day of the month is reached. For example, hire 2023-01-31
        ' and asOf 2023-02-28 give 1 - 1 = 0 months.
        If asOf.Day < hireDate.Day Then
            months -= 1
        End If
        ' Keeps the month count from going below zero.
        If months < 0 Then
            months = 0
        End If
        Return Math.Round(CDec(months) / 12D, 1, MidpointRounding.AwayFromZero)
    End Function

    ''' <summary>
    ''' Returns the grant amounts, the used total and the remaining balance for one employee and
    ''' year. The one-row derived table x always gives the LEFT JOIN a row, so a missing grant
    ''' yields zeros and 부여있음 = 0 instead of an empty result.
    ''' </summary>
    Public Shared Function LoadYearSummary(companyId As Long, employeeId As Long, year As Integer) As DataRow
        Dim table As DataTable = SqlDbHelper.FillDataTable(
            "SELECT " &
            "  ISNULL(g.부여일수, 0) AS 부여일수, " &
            "  ISNULL(g.추가부여일수, 0) AS 추가부여일수, " &
            "  ISNULL(g.이월일수, 0) AS 이월일수, " &
            "  ISNULL(g.비고, N'') AS 비고, " &
            "  ISNULL(u.사용합, 0) AS 사용일수, " &
            "  ISNULL(g.부여일수, 0) + ISNULL(g.추가부여일수, 0) + ISNULL(g.이월일수, 0) - ISNULL(u.사용합, 0) AS 잔여일수, " &
            "  CASE WHEN g.Id IS NULL THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END AS 부여있음 " &
            "FROM (SELECT @Emp AS EmpId, @Y AS Yr) x " &
            "LEFT JOIN dbo.[SuppAtt연도부여] g ON g.직원Id = x.EmpId AND g.연도 = x.Yr AND g.회사Id = @C " &
            "OUTER APPLY ( " &
            "  SELECT SUM(일수) AS 사용합 FROM dbo.[SuppAtt사용] " &
            "  WHERE 회사Id = @C AND 직원Id = @Emp AND YEAR(사용일) = @Y " &
            "    AND 잔여차감 = 1 AND 취소여부 = 0 " &
            ") u",
            New SqlParameter("@C", companyId),
            New SqlParameter("@Emp", employeeId),
            New SqlParameter("@Y", year))
        ' Returns Nothing when the table has no rows; GetRemainDays turns that into 0.
        If table.Rows.Count = 0 Then Return Nothing
        Return table.Rows(0)
    End Function

    ''' <summary>
    ''' Returns every usage row of the year for one employee, including cancelled and non-deducting
    ''' rows, ordered by date and then Id.
    ''' </summary>
    Public Shared Function LoadUsages(companyId As Long, employeeId As Long, year As Integer) As DataTable
        Return SqlDbHelper.FillDataTable(
            "SELECT Id, 사용일, 종류코드, 종류명, 일수, 잔여차감, 비고, 취소여부, 신청Id " &
            "FROM dbo.[SuppAtt사용] " &
            "WHERE 회사Id = @C AND 직원Id = @Emp AND YEAR(사용일) = @Y " &
            "ORDER BY 사용일, Id",
            New SqlParameter("@C", companyId),
            New SqlParameter("@Emp", employeeId),
            New SqlParameter("@Y", year))
    End Function

    ''' <summary>
    ''' Lists non-cancelled usage for one month, together with employee, organization and linked
    ''' request times. Optional filters narrow the list to one employee, one organization, a set of
    ''' organizations, or deducting rows only.
    ''' </summary>
    Public Shared Function LoadMonthUsages(companyId As Long, year As Integer, month As Integer,
                                           Optional employeeId As Long = 0L,
                                           Optional organizationId As Long = 0L,
                                           Optional organizationIds As IList(Of Long) = Nothing,
                                           Optional remainDeductOnly As Boolean = False) As DataTable
        ' The "@Emp = 0 OR" form turns the employee filter off when employeeId is 0, using one
        ' fixed parameter.
        Dim sql As String =
            "SELECT u.Id, u.직원Id, e.직원번호, ISNULL(o.조직명, N'') AS 조직, e.이름, e.표시직책, u.사용일, u.종류코드, u.종류명, u.일수, u.비고, u.취소여부, r.시작일시 AS 신청시작일시, r.종료일시 AS 신청종료일시 " &
            "FROM dbo.[SuppAtt사용] u " &
            "INNER JOIN dbo.[Supp직원] e ON e.Id = u.직원Id " &
            "LEFT JOIN dbo.[Supp조직] o ON o.Id = e.조직Id " &
            "LEFT JOIN dbo.[SuppAtt신청] r ON r.Id = u.신청Id " &
            "WHERE u.회사Id = @C AND YEAR(u.사용일) = @Y AND MONTH(u.사용일) = @M AND u.취소여부 = 0 " &
            "AND ISNULL(e.연차적용제외, 0) = 0 AND (@Emp = 0 OR u.직원Id = @Emp) "
        If remainDeductOnly Then
            sql &= "AND u.잔여차감 = 1 "
        End If

        Dim parameters As New List(Of SqlParameter) From {
            New SqlParameter("@C", companyId),
            New SqlParameter("@Y", year),
            New SqlParameter("@M", month),
            New SqlParameter("@Emp", employeeId)
        }

        ' Drops ids that are zero or negative and removes duplicates from organizationIds. When
        ' any id remains, the list wins over organizationId.
        Dim orgIds As New List(Of Long)()
        If organizationIds IsNot Nothing Then
            For Each orgId As Long In organizationIds
                If orgId > 0L AndAlso Not orgIds.Contains(orgId) Then
                    orgIds.Add(orgId)
                End If
            Next
        End If
        If orgIds.Count = 0 AndAlso organizationId > 0L Then
            orgIds.Add(organizationId)
        End If

        ' One id binds @Org; several ids bind @Org0..@OrgN inside IN. Example: [5, 5, 0, 7]
        ' becomes [5, 7], which gives "IN (@Org0,@Org1)".
        If orgIds.Count <> 0 Then
            If orgIds.Count = 1 Then
                sql &= "AND e.조직Id = @Org "
                parameters.Add(New SqlParameter("@Org", orgIds(0)))
            Else
                Dim names As New List(Of String)()
                For i As Integer = 0 To orgIds.Count - 1
                    Dim paramName As String = "@Org" & i.ToString(Globalization.CultureInfo.InvariantCulture)
                    names.Add(paramName)
                    parameters.Add(New SqlParameter(paramName, orgIds(i)))
                Next
                sql = sql & "AND e.조직Id IN (" & String.Join(",", names) & ") "
            End If
        End If

        ' ORDER BY goes on last because every optional filter is added to the WHERE text before
        ' it.
        sql &= "ORDER BY u.사용일, o.조직명, e.이름, u.Id"
        Return SqlDbHelper.FillDataTable(sql, parameters.ToArray())
    End Function

    ''' <summary>
    ''' Ids of zero or less return 0 without a query, and ISNULL maps an employee with no
    ''' organization to 0.
    ''' </summary>
    Public Shared Function LoadEmployeeOrganizationId(companyId As Long, employeeId As Long) As Long
        If companyId <= 0L OrElse employeeId <= 0L Then Return 0L
        Return SqlDbHelper.ExecuteScalar(Of Long)(
            "SELECT ISNULL(조직Id, 0) FROM dbo.[Supp직원] WHERE 회사Id = @C AND Id = @E",
            0L,
            New SqlParameter("@C", companyId),
            New SqlParameter("@E", employeeId))
    End Function

    ''' <summary>
    ''' Inserts or updates one employee's grant for a year, keyed by employee and year. The year
    ''' must be between 2000 and 2100, and a null note is stored as an empty, trimmed string.
    ''' </summary>
    Public Shared Function SaveYearGrant(companyId As Long, employeeId As Long, year As Integer, grantDays As Decimal, extraGrantDays As Decimal, carryDays As Decimal, note As String) As DbExecutionResult
        If companyId <= 0L OrElse employeeId <= 0L Then
            Return DbExecutionResult.Fail("회사·직원이 없습니다.")
        End If
        If year < 2000 OrElse year > 2100 Then
            Return DbExecutionResult.Fail("연도가 올바르지 않습니다.")
        End If

        Return SqlDbHelper.ExecuteNonQuery(
            "IF EXISTS (SELECT 1 FROM dbo.[SuppAtt연도부여] WHERE 직원Id=@Emp AND 연도=@Y) " &
            "UPDATE dbo.[SuppAtt연도부여] SET 부여일수=@G, 추가부여일수=@X, 이월일수=@Cary, 비고=@Note, 수정일시=SYSUTCDATETIME() " &
            "WHERE 직원Id=@Emp AND 연도=@Y AND 회사Id=@Cid; " &
            "ELSE INSERT INTO dbo.[SuppAtt연도부여] (회사Id, 직원Id, 연도, 부여일수, 추가부여일수, 이월일수, 비고) " &
            "VALUES (@Cid, @Emp, @Y, @G, @X, @Cary, @Note);",
            New SqlParameter("@Cid", companyId),
            New SqlParameter("@Emp", employeeId),
            New SqlParameter("@Y", year),
            New SqlParameter("@G", grantDays),
            New SqlParameter("@X", extraGrantDays),
            New SqlParameter("@Cary", carryDays),
            New SqlParameter("@Note", If(note, "").Trim()))
    End Function

    ''' <summary>
    ''' Writes the same grant values to every listed employee in one transaction, using the same
    ''' upsert as SaveYearGrant. A duplicate id is written twice, and the second write becomes an
    ''' update.
    ''' </summary>
    Public Shared Function SaveYearGrantBatch(companyId As Long, year As Integer, employeeIds As IList(Of Long), grantDays As Decimal, extraGrantDays As Decimal, carryDays As Decimal, note As String) As DbExecutionResult
        If companyId <= 0L Then
            Return DbExecutionResult.Fail("회사가 없습니다.")
        End If
        If year < 2000 OrElse year > 2100 Then
            Return DbExecutionResult.Fail("연도가 올바르지 않습니다.")
        End If
        If employeeIds Is Nothing OrElse employeeIds.Count = 0 Then
            Return DbExecutionResult.Fail("선택된 직원이 없습니다.")
        End If

        ' The note is trimmed once, outside the loop, because every employee gets the same value.
        Dim noteText As String = If(note, "").Trim()
        Return SqlDbHelper.ExecuteInTransaction(
            Function(conn As SqlConnection, tx As SqlTransaction) As DbExecutionResult
                Dim count As Integer = 0
                ' Stops at the first id that is zero or less and returns Fail from inside the
                ' transaction lambda.
                For Each empId As Long In employeeIds
                    If empId <= 0L Then
                        Return DbExecutionResult.Fail("직원 Id가 올바르지 않습니다.")
                    End If
                    SqlDbHelper.ExecuteNonQuery(conn, tx,
                        "IF EXISTS (SELECT 1 FROM dbo.[SuppAtt연도부여] WHERE 직원Id=@Emp AND 연도=@Y) " &
                        "UPDATE dbo.[SuppAtt연도부여] SET 부여일수=@G, 추가부여일수=@X, 이월일수=@Cary, 비고=@Note, 수정일시=SYSUTCDATETIME() " &
                        "WHERE 직원Id=@Emp AND 연도=@Y AND 회사Id=@Cid; " &
                        "ELSE INSERT INTO dbo.[SuppAtt연도부여] (회사Id, 직원Id, 연도, 부여일수, 추가부여일수, 이월일수, 비고) " &
                        "VALUES (@Cid, @Emp, @Y, @G, @X, @Cary, @Note);",
                        New SqlParameter("@Cid", companyId),
                        New SqlParameter("@Emp", empId),
                        New SqlParameter("@Y", year),
                        New SqlParameter("@G", grantDays),
                        New SqlParameter("@X", extraGrantDays),
                        New SqlParameter("@Cary", carryDays),
                        New SqlParameter("@Note", noteText))
                    count += 1
                Next
                ' The count is the number of upserts run, not the number of rows the database
                ' reports as affected.
                Return DbExecutionResult.Ok(count)
            End Function)
    End Function

    ''' <summary>
    ''' Like SaveYearGrantBatch, but each YearGrantLine brings its own amounts and note, so every
    ''' employee can get different values.
    ''' </summary>
    Public Shared Function SaveYearGrantLines(companyId As Long, year As Integer, lines As IList(Of YearGrantLine)) As DbExecutionResult
        If companyId <= 0L Then
            Return DbExecutionResult.Fail("회사가 없습니다.")
        End If
        If year < 2000 OrElse year > 2100 Then
            Return DbExecutionResult.Fail("연도가 올바르지 않습니다.")
        End If
        If lines Is Nothing OrElse lines.Count = 0 Then
            Return DbExecutionResult.Fail("저장할 부여가 없습니다.")
        End If

        Return SqlDbHelper.ExecuteInTransaction(
            Function(conn As SqlConnection, tx As SqlTransaction) As DbExecutionResult
                Dim count As Integer = 0
                For Each line As YearGrantLine In lines
                    ' Rejects the first line whose EmployeeId is zero or less and ends the loop
                    ' with Fail.
                    If line.EmployeeId <= 0L Then
                        Return DbExecutionResult.Fail("직원 Id가 올바르지 않습니다.")
                    End If
                    SqlDbHelper.ExecuteNonQuery(conn, tx,
                        "IF EXISTS (SELECT 1 FROM dbo.[SuppAtt연도부여] WHERE 직원Id=@Emp AND 연도=@Y) " &
                        "UPDATE dbo.[SuppAtt연도부여] SET 부여일수=@G, 추가부여일수=@X, 이월일수=@Cary, 비고=@Note, 수정일시=SYSUTCDATETIME() " &
                        "WHERE 직원Id=@Emp AND 연도=@Y AND 회사Id=@Cid; " &
                        "ELSE INSERT INTO dbo.[SuppAtt연도부여] (회사Id, 직원Id, 연도, 부여일수, 추가부여일수, 이월일수, 비고) " &
                        "VALUES (@Cid, @Emp, @Y, @G, @X, @Cary, @Note);",
                        New SqlParameter("@Cid", companyId),
                        New SqlParameter("@Emp", line.EmployeeId),
                        New SqlParameter("@Y", year),
                        New SqlParameter("@G", line.GrantDays),
                        New SqlParameter("@X", line.ExtraGrantDays),
                        New SqlParameter("@Cary", line.CarryDays),
                        New SqlParameter("@Note", If(line.Note, "").Trim()))
                    count += 1
                Next
                Return DbExecutionResult.Ok(count)
            End Function)
    End Function

    ''' <summary>
    ''' Adds one usage row. Days must be greater than 0 and at most 31, and both the type code and
    ''' the type name must be non-blank. The balance and same-date usage are not checked here;
    ''' EnsureEnoughRemain and HasUsageOnDate do those checks separately.
    ''' </summary>
    Public Shared Function InsertUsage(companyId As Long, employeeId As Long, usageDate As DateTime, typeCode As String, typeName As String, days As Decimal, note As String, Optional deductFromRemain As Boolean = True) As DbExecutionResult
        If companyId <= 0L OrElse employeeId <= 0L Then
            Return DbExecutionResult.Fail("회사·직원이 없습니다.")
        End If
        If String.IsNullOrWhiteSpace(typeCode) OrElse String.IsNullOrWhiteSpace(typeName) Then
            Return DbExecutionResult.Fail("연차 종류를 선택하세요.")
        End If
        If days <= 0D OrElse days > 31D Then
            Return DbExecutionResult.Fail("일수는 0 초과 31 이하입니다.")
        End If

        ' The date's time part is removed, and deductFromRemain is stored as 1 or 0 in 잔여차감. Only
        ' rows with 1 reduce the balance in the sums above.
        Return SqlDbHelper.ExecuteNonQuery(
            "INSERT INTO dbo.[SuppAtt사용] (회사Id, 직원Id, 사용일, 종류코드, 종류명, 일수, 비고, 잔여차감) " &
            "VALUES (@Cid, @Emp, @D, @Code, @Name, @Days, @Note, @Deduct);",
            New SqlParameter("@Cid", companyId),
            New SqlParameter("@Emp", employeeId),
            New SqlParameter("@D", usageDate.Date),
            New SqlParameter("@Code", typeCode.Trim()),
            New SqlParameter("@Name", typeName.Trim()),
            New SqlParameter("@Days", days),
            New SqlParameter("@Note", If(note, "").Trim()),
            New SqlParameter("@Deduct", If(deductFromRemain, 1, 0)))
    End Function

    ''' <summary>
    ''' Checks each year on its own through EnsureEnoughRemain, in the dictionary's order, and
    ''' returns the first failure. A null or empty dictionary passes.
    ''' </summary>
    Public Shared Function EnsureEnoughRemainByYears(companyId As Long, employeeId As Long, needByYear As IDictionary(Of Integer, Decimal)) As DbExecutionResult
        If needByYear Is Nothing OrElse needByYear.Count = 0 Then Return DbExecutionResult.Ok(0)

        For Each pair As KeyValuePair(Of Integer, Decimal) In needByYear
            Dim result As DbExecutionResult = EnsureEnoughRemain(companyId, employeeId, pair.Key, pair.Value)
            If Not result.Success Then Return result
        Next
        Return DbExecutionResult.Ok(0)
    End Function

    Public Shared Function HasUsageOnDate(connection As SqlConnection, transaction As SqlTransaction, companyId As Long, employeeId As Long, usageDate As DateTime) As Boolean
        Return HasUsageOnDateExceptRequest(connection, transaction, companyId, employeeId, usageDate, 0L)
    End Function

    ''' <summary>
    ''' Reports whether the employee has any non-cancelled usage on that date, whether or not it
    ''' deducts. It runs on the caller's connection and transaction. Rows from excludeRequestId are
    ''' ignored, but rows with no 신청Id always count.
    ''' </summary>
    Public Shared Function HasUsageOnDateExceptRequest(connection As SqlConnection, transaction As SqlTransaction, companyId As Long, employeeId As Long, usageDate As DateTime, excludeRequestId As Long) As Boolean
        Return SqlDbHelper.ExecuteScalar(Of Integer)(connection, transaction,
            "SELECT CASE WHEN EXISTS ( " &
            " SELECT 1 FROM dbo.[SuppAtt사용] " &
            "  WHERE 회사Id=@C AND 직원Id=@E AND 사용일=@D AND 취소여부=0 " &
            "    AND (@Ex=0 OR 신청Id IS NULL OR 신청Id<>@Ex)) THEN 1 ELSE 0 END",
            0,
            New SqlParameter("@C", companyId),
            New SqlParameter("@E", employeeId),
            New SqlParameter("@D", usageDate.Date),
            New SqlParameter("@Ex", excludeRequestId)) <> 0
    End Function

    ''' <summary>
    ''' Hard-deletes one usage row. If the row belongs to a request, the request is then updated to
    ''' match the rows still left for it.
    ''' </summary>
    Public Shared Function DeleteUsage(companyId As Long, usageId As Long) As DbExecutionResult
        If companyId <= 0L OrElse usageId <= 0L Then
            Return DbExecutionResult.Fail("삭제 대상이 없습니다.")
        End If

        Return SqlDbHelper.ExecuteInTransaction(
            Function(conn As SqlConnection, tx As SqlTransaction) As DbExecutionResult
                Dim requestId As Long = 0L

                ' UPDLOCK and ROWLOCK hold the row until the transaction ends, so no other session
                ' can change it between reading 신청Id here and the DELETE below.
                Using cmd As New SqlCommand("SELECT Id, 신청Id FROM dbo.[SuppAtt사용] WITH (UPDLOCK, ROWLOCK) WHERE Id=@Id AND 회사Id=@Cid", conn, tx)
                    cmd.Parameters.AddWithValue("@Id", usageId)
                    cmd.Parameters.AddWithValue("@Cid", companyId)
                    Using reader As SqlDataReader = cmd.ExecuteReader()
                        ' Returning inside the Using blocks still disposes the reader and the
                        ' command.
                        If Not reader.Read() Then
                            Return DbExecutionResult.Fail("삭제 대상을 찾을 수 없습니다.")
                        End If
                        If reader("신청Id") IsNot DBNull.Value Then
                            requestId = Convert.ToInt64(reader("신청Id"))
                        End If
                    End Using
                End Using

                Dim deleted As Integer = SqlDbHelper.ExecuteNonQuery(conn, tx,
                    "DELETE FROM dbo.[SuppAtt사용] WHERE Id=@Id AND 회사Id=@Cid;",
                    New SqlParameter("@Id", usageId),
                    New SqlParameter("@Cid", companyId))
                If deleted = 0 Then
                    Return DbExecutionResult.Fail("삭제에 실패했습니다.")
                End If
                ' A usage row with no linked request needs no follow-up, so the method returns
                ' here.
                If requestId <= 0L Then
                    Return DbExecutionResult.Ok(deleted)
                End If

                ' Counted after the delete, so this is the number of active rows the request still
                ' has.
                Dim activeCount As Integer = SqlDbHelper.ExecuteScalar(Of Integer)(conn, tx,
                    "SELECT COUNT(*) FROM dbo.[SuppAtt사용] WHERE 회사Id=@Cid AND 신청Id=@Req AND 취소여부=0",
                    0,
                    New SqlParameter("@Cid", companyId),
                    New SqlParameter("@Req", requestId))
                ' The note is the prefix plus the local time to the minute. The LIKE pattern below
                ' uses [[] to match a literal '[', so a note that already starts with the prefix
                ' is left as it is and not appended again.
                Dim deleteNote As String = ManualLedgerDeletedNotePrefix & " " & DateTime.Now.ToString("yyyy-MM-dd HH:mm", Globalization.CultureInfo.InvariantCulture)

                ' With no active rows left, the request goes back to Submitted and its
                ' confirmation fields are cleared. This happens only when its status is Confirmed
                ' or PartialCancelled.
                If activeCount = 0 Then
                    SqlDbHelper.ExecuteNonQuery(conn, tx,
                        "UPDATE dbo.[SuppAtt신청] SET 상태=N'Submitted', 사용Id=NULL, 확정일시=NULL, 확정직원Id=NULL, " &
                        "비고=CASE " &
                        "  WHEN LEN(LTRIM(RTRIM(비고)))=0 THEN @Note " &
                        "  WHEN 비고 LIKE @Like THEN 비고 " &
                        "  ELSE 비고 + N' / ' + @Note END, " &
                        "수정일시=SYSUTCDATETIME() " &
                        "WHERE Id=@Req AND 회사Id=@Cid AND 상태 IN (N'Confirmed', N'PartialCancelled')",
                        New SqlParameter("@Note", deleteNote),
                        New SqlParameter("@Like", "[[]원장 수동삭제]%"),
                        New SqlParameter("@Req", requestId),
                        New SqlParameter("@Cid", companyId))
                Else
                    ' Some rows remain, so the request's 사용Id is pointed at the earliest one by
                    ' date and then Id, and its status is not changed. Example: with rows on the
                    ' 3rd, 4th and 5th, deleting the 3rd moves 사용Id to the row on the 4th.
                    Dim firstUsageId As Long = SqlDbHelper.ExecuteScalar(Of Long)(conn, tx,
                        "SELECT TOP 1 Id FROM dbo.[SuppAtt사용] WHERE 회사Id=@Cid AND 신청Id=@Req AND 취소여부=0 ORDER BY 사용일, Id",
                        0L,
                        New SqlParameter("@Cid", companyId),
                        New SqlParameter("@Req", requestId))
                    SqlDbHelper.ExecuteNonQuery(conn, tx,
                        "UPDATE dbo.[SuppAtt신청] SET 사용Id=@U, " &
                        "비고=CASE " &
                        "  WHEN LEN(LTRIM(RTRIM(비고)))=0 THEN @Note " &
                        "  WHEN 비고 LIKE @Like THEN 비고 " &
                        "  ELSE 비고 + N' / ' + @Note END, " &
                        "수정일시=SYSUTCDATETIME() " &
                        "WHERE Id=@Req AND 회사Id=@Cid",
                        New SqlParameter("@U", firstUsageId),
                        New SqlParameter("@Note", deleteNote & " (일부)"),
                        New SqlParameter("@Like", "[[]원장 수동삭제]%"),
                        New SqlParameter("@Req", requestId),
                        New SqlParameter("@Cid", companyId))
                End If

                Return DbExecutionResult.Ok(deleted)
            End Function)
    End Function

    ''' <summary>
    ''' Counts the request's non-cancelled usage rows. Ids of zero or less return 0 without a query.
    ''' </summary>
    Public Shared Function CountActiveUsagesForRequest(companyId As Long, requestId As Long) As Integer
        If companyId <= 0L OrElse requestId <= 0L Then Return 0
        Return SqlDbHelper.ExecuteScalar(Of Integer)(
            "SELECT COUNT(*) FROM dbo.[SuppAtt사용] WHERE 회사Id=@C AND 신청Id=@Req AND 취소여부=0",
            0,
            New SqlParameter("@C", companyId),
            New SqlParameter("@Req", requestId))
    End Function

    ''' <summary>현재 정책의 활성 종류 목록</summary>
    Public Shared Function LoadActiveTypeChoices(companyId As Long) As DataTable
        ' With no active policy the result is an empty DataTable with no columns, so callers
        ' cannot assume that 종류코드 exists.
        Dim policy As DataRow = AttendancePolicyQueries.LoadActivePolicy(companyId)
        If policy Is Nothing Then Return New DataTable()

        Dim policyId As Long = Convert.ToInt64(policy("Id"))
        Return SqlDbHelper.FillDataTable(
            "SELECT 종류코드, 종류명, 일수환산 " &
            "FROM dbo.[SuppAtt종류환산] " &
            "WHERE 정책Id = @P AND 사용여부 = 1 " &
            "ORDER BY 정렬순서, Id",
            New SqlParameter("@P", policyId))
    End Function

    ''' <summary>
    ''' Returns 0 when no summary row comes back, so "no grant" and "nothing left" look the same to
    ''' callers.
    ''' </summary>
    Public Shared Function GetRemainDays(companyId As Long, employeeId As Long, year As Integer) As Decimal
        Dim summary = LoadYearSummary(companyId, employeeId, year)
        If summary Is Nothing Then Return 0D
        Return Convert.ToDecimal(summary("잔여일수"), Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>저장 전 잔여 연차 부족 검사</summary>
    Public Shared Function EnsureEnoughRemain(companyId As Long, employeeId As Long, year As Integer, needDays As Decimal) As DbExecutionResult
        ' A need of zero or less passes without touching the database.
        If needDays <= 0D Then Return DbExecutionResult.Ok(0)
        If companyId <= 0 OrElse employeeId <= 0 Then
            Return DbExecutionResult.Fail("회사·직원이 없습니다.")
        End If

        Dim remain As Decimal = GetRemainDays(companyId, employeeId, year)
        ' The 0.0001 tolerance absorbs tiny decimal differences. For example, remain 0.99995 and
        ' need 1 pass, because 0.99995 + 0.0001 = 1.00005 ≥ 1.
        If remain + 0.0001D >= needDays Then Return DbExecutionResult.Ok(0)

        Return DbExecutionResult.Fail(
            year.ToString(Globalization.CultureInfo.InvariantCulture) & "년 잔여 연차가 부족합니다." & Environment.NewLine &
            "필요 " & AttendanceDayExpand.FormatDays(needDays) & "일 · 잔여 " & AttendanceDayExpand.FormatDays(remain) & "일")
    End Function

    ''' <summary>
    ''' Carries one employee's grant values for SaveYearGrantLines. Note may be null, and the save
    ''' treats null as an empty string.
    ''' </summary>
    Public Structure YearGrantLine
        Public EmployeeId As Long
        Public GrantDays As Decimal
        Public ExtraGrantDays As Decimal
        Public CarryDays As Decimal
        Public Note As String

        Public Sub New(employeeId As Long, grantDays As Decimal, extraGrantDays As Decimal, carryDays As Decimal, note As String)
            Me.EmployeeId = employeeId
            Me.GrantDays = grantDays
            Me.ExtraGrantDays = extraGrantDays
            Me.CarryDays = carryDays
            Me.Note = note
        End Sub
    End Structure

End Class
End Namespace
