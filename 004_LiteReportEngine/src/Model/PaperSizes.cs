/*
 * Holds the page orientation options and the A4 and A5 sizes in millimetres, given for portrait,
 * where width is less than height.
 */
namespace LiteReport.Engine.Model
{
    public enum PageOrientation
    {
        Portrait = 0,
        Landscape = 1,
    }

    /// <summary>표준 종이 규격(세로 기준, mm).</summary>
    public static class PaperSizes
    {
        public const double A4WidthMm = 210;
        public const double A4HeightMm = 297;
        public const double A5WidthMm = 148;
        public const double A5HeightMm = 210;
    }
}
