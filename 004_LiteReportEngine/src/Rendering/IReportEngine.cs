/*
 * Declares the engine's entry points: laying out a document alone, and rendering a document with
 * report data onto any IReportCanvas. Both have an overload taking RenderOptions, and a further
 * call reads the data contract a document requires.
 */
using LiteReport.Engine.Canvas;
using LiteReport.Engine.Layout;
using LiteReport.Engine.Model;

namespace LiteReport.Engine.Rendering
{
    public interface IReportEngine
    {
        /// <summary>문서 → 레이아웃만 수행.</summary>
        LayoutResult Layout(Document document);

        LayoutResult Layout(Document document, RenderOptions options);

        RenderResult Render(Document document, ReportData data, IReportCanvas canvas);

        RenderResult Render(Document document, ReportData data, IReportCanvas canvas, RenderOptions options);

        /// <summary>
        /// 문서가 요구하는 데이터 계약을 돌려준다.
        /// </summary>
        DataContract GetDataContract(Document document);
    }
}
