// Stands in for ComponentOne C1Excel (C1.C1Excel): C1XLBook and its sheets, cells and styles over real .xls/.xlsx
// workbooks read and written by NPOI. Own code written from 002's SupportFlexGrid.SaveExcelWithCellBorders.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;
using NPOI.XSSF.UserModel;

namespace C1.C1Excel
{
    public enum XLLineStyleEnum { None = 0, Thin = 1 }

    public class C1XLBook
    {
        private readonly Dictionary<string, ICellStyle> styles = new Dictionary<string, ICellStyle>();

        /// <summary>A new book holds one empty sheet.</summary>
        public C1XLBook()
        {
            Open(new XSSFWorkbook());
            Workbook.CreateSheet("Sheet1");
        }

        internal IWorkbook Workbook { get; private set; }

        public XLSheetCollection Sheets { get; private set; }

        /// <summary>Reads an .xls or .xlsx file (the format is taken from the content).</summary>
        public void Load(string fileName)
        {
            Open(WorkbookFactory.Create(new MemoryStream(File.ReadAllBytes(fileName))));
        }

        /// <summary>Writes the book in the format it was read in (a new book: .xlsx).</summary>
        public void Save(string fileName)
        {
            var xls = string.Equals(Path.GetExtension(fileName), ".xls", StringComparison.OrdinalIgnoreCase);
            if (xls != (Workbook is HSSFWorkbook)) throw new NotSupportedException("The file name's extension does not match the book's format: " + fileName);
            using (var stream = new MemoryStream())
            {
                Workbook.Write(stream, false);
                File.WriteAllBytes(fileName, stream.ToArray());
            }
        }

        private void Open(IWorkbook workbook)
        {
            Workbook = workbook;
            Sheets = new XLSheetCollection(this);
            styles.Clear();
        }

        /// <summary>The workbook style for an XLStyle; equal XLStyles share one, so a style per cell stays within the format's limit.</summary>
        internal ICellStyle Resolve(XLStyle style)
        {
            var key = $"{style.Source?.Index ?? -1}|{style.BorderStyle}|{style.BorderColor?.ToArgb()}";
            if (styles.TryGetValue(key, out var cellStyle)) return cellStyle;
            cellStyle = Workbook.CreateCellStyle();
            if (style.Source != null) cellStyle.CloneStyleFrom(style.Source);
            if (style.BorderStyle.HasValue)
            {
                var line = style.BorderStyle == XLLineStyleEnum.Thin ? NPOI.SS.UserModel.BorderStyle.Thin : NPOI.SS.UserModel.BorderStyle.None;
                cellStyle.BorderTop = cellStyle.BorderBottom = cellStyle.BorderLeft = cellStyle.BorderRight = line;
            }
            if (style.BorderColor.HasValue) SetBorderColor(cellStyle, style.BorderColor.Value);
            return styles[key] = cellStyle;
        }

        private void SetBorderColor(ICellStyle cellStyle, Color color)
        {
            if (cellStyle is XSSFCellStyle x)
            {
                var c = new XSSFColor(new[] { color.R, color.G, color.B });
                x.SetTopBorderColor(c);
                x.SetBottomBorderColor(c);
                x.SetLeftBorderColor(c);
                x.SetRightBorderColor(c);
                return;
            }
            var palette = ((HSSFWorkbook)Workbook).GetCustomPalette();
            var index = (palette.FindColor(color.R, color.G, color.B) ?? palette.FindSimilarColor(color.R, color.G, color.B)).Indexed;
            cellStyle.TopBorderColor = cellStyle.BottomBorderColor = cellStyle.LeftBorderColor = cellStyle.RightBorderColor = index;
        }
    }

    public class XLSheetCollection
    {
        private readonly C1XLBook book;

        internal XLSheetCollection(C1XLBook book) { this.book = book; }

        public int Count => book.Workbook.NumberOfSheets;

        public XLSheet this[int index] => new XLSheet(book, book.Workbook.GetSheetAt(index));
    }

    public class XLSheet
    {
        private readonly C1XLBook book;
        private readonly ISheet sheet;

        internal XLSheet(C1XLBook book, ISheet sheet)
        {
            this.book = book;
            this.sheet = sheet;
        }

        public bool ShowGridLines
        {
            get => sheet.DisplayGridlines;
            set => sheet.DisplayGridlines = value;
        }

        /// <summary>The cell at row, col (0-based), created when missing.</summary>
        public XLCell this[int row, int col]
        {
            get
            {
                var r = sheet.GetRow(row) ?? sheet.CreateRow(row);
                return new XLCell(book, r.GetCell(col) ?? r.CreateCell(col));
            }
        }
    }

    public class XLCell
    {
        private readonly C1XLBook book;
        private readonly ICell cell;

        internal XLCell(C1XLBook book, ICell cell)
        {
            this.book = book;
            this.cell = cell;
        }

        /// <summary>Text, number (Double), Boolean or Nothing for a blank cell.</summary>
        public object Value
        {
            get
            {
                var type = cell.CellType == CellType.Formula ? cell.CachedFormulaResultType : cell.CellType;
                switch (type)
                {
                    case CellType.Numeric: return cell.NumericCellValue;
                    case CellType.String: return cell.StringCellValue;
                    case CellType.Boolean: return cell.BooleanCellValue;
                    default: return null;
                }
            }
            set
            {
                switch (value)
                {
                    case null:
                    case DBNull _: cell.SetBlank(); break;
                    case bool b: cell.SetCellValue(b); break;
                    case DateTime d: cell.SetCellValue(d); break;
                    case string s: cell.SetCellValue(s); break;
                    case IConvertible n when !(n is char): cell.SetCellValue(Convert.ToDouble(n)); break;
                    default: cell.SetCellValue(value.ToString()); break;
                }
            }
        }

        /// <summary>Nothing while the cell has the book's default style.</summary>
        public XLStyle Style
        {
            get => cell.CellStyle == null || cell.CellStyle.Index == 0 ? null : new XLStyle(book, cell.CellStyle);
            set => cell.CellStyle = value == null ? book.Workbook.GetCellStyleAt(0) : book.Resolve(value);
        }
    }

    /// <summary>A cell format: an existing workbook style (or none) plus the border changes made to it.</summary>
    public class XLStyle
    {
        private readonly C1XLBook book;

        public XLStyle(C1XLBook book) : this(book, null) { }

        internal XLStyle(C1XLBook book, ICellStyle source)
        {
            this.book = book;
            Source = source;
        }

        internal ICellStyle Source { get; }
        internal XLLineStyleEnum? BorderStyle { get; private set; }
        internal Color? BorderColor { get; private set; }

        public XLStyle Clone() => new XLStyle(book, Source) { BorderStyle = BorderStyle, BorderColor = BorderColor };

        public void SetBorderStyle(XLLineStyleEnum style) { BorderStyle = style; }

        public void SetBorderColor(Color color) { BorderColor = color; }
    }
}
