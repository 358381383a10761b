' Builds the yearly leave report data by filling a strongly typed 연간연차현황 object and letting that
' object produce the ReportData. ToReportData sorts the rows by hire date, numbers them from 1 in
' that order, and copies each field, looking up the Korean column name first and the English alias
' second. The twelve monthly values go through MonthCell, which accepts padded and unpadded column
' names and turns zero into an empty cell.
Imports System.Globalization
Imports LiteReport.Engine.Model
Imports LiteReport.Generated

Namespace Attendance.Print

''' <summary>
''' 연간연차현황 레포트 지원 클래스.
''' 문서 <c>연간연차현황.lrd</c>에 바인드할 연차 행 데이터(월별 M1~M12 포함)를 변환한다.
''' </summary>
Public NotInheritable Class YearlyLeaveStatusLiteReport

    ''' <summary>LiteReport 문서 파일명.</summary>
    Public Const DocumentFileName As String = "연간연차현황.lrd"

    ''' <summary>
    ''' Private constructor, because the class has only shared members.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' 연차 행 DataTable을 <see cref="ReportData"/>로 변환한다.
    ''' 강한 타입 <c>연간연차현황</c>을 경유해 생성한 데이터를 리턴한다.
    ''' </summary>
    ''' <param name="year">기준년도(BindYear).</param>
    ''' <param name="rows">연차 행(월 칼럼 포함). Nothing이면 빈 행 목록.</param>
    Public Shared Function ToReportData(ByVal year As Integer, ByVal rows As DataTable) As ReportData
        Dim report As 연간연차현황 = New 연간연차현황()
        ' Only the year is stored, and it does not filter the rows. When rows is Nothing,
        ' LeaveYear stays empty.
        report.BindYear = year

        If rows IsNot Nothing Then
            Dim seq As Integer = 0
            For Each row As DataRow In SortByHireDate(rows)
                ' seq counts rows after sorting, so No is the 1-based position in hire-date order.
                seq += 1
                Dim src As 연간연차현황.연간연차현황LeaveYearRow = New 연간연차현황.연간연차현황LeaveYearRow()
                src.No = seq
                ' Each field reads the Korean column first and falls back to the English alias.
                ' When neither has a value, the result is empty text, or 0 for numeric fields.
                src.Name = CellText(row, "성명", "Name")
                src.Rank = CellText(row, "직급", "Rank")
                src.JoinDate = CellText(row, "입사일", "JoinDate")
                src.Tenure = CellDecimal(row, "근속년수", "Tenure")
                src.Accrued = CellDecimal(row, "발생연차", "Accrued")
                src.Used = CellDecimal(row, "사용일수", "Used")
                src.Remain = CellDecimal(row, "잔여연차", "Remain")
                src.Carry = CellDecimal(row, "전년이월", "Carry")
                ' YearTotal is taken from the row as given and is not computed from M1 to M12.
                src.YearTotal = CellDecimal(row, "년합계", "YearTotal")

                ' 월별 값. 0/누락은 빈칸(Nothing)으로 처리한다.
                src.M1 = MonthCell(row, 1)
                src.M2 = MonthCell(row, 2)
                src.M3 = MonthCell(row, 3)
                src.M4 = MonthCell(row, 4)
                src.M5 = MonthCell(row, 5)
                src.M6 = MonthCell(row, 6)
                src.M7 = MonthCell(row, 7)
                src.M8 = MonthCell(row, 8)
                src.M9 = MonthCell(row, 9)
                src.M10 = MonthCell(row, 10)
                src.M11 = MonthCell(row, 11)
                src.M12 = MonthCell(row, 12)

                report.LeaveYear.Add(src)
            Next
        End If

        ' The final ReportData comes from the typed object's own ToReportData.
        Return report.ToReportData()
    End Function

    ''' <summary>입사일 오름차순 정렬. 파싱 불가 행은 뒤로 밀어낸다.</summary>
    Private Shared Function SortByHireDate(ByVal rows As DataTable) As List(Of DataRow)
        Dim list As List(Of DataRow) = New List(Of DataRow)()
        For Each row As DataRow In rows.Rows
            ' Deleted rows are skipped, because reading their current values throws.
            If row.RowState <> DataRowState.Deleted Then
                list.Add(row)
            End If
        Next

        ' An undated row sorts after every dated row. List.Sort is not stable, so equal dates keep
        ' no guaranteed order.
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
        Dim raw As String = CellText(row, "입사일", "JoinDate")
        If raw.Length = 0 Then Return Nothing
        Dim d As DateTime
        ' The invariant culture is tried first, then the current culture. The time part is dropped
        ' so that only calendar days are compared.
        If DateTime.TryParse(raw, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d.Date
        If DateTime.TryParse(raw, d) Then Return d.Date
        Return Nothing
    End Function

    ''' <summary>
    ''' 월별 칼럼(M1~M12) 셀. 0 또는 누락은 빈칸(Nothing)으로 처리한다.
    ''' </summary>
    Private Shared Function MonthCell(ByVal row As DataRow, ByVal month As Integer) As Object
        ' Month 3 gives "M03" and then "M3", while months 10 to 12 give the same name twice, so
        ' the second check only repeats the first.
        Dim name2 As String = "M" & month.ToString("00", CultureInfo.InvariantCulture)
        Dim name1 As String = "M" & month.ToString(CultureInfo.InvariantCulture)
        If row.Table.Columns.Contains(name2) AndAlso Not row.IsNull(name2) Then
            Dim v As Decimal = Convert.ToDecimal(row(name2), CultureInfo.InvariantCulture)
            ' Any nonzero value, negatives included, is returned boxed as a Decimal, and an
            ' existing but DBNull padded column falls through to the unpadded name.
            Return If(v = 0D, CType(Nothing, Object), CType(v, Object))
        End If
        If row.Table.Columns.Contains(name1) AndAlso Not row.IsNull(name1) Then
            Dim v As Decimal = Convert.ToDecimal(row(name1), CultureInfo.InvariantCulture)
            Return If(v = 0D, CType(Nothing, Object), CType(v, Object))
        End If
        Return Nothing
    End Function

    Private Shared Function CellText(ByVal row As DataRow, ByVal ParamArray names() As String) As String
        For Each n As String In names
            If row.Table.Columns.Contains(n) AndAlso Not row.IsNull(n) Then
                ' The first name with a non-null value wins, and its text is trimmed.
                Return Convert.ToString(row(n)).Trim()
            End If
        Next
        Return ""
    End Function

    Private Shared Function CellDecimal(ByVal row As DataRow, ByVal ParamArray names() As String) As Decimal
        For Each n As String In names
            If row.Table.Columns.Contains(n) AndAlso Not row.IsNull(n) Then
                ' Non-numeric text throws instead of falling through to the next name.
                Return Convert.ToDecimal(row(n), CultureInfo.InvariantCulture)
            End If
        Next
        Return 0D
    End Function
End Class

End Namespace
