// Stand-in for the ComponentOne ribbon items (C1.Win.Ribbon), written from the program's calls.
// Each item keeps its state (text, visibility, images, ...) and shows itself through WinForms
// ToolStrip items that its host (C1Ribbon or C1StatusBar) builds; a click on a shown item raises
// the item's Click.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.Ribbon
{
    /// <summary>Where an item is shown: in a ribbon group, in a tool bar or status bar, or in a drop-down menu.</summary>
    internal enum ViewKind { Large, Small, Menu }

    /// <summary>A control that shows ribbon items and rebuilds its view when they change.</summary>
    internal interface IRibbonHost
    {
        void RequestRebuild();
        void OnItemClick(RibbonItem item);
    }

    /// <summary>Base of every ribbon element.</summary>
    public class RibbonItem : Component
    {
        private string _text = "";
        private bool _visible = true;
        private bool _enabled = true;
        private string _toolTip;

        internal object Parent;
        internal readonly List<ToolStripItem> Views = new List<ToolStripItem>();

        public string Name { get; set; }
        public object Tag { get; set; }

        public virtual string Text
        {
            get { return _text; }
            set { if (_text == (value ?? "")) return; _text = value ?? ""; UpdateViews(); }
        }

        public bool Visible
        {
            get { return _visible; }
            set { if (_visible == value) return; _visible = value; UpdateViews(); OnVisibleChanged(); }
        }

        public bool Enabled
        {
            get { return _enabled; }
            set { if (_enabled == value) return; _enabled = value; UpdateViews(); }
        }

        public string ToolTip
        {
            get { return _toolTip; }
            set { if (_toolTip == value) return; _toolTip = value; UpdateViews(); }
        }

        public event EventHandler Click;
        public event EventHandler MouseEnter;

        internal IRibbonHost Host
        {
            get
            {
                object p = Parent;
                while (p is RibbonItem) p = ((RibbonItem)p).Parent;
                return p as IRibbonHost;
            }
        }

        protected virtual void OnClick(EventArgs e)
        {
            Click?.Invoke(this, e);
            Host?.OnItemClick(this);
        }

        internal void RaiseClick() { OnClick(EventArgs.Empty); }

        protected virtual void OnVisibleChanged() { }

        /// <summary>Asks the host to rebuild its view (the item's children or layout changed).</summary>
        protected void OnLayoutChanged()
        {
            Host?.RequestRebuild();
        }

        /// <summary>Makes the ToolStrip items that show this element in the given place.</summary>
        internal IEnumerable<ToolStripItem> CreateViews(ViewKind kind)
        {
            foreach (ToolStripItem v in CreateViewItems(kind))
            {
                v.MouseEnter += (s, e) => MouseEnter?.Invoke(this, e);
                Views.Add(v);
                RibbonViews.Current?.Add(this, v);
                ApplyState(v);
                yield return v;
            }
        }

        internal virtual IEnumerable<ToolStripItem> CreateViewItems(ViewKind kind)
        {
            yield return new ToolStripLabel();
        }

        /// <summary>Copies the item's state onto one of its views.</summary>
        protected virtual void ApplyState(ToolStripItem view)
        {
            if (view.Text != Text) view.Text = Text;
            if (view.Available != Visible) view.Available = Visible;
            if (view.Enabled != Enabled) view.Enabled = Enabled;
            if (view.ToolTipText != ToolTip) view.ToolTipText = ToolTip;
        }

        protected virtual void UpdateViews()
        {
            foreach (ToolStripItem v in Views.ToArray())
            {
                if (v.IsDisposed) Views.Remove(v);
                else ApplyState(v);
            }
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) Views.Clear();
            base.Dispose(disposing);
        }
    }

    /// <summary>A list of ribbon elements that tells its owner when it changes.</summary>
    public class RibbonCollection<T> : Collection<T> where T : RibbonItem
    {
        private readonly object _owner;
        private readonly Action _changed;

        internal RibbonCollection(object owner, Action changed)
        {
            _owner = owner;
            _changed = changed;
        }

        protected override void InsertItem(int index, T item)
        {
            base.InsertItem(index, item);
            if (item != null) item.Parent = _owner;
            _changed?.Invoke();
        }

        protected override void SetItem(int index, T item)
        {
            base.SetItem(index, item);
            if (item != null) item.Parent = _owner;
            _changed?.Invoke();
        }

        protected override void RemoveItem(int index)
        {
            base.RemoveItem(index);
            _changed?.Invoke();
        }

        protected override void ClearItems()
        {
            base.ClearItems();
            _changed?.Invoke();
        }
    }

    public abstract class RibbonItemCollectionBase : RibbonCollection<RibbonItem>
    {
        internal RibbonItemCollectionBase(object owner, Action changed) : base(owner, changed) { }

        /// <summary>Removes all the items and disposes them.</summary>
        public void ClearAndDisposeItems()
        {
            RibbonItem[] items = new RibbonItem[Count];
            CopyTo(items, 0);
            Clear();
            foreach (RibbonItem item in items) item?.Dispose();
        }
    }

    public class RibbonItemCollection : RibbonItemCollectionBase
    {
        internal RibbonItemCollection(object owner, Action changed) : base(owner, changed) { }
    }

    /// <summary>An item with icons: a 32-pixel one for the ribbon, a 16-pixel one for bars and menus.</summary>
    public class RibbonIconItem : RibbonItem
    {
        private Image _smallImage;
        private Image _largeImage;

        public RibbonIconItem()
        {
            IconSet = new C1.Framework.C1IconCollection();
            IconSet.Changed += (s, e) => UpdateViews();
        }

        public C1.Framework.C1IconCollection IconSet { get; }

        public Image SmallImage
        {
            get { return _smallImage ?? IconSet.GetImage(new Size(16, 16)); }
            set { if (_smallImage == value) return; _smallImage = value; UpdateViews(); }
        }

        public Image LargeImage
        {
            get { return _largeImage ?? IconSet.GetImage(new Size(32, 32)); }
            set { if (_largeImage == value) return; _largeImage = value; UpdateViews(); }
        }

        internal Image ImageFor(ToolStripItem view)
        {
            return view.TextImageRelation == TextImageRelation.ImageAboveText ? (LargeImage ?? SmallImage) : (SmallImage ?? LargeImage);
        }

        protected override void ApplyState(ToolStripItem view)
        {
            base.ApplyState(view);
            if (!(view is ToolStripControlHost) && !(view is ToolStripSeparator))
            {
                Image image = ImageFor(view);
                if (view.Image != image) view.Image = image;
                view.ImageScaling = view.TextImageRelation == TextImageRelation.ImageAboveText ? ToolStripItemImageScaling.None : ToolStripItemImageScaling.SizeToFit;
            }
        }

        /// <summary>Sets up a view the way a ribbon shows a command: large image above the text in a group.</summary>
        internal static T Shape<T>(T view, ViewKind kind) where T : ToolStripItem
        {
            if (kind == ViewKind.Large)
            {
                view.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText;
                view.TextImageRelation = TextImageRelation.ImageAboveText;
                view.AutoSize = true;
            }
            else
            {
                view.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText;
                view.TextImageRelation = TextImageRelation.ImageBeforeText;
            }
            return view;
        }
    }

    public class RibbonButton : RibbonIconItem
    {
        internal override IEnumerable<ToolStripItem> CreateViewItems(ViewKind kind)
        {
            ToolStripItem v = kind == ViewKind.Menu ? (ToolStripItem)new ToolStripMenuItem() : new ToolStripButton();
            Shape(v, kind);
            v.Click += (s, e) => OnClick(e);
            yield return v;
        }
    }

    /// <summary>A button that stays pressed until clicked again.</summary>
    public class RibbonToggleButton : RibbonButton
    {
        private bool _pressed;

        public bool Pressed
        {
            get { return _pressed; }
            set { if (_pressed == value) return; _pressed = value; UpdateViews(); }
        }

        protected override void OnClick(EventArgs e)
        {
            Pressed = !Pressed;
            base.OnClick(e);
        }

        protected override void ApplyState(ToolStripItem view)
        {
            base.ApplyState(view);
            if (view is ToolStripButton b) b.Checked = Pressed;
            else if (view is ToolStripMenuItem m) m.Checked = Pressed;
        }
    }

    /// <summary>An item that opens a list of further items.</summary>
    public abstract class RibbonDropDownBase : RibbonIconItem
    {
        protected RibbonDropDownBase()
        {
            Items = new RibbonItemCollection(this, OnLayoutChanged);
        }

        public RibbonItemCollection Items { get; }

        internal void FillMenu(ToolStripItemCollection target)
        {
            foreach (RibbonItem item in Items)
                foreach (ToolStripItem v in item.CreateViews(ViewKind.Menu))
                    target.Add(v);
        }
    }

    /// <summary>A button that opens a menu.</summary>
    public class RibbonMenu : RibbonDropDownBase
    {
        internal override IEnumerable<ToolStripItem> CreateViewItems(ViewKind kind)
        {
            ToolStripDropDownItem v = kind == ViewKind.Menu ? (ToolStripDropDownItem)new ToolStripMenuItem() : new ToolStripDropDownButton();
            Shape(v, kind);
            FillMenu(v.DropDownItems);
            yield return v;
        }
    }

    /// <summary>A button with a command of its own and a menu of further commands.</summary>
    public class RibbonSplitButton : RibbonDropDownBase
    {
        internal override IEnumerable<ToolStripItem> CreateViewItems(ViewKind kind)
        {
            if (kind == ViewKind.Menu)
            {
                ToolStripMenuItem m = Shape(new ToolStripMenuItem(), kind);
                FillMenu(m.DropDownItems);
                m.Click += (s, e) => OnClick(e);
                yield return m;
            }
            else
            {
                ToolStripSplitButton b = Shape(new ToolStripSplitButton(), kind);
                FillMenu(b.DropDownItems);
                b.ButtonClick += (s, e) => OnClick(e);
                yield return b;
            }
        }
    }

    public class RibbonSeparator : RibbonItem
    {
        internal override IEnumerable<ToolStripItem> CreateViewItems(ViewKind kind)
        {
            yield return new ToolStripSeparator();
        }

        protected override void ApplyState(ToolStripItem view)
        {
            view.Available = Visible;
        }
    }

    public class RibbonLabel : RibbonIconItem
    {
        public RibbonLabel() { }

        public RibbonLabel(string text) { Text = text; }

        internal override IEnumerable<ToolStripItem> CreateViewItems(ViewKind kind)
        {
            ToolStripLabel v = new ToolStripLabel();
            v.Click += (s, e) => OnClick(e);
            yield return v;
        }
    }

    /// <summary>A progress bar (0..Maximum, advanced by Step).</summary>
    public class RibbonProgressBar : RibbonItem
    {
        private readonly int _minimum = 0;
        private int _maximum = 100;
        private int _value;

        public int Maximum
        {
            get { return _maximum; }
            set { _maximum = Math.Max(_minimum, value); Value = _value; UpdateViews(); }
        }

        public int Step { get; set; } = 10;

        public int Value
        {
            get { return _value; }
            set
            {
                int v = Math.Max(_minimum, Math.Min(_maximum, value));
                if (v == _value) return;
                _value = v;
                UpdateViews();
                ValueChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        public event EventHandler ValueChanged;

        public void PerformStep()
        {
            Value = _value + Step;
        }

        internal override IEnumerable<ToolStripItem> CreateViewItems(ViewKind kind)
        {
            yield return new ToolStripProgressBar();
        }

        protected override void ApplyState(ToolStripItem view)
        {
            base.ApplyState(view);
            ToolStripProgressBar p = (ToolStripProgressBar)view;
            p.Minimum = _minimum;
            p.Maximum = _maximum;
            p.Value = _value;
        }
    }

    /// <summary>A text box with an optional caption in front of it.</summary>
    public class RibbonTextBox : RibbonItem
    {
        private string _label = "";
        private int _textAreaWidth = 100;
        private bool _syncing;

        public string Label
        {
            get { return _label; }
            set { _label = value ?? ""; UpdateViews(); }
        }

        public int TextAreaWidth
        {
            get { return _textAreaWidth; }
            set { _textAreaWidth = value; UpdateViews(); }
        }

        public event EventHandler TextChanged;
        public event KeyPressEventHandler KeyPress;

        public override string Text
        {
            get { return base.Text; }
            set
            {
                if (value == base.Text) return;
                base.Text = value;
                TextChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        internal override IEnumerable<ToolStripItem> CreateViewItems(ViewKind kind)
        {
            if (_label.Trim().Length > 0)
                yield return new ToolStripLabel();
            ToolStripTextBox t = new ToolStripTextBox();
            t.TextChanged += (s, e) =>
            {
                if (_syncing) return;
                _syncing = true;
                try { Text = t.Text; }
                finally { _syncing = false; }
            };
            t.KeyPress += (s, e) => KeyPress?.Invoke(this, e);
            yield return t;
        }

        protected override void ApplyState(ToolStripItem view)
        {
            if (view is ToolStripTextBox t)
            {
                if (!_syncing && t.Text != Text) t.Text = Text;
                t.Available = Visible;
                t.Enabled = Enabled;
                t.ToolTipText = ToolTip;
                t.AutoSize = false;
                t.Width = _textAreaWidth;
            }
            else
            {
                view.Text = _label;
                view.Available = Visible;
                view.Enabled = Enabled;
            }
        }
    }

    /// <summary>A row of a list (e.g. the application menu's recent files): its items side by side; a click on it raises its Click.</summary>
    public class RibbonListItem : RibbonItem
    {
        public RibbonListItem()
        {
            Items = new RibbonItemCollection(this, OnLayoutChanged);
        }

        public RibbonListItem(RibbonItem item) : this()
        {
            Items.Add(item);
        }

        public RibbonItemCollection Items { get; }

        /// <summary>False for a heading row that does nothing when clicked.</summary>
        public bool AllowSelection { get; set; } = true;

        internal override IEnumerable<ToolStripItem> CreateViewItems(ViewKind kind)
        {
            ToolStripControlHost host = new ToolStripControlHost(new RowView(this));
            host.AutoSize = true;
            yield return host;
        }

        protected override void ApplyState(ToolStripItem view)
        {
            view.Available = Visible;
            view.Enabled = Enabled;
            view.ToolTipText = ToolTip;
            ((ToolStripControlHost)view).Control.Invalidate();
        }

        /// <summary>
        /// Draws the row's labels (a separator as a line) and, at the right end, the image of a
        /// button in it (e.g. a pin); a click on that image clicks the button, elsewhere the row.
        /// </summary>
        private sealed class RowView : Control
        {
            private readonly RibbonListItem _item;
            private bool _hot;

            public RowView(RibbonListItem item)
            {
                _item = item;
                SetStyle(ControlStyles.ResizeRedraw, true);
                Font = SystemFonts.MenuFont;
                BackColor = SystemColors.Window;
                Size = PreferredRowSize();
            }

            private bool IsSeparator
            {
                get { foreach (RibbonItem i in _item.Items) if (!(i is RibbonSeparator)) return false; return _item.Items.Count > 0; }
            }

            /// <summary>
            /// Only the first visible RibbonButton in the row is drawn and clickable at the right
            /// end; any other buttons in the row are not shown. The ComponentOne list item shows
            /// each of its items in the row.
            /// </summary>
            private RibbonIconItem Button
            {
                get { foreach (RibbonItem i in _item.Items) if (i is RibbonButton b && b.Visible) return b; return null; }
            }

            /// <summary>
            /// Only visible RibbonLabel items add text to the caption, joined by two spaces, and
            /// their images are not drawn. The ComponentOne list item lays out and draws each of
            /// its items.
            /// </summary>
            private string Caption
            {
                get
                {
                    string text = "";
                    foreach (RibbonItem i in _item.Items)
                        if (i is RibbonLabel && i.Visible) text += (text.Length > 0 ? "  " : "") + i.Text;
                    return text;
                }
            }

            private Size PreferredRowSize()
            {
                if (IsSeparator) return new Size(200, 7);
                int width = TextRenderer.MeasureText(Caption, Font).Width + 40;
                return new Size(Math.Max(200, width), 24);
            }

            private Rectangle ButtonArea
            {
                get { return new Rectangle(Width - 24, 2, 20, Height - 4); }
            }

            protected override void OnPaint(PaintEventArgs e)
            {
                base.OnPaint(e);
                Graphics g = e.Graphics;
                if (IsSeparator)
                {
                    g.DrawLine(SystemPens.ControlDark, 4, Height / 2, Width - 4, Height / 2);
                    return;
                }
                if (_hot && _item.AllowSelection) g.FillRectangle(SystemBrushes.ControlLight, ClientRectangle);
                using (Font f = _item.AllowSelection ? null : new Font(Font, FontStyle.Bold))
                    TextRenderer.DrawText(g, Caption, f ?? Font, new Rectangle(6, 0, Width - 34, Height), ForeColor,
                        TextFormatFlags.VerticalCenter | TextFormatFlags.Left | TextFormatFlags.EndEllipsis);
                RibbonIconItem button = Button;
                if (button != null)
                {
                    Rectangle r = ButtonArea;
                    Image image = button.SmallImage;
                    if (image != null) g.DrawImage(image, new Rectangle(r.X + (r.Width - 16) / 2, r.Y + (r.Height - 16) / 2, 16, 16));
                    if ((button as RibbonToggleButton)?.Pressed == true) g.DrawRectangle(SystemPens.Highlight, r.X, r.Y, r.Width - 1, r.Height - 1);
                }
            }

            protected override void OnMouseEnter(EventArgs e) { base.OnMouseEnter(e); _hot = true; Invalidate(); }

            protected override void OnMouseLeave(EventArgs e) { base.OnMouseLeave(e); _hot = false; Invalidate(); }

            protected override void OnMouseClick(MouseEventArgs e)
            {
                base.OnMouseClick(e);
                if (e.Button != MouseButtons.Left || IsSeparator) return;
                RibbonIconItem button = Button;
                if (button != null && ButtonArea.Contains(e.Location))
                {
                    button.RaiseClick();
                    Invalidate();
                    return;
                }
                if (!_item.AllowSelection) return;
                Control c = Parent;
                while (c != null && !(c is ToolStripDropDown)) c = c.Parent;
                (c as ToolStripDropDown)?.Close();
                _item.RaiseClick();
            }
        }
    }

    /// <summary>A group of commands in a ribbon tab.</summary>
    public class RibbonGroup : RibbonItem
    {
        public RibbonGroup()
        {
            Items = new RibbonItemCollection(this, OnLayoutChanged);
        }

        public RibbonItemCollection Items { get; }

        internal readonly List<Control> Panels = new List<Control>();

        protected override void ApplyState(ToolStripItem view) { }

        /// <summary>Shows the state on the group's panels (caption, visibility, enabled).</summary>
        protected override void UpdateViews()
        {
            foreach (Control p in Panels)
            {
                p.Visible = Visible;
                p.Enabled = Enabled;
                foreach (Control c in p.Controls)
                    if (c is Label) c.Text = Text;
            }
        }
    }

    /// <summary>A page of the ribbon holding groups.</summary>
    public class RibbonTab : RibbonItem
    {
        public RibbonTab()
        {
            Groups = new RibbonCollection<RibbonGroup>(this, OnLayoutChanged);
        }

        public RibbonCollection<RibbonGroup> Groups { get; }

        internal TabPage Page;

        /// <summary>A tab shown or hidden changes the ribbon's pages.</summary>
        protected override void OnVisibleChanged()
        {
            OnLayoutChanged();
        }

        protected override void UpdateViews()
        {
            if (Page != null)
            {
                Page.Text = Text;
                Page.Enabled = Enabled;
                Page.ToolTipText = ToolTip;
            }
        }
    }

    /// <summary>A bar of small commands (quick access, top, config and bottom tool bars).</summary>
    public abstract class RibbonToolBarBase : RibbonItem
    {
        protected RibbonToolBarBase()
        {
            Items = new RibbonItemCollection(this, OnLayoutChanged);
        }

        public RibbonItemCollection Items { get; }
    }

    public class RibbonQat : RibbonToolBarBase { }

    public class RibbonTopToolBar : RibbonToolBarBase { }

    public class RibbonConfigToolBar : RibbonToolBarBase { }

    public class RibbonBottomToolBar : RibbonToolBarBase { }

    /// <summary>The application ("File") menu: left pane commands, right pane (e.g. recent files) and bottom pane.</summary>
    public class RibbonApplicationMenu : RibbonIconItem
    {
        public RibbonApplicationMenu()
        {
            // The program refills the panes as the menu opens (DropDown): they refill the menu's
            // own drop-downs, as a rebuild of the whole ribbon would close the open one.
            LeftPaneItems = new RibbonItemCollection(this, RefillViews);
            RightPaneItems = new RibbonItemCollection(this, RefillViews);
            BottomPaneItems = new RibbonItemCollection(this, RefillViews);
        }

        public RibbonItemCollection LeftPaneItems { get; }
        public RibbonItemCollection RightPaneItems { get; }
        public RibbonItemCollection BottomPaneItems { get; }
        /// <summary>
        /// This stub only stores DropDownWidth, and no view reads it. The ComponentOne application
        /// menu sizes its drop-down by this value.
        /// </summary>
        public int DropDownWidth { get; set; }

        public event EventHandler DropDown;
        public event EventHandler DoubleClick;

        internal override IEnumerable<ToolStripItem> CreateViewItems(ViewKind kind)
        {
            ToolStripDropDownButton b = new ToolStripDropDownButton();
            b.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText;
            b.DoubleClickEnabled = true;
            b.DoubleClick += (s, e) => DoubleClick?.Invoke(this, e);
            b.DropDownOpening += (s, e) => DropDown?.Invoke(this, e);
            Fill(b);
            yield return b;
        }

        private void RefillViews()
        {
            foreach (ToolStripItem v in Views.ToArray())
                if (v is ToolStripDropDownButton b && !b.IsDisposed) Fill(b);
        }

        private void Fill(ToolStripDropDownButton b)
        {
            ToolStripItem[] old = new ToolStripItem[b.DropDownItems.Count];
            b.DropDownItems.CopyTo(old, 0);
            b.DropDownItems.Clear();
            foreach (ToolStripItem v in old)
            {
                (v as ToolStripControlHost)?.Control.Dispose();
                v.Dispose();
            }
            AddPane(b.DropDownItems, LeftPaneItems);
            AddPane(b.DropDownItems, RightPaneItems);
            AddPane(b.DropDownItems, BottomPaneItems);
        }

        private static void AddPane(ToolStripItemCollection target, RibbonItemCollection pane)
        {
            if (pane.Count == 0) return;
            if (target.Count > 0) target.Add(new ToolStripSeparator());
            foreach (RibbonItem item in pane)
                foreach (ToolStripItem v in item.CreateViews(ViewKind.Menu))
                    target.Add(v);
        }

        protected override void ApplyState(ToolStripItem view)
        {
            base.ApplyState(view);
            view.Image = SmallImage;
            view.ImageScaling = ToolStripItemImageScaling.SizeToFit;
        }
    }

    public class RibbonEventArgs : EventArgs
    {
        public RibbonEventArgs(RibbonItem item) { Item = item; }

        public RibbonItem Item { get; }
    }

    public delegate void RibbonEventHandler(object sender, RibbonEventArgs e);
}
