// Stand-in for the ComponentOne input panel (C1.Win.InputPanel.C1InputPanel), written from the
// program's calls: a scrolling panel that shows its items (each backed by a WinForms control) in
// order, in rows, columns and groups as their Break says, honouring Visibility and collapsed
// group headers.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.InputPanel
{
    public class C1InputPanel : Panel, ISupportInitialize
    {
        private const int Gap = 4;
        private int _initCount;
        private bool _arranging;
        private bool _arrangeAgain;
        private readonly ToolTip _toolTip = new ToolTip();

        public C1InputPanel()
        {
            Items = new InputComponentCollection(this);
            AutoScroll = true;
        }

        public InputComponentCollection Items { get; }

        /// <summary>Which sizes follow the content (kept for the designer's settings).</summary>
        public C1.Framework.AutoSizeElement AutoSizeElement { get; set; }

        /// <summary>The scale the layout was designed at (kept for the designer's settings).</summary>
        public float DesignScaleFactor { get; set; } = 1f;

        public void BeginInit() { _initCount++; }

        public void EndInit()
        {
            if (_initCount > 0) _initCount--;
            if (_initCount == 0) PerformLayout();
        }

        internal void SetToolTip(Control view, string text)
        {
            _toolTip.SetToolTip(view, text == null ? null : text.Replace("<br>", "\n").Replace("<br/>", "\n"));
        }

        internal void Attach(InputComponent item)
        {
            item.Owner = this;
            Controls.Add(item.View);
            SetToolTip(item.View, item.ToolTipText);
            RequestLayout();
        }

        internal void Detach(InputComponent item)
        {
            if (item.Owner == this) item.Owner = null;
            Controls.Remove(item.View);
            RequestLayout();
        }

        internal void RequestLayout()
        {
            if (_arranging) _arrangeAgain = true;
            else if (_initCount == 0) PerformLayout();
        }

        protected override void OnLayout(LayoutEventArgs levent)
        {
            base.OnLayout(levent);
            if (_initCount > 0 || _arranging) return;
            _arranging = true;
            try
            {
                // Items changed while being placed (e.g. by a Resize handler) are placed again.
                for (int pass = 0; pass < 3; pass++)
                {
                    _arrangeAgain = false;
                    Arrange();
                    if (!_arrangeAgain) break;
                }
            }
            finally { _arranging = false; }
        }

        /// <summary>
        /// Places the items: a row goes on until an item with Break Row (or Line); Column starts a
        /// new column beside the current one, at the group's top; Group, and every group header,
        /// start a new group below everything above.
        /// </summary>
        private void Arrange()
        {
            Point scroll = AutoScrollPosition;
            int left = Padding.Left + Gap;
            int avail = Math.Max(50, ClientSize.Width - left - Padding.Right - Gap);
            int groupTop = Padding.Top + Gap, groupBottom = groupTop;
            int colLeft = left, colRight = left, x = left, y = groupTop, contentRight = left;
            bool hiddenGroup = false;
            List<KeyValuePair<InputComponent, Rectangle>> row = new List<KeyValuePair<InputComponent, Rectangle>>();

            Action newRow = delegate
            {
                int rowHeight = 0;
                foreach (KeyValuePair<InputComponent, Rectangle> p in row) rowHeight = Math.Max(rowHeight, p.Value.Height);
                foreach (KeyValuePair<InputComponent, Rectangle> p in row)
                {
                    Padding pad = p.Key.Padding;
                    Rectangle r = p.Value;
                    int top = y + (rowHeight - r.Height) / 2;
                    p.Key.View.SetBounds(r.X + pad.Left + scroll.X, top + pad.Top + scroll.Y,
                        Math.Max(0, r.Width - pad.Horizontal), Math.Max(0, r.Height - pad.Vertical));
                }
                if (row.Count > 0) y += rowHeight + Gap;
                row.Clear();
                x = colLeft;
                groupBottom = Math.Max(groupBottom, y);
            };
            Action newGroup = delegate
            {
                newRow();
                groupTop = groupBottom = Math.Max(groupBottom, y);
                y = groupTop;
                colLeft = colRight = x = left;
            };

            for (int index = 0; index < Items.Count; index++)
            {
                InputComponent item = Items[index];
                InputGroupHeader header = item as InputGroupHeader;
                if (header != null)
                {
                    newGroup();
                    hiddenGroup = header.Collapsed;
                    if (header.Visibility == Visibility.Collapsed)
                    {
                        header.View.Visible = false;
                        continue;
                    }
                    int h = header.LayoutHeight;
                    header.View.SetBounds(left + scroll.X, y + scroll.Y, avail, h);
                    header.View.Visible = header.Visibility == Visibility.Visible;
                    y += h + Gap;
                    groupTop = groupBottom = y;
                    continue;
                }

                if (hiddenGroup || item.Visibility == Visibility.Collapsed)
                {
                    item.View.Visible = false;
                    if (x == colLeft) continue;
                }
                else
                {
                    int w = item.LayoutWidth(avail);
                    int h = item.LayoutHeight;
                    // A row too long for the panel goes on below; an item kept on one line with the
                    // next (Break None, e.g. a label and its box) goes down together with it.
                    int chunk = w;
                    if (item.Break == BreakType.None)
                    {
                        InputComponent next = NextShown(index);
                        if (next != null) chunk += Gap + next.LayoutWidth(avail);
                    }
                    if (colLeft == left && x > colLeft && x + chunk > left + avail) newRow();
                    row.Add(new KeyValuePair<InputComponent, Rectangle>(item, new Rectangle(x, 0, w, h)));
                    item.View.Visible = item.Visibility == Visibility.Visible;
                    x += w + Gap;
                    colRight = Math.Max(colRight, x);
                    contentRight = Math.Max(contentRight, x);
                }

                switch (item.Break)
                {
                    case BreakType.Row:
                    case BreakType.Line:
                        newRow();
                        break;
                    case BreakType.Column:
                        newRow();
                        groupBottom = Math.Max(groupBottom, y);
                        colLeft = x = colRight;
                        y = groupTop;
                        break;
                    case BreakType.Group:
                        newGroup();
                        break;
                }
            }
            newRow();
            Size min = new Size(contentRight + Padding.Right, Math.Max(groupBottom, y) + Padding.Bottom);
            if (AutoScrollMinSize != min) AutoScrollMinSize = min;
        }

        private InputComponent NextShown(int index)
        {
            for (int i = index + 1; i < Items.Count; i++)
            {
                if (Items[i] is InputGroupHeader) return null;
                if (Items[i].Visibility != Visibility.Collapsed) return Items[i];
            }
            return null;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) _toolTip.Dispose();
            base.Dispose(disposing);
        }
    }

    /// <summary>The items of an input panel, in display order.</summary>
    public class InputComponentCollection : Collection<InputComponent>
    {
        private readonly C1InputPanel _owner;

        internal InputComponentCollection(C1InputPanel owner) { _owner = owner; }

        public void AddRange(InputComponent[] items)
        {
            foreach (InputComponent item in items) Add(item);
        }

        protected override void InsertItem(int index, InputComponent item)
        {
            base.InsertItem(index, item);
            _owner.Attach(item);
        }

        protected override void SetItem(int index, InputComponent item)
        {
            _owner.Detach(this[index]);
            base.SetItem(index, item);
            _owner.Attach(item);
        }

        protected override void RemoveItem(int index)
        {
            InputComponent item = this[index];
            base.RemoveItem(index);
            _owner.Detach(item);
        }

        protected override void ClearItems()
        {
            InputComponent[] items = new InputComponent[Count];
            CopyTo(items, 0);
            base.ClearItems();
            foreach (InputComponent item in items) _owner.Detach(item);
        }
    }

    public enum Visibility
    {
        Visible,
        Hidden,
        Collapsed
    }

    /// <summary>What follows an item: the same row (None), a new row (Row, Line), a new column or a new group.</summary>
    public enum BreakType
    {
        None,
        Row,
        Line,
        Column,
        Group
    }

    public enum InputContentAlignment
    {
        Default,
        Center,
        Top
    }
}
