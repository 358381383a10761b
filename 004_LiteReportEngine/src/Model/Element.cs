/*
 * Defines the objects that can be placed in a cell template: an abstract base holding name,
 * page-scope, visibility, position, size, Z order and rotation, plus one sealed subclass per kind
 * (line, rectangle, ellipse, text, image, data field, checkbox, barcode). System.Text.Json picks
 * the subclass from the "kind" property in JSON, so the computed Type property is ignored and
 * never stored. The Category, DisplayName, Description and Browsable attributes drive a property
 * grid; Browsable(false) members are hidden from it but still serialized. Every new instance gets
 * a fresh 32-hex-digit GUID Id ("N" format has no hyphens), which a loaded JSON value replaces
 * only when the document includes an id.
 */
using System.ComponentModel;
using System.Text.Json.Serialization;

namespace LiteReport.Engine.Model;

/// <summary>셀 템플릿 안의 한 개체입니다. JSON에서는 kind로 구분합니다.</summary>
[JsonPolymorphic(TypeDiscriminatorPropertyName = "kind")]
[JsonDerivedType(typeof(LineElement), "Line")]
[JsonDerivedType(typeof(RectElement), "Rect")]
[JsonDerivedType(typeof(EllipseElement), "Ellipse")]
[JsonDerivedType(typeof(TextElement), "Text")]
[JsonDerivedType(typeof(ImageElement), "Image")]
[JsonDerivedType(typeof(FieldElement), "Field")]
[JsonDerivedType(typeof(CheckBoxElement), "CheckBox")]
[JsonDerivedType(typeof(BarcodeElement), "Barcode")]
public abstract class Element
{
    /// <summary>개체 종류.</summary>
    [JsonIgnore]
    [Browsable(false)]
    public abstract ElementType Type { get; }

    /// <summary><see cref="Id" />는 코드로만 읽고 씁니다. 속성 그리드에서는 숨깁니다.</summary>
    [Browsable(false)]
    public string Id { get; set; } = Guid.NewGuid().ToString("N");

    /// <summary>객체 이름(디자이너 목록에 표시, 템플릿 내 중복 불가).</summary>
    [Category("식별")]
    [DisplayName("Name")]
    [Description("객체 목록에 보이는 이름입니다. 같은 템플릿 안에서 중복할 수 없습니다.")]
    public string Name { get; set; } = string.Empty;

    /// <summary>여러 페이지에서의 동작입니다.</summary>
    [Category("동작")]
    [DisplayName("PageScope")]
    [Description("All=모든 페이지, FirstPageOnly=1페이지만(제목·결재), Continuation=2페이지부터. FirstPageOnly 공간은 이어찍기 시 Y로 회수됩니다.")]
    [DefaultValue(ElementPageScope.All)]
    public ElementPageScope PageScope { get; set; }

    /// <summary>이어찍기에서 Y 회수를 막을지(페이지 번호 고정 등).</summary>
    [Category("동작")]
    [DisplayName("FixedOnPage")]
    [Description("체크하면 이어찍기 시 Y 회수(위로 당김)를 하지 않습니다. 페이지 번호 등 하단 고정용.")]
    [DefaultValue(false)]
    public bool FixedOnPage { get; set; }

    /// <summary>화면에 보일지(false면 디자이너에서는 보이고 엔진 출력에서는 생략).</summary>
    [Category("동작")]
    [DisplayName("Visible")]
    [Description("체크를 끄면 미리보기·인쇄에서 이 개체를 그리지 않습니다. 디자이너 편집 화면에는 계속 보입니다.")]
    [DefaultValue(true)]
    public bool Visible { get; set; } = true;

    /// <summary>칸 기준 X.</summary>
    [Category("배치")]
    [DisplayName("X")]
    [Description("디자인 영역(칸) 기준 왼쪽 위치(mm)입니다.")]
    public double X { get; set; }

    /// <summary>칸 기준 Y.</summary>
    [Category("배치")]
    [DisplayName("Y")]
    [Description("디자인 영역(칸) 기준 위쪽 위치(mm)입니다.")]
    public double Y { get; set; }

    /// <summary>개체 너비(mm).</summary>
    [Category("배치")]
    [DisplayName("Width")]
    [Description("개체 너비(mm)입니다.")]
    public double Width { get; set; }

    /// <summary>개체 높이(mm).</summary>
    [Category("배치")]
    [DisplayName("Height")]
    [Description("개체 높이(mm)입니다.")]
    public double Height { get; set; }

    /// <summary>겹침 순서. 큰 쪽이 위에 그려집니다.</summary>
    [Category("배치")]
    [DisplayName("Z")]
    [Description("겹침 순서입니다. 값이 클수록 나중에(위에) 그려집니다.")]
    public int Z { get; set; }

    /// <summary>회전 각도(정수 도, 양수=시계 방향). 체크박스는 0·90·180·270만 적용됩니다.</summary>
    [Category("배치")]
    [DisplayName("RotationDegrees")]
    [Description("회전 각도(정수 도). 양수=시계 방향. 체크박스는 0·90·180·270만 적용됩니다.")]
    public int RotationDegrees { get; set; }
}

/// <summary>선분(X/Y → X2/Y2).</summary>
public sealed class LineElement : Element
{
    /// <summary>개체 종류.</summary>
    [JsonIgnore]
    [Browsable(false)]
    public override ElementType Type => ElementType.Line;

    /// <summary>선 끝 X.</summary>
    [Category("배치")]
    [DisplayName("X2")]
    [Description("선 끝점 X(mm)입니다.")]
    public double X2 { get; set; }

    /// <summary>선 끝 Y.</summary>
    [Category("배치")]
    [DisplayName("Y2")]
    [Description("선 끝점 Y(mm)입니다.")]
    public double Y2 { get; set; }

    /// <summary>선 색.</summary>
    [Category("테두리")]
    [DisplayName("StrokeColor")]
    [Description("선 색입니다.")]
    public ReportColor StrokeColor { get; set; } = ReportColor.Black;

    /// <summary>선 두께(mm).</summary>
    [Category("테두리")]
    [DisplayName("StrokeWidth")]
    [Description("선 두께(mm)입니다.")]
    public double StrokeWidth { get; set; } = 0.2;
}

/// <summary>사각형(채우기·테두리).</summary>
public sealed class RectElement : Element
{
    /// <summary>
    /// Backing field for CornerRadius, so every write through the property (designer edits and JSON
    /// deserialization both use the public setter) is passed through CornerRadiusLimits.Clamp
    /// first. The field's default of 0 is never passed through Clamp, so a new rectangle starts
    /// square-cornered whatever the limits are.
    /// </summary>
    private double _cornerRadius;

    /// <summary>개체 종류.</summary>
    [JsonIgnore]
    [Browsable(false)]
    public override ElementType Type => ElementType.Rect;

    /// <summary>채우기(null이면 투명).</summary>
    [Category("채우기")]
    [DisplayName("FillColor")]
    [Description("채우기 색입니다. 없으면(null) 테두리만 그립니다.")]
    public ReportColor? FillColor { get; set; }

    /// <summary>테두리 색.</summary>
    [Category("테두리")]
    [DisplayName("StrokeColor")]
    [Description("테두리 색입니다.")]
    public ReportColor StrokeColor { get; set; } = ReportColor.Black;

    /// <summary>테두리 두께; 0이면 테두리 없음.</summary>
    [Category("테두리")]
    [DisplayName("StrokeWidth")]
    [Description("테두리 두께(mm). 0이면 테두리 없음.")]
    public double StrokeWidth { get; set; } = 0.2;

    /// <summary>사각형 모서리 둥글기 반경(mm). 0이면 직각(기존과 동일).</summary>
    [Category("테두리")]
    [DisplayName("CornerRadius")]
    [Description("모서리 둥글기 반경(mm). 하한 0mm(직각) ~ 상한 10mm. 범위 밖은 캡(0 또는 10)에 맞춥니다. 표는 헤더·격자·셀이 둥근 영역으로 잘립니다. 보통 2~6mm를 권장합니다.")]
    public double CornerRadius
    {
        // Returns the value stored at set time, which is already clamped, so readers need not
        // clamp again.
        get => _cornerRadius;
        // Because the setter clamps, reading the property right after an assignment can return a
        // different number from the one written, and a value loaded from JSON is adjusted in the
        // same way.
        set => _cornerRadius = CornerRadiusLimits.Clamp(value);
    }
}

/// <summary>타원(원 포함).</summary>
public sealed class EllipseElement : Element
{
    /// <summary>개체 종류.</summary>
    [JsonIgnore]
    [Browsable(false)]
    public override ElementType Type => ElementType.Ellipse;

    /// <summary>채우기(null이면 투명).</summary>
    [Category("채우기")]
    [DisplayName("FillColor")]
    [Description("채우기 색입니다. 없으면(null) 테두리만 그립니다.")]
    public ReportColor? FillColor { get; set; }

    /// <summary>테두리 색.</summary>
    [Category("테두리")]
    [DisplayName("StrokeColor")]
    [Description("테두리 색입니다.")]
    public ReportColor StrokeColor { get; set; } = ReportColor.Black;

    /// <summary>테두리 두께.</summary>
    [Category("테두리")]
    [DisplayName("StrokeWidth")]
    [Description("테두리 두께(mm). 0이면 테두리 없음.")]
    public double StrokeWidth { get; set; } = 0.2;
}

/// <summary>텍스트(박스 안 정렬·줄바꿈).</summary>
public sealed class TextElement : Element
{
    /// <summary>개체 종류.</summary>
    [JsonIgnore]
    [Browsable(false)]
    public override ElementType Type => ElementType.Text;

    /// <summary>출력할 문자열(정적).</summary>
    [Category("내용")]
    [DisplayName("Text")]
    [Description(
        "고정으로 표시할 문자열입니다.\r\n" +
        "세로 글자: 줄바꿈 사용. 예: 결\\n재  또는  결\\n\\n재 (빈 줄로 간격).\r\n" +
        "좁은 칸에서 스페이스(결   재)는 wrap 시 붙어서 보일 수 있습니다 — \\n을 쓰세요.\r\n" +
        "페이지 번호: {Page}/{PageCount} (대소문자 무시). 알 수 없는 {이름}은 그대로 인쇄됩니다.")]
    public string Text { get; set; } = string.Empty;

    /// <summary>글꼴 이름(기본 맑은 고딕).</summary>
    [Category("글꼴")]
    [DisplayName("FontFamily")]
    [Description("글꼴 이름입니다. … 버튼으로 폰트 대화상자에서 고를 수 있습니다.")]
    public string FontFamily { get; set; } = "Malgun Gothic";

    /// <summary>글자 크기(pt).</summary>
    [Category("글꼴")]
    [DisplayName("FontSizePt")]
    [Description("글자 크기(포인트)입니다.")]
    public double FontSizePt { get; set; } = 10;

    /// <summary>굵게.</summary>
    [Category("글꼴")]
    [DisplayName("Bold")]
    [Description("굵게 표시할지 여부입니다.")]
    public bool Bold { get; set; }

    /// <summary>기울임.</summary>
    [Category("글꼴")]
    [DisplayName("Italic")]
    [Description("기울임꼴 여부입니다.")]
    public bool Italic { get; set; }

    /// <summary>글자 색.</summary>
    [Category("글꼴")]
    [DisplayName("Color")]
    [Description("글자 색상입니다.")]
    public ReportColor Color { get; set; } = ReportColor.Black;

    /// <summary>가로 정렬.</summary>
    [Category("글꼴")]
    [DisplayName("Align")]
    [Description("가로 정렬입니다. (Left / Center / Right)")]
    public TextAlignment Align { get; set; }

    /// <summary>세로 정렬.</summary>
    [Category("글꼴")]
    [DisplayName("VAlign")]
    [Description("세로 정렬입니다. (Top / Middle / Bottom)")]
    public VerticalAlignment VAlign { get; set; }

    /// <summary>박스 배경(투명 가능).</summary>
    [Category("채우기")]
    [DisplayName("FillColor")]
    [Description("박스 배경색입니다. 투명(A=0)이면 배경 없음.")]
    public ReportColor FillColor { get; set; } = ReportColor.Transparent;

    /// <summary>박스 테두리 색.</summary>
    [Category("테두리")]
    [DisplayName("StrokeColor")]
    [Description("박스 테두리 색입니다.")]
    public ReportColor StrokeColor { get; set; } = ReportColor.Black;

    /// <summary>박스 테두리 두께; 0이면 테두리 없음.</summary>
    [Category("테두리")]
    [DisplayName("StrokeWidth")]
    [Description("박스 테두리 두께(mm). 0이면 테두리 없음.")]
    public double StrokeWidth { get; set; }
}

/// <summary>이미지.</summary>
public sealed class ImageElement : Element
{
    /// <summary>개체 종류.</summary>
    [JsonIgnore]
    [Browsable(false)]
    public override ElementType Type => ElementType.Image;

    /// <summary>파일 경로 또는 res:{id} 임베드 참조.</summary>
    [Category("이미지")]
    [DisplayName("Source")]
    [Description("이미지 위치입니다. 디자이너에서 추가하면 res:{id}로 문서에 임베드됩니다.")]
    public string Source { get; set; } = string.Empty;

    /// <summary>맞춤 방식.</summary>
    [Category("이미지")]
    [DisplayName("Fit")]
    [Description("맞춤 방식입니다. Contain=비율 유지, Stretch=영역에 맞춤.")]
    public ImageFit Fit { get; set; } = ImageFit.Contain;
}

/// <summary>데이터 바인딩 필드.</summary>
public sealed class FieldElement : Element
{
    /// <summary>개체 종류.</summary>
    [JsonIgnore]
    [Browsable(false)]
    public override ElementType Type => ElementType.Field;

    /// <summary>ReportData.Values 키.</summary>
    [Category("데이터")]
    [DisplayName("BindingKey")]
    [Description("ReportData.Values에서 읽을 키 이름입니다. 예: CustomerName. 비우면 Text를 출력합니다.")]
    public string BindingKey { get; set; } = string.Empty;

    /// <summary>바인딩 실패 시 출력할 대체 문자열.</summary>
    [Category("내용")]
    [DisplayName("Text")]
    [Description("BindingKey가 비었거나 값이 없을 때 출력할 문자입니다. 고정 문구·플레이스홀더로 씁니다.")]
    public string Text { get; set; } = string.Empty;

    /// <summary>표시 형식(예: yyyy-MM-dd, N0).</summary>
    [Category("데이터")]
    [DisplayName("Format")]
    [Description("날짜/숫자 표시 형식입니다. 예: yyyy-MM-dd, N0. BindingKey 값에만 적용됩니다.")]
    public string? Format { get; set; }

    /// <summary>글꼴 이름.</summary>
    [Category("글꼴")]
    [DisplayName("FontFamily")]
    [Description("글꼴 이름입니다. … 버튼으로 폰트 대화상자에서 고를 수 있습니다.")]
    public string FontFamily { get; set; } = "Malgun Gothic";

    /// <summary>글자 크기(pt).</summary>
    [Category("글꼴")]
    [DisplayName("FontSizePt")]
    [Description("글자 크기(포인트)입니다.")]
    public double FontSizePt { get; set; } = 10;

    /// <summary>굵게.</summary>
    [Category("글꼴")]
    [DisplayName("Bold")]
    [Description("굵게 표시할지 여부입니다.")]
    public bool Bold { get; set; }

    /// <summary>기울임.</summary>
    [Category("글꼴")]
    [DisplayName("Italic")]
    [Description("기울임꼴 여부입니다.")]
    public bool Italic { get; set; }

    /// <summary>글자 색.</summary>
    [Category("글꼴")]
    [DisplayName("Color")]
    [Description("글자 색상입니다.")]
    public ReportColor Color { get; set; } = ReportColor.Black;

    /// <summary>가로 정렬.</summary>
    [Category("글꼴")]
    [DisplayName("Align")]
    [Description("가로 정렬입니다.")]
    public TextAlignment Align { get; set; }

    /// <summary>세로 정렬.</summary>
    [Category("글꼴")]
    [DisplayName("VAlign")]
    [Description("세로 정렬입니다.")]
    public VerticalAlignment VAlign { get; set; }

    /// <summary>박스 배경.</summary>
    [Category("채우기")]
    [DisplayName("FillColor")]
    [Description("박스 배경색입니다. 투명이면 디자인에서만 연한 힌트가 보일 수 있습니다.")]
    public ReportColor FillColor { get; set; } = ReportColor.Transparent;

    /// <summary>박스 테두리 색.</summary>
    [Category("테두리")]
    [DisplayName("StrokeColor")]
    [Description("박스 테두리 색입니다.")]
    public ReportColor StrokeColor { get; set; } = ReportColor.Black;

    /// <summary>박스 테두리 두께.</summary>
    [Category("테두리")]
    [DisplayName("StrokeWidth")]
    [Description("박스 테두리 두께(mm). 0이면 테두리 없음.")]
    public double StrokeWidth { get; set; }
}

/// <summary>데이터 바인딩 체크박스.</summary>
public sealed class CheckBoxElement : Element
{
    /// <summary>개체 종류.</summary>
    [JsonIgnore]
    [Browsable(false)]
    public override ElementType Type => ElementType.CheckBox;

    /// <summary>ReportData.Values 키(예: bool, "1", "Y"). BindingKey가 없으면 Checked 사용.</summary>
    [Category("데이터")]
    [DisplayName("BindingKey")]
    [Description("ReportData.Values 키입니다. 있으면 인쇄 시 이 값으로 체크합니다. bool·1/0·Y/N 등.")]
    public string BindingKey { get; set; } = string.Empty;

    /// <summary>기본 체크 여부(디자인 미리보기·BindingKey 없을 때 사용).</summary>
    [Category("데이터")]
    [DisplayName("Checked")]
    [Description("체크 여부입니다. BindingKey가 비어 있으면 이 값을 쓰고, 디자인 미리보기에도 반영됩니다.")]
    public bool Checked { get; set; }

    /// <summary>라벨 문자열.</summary>
    [Category("내용")]
    [DisplayName("Label")]
    [Description("체크 상자 옆에 표시할 글자입니다. 예: 연차")]
    public string Label { get; set; } = string.Empty;

    /// <summary>체크박스 한 변 길이(mm).</summary>
    [Category("표시")]
    [DisplayName("BoxSize")]
    [Description("체크 상자 한 변 길이(mm)입니다.")]
    public double BoxSize { get; set; } = 3.2;

    /// <summary>체크박스와 라벨 사이 간격(mm).</summary>
    [Category("표시")]
    [DisplayName("LabelGap")]
    [Description("체크 상자와 라벨 사이 간격(mm)입니다.")]
    public double LabelGap { get; set; } = 1.0;

    /// <summary>라벨 글꼴.</summary>
    [Category("글꼴")]
    [DisplayName("FontFamily")]
    [Description("라벨 글꼴 이름입니다. … 버튼으로 폰트 대화상자에서 고를 수 있습니다.")]
    public string FontFamily { get; set; } = "Malgun Gothic";

    /// <summary>라벨 글자 크기(pt).</summary>
    [Category("글꼴")]
    [DisplayName("FontSizePt")]
    [Description("라벨 글자 크기(포인트)입니다.")]
    public double FontSizePt { get; set; } = 8;

    /// <summary>굵게.</summary>
    [Category("글꼴")]
    [DisplayName("Bold")]
    [Description("라벨을 굵게 표시할지 여부입니다.")]
    public bool Bold { get; set; }

    /// <summary>체크·라벨 색.</summary>
    [Category("글꼴")]
    [DisplayName("Color")]
    [Description("체크·라벨 색입니다.")]
    public ReportColor Color { get; set; } = ReportColor.Black;

    /// <summary>체크 상자 테두리 두께(mm).</summary>
    [Category("테두리")]
    [DisplayName("StrokeWidth")]
    [Description("체크 상자 테두리 두께(mm)입니다.")]
    public double StrokeWidth { get; set; } = 0.2;
}

/// <summary>1D/2D 바코드.</summary>
public sealed class BarcodeElement : Element
{
    /// <summary>개체 종류.</summary>
    [JsonIgnore]
    [Browsable(false)]
    public override ElementType Type => ElementType.Barcode;

    /// <summary>코드 종류.</summary>
    [Category("바코드")]
    [DisplayName("Symbology")]
    [Description("코드 종류입니다. Qr / Code128 / Code39 / Ean13")]
    public BarcodeSymbology Symbology { get; set; }

    /// <summary>고정 값(BindingKey가 비었을 때).</summary>
    [Category("데이터")]
    [DisplayName("Text")]
    [Description("고정 값입니다. BindingKey가 비어 있을 때 사용합니다.")]
    public string Text { get; set; } = string.Empty;

    /// <summary>ReportData.Values 키.</summary>
    [Category("데이터")]
    [DisplayName("BindingKey")]
    [Description("ReportData.Values 키입니다. 있으면 Text 대신 이 값을 인코딩합니다.")]
    public string BindingKey { get; set; } = string.Empty;

    /// <summary>코드 아래에 글자를 그릴지(QR에는 적용하지 않음).</summary>
    [Category("바코드")]
    [DisplayName("ShowText")]
    [Description("1D 바코드 아래에 원문을 그릴지 여부입니다. QR에는 적용하지 않습니다.")]
    public bool ShowText { get; set; } = true;

    /// <summary>QR 여백(모듈 수). 기본 1.</summary>
    [Category("바코드")]
    [DisplayName("QuietZoneModules")]
    [Description("여백(모듈 수)입니다. QR 기본 1, 1D는 보통 10.")]
    public int QuietZoneModules { get; set; } = 1;

    /// <summary>QR 오류 정정 수준.</summary>
    [Category("바코드")]
    [DisplayName("ErrorCorrection")]
    [Description("QR 오류 정정 수준입니다. (L/M/Q/H)")]
    public QrErrorCorrection ErrorCorrection { get; set; } = QrErrorCorrection.M;
}
