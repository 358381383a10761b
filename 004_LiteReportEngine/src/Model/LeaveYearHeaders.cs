namespace LiteReport.Engine.Model;

/// <summary>
/// <c>LeaveYearTable</c> 상단 연도 텍스트(예: 2026년) — 앱 로직이 호출하는 유틸.
/// </summary>
public static class LeaveYearHeaders
{
    /// <summary>
    /// <c>YearBand</c> 텍스트를 <paramref name="year"/>년으로 맞춘다.
    /// </summary>
    public static bool Apply(
        Document document,
        int year,
        string rowFlowName = "LeaveYearTable")
    {
        // Year 0 and negatives are rejected, matching the monthly helper's range.
        if (document == null || year < 1)
        {
            return false;
        }

        var changed = false;
        if (DocumentLookup.FindElement(document, "YearBand") is TextElement yearBand)
        {
            yearBand.Text = year + "년";
            changed = true;
        }

        var table = DocumentLookup.FindRowFlow(document, rowFlowName);
        // Reports true when either the band was set or the table exists, so a document with only
        // the table still counts as handled.
        return changed || table != null;
    }
}
