// Stand-in for ComponentOne C1FlexGrid (C1.Win.C1FlexGrid.C1FlexGrid): a working grid control
// written from the callers in 001 and 002. This file holds cells and data binding, layout,
// painting, selection, keyboard/mouse handling and in-cell editing; FlexGridData.cs holds
// sorting, filtering, subtotals, searching, clipboard, sizing, Excel files and the designer strings.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;

namespace C1.Win.C1FlexGrid
{
    public partial class C1FlexGrid : Control, ISupportInitialize
    {
        readonly VScrollBar vbar = new VScrollBar();
        readonly HScrollBar hbar = new HScrollBar();
        int row = -1, col = -1, rowSel = -1, colSel = -1;
        int scrollRow, scrollCol;           // first visible scrollable row/column, counted among the visible ones
        List<int> scrollRows = new List<int>(), scrollCols = new List<int>();
        bool layoutDirty = true, initializing, rebuilding;
        Point mouse = new Point(-1, -1);

        public C1FlexGrid()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.UserPaint
                     | ControlStyles.ResizeRedraw | ControlStyles.Selectable, true);
            rows = new RowCollection(this); Cols = new ColumnCollection(this); Styles = new CellStyleCollection(this);
            BackColor = SystemColors.Window;
            Rows.Count = 50; Rows.Fixed = 1; Cols.Count = 10; Cols.Fixed = 1;
            vbar.Visible = hbar.Visible = false;
            vbar.Scroll += (s, e) => { scrollRow = e.NewValue; Invalidate(); PlaceEditor(); };
            hbar.Scroll += (s, e) => { scrollCol = e.NewValue; Invalidate(); PlaceEditor(); };
            Controls.Add(vbar); Controls.Add(hbar);
            comboEditor.SelectionChangeCommitted += (s, e) => { if (editing && !comboEditor.DroppedDown) BeginInvoke((Action)(() => FinishEditing(false))); };
            comboEditor.DropDownClosed += (s, e) => { if (editing && comboEditor.DropDownStyle == ComboBoxStyle.DropDownList) BeginInvoke((Action)(() => FinishEditing(false))); };
            textEditor.Visible = comboEditor.Visible = false;
            textEditor.BorderStyle = System.Windows.Forms.BorderStyle.None;
            foreach (Control ed in new Control[] { textEditor, comboEditor })
            {
                ed.KeyDown += EditorKeyDown;
                ed.Leave += (s, e) => BeginInvoke((Action)(() =>
                {
                    if (editing && !validating && !activeEditor.ContainsFocus && !comboEditor.DroppedDown) FinishEditing(false);
                }));
                Controls.Add(ed);
            }
        }

        // ---- collections and plain settings -------------------------------------------------------

        /// <summary>The rows; in a bound grid they follow the data source's changes when next used.</summary>
        [Browsable(false)] public RowCollection Rows { get { if (rowsDirty) { rowsDirty = false; RebuildRows(pendingChange); } return rows; } }
        readonly RowCollection rows;
        bool rowsDirty, syncPosted; ListChangedEventArgs pendingChange;
        [Browsable(false)] public ColumnCollection Cols { get; }
        [Browsable(false)] public CellStyleCollection Styles { get; }
        public bool AllowEditing { get; set; } = true;
        public bool AllowAddNew { get; set; }
        public bool AllowDelete { get; set; }
        public bool AllowFiltering { get; set; }
        public AllowSortingEnum AllowSorting { get; set; } = AllowSortingEnum.SingleColumn;
        public AllowResizingEnum AllowResizing { get; set; } = AllowResizingEnum.Columns;
        public AllowDraggingEnum AllowDragging { get; set; } = AllowDraggingEnum.Columns;
        public AllowMergingEnum AllowMerging { get => merging; set { merging = value; Invalidate(); } }
        AllowMergingEnum merging;
        public SelectionModeEnum SelectionMode { get => selMode; set { selMode = value; Invalidate(); } }
        SelectionModeEnum selMode;
        public FocusRectEnum FocusRect { get; set; } = FocusRectEnum.Light;
        public HighLightEnum HighLight { get; set; } = HighLightEnum.Always;
        public KeyActionEnum KeyActionEnter { get; set; } = KeyActionEnum.MoveDown;
        public AutoSearchEnum AutoSearch { get; set; }
        public bool ExtendLastCol { get => extendLast; set { extendLast = value; LayoutChanged(); } }
        bool extendLast;
        public SubtotalPositionEnum SubtotalPosition { get; set; } = SubtotalPositionEnum.BelowData;
        public ShowButtonsEnum ShowButtons { get; set; }
        public VisualStyle VisualStyle { get; set; }
        public Util.BaseControls.BorderStyleEnum BorderStyle { get; set; } = Util.BaseControls.BorderStyleEnum.Fixed3D;
        public ScrollBars ScrollBars { get => scrollBars; set { scrollBars = value; LayoutChanged(); } }
        ScrollBars scrollBars = ScrollBars.Both;
        /// <summary>When set, columns are sized to their contents after each data refresh.</summary>
        public bool AutoResize { get; set; }
        public bool AutoGenerateColumns { get; set; } = true;

        public void BeginInit() { initializing = true; }
        public void EndInit() { initializing = false; LayoutChanged(); }

        /// <summary>Sizes, counts or visibility changed: the layout is worked out again when next needed.</summary>
        internal void LayoutChanged() { layoutDirty = true; if (!initializing) Invalidate(); }

        // ---- cells ---------------------------------------------------------------------------------

        public object this[int r, int c] { get => GetData(r, c); set => SetData(r, c, value); }
        public object this[int r, string c] { get => GetData(r, c); set => SetData(r, c, value); }
        public object GetData(int r, string c) => GetData(r, ColIndex(c));
        public bool SetData(int r, string c, object value) => SetData(r, ColIndex(c), value);

        int ColIndex(string name)
        {
            int i = Cols.IndexOf(name);
            if (i < 0) throw new ArgumentException("No column named '" + name + "'.", nameof(name));
            return i;
        }

        /// <summary>A bound cell gives its data's value as it is, DBNull for a null field.</summary>
        public object GetData(int r, int c)
        {
            var rw = Rows[r]; var cl = Cols[c];
            if (r == 0 && Rows.Fixed > 0) return cl.caption;
            if (rw.data != null && cl.field != null) return props[cl.field]?.GetValue(rw.data);
            return rw.values != null && rw.values.TryGetValue(cl, out var x) ? x : null;
        }

        /// <summary>The cell's value for drawing, sorting and totals: null where the data holds DBNull.</summary>
        internal object CellValue(int r, int c) => GetData(r, c) is DBNull ? null : GetData(r, c);

        /// <summary>Stores a value; in a scrollable cell it is first converted to the column's DataType where it can be.</summary>
        public bool SetData(int r, int c, object value)
        {
            var rw = Rows[r]; var cl = Cols[c];
            if (r >= Rows.Fixed) value = Coerce(value, cl.DataType);
            // Storing the value a cell already holds changes nothing and raises no CellChanged, so a
            // handler that writes a computed cell of its own row does not call itself again.
            if (Equals(CellValue(r, c), value)) return true;
            if (r == 0 && Rows.Fixed > 0) cl.caption = value?.ToString();
            else if (rw.data != null && cl.field != null)
            {
                rebuilding = true;
                try
                {
                    props[cl.field].SetValue(rw.data, value ?? DBNull.Value);
                    (rw.data as IEditableObject)?.EndEdit();
                }
                catch { (rw.data as IEditableObject)?.CancelEdit(); throw; }
                finally { rebuilding = false; }
            }
            else (rw.values ?? (rw.values = new Dictionary<Column, object>()))[cl] = value;
            Invalidate();
            CellChanged?.Invoke(this, new RowColEventArgs(r, c));
            return true;
        }

        static object Coerce(object value, Type t)
        {
            if (t == null || value == null || value is DBNull || t.IsInstanceOfType(value)) return value is DBNull ? null : value;
            if (value is string s && s.Trim().Length == 0) return t == typeof(string) ? s : null;
            try
            {
                var u = Nullable.GetUnderlyingType(t) ?? t;
                if (u == typeof(bool) && value is string b) return b == "1" || b.Equals("true", StringComparison.OrdinalIgnoreCase) || b == "-1";
                return Convert.ChangeType(value, u, CultureInfo.CurrentCulture);
            }
            catch (Exception e) when (e is FormatException || e is InvalidCastException || e is OverflowException) { return value; }
        }

        /// <summary>The text the cell shows: its value formatted by the cell's or the column's format.</summary>
        internal string GetDataDisplay(int r, int c)
        {
            var v = CellValue(r, c);
            if (v == null) return "";
            if (v is bool && r >= Rows.Fixed) return "";
            string fmt = r >= Rows.Fixed ? (Rows[r].GetCellStyle(Cols[c], false)?.format ?? Cols[c].Format) : null;
            if (!string.IsNullOrEmpty(fmt) && v is IFormattable f) return f.ToString(fmt, CultureInfo.CurrentCulture);
            if (!string.IsNullOrEmpty(fmt) && v is string s && IsNumeric(Cols[c].DataType) && decimal.TryParse(s, out var d))
                return d.ToString(fmt, CultureInfo.CurrentCulture);
            return Convert.ToString(v, CultureInfo.CurrentCulture);
        }

        static bool IsNumeric(Type t)
        {
            t = t == null ? null : Nullable.GetUnderlyingType(t) ?? t;
            return t == typeof(decimal) || t == typeof(double) || t == typeof(float) || t == typeof(int) || t == typeof(long) || t == typeof(short) || t == typeof(byte);
        }

        bool IsCheckCell(int r, int c)
        {
            if (r < Rows.Fixed) return false;
            var t = Cols[c].DataType;
            return (t != null ? (Nullable.GetUnderlyingType(t) ?? t) == typeof(bool) : CellValue(r, c) is bool);
        }

        public CellRange GetCellRange(int r, int c) => new CellRange(this, r, c, r, c);
        public CellRange GetCellRange(int r1, int c1, int r2, int c2) => new CellRange(this, r1, c1, r2, c2);
        public void SetCellStyle(int r, int c, CellStyle style)
        {
            var rw = Rows[r];
            if (style == null) rw.cellStyles?.Remove(Cols[c]);
            else (rw.cellStyles ?? (rw.cellStyles = new Dictionary<Column, CellStyle>()))[Cols[c]] = style;
            Invalidate();
        }

        // ---- data binding --------------------------------------------------------------------------

        object dataSource; IList list; PropertyDescriptorCollection props;
        internal bool IsBound => list != null;

        public object DataSource
        {
            get => dataSource;
            set
            {
                if (list is IBindingList old) old.ListChanged -= OnListChanged;
                dataSource = value; list = null; props = null; rowsDirty = false;
                if (value != null)
                {
                    list = ListBindingHelper.GetList(value) as IList;
                    props = ListBindingHelper.GetListItemProperties(list ?? value);
                    if (list is IBindingList bl) bl.ListChanged += OnListChanged;
                    BindColumns();
                }
                RebuildRows();
            }
        }

        void BindColumns()
        {
            foreach (Column c in Cols) c.field = null;
            var bound = new List<Column>();
            foreach (PropertyDescriptor pd in props)
            {
                var c = Cols[pd.Name];
                if (c == null && !AutoGenerateColumns) continue;
                if (c == null)
                {
                    c = Cols.Create(); c.Name = pd.Name; c.caption = pd.DisplayName;
                }
                c.field = pd.Name;
                if (string.IsNullOrEmpty(c.caption)) c.caption = pd.DisplayName;
                c.DataType = pd.PropertyType;
                if (pd.IsReadOnly) c.AllowEditing = false;
                bound.Add(c);
            }
            var fixedCols = Cols.list.Take(Cols.Fixed).ToList();
            var rest = Cols.list.Skip(Cols.Fixed).Where(c => !bound.Contains(c)).ToList();
            Cols.list.Clear(); Cols.list.AddRange(fixedCols); Cols.list.AddRange(bound);
            // With no data fields yet (a BindingSource set before its own source), the designer's columns stay.
            if (!AutoGenerateColumns || props.Count == 0) Cols.list.AddRange(rest);
            Cols.Renumber();
        }

        void OnListChanged(object sender, ListChangedEventArgs e)
        {
            if (rebuilding) return;
            if (e.ListChangedType == ListChangedType.ItemChanged) { Invalidate(); return; }
            if (e.ListChangedType == ListChangedType.PropertyDescriptorAdded || e.ListChangedType == ListChangedType.PropertyDescriptorDeleted
                || e.ListChangedType == ListChangedType.PropertyDescriptorChanged)
            { props = ListBindingHelper.GetListItemProperties(list); BindColumns(); }
            // A fill raises one event per row: the rows are rebuilt once, when next used or after the events.
            rowsDirty = true; pendingChange = e;
            if (IsHandleCreated && !syncPosted)
            {
                syncPosted = true;
                BeginInvoke((Action)(() => { syncPosted = false; if (rowsDirty) { rowsDirty = false; RebuildRows(pendingChange); Invalidate(); } }));
            }
        }

        void RebuildRows(ListChangedEventArgs e = null)
        {
            FinishEditing(true);
            object under = row >= 0 && row < rows.Count ? rows[row].data : null;
            int fixedRows = Rows.Fixed;
            var keep = Rows.list.Take(fixedRows).ToList();
            if (list != null || Rows.list.Any(r => r.data != null))
            {
                Rows.list.Clear(); Rows.list.AddRange(keep);
                if (list != null) foreach (var item in list) Rows.list.Add(new Row(this) { data = item });
                Rows.Renumber();
                if (filtersActive) ApplyFilters(false);
            }
            if (AutoResize && list != null) AutoSizeCols();
            int target = row >= Rows.Fixed && row < Rows.Count ? row : (Rows.Count > Rows.Fixed ? Rows.Fixed : -1);
            // The cursor stays; AfterRowColChange is raised again only when another data item is under it.
            Select(target, Math.Max(col, Cols.Fixed), false, target >= 0 && Rows[target].data != under);
            if (list != null) AfterDataRefresh?.Invoke(this, e ?? new ListChangedEventArgs(ListChangedType.Reset, -1));
        }

        // ---- layout --------------------------------------------------------------------------------

        internal int RowHeight(Row r)
        {
            int h = r != null && r.Height >= 0 ? r.Height : Rows.DefaultSize > 0 ? Rows.DefaultSize : Font.Height + 6;
            return Math.Max(h, Rows.MinSize);
        }

        int BaseWidth(Column c) => c.Width >= 0 ? c.Width : Cols.DefaultSize > 0 ? Cols.DefaultSize : c.Index < Cols.Fixed ? 24 : 75;

        /// <summary>The width drawn; with ExtendLastCol the last scrollable column fills the rest of the grid.</summary>
        internal int ColWidth(Column c)
        {
            int w = BaseWidth(c);
            if (extendLast && scrollCols.Count > 0 && c.Index == scrollCols[scrollCols.Count - 1])
            {
                int used = 0;
                foreach (Column x in Cols) if (x.Visible && x != c) used += BaseWidth(x);
                w = Math.Max(w, DataArea.Width - used);
            }
            return w;
        }

        static bool Shown(RowCol x) => x.Visible && !(x is Row r && r.filteredOut);

        /// <summary>Visible scrollable rows and columns, and the scroll bars that fit them.</summary>
        void EnsureLayout()
        {
            if (!layoutDirty) return;
            layoutDirty = false;
            scrollRows = Enumerable.Range(0, Rows.Count).Where(i => i >= Rows.Fixed + Rows.Frozen && Shown(Rows[i])).ToList();
            scrollCols = Enumerable.Range(0, Cols.Count).Where(i => i >= Cols.Fixed + Cols.Frozen && Shown(Cols[i])).ToList();
            UpdateScrollBars();
        }

        Rectangle DataArea => new Rectangle(0, 0, ClientSize.Width - (vbar.Visible ? vbar.Width : 0), ClientSize.Height - (hbar.Visible ? hbar.Height : 0));

        int FrozenExtent(bool rows)
        {
            int s = 0;
            if (rows) { for (int i = 0; i < Math.Min(Rows.Count, Rows.Fixed + Rows.Frozen); i++) if (Shown(Rows[i])) s += RowHeight(Rows[i]); }
            else for (int i = 0; i < Math.Min(Cols.Count, Cols.Fixed + Cols.Frozen); i++) if (Shown(Cols[i])) s += ColWidth(Cols[i]);
            return s;
        }

        void UpdateScrollBars()
        {
            if (layoutDirty) { EnsureLayout(); return; }
            int totalH = FrozenExtent(true) + scrollRows.Sum(i => RowHeight(Rows[i]));
            int totalW = FrozenExtent(false) + scrollCols.Sum(i => BaseWidth(Cols[i]));
            bool needV = (scrollBars & ScrollBars.Vertical) != 0 && totalH > ClientSize.Height;
            bool needH = (scrollBars & ScrollBars.Horizontal) != 0 && totalW > ClientSize.Width - (needV ? vbar.Width : 0);
            if (!needV && needH) needV = (scrollBars & ScrollBars.Vertical) != 0 && totalH > ClientSize.Height - hbar.Height;
            vbar.Visible = needV; hbar.Visible = needH;
            var area = DataArea;
            vbar.SetBounds(area.Right, 0, vbar.Width, area.Height);
            hbar.SetBounds(0, area.Bottom, area.Width, hbar.Height);
            int fitRows = Math.Max(1, (area.Height - FrozenExtent(true)) / Math.Max(1, RowHeight(null)));
            vbar.LargeChange = fitRows; vbar.SmallChange = 1;
            vbar.Maximum = Math.Max(0, scrollRows.Count - 1);
            vbar.LargeChange = Math.Min(fitRows, Math.Max(1, scrollRows.Count));
            scrollRow = needV ? Math.Max(0, Math.Min(scrollRow, scrollRows.Count - fitRows)) : 0;
            vbar.Value = Math.Min(scrollRow, vbar.Maximum);
            hbar.Maximum = Math.Max(0, scrollCols.Count - 1); hbar.LargeChange = 1; hbar.SmallChange = 1;
            scrollCol = needH ? Math.Max(0, Math.Min(scrollCol, scrollCols.Count - 1)) : 0;
            hbar.Value = Math.Min(scrollCol, hbar.Maximum);
        }

        protected override void OnResize(EventArgs e) { base.OnResize(e); layoutDirty = true; EnsureLayout(); PlaceEditor(); }
        protected override void OnFontChanged(EventArgs e) { base.OnFontChanged(e); LayoutChanged(); }

        /// <summary>Rows (or columns) on screen: index, start and size in pixels, frozen ones first.</summary>
        List<(int idx, int pos, int size)> OnScreen(bool rows)
        {
            EnsureLayout();
            var res = new List<(int, int, int)>();
            int pos = 0, limit = rows ? DataArea.Height : DataArea.Width;
            int n = rows ? Math.Min(Rows.Count, Rows.Fixed + Rows.Frozen) : Math.Min(Cols.Count, Cols.Fixed + Cols.Frozen);
            for (int i = 0; i < n; i++)
            {
                RowCol x = rows ? (RowCol)Rows[i] : Cols[i];
                if (!Shown(x)) continue;
                int s = rows ? RowHeight((Row)x) : ColWidth((Column)x);
                res.Add((i, pos, s)); pos += s;
            }
            var list = rows ? scrollRows : scrollCols;
            for (int k = rows ? scrollRow : scrollCol; k < list.Count && pos < limit; k++)
            {
                int i = list[k];
                int s = rows ? RowHeight(Rows[i]) : ColWidth(Cols[i]);
                res.Add((i, pos, s)); pos += s;
            }
            return res;
        }

        public int TopRow
        {
            get { EnsureLayout(); return scrollRow < scrollRows.Count ? scrollRows[scrollRow] : Rows.Fixed; }
            set { EnsureLayout(); int k = scrollRows.FindIndex(i => i >= value); if (k >= 0) { scrollRow = k; UpdateScrollBars(); Invalidate(); PlaceEditor(); } }
        }

        /// <summary>Scrolls so the cell is on screen.</summary>
        void ShowCell(int r, int c)
        {
            EnsureLayout();
            int k = scrollRows.IndexOf(r);
            if (k >= 0)
            {
                if (k < scrollRow) scrollRow = k;
                else
                {
                    int avail = DataArea.Height - FrozenExtent(true), h = 0, first = k;
                    while (first >= 0 && h + RowHeight(Rows[scrollRows[first]]) <= avail) { h += RowHeight(Rows[scrollRows[first]]); first--; }
                    scrollRow = Math.Max(scrollRow, first + 1);
                }
            }
            k = scrollCols.IndexOf(c);
            if (k >= 0)
            {
                if (k < scrollCol) scrollCol = k;
                else
                {
                    int avail = DataArea.Width - FrozenExtent(false), w = 0, first = k;
                    while (first >= 0 && w + ColWidth(Cols[scrollCols[first]]) <= avail) { w += ColWidth(Cols[scrollCols[first]]); first--; }
                    scrollCol = Math.Max(scrollCol, Math.Min(k, first + 1));
                }
            }
            UpdateScrollBars(); Invalidate();
        }

        /// <summary>The whole block of a merged range, from the rectangle of one of its cells.</summary>
        Rectangle MergedRect(CellRange m, int r, int c, Rectangle rect)
        {
            for (int k = m.c1; k < c; k++) if (Shown(Cols[k])) { rect.X -= ColWidth(Cols[k]); rect.Width += ColWidth(Cols[k]); }
            for (int k = c + 1; k <= m.c2; k++) if (Shown(Cols[k])) rect.Width += ColWidth(Cols[k]);
            for (int k = m.r1; k < r; k++) if (Shown(Rows[k])) { rect.Y -= RowHeight(Rows[k]); rect.Height += RowHeight(Rows[k]); }
            for (int k = r + 1; k <= m.r2; k++) if (Shown(Rows[k])) rect.Height += RowHeight(Rows[k]);
            return rect;
        }

        Rectangle CellRect(int r, int c)
        {
            var vr = OnScreen(true).FirstOrDefault(x => x.idx == r);
            var vc = OnScreen(false).FirstOrDefault(x => x.idx == c);
            if (vr.size == 0 || vc.size == 0) return Rectangle.Empty;
            return new Rectangle(vc.pos, vr.pos, vc.size, vr.size);
        }

        (int row, int col) HitTestCell(Point p)
        {
            if (!DataArea.Contains(p)) return (-1, -1);
            int r = -1, c = -1;
            foreach (var x in OnScreen(true)) if (p.Y >= x.pos && p.Y < x.pos + x.size) r = x.idx;
            foreach (var x in OnScreen(false)) if (p.X >= x.pos && p.X < x.pos + x.size) c = x.idx;
            return (r, c);
        }

        public int MouseRow => HitTestCell(mouse).row;
        public int MouseCol => HitTestCell(mouse).col;

        // ---- merging -------------------------------------------------------------------------------

        /// <summary>Equal neighbours merge: across a row whose AllowMerging is set, down a column whose
        /// AllowMerging is set (FixedOnly: fixed cells only). Ranges never cross the fixed or frozen edge.</summary>
        CellRange GetMergedRange(int r, int c)
        {
            var single = new CellRange(this, r, c, r, c);
            // Every AllowMerging value other than None and FixedOnly merges alike in this stub:
            // equal display text joins across the row first, then down the column. The real grid
            // handles each mode in its own way; with Spill, for instance, long text flows into
            // empty neighbouring cells instead of merging equal ones.
            if (merging == AllowMergingEnum.None || r < 0 || c < 0) return single;
            bool Mergeable(int rr, int cc) => merging != AllowMergingEnum.FixedOnly || rr < Rows.Fixed || cc < Cols.Fixed;
            int Band(int i, int fixedN, int frozenN) => i < fixedN ? 0 : i < fixedN + frozenN ? 1 : 2;
            string Text(int rr, int cc) => GetDataDisplay(rr, cc);
            if (!Mergeable(r, c)) return single;
            string t = Text(r, c);
            if (t.Length == 0) return single;
            (int, int) HRun(int rr)
            {
                int a = c, b = c;
                if (!Rows[rr].AllowMerging || Text(rr, c) != t) return (c, c);
                for (int k = c - 1; k >= 0 && Band(k, Cols.Fixed, Cols.Frozen) == Band(c, Cols.Fixed, Cols.Frozen); k--)
                { if (!Shown(Cols[k])) continue; if (Text(rr, k) != t || !Mergeable(rr, k)) break; a = k; }
                for (int k = c + 1; k < Cols.Count && Band(k, Cols.Fixed, Cols.Frozen) == Band(c, Cols.Fixed, Cols.Frozen); k++)
                { if (!Shown(Cols[k])) continue; if (Text(rr, k) != t || !Mergeable(rr, k)) break; b = k; }
                return (a, b);
            }
            var (c1, c2) = HRun(r);
            if (c1 != c2) return new CellRange(this, r, c1, r, c2);
            if (!Cols[c].AllowMerging) return single;
            int r1 = r, r2 = r;
            bool Same(int rr) => Mergeable(rr, c) && Text(rr, c) == t && HRun(rr) == (c, c);
            for (int k = r - 1; k >= 0 && Band(k, Rows.Fixed, Rows.Frozen) == Band(r, Rows.Fixed, Rows.Frozen); k--)
            { if (!Shown(Rows[k])) continue; if (!Same(k)) break; r1 = k; }
            for (int k = r + 1; k < Rows.Count && Band(k, Rows.Fixed, Rows.Frozen) == Band(r, Rows.Fixed, Rows.Frozen); k++)
            { if (!Shown(Rows[k])) continue; if (!Same(k)) break; r2 = k; }
            return new CellRange(this, r1, c, r2, c);
        }

        // ---- painting ------------------------------------------------------------------------------

        public event OwnerDrawCellEventHandler OwnerDrawCell;

        protected override void OnPaint(PaintEventArgs pe)
        {
            var g = pe.Graphics;
            EnsureLayout();
            // The area outside the cells is cleared to a fixed grey in this stub. The real grid
            // paints that area with the EmptyArea style.
            g.Clear(Color.FromArgb(240, 240, 240));
            var vr = OnScreen(true); var vc = OnScreen(false);
            int fh = FrozenExtent(true), fw = FrozenExtent(false);
            var area = DataArea;
            var drawn = new HashSet<(int, int, int, int)>();
            // Scrolling part first, then the frozen bands over it.
            foreach (var (rowsFrozen, colsFrozen) in new[] { (false, false), (false, true), (true, false), (true, true) })
            {
                var clip = new Rectangle(colsFrozen ? 0 : fw, rowsFrozen ? 0 : fh, colsFrozen ? fw : area.Width - fw, rowsFrozen ? fh : area.Height - fh);
                if (clip.Width <= 0 || clip.Height <= 0) continue;
                g.SetClip(clip);
                foreach (var r in vr.Where(x => (x.pos < fh) == rowsFrozen))
                    foreach (var c in vc.Where(x => (x.pos < fw) == colsFrozen))
                    {
                        var m = GetMergedRange(r.idx, c.idx);
                        var rect = new Rectangle(c.pos, r.pos, c.size, r.size);
                        if (!m.IsSingleCell)
                        {
                            if (!drawn.Add((m.r1, m.c1, m.r2, m.c2))) continue;
                            rect = MergedRect(m, r.idx, c.idx, rect);
                        }
                        DrawCell(g, r.idx, c.idx, rect);
                    }
            }
            g.ResetClip();
            if (ContainsFocus && row >= 0 && col >= 0 && FocusRect != FocusRectEnum.None && !editing)
            {
                var rc = CellRect(row, col);
                if (!rc.IsEmpty)
                {
                    var b = Styles.Focus.Border;
                    int w = FocusRect == FocusRectEnum.Heavy ? Math.Max(2, b.width ?? 2) : 1;
                    using (var pen = new Pen(b.color ?? Color.Black, w))
                        g.DrawRectangle(pen, rc.X + w / 2, rc.Y + w / 2, rc.Width - w - 1 + (w == 1 ? 0 : 1), rc.Height - w - 1 + (w == 1 ? 0 : 1));
                }
            }
            // Any border style other than None is drawn here as one flat ControlDark line. The
            // real grid draws Fixed3D and FixedSingle differently.
            if (BorderStyle != Util.BaseControls.BorderStyleEnum.None)
                ControlPaint.DrawBorder(g, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid);
        }

        bool focusVisible => Focused || ContainsFocus || HighLight == HighLightEnum.Always;

        bool IsSelected(int r, int c)
        {
            if (r < Rows.Fixed || c < Cols.Fixed || row < 0 || HighLight == HighLightEnum.Never) return false;
            if (HighLight == HighLightEnum.WithFocus && !ContainsFocus) return false;
            var s = Selection;
            switch (selMode)
            {
                case SelectionModeEnum.ListBox: return Rows[r].selected || r == row;
                case SelectionModeEnum.Row: return r == row;
                case SelectionModeEnum.RowRange: return r >= s.r1 && r <= s.r2;
                case SelectionModeEnum.Cell: return false;
                case SelectionModeEnum.Column: return c == col;
                case SelectionModeEnum.ColumnRange: return c >= s.c1 && c <= s.c2;
                default: return s.Contains(r, c) && !(r == row && c == col);
            }
        }

        internal CellStyle StyleFor(int r, int c, CellStyle custom)
        {
            bool isFixed = r < Rows.Fixed || c < Cols.Fixed;
            var rw = Rows[r]; var cl = Cols[c];
            var cellStyle = rw.GetCellStyle(cl, false);
            CellStyle colAlign = null;
            if (isFixed && r < Rows.Fixed && cl.alignFixed.HasValue) { colAlign = new CellStyle("", null); colAlign.align = cl.alignFixed; }
            bool cursor = r == row && c == col && r >= Rows.Fixed && c >= Cols.Fixed && focusVisible;
            return CellStyle.Resolve(
                cursor ? Styles.Focus : null,
                IsSelected(r, c) ? Styles.Highlight : null,
                custom, cellStyle,
                rw.style,
                colAlign,
                isFixed ? null : cl.style,
                rw.IsNode ? Styles.Subtotal0 : null,
                !isFixed && (r - Rows.Fixed) % 2 == 1 ? Styles.Alternate : null,
                isFixed ? Styles.Fixed : null,
                Styles.Normal);
        }

        void DrawCell(Graphics g, int r, int c, Rectangle rect)
        {
            string text = GetDataDisplay(r, c);
            CellStyle custom = null;
            // This stub raises the event for each drawn cell whenever a handler is attached, and
            // it reads nothing back but the Style the handler sets. The real grid raises
            // OwnerDrawCell only when DrawMode is OwnerDraw.
            if (OwnerDrawCell != null)
            {
                var e = new OwnerDrawCellEventArgs(r, c);
                OwnerDrawCell(this, e);
                custom = e.Style;
            }
            var st = StyleFor(r, c, custom);
            using (var b = new SolidBrush(st.BackColor)) g.FillRectangle(b, rect);
            var font = st.Font ?? Font;
            var inner = Rectangle.Inflate(rect, -2, 0);
            if (IsCheckCell(r, c))
            {
                var v = CellValue(r, c);
                int sz = Math.Min(13, rect.Height - 2);
                var a = st.TextAlign;
                int x = a <= TextAlignEnum.LeftBottom ? inner.X : a >= TextAlignEnum.RightTop && a <= TextAlignEnum.RightBottom ? inner.Right - sz : rect.X + (rect.Width - sz) / 2;
                ControlPaint.DrawCheckBox(g, new Rectangle(x, rect.Y + (rect.Height - sz) / 2, sz, sz),
                    v is bool bv && bv ? ButtonState.Checked | ButtonState.Flat : ButtonState.Flat);
            }
            else if (text.Length > 0)
            {
                var align = st.TextAlign;
                if (align >= TextAlignEnum.GeneralTop)
                {
                    bool num = r >= Rows.Fixed && (IsNumeric(Cols[c].DataType) || CellValue(r, c) is IConvertible cv && IsNumeric(cv.GetType()));
                    align = (num ? TextAlignEnum.RightTop : TextAlignEnum.LeftTop) + (align - TextAlignEnum.GeneralTop);
                }
                using (var sf = new StringFormat())
                using (var fb = new SolidBrush(st.ForeColor))
                {
                    int h = (int)align / 3, v = (int)align % 3;
                    sf.Alignment = h == 0 ? StringAlignment.Near : h == 1 ? StringAlignment.Center : StringAlignment.Far;
                    sf.LineAlignment = v == 0 ? StringAlignment.Near : v == 1 ? StringAlignment.Center : StringAlignment.Far;
                    if (!st.WordWrap) sf.FormatFlags |= StringFormatFlags.NoWrap;
                    sf.Trimming = StringTrimming.EllipsisCharacter;
                    g.DrawString(text, font, fb, inner, sf);
                }
            }
            if (r == 0 && Rows.Fixed > 0 && c >= Cols.Fixed) DrawHeaderGlyphs(g, c, rect);
            if (st.Border.Style != BorderStyleEnum.None)
                using (var p = new Pen(st.Border.Color, st.Border.Width))
                {
                    g.DrawLine(p, rect.Right - 1, rect.Top, rect.Right - 1, rect.Bottom - 1);
                    g.DrawLine(p, rect.Left, rect.Bottom - 1, rect.Right - 1, rect.Bottom - 1);
                }
        }

        // ---- selection -----------------------------------------------------------------------------

        public event RangeEventHandler AfterRowColChange;
        public event EventHandler EnterCell;

        /// <summary>-1 clears the selection; a value past the last row or column throws, as the real grid does.</summary>
        public int Row { get => row; set => Select(InRange(value, Rows.Count), col < 0 ? Cols.Fixed : col, true); }
        public int Col { get => col; set => Select(row, InRange(value, Cols.Count), true); }
        static int InRange(int i, int count) => i >= -1 && i < count ? i : throw new IndexOutOfRangeException();
        public int RowSel { get => rowSel; set { rowSel = value; Invalidate(); } }
        public int ColSel { get => colSel; set { colSel = value; Invalidate(); } }

        /// <summary>The selected block, top-left to bottom-right (whole rows in the row modes).</summary>
        public CellRange Selection
        {
            get
            {
                if (row < 0) return new CellRange(this, -1, -1, -1, -1);
                int r2 = rowSel < 0 ? row : rowSel, c2 = colSel < 0 ? col : colSel;
                if (selMode == SelectionModeEnum.Row || selMode == SelectionModeEnum.ListBox) r2 = row;
                var s = new CellRange(this, Math.Min(row, r2), Math.Min(col, c2), Math.Max(row, r2), Math.Max(col, c2));
                if (selMode == SelectionModeEnum.Row || selMode == SelectionModeEnum.RowRange || selMode == SelectionModeEnum.ListBox)
                { s.c1 = Cols.Fixed; s.c2 = Cols.Count - 1; }
                return s;
            }
        }

        void Select(int r, int c, bool show, bool force = false)
        {
            if (editing && !FinishEditing(false)) return;
            if (r >= Rows.Count) r = Rows.Count - 1;
            if (c >= Cols.Count) c = Cols.Count - 1;
            if (r < 0 || c < 0) { r = -1; }
            var old = new CellRange(this, row, col, row, col);
            bool changed = force || r != row || c != col;
            row = r; col = c; rowSel = r; colSel = c;
            if (r >= 0 && show) ShowCell(r, c);
            Invalidate();
            if (changed && !initializing)
            {
                AfterRowColChange?.Invoke(this, new RangeEventArgs(old, new CellRange(this, row, col, row, col)));
                if (row >= 0) EnterCell?.Invoke(this, EventArgs.Empty);
            }
        }

        int NextShown(int from, int step, bool rows)
        {
            int n = rows ? Rows.Count : Cols.Count, min = rows ? Rows.Fixed : Cols.Fixed;
            for (int i = from + step; i >= min && i < n; i += step) if (Shown(rows ? (RowCol)Rows[i] : Cols[i])) return i;
            return from;
        }

        // ---- keyboard and mouse --------------------------------------------------------------------

        protected override bool IsInputKey(Keys k)
        {
            switch (k & Keys.KeyCode)
            {
                case Keys.Up: case Keys.Down: case Keys.Left: case Keys.Right: case Keys.Enter: case Keys.Escape:
                case Keys.PageUp: case Keys.PageDown: case Keys.Home: case Keys.End: return true;
            }
            return base.IsInputKey(k);
        }

        // Typed characters start the cell editor (OnKeyPress) instead of going to the form's mnemonics.
        protected override bool IsInputChar(char c) => !char.IsControl(c) || base.IsInputChar(c);

        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            if (e.Handled || Rows.Count <= Rows.Fixed) return;
            int r = row < 0 ? Rows.Fixed : row, c = col < 0 ? Cols.Fixed : col;
            int page = Math.Max(1, vbar.LargeChange);
            switch (e.KeyCode)
            {
                case Keys.Up: r = NextShown(r, -1, true); break;
                case Keys.Down: r = NextShown(r, 1, true); break;
                case Keys.Left: c = NextShown(c, -1, false); break;
                case Keys.Right: c = NextShown(c, 1, false); break;
                case Keys.PageUp: for (int i = 0; i < page; i++) r = NextShown(r, -1, true); break;
                case Keys.PageDown: for (int i = 0; i < page; i++) r = NextShown(r, 1, true); break;
                case Keys.Home: c = NextShown(Cols.Fixed - 1, 1, false); if (e.Control) r = NextShown(Rows.Fixed - 1, 1, true); break;
                case Keys.End: c = NextShown(Cols.Count, -1, false); if (e.Control) r = NextShown(Rows.Count, -1, true); break;
                case Keys.Enter: MoveByKeyAction(); e.Handled = true; return;
                case Keys.F2: StartEditing(); e.Handled = true; return;
                case Keys.Space when IsCheckCell(r, c): ToggleCheck(r, c); e.Handled = true; return;
                default: return;
            }
            e.Handled = true;
            if (e.Shift && selMode != SelectionModeEnum.Row && selMode != SelectionModeEnum.ListBox) { rowSel = r; colSel = c; ShowCell(r, c); Invalidate(); }
            else Select(r, c, true);
        }

        void MoveByKeyAction()
        {
            if (KeyActionEnter == KeyActionEnum.MoveDown) Select(NextShown(row, 1, true), col, true);
            else if (KeyActionEnter != KeyActionEnum.None)
            {
                int c = NextShown(col, 1, false);
                if (c != col) Select(row, c, true);
                else if (NextShown(row, 1, true) != row) Select(NextShown(row, 1, true), NextShown(Cols.Fixed - 1, 1, false), true);
            }
        }

        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            base.OnKeyPress(e);
            if (e.Handled || char.IsControl(e.KeyChar) || row < Rows.Fixed || IsCheckCell(row, col)) return;
            if (StartEditing(row, col) && activeEditor == textEditor) { e.Handled = true; textEditor.Text = e.KeyChar.ToString(); textEditor.SelectionStart = 1; }
        }

        int resizeCol = -1, resizeStart;

        protected override void OnMouseDown(MouseEventArgs e)
        {
            mouse = e.Location;
            if (!Focused) Focus();
            base.OnMouseDown(e);
            if (e.Button != MouseButtons.Left) return;
            var (r, c) = HitTestCell(e.Location);
            if (r < 0 || c < 0) return;
            var rect = CellRect(r, c);
            if (r < Rows.Fixed)
            {
                if (AllowResizing != AllowResizingEnum.None && AllowResizing != AllowResizingEnum.Rows && Math.Abs(e.X - rect.Right) <= 3)
                { resizeCol = c; resizeStart = e.X - ColWidth(Cols[c]); return; }
                var m = GetMergedRange(r, c);
                if (!m.IsSingleCell) { rect = MergedRect(m, r, c, rect); r = m.r1; c = m.c1; }
                if (c >= Cols.Fixed && r == 0 && FilterGlyph(c, rect).Contains(e.Location)) { ShowFilterMenu(c, rect); return; }
                if (c >= Cols.Fixed && AllowSorting != AllowSortingEnum.None && Cols[c].AllowSorting) SortByHeader(c);
                return;
            }
            if (c < Cols.Fixed) c = Math.Max(col, Cols.Fixed);
            if (selMode == SelectionModeEnum.ListBox)
            {
                if ((ModifierKeys & Keys.Control) != 0) Rows[r].selected = !Rows[r].selected;
                else if ((ModifierKeys & Keys.Shift) != 0 && row >= 0) for (int i = Math.Min(row, r); i <= Math.Max(row, r); i++) Rows[i].selected = true;
                else foreach (Row x in Rows) x.selected = x.Index == r;
            }
            if ((ModifierKeys & Keys.Shift) != 0 && row >= 0 && selMode != SelectionModeEnum.ListBox) { rowSel = r; colSel = c; Invalidate(); }
            else
            {
                bool same = r == row && c == col;
                Select(r, c, true);
                if (row == r && col == c && IsCheckCell(r, c) && CheckRect(r, c).Contains(e.Location)) ToggleCheck(r, c);
                else if (same && row == r && col == c && ComboListOf(c) != null) StartEditing(r, c);
            }
            dragging = true;
        }

        bool dragging;

        protected override void OnMouseMove(MouseEventArgs e)
        {
            mouse = e.Location;
            base.OnMouseMove(e);
            if (resizeCol >= 0) { Cols[resizeCol].Width = Math.Max(4, e.X - resizeStart); return; }
            var (r, c) = HitTestCell(e.Location);
            if (r >= 0 && r < Rows.Fixed && c >= 0 && Math.Abs(e.X - CellRect(r, c).Right) <= 3 && AllowResizing != AllowResizingEnum.None && AllowResizing != AllowResizingEnum.Rows)
                Cursor = Cursors.VSplit;
            else Cursor = Cursors.Default;
            if (dragging && e.Button == MouseButtons.Left && r >= Rows.Fixed && c >= Cols.Fixed && selMode != SelectionModeEnum.Row
                && selMode != SelectionModeEnum.Cell && selMode != SelectionModeEnum.ListBox && (r != rowSel || c != colSel))
            { rowSel = r; colSel = c; Invalidate(); }
        }

        protected override void OnMouseUp(MouseEventArgs e) { base.OnMouseUp(e); resizeCol = -1; dragging = false; }
        protected override void OnMouseLeave(EventArgs e) { base.OnMouseLeave(e); }

        protected override void OnDoubleClick(EventArgs e)
        {
            base.OnDoubleClick(e);
            var (r, c) = HitTestCell(mouse);
            if (!editing && r >= Rows.Fixed && c >= Cols.Fixed && r == row && c == col && !IsCheckCell(r, c)) StartEditing(r, c);
        }

        protected override void OnMouseWheel(MouseEventArgs e)
        {
            base.OnMouseWheel(e);
            if (!vbar.Visible) return;
            scrollRow = Math.Max(0, Math.Min(vbar.Maximum - vbar.LargeChange + 1, scrollRow - Math.Sign(e.Delta) * 3));
            vbar.Value = Math.Max(0, scrollRow); Invalidate(); PlaceEditor();
        }

        protected override void OnGotFocus(EventArgs e) { base.OnGotFocus(e); Invalidate(); }
        protected override void OnLostFocus(EventArgs e) { base.OnLostFocus(e); Invalidate(); }

        Rectangle CheckRect(int r, int c) { var rc = CellRect(r, c); return Rectangle.Inflate(rc, -1, -1); }

        // ---- editing -------------------------------------------------------------------------------

        public event RowColEventHandler StartEdit;
        public event ValidateEditEventHandler ValidateEdit;
        public event RowColEventHandler AfterEdit;
        public event RowColEventHandler CellChanged;
        public event KeyEditEventHandler KeyDownEdit;
        public event ListChangedEventHandler AfterDataRefresh;

        readonly TextBox textEditor = new EditTextBox { AutoSize = false };
        readonly ComboBox comboEditor = new EditComboBox();

        /// <summary>Editors keep Enter, Escape, Tab and the arrows for the grid instead of the form.</summary>
        sealed class EditTextBox : TextBox { protected override bool IsInputKey(Keys k) => IsEditKey(k) || base.IsInputKey(k); }
        sealed class EditComboBox : ComboBox { protected override bool IsInputKey(Keys k) => IsEditKey(k) || base.IsInputKey(k); }
        static bool IsEditKey(Keys k) { k &= Keys.KeyCode; return k == Keys.Enter || k == Keys.Escape || k == Keys.Tab || k == Keys.Up || k == Keys.Down; }
        bool editing, validating; int editRow, editCol; Control activeEditor;

        /// <summary>The editor in use (a TextBox, or a ComboBox for ComboList columns); the TextBox when not editing.</summary>
        [Browsable(false)] public Control Editor => activeEditor ?? textEditor;

        bool CanEdit(int r, int c) => AllowEditing && r >= Rows.Fixed && c >= Cols.Fixed && r < Rows.Count && c < Cols.Count
                                      && Cols[c].AllowEditing && Rows[r].AllowEditing && !Rows[r].IsNode;

        string ComboListOf(int c) => string.IsNullOrEmpty(Cols[c].ComboList) ? null : Cols[c].ComboList;

        public bool StartEditing() => StartEditing(row, col);

        public bool StartEditing(int r, int c)
        {
            if (editing && editRow == r && editCol == c) return true;
            if (editing) FinishEditing(false);
            if (editing || !CanEdit(r, c) || IsCheckCell(r, c)) return false;
            if (r != row || c != col) Select(r, c, true);
            var e = new RowColEventArgs(r, c);
            StartEdit?.Invoke(this, e);
            if (e.Cancel) return false;
            editing = true; editRow = r; editCol = c;
            string list = ComboListOf(c), text = Convert.ToString(CellValue(r, c), CultureInfo.CurrentCulture);
            if (list != null)
            {
                comboEditor.Items.Clear();
                // Only a leading "|" changes anything in this stub, making the list editable. A
                // ComboList of "..." becomes a single item of a drop-down list here, whereas the
                // real grid shows an ellipsis button for it and raises CellButtonClick.
                comboEditor.DropDownStyle = list.StartsWith("|") ? ComboBoxStyle.DropDown : ComboBoxStyle.DropDownList;
                comboEditor.Items.AddRange(list.Split('|').Where(s => s.Length > 0).ToArray());
                comboEditor.SelectedItem = comboEditor.Items.Contains(text) ? text : null;
                if (comboEditor.DropDownStyle == ComboBoxStyle.DropDown) comboEditor.Text = text;
                activeEditor = comboEditor;
            }
            else { textEditor.Text = text; activeEditor = textEditor; textEditor.SelectAll(); }
            var st = StyleFor(r, c, null);
            activeEditor.Font = st.Font ?? Font;
            PlaceEditor();
            activeEditor.Visible = true; activeEditor.Focus();
            if (activeEditor == comboEditor) comboEditor.DroppedDown = true;
            return true;
        }

        void PlaceEditor()
        {
            if (!editing) return;
            var rc = CellRect(editRow, editCol);
            if (rc.IsEmpty) { activeEditor.Location = new Point(-2000, -2000); return; }
            if (activeEditor == textEditor) rc.Inflate(-1, -1);
            activeEditor.Bounds = rc;
        }

        public bool FinishEditing() => FinishEditing(false);

        /// <summary>Ends editing: ValidateEdit may cancel (the editor stays); otherwise the editor's text is stored.</summary>
        public bool FinishEditing(bool cancel)
        {
            if (!editing) return true;
            if (validating && !cancel) return false;
            int r = editRow, c = editCol;
            if (!cancel)
            {
                var v = new ValidateEditEventArgs(r, c);
                validating = true;
                try { ValidateEdit?.Invoke(this, v); }
                finally { validating = false; }
                if (!editing) return true;             // the handler ended the edit itself
                if (v.Cancel) { activeEditor.Focus(); return false; }
                var t = Cols[c].DataType;
                if (t != null && t != typeof(string) && Coerce(activeEditor.Text, t) is string)
                { activeEditor.Focus(); return false; }   // text the column type cannot hold: keep editing
                try { SetData(r, c, activeEditor.Text); }
                catch (Exception ex) when (ex is ArgumentException || ex is FormatException || ex is InvalidCastException || ex is System.Data.DataException)
                { MessageBox.Show(ex.Message); activeEditor.Focus(); return false; }
            }
            editing = false;
            var ed = activeEditor; activeEditor = null;
            bool hadFocus = ed.ContainsFocus;
            ed.Visible = false;
            if (hadFocus) Focus();
            Invalidate();
            if (!cancel) AfterEdit?.Invoke(this, new RowColEventArgs(r, c));
            return true;
        }

        void EditorKeyDown(object sender, KeyEventArgs e)
        {
            int r = row, c = col;
            var ke = new KeyEditEventArgs(editRow, editCol, e.KeyData);
            KeyDownEdit?.Invoke(this, ke);
            if (ke.Handled) { e.Handled = true; return; }
            if (r != row || c != col) { e.Handled = true; return; }  // the handler moved the cursor itself
            switch (e.KeyCode)
            {
                case Keys.Escape: FinishEditing(true); e.Handled = true; break;
                case Keys.Enter:
                    e.Handled = e.SuppressKeyPress = true;
                    if (FinishEditing(false)) MoveByKeyAction();
                    break;
                case Keys.Up: case Keys.Down:
                    if (sender == comboEditor) break;
                    e.Handled = true;
                    if (FinishEditing(false)) Select(NextShown(row, e.KeyCode == Keys.Up ? -1 : 1, true), col, true);
                    break;
                case Keys.Tab:
                    e.Handled = true;
                    if (FinishEditing(false)) Select(row, NextShown(col, e.Shift ? -1 : 1, false), true);
                    break;
            }
        }

        void ToggleCheck(int r, int c)
        {
            if (!CanEdit(r, c)) return;
            var e = new RowColEventArgs(r, c);
            StartEdit?.Invoke(this, e);
            if (e.Cancel) return;
            var v = new ValidateEditEventArgs(r, c);
            ValidateEdit?.Invoke(this, v);
            if (v.Cancel) return;
            SetData(r, c, !(CellValue(r, c) is bool b && b));
            AfterEdit?.Invoke(this, new RowColEventArgs(r, c));
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && list is IBindingList bl) bl.ListChanged -= OnListChanged;
            base.Dispose(disposing);
        }
    }
}
