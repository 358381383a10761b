/*
 * Describes one table column: its header text and alignment, the data key or per-row formula it
 * shows, the footer aggregate, font and overflow settings, padding, background, right-border
 * overrides, and its X offset and Width in mm inside the table. The attributes group and label
 * each property for a property grid, and Browsable(false) hides Id there. RowFlowRegion sets X and
 * Width whenever it lays its columns out. CloneAsNew copies the settings into a fresh column under
 * a new binding key.
 */
using System;
using System.ComponentModel;

namespace LiteReport.Engine.Model
{
    /// <summary>
    /// 표 열 1개. X는 열 시작(표 안 mm). Width가 겹치면 앞 열 폭만큼 이어 붙임.
    /// </summary>
    public sealed class RowFlowColumn
    {
        /// <summary>
        /// Each instance gets a new GUID in "N" format (32 hex digits, no hyphens), and clones do
        /// too, because CloneAsNew does not copy Id.
        /// </summary>
        [Browsable(false)]
        public string Id { get; set; } = Guid.NewGuid().ToString("N");

        [Category("열 머리글")]
        [DisplayName("Text")]
        [Description("열 헤더에 표시할 글자입니다. 예: 품명, 수량, 금액")]
        public string HeaderText { get; set; } = string.Empty;

        [Category("열 머리글")]
        [DisplayName("Align")]
        [Description("열 헤더 글자의 가로 정렬입니다. (Left / Center / Right)")]
        public TextAlignment HeaderAlign { get; set; }

        [Category("데이터")]
        [DisplayName("BindingKey")]
        [Description("데이터 행 딕셔너리에서 읽을 키입니다. 코드의 ReportData.Tables 행 키와 일치해야 합니다.")]
        public string BindingKey { get; set; } = string.Empty;

        [Category("데이터")]
        [DisplayName("Format")]
        [Description("숫자·날짜 등 표시 형식입니다. 예: N0, N2, yyyy-MM-dd. 달성률은 0.0'%' 또는 P1.")]
        public string Format { get; set; }

        [Category("데이터")]
        [DisplayName("Formula")]
        [Description("행마다 평가하는 계산식입니다. 예: Actual/Plan , Qty*UnitPrice . 비우면 BindingKey 값을 씁니다.")]
        public string Formula { get; set; }

        /// <summary>
        /// There is no initializer, so this starts at default(ColumnAggregateKind); the
        /// DefaultValue attribute does not assign a value to the property.
        /// </summary>
        [Category("집계")]
        [DisplayName("Aggregate")]
        [Description("페이지 소계·전체 합계 행에서 이 열의 집계입니다. None / Sum / Avg / Count.")]
        [DefaultValue(ColumnAggregateKind.None)]
        public ColumnAggregateKind Aggregate { get; set; }

        [Category("집계")]
        [DisplayName("FooterFormula")]
        [Description("소계·합계 행 전용 식입니다. 예: Actual/Plan (각 키의 합으로 계산). 있으면 Aggregate보다 우선.")]
        public string FooterFormula { get; set; }

        [Category("글꼴")]
        [DisplayName("FontFamily")]
        [Description("데이터 셀(및 헤더) 글꼴입니다. … 버튼으로 폰트 대화상자에서 고를 수 있습니다.")]
        public string FontFamily { get; set; } = "Malgun Gothic";

        [Category("글꼴")]
        [DisplayName("FontSizePt")]
        [Description("글자 크기(포인트)입니다. Overflow=Fit이면 이 값에서 시작해 필요할 때 줄입니다.")]
        public double FontSizePt { get; set; } = 9;

        [Category("글꼴")]
        [DisplayName("Align")]
        [Description("데이터 셀 글자의 가로 정렬입니다. (Left / Center / Right)")]
        public TextAlignment Align { get; set; }

        [Category("글꼴")]
        [DisplayName("Bold")]
        [Description("데이터 셀 글자를 굵게 표시합니다.")]
        [DefaultValue(false)]
        public bool Bold { get; set; }

        [Category("글꼴")]
        [DisplayName("Italic")]
        [Description("데이터 셀 글자를 기울임꼴로 표시합니다.")]
        [DefaultValue(false)]
        public bool Italic { get; set; }

        [Category("표시")]
        [DisplayName("MinFontSizePt")]
        [Description("Overflow=Fit일 때 글자를 줄일 수 있는 최소 크기(pt)입니다. 기본 6. 그래도 안 되면 칸 안에서 줄바꿈합니다.")]
        [DefaultValue(6d)]
        public double MinFontSizePt { get; set; } = 6d;

        [Category("표시")]
        [DisplayName("Overflow")]
        [Description("칸을 넘칠 때: Fit=축소 후 줄바꿈(기본), Clip=한 줄 자름, Ellipsis=말줄임, Wrap=지정 크기로만 줄바꿈.")]
        [DefaultValue(TextOverflowMode.Fit)]
        public TextOverflowMode Overflow { get; set; } = TextOverflowMode.Fit;

        [Category("채우기")]
        [DisplayName("BackColor")]
        [Description("데이터 셀 배경색입니다. 비우면 투명입니다.")]
        public ReportColor? BackColor { get; set; }

        /// <summary>
        /// RowFlowRegion.RelayoutXsFrom and DistributeColumnsEvenly overwrite this with the
        /// previous column's X plus its Width, so a hand-set X lasts only until the next relayout.
        /// </summary>
        [Category("배치")]
        [DisplayName("X")]
        [Description("표 안에서의 열 왼쪽 위치(mm)입니다. 보통 앞 열 폭에 이어 붙습니다.")]
        public double X { get; set; }

        /// <summary>
        /// RowFlowRegion sums widths with Math.Max(0, Width), so a negative width counts as 0;
        /// ResizeSplitter floors a dragged column at 4 mm.
        /// </summary>
        [Category("배치")]
        [DisplayName("Width")]
        [Description("이 열의 너비(mm)입니다. 바꾸면 표 전체 너비(열 합계)도 갱신됩니다.")]
        public double Width { get; set; }

        [Category("표시")]
        [DisplayName("PaddingLeft")]
        [Description("셀 안쪽 왼쪽 여백(mm)입니다.")]
        public double PaddingLeft { get; set; } = 1;

        [Category("표시")]
        [DisplayName("PaddingRight")]
        [Description("셀 안쪽 오른쪽 여백(mm)입니다.")]
        public double PaddingRight { get; set; } = 1;

        [Category("테두리")]
        [DisplayName("DrawRightBorder")]
        [Description("이 열 오른쪽에 세로선을 따로 그릴지 여부입니다. 비우면 표의 열 구분선 설정을 따릅니다.")]
        public bool? DrawRightBorder { get; set; }

        [Category("테두리")]
        [DisplayName("BorderColor")]
        [Description("열 오른쪽 선 색입니다. 비우면 표 GridColor를 사용합니다.")]
        public ReportColor? BorderColor { get; set; }

        [Category("테두리")]
        [DisplayName("BorderWidth")]
        [Description("열 오른쪽 선 굵기(mm)입니다. 비우면 표 GridWidth를 사용합니다.")]
        public double? BorderWidth { get; set; }

        /// <summary>
        /// Copies every setting except Id and X. The clone gets a new Id from its initializer, and
        /// X stays 0 until the region re-chains positions, which DuplicateColumn does through
        /// SyncWidthFromColumns. A null bindingKey becomes an empty string.
        /// </summary>
        public RowFlowColumn CloneAsNew(string bindingKey)
        {
            return new RowFlowColumn
            {
                HeaderText = HeaderText,
                HeaderAlign = HeaderAlign,
                BindingKey = bindingKey ?? string.Empty,
                Format = Format,
                Formula = Formula,
                Aggregate = Aggregate,
                FooterFormula = FooterFormula,
                Align = Align,
                FontFamily = FontFamily,
                FontSizePt = FontSizePt,
                Bold = Bold,
                Italic = Italic,
                MinFontSizePt = MinFontSizePt,
                Overflow = Overflow,
                BackColor = BackColor,
                PaddingLeft = PaddingLeft,
                PaddingRight = PaddingRight,
                Width = Width,
                DrawRightBorder = DrawRightBorder,
                BorderColor = BorderColor,
                BorderWidth = BorderWidth
            };
        }
    }
}
