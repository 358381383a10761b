// Stand-in for ComponentOne C1FlexGrid (namespace C1.Win.C1FlexGrid): the enums, event arguments,
// styles, ranges, rows, columns and their collections that the grid control in FlexGrid.cs uses.
// Own code written from the callers in 001 and 002.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.C1FlexGrid.Util.BaseControls
{
    public enum BorderStyleEnum { None, FixedSingle, Fixed3D, Light3D, XpThemes }
}

namespace C1.Win.C1FlexGrid
{
    public enum SelectionModeEnum { Default, Cell, CellRange, Row, RowRange, Column, ColumnRange, ListBox }
    public enum TextAlignEnum
    {
        LeftTop, LeftCenter, LeftBottom, CenterTop, CenterCenter, CenterBottom,
        RightTop, RightCenter, RightBottom, GeneralTop, GeneralCenter, GeneralBottom
    }
    public enum ImageAlignEnum { LeftTop, LeftCenter, LeftBottom, CenterTop, CenterCenter, CenterBottom, RightTop, RightCenter, RightBottom, Scale, Stretch, Tile, Hide }
    public enum SubtotalPositionEnum { AboveData, BelowData }
    public enum AggregateEnum { None, Clear, Sum, Percent, Count, Average, Max, Min }
    [Flags] public enum ClearFlags { Content = 1, Style = 2, UserData = 4, All = 7 }
    public enum FocusRectEnum { None, Light, Heavy, Solid, Raised, Inset }
    public enum HighLightEnum { Never, Always, WithFocus }
    public enum KeyActionEnum { None, MoveDown, MoveAcross, MoveAcrossOut }
    public enum AllowSortingEnum { None, SingleColumn, MultiColumn, MoveOrder, Free }
    public enum AllowResizingEnum { None, Columns, Rows, Both, ColumnsUniform, RowsUniform, BothUniform }
    public enum AllowDraggingEnum { None, Columns, Rows, Both }
    public enum AllowMergingEnum { None, Free, RestrictRows, RestrictCols, RestrictAll, FixedOnly, Spill, Nodes, Custom }
    public enum AllowFiltering { Default, None, ByValue, ByCondition, Custom }
    public enum AutoSearchEnum { None, FromTop, FromCursor }
    public enum ShowButtonsEnum { WithFocus, Always, WhenEditing, Never }
    public enum BorderStyleEnum { None, Flat, Double, Raised, Inset, Groove, Fillet, Dotted }
    public enum VisualStyle { Custom, System, Office2007Blue, Office2007Silver, Office2007Black, Office2010Blue, Office2010Silver, Office2010Black }
    [Flags] public enum FileFlags { None = 0, IncludeFixedCells = 1, VisibleOnly = 2, AsDisplayed = 4, SaveMergedRanges = 8, OpenXml = 16, NoFreezing = 32 }

    public class RowColEventArgs : EventArgs
    {
        public RowColEventArgs(int row, int col) { Row = row; Col = col; }
        public int Row { get; }
        public int Col { get; }
        /// <summary>Set by a StartEdit or ValidateEdit handler to refuse the edit.</summary>
        public bool Cancel { get; set; }
    }

    public class ValidateEditEventArgs : RowColEventArgs
    {
        public ValidateEditEventArgs(int row, int col) : base(row, col) { }
    }

    public class KeyEditEventArgs : KeyEventArgs
    {
        public KeyEditEventArgs(int row, int col, Keys keyData) : base(keyData) { Row = row; Col = col; }
        public int Row { get; }
        public int Col { get; }
    }

    public class RangeEventArgs : EventArgs
    {
        public RangeEventArgs(CellRange oldRange, CellRange newRange) { OldRange = oldRange; NewRange = newRange; }
        public CellRange OldRange { get; }
        public CellRange NewRange { get; }
    }

    public class SortColEventArgs : EventArgs
    {
        public SortColEventArgs(int col, bool descending) { Col = col; Order = descending ? SortOrder.Descending : SortOrder.Ascending; }
        public int Col { get; }
        public SortOrder Order { get; }
    }

    /// <summary>Raised before a cell is painted; a handler may give it another <see cref="Style"/>.</summary>
    public class OwnerDrawCellEventArgs : EventArgs
    {
        /// <summary>
        /// Carries only the cell position and a replaceable style in this stub, whereas the
        /// ComponentOne event also gives the handler the Graphics, the cell bounds, the text and
        /// the image, so that it can paint the cell itself.
        /// </summary>
        internal OwnerDrawCellEventArgs(int row, int col) { Row = row; Col = col; }
        public int Row { get; }
        public int Col { get; }
        public CellStyle Style { get; set; }
    }

    public delegate void RowColEventHandler(object sender, RowColEventArgs e);
    public delegate void ValidateEditEventHandler(object sender, ValidateEditEventArgs e);
    public delegate void KeyEditEventHandler(object sender, KeyEditEventArgs e);
    public delegate void RangeEventHandler(object sender, RangeEventArgs e);
    public delegate void SortColEventHandler(object sender, SortColEventArgs e);
    public delegate void OwnerDrawCellEventHandler(object sender, OwnerDrawCellEventArgs e);

    /// <summary>Cell border of a style: the grid draws the right and bottom edges of each cell.</summary>
    public class CellBorder
    {
        internal BorderStyleEnum? style; internal int? width; internal Color? color;
        internal readonly CellStyle owner;
        internal CellBorder(CellStyle owner) { this.owner = owner; }
        public BorderStyleEnum Style { get => style ?? BorderStyleEnum.Flat; set { style = value; owner.Changed(); } }
        public int Width { get => width ?? 1; set { width = value; owner.Changed(); } }
        public Color Color { get => color ?? Color.Silver; set { color = value; owner.Changed(); } }
    }

    /// <summary>A named set of cell attributes. Unset attributes fall back to the next style in the cell's chain.</summary>
    public class CellStyle
    {
        internal Color? back, fore; internal Font font; internal TextAlignEnum? align; internal string format;
        internal bool? wordWrap; internal C1FlexGrid grid;
        internal CellStyle(string name, C1FlexGrid grid) { Name = name; this.grid = grid; Border = new CellBorder(this); }
        public string Name { get; }
        public Color BackColor { get => back ?? Color.Empty; set { back = value; Changed(); } }
        public Color ForeColor { get => fore ?? Color.Empty; set { fore = value; Changed(); } }
        public Font Font { get => font; set { font = value; Changed(); } }
        public TextAlignEnum TextAlign { get => align ?? TextAlignEnum.GeneralCenter; set { align = value; Changed(); } }
        public string Format { get => format; set { format = value; Changed(); } }
        public bool WordWrap { get => wordWrap ?? false; set { wordWrap = value; Changed(); } }
        public CellBorder Border { get; }
        internal void Changed() { grid?.Invalidate(); }

        /// <summary>Copies the attributes set in <paramref name="s"/> over this style.</summary>
        internal void MergeWith(CellStyle s)
        {
            if (s == null) return;
            back = s.back ?? back; fore = s.fore ?? fore; font = s.font ?? font; align = s.align ?? align;
            format = s.format ?? format; wordWrap = s.wordWrap ?? wordWrap;
            Border.style = s.Border.style ?? Border.style; Border.width = s.Border.width ?? Border.width;
            Border.color = s.Border.color ?? Border.color;
            Changed();
        }

        internal static CellStyle Resolve(params CellStyle[] chain)
        {
            var r = new CellStyle("", null);
            for (int i = chain.Length - 1; i >= 0; i--) if (chain[i] != null) r.MergeWith(chain[i]);
            return r;
        }
    }

    public class CellStyleCollection
    {
        readonly Dictionary<string, CellStyle> map = new Dictionary<string, CellStyle>(StringComparer.OrdinalIgnoreCase);
        readonly C1FlexGrid grid;
        internal CellStyleCollection(C1FlexGrid grid)
        {
            this.grid = grid;
            Normal = Add("Normal"); Normal.BackColor = Color.White; Normal.ForeColor = Color.Black;
            Normal.Border.Color = Color.FromArgb(208, 215, 229);
            Fixed = Add("Fixed"); Fixed.BackColor = Color.FromArgb(228, 236, 247); Fixed.ForeColor = Color.Black;
            Fixed.Border.Color = Color.FromArgb(158, 182, 206); Fixed.TextAlign = TextAlignEnum.CenterCenter;
            Highlight = Add("Highlight"); Highlight.BackColor = SystemColors.Highlight; Highlight.ForeColor = SystemColors.HighlightText;
            Focus = Add("Focus");
            Alternate = Add("Alternate");
            Subtotal0 = Add("Subtotal0"); Subtotal0.BackColor = Color.FromArgb(255, 248, 220); Subtotal0.Font = null;
            Add("Editor"); Add("Search"); Add("Frozen"); Add("NewRow"); Add("EmptyArea");
        }
        public CellStyle Normal { get; }
        public CellStyle Fixed { get; }
        public CellStyle Highlight { get; }
        public CellStyle Focus { get; }
        public CellStyle Alternate { get; }
        internal CellStyle Subtotal0 { get; }
        /// <summary>The style of that name, or Nothing when there is none.</summary>
        public CellStyle this[string name] => name != null && map.TryGetValue(name, out var s) ? s : null;
        public CellStyle Add(string name)
        {
            if (map.TryGetValue(name, out var s)) return s;
            s = new CellStyle(name, grid); map[name] = s; return s;
        }
    }

    /// <summary>A block of cells (r1,c1)-(r2,c2) of one grid.</summary>
    public struct CellRange
    {
        internal C1FlexGrid grid;
        public int r1, c1, r2, c2;
        internal CellRange(C1FlexGrid g, int r1, int c1, int r2, int c2) { grid = g; this.r1 = r1; this.c1 = c1; this.r2 = r2; this.c2 = c2; }
        public int TopRow => Math.Min(r1, r2);
        internal int BottomRow => Math.Max(r1, r2);
        internal int LeftCol => Math.Min(c1, c2);
        internal int RightCol => Math.Max(c1, c2);
        public bool IsValid => grid != null && r1 >= 0 && c1 >= 0 && r2 >= 0 && c2 >= 0 && BottomRow < grid.Rows.Count && RightCol < grid.Cols.Count;
        internal bool IsSingleCell => r1 == r2 && c1 == c2;
        internal bool Contains(int row, int col) => row >= TopRow && row <= BottomRow && col >= LeftCol && col <= RightCol;
        /// <summary>The style of the top-left cell (Nothing when it has none of its own).</summary>
        public CellStyle Style
        {
            get => IsValid ? grid.Rows[TopRow].GetCellStyle(grid.Cols[LeftCol], false) : null;
            set { for (int r = TopRow; r <= BottomRow; r++) for (int c = LeftCol; c <= RightCol; c++) grid.SetCellStyle(r, c, value); }
        }
        /// <summary>A style of the range's own, created on first use and shared by all its cells.</summary>
        public CellStyle StyleNew
        {
            get
            {
                var s = Style;
                if (s == null || s.Name != "") { var n = new CellStyle("", grid); n.MergeWith(s); Style = n; s = n; }
                return s;
            }
        }
    }

    /// <summary>What rows and columns share: visibility, editing, merging, style and alignment.</summary>
    public abstract class RowCol
    {
        internal C1FlexGrid grid; internal CellStyle style; bool visible = true;
        public int Index { get; internal set; } = -1;
        public bool Visible { get => visible; set { if (visible != value) { visible = value; grid?.LayoutChanged(); } } }
        /// <summary>Visible and not hidden by a value filter.</summary>
        public bool IsVisible => Visible && !(this is Row r && r.filteredOut);
        public bool AllowEditing { get; set; } = true;
        public bool AllowMerging { get; set; }
        public CellStyle Style { get => style; set { style = value; grid?.Invalidate(); } }
        public CellStyle StyleNew { get { if (style == null || style.Name != "") { var n = new CellStyle("", grid); n.MergeWith(style); style = n; } return style; } }
        public TextAlignEnum TextAlign { get => style?.align ?? TextAlignEnum.GeneralCenter; set => StyleNew.TextAlign = value; }
    }

    public class Column : RowCol
    {
        internal string field; internal TextAlignEnum? alignFixed; internal string caption; int width = -1; Type dataType;
        internal readonly ColumnFilter filter;
        internal Column(C1FlexGrid g) { grid = g; filter = new ColumnFilter(this); }
        public string Name { get; set; }
        public string Caption { get => caption ?? ""; set { caption = value; grid?.Invalidate(); } }
        public int Width { get => width; set { width = value; grid?.LayoutChanged(); } }
        public string Format { get; set; }
        public string ComboList { get; set; }
        public Type DataType { get => dataType; set { dataType = value; grid?.Invalidate(); } }
        public TextAlignEnum TextAlignFixed { get => alignFixed ?? TextAlignEnum.CenterCenter; set { alignFixed = value; grid?.Invalidate(); } }
        public ImageAlignEnum ImageAlign { get; set; }
        public bool AllowSorting { get; set; } = true;
        public AllowFiltering AllowFiltering { get; set; }
        public ColumnFilter Filter => filter;
        /// <summary>The value of this column in a row.</summary>
        public object this[int row] { get => grid[row, Index]; set => grid[row, Index] = value; }
        public void Move(int index) => grid.Cols.Move(Index, index);
        public override string ToString() => Name;
    }

    /// <summary>The value filter of a column: the set of display texts it lets through (Nothing: all).</summary>
    public class ColumnFilter
    {
        readonly Column col;
        internal HashSet<string> shown;
        internal ColumnFilter(Column c) { col = c; }
        public bool IsActive => shown != null;
        public void Reset() { shown = null; }
    }

    public class Row : RowCol
    {
        internal object data; internal Dictionary<Column, object> values; internal bool filteredOut;
        internal int nodeLevel; internal string nodeKey; internal bool nodeAbove; internal Dictionary<Column, CellStyle> cellStyles;
        int height = -1;
        internal Row(C1FlexGrid g) { grid = g; }
        public int Height { get => height; set { height = value; grid?.LayoutChanged(); } }
        public bool IsNode { get; internal set; }
        internal bool selected;

        internal CellStyle GetCellStyle(Column c, bool create)
        {
            if (cellStyles != null && cellStyles.TryGetValue(c, out var s)) return s;
            if (!create) return null;
            s = new CellStyle("", grid);
            (cellStyles ?? (cellStyles = new Dictionary<Column, CellStyle>()))[c] = s;
            return s;
        }
    }

    public abstract class RowColCollection<T> : IEnumerable where T : RowCol
    {
        internal readonly List<T> list = new List<T>();
        internal readonly C1FlexGrid grid;
        int fixedCount, frozen;
        internal RowColCollection(C1FlexGrid g) { grid = g; }
        internal abstract T Create();
        internal void Renumber() { for (int i = 0; i < list.Count; i++) list[i].Index = i; grid.LayoutChanged(); }
        public int Count
        {
            get => list.Count;
            set
            {
                while (list.Count < value) list.Add(Create());
                if (list.Count > value) list.RemoveRange(value, list.Count - value);
                Renumber();
            }
        }
        public virtual int Fixed { get => Math.Min(fixedCount, list.Count); set { fixedCount = Math.Max(0, value); if (list.Count < fixedCount) Count = fixedCount; Renumber(); } }
        public int Frozen { get => frozen; set { frozen = Math.Max(0, value); grid.LayoutChanged(); } }
        public int DefaultSize { get; set; } = -1;
        public int MinSize { get; set; }
        public T Add() { var x = Create(); list.Add(x); Renumber(); return x; }
        public void Remove(int index) { list.RemoveAt(index); Renumber(); }
        public void Remove(T item) { list.Remove(item); Renumber(); }
        public void RemoveRange(int index, int count) { list.RemoveRange(index, Math.Min(count, list.Count - index)); Renumber(); }
        public void Move(int from, int to) { var x = list[from]; list.RemoveAt(from); list.Insert(Math.Min(to, list.Count), x); Renumber(); }
        public IEnumerator GetEnumerator() => list.GetEnumerator();
    }

    public class RowCollection : RowColCollection<Row>
    {
        internal RowCollection(C1FlexGrid g) : base(g) { }
        internal override Row Create() => new Row(grid);
        public Row this[int index] => list[index];
        /// <summary>In a bound grid the data rows stay when the number of fixed rows changes.</summary>
        public override int Fixed
        {
            get => base.Fixed;
            set
            {
                if (grid.IsBound)
                {
                    int old = base.Fixed;
                    for (; old < value; old++) list.Insert(old, Create());
                    for (; old > value; old--) list.RemoveAt(old - 1);
                }
                base.Fixed = value;
            }
        }
    }

    public class ColumnCollection : RowColCollection<Column>
    {
        internal ColumnCollection(C1FlexGrid g) : base(g) { }
        internal override Column Create() => new Column(grid);
        public Column this[int index] => list[index];
        /// <summary>The column of that name, or Nothing.</summary>
        public Column this[string name] => IndexOf(name) is int i && i >= 0 ? list[i] : null;
        internal int IndexOf(string name)
        {
            for (int i = 0; i < list.Count; i++) if (string.Equals(list[i].Name, name, StringComparison.OrdinalIgnoreCase)) return i;
            return -1;
        }
        public bool Contains(string name) => IndexOf(name) >= 0;
    }
}
