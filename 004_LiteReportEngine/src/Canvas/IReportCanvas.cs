/*
 * Defines the surface that reports are painted onto: positions and sizes are in millimetres and
 * font sizes are in points. TextSize returns measured text extents to callers, which can then size
 * text before drawing it.
 */
using LiteReport.Engine.Model;

namespace LiteReport.Engine.Canvas
{
    public readonly struct TextSize
    {
        public TextSize(double widthMm, double heightMm)
        {
            WidthMm = widthMm;
            HeightMm = heightMm;
        }

        public double WidthMm { get; }

        public double HeightMm { get; }
    }

    public interface IReportCanvas
    {
        /// <summary>
        /// Each BeginPage is meant to be paired with an EndPage. NullReportCanvas counts pages on
        /// BeginPage alone.
        /// </summary>
        void BeginPage(double widthMm, double heightMm);
        void EndPage();
        /// <summary>
        /// Each PushClipRect is undone by PopClip and each PushRotation by PopTransform, so pushes
        /// and pops are expected to balance.
        /// </summary>
        void PushClipRect(double x, double y, double width, double height, double cornerRadiusMm = 0);
        void PopClip();
        void PushRotation(double centerXMm, double centerYMm, int degreesClockwise);
        void PopTransform();
        void DrawLine(double x1, double y1, double x2, double y2, ReportColor color, double strokeWidthMm);
        void DrawRect(double x, double y, double width, double height, ReportColor stroke, double strokeWidthMm,
            ReportColor? fill, double cornerRadiusMm = 0);
        void DrawEllipse(double x, double y, double width, double height, ReportColor stroke, double strokeWidthMm, ReportColor? fill);
        void DrawText(double x, double y, double width, double height, string text, string fontFamily, double fontSizePt,
            bool bold, bool italic, ReportColor color, TextAlignment align, VerticalAlignment valign, bool wordWrap = true);
        TextSize MeasureText(string text, string fontFamily, double fontSizePt, bool bold, bool italic, double maxWidthMm, bool wordWrap);
        void DrawImage(double x, double y, double width, double height, byte[] imageData, ImageFit fit);
    }
}
