using System.ComponentModel;

namespace LiteReport.Engine.Model
{
    public enum ElementType
    {
        Line = 0,       // 선
        Rect = 1,       // 사각형
        Ellipse = 2,    // 원
        Text = 3,       // 텍스트
        Image = 4,      // 이미지
        Field = 5,      // 필드
        CheckBox = 6,   // 체크
        Barcode = 7,    // 바코드/QR 코드
    }

    /// <summary>바코드 기호 종류.</summary>
    public enum BarcodeSymbology
    {
        /// <summary>QR 코드 — 2D.</summary>
        Qr = 0,
        /// <summary>Code 128 — 1D.</summary>
        Code128 = 1,
        /// <summary>Code 39 — 1D, 영숫자(A–Z, 0–9, - . $ / + % 공백).</summary>
        Code39 = 2,
        /// <summary>EAN-13 — 1D, 제품 식별.</summary>
        Ean13 = 3,
    }

    /// <summary>QR 오류 복원 수준.</summary>
    public enum QrErrorCorrection
    {
        /// <summary>
        /// Levels run from lowest (L) to highest (H) recovery capacity.
        /// </summary>
        L = 0,
        M = 1,
        Q = 2,
        H = 3,
    }

    public enum TextAlignment
    {
        Left = 0,
        Center = 1,
        Right = 2,
    }

    public enum VerticalAlignment
    {
        Top = 0,
        Middle = 1,
        Bottom = 2,
    }

    public enum ImageFit
    {
        Stretch = 0,
        Contain = 1,
    }

    /// <summary>공통 요소와 칸별 요소의 구분.</summary>
    public enum TemplateMode
    {
        /// <summary>
        /// Shared elements apply to every cell; PerCell elements belong to one cell.
        /// </summary>
        Shared = 0,
        PerCell = 1,
    }

    /// <summary>
    /// 길이 단위 — 엔진 코어는 mm만 지원한다.
    /// </summary>
    public enum LengthUnit
    {
        /// <summary>밀리미터.</summary>
        Millimeter = 0,
    }

    /// <summary>
    /// Restricts an element to the first page, later pages, or all pages.
    /// </summary>
    public enum ElementPageScope
    {
        All = 0,
        FirstPageOnly = 1,
        Continuation = 2,
    }

    /// <summary>
    /// 열 값 집계 종류.
    /// </summary>
    public enum ColumnAggregateKind
    {
        /// <summary> 표시 안 함 </summary>
        None = 0,
        /// <summary> 합 </summary>
        Sum = 1,
        /// <summary> 평균 </summary>
        Avg = 2,
        /// <summary> 건수 </summary>
        Count = 3,
    }

    /// <summary>
    /// 단일 줄 텍스트가 칸 폭을 넘을 때 처리 — 어떤 경우에도 행 높이는 늘지 않는다.
    /// </summary>
    public enum TextOverflowMode
    {
        /// <summary>한 줄로만 그리고 칸 밖으로 넘치면 자른다.</summary>
        [Description("한 줄로만 그리고 칸 밖으로 넘치면 자릅니다.")]
        Clip = 0,
        /// <summary>넘치는 글자를 잘라 말줄임표(…)로 표시한다.</summary>
        [Description("넘치는 글자를 잘라 말줄임표(…)로 표시합니다.")]
        Ellipsis = 1,
        /// <summary>글자 크기는 유지하고 칸 안에서만 줄바꿈한다. 행 높이는 늘리지 않는다.</summary>
        [Description("글자 크기는 유지하고 칸 안에서만 줄바꿈합니다. 행 높이는 늘리지 않습니다.")]
        Wrap = 2,
        /// <summary>칸에 맞게 글자를 줄인다(최소 MinFontSizePt). 그래도 안 되면 칸 안에서 줄바꿈.</summary>
        [Description("칸에 맞게 글자를 줄입니다(최소 MinFontSizePt). 그래도 안 되면 칸 안에서 줄바꿈합니다.")]
        Fit = 3,
    }
}
