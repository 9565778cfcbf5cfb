using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using C1.Win.FlexGrid;
using C1.Win.InputPanel;


namespace Easy_HVSR
{
    /// <summary>
    /// Controllo Host della FlexGrid che visualizza i modelli
    /// </summary>
    public class FlexGridModelliControlHost : C1.Win.InputPanel.InputControlHost
    {
        private C1.Win.FlexGrid.C1FlexGrid flx;
        /// <summary>
        /// Form principale contenente questo controllo.
        /// </summary>
        private FMain main;
        /// <summary>
        /// Indica se effettuare il loop di resizing e aggiornamento o meno.
        /// </summary>
        public bool Inserimento;
        private System.ComponentModel.IContainer components;
        /// <summary>
        /// Costruttore
        /// </summary>
        public FlexGridModelliControlHost()
            : base(new C1.Win.FlexGrid.C1FlexGrid())
        {
            InitializeComponent();
            this.Inserimento = false;
            this.Height = 100;
            this.Width = 200;
            this.flx = (C1.Win.FlexGrid.C1FlexGrid)this.Control;
            this.flx.Styles["Normal"].Border.Style = C1.Win.FlexGrid.BorderStyleEnum.None;
            this.flx.BorderStyle = C1.Win.FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D;
            this.flx.Rows.Count = 1;
            this.flx.Cols.Count = 3;
            this.flx.SelectionMode = C1.Win.FlexGrid.SelectionModeEnum.Row;
            this.flx.Styles[CellStyleEnum.Selected].BackColor = System.Drawing.Color.LightSteelBlue;
            this.flx.AllowEditing = true;
            
            this.flx.AllowResizing = AllowResizingEnum.None;
            this.flx.AllowSorting = AllowSortingEnum.None;
            this.flx.Rows.Frozen = 0;
            CellStyle stileNumericoD = this.flx.Styles.Add("RigheFisse");
            stileNumericoD.TextAlign = TextAlignEnum.CenterCenter;
            stileNumericoD.WordWrap = true;
            stileNumericoD.DataType = typeof(string);
            // stile colonna 0:
            CellStyle stileColonna0 = this.flx.Styles.Add("ColCheck");
            stileColonna0.DataType = typeof(bool);
            stileColonna0.ImageAlign = ImageAlignEnum.CenterCenter;
            // stile colonna 1:
            CellStyle stileColonna1 = this.flx.Styles.Add("ColNome");
            stileColonna1.DataType = typeof(string);
            stileColonna1.TextAlign = TextAlignEnum.CenterCenter;
            // stile colonna 2:
            CellStyle stileColonna2 = this.flx.Styles.Add("Misfit");
            stileColonna2.DataType = typeof(string);
            stileColonna2.TextAlign = TextAlignEnum.CenterCenter;
            
            flx.Cols[0].Width = 60; // checkbox
            flx.Cols[1].Width = 75; // Nome Modello
            flx.Cols[2].Width = 50; // Valore di Misfit
            // Attribuzione degli stili:
            flx.ExtendLastCol = true;
            this.flx.Rows.DefaultSize = 20;
            this.flx.Rows[0].Height = 20;
            flx.Cols[0].AllowEditing = true;
            flx.Cols[1].AllowEditing = false;
            flx.Cols[2].AllowEditing = false;

            flx.Cols[0].Style = stileColonna0; // checkbox
            flx.Cols[1].Style = stileColonna1; // Nome Modello
            flx.Cols[2].Style = stileColonna2; // Valore di Misfit
            flx.Rows[0].Style = stileNumericoD;
            // Scrittura del titolo
            

            flx[0, 0] = "Visibile";
            flx[0, 1] = "Nome";
            flx[0, 2] = "MisFit";
            // Evento aggiunto di selezione cella:
            flx.SelChange += new System.EventHandler(flx_SelChange);
            flx.CellChanged += new C1.Win.FlexGrid.RowColEventHandler(flx_CellChanged);

        }
        
        /* FUNZIONI RIFERITE ALLA TABELLA: */
        #region FUNZIONI & EVENTI RIFERITI ALLA TABELLA

        /// <summary>
        /// Evento generato se si verifica una modifica di una checkbox
        /// </summary>
        private void flx_CellChanged(object sender, C1.Win.FlexGrid.RowColEventArgs e)
        {
            if (this.Inserimento == true) { return; };
            if (e.Col == 0)
            {
                cProgetto.getIstance().ModelliAttivi[e.Row - 1] = (bool)flx[e.Row, 0];
                main.AggiornaContenutoControlli(true);
                main.AggiornaGraficoHV();
            }
        }
        /// <summary>
        /// Evento di cambiamento della riga selezionata.
        /// Consente di avere un accesso istantaneo al modello selezionato
        /// </summary>
        private void flx_SelChange(object sender, System.EventArgs e)
        {
            if (this.Inserimento == true) { return; }
            if (flx.RowSel <= 0) { return; }
            this.main.Buffer.Stratigrafia = cProgetto.getIstance().Modelli[flx.RowSel - 1].Clona();
            main.AggiornaContenutoControlli(true);
        }

        /// <summary>
        /// Riempie o svuota la tabella delle stratigrafie:
        /// </summary>
        public void Aggiorna()
        {
            if (this.Inserimento == true) { return; }
            this.Inserimento = true;
            cProgetto progetto = cProgetto.getIstance();
            flx.Rows.Count = progetto.Modelli.Count + 1;
            for (int i = 0; i < progetto.Modelli.Count; i++)
            {
                flx[i + 1, 0] = progetto.ModelliAttivi[i];
                flx[i + 1, 1] = Dormeto.Translation.ClassTranslate.Translate().Lr(5094, "Modello") + " " + (i + 1).ToString();
                flx[i + 1, 2] = progetto.ModelliMisFit[i];
            };
            this.Inserimento = false;
        }
        /// <summary>
        /// Imposta la form principale contenente questo controllo
        /// </summary>
        /// <param name="principale"></param>
        public void ImpostaMain(FMain principale)
        {
            this.main = principale;
        }

        #region Component Designer generated code
        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
        }
        #endregion

        #endregion
    }
}
