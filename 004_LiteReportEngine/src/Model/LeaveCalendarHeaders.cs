using System.Globalization;

namespace LiteReport.Engine.Model;

/// <summary>
/// <c>LeaveTable</c> 월간 날짜 헤더·제목(1~31일) — 앱 로직이 호출하는 유틸.
/// JSON 템플릿만으로는 연·월에 따른 요일·토일 색을 만들 수 없어 C# 헬퍼로 고정한다.
/// </summary>
public static class LeaveCalendarHeaders
{
    /// <summary>
    /// 토요일 열 배경(연하늘).
    /// </summary>
    public static ReportColor SaturdayBack { get; } = new(210, 230, 255, 255);

    /// <summary>
    /// 일요일 열 배경(연분홍).
    /// </summary>
    public static ReportColor SundayBack { get; } = new(255, 220, 220, 255);

    /// <summary>
    /// <paramref name="rowFlowName"/> 표에 대해 연·월 기준 <c>LeaveTable</c> 헤더를 갱신한다.
    /// 각 열 헤더는 날짜와 요일을 줄바꿈으로 나눠 쓴다.
    /// </summary>
    /// <param name="document">대상 문서.</param>
    /// <param name="year">연도(예: 2026).</param>
    /// <param name="month">월 1~12.</param>
    /// <param name="rowFlowName"><c>RowFlowRegion.Name</c>(기본 LeaveTable). 없으면 무시.</param>
    /// <param name="dayKeyPrefix"><c>BindingKey</c> 접두사. 기본 <c>D</c> → <c>D1</c>…<c>D31</c>.</param>
    /// <param name="culture">null이면 ko-KR.</param>
    /// <returns>
    /// 대상 표를 찾아 갱신했으면 <c>true</c>. 잘못된 입력·대상 없음이면 <c>false</c>.
    /// </returns>
    public static bool Apply(
        Document document,
        int year,
        int month,
        string rowFlowName = "LeaveTable",
        string dayKeyPrefix = "D",
        CultureInfo? culture = null)
    {
        // Rejects a null document or an out-of-range month before DateTime.DaysInMonth would
        // throw.
        if (document == null || month < 1 || month > 12 || year < 1)
        {
            return false;
        }

        var table = DocumentLookup.FindRowFlow(document, rowFlowName);
        if (table == null)
        {
            return false;
        }

        culture ??= CultureInfo.GetCultureInfo("ko-KR");
        var daysInMonth = DateTime.DaysInMonth(year, month);
        // Columns must exist before lookup; the loop below only edits columns already present.
        table.EnsureColumns();

        // Always walks all 31 day keys so a shorter month still resets the trailing columns from a
        // previous call.
        for (var d = 1; d <= 31; d++)
        {
            var key = dayKeyPrefix + d;
            RowFlowColumn? col = null;
            // Keys match case-insensitively, so "d5" and "D5" both hit; the first match wins if
            // two columns share a key.
            foreach (var c in table.Columns)
            {
                if (string.Equals(c.BindingKey, key, StringComparison.OrdinalIgnoreCase))
                {
                    col = c;
                    break;
                }
            }

            if (col == null)
            {
                continue;
            }

            // Days past the month's end keep their number but lose the weekday line and weekend
            // colour, e.g. 29–31 in a 28-day February.
            if (d > daysInMonth)
            {
                col.HeaderText = d.ToString(culture);
                col.BackColor = null;
                continue;
            }

            var date = new DateTime(year, month, d);
            // Weekday name follows the culture, so ko-KR gives a single-character day and en-US
            // gives a short English name.
            var dow = culture.DateTimeFormat.GetShortestDayName(date.DayOfWeek);
            col.HeaderText = d.ToString(culture) + "\n" + dow;
            if (date.DayOfWeek == DayOfWeek.Saturday)
            {
                col.BackColor = SaturdayBack;
            }
            else if (date.DayOfWeek == DayOfWeek.Sunday)
            {
                col.BackColor = SundayBack;
            }
            else
            {
                col.BackColor = null;
            }
        }

        // MonthBand is optional; when it is missing or not a TextElement the table headers are
        // still updated.
        if (DocumentLookup.FindElement(document, "MonthBand") is TextElement monthBand)
        {
            monthBand.Text = month + "월";
        }

        // Only the first MonthTotal column is renamed, e.g. "3월계" for March.
        foreach (var col in table.Columns)
        {
            if (string.Equals(col.BindingKey, "MonthTotal", StringComparison.OrdinalIgnoreCase))
            {
                col.HeaderText = month + "월계";
                break;
            }
        }

        return true;
    }
}
