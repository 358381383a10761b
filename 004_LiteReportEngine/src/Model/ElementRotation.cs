/*
 * Decides which elements may be rotated and computes the axis-aligned box a rotated element
 * covers, in millimetres. Angles are normalised to 0..359, check boxes are snapped to the nearest
 * quarter turn, and unsupported types count as unrotated. The box comes from rotating the four
 * corners about the element's centre and taking their extremes.
 */
using System;

namespace LiteReport.Engine.Model
{
    /// <summary>회전 본문 지원·바운드 계산. 체크박스는 직교 각도만.</summary>
    public static class ElementRotation
    {
        public static bool IsSupported(Element element)
        {
            if (element == null) return false;
            // Line elements are not listed, so EffectiveDegrees ignores their RotationDegrees.
            return element is TextElement or FieldElement or RectElement or EllipseElement or ImageElement or BarcodeElement or CheckBoxElement;
        }

        public static bool IsOrthoOnly(Element element) => element is CheckBoxElement;

        public static int Normalize(int degrees)
        {
            // The C# remainder keeps the dividend's sign, so -90 gives -90 and is shifted to 270,
            // while 450 gives 90.
            int d = degrees % 360;
            if (d < 0) d += 360;
            return d;
        }

        public static int SnapOrtho(int degrees)
        {
            int n = Normalize(degrees);
            // Rounds to the nearest quarter turn: 46 becomes 90, and 350 becomes 4 quarters, which
            // % 4 wraps to 0. Midpoints use banker's rounding, so 45 snaps to 0 and 135 to 180.
            int q = (int)Math.Round(n / 90.0) % 4;
            if (q < 0) q += 4;
            return q * 90;
        }

        public static int EffectiveDegrees(Element element)
        {
            if (element == null || !IsSupported(element)) return 0;
            int deg = Normalize(element.RotationDegrees);
            if (IsOrthoOnly(element)) return SnapOrtho(deg);
            return deg;
        }

        /// <summary>회전 후 AABB (mm).</summary>
        public static void GetAxisAlignedBoundsMm(
            Element element,
            out double left,
            out double top,
            out double right,
            out double bottom)
        {
            // element must not be null, because its position is read with no check.
            double x = element.X;
            double y = element.Y;
            // Width and height are floored at 0.01 mm, so a zero-size element still yields a
            // non-empty box.
            double w = Math.Max(0.01, element.Width);
            double h = Math.Max(0.01, element.Height);
            int deg = EffectiveDegrees(element);

            if (deg == 0)
            {
                left = x;
                top = y;
                right = x + w;
                bottom = y + h;
                return;
            }

            double cx = x + w / 2.0;
            double cy = y + h / 2.0;
            double rad = deg * Math.PI / 180.0;
            double cos = Math.Cos(rad);
            double sin = Math.Sin(rad);

            // The bounds start inverted so that the first corner always overwrites them.
            left = double.MaxValue;
            top = double.MaxValue;
            right = double.MinValue;
            bottom = double.MinValue;

            SpanCorners(x, y, w, h, cx, cy, cos, sin, ref left, ref top, ref right, ref bottom);
        }

        private static void SpanCorners(
            double x,
            double y,
            double w,
            double h,
            double cx,
            double cy,
            double cos,
            double sin,
            ref double left,
            ref double top,
            ref double right,
            ref double bottom)
        {
            AddCorner(x, y, cx, cy, cos, sin, ref left, ref top, ref right, ref bottom);
            AddCorner(x + w, y, cx, cy, cos, sin, ref left, ref top, ref right, ref bottom);
            AddCorner(x + w, y + h, cx, cy, cos, sin, ref left, ref top, ref right, ref bottom);
            AddCorner(x, y + h, cx, cy, cos, sin, ref left, ref top, ref right, ref bottom);
        }

        private static void AddCorner(
            double px,
            double py,
            double cx,
            double cy,
            double cos,
            double sin,
            ref double left,
            ref double top,
            ref double right,
            ref double bottom)
        {
            double dx = px - cx;
            double dy = py - cy;
            // Rotates the corner about (cx, cy). Example: a 20 x 10 box at 0,0 turned 90 degrees
            // gives a box spanning about 5..15 in x and -5..15 in y.
            double qx = cx + dx * cos - dy * sin;
            double qy = cy + dx * sin + dy * cos;
            if (qx < left) left = qx;
            if (qy < top) top = qy;
            if (qx > right) right = qx;
            if (qy > bottom) bottom = qy;
        }
    }
}
