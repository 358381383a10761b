/*
 * Holds optional per-margin overrides and merges them into a document's page setup at render time;
 * each margin that is set replaces the source value and each null one keeps it.
 */
using LiteReport.Engine.Model;

namespace LiteReport.Engine.Rendering
{
    // 런타임/자동 저장 등에서 페이지 여백만 오버라이드할 때 사용.
    public sealed class RenderOptions
    {
        public double? MarginLeft { get; set; }

        public double? MarginRight { get; set; }

        public double? MarginTop { get; set; }

        public double? MarginBottom { get; set; }

        public bool HasMarginOverride =>
            this.MarginLeft.HasValue
            || this.MarginRight.HasValue
            || this.MarginTop.HasValue
            || this.MarginBottom.HasValue;

        // 문서의 PageSetup에 런타임 여백을 덮어씌운 PageSetup을 반환.
        public static PageSetup ResolvePage(PageSetup source, RenderOptions options)
        {
            if (source == null)
            {
                throw new System.ArgumentNullException(nameof(source));
            }

            // Without any override the same source instance is returned, not a copy, so changes to
            // the result also change the document's page.
            if (options == null || !options.HasMarginOverride)
            {
                return source;
            }

            // Only size, orientation and the four margins are copied; with MarginLeft 5 and the
            // rest null, only the left margin differs from the source.
            return new PageSetup
            {
                Width = source.Width,
                Height = source.Height,
                Orientation = source.Orientation,
                MarginLeft = options.MarginLeft ?? source.MarginLeft,
                MarginRight = options.MarginRight ?? source.MarginRight,
                MarginTop = options.MarginTop ?? source.MarginTop,
                MarginBottom = options.MarginBottom ?? source.MarginBottom
            };
        }
    }
}
