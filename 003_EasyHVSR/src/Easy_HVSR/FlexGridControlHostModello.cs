/*
 * Hosts a C1FlexGrid inside an input panel as the editor for a layered soil model, with one row
 * per layer below a header row, columns for thickness, unit weight, Poisson and Vs, and two lock
 * checkboxes. Edits go into the shared FMain in two ways: lock changes are sent at once on
 * AfterEdit, and numeric values are sent in bulk when the grid is validated, after which the HV
 * tab is revalidated. The Manuale flag, set by the two configuration methods, decides which
 * columns are shown and which are sent. The Inserimento flag keeps both handlers quiet while rows
 * are filled by code.
 */
using C1.Win.FlexGrid;
using C1.Win.InputPanel;
using HVInversion;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;

namespace Easy_HVSR
{
    public class FlexGridControlHostModello : InputControlHost
    {
        /// <summary>
        /// Owner form that receives every edited value. It is set through ImpostaMain, which must
        /// happen before any edit or validation reaches the handlers, because they use it without a
        /// null check.
        /// </summary>
        private FMain main;
        /// <summary>
        /// The same grid as Control, kept typed so handlers avoid the cast. It is assigned in the
        /// constructor before ConfigurazioneRicercaManuale, which needs it.
        /// </summary>
        private C1FlexGrid Griglia;
        /// <summary>
        /// When true, AfterEdit and Validated return at once, so rows filled by code are not sent
        /// back to main. It is flipped by ImpostaInserimento.
        /// </summary>
        private Boolean Inserimento;
        /// <summary>
        /// True in manual search mode, where only the value columns 2, 5, 6 and 8 are shown and
        /// sent. False in automatic mode, where bounds and locks are used too.
        /// </summary>
        private Boolean Manuale;

        private System.ComponentModel.IContainer components;

        public FlexGridControlHostModello() : base(new C1FlexGrid())
        {

            InitializeComponent();
            Inserimento = false;

            C1FlexGrid flx = (C1FlexGrid)Control;

            flx.Styles[CellStyleEnum.Fixed].BackColor = System.Drawing.Color.LightSteelBlue;
            flx.AllowEditing = true;
            flx.AllowResizing = AllowResizingEnum.Columns;
            flx.AllowSorting = AllowSortingEnum.None;
            flx.BorderStyle = C1.Win.FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D;

            flx.Styles["Normal"].Border.Style = BorderStyleEnum.Flat;

            // Row 0 is the header, so grid row r maps to Strati[r - 1] in the handlers below.
            flx.Rows.Count = 1;
            flx.Cols.Count = 11;
            flx.Cols[0].Width = 40;

            flx[0, 0] = "Strato";
            flx[0, 1] = "Spessore min [m]";
            flx[0, 2] = "Spessore [m]";
            flx[0, 3] = "Spessore max [m]";
            flx[0, 4] = "Blocca spessore";
            flx[0, 5] = "Peso Unità Vol. [kN/m^3]";
            flx[0, 6] = "Poisson";
            flx[0, 7] = "Vs min [m/s]";
            flx[0, 8] = "Vs [m/s]";
            flx[0, 9] = "Vs max [m/s]";
            flx[0, 10] = "Blocca velocità";


            flx.Rows[0].Height = 60;

            CellStyle CStyle = flx.Styles.Add("uno");
            CStyle.TextAlign = TextAlignEnum.CenterCenter;
            CStyle.WordWrap = true;

            flx.Rows[0].Style = CStyle;

            // Numeric style for the min, value and max columns of thickness and Vs and for unit
            // weight and Poisson. It is also the style restored when a lock is cleared.
            CellStyle CStyle2 = flx.Styles.Add("Due");
            CStyle2.DataType = typeof(double);
            flx.Cols[1].Style = CStyle2;
            flx.Cols[2].Style = CStyle2;
            flx.Cols[3].Style = CStyle2;
            flx.Cols[5].Style = CStyle2;
            flx.Cols[6].Style = CStyle2;
            flx.Cols[7].Style = CStyle2;
            flx.Cols[8].Style = CStyle2;
            flx.Cols[9].Style = CStyle2;

            // Checkbox columns: 4 locks thickness and 10 locks Vs. Each lock sits three columns
            // after its min and one after its max, which is why the handlers use col - 3 and col -
            // 1.
            CellStyle CStyle3 = flx.Styles.Add("tre");
            CStyle3.DataType = typeof(Boolean);
            CStyle3.ImageAlign = ImageAlignEnum.CenterCenter;
            flx.Cols[4].Style = CStyle3;
            flx.Cols[10].Style = CStyle3;

            flx.Cols[0].AllowEditing = false;

            flx.Rows[0].AllowEditing = false;
            flx.Rows[0].AllowResizing = true;

            // definisco lo stile di congelamento
            CellStyle CStyle4 = flx.Styles.Add("Congelato");
            // Grey shading put on the min and max cells of a locked parameter.
            CStyle4.BackColor = System.Drawing.Color.Gray;


            Griglia = flx;

            flx.ValidateEdit += flx_ValidateEdit;
            flx.Validated += flx_Validated;
            flx.KeyUp += flx_KeyUp;
            flx.AfterEdit += flx_AfterEdit;

            // Called last because it uses Griglia, so the grid starts in manual mode with the
            // bound and lock columns hidden.
            ConfigurazioneRicercaManuale();
        }

        /// <summary>
        /// Reacts to a single edit. A lock change is sent and restyled at once. An edit to a min or
        /// max cell of a locked parameter is undone by rewriting the bound stored in the model.
        /// Other values are not sent here but on Validated.
        /// </summary>
        private void flx_AfterEdit(object sender, RowColEventArgs e)
        {
            if (Inserimento)
            {
                return;
            }

            // controllo se è stata applicata una modifica ad un parametro "bloccato"
            if (e.Col == 4 || e.Col == 10)
            {
                // Example: ticking column 10 on row 2 sends true for column 10 of row 2, then
                // greys columns 7 and 9 of that row.
                main.CaricaDatoModello(e.Row, e.Col, Griglia.GetCellCheck(e.Row, e.Col) == CheckEnum.Checked);

                if ((Boolean)Griglia[e.Row, e.Col])
                {
                    Griglia.SetCellStyle(e.Row, e.Col - 3, Griglia.Styles["Congelato"]);
                    Griglia.SetCellStyle(e.Row, e.Col - 1, Griglia.Styles["Congelato"]);
                }
                else
                {
                    Griglia.SetCellStyle(e.Row, e.Col - 3, Griglia.Styles["Due"]);
                    Griglia.SetCellStyle(e.Row, e.Col - 1, Griglia.Styles["Due"]);
                }

                return;
            }

            Int32 col = e.Col;
            Int32 row = e.Row;

            // A locked bound shown in grid row 1 is read back from Strati[0], the first layer.
            if ((col == 1 || col == 3) && (Boolean)Griglia[row, 4])     // blocca spessori
            {
                if (col == 1)
                {
                    Griglia[row, col] = main.Buffer.Stratigrafia.Strati[row - 1].getLB(eTipoParametroStrato.Spessore);
                }
                else
                {
                    Griglia[row, col] = main.Buffer.Stratigrafia.Strati[row - 1].getUB(eTipoParametroStrato.Spessore);
                }
                return;
            }

            if ((col == 7 || col == 9) && (Boolean)Griglia[row, 10])     // blocca velocità
            {
                if (col == 7)
                {
                    Griglia[row, col] = main.Buffer.Stratigrafia.Strati[row - 1].getLB(eTipoParametroStrato.Vs);
                }
                else
                {
                    Griglia[row, col] = main.Buffer.Stratigrafia.Strati[row - 1].getUB(eTipoParametroStrato.Vs);
                }
                return;
            }
        }

        private void flx_KeyUp(object sender, KeyEventArgs e)
        {
        }

        /// <summary>
        /// Resends the whole table row by row, then revalidates the HV tab. Every sent cell is cast
        /// to Double or read as a check, so cells in the sent columns are expected to hold values.
        /// </summary>
        private void flx_Validated(object sender, EventArgs e)
        {

            if (Inserimento)
            {
                return;
            }

            for (int row = 1; row < Griglia.Rows.Count; row++)
            {
                for (int col = 1; col < Griglia.Cols.Count; col++)
                {
                    // Manual mode sends only the columns left visible by
                    // ConfigurazioneRicercaManuale.
                    if (Manuale)
                    {
                        switch (col)
                        {
                            case 2:
                            case 5:
                            case 6:
                            case 8:
                                main.CaricaDatoModello(row, col, (Double)Griglia[row, col]);
                                break;
                        }

                    }
                    else
                    {

                        // Automatic mode: lock columns are sent and their min and max cells
                        // restyled, as in AfterEdit, then the loop moves on to the next column.
                        if (col == 4 || col == 10)
                        {
                            main.CaricaDatoModello(row, col, Griglia.GetCellCheck(row, col) == CheckEnum.Checked);

                            if ((Boolean)Griglia[row, col])
                            {
                                Griglia.SetCellStyle(row, col - 3, Griglia.Styles["Congelato"]);
                                Griglia.SetCellStyle(row, col - 1, Griglia.Styles["Congelato"]);
                            }
                            else
                            {
                                Griglia.SetCellStyle(row, col - 3, Griglia.Styles["Due"]);
                                Griglia.SetCellStyle(row, col - 1, Griglia.Styles["Due"]);
                            }
                            continue;
                        }

                        // && binds tighter than ||, so this reads as (thickness bound and
                        // thickness locked) or (Vs bound and Vs locked). Such cells are reset from
                        // the model instead of being sent.
                        if ((col == 1 || col == 3) && (Boolean)Griglia[row, 4] || (col == 7 || col == 9) && (Boolean)Griglia[row, 10])
                        {
                            if (col == 1)
                            {
                                Griglia[row, col] = main.Buffer.Stratigrafia.Strati[row - 1].getLB(eTipoParametroStrato.Spessore);
                            }
                            else if (col == 3)
                            {
                                Griglia[row, col] = main.Buffer.Stratigrafia.Strati[row - 1].getUB(eTipoParametroStrato.Spessore);
                            }
                            else if (col == 7)
                            {
                                Griglia[row, col] = main.Buffer.Stratigrafia.Strati[row - 1].getLB(eTipoParametroStrato.Vs);
                            }
                            else
                            {
                                Griglia[row, col] = main.Buffer.Stratigrafia.Strati[row - 1].getUB(eTipoParametroStrato.Vs);
                            }
                        }
                        else
                        {
                            // Everything else is sent as a Double: columns 2, 5, 6 and 8, plus
                            // bound columns whose lock is clear.
                            main.CaricaDatoModello(row, col, (Double)Griglia[row, col]);
                        }
                    }
                }
            }
            // Runs after the loop in both modes, so the HV tab is revalidated once per validation.
            main.ConvalidaTabHV(true);
        }

        private void flx_ValidateEdit(object sender, ValidateEditEventArgs e)
        {
        }

        public void ImpostaMain(FMain principale)
        {
            this.main = principale;
        }

        public void AggiungiRiga()
        {
            ((C1FlexGrid)Control).Rows.Add();
        }

        /// <summary>
        /// Removes the row holding the cursor. Row 0, the header, is never removed, and nothing
        /// happens when no row is current.
        /// </summary>
        public void RimuoviRiga()
        {
            C1FlexGrid flx = (C1FlexGrid)Control;
            int row = flx.Row;
            if (row > 0 && row < flx.Rows.Count)
            {
                flx.Rows.Remove(row);
            }
        }

        /// <summary>
        /// Toggles rather than sets, so calls must come in pairs, one before filling the grid and
        /// one after.
        /// </summary>
        public void ImpostaInserimento()
        {
            Inserimento = !Inserimento;
        }

        /// <summary>
        /// Inserts the new row at the selected index, so the selected layer and those below it move
        /// down one row.
        /// </summary>
        public void InserisciNuovaRiga()
        {
            Griglia.Rows.Insert(Griglia.RowSel);
        }

        /// <summary>
        /// Hides the min, max and lock columns of both thickness and Vs, leaving columns 0, 2, 5, 6
        /// and 8 visible.
        /// </summary>
        public void ConfigurazioneRicercaManuale()
        {
            Griglia.Cols[1].Visible = false;
            Griglia.Cols[3].Visible = false;
            Griglia.Cols[4].Visible = false;
            Griglia.Cols[7].Visible = false;
            Griglia.Cols[9].Visible = false;
            Griglia.Cols[10].Visible = false;

            Manuale = true;
        }

        public void ConfigurazioneRicercaAutomatica()
        {
            Griglia.Cols[1].Visible = true;
            Griglia.Cols[3].Visible = true;
            Griglia.Cols[4].Visible = true;
            Griglia.Cols[7].Visible = true;
            Griglia.Cols[9].Visible = true;
            Griglia.Cols[10].Visible = true;

            Manuale = false;
        }

        /// <summary>
        /// These counts match the configuration methods: 5 visible columns in manual mode and all
        /// 11 in automatic mode.
        /// </summary>
        public Int32 ColonneVisibili()
        {
            if (Manuale)
            {
                return 5;
            }

            return 11;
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
