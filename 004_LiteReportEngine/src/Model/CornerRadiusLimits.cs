/*
 * Keeps corner radii, in millimetres, within the 0 to 10 range.
 */
namespace LiteReport.Engine.Model
{
    /// <summary>Rect/Image 등 모서리 반경(mm)은 0~10 범위로만 사용합니다.</summary>
    public static class CornerRadiusLimits
    {
        public const double MinMm = 0;
        public const double MaxMm = 10;

        public const string DescriptionHint =
            "모서리 둥글기 반경(mm). 하한 0mm(직각) ~ 상한 10mm. 범위 밖은 캡(0 또는 10)에 맞춥니다. 표는 헤더·격자·셀이 둥근 영역으로 잘립니다. 보통 2~6mm를 권장합니다.";

        public static double Clamp(double value)
        {
            // NaN and both infinities map to 0 rather than to a cap, so even +Infinity gives 0.
            // Finite values are capped, e.g. 12.5 becomes 10 and -3 becomes 0.
            if (double.IsNaN(value) || double.IsInfinity(value)) return 0;
            if (value < MinMm) return MinMm;
            if (value > MaxMm) return MaxMm;
            return value;
        }
    }
}
