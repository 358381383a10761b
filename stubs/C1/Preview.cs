// Stands in for ComponentOne C1Preview (C1.Win.C1Preview): C1PrintPreviewControl, a tool bar over a print preview
// of a PrintDocument or of a C1Report's Document. Own code written from 001's fmReport. Export options, image sets,
// preview actions and the tool-bar buttons' designer settings are plain properties; the tool bar shows only the
// buttons that work here (print, page set-up, page navigation, single/facing pages, zoom in/out).
using System;
using System.ComponentModel;
using System.Drawing.Printing;
using System.Windows.Forms;

namespace C1.Win.C1Preview
{
    [Flags]
    public enum C1PreviewActionFlags { None = 0 }

    public enum ImageSetEnum { Classic = 0 }

    /// <summary>0: the whole page fits the pane.</summary>
    public enum ZoomModeEnum { WholePage = 0 }

    public class ExporterOptions
    {
        public ExporterOptions(string exportProvider, string optionsFormClass, bool showOptions, bool enabled, bool openDocument)
        {
            ExportProvider = exportProvider;
            OptionsFormClass = optionsFormClass;
            ShowOptions = showOptions;
            Enabled = enabled;
            OpenDocument = openDocument;
        }

        public string ExportProvider { get; }
        public string OptionsFormClass { get; }
        public bool ShowOptions { get; }
        public bool Enabled { get; }
        public bool OpenDocument { get; }
    }

    public class ExportOptionsCollection
    {
        public ExporterOptions[] Content { get; set; } = new ExporterOptions[0];
    }

    /// <summary>The page view of the control.</summary>
    public class C1PreviewPane : PrintPreviewControl, ISupportInitialize
    {
        private ZoomModeEnum zoomMode;

        public ZoomModeEnum ZoomMode
        {
            get => zoomMode;
            set
            {
                // Whatever mode is set, this only turns on AutoZoom, which fits whole pages,
                // whereas the library's other zoom modes (such as page width or actual size) size
                // the pages differently.
                zoomMode = value;
                AutoZoom = true;
            }
        }

        public ExportOptionsCollection ExportOptions { get; } = new ExportOptionsCollection();
        public bool IntegrateExternalTools { get; set; }

        public void BeginInit() { }
        public void EndInit() { }
    }

    public class C1PreviewNavigationPanel
    {
        public bool Visible { get; set; }
    }

    public class FileToolBar
    {
        public ToolStripButton Open { get; } = new ToolStripButton();
        public ToolStripButton PageSetup { get; } = new ToolStripButton();
        public ToolStripButton Parameters { get; } = new ToolStripButton();
        public ToolStripButton Print { get; } = new ToolStripButton();
        public ToolStripButton PrintLayout { get; } = new ToolStripButton();
        public ToolStripButton Reflow { get; } = new ToolStripButton();
        public ToolStripButton Save { get; } = new ToolStripButton();
        public ToolStripButton Stop { get; } = new ToolStripButton();
    }

    public class NavigationToolBar
    {
        public ToolStripButton GoFirst { get; } = new ToolStripButton();
        public ToolStripButton GoLast { get; } = new ToolStripButton();
        public ToolStripButton GoNext { get; } = new ToolStripButton();
        public ToolStripButton GoPrev { get; } = new ToolStripButton();
        public ToolStripButton HistoryNext { get; } = new ToolStripButton();
        public ToolStripButton HistoryPrev { get; } = new ToolStripButton();
        public ToolStripButton NavigationPane { get; } = new ToolStripButton();
        public string ToolTipPageNo { get; set; }
    }

    public class PageToolBar
    {
        public ToolStripButton Continuous { get; } = new ToolStripButton();
        public ToolStripButton Facing { get; } = new ToolStripButton();
        public ToolStripButton FacingContinuous { get; } = new ToolStripButton();
        public ToolStripButton Single { get; } = new ToolStripButton();
    }

    public class SearchToolBar
    {
        public ToolStripButton CloseSearch { get; } = new ToolStripButton();
        public ToolStripButton MatchCase { get; } = new ToolStripButton();
        public ToolStripButton MatchWholeWord { get; } = new ToolStripButton();
        public ToolStripLabel SearchLabel { get; } = new ToolStripLabel();
        public ToolStripButton SearchNext { get; } = new ToolStripButton();
        public ToolStripButton SearchPrevious { get; } = new ToolStripButton();
        public ToolStripTextBox SearchText { get; } = new ToolStripTextBox();
    }

    public class TextToolBar
    {
        public ToolStripButton Find { get; } = new ToolStripButton();
        public ToolStripButton Hand { get; } = new ToolStripButton();
        public ToolStripButton SelectText { get; } = new ToolStripButton();
    }

    public class ZoomToolBar
    {
        public ToolStripButton ZoomIn { get; } = new ToolStripButton();
        public ToolStripButton ZoomOut { get; } = new ToolStripButton();
        public ToolStripDropDownButton ZoomTool { get; } = new ToolStripDropDownButton();
        public ToolStripMenuItem ZoomInTool { get; } = new ToolStripMenuItem();
        public ToolStripMenuItem ZoomOutTool { get; } = new ToolStripMenuItem();
        public string ToolTipZoomFactor { get; set; }
    }

    public class C1PreviewToolBars
    {
        public FileToolBar File { get; } = new FileToolBar();
        public NavigationToolBar Navigation { get; } = new NavigationToolBar();
        public PageToolBar Page { get; } = new PageToolBar();
        public SearchToolBar Search { get; } = new SearchToolBar();
        public TextToolBar Text { get; } = new TextToolBar();
        public ZoomToolBar Zoom { get; } = new ZoomToolBar();
    }

    public class C1PrintPreviewControl : Panel, ISupportInitialize
    {
        private readonly ToolStrip strip = new ToolStrip { Dock = DockStyle.Top, GripStyle = ToolStripGripStyle.Hidden };
        private object document;

        public C1PrintPreviewControl()
        {
            PreviewPane.Dock = DockStyle.Fill;
            PreviewPane.AutoZoom = true;
            Controls.Add(PreviewPane);
            Controls.Add(strip);
            var t = ToolBars;
            AddButton(t.File.Print, "인쇄", PrintDocument);
            AddButton(t.File.PageSetup, "용지설정", SetUpPage);
            AddButton(t.Navigation.GoFirst, "|<", () => PreviewPane.StartPage = 0);
            AddButton(t.Navigation.GoPrev, "<", () => PreviewPane.StartPage = Math.Max(0, PreviewPane.StartPage - PreviewPane.Columns));
            AddButton(t.Navigation.GoNext, ">", () => PreviewPane.StartPage += PreviewPane.Columns);
            AddButton(t.Navigation.GoLast, ">|", () => PreviewPane.StartPage = int.MaxValue);
            AddButton(t.Page.Single, "1", () => PreviewPane.Columns = 1);
            AddButton(t.Page.Facing, "2", () => PreviewPane.Columns = 2);
            AddButton(t.Zoom.ZoomIn, "+", () => PreviewPane.Zoom = ShownZoom() * 1.25);
            AddButton(t.Zoom.ZoomOut, "-", () => PreviewPane.Zoom = ShownZoom() / 1.25);
        }

        /// <summary>Mono keeps Zoom at 0 while AutoZoom fits the pages (and its setter takes only values above 0), so the
        /// fitted zoom is worked out as Mono lays the pages out: Columns across, Rows + 1 down, each page image as many
        /// pixels as the paper is 1/100 inch.</summary>
        private double ShownZoom()
        {
            var paper = PreviewPane.Document?.DefaultPageSettings.PaperSize;
            var pane = PreviewPane.ClientSize;
            if (PreviewPane.AutoZoom && paper != null)
                return Math.Min((double)pane.Width / PreviewPane.Columns / paper.Width, (double)pane.Height / (PreviewPane.Rows + 1) / paper.Height);
            return PreviewPane.Zoom > 0 ? PreviewPane.Zoom : 1;
        }

        private void AddButton(ToolStripButton button, string text, Action action)
        {
            button.Text = text;
            button.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText;
            button.Click += (s, e) => action();
            strip.Items.Add(button);
        }

        public C1PreviewPane PreviewPane { get; } = new C1PreviewPane();
        public C1PreviewNavigationPanel PreviewNavigationPanel { get; } = new C1PreviewNavigationPanel();
        public C1PreviewToolBars ToolBars { get; } = new C1PreviewToolBars();
        public C1PreviewActionFlags AvailablePreviewActions { get; set; }
        public ImageSetEnum ImageSet { get; set; }
        /// <summary>
        /// No navigation panel is built here, so this flag and PreviewNavigationPanel.Visible
        /// change nothing, whereas in the library they show or hide the thumbnail and outline pane
        /// beside the preview.
        /// </summary>
        public bool NavigationPanelVisible { get; set; }

        /// <summary>A PrintDocument, or a C1Report whose Document is previewed; Nothing clears the view.</summary>
        public object Document
        {
            get => document;
            set
            {
                PreviewPane.Document = value is C1.C1Report.C1Report report ? report.Document : (PrintDocument)value;
                document = value;
                PreviewPane.InvalidatePreview();
            }
        }

        private void PrintDocument()
        {
            var doc = PreviewPane.Document;
            if (doc == null) return;
            using (var dialog = new PrintDialog { Document = doc, AllowSomePages = true })
            {
                // Mono's preview leaves its own print controller on the document, which would draw into the preview again.
                if (dialog.ShowDialog(this) == DialogResult.OK) { doc.PrintController = new StandardPrintController(); doc.Print(); }
            }
        }

        private void SetUpPage()
        {
            var doc = PreviewPane.Document;
            if (doc == null) return;
            using (var dialog = new PageSetupDialog { Document = doc })
            {
                if (dialog.ShowDialog(this) == DialogResult.OK) PreviewPane.InvalidatePreview();
            }
        }

        public void BeginInit() { }

        /// <summary>The designer fixes the buttons' sizes for icons; the buttons here size to their text.</summary>
        public void EndInit()
        {
            foreach (ToolStripItem item in strip.Items) item.AutoSize = true;
        }
    }
}
