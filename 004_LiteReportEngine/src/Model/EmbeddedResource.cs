using System.ComponentModel;

namespace LiteReport.Engine.Model;

/// <summary>양식 파일 안에 넣은 바이너리 조각입니다(이미지 등).</summary>
public sealed class EmbeddedResource
{
    /// <summary>원본 파일명입니다.</summary>
    [Description("원본 파일명입니다.")]
    public string? FileName { get; set; }

    /// <summary>콘텐츠 타입(MIME)입니다.</summary>
    [Description("콘텐츠 타입(MIME)입니다.")]
    public string ContentType { get; set; } = "application/octet-stream";

    /// <summary>Base64로 인코딩된 바이트입니다.</summary>
    [Browsable(false)]
    public string DataBase64 { get; set; } = string.Empty;
}
