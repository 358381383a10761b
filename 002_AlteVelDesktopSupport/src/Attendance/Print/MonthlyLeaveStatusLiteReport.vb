' Prepares the monthly leave report in two independent steps. ApplyCalendarHeaders sets the day
' headers of the LeaveTable flow on a given Document. ToReportData fills a strongly typed 월간연차현황
' object and lets that object produce the ReportData. Rows are sorted by hire date, numbered from
' 1 in that order, and copied field by field, with each field looked up first by its Korean column
' name and then by an English alias. The day columns go through DayCell, which accepts both padded
' and unpadded names and turns zero into an empty cell.
Imports System.Globalization
Imports LiteReport.Engine.Model
Imports LiteReport.Generated

Namespace Attendance.Print

''' <summary>
''' 월간연차현황 레포트 지원 클래스.
''' 문서 <c>월간연차현황.lrd</c>의 캘린더 헤더(D01~D31) 적용과 연차 행 데이터 변환을 담당한다.
''' </summary>
Public NotInheritable Class MonthlyLeaveStatusLiteReport

    ''' <summary>LiteReport 문서 파일명.</summary>
    Public Const DocumentFileName As String = "월간연차현황.lrd"

    ''' <summary>연차 사원 행 flowName.</summary>
    Public Const LeaveTableFlowName As String = "LeaveTable"

    ''' <summary>
    ''' Private constructor, because the class has only shared members.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' year/month 기준의 일자 캘린더 헤더(D01~D31)를 문서에 적용한다.
    ''' </summary>
    Public Shared Function ApplyCalendarHeaders(ByVal reportDocument As Document, ByVal year As Integer, ByVal month As Integer) As Boolean
        ' A null document is rejected here. Year and month pass unchecked to
        ' LeaveCalendarHeaders.Apply together with the flow name and the prefix "D", and its
        ' Boolean result is returned unchanged.
        If reportDocument Is Nothing Then Throw New ArgumentNullException("reportDocument")
        Return LeaveCalendarHeaders.Apply(reportDocument, year, month, LeaveTableFlowName, "D", Nothing)
    End Function

    ''' <summary>
    ''' 월간 연차 행 DataTable을 <see cref="ReportData"/>로 변환한다.
    ''' 강한 타입 <c>월간연차현황</c>을 경유해 생성한 데이터를 리턴한다.
    ''' </summary>
    Public Shared Function ToReportData(ByVal year As Integer, ByVal month As Integer, ByVal rows As DataTable) As ReportData
        Dim report As 월간연차현황 = New 월간연차현황()
        ' Year and month are only stored on the typed report; they are not used to filter the
        ' rows.
        report.BindYear = year
        report.BindMonth = month

        If rows IsNot Nothing Then
            ' seq counts rows after sorting, so No is the 1-based position in hire-date order, not
            ' the index in the source table.
            Dim seq As Integer = 0
            For Each row As DataRow In SortByHireDate(rows)
                seq += 1
                Dim src As 월간연차현황.월간연차현황LeaveRow = New 월간연차현황.월간연차현황LeaveRow()
                src.No = seq
                ' Each field reads the Korean column first and falls back to the English alias.
                ' For example, if 성명 exists but is DBNull, Name is used, and if neither has a
                ' value the result is empty text.
                src.Name = CellText(row, "성명", "Name")
                src.Rank = CellText(row, "직급", "Rank")
                src.JoinDate = CellText(row, "입사일", "JoinDate")
                ' Numeric fields fall back the same way and end at 0 when no column has a value.
                src.Tenure = CellDecimal(row, "근속년수", "Tenure")
                src.Accrued = CellDecimal(row, "발생연차", "Accrued")
                src.Used = CellDecimal(row, "사용일수", "Used")
                src.Remain = CellDecimal(row, "잔여연차", "Remain")
                src.Carry = CellDecimal(row, "전년이월", "Carry")
                src.MonthTotal = CellDecimal(row, "월합계", "MonthTotal")

                ' D01~D31 일자별 사용일수. 0/누락은 빈칸(Nothing)으로 처리한다.
                src.D1 = DayCell(row, 1)
                src.D2 = DayCell(row, 2)
                src.D3 = DayCell(row, 3)
                src.D4 = DayCell(row, 4)
                src.D5 = DayCell(row, 5)
                src.D6 = DayCell(row, 6)
                src.D7 = DayCell(row, 7)
                src.D8 = DayCell(row, 8)
                src.D9 = DayCell(row, 9)
                src.D10 = DayCell(row, 10)
                src.D11 = DayCell(row, 11)
                src.D12 = DayCell(row, 12)
                src.D13 = DayCell(row, 13)
                src.D14 = DayCell(row, 14)
                src.D15 = DayCell(row, 15)
                src.D16 = DayCell(row, 16)
                src.D17 = DayCell(row, 17)
                src.D18 = DayCell(row, 18)
                src.D19 = DayCell(row, 19)
                src.D20 = DayCell(row, 20)
                src.D21 = DayCell(row, 21)
                src.D22 = DayCell(row, 22)
                src.D23 = DayCell(row, 23)
                src.D24 = DayCell(row, 24)
                src.D25 = DayCell(row, 25)
                src.D26 = DayCell(row, 26)
                src.D27 = DayCell(row, 27)
                src.D28 = DayCell(row, 28)
                src.D29 = DayCell(row, 29)
                src.D30 = DayCell(row, 30)
                src.D31 = DayCell(row, 31)

                report.Leave.Add(src)
            Next
        End If

        ' The final ReportData comes from the typed object's own ToReportData rather than being
        ' assembled here.
        Return report.ToReportData()
    End Function

    ''' <summary>입사일 오름차순 정렬(연차현황과 동일 규칙). 파싱 불가 행은 뒤로.</summary>
    Private Shared Function SortByHireDate(ByVal rows As DataTable) As List(Of DataRow)
        Dim list As List(Of DataRow) = New List(Of DataRow)()
        For Each row As DataRow In rows.Rows
            ' Deleted rows are skipped, because reading their current values throws.
            If row.RowState <> DataRowState.Deleted Then
                list.Add(row)
            End If
        Next

        ' An undated row compares greater than any dated row, so it goes last. List.Sort is not
        ' stable, so ties keep no guaranteed order.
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
        ' Uses the same Korean-then-English fallback as JoinDate, so the sort and the printed
        ' JoinDate read the same column.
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
    ''' D01~D31 일자별 사용일수 셀. 0 또는 누락은 빈칸(Nothing)으로 처리한다.
    ''' </summary>
    Private Shared Function DayCell(ByVal row As DataRow, ByVal day As Integer) As Object
        ' The padded name is built first: day 5 gives "D05" and then "D5", while day 12 gives
        ' "D12" for both, so the second check only repeats the first.
        Dim name2 As String = "D" & day.ToString("00", CultureInfo.InvariantCulture)
        Dim name1 As String = "D" & day.ToString(CultureInfo.InvariantCulture)
        ' A padded column that exists but is DBNull falls through to the unpadded name.
        If row.Table.Columns.Contains(name2) AndAlso Not row.IsNull(name2) Then
            Dim v As Decimal = Convert.ToDecimal(row(name2), CultureInfo.InvariantCulture)
            ' Any nonzero value, negatives included, is returned boxed as a Decimal; for example,
            ' 0.5 comes back as 0.5D.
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
