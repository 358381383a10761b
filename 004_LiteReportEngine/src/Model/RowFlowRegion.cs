/*
 * Models one flowing table region: its placement in mm, header and row heights, per-page row
 * limits, subtotal and grand-total footer rows, borders, and the ordered column list. Height and
 * the row counts are kept in step both ways: SyncHeightFromMaxRowCount builds Height from slots
 * plus footer rows, and SyncMaxRowCountFromHeight rounds Height back to a count and then rebuilds
 * Height. Column edits change the shared list, then re-chain X positions and either spread Width
 * evenly or recompute it from the column sum. The table-wide font properties read column 0 and
 * write to every column.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Text.Json.Serialization;
using LiteReport.Engine.Serialization;

namespace LiteReport.Engine.Model
{
    /// <summary>
    /// 행 배열(표) 한 덩어리. 행 높이만큼 한 줄, 넘으면 다음 페이지.
    /// </summary>
    public sealed class RowFlowRegion
    {
        /// <summary>
        /// Backing field for CornerRadius; in this class it is only written through that property's
        /// setter.
        /// </summary>
        double _cornerRadius;
        /// <summary>
        /// Columns hands out this same list object, so edits made straight through it skip the X
        /// relayout and Width sync done by the column methods.
        /// </summary>
        private IList<RowFlowColumn> _columns = new List<RowFlowColumn>();

        public RowFlowRegion()
        {
        }

        /// <summary>
        /// New GUID per region in "N" format; hidden from the property grid.
        /// </summary>
        [Browsable(false)]
        public string Id { get; set; } = Guid.NewGuid().ToString("N");

        [Category("식별")]
        [DisplayName("Name")]
        [Description("객체 목록에 보이는 이름입니다. 같은 템플릿 안에서 중복할 수 없습니다.")]
        public string Name { get; set; } = string.Empty;

        [Category("동작")]
        [DisplayName("Visible")]
        [Description("체크를 끄면 미리보기·인쇄에서 이 표를 그리지 않습니다. 디자이너 편집 화면에는 계속 보입니다.")]
        [DefaultValue(true)]
        public bool Visible { get; set; } = true;

        [Category("동작")]
        [DisplayName("PageScope")]
        [Description("All=모든 페이지, FirstPageOnly=1페이지만, Continuation=2페이지부터. FirstPageOnly 공간은 이어찍기 시 Y로 회수됩니다.")]
        [DefaultValue(ElementPageScope.All)]
        public ElementPageScope PageScope { get; set; }

        [Category("데이터")]
        [DisplayName("TableKey")]
        [Description("ReportData.Tables에 넣은 표 키입니다. 예: Items")]
        public string TableKey { get; set; } = string.Empty;

        [Category("배치")]
        [DisplayName("X")]
        [Description("표 왼쪽 위치(mm). 스탬프(칸) 기준 상대 좌표입니다.")]
        public double X { get; set; }

        [Category("배치")]
        [DisplayName("Y")]
        [Description("표 위쪽 위치(mm). 스탬프(칸) 기준 상대 좌표입니다.")]
        public double Y { get; set; }

        [Category("배치")]
        [DisplayName("Width")]
        [Description("표 전체 너비(mm). 열 Width 합계와 동기화됩니다.")]
        public double Width { get; set; }

        /// <summary>
        /// SyncHeightFromMaxRowCount sets this to header + (data slots + page-subtotal row) ×
        /// RowHeight; body height is read as Height minus the resolved header.
        /// </summary>
        [Category("배치")]
        [DisplayName("Height")]
        [Description("표 전체 높이(mm). 헤더 높이 + (행 수 × 행 높이)입니다.")]
        public double Height { get; set; }

        [Category("행")]
        [DisplayName("RowHeight")]
        [Description("데이터 한 행의 높이(mm). 고정 행 높이입니다.")]
        public double RowHeight { get; set; } = 6;

        [Category("행")]
        [DisplayName("FirstPageRowCount")]
        [Description("1페이지에 그릴 최대 데이터 행 수입니다. 제목이 있어 표가 짧을 때 씁니다. 0이면 MaxRowCount와 동일하게 취급합니다.")]
        [DefaultValue(0)]
        public int FirstPageRowCount { get; set; }

        [Category("행")]
        [DisplayName("MaxRowCount")]
        [Description("2페이지부터(이어찍기) 최대 데이터 행 수입니다. FirstPageRowCount가 0이면 모든 페이지에 이 값을 씁니다. 디자인 높이는 FirstPageRowCount 우선.")]
        public int MaxRowCount { get; set; }

        [Category("행")]
        [DisplayName("MaxRowDrawContinue")]
        [Description("데이터가 부족해도 해당 페이지 슬롯 수까지 빈 줄 선을 그려 표 칸을 유지합니다.")]
        public bool MaxRowDrawContinue { get; set; } = true;

        [Category("집계")]
        [DisplayName("ShowPageSubtotal")]
        [Description("체크하고 열 Aggregate(또는 FooterFormula)가 있으면 매 페이지 표 하단에 소계 행을 넣습니다.")]
        [DefaultValue(false)]
        public bool ShowPageSubtotal { get; set; }

        [Category("집계")]
        [DisplayName("ShowGrandTotal")]
        [Description("체크하고 열 Aggregate(또는 FooterFormula)가 있으면 표가 끝나는 마지막 페이지에만 합계 행을 넣습니다.")]
        [DefaultValue(false)]
        public bool ShowGrandTotal { get; set; }

        [Category("집계")]
        [DisplayName("SubtotalLabel")]
        [Description("페이지 소계 행에서 Aggregate=None인 첫 열에 넣을 글자입니다.")]
        [DefaultValue("소계")]
        public string SubtotalLabel { get; set; } = "소계";

        [Category("집계")]
        [DisplayName("GrandTotalLabel")]
        [Description("전체 합계 행에서 Aggregate=None인 첫 열에 넣을 글자입니다.")]
        [DefaultValue("합계")]
        public string GrandTotalLabel { get; set; } = "합계";

        [Category("집계")]
        [DisplayName("SubtotalBackColor")]
        [Description("페이지 소계 행 배경색입니다. 비우면 투명합니다.")]
        public ReportColor? SubtotalBackColor { get; set; }

        [Category("집계")]
        [DisplayName("GrandTotalBackColor")]
        [Description("마지막 페이지 합계 행 배경색입니다. 비우면 투명합니다.")]
        public ReportColor? GrandTotalBackColor { get; set; }

        /// <summary>
        /// When false, ResolveHeaderHeight returns 0 whatever HeaderHeight is, so body rows start
        /// at the table top.
        /// </summary>
        [Category("열 머리글")]
        [DisplayName("Enabled")]
        [Description("열 헤더 행을 표시할지 여부입니다. 켜면 각 열의 머리글 Text가 표 상단에 그려집니다.")]
        public bool ColumnHeader { get; set; } = true;

        [Category("열 머리글")]
        [DisplayName("Height")]
        [Description("헤더 행 높이(mm). 열 머리글이 꺼져 있으면 무시됩니다.")]
        public double HeaderHeight { get; set; } = 7;

        [Category("채우기")]
        [DisplayName("HeaderBackColor")]
        [Description("헤더 행 배경색입니다.")]
        public ReportColor? HeaderBackColor { get; set; } = new ReportColor(240, 240, 240, 255);

        [Category("테두리")]
        [DisplayName("DrawOuterBorder")]
        [Description("표 바깥 테두리 사각형을 그릴지 여부입니다.")]
        public bool DrawOuterBorder { get; set; } = true;

        [Category("테두리")]
        [DisplayName("BorderColor")]
        [Description("표 바깥 테두리 색입니다.")]
        public ReportColor BorderColor { get; set; } = new ReportColor(160, 160, 160, 255);

        [Category("테두리")]
        [DisplayName("BorderWidth")]
        [Description("표 바깥 테두리 굵기(mm). 0이면 그리지 않습니다.")]
        public double BorderWidth { get; set; } = 0.2;

        [Category("테두리")]
        [DisplayName("DrawRowLines")]
        [Description("데이터 행 사이 가로 구분선을 그릴지 여부입니다.")]
        public bool DrawRowLines { get; set; } = true;

        [Category("테두리")]
        [DisplayName("DrawColumnLines")]
        [Description("열 사이 세로 구분선을 그릴지 여부입니다.")]
        public bool DrawColumnLines { get; set; } = true;

        [Category("테두리")]
        [DisplayName("GridColor")]
        [Description("가로·세로 구분선(격자) 색입니다.")]
        public ReportColor GridColor { get; set; } = new ReportColor(200, 200, 200, 255);

        [Category("테두리")]
        [DisplayName("GridWidth")]
        [Description("구분선 굵기(mm). 0이면 구분선을 그리지 않습니다.")]
        public double GridWidth { get; set; } = 0.1;

        /// <summary>
        /// The setter stores whatever CornerRadiusLimits.Clamp returns, so reading back can give a
        /// different value than the one assigned.
        /// </summary>
        [Category("테두리")]
        [DisplayName("CornerRadius")]
        [Description("모서리 둥글기 반경(mm). 하한 0mm(직각) ~ 상한 10mm. 범위 밖은 캡(0 또는 10)에 맞춥니다. 표는 헤더·격자·셀이 둥근 영역으로 잘립니다. 보통 2~6mm를 권장합니다.")]
        public double CornerRadius
        {
            get => _cornerRadius;
            set => _cornerRadius = CornerRadiusLimits.Clamp(value);
        }

        /// <summary>
        /// JsonIgnore keeps these table-wide font properties out of JSON; the per-column values
        /// hold the data, and these only read column 0 and write to all columns.
        /// </summary>
        [Category("글꼴(모든 열)")]
        [DisplayName("FontFamily")]
        [Description("표의 모든 열 글꼴을 한꺼번에 바꿉니다. 개별 열은 열을 선택한 뒤 글꼴에서 수정합니다.")]
        [JsonIgnore]
        public string FontFamily
        {
            get
            {
                EnsureColumns();
                // Reports the first column's font only, so columns that differ are not shown; an
                // empty list or a blank name yields "Malgun Gothic".
                if (_columns.Count > 0 && !string.IsNullOrWhiteSpace(_columns[0].FontFamily))
                {
                    return _columns[0].FontFamily;
                }
                return "Malgun Gothic";
            }
            set
            {
                EnsureColumns();
                // Blank input falls back to "Malgun Gothic", and other input is trimmed. With no
                // columns nothing is written, so the getter keeps returning the fallback.
                var font = string.IsNullOrWhiteSpace(value) ? "Malgun Gothic" : value.Trim();
                foreach (var column in _columns)
                {
                    column.FontFamily = font;
                }
            }
        }

        /// <summary>
        /// Same pattern as FontFamily: reads column 0, falls back to 9 pt for an empty list or a
        /// non-positive size, and the setter turns non-positive input into 9 before writing it to
        /// all columns.
        /// </summary>
        [Category("글꼴(모든 열)")]
        [DisplayName("FontSizePt")]
        [Description("표의 모든 열 글자 크기(pt)를 한꺼번에 바꿉니다.")]
        [JsonIgnore]
        public double FontSizePt
        {
            get
            {
                EnsureColumns();
                if (_columns.Count > 0 && _columns[0].FontSizePt > 0)
                {
                    return _columns[0].FontSizePt;
                }
                return 9d;
            }
            set
            {
                EnsureColumns();
                var size = value > 0 ? value : 9d;
                foreach (var column in _columns)
                {
                    column.FontSizePt = size;
                }
            }
        }

        /// <summary>
        /// Same pattern as FontSizePt, with 6 pt as the fallback both when reading and when
        /// writing.
        /// </summary>
        [Category("글꼴(모든 열)")]
        [DisplayName("MinFontSizePt")]
        [Description("표의 모든 열 Fit 축소 하한(pt)을 한꺼번에 바꿉니다. 기본 권장 6.")]
        [JsonIgnore]
        public double MinFontSizePt
        {
            get
            {
                EnsureColumns();
                if (_columns.Count > 0 && _columns[0].MinFontSizePt > 0)
                {
                    return _columns[0].MinFontSizePt;
                }
                return 6d;
            }
            set
            {
                EnsureColumns();
                var size = value > 0 ? value : 6d;
                foreach (var column in _columns)
                {
                    column.MinFontSizePt = size;
                }
            }
        }

        [Category("글꼴(모든 열)")]
        [DisplayName("Overflow")]
        [Description("표의 모든 열 Overflow(Fit/Clip/Ellipsis/Wrap)를 한꺼번에 바꿉니다.")]
        [JsonIgnore]
        public TextOverflowMode Overflow
        {
            get
            {
                EnsureColumns();
                // Fit when there are no columns; otherwise the first column's mode.
                return _columns.Count > 0 ? _columns[0].Overflow : TextOverflowMode.Fit;
            }
            set
            {
                EnsureColumns();
                foreach (var column in _columns)
                {
                    column.Overflow = value;
                }
            }
        }

        [Category("글꼴(모든 열)")]
        [DisplayName("Bold")]
        [Description("표의 모든 열 굵게를 한꺼번에 바꿉니다.")]
        [JsonIgnore]
        public bool Bold
        {
            get
            {
                EnsureColumns();
                // False when there are no columns; otherwise the first column's flag.
                return _columns.Count > 0 && _columns[0].Bold;
            }
            set
            {
                EnsureColumns();
                foreach (var column in _columns)
                {
                    column.Bold = value;
                }
            }
        }

        [Category("글꼴(모든 열)")]
        [DisplayName("Italic")]
        [Description("표의 모든 열 기울임을 한꺼번에 바꿉니다.")]
        [JsonIgnore]
        public bool Italic
        {
            get
            {
                EnsureColumns();
                return _columns.Count > 0 && _columns[0].Italic;
            }
            set
            {
                EnsureColumns();
                foreach (var column in _columns)
                {
                    column.Italic = value;
                }
            }
        }

        [Browsable(false)]
        public IList<RowFlowColumn> Columns
        {
            get
            {
                // Replaces a null backing field lazily so callers always get a list.
                return _columns ?? (_columns = new List<RowFlowColumn>());
            }

            set
            {
                // Assigning null stores a new empty list instead, so the field stays non-null.
                _columns = value ?? new List<RowFlowColumn>();
            }
        }

        /// <summary>
        /// Members that touch columns call this first so they can index _columns without their own
        /// null checks.
        /// </summary>
        public void EnsureColumns()
        {
            if (_columns == null)
            {
                _columns = new List<RowFlowColumn>();
            }
        }

        public double ResolveHeaderHeight()
        {
            // Example: ColumnHeader on with HeaderHeight 7 gives 7; header off or HeaderHeight ≤ 0
            // gives 0.
            return ColumnHeader && HeaderHeight > 0 ? HeaderHeight : 0d;
        }

        public double ResolveBodyTop()
        {
            // Body rows sit directly under the header, so the body top equals the resolved header
            // height.
            return ResolveHeaderHeight();
        }

        public double ResolveBodyHeight()
        {
            // Clamped to 0 when Height is smaller than the header, so slot arithmetic never sees a
            // negative body. Example: Height 37, header 7 gives 30.
            var body = Height - ResolveHeaderHeight();
            return body > 0 ? body : 0d;
        }

        /// <summary>
        /// 디자인 높이에 그리는 데이터 행 슬롯 수(소계·합계 미포함). FirstPageRowCount 우선.
        /// </summary>
        public int ResolveDesignSlotCount()
        {
            // Returns 0 when neither count is positive; SyncHeightFromMaxRowCount then leaves
            // Height as it is.
            if (FirstPageRowCount > 0)
            {
                return FirstPageRowCount;
            }
            if (MaxRowCount > 0)
            {
                return MaxRowCount;
            }
            return 0;
        }

        /// <summary>
        /// True as soon as one column has a non-None Aggregate or a non-blank FooterFormula.
        /// Without one, every footer count below is 0, even if ShowPageSubtotal or ShowGrandTotal
        /// is set.
        /// </summary>
        public bool HasAnyColumnAggregate()
        {
            EnsureColumns();
            foreach (var column in Columns)
            {
                if (column.Aggregate != ColumnAggregateKind.None)
                {
                    return true;
                }

                if (!string.IsNullOrWhiteSpace(column.FooterFormula))
                {
                    return true;
                }
            }

            return false;
        }

        /// <summary>
        /// 페이지 하단에 예약할 소계·합계 행 수(Show* 체크 시).
        /// </summary>
        public int ResolveFooterSlotCount()
        {
            // Passes isLastPage = false, so only the page-subtotal row is counted, and the
            // grand-total row is left out of the design height and the height-based slot math.
            return ResolveFooterSlotCount(false);
        }

        /// <summary>
        /// Example: both Show flags on and one Sum column give 1 on ordinary pages and 2 on the
        /// last page.
        /// </summary>
        public int ResolveFooterSlotCount(bool isLastPage)
        {
            if (!HasAnyColumnAggregate())
            {
                return 0;
            }

            var count = 0;
            if (ShowPageSubtotal)
            {
                count += 1;
            }

            if (isLastPage && ShowGrandTotal)
            {
                count += 1;
            }

            return count;
        }

        /// <summary>
        /// Counts both footer rows regardless of page, so it matches ResolveFooterSlotCount(true).
        /// </summary>
        public int ResolveMaxFooterSlotCount()
        {
            if (!HasAnyColumnAggregate())
            {
                return 0;
            }

            var count = 0;
            if (ShowPageSubtotal)
            {
                count += 1;
            }

            if (ShowGrandTotal)
            {
                count += 1;
            }

            return count;
        }

        /// <summary>
        /// Page 1 (and any number ≤ 1) prefers FirstPageRowCount, then MaxRowCount; later pages
        /// prefer MaxRowCount, then FirstPageRowCount. An explicit count is returned without
        /// subtracting footer rows. Only when neither count is positive is the result derived from
        /// body height: Height 37, header 7 and RowHeight 6 give (int)(30 / 6) = 5, minus 1
        /// subtotal row = 4.
        /// </summary>
        public int ResolveSlotCountForPage(int pageNumber)
        {
            if (pageNumber <= 1)
            {
                if (FirstPageRowCount > 0)
                {
                    return FirstPageRowCount;
                }

                if (MaxRowCount > 0)
                {
                    return MaxRowCount;
                }
            }
            else
            {
                if (MaxRowCount > 0)
                {
                    return MaxRowCount;
                }

                if (FirstPageRowCount > 0)
                {
                    return FirstPageRowCount;
                }
            }

            // Guards the division below from a zero or negative row height.
            if (RowHeight <= 0)
            {
                return 0;
            }

            // The cast truncates, so a partial row is dropped: a body of 31 with RowHeight 6 gives
            // 5.16, which becomes 5.
            var fromHeight = (int)(ResolveBodyHeight() / RowHeight);
            return Math.Max(0, fromHeight - ResolveFooterSlotCount());
        }

        public int ResolveSlotCount()
        {
            // Uses the page-1 rules.
            return ResolveSlotCountForPage(1);
        }

        /// <summary>
        /// FirstPageRowCount·MaxRowCount에서 표 Height(슬롯 × 행 높이 + 헤더).
        /// </summary>
        public void SyncHeightFromMaxRowCount()
        {
            // Example: FirstPageRowCount 10, RowHeight 6, header 7, page subtotal on with an
            // aggregate column: slots become 11 and Height = 7 + 66 = 73.
            var slots = ResolveDesignSlotCount();
            if (slots <= 0 || RowHeight <= 0)
            {
                return;
            }

            // The no-argument overload adds only the page-subtotal row, never the grand total.
            slots += ResolveFooterSlotCount();
            Height = ResolveHeaderHeight() + (slots * RowHeight);
        }

        /// <summary>
        /// 현재 높이에서 FirstPageRowCount 또는 MaxRowCount를 역산.
        /// </summary>
        public void SyncMaxRowCountFromHeight()
        {
            if (RowHeight <= 0)
            {
                return;
            }

            var body = ResolveBodyHeight();
            // Rounds to the nearest whole row with at least 1. Example: body 68 and RowHeight 6
            // give 11.33, which becomes 11; minus 1 footer row leaves 10 data slots, also floored
            // at 1.
            var slots = Math.Max(1, (int)Math.Round(body / RowHeight));
            var footer = ResolveFooterSlotCount();
            var dataSlots = Math.Max(1, slots - footer);

            // Writes to whichever count is in use, FirstPageRowCount if it is positive and
            // otherwise MaxRowCount, so MaxRowCount stays unchanged while a first-page count is
            // set.
            if (FirstPageRowCount > 0)
            {
                FirstPageRowCount = dataSlots;
            }
            else
            {
                MaxRowCount = dataSlots;
            }

            // Rebuilds Height so it snaps to whole rows: in the example, Height 75 (header 7 +
            // body 68) becomes 7 + 11 × 6 = 73.
            SyncHeightFromMaxRowCount();
        }

        /// <summary>
        /// Unlike SyncHeightFromMaxRowCount, adds no footer rows, and for invalid input it returns
        /// the current Height rather than 0. Example: 5 slots, RowHeight 6, header 7 give 37.
        /// </summary>
        public double HeightForSlotCount(int slotCount)
        {
            if (slotCount <= 0 || RowHeight <= 0)
            {
                return Height;
            }

            return ResolveHeaderHeight() + (slotCount * RowHeight);
        }

        public double SumColumnWidths()
        {
            EnsureColumns();
            double sum = 0;
            foreach (var column in _columns)
            {
                // Negative widths count as 0 in the sum.
                sum += Math.Max(0, column.Width);
            }

            return sum;
        }

        /// <summary>
        /// Re-chains every X from 0, then sets Width to the column sum rounded to 2 decimals with a
        /// 4 mm floor, so a table with no columns becomes 4 mm wide.
        /// </summary>
        public void SyncWidthFromColumns()
        {
            EnsureColumns();
            RelayoutXsFrom(0);
            Width = Math.Round(Math.Max(4d, SumColumnWidths()), 2);
        }

        /// <summary>
        /// 열 경계 드래그: 좌측 열 오른쪽 끝을 newBoundaryX에 맞춥니다.
        /// </summary>
        public void ResizeSplitter(int leftColumnIndex, double newBoundaryX)
        {
            EnsureColumns();
            if (leftColumnIndex < 0 || leftColumnIndex >= _columns.Count)
            {
                return;
            }

            var left = _columns[leftColumnIndex];
            // newBoundaryX is in table mm, so the width is the boundary minus the column's X,
            // floored at 4 mm. Example: X 20 and boundary 35.456 give 15.46.
            left.Width = Math.Round(Math.Max(4d, newBoundaryX - left.X), 2);
            // Later columns keep their widths and shift with the boundary; SyncWidthFromColumns
            // then re-chains all columns and grows or shrinks the table Width to match.
            RelayoutXsFrom(leftColumnIndex + 1);
            SyncWidthFromColumns();
        }

        /// <summary>
        /// 현재 Width로 열 X를 이전 열 뒤에 연속 배치. 첫 열 X=0로 고정합니다.
        /// </summary>
        public void RelayoutXsFrom(int startIndex)
        {
            EnsureColumns();
            if (startIndex < 0)
            {
                startIndex = 0;
            }

            // Starting at 0 pins the first column at X 0 and continues from index 1, so i - 1
            // always points at an existing column. A startIndex past the end changes nothing.
            if (startIndex == 0 && _columns.Count > 0)
            {
                _columns[0].X = 0;
                startIndex = 1;
            }

            for (var i = startIndex; i < _columns.Count; i++)
            {
                var prev = _columns[i - 1];
                // Example: widths 30, 25 and 40 give X values 0, 30 and 55, each rounded to 2
                // decimals.
                _columns[i].X = Math.Round(prev.X + prev.Width, 2);
            }
        }

        /// <summary>
        /// 열 폭을 표 Width에 똑같이 나눔(첫 열부터 순서대로).
        /// </summary>
        public void DistributeColumnsEvenly()
        {
            EnsureColumns();
            // With no columns or a non-positive Width, nothing changes, including the X positions.
            if (_columns.Count == 0 || Width <= 0)
            {
                return;
            }

            // Example: Width 100 with 3 columns gives each = 33.33, X values 0, 33.33 and 66.66,
            // and the last column takes 100 - 66.66 = 33.34, so the widths add up exactly to Width
            // despite rounding.
            var each = Math.Round(Width / _columns.Count, 2);
            double x = 0;
            for (var i = 0; i < _columns.Count; i++)
            {
                var c = _columns[i];
                c.X = x;
                c.Width = i == _columns.Count - 1 ? Math.Round(Width - x, 2) : each;
                x = Math.Round(x + c.Width, 2);
            }
        }

        public RowFlowColumn AddColumn()
        {
            // Appends by inserting at the current count; a null list counts as 0.
            return InsertColumnAt(_columns?.Count ?? 0);
        }

        public RowFlowColumn InsertColumnAt(int index)
        {
            EnsureColumns();
            // Out-of-range indexes are clamped to the start or end instead of throwing.
            if (index < 0)
            {
                index = 0;
            }

            if (index > _columns.Count)
            {
                index = _columns.Count;
            }

            // The new column binds to and shows the first free ColumnN key.
            // DistributeColumnsEvenly then gives every column an equal share, so custom widths are
            // lost; if Width is not positive, the new column stays at X 0 and Width 0.
            var key = NextBindingKey();
            var column = new RowFlowColumn
            {
                BindingKey = key,
                HeaderText = key,
                FontSizePt = 9d,
                MinFontSizePt = 6d,
                Overflow = TextOverflowMode.Fit,
                PaddingLeft = 1d,
                PaddingRight = 1d
            };
            _columns.Insert(index, column);
            DistributeColumnsEvenly();
            return column;
        }

        public RowFlowColumn InsertColumnAfter(RowFlowColumn after)
        {
            EnsureColumns();
            // A null or unknown reference appends at the end instead of failing.
            if (after == null)
            {
                return AddColumn();
            }

            var index = _columns.IndexOf(after);
            if (index < 0)
            {
                return AddColumn();
            }

            return InsertColumnAt(index + 1);
        }

        public bool RemoveColumn(RowFlowColumn column)
        {
            EnsureColumns();
            // Refuses null, columns from another list and the last remaining column, so this
            // method cannot empty the table.
            if (column == null || !_columns.Contains(column) || _columns.Count <= 1)
            {
                return false;
            }

            _columns.Remove(column);
            // The remaining columns are spread evenly over the unchanged table Width, so custom
            // widths are lost.
            DistributeColumnsEvenly();
            return true;
        }

        public RowFlowColumn DuplicateColumn(RowFlowColumn source)
        {
            EnsureColumns();
            if (source == null)
            {
                return null;
            }

            var index = _columns.IndexOf(source);
            if (index < 0)
            {
                return null;
            }

            // The clone goes right after its source with a fresh ColumnN key. Unlike the insert
            // methods, existing widths are kept, and the table Width grows by the clone's width
            // through SyncWidthFromColumns.
            var clone = source.CloneAsNew(NextBindingKey());
            _columns.Insert(index + 1, clone);
            SyncWidthFromColumns();
            return clone;
        }

        public bool MoveColumn(RowFlowColumn column, int delta)
        {
            EnsureColumns();
            // delta is a signed offset (-1 moves left, +1 right); a move that would leave the list
            // returns false and changes nothing. Example: index 2 with delta -1 gives target 1.
            if (column == null || delta == 0)
            {
                return false;
            }

            var index = _columns.IndexOf(column);
            if (index < 0)
            {
                return false;
            }

            var target = index + delta;
            if (target < 0 || target >= _columns.Count)
            {
                return false;
            }

            // target is computed from the original indexes, and after RemoveAt the insert still
            // lands the column at final index target. Example: [A,B,C,D] moving B by +2 gives
            // [A,C,D,B]. Widths are kept and X positions are re-chained.
            _columns.RemoveAt(index);
            _columns.Insert(target, column);
            SyncWidthFromColumns();
            return true;
        }

        /// <summary>
        /// Returns the smallest n whose "Column" + n is not already used as any column's
        /// BindingKey, compared case-insensitively. Example: keys Column1, column2 and Column4 give
        /// Column3.
        /// </summary>
        public string NextBindingKey()
        {
            EnsureColumns();
            var n = 1;
            while (true)
            {
                var candidate = "Column" + n;
                var exists = false;
                foreach (var column in _columns)
                {
                    if (string.Equals(column.BindingKey, candidate, StringComparison.OrdinalIgnoreCase))
                    {
                        exists = true;
                        break;
                    }
                }

                if (!exists)
                {
                    return candidate;
                }

                n++;
            }
        }

        private static double Clamp(double v, double min, double max)
        {
            if (v < min) return min;
            if (v > max) return max;
            return v;
        }
    }
}
