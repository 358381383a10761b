using System.ComponentModel;
using System.Text.Json.Serialization;

namespace LiteReport.Engine.Model;

/// <summary>쪽당 칸(썸네일) 배치입니다.</summary>
public sealed class GridSetup
{
    /// <summary>가로 칸 수입니다.</summary>
    [Description("가로 칸 수입니다.")]
    public int Cols { get; set; } = 1;
    /// <summary>세로 칸 수입니다. 1×2면 상·하 2단입니다.</summary>
    [Description("세로 칸 수입니다. 1×2면 상·하 2단입니다.")]
    public int Rows { get; set; } = 1;

    /// <summary>칸과 칸 사이 가로 간격(mm). CutBandX와 별도로 더해집니다.</summary>
    [Description("칸과 칸 사이 가로 간격(mm). CutBandX와 별도로 더해집니다.")]
    public double GapX { get; set; }

    /// <summary>칸과 칸 사이 세로 간격(mm). CutBandY와 별도로 더해집니다.</summary>
    [Description("칸과 칸 사이 세로 간격(mm). CutBandY와 별도로 더해집니다.")]
    public double GapY { get; set; }

    /// <summary>칸 Outer 안쪽 왼쪽 패딩(mm).</summary>
    [Description("칸 Outer 안쪽 왼쪽 패딩(mm)입니다.")]
    public double PaddingLeft { get; set; }

    /// <summary>칸 Outer 안쪽 오른쪽 패딩(mm).</summary>
    [Description("칸 Outer 안쪽 오른쪽 패딩(mm)입니다.")]
    public double PaddingRight { get; set; }

    /// <summary>칸 Outer 안쪽 위 패딩(mm).</summary>
    [Description("칸 Outer 안쪽 위 패딩(mm)입니다.")]
    public double PaddingTop { get; set; }

    /// <summary>칸 Outer 안쪽 아래 패딩(mm).</summary>
    [Description("칸 Outer 안쪽 아래 패딩(mm)입니다.")]
    public double PaddingBottom { get; set; }

    /// <summary>열 사이 절취 띠(mm). 점선은 띠 왼쪽에 그려지고, 띠 전체가 자른 뒤 오른쪽 칸의 왼여백이 됩니다. MarginLeft에 맞추려면 같은 값(예: 10)을 넣으세요.</summary>
    [Description("열 사이 절취 띠(mm). 점선은 띠 왼쪽에 그려지고, 띠 전체가 자른 뒤 오른쪽 칸의 왼여백이 됩니다. MarginLeft에 맞추려면 같은 값(예: 10)을 넣으세요.")]
    public double CutBandX { get; set; }

    /// <summary>행 사이 절취 띠(mm). 점선은 띠 위쪽에 그려지고, 띠 전체가 자른 뒤 아래 칸의 윗여백이 됩니다. 1번 영역 MarginTop과 맞추려면 같은 값(예: 10)을 넣으세요.</summary>
    [Description("행 사이 절취 띠(mm). 점선은 띠 위쪽에 그려지고, 띠 전체가 자른 뒤 아래 칸의 윗여백이 됩니다. 1번 영역 MarginTop과 맞추려면 같은 값(예: 10)을 넣으세요.")]
    public double CutBandY { get; set; }

    /// <summary>이전 JSON의 cutBand입니다. 읽고 쓸 때 CutBandY와 같은 값을 씁니다.</summary>
    [Browsable(false)]
    [JsonPropertyName("cutBand")]
    public double CutBand
    {
        // Alias of CutBandY. Both "cutBand" and the CutBandY property are written with the same
        // value. When a file has both, the one read last wins.
        get => CutBandY;
        // Writing the legacy name overwrites CutBandY directly. No separate value is kept.
        set => CutBandY = value;
    }

    /// <summary>1×1 한 칸입니다.</summary>
    public static GridSetup Single() => new GridSetup { Cols = 1, Rows = 1 };

    /// <summary>상·하 1×2 즉시 양면용입니다.</summary>
    public static GridSetup DuplexCopy() =>
        new GridSetup { Cols = 1, Rows = 2 };

    /// <summary>라벨 등 임의 칸 수입니다.</summary>
    public static GridSetup Label(int cols, int rows) =>
        new GridSetup { Cols = cols, Rows = rows };
}
