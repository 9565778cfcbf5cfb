/*
 * Hosts a C1FlexGrid inside an input panel that lists manually chosen time windows, one row per
 * window below a header row, with start and end times in seconds. Selection is by whole row and is
 * reported to the FMain set through ImpostaMain. Each selection change sends the selected row, and
 * losing focus sends -1. Both handlers do nothing until main has been set.
 */
using C1.Win.FlexGrid;
using C1.Win.InputPanel;
using System;
using System.ComponentModel;

namespace Easy_HVSR
{
    public class FlexGridControlHostSelezioneManuale : InputControlHost
    {
        /// <summary>
        /// Receives selection notices. It stays null until ImpostaMain is called, and both handlers
        /// check for that.
        /// </summary>
        private FMain main;

        private System.ComponentModel.IContainer components;

        public FlexGridControlHostSelezioneManuale() : base(new C1FlexGrid())
        {

            InitializeComponent();

            C1FlexGrid flx = (C1FlexGrid)Control;

            flx.Styles[CellStyleEnum.Fixed].BackColor = System.Drawing.Color.LightSteelBlue;
            flx.BorderStyle = C1.Win.FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D;
            flx.SelChange += flx_SelChange;
            flx.LostFocus += flx_LostFocus;

            flx.Styles["Normal"].Border.Style = BorderStyleEnum.Flat;

            // Whole-row selection, so RowSel identifies one window.
            flx.SelectionMode = SelectionModeEnum.Row;
            flx.Rows.Count = 1;
            flx.Cols.Count = 3;
            flx.AllowEditing = true;
            flx.AllowResizing = AllowResizingEnum.Columns;
            flx.AllowSorting = AllowSortingEnum.None;

            flx[0, 0] = "Finestra N°";
            flx[0, 1] = "Istante iniziale [s]";
            flx[0, 2] = "Istante finale [s]";

            CellStyle CellStyle = flx.Styles.Add("Fisso");
            CellStyle CellStyle2 = flx.Styles.Add("Colonne");
            CellStyle CellStyle3 = flx.Styles.Add("Colonna Fissa");

            CellStyle.TextAlign = TextAlignEnum.CenterBottom;
            CellStyle.WordWrap = true;
            flx.Rows[0].Style = CellStyle;
            flx.Rows[0].Height = 30;

            CellStyle2.TextAlign = TextAlignEnum.RightCenter;
            CellStyle2.DataType = typeof(Double);
            // Start and end times are shown with four decimals, so 12.5 appears as 12.5000.
            CellStyle2.Format = "f4";

            flx.Cols[1].Style = CellStyle2;
            flx.Cols[2].Style = CellStyle2;

            CellStyle3.TextAlign = TextAlignEnum.LeftCenter;
            flx.Cols[0].Style = CellStyle3;

            flx.Cols[1].AllowEditing = true;

            flx.ValidateEdit += flx_ValidateEdit;
        }

        private void flx_ValidateEdit(object sender, ValidateEditEventArgs e)
        {
        }

        /// <summary>
        /// Sends -1 as the selected window whenever the grid loses focus, as long as main is set.
        /// </summary>
        private void flx_LostFocus(object sender, EventArgs e)
        {
            if (Control != null && main != null)
            {
                main.SelezionaFinestra(-1);
            }
        }

        private void flx_SelChange(object sender, EventArgs e)
        {
            if (Control != null && main != null)
            {
                // The raw row index is passed with the header row counted, so the first window
                // arrives as 1.
                main.SelezionaFinestra(((C1FlexGrid)Control).RowSel);
            }
        }

        public void ImpostaMain(FMain Principale)
        {
            main = Principale;
        }

        private void InitializeComponent()
        {
        }        

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
    }
}
