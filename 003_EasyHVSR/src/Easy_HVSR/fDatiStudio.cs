/*
 * Dialog for viewing and editing the studio's contact details and logo, which live in the
 * configuration held by the main form. The constructor that takes an FMain stores it and calls
 * CaricaDatiNelForm, which asks main for the configuration through DammiConfigurazione and copies
 * each field into its text box. On OK the configuration is fetched again and the text boxes and a
 * copy of the logo are written back, creating the cDatiStudio record if it is missing. The logo is
 * picked with ofdLogo or cleared into inputImage1, and it only reaches the configuration when OK
 * is pressed.
 */
namespace Easy_HVSR
{
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.IO;
    using System.Windows.Forms;
    using C1.Framework;
    using C1.Win.Ribbon;
    using C1.Win.InputPanel;
    using ClassTranslate = Dormeto.Translation.ClassTranslate;

    public class fDatiStudio : C1RibbonForm
    {
        
        /// <summary>
        /// Set only by the constructor that takes an FMain; CaricaDatiNelForm, c1ButtonOK_Click and
        /// the focus fallback all call through it.
        /// </summary>
        private FMain main;
        private IContainer components;
        private System.Windows.Forms.Panel panel1;
        private C1.Win.Input.C1Button c1ButtonOK;
        private C1.Win.Input.C1Button c1ButtonAnulla;
        private C1InputPanel c1InputPanel1;
        private InputLabel inputLabel13;
        private InputTextBox inputTextBoxIntestazione;
        private InputLabel inputLabel12;
        private InputTextBox inputTextBoxVia;
        private InputLabel inputLabel11;
        private InputTextBox inputTextBoxComune;
        private InputLabel inputLabel10;
        private InputTextBox inputTextBoxProvincia;
        private InputLabel inputLabel9;
        private InputTextBox inputTextBoxFisso;
        private InputLabel inputLabel8;
        private InputTextBox inputTextBoxMobile;
        private InputLabel inputLabel7;
        private InputTextBox inputTextBoxFiscale;
        private InputLabel inputLabel6;
        private InputTextBox inputTextBoxCAP;
        private InputLabel inputLabel5;
        private InputTextBox inputTextBoxFAX;
        private InputLabel inputLabel4;
        private InputTextBox inputTextBoxMail;
        private InputLabel inputLabel3;
        private InputTextBox inputTextBoxIva;
        private InputLabel inputLabel1;
        private InputTextBox inputTextBoxWeb;
        private InputLabel inputLabel2;
        private InputButton inputButtonRimuovi;
        private InputButton inputButtonApri;
        private InputImage inputImage1;
        private OpenFileDialog ofdLogo;

        /// <summary>
        /// Builds and translates the form but loads no data and leaves main unset.
        /// </summary>
        public fDatiStudio()
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();
            Dormeto.Translation.ClassTranslate.Translate().translateForm(this);
        }

        public fDatiStudio(FMain Principale)
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();
            // Runs after InitializeComponent because the controls are created there.
            Dormeto.Translation.ClassTranslate.Translate().translateForm(this);

            // main must be assigned before CaricaDatiNelForm, which calls DammiConfigurazione on
            // it.
            this.main = Principale;
            CaricaDatiNelForm();
        }

        private void inputButtonApri_Click(object sender, EventArgs e)
        {
            // A cancelled dialog leaves the current logo unchanged.
            if (this.ofdLogo.ShowDialog() == DialogResult.OK)
            {
                System.IO.Stream file = null;
                try
                {
                    // The file is opened read-only.
                    file = System.IO.File.Open(ofdLogo.FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read);

                    // carico il logo nel mio controllo
                    using (Image letto = Image.FromStream(file))
                        inputImage1.Image = new Bitmap(letto);

                    // Closing here is possible because the shown Bitmap is a copy made from the
                    // decoded image before the using block disposed it; an image from
                    // Image.FromStream otherwise needs its stream kept open.
                    file.Close();

                }
                catch (Exception ex)
                {
                    // Any failure, such as an unreadable file or one that is not an image, is
                    // reported in a message box. inputImage1 keeps its previous image because it
                    // is only assigned after decoding succeeds.
                    FinestraMessaggi.cMessageBox.ShowForm(ex.Message, ClassTranslate.Translate().Lr(5165, "Messaggio di Errore"), MessageBoxButtons.OK);
                    // file is still null when File.Open itself threw.
                    if (file != null)
                        file.Close();
                }

            }
        }

        private void inputButtonRimuovi_Click(object sender, EventArgs e)
        {
            // Clears only the control; the stored logo becomes null only when OK is pressed.
            inputImage1.Image = null;
        }

        /// <summary>
        /// Prende i dati da visualizzare dall'oggetto DatiDelloStudio della dll principale
        /// </summary>
        private void CaricaDatiNelForm()
        {
            // Filled through the ref argument; a null result means there is nothing to show.
            cConfigurazioneApplicazione studio = null;

            // ottengo la configurazione da mostrare sul form
            main.DammiConfigurazione(ref studio);

            // se è null allora non visualizzo niente, se no scrivo i dati
            if ((studio != null) && studio.DatiDelloStudio != null)
            {

                // Each assignment mirrors one in c1ButtonOK_Click. A new field has to be added in
                // both methods.
                inputTextBoxIntestazione.Text = studio.DatiDelloStudio.Intestazione;
                inputTextBoxVia.Text = studio.DatiDelloStudio.Via;
                inputTextBoxComune.Text = studio.DatiDelloStudio.Comune;
                inputTextBoxProvincia.Text = studio.DatiDelloStudio.Provincia;
                inputTextBoxFisso.Text = studio.DatiDelloStudio.Fisso;
                inputTextBoxMobile.Text = studio.DatiDelloStudio.Mobile;
                inputTextBoxFiscale.Text = studio.DatiDelloStudio.Cod_Fiscale;
                inputTextBoxCAP.Text = studio.DatiDelloStudio.CAP;
                inputTextBoxFAX.Text = studio.DatiDelloStudio.FAX;
                inputTextBoxMail.Text = studio.DatiDelloStudio.Mail;
                inputTextBoxIva.Text = studio.DatiDelloStudio.P_IVA;
                inputTextBoxWeb.Text = studio.DatiDelloStudio.Web;
                

                // se c'è un logo lo mostro, se no no
                  if (studio.DatiDelloStudio.Logo != null)
                     inputImage1.Image = studio.DatiDelloStudio.Logo;
                  else
                     inputImage1.Image = null;
                 


            }
            else
               // mando il focus al main form
               main.Focus();
        }

        private void c1ButtonOK_Click(object sender, EventArgs e)
        {
            // The configuration is fetched again rather than kept from load time, so the write
            // goes to whatever DammiConfigurazione returns now.
            cConfigurazioneApplicazione studio = null;

            // ottengo la configurazione di riferimento
            main.DammiConfigurazione(ref studio);

            // Returning without setting DialogResult keeps the dialog open, since the OK button
            // has no DialogResult of its own in the designer.
            if (studio == null)
                return;

            // se non è stato creato viene creato
            if (studio.DatiDelloStudio == null)
                studio.DatiDelloStudio = new cDatiStudio();

            // aggiorno i campi del record nella DLL
            studio.DatiDelloStudio.Intestazione = inputTextBoxIntestazione.Text;
            // Empty text boxes store empty strings, not null.
            studio.DatiDelloStudio.Via = inputTextBoxVia.Text;
            studio.DatiDelloStudio.Comune = inputTextBoxComune.Text;
            studio.DatiDelloStudio.Provincia = inputTextBoxProvincia.Text;
            studio.DatiDelloStudio.Fisso = inputTextBoxFisso.Text;
            studio.DatiDelloStudio.Mobile = inputTextBoxMobile.Text;
            studio.DatiDelloStudio.Cod_Fiscale = inputTextBoxFiscale.Text;
            studio.DatiDelloStudio.CAP = inputTextBoxCAP.Text;
            studio.DatiDelloStudio.FAX = inputTextBoxFAX.Text;
            studio.DatiDelloStudio.Mail = inputTextBoxMail.Text;
            studio.DatiDelloStudio.P_IVA = inputTextBoxIva.Text;
            studio.DatiDelloStudio.Web = inputTextBoxWeb.Text;

            // il logo lo aggiorno e creo una copia in studio
            if (inputImage1.Image != null)
                studio.DatiDelloStudio.Logo = new Bitmap(inputImage1.Image);
            else
                studio.DatiDelloStudio.Logo = null;

            // This is the only place that gives OK as the result. It runs after every field has
            // been written.
            DialogResult = DialogResult.OK;

        }

        private void c1ButtonAnulla_Click(object sender, EventArgs e)
        {
            // The designer also gives this button DialogResult.Cancel and makes it the form's
            // CancelButton, so Esc closes the dialog the same way. Nothing is written back to the
            // configuration.
            DialogResult = DialogResult.Cancel;
        }

        private void fDatiStudio_HelpRequested(object sender, HelpEventArgs hlpevent)
        {
            // F1 opens the program's help file at the "Nuovo" keyword index entry.
            FMain.ShowHelp(this, Program.HelpFile, HelpNavigator.KeywordIndex, "Nuovo"); 
        }

        /// <summary>
        /// Wired to Load in InitializeComponent; it does nothing.
        /// </summary>
        private void fDatiStudio_Load(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // Designer components are released only on an explicit Dispose, not during
            // finalization.
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        #region Codice generato da Progettazione Windows Form

        /// <summary>
        /// Metodo necessario per il supporto della finestra di progettazione. Non modificare
        /// il contenuto del metodo con l'editor di codice.
        /// </summary>
        private void InitializeComponent()
        {
            this.panel1 = new System.Windows.Forms.Panel();
            this.c1ButtonAnulla = new C1.Win.Input.C1Button();
            this.c1ButtonOK = new C1.Win.Input.C1Button();
            this.c1InputPanel1 = new C1InputPanel();
            this.inputLabel13 = new InputLabel();
            this.inputTextBoxIntestazione = new InputTextBox();
            this.inputLabel12 = new InputLabel();
            this.inputTextBoxVia = new InputTextBox();
            this.inputLabel11 = new InputLabel();
            this.inputTextBoxComune = new InputTextBox();
            this.inputLabel10 = new InputLabel();
            this.inputTextBoxProvincia = new InputTextBox();
            this.inputLabel9 = new InputLabel();
            this.inputTextBoxFisso = new InputTextBox();
            this.inputLabel8 = new InputLabel();
            this.inputTextBoxMobile = new InputTextBox();
            this.inputLabel7 = new InputLabel();
            this.inputTextBoxFiscale = new InputTextBox();
            this.inputLabel6 = new InputLabel();
            this.inputTextBoxCAP = new InputTextBox();
            this.inputLabel5 = new InputLabel();
            this.inputTextBoxFAX = new InputTextBox();
            this.inputLabel4 = new InputLabel();
            this.inputTextBoxMail = new InputTextBox();
            this.inputLabel3 = new InputLabel();
            this.inputTextBoxIva = new InputTextBox();
            this.inputLabel1 = new InputLabel();
            this.inputTextBoxWeb = new InputTextBox();
            this.inputLabel2 = new InputLabel();
            this.inputButtonRimuovi = new InputButton();
            this.inputButtonApri = new InputButton();
            this.inputImage1 = new InputImage();
            this.ofdLogo = new System.Windows.Forms.OpenFileDialog();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.c1ButtonAnulla)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.c1ButtonOK)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.c1InputPanel1)).BeginInit();
            this.SuspendLayout();
            // 
            // panel1
            // 
            this.panel1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(241)))), ((int)(((byte)(241)))), ((int)(((byte)(241)))));
            this.panel1.Controls.Add(this.c1ButtonAnulla);
            this.panel1.Controls.Add(this.c1ButtonOK);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.panel1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(68)))), ((int)(((byte)(68)))), ((int)(((byte)(68)))));
            this.panel1.Location = new System.Drawing.Point(0, 506);
            this.panel1.Margin = new System.Windows.Forms.Padding(4);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(599, 57);
            this.panel1.TabIndex = 0;
            // 
            // c1ButtonAnulla
            // 
            this.c1ButtonAnulla.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.c1ButtonAnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.c1ButtonAnulla.Location = new System.Drawing.Point(475, 15);
            this.c1ButtonAnulla.Margin = new System.Windows.Forms.Padding(4);
            this.c1ButtonAnulla.Name = "c1ButtonAnulla";
            this.c1ButtonAnulla.Size = new System.Drawing.Size(100, 28);
            this.c1ButtonAnulla.TabIndex = 1;
            this.c1ButtonAnulla.Tag = "1401";
            this.c1ButtonAnulla.Text = "Annulla";
            this.c1ButtonAnulla.Click += new System.EventHandler(this.c1ButtonAnulla_Click);
            // 
            // c1ButtonOK
            // 
            this.c1ButtonOK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.c1ButtonOK.Location = new System.Drawing.Point(365, 15);
            this.c1ButtonOK.Margin = new System.Windows.Forms.Padding(4);
            this.c1ButtonOK.Name = "c1ButtonOK";
            this.c1ButtonOK.Size = new System.Drawing.Size(100, 28);
            this.c1ButtonOK.TabIndex = 0;
            this.c1ButtonOK.Tag = "1400";
            this.c1ButtonOK.Text = "OK";
            this.c1ButtonOK.Click += new System.EventHandler(this.c1ButtonOK_Click);
            // 
            // c1InputPanel1
            // 
            this.c1InputPanel1.AutoSizeElement = ((C1.Framework.AutoSizeElement)((C1.Framework.AutoSizeElement.Width | C1.Framework.AutoSizeElement.Height)));
            this.c1InputPanel1.DesignScaleFactor = 1.282051F;
            this.c1InputPanel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.c1InputPanel1.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.c1InputPanel1.Items.Add(this.inputLabel13);
            this.c1InputPanel1.Items.Add(this.inputTextBoxIntestazione);
            this.c1InputPanel1.Items.Add(this.inputLabel12);
            this.c1InputPanel1.Items.Add(this.inputTextBoxVia);
            this.c1InputPanel1.Items.Add(this.inputLabel11);
            this.c1InputPanel1.Items.Add(this.inputTextBoxComune);
            this.c1InputPanel1.Items.Add(this.inputLabel10);
            this.c1InputPanel1.Items.Add(this.inputTextBoxProvincia);
            this.c1InputPanel1.Items.Add(this.inputLabel9);
            this.c1InputPanel1.Items.Add(this.inputTextBoxFisso);
            this.c1InputPanel1.Items.Add(this.inputLabel8);
            this.c1InputPanel1.Items.Add(this.inputTextBoxMobile);
            this.c1InputPanel1.Items.Add(this.inputLabel7);
            this.c1InputPanel1.Items.Add(this.inputTextBoxFiscale);
            this.c1InputPanel1.Items.Add(this.inputLabel6);
            this.c1InputPanel1.Items.Add(this.inputTextBoxCAP);
            this.c1InputPanel1.Items.Add(this.inputLabel5);
            this.c1InputPanel1.Items.Add(this.inputTextBoxFAX);
            this.c1InputPanel1.Items.Add(this.inputLabel4);
            this.c1InputPanel1.Items.Add(this.inputTextBoxMail);
            this.c1InputPanel1.Items.Add(this.inputLabel3);
            this.c1InputPanel1.Items.Add(this.inputTextBoxIva);
            this.c1InputPanel1.Items.Add(this.inputLabel1);
            this.c1InputPanel1.Items.Add(this.inputTextBoxWeb);
            this.c1InputPanel1.Items.Add(this.inputLabel2);
            this.c1InputPanel1.Items.Add(this.inputButtonRimuovi);
            this.c1InputPanel1.Items.Add(this.inputButtonApri);
            this.c1InputPanel1.Items.Add(this.inputImage1);
            this.c1InputPanel1.Location = new System.Drawing.Point(0, 0);
            this.c1InputPanel1.Margin = new System.Windows.Forms.Padding(4);
            this.c1InputPanel1.Name = "c1InputPanel1";
            this.c1InputPanel1.Size = new System.Drawing.Size(599, 506);
            this.c1InputPanel1.TabIndex = 1;
            // 
            // inputLabel13
            // 
            this.inputLabel13.Height = 50;
            this.inputLabel13.Name = "inputLabel13";
            this.inputLabel13.Padding = new System.Windows.Forms.Padding(0, 10, 0, 0);
            this.inputLabel13.Text = "2702Dati intestazione:";
            this.inputLabel13.Width = 90;
            // 
            // inputTextBoxIntestazione
            // 
            this.inputTextBoxIntestazione.Break = C1.Win.InputPanel.BreakType.Group;
            this.inputTextBoxIntestazione.Height = 50;
            this.inputTextBoxIntestazione.Multiline = true;
            this.inputTextBoxIntestazione.Name = "inputTextBoxIntestazione";
            this.inputTextBoxIntestazione.Padding = new System.Windows.Forms.Padding(0, 10, 0, 0);
            this.inputTextBoxIntestazione.VerticalAlign = C1.Win.InputPanel.InputContentAlignment.Top;
            this.inputTextBoxIntestazione.Width = 330;
            // 
            // inputLabel12
            // 
            this.inputLabel12.Name = "inputLabel12";
            this.inputLabel12.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            this.inputLabel12.Text = "2703Via:";
            this.inputLabel12.Width = 90;
            // 
            // inputTextBoxVia
            // 
            this.inputTextBoxVia.Break = C1.Win.InputPanel.BreakType.Group;
            this.inputTextBoxVia.Name = "inputTextBoxVia";
            this.inputTextBoxVia.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            this.inputTextBoxVia.Width = 330;
            // 
            // inputLabel11
            // 
            this.inputLabel11.Name = "inputLabel11";
            this.inputLabel11.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            this.inputLabel11.Text = "2704Comune:";
            this.inputLabel11.Width = 90;
            // 
            // inputTextBoxComune
            // 
            this.inputTextBoxComune.Break = C1.Win.InputPanel.BreakType.Group;
            this.inputTextBoxComune.Name = "inputTextBoxComune";
            this.inputTextBoxComune.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            this.inputTextBoxComune.Width = 330;
            // 
            // inputLabel10
            // 
            this.inputLabel10.Name = "inputLabel10";
            this.inputLabel10.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            this.inputLabel10.Text = "2705Provincia:";
            this.inputLabel10.Width = 90;
            // 
            // inputTextBoxProvincia
            // 
            this.inputTextBoxProvincia.Name = "inputTextBoxProvincia";
            this.inputTextBoxProvincia.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            this.inputTextBoxProvincia.Width = 140;
            // 
            // inputLabel9
            // 
            this.inputLabel9.Name = "inputLabel9";
            this.inputLabel9.Text = "2706Telefono fisso:";
            this.inputLabel9.Width = 90;
            // 
            // inputTextBoxFisso
            // 
            this.inputTextBoxFisso.Name = "inputTextBoxFisso";
            this.inputTextBoxFisso.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            this.inputTextBoxFisso.Width = 140;
            // 
            // inputLabel8
            // 
            this.inputLabel8.Name = "inputLabel8";
            this.inputLabel8.Text = "2707Telefono mobile:";
            this.inputLabel8.Width = 90;
            // 
            // inputTextBoxMobile
            // 
            this.inputTextBoxMobile.Name = "inputTextBoxMobile";
            this.inputTextBoxMobile.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            this.inputTextBoxMobile.Width = 140;
            // 
            // inputLabel7
            // 
            this.inputLabel7.Name = "inputLabel7";
            this.inputLabel7.Text = "2708Codice fiscale:";
            this.inputLabel7.Width = 90;
            // 
            // inputTextBoxFiscale
            // 
            this.inputTextBoxFiscale.Break = C1.Win.InputPanel.BreakType.Row;
            this.inputTextBoxFiscale.Name = "inputTextBoxFiscale";
            this.inputTextBoxFiscale.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            this.inputTextBoxFiscale.Width = 140;
            // 
            // inputLabel6
            // 
            this.inputLabel6.Name = "inputLabel6";
            this.inputLabel6.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            this.inputLabel6.Text = "2711CAP:";
            this.inputLabel6.Width = 34;
            // 
            // inputTextBoxCAP
            // 
            this.inputTextBoxCAP.Name = "inputTextBoxCAP";
            this.inputTextBoxCAP.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            this.inputTextBoxCAP.Width = 140;
            // 
            // inputLabel5
            // 
            this.inputLabel5.Name = "inputLabel5";
            this.inputLabel5.Text = "2712FAX:";
            this.inputLabel5.Width = 34;
            // 
            // inputTextBoxFAX
            // 
            this.inputTextBoxFAX.Name = "inputTextBoxFAX";
            this.inputTextBoxFAX.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            this.inputTextBoxFAX.Width = 140;
            // 
            // inputLabel4
            // 
            this.inputLabel4.Name = "inputLabel4";
            this.inputLabel4.Text = "2713e-mail:";
            this.inputLabel4.Width = 34;
            // 
            // inputTextBoxMail
            // 
            this.inputTextBoxMail.Name = "inputTextBoxMail";
            this.inputTextBoxMail.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            this.inputTextBoxMail.Width = 140;
            // 
            // inputLabel3
            // 
            this.inputLabel3.Name = "inputLabel3";
            this.inputLabel3.Text = "2714P. IVA:";
            this.inputLabel3.Width = 34;
            // 
            // inputTextBoxIva
            // 
            this.inputTextBoxIva.Break = C1.Win.InputPanel.BreakType.Group;
            this.inputTextBoxIva.Name = "inputTextBoxIva";
            this.inputTextBoxIva.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            this.inputTextBoxIva.Width = 140;
            // 
            // inputLabel1
            // 
            this.inputLabel1.Name = "inputLabel1";
            this.inputLabel1.Text = "2709Web:";
            this.inputLabel1.Width = 90;
            // 
            // inputTextBoxWeb
            // 
            this.inputTextBoxWeb.Break = C1.Win.InputPanel.BreakType.Group;
            this.inputTextBoxWeb.Name = "inputTextBoxWeb";
            this.inputTextBoxWeb.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            this.inputTextBoxWeb.Width = 330;
            // 
            // inputLabel2
            // 
            this.inputLabel2.Break = C1.Win.InputPanel.BreakType.Column;
            this.inputLabel2.Name = "inputLabel2";
            this.inputLabel2.Padding = new System.Windows.Forms.Padding(0, 20, 0, 90);
            this.inputLabel2.Text = "2710Logo:";
            this.inputLabel2.Width = 83;
            // 
            // inputButtonRimuovi
            // 
            this.inputButtonRimuovi.Break = C1.Win.InputPanel.BreakType.None;
            this.inputButtonRimuovi.Image = global::Easy_HVSR.Properties.Resources.Deletered_32;
            this.inputButtonRimuovi.ImageSize = new System.Drawing.Size(15, 15);
            this.inputButtonRimuovi.Name = "inputButtonRimuovi";
            this.inputButtonRimuovi.Padding = new System.Windows.Forms.Padding(33, 0, 0, 0);
            this.inputButtonRimuovi.Click += new System.EventHandler(this.inputButtonRimuovi_Click);
            // 
            // inputButtonApri
            // 
            this.inputButtonApri.Break = C1.Win.InputPanel.BreakType.Row;
            this.inputButtonApri.Height = 23;
            this.inputButtonApri.Name = "inputButtonApri";
            this.inputButtonApri.Text = "...";
            this.inputButtonApri.Width = 23;
            this.inputButtonApri.Click += new System.EventHandler(this.inputButtonApri_Click);
            // 
            // inputImage1
            // 
            this.inputImage1.Height = 148;
            this.inputImage1.ImageScaling = C1.Win.InputPanel.InputImageScaling.Constrain;
            this.inputImage1.Name = "inputImage1";
            this.inputImage1.Padding = new System.Windows.Forms.Padding(0, 20, 0, 0);
            this.inputImage1.Width = 328;
            // 
            // ofdLogo
            // 
            this.ofdLogo.AddExtension = false;
            this.ofdLogo.FileName = "logo";
            this.ofdLogo.Filter = "BMP|*.bmp|EMF|*.emf|EXIF|*.exif|GIF|*.gif|JPG - JPEG|*.jpg;*.jpeg|PNG|*.png|TIF" +
    " - TIFF|*.tif; *.tiff|WMF|*.wmf";
            this.ofdLogo.Title = "Importa logo";
            // 
            // fDatiStudio
            // 
            this.AcceptButton = this.c1ButtonOK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.c1ButtonAnulla;
            this.ClientSize = new System.Drawing.Size(599, 563);
            this.Controls.Add(this.c1InputPanel1);
            this.Controls.Add(this.panel1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Margin = new System.Windows.Forms.Padding(4);
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "fDatiStudio";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Tag = "2701";
            this.Text = "Dati Studio Tecnico";
            this.TopMost = true;
            this.Load += new System.EventHandler(this.fDatiStudio_Load);
            this.HelpRequested += new System.Windows.Forms.HelpEventHandler(this.fDatiStudio_HelpRequested);
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.c1ButtonAnulla)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.c1ButtonOK)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.c1InputPanel1)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion
    }
}
