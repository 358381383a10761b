/*
 * A Windows Forms report preview made of a toolbar, a status bar and a scrolling host that holds
 * one drawing surface. The surface's paint handler runs the report engine into a GDI canvas at the
 * current zoom, and that render is where the last result and page count are recorded for the rest
 * of the control to read. Navigation, zoom and fit changes only update state, resize the surface
 * and invalidate it, so the rendering happens on the next paint. Continuous mode sizes the surface
 * for every estimated page; single-page mode sizes it for the page at _pageIndex. Printing, image
 * export and clipboard copy re-render a chosen page into a separate canvas, using the same engine
 * and the same resolved page setup.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Drawing.Printing;
using System.Globalization;
using System.IO;
using System.Windows.Forms;
using LiteReport.Engine.Canvas;
using LiteReport.Engine.Model;
using LiteReport.Engine.Rendering;

namespace LiteReport.Viewer.Win;

/// <summary>
/// .NET Framework 4.8용 미리보기 컨트롤입니다. 툴바는 텍스트 대신 Windows 그림·아이콘을 사용합니다.
/// <para>Ctrl+휠·연속 보기 시 마우스 휠: <see cref="ReportPreviewControl.TryZoomWithCtrl"/>,
/// 줌 콤보: <see cref="ReportPreviewControl.TryApplyZoomCombo"/>, 이미지 저장: <see cref="ReportPreviewControl.SaveCurrentPageImage"/>.</para>
/// </summary>
public sealed class ReportPreviewControl : UserControl
{
    /// <summary>
    /// Zoom is a plain scale factor clamped to 10%–400% by SetZoom; each toolbar step or wheel
    /// notch moves it by 10 percentage points.
    /// </summary>
    private const float MinZoom = 0.1f;
    private const float MaxZoom = 4f;
    private const float ZoomStep = 0.1f;
    /// <summary>
    /// Subtracted from the host's client width and height before a fit zoom is computed, so a
    /// fitted page keeps a margin and is less likely to bring up scroll bars.
    /// </summary>
    private const int FitPaddingPx = 36;

    private readonly ToolStrip _nav;
    private readonly StatusStrip _status;
    private readonly ToolStripStatusLabel _lblStatusMain;
    private readonly ToolStripStatusLabel _lblStatusZoom;
    private readonly ToolStripButton _btnFirst;
    private readonly ToolStripButton _btnPrev;
    private readonly ToolStripButton _btnNext;
    private readonly ToolStripButton _btnLast;
    private readonly ToolStripLabel _lblPage;
    private readonly ToolStripButton _btnContinuous;
    private readonly ToolStripComboBox _cboZoom;
    private readonly Panel _host;
    private readonly SurfacePanel _surface;

    /// <summary>
    /// Both content fields must be set before anything renders, fits, prints or exports; most
    /// methods return early, or show a message, while either one is null.
    /// </summary>
    private Document? _document;
    private ReportData? _data;
    private RenderOptions? _renderOptions;
    /// <summary>
    /// Written only by PaintSurface, so it reflects the latest on-screen render, not printing or
    /// export.
    /// </summary>
    private RenderResult? _lastResult;
    /// <summary>
    /// Zero until the first paint; until then, callers fall back to EstimatePageCountSafe.
    /// </summary>
    private int _lastPageCount;
    /// <summary>
    /// Zero-based, and used only in single-page mode; PaintSurface clamps it once the real page
    /// count is known.
    /// </summary>
    private int _pageIndex;
    /// <summary>
    /// None means the user chose the zoom. Any other value is reapplied whenever the host resizes
    /// or the view mode changes, so the page stays fitted.
    /// </summary>
    private FitMode _fitMode;
    /// <summary>
    /// Set while SyncZoomCombo writes the combo text, so that combo events raised by that write do
    /// not feed back into TryApplyZoomCombo.
    /// </summary>
    private bool _updatingZoomUi;
    private bool _panning;
    private Point _panStartMouse;
    /// <summary>
    /// Kept as a positive scroll offset, because the AutoScrollPosition getter returns negated
    /// values and its setter takes positive ones.
    /// </summary>
    private Point _panStartScroll;
    private PrintDocument? _printDocument;
    /// <summary>
    /// Counts the pages already emitted during one print job; BeginPrint resets it to zero.
    /// </summary>
    private int _printPageIndex;

    private readonly ReportEngine _engine = new();
    /// <summary>
    /// Icons created for toolbar buttons are tracked here so that Dispose can release them.
    /// </summary>
    private readonly List<Image> _ownedImages = new();
    private float _zoom = 1f;
    private bool _continuous = true;

    public ReportPreviewControl()
    {
        Dock = DockStyle.Fill;
        BackColor = Color.DimGray;

        _nav = new ToolStrip
        {
            GripStyle = ToolStripGripStyle.Hidden,
            RenderMode = ToolStripRenderMode.Professional,
            Padding = new Padding(4, 2, 4, 2),
            CanOverflow = true,
        };

        ToolStripButton btnPrint = MakeImageButton(PreviewToolbarIcons.IconKind.Print, "인쇄", (_, __) => Print());
        ToolStripButton btnPreview = MakeImageButton(PreviewToolbarIcons.IconKind.PrintPreview, "인쇄 미리보기", (_, __) => ShowPrintPreview());
        ToolStripButton btnSavePage = MakeImageButton(PreviewToolbarIcons.IconKind.SavePage, "현재 페이지를 이미지로 저장", (_, __) => SaveCurrentPageImage());
        ToolStripButton btnSaveAll = MakeImageButton(PreviewToolbarIcons.IconKind.SaveAll, "모든 페이지를 이미지로 저장", (_, __) => SaveAllPagesImages());
        ToolStripButton btnCopyClip = MakeImageButton(PreviewToolbarIcons.IconKind.Copy, "현재 페이지를 클립보드에 복사", (_, __) => CopyCurrentPageImage());

        _btnContinuous = MakeImageButton(
            PreviewToolbarIcons.IconKind.Continuous,
            "연속 스크롤 (켜면 모든 페이지를 세로로 이어 봅니다)",
            null,
            checkOnClick: true);
        // Starts checked to match _continuous = true; the CheckedChanged handler is attached
        // later, so this line does not run it.
        _btnContinuous.Checked = true;

        _btnFirst = MakeImageButton(PreviewToolbarIcons.IconKind.First, "첫 페이지", (_, __) => GoPage(0));
        _btnPrev = MakeImageButton(PreviewToolbarIcons.IconKind.Prev, "이전 페이지", (_, __) => GoPage(_pageIndex - 1));
        _lblPage = new ToolStripLabel("1 / 1") { Padding = new Padding(8, 0, 8, 0) };
        _btnNext = MakeImageButton(PreviewToolbarIcons.IconKind.Next, "다음 페이지", (_, __) => GoPage(_pageIndex + 1));
        // int.MaxValue tells GoPage to jump to the last known page instead of clamping an ordinary
        // index.
        _btnLast = MakeImageButton(PreviewToolbarIcons.IconKind.Last, "마지막 페이지", (_, __) => GoPage(int.MaxValue));

        ToolStripButton btnZoomOut = MakeImageButton(PreviewToolbarIcons.IconKind.ZoomOut, "축소", (_, __) => ChangeZoom(-ZoomStep));
        ToolStripButton btnZoomIn = MakeImageButton(PreviewToolbarIcons.IconKind.ZoomIn, "확대", (_, __) => ChangeZoom(ZoomStep));

        _cboZoom = new ToolStripComboBox
        {
            DropDownStyle = ComboBoxStyle.DropDown,
            AutoSize = false,
            Width = 72,
            ToolTipText = "줌 배율",
        };
        // These entries are parsed back by TryApplyZoomCombo; typed values such as "110" or "110%"
        // work the same way.
        _cboZoom.Items.AddRange(new object[] { "25%", "50%", "75%", "100%", "125%", "150%", "200%" });

        ToolStripButton btnFitW = MakeImageButton(PreviewToolbarIcons.IconKind.FitWidth, "가로 맞춤", (_, __) => FitWidth());
        ToolStripButton btnFitH = MakeImageButton(PreviewToolbarIcons.IconKind.FitHeight, "세로 맞춤", (_, __) => FitHeight());
        ToolStripButton btnFitPage = MakeImageButton(PreviewToolbarIcons.IconKind.FitPage, "페이지 맞춤", (_, __) => FitPage());
        ToolStripButton btnActual = MakeImageButton(PreviewToolbarIcons.IconKind.ActualSize, "실제 크기 (100%)", (_, __) => ActualSize());

        _nav.Items.AddRange(new ToolStripItem[]
        {
            btnPrint, btnPreview,
            new ToolStripSeparator(),
            btnSavePage, btnSaveAll, btnCopyClip,
            new ToolStripSeparator(),
            _btnFirst, _btnPrev, _lblPage, _btnNext, _btnLast,
            new ToolStripSeparator(),
            _btnContinuous,
            new ToolStripSeparator(),
            btnZoomOut, _cboZoom, btnZoomIn,
            new ToolStripSeparator(),
            btnFitW, btnFitH, btnFitPage, btnActual,
        });

        _status = new StatusStrip
        {
            SizingGrip = false,
            Padding = new Padding(2, 0, 8, 0),
        };
        _lblStatusMain = new ToolStripStatusLabel("준비")
        {
            Spring = true,
            TextAlign = ContentAlignment.MiddleLeft,
        };
        _lblStatusZoom = new ToolStripStatusLabel("줌 100%")
        {
            BorderSides = ToolStripStatusLabelBorderSides.Left,
        };
        _status.Items.Add(_lblStatusMain);
        _status.Items.Add(_lblStatusZoom);

        _host = new ZoomScrollHost(this)
        {
            Dock = DockStyle.Fill,
            AutoScroll = true,
            BackColor = Color.DimGray,
        };
        // The surface starts at a 16 px inset; LayoutSurfaceInHost later centres it whenever it is
        // smaller than the host.
        _surface = new SurfacePanel(this)
        {
            Left = 16,
            Top = 16,
        };
        _host.Controls.Add(_surface);

        // The Fill host is added first so it is laid out last, taking whatever space the top
        // toolbar and bottom status strip leave.
        Controls.Add(_host);
        Controls.Add(_nav);
        Controls.Add(_status);

        // Toggling the button is the only path that changes _continuous; the ContinuousScroll
        // setter goes through it too. The surface is resized because continuous mode stacks every
        // page, and scrolling returns to the top.
        _btnContinuous.CheckedChanged += (_, __) =>
        {
            _continuous = _btnContinuous.Checked;
            // Guards a negative page index left from earlier state so single-page mode always
            // starts on a valid page.
            if (!_continuous && _pageIndex < 0)
                _pageIndex = 0;
            UpdateNavEnabled();
            ResizeSurface();
            _surface.Invalidate();
            _host.AutoScrollPosition = Point.Empty;
            if (_fitMode != FitMode.None)
                ApplyFit(_fitMode);
        };

        _cboZoom.SelectedIndexChanged += (_, __) => TryApplyZoomCombo();
        // Losing focus commits a half-typed zoom value, just as selecting an entry or pressing
        // Enter does.
        _cboZoom.LostFocus += (_, __) => TryApplyZoomCombo();
        _cboZoom.KeyDown += (_, e) =>
        {
            if (e.KeyCode == Keys.Return)
            {
                TryApplyZoomCombo();
                e.Handled = true;
                // Suppressing the key press stops the Enter from also reaching ProcessCmdKey,
                // where it would start printing.
                e.SuppressKeyPress = true;
            }
        };

        _host.Resize += (_, __) =>
        {
            // A fitted zoom depends on the viewport size, so a resize recomputes it; a manual zoom
            // only re-centres the surface.
            if (_fitMode != FitMode.None)
                ApplyFit(_fitMode);
            else
                LayoutSurfaceInHost();
        };

        UpdateNavEnabled();
        SyncZoomCombo();

        MouseWheel += (_, e) => TryZoomWithCtrl(e);
    }

    /// <summary>
    /// Builds an icon-only toolbar button. Each created image is added to _ownedImages for
    /// disposal, and the click handler is optional so a checkable button can react through
    /// CheckedChanged instead.
    /// </summary>
    private ToolStripButton MakeImageButton(
        PreviewToolbarIcons.IconKind kind,
        string tip,
        EventHandler? onClick,
        bool checkOnClick = false)
    {
        Image img = PreviewToolbarIcons.Create(kind);
        _ownedImages.Add(img);
        ToolStripButton btn = new()
        {
            Image = img,
            DisplayStyle = ToolStripItemDisplayStyle.Image,
            ToolTipText = tip,
            AutoToolTip = true,
            CheckOnClick = checkOnClick,
        };
        if (onClick != null)
            btn.Click += onClick;

        return btn;
    }

    public bool ShowToolbar
    {
        get => _nav.Visible;
        set => _nav.Visible = value;
    }

    public bool ShowStatusBar
    {
        get => _status.Visible;
        set => _status.Visible = value;
    }

    public bool CloseHostFormOnEscape { get; set; } = true;

    /// <summary>
    /// Zooms by one step per wheel event in the delta's direction, whatever the delta's size, but
    /// only while Ctrl is held. Marking the event handled stops the host from scrolling as well;
    /// without Ctrl the caller lets normal scrolling proceed.
    /// </summary>
    internal bool TryZoomWithCtrl(MouseEventArgs e)
    {
        if ((Control.ModifierKeys & Keys.Control) != Keys.Control)
            return false;

        ChangeZoom(e.Delta > 0 ? ZoomStep : -ZoomStep);
        if (e is HandledMouseEventArgs h)
            h.Handled = true;
        return true;
    }

    /// <summary>마지막 렌더 호출의 결과(실패·경고 메시지)입니다. 화면 상태바에도 표시됩니다.</summary>
    public RenderResult? LastResult => _lastResult;

    public int LastPageCount => _lastPageCount;

    /// <summary>현재 보고 있는 페이지 번호(1부터). 연속 보기에서 0.</summary>
    public int CurrentPageDisplay => _continuous ? 0 : _pageIndex + 1;

    /// <summary>연속 스크롤(전 페이지)과 단일 페이지 보기 전환. 단일 모드에서는 <see cref="CurrentPageDisplay"/>가 페이지 번호입니다.</summary>
    public bool ContinuousScroll
    {
        get => _continuous;
        set
        {
            // Returning when nothing changes keeps the handler from re-running the resize and
            // scroll reset.
            if (_btnContinuous.Checked == value)
                return;

            // Setting Checked raises CheckedChanged, and that handler updates _continuous and the
            // layout.
            _btnContinuous.Checked = value;
        }
    }

    public event EventHandler? PreviewUpdated;

    public float Zoom
    {
        get => _zoom;
        // Setting Zoom directly always cancels any fit mode, so the chosen value is not
        // overwritten on the next resize.
        set => SetZoom(value, clearFit: true);
    }

    /// <summary>
    /// Throws on a null argument before anything changes. The page count and last result stay as
    /// they were until the surface repaints with the new content.
    /// </summary>
    public void SetContent(Document document, ReportData data)
    {
        _document = document ?? throw new ArgumentNullException(nameof(document));
        _data = data ?? throw new ArgumentNullException(nameof(data));
        _pageIndex = 0;
        ResizeSurface();
        _surface.Invalidate();
        _host.AutoScrollPosition = Point.Empty;
    }

    /// <summary>
    /// 파라미터·rdldoc + 빌드 적용 시 <see cref="SetContent"/> 이후에 두어 <see cref="LastResult"/> 경고를 표시합니다.
    /// </summary>
    public RenderOptions? RenderOptions
    {
        get => _renderOptions;
        set
        {
            // Page size can come from these options, so the surface is resized and repainted; the
            // new warnings appear after that paint.
            _renderOptions = value;
            ResizeSurface();
            _surface.Invalidate();
        }
    }

    public void RefreshPreview()
    {
        ResizeSurface();
        _surface.Invalidate();
    }

    /// <summary>
    /// Goes through Zoom, so a step clears fit mode. Example: 0.35 - 0.1 becomes 0.25, and 0.15 -
    /// 0.1 clamps to MinZoom 0.1.
    /// </summary>
    public void ChangeZoom(float delta) => Zoom = _zoom + delta;

    public void FitWidth() => ApplyFit(FitMode.Width);

    public void FitHeight() => ApplyFit(FitMode.Height);

    public void FitPage() => ApplyFit(FitMode.Page);

    public void ActualSize() => SetZoom(1f, clearFit: true);

    /// <summary>
    /// Ignored in continuous mode. The upper bound comes from the last painted page count or,
    /// before any paint, from the estimate. Example: with 5 pages, GoPage(9) and
    /// GoPage(int.MaxValue) both land on index 4, and GoPage(-1) lands on 0.
    /// </summary>
    public void GoPage(int zeroBasedIndex)
    {
        if (_continuous)
            return;

        int maxIdx = Math.Max(0, _lastPageCount > 0 ? _lastPageCount - 1 : EstimatePageCountSafe() - 1);
        if (zeroBasedIndex == int.MaxValue)
            zeroBasedIndex = maxIdx;
        _pageIndex = Math.Max(0, Math.Min(maxIdx, zeroBasedIndex));
        UpdateNavEnabled();
        ResizeSurface();
        _surface.Invalidate();
        _host.AutoScrollPosition = Point.Empty;
    }

    /// <summary>
    /// The page setup is applied before the dialog opens so the dialog and the printer see the
    /// report's paper size and orientation. Only full-document printing is offered.
    /// </summary>
    public void Print()
    {
        if (!EnsureContent("인쇄"))
            return;

        using PrintDialog dlg = new();
        // Reuses one PrintDocument for the life of the control; OnPrintPage drives its pages.
        dlg.Document = EnsurePrintDocument();
        ConfigurePrinterPage(dlg.Document);
        dlg.UseEXDialog = true;
        dlg.AllowSomePages = false;
        if (dlg.ShowDialog(FindForm() ?? (IWin32Window)this) != DialogResult.OK)
            return;

        dlg.Document.Print();
    }

    public void ShowPrintPreview()
    {
        if (!EnsureContent("인쇄 미리보기"))
            return;

        using PrintPreviewDialog preview = new();
        preview.Document = EnsurePrintDocument();
        ConfigurePrinterPage(preview.Document);
        // Fixed starting size for the preview window; the user can still resize it.
        preview.Width = 900;
        preview.Height = 700;
        preview.ShowIcon = false;
        preview.ShowDialog(FindForm() ?? (IWin32Window)this);
    }

    public void SaveCurrentPageImage()
    {
        if (!EnsureContent("이미지 저장"))
            return;

        using SaveFileDialog dlg = new();
        dlg.Filter = "PNG (*.png)|*.png|JPEG (*.jpg)|*.jpg";
        dlg.FileName = "report-page";
        if (dlg.ShowDialog(FindForm() ?? (IWin32Window)this) != DialogResult.OK)
            return;

        try
        {
            using Bitmap bmp = RenderPageBitmap(GetVisiblePageIndex());
            SaveBitmap(bmp, dlg.FileName, dlg.FilterIndex);
        }
        catch (Exception ex)
        {
            // Rendering or writing errors are reported in a message box and not rethrown, so a
            // failed save leaves the preview usable.
            MessageBox.Show(FindForm() ?? (IWin32Window)this, ex.Message, "저장 실패", MessageBoxButtons.OK, MessageBoxIcon.Error);
        }
    }

    public void SaveAllPagesImages()
    {
        if (!EnsureContent("이미지 저장"))
            return;

        using SaveFileDialog dlg = new();
        dlg.Filter = "PNG (*.png)|*.png|JPEG (*.jpg)|*.jpg";
        dlg.FileName = "report";
        dlg.Title = "모든 페이지 저장 (파일명-1, 파일명-2, …)";
        if (dlg.ShowDialog(FindForm() ?? (IWin32Window)this) != DialogResult.OK)
            return;

        try
        {
            // Renders at least one page, using the painted count if there is one and the estimate
            // otherwise.
            int total = Math.Max(1, _lastPageCount > 0 ? _lastPageCount : EstimatePageCountSafe());
            string dir = Path.GetDirectoryName(dlg.FileName) ?? "";
            string baseName = Path.GetFileNameWithoutExtension(dlg.FileName);
            string ext = Path.GetExtension(dlg.FileName);
            for (int pi = 0; pi < total; pi++)
            {
                // Example: choosing report.png for 3 pages writes report-1.png, report-2.png and
                // report-3.png in the same folder; a single page keeps the exact chosen name.
                string path = total == 1 ? dlg.FileName : Path.Combine(dir, $"{baseName}-{pi + 1}{ext}");
                using Bitmap bmp = RenderPageBitmap(pi);
                SaveBitmap(bmp, path, dlg.FilterIndex);
            }
        }
        catch (Exception ex)
        {
            MessageBox.Show(FindForm() ?? (IWin32Window)this, ex.Message, "저장 실패", MessageBoxButtons.OK, MessageBoxIcon.Error);
        }
    }

    public void CopyCurrentPageImage()
    {
        if (!EnsureContent("복사"))
            return;

        try
        {
            using Bitmap bmp = RenderPageBitmap(GetVisiblePageIndex());
            // The clipboard gets a clone because the rendered bitmap is disposed when this block
            // ends.
            Clipboard.SetImage(bmp.Clone() as Image);
        }
        catch (Exception ex)
        {
            MessageBox.Show(FindForm() ?? (IWin32Window)this, ex.Message, "복사 실패", MessageBoxButtons.OK, MessageBoxIcon.Error);
        }
    }

    public static int EstimatePageCount(Document document, ReportData data) =>
        ReportEngine.EstimatePageCount(document, data);

    /// <summary>
    /// Shortcuts: Escape closes the hosting form when enabled, Enter and Ctrl+P print, Ctrl+C
    /// copies the page, and Ctrl+0 resets to 100%.
    /// </summary>
    protected override bool ProcessCmdKey(ref Message msg, Keys keyData)
    {
        if (keyData == Keys.Escape && CloseHostFormOnEscape)
        {
            FindForm()?.Close();
            return true;
        }

        // Enter is left alone while the zoom combo has focus so its KeyDown handler can apply the
        // typed zoom.
        if (keyData == Keys.Return && !ZoomComboHasFocus())
        {
            Print();
            return true;
        }

        if (keyData == (Keys.Control | Keys.P))
        {
            Print();
            return true;
        }

        if (keyData == (Keys.Control | Keys.C))
        {
            CopyCurrentPageImage();
            return true;
        }

        if (keyData == (Keys.Control | Keys.D0) || keyData == (Keys.Control | Keys.NumPad0))
        {
            ActualSize();
            return true;
        }

        return base.ProcessCmdKey(ref msg, keyData);
    }

    private bool ZoomComboHasFocus() =>
        _cboZoom.Focused || (_cboZoom.ComboBox?.Focused == true);

    protected override void Dispose(bool disposing)
    {
        if (disposing)
        {
            if (_printDocument != null)
            {
                _printDocument.Dispose();
                _printDocument = null;
            }

            // Icons come from MakeImageButton; the toolbar does not own them, so they are released
            // here.
            foreach (Image img in _ownedImages)
                img.Dispose();
            _ownedImages.Clear();
        }

        base.Dispose(disposing);
    }

    // === Zoom ===

    private void SetZoom(float value, bool clearFit)
    {
        if (clearFit)
            _fitMode = FitMode.None;

        float clamped = Math.Max(MinZoom, Math.Min(MaxZoom, value));
        // Example: a fit that again works out to the current 0.8 refreshes the combo and status
        // text but skips the resize and repaint.
        if (Math.Abs(_zoom - clamped) < 0.0001f && !clearFit)
        {
            SyncZoomCombo();
            UpdateStatusStrip();
            return;
        }

        _zoom = clamped;
        SyncZoomCombo();
        UpdateStatusStrip();
        ResizeSurface();
        _surface.Invalidate();
    }

    /// <summary>
    /// Parses the combo text as a percentage, trying the current culture first and then the
    /// invariant one so a '.' decimal still works. Example: " 150% " becomes "150" and a zoom of
    /// 1.5; "1000" becomes 10 and is clamped to 4. Empty or unparseable text leaves the zoom
    /// unchanged.
    /// </summary>
    private void TryApplyZoomCombo()
    {
        if (_updatingZoomUi)
            return;

        string text = _cboZoom.Text;
        if (string.IsNullOrWhiteSpace(text))
            return;

        text = text.Trim().TrimEnd('%');
        if (!float.TryParse(text, NumberStyles.Float, CultureInfo.CurrentCulture, out float pct))
        {
            if (!float.TryParse(text, NumberStyles.Float, CultureInfo.InvariantCulture, out pct))
                return;
        }

        SetZoom(pct / 100f, clearFit: true);
    }

    private void SyncZoomCombo()
    {
        _updatingZoomUi = true;
        try
        {
            // Example: a zoom of 0.75 shows as "75%"; values are rounded to whole percent.
            _cboZoom.Text = $"{Math.Round(_zoom * 100f)}%";
        }
        finally
        {
            _updatingZoomUi = false;
        }
    }

    /// <summary>
    /// Measures one page at zoom 1 in screen pixels and divides the padded viewport by it. Example:
    /// a viewport of 800 by 600 after padding and a page of 800 by 1000 px give 1.0 for Width, 0.6
    /// for Height, and the smaller, 0.6, for Page. The fit mode is stored before SetZoom so later
    /// resizes reapply it.
    /// </summary>
    private void ApplyFit(FitMode mode)
    {
        if (_document == null || _data == null)
            return;

        PageSetup setup = RenderOptions.ResolvePage(_document.Page, _renderOptions);
        int viewW = Math.Max(1, _host.ClientSize.Width - FitPaddingPx);
        int viewH = Math.Max(1, _host.ClientSize.Height - FitPaddingPx);

        int pageW = Math.Max(1, GdiReportCanvas.EstimateSurfaceWidthPx(setup.EffectiveWidth, 1f, PreviewDpi));
        // The height is estimated for a single page, so fits always target one page even in
        // continuous mode.
        int pageH = Math.Max(1, GdiReportCanvas.EstimateSurfaceHeightPx(setup.EffectiveHeight, 1, 1f, PreviewDpi));

        float z = mode switch
        {
            FitMode.Width => (float)viewW / pageW,
            FitMode.Height => (float)viewH / pageH,
            _ => Math.Min((float)viewW / pageW, (float)viewH / pageH),
        };

        _fitMode = mode;
        SetZoom(z, clearFit: false);
    }

    /// <summary>
    /// A double-click switches between fit-width and 100%. The check uses a 0.03 tolerance because
    /// fitted zooms are rarely exact: with a fit of 0.62, a zoom of 0.60 counts as fitted and goes
    /// to actual size.
    /// </summary>
    internal void ToggleFitOnDoubleClick()
    {
        float fitW = ComputeFitZoom(FitMode.Width);
        bool atFit = Math.Abs(_zoom - fitW) < 0.03f;
        if (atFit)
            ActualSize();
        else
            FitWidth();
    }

    /// <summary>
    /// Same arithmetic as ApplyFit, clamped to the zoom range but with no side effects. Without
    /// content it returns the current zoom.
    /// </summary>
    private float ComputeFitZoom(FitMode mode)
    {
        if (_document == null || _data == null)
            return _zoom;

        PageSetup setup = RenderOptions.ResolvePage(_document.Page, _renderOptions);
        int viewW = Math.Max(1, _host.ClientSize.Width - FitPaddingPx);
        int viewH = Math.Max(1, _host.ClientSize.Height - FitPaddingPx);
        int pageW = Math.Max(1, GdiReportCanvas.EstimateSurfaceWidthPx(setup.EffectiveWidth, 1f, PreviewDpi));
        int pageH = Math.Max(1, GdiReportCanvas.EstimateSurfaceHeightPx(setup.EffectiveHeight, 1, 1f, PreviewDpi));

        return mode switch
        {
            FitMode.Width => Math.Max(MinZoom, Math.Min(MaxZoom, (float)viewW / pageW)),
            FitMode.Height => Math.Max(MinZoom, Math.Min(MaxZoom, (float)viewH / pageH)),
            _ => Math.Max(MinZoom, Math.Min(MaxZoom, Math.Min((float)viewW / pageW, (float)viewH / pageH))),
        };
    }

    /// <summary>
    /// Only the left button pans. The mouse start is kept in screen coordinates, so the delta stays
    /// correct while the control under the cursor moves with the scroll. Capturing the mouse keeps
    /// move and up events coming even outside the control.
    /// </summary>
    internal void BeginPan(Control source, MouseEventArgs e)
    {
        if (e.Button != MouseButtons.Left)
            return;

        _panning = true;
        _panStartMouse = source.PointToScreen(e.Location);
        Point scroll = _host.AutoScrollPosition;
        _panStartScroll = new Point(-scroll.X, -scroll.Y);
        source.Capture = true;
        Cursor.Current = Cursors.SizeAll;
    }

    internal void MovePan(Control source, MouseEventArgs e)
    {
        if (!_panning)
            return;

        Point p = source.PointToScreen(e.Location);
        int dx = p.X - _panStartMouse.X;
        int dy = p.Y - _panStartMouse.Y;
        // Dragging right or down moves the content with the cursor, so the scroll offset decreases
        // by the drag distance.
        _host.AutoScrollPosition = new Point(_panStartScroll.X - dx, _panStartScroll.Y - dy);
    }

    internal void EndPan(Control source)
    {
        if (!_panning)
            return;

        _panning = false;
        source.Capture = false;
        Cursor.Current = Cursors.Default;
    }

    // === Internals ===

    private int EstimatePageCountSafe()
    {
        if (_document == null || _data == null)
            return 1;
        return EstimatePageCount(_document, _data);
    }

    /// <summary>
    /// In continuous mode this derives the page from the scroll offset divided by one page's zoomed
    /// height. Example: a page height of 1000 px and a scroll of 2500 px give index 2, clamped to
    /// the known page count.
    /// </summary>
    private int GetVisiblePageIndex()
    {
        if (!_continuous)
            return Math.Max(0, _pageIndex);

        if (_document == null || _data == null)
            return 0;

        PageSetup setup = RenderOptions.ResolvePage(_document.Page, _renderOptions);
        int pageH = GdiReportCanvas.EstimateSurfaceHeightPx(setup.EffectiveHeight, 1, _zoom, PreviewDpi);
        int scrollY = Math.Max(0, -_host.AutoScrollPosition.Y);
        int idx = pageH <= 0 ? 0 : scrollY / pageH;
        int maxIdx = Math.Max(0, (_lastPageCount > 0 ? _lastPageCount : EstimatePageCountSafe()) - 1);
        return Math.Max(0, Math.Min(maxIdx, idx));
    }

    /// <summary>
    /// In continuous mode the surface is tall enough for every estimated page; in single-page mode
    /// it holds one. It is never smaller than 100 by 100 px, and it is re-centred afterwards
    /// because its size may have changed.
    /// </summary>
    private void ResizeSurface()
    {
        if (_document == null || _data == null)
            return;

        PageSetup setup = RenderOptions.ResolvePage(_document.Page, _renderOptions);
        int pages = _continuous ? EstimatePageCount(_document, _data) : 1;

        int w = GdiReportCanvas.EstimateSurfaceWidthPx(setup.EffectiveWidth, _zoom, PreviewDpi);
        int h = GdiReportCanvas.EstimateSurfaceHeightPx(setup.EffectiveHeight, pages, _zoom, PreviewDpi);

        _surface.Size = new Size(Math.Max(100, w), Math.Max(100, h));
        LayoutSurfaceInHost();
    }

    /// <summary>
    /// Centres the surface on each axis where it fits with 16 px on both sides, and otherwise pins
    /// it at 16 px. Example: a 1000 px wide host and a 600 px surface give left 200; a 990 px
    /// surface does not fit with its margins and gets left 16.
    /// </summary>
    private void LayoutSurfaceInHost()
    {
        int hostW = Math.Max(0, _host.ClientSize.Width);
        int hostH = Math.Max(0, _host.ClientSize.Height);
        int surfW = _surface.Width;
        int surfH = _surface.Height;
        int left = surfW + 32 <= hostW ? Math.Max(16, (hostW - surfW) / 2) : 16;
        int top = surfH + 32 <= hostH ? Math.Max(16, (hostH - surfH) / 2) : 16;
        _surface.Location = new Point(left, top);
    }

    /// <summary>
    /// Page buttons only work in single-page mode. The label shows the total in continuous mode and
    /// the position otherwise. Example: _pageIndex 7 with 5 pages shows 5 / 5, because the position
    /// is clamped for display.
    /// </summary>
    private void UpdateNavEnabled()
    {
        bool singlePageView = !_continuous;
        _btnFirst.Enabled = singlePageView;
        _btnPrev.Enabled = singlePageView;
        _btnNext.Enabled = singlePageView;
        _btnLast.Enabled = singlePageView;

        int total = Math.Max(1, _lastPageCount > 0 ? _lastPageCount : EstimatePageCountSafe());
        int pos = _continuous ? 0 : Math.Min(_pageIndex, total - 1) + 1;
        if (_continuous)
            _lblPage.Text = $"전체 {total}페이지";
        else
            _lblPage.Text = $"{pos} / {total}";

        UpdateStatusStrip();
    }

    /// <summary>
    /// The main label follows a precedence: no content shows ready, a failed render shows the error
    /// in dark red, warnings show their count in orange, and otherwise it shows the page position.
    /// </summary>
    private void UpdateStatusStrip()
    {
        _lblStatusZoom.Text = $"줌 {Math.Round(_zoom * 100f)}%";

        if (_document == null || _data == null)
        {
            _lblStatusMain.Text = "준비";
            _lblStatusMain.ForeColor = SystemColors.ControlText;
            return;
        }

        int total = Math.Max(1, _lastPageCount > 0 ? _lastPageCount : EstimatePageCountSafe());
        string pageLabel = _continuous ? $"연속 · {total}페이지" : $"{_pageIndex + 1} / {total}페이지";

        RenderResult? r = _lastResult;
        if (r == null)
        {
            _lblStatusMain.Text = pageLabel;
            _lblStatusMain.ForeColor = SystemColors.ControlText;
            return;
        }

        if (!r.Success)
        {
            _lblStatusMain.ForeColor = Color.DarkRed;
            // Falls back to the error code when the result carries no message.
            _lblStatusMain.Text = $"실패: {r.ErrorMessage ?? r.ErrorCode}";
            return;
        }

        if (r.HasWarnings)
        {
            _lblStatusMain.ForeColor = Color.DarkOrange;
            _lblStatusMain.Text = $"{pageLabel} · 경고 {r.Issues.Count}건";
            return;
        }

        _lblStatusMain.ForeColor = SystemColors.ControlText;
        _lblStatusMain.Text = pageLabel;
    }

    /// <summary>
    /// Every repaint re-runs the engine. In single-page mode only the current page is drawn; null
    /// asks the canvas for all pages.
    /// </summary>
    internal void PaintSurface(Graphics g)
    {
        // 마진 영역은 컨트롤 배경과 같게(캔버스 내용 영역만 그림). 흰 여백이 별도로 보이지 않게 함.
        g.Clear(Color.DimGray);
        if (_document == null || _data == null)
            return;

        int? only = _continuous ? null : _pageIndex;
        using (GdiReportCanvas canvas = new(g, _zoom, only, renderText: true))
        {
            _lastResult = _engine.Render(_document, _data, canvas, _renderOptions);
            _lastPageCount = canvas.PageCount;
        }

        // The render may report fewer pages than the estimate allowed, so the index is pulled back
        // for later navigation and display.
        if (!_continuous && _lastPageCount > 0 && _pageIndex >= _lastPageCount)
            _pageIndex = _lastPageCount - 1;

        UpdateNavEnabled();
        // Raised after each completed paint so hosts can read LastResult and LastPageCount.
        PreviewUpdated?.Invoke(this, EventArgs.Empty);
    }

    /// <summary>
    /// Gate for user commands: it shows a message named after the action and returns false when
    /// there is nothing to act on.
    /// </summary>
    private bool EnsureContent(string action)
    {
        if (_document != null && _data != null)
            return true;

        MessageBox.Show(FindForm() ?? (IWin32Window)this, "표시할 리포트가 없습니다.", action, MessageBoxButtons.OK, MessageBoxIcon.Information);
        return false;
    }

    private PrintDocument EnsurePrintDocument()
    {
        if (_printDocument != null)
            return _printDocument;

        _printDocument = new PrintDocument { DocumentName = "LiteReport" };
        // Resetting here makes each print job or preview start from page 0 even though the
        // document is reused.
        _printDocument.BeginPrint += (_, __) => _printPageIndex = 0;
        _printDocument.PrintPage += OnPrintPage;
        return _printDocument;
    }

    /// <summary>
    /// Reads the screen's horizontal DPI from a desktop Graphics on every access, falling back to
    /// 96 when the value is not positive.
    /// </summary>
    private float PreviewDpi { get { using Graphics g = Graphics.FromHwnd(IntPtr.Zero); return g.DpiX <= 0 ? 96f : g.DpiX; } }

    /// <summary>
    /// Converts the report's paper size from millimetres to hundredths of an inch, the unit
    /// PaperSize uses. Example: 210 by 297 mm becomes 827 by 1169. A one-inch minimum applies, and
    /// margins are set to zero so page layout comes from the report.
    /// </summary>
    private void ConfigurePrinterPage(PrintDocument doc)
    {
        if (_document == null)
            return;

        PageSetup setup = RenderOptions.ResolvePage(_document.Page, _renderOptions);
        bool landscape = setup.Orientation == PageOrientation.Landscape;

        int paperW = (int)Math.Round(setup.Width / 25.4 * 100.0);
        int paperH = (int)Math.Round(setup.Height / 25.4 * 100.0);
        if (paperW < 100)
            paperW = 100;
        if (paperH < 100)
            paperH = 100;

        PaperSize? paper = null;
        // For A4 within half a millimetre, the printer's own A4 entry is preferred over a custom
        // size. Any exception while enumerating sizes leaves paper null, so the custom size is
        // used.
        if (Math.Abs(setup.Width - PaperSizes.A4WidthMm) < 0.5 && Math.Abs(setup.Height - PaperSizes.A4HeightMm) < 0.5)
        {
            try
            {
                foreach (PaperSize ps in doc.PrinterSettings.PaperSizes)
                {
                    if (ps.Kind == PaperKind.A4)
                    {
                        paper = ps;
                        break;
                    }
                }
            }
            catch
            {
            }
        }

        // Mono draws a landscape page on a landscape surface but also hands CUPS its landscape
        // option, under which every page after the first comes out portrait, and its preview draws
        // each page at the paper's own width and height; so on Mono a landscape page is printed
        // upright on a custom paper as wide as the page.
        bool turnPaper = landscape && Type.GetType("Mono.Runtime") != null;
        doc.DefaultPageSettings.PaperSize = turnPaper ? new PaperSize("LiteReport", paperH, paperW) : paper ?? new PaperSize("LiteReport", paperW, paperH);
        doc.DefaultPageSettings.Landscape = landscape && !turnPaper;
        doc.DefaultPageSettings.Margins = new Margins(0, 0, 0, 0);
        doc.OriginAtMargins = false;
        // Mono's print dialog and preview leave their controllers on the document, and its preview
        // keeps any status-dialog controller it finds; without a fresh one a print after a preview
        // draws into the closed preview, and a preview after a print goes to the printer.
        doc.PrintController = new StandardPrintController();
    }

    /// <summary>
    /// Renders one page per event, selected by _printPageIndex, and continues while that index is
    /// below the page count the render reports.
    /// </summary>
    private void OnPrintPage(object sender, PrintPageEventArgs e)
    {
        if (_document == null || _data == null || e.Graphics == null)
        {
            e.HasMorePages = false;
            return;
        }

        PageSetup setup = RenderOptions.ResolvePage(_document.Page, _renderOptions);
        Graphics g = e.Graphics;
        g.PageUnit = GraphicsUnit.Pixel;
        float gDpi = g.DpiX <= 1f ? 96f : g.DpiX;

        // Hard margins come in hundredths of an inch; shifting by them moves the drawing origin
        // from the printable area to the physical corner of the sheet.
        g.TranslateTransform(
            -e.PageSettings.HardMarginX / 100f * gDpi,
            -e.PageSettings.HardMarginY / 100f * gDpi);

        float pageWidthPx = (float)(setup.EffectiveWidth / 25.4 * gDpi);
        float pageHeightPx = (float)(setup.EffectiveHeight / 25.4 * gDpi);
        float bw = Math.Max(1f, e.PageBounds.Width / 100f * gDpi);
        float bh = Math.Max(1f, e.PageBounds.Height / 100f * gDpi);
        // The page is only ever shrunk to fit the printable bounds, never enlarged; a NaN or
        // non-positive ratio falls back to 1.
        float zoom = Math.Min(1f, Math.Min(bw / pageWidthPx, bh / pageHeightPx));
        if (float.IsNaN(zoom) || zoom <= 0)
            zoom = 1f;

        // The transform state is saved and restored so the margin shift does not leak into later
        // drawing on this Graphics.
        GraphicsState state = g.Save();
        using (GdiReportCanvas canvas = new(g, zoom, _printPageIndex, renderText: false))
        {
            _engine.Render(_document, _data, canvas, _renderOptions);
            int pages = Math.Max(1, canvas.PageCount);
            _printPageIndex++;
            e.HasMorePages = _printPageIndex < pages;
        }
        g.Restore(state);
    }

    /// <summary>
    /// Draws one page at 96 DPI and zoom 1 onto a white bitmap sized for that page. The caller
    /// owns, and must dispose, the returned bitmap.
    /// </summary>
    private Bitmap RenderPageBitmap(int pageIndex)
    {
        if (_document == null || _data == null)
            throw new InvalidOperationException("표시할 리포트가 없습니다.");

        PageSetup setup = RenderOptions.ResolvePage(_document.Page, _renderOptions);
        const float outputDpi = 96f;
        int w = Math.Max(1, GdiReportCanvas.EstimateSurfaceWidthPx(setup.EffectiveWidth, 1f, outputDpi));
        int h = Math.Max(1, GdiReportCanvas.EstimateSurfaceHeightPx(setup.EffectiveHeight, 1, 1f, outputDpi));
        Bitmap bmp = new(w, h);
        using Graphics g = Graphics.FromImage(bmp);
        g.Clear(Color.White);
        using GdiReportCanvas canvas = new(g, 1f, pageIndex, renderText: false);
        _engine.Render(_document, _data, canvas, _renderOptions);
        return bmp;
    }

    /// <summary>
    /// FilterIndex is 1-based, so 2 is the JPEG entry. A .jpg or .jpeg file name also selects JPEG
    /// even when the PNG filter was chosen; anything else is saved as PNG.
    /// </summary>
    private static void SaveBitmap(Bitmap bmp, string path, int filterIndex)
    {
        ImageFormat fmt = filterIndex == 2 || path.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase) || path.EndsWith(".jpeg", StringComparison.OrdinalIgnoreCase)
            ? ImageFormat.Jpeg
            : ImageFormat.Png;
        bmp.Save(path, fmt);
    }

    private void InitializeComponent()
    {
        SuspendLayout();
        Name = "ReportPreviewControl";
        Size = new Size(656, 453);
        ResumeLayout(false);
    }

    /// <summary>
    /// The scrolling container. It becomes focusable so that clicks give it keyboard and wheel
    /// focus, and it forwards pan and Ctrl+wheel input to the owner so dragging on the grey margin
    /// works like dragging on the page.
    /// </summary>
    private sealed class ZoomScrollHost : Panel
    {
        private readonly ReportPreviewControl _owner;

        public ZoomScrollHost(ReportPreviewControl owner)
        {
            _owner = owner;
            DoubleBuffered = true;
            SetStyle(ControlStyles.Selectable, true);
            TabStop = true;
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            // Taking focus on click lets wheel and keyboard input reach the preview afterwards.
            if (!Focused)
                Focus();
            _owner.BeginPan(this, e);
            base.OnMouseDown(e);
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            _owner.MovePan(this, e);
            base.OnMouseMove(e);
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            _owner.EndPan(this);
            base.OnMouseUp(e);
        }

        protected override void OnMouseWheel(MouseEventArgs e)
        {
            if (_owner.TryZoomWithCtrl(e))
                return;
            // Without Ctrl the base handler scrolls the host normally.
            base.OnMouseWheel(e);
        }
    }

    /// <summary>
    /// The page canvas inside the host. Its painting is delegated to the owner's PaintSurface, and
    /// it shares pan and wheel handling with the host; a double-click toggles between fit-width and
    /// 100%.
    /// </summary>
    private sealed class SurfacePanel : Panel
    {
        private readonly ReportPreviewControl _owner;

        public SurfacePanel(ReportPreviewControl owner)
        {
            _owner = owner;
            DoubleBuffered = true;
            BackColor = Color.White;
            BorderStyle = BorderStyle.FixedSingle;
            SetStyle(ControlStyles.Selectable, true);
            TabStop = true;
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            if (!Focused)
                Focus();
            _owner.BeginPan(this, e);
            base.OnMouseDown(e);
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            _owner.MovePan(this, e);
            base.OnMouseMove(e);
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            _owner.EndPan(this);
            base.OnMouseUp(e);
        }

        protected override void OnMouseDoubleClick(MouseEventArgs e)
        {
            _owner.ToggleFitOnDoubleClick();
            base.OnMouseDoubleClick(e);
        }

        protected override void OnMouseWheel(MouseEventArgs e)
        {
            if (_owner.TryZoomWithCtrl(e))
                return;
            base.OnMouseWheel(e);
        }

        /// <summary>
        /// Errors thrown while rendering are caught and drawn as red text on the surface, so a
        /// broken report shows its message instead of the exception escaping from the paint.
        /// </summary>
        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            try
            {
                _owner.PaintSurface(e.Graphics);
            }
            catch (Exception ex)
            {
                using SolidBrush brush = new(Color.DarkRed);
                using Font font = new("Malgun Gothic", 10);
                e.Graphics.DrawString($"Paint 오류: {ex.Message}", font, brush, 8, 8);
            }
        }
    }

    /// <summary>
    /// None marks a manual zoom; Width, Height and Page select which viewport ratio ApplyFit uses,
    /// and Page takes the smaller of the two.
    /// </summary>
    private enum FitMode
    {
        None,
        Width,
        Height,
        Page,
    }
}
