/*
 * Hosts a C1FlexGrid inside an input panel that lists spectral windows, one per row below the
 * header, with read-only start and end times and an editable Selezionato checkbox. A cell change
 * calls main.EscludiIncludiFinestra for that window, and a selection change calls
 * main.EvidenziaFinestraInMappa. Both handlers subtract 1 to turn the grid row into a zero-based
 * window index. ImpostaInserimento and TerminaInserimento bracket rows filled by code, so the
 * cell-change callback stays silent during that work.
 */
using C1.Win.FlexGrid;
using C1.Win.InputPanel;
using System;
using System.ComponentModel;

namespace Easy_HVSR
{
    public class FlexGridControlHostSelezioneSpettrale : InputControlHost
    {
        /// <summary>
        /// Must be set by ImpostaMain before the user can change the selection, because
        /// flx_SelChange uses it without a null check.
        /// </summary>
        private FMain main;
        /// <summary>
        /// Set and cleared explicitly, unlike the toggle in the model grid. While it is true, cell
        /// changes are not sent to main.
        /// </summary>
        private Boolean Inserimento;

        private System.ComponentModel.IContainer components;

        public FlexGridControlHostSelezioneSpettrale() : base(new C1FlexGrid())
        {

            InitializeComponent();
            Inserimento = false;

            C1FlexGrid flx = (C1FlexGrid)Control;

            flx.Styles[CellStyleEnum.Fixed].BackColor = System.Drawing.Color.LightSteelBlue;
            flx.BorderStyle = C1.Win.FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D;

            flx.Rows.Count = 1;
            flx.Cols.Count = 4;
            flx.AllowEditing = true;
            flx.AllowResizing = AllowResizingEnum.Columns;
            flx.AllowSorting = AllowSortingEnum.None;

            flx[0, 0] = "Finestra N°";
            flx[0, 1] = "Istante iniziale [s]";
            flx[0, 2] = "Istante finale [s]";
            flx[0, 3] = "Selezionato";

            CellStyle CellStyle = flx.Styles.Add("Fisso");
            CellStyle CellStyle2 = flx.Styles.Add("Colonne");
            CellStyle CellStyle3 = flx.Styles.Add("Colonna Fissa");
            CellStyle CellStyle4 = flx.Styles.Add("Check");

            CellStyle.TextAlign = TextAlignEnum.CenterBottom;
            CellStyle.WordWrap = true;
            flx.Rows[0].Style = CellStyle;
            flx.Rows[0].Height = 30;
            
            CellStyle2.TextAlign = TextAlignEnum.RightCenter;
            CellStyle2.DataType = typeof(Double);
            CellStyle2.Format = "f4";

            flx.Cols[1].Style = CellStyle2;
            flx.Cols[2].Style = CellStyle2;
                        
            CellStyle3.TextAlign = TextAlignEnum.LeftCenter;
            flx.Cols[0].Style = CellStyle3;

            CellStyle4.DataType = typeof(Boolean);
            CellStyle4.ImageAlign = ImageAlignEnum.CenterCenter;
            flx.Cols[3].Style = CellStyle4;

            // Only the checkbox column can be edited, so user changes reach flx_CellChanged
            // through column 3.
            flx.Cols[0].AllowEditing = false;
            flx.Cols[1].AllowEditing = false;
            flx.Cols[2].AllowEditing = false;
            flx.Cols[3].AllowEditing = true;

            flx.CellChanged += flx_CellChanged;
            flx.SelChange += flx_SelChange;
        }

        private void flx_SelChange(object sender, EventArgs e)
        {
            // Example: selecting grid row 3 highlights window index 2.
            main.EvidenziaFinestraInMappa(((C1FlexGrid)Control).RowSel-1);
        }

        /// <summary>
        /// Fires for any changed cell and does not look at the column or the new value. e.Row - 1
        /// turns the grid row into the window index.
        /// </summary>
        private void flx_CellChanged(object sender, RowColEventArgs e)
        {
            if (!Inserimento)
            {
                main.EscludiIncludiFinestra(e.Row - 1);
            }
        }

        public void ImpostaMain(FMain Principale)
        {
            main = Principale;
        }

        /// <summary>
        /// Call before filling rows by code and pair it with TerminaInserimento afterwards, or
        /// every filled cell would reach main.
        /// </summary>
        public void ImpostaInserimento()
        {
            Inserimento = true;
        }

        public void TerminaInserimento()
        {
            Inserimento = false;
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
