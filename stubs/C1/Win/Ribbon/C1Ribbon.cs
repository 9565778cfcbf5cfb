// Stand-in for the ComponentOne ribbon control (C1.Win.Ribbon.C1Ribbon), written from the
// program's calls: a control docked at the top that shows the application menu, the quick access
// and tool bars on a strip, and its tabs with their groups and commands below; it rebuilds
// itself when its items change.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.Ribbon
{
    public class C1Ribbon : Control, ISupportInitialize, IRibbonHost
    {
        private readonly ToolStrip _strip;
        private readonly TabControl _tabControl;
        private readonly RibbonViews _views = new RibbonViews();
        private RibbonApplicationMenu _applicationMenu;
        private RibbonQat _qat;
        private RibbonConfigToolBar _configToolBar;
        private RibbonTopToolBar _topToolBar;
        private RibbonBottomToolBar _bottomToolBar;
        private int _initCount;
        private bool _rebuildPending;
        private bool _rebuildPosted;

        /// <summary>
        /// The tabs are shown as pages of a standard TabControl, and the application menu and tool
        /// bars share one ToolStrip, while the C1 ribbon draws its own tab strip, groups and quick
        /// access tool bar.
        /// </summary>
        public C1Ribbon()
        {
            Tabs = new RibbonCollection<RibbonTab>(this, RequestRebuild);
            Dock = DockStyle.Top;
            Height = 161;
            _tabControl = new TabControl { Dock = DockStyle.Fill };
            _strip = new ToolStrip { Dock = DockStyle.Top, GripStyle = ToolStripGripStyle.Hidden, CanOverflow = true };
            Controls.Add(_tabControl);
            Controls.Add(_strip);
        }

        public RibbonCollection<RibbonTab> Tabs { get; }

        public RibbonApplicationMenu ApplicationMenuHolder
        {
            get { return _applicationMenu; }
            set { _applicationMenu = Adopt(value); }
        }

        public RibbonQat QatHolder
        {
            get { return _qat; }
            set { _qat = Adopt(value); }
        }

        /// <summary>The quick access tool bar.</summary>
        public RibbonQat Qat
        {
            get { return _qat ?? (QatHolder = new RibbonQat()); }
        }

        public RibbonConfigToolBar ConfigToolBarHolder
        {
            get { return _configToolBar; }
            set { _configToolBar = Adopt(value); }
        }

        public RibbonTopToolBar TopToolBarHolder
        {
            get { return _topToolBar; }
            set { _topToolBar = Adopt(value); }
        }

        public RibbonBottomToolBar BottomToolBarHolder
        {
            get { return _bottomToolBar; }
            set { _bottomToolBar = Adopt(value); }
        }

        /// <summary>Raised when a command of the ribbon is clicked.</summary>
        public event RibbonEventHandler RibbonEvent;

        private T Adopt<T>(T item) where T : RibbonItem
        {
            if (item != null) item.Parent = this;
            RequestRebuild();
            return item;
        }

        void IRibbonHost.OnItemClick(RibbonItem item)
        {
            RibbonEvent?.Invoke(this, new RibbonEventArgs(item));
        }

        public void BeginInit() { _initCount++; }

        public void EndInit()
        {
            if (_initCount > 0) _initCount--;
            if (_initCount == 0 && _rebuildPending && IsHandleCreated) Rebuild();
        }

        /// <summary>Rebuilds the view once the current changes are over.</summary>
        public void RequestRebuild()
        {
            if (_initCount > 0 || !IsHandleCreated)
            {
                _rebuildPending = true;
                return;
            }
            if (_rebuildPosted) return;
            _rebuildPosted = true;
            BeginInvoke((MethodInvoker)delegate
            {
                _rebuildPosted = false;
                if (!IsDisposed) Rebuild();
            });
        }

        protected override void OnHandleCreated(EventArgs e)
        {
            base.OnHandleCreated(e);
            if (_initCount == 0) Rebuild();
        }

        private void Rebuild()
        {
            _rebuildPending = false;
            SuspendLayout();
            try
            {
                RibbonTab selected = null;
                foreach (RibbonTab t in Tabs)
                    if (t.Page != null && t.Page == _tabControl.SelectedTab) selected = t;

                ToolStripItem[] oldItems = new ToolStripItem[_strip.Items.Count];
                _strip.Items.CopyTo(oldItems, 0);
                TabPage[] oldPages = new TabPage[_tabControl.TabPages.Count];
                ((System.Collections.ICollection)_tabControl.TabPages).CopyTo(oldPages, 0);
                _strip.Items.Clear();
                _tabControl.TabPages.Clear();
                _strip.Font = Font;
                foreach (ToolStripItem i in oldItems) i.Dispose();
                foreach (TabPage p in oldPages) p.Dispose();

                _views.Rebuild(delegate
                {
                    if (_applicationMenu != null) AddToStrip(_applicationMenu, ToolStripItemAlignment.Left);
                    foreach (RibbonToolBarBase bar in new RibbonToolBarBase[] { _qat, _topToolBar, _bottomToolBar })
                        if (bar != null && bar.Visible)
                            foreach (RibbonItem item in bar.Items) AddToStrip(item, ToolStripItemAlignment.Left);
                    if (_configToolBar != null && _configToolBar.Visible)
                        for (int i = _configToolBar.Items.Count - 1; i >= 0; i--) AddToStrip(_configToolBar.Items[i], ToolStripItemAlignment.Right);

                    foreach (RibbonTab tab in Tabs)
                    {
                        tab.Page = null;
                        foreach (RibbonGroup g in tab.Groups) g.Panels.Clear();
                        if (!tab.Visible) continue;
                        tab.Page = BuildPage(tab);
                        _tabControl.TabPages.Add(tab.Page);
                    }
                });
                if (selected != null && selected.Page != null) _tabControl.SelectedTab = selected.Page;
            }
            finally
            {
                ResumeLayout(true);
            }
        }

        private void AddToStrip(RibbonItem item, ToolStripItemAlignment alignment)
        {
            foreach (ToolStripItem v in item.CreateViews(ViewKind.Small))
            {
                v.Alignment = alignment;
                _strip.Items.Add(v);
            }
        }

        private TabPage BuildPage(RibbonTab tab)
        {
            TabPage page = new TabPage(tab.Text);
            page.Enabled = tab.Enabled;
            page.ToolTipText = tab.ToolTip;
            FlowLayoutPanel flow = new FlowLayoutPanel
            {
                Dock = DockStyle.Fill,
                WrapContents = false,
                AutoScroll = true,
                FlowDirection = FlowDirection.LeftToRight,
                Padding = new Padding(2)
            };
            page.Controls.Add(flow);
            int height = Math.Max(60, Height - _strip.Height - 34);
            foreach (RibbonGroup group in tab.Groups)
                flow.Controls.Add(BuildGroup(group, height));
            return page;
        }

        private Control BuildGroup(RibbonGroup group, int height)
        {
            Panel panel = new Panel { Height = height, Margin = new Padding(0, 0, 4, 0), BorderStyle = BorderStyle.FixedSingle };
            ToolStrip strip = new ToolStrip
            {
                Dock = DockStyle.Fill,
                GripStyle = ToolStripGripStyle.Hidden,
                CanOverflow = false,
                LayoutStyle = ToolStripLayoutStyle.HorizontalStackWithOverflow,
                ImageScalingSize = new Size(32, 32),
                Font = Font,
                BackColor = SystemColors.Control
            };
            foreach (RibbonItem item in group.Items)
                foreach (ToolStripItem v in item.CreateViews(ViewKind.Large))
                    strip.Items.Add(v);
            Label caption = new Label { Dock = DockStyle.Bottom, Height = 16, TextAlign = ContentAlignment.MiddleCenter, Text = group.Text };
            panel.Controls.Add(strip);
            panel.Controls.Add(caption);
            FitGroup(panel, strip, group);
            // Texts and images change later (translation, state): the group follows its commands' width.
            strip.LayoutCompleted += (s, e) => FitGroup(panel, strip, group);
            group.Panels.Add(panel);
            panel.Visible = group.Visible;
            panel.Enabled = group.Enabled;
            return panel;
        }

        private void FitGroup(Panel panel, ToolStrip strip, RibbonGroup group)
        {
            int width = strip.GetPreferredSize(Size.Empty).Width + 4;
            width = Math.Max(width, TextRenderer.MeasureText(group.Text, Font).Width + 12);
            if (panel.Width != width) panel.Width = width;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) _views.Release();
            base.Dispose(disposing);
        }
    }

    /// <summary>A form that carries a ribbon.</summary>
    public class C1RibbonForm : Form
    {
    }
}
