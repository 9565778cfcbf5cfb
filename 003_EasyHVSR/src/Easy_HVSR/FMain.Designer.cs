namespace Easy_HVSR
{
    using C1.Framework;
    using C1.Win.InputPanel;
    using C1.Win.Ribbon;
    using Dormeto.Geophysics;
    using System.Windows.Forms;

    partial class FMain
    {
        private C1.Win.Ribbon.RibbonButton rbEsportaStampaTraccie;
        private C1.Win.InputPanel.InputButton inputButtonAggiungiModelloAPlot;
        private C1.Win.InputPanel.InputButton inputButtonAggiungiPlotTracce;
        private C1.Win.Ribbon.RibbonApplicationMenu applicationMenu;
        private SplitContainer splitContainerHorizonal;
        private C1.Win.Ribbon.C1Ribbon c1Ribbon1;
        private C1.Win.Ribbon.RibbonTab ribbonTab1;
        private C1.Win.Ribbon.RibbonTab ribbonTab2;
        private C1.Win.Ribbon.RibbonTab ribbonTab3;
        private C1.Win.Ribbon.RibbonTab ribbonTab4;
        private C1.Win.Ribbon.RibbonTab ribbonTab5;
        private C1.Win.Ribbon.RibbonTab ribbonTab6;
        private C1.Win.Ribbon.RibbonTab ribbonTab7;


       
        private PictureBox pictureBoxLogoDormeto;
        private InputSeparator inputSeparator10;


        private ToolStripMenuItem toolStripMenuItem3;
        private ToolStripStatusLabel toolStripStatusLabel1;

        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FMain));
            RibbonBar = new C1.Win.Ribbon.C1Ribbon();
            RibbonBottone = new C1.Win.Ribbon.RibbonApplicationMenu();
            ribbonButtonOpzioni = new C1.Win.Ribbon.RibbonButton();
            rbMenuNuovo = new C1.Win.Ribbon.RibbonButton();
            rbMenuApri = new C1.Win.Ribbon.RibbonButton();
            rbMenuSalva = new C1.Win.Ribbon.RibbonButton();
            rbMenuSalvaConNome = new C1.Win.Ribbon.RibbonButton();
            ribbonSeparator1 = new C1.Win.Ribbon.RibbonSeparator();
            ribbonButtonApriCartellaPrincipale = new C1.Win.Ribbon.RibbonButton();
            ribbonSeparator8 = new C1.Win.Ribbon.RibbonSeparator();
            rbMenuEsporta = new C1.Win.Ribbon.RibbonButton();
            ribbonSeparator13 = new C1.Win.Ribbon.RibbonSeparator();
            rmMenuStampa = new C1.Win.Ribbon.RibbonMenu();
            rbMenuStampante = new C1.Win.Ribbon.RibbonButton();
            rbMenuPagina = new C1.Win.Ribbon.RibbonButton();
            ribbonSeparator2 = new C1.Win.Ribbon.RibbonSeparator();
            ribbonButtonInviaEmail = new C1.Win.Ribbon.RibbonButton();
            ribbonSeparator17 = new C1.Win.Ribbon.RibbonSeparator();
            rbMenuHelp = new C1.Win.Ribbon.RibbonButton();
            rbMenuEsci = new C1.Win.Ribbon.RibbonButton();
            ribbonBottomToolBar1 = new C1.Win.Ribbon.RibbonBottomToolBar();
            ribbonConfigToolBar1 = new C1.Win.Ribbon.RibbonConfigToolBar();
            configRibbonButtonLingua = new C1.Win.Ribbon.RibbonButton();
            ribbonQat1 = new C1.Win.Ribbon.RibbonQat();
            TabHome = new C1.Win.Ribbon.RibbonTab();
            rgHomeFile = new C1.Win.Ribbon.RibbonGroup();
            rbHomeFileNuovo = new C1.Win.Ribbon.RibbonButton();
            rbHomeFileApri = new C1.Win.Ribbon.RibbonButton();
            rbHomeFileSalva = new C1.Win.Ribbon.RibbonButton();
            rbHomeFileSalvaConNome = new C1.Win.Ribbon.RibbonButton();
            rbHomeImportaDispersione = new C1.Win.Ribbon.RibbonButton();
            rbHomeUsaDispersione = new C1.Win.Ribbon.RibbonToggleButton();
            rbHomeRimuoviDispersione = new C1.Win.Ribbon.RibbonButton();
            rbHomeEsportaModello = new C1.Win.Ribbon.RibbonButton();
            rgHomeModifica = new C1.Win.Ribbon.RibbonGroup();
            rbHomeModificaCut = new C1.Win.Ribbon.RibbonButton();
            rbHomeModificaCopy = new C1.Win.Ribbon.RibbonButton();
            rbHomeModificaPaste = new C1.Win.Ribbon.RibbonButton();
            ribbonSeparator3 = new C1.Win.Ribbon.RibbonSeparator();
            rbHomeModificaUndo = new C1.Win.Ribbon.RibbonButton();
            rbHomeModificaRedo = new C1.Win.Ribbon.RibbonButton();
            rgHomeStudio = new C1.Win.Ribbon.RibbonGroup();
            rbHomeStudioDatiStudio = new C1.Win.Ribbon.RibbonButton();
            rgEsecuzione = new C1.Win.Ribbon.RibbonGroup();
            rbHomeInterrompi = new C1.Win.Ribbon.RibbonButton();
            TabEsporta = new C1.Win.Ribbon.RibbonTab();
            rgEsportaNumerico = new C1.Win.Ribbon.RibbonGroup();
            rbEsportaNumericoTraccie = new C1.Win.Ribbon.RibbonButton();
            rbEsportaNumericoSpettri = new C1.Win.Ribbon.RibbonButton();
            rbEsportaNumericoHV = new C1.Win.Ribbon.RibbonButton();
            rgEsportaGrafico = new C1.Win.Ribbon.RibbonGroup();
            rsbEsportaGraficoTracce = new C1.Win.Ribbon.RibbonSplitButton();
            rbEsportaGraficoTracceNS = new C1.Win.Ribbon.RibbonButton();
            rbEsportaGraficoTracceEO = new C1.Win.Ribbon.RibbonButton();
            rbEsportaGraficoTracceUD = new C1.Win.Ribbon.RibbonButton();
            rbEsportaGraficoSpettri = new C1.Win.Ribbon.RibbonButton();
            rbEsportaGraficoHV = new C1.Win.Ribbon.RibbonButton();
            rbEsportaGraficoMappaStaz = new C1.Win.Ribbon.RibbonButton();
            rbEsportaGraficoMappaDir = new C1.Win.Ribbon.RibbonButton();
            rbEsportaGraficoProfilo = new C1.Win.Ribbon.RibbonButton();
            rgEsportaStampa = new C1.Win.Ribbon.RibbonGroup();
            rsbEsportaStampaTraccie = new C1.Win.Ribbon.RibbonSplitButton();
            ribbonButtonEsportaStampaNS = new C1.Win.Ribbon.RibbonButton();
            ribbonButtonEsportaStampaEO = new C1.Win.Ribbon.RibbonButton();
            ribbonButtonEsportaStampaUD = new C1.Win.Ribbon.RibbonButton();
            rbEsportaStampaSpettri = new C1.Win.Ribbon.RibbonButton();
            rbEsportaStampaHV = new C1.Win.Ribbon.RibbonButton();
            rbEsportaStampaMappaStaz = new C1.Win.Ribbon.RibbonButton();
            rbEsportaStampaMappaDir = new C1.Win.Ribbon.RibbonButton();
            rbEsportaStampaProfilo = new C1.Win.Ribbon.RibbonButton();
            rgEsportaRelazione = new C1.Win.Ribbon.RibbonGroup();
            rbEsportaRelazione = new C1.Win.Ribbon.RibbonButton();
            HelpRibbonTab = new C1.Win.Ribbon.RibbonTab();
            ribbonGroup1 = new C1.Win.Ribbon.RibbonGroup();
            ribbonButton2 = new C1.Win.Ribbon.RibbonButton();
            rgHelpHelp = new C1.Win.Ribbon.RibbonGroup();
            rbHelpLanguage = new C1.Win.Ribbon.RibbonButton();
            ribbonSeparator12 = new C1.Win.Ribbon.RibbonSeparator();
            ribbonGroup3 = new C1.Win.Ribbon.RibbonGroup();
            rbHelpWebContattaci = new C1.Win.Ribbon.RibbonButton();
            ribbonSeparator16 = new C1.Win.Ribbon.RibbonSeparator();
            rbHelpWebAggiornamenti = new C1.Win.Ribbon.RibbonButton();
            ribbonSeparator15 = new C1.Win.Ribbon.RibbonSeparator();
            RibbonButtonVersioneEControllo2 = new C1.Win.Ribbon.RibbonButton();
            ribbonSeparator9 = new C1.Win.Ribbon.RibbonSeparator();
            rbHelpWebFaq = new C1.Win.Ribbon.RibbonButton();
            ribbonSeparator10 = new C1.Win.Ribbon.RibbonSeparator();
            ribbonButton1 = new C1.Win.Ribbon.RibbonButton();
            ribbonSeparator11 = new C1.Win.Ribbon.RibbonSeparator();
            rbHelpWebDormeto = new C1.Win.Ribbon.RibbonButton();
            rgHelpRegistrazione = new C1.Win.Ribbon.RibbonGroup();
            rbHelpHelpHelp = new C1.Win.Ribbon.RibbonButton();
            ribbonSeparator14 = new C1.Win.Ribbon.RibbonSeparator();
            rbHelpHelpInformazione = new C1.Win.Ribbon.RibbonButton();
            ribbonSeparator5 = new C1.Win.Ribbon.RibbonSeparator();
            rbHelpRegistrazione = new C1.Win.Ribbon.RibbonButton();
            ribbonTopToolBar1 = new C1.Win.Ribbon.RibbonTopToolBar();
            RibbonStatusBar = new C1.Win.Ribbon.C1StatusBar();
            ribbonLabelEsecuzione = new C1.Win.Ribbon.RibbonLabel();
            ribbonSeparator4 = new C1.Win.Ribbon.RibbonSeparator();
            ribbonProgressBar1 = new C1.Win.Ribbon.RibbonProgressBar();
            ribbonSeparator6 = new C1.Win.Ribbon.RibbonSeparator();
            ribbonTextBox1 = new C1.Win.Ribbon.RibbonTextBox();
            RibbonLabelVersione = new C1.Win.Ribbon.RibbonButton();
            StatusButtonLanguage = new C1.Win.Ribbon.RibbonButton();
            RibbonButtonAggiornamento = new C1.Win.Ribbon.RibbonButton();
            ContenitoreSplitGlobale = new System.Windows.Forms.SplitContainer();
            DockTabGlobale = new C1.Win.Command.C1DockingTab();
            DockTabGenerale = new C1.Win.Command.C1DockingTabPage();
            c1InputPanel5 = new System.Windows.Forms.TableLayoutPanel();
            inputGroupHeader1 = new System.Windows.Forms.Label();
            inputLabel2 = new System.Windows.Forms.Label();
            InputTextBoxNomeProgetto = new System.Windows.Forms.TextBox();
            inputLabel46 = new System.Windows.Forms.Label();
            inputTextBoxCommittente = new System.Windows.Forms.TextBox();
            inputLabel34 = new System.Windows.Forms.Label();
            inputTextBoxCantiere = new System.Windows.Forms.TextBox();
            inputLabel1 = new System.Windows.Forms.Label();
            inputTextBoxLocalita = new System.Windows.Forms.TextBox();
            inputLabel28 = new System.Windows.Forms.Label();
            inputTextBoxOperatore = new System.Windows.Forms.TextBox();
            inputLabel26 = new System.Windows.Forms.Label();
            inputTextBoxResponsabile = new System.Windows.Forms.TextBox();
            inputLabel24 = new System.Windows.Forms.Label();
            inputDatePickerData = new System.Windows.Forms.DateTimePicker();
            inputLabel32 = new System.Windows.Forms.Label();
            inputTextBoxZona = new System.Windows.Forms.TextBox();
            inputButtonCercaLocalizzazione = new System.Windows.Forms.Button();
            inputLabel16 = new System.Windows.Forms.Label();
            inputTextBoxLatitudine = new System.Windows.Forms.TextBox();
            inputLabel18 = new System.Windows.Forms.Label();
            inputTextBoxLongitudine = new System.Windows.Forms.TextBox();
            inputButtonCercaCoordinate = new System.Windows.Forms.Button();
            inputLabel22 = new System.Windows.Forms.Label();
            inputTextBoxAltitudine = new System.Windows.Forms.TextBox();
            DockTabTracce = new C1.Win.Command.C1DockingTabPage();
            c1InputPanel1 = new C1.Win.InputPanel.C1InputPanel();
            inputGroupHeader2 = new C1.Win.InputPanel.InputGroupHeader();
            inputButtonLeggiTracce = new C1.Win.InputPanel.InputButton();
            inputSeparator2 = new C1.Win.InputPanel.InputSeparator();
            inputLabel3 = new C1.Win.InputPanel.InputLabel();
            inputNumericBoxFrequenzaCampionamento = new C1.Win.InputPanel.InputNumericBox();
            inputSeparator1 = new C1.Win.InputPanel.InputSeparator();
            flexGridControlHostDatiGenerali1 = new FlexGridControlHostDatiGenerali();
            inputGroupHeader16 = new C1.Win.InputPanel.InputGroupHeader();
            inputSeparator8 = new C1.Win.InputPanel.InputSeparator();
            inputButtonTracceAccetta = new C1.Win.InputPanel.InputButton();
            DockTabSelezione = new C1.Win.Command.C1DockingTabPage();
            c1InputPanel2 = new C1.Win.InputPanel.C1InputPanel();
            inputGroupHeader3 = new C1.Win.InputPanel.InputGroupHeader();
            inputLabel5 = new C1.Win.InputPanel.InputLabel();
            inputNumericBoxLONG = new C1.Win.InputPanel.InputNumericBox();
            inputLabel4 = new C1.Win.InputPanel.InputLabel();
            inputNumericBoxOverlap = new C1.Win.InputPanel.InputNumericBox();
            inputCheckBoxPadding = new C1.Win.InputPanel.InputCheckBox();
            inputGroupHeader4 = new C1.Win.InputPanel.InputGroupHeader();
            inputLabel7 = new C1.Win.InputPanel.InputLabel();
            inputNumericBoxSelIniziale = new C1.Win.InputPanel.InputNumericBox();
            inputLabel6 = new C1.Win.InputPanel.InputLabel();
            inputNumericBoxSelFinale = new C1.Win.InputPanel.InputNumericBox();
            inputButtonTempoMassimo = new C1.Win.InputPanel.InputButton();
            inputSeparator3 = new C1.Win.InputPanel.InputSeparator();
            inputButtonSelezioneAutomatica = new C1.Win.InputPanel.InputButton();
            inputGroupHeader5 = new C1.Win.InputPanel.InputGroupHeader();
            inputButtonDalGrafico = new C1.Win.InputPanel.InputButton();
            inputButtonAggiungi = new C1.Win.InputPanel.InputButton();
            inputButtonRimuovi = new C1.Win.InputPanel.InputButton();
            inputSeparator4 = new C1.Win.InputPanel.InputSeparator();
            flexGridControlHostSelezioneManuale1 = new FlexGridControlHostSelezioneManuale();
            inputGroupHeader6 = new C1.Win.InputPanel.InputGroupHeader();
            inputLabel10 = new C1.Win.InputPanel.InputLabel();
            inputNumericBoxSHORT = new C1.Win.InputPanel.InputNumericBox();
            inputLabel9 = new C1.Win.InputPanel.InputLabel();
            inputNumericBoxSuperiore = new C1.Win.InputPanel.InputNumericBox();
            inputLabel8 = new C1.Win.InputPanel.InputLabel();
            inputNumericBoxInferiore = new C1.Win.InputPanel.InputNumericBox();
            inputCheckBoxResiduali = new C1.Win.InputPanel.InputCheckBox();
            inputButtonFiltra = new C1.Win.InputPanel.InputButton();
            inputGroupHeader14 = new C1.Win.InputPanel.InputGroupHeader();
            inputButtonSelezioneRimuovi = new C1.Win.InputPanel.InputButton();
            inputButtonApplicaTabSelezione = new C1.Win.InputPanel.InputButton();
            DockTabSpettrale = new C1.Win.Command.C1DockingTabPage();
            c1InputPanel3 = new C1.Win.InputPanel.C1InputPanel();
            inputGroupHeader7 = new C1.Win.InputPanel.InputGroupHeader();
            inputLabel13 = new C1.Win.InputPanel.InputLabel();
            inputNumericBoxFreqMassima = new C1.Win.InputPanel.InputNumericBox();
            inputLabel12 = new C1.Win.InputPanel.InputLabel();
            inputNumericBoxFreqMinima = new C1.Win.InputPanel.InputNumericBox();
            inputLabel11 = new C1.Win.InputPanel.InputLabel();
            inputNumericBoxFreqPasso = new C1.Win.InputPanel.InputNumericBox();
            inputGroupHeader8 = new C1.Win.InputPanel.InputGroupHeader();
            flexGridControlHostSelezioneSpettrale1 = new FlexGridControlHostSelezioneSpettrale();
            inputGroupHeader9 = new C1.Win.InputPanel.InputGroupHeader();
            inputLabel14 = new C1.Win.InputPanel.InputLabel();
            inputComboBoxTipoLisciamento = new C1.Win.InputPanel.InputComboBox();
            inputOption1 = new C1.Win.InputPanel.InputOption();
            inputOption7 = new C1.Win.InputPanel.InputOption();
            inputOption8 = new C1.Win.InputPanel.InputOption();
            inputOption9 = new C1.Win.InputPanel.InputOption();
            inputLabel15 = new C1.Win.InputPanel.InputLabel();
            inputNumericBoxLisciamento = new C1.Win.InputPanel.InputNumericBox();
            inputLabel40 = new C1.Win.InputPanel.InputLabel();
            inputNumericBoxKonno = new C1.Win.InputPanel.InputNumericBox();
            inputCheckBoxTapering = new C1.Win.InputPanel.InputCheckBox();
            inputNumericBoxTapering = new C1.Win.InputPanel.InputNumericBox();
            inputGroupHeader13 = new C1.Win.InputPanel.InputGroupHeader();
            inputLabel39 = new C1.Win.InputPanel.InputLabel();
            inputComboBoxTipoSomma = new C1.Win.InputPanel.InputComboBox();
            inputOption2 = new C1.Win.InputPanel.InputOption();
            inputOption3 = new C1.Win.InputPanel.InputOption();
            inputOption4 = new C1.Win.InputPanel.InputOption();
            inputOption5 = new C1.Win.InputPanel.InputOption();
            inputOption6 = new C1.Win.InputPanel.InputOption();
            inputGroupHeader15 = new C1.Win.InputPanel.InputGroupHeader();
            inputButtonTabSpettraleAggiorna = new C1.Win.InputPanel.InputButton();
            inputButtonApplicaTabSpettrale = new C1.Win.InputPanel.InputButton();
            DockTabHV = new C1.Win.Command.C1DockingTabPage();
            c1InputPanel4 = new C1.Win.InputPanel.C1InputPanel();
            inputGroupHeader10 = new C1.Win.InputPanel.InputGroupHeader();
            inputImage1 = new C1.Win.InputPanel.InputImage();
            inputLabel17 = new C1.Win.InputPanel.InputLabel();
            inputImage2 = new C1.Win.InputPanel.InputImage();
            inputLabel19 = new C1.Win.InputPanel.InputLabel();
            inputImage3 = new C1.Win.InputPanel.InputImage();
            inputLabel21 = new C1.Win.InputPanel.InputLabel();
            inputSeparator5 = new C1.Win.InputPanel.InputSeparator();
            inputLabel30 = new C1.Win.InputPanel.InputLabel();
            inputLabel31 = new C1.Win.InputPanel.InputLabel();
            inputGroupHeader11 = new C1.Win.InputPanel.InputGroupHeader();
            inputImage4 = new C1.Win.InputPanel.InputImage();
            inputLabel23 = new C1.Win.InputPanel.InputLabel();
            inputImage5 = new C1.Win.InputPanel.InputImage();
            inputLabel25 = new C1.Win.InputPanel.InputLabel();
            inputImage6 = new C1.Win.InputPanel.InputImage();
            inputLabel27 = new C1.Win.InputPanel.InputLabel();
            inputImage7 = new C1.Win.InputPanel.InputImage();
            inputLabel29 = new C1.Win.InputPanel.InputLabel();
            inputImage8 = new C1.Win.InputPanel.InputImage();
            inputLabel33 = new C1.Win.InputPanel.InputLabel();
            inputImage9 = new C1.Win.InputPanel.InputImage();
            inputLabel35 = new C1.Win.InputPanel.InputLabel();
            inputSeparator6 = new C1.Win.InputPanel.InputSeparator();
            inputLabel36 = new C1.Win.InputPanel.InputLabel();
            inputLabel37 = new C1.Win.InputPanel.InputLabel();
            inputGroupHeader12 = new C1.Win.InputPanel.InputGroupHeader();
            inputRadioButtonManuale = new C1.Win.InputPanel.InputRadioButton();
            inputRadioButtonAutomatico = new C1.Win.InputPanel.InputRadioButton();
            inputSeparator7 = new C1.Win.InputPanel.InputSeparator();
            inputLabel20 = new C1.Win.InputPanel.InputLabel();
            inputButton7 = new C1.Win.InputPanel.InputButton();
            inputButton8 = new C1.Win.InputPanel.InputButton();
            inputButtonInserisci = new C1.Win.InputPanel.InputButton();
            inputButtonImporta = new C1.Win.InputPanel.InputButton();
            inputButton6 = new C1.Win.InputPanel.InputButton();
            flexGridControlHostModello1 = new FlexGridControlHostModello();
            inputSeparator9 = new C1.Win.InputPanel.InputSeparator();
            inputLabel38 = new C1.Win.InputPanel.InputLabel();
            inputNumericBoxModi = new C1.Win.InputPanel.InputNumericBox();
            inputCheckBoxPiuModelli = new C1.Win.InputPanel.InputCheckBox();
            flexGridModelliControlHost1 = new FlexGridModelliControlHost();
            inputButtonMemorizzaModello = new C1.Win.InputPanel.InputButton();
            inputButtonRimuoviModello = new C1.Win.InputPanel.InputButton();
            inputGroupHeader18 = new C1.Win.InputPanel.InputGroupHeader();
            inputCheckBoxVelCrescenti = new C1.Win.InputPanel.InputCheckBox();
            inputCheckBoxRiproducibile = new C1.Win.InputPanel.InputCheckBox();
            inputLabelStendimento = new C1.Win.InputPanel.InputLabel();
            inputNumericBoxStendimento = new C1.Win.InputPanel.InputNumericBox();
            inputLabel44 = new C1.Win.InputPanel.InputLabel();
            inputLabelMisfit = new C1.Win.InputPanel.InputLabel();
            inputLabel45 = new C1.Win.InputPanel.InputLabel();
            inputNumericBoxMaxIter = new C1.Win.InputPanel.InputNumericBox();
            inputButtonAnalisi = new C1.Win.InputPanel.InputButton();
            inputGroupHeader17 = new C1.Win.InputPanel.InputGroupHeader();
            inputLabel41 = new C1.Win.InputPanel.InputLabel();
            inputLabelMassimoHV = new C1.Win.InputPanel.InputLabel();
            inputLabel42 = new C1.Win.InputPanel.InputLabel();
            inputLabelMassimoEllitticita = new C1.Win.InputPanel.InputLabel();
            inputLabel47 = new C1.Win.InputPanel.InputLabel();
            inputNumericBoxPianoPosa = new C1.Win.InputPanel.InputNumericBox();
            inputLabel43 = new C1.Win.InputPanel.InputLabel();
            inputLabelvs30 = new C1.Win.InputPanel.InputLabel();
            inputButton1 = new C1.Win.InputPanel.InputButton();
            panel1 = new System.Windows.Forms.Panel();
            CollapseButton = new System.Windows.Forms.Button();
            PannelloGrafici = new System.Windows.Forms.Panel();
            tableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
            panelStratigrafia = new System.Windows.Forms.Panel();
            WB = new Dormeto.WebBrowser.GSControlWebBrowser();
            panelChartNS = new System.Windows.Forms.Panel();
            ChartNS = new Chart2D();
            contextMenuStripGrafici = new System.Windows.Forms.ContextMenuStrip(components);
            visualizzaToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            spettroScalaAssolutaDirezionalita = new System.Windows.Forms.ToolStripMenuItem();
            spettroScalaRelativaDirezionalita = new System.Windows.Forms.ToolStripMenuItem();
            toolStripMenuItemOpzioniGrafici = new System.Windows.Forms.ToolStripMenuItem();
            leggendaToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            toolStripSeparator1 = new System.Windows.Forms.ToolStripSeparator();
            toolStripMenuItemMassimizza = new System.Windows.Forms.ToolStripMenuItem();
            toolStripMenuItemRipristina = new System.Windows.Forms.ToolStripMenuItem();
            toolStripSeparator2 = new System.Windows.Forms.ToolStripSeparator();
            toolStripMenuItemEsporta = new System.Windows.Forms.ToolStripMenuItem();
            toolStripMenuItemStampa = new System.Windows.Forms.ToolStripMenuItem();
            ZoomBarChartNS = new System.Windows.Forms.TrackBar();
            panelChartEO = new System.Windows.Forms.Panel();
            ChartEO = new Chart2D();
            ZoomBarChartEO = new System.Windows.Forms.TrackBar();
            panelChartV = new System.Windows.Forms.Panel();
            ChartUD = new Chart2D();
            ZoomBarChartV = new System.Windows.Forms.TrackBar();
            panel2 = new System.Windows.Forms.Panel();
            ChartSpettri = new Chart2D();
            panel3 = new System.Windows.Forms.Panel();
            ChartHV = new Chart2D();
            contextMenuStripGrafici2 = new System.Windows.Forms.ContextMenuStrip(components);
            curveDiFiduciaToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            modelliToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            ellitticitàToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            normalizzaEllitticitàToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            toolStripMenuItem6 = new System.Windows.Forms.ToolStripSeparator();
            toolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
            toolStripSeparator3 = new System.Windows.Forms.ToolStripSeparator();
            toolStripMenuMassimizza2 = new System.Windows.Forms.ToolStripMenuItem();
            toolStripMenuRipristina2 = new System.Windows.Forms.ToolStripMenuItem();
            toolStripSeparator4 = new System.Windows.Forms.ToolStripSeparator();
            toolStripMenuItem4 = new System.Windows.Forms.ToolStripMenuItem();
            toolStripMenuItem5 = new System.Windows.Forms.ToolStripMenuItem();
            toolStripMenuItem2 = new System.Windows.Forms.ToolStripSeparator();
            esportaHVInCsvToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            panel4 = new System.Windows.Forms.Panel();
            ChartMappaStazionarieta = new Chart3D();
            panel5 = new System.Windows.Forms.Panel();
            ChartMappaDirezione = new Chart3D();
            panel6 = new System.Windows.Forms.Panel();
            ChartProfilo = new Chart2D();
            ofdProgetto = new System.Windows.Forms.OpenFileDialog();
            sfdProgetto = new System.Windows.Forms.SaveFileDialog();
            ofdTracce = new System.Windows.Forms.OpenFileDialog();
            sfdEspotazioneNumerica = new System.Windows.Forms.SaveFileDialog();
            sfdEsportazioneGrafica = new System.Windows.Forms.SaveFileDialog();
            ppdStampa = new System.Windows.Forms.PrintPreviewDialog();
            pdStampa = new System.Drawing.Printing.PrintDocument();
            pdStampante = new System.Windows.Forms.PrintDialog();
            psdPagina = new System.Windows.Forms.PageSetupDialog();
            ofdXML = new System.Windows.Forms.OpenFileDialog();
            contextMenuStrip1 = new System.Windows.Forms.ContextMenuStrip(components);
            copiaToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            toolTip1 = new System.Windows.Forms.ToolTip(components);
            c1SuperTooltip1 = new C1.Win.SuperTooltip.C1SuperTooltip(components);
            notifyIcon1 = new System.Windows.Forms.NotifyIcon(components);
            ((System.ComponentModel.ISupportInitialize)RibbonBar).BeginInit();
            ((System.ComponentModel.ISupportInitialize)RibbonStatusBar).BeginInit();
            ((System.ComponentModel.ISupportInitialize)ContenitoreSplitGlobale).BeginInit();
            ContenitoreSplitGlobale.Panel1.SuspendLayout();
            ContenitoreSplitGlobale.Panel2.SuspendLayout();
            ContenitoreSplitGlobale.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)DockTabGlobale).BeginInit();
            DockTabGlobale.SuspendLayout();
            DockTabGenerale.SuspendLayout();
            c1InputPanel5.SuspendLayout();
            DockTabTracce.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)c1InputPanel1).BeginInit();
            DockTabSelezione.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)c1InputPanel2).BeginInit();
            DockTabSpettrale.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)c1InputPanel3).BeginInit();
            DockTabHV.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)c1InputPanel4).BeginInit();
            panel1.SuspendLayout();
            PannelloGrafici.SuspendLayout();
            tableLayoutPanel1.SuspendLayout();
            panelChartNS.SuspendLayout();
            contextMenuStripGrafici.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)ZoomBarChartNS).BeginInit();
            panelChartEO.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)ZoomBarChartEO).BeginInit();
            panelChartV.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)ZoomBarChartV).BeginInit();
            panel2.SuspendLayout();
            panel3.SuspendLayout();
            contextMenuStripGrafici2.SuspendLayout();
            panel4.SuspendLayout();
            panel5.SuspendLayout();
            panel6.SuspendLayout();
            contextMenuStrip1.SuspendLayout();
            SuspendLayout();
            // 
            // RibbonBar
            // 
            RibbonBar.ApplicationMenuHolder = RibbonBottone;
            RibbonBar.BottomToolBarHolder = ribbonBottomToolBar1;
            RibbonBar.ConfigToolBarHolder = ribbonConfigToolBar1;
            RibbonBar.Location = new System.Drawing.Point(0, 0);
            RibbonBar.Margin = new System.Windows.Forms.Padding(4);
            RibbonBar.Name = "RibbonBar";
            RibbonBar.QatHolder = ribbonQat1;
            RibbonBar.Size = new System.Drawing.Size(1117, 161);
            RibbonBar.Tabs.Add(TabHome);
            RibbonBar.Tabs.Add(TabEsporta);
            RibbonBar.Tabs.Add(HelpRibbonTab);
            RibbonBar.TopToolBarHolder = ribbonTopToolBar1;
            RibbonBar.RibbonEvent += RibbonBar_RibbonEvent;
            RibbonBar.HelpRequested += RibbonBar_HelpRequested;
            // 
            // RibbonBottone
            // 
            RibbonBottone.BottomPaneItems.Add(ribbonButtonOpzioni);
            RibbonBottone.DropDownWidth = 600;
            RibbonBottone.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.icona));
            RibbonBottone.LeftPaneItems.Add(rbMenuNuovo);
            RibbonBottone.LeftPaneItems.Add(rbMenuApri);
            RibbonBottone.LeftPaneItems.Add(rbMenuSalva);
            RibbonBottone.LeftPaneItems.Add(rbMenuSalvaConNome);
            RibbonBottone.LeftPaneItems.Add(ribbonSeparator1);
            RibbonBottone.LeftPaneItems.Add(ribbonButtonApriCartellaPrincipale);
            RibbonBottone.LeftPaneItems.Add(ribbonSeparator8);
            RibbonBottone.LeftPaneItems.Add(rbMenuEsporta);
            RibbonBottone.LeftPaneItems.Add(ribbonSeparator13);
            RibbonBottone.LeftPaneItems.Add(rmMenuStampa);
            RibbonBottone.LeftPaneItems.Add(ribbonSeparator2);
            RibbonBottone.LeftPaneItems.Add(ribbonButtonInviaEmail);
            RibbonBottone.LeftPaneItems.Add(ribbonSeparator17);
            RibbonBottone.LeftPaneItems.Add(rbMenuHelp);
            RibbonBottone.LeftPaneItems.Add(rbMenuEsci);
            RibbonBottone.Name = "RibbonBottone";
            RibbonBottone.Text = "File";
            RibbonBottone.DoubleClick += RibbonBottone_DoubleClick;
            RibbonBottone.DropDown += RibbonBottone_DropDown;
            // 
            // ribbonButtonOpzioni
            // 
            ribbonButtonOpzioni.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.ReadingViewToolsMenu));
            ribbonButtonOpzioni.Name = "ribbonButtonOpzioni";
            ribbonButtonOpzioni.Tag = "741";
            ribbonButtonOpzioni.Text = "Opzioni";
            // 
            // rbMenuNuovo
            // 
            rbMenuNuovo.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.FileNew));
            rbMenuNuovo.Name = "rbMenuNuovo";
            rbMenuNuovo.Tag = "5002";
            rbMenuNuovo.Text = "Nuovo";
            // 
            // rbMenuApri
            // 
            rbMenuApri.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.apri));
            rbMenuApri.Name = "rbMenuApri";
            rbMenuApri.Tag = "202";
            rbMenuApri.Text = "Apri...";
            // 
            // rbMenuSalva
            // 
            rbMenuSalva.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.salva));
            rbMenuSalva.Name = "rbMenuSalva";
            rbMenuSalva.Tag = "205";
            rbMenuSalva.Text = "Salva";
            // 
            // rbMenuSalvaConNome
            // 
            rbMenuSalvaConNome.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.salva_con_nome));
            rbMenuSalvaConNome.Name = "rbMenuSalvaConNome";
            rbMenuSalvaConNome.Tag = "206";
            rbMenuSalvaConNome.Text = "Salva con nome ...";
            // 
            // ribbonSeparator1
            // 
            ribbonSeparator1.Name = "ribbonSeparator1";
            // 
            // ribbonButtonApriCartellaPrincipale
            // 
            ribbonButtonApriCartellaPrincipale.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.OpenMainFolder));
            ribbonButtonApriCartellaPrincipale.Name = "ribbonButtonApriCartellaPrincipale";
            ribbonButtonApriCartellaPrincipale.Tag = "5480";
            ribbonButtonApriCartellaPrincipale.Text = "Apri cartella principale...";
            ribbonButtonApriCartellaPrincipale.Click += ribbonButtonApriCartellaPrincipale_Click;
            // 
            // ribbonSeparator8
            // 
            ribbonSeparator8.Name = "ribbonSeparator8";
            // 
            // rbMenuEsporta
            // 
            rbMenuEsporta.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.ExportBusinessDataCatalogModel));
            rbMenuEsporta.Name = "rbMenuEsporta";
            rbMenuEsporta.Tag = "706";
            rbMenuEsporta.Text = "Esporta XML...";
            // 
            // ribbonSeparator13
            // 
            ribbonSeparator13.Name = "ribbonSeparator13";
            // 
            // rmMenuStampa
            // 
            rmMenuStampa.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.anteprima_di_stampa));
            rmMenuStampa.Items.Add(rbMenuStampante);
            rmMenuStampa.Items.Add(rbMenuPagina);
            rmMenuStampa.Name = "rmMenuStampa";
            rmMenuStampa.Tag = "1260";
            rmMenuStampa.Text = "Stampante";
            // 
            // rbMenuStampante
            // 
            rbMenuStampante.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, ((System.Drawing.Image)resources.GetObject("rbMenuStampante.IconSet"))));
            rbMenuStampante.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, ((System.Drawing.Image)resources.GetObject("rbMenuStampante.IconSet1"))));
            rbMenuStampante.Name = "rbMenuStampante";
            rbMenuStampante.Text = "Imposta stampante...";
            // 
            // rbMenuPagina
            // 
            rbMenuPagina.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, ((System.Drawing.Image)resources.GetObject("rbMenuPagina.IconSet"))));
            rbMenuPagina.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, ((System.Drawing.Image)resources.GetObject("rbMenuPagina.IconSet1"))));
            rbMenuPagina.Name = "rbMenuPagina";
            rbMenuPagina.Text = "Imposta pagina";
            // 
            // ribbonSeparator2
            // 
            ribbonSeparator2.Name = "ribbonSeparator2";
            ribbonSeparator2.Visible = false;
            // 
            // ribbonButtonInviaEmail
            // 
            ribbonButtonInviaEmail.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.email));
            ribbonButtonInviaEmail.Name = "ribbonButtonInviaEmail";
            ribbonButtonInviaEmail.Tag = "5478";
            ribbonButtonInviaEmail.Text = "Invia email";
            ribbonButtonInviaEmail.Click += ribbonButtonInviaEmail_Click;
            // 
            // ribbonSeparator17
            // 
            ribbonSeparator17.Name = "ribbonSeparator17";
            // 
            // rbMenuHelp
            // 
            rbMenuHelp.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.Help_in_linea));
            rbMenuHelp.Name = "rbMenuHelp";
            rbMenuHelp.Tag = "815";
            rbMenuHelp.Text = "Help";
            rbMenuHelp.Visible = false;
            // 
            // rbMenuEsci
            // 
            rbMenuEsci.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.FileExit));
            rbMenuEsci.Name = "rbMenuEsci";
            rbMenuEsci.Tag = "227";
            rbMenuEsci.Text = "Esci";
            // 
            // ribbonBottomToolBar1
            // 
            ribbonBottomToolBar1.Name = "ribbonBottomToolBar1";
            // 
            // ribbonConfigToolBar1
            // 
            ribbonConfigToolBar1.Items.Add(configRibbonButtonLingua);
            ribbonConfigToolBar1.Name = "ribbonConfigToolBar1";
            // 
            // configRibbonButtonLingua
            // 
            configRibbonButtonLingua.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.LanguageCommands16));
            configRibbonButtonLingua.Name = "configRibbonButtonLingua";
            configRibbonButtonLingua.Text = "Language";
            // 
            // ribbonQat1
            // 
            ribbonQat1.Name = "ribbonQat1";
            // 
            // TabHome
            // 
            TabHome.Groups.Add(rgHomeFile);
            TabHome.Groups.Add(rgHomeModifica);
            TabHome.Groups.Add(rgHomeStudio);
            TabHome.Groups.Add(rgEsecuzione);
            TabHome.Name = "TabHome";
            TabHome.Tag = "5003";
            TabHome.Text = "Home";
            // 
            // rgHomeFile
            // 
            rgHomeFile.Items.Add(rbHomeFileNuovo);
            rgHomeFile.Items.Add(rbHomeFileApri);
            rgHomeFile.Items.Add(rbHomeFileSalva);
            rgHomeFile.Items.Add(rbHomeFileSalvaConNome);
            rgHomeFile.Items.Add(rbHomeImportaDispersione);
            rgHomeFile.Items.Add(rbHomeUsaDispersione);
            rgHomeFile.Items.Add(rbHomeRimuoviDispersione);
            rgHomeFile.Items.Add(rbHomeEsportaModello);
            rgHomeFile.Name = "rgHomeFile";
            rgHomeFile.Tag = "200";
            rgHomeFile.Text = "File";
            // 
            // rbHomeFileNuovo
            // 
            rbHomeFileNuovo.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.FileNew));
            rbHomeFileNuovo.Name = "rbHomeFileNuovo";
            rbHomeFileNuovo.Tag = "5002";
            rbHomeFileNuovo.Text = "Nuovo";
            rbHomeFileNuovo.Click += rbHomeFileNuovo_Click;
            // 
            // rbHomeFileApri
            // 
            rbHomeFileApri.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.apri));
            rbHomeFileApri.Name = "rbHomeFileApri";
            rbHomeFileApri.Tag = "202";
            rbHomeFileApri.Text = "Apri...";
            rbHomeFileApri.Click += rbHomeFileApri_Click;
            // 
            // rbHomeFileSalva
            // 
            rbHomeFileSalva.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.salva));
            rbHomeFileSalva.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.SaveBusinessDataCatalogModel));
            rbHomeFileSalva.Name = "rbHomeFileSalva";
            rbHomeFileSalva.Tag = "205";
            rbHomeFileSalva.Text = "Salva";
            rbHomeFileSalva.Click += rbHomeFileSalva_Click;
            // 
            // rbHomeFileSalvaConNome
            // 
            rbHomeFileSalvaConNome.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.salva_con_nome));
            rbHomeFileSalvaConNome.Name = "rbHomeFileSalvaConNome";
            rbHomeFileSalvaConNome.Tag = "206";
            rbHomeFileSalvaConNome.Text = "Salva con nome...";
            rbHomeFileSalvaConNome.Click += rbHomeFileSalvaConNome_Click;
            // 
            // rbHomeImportaDispersione
            // 
            rbHomeImportaDispersione.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.ImportaDispersione_32));
            rbHomeImportaDispersione.Name = "rbHomeImportaDispersione";
            rbHomeImportaDispersione.Tag = "5514";
            rbHomeImportaDispersione.Text = "Importa dispersione MASW...";
            rbHomeImportaDispersione.Click += rbHomeImportaDispersione_Click;
            // 
            // rbHomeEsportaModello
            // 
            rbHomeEsportaModello.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.EsportaModello_32));
            rbHomeEsportaModello.Name = "rbHomeEsportaModello";
            rbHomeEsportaModello.Tag = "5576";
            rbHomeEsportaModello.Text = "Esporta modello di velocita'...";
            rbHomeEsportaModello.Click += rbHomeEsportaModello_Click;
            // 
            // rbHomeUsaDispersione
            // 
            rbHomeUsaDispersione.Enabled = false;
            rbHomeUsaDispersione.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.UsaDispersione_32));
            rbHomeUsaDispersione.Name = "rbHomeUsaDispersione";
            rbHomeUsaDispersione.Tag = "5520";
            rbHomeUsaDispersione.Text = "Usa dispersione MASW";
            rbHomeUsaDispersione.Click += rbHomeUsaDispersione_Click;
            // 
            // rbHomeRimuoviDispersione
            // 
            rbHomeRimuoviDispersione.Enabled = false;
            rbHomeRimuoviDispersione.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.RimuoviDispersione_32));
            rbHomeRimuoviDispersione.Name = "rbHomeRimuoviDispersione";
            rbHomeRimuoviDispersione.Tag = "5521";
            rbHomeRimuoviDispersione.Text = "Rimuovi dispersione";
            rbHomeRimuoviDispersione.Click += rbHomeRimuoviDispersione_Click;
            // 
            // rgHomeModifica
            // 
            rgHomeModifica.Items.Add(rbHomeModificaCut);
            rgHomeModifica.Items.Add(rbHomeModificaCopy);
            rgHomeModifica.Items.Add(rbHomeModificaPaste);
            rgHomeModifica.Items.Add(ribbonSeparator3);
            rgHomeModifica.Items.Add(rbHomeModificaUndo);
            rgHomeModifica.Items.Add(rbHomeModificaRedo);
            rgHomeModifica.Name = "rgHomeModifica";
            rgHomeModifica.Tag = "270";
            rgHomeModifica.Text = "Modifica";
            // 
            // rbHomeModificaCut
            // 
            rbHomeModificaCut.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.Cut));
            rbHomeModificaCut.Name = "rbHomeModificaCut";
            rbHomeModificaCut.Tag = "274";
            rbHomeModificaCut.Text = "Taglia";
            rbHomeModificaCut.Click += rbHomeModificaCut_Click;
            // 
            // rbHomeModificaCopy
            // 
            rbHomeModificaCopy.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.Copy));
            rbHomeModificaCopy.Name = "rbHomeModificaCopy";
            rbHomeModificaCopy.Tag = "275";
            rbHomeModificaCopy.Text = "Copia";
            rbHomeModificaCopy.Click += rbHomeModificaCopy_Click;
            // 
            // rbHomeModificaPaste
            // 
            rbHomeModificaPaste.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.Paste));
            rbHomeModificaPaste.Name = "rbHomeModificaPaste";
            rbHomeModificaPaste.Tag = "277";
            rbHomeModificaPaste.Text = "Incolla";
            rbHomeModificaPaste.Click += rbHomeModificaPaste_Click;
            // 
            // ribbonSeparator3
            // 
            ribbonSeparator3.Name = "ribbonSeparator3";
            // 
            // rbHomeModificaUndo
            // 
            rbHomeModificaUndo.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.Undo));
            rbHomeModificaUndo.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.UndoCompressMedia));
            rbHomeModificaUndo.Name = "rbHomeModificaUndo";
            rbHomeModificaUndo.Tag = "271";
            rbHomeModificaUndo.Text = "Annulla";
            rbHomeModificaUndo.Click += rbHomeModificaUndo_Click;
            // 
            // rbHomeModificaRedo
            // 
            rbHomeModificaRedo.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.RedoButton));
            rbHomeModificaRedo.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.RedoButton1));
            rbHomeModificaRedo.Name = "rbHomeModificaRedo";
            rbHomeModificaRedo.Tag = "272";
            rbHomeModificaRedo.Text = "Ripeti";
            rbHomeModificaRedo.Click += rbHomeModificaRedo_Click;
            // 
            // rgHomeStudio
            // 
            rgHomeStudio.Items.Add(rbHomeStudioDatiStudio);
            rgHomeStudio.Name = "rgHomeStudio";
            rgHomeStudio.Tag = "2701";
            rgHomeStudio.Text = "Dati Studio Tecnico";
            // 
            // rbHomeStudioDatiStudio
            // 
            rbHomeStudioDatiStudio.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.AddUserToPermissionGroup));
            rbHomeStudioDatiStudio.Name = "rbHomeStudioDatiStudio";
            rbHomeStudioDatiStudio.Tag = "2701";
            rbHomeStudioDatiStudio.Text = "Dati Studio Tecnico";
            rbHomeStudioDatiStudio.Click += rbHomeStudioDatiStudio_Click;
            // 
            // rgEsecuzione
            // 
            rgEsecuzione.Items.Add(rbHomeInterrompi);
            rgEsecuzione.Name = "rgEsecuzione";
            rgEsecuzione.Tag = "5004";
            rgEsecuzione.Text = "Esecuzione";
            // 
            // rbHomeInterrompi
            // 
            rbHomeInterrompi.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.Breakpoint));
            rbHomeInterrompi.Name = "rbHomeInterrompi";
            rbHomeInterrompi.Tag = "5005";
            rbHomeInterrompi.Text = "Interrompi";
            rbHomeInterrompi.Click += rbHomeInterrompi_Click;
            // 
            // TabEsporta
            // 
            TabEsporta.Groups.Add(rgEsportaNumerico);
            TabEsporta.Groups.Add(rgEsportaGrafico);
            TabEsporta.Groups.Add(rgEsportaStampa);
            TabEsporta.Groups.Add(rgEsportaRelazione);
            TabEsporta.Name = "TabEsporta";
            TabEsporta.Tag = "700";
            TabEsporta.Text = "Esporta";
            // 
            // rgEsportaNumerico
            // 
            rgEsportaNumerico.Items.Add(rbEsportaNumericoTraccie);
            rgEsportaNumerico.Items.Add(rbEsportaNumericoSpettri);
            rgEsportaNumerico.Items.Add(rbEsportaNumericoHV);
            rgEsportaNumerico.Name = "rgEsportaNumerico";
            rgEsportaNumerico.Tag = "5006";
            rgEsportaNumerico.Text = "Numerico";
            // 
            // rbEsportaNumericoTraccie
            // 
            rbEsportaNumericoTraccie.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.ButtonTaskOfficeDiagnostic));
            rbEsportaNumericoTraccie.Name = "rbEsportaNumericoTraccie";
            rbEsportaNumericoTraccie.Tag = "2501";
            rbEsportaNumericoTraccie.Text = "Tracce";
            rbEsportaNumericoTraccie.Click += rbEsportaNumericoTraccie_Click;
            // 
            // rbEsportaNumericoSpettri
            // 
            rbEsportaNumericoSpettri.IconSet.Add(new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.ChartTypeAreaInsertGallery));
            rbEsportaNumericoSpettri.Name = "rbEsportaNumericoSpettri";
            rbEsportaNumericoSpettri.Tag = "5007";
            rbEsportaNumericoSpettri.Text = "Spettri medi";
            rbEsportaNumericoSpettri.Click += rbEsportaNumericoSpettri_Click;
            InitializeComponentPart2();
            InitializeComponentPart3();
            InitializeComponentPart4();
            InitializeComponentPart5();
        }
    }
}
