/*
 * Turns a Document and ReportData into drawing calls on an IReportCanvas, one page at a time.
 * Render resolves the page setup and runs LayoutEngine once to get the cell rectangles, then
 * estimates the page count. It then repeats a page pass: every layout cell is stamped with its
 * template, cut-band guide lines are drawn, and per-table row cursors advance by the data rows the
 * first cell drew. Those cursors are the only state carried from page to page. The loop ends when
 * no continuing RowFlow table has unread rows, and stops early at the 500-page limit or on a page
 * that makes no progress.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using LiteReport.Engine.Canvas;
using LiteReport.Engine.Layout;
using LiteReport.Engine.Model;

namespace LiteReport.Engine.Rendering
{
    /// <summary>
    /// Document + ReportData → Canvas. 앱은 이 엔진만 호출한다.
    /// </summary>
    public sealed class ReportEngine : IReportEngine
    {
        public LayoutResult Layout(Document document)
        {
            // Passing null options lets RenderOptions.ResolvePage decide the page from
            // document.Page alone, the same path Render takes when it gets no options.
            return Layout(document, null);
        }

        public LayoutResult Layout(Document document, RenderOptions options)
        {
            if (document == null)
            {
                throw new ArgumentNullException(nameof(document));
            }

            // Page resolution runs before the layout, so options that override size or orientation
            // change the cell rectangles returned here.
            PageSetup page = RenderOptions.ResolvePage(document.Page, options);
            return LayoutEngine.Recalculate(page, document.Grid);
        }

        /// <summary>RowFlow 바인딩 등에 필요한 데이터 구조 계약.</summary>
        public DataContract GetDataContract(Document document)
        {
            if (document == null)
            {
                throw new ArgumentNullException(nameof(document));
            }

            // Plain value keys go into an ordinal HashSet to drop duplicates, and are sorted at
            // the end. Table columns are kept per TableKey in first-seen order instead.
            var contract = new DataContract();
            var valueSet = new HashSet<string>(StringComparer.Ordinal);

            foreach (CellTemplate template in document.Templates)
            {
                foreach (Element element in template.Elements)
                {
                    // A single element is tested against all three bindable types. Only
                    // FieldElement, CheckBoxElement and BarcodeElement add value keys, and an
                    // empty BindingKey is ignored.
                    var field = element as FieldElement;
                    if (field != null && !string.IsNullOrEmpty(field.BindingKey))
                    {
                        valueSet.Add(field.BindingKey);
                    }

                    var checkBox = element as CheckBoxElement;
                    if (checkBox != null && !string.IsNullOrEmpty(checkBox.BindingKey))
                    {
                        valueSet.Add(checkBox.BindingKey);
                    }

                    var barcode = element as BarcodeElement;
                    if (barcode != null && !string.IsNullOrEmpty(barcode.BindingKey))
                    {
                        valueSet.Add(barcode.BindingKey);
                    }
                }

                foreach (RowFlowRegion flow in template.RowFlows)
                {
                    if (string.IsNullOrEmpty(flow.TableKey))
                    {
                        continue;
                    }

                    // EnsureColumns is called before Columns is read, the same as StampRowFlow
                    // does, so the contract lists the columns that rendering would use.
                    flow.EnsureColumns();
                    IList<string> columns;
                    // Flows that share a TableKey, even in different templates, merge into one
                    // column list. Example: flows with columns [A,B] and [B,C] on the same table
                    // give [A,B,C].
                    if (!contract.TableColumns.TryGetValue(flow.TableKey, out columns))
                    {
                        columns = new List<string>();
                        contract.TableColumns[flow.TableKey] = columns;
                    }

                    foreach (RowFlowColumn col in flow.Columns)
                    {
                        // List.Contains keeps each binding key once per table while keeping the
                        // order it was first seen in.
                        if (!string.IsNullOrEmpty(col.BindingKey) && !columns.Contains(col.BindingKey))
                        {
                            columns.Add(col.BindingKey);
                        }
                    }
                }
            }

            // Ordinal sorting makes the key list stable across cultures and runs.
            contract.ValueKeys = valueSet.OrderBy(k => k, StringComparer.Ordinal).ToList();
            return contract;
        }

        public RenderResult Render(Document document, ReportData data, IReportCanvas canvas)
        {
            return Render(document, data, canvas, null);
        }

        public RenderResult Render(Document document, ReportData data, IReportCanvas canvas, RenderOptions options)
        {
            // Null arguments are reported through RenderResult.Fail rather than thrown, unlike
            // Layout and GetDataContract, so callers of Render only need to check the result.
            if (document == null)
            {
                return RenderResult.Fail("INVALID_ARGUMENT", "Document가 null입니다.");
            }

            if (data == null)
            {
                return RenderResult.Fail("INVALID_ARGUMENT", "ReportData가 null입니다.");
            }

            if (canvas == null)
            {
                return RenderResult.Fail("INVALID_ARGUMENT", "IReportCanvas가 null입니다.");
            }

            var result = RenderResult.Ok();

            try
            {
                PageSetup page = RenderOptions.ResolvePage(document.Page, options);

                LayoutResult layout;
                // The inner catch turns a layout exception into LAYOUT_FAILED with its message.
                // Any other exception in the outer try becomes RENDER_FAILED.
                try
                {
                    layout = LayoutEngine.Recalculate(page, document.Grid);
                }
                catch (Exception ex)
                {
                    return RenderResult.Fail("LAYOUT_FAILED", "레이아웃 계산 실패: " + ex.Message);
                }

                // There is one cursor per distinct TableKey, starting at 0. Every cell and every
                // page reads these shared positions, and only AdvanceCursors moves them.
                Dictionary<string, int> cursors = CreateRowCursors(document);
                // The estimate is computed once, before any drawing. {PageCount} therefore uses
                // this simulated value, and text drawing raises it to the current page number if
                // the real run goes further.
                int totalPages = EstimatePageCount(document, data);

                // The page number is checked before BeginPage, so page 501 is never begun. The
                // loop then breaks with TOO_MANY_PAGES set on the result that is returned.
                const int maxPages = 500;
                int pageNumber = 0;
                // The do-while always produces at least one page, even when the document has no
                // RowFlow tables or no rows.
                do
                {
                    pageNumber++;
                    if (pageNumber > maxPages)
                    {
                        result.Success = false;
                        result.ErrorCode = "TOO_MANY_PAGES";
                        result.ErrorMessage = "페이지 수가 과도합니다. RowHeight/데이터 수를 확인하세요.";
                        break;
                    }

                    // BeginPage is paired with EndPage in the finally block below. That block also
                    // runs when the no-progress failure returns from inside the try.
                    canvas.BeginPage(page.EffectiveWidth, page.EffectiveHeight);
                    try
                    {
                        // Only the first cell's drawn counts are kept. Cursors do not move until
                        // every cell is stamped, so all cells on a page start from the same rows,
                        // and the page advances by what cell 0 drew.
                        IDictionary<string, int> drawn = null;

                        foreach (CellRect cell in layout.Cells)
                        {
                            CellTemplate template = ResolveTemplate(document, cell.Index);
                            IDictionary<string, int> cellDrawn = StampTemplate(
                                document, template, cell, data, canvas, result, cursors, pageNumber, totalPages);
                            if (drawn == null)
                            {
                                drawn = cellDrawn;
                            }
                        }

                        // Cut bands are drawn after all cells so the dashed guides sit on top of
                        // cell content.
                        DrawCutBands(canvas, document.Grid, layout);

                        if (drawn != null)
                        {
                            // Counts are summed over all tables. Example: {orders: 0, items: 3}
                            // gives 3, so the page counts as progress even though one table drew
                            // nothing.
                            int drawnRows = 0;
                            foreach (int n in drawn.Values)
                            {
                                drawnRows += n;
                            }

                            // 이 페이지에서 한 행도 그리지 못했는데 더 그릴 행이 남아 있으면 진행 불가. 첫 페이지는
                            // 연속 페이지 전용 표가 아직 행을 쓰지 않으므로 2페이지부터 본다.
                            if (drawnRows == 0 && pageNumber > 1 && HasRemainingRows(document, data, cursors))
                            {
                                return RenderResult.Fail(
                                    "ROWFLOW_NO_PROGRESS",
                                    "RowFlow 영역에 행을 배치하지 못했습니다. Height/RowHeight를 확인하세요.");
                            }

                            // Cursors move only after the progress check. The next
                            // HasRemainingRows test in the while condition then sees the new
                            // positions.
                            AdvanceCursors(cursors, drawn);
                        }
                    }
                    finally
                    {
                        try
                        {
                            // A failing EndPage is recorded as a warning instead of thrown, so it
                            // neither hides an earlier return nor stops the next page.
                            canvas.EndPage();
                        }
                        catch (Exception endEx)
                        {
                            result.HasWarnings = true;
                            result.Issues.Add(new RenderIssue { Message = "EndPage 실패: " + endEx.Message });
                        }
                    }
                }
                while (HasRemainingRows(document, data, cursors));
            }
            catch (Exception ex)
            {
                return RenderResult.Fail("RENDER_FAILED", "렌더 중 오류: " + ex.Message);
            }

            return result;
        }

        private static void DrawCutBands(IReportCanvas canvas, GridSetup grid, LayoutResult layout)
        {
            // An empty layout has no cell to measure guide positions from, so nothing is drawn.
            if (canvas == null || grid == null || layout == null || layout.Cells.Count == 0)
            {
                return;
            }

            RectMm content = layout.ContentRect;
            // The guide colour and 0.15 width are fixed and do not come from the document.
            var sep = new ReportColor(90, 90, 90, 255);
            const double sepW = 0.15;

            // Negative band sizes and gaps are clamped to zero. A band size of 0 turns that
            // direction off, while the gap only shifts where the line sits.
            double cbx = Math.Max(0, grid.CutBandX);
            double cby = Math.Max(0, grid.CutBandY);
            double gapX = Math.Max(0, grid.GapX);
            double gapY = Math.Max(0, grid.GapY);

            if (cby > 0 && grid.Rows >= 2)
            {
                // There is one horizontal guide between each pair of adjacent rows, measured from
                // the cell in column 0. Example: a cell at Y=10 with height 60 and GapY 4 puts the
                // line at 74, across the whole content width.
                for (int r = 0; r < grid.Rows - 1; r++)
                {
                    CellRect below = FindCell(layout, 0, r);
                    if (below == null)
                    {
                        continue;
                    }

                    // The line is placed below the lower cell edge plus the full gap, not at the
                    // middle of the gap.
                    double yLine = below.OuterRect.Y + below.OuterRect.Height + gapY;
                    DrawDashedHorizontal(canvas, content.X, content.X + content.Width, yLine, sep, sepW);
                }
            }

            if (cbx > 0 && grid.Cols >= 2)
            {
                // Vertical guides are measured the same way from the cells in row 0. Each one
                // spans the full content height.
                for (int c = 0; c < grid.Cols - 1; c++)
                {
                    CellRect right = FindCell(layout, c, 0);
                    if (right == null)
                    {
                        continue;
                    }

                    double xLine = right.OuterRect.X + right.OuterRect.Width + gapX;
                    DrawDashedVertical(canvas, content.Y, content.Y + content.Height, xLine, sep, sepW);
                }
            }
        }

        private static CellRect FindCell(LayoutResult layout, int col, int row)
        {
            // This is a linear search that returns the first cell matching column and row, or null
            // when the layout has no cell there.
            foreach (CellRect c in layout.Cells)
            {
                if (c.Col == col && c.Row == row)
                {
                    return c;
                }
            }

            return null;
        }

        private static void DrawDashedHorizontal(
            IReportCanvas canvas, double x1, double x2, double y,
            ReportColor color, double strokeWidthMm)
        {
            // An empty or reversed span draws nothing.
            if (x2 <= x1)
            {
                return;
            }

            const double dash = 2.0;
            const double gap = 1.2;
            // The dash pattern repeats every 3.2 units, and the last dash is clipped to the end.
            // Example: x1=0 and x2=10 draw 0–2, 3.2–5.2, 6.4–8.4 and 9.6–10.
            for (double x = x1; x < x2; x += dash + gap)
            {
                double xe = Math.Min(x + dash, x2);
                canvas.DrawLine(x, y, xe, y, color, strokeWidthMm);
            }
        }

        private static void DrawDashedVertical(
            IReportCanvas canvas, double y1, double y2, double x,
            ReportColor color, double strokeWidthMm)
        {
            if (y2 <= y1)
            {
                return;
            }

            const double dash = 2.0;
            const double gap = 1.2;
            // This mirrors DrawDashedHorizontal along the Y axis with the same 2.0 dash and 1.2
            // gap.
            for (double y = y1; y < y2; y += dash + gap)
            {
                double ye = Math.Min(y + dash, y2);
                canvas.DrawLine(x, y, x, ye, color, strokeWidthMm);
            }
        }

        /// <summary>
        /// 레이아웃/페이지네이션 없이 RowFlow 소비량까지 시뮬레이션해 필요한 총 페이지 수를 추정한다.
        /// {Page} / {PageCount} 토큰 해석에 사용.
        /// </summary>
        /// <remarks>
        /// StampRowFlow와 동일하게 첫 페이지(FirstPageRowCount/MaxRowCount>0)는
        /// '남은 행 수'와 무관하게 고정 슬롯을 소비한다. 모든 페이지가 행으로 채워진다는
        /// 가정 하에, 첫 페이지에 X슬롯, 연속 페이지에 Y슬롯을 소비하며 남은 행이 없을 때까지 시뮬레이션.
        /// </remarks>
        public static int EstimatePageCount(Document document, ReportData data)
        {
            // A document with no templates, or a missing data set, counts as one page.
            if (document?.Templates == null || document.Templates.Count == 0)
            {
                return 1;
            }

            if (data == null)
            {
                return 1;
            }

            int maxPages = 1;
            foreach (CellTemplate template in document.Templates)
            {
                if (template.RowFlows == null)
                {
                    continue;
                }

                // The lift is worked out once per template, and every flow in that template uses
                // it on pages where it applies.
                double liftY = ComputeContinuationLiftY(template);

                foreach (RowFlowRegion flow in template.RowFlows)
                {
                    // Flows that StampRowFlow would skip are skipped here too: no row height, or
                    // neither a height nor a design slot count.
                    if (flow.RowHeight <= 0)
                    {
                        continue;
                    }

                    if (flow.Height <= 0 && flow.ResolveDesignSlotCount() <= 0)
                    {
                        continue;
                    }

                    // First-page-only flows and flows with no rows never add pages, which matches
                    // HasRemainingRows ignoring them.
                    if (string.IsNullOrEmpty(flow.TableKey)
                        || flow.PageScope == ElementPageScope.FirstPageOnly
                        || !data.TryGetTable(flow.TableKey, out IList<IDictionary<string, object>> rows)
                        || rows == null || rows.Count == 0)
                    {
                        continue;
                    }

                    int remaining = rows.Count;
                    int page = 0;
                    // Every counted page uses at least one slot, so the loop always ends. A
                    // Continuation flow spends page 1 without using rows and always gets the lift.
                    // An All flow gets the lift from page 2 onward.
                    while (remaining > 0)
                    {
                        page++;
                        // 연속 페이지 전용 영역은 첫 페이지에서 행을 소비하지 않는다.
                        bool skipPage = page == 1 && flow.PageScope == ElementPageScope.Continuation;
                        if (!skipPage)
                        {
                            double boost = page > 1 && flow.PageScope == ElementPageScope.All ? liftY : 0;
                            if (flow.PageScope == ElementPageScope.Continuation)
                            {
                                boost = liftY;
                            }

                            // Example with geometry slots: a body of 50 and RowHeight 5 gives 10
                            // slots, and a lift of 30 gives 80/5 = 16. Then 25 rows use 10 slots
                            // on page 1 and 16 on page 2, which makes 2 pages.
                            int slot = Math.Max(1, ResolveSlotCountForStamp(flow, page, boost));
                            remaining -= slot;
                        }
                    }

                    // The result is the largest page count over all flows, since every table has
                    // to finish before paging stops.
                    if (page > maxPages)
                    {
                        maxPages = page;
                    }
                }
            }

            return Math.Max(1, maxPages);
        }

        private static bool ShouldDrawOnPage(ElementPageScope scope, int pageNumber)
        {
            switch (scope)
            {
                case ElementPageScope.FirstPageOnly:
                    // Page numbers start at 1. Any scope other than FirstPageOnly or Continuation
                    // is drawn on every page.
                    return pageNumber <= 1;
                case ElementPageScope.Continuation:
                    return pageNumber > 1;
                default:
                    return true;
            }
        }

        /// <summary>
        /// Measures how far the lowest visible first-page-only item reaches down. That is the
        /// height freed on later pages, where continuing content moves up by this amount.
        /// </summary>
        private static double ComputeContinuationLiftY(CellTemplate template)
        {
            double maxFirstY = 0;
            bool found = false;
            if (template.Elements != null)
            {
                foreach (Element el in template.Elements)
                {
                    if (!el.Visible || el.PageScope != ElementPageScope.FirstPageOnly)
                    {
                        continue;
                    }

                    found = true;
                    double y2;
                    // For a line, only its lower endpoint counts, because its Height is not its
                    // vertical extent.
                    if (el is LineElement line)
                    {
                        y2 = Math.Max(line.Y, line.Y2);
                    }
                    else
                    {
                        // A negative height is treated as 0. Example: an element at Y=10 with
                        // Height 25 makes the lift 35.
                        y2 = el.Y + Math.Max(0, el.Height);
                    }

                    if (y2 > maxFirstY)
                    {
                        maxFirstY = y2;
                    }
                }
            }

            if (template.RowFlows != null)
            {
                foreach (RowFlowRegion flow in template.RowFlows)
                {
                    // First-page-only RowFlow regions count by their design height, not by the
                    // rows they actually draw.
                    if (!flow.Visible || flow.PageScope != ElementPageScope.FirstPageOnly)
                    {
                        continue;
                    }

                    found = true;
                    double flowBottom = flow.Y + Math.Max(0, flow.Height);
                    if (flowBottom > maxFirstY)
                    {
                        maxFirstY = flowBottom;
                    }
                }
            }

            // With no first-page-only content nothing is freed, so continuing content stays at its
            // design position.
            if (!found)
            {
                return 0;
            }

            return Math.Max(0, maxFirstY);
        }

        private static int ResolveSlotCountForStamp(RowFlowRegion region, int pageNumber, double heightBoost)
        {
            // An explicit slot count from FirstPageRowCount or MaxRowCount overrides the geometry and
            // ignores the height boost.
            if (region.FirstPageRowCount > 0 || region.MaxRowCount > 0)
            {
                // Fixed-slot regions get their per-page count from the region itself, and a lift
                // never adds rows to them.
                return region.ResolveSlotCountForPage(pageNumber);
            }

            if (region.RowHeight <= 0)
            {
                return 0;
            }

            double body = region.ResolveBodyHeight() + Math.Max(0, heightBoost);
            // Truncation drops any partial row. Example: a body of 52 plus a boost of 0 at
            // RowHeight 5 gives 10 slots.
            return (int)(body / region.RowHeight);
        }

        /// <summary>
        /// 템플릿을 그리기 전에 각 RowFlow의 table 전체 집계를 바인딩 컨텍스트에 게시한다.
        /// </summary>
        private static void PublishGrandTotalsForTemplate(CellTemplate template, ReportData data)
        {
            if (template?.RowFlows == null || data == null)
            {
                return;
            }

            foreach (RowFlowRegion flow in template.RowFlows)
            {
                // Only flows whose columns aggregate something are totalled, and a missing table
                // is skipped without a warning.
                if (string.IsNullOrEmpty(flow.TableKey) || !flow.HasAnyColumnAggregate())
                {
                    continue;
                }

                if (!data.TryGetTable(flow.TableKey, out IList<IDictionary<string, object>> rows) || rows == null)
                {
                    continue;
                }

                // The sums cover every row of the table, not just the rows on the current page, so
                // grand totals are the same on every page.
                var sums = new Dictionary<string, double>(StringComparer.Ordinal);
                var counts = new Dictionary<string, int>(StringComparer.Ordinal);
                RowFlowAggregates.AccumulateAll(rows, sums, counts);
                RowFlowAggregates.PublishGrandTotals(data, flow.TableKey, flow.Columns, sums, counts);
            }
        }

        private static Dictionary<string, int> CreateRowCursors(Document document)
        {
            var cursors = new Dictionary<string, int>(StringComparer.Ordinal);
            foreach (CellTemplate template in document.Templates)
            {
                foreach (RowFlowRegion flow in template.RowFlows)
                {
                    // Flows that share a TableKey get one shared cursor, so they move through the
                    // same rows together.
                    if (!string.IsNullOrEmpty(flow.TableKey) && !cursors.ContainsKey(flow.TableKey))
                    {
                        cursors[flow.TableKey] = 0;
                    }
                }
            }

            return cursors;
        }

        /// <summary>
        /// 커서는 '페이지에 그려진 데이터 행'만큼만 진행한다.
        /// 슬롯 패딩 행(오버플로 방지용 빈 칸)은 그리더라도 데이터를 소비시키지 않는다.
        /// </summary>
        private static void AdvanceCursors(IDictionary<string, int> cursors, IDictionary<string, int> drawn)
        {
            // Counts for keys with no cursor are ignored. Each cursor moves by the data rows
            // drawn, and padding rows add nothing.
            foreach (KeyValuePair<string, int> kv in drawn)
            {
                if (cursors.ContainsKey(kv.Key))
                {
                    cursors[kv.Key] = cursors[kv.Key] + kv.Value;
                }
            }
        }

        private static bool HasRemainingRows(Document document, ReportData data, IDictionary<string, int> cursors)
        {
            // With no cursors there is no table that could need another page.
            if (cursors.Count == 0)
            {
                return false;
            }

            foreach (CellTemplate template in document.Templates)
            {
                foreach (RowFlowRegion flow in template.RowFlows)
                {
                    // First-page-only flows never keep paging going, and neither does a flow whose
                    // table is missing from the data.
                    if (string.IsNullOrEmpty(flow.TableKey)
                        || flow.PageScope == ElementPageScope.FirstPageOnly
                        || !cursors.TryGetValue(flow.TableKey, out int cursor))
                    {
                        continue;
                    }

                    if (!data.TryGetTable(flow.TableKey, out IList<IDictionary<string, object>> rows) || rows == null)
                    {
                        continue;
                    }

                    if (cursor < rows.Count)
                    {
                        return true;
                    }
                }
            }

            return false;
        }

        private static CellTemplate ResolveTemplate(Document document, int cellIndex)
        {
            // A document with no templates gets an empty default template, so every cell still has
            // something to stamp.
            if (document.Templates == null || document.Templates.Count == 0)
            {
                return new CellTemplate(); // Default 빈 템플릿
            }

            // In Shared mode every cell uses the first template and CellIndex is ignored.
            if (document.TemplateMode == TemplateMode.Shared)
            {
                return document.Templates[0];
            }

            // Otherwise the first template whose CellIndex matches is used, and the first template
            // is the fallback when none matches.
            foreach (CellTemplate t in document.Templates)
            {
                if (t.CellIndex == cellIndex)
                {
                    return t;
                }
            }

            return document.Templates[0];
        }

        /// <summary>
        /// 한 페이지의 셀 하나를 그린다. 이 페이지에서 그려진 RowFlow 테이블별 행 수를 반환.
        /// </summary>
        private static IDictionary<string, int> StampTemplate(
            Document document,
            CellTemplate template,
            CellRect cell,
            ReportData data,
            IReportCanvas canvas,
            RenderResult result,
            IDictionary<string, int> cursors,
            int pageNumber,
            int pageCount)
        {
            RectMm design = cell.DesignRect;
            var drawn = new Dictionary<string, int>(StringComparer.Ordinal);

            // The lift is applied only from page 2 on. Page 1 always draws at design positions.
            double continuationLiftY = pageNumber > 1
                ? ComputeContinuationLiftY(template)
                : 0;

            // This runs before the element loop, so the grand totals it publishes into data are in
            // place before any field reads data.
            PublishGrandTotalsForTemplate(template, data);

            // Drawing order is Z first, then Id by ordinal comparison, so elements with the same Z
            // still draw in a repeatable order.
            foreach (Element element in template.Elements
                         .OrderBy(e => e.Z)
                         .ThenBy(e => e.Id, StringComparer.Ordinal))
            {
                if (!element.Visible || !ShouldDrawOnPage(element.PageScope, pageNumber))
                {
                    continue;
                }

                // First-page-only and FixedOnPage elements keep their design Y. Everything else
                // moves up by the lift on later pages.
                double liftY = element.PageScope == ElementPageScope.FirstPageOnly || element.FixedOnPage
                    ? 0
                    : continuationLiftY;

                try
                {
                    // A failing element becomes a warning tagged with the cell and element, and
                    // the rest of the cell is still drawn.
                    DrawElement(document, element, design, data, canvas, pageNumber, pageCount, liftY);
                }
                catch (Exception ex)
                {
                    result.HasWarnings = true;
                    result.Issues.Add(new RenderIssue
                    {
                        CellIndex = cell.Index,
                        ElementId = element.Id ?? string.Empty,
                        ElementType = element.Type.ToString(),
                        Message = ex.Message
                    });
                }
            }

            foreach (RowFlowRegion flow in template.RowFlows)
            {
                if (!flow.Visible || !ShouldDrawOnPage(flow.PageScope, pageNumber))
                {
                    continue;
                }

                // Unlike elements, RowFlow regions have no FixedOnPage exemption, and only
                // FirstPageOnly keeps them at design Y.
                double liftY = flow.PageScope == ElementPageScope.FirstPageOnly ? 0 : continuationLiftY;

                try
                {
                    int flowDrawn = StampRowFlow(flow, design, data, canvas, cursors, liftY, pageNumber);
                    if (!string.IsNullOrEmpty(flow.TableKey))
                    {
                        // When several flows in one cell share a table, the largest count wins.
                        // Example: flows drawing 8 and 12 rows of one table record 12.
                        if (!drawn.TryGetValue(flow.TableKey, out int prev) || flowDrawn > prev)
                        {
                            drawn[flow.TableKey] = flowDrawn;
                        }
                    }
                }
                catch (Exception ex)
                {
                    result.HasWarnings = true;
                    result.Issues.Add(new RenderIssue
                    {
                        CellIndex = cell.Index,
                        ElementId = flow.Id ?? string.Empty,
                        ElementType = "RowFlow",
                        Message = ex.Message
                    });
                }
            }

            return drawn;
        }

        private static int StampRowFlow(
            RowFlowRegion region,
            RectMm design,
            ReportData data,
            IReportCanvas canvas,
            IDictionary<string, int> cursors,
            double offsetY,
            int pageNumber)
        {
            // A region with no row height draws nothing and reports 0 rows. Render then uses that
            // 0 in its progress check.
            if (region.RowHeight <= 0)
            {
                return 0;
            }

            region.EnsureColumns();
            // The height is synced from MaxRowCount before the emptiness check and the slot
            // calculation, so both see the updated Height.
            region.SyncHeightFromMaxRowCount();
            if (region.Height <= 0 && region.ResolveDesignSlotCount() <= 0)
            {
                return 0;
            }

            double effOffset = Math.Max(0, offsetY);
            // The lift is capped so the region's top never goes above the cell top. Example: Y=20
            // with a lift of 35 gives effY -15, so the offset becomes 20 and effY becomes 0.
            double effY = region.Y - effOffset;
            if (effY < 0)
            {
                effOffset += effY;
                effY = 0;
            }

            // 고정 슬롯이면 남은 행과 무관하게 늘 N행 칸을 그린다.
            bool useFixedSlots = region.FirstPageRowCount > 0 || region.MaxRowCount > 0;
            // With geometry-based slots, the height freed by the lift becomes extra body height.
            // Example: a body of 50 plus 20 at RowHeight 5 gives 14 slots instead of 10.
            double boost = useFixedSlots ? 0 : Math.Max(0, effOffset);
            int slotCount = ResolveSlotCountForStamp(region, pageNumber, boost);
            if (slotCount <= 0)
            {
                return 0;
            }

            IList<IDictionary<string, object>> rows = null;
            if (!string.IsNullOrEmpty(region.TableKey))
            {
                data.TryGetTable(region.TableKey, out rows);
            }

            // Without a TableKey the empty-string lookup finds no cursor and starts at 0. A
            // negative cursor is clamped to 0.
            cursors.TryGetValue(region.TableKey ?? string.Empty, out int cursor);
            if (cursor < 0)
            {
                cursor = 0;
            }

            int totalRemaining = rows == null ? 0 : Math.Max(0, rows.Count - cursor);
            int footerSlots = region.ResolveFooterSlotCount(false);
            // Geometry-based regions keep the non-final footer slots out of the data rows.
            // Fixed-slot regions use every slot for data.
            int slotsForRows = useFixedSlots ? slotCount : Math.Max(0, slotCount - footerSlots);
            bool tableFitsThisPage = totalRemaining <= slotsForRows;
            int footerRows = region.ResolveFooterSlotCount(tableFitsThisPage);

            // 마지막 페이지 Footer가 늘어나 남은 행이 슬롯에 다 들어가지 않으면 다음 페이지로 넘긴다.
            if (!useFixedSlots && tableFitsThisPage && footerRows > footerSlots)
            {
                int footerlessSlots = Math.Max(0, slotCount - footerRows);
                if (totalRemaining > footerlessSlots)
                {
                    tableFitsThisPage = false;
                    footerRows = footerSlots;
                    slotsForRows = Math.Max(0, slotCount - footerRows);
                }
                else
                {
                    slotsForRows = footerlessSlots;
                }
            }

            int totalSlotRows = slotsForRows + footerRows;
            // Fixed slots or any footer size the box from the slot count. Otherwise the box is the
            // design height plus the boost.
            double boxHeight = useFixedSlots || footerRows > 0
                ? region.HeightForSlotCount(Math.Max(1, totalSlotRows))
                : region.Height + boost;

            double absX = design.X + region.X;
            double absY = design.Y + effY;
            // Body rows start below the header band. ResolveBodyTop gives their offset from the
            // top of the region.
            double bodyY = absY + region.ResolveBodyTop();

            int dataDrawn = 0;
            double cornerRadius = Math.Max(0, region.CornerRadius);
            bool useClip = cornerRadius > 0;
            // With rounded corners, everything drawn up to the borders is clipped to the rounded
            // box. The finally block pops the clip even when drawing throws.
            if (useClip)
            {
                canvas.PushClipRect(absX, absY, region.Width, boxHeight, cornerRadius);
            }

            var pageSums = new Dictionary<string, double>(StringComparer.Ordinal);
            var pageCounts = new Dictionary<string, int>(StringComparer.Ordinal);
            var grandSums = new Dictionary<string, double>(StringComparer.Ordinal);
            var grandCounts = new Dictionary<string, int>(StringComparer.Ordinal);

            try
            {
                StampRowFlowHeader(region, design, canvas, effY);

                int rowsWithData = 0;
                for (int r = 0; r < slotsForRows; r++)
                {
                    double rowTop = bodyY + r * region.RowHeight;
                    // A slot has data only while cursor + r is still inside the table, so later
                    // slots become padding.
                    bool hasData = rows != null && cursor + r < rows.Count;

                    if (!hasData)
                    {
                        // 채움 행: 값 없이 열 배경만 그린다.
                        // MaxRowDrawContinue가 아니면 데이터 없는 행은 그리지 않음
                        if (!region.MaxRowDrawContinue)
                        {
                            break;
                        }

                        foreach (RowFlowColumn col in region.Columns)
                        {
                            StampRowFlowCellBackground(canvas, absX, rowTop, region.RowHeight, col);
                        }

                        // Padding rows count toward rowsWithData, so row lines are drawn under
                        // them, but they do not count toward dataDrawn.
                        rowsWithData++;
                        continue;
                    }

                    IDictionary<string, object> row = rows[cursor + r];

                    foreach (RowFlowColumn col in region.Columns)
                    {
                        StampRowFlowCell(canvas, absX, rowTop, region.RowHeight, row, col);
                    }

                    dataDrawn++;
                    rowsWithData++;
                }

                // Footer rows start right after the reserved body slots, not after the last drawn
                // row. Padding slots that break early leave a gap above the footer.
                double footerTop = bodyY + slotsForRows * region.RowHeight;
                int footerPosition = 0;

                if (footerRows > 0 || (region.ShowGrandTotal && region.HasAnyColumnAggregate()))
                {
                    // Page totals cover only the data rows drawn here, starting at the cursor.
                    // They are published into data under the table key before the footer rows are
                    // drawn.
                    RowFlowAggregates.Accumulate(rows, cursor, dataDrawn, pageSums, pageCounts);
                    string tableKey = region.TableKey ?? string.Empty;
                    RowFlowAggregates.PublishPageTotals(data, tableKey, region.Columns, pageSums, pageCounts);

                    if (region.ShowPageSubtotal && region.HasAnyColumnAggregate())
                    {
                        StampRowFlowFooterRow(
                            region,
                            canvas,
                            absX,
                            footerTop + footerPosition * region.RowHeight,
                            region.SubtotalLabel,
                            region.SubtotalBackColor,
                            pageSums,
                            pageCounts,
                            false);
                        // footerPosition counts the footer rows actually drawn, so the grand total
                        // sits below the subtotal when both are shown.
                        footerPosition++;
                    }

                    // The grand total is drawn only on the page where the rest of the table fits,
                    // after totalling every row again.
                    if (tableFitsThisPage && region.ShowGrandTotal && region.HasAnyColumnAggregate())
                    {
                        RowFlowAggregates.AccumulateAll(rows, grandSums, grandCounts);
                        RowFlowAggregates.PublishGrandTotals(data, tableKey, region.Columns, grandSums, grandCounts);
                        StampRowFlowFooterRow(
                            region,
                            canvas,
                            absX,
                            footerTop + footerPosition * region.RowHeight,
                            region.GrandTotalLabel,
                            region.GrandTotalBackColor,
                            grandSums,
                            grandCounts,
                            false);
                        footerPosition++;
                    }
                }

                // Grid lines are drawn after the rows and footers so they sit on top of the cell
                // backgrounds.
                if (region.GridWidth > 0)
                {
                    double headerH = region.ResolveHeaderHeight();
                    if (headerH > 0)
                    {
                        canvas.DrawLine(
                            absX, absY + headerH,
                            absX + region.Width, absY + headerH,
                            region.GridColor, region.GridWidth);
                    }

                    if (region.DrawRowLines)
                    {
                        for (int r = 0; r < rowsWithData; r++)
                        {
                            // Each line is drawn at the bottom edge of a row, so none is drawn at
                            // the top of the body, where the header line already is.
                            double lineY = bodyY + (r + 1) * region.RowHeight;
                            canvas.DrawLine(absX, lineY, absX + region.Width, lineY, region.GridColor, region.GridWidth);
                        }

                        for (int f = 0; f < footerPosition; f++)
                        {
                            double lineY = footerTop + (f + 1) * region.RowHeight;
                            canvas.DrawLine(absX, lineY, absX + region.Width, lineY, region.GridColor, region.GridWidth);
                        }
                    }
                }

                // The outer border is switched off here and drawn after the clip is popped, so the
                // rounded clip does not cut through half of its stroke.
                DrawRowFlowBorders(region, design, canvas, effY, boxHeight, false);
            }
            finally
            {
                if (useClip)
                {
                    canvas.PopClip();
                }
            }

            if (region.DrawOuterBorder && region.BorderWidth > 0)
            {
                canvas.DrawRect(absX, absY, region.Width, boxHeight, region.BorderColor, region.BorderWidth, null, cornerRadius);
            }

            return dataDrawn;
        }

        private static void StampRowFlowFooterRow(
            RowFlowRegion region,
            IReportCanvas canvas,
            double rowLeft,
            double rowTop,
            string label,
            ReportColor? backColor,
            IDictionary<string, double> sums,
            IDictionary<string, int> counts,
            bool drawRowLine = true)
        {
            // A background is painted only for a colour with non-zero alpha.
            if (backColor.HasValue && backColor.Value.A > 0)
            {
                canvas.DrawRect(rowLeft, rowTop, region.Width, region.RowHeight, backColor.Value, 0, backColor, 0);
            }

            // By default each footer row draws its own bottom line. StampRowFlow passes false
            // because it draws footer lines in its grid pass.
            if (drawRowLine && region.DrawRowLines && region.GridWidth > 0)
            {
                canvas.DrawLine(
                    rowLeft,
                    rowTop + region.RowHeight,
                    rowLeft + region.Width,
                    rowTop + region.RowHeight,
                    region.GridColor,
                    region.GridWidth);
            }

            // labelUsed carries forward whether an earlier column already took the label.
            // ResolveFooterCellText receives it and reports through markedLabelUsed whether this
            // column took it.
            bool labelUsed = false;
            foreach (RowFlowColumn col in region.Columns)
            {
                string text = RowFlowAggregates.ResolveFooterCellText(col, label, labelUsed, sums, counts, out bool markedLabelUsed);
                if (markedLabelUsed)
                {
                    labelUsed = true;
                }

                double padL = Math.Max(0, col.PaddingLeft);
                double padR = Math.Max(0, col.PaddingRight);
                // Footer text is always bold and black in the column's font, and the width never
                // drops below 1 after padding.
                canvas.DrawText(
                    rowLeft + col.X + padL,
                    rowTop,
                    Math.Max(1, col.Width - padL - padR),
                    region.RowHeight,
                    text,
                    col.FontFamily,
                    col.FontSizePt,
                    true,
                    col.Italic,
                    ReportColor.Black,
                    col.Align,
                    VerticalAlignment.Middle,
                    true);
            }
        }

        private static void StampRowFlowHeader(
            RowFlowRegion region,
            RectMm design,
            IReportCanvas canvas,
            double effY)
        {
            // A region with no header height draws no header. The body still starts at
            // ResolveBodyTop.
            double headerH = region.ResolveHeaderHeight();
            if (headerH <= 0)
            {
                return;
            }

            double absX = design.X + region.X;
            double absY = design.Y + effY;

            // The whole header band is painted first, and column backgrounds are drawn over it.
            if (region.HeaderBackColor.HasValue && region.HeaderBackColor.Value.A > 0)
            {
                canvas.DrawRect(
                    absX,
                    absY,
                    region.Width,
                    headerH,
                    region.HeaderBackColor.Value,
                    0,
                    region.HeaderBackColor,
                    0);
            }

            foreach (RowFlowColumn col in region.Columns)
            {
                if (col.BackColor.HasValue && col.BackColor.Value.A > 0)
                {
                    canvas.DrawRect(
                        absX + col.X,
                        absY,
                        col.Width,
                        headerH,
                        col.BackColor.Value,
                        0,
                        col.BackColor,
                        0);
                }

                // When a column has no header text, its binding key is shown instead.
                string text = string.IsNullOrEmpty(col.HeaderText) ? col.BindingKey : col.HeaderText;
                double padL = Math.Max(0, col.PaddingLeft);
                double padR = Math.Max(0, col.PaddingRight);
                canvas.DrawText(
                    absX + col.X + padL,
                    absY,
                    Math.Max(1, col.Width - padL - padR),
                    headerH,
                    text ?? string.Empty,
                    col.FontFamily,
                    col.FontSizePt,
                    true,
                    col.Italic,
                    ReportColor.Black,
                    col.HeaderAlign,
                    VerticalAlignment.Middle,
                    true);
            }
        }

        private static void DrawRowFlowBorders(
            RowFlowRegion region,
            RectMm design,
            IReportCanvas canvas,
            double effY,
            double effH,
            bool drawOuter = true)
        {
            double absX = design.X + region.X;
            double absY = design.Y + effY;
            double bottomY = absY + effH;

            if (region.DrawColumnLines && region.GridWidth > 0 && region.Columns.Count > 1)
            {
                for (int i = 0; i < region.Columns.Count - 1; i++)
                {
                    RowFlowColumn left = region.Columns[i];
                    double lineX = absX + left.X + left.Width;
                    // A divider that lies within 0.3 of the region's right edge is skipped,
                    // because it would overlap the outer border.
                    if (Math.Abs(left.X + left.Width - region.Width) < 0.3)
                    {
                        continue;
                    }

                    canvas.DrawLine(lineX, absY, lineX, bottomY, region.GridColor, region.GridWidth);
                }
            }

            foreach (RowFlowColumn col in region.Columns)
            {
                // An explicit false hides the right border. An unset flag shows it only if the
                // column sets a border colour or width. An explicit true shows it using the
                // region's grid colour and width as fallbacks.
                if (col.DrawRightBorder == false
                    || (col.DrawRightBorder != true && col.BorderColor == null && col.BorderWidth == null))
                {
                    continue;
                }

                double w = col.BorderWidth ?? region.GridWidth;
                if (w <= 0)
                {
                    continue;
                }

                double x = absX + col.X + col.Width;
                if (Math.Abs(col.X + col.Width - region.Width) < 0.3)
                {
                    continue;
                }

                canvas.DrawLine(x, absY, x, bottomY, col.BorderColor ?? region.GridColor, w);
            }

            // The outer rectangle uses the same corner radius as the clip, so the border follows
            // the rounded shape.
            if (drawOuter && region.DrawOuterBorder && region.BorderWidth > 0)
            {
                canvas.DrawRect(
                    absX,
                    absY,
                    region.Width,
                    effH,
                    region.BorderColor,
                    region.BorderWidth,
                    null,
                    Math.Max(0, region.CornerRadius));
            }
        }

        private static void StampRowFlowCellBackground(
            IReportCanvas canvas,
            double rowLeft,
            double rowTop,
            double rowHeight,
            RowFlowColumn col)
        {
            // Empty or fully transparent backgrounds are skipped. This is also the only drawing
            // done for padding rows.
            if (!col.BackColor.HasValue || col.BackColor.Value.A == 0)
            {
                return;
            }

            canvas.DrawRect(
                rowLeft + col.X,
                rowTop,
                col.Width,
                rowHeight,
                col.BackColor.Value,
                0,
                col.BackColor,
                0);
        }

        private static void StampRowFlowCell(
            IReportCanvas canvas,
            double rowLeft,
            double rowTop,
            double rowHeight,
            IDictionary<string, object> row,
            RowFlowColumn col)
        {
            double colLeft = rowLeft + col.X;

            // The background is drawn before the text so the text stays visible.
            StampRowFlowCellBackground(canvas, rowLeft, rowTop, rowHeight, col);

            string text = ResolveCellText(row, col);
            double padL = Math.Max(0, col.PaddingLeft);
            double padR = Math.Max(0, col.PaddingRight);
            double innerW = Math.Max(1, col.Width - padL - padR);

            // CellTextFit receives the padded inner box and the column settings, and does the
            // final text drawing.
            CellTextFit.Draw(canvas, colLeft + padL, rowTop, innerW, rowHeight, text, col);
        }

        private static string ResolveCellText(IDictionary<string, object> row, RowFlowColumn col)
        {
            return RowFlowAggregates.ResolveDataCellText(row, col);
        }

        private static void DrawElement(
            Document document,
            Element element,
            RectMm design,
            ReportData data,
            IReportCanvas canvas,
            int pageNumber,
            int pageCount,
            double offsetY = 0)
        {
            double effOffset = Math.Max(0, offsetY);
            double absX = design.X + element.X;
            // The lifted Y is clamped at 0, so an element is never drawn above its cell. Example:
            // Y=12 with a lift of 35 lands at the cell top.
            double absY = design.Y + Math.Max(0, element.Y - effOffset);
            int rot = ElementRotation.EffectiveDegrees(element);
            // Rotation is applied only when the angle is non-zero and the element type supports
            // it. Each push is paired with the PopTransform in the finally block.
            bool rotate = rot != 0 && ElementRotation.IsSupported(element);

            if (rotate)
            {
                // The pivot is the element's centre. A minimum size of 0.01 keeps a zero-sized
                // element's pivot at its corner.
                double pivotX = absX + Math.Max(0.01, element.Width) / 2;
                double pivotY = absY + Math.Max(0.01, element.Height) / 2;
                canvas.PushRotation(pivotX, pivotY, rot);
            }

            try
            {
                switch (element)
                {
                    case LineElement line:
                        // Lines use their own two endpoints instead of absX and absY, and each
                        // endpoint's Y is lifted and clamped separately.
                        canvas.DrawLine(
                            design.X + line.X,
                            design.Y + Math.Max(0, line.Y - effOffset),
                            design.X + line.X2,
                            design.Y + Math.Max(0, line.Y2 - effOffset),
                            line.StrokeColor,
                            line.StrokeWidth);
                        break;

                    case RectElement rect:
                        canvas.DrawRect(
                            absX, absY, rect.Width, rect.Height,
                            rect.StrokeColor, rect.StrokeWidth, rect.FillColor, Math.Max(0, rect.CornerRadius));
                        break;

                    case EllipseElement ellipse:
                        canvas.DrawEllipse(
                            absX, absY, ellipse.Width, ellipse.Height,
                            ellipse.StrokeColor, ellipse.StrokeWidth, ellipse.FillColor);
                        break;

                    case TextElement text:
                        DrawBoxChrome(canvas, absX, absY, text.Width, text.Height, text.FillColor, text.StrokeColor, text.StrokeWidth);
                        // The page count passed in is at least the current page number. If the
                        // real run goes past the estimate, {PageCount} never shows a value below
                        // {Page}.
                        string resolved = TextTokenExpander.Expand(text.Text, pageNumber, Math.Max(pageCount, pageNumber));
                        canvas.DrawText(
                            absX, absY, text.Width, text.Height,
                            resolved,
                            text.FontFamily, text.FontSizePt, text.Bold, text.Italic,
                            text.Color, text.Align, text.VAlign, true);
                        break;

                    case ImageElement image:
                        canvas.DrawImage(
                            absX, absY, image.Width, image.Height,
                            ImageSources.TryGetBytes(document, image.Source), image.Fit);
                        break;

                    case FieldElement field:
                        // Box chrome is drawn before the text, the same order as for TextElement.
                        string fieldText = ResolveFieldText(field, data);
                        DrawBoxChrome(canvas, absX, absY, field.Width, field.Height, field.FillColor, field.StrokeColor, field.StrokeWidth);
                        canvas.DrawText(
                            absX, absY, field.Width, field.Height,
                            fieldText,
                            field.FontFamily, field.FontSizePt, field.Bold, field.Italic,
                            field.Color, field.Align, field.VAlign, true);
                        break;

                    case CheckBoxElement check:
                        DrawCheckBox(canvas, absX, absY, check, data);
                        break;

                    case BarcodeElement barcode:
                        DrawBarcode(canvas, absX, absY, barcode, data);
                        break;
                }
            }
            finally
            {
                if (rotate)
                {
                    canvas.PopTransform();
                }
            }
        }

        private static void DrawBarcode(
            IReportCanvas canvas,
            double x,
            double y,
            BarcodeElement barcode,
            ReportData data)
        {
            string resolved = ResolveBarcodeText(barcode, data);
            // The image is created from the text after binding, so the symbol and the printed text
            // always match.
            byte[] raster = BarcodeImageFactory.CreateBmp(barcode, resolved);

            // When text is shown, the symbol gets the top 72% and the text gets the rest, with a
            // floor of 2 mm. Example: a 20 mm box gives a 14.4 mm image and 5.6 mm of text.
            // QR always uses the full box for the image.
            if (barcode.Symbology != BarcodeSymbology.Qr && barcode.ShowText && !string.IsNullOrWhiteSpace(resolved))
            {
                // Example: a 20 tall box gives a 14.4 image and 5.6 of text below it. A 2 tall box
                // gives 1.44 of image and a 2 text box that extends past the element.
                double imgH = barcode.Height * 0.72;
                double textY = y + imgH;
                double textH = Math.Max(2, barcode.Height - imgH);
                canvas.DrawImage(x, y, barcode.Width, imgH, raster, ImageFit.Contain);
                canvas.DrawText(
                    x, textY, barcode.Width, textH,
                    resolved.Trim(), "Consolas", 7, false, false,
                    ReportColor.Black, TextAlignment.Center, VerticalAlignment.Middle, true);
            }
            else
            {
                canvas.DrawImage(x, y, barcode.Width, barcode.Height, raster, ImageFit.Contain);
            }
        }

        private static string ResolveBarcodeText(BarcodeElement barcode, ReportData data)
        {
            // A bound value is used only when it exists and is not null. Otherwise the element's
            // own Text is used, and that is empty if Text is null.
            if (!string.IsNullOrEmpty(barcode.BindingKey)
                && data != null
                && data.TryGetValue(barcode.BindingKey, out object value)
                && value != null)
            {
                return Convert.ToString(value, CultureInfo.CurrentCulture) ?? string.Empty;
            }

            return barcode.Text ?? string.Empty;
        }

        private static void DrawCheckBox(
            IReportCanvas canvas,
            double x,
            double y,
            CheckBoxElement check,
            ReportData data)
        {
            // The box side is at least 2 and the box is centred vertically in the element. If the
            // element is shorter than the box, the box is top-aligned.
            double box = Math.Max(2, check.BoxSize);
            double boxY = y + Math.Max(0, (check.Height - box) / 2);
            double stroke = Math.Max(0.1, check.StrokeWidth);

            canvas.DrawRect(x, boxY, box, box, check.Color, stroke, null, 0);

            // A binding key found in data overrides the design-time Checked state, even when the
            // bound value is null, which reads as unchecked.
            bool isChecked = check.Checked;
            if (!string.IsNullOrEmpty(check.BindingKey)
                && data != null
                && data.TryGetValue(check.BindingKey, out object bound))
            {
                isChecked = IsCheckedValue(bound);
            }

            if (isChecked)
            {
                // The fill is inset by the larger of the stroke width and 18% of the box. Example:
                // box 5 and stroke 0.3 give an inset of 0.9 and a filled square of 3.2.
                double inset = Math.Max(stroke, box * 0.18);
                double innerSize = Math.Max(0.4, box - inset * 2);
                canvas.DrawRect(
                    x + inset,
                    boxY + inset,
                    innerSize,
                    innerSize,
                    check.Color,
                    0,
                    check.Color,
                    0);
            }

            // Without a label, the element draws only the box. A label gets whatever width is left
            // after the box and gap, and at least 1.
            double gap = Math.Max(0, check.LabelGap);
            string labelText = check.Label ?? string.Empty;
            if (labelText.Length == 0)
            {
                return;
            }

            double labelX = x + box + gap;
            double labelW = Math.Max(1, check.Width - box - gap);
            canvas.DrawText(
                labelX,
                y,
                labelW,
                check.Height,
                labelText,
                check.FontFamily,
                check.FontSizePt,
                check.Bold,
                false,
                check.Color,
                TextAlignment.Left,
                VerticalAlignment.Middle,
                true);
        }

        private static bool IsCheckedValue(object value)
        {
            if (value == null)
            {
                return false;
            }

            if (value is bool b)
            {
                return b;
            }

            // Integer types count as checked when non-zero. Other types, including floating point,
            // go through their invariant-culture string form.
            if (value is byte || value is sbyte || value is short || value is ushort
                || value is int || value is uint || value is long || value is ulong)
            {
                return Convert.ToInt64(value, CultureInfo.InvariantCulture) != 0;
            }

            string s = Convert.ToString(value, CultureInfo.InvariantCulture);
            if (string.IsNullOrWhiteSpace(s))
            {
                return false;
            }

            // Strings are compared after trimming. "true", "y", "yes" and "on" are
            // case-insensitive, while "1" and the two box symbols must match exactly. Anything
            // else counts as unchecked.
            s = s.Trim();
            if (string.Equals(s, "true", StringComparison.OrdinalIgnoreCase))
            {
                return true;
            }

            if (string.Equals(s, "false", StringComparison.OrdinalIgnoreCase))
            {
                return false;
            }

            if (string.Equals(s, "y", StringComparison.OrdinalIgnoreCase)
                || string.Equals(s, "yes", StringComparison.OrdinalIgnoreCase)
                || string.Equals(s, "on", StringComparison.OrdinalIgnoreCase)
                || s == "1" || s == "■" || s == "☑")
            {
                return true;
            }

            return false;
        }

        private static void DrawBoxChrome(IReportCanvas canvas, double x, double y, double width, double height, ReportColor fill, ReportColor stroke, double strokeWidth)
        {
            // Nothing is drawn when there is no visible fill and no stroke. A transparent fill is
            // passed as null so only the outline is drawn.
            bool hasFill = fill.A > 0;
            if (!hasFill && strokeWidth <= 0)
            {
                return;
            }

            canvas.DrawRect(x, y, width, height, stroke, Math.Max(0, strokeWidth), hasFill ? (ReportColor?)fill : null, 0);
        }

        private static string ResolveFieldText(FieldElement field, ReportData data)
        {
            if (!string.IsNullOrEmpty(field.BindingKey)
                && data != null
                && data.TryGetValue(field.BindingKey, out object value)
                && value != null)
            {
                // Format is applied only to values that implement IFormattable, using the current
                // culture. Other values fall back to a plain conversion in that culture.
                if (!string.IsNullOrEmpty(field.Format) && value is IFormattable formattable)
                {
                    return formattable.ToString(field.Format, CultureInfo.CurrentCulture);
                }

                return Convert.ToString(value, CultureInfo.CurrentCulture) ?? string.Empty;
            }

            return field.Text ?? string.Empty;
        }
    }
}
