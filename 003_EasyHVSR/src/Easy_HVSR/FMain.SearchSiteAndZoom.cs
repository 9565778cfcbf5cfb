/*
 * Groups several FMain handlers around one project object, xp, and the working data in Buffer. The
 * automatic stratigraphy search gathers every unconstrained layer parameter into one vector with
 * its bounds. It seeds a simplex with the current values plus random vertices, runs
 * cSimplesso.anneal, and writes the best point back in the same order. Site location ties the text
 * boxes, xp and the WB map control together, navigating only while row 7 of tableLayoutPanel1 has
 * height. XML import walks a fixed node path down to Layers, and export writes a SoilSampling root
 * that the import accepts. The three trace zoom bars can rescale each other, and the remaining
 * handlers open help, check for updates or switch HV chart series on and off.
 */
using System;
using System.IO;
using System.Drawing.Imaging;
using System.Windows.Forms;
using System.Xml;
using System.Collections.Generic;
using System.Linq;
using System.Net;

//ClassWAV continene anche MathFunctions e FFT
using SimplessoNameSpace;
using C1.Win.FlexChart;
using C1.Win.Chart;
using C1.Win.Ribbon;
using C1.Win.InputPanel;
using System.Drawing.Drawing2D;
using System.Resources;
using FinestraMessaggi;
using Dormeto.Translation;
using System.Runtime.ExceptionServices;
using System.Diagnostics.CodeAnalysis;
using C1.Win.SuperTooltip;
using C1.Framework;

namespace Easy_HVSR
{
    public partial class FMain : C1RibbonForm
    {
		#region EseguiRicercaAutomaticaStratigrafia
		/// <summary>
		/// Returns false when the search cannot start and true otherwise, including when the user
		/// cancels at a constraint prompt. In that case nothing is searched or changed.
		/// </summary>
		private bool AvviaRicercaAutomaticaStratigrafia()
		{
			int k,indice,ciclo;
			Random rand;
			List<double> X0, MX, Xv;
			HVInversion.eTipoParametroStrato Tipo;
			double[][] x0;
			cSimplesso xb;
			int max;
			int inizioVaria = -1, fineVaria = -1;

			// Se non ci sono strati non ha senso partire
			if (Buffer.Stratigrafia == null || Buffer.Stratigrafia.Strati == null || Buffer.Stratigrafia.Strati.Length == 0)
			{
				// With no layer array there is nothing to fit, so this returns quietly without a
				// message.
				return false;
			}

			//Serve almeno 2 strato
			if (Buffer.Stratigrafia.Strati.Length <= 1)
			{
                cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5319, "Affinchè si possa effettuare una ricerca automatica è necessario che siano presenti almeno 2 strati.\nImpossibile procedere."), ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.OK);
				return false;
			}
			
			// The first layer's thickness and shear velocity are offered for constraining one at a
			// time. Yes constrains the parameter, No leaves it free and continues, and Cancel
			// stops before the wait cursor is set.
			if (! Buffer.Stratigrafia.Strati[0].getVincolo(HVInversion.eTipoParametroStrato.SPESSORE))
			{
                DialogResult r = cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5320, "Lo spessore del primo strato non è vincolato.\nVuoi vincolarlo?"), ClassTranslate.Translate().Lr(5321, "Attenzione!"), MessageBoxButtons.YesNoCancel);
				if (r == DialogResult.Cancel) return true;
				if (r == DialogResult.Yes) Buffer.Stratigrafia.Strati[0].setVincolo(HVInversion.eTipoParametroStrato.SPESSORE, true);
			}
			
			if (! Buffer.Stratigrafia.Strati[0].getVincolo(HVInversion.eTipoParametroStrato.VELOCITA_ONDE_S))
            {
                DialogResult r = cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5322, "La velocità delle onde di taglio del primo strato non è vincolata.\nVuoi vincolarla?"), ClassTranslate.Translate().Lr(5321, "Attenzione!"), MessageBoxButtons.YesNoCancel);
				if (r == DialogResult.Cancel) return true;
				if (r == DialogResult.Yes) Buffer.Stratigrafia.Strati[0].setVincolo(HVInversion.eTipoParametroStrato.VELOCITA_ONDE_S, true);
			}
			
			//Cambio puntatore
			Application.UseWaitCursor= true;
			

			// The last layer's thickness is always constrained here, so it never enters the
			// parameter vector.
			Buffer.Stratigrafia.Strati[Buffer.Stratigrafia.Strati.Length - 1].setVincolo(HVInversion.eTipoParametroStrato.SPESSORE, true);
			// Only thickness and shear-velocity freedoms are counted. The loop stops once two are
			// found, because the check below only needs to know whether at least one exists. A
			// model whose only free parameters are of the other two types is rejected.
			indice = 0;
			for (k = 0; k < Buffer.Stratigrafia.Strati.Length && indice <= 1; k++)
			{
				if (! Buffer.Stratigrafia.Strati[k].getVincolo(HVInversion.eTipoParametroStrato.SPESSORE)) indice++;
				if (! Buffer.Stratigrafia.Strati[k].getVincolo(HVInversion.eTipoParametroStrato.VELOCITA_ONDE_S)) indice++;
			}
			
			
			if (indice < 1)
			{
                cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5323, "Affinchè si possa effettuare una ricerca automatica è necessario che almeno un parametro di ricerca sia svincolato.\nImpossibile procedere."), ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.OK);
				// The wait cursor was already switched on, so this early exit must switch it off
				// again.
				Application.UseWaitCursor= false;
				return false;
			}

			AggiornaTabHV();

			// Each HV value is divided by the largest one, so the stored curve peaks at 1.
			Buffer.NormHV = Normalizza(ref Buffer._HVA);

			// A fixed seed makes the random starting vertices, and so the search, repeatable
			// between runs.
			rand = RicercaRiproducibile ? new Random(SEME_RICERCA_RIPRODUCIBILE) : new Random();
			X0 = new List<double>();// sono i parametri da ottimizzare
			Xv = new List<double>();// sono i limiti superiori dei parametri da ottimizzare
			MX = new List<double>();// sono i limiti inferiori dei parametri da ottimizzare
			
			// Parameter types are the enum values 0 to 3, taken in that order, and layers top to
			// bottom inside each type. The write-back loop below walks the same order to read
			// xb.pb, so the two loops must stay aligned.
			for (ciclo = 0; ciclo < 4; ciclo++)
			{
				Tipo = (HVInversion.eTipoParametroStrato)ciclo;
				for (k = 0; k < Buffer.Stratigrafia.Strati.Length; k++)
				{
					if (Buffer.Stratigrafia.Strati[k].getVincolo(Tipo)) continue;
		
					// inizioVaria and fineVaria bracket the shear-velocity entries in X0, which
					// are contiguous because one type is collected at a time. Example: free
					// thickness on layer 0 and free velocities on layers 0 and 1 give X0 = [h0,
					// v0, v1], so inizioVaria = 1. fineVaria is set when the first free parameter
					// of a later type is added, or at the end of the loops.
					if (inizioVaria < 0 && Tipo == HVInversion.eTipoParametroStrato.VELOCITA_ONDE_S)
						inizioVaria = X0.Count;
					else if (inizioVaria >= 0 && fineVaria < 0 && Tipo != HVInversion.eTipoParametroStrato.VELOCITA_ONDE_S)
						fineVaria = X0.Count - 1;              
					
					X0.Add(Buffer.Stratigrafia.Strati[k].getParametro(Tipo)); // carico in X0 tutti i parametri di una tipologia, da 0 a N-1 strati
					Xv.Add(Buffer.Stratigrafia.Strati[k].getUB(Tipo)); // Limiti di searching
					MX.Add(Buffer.Stratigrafia.Strati[k].getLB(Tipo));
				}
			}
			
			// When velocities are the last free type collected, no later type sets fineVaria, so
			// the range is closed at the last index.
			if (inizioVaria >=0 && fineVaria < 0) fineVaria = fineVaria = X0.Count - 1;
			
			// A simplex over N parameters needs N+1 vertices of N coordinates each. For example, 3
			// free parameters give a 4 by 3 array.
			x0 = new double[X0.Count + 1][];
			for (k = 0; k < x0.Length; k++)
				x0[k] = new double[X0.Count];
			
			// Vertex 0 is the current model, so the search starts from what the user entered.
			for (k = 0; k < x0[0].Length; k++)
				x0[0][k] = X0[k];
			
			// Other vertices are drawn between each lower and upper bound in steps of 0.01.
			// Example: bounds 100 and 300 give Next(20000), so 0 to 19999, divided by 100 and
			// shifted to 100 to 299.99. A span under 0.01 gives Next(0), which returns 0, so the
			// vertex sits on the lower bound. An upper bound below the lower makes the argument
			// negative, and Random.Next throws.
			for (indice = 0; indice < x0[0].Length; indice++)
				for (k = 1; k < x0.Length; k++)
					x0[k][indice] = rand.Next((int)((Xv[indice] - MX[indice]) * 100.0)) / 100.0 + MX[indice];
			
			// Interrompi is assigned before the stop button is enabled. DoEvents then lets the
			// ribbon repaint before the search blocks the UI thread.
			Interrompi = cSimplesso.InterrompiCalcolo;

			rgEsecuzione.Enabled = true;
			rbHomeInterrompi.Enabled = true;
			Application.DoEvents();

			// SimplexValue is the misfit function the simplex minimises. The bounds are passed as
			// arrays in the same order as X0.
			xb = new cSimplesso(x0, SimplexValue, 1E-9);
			if (xp.VelocitaCrescenti) xb.ImpostaVelocitaCrescenti(inizioVaria, fineVaria);
			xb.ImpostaLimitiParametri(Xv.ToArray(), MX.ToArray());
			
			max = xp.MassimoNumeroIterazioni;
			// Hitting the iteration limit only shows a message: the best point found so far is
			// still written back below.
			if (! xb.anneal(max,0E0))
			{
                cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5324, "Raggiunto il massimo numero di iterazioni"), ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.OK);
			}
			
			indice = 0;
			for (ciclo = 0; ciclo < 4; ciclo++)
			{
				Tipo = (HVInversion.eTipoParametroStrato)ciclo;
				for (k = 0; k < Buffer.Stratigrafia.Strati.Length; k++)
					if (! Buffer.Stratigrafia.Strati[k].getVincolo(Tipo))
					{
						Buffer.Stratigrafia.Strati[k].setParametro(Tipo, xb.pb[indice]);
						indice++;
					}
			}
			
			// xb.yb is the misfit of the best point. The label shows it rounded to 4 decimals.
			Buffer.Stratigrafia.MisFit = xb.yb;
			inputLabelMisfit.Text = Math.Round(Buffer.Stratigrafia.MisFit,4).ToString();

			// When imported dispersion points exist, the label also reports how many were imported
			// and how many were used.
			if (DispersioneMasw != null && !DispersioneMasw.Vuota)
			{
				inputLabelMisfit.Text += "   (disp: " + DispersioneMasw.Punti.Count.ToString() + " importati, " + PuntiDispersioneUsati.ToString() + " usati)";
			}

			// After the new parameters are in place, the ellipticity curves are recomputed and the
			// project is marked as changed.
			Buffer.Ellitticita();
			Modifica = true;

			ConvalidaTabHV(false);
			rbHomeInterrompi.Enabled = false;

			Application.UseWaitCursor= false;
			return true;
		}
		#endregion
		/// <summary>
		/// Divides every element by the array's maximum, despite the variable name, and returns a
		/// new array, leaving vet unchanged. Example: [2, 4, 8] becomes [0.25, 0.5, 1]. Null or
		/// empty input gives null, and a zero maximum yields infinities or NaN.
		/// </summary>
		public double [] Normalizza(ref double []vet)
		{
			int ciclo;
			double minimo;
			double[] nVet;

			if (vet == null || vet.Length == 0) return null;
			
			minimo = vet.Max ();
			
			nVet = new double[vet.Length];
			for (ciclo = 0; ciclo < nVet.Length; ciclo++)
				nVet[ciclo] = vet[ciclo] / minimo;
				
			return nVet;
		}
		/// <summary>
		/// Only url is read. parent, command and parameter are accepted but ignored, so every help
		/// handler below opens the same Program.HelpFile whatever keyword it passes.
		/// </summary>
		public static void ShowHelp(Control parent,string url, HelpNavigator command, object parameter)
		{

			Program.ApriShell(url);
		}
		
		private void FMain_HelpRequested(object sender, HelpEventArgs hlpevent)
		{
			ShowHelp(this, Program.HelpFile, HelpNavigator.TopicId, "Introduzione");
		}
		
		private void ChartNS_HelpRequested(object sender, HelpEventArgs hlpevent)
		{
			ShowHelp(this, Program.HelpFile, HelpNavigator.KeywordIndex, "Grafici");
		}
		
		private void c1InputPanel1_HelpRequested(object sender, HelpEventArgs hlpevent)
		{
			ShowHelp(this, Program.HelpFile, HelpNavigator.KeywordIndex, "Tracce");
		}
		
		private void ChartSpettri_HelpRequested(object sender, HelpEventArgs hlpevent)
		{
			ShowHelp(this, Program.HelpFile, HelpNavigator.KeywordIndex, "Spettri medi");
		}
		
		private void ChartHV_HelpRequested(object sender, HelpEventArgs hlpevent)
		{
			ShowHelp(this, Program.HelpFile, HelpNavigator.KeywordIndex, "Rapporto spettrale");
		}
		
		private void ChartMappaStazionarieta_HelpRequested(object sender, HelpEventArgs hlpevent)
		{
			ShowHelp(this, Program.HelpFile, HelpNavigator.KeywordIndex, "Stazionarietà");
		}
		
		private void ChartMappaDirezione_HelpRequested(object sender, HelpEventArgs hlpevent)
		{
			ShowHelp(this, Program.HelpFile, HelpNavigator.KeywordIndex, "Direzionalità");
		}
		
		private void panelStratigrafia_HelpRequested(object sender, HelpEventArgs hlpevent)
		{
			ShowHelp(this, Program.HelpFile, HelpNavigator.KeywordIndex, "Stratigrafia");
		}
		
		private void ChartProfilo_HelpRequested(object sender, HelpEventArgs hlpevent)
		{
			ShowHelp(this, Program.HelpFile, HelpNavigator.KeywordIndex, "Profilo");
		}
		
		private void c1InputPanel2_HelpRequested(object sender, HelpEventArgs hlpevent)
		{
			ShowHelp(this, Program.HelpFile, HelpNavigator.KeywordIndex, "Selezione");
		}
		
		private void c1InputPanel3_HelpRequested(object sender, HelpEventArgs hlpevent)
		{
			ShowHelp(this, Program.HelpFile, HelpNavigator.KeywordIndex, "Analisi spettrale");
		}
		
		private void c1InputPanel4_HelpRequested(object sender, HelpEventArgs hlpevent)
		{
			ShowHelp(this, Program.HelpFile, HelpNavigator.KeywordIndex, "Modello");
		}

		private void RibbonBar_HelpRequested(object sender, HelpEventArgs hlpevent)
		{
			ShowHelp(this, Program.HelpFile, HelpNavigator.KeywordIndex, "Comandi");
		}
		
		private void c1InputPanel5_HelpRequested(object sender, HelpEventArgs hlpevent)
		{
			ShowHelp(this, Program.HelpFile, HelpNavigator.KeywordIndex, "Generale");
		}





		/// <summary>
		/// Turning redraw off and back on, then refreshing, forces a full repaint of the panel. A
		/// locality name is used first, then latitude and longitude when both are non-empty,
		/// otherwise a fixed example address. The map is not loaded at all when the project already
		/// has an image.
		/// </summary>
		private void inputButtonCercaLocalizzazione_Click(object sender, EventArgs e)
		{
			//Aggiorna la finestra, la toglie dai bug grafici di ridisegnamento
			SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 0, 0);
			SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 1, 0);
			tableLayoutPanel1.Refresh();
			if (xp.Immagine == null)
			{
				if (xp.Localita != null && xp.Localita != "")
				{
					WB.Navigate(xp.Localita);
				}
				else
					if (xp.Latitudine != null && xp.Longitudine != null && xp.Latitudine != "" && xp.Longitudine != "")

				{
					WB.Navigate(xp.Latitudine, xp.Longitudine);
				}
				else
				{
					WB.Navigate("Via Esempio 1, Paese, Provincia");
				}
			}
			
		}
		
		/// <summary>
		/// Rows 0 to 6 and column 1 collapse to zero percent, leaving only row 7, column 0. The
		/// location handlers test RowStyles[7].Height to decide whether the map is showing.
		/// </summary>
		private void ConfigurazioneDatiGenerali()
		{
			tableLayoutPanel1.RowStyles[0].SizeType = System.Windows.Forms.SizeType.Percent;
			tableLayoutPanel1.RowStyles[1].SizeType = System.Windows.Forms.SizeType.Percent;
			tableLayoutPanel1.RowStyles[2].SizeType = System.Windows.Forms.SizeType.Percent;
			tableLayoutPanel1.RowStyles[3].SizeType = System.Windows.Forms.SizeType.Percent;
			tableLayoutPanel1.RowStyles[4].SizeType = System.Windows.Forms.SizeType.Percent;
			tableLayoutPanel1.RowStyles[5].SizeType = System.Windows.Forms.SizeType.Percent;
			tableLayoutPanel1.RowStyles[6].SizeType = System.Windows.Forms.SizeType.Percent;
			tableLayoutPanel1.RowStyles[7].SizeType = System.Windows.Forms.SizeType.Percent;
			tableLayoutPanel1.RowStyles[0].Height = 0f;
			tableLayoutPanel1.RowStyles[1].Height = 0f;
			tableLayoutPanel1.RowStyles[2].Height = 0f;
			tableLayoutPanel1.RowStyles[3].Height = 0f;
			tableLayoutPanel1.RowStyles[4].Height = 0f;
			tableLayoutPanel1.RowStyles[5].Height = 0f;
			tableLayoutPanel1.RowStyles[6].Height = 0f;
			tableLayoutPanel1.RowStyles[7].Height = 100f;
			tableLayoutPanel1.ColumnStyles[0].SizeType = System.Windows.Forms.SizeType.Percent;
			tableLayoutPanel1.ColumnStyles[1].SizeType = System.Windows.Forms.SizeType.Percent;
			tableLayoutPanel1.ColumnStyles[0].Width = 100f;
			tableLayoutPanel1.ColumnStyles[1].Width = 0f;
			
			
		}
		
		/// <summary>
		/// Enter with non-empty text stores the locality. The map navigates only when its row is
		/// visible, but the project is marked modified either way.
		/// </summary>
		private void inputTextBoxLocalita_KeyUp(object sender, KeyEventArgs e)
		{
			if (e.KeyCode == Keys.Enter) {
				if (inputTextBoxLocalita.Text != null && inputTextBoxLocalita.Text != "") {
					xp.Localita = inputTextBoxLocalita.Text;
					//Viene ottenuta a partire dalla località il sondaggio
					if (tableLayoutPanel1.RowStyles[7].Height != 0)
						WB.Navigate(xp.Localita);
					Modifica = true;
				}
			}
		}
		
		/// <summary>
		/// Raised by the map control with the coordinates it resolved. They are copied to both text
		/// boxes and to xp.
		/// </summary>
		private void WB_InfoCoordinate(object sender, Dormeto.WebBrowser.GSControlWebBrowser.EventCoord coord)
		{
			inputTextBoxLatitudine.Text = coord.latitudine;
			inputTextBoxLongitudine.Text = coord.longitudine;
			xp.Latitudine = inputTextBoxLatitudine.Text;
			xp.Longitudine = inputTextBoxLongitudine.Text;
			Modifica = true;
		}
		
		/// <summary>
		/// Acts only when the text differs from the stored value. Empty text is still stored, but
		/// it triggers no navigation and no modified flag. Navigation passes the current longitude
		/// as it is, even if empty.
		/// </summary>
		private void inputTextBoxLatitudine_Validated(object sender, EventArgs e)
		{
			if (xp.Latitudine != inputTextBoxLatitudine.Text) {
				xp.Latitudine = inputTextBoxLatitudine.Text;
				if (xp.Latitudine != null && xp.Latitudine != "") {
					if (tableLayoutPanel1.RowStyles[7].Height != 0)
						WB.Navigate(xp.Latitudine, xp.Longitudine);
					Modifica = true;
				}
			}
		}
		
		/// <summary>
		/// Mirrors the latitude handler with the roles swapped.
		/// </summary>
		private void inputTextBoxLongitudine_Validated(object sender, EventArgs e)
		{
			if (xp.Longitudine != inputTextBoxLongitudine.Text) {
				xp.Longitudine = inputTextBoxLongitudine.Text;
				if (xp.Longitudine != null && xp.Longitudine != "") {
					if (tableLayoutPanel1.RowStyles[7].Height != 0)
						WB.Navigate(xp.Latitudine, xp.Longitudine);
					Modifica = true;
				}
			}
		}
		
		/// <summary>
		/// Returns silently if the dialog is dismissed. XmlDocument.Load throws on unreadable or
		/// malformed files, and nothing here catches it.
		/// </summary>
		private void LeggiXML()
		{
			System.Xml.XmlDocument xm;
			System.Xml.XmlNode root;
		
			if (ofdXML.ShowDialog() != DialogResult.OK || ofdXML.FileName == "") return;
			xm = new XmlDocument();
			xm.Load(ofdXML.FileName);
			
			root = xm.DocumentElement;
			CercaSondaggio(root);

		}
		
		/// <summary>
		/// Descends Zones, Zone, SoilsSampling, SoilSampling, Layers by recursion, so a file may
		/// start at any of the first four levels. Zones and SoilsSampling must have exactly one
		/// child node of any kind. Zone and SoilSampling are searched for the first child with the
		/// expected name. Any other name stops with a format message, and only Layers reaches
		/// Buffer.Stratigrafia.LeggiDaXML.
		/// </summary>
		private void CercaSondaggio(XmlNode root)
		{
			int k;
			switch(root.Name)
			{
			case "Zones":
				if (root.HasChildNodes == false || root.ChildNodes.Count > 1)
				{
					cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5325, "Il numero di zone nel file XML deve essere pari ad 1.\nImpossibile procedere."), ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.OK);
					return;
				}
				root = root.FirstChild;
				CercaSondaggio(root);
				break;
			case "Zone":
				k = 0;
				while(k < root.ChildNodes.Count && root.ChildNodes[k].Name != "SoilsSampling")
					k++;
				if (k == root.ChildNodes.Count)
				{
					cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5326, "Formato file XML non corretto."), ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.OK);
					return;
				}
				root = root.ChildNodes[k];
				CercaSondaggio(root);
				break;
				
			case "SoilsSampling":
				if (root.HasChildNodes == false || root.ChildNodes.Count > 1)
				{
					cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5327, "Il numero di sondaggi nel file XML deve essere pari ad 1.\nImpossibile procedere."), ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.OK);
					return;
				}
				root = root.FirstChild;
				CercaSondaggio(root);
				break;
				
			case "SoilSampling":
				k = 0;
				while(k < root.ChildNodes.Count && root.ChildNodes[k].Name != "Layers")
					k++;
				if (k == root.ChildNodes.Count)
				{
					cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5326, "Formato file XML non corretto."), ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.OK);
					return;
				}
				root = root.ChildNodes[k];
				Buffer.Stratigrafia.LeggiDaXML(root);
				break;
				
			default:
				cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5326, "Formato file XML non corretto."), ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.OK);
				return;
			}
			
		}
		
		/// <summary>
		/// Builds a single SoilSampling root, which CercaSondaggio accepts directly. The layers
		/// come from xp.HV.Stratigrafia. The date uses the current culture's short format. The
		/// result is always true: Save exceptions propagate to the caller.
		/// </summary>
		private bool ScriviXML(string fName)
		{
			System.Xml.XmlDocument xm;
			System.Xml.XmlNode s, sNode;

			xm = new XmlDocument();
			s = xm.CreateNode(System.Xml.XmlNodeType.Element, "SoilSampling", "");
			s.AppendChild(xm.CreateNode(System.Xml.XmlNodeType.Element, "Name", ""));
			s.LastChild.InnerText = xp.Localita;
			s.AppendChild(xm.CreateNode(System.Xml.XmlNodeType.Element, "Date", ""));
			s.LastChild.InnerText = xp.Data.ToShortDateString();
			s.AppendChild(xm.CreateNode(System.Xml.XmlNodeType.Element, "Latitudine", ""));
			s.LastChild.InnerText = xp.Latitudine;
			s.AppendChild(xm.CreateNode(System.Xml.XmlNodeType.Element, "Longitudine", ""));
			s.LastChild.InnerText = xp.Longitudine;
			s.AppendChild(xm.CreateNode(System.Xml.XmlNodeType.Element, "Description", ""));
			s.LastChild.InnerText = xp.NomeProgetto;
			
			sNode = s.AppendChild(xm.CreateNode(System.Xml.XmlNodeType.Element, "Layers", ""));
			xp.HV.Stratigrafia.ScriviXML(sNode);
			
			xm.AppendChild(s);
			xm.Save(fName);
			return true;
		}

		private void ribbonButtonConfigHelp_Click(object sender, EventArgs e)
		{
			Program.ApriShell(Program.HelpFile);
		}

		private void rbHelpLanguage_Click(object sender, EventArgs e)
		{
			Dormeto.Translation.ClassTranslate.Translate().showFormSelectLanguage();
		}
		#region FunzioniBottoniZoomGrafici
		/// <summary>
		/// Ignored while Inserimento is set. The bar value divided by Amplificazione becomes a
		/// symmetric Y range and the stored Level. With shared zoom, each other chart takes the
		/// same fraction of its own Max: NS Max 10 at level 5 gives EO Max 4 a level of 2. Setting
		/// another bar's Value in code raises no MouseUp, so the updates do not cascade.
		/// </summary>
		private void ZoomBarChartNS_MouseUp(object sender, MouseEventArgs e)
		{
			cProgetto.sConfigurazioneProgetto.ZoomChart csz, cszAltro;
			if (Inserimento) return;
			csz = xp.ZoomGraficoNS;
			
			ChartNS.ChartArea.AxisY.Max = (double)ZoomBarChartNS.Value / csz.Amplificazione;
			ChartNS.ChartArea.AxisY.Min = -ChartNS.ChartArea.AxisY.Max;
			csz.Level = (double)ZoomBarChartNS.Value / csz.Amplificazione;
			xp.ZoomGraficoNS = csz;
			if (ZoomGraficiComune)
			{
				cszAltro = xp.ZoomGraficoEO;
				cszAltro.Level = cszAltro.Max / csz.Max * csz.Level;
				ChartEO.ChartArea.AxisY.Max = cszAltro.Level;
				ChartEO.ChartArea.AxisY.Min = -cszAltro.Level;
				xp.ZoomGraficoEO = cszAltro;
				ZoomBarChartEO.Value = (int)(cszAltro.Level * cszAltro.Amplificazione);

				cszAltro = xp.ZoomGraficoV;
				cszAltro.Level = cszAltro.Max / csz.Max * csz.Level;
				ChartUD.ChartArea.AxisY.Max = cszAltro.Level;
				ChartUD.ChartArea.AxisY.Min = -cszAltro.Level;
				xp.ZoomGraficoV = cszAltro;
				ZoomBarChartV.Value = (int)(cszAltro.Level * cszAltro.Amplificazione);
			}
		}
		
		/// <summary>
		/// Toggles shared zoom. menu_Popup shows the flag as the check state of the context menu's
		/// first item.
		/// </summary>
		private void ZoomContextMenu_Click(object sender, EventArgs e)
		{
			ZoomGraficiComune = !ZoomGraficiComune;
		}
		
		/// <summary>
		/// Same scheme as the NS bar, with EO as the source and NS and vertical as followers.
		/// </summary>
		private void ZoomBarChartEO_MouseUp(object sender, MouseEventArgs e)
		{
			cProgetto.sConfigurazioneProgetto.ZoomChart csz, cszAltro;
			if (Inserimento) return;
			csz = xp.ZoomGraficoEO;

			ChartEO.ChartArea.AxisY.Max = (double)ZoomBarChartEO.Value / csz.Amplificazione;
			ChartEO.ChartArea.AxisY.Min = -ChartEO.ChartArea.AxisY.Max;
			csz.Level = (double)ZoomBarChartEO.Value / csz.Amplificazione;
			xp.ZoomGraficoEO = csz;
			if (ZoomGraficiComune)
			{
				cszAltro = xp.ZoomGraficoNS;
				cszAltro.Level = cszAltro.Max / csz.Max * csz.Level;
				ChartNS.ChartArea.AxisY.Max = cszAltro.Level;
				ChartNS.ChartArea.AxisY.Min = -cszAltro.Level;
				xp.ZoomGraficoNS = cszAltro;
				ZoomBarChartNS.Value = (int)(cszAltro.Level * cszAltro.Amplificazione);

				cszAltro = xp.ZoomGraficoV;
				cszAltro.Level = cszAltro.Max / csz.Max * csz.Level;
				ChartUD.ChartArea.AxisY.Max = cszAltro.Level;
				ChartUD.ChartArea.AxisY.Min = -cszAltro.Level;
				xp.ZoomGraficoV = cszAltro;
				ZoomBarChartV.Value = (int)(cszAltro.Level * cszAltro.Amplificazione);
			}
		}
		
		/// <summary>
		/// Same scheme with the vertical chart as the source.
		/// </summary>
		private void ZoomBarChartV_MouseUp(object sender, MouseEventArgs e)
		{
			cProgetto.sConfigurazioneProgetto.ZoomChart csz, cszAltro;
			if (Inserimento) return;
			csz = xp.ZoomGraficoV;
			
			ChartUD.ChartArea.AxisY.Max = (double)ZoomBarChartV.Value / csz.Amplificazione;
			ChartUD.ChartArea.AxisY.Min = -ChartUD.ChartArea.AxisY.Max;
			csz.Level = (double)ZoomBarChartV.Value / csz.Amplificazione;
			xp.ZoomGraficoV = csz;
			if (ZoomGraficiComune)
			{
				cszAltro = xp.ZoomGraficoEO;
				cszAltro.Level = cszAltro.Max / csz.Max * csz.Level;
				ChartEO.ChartArea.AxisY.Max = cszAltro.Level;
				ChartEO.ChartArea.AxisY.Min = -cszAltro.Level;
				xp.ZoomGraficoEO = cszAltro;
				ZoomBarChartEO.Value = (int)(cszAltro.Level * cszAltro.Amplificazione);

				cszAltro = xp.ZoomGraficoNS;
				cszAltro.Level = cszAltro.Max / csz.Max * csz.Level;
				ChartNS.ChartArea.AxisY.Max = cszAltro.Level;
				ChartNS.ChartArea.AxisY.Min = -cszAltro.Level;
				xp.ZoomGraficoNS = cszAltro;
				ZoomBarChartNS.Value = (int)(cszAltro.Level * cszAltro.Amplificazione);
			}
		}
		
		/// <summary>
		/// Assumes item 0 of the opening menu is a ToolStripMenuItem.
		/// </summary>
		private void menu_Popup(object sender, System.ComponentModel.CancelEventArgs e)
		{
			((ToolStripMenuItem)(((ContextMenuStrip)sender).Items[0])).Checked = ZoomGraficiComune;
		}
		#endregion


		#region AggiornaEVersione

		/// <summary>
		/// Starts the asynchronous update check without waiting for it.
		/// </summary>
		private void RibbonButtonVersioneEControllo_Click(object sender, EventArgs e)
        {
            Easy_HVSR.Update.UpdaterFlow.CheckAndOfferAsync();
        }

		/// <summary>
		/// Swaps the last path segment for upd/ plus that name with html replaced by zip. Example:
		/// "a/b/page.html" gives "a/b/upd/page.zip". Starting the slash search at Length-2 skips a
		/// final trailing slash. The exe-to-zip replacement applies to the whole result. Empty
		/// input, or any exception such as a missing slash, gives "".
		/// </summary>
		private string ModificaUrl(string s)
		{
			string result = "";
			try
			{
				if (s.Length == 0) return "";
				int k = s.LastIndexOf("/", s.Length - 2);
				string n = s.Substring(0, k);
				string Nomefile = s.Substring(k + 1);
				Nomefile = Nomefile.Replace("html", "zip");
				result = n + "/upd" + "/" + Nomefile;
				result = result.Replace("exe", "zip");
			}
			catch {
				result = "";
			}

			
			return result;
		}
		
		private bool RemoteFileExists(string url)
		{
			// GetResponse throws WebException for non-success status codes, so those also end in
			// the catch and give false.
			try
			{
				//Creating the HttpWebRequest
				HttpWebRequest request = WebRequest.Create(url) as HttpWebRequest;
				//Setting the Request method HEAD, you can also use GET too.
				request.Method = "HEAD";
				//Getting the Web Response.
				using (HttpWebResponse response = request.GetResponse() as HttpWebResponse)
				{
					//Returns TRUE if the Status code == 200
					return (response.StatusCode == HttpStatusCode.OK);
				}
			}
			catch
			{
				//Any exception will returns false.
				return false;
			}
		}


		#endregion

		/// <summary>
		/// Opens a fixed support address through Program.ApriShell.
		/// </summary>
		private void ribbonButton1_Click(object sender, EventArgs e)
		{
			Program.ApriShell("http://support.example/");
		}

		#region MenuButtonCurveHVSR
		/// <summary>
		/// Each menu toggle flips its flag, mirrors it in the check mark, then reapplies all
		/// visibility flags together.
		/// </summary>
		private void curveDiFiduciaToolStripMenuItem_Click(object sender, EventArgs e)
		{
			_curveFiduciaVisibili = !_curveFiduciaVisibili;
			curveDiFiduciaToolStripMenuItem.Checked = _curveFiduciaVisibili;
			impostaVisibilitaCurveHV();
		}

		/// <summary>
		/// Applica lo stato corrente dei flag di visibilità alle SeriesList del grafico.
		/// </summary>
		private void impostaVisibilitaCurveHV()
		{
			try
			{
				// The layout is series 0 for the main curve, 1 and 2 for the sigma curves, then
				// one per ellipticity mode, then one per mode of each active model. Example: nModi
				// 2 and two active models with 3 modes each give ellipticity at 3 to 4 and models
				// at 5 to 7 and 8 to 10. Every index is checked against sl.Count.
				var sl = ChartHV.ChartGroups.Group0.ChartData.SeriesList;
				int indiceSerie;
				// Indice 0 = serie principale (resta sempre visibile)
				// Indice 1..2 = curve ±sigma
				if (sl.Count > 2)
				{
					var dis = _curveFiduciaVisibili ? SeriesDisplayEnum.Show : SeriesDisplayEnum.Hide;
					sl[1].Display = dis;
					sl[2].Display = dis;
				}
				// Dall'indice 3 seguono le curve di ellitticità e poi quelle dei modelli
				indiceSerie = 3;
				if (Buffer.Stratigrafia._Ellitticita != null)
				{
					// A mode count mismatch triggers a recomputation. If that fails, the method
					// returns before touching the model series.
					if (Buffer.Stratigrafia._Ellitticita.GetLength(0) != Buffer.Stratigrafia.nModi && !Buffer.Ellitticita()) return;
					for (int modo = 0; modo < Buffer.Stratigrafia.nModi && indiceSerie < sl.Count; indiceSerie++, modo++)
					{
						sl[indiceSerie].Display = _curveEllitticitaVisibili ? SeriesDisplayEnum.Show : SeriesDisplayEnum.Hide;
						sl[indiceSerie].LegendEntry = _curveEllitticitaVisibili;
					}
				}
				if (xp.PiuModelli)
				{
					for (int modello = 0; modello < xp.Modelli.Count; modello++)
					{
						// Inactive models are skipped without advancing indiceSerie, so the chart
						// is expected to hold series only for active models.
						if (!xp.ModelliAttivi[modello]) continue;
						for (int modo = 0; modo < xp.Modelli[modello].nModi && indiceSerie < sl.Count; indiceSerie++, modo++)
						{
							sl[indiceSerie].Display = _curveModelliVisibili ? SeriesDisplayEnum.Show : SeriesDisplayEnum.Hide;
							sl[indiceSerie].LegendEntry = _curveModelliVisibili;
						}
					}
				}
			}
			catch (Exception) { /* grafico non ancora pronto */ }
		}

		private void modelliToolStripMenuItem_Click(object sender, EventArgs e)
		{
			_curveModelliVisibili = !_curveModelliVisibili;
			modelliToolStripMenuItem.Checked = _curveModelliVisibili;
			impostaVisibilitaCurveHV();
		}

		private void ellitticitàToolStripMenuItem_Click(object sender, EventArgs e)
		{
			_curveEllitticitaVisibili = !_curveEllitticitaVisibili;
			ellitticitàToolStripMenuItem.Checked = _curveEllitticitaVisibili;
			impostaVisibilitaCurveHV();
		}
		#endregion

		#region PrintPage

		private void RibbonBar_RibbonEvent(object sender, RibbonEventArgs e)
		{
		}
		


		#endregion

	}
}
