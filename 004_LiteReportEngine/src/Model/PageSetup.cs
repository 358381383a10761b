using System.ComponentModel;
using System.Text.Json.Serialization;

namespace LiteReport.Engine.Model;

/// <summary>
/// 인쇄 용지 설정(mm). <see cref="Width"/>·<see cref="Height"/>는 <b>현재 <see cref="Orientation" /> 기준
/// 실제 용지 전체 크기</b>입니다. 디자이너 <b>1×1 칸 안쪽</b>( <see cref="LayoutResult"/> 의
/// <see cref="CellRect.DesignRect"/>)은 1×2 셀 분할로 세로가 용지보다 훨씬 짧아질 수 있고, 엔진이
/// 그리기 타일(<see cref="CellRect.OuterRect"/>)을 더 키우는 경우도 있어 요소의
/// <c>FillY</c>는 참고만 하세요.
/// </summary>
public sealed class PageSetup
{
    /// <summary>
    /// Only size and orientation are set; margins keep the 10 mm defaults.
    /// </summary>
    public static PageSetup CreateA4(PageOrientation orientation = PageOrientation.Portrait)
    {
        return new PageSetup
        {
            Width = PaperSizes.A4WidthMm,
            Height = PaperSizes.A4HeightMm,
            Orientation = orientation,
        };
    }

    /// <summary>
    /// Stored in portrait terms; orientation is applied only through the Effective properties.
    /// </summary>
    [Description("용지 가로 길이(mm). 세로 방향일 때의 짧은 변입니다.")]
    public double Width { get; set; } = PaperSizes.A4WidthMm;

    [Description("용지 세로 길이(mm). 세로 방향일 때의 긴 변입니다.")]
    public double Height { get; set; } = PaperSizes.A4HeightMm;

    [Description("용지 방향입니다. Portrait=세로, Landscape=가로.")]
    public PageOrientation Orientation { get; set; }

    /// <summary>
    /// Margins are not swapped with orientation; they apply to the page as it is printed.
    /// </summary>
    [Description("왼쪽 여백(mm)입니다.")]
    public double MarginLeft { get; set; } = 10.0;

    [Description("오른쪽 여백(mm)입니다.")]
    public double MarginRight { get; set; } = 10.0;

    [Description("위쪽 여백(mm)입니다.")]
    public double MarginTop { get; set; } = 10.0;

    [Description("아래쪽 여백(mm)입니다.")]
    public double MarginBottom { get; set; } = 10.0;

    /// <summary>
    /// Swapped for landscape, so A4 landscape gives 297 wide by 210 high while Width and Height
    /// stay as stored.
    /// </summary>
    [JsonIgnore]
    [Description("방향을 반영한 용지 가로(mm). 편집 칸(DesignRect) 너비가 아닙니다.")]
    public double EffectiveWidth => Orientation == PageOrientation.Landscape ? Height : Width;

    [JsonIgnore]
    [Description("방향을 반영한 용지 세로(mm). 1×2여도 용지 전체(예: A4=297)이며, 편집 칸 높이와 다릅니다.")]
    public double EffectiveHeight => Orientation == PageOrientation.Landscape ? Width : Height;
}
