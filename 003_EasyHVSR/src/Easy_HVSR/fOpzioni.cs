/*
 * Edits the application options on a working copy of the main form's configuration and hands that
 * copy back only when OK is pressed. The constructor reads the current configuration from the
 * owning form, clones it, and fills the controls from the original. Each colour setting has a
 * read-only "current" swatch and a clickable "new" swatch. The clickable swatch's Text (from "1"
 * to "12") is the key that both switch methods use to find its label and its configuration
 * property. Change handlers write straight into the clone, and mouse-hover and mouse-move handlers
 * put a translated description into the top label.
 */
using System;
using System.Windows.Forms;
using System.Drawing;

using C1.Win.Input;
using C1.Win.Ribbon;
using Dormeto.Translation;
using Dormeto.Updater;



namespace Easy_HVSR
{
    public partial class fOpzioni : C1RibbonForm
    {
        /// <summary>
        /// Owning main form; it supplies the starting configuration and receives the edited one on
        /// OK.
        /// </summary>
        private FMain main;

        /// <summary>
        /// Working copy that every change handler edits. Cancel simply drops it, so the main form's
        /// configuration is untouched until OK.
        /// </summary>
        private cConfigurazioneApplicazione nuovaconf;


        #region Metodi di Base

        public fOpzioni(FMain principale)
        {
            InitializeComponent();

            //Associo Nomi agli Oggetti Principali
            ClassTranslate myTranslate = ClassTranslate.Translate();
            myTranslate.translateForm(this);

            // These texts are set again after translateForm, each looked up by numeric id with an
            // Italian default string.
            c1ButtonOK.Text = ClassTranslate.Translate().Lr(1400, "Ok");
            c1ButtonAnnulla.Text = ClassTranslate.Translate().Lr(1401, "Annulla");
            inputGroupHeader1.Text = ClassTranslate.Translate().Lr(328, "Generale");
            inputGroupHeader2.Text = ClassTranslate.Translate().Lr(1603, "Grafica");
            inputLabel6.Text = ClassTranslate.Translate().Lr(5498, "Attuale");
            inputLabel7.Text = ClassTranslate.Translate().Lr(5499, "Nuovo");

            main = principale;

            // The configuration is filled through the ref call and then cloned. From here on, only
            // the clone is edited, and the original is used just to fill the controls.
            cConfigurazioneApplicazione recuper = new cConfigurazioneApplicazione();
            main.DammiConfigurazione(ref recuper);
            nuovaconf = recuper.Clona();
            labelDescrizione.Text = "";

            // Set color maps 
            C1.Win.InputPanel.InputOption Coppiadir;
            C1.Win.InputPanel.InputOption Coppiastaz;
            // Both combo boxes get the same ten entries, named after the enum values 1 to 10, in
            // order. So list index i stands for enum value i + 1, and the SelectedIndexChanged
            // handlers rely on that mapping.
            ColorSetEnum ColoreIndice = (ColorSetEnum)1;
            for (int i = 1; i < 11; i++)
            {
                Coppiadir = new C1.Win.InputPanel.InputOption(ColoreIndice.ToString());
                Coppiastaz = new C1.Win.InputPanel.InputOption(ColoreIndice.ToString());
                inputComboBoxDir.Items.Add(Coppiadir);
                inputComboBoxStaz.Items.Add(Coppiastaz);
                ColoreIndice = (ColorSetEnum)(++ColoreIndice);
            }

            // The reverse of that mapping: enum value 1 selects index 0. If the selection-changed
            // event fires here, it writes the same value back into the clone.
            inputComboBoxDir.SelectedIndex = (int)recuper.ColoriMappaDirezionalita - 1;
            inputComboBoxStaz.SelectedIndex = (int)recuper.ColoriMappaStazionarieta - 1;
        


            // Each pair shows the same stored colour twice. The first swatch stays as the current
            // colour, and only the second, whose Text is the switch key, gets the click handler
            // that picks a new colour.
            panelControlHost3.BackColor = recuper.ColoreTracciaNS;
            panelControlHost4.BackColor = recuper.ColoreTracciaNS;
            panelControlHost4.Click += new EventHandler(NuovoColore_Click);

            panelControlHost2.BackColor = recuper.ColoreTracciaEO;
            panelControlHost1.BackColor = recuper.ColoreTracciaEO;
            panelControlHost1.Click += new EventHandler(NuovoColore_Click);

            panelControlHost5.BackColor = recuper.ColoreTracciaUD;
            panelControlHost6.BackColor = recuper.ColoreTracciaUD;
            panelControlHost6.Click += new EventHandler(NuovoColore_Click);

            panelControlHost13.BackColor = recuper.ColoreSelezione;
            panelControlHost14.BackColor = recuper.ColoreSelezione;
            panelControlHost14.Click += new EventHandler(NuovoColore_Click);

            panelControlHost15.BackColor = recuper.ColoreFinestraSelezionata;
            panelControlHost16.BackColor = recuper.ColoreFinestraSelezionata;
            panelControlHost16.Click += new EventHandler(NuovoColore_Click);

            panelControlHost11.BackColor = recuper.ColoreInSelezione;
            panelControlHost12.BackColor = recuper.ColoreInSelezione;
            panelControlHost12.Click += new EventHandler(NuovoColore_Click);

            panelControlHost9.BackColor = recuper.ColoreHV;
            panelControlHost10.BackColor = recuper.ColoreHV;
            panelControlHost10.Click += new EventHandler(NuovoColore_Click);

            panelControlHost17.BackColor = recuper.ColoreIntervalloFiducia;
            panelControlHost18.BackColor = recuper.ColoreIntervalloFiducia;
            panelControlHost18.Click += new EventHandler(NuovoColore_Click);

            panelControlHost7.BackColor = recuper.ColoreEllitticita;
            panelControlHost8.BackColor = recuper.ColoreEllitticita;
            panelControlHost8.Click += new EventHandler(NuovoColore_Click);

            panelControlHost19.BackColor = recuper.ColoreUlterioriModelli;
            panelControlHost20.BackColor = recuper.ColoreUlterioriModelli;
            panelControlHost20.Click += new EventHandler(NuovoColore_Click);

            panelControlHost21.BackColor = recuper.ColoreProfiloVelocita;
            panelControlHost22.BackColor = recuper.ColoreProfiloVelocita;
            panelControlHost22.Click += new EventHandler(NuovoColore_Click);

            panelControlHost23.BackColor = recuper.ColoreStratigrafia;
            panelControlHost24.BackColor = recuper.ColoreStratigrafia;
            panelControlHost24.Click += new EventHandler(NuovoColore_Click);




            // The numeric boxes have a minimum of 1, so a stored zero is shown as 1. This changes
            // only the original, and the clone keeps its own value until the box's Validated
            // handler copies the shown value into it.
            if (recuper.MaxUndoNumber == 0) { recuper.MaxUndoNumber = 1; }
            if (recuper.MaxNumeroFilesRecenti == 0) { recuper.MaxNumeroFilesRecenti = 1; }
            inputNumericBoxRecenti.Value = recuper.MaxNumeroFilesRecenti;
            inputNumericBoxUndo.Value = recuper.MaxUndoNumber;
        }

        #endregion



        #region Metodi eventi

        /// <summary>
        /// Shared click handler for all twelve "new" swatches. The sender's Text decides which
        /// label is highlighted and which property is set.
        /// </summary>
        private void NuovoColore_Click(object sender, EventArgs e)
        {
            PanelControlHost vecchioPanel = (PanelControlHost)sender;
            // The dialog opens on the swatch's present colour, so pressing OK without choosing
            // anything keeps that colour.
            colorDialog1.Color = vecchioPanel.BackColor;

            // The matching label turns red while the dialog is open, showing which setting is
            // being edited.
            EvidenziaEtichetta(vecchioPanel, Color.Red);

            // Only an OK result changes the swatch and the clone. On Cancel both keep their
            // previous colour.
            if (colorDialog1.ShowDialog() == DialogResult.OK)
            {
                vecchioPanel.BackColor = colorDialog1.Color;
                setColore(vecchioPanel, colorDialog1.Color);
            }

            // The label is reset whatever the dialog returned.
            EvidenziaEtichetta(vecchioPanel, Color.Transparent);
        }

        /// <summary>
        /// Maps a swatch key to its description label. For example, "2" selects inputLabel3, the
        /// East-West trace label. These keys must match the Text values set on the swatches in the
        /// designer.
        /// </summary>
        private void EvidenziaEtichetta(PanelControlHost pan, Color colore)
        {
            switch (pan.Text)
            {
                case "1":
                    inputLabel5.ForeColor = colore;
                    break;
                case "2":
                    inputLabel3.ForeColor = colore;
                    break;
                case "3":
                    inputLabel4.ForeColor = colore;
                    break;
                case "4":
                    inputLabel13.ForeColor = colore;
                    break;
                case "5":
                    inputLabel14.ForeColor = colore;
                    break;
                case "6":
                    inputLabel12.ForeColor = colore;
                    break;
                case "7":
                    inputLabel9.ForeColor = colore;
                    break;
                case "8":
                    inputLabel15.ForeColor = colore;
                    break;
                case "9":
                    inputLabel8.ForeColor = colore;
                    break;
                case "10":
                    inputLabel16.ForeColor = colore;
                    break;
                case "11":
                    inputLabel17.ForeColor = colore;
                    break;
                case "12":
                    inputLabel18.ForeColor = colore;
                    break;
                // A key outside "1" to "12" changes nothing.
                default:
                    break;
            }
        }

        /// <summary>
        /// Maps the same keys as EvidenziaEtichetta to configuration properties. For example, "7"
        /// writes ColoreHV. When a colour setting is added, both switches and the designer Text
        /// must be kept in step.
        /// </summary>
        private void setColore(PanelControlHost pan, Color colore)
        {
            switch (pan.Text)
            {
                case "1":
                    nuovaconf.ColoreTracciaNS = colore;
                    break;
                case "2":
                    nuovaconf.ColoreTracciaEO = colore ;
                    break;
                case "3":
                    nuovaconf.ColoreTracciaUD = colore ;
                    break;
                case "4":
                    nuovaconf.ColoreSelezione = colore;
                    break;
                case "5":
                    nuovaconf.ColoreFinestraSelezionata = colore;
                    break;
                case "6":
                    nuovaconf.ColoreInSelezione = colore;
                    break;
                case "7":
                    nuovaconf.ColoreHV = colore;
                    break;
                case "8":
                    nuovaconf.ColoreIntervalloFiducia = colore;
                    break;
                case "9":
                    nuovaconf.ColoreEllitticita = colore;
                    break;
                case "10":
                    nuovaconf.ColoreUlterioriModelli = colore;
                    break;
                case "11":
                    nuovaconf.ColoreProfiloVelocita = colore;
                    break;
                case "12":
                    nuovaconf.ColoreStratigrafia = colore;
                    break;
                default:
                    break;
            }
        }

        /// <summary>
        /// Runs after the box passes validation. The box has no decimal places, so the cast to int
        /// drops nothing. The designer minimum keeps the value at 1 or more.
        /// </summary>
        private void inputNumericBoxRecenti_Validated(object sender, EventArgs e)
        {

            nuovaconf.MaxNumeroFilesRecenti = (int)inputNumericBoxRecenti.Value;
        }

        private void inputNumericBoxUndo_Validated(object sender, EventArgs e)
        {
            nuovaconf.MaxUndoNumber = (int)inputNumericBoxUndo.Value;
        }

        
        /// <summary>
        /// Applies the index-to-enum mapping set up in the constructor: index 0 becomes
        /// ColorSetEnum value 1, and index 9 becomes 10.
        /// </summary>
        private void inputComboBoxStaz_SelectedIndexChanged(object sender, EventArgs e)
        {
            nuovaconf.ColoriMappaStazionarieta = (ColorSetEnum)(inputComboBoxStaz.SelectedIndex + 1);
        }

        private void inputComboBoxDir_SelectedIndexChanged(object sender, EventArgs e)
        {
            nuovaconf.ColoriMappaDirezionalita = (ColorSetEnum)(inputComboBoxDir.SelectedIndex + 1);
        }

        /// <summary>
        /// Closes without calling the main form, so the edited clone is discarded.
        /// </summary>
        private void c1ButtonAnnulla_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Cancel;
            Close();
        }

        /// <summary>
        /// The clone is handed to the main form first. Setting DialogResult then ends the dialog
        /// when it is shown modally, and unlike Annulla this handler does not call Close.
        /// </summary>
        private void c1ButtonOK_Click(object sender, EventArgs e)
        {
            main.ModificaCofigurazione(nuovaconf);
            DialogResult = DialogResult.OK;
        }

        /// <summary>
        /// This and the following hover and mouse-move handlers only replace the description text,
        /// each with a translated string looked up by its own id. This handler is attached to both
        /// swatches of the North-South pair.
        /// </summary>
        private void panelControlHost4_MouseHover(object sender, EventArgs e)
        {
            labelDescrizione.Text = ClassTranslate.Translate().Lr(5334, "Colore che assunto nei relativi grafici dalla traccia in direzione NORD-SUD e dal suo spettro medio");
        }

        private void panelControlHost1_MouseHover(object sender, EventArgs e)
        {
            labelDescrizione.Text = ClassTranslate.Translate().Lr(5335, "Colore che assunto nei relativi grafici dalla traccia in direzione EST-OVEST e dal suo spettro medio");
        }

        private void panelControlHost6_MouseHover(object sender, EventArgs e)
        {
            labelDescrizione.Text = ClassTranslate.Translate().Lr(5336, "Colore che assunto nei relativi grafici dalla traccia in direzione VERTICALE e dal suo spettro medio");
        }

        private void panelControlHost14_MouseHover(object sender, EventArgs e)
        {
            labelDescrizione.Text = ClassTranslate.Translate().Lr(5337, "Colore assunto all'interno dei grafici delle tracce, dalle finestre temporali individuate");
        }

        private void panelControlHost16_MouseHover(object sender, EventArgs e)
        {
            labelDescrizione.Text = ClassTranslate.Translate().Lr(5338, "Colore assunto dalla finestra temporale selezionata all'interno della tabella delle finestre temporali individuate");
        }

        private void panelControlHost12_MouseHover(object sender, EventArgs e)
        {
            labelDescrizione.Text = ClassTranslate.Translate().Lr(5339, "Colore assunto dalla finestra di selezione durante l'operazione di \"selezione sul grafico\"");
        }

        private void panelControlHost10_MouseHover(object sender, EventArgs e)
        {
            labelDescrizione.Text = ClassTranslate.Translate().Lr(5340, "Colore assunto dalla curva del rapporto spettrale H/V all'interno del relativo grafico");
        }

        private void panelControlHost18_MouseHover(object sender, EventArgs e)
        {
            labelDescrizione.Text = ClassTranslate.Translate().Lr(5341, "Colore assunto dalle curve dell'intervallo di fiducia del rapporto spettrale H/V all'interno del relativo grafico");
        }

        private void panelControlHost8_MouseHover(object sender, EventArgs e)
        {
            labelDescrizione.Text = ClassTranslate.Translate().Lr(5342, "Colore assunto dalla/e curve dell'elletticità all'interno del grafico del rapporto spettrale H/V");
        }

        /// <summary>
        /// MouseMove is used here instead of MouseHover, so the text is set again on every movement
        /// over the combo box.
        /// </summary>
        private void inputComboBoxStaz_MouseMove(object sender, MouseEventArgs e)
        {
            labelDescrizione.Text = ClassTranslate.Translate().Lr(5343, "Gradazione dei colori assunta per diagrammare la mappa della STAZIONARIETA'");
        }

        private void inputComboBoxDir_MouseMove(object sender, MouseEventArgs e)
        {
            labelDescrizione.Text = ClassTranslate.Translate().Lr(5344, "Gradazione dei colori assunta per diagrammare la mappa della DIREZIONALITA'");
        }

        private void inputNumericBoxRecenti_MouseMove(object sender, MouseEventArgs e)
        {
            labelDescrizione.Text = ClassTranslate.Translate().Lr(5345, "Numero massimo di files all'interno della lista dei files aperti di recente");
        }

        private void inputNumericBoxUndo_MouseMove(object sender, MouseEventArgs e)
        {
            labelDescrizione.Text = ClassTranslate.Translate().Lr(5346, "Numero massimo di operazioni annullabili");
        }

        /// <summary>
        /// Attached only to the "new" swatch of this pair in the designer, so hovering over the
        /// current swatch leaves the description unchanged. The same holds for the next two
        /// handlers.
        /// </summary>
        private void panelControlHost20_MouseHover(object sender, EventArgs e)
        {
            labelDescrizione.Text = ClassTranslate.Translate().Lr(5347, "Colore con il quale vengono rappresentate le curve dell'ellitticità dei modelli memorizzati ed attivi");
        }

        private void panelControlHost22_MouseHover(object sender, EventArgs e)
        {
            labelDescrizione.Text = ClassTranslate.Translate().Lr(5348, "Colore con il quale viene rappresentato il profilo delle velocità delle onde di taglio");
        }

        private void panelControlHost24_MouseHover(object sender, EventArgs e)
        {
            labelDescrizione.Text = ClassTranslate.Translate().Lr(5349, "Colore con il quale vengono riempiti gli strati nella loro rappresentazione grafica");
        }

        /// <summary>
        /// F1 opens the application help file at the keyword-index entry named in the last
        /// argument.
        /// </summary>
        private void fOpzioni_HelpRequested(object sender, HelpEventArgs hlpevent)
        {
            FMain.ShowHelp(this, Program.HelpFile, HelpNavigator.KeywordIndex, "Bottone principale");
        }

        #endregion

        private void fOpzioni_Load(object sender, EventArgs e)
        {

        }
    }
}
