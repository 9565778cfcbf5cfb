/*
 * Holds the state of the main ribbon window: a managed SendMessage, the current project,
 * dispersion settings and the controls of the window. SendMessage acts only on WM_SETREDRAW with a
 * nonzero wParam, and then refreshes the target control. The dispersion settings are not kept on
 * the form. The properties DispersioneMasw, UsaDispersioneMasw, NomeFileDispersione, PesoHV,
 * PesoDispersione and StendimentoDispersione read and write the project in xp. While xp is null
 * they return a default (null, false, empty string, 1.0 or 0.0) and drop writes. Named constants
 * fix thresholds and sizes, and the remaining fields are ribbon, input panel, chart, dialog and
 * menu controls.
 */
using C1.Win.Command;
using C1.Win.Themes;
using Easy_HVSR;
using FileStandard;
using Dormeto.Translation;
using HVInversion;
using ProgressForm;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;
using System.IO.Compression;
using System.Net.Mail;
using System.Net.NetworkInformation;
using System.Net.Security;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.Versioning;
using System.Security.Cryptography.X509Certificates;
using System.Security.Cryptography;
using System.Threading;
using System.Windows.Forms;
namespace Easy_HVSR
{
	public partial class FMain : C1.Win.Ribbon.C1RibbonForm
	{
		/// <summary>
		/// Managed counterpart of Win32 SendMessage (user32.dll is not there under Mono). Window
		/// messages such as WM_SETREDRAW below are sent through it to a control's handle: turning
		/// redraw back on repaints the control.
		/// </summary>
		public static int SendMessage(int hWnd, uint Msg, long wParam, long lParam)
		{
			// Control.FromHandle yields null when the handle does not belong to a control of this
			// process, so the null check turns an unknown handle into a no-op.
			Control c = Control.FromHandle(new IntPtr(hWnd));
			// Only the message that turns redraw back on does any work. WM_SETREDRAW with wParam 0
			// and every other message are ignored, and 0 is returned in all cases, so callers
			// cannot tell a refresh from a no-op. Example: SendMessage(h, WM_SETREDRAW, 1, 0) on a
			// form's handle calls Refresh, while the same call with wParam 0 leaves the form
			// untouched.
			if (c != null && Msg == WM_SETREDRAW && wParam != 0) c.Refresh();
			return 0;
		}

		/// <summary>
		/// 11 is the Win32 code of WM_SETREDRAW (0x000B), and it is the only message value the
		/// SendMessage shim compares against.
		/// </summary>
		private const uint WM_SETREDRAW = 11u;

		/// <summary>
		/// Current project. Every dispersion and weight property below goes through it, and each
		/// falls back to a default while it is null.
		/// </summary>
		private cProgetto xp;

		/// <summary>
		/// Created together with the form, so unlike xp it is not null once construction has
		/// finished.
		/// </summary>
		public cHV Buffer = new cHV();

		private bool Modifica;

		/// <summary>
		/// Created empty with the form, as is RecentiPinned below, so both lists can be enumerated
		/// before anything has been added.
		/// </summary>
		private List<string> Recenti = new List<string>();

		private List<bool> RecentiPinned = new List<bool>();

		private bool SelezioneGrafico;

		private Point sel_pi;

		private Rectangle sel_rect;

		private cConfigurazioneApplicazione Configurazione;

		private Thread t;

		private Interruzione Interrompi;

		private int PuntiDispersioneUsati;

		private bool RicercaRiproducibile;

		/// <summary>
		/// As a const, 1234 is compiled in and is the same on every run and every machine.
		/// </summary>
		private const int SEME_RICERCA_RIPRODUCIBILE = 1234;

		/// <summary>
		/// The SUGG_ values from here down to SUGG_SCALA_ELLITT_DIFFORME are consts, so they cannot
		/// vary per project or per configuration. Changing one changes the behaviour for all
		/// projects. Some are fractions below 1 (0.95, 0.9, 0.15, 0.01, 0.3) and others are
		/// multipliers above 1 (2.0, 1.5, 3.0, 5.0).
		/// </summary>
		private const double SUGG_SEMISPAZIO_FRAZIONE = 0.95;

		private const int SUGG_STRATI_MINIMI = 4;

		private const double SUGG_FATTORE_SBILANCIO = 2.0;

		private const double SUGG_FRAZIONE_PUNTI_USATI = 0.9;

		private const double SUGG_TOLLERANZA_F0 = 0.15;

		private const int SUGG_PARAMETRI_LIBERI_MINIMI = 2;

		private const double SUGG_LIMITE_FRAZIONE = 0.01;

		private const double SUGG_ELLITT_DIVERGENZA = 5.0;

		private const double SUGG_SCALA_HV_DIVERGENZA = 1.5;

		private const double SUGG_TOLLERANZA_GEOMETRIA_F0 = 0.3;

		private const double SUGG_FATTORE_RESIDUO_ANOMALO = 3.0;

		/// <summary>
		/// Same value, 30.0, as QR_PROFONDITA_MAX further down, but it is a separate constant, so
		/// editing one leaves the other unchanged.
		/// </summary>
		private const double SUGG_PROFONDITA_VS30 = 30.0;

		private const double SUGG_INVERSIONE_VELOCITA = 0.9;

		private const double SUGG_SCALA_ELLITT_DIFFORME = 1.5;

		private GroupBox grpSuggerimenti;

		private FlowLayoutPanel flpSuggerimenti;

		private Chart2D ChartDispersione;

		private Panel panelDispersione;

		private ContextMenuStrip menuDispersione;

		/// <summary>
		/// Maps onto the project's dispersion data rather than a field of the form, so the value is
		/// saved or replaced together with xp.
		/// </summary>
		private cDispersioneMisurata DispersioneMasw
		{
			get
			{
				// The null-conditional gives null both when there is no project and when the
				// project holds no dispersion data, so a null result does not tell the two cases
				// apart.
				return xp?.DispersioneMasw;
			}
			set
			{
				// Without a project the assignment is dropped silently, and the next get still
				// returns null.
				if (xp != null)
				{
					xp.DispersioneMasw = value;
				}
			}
		}

		private bool UsaDispersioneMasw
		{
			get
			{
				// The && short-circuits, so the project's flag is not read when xp is null, and
				// the answer is then false.
				return xp != null && xp.UsaDispersioneMasw;
			}
			set
			{
				if (xp != null)
				{
					xp.UsaDispersioneMasw = value;
				}
			}
		}

		private string NomeFileDispersione
		{
			get
			{
				// Returns an empty string rather than null while there is no project. Otherwise it
				// returns the project's own value unchanged.
				if (xp == null)
				{
					return "";
				}
				return xp.NomeFileDispersione;
			}
			set
			{
				if (xp != null)
				{
					xp.NomeFileDispersione = value;
				}
			}
		}

		private const int DISP_PUNTI_GRIGLIA = 150;

		private double PesoHV
		{
			get
			{
				// The test !(x > 0.0) is true for zero, negative values and NaN, so each of these
				// reads as a weight of 1.0. Examples: a stored 0 gives 1.0, a stored NaN gives
				// 1.0, and a stored 2.5 gives 2.5.
				if (xp == null || !(xp.PesoHVCongiunto > 0.0))
				{
					return 1.0;
				}
				return xp.PesoHVCongiunto;
			}
			set
			{
				// Stores the raw value without the getter's check. After setting -1, the project
				// holds -1 but this property reads 1.0.
				if (xp != null)
				{
					xp.PesoHVCongiunto = value;
				}
			}
		}

		private double PesoDispersione
		{
			get
			{
				// Same fallback rule as PesoHV: a stored -0.5 or NaN reads as 1.0, and 0.3 reads
				// as 0.3. The setter below likewise stores the value unchecked.
				if (xp == null || !(xp.PesoDispersioneCongiunto > 0.0))
				{
					return 1.0;
				}
				return xp.PesoDispersioneCongiunto;
			}
			set
			{
				if (xp != null)
				{
					xp.PesoDispersioneCongiunto = value;
				}
			}
		}

		private double StendimentoDispersione
		{
			get
			{
				// Unlike the two weights, there is no positivity fallback: a stored 0 or negative
				// value is returned as it is. Only a missing project gives 0.0.
				if (xp != null)
				{
					return xp.StendimentoDispersione;
				}
				return 0.0;
			}
			set
			{
				if (xp != null)
				{
					xp.StendimentoDispersione = value;
				}
			}
		}

		/// <summary>
		/// Evaluated once per form instance when fields are initialised, before the constructor
		/// body runs. It holds the folder that contains the running assembly file.
		/// </summary>
		private string txtAssemblyDir = System.IO.Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location);

		public string StringaDiStampa;

		public Image ImmagineDiStampa;

		/// <summary>
		/// Explicitly starts as false. Like Inserimento it is public, so code outside the form can
		/// read and set it.
		/// </summary>
		public bool CambioTabViaCodice = false;

		public bool Inserimento;

		private Point pli;

		private Point plf;

		private int MappaAla = 300;

		private Graphics Mappagr;

		private bool ZoomGraficiComune;

		private string[] _args;

		/// <summary>
		/// None of the control fields from here on has an initializer, so each is null until it is
		/// assigned. Any access before the form's controls are built throws NullReferenceException.
		/// </summary>
		private C1.Win.Ribbon.C1Ribbon RibbonBar;

		private C1.Win.Ribbon.RibbonApplicationMenu RibbonBottone;

		private C1.Win.Ribbon.RibbonConfigToolBar ribbonConfigToolBar1;

		private C1.Win.Ribbon.RibbonQat ribbonQat1;

		private C1.Win.Ribbon.RibbonTab TabHome;

		private C1.Win.Ribbon.RibbonTab TabEsporta;

		private C1.Win.Ribbon.RibbonButton rbMenuNuovo;

		private C1.Win.Ribbon.RibbonButton rbMenuApri;

		private C1.Win.Ribbon.RibbonButton rbMenuSalva;

		private C1.Win.Ribbon.RibbonButton rbMenuSalvaConNome;

		private C1.Win.Ribbon.RibbonSeparator ribbonSeparator1;

		private C1.Win.Ribbon.RibbonButton rbMenuEsporta;

		private C1.Win.Ribbon.RibbonSeparator ribbonSeparator2;

		private C1.Win.Ribbon.RibbonButton rbMenuHelp;

		private C1.Win.Ribbon.RibbonGroup rgHomeFile;

		private C1.Win.Ribbon.RibbonButton rbHomeFileNuovo;

		private C1.Win.Ribbon.RibbonButton rbHomeFileApri;

		private C1.Win.Ribbon.RibbonButton rbHomeFileSalva;

		private C1.Win.Ribbon.RibbonButton rbHomeFileSalvaConNome;

		private C1.Win.Ribbon.RibbonButton rbHomeImportaDispersione;

		private C1.Win.Ribbon.RibbonToggleButton rbHomeUsaDispersione;

		private C1.Win.Ribbon.RibbonButton rbHomeRimuoviDispersione;

		private C1.Win.Ribbon.RibbonButton rbHomeEsportaModello;

		private C1.Win.Ribbon.RibbonGroup rgHomeModifica;

		private C1.Win.Ribbon.RibbonButton rbHomeModificaCut;

		private C1.Win.Ribbon.RibbonButton rbHomeModificaCopy;

		private C1.Win.Ribbon.RibbonButton rbHomeModificaPaste;

		private C1.Win.Ribbon.RibbonSeparator ribbonSeparator3;

		private C1.Win.Ribbon.RibbonButton rbHomeModificaUndo;

		private C1.Win.Ribbon.RibbonButton rbHomeModificaRedo;

		private C1.Win.Ribbon.RibbonGroup rgEsportaNumerico;

		private C1.Win.Ribbon.C1StatusBar RibbonStatusBar;

		private SplitContainer ContenitoreSplitGlobale;

		private C1DockingTab DockTabGlobale;

		private Panel panel1;

		private Panel PannelloGrafici;

		private C1DockingTabPage DockTabTracce;

		private C1.Win.InputPanel.C1InputPanel c1InputPanel1;

		private C1.Win.InputPanel.InputGroupHeader inputGroupHeader2;

		private C1.Win.InputPanel.InputButton inputButtonLeggiTracce;

		private C1.Win.InputPanel.InputLabel inputLabel3;

		private C1.Win.InputPanel.InputNumericBox inputNumericBoxFrequenzaCampionamento;

		private C1.Win.InputPanel.InputSeparator inputSeparator1;

		private C1DockingTabPage DockTabSelezione;

		private Button CollapseButton;

		private TableLayoutPanel tableLayoutPanel1;

		private Chart2D ChartNS;

		private IContainer components;

		private Chart2D ChartEO;

		private OpenFileDialog ofdProgetto;

		private SaveFileDialog sfdProgetto;

		private ToolStripMenuItem leggendaToolStripMenuItem;

		private FlexGridControlHostDatiGenerali flexGridControlHostDatiGenerali1;

		private C1.Win.InputPanel.InputSeparator inputSeparator2;

		private C1.Win.InputPanel.C1InputPanel c1InputPanel2;

		private C1.Win.InputPanel.InputGroupHeader inputGroupHeader3;

		private C1.Win.InputPanel.InputLabel inputLabel5;

		private C1.Win.InputPanel.InputNumericBox inputNumericBoxLONG;

		private C1.Win.InputPanel.InputLabel inputLabel4;

		private C1.Win.InputPanel.InputNumericBox inputNumericBoxOverlap;

		private C1.Win.InputPanel.InputCheckBox inputCheckBoxPadding;

		private C1.Win.InputPanel.InputGroupHeader inputGroupHeader4;

		private C1.Win.InputPanel.InputGroupHeader inputGroupHeader5;

		private C1.Win.InputPanel.InputGroupHeader inputGroupHeader6;

		private C1.Win.InputPanel.InputLabel inputLabel6;

		private C1.Win.InputPanel.InputNumericBox inputNumericBoxSelFinale;

		private C1.Win.InputPanel.InputLabel inputLabel7;

		private C1.Win.InputPanel.InputNumericBox inputNumericBoxSelIniziale;

		private C1.Win.InputPanel.InputSeparator inputSeparator3;

		private C1.Win.InputPanel.InputButton inputButtonSelezioneAutomatica;

		private C1.Win.InputPanel.InputButton inputButtonDalGrafico;

		private C1.Win.InputPanel.InputButton inputButtonAggiungi;

		private C1.Win.InputPanel.InputButton inputButtonRimuovi;

		private C1.Win.InputPanel.InputSeparator inputSeparator4;

		private FlexGridControlHostSelezioneManuale flexGridControlHostSelezioneManuale1;

		private C1.Win.InputPanel.InputLabel inputLabel10;

		private C1.Win.InputPanel.InputNumericBox inputNumericBoxSHORT;

		private C1.Win.InputPanel.InputLabel inputLabel9;

		private C1.Win.InputPanel.InputNumericBox inputNumericBoxSuperiore;

		private C1.Win.InputPanel.InputLabel inputLabel8;

		private C1.Win.InputPanel.InputNumericBox inputNumericBoxInferiore;

		private C1.Win.InputPanel.InputCheckBox inputCheckBoxResiduali;

		private C1.Win.InputPanel.InputButton inputButtonFiltra;

		private Chart3D ChartMappaStazionarieta;

		private Chart2D ChartSpettri;

		private Chart2D ChartUD;

		private Chart3D ChartMappaDirezione;

		private C1DockingTabPage DockTabSpettrale;

		private C1.Win.InputPanel.C1InputPanel c1InputPanel3;

		private C1.Win.InputPanel.InputGroupHeader inputGroupHeader7;

		private C1.Win.InputPanel.InputGroupHeader inputGroupHeader8;

		private C1.Win.InputPanel.InputGroupHeader inputGroupHeader9;

		private C1.Win.InputPanel.InputLabel inputLabel11;

		private C1.Win.InputPanel.InputNumericBox inputNumericBoxFreqPasso;

		private C1.Win.InputPanel.InputLabel inputLabel13;

		private C1.Win.InputPanel.InputNumericBox inputNumericBoxFreqMassima;

		private C1.Win.InputPanel.InputLabel inputLabel12;

		private C1.Win.InputPanel.InputNumericBox inputNumericBoxFreqMinima;

		private FlexGridControlHostSelezioneSpettrale flexGridControlHostSelezioneSpettrale1;

		private C1.Win.InputPanel.InputLabel inputLabel14;

		private C1.Win.InputPanel.InputComboBox inputComboBoxTipoLisciamento;

		private C1.Win.InputPanel.InputOption inputOption1;

		private C1.Win.InputPanel.InputLabel inputLabel15;

		private C1.Win.InputPanel.InputNumericBox inputNumericBoxLisciamento;

		private C1DockingTabPage DockTabHV;

		private Chart2D ChartHV;

		private C1.Win.InputPanel.C1InputPanel c1InputPanel4;

		private C1.Win.InputPanel.InputGroupHeader inputGroupHeader10;

		private C1.Win.InputPanel.InputLabel inputLabel17;

		private C1.Win.InputPanel.InputLabel inputLabel19;

		private C1.Win.InputPanel.InputLabel inputLabel21;

		private C1.Win.InputPanel.InputSeparator inputSeparator5;

		private C1.Win.InputPanel.InputLabel inputLabel30;

		private C1.Win.InputPanel.InputLabel inputLabel31;

		private C1.Win.InputPanel.InputGroupHeader inputGroupHeader11;

		private C1.Win.InputPanel.InputLabel inputLabel23;

		private C1.Win.InputPanel.InputLabel inputLabel25;

		private C1.Win.InputPanel.InputLabel inputLabel27;

		private C1.Win.InputPanel.InputLabel inputLabel29;

		private C1.Win.InputPanel.InputLabel inputLabel33;

		private C1.Win.InputPanel.InputLabel inputLabel35;

		private C1.Win.InputPanel.InputSeparator inputSeparator6;

		private C1.Win.InputPanel.InputLabel inputLabel36;

		private C1.Win.InputPanel.InputLabel inputLabel37;

		private C1.Win.InputPanel.InputGroupHeader inputGroupHeader12;

		private C1.Win.InputPanel.InputLabel inputLabel38;

		private C1.Win.InputPanel.InputNumericBox inputNumericBoxModi;

		private C1.Win.InputPanel.InputButton inputButton7;

		private C1.Win.InputPanel.InputButton inputButton8;

		private C1.Win.InputPanel.InputButton inputButton6;

		private C1.Win.InputPanel.InputGroupHeader inputGroupHeader13;

		private C1.Win.InputPanel.InputLabel inputLabel39;

		private C1.Win.InputPanel.InputComboBox inputComboBoxTipoSomma;

		private C1.Win.InputPanel.InputOption inputOption2;

		private C1.Win.InputPanel.InputOption inputOption3;

		private C1.Win.InputPanel.InputOption inputOption4;

		private C1.Win.InputPanel.InputOption inputOption5;

		private C1.Win.InputPanel.InputOption inputOption6;

		private FlexGridControlHostModello flexGridControlHostModello1;

		private C1.Win.InputPanel.InputButton inputButtonAnalisi;

		private C1.Win.InputPanel.InputSeparator inputSeparator7;

		private C1.Win.InputPanel.InputGroupHeader inputGroupHeader14;

		private C1.Win.InputPanel.InputButton inputButtonApplicaTabSelezione;

		private C1.Win.InputPanel.InputGroupHeader inputGroupHeader15;

		private C1.Win.InputPanel.InputButton inputButtonApplicaTabSpettrale;

		private OpenFileDialog ofdTracce;

		private C1.Win.InputPanel.InputOption inputOption7;

		private C1.Win.InputPanel.InputOption inputOption8;

		private C1.Win.InputPanel.InputOption inputOption9;

		private C1.Win.InputPanel.InputGroupHeader inputGroupHeader16;

		private C1.Win.InputPanel.InputButton inputButtonTracceAccetta;

		private C1.Win.InputPanel.InputSeparator inputSeparator8;

		private C1.Win.InputPanel.InputButton inputButtonSelezioneRimuovi;

		private C1.Win.Ribbon.RibbonButton ribbonButtonOpzioni;

		private C1.Win.InputPanel.InputButton inputButtonTempoMassimo;

		private ContextMenuStrip contextMenuStripGrafici;

		private ToolStripMenuItem toolStripMenuItemOpzioniGrafici;

		private ToolStripSeparator toolStripSeparator1;

		private ToolStripMenuItem toolStripMenuItemMassimizza;

		private ToolStripMenuItem toolStripMenuItemRipristina;

		private C1.Win.InputPanel.InputButton inputButtonTabSpettraleAggiorna;

		private C1.Win.InputPanel.InputLabel inputLabel40;

		private C1.Win.InputPanel.InputNumericBox inputNumericBoxKonno;

		private C1.Win.Ribbon.RibbonProgressBar ribbonProgressBar1;

		private C1.Win.Ribbon.RibbonSeparator ribbonSeparator4;

		private C1.Win.Ribbon.RibbonLabel ribbonLabelEsecuzione;

		private C1.Win.Ribbon.RibbonSeparator ribbonSeparator6;

		private C1.Win.InputPanel.InputButton inputButtonInserisci;

		private C1.Win.InputPanel.InputGroupHeader inputGroupHeader17;

		private C1.Win.InputPanel.InputLabel inputLabel41;

		private C1.Win.InputPanel.InputLabel inputLabelMassimoHV;

		private C1.Win.InputPanel.InputLabel inputLabel43;

		private C1.Win.InputPanel.InputLabel inputLabelMassimoEllitticita;

		private C1.Win.Ribbon.RibbonTextBox ribbonTextBox1;

		private C1.Win.Ribbon.RibbonGroup rgEsportaGrafico;

		private C1.Win.Ribbon.RibbonGroup rgEsportaStampa;

		private C1.Win.Ribbon.RibbonGroup rgEsportaRelazione;

		private C1.Win.Ribbon.RibbonButton rbEsportaNumericoTraccie;

		private C1.Win.Ribbon.RibbonButton rbEsportaNumericoSpettri;

		private C1.Win.Ribbon.RibbonButton rbEsportaNumericoHV;

		private C1.Win.Ribbon.RibbonSplitButton rsbEsportaGraficoTracce;

		private C1.Win.Ribbon.RibbonButton rbEsportaGraficoSpettri;

		private C1.Win.Ribbon.RibbonButton rbEsportaGraficoHV;

		private C1.Win.Ribbon.RibbonButton rbEsportaGraficoMappaStaz;

		private C1.Win.Ribbon.RibbonButton rbEsportaGraficoMappaDir;

		private C1.Win.Ribbon.RibbonButton rbEsportaStampaSpettri;

		private C1.Win.Ribbon.RibbonButton rbEsportaStampaHV;

		private C1.Win.Ribbon.RibbonButton rbEsportaStampaMappaStaz;

		private C1.Win.Ribbon.RibbonButton rbEsportaStampaMappaDir;

		private C1.Win.Ribbon.RibbonButton rbEsportaRelazione;

		private C1.Win.Ribbon.RibbonButton rbEsportaGraficoTracceNS;

		private C1.Win.Ribbon.RibbonButton rbEsportaGraficoTracceEO;

		private C1.Win.Ribbon.RibbonButton rbEsportaGraficoTracceUD;

		private SaveFileDialog sfdEspotazioneNumerica;

		private SaveFileDialog sfdEsportazioneGrafica;

		private ToolStripSeparator toolStripSeparator2;

		private ToolStripMenuItem toolStripMenuItemEsporta;

		private C1.Win.Ribbon.RibbonSplitButton rsbEsportaStampaTraccie;

		private C1.Win.Ribbon.RibbonButton ribbonButtonEsportaStampaNS;

		private C1.Win.Ribbon.RibbonButton ribbonButtonEsportaStampaEO;

		private C1.Win.Ribbon.RibbonButton ribbonButtonEsportaStampaUD;

		private ToolStripMenuItem toolStripMenuItemStampa;

		private C1.Win.Ribbon.RibbonTab HelpRibbonTab;

		private C1.Win.Ribbon.RibbonGroup rgHelpRegistrazione;

		private C1.Win.Ribbon.RibbonButton rbHelpRegistrazione;

		private C1.Win.Ribbon.RibbonButton rbHelpWebContattaci;

		private C1.Win.Ribbon.RibbonSeparator ribbonSeparator9;

		private C1.Win.Ribbon.RibbonButton rbHelpWebAggiornamenti;

		private C1.Win.Ribbon.RibbonSeparator ribbonSeparator10;

		private C1.Win.Ribbon.RibbonButton rbHelpWebFaq;

		private C1.Win.Ribbon.RibbonSeparator ribbonSeparator11;

		private C1.Win.Ribbon.RibbonButton rbHelpWebDormeto;

		private C1.Win.Ribbon.RibbonGroup rgHelpHelp;

		private C1.Win.Ribbon.RibbonButton rbHelpHelpHelp;

		private C1.Win.Ribbon.RibbonSeparator ribbonSeparator12;

		private C1.Win.Ribbon.RibbonButton rbHelpHelpInformazione;

		private C1.Win.InputPanel.InputLabel inputLabel42;

		private C1.Win.InputPanel.InputLabel inputLabelvs30;

		private C1.Win.Ribbon.RibbonGroup rgEsecuzione;

		private C1.Win.Ribbon.RibbonButton rbHomeInterrompi;

		private C1.Win.InputPanel.InputRadioButton inputRadioButtonManuale;

		private C1.Win.InputPanel.InputRadioButton inputRadioButtonAutomatico;

		private C1.Win.InputPanel.InputGroupHeader inputGroupHeader18;

		private C1.Win.InputPanel.InputLabel inputLabel44;

		private C1.Win.InputPanel.InputLabel inputLabelMisfit;

		private C1.Win.InputPanel.InputCheckBox inputCheckBoxVelCrescenti;

		private C1.Win.InputPanel.InputCheckBox inputCheckBoxRiproducibile;

		private C1.Win.InputPanel.InputLabel inputLabel45;

		private C1.Win.InputPanel.InputNumericBox inputNumericBoxMaxIter;

		private C1.Win.InputPanel.InputLabel inputLabelStendimento;

		private C1.Win.InputPanel.InputNumericBox inputNumericBoxStendimento;

		private C1.Win.InputPanel.InputCheckBox inputCheckBoxPiuModelli;

		private C1.Win.InputPanel.InputButton inputButtonMemorizzaModello;

		private C1.Win.InputPanel.InputButton inputButtonRimuoviModello;

		private C1.Win.InputPanel.InputSeparator inputSeparator9;

		private FlexGridModelliControlHost flexGridModelliControlHost1;

		private Chart2D ChartProfilo;

		private Panel panelStratigrafia;

		private C1.Win.Ribbon.RibbonButton rbEsportaGraficoProfilo;

		private C1.Win.InputPanel.InputImage inputImage1;

		private C1.Win.InputPanel.InputImage inputImage2;

		private C1.Win.InputPanel.InputImage inputImage3;

		private C1.Win.InputPanel.InputImage inputImage4;

		private C1.Win.InputPanel.InputImage inputImage5;

		private C1.Win.InputPanel.InputImage inputImage6;

		private C1.Win.InputPanel.InputImage inputImage7;

		private C1.Win.InputPanel.InputImage inputImage8;

		private C1.Win.InputPanel.InputImage inputImage9;

		private C1.Win.Ribbon.RibbonButton rbEsportaStampaProfilo;

		private Dormeto.WebBrowser.GSControlWebBrowser WB;

		private C1.Win.Ribbon.RibbonButton rbMenuEsci;

		private C1.Win.Ribbon.RibbonSeparator ribbonSeparator8;

		private C1.Win.InputPanel.InputLabel inputLabel20;

		/// <summary>
		/// The preview dialog, print document, printer dialog and page setup dialog are the stock
		/// Windows Forms and System.Drawing.Printing printing types, held as separate fields.
		/// </summary>
		private PrintPreviewDialog ppdStampa;

		private PrintDocument pdStampa;

		private C1.Win.Ribbon.RibbonMenu rmMenuStampa;

		private C1.Win.Ribbon.RibbonButton rbMenuStampante;

		private C1.Win.Ribbon.RibbonButton rbMenuPagina;

		private PrintDialog pdStampante;

		private PageSetupDialog psdPagina;

		private C1.Win.Ribbon.RibbonGroup rgHomeStudio;

		private C1.Win.Ribbon.RibbonButton rbHomeStudioDatiStudio;

		private C1DockingTabPage DockTabGenerale;

		private TableLayoutPanel c1InputPanel5;

		private Label inputGroupHeader1;

		private Label inputLabel2;

		private TextBox InputTextBoxNomeProgetto;

		private Label inputLabel46;

		private TextBox inputTextBoxCommittente;

		private Label inputLabel34;

		private TextBox inputTextBoxCantiere;

		private Label inputLabel1;

		private TextBox inputTextBoxLocalita;

		private Label inputLabel28;

		private TextBox inputTextBoxOperatore;

		private Label inputLabel26;

		private TextBox inputTextBoxResponsabile;

		private Label inputLabel24;

		private DateTimePicker inputDatePickerData;

		private Label inputLabel32;

		private TextBox inputTextBoxZona;

		private Button inputButtonCercaLocalizzazione;

		private Label inputLabel16;

		private TextBox inputTextBoxLatitudine;

		private Label inputLabel18;

		private TextBox inputTextBoxLongitudine;

		private Button inputButtonCercaCoordinate;

		private Label inputLabel22;

		private TextBox inputTextBoxAltitudine;

		private OpenFileDialog ofdXML;

		private C1.Win.InputPanel.InputButton inputButtonImporta;

		private C1.Win.Ribbon.RibbonSeparator ribbonSeparator13;

		private C1.Win.InputPanel.InputNumericBox inputNumericBoxTapering;

		private C1.Win.InputPanel.InputCheckBox inputCheckBoxTapering;

		private C1.Win.Ribbon.RibbonButton configRibbonButtonLingua;

		private C1.Win.Ribbon.RibbonButton rbHelpLanguage;

		private Panel panelChartNS;

		private TrackBar ZoomBarChartNS;

		private Panel panelChartEO;

		private TrackBar ZoomBarChartEO;

		private Panel panelChartV;

		private TrackBar ZoomBarChartV;

		private C1.Win.Ribbon.RibbonButton RibbonButtonAggiornamento;

		private C1.Win.Ribbon.RibbonSeparator ribbonSeparator15;

		private C1.Win.Ribbon.RibbonSeparator ribbonSeparator16;

		private C1.Win.Ribbon.RibbonSeparator ribbonSeparator14;

		private C1.Win.Ribbon.RibbonButton RibbonButtonVersioneEControllo2;

		private C1.Win.Ribbon.RibbonButton ribbonButton1;

		private ContextMenuStrip contextMenuStripGrafici2;

		private ToolStripMenuItem toolStripMenuItem1;

		private ToolStripSeparator toolStripSeparator3;

		private ToolStripMenuItem toolStripMenuMassimizza2;

		private ToolStripMenuItem toolStripMenuRipristina2;

		private ToolStripSeparator toolStripSeparator4;

		private ToolStripMenuItem toolStripMenuItem4;

		private ToolStripMenuItem toolStripMenuItem5;

		private ToolStripMenuItem curveDiFiduciaToolStripMenuItem;

		private ToolStripMenuItem modelliToolStripMenuItem;

		private ToolStripMenuItem ellitticitàToolStripMenuItem;

		private ToolStripSeparator toolStripMenuItem6;

		private Panel panel2;

		private Panel panel3;

		private Panel panel4;

		private Panel panel5;

		private Panel panel6;

		private ToolStripSeparator toolStripMenuItem2;

		private ToolStripMenuItem esportaHVInCsvToolStripMenuItem;

		private ContextMenuStrip contextMenuStrip1;

		private ToolStripMenuItem copiaToolStripMenuItem;

		private ToolStripMenuItem visualizzaToolStripMenuItem;

		private ToolStripMenuItem spettroScalaAssolutaDirezionalita;

		private ToolStripMenuItem spettroScalaRelativaDirezionalita;

		private ToolTip toolTip1;

		private C1.Win.Ribbon.RibbonButton ribbonButtonApriCartellaPrincipale;

		private C1.Win.Ribbon.RibbonButton ribbonButtonInviaEmail;

		private C1.Win.Ribbon.RibbonSeparator ribbonSeparator17;

		private C1.Win.InputPanel.InputLabel inputLabel47;

		private C1.Win.InputPanel.InputNumericBox inputNumericBoxPianoPosa;

		private C1.Win.Ribbon.RibbonGroup ribbonGroup1;

		private C1.Win.Ribbon.RibbonButton ribbonButton2;

		private C1.Win.Ribbon.RibbonGroup ribbonGroup3;

		private C1.Win.SuperTooltip.C1SuperTooltip c1SuperTooltip1;

		private C1.Win.Ribbon.RibbonButton RibbonLabelVersione;

		private C1.Win.Ribbon.RibbonButton StatusButtonLanguage;

		/// <summary>
		/// A NotifyIcon shows a notification-area icon only while its Visible property is true. It
		/// is a component and not a control, so it does not sit in the form's Controls collection.
		/// </summary>
		private NotifyIcon notifyIcon1;

		private C1.Win.Ribbon.RibbonSeparator ribbonSeparator5;
		private ToolStripMenuItem normalizzaEllitticitàToolStripMenuItem;
		private C1.Win.Ribbon.RibbonBottomToolBar ribbonBottomToolBar1;
		private C1.Win.Ribbon.RibbonTopToolBar ribbonTopToolBar1;
		private C1.Win.InputPanel.InputButton inputButton1;

		/// <summary>
		/// 1500 by 830 gives a width-to-height ratio of about 1.81 to 1. Changing only one of the
		/// pair changes that ratio.
		/// </summary>
		private const int QR_LARGHEZZA = 1500;
		private const int QR_ALTEZZA = 830;

		/// <summary>
		/// Equal to SUGG_PROFONDITA_VS30 (30.0) but independent of it, so the two can drift apart
		/// if only one is edited.
		/// </summary>
		private const double QR_PROFONDITA_MAX = 30.0;

		/// <summary>
		/// Declared as a double, like QR_PROFONDITA_MAX, so arithmetic with integer operands is
		/// carried out in floating point and never in integer division.
		/// </summary>
		private const double QR_VS_SUBSTRATO = 800.0;

		private C1ThemeController _themeController;
	}
}
