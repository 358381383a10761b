/*
 * Hosts ReportPreviewControl in a shown form and reaches its private panels and methods by
 * reflection. It checks fit-width zoom, the height of the stacked surface, which page counts as
 * visible at a given scroll offset, and single-page navigation. It also checks the print preview
 * dialog's landscape pages, both before and after a print.
 */
using System.Drawing;
using System.Drawing.Printing;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using LiteReport.Engine.Model;
using Xunit;

namespace LiteReport.Viewer.Win.Tests;

public class ReportPreviewControlTests
{
    /// <summary>
    /// Reads a non-public instance field by name; a wrong name makes GetValue fail on the null
    /// FieldInfo.
    /// </summary>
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
        // Pumps pending messages so the control's layout settles before its panels are read.
        Application.DoEvents();

        Panel host = Field<Panel>(preview, "_host");
        Panel surface = Field<Panel>(preview, "_surface");
        preview.FitWidth();
        Application.DoEvents();
        // Fit width is expected to be the host width minus 36 px, divided by the 794 px page width
        // at zoom 1.
        Assert.Equal((host.ClientSize.Width - 36) / 794f, preview.Zoom, 3);

        preview.ActualSize();
        // At zoom 1 the surface holds two 1123 px pages back to back.
        Assert.Equal(2 * 1123, surface.Height);
        MethodInfo visible = typeof(ReportPreviewControl).GetMethod("GetVisiblePageIndex", BindingFlags.NonPublic | BindingFlags.Instance)!;
        // An offset of 1000 is still inside page 0, which spans 0–1122; 1200 is past 1123 and so
        // inside page 1.
        host.AutoScrollPosition = new Point(0, 1000);
        Assert.Equal(0, visible.Invoke(preview, null));
        host.AutoScrollPosition = new Point(0, 1200);
        Assert.Equal(1, visible.Invoke(preview, null));

        preview.ContinuousScroll = false;
        // An out-of-range page is expected to clamp to the last page, shown 1-based as 2, with the
        // surface now one page high.
        preview.GoPage(int.MaxValue);
        Assert.Equal(2, preview.CurrentPageDisplay);
        Assert.Equal(1123, surface.Height);
    }

    [Fact]
    public void PrintPreviewShowsEveryLandscapePageWideBeforeAndAfterAPrint()
    {
        // Mono's preview runs only with a printer; the print goes to it (the CUPS PDF one).
        Assert.True(new PrinterSettings().IsValid, "no printer");
        (var doc, var data) = GdiReportCanvasTests.TwoPageReport();
        // Landscape is what the later width > height check depends on.
        doc.Page.Orientation = PageOrientation.Landscape;
        using Form form = new() { ClientSize = new Size(700, 500) };
        ReportPreviewControl preview = new();
        form.Controls.Add(preview);
        form.Show();
        preview.SetContent(doc, data);
        // Reset before each open; the timer fills it while the modal preview runs its message
        // loop.
        Size[] pages = null;
        using Timer timer = new() { Interval = 300, Enabled = true };
        // Closes the preview dialog once it holds its pages, and accepts the print dialog.
        timer.Tick += (_, __) =>
        {
            // The list is copied because closing a dialog changes OpenForms during the loop.
            foreach (Form f in Application.OpenForms.Cast<Form>().ToList())
                if (f is PrintPreviewDialog dlg && Field<PreviewPageInfo[]>(dlg.PrintPreviewControl, "page_infos") is PreviewPageInfo[] infos)
                {
                    pages = infos.Select(p => p.Image.Size).ToArray();
                    dlg.Close();
                }
                else if (f.Text == "Print" && f.AcceptButton is Button ok)
                    ok.PerformClick();
        };
        // The second pass follows a real print, checking that the preview still renders all pages
        // afterwards.
        for (int open = 0; open < 2; open++)
        {
            if (open > 0)
                preview.Print();
            pages = null;
            // Blocks until the timer closes the dialog, so pages has been set by the time the
            // asserts run.
            preview.ShowPrintPreview();
            Assert.Equal(2, pages.Length);
            Assert.All(pages, p => Assert.True(p.Width > p.Height));
        }
    }
}
