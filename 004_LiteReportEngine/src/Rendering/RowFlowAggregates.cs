/*
 * Computes per-column totals for row-flow tables and turns row values into cell text. Accumulate
 * sums each numeric value per key over a row range. The resolve methods format data cells from a
 * row and footer cells from those sums. The Publish methods write sum, count and average into
 * ReportData under keys built from the table key. Non-numeric values are neither summed nor
 * counted, so counts and averages cover only values TryToDouble can read.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using LiteReport.Engine.Model;

namespace LiteReport.Engine.Rendering
{
    internal static class RowFlowAggregates
    {
        public static void Accumulate(IList<IDictionary<string, object>> rows, int start, int count,
            IDictionary<string, double> sums, IDictionary<string, int> counts)
        {
            // The caller's dictionaries are cleared first, so after the call they hold only this
            // range's totals.
            sums.Clear();
            counts.Clear();
            if (rows == null || count <= 0) return;
            // The end is capped at the row count, e.g. with 10 rows, start 8 and count 5 read rows
            // 8 and 9.
            int end = Math.Min(rows.Count, start + count);
            for (int i = start; i < end; i++)
            {
                foreach (var entry in rows[i])
                {
                    if (!TryToDouble(entry.Value, out double num)) continue;
                    // A key is created in both dictionaries together, so sums and counts always
                    // share the same keys.
                    if (!sums.ContainsKey(entry.Key))
                    {
                        sums[entry.Key] = 0;
                        counts[entry.Key] = 0;
                    }
                    sums[entry.Key] += num;
                    counts[entry.Key]++;
                }
            }
        }

        public static void AccumulateAll(IList<IDictionary<string, object>> rows,
            IDictionary<string, double> sums, IDictionary<string, int> counts)
        {
            Accumulate(rows, 0, rows?.Count ?? 0, sums, counts);
        }

        public static bool TryToDouble(object value, out double number)
        {
            number = 0;
            // Null and DBNull count as missing, not as zero.
            if (value == null || value is DBNull) return false;
            if (value is double d) { number = d; return true; }
            if (value is float f) { number = f; return true; }
            if (value is decimal m) { number = (double)m; return true; }
            if (value is int or long or short or byte)
            {
                number = Convert.ToDouble(value, CultureInfo.InvariantCulture);
                return true;
            }
            // Any other type goes through its string form, parsed in the current culture first and
            // the invariant culture only if that fails. NumberStyles.Any also accepts currency
            // symbols and group separators.
            string s = Convert.ToString(value, CultureInfo.CurrentCulture);
            if (string.IsNullOrWhiteSpace(s)) return false;
            return double.TryParse(s, NumberStyles.Any, CultureInfo.CurrentCulture, out number)
                || double.TryParse(s, NumberStyles.Any, CultureInfo.InvariantCulture, out number);
        }

        public static string ResolveDataCellText(IDictionary<string, object> row, RowFlowColumn col)
        {
            if (!string.IsNullOrWhiteSpace(col.Formula))
            {
                // Missing or non-numeric keys resolve to 0, so data alone never makes a formula
                // fail, e.g. Qty*Price with Qty 3 and Price 2.5 gives 7.5.
                if (SimpleExpression.TryEvaluate(col.Formula, key =>
                    {
                        if (row.TryGetValue(key, out var v) && TryToDouble(v, out var n)) return n;
                        return 0.0;
                    }, out double val))
                    return FormatNumber(val, col.Format);
                // A formula that cannot be evaluated, e.g. a syntax error or division by zero,
                // yields an empty cell.
                return string.Empty;
            }

            // A blank binding, a missing key or a null value gives empty text.
            if (string.IsNullOrEmpty(col.BindingKey) || !row.TryGetValue(col.BindingKey, out object value) || value == null)
                return string.Empty;
            // Format applies only to IFormattable values, so strings ignore it.
            if (!string.IsNullOrEmpty(col.Format) && value is IFormattable f)
                return f.ToString(col.Format, CultureInfo.CurrentCulture);
            return Convert.ToString(value, CultureInfo.CurrentCulture) ?? string.Empty;
        }

        public static string ResolveFooterCellText(RowFlowColumn col, string labelIfNone, bool labelConsumed,
            IDictionary<string, double> sums, IDictionary<string, int> counts, out bool usedLabel)
        {
            usedLabel = false;

            if (!string.IsNullOrWhiteSpace(col.FooterFormula))
            {
                // Footer formulas see only sums, and an unknown key returns null, which fails the
                // formula and empties the cell, unlike data-cell formulas, which use 0.
                if (SimpleExpression.TryEvaluate(col.FooterFormula, key =>
                    {
                        if (sums.TryGetValue(key, out var s)) return s;
                        return null;
                    }, out double val))
                    return FormatNumber(val, col.Format);
                return string.Empty;
            }

            if (col.Aggregate == ColumnAggregateKind.None)
            {
                // labelConsumed lets the caller show the label in one column only, and usedLabel
                // reports that this column took it.
                if (!labelConsumed && !string.IsNullOrEmpty(labelIfNone))
                {
                    usedLabel = true;
                    return labelIfNone;
                }
                return string.Empty;
            }

            string bindingKey = col.BindingKey;
            if (string.IsNullOrEmpty(bindingKey)) return string.Empty;

            counts.TryGetValue(bindingKey, out int n);
            sums.TryGetValue(bindingKey, out var total);
            switch (col.Aggregate)
            {
                case ColumnAggregateKind.Count:
                    // Count falls back to N0 only when Format is null, so an empty Format uses G
                    // instead.
                    return FormatNumber(n, col.Format ?? "N0");
                case ColumnAggregateKind.Avg:
                    // Avg is empty, not 0, when no numeric value was counted.
                    return n <= 0 ? string.Empty : FormatNumber(total / n, col.Format);
                case ColumnAggregateKind.Sum:
                default:
                    // Because sums and counts share keys, Sum is empty when the key never held a
                    // number.
                    if (n <= 0 && !sums.ContainsKey(bindingKey)) return string.Empty;
                    return FormatNumber(total, col.Format);
            }
        }

        public static string FormatNumber(double value, string format)
        {
            if (string.IsNullOrEmpty(format)) return value.ToString("G", CultureInfo.CurrentCulture);
            // An invalid format string falls back to default formatting instead of throwing.
            try { return value.ToString(format, CultureInfo.CurrentCulture); }
            catch { return value.ToString(CultureInfo.CurrentCulture); }
        }

        /// <summary>
        /// Writes three values per bound column, e.g. for table Orders and key Amount:
        /// Orders.GrandSum.Amount, Orders.GrandCount.Amount and Orders.GrandAvg.Amount. Absent keys
        /// publish 0, and the average is 0 when the count is 0.
        /// </summary>
        public static void PublishGrandTotals(ReportData data, string tableKey, IList<RowFlowColumn> columns,
            IDictionary<string, double> sums, IDictionary<string, int> counts)
        {
            if (data == null || string.IsNullOrEmpty(tableKey)) return;
            foreach (var col in columns)
            {
                if (string.IsNullOrEmpty(col.BindingKey)) continue;
                string k = col.BindingKey;
                counts.TryGetValue(k, out var n);
                sums.TryGetValue(k, out var s);
                data.SetValue(tableKey + ".GrandSum." + k, s);
                data.SetValue(tableKey + ".GrandCount." + k, n);
                data.SetValue(tableKey + ".GrandAvg." + k, n > 0 ? s / n : 0.0);
            }
        }

        /// <summary>
        /// Same as PublishGrandTotals, but under PageSum, PageCount and PageAvg keys.
        /// </summary>
        public static void PublishPageTotals(ReportData data, string tableKey, IList<RowFlowColumn> columns,
            IDictionary<string, double> sums, IDictionary<string, int> counts)
        {
            if (data == null || string.IsNullOrEmpty(tableKey)) return;
            foreach (var col in columns)
            {
                if (string.IsNullOrEmpty(col.BindingKey)) continue;
                string k = col.BindingKey;
                counts.TryGetValue(k, out var n);
                sums.TryGetValue(k, out var s);
                data.SetValue(tableKey + ".PageSum." + k, s);
                data.SetValue(tableKey + ".PageCount." + k, n);
                data.SetValue(tableKey + ".PageAvg." + k, n > 0 ? s / n : 0.0);
            }
        }
    }
}
