/*
 * Implements the canvas with every drawing call doing nothing. A layout can then run to count
 * pages and get rough text sizes without any real rendering.
 */
using System;
using LiteReport.Engine.Model;

namespace LiteReport.Engine.Canvas
{
    /// <summary>테스트·검증용 — 실제 그리기 없이 페이지 수만 세는 캔버스.</summary>
    public sealed class NullReportCanvas : IReportCanvas
    {
        public int PageCount { get; private set; }

        public void BeginPage(double widthMm, double heightMm) => PageCount++;
        public void EndPage() { }
        public void PushClipRect(double x, double y, double width, double height, double cornerRadiusMm = 0) { }
        public void PopClip() { }
        public void PushRotation(double centerXMm, double centerYMm, int degreesClockwise) { }
        public void PopTransform() { }
        public void DrawLine(double x1, double y1, double x2, double y2, ReportColor color, double strokeWidthMm) { }
        public void DrawRect(double x, double y, double width, double height, ReportColor stroke, double strokeWidthMm,
            ReportColor? fill, double cornerRadiusMm = 0) { }
        public void DrawEllipse(double x, double y, double width, double height, ReportColor stroke, double strokeWidthMm, ReportColor? fill) { }
        public void DrawText(double x, double y, double width, double height, string text, string fontFamily, double fontSizePt,
            bool bold, bool italic, ReportColor color, TextAlignment align, VerticalAlignment valign, bool wordWrap = true) { }

        public TextSize MeasureText(string text, string fontFamily, double fontSizePt, bool bold, bool italic, double maxWidthMm, bool wordWrap)
        {
            if (string.IsNullOrEmpty(text) || fontSizePt <= 0) return new TextSize(0, 0);
            // 0.352777778 converts points to millimetres (1 pt = 1/72 inch). Each character is
            // estimated as one point-size wide, or 90% of that when not bold, and each line as
            // 1.25 times the font height.
            double charW = fontSizePt * 0.352777778 * (bold ? 1.0 : 0.9);
            double lineH = fontSizePt * 0.352777778 * 1.25;
            int len = text.Length;
            if (!wordWrap || maxWidthMm <= 0)
                return new TextSize(len * charW, lineH);
            // For example, 10 pt regular text gives charW 3.175 mm, so a 30 mm width holds 9
            // characters. Then 25 characters need (25+8)/9 = 3 lines, giving 30 mm by about 13.2
            // mm. At least one character fits per line, and charW is floored at 0.1 to avoid
            // dividing by zero.
            int perLine = Math.Max(1, (int)(maxWidthMm / Math.Max(0.1, charW)));
            int lines = Math.Max(1, (len + perLine - 1) / perLine);
            return new TextSize(Math.Min(maxWidthMm, len * charW), lines * lineH);
        }

        public void DrawImage(double x, double y, double width, double height, byte[] imageData, ImageFit fit) { }
    }
}
