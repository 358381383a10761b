using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

namespace LiteReport.Viewer.Win.Tests;

public class ReportPreviewControlTests
{
    private static T Field<T>(object o, string name) =>
        (T)o.GetType().GetField(name, BindingFlags.NonPublic | BindingFlags.Instance)!.GetValue(o);

    [Fact]
    public void FitWidthAndVisiblePageFollowTheStackedPages()
    {
        (var doc, var data) = GdiReportCanvasTests.TwoPageReport();
        using Form form = new() { ClientSize = new Size(700, 500), StartPosition = FormStartPosition.Manual, Location = new Point(0, 0) };
        ReportPreviewControl preview = new();
        form.Controls.Add(preview);
        form.Show();
        preview.SetContent(doc, data);
        Application.DoEvents();

        Panel host = Field<Panel>(preview, "_host");
        Panel surface = Field<Panel>(preview, "_surface");
        preview.FitWidth();
        Application.DoEvents();
        Assert.Equal((host.ClientSize.Width - 36) / 794f, preview.Zoom, 3);

        preview.ActualSize();
        Assert.Equal(2 * 1123, surface.Height);
        MethodInfo visible = typeof(ReportPreviewControl).GetMethod("GetVisiblePageIndex", BindingFlags.NonPublic | BindingFlags.Instance)!;
        host.AutoScrollPosition = new Point(0, 1000);
        Assert.Equal(0, visible.Invoke(preview, null));
        host.AutoScrollPosition = new Point(0, 1200);
        Assert.Equal(1, visible.Invoke(preview, null));

        preview.ContinuousScroll = false;
        preview.GoPage(int.MaxValue);
        Assert.Equal(2, preview.CurrentPageDisplay);
        Assert.Equal(1123, surface.Height);
    }
}
