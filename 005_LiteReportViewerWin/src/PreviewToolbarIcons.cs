using System.Drawing;
using System.Drawing.Drawing2D;

namespace LiteReport.Viewer.Win;

/// <summary>
/// 미리보기 툴바의 16×16 아이콘을 GDI+로 그려 만듭니다. 리소스 파일이 없어도 모든 플랫폼에서 같은 모양입니다.
/// </summary>
internal static class PreviewToolbarIcons
{
    internal enum IconKind
    {
        Print,
        PrintPreview,
        SavePage,
        SaveAll,
        Copy,
        Continuous,
        First,
        Prev,
        Next,
        Last,
        ZoomOut,
        ZoomIn,
        FitWidth,
        FitHeight,
        FitPage,
        ActualSize,
    }

    private static readonly Color Ink = Color.FromArgb(40, 60, 90);
    private static readonly Color Accent = Color.FromArgb(30, 110, 200);

    /// <summary>새 비트맵을 만듭니다. 호출자가 Dispose합니다.</summary>
    public static Image Create(IconKind kind)
    {
        Bitmap bmp = new(16, 16);
        using Graphics g = Graphics.FromImage(bmp);
        g.SmoothingMode = SmoothingMode.AntiAlias;
        g.Clear(Color.Transparent);
        using Pen pen = new(Ink, 1.2f);
        using SolidBrush ink = new(Ink);
        using SolidBrush accent = new(Accent);
        using SolidBrush paper = new(Color.White);

        switch (kind)
        {
            case IconKind.Print:
                g.FillRectangle(paper, 4, 1, 8, 5);
                g.DrawRectangle(pen, 4, 1, 8, 5);
                g.FillRectangle(ink, 1, 6, 14, 6);
                g.FillRectangle(paper, 4, 10, 8, 5);
                g.DrawRectangle(pen, 4, 10, 8, 5);
                g.FillRectangle(accent, 12, 7, 2, 1);
                break;
            case IconKind.PrintPreview:
                DrawPage(g, pen, paper, 1, 1, 10, 13);
                DrawMagnifier(g, accent, 3, 3);
                break;
            case IconKind.SavePage:
                DrawDisk(g, ink, paper, 1, 1, 14);
                break;
            case IconKind.SaveAll:
                DrawDisk(g, ink, paper, 4, 0, 11);
                DrawDisk(g, ink, paper, 0, 4, 11);
                break;
            case IconKind.Copy:
                DrawPage(g, pen, paper, 5, 1, 9, 11);
                DrawPage(g, pen, paper, 1, 4, 9, 11);
                break;
            case IconKind.Continuous:
                DrawPage(g, pen, paper, 3, 0, 10, 7);
                DrawPage(g, pen, paper, 3, 8, 10, 7);
                break;
            case IconKind.First:
                g.FillRectangle(ink, 3, 3, 2, 10);
                g.FillPolygon(ink, new[] { new Point(13, 3), new Point(13, 13), new Point(6, 8) });
                break;
            case IconKind.Prev:
                g.FillPolygon(ink, new[] { new Point(11, 3), new Point(11, 13), new Point(4, 8) });
                break;
            case IconKind.Next:
                g.FillPolygon(ink, new[] { new Point(5, 3), new Point(5, 13), new Point(12, 8) });
                break;
            case IconKind.Last:
                g.FillPolygon(ink, new[] { new Point(3, 3), new Point(3, 13), new Point(10, 8) });
                g.FillRectangle(ink, 11, 3, 2, 10);
                break;
            case IconKind.ZoomOut:
                DrawMagnifier(g, ink, 0, 0);
                g.FillRectangle(paper, 3, 6, 6, 2);
                break;
            case IconKind.ZoomIn:
                DrawMagnifier(g, ink, 0, 0);
                g.FillRectangle(paper, 3, 6, 6, 2);
                g.FillRectangle(paper, 5, 4, 2, 6);
                break;
            case IconKind.FitWidth:
                DrawPage(g, pen, paper, 1, 2, 14, 12);
                g.FillPolygon(accent, new[] { new Point(3, 8), new Point(6, 5), new Point(6, 11) });
                g.FillPolygon(accent, new[] { new Point(13, 8), new Point(10, 5), new Point(10, 11) });
                g.FillRectangle(accent, 6, 7, 4, 2);
                break;
            case IconKind.FitHeight:
                DrawPage(g, pen, paper, 2, 1, 12, 14);
                g.FillPolygon(accent, new[] { new Point(8, 3), new Point(5, 6), new Point(11, 6) });
                g.FillPolygon(accent, new[] { new Point(8, 13), new Point(5, 10), new Point(11, 10) });
                g.FillRectangle(accent, 7, 6, 2, 4);
                break;
            case IconKind.FitPage:
                DrawPage(g, pen, paper, 3, 2, 10, 12);
                g.DrawLines(pen, new[] { new Point(1, 4), new Point(1, 1), new Point(4, 1) });
                g.DrawLines(pen, new[] { new Point(12, 1), new Point(15, 1), new Point(15, 4) });
                g.DrawLines(pen, new[] { new Point(1, 12), new Point(1, 15), new Point(4, 15) });
                g.DrawLines(pen, new[] { new Point(12, 15), new Point(15, 15), new Point(15, 12) });
                break;
            case IconKind.ActualSize:
                g.FillRectangle(ink, 2, 3, 2, 10);
                g.FillRectangle(ink, 7, 5, 2, 2);
                g.FillRectangle(ink, 7, 10, 2, 2);
                g.FillRectangle(ink, 12, 3, 2, 10);
                break;
        }

        return bmp;
    }

    private static void DrawPage(Graphics g, Pen pen, Brush paper, int x, int y, int w, int h)
    {
        g.FillRectangle(paper, x, y, w, h);
        g.DrawRectangle(pen, x, y, w, h);
    }

    private static void DrawDisk(Graphics g, Brush ink, Brush paper, int x, int y, int size)
    {
        g.FillRectangle(ink, x, y, size, size);
        g.FillRectangle(paper, x + size / 4, y + 1, size / 2, size / 3);
        g.FillRectangle(paper, x + 2, y + size * 3 / 5, size - 4, size * 2 / 5 - 1);
    }

    private static void DrawMagnifier(Graphics g, Brush brush, int x, int y)
    {
        g.FillEllipse(brush, x + 1, y + 1, 10, 10);
        using Pen handle = new(brush, 3f);
        g.DrawLine(handle, x + 9, y + 9, x + 14, y + 14);
    }
}
