/*
 * Configures the export, print and help ribbon items, the status bar, and the general-data input
 * tab.
 */
namespace Easy_HVSR
{
    public partial class FMain : C1.Win.Ribbon.C1RibbonForm
    {
        /// <summary>
        /// Every referenced control must already exist, or this throws NullReferenceException.
        /// </summary>
        void InitializeComponentPart2()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FMain));
            ((System.Collections.ObjectModel.Collection<C1.Framework.C1Icon>)((C1.Win.Ribbon.RibbonIconItem)this.rbEsportaNumericoHV).IconSet).Add(
                new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.ControlChart));

            ((C1.Win.Ribbon.RibbonItem)(this.rbEsportaNumericoHV)).Name = "rbEsportaNumericoHV";
            ((C1.Win.Ribbon.RibbonItem)(this.rbEsportaNumericoHV)).Tag = "5008";
            this.rbEsportaNumericoHV.Text = "H/V";
            this.rbEsportaNumericoHV.Click += new System.EventHandler(this.rbEsportaNumericoHV_Click);

            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.rgEsportaGrafico.Items)).Add(this.rsbEsportaGraficoTracce);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.rgEsportaGrafico.Items)).Add(this.rbEsportaGraficoSpettri);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.rgEsportaGrafico.Items)).Add(this.rbEsportaGraficoHV);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.rgEsportaGrafico.Items)).Add(this.rbEsportaGraficoMappaStaz);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.rgEsportaGrafico.Items)).Add(this.rbEsportaGraficoMappaDir);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.rgEsportaGrafico.Items)).Add(this.rbEsportaGraficoProfilo);
            this.rgEsportaGrafico.Name = "rgEsportaGrafico";
            this.rgEsportaGrafico.Tag = "5009";
            this.rgEsportaGrafico.Text = "Grafico";

            ((System.Collections.ObjectModel.Collection<C1.Framework.C1Icon>)((C1.Win.Ribbon.RibbonIconItem)this.rsbEsportaGraficoTracce).IconSet).Add(
                new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.ButtonTaskOfficeDiagnostic));
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(((C1.Win.Ribbon.RibbonDropDownBase)this.rsbEsportaGraficoTracce).Items)).Add(this.rbEsportaGraficoTracceNS);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(((C1.Win.Ribbon.RibbonDropDownBase)this.rsbEsportaGraficoTracce).Items)).Add(this.rbEsportaGraficoTracceEO);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(((C1.Win.Ribbon.RibbonDropDownBase)this.rsbEsportaGraficoTracce).Items)).Add(this.rbEsportaGraficoTracceUD);
            ((C1.Win.Ribbon.RibbonItem)(this.rsbEsportaGraficoTracce)).Name = "rsbEsportaGraficoTracce";
            ((C1.Win.Ribbon.RibbonItem)(this.rsbEsportaGraficoTracce)).Tag = "2501";
            this.rsbEsportaGraficoTracce.Text = "Tracce";

            ((C1.Win.Ribbon.RibbonItem)(this.rbEsportaGraficoTracceNS)).Name = "rbEsportaGraficoTracceNS";
            this.rbEsportaGraficoTracceNS.Text = "Nord-Sud";
            ((C1.Win.Ribbon.RibbonItem)(this.rbEsportaGraficoTracceEO)).Name = "rbEsportaGraficoTracceEO";
            this.rbEsportaGraficoTracceEO.Text = "Est-Ovest";
            ((C1.Win.Ribbon.RibbonItem)(this.rbEsportaGraficoTracceUD)).Name = "rbEsportaGraficoTracceUD";
            this.rbEsportaGraficoTracceUD.Text = "Verticale";

            ((System.Collections.ObjectModel.Collection<C1.Framework.C1Icon>)((C1.Win.Ribbon.RibbonIconItem)this.rbEsportaGraficoSpettri).IconSet).Add(
                new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.ChartTypeAreaInsertGallery));

            ((C1.Win.Ribbon.RibbonItem)(this.rbEsportaGraficoSpettri)).Name = "rbEsportaGraficoSpettri";
            ((C1.Win.Ribbon.RibbonItem)(this.rbEsportaGraficoSpettri)).Tag = "5007";
            this.rbEsportaGraficoSpettri.Text = "Spettri medi";
            this.rbEsportaGraficoSpettri.Click += new System.EventHandler(this.rbEsportaGraficoSpettri_Click);

            ((System.Collections.ObjectModel.Collection<C1.Framework.C1Icon>)((C1.Win.Ribbon.RibbonIconItem)this.rbEsportaGraficoHV).IconSet).Add(
                new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.ControlChart));

            ((C1.Win.Ribbon.RibbonItem)(this.rbEsportaGraficoHV)).Name = "rbEsportaGraficoHV";
            ((C1.Win.Ribbon.RibbonItem)(this.rbEsportaGraficoHV)).Tag = "5008";
            this.rbEsportaGraficoHV.Text = "H/V";
            this.rbEsportaGraficoHV.Click += new System.EventHandler(this.rbEsportaGraficoHV_Click);

            ((System.Collections.ObjectModel.Collection<C1.Framework.C1Icon>)((C1.Win.Ribbon.RibbonIconItem)this.rbEsportaGraficoMappaStaz).IconSet).Add(
                new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.AppointmentColorDialog));

            ((C1.Win.Ribbon.RibbonItem)(this.rbEsportaGraficoMappaStaz)).Name = "rbEsportaGraficoMappaStaz";
            ((C1.Win.Ribbon.RibbonItem)(this.rbEsportaGraficoMappaStaz)).Tag = "5010";
            this.rbEsportaGraficoMappaStaz.Text = "Mappa stazionarietà";
            this.rbEsportaGraficoMappaStaz.Click += new System.EventHandler(this.rbEsportaGraficoMappaStaz_Click);

            ((System.Collections.ObjectModel.Collection<C1.Framework.C1Icon>)((C1.Win.Ribbon.RibbonIconItem)this.rbEsportaGraficoMappaDir).IconSet).Add(
                new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.ConditionalFormattingColorScalesGallery));

            ((C1.Win.Ribbon.RibbonItem)(this.rbEsportaGraficoMappaDir)).Name = "rbEsportaGraficoMappaDir";
            ((C1.Win.Ribbon.RibbonItem)(this.rbEsportaGraficoMappaDir)).Tag = "5011";
            this.rbEsportaGraficoMappaDir.Text = "Mappa direzionalità";
            this.rbEsportaGraficoMappaDir.Click += new System.EventHandler(this.rbEsportaGraficoMappaDir_Click);

            ((System.Collections.ObjectModel.Collection<C1.Framework.C1Icon>)((C1.Win.Ribbon.RibbonIconItem)this.rbEsportaGraficoProfilo).IconSet).Add(
                new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.ChartTypeBarInsertGallery));

            ((C1.Win.Ribbon.RibbonItem)(this.rbEsportaGraficoProfilo)).Name = "rbEsportaGraficoProfilo";
            ((C1.Win.Ribbon.RibbonItem)(this.rbEsportaGraficoProfilo)).Tag = "5012";
            this.rbEsportaGraficoProfilo.Text = "Profilo velocità";
            this.rbEsportaGraficoProfilo.Click += new System.EventHandler(this.rbEsportaGraficoProfilo_Click);

            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.rgEsportaStampa.Items)).Add(this.rsbEsportaStampaTraccie);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.rgEsportaStampa.Items)).Add(this.rbEsportaStampaSpettri);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.rgEsportaStampa.Items)).Add(this.rbEsportaStampaHV);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.rgEsportaStampa.Items)).Add(this.rbEsportaStampaMappaStaz);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.rgEsportaStampa.Items)).Add(this.rbEsportaStampaMappaDir);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.rgEsportaStampa.Items)).Add(this.rbEsportaStampaProfilo);
            this.rgEsportaStampa.Name = "rgEsportaStampa";
            this.rgEsportaStampa.Tag = "5013";
            this.rgEsportaStampa.Text = "Stampa";

            ((System.Collections.ObjectModel.Collection<C1.Framework.C1Icon>)((C1.Win.Ribbon.RibbonIconItem)this.rsbEsportaStampaTraccie).IconSet).Add(
                new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.ButtonTaskOfficeDiagnostic));
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(((C1.Win.Ribbon.RibbonDropDownBase)this.rsbEsportaStampaTraccie).Items)).Add(this.ribbonButtonEsportaStampaNS);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(((C1.Win.Ribbon.RibbonDropDownBase)this.rsbEsportaStampaTraccie).Items)).Add(this.ribbonButtonEsportaStampaEO);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(((C1.Win.Ribbon.RibbonDropDownBase)this.rsbEsportaStampaTraccie).Items)).Add(this.ribbonButtonEsportaStampaUD);
            ((C1.Win.Ribbon.RibbonItem)(this.rsbEsportaStampaTraccie)).Name = "rsbEsportaStampaTraccie";
            ((C1.Win.Ribbon.RibbonItem)(this.rsbEsportaStampaTraccie)).Tag = "2501";
            this.rsbEsportaStampaTraccie.Text = "Tracce";

            ((C1.Win.Ribbon.RibbonItem)(this.ribbonButtonEsportaStampaNS)).Name = "ribbonButtonEsportaStampaNS";
            this.ribbonButtonEsportaStampaNS.Text = "Nord-Sud";
            ((C1.Win.Ribbon.RibbonItem)(this.ribbonButtonEsportaStampaEO)).Name = "ribbonButtonEsportaStampaEO";
            this.ribbonButtonEsportaStampaEO.Text = "Est-Ovest";
            ((C1.Win.Ribbon.RibbonItem)(this.ribbonButtonEsportaStampaUD)).Name = "ribbonButtonEsportaStampaUD";
            this.ribbonButtonEsportaStampaUD.Text = "Verticale";

            ((System.Collections.ObjectModel.Collection<C1.Framework.C1Icon>)((C1.Win.Ribbon.RibbonIconItem)this.rbEsportaStampaSpettri).IconSet).Add(
                new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.ChartTypeAreaInsertGallery));

            ((C1.Win.Ribbon.RibbonItem)(this.rbEsportaStampaSpettri)).Name = "rbEsportaStampaSpettri";
            ((C1.Win.Ribbon.RibbonItem)(this.rbEsportaStampaSpettri)).Tag = "5007";
            this.rbEsportaStampaSpettri.Text = "Spettri medi";
            this.rbEsportaStampaSpettri.Click += new System.EventHandler(this.StampaGraficiChart_Click);

            ((System.Collections.ObjectModel.Collection<C1.Framework.C1Icon>)((C1.Win.Ribbon.RibbonIconItem)this.rbEsportaStampaHV).IconSet).Add(
                new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.ControlChart));

            ((C1.Win.Ribbon.RibbonItem)(this.rbEsportaStampaHV)).Name = "rbEsportaStampaHV";
            ((C1.Win.Ribbon.RibbonItem)(this.rbEsportaStampaHV)).Tag = "5008";
            this.rbEsportaStampaHV.Text = "H/V";
            this.rbEsportaStampaHV.Click += new System.EventHandler(this.StampaGraficiChart_Click);

            ((System.Collections.ObjectModel.Collection<C1.Framework.C1Icon>)((C1.Win.Ribbon.RibbonIconItem)this.rbEsportaStampaMappaStaz).IconSet).Add(
                new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.AppointmentColorDialog));

            ((C1.Win.Ribbon.RibbonItem)(this.rbEsportaStampaMappaStaz)).Name = "rbEsportaStampaMappaStaz";
            ((C1.Win.Ribbon.RibbonItem)(this.rbEsportaStampaMappaStaz)).Tag = "5010";
            this.rbEsportaStampaMappaStaz.Text = "Mappa Stazionarietà";
            this.rbEsportaStampaMappaStaz.Click += new System.EventHandler(this.StampaGraficiMappe_Click);

            ((System.Collections.ObjectModel.Collection<C1.Framework.C1Icon>)((C1.Win.Ribbon.RibbonIconItem)this.rbEsportaStampaMappaDir).IconSet).Add(
                new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.ConditionalFormattingColorScalesGallery));

            ((C1.Win.Ribbon.RibbonItem)(this.rbEsportaStampaMappaDir)).Name = "rbEsportaStampaMappaDir";
            ((C1.Win.Ribbon.RibbonItem)(this.rbEsportaStampaMappaDir)).Tag = "5011";
            this.rbEsportaStampaMappaDir.Text = "Mappa direzionalità";
            this.rbEsportaStampaMappaDir.Click += new System.EventHandler(this.StampaGraficiMappe_Click);

            ((System.Collections.ObjectModel.Collection<C1.Framework.C1Icon>)((C1.Win.Ribbon.RibbonIconItem)this.rbEsportaStampaProfilo).IconSet).Add(
                new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.ChartTypeBarInsertGallery));

            ((C1.Win.Ribbon.RibbonItem)(this.rbEsportaStampaProfilo)).Name = "rbEsportaStampaProfilo";
            ((C1.Win.Ribbon.RibbonItem)(this.rbEsportaStampaProfilo)).Tag = "5012";
            this.rbEsportaStampaProfilo.Text = "Profilo velocità";
            this.rbEsportaStampaProfilo.Click += new System.EventHandler(this.StampaGraficiChart_Click);

            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.rgEsportaRelazione.Items)).Add(this.rbEsportaRelazione);
            this.rgEsportaRelazione.Name = "rgEsportaRelazione";
            this.rgEsportaRelazione.Tag = "1607";
            this.rgEsportaRelazione.Text = "Relazione";

            ((System.Collections.ObjectModel.Collection<C1.Framework.C1Icon>)((C1.Win.Ribbon.RibbonIconItem)this.rbEsportaRelazione).IconSet).Add(
                new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.DropCapOptionsDialog));

            ((C1.Win.Ribbon.RibbonItem)(this.rbEsportaRelazione)).Name = "rbEsportaRelazione";
            ((C1.Win.Ribbon.RibbonItem)(this.rbEsportaRelazione)).Tag = "1607";
            this.rbEsportaRelazione.Text = "Relazione";
            this.rbEsportaRelazione.Click += new System.EventHandler(this.rbEsportaRelazione_Click);

            this.HelpRibbonTab.Groups.Add(this.ribbonGroup1);
            this.HelpRibbonTab.Groups.Add(this.rgHelpHelp);
            this.HelpRibbonTab.Groups.Add(this.ribbonGroup3);
            this.HelpRibbonTab.Groups.Add(this.rgHelpRegistrazione);
            this.HelpRibbonTab.Name = "HelpRibbonTab";
            this.HelpRibbonTab.Tag = "815";
            this.HelpRibbonTab.Text = "?";

            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.ribbonGroup1.Items)).Add(this.ribbonButton2);
            this.ribbonGroup1.Name = "ribbonGroup1";
            this.ribbonGroup1.Tag = "1300";
            this.ribbonGroup1.Text = "Seleziona lingua";

            ((System.Collections.ObjectModel.Collection<C1.Framework.C1Icon>)((C1.Win.Ribbon.RibbonIconItem)this.ribbonButton2).IconSet).Add(
                new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.Lingua));

            this.ribbonButton2.Name = "ribbonButton2";
            this.ribbonButton2.Tag = "1300";
            this.ribbonButton2.Text = "Seleziona lingua";
            this.ribbonButton2.Click += new System.EventHandler(this.ribbonButton2_Click_1);

            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.rgHelpHelp.Items)).Add(this.rbHelpLanguage);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.rgHelpHelp.Items)).Add(this.ribbonSeparator12);
            this.rgHelpHelp.Name = "rgHelpHelp";
            this.rgHelpHelp.Tag = "815";
            this.rgHelpHelp.Text = "Help";
            this.rgHelpHelp.Visible = false;

            ((System.Collections.ObjectModel.Collection<C1.Framework.C1Icon>)((C1.Win.Ribbon.RibbonIconItem)this.rbHelpLanguage).IconSet).Add(
                new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.Language_skills_32));
            ((System.Collections.ObjectModel.Collection<C1.Framework.C1Icon>)((C1.Win.Ribbon.RibbonIconItem)this.rbHelpLanguage).IconSet).Add(
                new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.Language_skills_32));

            ((C1.Win.Ribbon.RibbonItem)(this.rbHelpLanguage)).Name = "rbHelpLanguage";
            ((C1.Win.Ribbon.RibbonItem)(this.rbHelpLanguage)).Tag = "1300";
            this.rbHelpLanguage.Text = "Cambia lingua";
            this.rbHelpLanguage.Click += new System.EventHandler(this.rbHelpLanguage_Click);

            ((C1.Win.Ribbon.RibbonItem)(this.ribbonSeparator12)).Name = "ribbonSeparator12";

            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.ribbonGroup3.Items)).Add(this.rbHelpWebContattaci);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.ribbonGroup3.Items)).Add(this.ribbonSeparator16);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.ribbonGroup3.Items)).Add(this.rbHelpWebAggiornamenti);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.ribbonGroup3.Items)).Add(this.ribbonSeparator15);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.ribbonGroup3.Items)).Add(this.RibbonButtonVersioneEControllo2);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.ribbonGroup3.Items)).Add(this.ribbonSeparator9);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.ribbonGroup3.Items)).Add(this.rbHelpWebFaq);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.ribbonGroup3.Items)).Add(this.ribbonSeparator10);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.ribbonGroup3.Items)).Add(this.ribbonButton1);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.ribbonGroup3.Items)).Add(this.ribbonSeparator11);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.ribbonGroup3.Items)).Add(this.rbHelpWebDormeto);
            this.ribbonGroup3.Name = "ribbonGroup3";
            this.ribbonGroup3.Text = "Web";

            ((System.Collections.ObjectModel.Collection<C1.Framework.C1Icon>)((C1.Win.Ribbon.RibbonIconItem)this.rbHelpWebContattaci).IconSet).Add(
                new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, ((global::System.Drawing.Image)(resources.GetObject("rbHelpWebContattaci.IconSet")))));
            ((System.Collections.ObjectModel.Collection<C1.Framework.C1Icon>)((C1.Win.Ribbon.RibbonIconItem)this.rbHelpWebContattaci).IconSet).Add(
                new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, ((global::System.Drawing.Image)(resources.GetObject("rbHelpWebContattaci.IconSet1")))));

            ((C1.Win.Ribbon.RibbonItem)(this.rbHelpWebContattaci)).Name = "rbHelpWebContattaci";
            ((C1.Win.Ribbon.RibbonItem)(this.rbHelpWebContattaci)).Tag = "819";
            this.rbHelpWebContattaci.Text = "Contattaci";
            this.rbHelpWebContattaci.Visible = false;
            this.rbHelpWebContattaci.Click += new System.EventHandler(this.rbHelpWebContattaci_Click);

            ((C1.Win.Ribbon.RibbonItem)(this.ribbonSeparator16)).Name = "ribbonSeparator16";
            this.ribbonSeparator16.Visible = false;

            ((System.Collections.ObjectModel.Collection<C1.Framework.C1Icon>)((C1.Win.Ribbon.RibbonIconItem)this.rbHelpWebAggiornamenti).IconSet).Add(
                new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, ((global::System.Drawing.Image)(resources.GetObject("rbHelpWebAggiornamenti.IconSet")))));
            ((System.Collections.ObjectModel.Collection<C1.Framework.C1Icon>)((C1.Win.Ribbon.RibbonIconItem)this.rbHelpWebAggiornamenti).IconSet).Add(
                new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, ((global::System.Drawing.Image)(resources.GetObject("rbHelpWebAggiornamenti.IconSet1")))));

            ((C1.Win.Ribbon.RibbonItem)(this.rbHelpWebAggiornamenti)).Name = "rbHelpWebAggiornamenti";
            ((C1.Win.Ribbon.RibbonItem)(this.rbHelpWebAggiornamenti)).Tag = "";
            this.rbHelpWebAggiornamenti.Text = "RSS";
            this.rbHelpWebAggiornamenti.Visible = false;
            this.rbHelpWebAggiornamenti.Click += new System.EventHandler(this.rbHelpWebAggiornamenti_Click);

            ((C1.Win.Ribbon.RibbonItem)(this.ribbonSeparator15)).Name = "ribbonSeparator15";
            this.ribbonSeparator15.Visible = false;

            ((System.Collections.ObjectModel.Collection<C1.Framework.C1Icon>)((C1.Win.Ribbon.RibbonIconItem)this.RibbonButtonVersioneEControllo2).IconSet).Add(
                new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.Versione_e_controllo_aggiornamento));

            ((C1.Win.Ribbon.RibbonItem)(this.RibbonButtonVersioneEControllo2)).Name = "RibbonButtonVersioneEControllo2";
            ((C1.Win.Ribbon.RibbonItem)(this.RibbonButtonVersioneEControllo2)).Tag = "830";
            this.RibbonButtonVersioneEControllo2.Text = "Versione e controllo aggiornamento";
            this.RibbonButtonVersioneEControllo2.Click += new System.EventHandler(this.RibbonButtonVersioneEControllo_Click);

            ((C1.Win.Ribbon.RibbonItem)(this.ribbonSeparator9)).Name = "ribbonSeparator9";

            ((System.Collections.ObjectModel.Collection<C1.Framework.C1Icon>)((C1.Win.Ribbon.RibbonIconItem)this.rbHelpWebFaq).IconSet).Add(
                new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.SuggestPivot));

            ((C1.Win.Ribbon.RibbonItem)(this.rbHelpWebFaq)).Name = "rbHelpWebFaq";
            ((C1.Win.Ribbon.RibbonItem)(this.rbHelpWebFaq)).Tag = "5015";
            this.rbHelpWebFaq.Text = "FAQ";
            this.rbHelpWebFaq.Visible = false;
            this.rbHelpWebFaq.Click += new System.EventHandler(this.rbHelpWebFaq_Click);

            ((C1.Win.Ribbon.RibbonItem)(this.ribbonSeparator10)).Name = "ribbonSeparator10";
            this.ribbonSeparator10.Visible = false;

            ((System.Collections.ObjectModel.Collection<C1.Framework.C1Icon>)((C1.Win.Ribbon.RibbonIconItem)this.ribbonButton1).IconSet).Add(
                new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.Supporto_ex_ticket_));

            ((C1.Win.Ribbon.RibbonItem)(this.ribbonButton1)).Name = "ribbonButton1";
            this.ribbonButton1.Text = "Ticket";
            this.ribbonButton1.Click += new System.EventHandler(this.ribbonButton1_Click);

            ((C1.Win.Ribbon.RibbonItem)(this.ribbonSeparator11)).Name = "ribbonSeparator11";
            this.ribbonSeparator11.Visible = false;

            ((System.Collections.ObjectModel.Collection<C1.Framework.C1Icon>)((C1.Win.Ribbon.RibbonIconItem)this.rbHelpWebDormeto).IconSet).Add(
                new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.Dormeto_online));

            ((C1.Win.Ribbon.RibbonItem)(this.rbHelpWebDormeto)).Name = "rbHelpWebDormeto";
            ((C1.Win.Ribbon.RibbonItem)(this.rbHelpWebDormeto)).Tag = "833";
            this.rbHelpWebDormeto.Text = "Dormeto Online";
            this.rbHelpWebDormeto.Visible = false;
            this.rbHelpWebDormeto.Click += new System.EventHandler(this.rbHelpWebDormeto_Click);

            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.rgHelpRegistrazione.Items)).Add(this.rbHelpHelpHelp);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.rgHelpRegistrazione.Items)).Add(this.ribbonSeparator14);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.rgHelpRegistrazione.Items)).Add(this.rbHelpHelpInformazione);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.rgHelpRegistrazione.Items)).Add(this.ribbonSeparator5);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.rgHelpRegistrazione.Items)).Add(this.rbHelpRegistrazione);
            this.rgHelpRegistrazione.Name = "rgHelpRegistrazione";
            this.rgHelpRegistrazione.Tag = "815";
            this.rgHelpRegistrazione.Text = "Help";

            ((System.Collections.ObjectModel.Collection<C1.Framework.C1Icon>)((C1.Win.Ribbon.RibbonIconItem)this.rbHelpHelpHelp).IconSet).Add(
                new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.Help_in_linea));

            ((C1.Win.Ribbon.RibbonItem)(this.rbHelpHelpHelp)).Name = "rbHelpHelpHelp";
            ((C1.Win.Ribbon.RibbonItem)(this.rbHelpHelpHelp)).Tag = "815";
            this.rbHelpHelpHelp.Text = "Help...";
            this.rbHelpHelpHelp.Click += new System.EventHandler(this.rbHelpHelpHelp_Click);

            ((C1.Win.Ribbon.RibbonItem)(this.ribbonSeparator14)).Name = "ribbonSeparator14";

            ((System.Collections.ObjectModel.Collection<C1.Framework.C1Icon>)((C1.Win.Ribbon.RibbonIconItem)this.rbHelpHelpInformazione).IconSet).Add(
                new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.Informazioni));

            ((C1.Win.Ribbon.RibbonItem)(this.rbHelpHelpInformazione)).Name = "rbHelpHelpInformazione";
            ((C1.Win.Ribbon.RibbonItem)(this.rbHelpHelpInformazione)).Tag = "834";
            this.rbHelpHelpInformazione.Text = "Informazioni sul programma";
            this.rbHelpHelpInformazione.Click += new System.EventHandler(this.rbHelpHelpInformazione_Click);

            ((C1.Win.Ribbon.RibbonItem)(this.ribbonSeparator5)).Name = "ribbonSeparator5";

            ((System.Collections.ObjectModel.Collection<C1.Framework.C1Icon>)((C1.Win.Ribbon.RibbonIconItem)this.rbHelpRegistrazione).IconSet).Add(
                new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.Registrazione));

            ((C1.Win.Ribbon.RibbonItem)(this.rbHelpRegistrazione)).Name = "rbHelpRegistrazione";
            ((C1.Win.Ribbon.RibbonItem)(this.rbHelpRegistrazione)).Tag = "823";
            this.rbHelpRegistrazione.Text = "Registrazione";
            this.rbHelpRegistrazione.Click += new System.EventHandler(this.rbHelpRegistrazione_Click);

            ((C1.Win.Ribbon.RibbonItem)(this.ribbonTopToolBar1)).Name = "ribbonTopToolBar1";

            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.RibbonStatusBar.LeftPaneItems)).Add(this.ribbonLabelEsecuzione);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.RibbonStatusBar.LeftPaneItems)).Add(this.ribbonSeparator4);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.RibbonStatusBar.LeftPaneItems)).Add(this.ribbonProgressBar1);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.RibbonStatusBar.LeftPaneItems)).Add(this.ribbonSeparator6);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.RibbonStatusBar.LeftPaneItems)).Add(this.ribbonTextBox1);
            this.RibbonStatusBar.Location = new System.Drawing.Point(0, 827);
            this.RibbonStatusBar.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.RibbonStatusBar.Name = "RibbonStatusBar";
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.RibbonStatusBar.RightPaneItems)).Add(this.RibbonLabelVersione);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.RibbonStatusBar.RightPaneItems)).Add(this.StatusButtonLanguage);
            ((C1.Win.Ribbon.RibbonItemCollectionBase)(this.RibbonStatusBar.RightPaneItems)).Add(this.RibbonButtonAggiornamento);
            this.RibbonStatusBar.Size = new System.Drawing.Size(1117, 22);
            this.RibbonStatusBar.SizingGrip = false;

            ((C1.Win.Ribbon.RibbonItem)(this.ribbonLabelEsecuzione)).Name = "ribbonLabelEsecuzione";
            this.ribbonLabelEsecuzione.Text = "Pronto";
            ((C1.Win.Ribbon.RibbonItem)(this.ribbonSeparator4)).Name = "ribbonSeparator4";
            ((C1.Win.Ribbon.RibbonItem)(this.ribbonProgressBar1)).Name = "ribbonProgressBar1";
            this.ribbonProgressBar1.ValueChanged += new System.EventHandler(this.ribbonProgressBar1_ValueChanged);
            ((C1.Win.Ribbon.RibbonItem)(this.ribbonSeparator6)).Name = "ribbonSeparator6";
            this.ribbonTextBox1.Label = "  ";
            ((C1.Win.Ribbon.RibbonItem)(this.ribbonTextBox1)).Name = "ribbonTextBox1";
            this.ribbonTextBox1.TextAreaWidth = 450;

            ((C1.Win.Ribbon.RibbonItem)(this.RibbonLabelVersione)).Name = "RibbonLabelVersione";
            this.RibbonLabelVersione.Text = "Easy HVSR";

            ((System.Collections.ObjectModel.Collection<C1.Framework.C1Icon>)((C1.Win.Ribbon.RibbonIconItem)this.StatusButtonLanguage).IconSet).Add(
                new C1.Framework.C1BitmapIcon(null, new System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, global::Easy_HVSR.Properties.Resources.LanguageCommands16));

            ((C1.Win.Ribbon.RibbonItem)(this.StatusButtonLanguage)).Name = "StatusButtonLanguage";
            this.StatusButtonLanguage.Text = "Language";
            ((C1.Win.Ribbon.RibbonItem)(this.RibbonButtonAggiornamento)).Name = "RibbonButtonAggiornamento";
            this.RibbonButtonAggiornamento.Text = "Aggiornamento";
            this.RibbonButtonAggiornamento.Click += new System.EventHandler(this.RibbonButtonAggiornamento_Click_1);
            this.RibbonButtonAggiornamento.MouseEnter += new System.EventHandler(this.RibbonButtonAggiornamento_MouseEnter);

            this.ContenitoreSplitGlobale.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(241)))), ((int)(((byte)(241)))), ((int)(((byte)(241)))));
            this.ContenitoreSplitGlobale.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ContenitoreSplitGlobale.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ContenitoreSplitGlobale.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(68)))), ((int)(((byte)(68)))), ((int)(((byte)(68)))));
            this.ContenitoreSplitGlobale.Location = new System.Drawing.Point(0, 161);
            this.ContenitoreSplitGlobale.Margin = new System.Windows.Forms.Padding(0, 0, 0, 0);
            this.ContenitoreSplitGlobale.Name = "ContenitoreSplitGlobale";

            this.ContenitoreSplitGlobale.Panel1.AccessibleName = "";
            this.ContenitoreSplitGlobale.Panel1.Controls.Add(this.DockTabGlobale);
            this.ContenitoreSplitGlobale.Panel1.Controls.Add(this.panel1);

            this.ContenitoreSplitGlobale.Panel2.Controls.Add(this.PannelloGrafici);

            this.ContenitoreSplitGlobale.Size = new System.Drawing.Size(1117, 666);
            this.ContenitoreSplitGlobale.SplitterDistance = 404;
            this.ContenitoreSplitGlobale.TabIndex = 2;

            this.DockTabGlobale.Alignment = System.Windows.Forms.TabAlignment.Left;
            this.DockTabGlobale.BackColor = System.Drawing.SystemColors.Control;
            this.DockTabGlobale.Controls.Add(this.DockTabGenerale);
            this.DockTabGlobale.Controls.Add(this.DockTabTracce);
            this.DockTabGlobale.Controls.Add(this.DockTabSelezione);
            this.DockTabGlobale.Controls.Add(this.DockTabSpettrale);
            this.DockTabGlobale.Controls.Add(this.DockTabHV);
            this.DockTabGlobale.Dock = System.Windows.Forms.DockStyle.Fill;
            this.DockTabGlobale.HotTrack = true;
            this.DockTabGlobale.Location = new System.Drawing.Point(0, 29);
            this.DockTabGlobale.Margin = new System.Windows.Forms.Padding(0, 0, 0, 0);
            this.DockTabGlobale.Name = "DockTabGlobale";
            this.DockTabGlobale.ShowCaption = true;
            this.DockTabGlobale.ShowTabList = true;
            this.DockTabGlobale.Size = new System.Drawing.Size(404, 637);
            this.DockTabGlobale.TabIndex = 0;
            this.DockTabGlobale.TabSizeMode = C1.Win.Command.TabSizeModeEnum.FitHeight;
            this.DockTabGlobale.TabsSpacing = 2;
            this.DockTabGlobale.SelectedIndexChanging += new C1.Win.Command.SelectedIndexChangingEventHandler(this.DockTabGlobale_SelectedIndexChanging);
            this.DockTabGlobale.SelectedIndexChanged += new System.EventHandler(this.DockTabGlobale_SelectedIndexChanged);

            this.DockTabGenerale.CaptionVisible = true;
            this.DockTabGenerale.Controls.Add(this.c1InputPanel5);
            this.DockTabGenerale.Location = new System.Drawing.Point(24, 1);
            this.DockTabGenerale.Name = "DockTabGenerale";
            this.DockTabGenerale.Size = new System.Drawing.Size(379, 635);
            this.DockTabGenerale.TabIndex = 4;
            this.DockTabGenerale.Tag = "501";
            this.DockTabGenerale.Text = "Dati Generali";

            this.c1InputPanel5.AutoScroll = true;
            this.c1InputPanel5.ColumnCount = 3;
            this.c1InputPanel5.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100F));
            this.c1InputPanel5.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.c1InputPanel5.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 34F));
            this.c1InputPanel5.Controls.Add(this.inputGroupHeader1, 0, 0);
            this.c1InputPanel5.Controls.Add(this.inputLabel2, 0, 1);
            this.c1InputPanel5.Controls.Add(this.InputTextBoxNomeProgetto, 1, 1);
            this.c1InputPanel5.Controls.Add(this.inputLabel46, 0, 2);
            this.c1InputPanel5.Controls.Add(this.inputTextBoxCommittente, 1, 2);
            this.c1InputPanel5.Controls.Add(this.inputLabel34, 0, 3);
            this.c1InputPanel5.Controls.Add(this.inputTextBoxCantiere, 1, 3);
            this.c1InputPanel5.Controls.Add(this.inputLabel1, 0, 4);
            this.c1InputPanel5.Controls.Add(this.inputTextBoxLocalita, 1, 4);
            this.c1InputPanel5.Controls.Add(this.inputLabel28, 0, 5);
            this.c1InputPanel5.Controls.Add(this.inputTextBoxOperatore, 1, 5);
            this.c1InputPanel5.Controls.Add(this.inputLabel26, 0, 6);
            this.c1InputPanel5.Controls.Add(this.inputTextBoxResponsabile, 1, 6);
            this.c1InputPanel5.Controls.Add(this.inputLabel24, 0, 7);
            this.c1InputPanel5.Controls.Add(this.inputDatePickerData, 1, 7);
            this.c1InputPanel5.Controls.Add(this.inputLabel32, 0, 8);
            this.c1InputPanel5.Controls.Add(this.inputTextBoxZona, 1, 8);
            this.c1InputPanel5.Controls.Add(this.inputButtonCercaLocalizzazione, 2, 8);
            this.c1InputPanel5.Controls.Add(this.inputLabel16, 0, 9);
            this.c1InputPanel5.Controls.Add(this.inputTextBoxLatitudine, 1, 9);
            this.c1InputPanel5.Controls.Add(this.inputLabel18, 0, 10);
            this.c1InputPanel5.Controls.Add(this.inputTextBoxLongitudine, 1, 10);
            this.c1InputPanel5.Controls.Add(this.inputButtonCercaCoordinate, 2, 10);
            this.c1InputPanel5.Controls.Add(this.inputLabel22, 0, 11);
            this.c1InputPanel5.Controls.Add(this.inputTextBoxAltitudine, 1, 11);
            this.c1InputPanel5.Dock = System.Windows.Forms.DockStyle.Fill;
            this.c1InputPanel5.Location = new System.Drawing.Point(0, 24);
            this.c1InputPanel5.Name = "c1InputPanel5";
            this.c1InputPanel5.Padding = new System.Windows.Forms.Padding(6);
            this.c1InputPanel5.RowCount = 13;
            this.c1InputPanel5.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24F));
            this.c1InputPanel5.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 44F));
            this.c1InputPanel5.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 44F));
            this.c1InputPanel5.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 44F));
            this.c1InputPanel5.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 44F));
            this.c1InputPanel5.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 44F));
            this.c1InputPanel5.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 44F));
            this.c1InputPanel5.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
            this.c1InputPanel5.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
            this.c1InputPanel5.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
            this.c1InputPanel5.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
            this.c1InputPanel5.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
            this.c1InputPanel5.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.c1InputPanel5.Size = new System.Drawing.Size(379, 611);
            this.c1InputPanel5.TabIndex = 0;

            this.inputGroupHeader1.BackColor = System.Drawing.SystemColors.ControlLight;
            this.c1InputPanel5.SetColumnSpan(this.inputGroupHeader1, 3);
            this.inputGroupHeader1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.inputGroupHeader1.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.inputGroupHeader1.Location = new System.Drawing.Point(9, 6);
            this.inputGroupHeader1.Name = "inputGroupHeader1";
            this.inputGroupHeader1.Size = new System.Drawing.Size(361, 24);
            this.inputGroupHeader1.TabIndex = 0;
            this.inputGroupHeader1.Text = "5017Dati generali di progetto";
            this.inputGroupHeader1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.inputLabel2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.inputLabel2.Location = new System.Drawing.Point(9, 30);
            this.inputLabel2.Name = "inputLabel2";
            this.inputLabel2.Size = new System.Drawing.Size(94, 44);
            this.inputLabel2.TabIndex = 1;
            this.inputLabel2.Text = "900Descrizione:";
            this.inputLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.InputTextBoxNomeProgetto.Dock = System.Windows.Forms.DockStyle.Fill;
            this.InputTextBoxNomeProgetto.Location = new System.Drawing.Point(109, 33);
            this.InputTextBoxNomeProgetto.Multiline = true;
            this.InputTextBoxNomeProgetto.Name = "InputTextBoxNomeProgetto";
            this.InputTextBoxNomeProgetto.Size = new System.Drawing.Size(227, 38);
            this.InputTextBoxNomeProgetto.TabIndex = 2;
            this.InputTextBoxNomeProgetto.Validated += new System.EventHandler(this.ValidaControlliTabGenerale);
            this.inputLabel46.Dock = System.Windows.Forms.DockStyle.Fill;
            this.inputLabel46.Location = new System.Drawing.Point(9, 74);
            this.inputLabel46.Name = "inputLabel46";
            this.inputLabel46.Size = new System.Drawing.Size(94, 44);
            this.inputLabel46.TabIndex = 3;
            this.inputLabel46.Text = "2716Committente:";
            this.inputLabel46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.inputTextBoxCommittente.Dock = System.Windows.Forms.DockStyle.Fill;
            this.inputTextBoxCommittente.Location = new System.Drawing.Point(109, 77);
            this.inputTextBoxCommittente.Multiline = true;
            this.inputTextBoxCommittente.Name = "inputTextBoxCommittente";
            this.inputTextBoxCommittente.Size = new System.Drawing.Size(227, 38);
            this.inputTextBoxCommittente.TabIndex = 4;
            this.inputTextBoxCommittente.Validated += new System.EventHandler(this.ValidaControlliTabGenerale);
            this.inputLabel34.Dock = System.Windows.Forms.DockStyle.Fill;
            this.inputLabel34.Location = new System.Drawing.Point(9, 118);
            this.inputLabel34.Name = "inputLabel34";
            this.inputLabel34.Size = new System.Drawing.Size(94, 44);
            this.inputLabel34.TabIndex = 5;
            this.inputLabel34.Text = "2717Cantiere:";
            this.inputLabel34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.inputTextBoxCantiere.Dock = System.Windows.Forms.DockStyle.Fill;
            this.inputTextBoxCantiere.Location = new System.Drawing.Point(109, 121);
            this.inputTextBoxCantiere.Multiline = true;
            this.inputTextBoxCantiere.Name = "inputTextBoxCantiere";
            this.inputTextBoxCantiere.Size = new System.Drawing.Size(227, 38);
            this.inputTextBoxCantiere.TabIndex = 6;
            this.inputTextBoxCantiere.Validated += new System.EventHandler(this.ValidaControlliTabGenerale);
            this.inputLabel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.inputLabel1.Location = new System.Drawing.Point(9, 162);
            this.inputLabel1.Name = "inputLabel1";
            this.inputLabel1.Size = new System.Drawing.Size(94, 44);
            this.inputLabel1.TabIndex = 7;
            this.inputLabel1.Text = "2718Località:";
            this.inputLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.inputTextBoxLocalita.Dock = System.Windows.Forms.DockStyle.Fill;
            this.inputTextBoxLocalita.Location = new System.Drawing.Point(109, 165);
            this.inputTextBoxLocalita.Multiline = true;
            this.inputTextBoxLocalita.Name = "inputTextBoxLocalita";
            this.inputTextBoxLocalita.Size = new System.Drawing.Size(227, 38);
            this.inputTextBoxLocalita.TabIndex = 8;
            this.inputTextBoxLocalita.Validated += new System.EventHandler(this.ValidaControlliTabGenerale);
            this.inputLabel28.Dock = System.Windows.Forms.DockStyle.Fill;
            this.inputLabel28.Location = new System.Drawing.Point(9, 206);
            this.inputLabel28.Name = "inputLabel28";
            this.inputLabel28.Size = new System.Drawing.Size(94, 44);
            this.inputLabel28.TabIndex = 9;
            this.inputLabel28.Text = "2719Operatore:";
            this.inputLabel28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.inputTextBoxOperatore.Dock = System.Windows.Forms.DockStyle.Fill;
            this.inputTextBoxOperatore.Location = new System.Drawing.Point(109, 209);
            this.inputTextBoxOperatore.Multiline = true;
            this.inputTextBoxOperatore.Name = "inputTextBoxOperatore";
            this.inputTextBoxOperatore.Size = new System.Drawing.Size(227, 38);
            this.inputTextBoxOperatore.TabIndex = 10;
            this.inputTextBoxOperatore.Validated += new System.EventHandler(this.ValidaControlliTabGenerale);
            this.inputLabel26.Dock = System.Windows.Forms.DockStyle.Fill;
            this.inputLabel26.Location = new System.Drawing.Point(9, 250);
            this.inputLabel26.Name = "inputLabel26";
            this.inputLabel26.Size = new System.Drawing.Size(94, 44);
            this.inputLabel26.TabIndex = 11;
            this.inputLabel26.Text = "2720Responsabile:";
            this.inputLabel26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.inputTextBoxResponsabile.Dock = System.Windows.Forms.DockStyle.Fill;
            this.inputTextBoxResponsabile.Location = new System.Drawing.Point(109, 253);
            this.inputTextBoxResponsabile.Multiline = true;
            this.inputTextBoxResponsabile.Name = "inputTextBoxResponsabile";
            this.inputTextBoxResponsabile.Size = new System.Drawing.Size(227, 38);
            this.inputTextBoxResponsabile.TabIndex = 12;
            this.inputTextBoxResponsabile.Validated += new System.EventHandler(this.ValidaControlliTabGenerale);
            this.inputLabel24.Dock = System.Windows.Forms.DockStyle.Fill;
            this.inputLabel24.Location = new System.Drawing.Point(9, 294);
            this.inputLabel24.Name = "inputLabel24";
            this.inputLabel24.Size = new System.Drawing.Size(94, 28);
            this.inputLabel24.TabIndex = 13;
            this.inputLabel24.Text = "2722Data:";
            this.inputLabel24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.inputDatePickerData.Dock = System.Windows.Forms.DockStyle.Left;
            this.inputDatePickerData.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.inputDatePickerData.Location = new System.Drawing.Point(109, 297);
            this.inputDatePickerData.Name = "inputDatePickerData";
            this.inputDatePickerData.Size = new System.Drawing.Size(130, 20);
            this.inputDatePickerData.TabIndex = 14;
            this.inputDatePickerData.Value = new System.DateTime(2010, 10, 19, 0, 0, 0, 0);
            this.inputDatePickerData.Validated += new System.EventHandler(this.ValidaControlliTabGenerale);
            this.inputLabel32.Dock = System.Windows.Forms.DockStyle.Fill;
            this.inputLabel32.Location = new System.Drawing.Point(9, 322);
            this.inputLabel32.Name = "inputLabel32";
            this.inputLabel32.Size = new System.Drawing.Size(94, 28);
            this.inputLabel32.TabIndex = 15;
            this.inputLabel32.Text = "2721Zona:";
            this.inputLabel32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.inputTextBoxZona.Dock = System.Windows.Forms.DockStyle.Fill;
            this.inputTextBoxZona.Location = new System.Drawing.Point(109, 325);
            this.inputTextBoxZona.Name = "inputTextBoxZona";
            this.inputTextBoxZona.Size = new System.Drawing.Size(227, 20);
            this.inputTextBoxZona.TabIndex = 16;
            this.inputTextBoxZona.KeyUp += new System.Windows.Forms.KeyEventHandler(this.inputTextBoxZona_KeyUp);
            this.inputTextBoxZona.Validated += new System.EventHandler(this.ValidaControlliTabGenerale);
            this.inputButtonCercaLocalizzazione.Dock = System.Windows.Forms.DockStyle.Fill;
            this.inputButtonCercaLocalizzazione.Image = global::Easy_HVSR.Properties.Resources.OpenDesktopSearch;
            this.inputButtonCercaLocalizzazione.Location = new System.Drawing.Point(342, 325);
            this.inputButtonCercaLocalizzazione.Name = "inputButtonCercaLocalizzazione";
            this.inputButtonCercaLocalizzazione.Size = new System.Drawing.Size(28, 22);
            this.inputButtonCercaLocalizzazione.TabIndex = 17;
            this.inputButtonCercaLocalizzazione.Click += new System.EventHandler(this.inputButtonCercaLocalizzazione_Click_1);
            this.inputLabel16.Dock = System.Windows.Forms.DockStyle.Fill;
            this.inputLabel16.Location = new System.Drawing.Point(9, 350);
            this.inputLabel16.Name = "inputLabel16";
            this.inputLabel16.Size = new System.Drawing.Size(94, 28);
            this.inputLabel16.TabIndex = 18;
            this.inputLabel16.Text = "2723Latitudine:";
            this.inputLabel16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.inputTextBoxLatitudine.Dock = System.Windows.Forms.DockStyle.Fill;
            this.inputTextBoxLatitudine.Location = new System.Drawing.Point(109, 353);
            this.inputTextBoxLatitudine.Name = "inputTextBoxLatitudine";
            this.inputTextBoxLatitudine.Size = new System.Drawing.Size(227, 20);
            this.inputTextBoxLatitudine.TabIndex = 19;
            this.inputTextBoxLatitudine.KeyUp += new System.Windows.Forms.KeyEventHandler(this.inputTextBoxLatitudine_KeyUp);
            this.inputTextBoxLatitudine.Validated += new System.EventHandler(this.ValidaControlliTabGenerale);
            this.inputLabel18.Dock = System.Windows.Forms.DockStyle.Fill;
            this.inputLabel18.Location = new System.Drawing.Point(9, 378);
            this.inputLabel18.Name = "inputLabel18";
            this.inputLabel18.Size = new System.Drawing.Size(94, 28);
            this.inputLabel18.TabIndex = 20;
            this.inputLabel18.Text = "2724Longitudine:";
            this.inputLabel18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.inputTextBoxLongitudine.Dock = System.Windows.Forms.DockStyle.Fill;
            this.inputTextBoxLongitudine.Location = new System.Drawing.Point(109, 381);
            this.inputTextBoxLongitudine.Name = "inputTextBoxLongitudine";
            this.inputTextBoxLongitudine.Size = new System.Drawing.Size(227, 20);
            this.inputTextBoxLongitudine.TabIndex = 21;
            this.inputTextBoxLongitudine.KeyUp += new System.Windows.Forms.KeyEventHandler(this.inputTextBoxLongitudine_KeyUp);
            this.inputTextBoxLongitudine.Validated += new System.EventHandler(this.ValidaControlliTabGenerale);
            this.inputButtonCercaCoordinate.Dock = System.Windows.Forms.DockStyle.Fill;
            this.inputButtonCercaCoordinate.Image = global::Easy_HVSR.Properties.Resources.OpenDesktopSearch;
            this.inputButtonCercaCoordinate.Location = new System.Drawing.Point(342, 381);
            this.inputButtonCercaCoordinate.Name = "inputButtonCercaCoordinate";
            this.inputButtonCercaCoordinate.Size = new System.Drawing.Size(28, 22);
            this.inputButtonCercaCoordinate.TabIndex = 22;
            this.inputButtonCercaCoordinate.Click += new System.EventHandler(this.inputButtonCercaCoordinate_Click);
            this.inputLabel22.Dock = System.Windows.Forms.DockStyle.Fill;
            this.inputLabel22.Location = new System.Drawing.Point(9, 406);
            this.inputLabel22.Name = "inputLabel22";
            this.inputLabel22.Size = new System.Drawing.Size(94, 28);
            this.inputLabel22.TabIndex = 23;
            this.inputLabel22.Text = "Altitudine";
            this.inputLabel22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.inputTextBoxAltitudine.Dock = System.Windows.Forms.DockStyle.Fill;
            this.inputTextBoxAltitudine.Location = new System.Drawing.Point(109, 409);
            this.inputTextBoxAltitudine.Name = "inputTextBoxAltitudine";
            this.inputTextBoxAltitudine.Size = new System.Drawing.Size(227, 20);
            this.inputTextBoxAltitudine.TabIndex = 24;
            this.inputTextBoxAltitudine.Validated += new System.EventHandler(this.ValidaControlliTabGenerale);

            this.DockTabTracce.CaptionVisible = true;
            this.DockTabTracce.Controls.Add(this.c1InputPanel1);
            this.DockTabTracce.Location = new System.Drawing.Point(24, 1);
            this.DockTabTracce.Margin = new System.Windows.Forms.Padding(0, 0, 0, 0);
            this.DockTabTracce.Name = "DockTabTracce";
            this.DockTabTracce.Size = new System.Drawing.Size(379, 635);
            this.DockTabTracce.TabIndex = 0;
            this.DockTabTracce.Tag = "2501";
            this.DockTabTracce.Text = "Tracce";
            this.c1InputPanel1.AutoSizeElement = C1.Framework.AutoSizeElement.Height | C1.Framework.AutoSizeElement.Width;
        }
    }
}
