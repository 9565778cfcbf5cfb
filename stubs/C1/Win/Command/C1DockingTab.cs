// Stand-in for the ComponentOne docking tab (C1.Win.Command), written from the program's calls:
// a control showing one of its pages at a time, with a row (or column) of tabs to switch them;
// a change raises SelectedIndexChanging, which can cancel it, then SelectedIndexChanged.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.Command
{
    public class C1DockingTab : Control, ISupportInitialize
    {
        private const int TabThickness = 24;
        private int _selectedIndex = -1;
        private int _hotIndex = -1;
        private TabAlignment _alignment = TabAlignment.Top;

        public C1DockingTab()
        {
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint, true);
        }

        /// <summary>The side the tabs are on.</summary>
        public TabAlignment Alignment
        {
            get { return _alignment; }
            set { _alignment = value; PerformLayout(); Invalidate(); }
        }

        public bool HotTrack { get; set; }

        /// <summary>Shows each page's caption (its Text) above it.</summary>
        public bool ShowCaption { get; set; }

        /// <summary>Kept for the designer's settings.</summary>
        public bool ShowTabList { get; set; }

        /// <summary>Kept for the designer's settings.</summary>
        public TabSizeModeEnum TabSizeMode { get; set; }

        /// <summary>Pixels between tabs.</summary>
        public int TabsSpacing { get; set; }

        public event SelectedIndexChangingEventHandler SelectedIndexChanging;
        public event EventHandler SelectedIndexChanged;

        internal int PageCount
        {
            get { int n = 0; foreach (Control c in Controls) if (c is C1DockingTabPage) n++; return n; }
        }

        internal C1DockingTabPage PageAt(int index)
        {
            int n = 0;
            foreach (Control c in Controls)
                if (c is C1DockingTabPage p && n++ == index) return p;
            return null;
        }

        internal int IndexOf(C1DockingTabPage page)
        {
            int n = 0;
            foreach (Control c in Controls)
            {
                if (c == page) return n;
                if (c is C1DockingTabPage) n++;
            }
            return -1;
        }

        public int SelectedIndex
        {
            get { return _selectedIndex; }
            set
            {
                if (value == _selectedIndex || value < -1 || value >= PageCount) return;
                if (_selectedIndex >= 0)
                {
                    SelectedIndexChangingEventArgs e = new SelectedIndexChangingEventArgs(value);
                    SelectedIndexChanging?.Invoke(this, e);
                    if (e.Cancel) return;
                }
                _selectedIndex = value;
                ShowSelected();
                SelectedIndexChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        public C1DockingTabPage SelectedTab
        {
            get { return PageAt(_selectedIndex); }
            set { SelectedIndex = IndexOf(value); }
        }

        private void ShowSelected()
        {
            int n = 0;
            foreach (Control c in Controls)
                if (c is C1DockingTabPage p) p.Visible = n++ == _selectedIndex;
            PerformLayout();
            Invalidate();
        }

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            if (e.Control is C1DockingTabPage)
            {
                if (_selectedIndex < 0) _selectedIndex = 0;
                ShowSelected();
            }
        }

        protected override void OnControlRemoved(ControlEventArgs e)
        {
            base.OnControlRemoved(e);
            if (_selectedIndex >= PageCount) _selectedIndex = PageCount - 1;
            ShowSelected();
        }

        private bool Vertical
        {
            get { return _alignment == TabAlignment.Left || _alignment == TabAlignment.Right; }
        }

        /// <summary>The area the selected page fills.</summary>
        private Rectangle PageArea
        {
            get
            {
                Rectangle r = ClientRectangle;
                switch (_alignment)
                {
                    case TabAlignment.Left: return new Rectangle(r.X + TabThickness, r.Y, Math.Max(0, r.Width - TabThickness), r.Height);
                    case TabAlignment.Right: return new Rectangle(r.X, r.Y, Math.Max(0, r.Width - TabThickness), r.Height);
                    case TabAlignment.Bottom: return new Rectangle(r.X, r.Y, r.Width, Math.Max(0, r.Height - TabThickness));
                    default: return new Rectangle(r.X, r.Y + TabThickness, r.Width, Math.Max(0, r.Height - TabThickness));
                }
            }
        }

        private Rectangle TabRect(Graphics g, int index)
        {
            int pos = 0;
            for (int i = 0; i < PageCount; i++)
            {
                // Each tab is as long as its text plus 16 pixels and as thick as TabThickness.
                // This stub never reads TabSizeMode or ShowTabList, while in ComponentOne's
                // C1DockingTab, TabSizeMode sets how tabs are sized and ShowTabList shows a button
                // that lists the tabs.
                int length = TextRenderer.MeasureText(g, PageAt(i).Text ?? "", Font).Width + 16;
                if (i == index)
                {
                    switch (_alignment)
                    {
                        case TabAlignment.Left: return new Rectangle(0, pos, TabThickness, length);
                        case TabAlignment.Right: return new Rectangle(Width - TabThickness, pos, TabThickness, length);
                        case TabAlignment.Bottom: return new Rectangle(pos, Height - TabThickness, length, TabThickness);
                        default: return new Rectangle(pos, 0, length, TabThickness);
                    }
                }
                pos += length + TabsSpacing;
            }
            return Rectangle.Empty;
        }

        private int TabAt(Point p)
        {
            using (Graphics g = CreateGraphics())
                for (int i = 0; i < PageCount; i++)
                    if (TabRect(g, i).Contains(p)) return i;
            return -1;
        }

        protected override void OnLayout(LayoutEventArgs levent)
        {
            Rectangle area = PageArea;
            foreach (Control c in Controls)
                if (c is C1DockingTabPage p)
                {
                    p.Bounds = area;
                    p.ShowsCaption = ShowCaption;
                }
            base.OnLayout(levent);
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            int i = TabAt(e.Location);
            if (i >= 0 && e.Button == MouseButtons.Left) SelectedIndex = i;
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            int i = HotTrack ? TabAt(e.Location) : -1;
            if (i != _hotIndex) { _hotIndex = i; Invalidate(); }
        }

        protected override void OnMouseLeave(EventArgs e)
        {
            base.OnMouseLeave(e);
            if (_hotIndex != -1) { _hotIndex = -1; Invalidate(); }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            Graphics g = e.Graphics;
            for (int i = 0; i < PageCount; i++)
            {
                Rectangle r = TabRect(g, i);
                Color back = i == _selectedIndex ? SystemColors.Window : i == _hotIndex ? SystemColors.ControlLight : SystemColors.Control;
                using (Brush b = new SolidBrush(back)) g.FillRectangle(b, r);
                g.DrawRectangle(SystemPens.ControlDark, r.X, r.Y, r.Width - 1, r.Height - 1);
                string text = PageAt(i).Text ?? "";
                if (Vertical)
                {
                    var state = g.Save();
                    g.TranslateTransform(r.X + r.Width / 2f, r.Y + r.Height / 2f);
                    g.RotateTransform(_alignment == TabAlignment.Left ? -90 : 90);
                    Rectangle t = new Rectangle(-r.Height / 2, -r.Width / 2, r.Height, r.Width);
                    TextRenderer.DrawText(g, text, Font, t, ForeColor, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
                    g.Restore(state);
                }
                else
                {
                    TextRenderer.DrawText(g, text, Font, r, ForeColor, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
                }
            }
        }

        public void BeginInit() { }

        public void EndInit() { PerformLayout(); Invalidate(); }
    }

    /// <summary>A page of a C1DockingTab; its Text is the tab's label and, when shown, its caption.</summary>
    public class C1DockingTabPage : Panel
    {
        private const int CaptionHeight = 24;
        private bool _captionVisible = true;
        private bool _showsCaption;

        public C1DockingTabPage()
        {
            SetStyle(ControlStyles.ResizeRedraw, true);
        }

        /// <summary>Shows the caption above the page (when the docking tab shows captions).</summary>
        public bool CaptionVisible
        {
            get { return _captionVisible; }
            set { _captionVisible = value; UpdateCaption(); }
        }

        internal bool ShowsCaption
        {
            set { if (_showsCaption != value) { _showsCaption = value; UpdateCaption(); } }
        }

        public bool IsSelected
        {
            get { C1DockingTab owner = Parent as C1DockingTab; return owner != null && owner.SelectedTab == this; }
        }

        private void UpdateCaption()
        {
            Padding = new Padding(0, _captionVisible && _showsCaption ? CaptionHeight : 0, 0, 0);
            Invalidate();
        }

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            Invalidate();
            Parent?.Invalidate();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (Padding.Top == 0) return;
            Rectangle r = new Rectangle(0, 0, Width, Padding.Top);
            e.Graphics.FillRectangle(SystemBrushes.ActiveCaption, r);
            using (Font bold = new Font(Font, FontStyle.Bold))
                TextRenderer.DrawText(e.Graphics, Text, bold, new Rectangle(6, 0, Width - 6, r.Height), SystemColors.ActiveCaptionText, TextFormatFlags.VerticalCenter | TextFormatFlags.Left);
        }
    }

    public class SelectedIndexChangingEventArgs : CancelEventArgs
    {
        public SelectedIndexChangingEventArgs(int newIndex) { NewIndex = newIndex; }

        /// <summary>The index the tab is about to switch to.</summary>
        public int NewIndex { get; }
    }

    public delegate void SelectedIndexChangingEventHandler(object sender, SelectedIndexChangingEventArgs e);

    public enum TabSizeModeEnum
    {
        Normal,
        FitHeight
    }
}
