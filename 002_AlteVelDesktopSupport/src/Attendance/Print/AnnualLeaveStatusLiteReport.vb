' Turns a leave-status DataTable into a ReportData that holds Year and PrintDate values and an
' Items table with one dictionary per row. ToReportData calls SortByHireDate to fix the row order.
' It then reads each column through CellText or CellDecimal, which turn a missing column or DBNull
' into empty text or zero. ParseHireDate is used only by the sort comparer, and it reads the same
' hire-date column that fills HireDate.
Imports System.Globalization
Imports LiteReport.Engine.Model

Namespace Attendance.Print

''' <summary>
''' 연차현황 레포트를 LiteReport의 <c>ReportData</c>로 변환한다.
''' 연차 행 데이터를 입사일 오름차순 정렬 후 <c>Items</c> 테이블로 변환한다.
''' </summary>
Public NotInheritable Class AnnualLeaveStatusLiteReport

    ''' <summary>LiteReport 문서 파일명.</summary>
    Public Const DocumentFileName As String = "연차현황.lrd"

    ''' <summary>연차 행 배열 테이블 키.</summary>
    Public Const ItemsTableKey As String = "Items"

    ''' <summary>
    ''' Private constructor, because the class has only shared members and is never instantiated.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' 연차 행 DataTable을 <see cref="ReportData"/>로 변환한다.
    ''' </summary>
    ''' <param name="grantYear">기준년도.</param>
    ''' <param name="rows">연차 행. Nothing이면 빈 Items를 갖는 데이터 반환.</param>
    Public Shared Function ToReportData(ByVal grantYear As Integer, ByVal rows As DataTable) As ReportData
        Dim data As ReportData = New ReportData()

        data.SetValue("Year", grantYear)
        ' Today's local date is formatted with the invariant culture, so the digits and separators
        ' do not follow the user's regional settings.
        data.SetValue("PrintDate", DateTime.Today.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture))

        ' 행을 입사일 오름차순으로 정렬해 출력 순서를 결정한다.
        Dim items As List(Of IDictionary(Of String, Object)) = New List(Of IDictionary(Of String, Object))()
        If rows IsNot Nothing Then
            For Each row As DataRow In SortByHireDate(rows)
                ' Keys compare ignoring case, so a lookup of "orgname" finds the OrgName entry.
                Dim item As Dictionary(Of String, Object) = New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                item("OrgName") = CellText(row, "조직")
                item("EmpName") = CellText(row, "이름")
                item("JobTitle") = CellText(row, "직책")
                item("HireDate") = CellText(row, "입사일")
                ' A numeric column that is missing or DBNull becomes 0 rather than a blank.
                item("GrantDays") = CellDecimal(row, "당해부여일")
                item("ExtraDays") = CellDecimal(row, "추가부여일")
                item("CarryDays") = CellDecimal(row, "전년잔여일")
                item("UsedDays") = CellDecimal(row, "소모일")
                item("RemainDays") = CellDecimal(row, "잔여일")
                items.Add(item)
            Next
        End If

        ' Items is set even when rows is Nothing, which gives an empty table rather than no table.
        data.SetTable(ItemsTableKey, items)
        Return data
    End Function

    ''' <summary>입사일 오름차순 정렬. 파싱 불가 행은 뒤로 밀어낸다.</summary>
    Private Shared Function SortByHireDate(ByVal rows As DataTable) As List(Of DataRow)
        Dim list As List(Of DataRow) = New List(Of DataRow)()
        For Each row As DataRow In rows.Rows
            ' Deleted rows are skipped, because reading the current values of a deleted DataRow
            ' throws.
            If row.RowState <> DataRowState.Deleted Then
                list.Add(row)
            End If
        Next

        ' A row without a parseable hire date compares greater than any dated row, so undated rows
        ' sink to the end, and two undated rows compare equal. List.Sort is not stable, so rows
        ' with equal dates, or with no date, can come out in any relative order.
        list.Sort(Function(a As DataRow, b As DataRow) As Integer
                      Dim da As Nullable(Of DateTime) = ParseHireDate(a)
                      Dim db As Nullable(Of DateTime) = ParseHireDate(b)
                      If Not da.HasValue AndAlso Not db.HasValue Then Return 0
                      If Not da.HasValue Then Return 1
                      If Not db.HasValue Then Return -1
                      Return da.Value.CompareTo(db.Value)
                  End Function)
        Return list
    End Function

    Private Shared Function ParseHireDate(ByVal row As DataRow) As Nullable(Of DateTime)
        Dim raw As String = CellText(row, "입사일")
        If raw.Length = 0 Then Return Nothing
        Dim d As DateTime
        ' The invariant culture is tried first, then the current culture. The time part is dropped
        ' so that only calendar days are compared; for example "2019-04-01" parses on the first
        ' attempt.
        If DateTime.TryParse(raw, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d.Date
        If DateTime.TryParse(raw, d) Then Return d.Date
        Return Nothing
    End Function

    Private Shared Function CellText(ByVal row As DataRow, ByVal columnName As String) As String
        If row Is Nothing OrElse Not row.Table.Columns.Contains(columnName) Then
            Return ""
        End If
        If row.IsNull(columnName) Then
            Return ""
        End If
        ' The value is converted to text and trimmed, so "  Sales " becomes "Sales" and a cell of
        ' only spaces becomes empty.
        Return Convert.ToString(row(columnName)).Trim()
    End Function

    Private Shared Function CellDecimal(ByVal row As DataRow, ByVal columnName As String) As Decimal
        If row Is Nothing OrElse Not row.Table.Columns.Contains(columnName) Then
            Return 0D
        End If
        If row.IsNull(columnName) Then
            Return 0D
        End If
        ' With the invariant culture, "1.5" is read with a dot as the decimal separator. Text that
        ' is not a number throws.
        Return Convert.ToDecimal(row(columnName), CultureInfo.InvariantCulture)
    End Function
End Class

End Namespace
