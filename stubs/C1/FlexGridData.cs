// Stand-in for ComponentOne C1FlexGrid (C1.Win.C1FlexGrid.C1FlexGrid), second part: sorting, value
// filters, subtotals, searching, clearing, clipboard text, auto-sizing, Excel files (NPOI) and the
// two designer strings. Own code written from the callers in 001 and 002.
//
// DESIGNER STRINGS (the text the forms' .resx files hold for a grid)
//
// ColumnInfo = <cols>,<fixedCols>,<n>,<n>,<n>,<n>,Columns:<entry><TAB><entry>...
//   <cols>       number of columns (Cols.Count), <fixedCols> number of fixed columns (Cols.Fixed);
//                the four numbers after them are kept for the designer and not used.
//   <entry>      <index>{<Key>:<Value>;<Key>:<Value>;...}   index = 0-based column index.
//   Keys         Name, Caption, Width (pixels), DataType (.NET type name: System.String, System.Int32,
//                System.Decimal, System.Double, System.DateTime, System.Boolean; "System." may be left
//                out), Format (.NET format string, e.g. #,##0 or yyyy-MM-dd), Visible, AllowEditing,
//                AllowSorting, AllowMerging (True/False), TextAlign, TextAlignFixed (TextAlignEnum name,
//                e.g. RightCenter), ComboList (items separated by |).
//   Entries are separated by a TAB (&#x9; in .resx) or a line break; unknown keys are ignored.
//   Example: 3,1,0,0,0,100,Columns:0{Width:30;}	1{Name:"code";Caption:"코드";Width:80;}	2{Name:"amt";Caption:"금액";DataType:System.Decimal;Format:"#,##0";TextAlign:RightCenter;AllowEditing:False;}
//
// StyleInfo = <StyleName>{<Key>:<Value>;...}<TAB><StyleName>{...}...
//   StyleName    Normal, Fixed, Highlight, Focus, Alternate, or any new name (then Styles("name") finds it).
//   Keys         BackColor, ForeColor (a colour name, #RRGGBB, or R,G,B), Font ("Family, size[pt][, Bold][, Italic]
//                [, Underline]"), TextAlign (TextAlignEnum name), Format, WordWrap (True/False),
//                Border ("<BorderStyleEnum>,<width>,<colour>", e.g. Flat,1,Silver).
//   Example: Normal{Font:"맑은 고딕, 9pt";}	CRITICAL{BackColor:255,192,192;ForeColor:Red;}
//
// In both, a value holding ; { } or : is written in double quotes, with "" for a quote inside.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using NPOI.SS.UserModel;
using NPOI.SS.Util;
using NPOI.HSSF.UserModel;
using NPOI.XSSF.UserModel;

namespace C1.Win.C1FlexGrid
{
    public partial class C1FlexGrid
    {
        // ---- sorting -------------------------------------------------------------------------------

        public event SortColEventHandler AfterSort;
        int sortCol = -1; bool sortDesc;

        void SortByHeader(int c)
        {
            bool desc = c == sortCol && !sortDesc;
            Sort(c, desc);
        }

        /// <summary>Sorts the scrollable rows on a column; subtotal rows are removed first.</summary>
        void Sort(int c, bool descending)
        {
            if (!FinishEditing(false)) return;
            RemoveNodes();
            sortCol = c; sortDesc = descending;
            var cl = Cols[c];
            if (list is IBindingList bl && bl.SupportsSorting && cl.field != null && props[cl.field] != null)
                bl.ApplySort(props[cl.field], descending ? ListSortDirection.Descending : ListSortDirection.Ascending);
            else
            {
                var body = Rows.list.Skip(Rows.Fixed).Select((x, i) => (x, i)).ToList();
                body.Sort((a, b) =>
                {
                    int k = CompareValues(CellValue(a.x.Index, c), CellValue(b.x.Index, c));
                    return k != 0 ? (descending ? -k : k) : a.i.CompareTo(b.i);
                });
                Rows.list.RemoveRange(Rows.Fixed, body.Count);
                Rows.list.AddRange(body.Select(t => t.x));
                Rows.Renumber();
            }
            AfterSort?.Invoke(this, new SortColEventArgs(c, descending));
        }

        static int CompareValues(object a, object b)
        {
            if (a == null || b == null) return a == null ? (b == null ? 0 : -1) : 1;
            if (a is IConvertible && b is IConvertible && IsNumeric(a.GetType()) && IsNumeric(b.GetType()))
                return Convert.ToDecimal(a).CompareTo(Convert.ToDecimal(b));
            if (a.GetType() == b.GetType() && a is IComparable ca) return ca.CompareTo(b);
            return string.Compare(Convert.ToString(a), Convert.ToString(b), StringComparison.CurrentCulture);
        }

        void DrawHeaderGlyphs(Graphics g, int c, Rectangle rect)
        {
            if (c == sortCol && AllowSorting != AllowSortingEnum.None)
            {
                int x = rect.Right - (FilterOn(c) ? 22 : 10), y = rect.Y + rect.Height / 2;
                var pts = sortDesc ? new[] { new Point(x - 3, y - 2), new Point(x + 3, y - 2), new Point(x, y + 2) }
                                   : new[] { new Point(x - 3, y + 2), new Point(x + 3, y + 2), new Point(x, y - 2) };
                g.FillPolygon(Brushes.DimGray, pts);
            }
            if (FilterOn(c))
            {
                var b = FilterGlyph(c, rect);
                g.FillRectangle(Cols[c].filter.IsActive ? Brushes.LightSkyBlue : Brushes.WhiteSmoke, b);
                g.DrawRectangle(Pens.Gray, b);
                g.FillPolygon(Brushes.Black, new[] { new Point(b.X + 3, b.Y + 5), new Point(b.Right - 3, b.Y + 5), new Point(b.X + b.Width / 2, b.Bottom - 4) });
            }
        }

        // ---- value filters -------------------------------------------------------------------------

        public event EventHandler AfterFilter;

        /// <summary>A column shows a value filter when the grid allows filtering and the column asks for one;
        /// columns left at Default get one only while no column asks explicitly.</summary>
        bool FilterOn(int c)
        {
            // In C1FlexGrid, a column left at Default keeps its own filter whatever the other
            // columns ask for. In this stub, such a column loses its filter as soon as any column
            // asks for ByValue.
            if (!AllowFiltering) return false;
            var f = Cols[c].AllowFiltering;
            return f == C1.Win.C1FlexGrid.AllowFiltering.ByValue
                || f == C1.Win.C1FlexGrid.AllowFiltering.Default && !Cols.list.Any(x => x.AllowFiltering == C1.Win.C1FlexGrid.AllowFiltering.ByValue);
        }
        Rectangle FilterGlyph(int c, Rectangle rect) => FilterOn(c) ? new Rectangle(rect.Right - 15, rect.Y + (rect.Height - 13) / 2, 12, 13) : Rectangle.Empty;
        bool filtersActive => Cols.list.Any(x => x.filter.IsActive);

        void ShowFilterMenu(int c, Rectangle rect)
        {
            var values = Rows.list.Skip(Rows.Fixed).Where(x => !x.IsNode).Select(x => GetDataDisplay(x.Index, c)).Distinct()
                             .OrderBy(v => v, StringComparer.CurrentCulture).Take(500).ToList();
            var f = Cols[c].filter;
            var menu = new ContextMenuStrip();
            var all = new ToolStripMenuItem("(전체)") { Checked = !f.IsActive };
            menu.Items.Add(all);
            foreach (var v in values) menu.Items.Add(new ToolStripMenuItem(v.Length == 0 ? "(빈 값)" : v) { Tag = v, Checked = f.shown == null || f.shown.Contains(v) });
            menu.Closing += (s, e) => { if (e.CloseReason == ToolStripDropDownCloseReason.ItemClicked) e.Cancel = true; };
            menu.ItemClicked += (s, e) =>
            {
                var item = (ToolStripMenuItem)e.ClickedItem;
                if (item == all) foreach (ToolStripMenuItem x in menu.Items) x.Checked = !all.Checked || x == all;
                else { item.Checked = !item.Checked; all.Checked = menu.Items.Cast<ToolStripMenuItem>().Skip(1).All(x => x.Checked); }
                var items = menu.Items.Cast<ToolStripMenuItem>().Skip(1).ToList();
                f.shown = items.All(x => x.Checked) ? null : new HashSet<string>(items.Where(x => x.Checked).Select(x => (string)x.Tag));
                ApplyFilters();
            };
            menu.Closed += (s, e) => BeginInvoke((Action)menu.Dispose);
            menu.Show(this, new Point(rect.Left, rect.Bottom));
        }

        /// <summary>Hides the rows whose display text some column's value filter leaves out.</summary>
        public void ApplyFilters() => ApplyFilters(true);

        void ApplyFilters(bool raise)
        {
            if (raise) RemoveNodes();
            var active = Cols.list.Where(x => x.filter.IsActive).ToList();
            for (int r = Rows.Fixed; r < Rows.Count; r++)
                if (!Rows[r].IsNode) Rows[r].filteredOut = active.Any(x => !x.filter.shown.Contains(GetDataDisplay(r, x.Index)));
            LayoutChanged();
            if (row >= 0 && row < Rows.Count && Rows[row].filteredOut) { int r = NextShown(Rows.Fixed - 1, 1, true); Select(Shown(Rows[r]) ? r : -1, col, true); }
            if (raise) AfterFilter?.Invoke(this, EventArgs.Empty);
        }

        // ---- subtotals -----------------------------------------------------------------------------

        void RemoveNodes()
        {
            if (Rows.list.RemoveAll(x => x.IsNode) > 0) { Rows.Renumber(); if (row >= Rows.Count) row = Rows.Count - 1; }
        }

        /// <summary>Adds (or refreshes) total rows: one per run of equal values in <paramref name="groupOn"/>
        /// (-1: one grand total), above or below the data as <see cref="SubtotalPosition"/> says, with the
        /// aggregate of <paramref name="totalOn"/> over the visible data rows and the caption in the group column
        /// (for a grand total: the first visible scrollable column that is not totalled).</summary>
        /// <summary>With <see cref="AggregateEnum.Clear"/>: removes every total row.</summary>
        public void Subtotal(AggregateEnum function) => Subtotal(function, 0, -1, -1, null);

        public void Subtotal(AggregateEnum function, int level, int groupOn, int totalOn, string caption)
        {
            if (function == AggregateEnum.Clear) { RemoveNodes(); LayoutChanged(); return; }
            bool above = SubtotalPosition == SubtotalPositionEnum.AboveData;
            if (Rows.list.Any(x => x.IsNode && x.nodeAbove != above)) RemoveNodes();
            var groups = new List<(string key, List<Row> rows)>();
            foreach (var rw in Rows.list.Skip(Rows.Fixed).Where(x => !x.IsNode))
            {
                string key = groupOn < 0 ? "" : GetDataDisplay(rw.Index, groupOn);
                if (groups.Count == 0 || groups[groups.Count - 1].key != key) groups.Add((key, new List<Row>()));
                groups[groups.Count - 1].rows.Add(rw);
            }
            int capCol = groupOn >= 0 ? groupOn : Enumerable.Range(Cols.Fixed, Math.Max(0, Cols.Count - Cols.Fixed)).FirstOrDefault(i => Shown(Cols[i]) && i != totalOn);
            foreach (var (key, rows) in groups)
            {
                var node = Rows.list.FirstOrDefault(x => x.IsNode && x.nodeLevel == level && x.nodeKey == key
                                                          && (groupOn < 0 || Rows.list.IndexOf(x) == (above ? rows[0].Index - 1 : rows[rows.Count - 1].Index + 1)));
                if (node == null)
                {
                    node = new Row(this) { IsNode = true, nodeLevel = level, nodeKey = key, nodeAbove = above };
                    Rows.list.Insert(above ? rows[0].Index : rows[rows.Count - 1].Index + 1, node);
                    Rows.Renumber();
                    if (capCol >= 0 && capCol < Cols.Count)
                        (node.values = new Dictionary<Column, object>())[Cols[capCol]] = groupOn < 0 ? caption : (caption + " " + key).Trim();
                }
                var nums = rows.Where(Shown).Select(x => CellValue(x.Index, totalOn)).Where(v => v != null)
                               .Select(v => decimal.TryParse(Convert.ToString(v, CultureInfo.CurrentCulture), NumberStyles.Any, CultureInfo.CurrentCulture, out var d) ? (decimal?)d : null)
                               .Where(d => d.HasValue).Select(d => d.Value).ToList();
                object result;
                switch (function)
                {
                    case AggregateEnum.Count: result = nums.Count; break;
                    case AggregateEnum.Average: result = nums.Count > 0 ? nums.Average() : 0m; break;
                    case AggregateEnum.Max: result = nums.Count > 0 ? nums.Max() : 0m; break;
                    case AggregateEnum.Min: result = nums.Count > 0 ? nums.Min() : 0m; break;
                    default: result = nums.Sum(); break;
                }
                (node.values ?? (node.values = new Dictionary<Column, object>()))[Cols[totalOn]] = result;
            }
            LayoutChanged();
        }

        // ---- searching, clearing, clipboard --------------------------------------------------------

        /// <summary>The first row from <paramref name="rowStart"/> whose cell text matches, or -1.</summary>
        public int FindRow(string text, int rowStart, int col, bool caseSensitive, bool fullMatch, bool wrap)
        {
            var cmp = caseSensitive ? StringComparison.CurrentCulture : StringComparison.CurrentCultureIgnoreCase;
            return Find(rowStart, wrap, r =>
            {
                string v = Convert.ToString(CellValue(r, col), CultureInfo.CurrentCulture) ?? "";
                return fullMatch ? string.Equals(v, text, cmp) : v.IndexOf(text ?? "", cmp) >= 0;
            });
        }

        /// <summary>The first row from <paramref name="rowStart"/> whose cell text the pattern matches, or -1.</summary>
        public int FindRowRegex(string pattern, int rowStart, int col, bool wrap)
        {
            var rx = new Regex(pattern ?? "", RegexOptions.IgnoreCase);
            return Find(rowStart, wrap, r => rx.IsMatch(GetDataDisplay(r, col)));
        }

        int Find(int rowStart, bool wrap, Func<int, bool> match)
        {
            int start = Math.Max(Rows.Fixed, rowStart), n = Rows.Count;
            for (int r = start; r < n; r++) if (match(r)) return r;
            if (wrap) for (int r = Rows.Fixed; r < Math.Min(start, n); r++) if (match(r)) return r;
            return -1;
        }

        public void Clear() => Clear(ClearFlags.All);
        public void Clear(ClearFlags flags) => Clear(flags, 0, 0, Rows.Count - 1, Cols.Count - 1);

        /// <summary>Clears the cells of a block: their values (bound data stays) and their own styles. No user data is kept, so UserData has nothing to clear.</summary>
        public void Clear(ClearFlags flags, int r1, int c1, int r2, int c2)
        {
            for (int r = Math.Max(0, Math.Min(r1, r2)); r <= Math.Min(Rows.Count - 1, Math.Max(r1, r2)); r++)
            {
                var rw = Rows[r];
                for (int c = Math.Max(0, Math.Min(c1, c2)); c <= Math.Min(Cols.Count - 1, Math.Max(c1, c2)); c++)
                {
                    var cl = Cols[c];
                    if ((flags & ClearFlags.Content) != 0)
                    {
                        if (r == 0 && Rows.Fixed > 0) cl.caption = null;
                        else rw.values?.Remove(cl);
                    }
                    if ((flags & ClearFlags.Style) != 0) rw.cellStyles?.Remove(cl);
                }
            }
            Invalidate();
        }

        /// <summary>The selected block as text: cells separated by tabs, rows by line breaks. Setting pastes from the cursor.</summary>
        [Browsable(false)]
        public string Clip
        {
            get
            {
                var s = Selection; if (s.r1 < 0) return "";
                var sb = new StringBuilder();
                for (int r = s.r1; r <= s.r2; r++)
                {
                    if (!Shown(Rows[r])) continue;
                    sb.Append(string.Join("\t", Enumerable.Range(s.c1, s.c2 - s.c1 + 1).Where(c => Shown(Cols[c])).Select(c => GetDataDisplay(r, c))));
                    if (r < s.r2) sb.Append("\r\n");
                }
                return sb.ToString();
            }
            set
            {
                if (row < 0 || value == null) return;
                var lines = value.Replace("\r\n", "\n").TrimEnd('\n').Split('\n');
                for (int i = 0; i < lines.Length && row + i < Rows.Count; i++)
                {
                    var cells = lines[i].Split('\t');
                    for (int j = 0; j < cells.Length && col + j < Cols.Count; j++) SetData(row + i, col + j, cells[j]);
                }
            }
        }

        // ---- sizing --------------------------------------------------------------------------------

        /// <summary>Sizes each visible column to its widest text (fixed rows and the first 500 shown rows).</summary>
        public void AutoSizeCols()
        {
            var rows = Enumerable.Range(0, Rows.Count).Where(r => Shown(Rows[r])).Take(500).ToList();
            foreach (Column c in Cols)
            {
                if (!c.Visible) continue;
                int w = 0;
                var seen = new HashSet<string>();
                foreach (int r in rows)
                {
                    string t = GetDataDisplay(r, c.Index);
                    if (t.Length == 0 || !seen.Add(t)) continue;
                    var f = StyleFor(r, c.Index, null).Font ?? Font;
                    w = Math.Max(w, TextRenderer.MeasureText(t, f).Width);
                }
                if (IsNumeric(c.DataType) || w > 0 || c.Index >= Cols.Fixed) c.Width = Math.Max(IsCheckCell(Rows.Count - 1, c.Index) ? 24 : 16, w + 8);
            }
        }

        /// <summary>Sizes each row to the tallest text in it.</summary>
        public void AutoSizeRows()
        {
            foreach (Row rw in Rows)
            {
                int h = 0;
                foreach (Column c in Cols)
                {
                    if (!c.Visible) continue;
                    string t = GetDataDisplay(rw.Index, c.Index);
                    var f = StyleFor(rw.Index, c.Index, null).Font ?? Font;
                    h = Math.Max(h, TextRenderer.MeasureText(t.Length == 0 ? "Ag" : t, f).Height);
                }
                rw.Height = Math.Max(Rows.MinSize, h + 6);
            }
        }

        // ---- Excel ---------------------------------------------------------------------------------

        public void SaveExcel(string fileName) => SaveExcel(fileName, FileFlags.IncludeFixedCells);

        /// <summary>Writes the grid to .xlsx (or OpenXml) or .xls: numbers and dates as such, the column
        /// formats, bold fixed cells, column widths and, with SaveMergedRanges, the merged blocks.</summary>
        public void SaveExcel(string fileName, FileFlags flags)
        {
            FinishEditing(false);
            bool xlsx = (flags & FileFlags.OpenXml) != 0 || fileName.EndsWith(".xlsx", StringComparison.OrdinalIgnoreCase);
            IWorkbook wb = xlsx ? (IWorkbook)new XSSFWorkbook() : new HSSFWorkbook();
            var sh = wb.CreateSheet("Sheet1");
            bool fixedToo = (flags & FileFlags.IncludeFixedCells) != 0, visibleOnly = (flags & FileFlags.VisibleOnly) != 0;
            var rows = Enumerable.Range(fixedToo ? 0 : Rows.Fixed, Math.Max(0, Rows.Count - (fixedToo ? 0 : Rows.Fixed))).Where(r => !visibleOnly || Shown(Rows[r])).ToList();
            var cols = Enumerable.Range(fixedToo ? 0 : Cols.Fixed, Math.Max(0, Cols.Count - (fixedToo ? 0 : Cols.Fixed))).Where(c => !visibleOnly || Shown(Cols[c])).ToList();
            var styles = new Dictionary<(bool, string), ICellStyle>();
            ICellStyle StyleOf(bool bold, string fmt)
            {
                if (styles.TryGetValue((bold, fmt), out var s)) return s;
                s = wb.CreateCellStyle();
                if (bold) { var f = wb.CreateFont(); f.IsBold = true; s.SetFont(f); s.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center; }
                if (fmt != null) s.DataFormat = wb.CreateDataFormat().GetFormat(fmt);
                return styles[(bold, fmt)] = s;
            }
            for (int i = 0; i < rows.Count; i++)
            {
                var xr = sh.CreateRow(i);
                for (int j = 0; j < cols.Count; j++)
                {
                    int r = rows[i], c = cols[j];
                    var v = CellValue(r, c);
                    bool isFixed = r < Rows.Fixed || c < Cols.Fixed;
                    if (v == null && !isFixed) continue;
                    var cell = xr.CreateCell(j);
                    string fmt = null;
                    if (v is DateTime dt) { cell.SetCellValue(dt); fmt = ExcelFormat(Cols[c].Format) ?? "yyyy-mm-dd"; }
                    else if (v is bool b) cell.SetCellValue(b);
                    else if (v != null && !isFixed && IsNumeric(v.GetType())) { cell.SetCellValue(Convert.ToDouble(v)); fmt = ExcelFormat(Cols[c].Format); }
                    else cell.SetCellValue(GetDataDisplay(r, c));
                    if (isFixed || fmt != null) cell.CellStyle = StyleOf(isFixed, fmt);
                }
            }
            for (int j = 0; j < cols.Count; j++) sh.SetColumnWidth(j, Math.Min(255 * 256, ColWidth(Cols[cols[j]]) * 256 / 7 + 256));
            if ((flags & FileFlags.SaveMergedRanges) != 0 && merging != AllowMergingEnum.None)
            {
                var done = new HashSet<(int, int, int, int)>();
                foreach (int r in rows)
                    foreach (int c in cols)
                    {
                        var m = GetMergedRange(r, c);
                        int a = rows.IndexOf(m.r1), b = rows.IndexOf(m.r2), x = cols.IndexOf(m.c1), y = cols.IndexOf(m.c2);
                        if (m.IsSingleCell || a < 0 || b < 0 || x < 0 || y < 0 || !done.Add((a, x, b, y))) continue;
                        sh.AddMergedRegion(new CellRangeAddress(a, b, x, y));
                    }
            }
            using (var fs = new FileStream(fileName, FileMode.Create, FileAccess.Write)) wb.Write(fs);
        }

        static string ExcelFormat(string f)
        {
            if (string.IsNullOrEmpty(f)) return null;
            var m = Regex.Match(f, @"^[NnFf](\d*)$");
            if (!m.Success) return f;
            int n = m.Groups[1].Value.Length == 0 ? 2 : int.Parse(m.Groups[1].Value);
            return (char.ToUpper(f[0]) == 'N' ? "#,##0" : "0") + (n > 0 ? "." + new string('0', n) : "");
        }

        /// <summary>Loads the first sheet of an .xls or .xlsx file into the cells, row 0 of the sheet into row 0 of the grid.</summary>
        public void LoadExcel(string fileName)
        {
            IWorkbook wb;
            using (var fs = new FileStream(fileName, FileMode.Open, FileAccess.Read)) wb = WorkbookFactory.Create(fs);
            var sh = wb.GetSheetAt(0);
            if (IsBound) DataSource = null;
            int nRows = sh.LastRowNum + 1, nCols = 0;
            for (int r = 0; r < nRows; r++) nCols = Math.Max(nCols, sh.GetRow(r)?.LastCellNum ?? 0);
            Rows.Count = Rows.Fixed; Rows.Count = Math.Max(nRows, Rows.Fixed);
            Cols.Count = Math.Max(nCols, Cols.Fixed);
            Clear(ClearFlags.Content);
            for (int r = 0; r < nRows; r++)
            {
                var xr = sh.GetRow(r); if (xr == null) continue;
                foreach (var cell in xr.Cells)
                {
                    var t = cell.CellType == CellType.Formula ? cell.CachedFormulaResultType : cell.CellType;
                    object v = t == CellType.Numeric ? (DateUtil.IsCellDateFormatted(cell) ? (object)cell.DateCellValue : cell.NumericCellValue)
                             : t == CellType.String ? cell.StringCellValue : t == CellType.Boolean ? (object)cell.BooleanCellValue : null;
                    if (r == 0 && Rows.Fixed > 0) Cols[cell.ColumnIndex].caption = v?.ToString();
                    else (Rows[r].values ?? (Rows[r].values = new Dictionary<Column, object>()))[Cols[cell.ColumnIndex]] = v;
                }
            }
            Select(Rows.Count > Rows.Fixed ? Rows.Fixed : -1, Cols.Fixed, true);
        }

        // ---- designer strings (format at the top of this file) --------------------------------------

        string columnInfo, styleInfo;

        public string ColumnInfo
        {
            get => columnInfo;
            set
            {
                columnInfo = value;
                if (string.IsNullOrEmpty(value)) return;
                int k = value.IndexOf("Columns:", StringComparison.Ordinal);
                var head = (k < 0 ? value : value.Substring(0, k)).Split(',');
                if (head.Length > 0 && int.TryParse(head[0], out int n)) Cols.Count = n;
                if (head.Length > 1 && int.TryParse(head[1], out int f)) Cols.Fixed = f;
                if (k < 0) return;
                foreach (var (name, p) in ParseEntries(value.Substring(k + 8)))
                {
                    if (!int.TryParse(name, out int i) || i < 0) continue;
                    if (i >= Cols.Count) Cols.Count = i + 1;
                    var c = Cols[i];
                    foreach (var kv in p)
                        switch (kv.Key.ToLowerInvariant())
                        {
                            case "name": c.Name = kv.Value; break;
                            case "caption": c.Caption = kv.Value; break;
                            case "width": if (int.TryParse(kv.Value, out int w)) c.Width = w; break;
                            case "datatype": c.DataType = Type.GetType(kv.Value) ?? Type.GetType("System." + kv.Value); break;
                            case "format": c.Format = kv.Value; break;
                            case "visible": c.Visible = Bool(kv.Value); break;
                            case "allowediting": c.AllowEditing = Bool(kv.Value); break;
                            case "allowsorting": c.AllowSorting = Bool(kv.Value); break;
                            case "allowmerging": c.AllowMerging = Bool(kv.Value); break;
                            case "textalign": if (Enum.TryParse(kv.Value, true, out TextAlignEnum a)) c.TextAlign = a; break;
                            case "textalignfixed": if (Enum.TryParse(kv.Value, true, out TextAlignEnum af)) c.TextAlignFixed = af; break;
                            case "combolist": c.ComboList = kv.Value; break;
                        }
                }
            }
        }

        public string StyleInfo
        {
            get => styleInfo;
            set
            {
                styleInfo = value;
                if (string.IsNullOrEmpty(value)) return;
                foreach (var (name, p) in ParseEntries(value))
                {
                    var s = Styles.Add(name);
                    foreach (var kv in p)
                        switch (kv.Key.ToLowerInvariant())
                        {
                            case "backcolor": s.BackColor = ParseColor(kv.Value); break;
                            case "forecolor": s.ForeColor = ParseColor(kv.Value); break;
                            case "font": s.Font = ParseFont(kv.Value); break;
                            case "textalign": if (Enum.TryParse(kv.Value, true, out TextAlignEnum a)) s.TextAlign = a; break;
                            case "format": s.Format = kv.Value; break;
                            case "wordwrap": s.WordWrap = Bool(kv.Value); break;
                            case "border":
                                var b = kv.Value.Split(new[] { ',' }, 3);
                                if (Enum.TryParse(b[0].Trim(), true, out BorderStyleEnum bs)) s.Border.Style = bs;
                                if (b.Length > 1 && int.TryParse(b[1].Trim(), out int bw)) s.Border.Width = bw;
                                if (b.Length > 2) s.Border.Color = ParseColor(b[2]);
                                break;
                        }
                }
            }
        }

        static bool Bool(string v) => v.Trim().Equals("true", StringComparison.OrdinalIgnoreCase) || v.Trim() == "1";

        static Color ParseColor(string v)
        {
            v = v.Trim();
            var parts = v.Split(',');
            if (parts.Length >= 3 && parts.All(x => int.TryParse(x.Trim(), out _)))
            {
                var n = parts.Select(x => int.Parse(x.Trim())).ToArray();
                return n.Length == 4 ? Color.FromArgb(n[0], n[1], n[2], n[3]) : Color.FromArgb(n[0], n[1], n[2]);
            }
            return ColorTranslator.FromHtml(v);
        }

        static Font ParseFont(string v)
        {
            var parts = v.Split(',').Select(x => x.Trim()).ToArray();
            float size = 9;
            if (parts.Length > 1) float.TryParse(parts[1].Replace("pt", ""), NumberStyles.Float, CultureInfo.InvariantCulture, out size);
            var style = FontStyle.Regular;
            foreach (var x in parts.Skip(2)) if (Enum.TryParse(x.Replace("style=", ""), true, out FontStyle fs)) style |= fs;
            return new Font(parts[0], size > 0 ? size : 9, style);
        }

        /// <summary>Reads <c>name{key:value;...}</c> entries; quoted values may hold ; { } and :.</summary>
        static List<(string name, List<KeyValuePair<string, string>> props)> ParseEntries(string s)
        {
            var res = new List<(string, List<KeyValuePair<string, string>>)>();
            int i = 0;
            while (i < s.Length)
            {
                int open = s.IndexOf('{', i);
                if (open < 0) break;
                string name = s.Substring(i, open - i).Trim();
                var props = new List<KeyValuePair<string, string>>();
                i = open + 1;
                var key = new StringBuilder(); var val = new StringBuilder(); bool inVal = false, quoted = false;
                string Val() => quoted ? val.ToString() : val.ToString().Trim();
                while (i < s.Length && s[i] != '}')
                {
                    char ch = s[i];
                    if (ch == '"' && inVal && val.ToString().Trim().Length == 0)
                    {
                        val.Clear(); i++; quoted = true;
                        while (i < s.Length && !(s[i] == '"' && (i + 1 >= s.Length || s[i + 1] != '"'))) { val.Append(s[i]); i += s[i] == '"' ? 2 : 1; }
                        i++; continue;
                    }
                    if (ch == ':' && !inVal) inVal = true;
                    else if (ch == ';') { props.Add(new KeyValuePair<string, string>(key.ToString().Trim(), Val())); key.Clear(); val.Clear(); inVal = quoted = false; }
                    else (inVal ? val : key).Append(ch);
                    i++;
                }
                if (key.ToString().Trim().Length > 0) props.Add(new KeyValuePair<string, string>(key.ToString().Trim(), Val()));
                res.Add((name, props));
                i++;
            }
            return res;
        }
    }
}
