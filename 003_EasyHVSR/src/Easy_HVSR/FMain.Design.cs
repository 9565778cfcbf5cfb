/*
 * Sets up the main window and keeps its commands in step with the open project. Inizializza runs
 * from both constructors and does the wiring: it attaches ribbon and menu handlers, links print
 * buttons to charts, creates the shared zoom menu, loads or creates the configuration file and
 * loads the recent-files list. FMain_Load runs after that. It forces a dot decimal separator,
 * starts an empty project and opens a project from the command line or the demo example. It then
 * closes the splash, starts registration and starts the update service. AbilitazioneComandi
 * recomputes which commands are enabled from the open project, its saved state and what the charts
 * hold. Recent files live in two parallel lists, paths and pin flags, and the ribbon items find
 * their entry by the index stored in Tag.
 */
using C1.Win.Chart;
using C1.Win.FlexGrid;
using Easy_HVSR.Update;
using FileStandard;
using Dormeto.Geophysics;
using Microsoft.Win32;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Text.Json;
using System.Windows.Forms;
using TXTextControl;

namespace Easy_HVSR
{
    public partial class FMain
    {
        /// <summary>
        /// Shared body of both constructors, so the order of steps matters. Every wiring step below
        /// touches controls that InitializeComponent creates. The two file-name fields are prefixed
        /// with the configuration directory by string concatenation, so running this a second time
        /// would prefix them twice.
        /// </summary>
        private void Inizializza()
        {
            try
            {
                InitializeComponent();
            }
            catch (Exception fi)
            {
                // The splash is closed before the message box appears. Execution then falls
                // through to the rest of the setup whether or not InitializeComponent succeeded.
                Program.closeSplash();
                MessageBox.Show(fi.Message);
            }
            ApplicaTemaRibbon();
            // Traduzione
            Traduci();

            //GESTIONE AVANZAMENTO
            rgEsecuzione.Enabled = false;
            // The progress group stays visible but disabled here; Application_Idle disables it
            // again after each run.
            rgEsecuzione.Visible = true;

            // Aggiunta oggetti alla QuickAccessToolbar
            RibbonBar.Qat.Items.Add(rbHomeFileSalva);
            RibbonBar.Qat.Items.Add(rbHomeModificaUndo);
            RibbonBar.Qat.Items.Add(rbHomeModificaRedo);

            //Gestione Bottone APPLICAZIONE
            rbMenuNuovo.Click += rbHomeFileNuovo_Click;
            rbMenuApri.Click += rbHomeFileApri_Click;
            rbMenuSalva.Click += rbHomeFileSalva_Click;
            rbMenuSalvaConNome.Click += rbHomeFileSalvaConNome_Click;
            rbMenuEsporta.Click += rbMenuEsporta_Click;
            rbMenuEsci.Click += rbMenuEsci_Click;//Gestione bottone opzioni del programma
            ribbonButtonOpzioni.Click += ribbonButtonOpzioni_Click;
            rbMenuStampante.Click += rbMenuStampante_Click;
            rbMenuPagina.Click += rbMenuPagina_Click;

            // Configurazione iniziale pannello grafici
            PannelloGrafici.Dock = DockStyle.Fill;
            // All line and trace charts share one resize handler, which keeps the plot area
            // matching the control and the legend in the top-right corner. The two map charts get
            // a handler with an empty body.
            ChartNS.SizeChanged += Chart_SizeChanged;
            ChartEO.SizeChanged += Chart_SizeChanged;
            ChartUD.SizeChanged += Chart_SizeChanged;
            ChartHV.SizeChanged += Chart_SizeChanged;
            ChartSpettri.SizeChanged += Chart_SizeChanged;
            ChartProfilo.SizeChanged += Chart_SizeChanged;
            ChartMappaStazionarieta.SizeChanged += ChartMappa_SizeChanged;
            ChartMappaDirezione.SizeChanged += ChartMappa_SizeChanged;

            //indico agli host di flexgrid l'oggetto main
            flexGridControlHostSelezioneManuale1.ImpostaMain(this);
            flexGridControlHostSelezioneSpettrale1.ImpostaMain(this);
            flexGridControlHostModello1.ImpostaMain(this);
            flexGridModelliControlHost1.ImpostaMain(this);

            //imposta le tabelle passando i parametri al proprio inizializzatore
            ConfigurazioneDatiGenerali();
            // The default choices are the first smoothing type and the third sum type. The
            // final-selection box gets an unbounded maximum so that large values are not clamped.
            inputComboBoxTipoLisciamento.SelectedIndex = 0;
            inputComboBoxTipoSomma.SelectedIndex = 2;
            inputNumericBoxSelFinale.Maximum = decimal.MaxValue;

            //inizializzo avanzamento
            cAvanzamento.ImpostaBarra(ribbonProgressBar1);

            // Associazione PostBack ai comandi interni alla schermata
            rbEsportaGraficoTracceNS.Click += rbEsportaGraficoTracceNS_Click;
            rbEsportaGraficoTracceEO.Click += rbEsportaGraficoTracceEO_Click;
            rbEsportaGraficoTracceUD.Click += rbEsportaGraficoTracceUD_Click;

            // The three trace print buttons share one handler; the Tag assigned just below tells
            // it which chart to print.
            ribbonButtonEsportaStampaNS.Click += StampaGraficiChart_Click;
            ribbonButtonEsportaStampaEO.Click += StampaGraficiChart_Click;
            ribbonButtonEsportaStampaUD.Click += StampaGraficiChart_Click;

            //Associo button con la form
            ribbonButtonEsportaStampaNS.Tag = ChartNS;
            ribbonButtonEsportaStampaEO.Tag = ChartEO;
            ribbonButtonEsportaStampaUD.Tag = ChartUD;
            rbEsportaStampaSpettri.Tag = ChartSpettri;
            rbEsportaStampaMappaStaz.Tag = ChartMappaStazionarieta;
            rbEsportaStampaMappaDir.Tag = ChartMappaDirezione;
            rbEsportaStampaHV.Tag = ChartHV;
            rbEsportaStampaProfilo.Tag = ChartProfilo;

            // Inizializzazione variabili per Mod. Manuale
            WB.InfoCoordinate += new Dormeto.WebBrowser.GSControlWebBrowser.InfoCoordinateEventHandler(WB_InfoCoordinate);

            panel1.Hide();

            // A single context menu instance serves all three zoom bars, so the check mark on
            // "Tutte le tracce" is shared by them. menu_Popup runs every time the menu opens.
            ContextMenuStrip menuStrip = new ContextMenuStrip();
            ToolStripMenuItem item = new ToolStripMenuItem("Tutte le tracce");
            item.Checked = ZoomGraficiComune;
            item.Click += new EventHandler(ZoomContextMenu_Click);
            menuStrip.Items.Add(item);
            menuStrip.Opening += new System.ComponentModel.CancelEventHandler(menu_Popup);
            ZoomBarChartNS.ContextMenuStrip = menuStrip;
            ZoomBarChartEO.ContextMenuStrip = menuStrip;
            ZoomBarChartV.ContextMenuStrip = menuStrip;

            //Inizializzo oggetti generici:
            Recenti = new List<string>();
            RecentiPinned = new List<bool>();
            Configurazione = new cConfigurazioneApplicazione();//Devono essere riassegnati in SETRICENTI
            Buffer = null;
            Modifica = false;
            SelezioneGrafico = false;
            StringaDiStampa = null;
            ImmagineDiStampa = null;
            CambioTabViaCodice = false;
            Inserimento = false;
            ZoomGraficiComune = false;
            // The configuration folder sits under the user's local application data, in
            // Contoso\EasyHVSR. For example, Config19.json becomes that folder plus Config19.json.
            string ConfigurationFileDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData);
            ConfigurationFileDirectory += "\\Contoso\\EasyHVSR\\";
            NomeFileConfigurazione = ConfigurationFileDirectory + NomeFileConfigurazione;
            NomeFileRecenti = ConfigurationFileDirectory + NomeFileRecenti;
            //Inizializzo il sistema
            if (!cConfigurazioneApplicazione.LeggiConfigurazione(NomeFileConfigurazione, ref Configurazione))
            {
                // If reading fails, defaults are rebuilt, the folder is created (CreateDirectory
                // does nothing when it already exists) and the defaults are written, so the next
                // start finds a readable file.
                Configurazione = new cConfigurazioneApplicazione();
                Directory.CreateDirectory(ConfigurationFileDirectory);
                cConfigurazioneApplicazione.ScriviConfigurazione(NomeFileConfigurazione, ref Configurazione);
            }
            // The recent list is loaded, checked and written back. This happens only after
            // NomeFileRecenti has received its full path above.
            CaricaFilesRecenti();
            ControllaFilesRecenti();
            SalvaFileRecenti();
        }

        public FMain()
        {
            Inizializza();
        }

        /// <summary>
        /// The arguments are only stored here; FMain_Load reads them once the window is loaded.
        /// </summary>
        public FMain(string[] args)
        {
            _args = args;
            Inizializza();
        }

        #region Definizione Strutture
        //'Struttura Preferenze
        private string NomeFileRecenti = "Recenti.txt";
        private string NomeFileConfigurazione = "Config19.json";

        public string LicenseNumber = "";
        private bool _curveFiduciaVisibili = true;
        private bool _curveEllitticitaVisibili = true;
        private bool _curveModelliVisibili = true;
        private ToolTip? ToolTipStatus = new ToolTip();
        #endregion

        /// <summary>
        /// The recent-files pane is rebuilt each time the application button opens.
        /// AggiungiListaRecenti calls ControllaFilesRecenti again, so the check runs twice per
        /// opening.
        /// </summary>
        private void RibbonBottone_DropDown(object sender, EventArgs e)
        {
            ControllaFilesRecenti();
            AggiungiListaRecenti();
        }
        private void RibbonButtonAggiornamento_Click(object sender, EventArgs e)
        {
            // The returned task is not awaited, so the click returns at once and any failure of
            // the task is not observed in this handler.
            UpdaterFlow.CheckAndOfferAsync();
        }


        private void FMain_Load(object sender, EventArgs e)
        {
            ribbonButtonInviaEmail.Visible=false;
            // Modifica separatore decimale
            System.Globalization.CultureInfo ci = (System.Globalization.CultureInfo)System.Globalization.CultureInfo.CurrentCulture.Clone();
            ci.NumberFormat.NumberDecimalSeparator = ".";
            ci.NumberFormat.NumberGroupSeparator = ",";
            System.Threading.Thread.CurrentThread.CurrentCulture = ci;

            //inizializzo tooltip notifyicon
            notifyIcon1.Text = Application.ProductName; //l'eventuale tooltip del tray icon è il nome dell'app

            // The new empty project is marked as unmodified so that closing straight away asks no
            // save question.
            NuovoProgetto();
            Modifica = false;
            // Both language buttons show "Lingua-" plus the current language code and open the
            // same language handler.
            configRibbonButtonLingua.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(1300, "Lingua") + "-" + Dormeto.Translation.ClassTranslate.Translate().CurrentLanguage;
            StatusButtonLanguage.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(1300, "Lingua") + "-" + Dormeto.Translation.ClassTranslate.Translate().CurrentLanguage;
            configRibbonButtonLingua.Click += this.ribbonButton2_Click_1;
            StatusButtonLanguage.Click += this.ribbonButton2_Click_1;
            WB.SelectedLanguage = Dormeto.Translation.ClassTranslate.Translate().CurrentLanguage;
            RibbonButtonVersioneEControllo2.Enabled = false;

            txtAssemblyDir = Path.GetDirectoryName(Application.ExecutablePath);
            // The last folder is cut from the executable directory, so Comm.NET is looked for next
            // to the program folder, not inside it.
            txtAssemblyDir = Path.GetDirectoryName(txtAssemblyDir);
            // For an executable in Root\bin, this yields Root\Comm.NET\.
            txtAssemblyDir += "\\Comm.NET\\";

            // The open dialog starts in Examples under the parent of the start-up folder. The
            // default demo project further down is looked up in Examples inside the start-up
            // folder itself.
            ofdProgetto.InitialDirectory = Path.GetDirectoryName(Application.StartupPath) + "\\Examples\\";
            //Gestione Barra Navigazione
            ClassBarraNavigazione.Setup(this, Program.HelpFile);
            ribbonTextBox1.TextChanged += ClassBarraNavigazione.textBox_TextChanged;
            ribbonTextBox1.KeyPress += ClassBarraNavigazione.textBox_KeyPress;
            RibbonLabelVersione.Text = "Contoso " + Application.ProductName + " " + Application.ProductVersion;
            ribbonTextBox1.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(5510, "Questa barra può essere utilizzata...");
            cAvanzamento.ImpostaBarra(ribbonProgressBar1);
            cAvanzamento.ImpostaLabel(ribbonLabelEsecuzione);
            // Pending window messages are processed so the ribbon is drawn before the pause and
            // the splash closes.
            Application.DoEvents();

            // previene l'effetto aprente fanstasma allo startup
            System.Threading.Thread.Sleep(200); // lascio abbastanza tempo
            Program.closeSplash(); //devo lanciare la registrazione dopo la chiusura dell'aspetto iniziale della dialog
            Program.startRegistration();

            // The version label and the command states are set once registration has started, so
            // both reflect the licence and the empty project.
            setRibbonButtoVerione();
            AbilitazioneComandi();

            // Reimpostazione dei testi degli oggetti collegati al try pattern
            RibbonButtonAggiornamento.Text = "";

            // Context-menu texts come from the translation table, with an empty fallback when an
            // entry is missing.
            curveDiFiduciaToolStripMenuItem.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(5500, "");
            modelliToolStripMenuItem.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(5501, "");
            ellitticitàToolStripMenuItem.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(5509, "");
            toolStripMenuItem1.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(5502, "");
            toolStripMenuMassimizza2.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(5503, "");
            toolStripMenuItem4.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(5504, "");
            toolStripMenuItem5.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(5506, "");
            esportaHVInCsvToolStripMenuItem.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(5505, "");
            normalizzaEllitticitàToolStripMenuItem.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(5511, "");
            // This replaces the text set from entry 5505 a few lines above, so the item ends up
            // with entry 5512.
            esportaHVInCsvToolStripMenuItem.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(5512, "");
            toolStripMenuItemOpzioniGrafici.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(5502, "");
            leggendaToolStripMenuItem.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(5508, "");
            toolStripMenuItemMassimizza.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(5503, "");
            toolStripMenuItemRipristina.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(5507, "");
            toolStripMenuItemEsporta.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(5504, "");
            toolStripMenuItemStampa.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(5506, "");
            copiaToolStripMenuItem.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(275, "");

            // gestione della linea di comando
            if (_args != null && _args.Length == 1)
            {
                // A single argument counts as a project path unless it is /VERBOSE in any letter
                // case. /VERBOSE alone opens nothing. It also skips the demo branch, because the
                // else only runs when there is not exactly one argument.
                if (_args[0].ToUpper() != "/VERBOSE")
                {
                    xp.Salvato = true; //Sempre True all'apertura, per evitare chiusure dalla console
                    ApriProgetto(_args[0]);
                }
            }
            else
            {
                // With no single argument, a DEMO licence opens the bundled example. It tries the
                // .hvsrx file first and falls back to the .ehv name without checking that this
                // file exists.
                if (ClassRegistrazione.VersionWP() == ClassRegistrazione.EVersion.DEMO)
                {
                    xp.Salvato = true; //Sempre True all'apertura, per evitare il messaggio di salvataggio di progetto 
                    string Default = Application.StartupPath + "\\Examples\\DefaultExample.hvsrx";
                    if (!File.Exists(Default))
                    {
                        Default = Application.StartupPath + "\\Examples\\DefaultExample.ehv";
                    }
                    ApriProgetto(Default);
                }
            }

                //Predisponiamo l'aggiornamento
                RibbonButtonVersioneEControllo2.Enabled = false;
                // The update service gets the version label, both buttons, the language and this
                // form. The check button stays disabled while Start runs and is enabled once it
                // returns.
                Program.Aggiornamenti.Start(RibbonLabelVersione,
                                                   RibbonButtonAggiornamento,
                                                   RibbonButtonVersioneEControllo2,
                                                   Dormeto.Translation.ClassTranslate.Translate().CurrentLanguage,
                                                   this);
                RibbonButtonVersioneEControllo2.Enabled = true;

            Application.DoEvents();
            AggiungiBottoneDormetoAI();
            MostraBarraDormetoAI();
            MostraBarraManutenzione();

            ApplicaDemoOverlay();
            // Removing the handler before adding it keeps exactly one subscription even if this
            // code runs again.
            ribbonTextBox1.KeyPress -= DormetoAI_TxtInfoKeyPress;
            ribbonTextBox1.KeyPress += DormetoAI_TxtInfoKeyPress;
            ApplicaTemaGriglie();
            try
            {
                // The icon file is looked for next to the executable; any failure leaves the
                // current icon in place.
                this.Icon = new Icon(Path.Combine(Application.StartupPath, "EasyHVSR.ico"));
            }
            catch { }
        }

        private void Application_Idle(object sender, EventArgs e)
        {
            // Each call puts the status bar back to the ready text, empties the progress bar,
            // clears the wait cursor and disables the progress group.
            ribbonLabelEsecuzione.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(5168, "Pronto");
            ribbonProgressBar1.Value = 0;
            Application.UseWaitCursor = false;
            rgEsecuzione.Enabled = false;

            // Riattivazione di tutti gli InputPanel eventualmente disattivati per effetto del calcolo.
            if (!c1InputPanel1.Enabled) c1InputPanel1.Enabled = true;
            if (!c1InputPanel2.Enabled) c1InputPanel2.Enabled = true;
            if (!c1InputPanel3.Enabled) c1InputPanel3.Enabled = true;
            if (!c1InputPanel4.Enabled) c1InputPanel4.Enabled = true;
            if (!c1InputPanel5.Enabled) c1InputPanel5.Enabled = true;
        }

        private void setRibbonButtoVerione()
        {
            String sTipo;
            sTipo = "Contoso " + Application.ProductName + " " + Application.ProductVersion;
            // DEMO and TRIAL both append " (TRIAL)" and BASIC appends " (BASIC)". FULL and any
            // other value leave "Contoso", the product name and the version unchanged.
            switch (ClassRegistrazione.VersionWP())
            {
                case ClassRegistrazione.EVersion.DEMO: sTipo += " (TRIAL)"; break;
                case ClassRegistrazione.EVersion.BASIC: sTipo += " (BASIC)"; break;
                case ClassRegistrazione.EVersion.TRIAL: sTipo += " (TRIAL)"; break;
                case ClassRegistrazione.EVersion.FULL: break;
                default: break;
            }
            RibbonLabelVersione.Text = sTipo;
        }

        /// <summary>
        /// The legend is placed 20 pixels from the top and 20 pixels from the right edge. With a
        /// chart 800 wide and a legend 150 wide, its x is 800 - 150 - 20 = 630.
        /// </summary>
        private void Chart_SizeChanged(object sender, EventArgs e)
        {
            ((Chart2D)sender).ChartArea.Size = ((Chart2D)sender).Size;
            ((Chart2D)sender).Legend.Location = new System.Drawing.Point(((Chart2D)sender).Size.Width - ((Chart2D)sender).Legend.Size.Width - 20, 20);
        }

        private void ChartMappa_SizeChanged(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// Several Save and New buttons are first set to true and then overwritten further down.
        /// Their final state is what counts: Save needs an open, unsaved project, and Save As needs
        /// an open project.
        /// </summary>
        public void AbilitazioneComandi()
        {
            Boolean Aperto = EsisteProgettoAperto();
            ribbonButtonOpzioni.Enabled = Aperto;
            rbMenuNuovo.Enabled = true;
            rbMenuSalva.Enabled = true;
            rbMenuSalvaConNome.Enabled = true;

            rbHomeFileNuovo.Enabled = true;
            rbHomeFileSalva.Enabled = true;
            rbHomeFileSalvaConNome.Enabled = true;

            TabEsporta.Enabled = true;
            toolStripMenuItemEsporta.Visible = true;
            toolStripMenuItemStampa.Visible = true;
            toolStripSeparator2.Visible = true;

            inputButtonLeggiTracce.Enabled = true;

            rbHomeFileSalva.Enabled = Aperto && !xp.Salvato;
            rbHomeFileSalvaConNome.Enabled = Aperto;
            rbHomeModificaCut.Enabled = Aperto;
            rbHomeModificaCopy.Enabled = Aperto;
            // Paste also needs text on the clipboard, while Undo and Redo follow the project's
            // history flags.
            rbHomeModificaPaste.Enabled = Aperto && Clipboard.ContainsText();
            rbHomeModificaRedo.Enabled = Aperto && xp.RedoPossible;
            rbHomeModificaUndo.Enabled = Aperto && xp.UndoPossibile;

            TabEsporta.Visible = Aperto;
            // The export buttons are recomputed only while the Export tab is visible, which means
            // only when a project is open. Otherwise they keep their last values.
            if (TabEsporta.Visible)
            {
                //enable disable bottoni ribbon esporta
                rbEsportaNumericoTraccie.Enabled = xp.HV._TracceInput._Registrazioni != null && xp.HV._TracceInput._Registrazioni[0].Traccia != null;
                rbEsportaNumericoSpettri.Enabled = xp.HV._Spettro_NS != null;
                rbEsportaNumericoHV.Enabled = xp.HV._HVA != null;

                // Graphic exports also depend on the selected dock tab and on the chart holding at
                // least one series. For example, the spectra export is off on the traces and H/V
                // tabs even when spectra exist.
                rsbEsportaGraficoTracce.Enabled = (DockTabTracce.IsSelected || DockTabSelezione.IsSelected)
                    && ChartNS.ChartGroups.Group0.ChartData.SeriesList.Count > 0;
                rbEsportaGraficoSpettri.Enabled = (!DockTabTracce.IsSelected && !DockTabHV.IsSelected)
                    && ChartSpettri.ChartGroups.Group0.ChartData.SeriesList.Count > 0;
                rbEsportaGraficoHV.Enabled =
                    (DockTabSpettrale.IsSelected || DockTabHV.IsSelected) && ChartHV.ChartGroups.Group0.ChartData.SeriesList.Count > 0;
                // Map charts are tested for a non-null ChartData and an irregular grid rather than
                // a series count.
                rbEsportaGraficoMappaStaz.Enabled = (DockTabSelezione.IsSelected || DockTabSpettrale.IsSelected) && ChartMappaStazionarieta.ChartGroups.Group0.ChartData != null && ChartMappaStazionarieta.ChartGroups.Group0.ChartData.SetIrGrid != null;
                rbEsportaGraficoMappaDir.Enabled = (DockTabSelezione.IsSelected || DockTabSpettrale.IsSelected) && ChartMappaDirezione.ChartGroups.Group0.ChartData != null && ChartMappaDirezione.ChartGroups.Group0.ChartData.SetIrGrid != null;
                rbEsportaGraficoProfilo.Enabled = DockTabHV.IsSelected && ChartProfilo.ChartGroups.Group0.ChartData != null && ChartProfilo.ChartGroups.Group0.ChartData.SeriesList.Count > 0;

                //QUESTE CONTEMPLANO MAPPA AU E MAPPA Az E PROFILO
                rsbEsportaStampaTraccie.Enabled = (DockTabTracce.IsSelected || DockTabSelezione.IsSelected) && ChartNS.ChartGroups.Group0.ChartData.SeriesList.Count > 0;
                rbEsportaStampaSpettri.Enabled = (!DockTabTracce.IsSelected && !DockTabHV.IsSelected) && ChartSpettri.ChartGroups.Group0.ChartData.SeriesList.Count > 0;
                rbEsportaStampaHV.Enabled = (DockTabSpettrale.IsSelected || DockTabHV.IsSelected) && ChartHV.ChartGroups.Group0.ChartData.SeriesList.Count > 0;
                rbEsportaStampaMappaStaz.Enabled = (DockTabSelezione.IsSelected || DockTabSpettrale.IsSelected) && ChartMappaStazionarieta.ChartGroups.Group0.ChartData != null && ChartMappaStazionarieta.ChartGroups.Group0.ChartData.SetIrGrid != null;
                rbEsportaStampaMappaDir.Enabled = (DockTabSelezione.IsSelected || DockTabSpettrale.IsSelected) && ChartMappaDirezione.ChartGroups.Group0.ChartData != null && ChartMappaDirezione.ChartGroups.Group0.ChartData.SetIrGrid != null;
                rbEsportaStampaProfilo.Enabled = DockTabHV.IsSelected && ChartProfilo.ChartGroups.Group0.ChartData != null && ChartProfilo.ChartGroups.Group0.ChartData.SeriesList.Count > 0;
                // The report can be exported only once a computation buffer exists.
                rbEsportaRelazione.Enabled = Buffer != null;
            }

            rbMenuSalva.Enabled = Aperto && !xp.Salvato;
            rbMenuSalvaConNome.Enabled = Aperto;
            rbMenuEsporta.Enabled = Aperto;

            // Without an open project the whole main split container is disabled, including the
            // charts and the input panels.
            ContenitoreSplitGlobale.Enabled = Aperto;

            // The sampling frequency can be edited only when Buffer holds a first recording with a
            // non-empty trace.
            inputNumericBoxFrequenzaCampionamento.Enabled = Buffer != null && Buffer._TracceInput._Registrazioni != null && Buffer._TracceInput._Registrazioni[0].Traccia != null && Buffer._TracceInput._Registrazioni[0].Traccia.Length > 0;
        }

        // GESTIONE RECENTI
        public void AggiungiListaRecenti()
        {
            // Rebuilds the recent-files pane from scratch after checking the list. It adds a
            // non-selectable header and a separator, then one row per path showing the file name
            // without extension, with the full path as tooltip and a pin toggle.
            ControllaFilesRecenti();

            int i;
            // Old items are cleared and disposed so that opening the menu repeatedly does not pile
            // up rows.
            RibbonBottone.RightPaneItems.ClearAndDisposeItems();
            C1.Win.Ribbon.RibbonListItem t1 = new C1.Win.Ribbon.RibbonListItem(new C1.Win.Ribbon.RibbonLabel(Dormeto.Translation.ClassTranslate.Translate().Lr(5169, "Documenti recenti")));
            t1.AllowSelection = false;
            RibbonBottone.RightPaneItems.Add(t1);
            RibbonBottone.RightPaneItems.Add(new C1.Win.Ribbon.RibbonListItem(new C1.Win.Ribbon.RibbonSeparator()));
            for (i = 0; i < Recenti.Count; i++)
            {
                String t = Path.GetFileNameWithoutExtension(Recenti[i]);
                C1.Win.Ribbon.RibbonListItem bt = new C1.Win.Ribbon.RibbonListItem();
                bt.Items.Add(new C1.Win.Ribbon.RibbonLabel(t));
                bt.ToolTip = Recenti[i];

                C1.Win.Ribbon.RibbonToggleButton r = new C1.Win.Ribbon.RibbonToggleButton();
                // The pin toggle's image and pressed state reflect the saved flag. Its Tag holds
                // the list index, not the row's position, which is shifted by two because of the
                // header and separator.
                if (RecentiPinned[i]) r.SmallImage = Easy_HVSR.Properties.Resources.pinned;
                else r.SmallImage = Easy_HVSR.Properties.Resources.unpinned;
    
                r.Pressed = RecentiPinned[i];
                r.Tag = i;
                bt.Items.Add(r);
                r.Click += pinButton_Click;

                // The row carries the same index in its Tag, so both handlers look up the same
                // entry in Recenti and RecentiPinned.
                bt.Click += bt_Click;
                bt.Tag = i;
                RibbonBottone.RightPaneItems.Add(bt);
            }
        }

        /// <summary>
        /// The toggle has already changed its Pressed state, so this only syncs the image, stores
        /// the flag at the Tag index and saves the list straight away.
        /// </summary>
        private void pinButton_Click(object? sender, EventArgs e)
        {
            C1.Win.Ribbon.RibbonToggleButton r = sender as C1.Win.Ribbon.RibbonToggleButton;
            if (r.Pressed)
            {
                r.SmallImage = Easy_HVSR.Properties.Resources.pinned;
            }
            else
            {
                r.SmallImage = Easy_HVSR.Properties.Resources.unpinned;
            }
            RecentiPinned[(int)r.Tag] = r.Pressed;
            SalvaFileRecenti();
        }

        private void bt_Click(object? sender, EventArgs e)
        {
            // Opens the path at the index stored when the pane was built; this relies on Recenti
            // not being reordered while the pane is open.
            ApriProgetto(Recenti[(int)((C1.Win.Ribbon.RibbonListItem)sender).Tag]);
        }

    }
}
