// Stand-in for TX Text Control (see TXTextControl.csproj): tables, their cells, rows and columns.
// Rows and columns are numbered from 1.
using System.Collections.Generic;

namespace TXTextControl
{
    public class TableCollection
    {
        private readonly TextControl tx;
        private readonly List<Table> list = new List<Table>();

        internal TableCollection(TextControl tx)
        {
            this.tx = tx;
        }

        /// <summary>Inserts an empty table at the input position; false if the id is taken.</summary>
        public bool Add(int rows, int columns, int id)
        {
            if (rows < 1 || columns < 1 || GetItem(id) != null) return false;
            Table table = new Table(tx, id, rows, columns);
            if (!tx.InsertTable(table)) return false;
            list.Add(table);
            return true;
        }

        public Table GetItem(int id)
        {
            return list.Find(t => t.ID == id);
        }

        internal void Clear()
        {
            list.Clear();
        }
    }

    public class Table
    {
        private readonly TextControl tx;
        internal readonly TableCell[,] CellArray;

        internal Table(TextControl tx, int id, int rows, int columns)
        {
            this.tx = tx;
            ID = id;
            CellArray = new TableCell[rows, columns];
            for (int r = 0; r < rows; r++)
            {
                for (int c = 0; c < columns; c++) CellArray[r, c] = new TableCell(tx, this);
            }
            Cells = new TableCellCollection(this);
            Rows = new TableRowCollection(this);
            Columns = new TableColumnCollection(this);
        }

        public int ID { get; private set; }
        public TableCellCollection Cells { get; private set; }
        public TableRowCollection Rows { get; private set; }
        public TableColumnCollection Columns { get; private set; }
        internal TextControl Owner { get { return tx; } }
        internal int RowCount { get { return CellArray.GetLength(0); } }
        internal int ColumnCount { get { return CellArray.GetLength(1); } }

        public void Select()
        {
            SelectCells(CellArray[0, 0], CellArray[RowCount - 1, ColumnCount - 1]);
        }

        internal void SelectCells(TableCell first, TableCell last)
        {
            int s = tx.CellStart(first);
            tx.SetSelection(s, tx.CellEnd(last) + 1 - s, true);
        }
    }

    public class TableCell
    {
        private readonly TextControl tx;
        internal readonly Table Table;
        internal Element EndMark;
        internal int LeftBorderWidth, RightBorderWidth, TopBorderWidth, BottomBorderWidth;
        internal VerticalAlignment VerticalAlignment;

        internal TableCell(TextControl tx, Table table)
        {
            this.tx = tx;
            Table = table;
            CellFormat = new TableCellFormat(tx, new[] { this });
        }

        public string Text
        {
            get { return tx.GetCellText(this); }
            set { tx.SetCellText(this, value); }
        }

        public TableCellFormat CellFormat { get; private set; }

        /// <summary>Selects the cell's text.</summary>
        public void Select()
        {
            int s = tx.CellStart(this);
            tx.SetSelection(s, tx.CellEnd(this) - s, true);
        }
    }

    public class TableCellCollection
    {
        private readonly Table table;

        internal TableCellCollection(Table table)
        {
            this.table = table;
        }

        public TableCell GetItem(int row, int column)
        {
            return table.CellArray[row - 1, column - 1];
        }
    }

    public class TableRow
    {
        private readonly Table table;
        private readonly int row;

        internal TableRow(Table table, int row)
        {
            this.table = table;
            this.row = row;
        }

        public void Select()
        {
            table.SelectCells(table.CellArray[row - 1, 0], table.CellArray[row - 1, table.ColumnCount - 1]);
        }
    }

    public class TableRowCollection
    {
        private readonly Table table;

        internal TableRowCollection(Table table)
        {
            this.table = table;
        }

        public TableRow GetItem(int row)
        {
            return new TableRow(table, row);
        }
    }

    public class TableColumn
    {
        internal TableColumn(TextControl tx, Table table, int column)
        {
            TableCell[] cells = new TableCell[table.RowCount];
            for (int r = 0; r < cells.Length; r++) cells[r] = table.CellArray[r, column - 1];
            CellFormat = new TableCellFormat(tx, cells);
        }

        /// <summary>Format of every cell of the column.</summary>
        public TableCellFormat CellFormat { get; private set; }
    }

    public class TableColumnCollection
    {
        private readonly Table table;

        internal TableColumnCollection(Table table)
        {
            this.table = table;
        }

        public int Count { get { return table.ColumnCount; } }

        public TableColumn GetItem(int column)
        {
            return new TableColumn(table.Owner, table, column);
        }
    }

    /// <summary>Borders (twips) and vertical alignment of one cell or of a column's cells.</summary>
    public class TableCellFormat
    {
        private readonly TextControl tx;
        private readonly TableCell[] cells;

        internal TableCellFormat(TextControl tx, TableCell[] cells)
        {
            this.tx = tx;
            this.cells = cells;
        }

        public int LeftBorderWidth
        {
            get { return cells[0].LeftBorderWidth; }
            set { foreach (TableCell c in cells) c.LeftBorderWidth = value; tx.Changed(); }
        }

        public int RightBorderWidth
        {
            get { return cells[0].RightBorderWidth; }
            set { foreach (TableCell c in cells) c.RightBorderWidth = value; tx.Changed(); }
        }

        public int TopBorderWidth
        {
            get { return cells[0].TopBorderWidth; }
            set { foreach (TableCell c in cells) c.TopBorderWidth = value; tx.Changed(); }
        }

        public int BottomBorderWidth
        {
            get { return cells[0].BottomBorderWidth; }
            set { foreach (TableCell c in cells) c.BottomBorderWidth = value; tx.Changed(); }
        }

        public VerticalAlignment VerticalAlignment
        {
            get { return cells[0].VerticalAlignment; }
            set { foreach (TableCell c in cells) c.VerticalAlignment = value; tx.Changed(); }
        }
    }
}
