using System.Text.Json.Serialization;

namespace LiteReport.Engine.Model;

/// <summary>
/// 레이아웃 확정 결과 — mm 기준
/// </summary>
public sealed class LayoutResult
{
    /// <summary>
    /// 설계 영역 전체 (제목·구분선·실내지 여백 포함)
    /// </summary>
    public RectMm ContentRect { get; set; }

    /// <summary>
    /// Cells of one layout; each CellRect carries its own Index within the page.
    /// </summary>
    public IList<CellRect> Cells { get; set; } = new List<CellRect>();
}

/// <summary>
/// 칸 하나의 배치 정보
/// </summary>
public sealed class CellRect
{
    /// <summary>
    /// Column and row position of the cell in the page grid.
    /// </summary>
    public int Col { get; set; }

    public int Row { get; set; }

    /// <summary>
    /// 같은 페이지 내 칸 순서 (0부터)
    /// </summary>
    public int Index { get; set; }

    /// <summary>
    /// 드로잉 타일 보정이 없는 사용자 설계 칸
    /// </summary>
    public RectMm OuterRect { get; set; }

    /// <summary>
    /// 고정 요소 배치 기준 설계 칸
    /// </summary>
    public RectMm DesignRect { get; set; }
}

/// <summary>
/// Plain value type in millimetres; Right and Bottom are derived on read and left out of JSON, so
/// only X, Y, Width and Height round-trip.
/// </summary>
public struct RectMm
{
    public RectMm(double x, double y, double width, double height)
    {
        X = x;
        Y = y;
        Width = width;
        Height = height;
    }

    public double X { get; set; }

    public double Y { get; set; }

    public double Width { get; set; }

    public double Height { get; set; }

    /// <summary>
    /// Ignored so the JSON keeps only the four stored values and a stale Right can never disagree
    /// with X + Width.
    /// </summary>
    [JsonIgnore]
    public double Right => X + Width;

    [JsonIgnore]
    public double Bottom => Y + Height;
}
