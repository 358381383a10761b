// Stands in for ComponentOne C1Command (C1.Win.C1Command): C1DockingTab/C1DockingTabPage (tab pages) and
// C1OutBar/C1OutPage (a stack of pages with title buttons). Own code written from 001's fmMain designer;
// visual-style settings are plain properties that change nothing.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace C1.Win.C1Command
{
    public enum VisualStyle { Custom = 0, System = 1, Office2007Blue = 2, Office2007Silver = 3, Office2007Black = 4, Office2010Blue = 5, Office2010Silver = 6, Office2010Black = 7 }

    public enum TabStyleEnum { Default = 0, Office2007 = 1 }

    public enum TabSizeModeEnum { Default = 0, Fit = 1 }

    public class C1DockingTab : TabControl, ISupportInitialize
    {
        public TabSizeModeEnum TabSizeMode { get; set; }
        public TabStyleEnum TabStyle { get; set; }
        public int TabsSpacing { get; set; }
        public VisualStyle VisualStyle { get; set; }
        public VisualStyle VisualStyleBase { get; set; }

        public void BeginInit() { }
        public void EndInit() { }
    }

    public class C1DockingTabPage : TabPage
    {
    }

    /// <summary>A page of a C1OutBar: its Text is the title button's text.</summary>
    public class C1OutPage : Panel
    {
        private bool pageVisible = true;

        public bool PageVisible
        {
            get => pageVisible;
            set
            {
                pageVisible = value;
                Parent?.PerformLayout();
            }
        }

        [Browsable(true)]
        public override string Text
        {
            get => base.Text;
            set
            {
                base.Text = value;
                Parent?.PerformLayout();
            }
        }
    }

    /// <summary>Shows its visible pages' title buttons stacked, with the selected page between them.</summary>
    public class C1OutBar : Control, ISupportInitialize
    {
        private readonly Dictionary<C1OutPage, Button> titles = new Dictionary<C1OutPage, Button>();
        private C1OutPage selected;

        public int PageTitleHeight { get; set; } = 24;
        public VisualStyle VisualStyle { get; set; }
        public VisualStyle VisualStyleBase { get; set; }

        // A page being added is laid out before OnControlAdded gives it a title button.
        private IEnumerable<C1OutPage> VisiblePages => Controls.OfType<C1OutPage>().Where(p => p.PageVisible && titles.ContainsKey(p));

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            if (e.Control is C1OutPage page && !titles.ContainsKey(page))
            {
                var title = new Button { FlatStyle = FlatStyle.Flat, TextAlign = ContentAlignment.MiddleCenter, TabStop = false };
                title.Click += (s, a) => { selected = page; PerformLayout(); };
                titles[page] = title;
                Controls.Add(title);
            }
        }

        protected override void OnControlRemoved(ControlEventArgs e)
        {
            base.OnControlRemoved(e);
            if (e.Control is C1OutPage page && titles.TryGetValue(page, out var title))
            {
                titles.Remove(page);
                Controls.Remove(title);
                title.Dispose();
            }
        }

        protected override void OnLayout(LayoutEventArgs levent)
        {
            base.OnLayout(levent);
            var pages = VisiblePages.ToList();
            if (selected == null || !pages.Contains(selected)) selected = pages.FirstOrDefault();
            foreach (var p in titles.Keys)
            {
                p.Visible = p == selected;
                titles[p].Visible = pages.Contains(p);
            }
            var width = ClientSize.Width;
            var pageHeight = Math.Max(0, ClientSize.Height - pages.Count * PageTitleHeight);
            var y = 0;
            foreach (var p in pages)
            {
                var title = titles[p];
                title.Text = p.Text;
                title.Font = Font;
                title.SetBounds(0, y, width, PageTitleHeight);
                y += PageTitleHeight;
                if (p == selected)
                {
                    p.SetBounds(0, y, width, pageHeight);
                    y += pageHeight;
                }
            }
        }

        public void BeginInit() { }
        public void EndInit() { }
    }
}
