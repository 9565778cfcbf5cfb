/*
 * Hosts a C1FlexGrid inside an InputPanel so it can sit among input controls, and shapes it into a
 * read-only table for time against three velocity channels. The constructor builds the whole
 * layout: one header row, fixed-point numeric columns, and equal column widths trimmed so no
 * horizontal scrollbar shows.
 */
using C1.Win.FlexGrid;
using C1.Win.InputPanel;
using C1.Win.Input;
using System.Windows.Forms;

namespace Easy_HVSR
{
    public class FlexGridControlHostDatiGenerali : C1.Win.InputPanel.InputControlHost
    {
        private System.ComponentModel.IContainer components;

        /// <summary>
        /// Constructor.
        /// </summary>
        public FlexGridControlHostDatiGenerali()
            : base(new C1FlexGrid())
        {
            InitializeComponent();

            C1FlexGrid fg = this.Control as C1FlexGrid;
            // setup grid
            fg.Rows.Count = 1;
            fg.Cols.Count = 4;
            fg.Styles["Normal"].Border.Style = BorderStyleEnum.Flat;
            fg.BorderStyle = C1.Win.FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D;
            fg.AllowEditing = false;
            fg.AllowResizing = AllowResizingEnum.Columns;
            fg.AllowSorting = AllowSortingEnum.None;
            //dati
            fg[0, 0] = "Istante [s]";
            fg[0, 1] = "Canale Nord-Sud [mm/s]";
            fg[0, 2] = "Canale Est-Ovest [mm/s]";
            fg[0, 3] = "Canale Verticale [mm/s]";
            //stili
            CellStyle csh = fg.Styles.Add("Fisso");
            // Named styles are created once and shared by whole rows or columns, so a style change
            // reaches every cell using it.
            CellStyle cs = fg.Styles.Add("Colonne");
            CellStyle cs2 = fg.Styles.Add("Colonna Fissa");
            csh.TextAlign = TextAlignEnum.CenterBottom;
            csh.WordWrap = true;
            fg.Rows[0].Style = csh;
            fg.Rows[0].Height = 30;
            cs.TextAlign = TextAlignEnum.RightCenter;
            cs.DataType = typeof(double);
            // Values show four decimals, so 1.5 displays as 1.5000.
            cs.Format = "f4";
            fg.Cols[1].Style = cs;
            fg.Cols[2].Style = cs;
            fg.Cols[3].Style = cs;
            cs2.TextAlign = TextAlignEnum.LeftCenter;
            fg.Cols[0].Style = cs2;
            // Splits the control width evenly, so a 400-pixel control gives four 100-pixel
            // columns.
            fg.Cols[0].Width = this.Control.Width / fg.Cols.Count;
            fg.Cols[1].Width = fg.Cols[0].Width;
            fg.Cols[2].Width = fg.Cols[0].Width;
            fg.Cols[3].Width = fg.Cols[0].Width;
            // Border and scrollbar space can push the equal widths past the visible area, so
            // column 0 shrinks one pixel at a time until no horizontal scrollbar remains.
            while (fg.ScrollBarsVisible == System.Windows.Forms.ScrollBars.Both || fg.ScrollBarsVisible == System.Windows.Forms.ScrollBars.Horizontal)
            {
                fg.Cols[0].Width = fg.Cols[0].Width - 1;
            }
            fg.SelectionMode = SelectionModeEnum.Row;
        }

        protected override void Dispose(bool disposing)
        {
            // Owned components are released only on an explicit Dispose, before the base host
            // releases the grid.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
        }
    }
}
