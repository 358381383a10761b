/*
 * Tests the report engine end to end by rendering into a canvas that only records what it is asked
 * to draw. A shared document has one template with a bound field, a QR code, a Code128 barcode and
 * a row-flow table. A data builder makes any number of generated rows for that table. The tests
 * check several things: a saved and reloaded document renders across pages, a DataTable with an
 * uncommitted deleted row binds, page-scoped tables render, the data contract lists the bound
 * keys, and SimpleExpression evaluates arithmetic or rejects bad input.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using LiteReport.Engine.Canvas;
using LiteReport.Engine.Model;
using LiteReport.Engine.Rendering;
using LiteReport.Engine.Serialization;
using Xunit;

namespace LiteReport.Tests
{
    public class EngineTests
    {
        // Records what the engine draws, page by page.
        private sealed class RecordingCanvas : IReportCanvas
        {
            /// <summary>
            /// Each entry is tagged with PageCount at the time of the call, so the page number is
            /// 1-based and belongs to the page being drawn.
            /// </summary>
            public readonly List<(int Page, string Text, double X, double Y)> Texts = new();
            public readonly List<(int Page, byte[] Data, double Width, double Height)> Images = new();
            public int PageCount { get; private set; }
            /// <summary>
            /// Only page starts are counted, so after a render PageCount equals the number of pages
            /// produced.
            /// </summary>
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
                bool bold, bool italic, ReportColor color, TextAlignment align, VerticalAlignment valign, bool wordWrap)
                => Texts.Add((PageCount, text, x, y));
            /// <summary>
            /// Layout still needs real text sizes, so measuring is handed to NullReportCanvas while
            /// drawing is only recorded.
            /// </summary>
            public TextSize MeasureText(string text, string fontFamily, double fontSizePt, bool bold, bool italic, double maxWidthMm, bool wordWrap)
                => new NullReportCanvas().MeasureText(text, fontFamily, fontSizePt, bold, italic, maxWidthMm, wordWrap);
            public void DrawImage(double x, double y, double width, double height, byte[] imageData, ImageFit fit)
                => Images.Add((PageCount, imageData, width, height));
        }

        private static Document BuildDocument()
        {
            var doc = new Document { Name = "Slip" };
            // Relies on a new Document already holding at least one template.
            var t = doc.Templates[0];
            t.Elements.Add(new FieldElement { X = 10, Y = 10, Width = 80, Height = 8, BindingKey = "EmpName" });
            t.Elements.Add(new BarcodeElement { X = 120, Y = 10, Width = 30, Height = 30, Symbology = BarcodeSymbology.Qr, Text = "QR-1" });
            t.Elements.Add(new BarcodeElement { X = 155, Y = 10, Width = 40, Height = 20, Symbology = BarcodeSymbology.Code128, Text = "C128" });
            // The region is 200 mm high with 6 mm rows, so a large row count has to spill onto
            // further pages.
            var region = new RowFlowRegion { TableKey = "Items", X = 10, Y = 50, Width = 190, Height = 200, RowHeight = 6 };
            region.Columns.Add(new RowFlowColumn { BindingKey = "Name", HeaderText = "이름", X = 0, Width = 100 });
            // The Qty format is what turns row 60's value 60000 into the "60,000" text that the
            // first test looks for.
            region.Columns.Add(new RowFlowColumn { BindingKey = "Qty", HeaderText = "수량", X = 100, Width = 90, Format = "#,##0" });
            t.RowFlows.Add(region);
            return doc;
        }

        /// <summary>
        /// Rows are numbered from 1 with Name "Item"+i and Qty i*1000, so row 60 has Qty 60000;
        /// rows = 0 yields an empty Items table.
        /// </summary>
        private static ReportData BuildData(int rows)
        {
            var data = new ReportData();
            data.SetValue("EmpName", "홍길동");
            var list = new List<IDictionary<string, object?>>();
            for (int i = 1; i <= rows; i++)
                list.Add(new Dictionary<string, object?> { ["Name"] = "Item" + i, ["Qty"] = i * 1000 });
            data.SetTable("Items", list);
            return data;
        }

        [Fact]
        public void SavedDocumentLoadsAndRendersBoundValuesAcrossPages()
        {
            // The GUID subdirectory keeps runs apart and does not exist yet, so Save has to cope
            // with a missing directory for this test to pass.
            string path = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"), "slip" + DocumentSerializer.FileExtension);
            DocumentSerializer.Save(path, BuildDocument());
            Document loaded = DocumentSerializer.Load(path);

            var canvas = new RecordingCanvas();
            RenderResult result = new ReportEngine().Render(loaded, BuildData(60), canvas);

            Assert.True(result.Success, result.ErrorMessage);
            // 60 rows of 6 mm need 360 mm, which is more than the 200 mm region.
            Assert.True(canvas.PageCount >= 2, "60 rows of 6 mm in a 200 mm region need a second page");
            // Element positions are relative to the 10 mm page margins.
            Assert.Contains(canvas.Texts, t => t.Page == 1 && t.Text == "홍길동" && t.X == 20 && t.Y == 20);
            Assert.Contains(canvas.Texts, t => t.Page == 1 && t.Text == "Item1");
            Assert.Contains(canvas.Texts, t => t.Text == "60,000");
            // Item60 is the last row, so it must land on the final page.
            Assert.Contains(canvas.Texts, t => t.Page == canvas.PageCount && t.Text == "Item60");
            // Both barcodes are rendered as images; Code128 gets its caption, QR never does.
            Assert.Contains(canvas.Images, i => i.Page == 1 && i.Width == 30 && i.Height == 30);
            // The Code128 caption is drawn as text equal to the barcode's Text value.
            Assert.Contains(canvas.Texts, t => t.Text == "C128");
            Assert.DoesNotContain(canvas.Texts, t => t.Text == "QR-1");
        }

        [Fact]
        public void DataTableWithAnUncommittedDeletedRowBindsTheRowsLeft()
        {
            var table = new System.Data.DataTable("Items");
            table.Columns.Add("Name");
            table.Columns.Add("Qty", typeof(int));
            table.Rows.Add("Kept", 1);
            table.Rows.Add("Removed", 2);
            // Only after AcceptChanges does Delete mark the row as Deleted instead of removing it;
            // reading a Deleted row's values throws, so a successful render means the engine
            // passed over that row.
            table.AcceptChanges();
            table.Rows[1].Delete();

            // BuildData(0) still sets EmpName; the DataTable is then bound under the same Items
            // key.
            var data = BuildData(0);
            data.SetTable("Items", table, null);
            var canvas = new RecordingCanvas();
            RenderResult result = new ReportEngine().Render(BuildDocument(), data, canvas);

            Assert.True(result.Success, result.ErrorMessage);
            Assert.Contains(canvas.Texts, t => t.Text == "Kept");
        }

        /// <summary>
        /// With Continuation, 10 rows start on page 2 of 2 pages; with FirstPageOnly, 60 rows that
        /// would overflow still give just one page.
        /// </summary>
        [Theory]
        [InlineData(ElementPageScope.Continuation, 10, 2, 2)]
        [InlineData(ElementPageScope.FirstPageOnly, 60, 1, 1)]
        public void PageScopedTableRendersWithoutFailing(ElementPageScope scope, int rows, int firstRowPage, int pages)
        {
            Document doc = BuildDocument();
            // RowFlows[0] is the Items region built by BuildDocument.
            doc.Templates[0].RowFlows[0].PageScope = scope;
            var canvas = new RecordingCanvas();
            RenderResult result = new ReportEngine().Render(doc, BuildData(rows), canvas);

            Assert.True(result.Success, result.ErrorMessage);
            Assert.Contains(canvas.Texts, t => t.Page == firstRowPage && t.Text == "Item1");
            Assert.Equal(pages, canvas.PageCount);
        }

        [Fact]
        public void DataContractListsBoundKeysAndTableColumns()
        {
            DataContract contract = new ReportEngine().GetDataContract(BuildDocument());
            Assert.Contains("EmpName", contract.ValueKeys);
            // Sorting makes the check independent of the order in which the contract lists the
            // columns.
            Assert.Equal(new[] { "Name", "Qty" }, contract.TableColumns["Items"].OrderBy(c => c));
        }

        /// <summary>
        /// 2 + 3 * 4 = 14 only if multiplication binds first; (10 - 1) / 2 = 4.5 uses the Qty
        /// binding below.
        /// </summary>
        [Theory]
        [InlineData("2 + 3 * 4", 14)]
        [InlineData("(Qty - 1) / 2", 4.5)]
        public void SimpleExpressionFollowsPrecedenceAndBindings(string expr, double expected)
        {
            // The resolver gives 10 for Qty and null for anything else, and null is how a key
            // counts as unknown.
            Assert.True(SimpleExpression.TryEvaluate(expr, k => k == "Qty" ? 10 : (double?)null, out double v));
            Assert.Equal(expected, v, 6);
        }

        [Fact]
        public void SimpleExpressionRejectsDivisionByZeroAndUnknownKeys()
        {
            // Both cases must make TryEvaluate return false rather than yield a value.
            Assert.False(SimpleExpression.TryEvaluate("1 / 0", _ => null, out _));
            Assert.False(SimpleExpression.TryEvaluate("Missing + 1", _ => null, out _));
        }
    }
}
