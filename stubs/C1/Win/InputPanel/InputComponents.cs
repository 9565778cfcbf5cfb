// Stand-in for the ComponentOne input panel items (C1.Win.InputPanel), written from the
// program's calls: each item is backed by a real WinForms control that the panel places; the
// control's events are passed on with the item as sender.
using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;

namespace C1.Win.InputPanel
{
    /// <summary>Base of the input panel items.</summary>
    public abstract class InputComponent : Component
    {
        private Visibility _visibility = Visibility.Visible;
        private BreakType _break;
        private int _width = -1;
        private int _height = -1;
        private Padding _padding = new Padding(0);
        private string _toolTipText;

        internal C1InputPanel Owner;
        internal readonly Control View;

        protected InputComponent(Control view, BreakType defaultBreak)
        {
            View = view;
            _break = defaultBreak;
            view.Click += (s, e) => OnClick(e);
            view.MouseDown += (s, e) => MouseDown?.Invoke(this, e);
            view.MouseMove += (s, e) => MouseMove?.Invoke(this, e);
            view.MouseHover += (s, e) => MouseHover?.Invoke(this, e);
            view.KeyUp += (s, e) => KeyUp?.Invoke(this, e);
            // An item validates when the user has been in it: Mono's form validates every child
            // control as it closes, items never entered included.
            view.Enter += (s, e) => _entered = true;
            view.Validating += (s, e) => { if (_entered) Validating?.Invoke(this, e); };
            view.Validated += (s, e) =>
            {
                if (!_entered) return;
                _entered = view.ContainsFocus;
                Validated?.Invoke(this, e);
            };
        }

        private bool _entered;

        public string Name { get; set; }

        public virtual string Text
        {
            get { return View.Text; }
            set { View.Text = value; Relayout(); }
        }

        public Visibility Visibility
        {
            get { return _visibility; }
            set { _visibility = value; Relayout(); }
        }

        public BreakType Break
        {
            get { return _break; }
            set { _break = value; Relayout(); }
        }

        /// <summary>The width of the item's box, padding included.</summary>
        public int Width
        {
            get { return _width >= 0 ? _width : View.Width + _padding.Horizontal; }
            set
            {
                _width = value;
                View.Width = Math.Max(0, value - _padding.Horizontal);
                Relayout();
            }
        }

        /// <summary>The height of the item's box, padding included.</summary>
        public int Height
        {
            get { return _height >= 0 ? _height : View.Height + _padding.Vertical; }
            set
            {
                _height = value;
                View.Height = Math.Max(0, value - _padding.Vertical);
                Relayout();
            }
        }

        public Padding Padding
        {
            get { return _padding; }
            set { _padding = value; Relayout(); }
        }

        public bool Enabled
        {
            get { return View.Enabled; }
            set { View.Enabled = value; }
        }

        public string ToolTipText
        {
            get { return _toolTipText; }
            set { _toolTipText = value; Owner?.SetToolTip(View, value); }
        }

        public Font Font
        {
            get { return View.Font; }
            set { View.Font = value; Relayout(); }
        }

        /// <summary>Transparent stands for the default colour (the program puts a highlighted label back with it).</summary>
        public Color ForeColor
        {
            get { return View.ForeColor; }
            set { View.ForeColor = value == Color.Transparent ? Color.Empty : value; }
        }

        public Color BackColor
        {
            get { return View.BackColor; }
            set { View.BackColor = value; }
        }

        public event EventHandler Click;
        public event MouseEventHandler MouseDown;
        public event MouseEventHandler MouseMove;
        public event EventHandler MouseHover;
        public event KeyEventHandler KeyUp;
        public event CancelEventHandler Validating;
        public event EventHandler Validated;

        protected virtual void OnClick(EventArgs e)
        {
            Click?.Invoke(this, e);
        }

        /// <summary>The control's natural size when no Width/Height is given.</summary>
        protected virtual Size PreferredViewSize(int available)
        {
            return View.Size;
        }

        internal int LayoutWidth(int available)
        {
            return _width >= 0 ? _width : PreferredViewSize(available).Width + _padding.Horizontal;
        }

        internal int LayoutHeight
        {
            get { return _height >= 0 ? _height : PreferredViewSize(0).Height + _padding.Vertical; }
        }

        protected void Relayout()
        {
            Owner?.RequestLayout();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                Owner?.Items.Remove(this);
                View.Dispose();
            }
            base.Dispose(disposing);
        }
    }

    public class InputLabel : InputComponent
    {
        public InputLabel() : base(new Label { AutoSize = false, TextAlign = ContentAlignment.MiddleLeft }, BreakType.None) { }

        protected override Size PreferredViewSize(int available)
        {
            Size s = TextRenderer.MeasureText(View.Text ?? "", View.Font);
            return new Size(s.Width + 4, Math.Max(s.Height + 4, 20));
        }
    }

    /// <summary>A group heading; a collapsible one hides or shows the items up to the next heading when clicked.</summary>
    public class InputGroupHeader : InputComponent
    {
        private bool _collapsed;

        public InputGroupHeader() : base(new HeaderView(), BreakType.Row)
        {
            ((HeaderView)View).Header = this;
        }

        public bool Collapsible { get; set; }

        public bool Collapsed
        {
            get { return _collapsed; }
            set { _collapsed = value; View.Invalidate(); Relayout(); }
        }

        protected override void OnClick(EventArgs e)
        {
            if (Collapsible) Collapsed = !Collapsed;
            base.OnClick(e);
        }

        protected override Size PreferredViewSize(int available)
        {
            return new Size(available, TextRenderer.MeasureText("Ag", View.Font).Height + 8);
        }

        private sealed class HeaderView : Control
        {
            internal InputGroupHeader Header;

            public HeaderView()
            {
                SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint, true);
            }

            protected override void OnTextChanged(EventArgs e)
            {
                base.OnTextChanged(e);
                Invalidate();
            }

            protected override void OnPaint(PaintEventArgs e)
            {
                base.OnPaint(e);
                int x = 2;
                if (Header != null && Header.Collapsible)
                {
                    TextRenderer.DrawText(e.Graphics, Header.Collapsed ? "+" : "\u2212", Font, new Point(x, 2), ForeColor);
                    x += 14;
                }
                using (Font bold = new Font(Font, FontStyle.Bold))
                    TextRenderer.DrawText(e.Graphics, Text, bold, new Point(x, 2), ForeColor);
                e.Graphics.DrawLine(SystemPens.ControlDark, 0, Height - 2, Width, Height - 2);
            }
        }
    }

    public class InputSeparator : InputComponent
    {
        public InputSeparator() : base(new Label { AutoSize = false, BorderStyle = BorderStyle.Fixed3D, Height = 2 }, BreakType.Row) { }

        protected override Size PreferredViewSize(int available)
        {
            return new Size(available, 2);
        }
    }

    public class InputButton : InputComponent
    {
        private Image _image;
        private Size _imageSize = Size.Empty;

        public InputButton() : base(new Button { UseVisualStyleBackColor = true, TextImageRelation = TextImageRelation.ImageBeforeText }, BreakType.Row) { }

        public Image Image
        {
            get { return _image; }
            set { _image = value; ShowImage(); }
        }

        /// <summary>The size the image is shown at (its own size when empty).</summary>
        public Size ImageSize
        {
            get { return _imageSize; }
            set { _imageSize = value; ShowImage(); }
        }

        /// <summary>
        /// This stub stores HorizontalAlign but never applies it to the Button, so the image and
        /// text keep the Button's default placement, while the C1 button lays out its content by
        /// this setting.
        /// </summary>
        public InputContentAlignment HorizontalAlign { get; set; }

        private void ShowImage()
        {
            Button b = (Button)View;
            if (_image == null || _imageSize.IsEmpty || _image.Size == _imageSize) b.Image = _image;
            else b.Image = new Bitmap(_image, _imageSize);
            Relayout();
        }

        protected override Size PreferredViewSize(int available)
        {
            Button b = (Button)View;
            Size t = string.IsNullOrEmpty(b.Text) ? Size.Empty : TextRenderer.MeasureText(b.Text, b.Font);
            Size i = b.Image == null ? Size.Empty : b.Image.Size;
            return new Size(t.Width + i.Width + 14, Math.Max(23, Math.Max(t.Height, i.Height) + 8));
        }
    }

    public class InputImage : InputComponent
    {
        private InputImageScaling _scaling;

        public InputImage() : base(new PictureBox { SizeMode = PictureBoxSizeMode.CenterImage }, BreakType.Row) { }

        public Image Image
        {
            get { return ((PictureBox)View).Image; }
            set { ((PictureBox)View).Image = value; Relayout(); }
        }

        public InputImageScaling ImageScaling
        {
            get { return _scaling; }
            set
            {
                _scaling = value;
                ((PictureBox)View).SizeMode = value == InputImageScaling.Constrain ? PictureBoxSizeMode.Zoom : PictureBoxSizeMode.CenterImage;
            }
        }

        protected override Size PreferredViewSize(int available)
        {
            Image image = Image;
            return image == null ? new Size(16, 16) : image.Size;
        }
    }

    public enum InputImageScaling
    {
        None,
        Constrain
    }

    public class InputTextBox : InputComponent
    {
        public InputTextBox() : base(new TextBox(), BreakType.None)
        {
            View.TextChanged += (s, e) => TextChanged?.Invoke(this, e);
        }

        public bool Multiline
        {
            get { return ((TextBox)View).Multiline; }
            set { ((TextBox)View).Multiline = value; Relayout(); }
        }

        /// <summary>
        /// This stub stores VerticalAlign but never passes it to the TextBox, so the text stays
        /// where the TextBox puts it, while the C1 text box places its text by this setting.
        /// </summary>
        public InputContentAlignment VerticalAlign { get; set; }

        public event EventHandler TextChanged;
    }

    public class InputCheckBox : InputComponent
    {
        public InputCheckBox() : base(new CheckBox { AutoSize = false }, BreakType.Row)
        {
            ((CheckBox)View).CheckedChanged += (s, e) => CheckedChanged?.Invoke(this, e);
        }

        public bool Checked
        {
            get { return ((CheckBox)View).Checked; }
            set { ((CheckBox)View).Checked = value; }
        }

        public CheckState CheckState
        {
            get { return ((CheckBox)View).CheckState; }
            set { ((CheckBox)View).CheckState = value; }
        }

        /// <summary>Which side of the text the box is on.</summary>
        public HorizontalAlignment CheckAlign
        {
            get { return ((CheckBox)View).CheckAlign == ContentAlignment.MiddleRight ? HorizontalAlignment.Right : HorizontalAlignment.Left; }
            set { ((CheckBox)View).CheckAlign = value == HorizontalAlignment.Right ? ContentAlignment.MiddleRight : ContentAlignment.MiddleLeft; }
        }

        public event EventHandler CheckedChanged;

        protected override Size PreferredViewSize(int available)
        {
            Size s = TextRenderer.MeasureText(View.Text ?? "", View.Font);
            return new Size(s.Width + 24, Math.Max(s.Height + 6, 20));
        }
    }

    public class InputRadioButton : InputComponent
    {
        public InputRadioButton() : base(new RadioButton { AutoSize = false }, BreakType.Row)
        {
            ((RadioButton)View).CheckedChanged += (s, e) => CheckedChanged?.Invoke(this, e);
        }

        public bool Checked
        {
            get { return ((RadioButton)View).Checked; }
            set { ((RadioButton)View).Checked = value; }
        }

        public event EventHandler CheckedChanged;

        protected override Size PreferredViewSize(int available)
        {
            Size s = TextRenderer.MeasureText(View.Text ?? "", View.Font);
            return new Size(s.Width + 24, Math.Max(s.Height + 6, 20));
        }
    }

    /// <summary>A choice of a combo box.</summary>
    public class InputOption : InputComponent
    {
        internal InputComboBox Combo;

        public InputOption() : base(new Label(), BreakType.None) { }

        public InputOption(string text) : this()
        {
            Text = text;
        }

        public override string Text
        {
            get { return base.Text; }
            set { base.Text = value; Combo?.RefreshItems(); }
        }

        public override string ToString()
        {
            return Text;
        }
    }

    /// <summary>The choices of a combo box.</summary>
    public class InputOptionCollection : Collection<InputOption>
    {
        private readonly InputComboBox _owner;

        internal InputOptionCollection(InputComboBox owner) { _owner = owner; }

        protected override void InsertItem(int index, InputOption item)
        {
            base.InsertItem(index, item);
            item.Combo = _owner;
            _owner.RefreshItems();
        }

        protected override void SetItem(int index, InputOption item)
        {
            base.SetItem(index, item);
            item.Combo = _owner;
            _owner.RefreshItems();
        }

        protected override void RemoveItem(int index)
        {
            base.RemoveItem(index);
            _owner.RefreshItems();
        }

        protected override void ClearItems()
        {
            base.ClearItems();
            _owner.RefreshItems();
        }
    }

    public class InputComboBox : InputComponent
    {
        private bool _refreshing;

        public InputComboBox() : base(new ComboBox { Width = 120 }, BreakType.Row)
        {
            Items = new InputOptionCollection(this);
            ComboBox c = (ComboBox)View;
            c.SelectedIndexChanged += (s, e) => { if (!_refreshing) SelectedIndexChanged?.Invoke(this, e); };
            c.SelectionChangeCommitted += (s, e) => ChangeCommitted?.Invoke(this, e);
        }

        public InputOptionCollection Items { get; }

        public InputComboBoxStyle DropDownStyle
        {
            get { return ((ComboBox)View).DropDownStyle == ComboBoxStyle.DropDownList ? InputComboBoxStyle.DropDownList : InputComboBoxStyle.DropDown; }
            set { ((ComboBox)View).DropDownStyle = value == InputComboBoxStyle.DropDownList ? ComboBoxStyle.DropDownList : ComboBoxStyle.DropDown; }
        }

        public int SelectedIndex
        {
            get { return ((ComboBox)View).SelectedIndex; }
            set { ((ComboBox)View).SelectedIndex = value; }
        }

        public InputOption SelectedItem
        {
            get { int i = SelectedIndex; return i >= 0 && i < Items.Count ? Items[i] : null; }
            set { SelectedIndex = value == null ? -1 : Items.IndexOf(value); }
        }

        /// <summary>Kept for the designer's settings (the choices show their Text).</summary>
        public string DisplayMember { get; set; }

        /// <summary>Kept for the designer's settings.</summary>
        public string ValueMember { get; set; }

        /// <summary>Kept for the designer's settings.</summary>
        public bool UpdateListPosition { get; set; }

        public InputAutoCompleteMode AutoCompleteMode { get; set; }

        /// <summary>Raised whenever the selection changes.</summary>
        public event EventHandler SelectedIndexChanged;

        /// <summary>Raised when the user picks a choice.</summary>
        public event EventHandler ChangeCommitted;

        internal void RefreshItems()
        {
            ComboBox c = (ComboBox)View;
            int selected = c.SelectedIndex;
            _refreshing = true;
            try
            {
                c.BeginUpdate();
                c.Items.Clear();
                foreach (InputOption o in Items) c.Items.Add(o.Text ?? "");
                c.EndUpdate();
                if (selected >= 0 && selected < c.Items.Count) c.SelectedIndex = selected;
            }
            finally
            {
                _refreshing = false;
            }
            if (selected >= c.Items.Count) SelectedIndexChanged?.Invoke(this, EventArgs.Empty);
        }
    }

    public enum InputComboBoxStyle
    {
        DropDown,
        DropDownList
    }

    public enum InputAutoCompleteMode
    {
        None
    }

    /// <summary>
    /// A box for a decimal number: shows Value with Format/DecimalPlaces, takes what the user types
    /// when the box is left or Enter is pressed, refuses a value outside Minimum..Maximum with
    /// OutOfRangeErrorText, steps by Increment with the arrow keys; empty when ValueIsNull.
    /// </summary>
    public class InputNumericBox : InputComponent
    {
        private decimal _value;
        private bool _valueIsNull;
        private int _decimalPlaces = -1;
        private string _format;

        public InputNumericBox() : base(new NumericView(), BreakType.Row)
        {
            ((NumericView)View).Box = this;
            View.Width = 100;
            ShowValue();
        }

        public decimal Value
        {
            get { return _value; }
            set
            {
                bool changed = _value != value || _valueIsNull;
                _value = value;
                _valueIsNull = false;
                ShowValue();
                if (changed) ValueChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        public bool ValueIsNull
        {
            get { return _valueIsNull; }
            set { _valueIsNull = value; ShowValue(); }
        }

        public decimal Minimum { get; set; } = decimal.MinValue;
        public decimal Maximum { get; set; } = decimal.MaxValue;
        public decimal Increment { get; set; } = 1m;

        /// <summary>Digits after the decimal point (as many as the value has when not set).</summary>
        public int DecimalPlaces
        {
            get { return Math.Max(0, _decimalPlaces); }
            set { _decimalPlaces = value; ShowValue(); }
        }

        /// <summary>A .NET number format (e.g. "##0.0000", "p"); empty to show DecimalPlaces digits.</summary>
        public string Format
        {
            get { return _format; }
            set { _format = value; ShowValue(); }
        }

        /// <summary>The message for an out-of-range entry: {0} the entry, {1} Minimum, {2} Maximum.</summary>
        public string OutOfRangeErrorText { get; set; }

        public HorizontalAlignment TextAlign
        {
            get { return ((TextBox)View).TextAlign; }
            set { ((TextBox)View).TextAlign = value; }
        }

        public event EventHandler ValueChanged;

        private bool IsPercent
        {
            get { return !string.IsNullOrEmpty(_format) && char.ToLowerInvariant(_format[0]) == 'p' && (_format.Length == 1 || char.IsDigit(_format[1])); }
        }

        internal string FormatValue(decimal v)
        {
            if (!string.IsNullOrEmpty(_format))
            {
                bool standard = _format.Length == 1 && char.IsLetter(_format[0]);
                return v.ToString(standard && _decimalPlaces >= 0 ? _format + _decimalPlaces : _format, CultureInfo.CurrentCulture);
            }
            if (_decimalPlaces >= 0) return v.ToString("F" + _decimalPlaces, CultureInfo.CurrentCulture);
            return v.ToString("0.############################", CultureInfo.CurrentCulture);
        }

        private void ShowValue()
        {
            ((NumericView)View).ShowText(_valueIsNull ? "" : FormatValue(_value));
        }

        /// <summary>Takes the typed text as the value; false (and the old value back) when it is not a number in range.</summary>
        internal bool Commit()
        {
            string text = View.Text.Trim();
            if (text.Length == 0)
            {
                ValueIsNull = true;
                return true;
            }
            bool percent = IsPercent || text.EndsWith("%");
            decimal v;
            if (!decimal.TryParse(text.Replace("%", "").Trim(), NumberStyles.Number, CultureInfo.CurrentCulture, out v))
            {
                ShowValue();
                return false;
            }
            if (percent) v /= 100m;
            if (v < Minimum || v > Maximum)
            {
                string message = OutOfRangeErrorText ?? "'{0}' is out of range: [{1}, {2}]";
                ShowValue();
                MessageBox.Show(string.Format(message, text, FormatValue(Minimum), FormatValue(Maximum)), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return false;
            }
            if (_valueIsNull || v != _value) Value = v;
            else ShowValue();
            return true;
        }

        internal void Step(int direction)
        {
            if (!Commit()) return;
            decimal v = (_valueIsNull ? 0m : _value) + direction * Increment;
            Value = Math.Max(Minimum, Math.Min(Maximum, v));
        }

        private sealed class NumericView : TextBox
        {
            internal InputNumericBox Box;
            private bool _showing;

            internal void ShowText(string text)
            {
                _showing = true;
                try { Text = text; }
                finally { _showing = false; }
            }

            protected override void OnKeyDown(KeyEventArgs e)
            {
                if (e.KeyCode == Keys.Up || e.KeyCode == Keys.Down)
                {
                    Box.Step(e.KeyCode == Keys.Up ? 1 : -1);
                    e.Handled = true;
                }
                else if (e.KeyCode == Keys.Enter)
                {
                    // Enter takes the value at once: it is checked and validated as on leaving the box.
                    CancelEventArgs ce = new CancelEventArgs();
                    OnValidating(ce);
                    if (!ce.Cancel) OnValidated(EventArgs.Empty);
                    e.Handled = true;
                    e.SuppressKeyPress = true;
                }
                base.OnKeyDown(e);
            }

            protected override void OnValidating(CancelEventArgs e)
            {
                Box.Commit();
                base.OnValidating(e);
            }
        }
    }

    /// <summary>Hosts any control as a panel item.</summary>
    public class InputControlHost : InputComponent
    {
        public InputControlHost(Control control) : base(control, BreakType.Row) { }

        /// <summary>The hosted control.</summary>
        public Control Control
        {
            get { return View; }
        }
    }
}
