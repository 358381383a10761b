/*
 * Mutable ARGB value type with member-wise equality. JsonConstructor makes System.Text.Json build
 * it through the constructor, matching parameters r, g, b, a to properties by name. Transparent is
 * black with A=0, so it never equals Black. GetHashCode packs the four bytes into one int, e.g.
 * (255,0,0,255) gives 0xFF0000FF.
 */
using System.Text.Json.Serialization;

namespace LiteReport.Engine.Model;

/// <summary>0~255 ARGB 색입니다.</summary>
public struct ReportColor : IEquatable<ReportColor>
{
    /// <summary>색을 만듭니다.</summary>
    [JsonConstructor]
    public ReportColor(byte r, byte g, byte b, byte a = 255)
    {
        R = r;
        G = g;
        B = b;
        // Alpha defaults to 255, so new ReportColor(255, 0, 0) is opaque red.
        A = a;
    }

    /// <summary>빨강.</summary>
    public byte R { get; set; }
    /// <summary>초록.</summary>
    public byte G { get; set; }
    /// <summary>파랑.</summary>
    public byte B { get; set; }
    /// <summary>알파(255=불투명).</summary>
    public byte A { get; set; }

    /// <summary>검정.</summary>
    public static ReportColor Black => new ReportColor(0, 0, 0);
    /// <summary>흰색.</summary>
    public static ReportColor White => new ReportColor(255, 255, 255);
    /// <summary>완전히 투명(A=0).</summary>
    public static ReportColor Transparent => new ReportColor(0, 0, 0, 0);

    /// <summary>값 비교.</summary>
    public bool Equals(ReportColor other)
        => R == other.R && G == other.G && B == other.B && A == other.A;

    /// <summary>오버라이드 및 연산자 동일 구현입니다.</summary>
    public override bool Equals(object? obj) =>
        obj is ReportColor other && Equals(other);

    /// <summary>해시.</summary>
    public override int GetHashCode() =>
        (R << 24) | (G << 16) | (B << 8) | A;

    /// <summary>같음(값 비교).</summary>
    public static bool operator ==(ReportColor left, ReportColor right)
        => left.Equals(right);

    /// <summary>부정 비교.</summary>
    public static bool operator !=(ReportColor left, ReportColor right)
        => !left.Equals(right);

    /// <summary>디버그 문자열.</summary>
    public override string ToString() => $"{R},{G},{B},{A}";
}
