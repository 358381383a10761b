/*
 * Draws one row-flow column's text into a cell rectangle, choosing a strategy from the column's
 * Overflow mode. Ellipsis shortens the text by a character-width estimate, while Wrap and Clip
 * draw at the requested size. Fit, also used for any other value, measures through the canvas and
 * binary-searches a size between the resolved minimum and the requested size before wrapping at
 * the minimum. All drawing goes through DrawSimple, so text is always black and vertically
 * centred.
 */
using System;
using LiteReport.Engine.Canvas;
using LiteReport.Engine.Model;

namespace LiteReport.Engine.Rendering
{
    // 셀 텍스트 너비 맞춤. Fit: 요청 크기→MinFontSizePt 축소, 그래도 넘치면 줄바꿈·클립.
    internal static class CellTextFit
    {
        public const double DefaultMinFontSizePt = 6d;

        public static void Draw(
            IReportCanvas canvas,
            double x,
            double y,
            double width,
            double height,
            string text,
            RowFlowColumn col)
        {
            if (canvas == null || string.IsNullOrEmpty(text) || width <= 0d || height <= 0d)
            {
                return;
            }

            // A blank family falls back to a fixed default font, and a size of zero or less falls
            // back to 9 pt.
            string family = string.IsNullOrWhiteSpace(col.FontFamily) ? "Malgun Gothic" : col.FontFamily;
            double requested = col.FontSizePt > 0d
                ? col.FontSizePt
                : 9d;
            double minPt = ResolveMinFontSizePt(col.MinFontSizePt, requested);

            switch (col.Overflow)
            {
                case TextOverflowMode.Ellipsis:
                    // Ellipsis, Wrap and Clip keep the requested size; only Fit changes it.
                    DrawSimple(canvas, x, y, width, height, ApplyEllipsisApprox(text, width, requested), family, requested, col.Bold, col.Italic, col.Align, false);
                    break;
                case TextOverflowMode.Wrap:
                    DrawSimple(canvas, x, y, width, height, text, family, requested, col.Bold, col.Italic, col.Align, true);
                    break;
                case TextOverflowMode.Clip:
                    DrawSimple(canvas, x, y, width, height, text, family, requested, col.Bold, col.Italic, col.Align, false);
                    break;
                default:
                    DrawFit(canvas, x, y, width, height, text, family, requested, minPt, col.Bold, col.Italic, col.Align);
                    break;
            }
        }

        // 0 이하 미설정 → 6pt. 요청 크기보다 크면 요청 크기로 낮춤.
        public static double ResolveMinFontSizePt(double minFontSizePt, double requestedPt)
        {
            // Examples: (0, 9) gives 6, (8, 5) gives 5, and (0.5, 9) gives 0.5 raised to 1 by the
            // final floor; a non-positive request skips the cap.
            double min = minFontSizePt > 0d ? minFontSizePt : DefaultMinFontSizePt;
            if (requestedPt > 0d && min > requestedPt)
            {
                min = requestedPt;
            }

            return Math.Max(1d, min);
        }

        private static void DrawFit(
            IReportCanvas canvas,
            double x,
            double y,
            double width,
            double height,
            string text,
            string family,
            double requestedPt,
            double minPt,
            bool bold,
            bool italic,
            TextAlignment align)
        {
            // One unwrapped line is measured first; 0.15 mm of overshoot is tolerated here and in
            // every later check.
            TextSize full = canvas.MeasureText(text, family, requestedPt, bold, italic, width, false);
            if (full.WidthMm <= width + 0.15)
            {
                DrawSimple(canvas, x, y, width, height, text, family, requestedPt, bold, italic, align, false);
                return;
            }

            // lo is kept as a size known to fit and hi as one that overflows; bestPt starts at
            // minPt so a search where nothing fits still ends on the minimum.
            double lo = minPt;
            double hi = requestedPt;
            double bestPt = minPt;

            // Ten halvings narrow the range to about a thousandth of its width, roughly 0.003 pt
            // for 9 to 6 pt; if the text first fits at 7.2 pt, bestPt ends just under 7.2.
            for (int i = 0; i < 10; i++)
            {
                double mid = (lo + hi) * 0.5d;
                TextSize shrink = canvas.MeasureText(text, family, mid, bold, italic, width, false);
                if (shrink.WidthMm <= width + 0.15)
                {
                    bestPt = mid;
                    lo = mid;
                }
                else
                {
                    hi = mid;
                }
            }

            // The minimum itself is never measured during the search, so this extra measurement
            // decides between one shrunken line and wrapping.
            TextSize atBest = canvas.MeasureText(text, family, bestPt, bold, italic, width, false);
            if (atBest.WidthMm <= width + 0.15)
            {
                DrawSimple(canvas, x, y, width, height, text, family, bestPt, bold, italic, align, false);
                return;
            }

            // 최소 크기에서도 한 줄이 넘치면 줄바꿈 + 셀 높이로 클립
            DrawSimple(canvas, x, y, width, height, text, family, minPt, bold, italic, align, true);
        }

        private static void DrawSimple(
            IReportCanvas canvas,
            double x,
            double y,
            double width,
            double height,
            string text,
            string family,
            double fontSizePt,
            bool bold,
            bool italic,
            TextAlignment align,
            bool wordWrap)
        {
            canvas.DrawText(
                x,
                y,
                width,
                height,
                text,
                family,
                fontSizePt,
                bold,
                italic,
                ReportColor.Black,
                align,
                VerticalAlignment.Middle,
                wordWrap);
        }

        // PDF 백엔드가 Ellipsis 미구현일 수 있어 엔진에서 대략적으로 처리
        private static string ApplyEllipsisApprox(string text, double widthMm, double fontSizePt)
        {
            // Character width is estimated rather than measured, at 0.35 mm per point with a 1.5
            // mm floor; at 9 pt that is 3.15 mm, so a 20 mm cell keeps (int)6.35 = 6 characters
            // and a 10-character text becomes its first 5 plus an ellipsis.
            double charW = Math.Max(1.5, fontSizePt * 0.35);
            int maxChars = Math.Max(1, (int)(widthMm / charW));
            if (text.Length <= maxChars)
            {
                return text;
            }

            // With room for one character only the ellipsis itself is returned.
            if (maxChars <= 1)
            {
                return "…";
            }

            return text.Substring(0, maxChars - 1) + "…";
        }
    }
}
