/*
 * Renders the shared two-page report through GdiReportCanvas into a 96 dpi bitmap and then checks
 * pixels. It looks for the red fill of the box and for dark text ink in given table row slots. One
 * test stacks both pages vertically; the other draws only the second page at the top.
 * TwoPageReport is also used by ReportPreviewControlTests.
 */
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using LiteReport.Engine.Model;
using LiteReport.Engine.Rendering;
using Xunit;

namespace LiteReport.Viewer.Win.Tests;

public class GdiReportCanvasTests
{
    /// <summary>
    /// 297 * 96 / 25.4 ≈ 1122.52, and the stacked-surface checks expect a page pitch of 1123 px.
    /// </summary>
    private const int PageHeightPx = 1123; // 297 mm at 96 dpi, zoom 1

    // A4, 10 mm margins: a red box at (30,15) mm and a 10-row table from y = 40 mm, fed 15 rows,
    // so page 1 holds rows 1-10 and page 2 rows 11-15.
    internal static (Document Doc, ReportData Data) TwoPageReport()
    {
        CellTemplate template = new();
        template.Elements.Add(new RectElement
        {
            X = 20, Y = 5, Width = 40, Height = 10, FillColor = new ReportColor(255, 0, 0), StrokeWidth = 0,
        });
        // 67 mm minus the 7 mm header leaves 60 mm, room for exactly ten 6 mm rows.
        RowFlowRegion table = new()
        {
            TableKey = "Items", X = 0, Y = 30, Width = 100, Height = 67, HeaderHeight = 7, RowHeight = 6,
        };
        table.Columns.Add(new RowFlowColumn { HeaderText = "Name", BindingKey = "Name", X = 0, Width = 100 });
        template.RowFlows.Add(table);
        Document doc = new() { Templates = new List<CellTemplate> { template } };

        ReportData data = new();
        // 15 rows fill page 1's ten slots and put five rows on page 2.
        data.SetTable("Items", Enumerable.Range(1, 15)
            .Select(i => (IDictionary<string, object?>)new Dictionary<string, object?> { ["Name"] = $"Item {i}" })
            .ToList());
        return (doc, data);
    }

    /// <summary>
    /// Truncates, e.g. 50 mm gives 188.97, which becomes 188 px.
    /// </summary>
    private static int Px(double mm) => (int)(mm * 96 / 25.4);

    /// <summary>
    /// top is the pixel row where the page starts in the bitmap; the ARGB comparison also requires
    /// full opacity.
    /// </summary>
    private static bool IsRed(Bitmap bmp, double xMm, double yMm, int top) =>
        bmp.GetPixel(Px(xMm), top + Px(yMm)).ToArgb() == Color.Red.ToArgb();

    // Dark pixels inside the text part of table row slot (0-based) on the page starting at top.
    private static int InkInRow(Bitmap bmp, int slot, int top)
    {
        // Page margin 10 + table Y 30 + header 7 + slot * 6, so slot 7 starts at 89 mm.
        double rowTop = 10 + 30 + 7 + slot * 6;
        int ink = 0;
        // Samples x from 11 to 60 mm and only the middle 1.2–4.8 mm of the row, avoiding row
        // edges; a pixel with every channel below 100 counts as ink.
        for (int x = Px(11); x < Px(60); x++)
            for (int y = top + Px(rowTop + 1.2); y < top + Px(rowTop + 4.8); y++)
            {
                Color c = bmp.GetPixel(x, y);
                if (c.R < 100 && c.G < 100 && c.B < 100)
                    ink++;
            }
        return ink;
    }

    [Fact]
    public void ContinuousRenderStacksBothPagesWithTextAndFill()
    {
        (Document doc, ReportData data) = TwoPageReport();
        using Bitmap bmp = new(GdiReportCanvas.EstimateSurfaceWidthPx(210, 1f, 96f), GdiReportCanvas.EstimateSurfaceHeightPx(297, 2, 1f, 96f));
        // The estimate for two pages must equal two whole page pitches.
        Assert.Equal(2 * PageHeightPx, bmp.Height);
        using (Graphics g = Graphics.FromImage(bmp))
        using (GdiReportCanvas canvas = new(g, 1f, null, renderText: true))
        {
            Assert.True(new ReportEngine().Render(doc, data, canvas).Success);
            Assert.Equal(2, canvas.PageCount);
        }

        // The box spans y 15–25 mm (Y 5 plus margin), so 20 mm is inside it and 27 mm is below it,
        // on both pages.
        foreach (int top in new[] { 0, PageHeightPx })
        {
            Assert.True(IsRed(bmp, 50, 20, top));
            Assert.False(IsRed(bmp, 50, 27, top));
            Assert.True(InkInRow(bmp, 0, top) > 20);
        }
        // Slot 7 holds row 8 on page 1, but page 2 has only five rows, so its slot 7 stays empty.
        Assert.True(InkInRow(bmp, 7, 0) > 20);
        Assert.Equal(0, InkInRow(bmp, 7, PageHeightPx));
    }

    [Fact]
    public void OnlyPageIndexDrawsThatPageAtTheTop()
    {
        (Document doc, ReportData data) = TwoPageReport();
        using Bitmap bmp = new(794, PageHeightPx);
        using (Graphics g = Graphics.FromImage(bmp))
        {
            // A new bitmap is transparent black, which InkInRow would count as ink, so clearing is
            // needed for the zero-ink check.
            g.Clear(Color.White);
            using GdiReportCanvas canvas = new(g, 1f, 1, renderText: false);
            // Page index 1 is the second page; it is drawn at y 0 even though the engine still
            // emits both pages.
            new ReportEngine().Render(doc, data, canvas);
            Assert.Equal(2, canvas.PageCount);
        }

        Assert.True(IsRed(bmp, 50, 20, 0));
        // Slot 4 holds row 15, the last row; slot 5 is past the data.
        Assert.True(InkInRow(bmp, 4, 0) > 20);
        Assert.Equal(0, InkInRow(bmp, 5, 0));
    }
}
