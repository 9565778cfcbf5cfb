/*
 * A modal dialog that reads three-channel traces from a delimited text file into three double
 * arrays and hands them to the caller through ref parameters. FinstraDialogo appends the file to
 * the text box and, when the extension is .SAF, presets the row, frequency-line and channel
 * controls. It then shows the form and, once the form closes, returns the vet arrays, a unit
 * string and the frequenza field. Pressing Estrai checks that the channel offsets x, y and z
 * differ, then runs CaricaNellaTabella. That method splits each line from the chosen first row
 * with ParseString and the separator from DammiSeparatore, fills vet and previews it in the grid.
 * The offsets and frequenza are shared fields written by control events, so their values depend on
 * which boxes the user has left since they were last set.
 */
using C1.Win.FlexGrid;
using C1.Win.InputPanel;
using FinestraMessaggi;
using Dormeto.Translation;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using Dormeto.Translation;

namespace Easy_HVSR
{
    public class ImportaDialog : C1.Win.Ribbon.C1RibbonForm
    {

        /// <summary>
        /// The three traces filled by CaricaNellaTabella, where indexes 0, 1 and 2 match the grid's
        /// North-South, East-West and Vertical columns; it stays null until an extraction runs, and
        /// its current value is what the caller receives.
        /// </summary>
        double[][] vet;
        /// <summary>
        /// True while the constructor fills the combo boxes, so the ChangeCommitted handlers skip
        /// rebuilding the unit label.
        /// </summary>
        bool Inizializzazione;
        /// <summary>
        /// Sampling frequency returned to the caller; written by the SAMP_FREQ search in
        /// CaricaNellaTabella and by inputNumericBox7_Validated, whichever ran last.
        /// </summary>
        double frequenza;
        /// <summary>
        /// Zero-based offsets from the first column for the North-South, East-West and Vertical
        /// channels: 0, 1, 2 by default, 1, 2, 0 for .SAF files, otherwise the channel box value
        /// minus one.
        /// </summary>
        int x, y, z;
        FMain main;

        private System.ComponentModel.IContainer components = null;
        private System.Windows.Forms.Panel panelComandi;
        private C1.Win.Input.C1Button c1Button2;
        private C1.Win.Input.C1Button c1Button1;
        private System.Windows.Forms.SplitContainer splitContainer1;
        private C1.Win.InputPanel.C1InputPanel c1InputPanel1;
        private C1.Win.InputPanel.InputGroupHeader inputGroupHeader1;
        private C1.Win.InputPanel.InputGroupHeader inputGroupHeader2;
        private System.Windows.Forms.SplitContainer splitContainer2;
        private System.Windows.Forms.RichTextBox richTextBox1;
        private C1.Win.FlexGrid.C1FlexGrid c1FlexGrid1;
        private C1.Win.InputPanel.InputLabel inputLabel1;
        private C1.Win.InputPanel.InputNumericBox inputNumericBoxPrimaRiga;
        private C1.Win.InputPanel.InputLabel inputLabel2;
        private C1.Win.InputPanel.InputNumericBox inputNumericBox2;
        private C1.Win.InputPanel.InputLabel inputLabel3;
        private C1.Win.InputPanel.InputComboBox inputComboBox1;
        private C1.Win.InputPanel.InputOption inputOption1;
        private C1.Win.InputPanel.InputOption inputOption2;
        private C1.Win.InputPanel.InputOption inputOption3;
        private C1.Win.InputPanel.InputOption inputOption4;
        private C1.Win.InputPanel.InputLabel inputLabel4;
        private C1.Win.InputPanel.InputComboBox inputComboBox2;
        private C1.Win.InputPanel.InputOption inputOption5;
        private C1.Win.InputPanel.InputOption inputOption6;
        private C1.Win.InputPanel.InputOption inputOption7;
        private C1.Win.InputPanel.InputOption inputOption8;
        private C1.Win.InputPanel.InputOption inputOption9;
        private C1.Win.InputPanel.InputOption inputOption10;
        private C1.Win.InputPanel.InputOption inputOption11;
        private C1.Win.InputPanel.InputLabel inputLabel5;
        private C1.Win.InputPanel.InputComboBox inputComboBox3;
        private C1.Win.InputPanel.InputOption inputOption12;
        private C1.Win.InputPanel.InputOption inputOption13;
        private C1.Win.InputPanel.InputOption inputOption14;
        private C1.Win.InputPanel.InputLabel inputLabel6;
        private C1.Win.InputPanel.InputOption inputOption15;
        private System.Windows.Forms.ProgressBar progressBar1;
        private C1.Win.Input.C1Label c1Label1;
        private C1.Win.Input.C1Button c1Button3;
        private C1.Win.InputPanel.InputLabel inputLabel7;
        private C1.Win.InputPanel.InputNumericBox inputNumericBoxFrequenzaCampionamento;
        private C1.Win.InputPanel.InputLabel inputLabel8;
        private C1.Win.InputPanel.InputGroupHeader inputGroupHeader3;
        private C1.Win.InputPanel.InputLabel inputLabel9;
        private C1.Win.InputPanel.InputNumericBox inputNumericBox4;
        private C1.Win.InputPanel.InputLabel inputLabel10;
        private C1.Win.InputPanel.InputNumericBox inputNumericBox5;
        private C1.Win.InputPanel.InputLabel inputLabel11;
        private C1.Win.InputPanel.InputNumericBox inputNumericBox6;
        private C1.Win.InputPanel.InputOption inputOption16;
        private C1.Win.InputPanel.InputNumericBox inputNumericBox7;

        /// <summary>
        /// Translates the form, replaces the separator and time-unit lists with translated entries
        /// and sets up a grid with one header row and four columns. DammiSeparatore compares
        /// against these same translated labels, so both places must use the same text keys.
        /// </summary>
        public  ImportaDialog(FMain Prinpipale)
        {
            InitializeComponent();
            Application.UseWaitCursor = true;
            Application.DoEvents();
            Dormeto.Translation.ClassTranslate.Translate().translateForm(this);
            inputNumericBoxPrimaRiga.OutOfRangeErrorText = Dormeto.Translation.ClassTranslate.Translate().Lr(5027, "'{0}' è fuori dall'intervallo di validità: [{1}, {2}]");
            inputNumericBox2.OutOfRangeErrorText = Dormeto.Translation.ClassTranslate.Translate().Lr(5027, "'{0}' è fuori dall'intervallo di validità: [{1}, {2}]");
            inputNumericBoxFrequenzaCampionamento.OutOfRangeErrorText = Dormeto.Translation.ClassTranslate.Translate().Lr(5027, "'{0}' è fuori dall'intervallo di validità: [{1}, {2}]");
            inputNumericBox4.OutOfRangeErrorText = Dormeto.Translation.ClassTranslate.Translate().Lr(5027, "'{0}' è fuori dall'intervallo di validità: [{1}, {2}]");
            inputNumericBox5.OutOfRangeErrorText = Dormeto.Translation.ClassTranslate.Translate().Lr(5027, "'{0}' è fuori dall'intervallo di validità: [{1}, {2}]");
            inputNumericBox6.OutOfRangeErrorText = Dormeto.Translation.ClassTranslate.Translate().Lr(5027, "'{0}' è fuori dall'intervallo di validità: [{1}, {2}]");
            inputNumericBox7.OutOfRangeErrorText = Dormeto.Translation.ClassTranslate.Translate().Lr(5027, "'{0}' è fuori dall'intervallo di validità: [{1}, {2}]");



            inputComboBox1.Items.Clear();
            inputComboBox1.Items.Add(new InputOption(Dormeto.Translation.ClassTranslate.Translate().Lr(5363, "<Spazio>")));
            inputComboBox1.Items.Add(new InputOption(Dormeto.Translation.ClassTranslate.Translate().Lr(5364, "<Tabulazione>")));
            inputComboBox1.Items.Add(new InputOption(Dormeto.Translation.ClassTranslate.Translate().Lr(5365, "<Fine linea>")));
            inputComboBox1.Items.Add(new InputOption(";"));
            inputComboBox1.Items.Add(new InputOption(","));
            inputComboBox1.SelectedItem = inputComboBox1.Items[0];


            inputComboBox3.Items.Clear();
            inputComboBox3.Items.Add(new InputOption(Dormeto.Translation.ClassTranslate.Translate().Lr(5366, "sec")));
            inputComboBox3.Items.Add(new InputOption(Dormeto.Translation.ClassTranslate.Translate().Lr(5367, "min")));
            inputComboBox3.Items.Add(new InputOption(Dormeto.Translation.ClassTranslate.Translate().Lr(5368, "ore")));
            main = Prinpipale;
            Inizializzazione = true;

            // Runs under the Inizializzazione guard, so selecting the first time unit does not
            // call CambiaUnitàMisura.
            inputComboBox3.SelectedIndex = 0;
            c1FlexGrid1.Rows.Count = 1;
            c1FlexGrid1.Cols.Count = 4;

            c1FlexGrid1.SetData(0, 0, Dormeto.Translation.ClassTranslate.Translate().Lr(5369, "Ordinale"));
            c1FlexGrid1.SetData(0, 1, Dormeto.Translation.ClassTranslate.Translate().Lr(5370, "Traccia Nord-Sud"));
            c1FlexGrid1.SetData(0, 2, Dormeto.Translation.ClassTranslate.Translate().Lr(5371, "Traccia Est-Ovest"));
            c1FlexGrid1.SetData(0, 3, Dormeto.Translation.ClassTranslate.Translate().Lr(5372, "Traccia Verticale"));

            Inizializzazione = false;
            // These offsets match the designer values 1, 2 and 3 of the three channel boxes.
            x = 0;
            y = 1;
            z = 2;
            Application.UseWaitCursor = false;
            Application.DoEvents();
        }


        private void inputComboBox3_ChangeCommitted(object sender, EventArgs e)
        {
            if (Inizializzazione) return;

            CambiaUnitàMisura();
        }



        /// <summary>
        /// Rebuilds the collapsed unit label from the two combo texts; for example "mm" and "sec"
        /// give the translated prefix followed by "mm/sec".
        /// </summary>
        private void CambiaUnitàMisura()
        {
            string S = Dormeto.Translation.ClassTranslate.Translate().Lr(5160, "Unità di misura di origine:   ");

            S += inputComboBox2.Text + "/";
            S += inputComboBox3.Text;
            inputLabel6.Text = S;
        }
        #region FinestraDialogo
        // da inviare con il tipo di misura (g,mm/sec, etc.)
        public DialogResult FinstraDialogo(string FileName, ref double[][] Tracce, ref string Misure, ref double Frequenza)
        {
            // si assume che la prima riga a partire da cui leggere le registrazioni
            // è la numero 1
            // la prima colonna è la numero 1 tenendo comunque conto che le righe potrebbero
            // avere all'inizio alcune colonne di indicazioni varie

            Tracce = null;
            // CARICO IL FILE NELLA RICH TEXT BOX. SE IL FILE NON ESISTE ESCO
            try
            {
                // The text is appended to whatever the box already holds, not put in its place.
                System.IO.StreamReader SR = new System.IO.StreamReader(FileName);
                richTextBox1.Text += SR.ReadToEnd();
                SR.Close();

                int PrimaRiga = (int)inputNumericBoxPrimaRiga.Value;
                int PrimaColonna = (int)inputNumericBox2.Value;
            }
            catch
            {
                // A missing or unreadable file ends here: the form is never shown and Tracce stays
                // null.
                return DialogResult.None;
            }


            // SE IL FILE E' UN SAF (riconosciuto solo dall'estensione)
            // ALLORA IMPOSTO I PARAMETRI DI INPUT CON VALORI TIPICI
            // DEL FORMATO SAF
            if (Path.GetExtension(FileName).ToUpper() == ".SAF")
            {
                int PrimaRiga = 1;
                int Fc = 1;
                double F = 1;
                StreamReader SR = new StreamReader(FileName);
                string S = "";
                // RigaSC is the one-based number of the line just read, matching the numbering of
                // the first-row and frequency-line boxes.
                int RigaSC = 1;
                while (!SR.EndOfStream)
                {
                    S = SR.ReadLine();
                    if (S.Contains("SAMP_FREQ") && S.Contains("="))
                    {
                        string[] A = S.Split('=');
                        Fc = RigaSC;
                        double.TryParse(A[1].Trim(), out F);
                    }
                    else
                    {
                        string[] A = S.Split(new char[] { ' ' }, StringSplitOptions.RemoveEmptyEntries);

                        // The first line made of exactly three numeric space-separated tokens
                        // marks the start of the data, and the scan stops there.
                        if (A.Length == 3 && Microsoft.VisualBasic.Information.IsNumeric(A[0]) && Microsoft.VisualBasic.Information.IsNumeric(A[1]) && Microsoft.VisualBasic.Information.IsNumeric(A[2]))
                        {
                            PrimaRiga = RigaSC;
                            break;
                        }
                    }
                    RigaSC++;
                }
                SR.Close();

                // PrimaRiga and Fc stay at 1 when the matching lines are never found.
                inputNumericBoxPrimaRiga.Value = PrimaRiga;
                inputNumericBoxFrequenzaCampionamento.Value = Fc;
                inputNumericBox7.Value = (decimal)F;
                // Channel boxes 2, 3, 1 are set together with x, y, z = 1, 2, 0 because the
                // Validating handlers update the offsets only when the user leaves a box; for .SAF
                // the vertical channel comes from the first column.
                inputNumericBox4.Value = 2;
                inputNumericBox5.Value = 3;
                inputNumericBox6.Value = 1;
                x = 1;
                y = 2;
                z = 0;
            }

            // Blocks until OK or Cancel; extraction happens meanwhile through Estrai, so vet holds
            // what the last extraction produced, or null.
            DialogResult R= ShowDialog();
            Tracce = vet;
            // The same "length/time" text that CambiaUnitàMisura shows, returned whatever the
            // dialog result.
            Misure = inputComboBox2.Text + "/" + inputComboBox3.Text;
            Frequenza = frequenza;
            return R;
            
        }
        #endregion

        // CARICA LE COLONNE NELLA TABELLA
        private void CaricaNellaTabella()
        {
           
            // The grid drops back to its header row, so a repeated or aborted extraction does not
            // leave old rows.
            Cursor.Current = Cursors.WaitCursor;
            c1FlexGrid1.Rows.Count = 1;

          
            int I, J;

            int PrimaRiga = (int)inputNumericBoxPrimaRiga.Value - 1;
            int PrimaColonna = (int)inputNumericBox2.Value - 1;

            string Separatore = DammiSeparatore();
           
            // An empty separator leaves nothing to split on, so the grid keeps only its header and
            // vet is left as it was.
            if (Separatore == "")
            {
                
                return;
            }
            J = PrimaRiga;

            List<string> Strighe = new List<string>();
            Strighe.AddRange(richTextBox1.Lines);
            Strighe.RemoveRange(0, PrimaRiga);
            // Dati ends with the empty line a final line break leaves; without one, the last line
            // holds a sample too, so the empty line is added.
            if (Strighe.Count == 0 || Strighe[Strighe.Count - 1] != "") Strighe.Add("");
            string[] A;
            string[] Dati = Strighe.ToArray();

            // Row 0 is the header, so rows 1 to Dati.Length-1 hold the samples (the last line of
            // Dati is empty).
            c1FlexGrid1.Rows.Count = Dati.Length;
           
            progressBar1.Maximum = Dati.Length;
            progressBar1.Value = 0;

            // The box is reset to 1 before the search, while the frequenza field keeps its earlier
            // value if no SAMP_FREQ line is found.
            inputNumericBox7.Value = 1;
            // PROVO A CERCARE LA CADENZA DI CAMPIONAMENTO
            bool continua = false;
            I = 0;
            // The SAMP_FREQ line is split with the chosen separator, with spaces put around its
            // '='. With a space separator, "SAMP_FREQ = 100" and "SAMP_FREQ=100" give the tokens
            // SAMP_FREQ, = and 100, so A[2] is the value.
            A = ParseString(this.richTextBox1.Lines[(int)inputNumericBoxFrequenzaCampionamento.Value - 1].Replace("=", " = "), Separatore);
            // Only A[0] is tested, so the frequency is read only when the chosen line, counted
            // over the whole text and not from the first row, starts with SAMP_FREQ; continua ends
            // the loop once it is read.
            while (!continua && I < A.Length)
            {
                if (A[0].ToUpper() == "SAMP_FREQ")
                {
                    frequenza = double.Parse(A[2]);
                    inputNumericBox7.Value = (decimal)(frequenza);
                    continua = true;
                    Application.DoEvents();
                }
                
                I++;
            }
            Application.DoEvents();
            // DIMENSIONI DELL'ARRAY CONTENENTE LE TRACCE
            vet = new double[3][];
            // The length is one less than the number of lines, to match the grid rows. For
            // example, 500 data lines and the final empty one give 500 samples and a grid of 501
            // rows.
            vet[0] = new double[Dati.Length-1];
            vet[1] = new double[Dati.Length-1];
            vet[2] = new double[Dati.Length-1];

            I = 0;
            while (I < vet[0].Length)
            {
                c1FlexGrid1[I+1, 0] = Dormeto.Translation.ClassTranslate.Translate().Lr(5161,"Istante ") + I.ToString();

                A = ParseString(Dati[I], Separatore);

                // A line with too few fields keeps zeros in vet and shows only its label in the
                // grid.
                if (PrimaColonna < A.Length)
                {
                    try
                    {
                        // Each channel is read at its offset from the first column; with
                        // PrimaColonna 0 and x, y, z = 1, 2, 0, the line "0.1 0.2 0.3" gives
                        // North-South 0.2, East-West 0.3 and Vertical 0.1.
                        vet[0][I] = double.Parse(A[PrimaColonna + x]);
                        vet[1][I] = double.Parse(A[PrimaColonna + y]);
                        vet[2][I] = double.Parse(A[PrimaColonna + z]);

                    }
                    catch
                    {
                       
                    }
                    // A value that fails to parse leaves its channel and the channels after it in
                    // that line at zero, yet the row is still shown.
                    c1FlexGrid1[I+1, 1] = vet[0][I];
                    c1FlexGrid1[I+1, 2] = vet[1][I];
                    c1FlexGrid1[I+1, 3] = vet[2][I];
                   

                    progressBar1.Value = I;
                }
                I++;







            }
            // The bar goes back to empty once every line has been read.
            progressBar1.Value = 0;
           
            Cursor.Current = Cursors.Default;
        }


        /// <summary>
        /// Splits a line on sep into fields. Each pass takes the text before the next sep, cuts it
        /// and the separator off, then trims the rest, so runs of spaces or tabs collapse: "12   -3
        /// 7" with " " gives 12, -3 and 7. With ";" or "," an empty field between two separators is
        /// kept as an empty string, as in "1;;2" giving 1, "" and 2. An empty line yields no
        /// fields, and an exception returns the fields gathered so far.
        /// </summary>
        private string[] ParseString(string s, string sep)
        {
            List<string> RET = new List<string>();
            string S = s.Trim();
            int i = 0, j = 0;
            bool fine = false;
            try
            {
                while (S.Length > 0 && S != sep && !fine)
                {
                    j = S.IndexOf(sep);
                    if (j < 0)
                    {
                        j = S.Length;
                        fine = true;
                    }

                    // In each field the current culture's group separator is turned into its decimal
                    // separator, so that double.Parse accepts the file. Under it-IT, "0.015" becomes
                    // "0,015". Done after the split, it leaves a "," separator alone.
                    RET.Add(S.Substring(i, j).Replace(System.Globalization.NumberFormatInfo.CurrentInfo.NumberGroupSeparator, System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator));
                    // i is always 0; Math.Min stops the last field, which has no separator after
                    // it, from removing past the end of the string.
                    S = S.Remove(i, Math.Min(j + sep.Length, S.Length)).Trim();
                }

            }
            catch
            {
            }
            return RET.ToArray();
        }

        // IN BASE AGLI INPUT BUTTON RESTITUISCE IL SEPARATORE DI CAMPI
        private string DammiSeparatore()
        {
            if (inputComboBox1.Text.ToUpper() == Dormeto.Translation.ClassTranslate.Translate().Lr(5363, "<Spazio>").ToUpper())
                return " ";

            if (inputComboBox1.Text.ToUpper() == Dormeto.Translation.ClassTranslate.Translate().Lr(5364, "<Tabulazione>").ToUpper())
                return "\t";

            if (inputComboBox1.Text.ToUpper() == Dormeto.Translation.ClassTranslate.Translate().Lr(5365, "<Fine linea>").ToUpper())
                return "\r";
            return inputComboBox1.Text;
        }

        private void inputComboBox1_ChangeCommitted(object sender, EventArgs e)
        {
        }
        private void inputNumericBox3_ValueChanged(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// Setting DialogResult closes the modal form and lets FinstraDialogo return OK.
        /// </summary>
        private void c1Button1_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.OK;
        }

        /// <summary>
        /// The designer also gives this button DialogResult Cancel and makes it the CancelButton,
        /// so Esc gives the same result.
        /// </summary>
        private void c1Button2_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel;
        }

        private void inputComboBox2_ChangeCommitted(object sender, EventArgs e)
        {
            if (Inizializzazione) return;

            CambiaUnitàMisura();
        }

        /// <summary>
        /// Makes the one-based number of the line holding the caret after a click the first data
        /// row, and shows it in the status label.
        /// </summary>
        private void richTextBox1_MouseClick(object sender, MouseEventArgs e)
        {
            c1Label1.Value = Dormeto.Translation.ClassTranslate.Translate().Lr(5162, "Riga: ") + (((this.richTextBox1.GetLineFromCharIndex(this.richTextBox1.GetFirstCharIndexOfCurrentLine()) + 1).ToString()));
            inputNumericBoxPrimaRiga.Value = this.richTextBox1.GetLineFromCharIndex(this.richTextBox1.GetFirstCharIndexOfCurrentLine()) + 1;
        }

        /// <summary>
        /// The check reads the offset fields, which change only when a channel box is validated;
        /// equal offsets would copy one column into two traces.
        /// </summary>
        private void c1Button3_Click(object sender, EventArgs e)
        {
            Application.UseWaitCursor = true;
            Application.DoEvents();

            if (x == y || x == z || y == z)
            {
                cMessageBox.ShowForm(Dormeto.Translation.ClassTranslate.Translate().Lr(5164, "Gli indici delle colonne dei canali debbono essere diversi tra loro!"), Dormeto.Translation.ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.OK);
                Application.UseWaitCursor = false;
                return;
            }

            CaricaNellaTabella();
            Application.UseWaitCursor = false;
        }

        /// <summary>
        /// Turns the one-based box value into a zero-based offset, so 2 becomes 1; the box allows 1
        /// to 3.
        /// </summary>
        private void inputNumericBox4_Validating(object sender, CancelEventArgs e)
        {
            x = (int)inputNumericBox4.Value - 1;
        }

        private void inputNumericBox5_Validating(object sender, CancelEventArgs e)
        {
            y = (int)inputNumericBox5.Value - 1;
        }

        private void inputNumericBox6_Validating(object sender, CancelEventArgs e)
        {
            z = (int)inputNumericBox6.Value - 1;
        }

        /// <summary>
        /// Opens the help file at the "Importazione" keyword.
        /// </summary>
        private void ImportaDialog_HelpRequested(object sender, HelpEventArgs hlpevent)
        {
            FMain.ShowHelp(this, Program.HelpFile, HelpNavigator.KeywordIndex, "Importazione");
        }

        /// <summary>
        /// A frequency typed here replaces the one read from the file until a later extraction
        /// reads a SAMP_FREQ line again.
        /// </summary>
        private void inputNumericBox7_Validated(object sender, EventArgs e)
        {
            frequenza = (double)inputNumericBox7.Value;
        }

        private void ImportaDialog_Load(object sender, EventArgs e)
        {
            Cursor = Cursors.Default;
        }

        /// <summary>
        /// Disposes the designer's component container only on an explicit Dispose, not from a
        /// finalizer.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds the layout and wires Estrai, OK and Cancel, the channel boxes' Validating
        /// handlers, the frequency box's Validated handler and the text box click. The ranges set
        /// here are 1 to 1000 for the first-row and frequency-line boxes, 1 to 3 for the channel
        /// boxes and 1 to 10000 for the frequency; the unit controls are collapsed.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ImportaDialog));
            this.panelComandi = new System.Windows.Forms.Panel();
            this.c1Button3 = new C1.Win.Input.C1Button();
            this.c1Label1 = new C1.Win.Input.C1Label();
            this.progressBar1 = new System.Windows.Forms.ProgressBar();
            this.c1Button2 = new C1.Win.Input.C1Button();
            this.c1Button1 = new C1.Win.Input.C1Button();
            this.splitContainer1 = new System.Windows.Forms.SplitContainer();
            this.c1InputPanel1 = new C1.Win.InputPanel.C1InputPanel();
            this.inputGroupHeader1 = new C1.Win.InputPanel.InputGroupHeader();
            this.inputLabel1 = new C1.Win.InputPanel.InputLabel();
            this.inputNumericBoxPrimaRiga = new C1.Win.InputPanel.InputNumericBox();
            this.inputLabel2 = new C1.Win.InputPanel.InputLabel();
            this.inputNumericBox2 = new C1.Win.InputPanel.InputNumericBox();
            this.inputLabel7 = new C1.Win.InputPanel.InputLabel();
            this.inputNumericBoxFrequenzaCampionamento = new C1.Win.InputPanel.InputNumericBox();
            this.inputLabel3 = new C1.Win.InputPanel.InputLabel();
            this.inputComboBox1 = new C1.Win.InputPanel.InputComboBox();
            this.inputOption1 = new C1.Win.InputPanel.InputOption();
            this.inputOption2 = new C1.Win.InputPanel.InputOption();
            this.inputOption15 = new C1.Win.InputPanel.InputOption();
            this.inputOption3 = new C1.Win.InputPanel.InputOption();
            this.inputOption4 = new C1.Win.InputPanel.InputOption();
            this.inputGroupHeader2 = new C1.Win.InputPanel.InputGroupHeader();
            this.inputLabel4 = new C1.Win.InputPanel.InputLabel();
            this.inputComboBox2 = new C1.Win.InputPanel.InputComboBox();
            this.inputOption5 = new C1.Win.InputPanel.InputOption();
            this.inputOption6 = new C1.Win.InputPanel.InputOption();
            this.inputOption7 = new C1.Win.InputPanel.InputOption();
            this.inputOption8 = new C1.Win.InputPanel.InputOption();
            this.inputOption9 = new C1.Win.InputPanel.InputOption();
            this.inputOption10 = new C1.Win.InputPanel.InputOption();
            this.inputOption11 = new C1.Win.InputPanel.InputOption();
            this.inputLabel5 = new C1.Win.InputPanel.InputLabel();
            this.inputComboBox3 = new C1.Win.InputPanel.InputComboBox();
            this.inputOption12 = new C1.Win.InputPanel.InputOption();
            this.inputOption13 = new C1.Win.InputPanel.InputOption();
            this.inputOption14 = new C1.Win.InputPanel.InputOption();
            this.inputOption16 = new C1.Win.InputPanel.InputOption();
            this.inputLabel6 = new C1.Win.InputPanel.InputLabel();
            this.inputGroupHeader3 = new C1.Win.InputPanel.InputGroupHeader();
            this.inputLabel9 = new C1.Win.InputPanel.InputLabel();
            this.inputNumericBox4 = new C1.Win.InputPanel.InputNumericBox();
            this.inputLabel10 = new C1.Win.InputPanel.InputLabel();
            this.inputNumericBox5 = new C1.Win.InputPanel.InputNumericBox();
            this.inputLabel11 = new C1.Win.InputPanel.InputLabel();
            this.inputNumericBox6 = new C1.Win.InputPanel.InputNumericBox();
            this.inputLabel8 = new C1.Win.InputPanel.InputLabel();
            this.inputNumericBox7 = new C1.Win.InputPanel.InputNumericBox();
            this.splitContainer2 = new System.Windows.Forms.SplitContainer();
            this.richTextBox1 = new System.Windows.Forms.RichTextBox();
            this.c1FlexGrid1 = new C1.Win.FlexGrid.C1FlexGrid();
            this.panelComandi.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.c1Button3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.c1Label1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.c1Button2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.c1Button1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.splitContainer1)).BeginInit();
            this.splitContainer1.Panel1.SuspendLayout();
            this.splitContainer1.Panel2.SuspendLayout();
            this.splitContainer1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.c1InputPanel1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.splitContainer2)).BeginInit();
            this.splitContainer2.Panel1.SuspendLayout();
            this.splitContainer2.Panel2.SuspendLayout();
            this.splitContainer2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.c1FlexGrid1)).BeginInit();
            this.SuspendLayout();
            // 
            // panelComandi
            // 
            this.panelComandi.BackColor = System.Drawing.Color.FromArgb(241, 241, 241);
            this.panelComandi.Controls.Add(this.c1Button3);
            this.panelComandi.Controls.Add(this.c1Label1);
            this.panelComandi.Controls.Add(this.progressBar1);
            this.panelComandi.Controls.Add(this.c1Button2);
            this.panelComandi.Controls.Add(this.c1Button1);
            this.panelComandi.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panelComandi.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.panelComandi.ForeColor = System.Drawing.Color.FromArgb(68, 68, 68);
            this.panelComandi.Location = new System.Drawing.Point(0, 611);
            this.panelComandi.Margin = new System.Windows.Forms.Padding(4);
            this.panelComandi.Name = "panelComandi";
            this.panelComandi.Size = new System.Drawing.Size(1161, 47);
            this.panelComandi.TabIndex = 0;
            // 
            // c1Button3
            // 
            this.c1Button3.Location = new System.Drawing.Point(607, 10);
            this.c1Button3.Margin = new System.Windows.Forms.Padding(4);
            this.c1Button3.Name = "c1Button3";
            this.c1Button3.Size = new System.Drawing.Size(100, 28);
            this.c1Button3.TabIndex = 1;
            this.c1Button3.Tag = "5361";
            this.c1Button3.Text = "Estrai";
            this.c1Button3.Click += new System.EventHandler(this.c1Button3_Click);
            // 
            // c1Label1
            // 
            this.c1Label1.AutoSize = true;
            this.c1Label1.BackColor = System.Drawing.Color.FromArgb(241, 241, 241);
            this.c1Label1.ForeColor = System.Drawing.Color.Black;
            this.c1Label1.Location = new System.Drawing.Point(379, 15);
            this.c1Label1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.c1Label1.Name = "c1Label1";
            this.c1Label1.Size = new System.Drawing.Size(51, 13);
            this.c1Label1.TabIndex = 3;
            this.c1Label1.Tag = null;
            this.c1Label1.Value = "Riga: ";
            // 
            // progressBar1
            // 
            this.progressBar1.Location = new System.Drawing.Point(16, 15);
            this.progressBar1.Margin = new System.Windows.Forms.Padding(4);
            this.progressBar1.Name = "progressBar1";
            this.progressBar1.Size = new System.Drawing.Size(345, 18);
            this.progressBar1.TabIndex = 2;
            // 
            // c1Button2
            // 
            this.c1Button2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.c1Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.c1Button2.Location = new System.Drawing.Point(978, 10);
            this.c1Button2.Margin = new System.Windows.Forms.Padding(4);
            this.c1Button2.Name = "c1Button2";
            this.c1Button2.Size = new System.Drawing.Size(100, 28);
            this.c1Button2.TabIndex = 1;
            this.c1Button2.Tag = "1401";
            this.c1Button2.Text = "Annulla";
            this.c1Button2.Click += new System.EventHandler(this.c1Button2_Click);
            // 
            // c1Button1
            // 
            this.c1Button1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.c1Button1.Location = new System.Drawing.Point(868, 10);
            this.c1Button1.Margin = new System.Windows.Forms.Padding(4);
            this.c1Button1.Name = "c1Button1";
            this.c1Button1.Size = new System.Drawing.Size(100, 28);
            this.c1Button1.TabIndex = 0;
            this.c1Button1.Tag = "1400";
            this.c1Button1.Text = "OK";
            this.c1Button1.Click += new System.EventHandler(this.c1Button1_Click);
            // 
            // splitContainer1
            // 
            this.splitContainer1.BackColor = System.Drawing.Color.FromArgb(241, 241, 241);
            this.splitContainer1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.splitContainer1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.splitContainer1.ForeColor = System.Drawing.Color.FromArgb(68, 68, 68);
            this.splitContainer1.Location = new System.Drawing.Point(0, 0);
            this.splitContainer1.Margin = new System.Windows.Forms.Padding(4);
            this.splitContainer1.Name = "splitContainer1";
            // 
            // splitContainer1.Panel1
            // 
            this.splitContainer1.Panel1.Controls.Add(this.c1InputPanel1);
            this.splitContainer1.Panel1MinSize = 280;
            // 
            // splitContainer1.Panel2
            // 
            this.splitContainer1.Panel2.Controls.Add(this.splitContainer2);
            this.splitContainer1.Size = new System.Drawing.Size(1161, 611);
            this.splitContainer1.SplitterDistance = 458;
            this.splitContainer1.SplitterWidth = 5;
            this.splitContainer1.TabIndex = 1;
            // 
            // c1InputPanel1
            // 
            this.c1InputPanel1.AutoSizeElement = C1.Framework.AutoSizeElement.Both;
            this.c1InputPanel1.DesignScaleFactor = 1.282051F;
            this.c1InputPanel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.c1InputPanel1.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.c1InputPanel1.Items.Add(this.inputGroupHeader1);
            this.c1InputPanel1.Items.Add(this.inputLabel1);
            this.c1InputPanel1.Items.Add(this.inputNumericBoxPrimaRiga);
            this.c1InputPanel1.Items.Add(this.inputLabel2);
            this.c1InputPanel1.Items.Add(this.inputNumericBox2);
            this.c1InputPanel1.Items.Add(this.inputLabel7);
            this.c1InputPanel1.Items.Add(this.inputNumericBoxFrequenzaCampionamento);
            this.c1InputPanel1.Items.Add(this.inputLabel3);
            this.c1InputPanel1.Items.Add(this.inputComboBox1);
            this.c1InputPanel1.Items.Add(this.inputGroupHeader2);
            this.c1InputPanel1.Items.Add(this.inputLabel4);
            this.c1InputPanel1.Items.Add(this.inputComboBox2);
            this.c1InputPanel1.Items.Add(this.inputLabel5);
            this.c1InputPanel1.Items.Add(this.inputComboBox3);
            this.c1InputPanel1.Items.Add(this.inputLabel6);
            this.c1InputPanel1.Items.Add(this.inputGroupHeader3);
            this.c1InputPanel1.Items.Add(this.inputLabel9);
            this.c1InputPanel1.Items.Add(this.inputNumericBox4);
            this.c1InputPanel1.Items.Add(this.inputLabel10);
            this.c1InputPanel1.Items.Add(this.inputNumericBox5);
            this.c1InputPanel1.Items.Add(this.inputLabel11);
            this.c1InputPanel1.Items.Add(this.inputNumericBox6);
            this.c1InputPanel1.Items.Add(this.inputLabel8);
            this.c1InputPanel1.Items.Add(this.inputNumericBox7);
            this.c1InputPanel1.Location = new System.Drawing.Point(0, 0);
            this.c1InputPanel1.Margin = new System.Windows.Forms.Padding(4);
            this.c1InputPanel1.Name = "c1InputPanel1";
            this.c1InputPanel1.Size = new System.Drawing.Size(458, 611);
            this.c1InputPanel1.TabIndex = 0;
            // 
            // inputGroupHeader1
            // 
            this.inputGroupHeader1.Name = "inputGroupHeader1";
            this.inputGroupHeader1.Text = "5350Lettura Tracce";
            // 
            // inputLabel1
            // 
            this.inputLabel1.Name = "inputLabel1";
            this.inputLabel1.Text = "5351Indice prima riga:";
            this.inputLabel1.Width = 230;
            // 
            // inputNumericBoxPrimaRiga
            // 
            this.inputNumericBoxPrimaRiga.DecimalPlaces = 0;
            this.inputNumericBoxPrimaRiga.Maximum = new decimal(new int[] { 1000, 0, 0, 0 });
            this.inputNumericBoxPrimaRiga.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            this.inputNumericBoxPrimaRiga.Name = "inputNumericBoxPrimaRiga";
            this.inputNumericBoxPrimaRiga.OutOfRangeErrorText = "5027'{0}' è fuori dall'intervallo di validità: [{1}, {2}]";
            this.inputNumericBoxPrimaRiga.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.inputNumericBoxPrimaRiga.Value = new decimal(new int[] { 1, 0, 0, 0 });
            this.inputNumericBoxPrimaRiga.Width = 50;
            // 
            // inputLabel2
            // 
            this.inputLabel2.Name = "inputLabel2";
            this.inputLabel2.Text = "5352Indice prima colonna:";
            this.inputLabel2.Width = 230;
            // 
            // inputNumericBox2
            // 
            this.inputNumericBox2.DecimalPlaces = 0;
            this.inputNumericBox2.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            this.inputNumericBox2.Name = "inputNumericBox2";
            this.inputNumericBox2.OutOfRangeErrorText = "'{0}' è fuori dall'intervallo di validità: [{1}, {2}]";
            this.inputNumericBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.inputNumericBox2.Value = new decimal(new int[] { 1, 0, 0, 0 });
            this.inputNumericBox2.Width = 50;
            // 
            // inputLabel7
            // 
            this.inputLabel7.Name = "inputLabel7";
            this.inputLabel7.Text = "5353Indice riga frequenza di campionamento:";
            this.inputLabel7.Width = 230;
            // 
            // inputNumericBoxFrequenzaCampionamento
            // 
            this.inputNumericBoxFrequenzaCampionamento.Maximum = new decimal(new int[] { 1000, 0, 0, 0 });
            this.inputNumericBoxFrequenzaCampionamento.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            this.inputNumericBoxFrequenzaCampionamento.Name = "inputNumericBoxFrequenzaCampionamento";
            this.inputNumericBoxFrequenzaCampionamento.OutOfRangeErrorText = "'{0}' è fuori dall'intervallo di validità: [{1}, {2}]";
            this.inputNumericBoxFrequenzaCampionamento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.inputNumericBoxFrequenzaCampionamento.Value = new decimal(new int[] { 1, 0, 0, 0 });
            this.inputNumericBoxFrequenzaCampionamento.Width = 50;
            // 
            // inputLabel3
            // 
            this.inputLabel3.Name = "inputLabel3";
            this.inputLabel3.Text = "5354Carattere di separazione:";
            this.inputLabel3.Width = 180;
            // 
            // inputComboBox1
            // 
            this.inputComboBox1.DisplayMember = "<Spazio>";
            this.inputComboBox1.Items.Add(this.inputOption1);
            this.inputComboBox1.Items.Add(this.inputOption2);
            this.inputComboBox1.Items.Add(this.inputOption15);
            this.inputComboBox1.Items.Add(this.inputOption3);
            this.inputComboBox1.Items.Add(this.inputOption4);
            this.inputComboBox1.Name = "inputComboBox1";
            this.inputComboBox1.UpdateListPosition = false;
            this.inputComboBox1.ValueMember = "<Spazio>";
            this.inputComboBox1.ChangeCommitted += new System.EventHandler(this.inputComboBox1_ChangeCommitted);
            // 
            // inputOption1
            // 
            this.inputOption1.Name = "inputOption1";
            this.inputOption1.Text = "<Spazio>";
            // 
            // inputOption2
            // 
            this.inputOption2.Name = "inputOption2";
            this.inputOption2.Text = "<Tabulazione>";
            // 
            // inputOption15
            // 
            this.inputOption15.Name = "inputOption15";
            this.inputOption15.Text = "<Fine linea>";
            // 
            // inputOption3
            // 
            this.inputOption3.Name = "inputOption3";
            this.inputOption3.Text = ";";
            // 
            // inputOption4
            // 
            this.inputOption4.Name = "inputOption4";
            this.inputOption4.Text = ",";
            // 
            // inputGroupHeader2
            // 
            this.inputGroupHeader2.Name = "inputGroupHeader2";
            this.inputGroupHeader2.Text = "1608Unità di misura";
            this.inputGroupHeader2.Visibility = C1.Win.InputPanel.Visibility.Collapsed;
            // 
            // inputLabel4
            // 
            this.inputLabel4.Name = "inputLabel4";
            this.inputLabel4.Text = "5355Unità di misura lunghezza:";
            this.inputLabel4.Visibility = C1.Win.InputPanel.Visibility.Collapsed;
            this.inputLabel4.Width = 230;
            // 
            // inputComboBox2
            // 
            this.inputComboBox2.AutoCompleteMode = C1.Win.InputPanel.InputAutoCompleteMode.None;
            this.inputComboBox2.DropDownStyle = C1.Win.InputPanel.InputComboBoxStyle.DropDownList;
            this.inputComboBox2.Items.Add(this.inputOption5);
            this.inputComboBox2.Items.Add(this.inputOption6);
            this.inputComboBox2.Items.Add(this.inputOption7);
            this.inputComboBox2.Items.Add(this.inputOption8);
            this.inputComboBox2.Items.Add(this.inputOption9);
            this.inputComboBox2.Items.Add(this.inputOption10);
            this.inputComboBox2.Items.Add(this.inputOption11);
            this.inputComboBox2.Name = "inputComboBox2";
            this.inputComboBox2.Text = "mm";
            this.inputComboBox2.UpdateListPosition = false;
            this.inputComboBox2.Visibility = C1.Win.InputPanel.Visibility.Collapsed;
            this.inputComboBox2.Width = 50;
            this.inputComboBox2.ChangeCommitted += new System.EventHandler(this.inputComboBox2_ChangeCommitted);
            // 
            // inputOption5
            // 
            this.inputOption5.Name = "inputOption5";
            this.inputOption5.Text = "mm";
            // 
            // inputOption6
            // 
            this.inputOption6.Name = "inputOption6";
            this.inputOption6.Text = "cm";
            // 
            // inputOption7
            // 
            this.inputOption7.Name = "inputOption7";
            this.inputOption7.Text = "dm";
            // 
            // inputOption8
            // 
            this.inputOption8.Name = "inputOption8";
            this.inputOption8.Text = "m";
            // 
            // inputOption9
            // 
            this.inputOption9.Name = "inputOption9";
            this.inputOption9.Text = "dam";
            // 
            // inputOption10
            // 
            this.inputOption10.Name = "inputOption10";
            this.inputOption10.Text = "hm";
            // 
            // inputOption11
            // 
            this.inputOption11.Name = "inputOption11";
            this.inputOption11.Text = "km";
            // 
            // inputLabel5
            // 
            this.inputLabel5.Name = "inputLabel5";
            this.inputLabel5.Text = "5356Unità di misura tempo:";
            this.inputLabel5.Visibility = C1.Win.InputPanel.Visibility.Collapsed;
            this.inputLabel5.Width = 230;
            // 
            // inputComboBox3
            // 
            this.inputComboBox3.DisplayMember = "sec";
            this.inputComboBox3.DropDownStyle = C1.Win.InputPanel.InputComboBoxStyle.DropDownList;
            this.inputComboBox3.Items.Add(this.inputOption12);
            this.inputComboBox3.Items.Add(this.inputOption13);
            this.inputComboBox3.Items.Add(this.inputOption14);
            this.inputComboBox3.Items.Add(this.inputOption16);
            this.inputComboBox3.Name = "inputComboBox3";
            this.inputComboBox3.UpdateListPosition = false;
            this.inputComboBox3.ValueMember = "sec";
            this.inputComboBox3.Visibility = C1.Win.InputPanel.Visibility.Collapsed;
            this.inputComboBox3.Width = 50;
            this.inputComboBox3.ChangeCommitted += new System.EventHandler(this.inputComboBox3_ChangeCommitted);
            // 
            // inputOption12
            // 
            this.inputOption12.Name = "inputOption12";
            this.inputOption12.Text = "sec";
            // 
            // inputOption13
            // 
            this.inputOption13.Name = "inputOption13";
            this.inputOption13.Text = "min";
            // 
            // inputOption14
            // 
            this.inputOption14.Name = "inputOption14";
            this.inputOption14.Text = "ora";
            // 
            // inputOption16
            // 
            this.inputOption16.Name = "inputOption16";
            // 
            // inputLabel6
            // 
            this.inputLabel6.Break = C1.Win.InputPanel.BreakType.Row;
            this.inputLabel6.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.inputLabel6.Name = "inputLabel6";
            this.inputLabel6.Text = "Unità di misura:   mm/s";
            this.inputLabel6.Visibility = C1.Win.InputPanel.Visibility.Collapsed;
            // 
            // inputGroupHeader3
            // 
            this.inputGroupHeader3.Name = "inputGroupHeader3";
            this.inputGroupHeader3.Text = "5357Riordino canali";
            // 
            // inputLabel9
            // 
            this.inputLabel9.Break = C1.Win.InputPanel.BreakType.Row;
            this.inputLabel9.Name = "inputLabel9";
            this.inputLabel9.Text = "5358Can. Nord-Sud";
            // 
            // inputNumericBox4
            // 
            this.inputNumericBox4.Break = C1.Win.InputPanel.BreakType.Column;
            this.inputNumericBox4.Maximum = new decimal(new int[] { 3, 0, 0, 0 });
            this.inputNumericBox4.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            this.inputNumericBox4.Name = "inputNumericBox4";
            this.inputNumericBox4.OutOfRangeErrorText = "'{0}' è fuori dall'intervallo di validità: [{1}, {2}]";
            this.inputNumericBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.inputNumericBox4.Value = new decimal(new int[] { 1, 0, 0, 0 });
            this.inputNumericBox4.Width = 73;
            this.inputNumericBox4.Validating += new System.ComponentModel.CancelEventHandler(this.inputNumericBox4_Validating);
            // 
            // inputLabel10
            // 
            this.inputLabel10.Break = C1.Win.InputPanel.BreakType.Row;
            this.inputLabel10.Name = "inputLabel10";
            this.inputLabel10.Text = "5359Can. Est-Ovest";
            // 
            // inputNumericBox5
            // 
            this.inputNumericBox5.Break = C1.Win.InputPanel.BreakType.Column;
            this.inputNumericBox5.Maximum = new decimal(new int[] { 3, 0, 0, 0 });
            this.inputNumericBox5.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            this.inputNumericBox5.Name = "inputNumericBox5";
            this.inputNumericBox5.OutOfRangeErrorText = "'{0}' è fuori dall'intervallo di validità: [{1}, {2}]";
            this.inputNumericBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.inputNumericBox5.Value = new decimal(new int[] { 2, 0, 0, 0 });
            this.inputNumericBox5.Width = 73;
            this.inputNumericBox5.Validating += new System.ComponentModel.CancelEventHandler(this.inputNumericBox5_Validating);
            // 
            // inputLabel11
            // 
            this.inputLabel11.Break = C1.Win.InputPanel.BreakType.Row;
            this.inputLabel11.Name = "inputLabel11";
            this.inputLabel11.Text = "5360Can. Verticale";
            // 
            // inputNumericBox6
            // 
            this.inputNumericBox6.Break = C1.Win.InputPanel.BreakType.Group;
            this.inputNumericBox6.Maximum = new decimal(new int[] { 3, 0, 0, 0 });
            this.inputNumericBox6.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            this.inputNumericBox6.Name = "inputNumericBox6";
            this.inputNumericBox6.OutOfRangeErrorText = "'{0}' è fuori dall'intervallo di validità: [{1}, {2}]";
            this.inputNumericBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.inputNumericBox6.Value = new decimal(new int[] { 3, 0, 0, 0 });
            this.inputNumericBox6.Width = 73;
            this.inputNumericBox6.Validating += new System.ComponentModel.CancelEventHandler(this.inputNumericBox6_Validating);
            // 
            // inputLabel8
            // 
            this.inputLabel8.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.inputLabel8.Name = "inputLabel8";
            this.inputLabel8.Padding = new System.Windows.Forms.Padding(0, 50, 0, 0);
            this.inputLabel8.Text = "5022Frequenza di campionamento:";
            this.inputLabel8.Width = 176;
            // 
            // inputNumericBox7
            // 
            this.inputNumericBox7.Maximum = new decimal(new int[] { 10000, 0, 0, 0 });
            this.inputNumericBox7.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            this.inputNumericBox7.Name = "inputNumericBox7";
            this.inputNumericBox7.OutOfRangeErrorText = "'{0}' è fuori dall'intervallo di validità: [{1}, {2}]";
            this.inputNumericBox7.Padding = new System.Windows.Forms.Padding(0, 50, 0, 0);
            this.inputNumericBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.inputNumericBox7.Value = new decimal(new int[] { 1, 0, 0, 0 });
            this.inputNumericBox7.Width = 73;
            this.inputNumericBox7.Validated += new System.EventHandler(this.inputNumericBox7_Validated);
            // 
            // splitContainer2
            // 
            this.splitContainer2.BackColor = System.Drawing.Color.FromArgb(241, 241, 241);
            this.splitContainer2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.splitContainer2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.splitContainer2.ForeColor = System.Drawing.Color.FromArgb(68, 68, 68);
            this.splitContainer2.Location = new System.Drawing.Point(0, 0);
            this.splitContainer2.Margin = new System.Windows.Forms.Padding(4);
            this.splitContainer2.Name = "splitContainer2";
            this.splitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal;
            // 
            // splitContainer2.Panel1
            // 
            this.splitContainer2.Panel1.Controls.Add(this.richTextBox1);
            // 
            // splitContainer2.Panel2
            // 
            this.splitContainer2.Panel2.Controls.Add(this.c1FlexGrid1);
            this.splitContainer2.Size = new System.Drawing.Size(698, 611);
            this.splitContainer2.SplitterDistance = 341;
            this.splitContainer2.SplitterWidth = 5;
            this.splitContainer2.TabIndex = 0;
            // 
            // richTextBox1
            // 
            this.richTextBox1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.richTextBox1.Location = new System.Drawing.Point(0, 0);
            this.richTextBox1.Margin = new System.Windows.Forms.Padding(4);
            this.richTextBox1.Name = "richTextBox1";
            this.richTextBox1.Size = new System.Drawing.Size(698, 341);
            this.richTextBox1.TabIndex = 0;
            this.richTextBox1.Text = "";
            this.richTextBox1.WordWrap = false;
            this.richTextBox1.MouseClick += new System.Windows.Forms.MouseEventHandler(this.richTextBox1_MouseClick);
            // 
            // c1FlexGrid1
            // 
            this.c1FlexGrid1.BackColor = System.Drawing.Color.White;
            this.c1FlexGrid1.ColumnInfo = "3,1,0,0,0,85,Columns:";
            this.c1FlexGrid1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.c1FlexGrid1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.c1FlexGrid1.ForeColor = System.Drawing.Color.FromArgb(68, 68, 68);
            this.c1FlexGrid1.Location = new System.Drawing.Point(0, 0);
            this.c1FlexGrid1.Margin = new System.Windows.Forms.Padding(4);
            this.c1FlexGrid1.Name = "c1FlexGrid1";
            this.c1FlexGrid1.Rows.DefaultSize = 19;
            this.c1FlexGrid1.ShowThemedHeaders = C1.Win.FlexGrid.ShowThemedHeadersEnum.Columns;
            this.c1FlexGrid1.Size = new System.Drawing.Size(698, 265);
            this.c1FlexGrid1.StyleInfo = resources.GetString("c1FlexGrid1.StyleInfo");
            this.c1FlexGrid1.TabIndex = 0;
            // 
            // ImportaDialog
            // 
            this.AcceptButton = this.c1Button1;
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.c1Button2;
            this.ClientSize = new System.Drawing.Size(1161, 658);
            this.Controls.Add(this.splitContainer1);
            this.Controls.Add(this.panelComandi);
            this.Margin = new System.Windows.Forms.Padding(4);
            this.Name = "ImportaDialog";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Tag = "5362";
            this.Text = "Leggi tracce da file di testo...";
            this.Load += new System.EventHandler(this.ImportaDialog_Load);
            this.HelpRequested += new System.Windows.Forms.HelpEventHandler(this.ImportaDialog_HelpRequested);
            this.panelComandi.ResumeLayout(false);
            this.panelComandi.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.c1Button3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.c1Label1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.c1Button2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.c1Button1)).EndInit();
            this.splitContainer1.Panel1.ResumeLayout(false);
            this.splitContainer1.Panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.splitContainer1)).EndInit();
            this.splitContainer1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.c1InputPanel1)).EndInit();
            this.splitContainer2.Panel1.ResumeLayout(false);
            this.splitContainer2.Panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.splitContainer2)).EndInit();
            this.splitContainer2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.c1FlexGrid1)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
