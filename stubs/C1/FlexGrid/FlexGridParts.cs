// Stand-in for the ComponentOne FlexGrid parts (C1.Win.FlexGrid), written from the program's calls:
// rows and columns with their sizes, styles and editing switches, the named cell styles, the
// enums the grid hosts set, and the event arguments of CellChanged, AfterEdit and ValidateEdit.
using System;
using System.Collections.Generic;
using System.Drawing;

namespace C1.Win.FlexGrid
{
    public enum AllowResizingEnum
    {
        None,
        Columns
    }

    public enum AllowSortingEnum
    {
        None
    }

    public enum SelectionModeEnum
    {
        Default,
        Row
    }

    public enum ShowThemedHeadersEnum
    {
        None,
        Columns
    }

    /// <summary>Cell border of a style: Flat draws the grid lines, None leaves them out.</summary>
    public enum BorderStyleEnum
    {
        Flat,
        None
    }

    public enum TextAlignEnum
    {
        LeftCenter,
        CenterCenter,
        RightCenter,
        CenterBottom
    }

    public enum ImageAlignEnum
    {
        CenterCenter
    }

    /// <summary>The built-in styles reached through Styles[...].</summary>
    public enum CellStyleEnum
    {
        Normal,
        Fixed,
        Selected
    }

    /// <summary>State of a check-box cell.</summary>
    public enum CheckEnum
    {
        None,
        Checked,
        Unchecked
    }

    public delegate void RowColEventHandler(object sender, RowColEventArgs e);

    public delegate void ValidateEditEventHandler(object sender, ValidateEditEventArgs e);

    public class RowColEventArgs : EventArgs
    {
        public RowColEventArgs(int row, int col)
        {
            Row = row;
            Col = col;
        }

        public int Row { get; }

        public int Col { get; }
    }

    /// <summary>Raised before an edit is stored; Cancel keeps the old value.</summary>
    public class ValidateEditEventArgs : RowColEventArgs
    {
        public ValidateEditEventArgs(int row, int col)
            : base(row, col)
        {
        }

        public bool Cancel { get; set; }
    }

    /// <summary>The border part of a cell style.</summary>
    public class CellBorder
    {
        private readonly CellStyle _style;
        private BorderStyleEnum? _value;

        internal CellBorder(CellStyle style)
        {
            _style = style;
        }

        public BorderStyleEnum Style
        {
            get => _value ?? BorderStyleEnum.Flat;
            set { _value = value; _style.Changed(); }
        }

        internal BorderStyleEnum? Value => _value;
    }

    /// <summary>
    /// A named cell style. Only what it sets counts: whatever it leaves unset comes from the next
    /// style down (cell, row, column, then the Normal or Fixed style).
    /// </summary>
    public class CellStyle
    {
        private readonly C1FlexGrid _grid;
        private TextAlignEnum? _textAlign;
        private bool? _wordWrap;
        private Type _dataType;
        private string _format;
        private ImageAlignEnum? _imageAlign;
        private Color _backColor = Color.Empty;

        internal CellStyle(C1FlexGrid grid)
        {
            _grid = grid;
            Border = new CellBorder(this);
        }

        public TextAlignEnum TextAlign { get => _textAlign ?? TextAlignEnum.LeftCenter; set { _textAlign = value; Changed(); } }

        public bool WordWrap { get => _wordWrap ?? false; set { _wordWrap = value; Changed(); } }

        /// <summary>Type the values of the cell are converted to (double, bool, string...).</summary>
        public Type DataType { get => _dataType; set { _dataType = value; Changed(); } }

        /// <summary>Display format of numbers, e.g. "f4".</summary>
        public string Format { get => _format; set { _format = value; Changed(); } }

        public ImageAlignEnum ImageAlign { get => _imageAlign ?? ImageAlignEnum.CenterCenter; set { _imageAlign = value; Changed(); } }

        public Color BackColor { get => _backColor; set { _backColor = value; Changed(); } }

        public CellBorder Border { get; }

        internal TextAlignEnum? TextAlignValue => _textAlign;

        internal bool? WordWrapValue => _wordWrap;

        internal void Changed()
        {
            _grid?.Invalidate();
        }
    }

    /// <summary>The grid's styles, by name or by built-in kind.</summary>
    public class CellStyleCollection
    {
        private readonly C1FlexGrid _grid;
        private readonly Dictionary<string, CellStyle> _styles = new Dictionary<string, CellStyle>(StringComparer.OrdinalIgnoreCase);

        internal CellStyleCollection(C1FlexGrid grid)
        {
            _grid = grid;
            foreach (string name in Enum.GetNames(typeof(CellStyleEnum)))
                _styles[name] = new CellStyle(grid);
            this[CellStyleEnum.Fixed].BackColor = SystemColors.Control;
            this[CellStyleEnum.Selected].BackColor = SystemColors.Highlight;
        }

        public CellStyle this[string name] => _styles.TryGetValue(name, out CellStyle s) ? s : null;

        public CellStyle this[CellStyleEnum kind] => _styles[kind.ToString()];

        /// <summary>Adds a new style with this name (or gives back the one that has it).</summary>
        public CellStyle Add(string name)
        {
            if (!_styles.TryGetValue(name, out CellStyle s))
            {
                s = new CellStyle(_grid);
                _styles[name] = s;
            }
            return s;
        }
    }

    /// <summary>One grid row: its values, cell styles and settings.</summary>
    public class Row
    {
        private readonly C1FlexGrid _grid;
        private CellStyle _style;
        private int _height = -1;

        internal Row(C1FlexGrid grid)
        {
            _grid = grid;
        }

        internal List<object> Values { get; } = new List<object>();

        internal Dictionary<int, CellStyle> CellStyles { get; set; }

        public CellStyle Style { get => _style; set { _style = value; _grid.Invalidate(); } }

        /// <summary>Height in pixels; -1 uses Rows.DefaultSize.</summary>
        public int Height { get => _height < 0 ? _grid.Rows.DefaultSize : _height; set { _height = value; _grid.LayoutChanged(); } }

        public bool AllowEditing { get; set; } = true;

        public bool AllowResizing { get; set; } = true;

        internal object GetValue(int col)
        {
            return col < Values.Count ? Values[col] : null;
        }

        internal void SetValue(int col, object value)
        {
            while (Values.Count <= col) Values.Add(null);
            Values[col] = value;
        }
    }

    /// <summary>One grid column: width, visibility, style and settings.</summary>
    public class Column
    {
        private readonly C1FlexGrid _grid;
        private CellStyle _style;
        private int _width = -1;
        private bool _visible = true;

        internal Column(C1FlexGrid grid)
        {
            _grid = grid;
        }

        public CellStyle Style { get => _style; set { _style = value; _grid.Invalidate(); } }

        /// <summary>Width in pixels; -1 uses the default width.</summary>
        public int Width { get => _width < 0 ? C1FlexGrid.DefaultColumnWidth : _width; set { _width = value; _grid.LayoutChanged(); } }

        public bool Visible { get => _visible; set { _visible = value; _grid.LayoutChanged(); } }

        public bool AllowEditing { get; set; } = true;
    }

    /// <summary>The rows of the grid; the first Fixed rows are headers.</summary>
    public class RowCollection
    {
        private readonly C1FlexGrid _grid;
        private readonly List<Row> _rows = new List<Row>();
        private int _defaultSize = 19;

        internal RowCollection(C1FlexGrid grid)
        {
            _grid = grid;
        }

        public Row this[int index] => _rows[index];

        /// <summary>Number of rows, headers included; setting it adds empty rows or drops the last ones.</summary>
        public int Count
        {
            get => _rows.Count;
            set
            {
                if (value < 0) value = 0;
                if (value == _rows.Count) return;
                if (value < _rows.Count) _rows.RemoveRange(value, _rows.Count - value);
                while (_rows.Count < value) _rows.Add(new Row(_grid));
                _grid.RowsChanged();
            }
        }

        /// <summary>Number of header rows at the top.</summary>
        internal int Fixed { get; } = 1;

        /// <summary>Number of rows below the headers that stay in view when scrolling.</summary>
        public int Frozen { get; set; }

        /// <summary>Height of rows that set none of their own.</summary>
        public int DefaultSize { get => _defaultSize; set { _defaultSize = value; _grid.LayoutChanged(); } }

        public Row Add()
        {
            var r = new Row(_grid);
            _rows.Add(r);
            _grid.RowsChanged();
            return r;
        }

        public Row Insert(int index)
        {
            if (index < 0 || index > _rows.Count) index = _rows.Count;
            var r = new Row(_grid);
            _rows.Insert(index, r);
            _grid.RowsChanged();
            return r;
        }

        public void Remove(int index)
        {
            _rows.RemoveAt(index);
            _grid.RowsChanged();
        }
    }

    /// <summary>The columns of the grid; the first Fixed columns are headers.</summary>
    public class ColumnCollection
    {
        private readonly C1FlexGrid _grid;
        private readonly List<Column> _cols = new List<Column>();

        internal ColumnCollection(C1FlexGrid grid)
        {
            _grid = grid;
        }

        public Column this[int index] => _cols[index];

        public int Count
        {
            get => _cols.Count;
            set
            {
                if (value < 0) value = 0;
                if (value == _cols.Count) return;
                if (value < _cols.Count) _cols.RemoveRange(value, _cols.Count - value);
                while (_cols.Count < value) _cols.Add(new Column(_grid));
                _grid.LayoutChanged();
            }
        }

        /// <summary>Number of header columns at the left.</summary>
        internal int Fixed { get; } = 1;
    }
}

namespace C1.Win.FlexGrid.Util.BaseControls
{
    /// <summary>Border of the grid control itself.</summary>
    public enum BorderStyleEnum
    {
        None,
        Light3D
    }
}
