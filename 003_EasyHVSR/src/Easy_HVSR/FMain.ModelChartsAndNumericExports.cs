/*
 * Builds the H/V result views of the main form and writes the numeric results to text files.
 * AggiornaGraficoHVConModelli plots the mean H/V curve and its ± standard-deviation envelope. It
 * adds ellipticity curves from Buffer.Stratigrafia and from each active model in xp.Modelli.
 * AggiornaGraficoProfilo and AggiornaGraficoStratigrafia draw the same layer list,
 * Buffer.Stratigrafia.Strati, as a stepped Vs profile and as a stacked block diagram. The three
 * export methods share one save dialog and one layout: header rows, then data rows, with a tab
 * separator or a semicolon for .csv files. Each returns false when data is missing, the dialog is
 * cancelled or the file cannot be opened.
 */
using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using C1.Win.Ribbon;
using C1.Win.Input;
using System.Linq;

namespace Easy_HVSR
{
	public partial class FMain : C1RibbonForm
	{
		#region "Metodi pubblici"

		/// <summary>
		/// Questo metodo gestisce i dati da presentare sui grafici HV, ed elementi connessi quali il profilo verticale e la stratigrafia,
		/// dopo la presenza di una curva di Inversione calcolata
		/// </summary>
		private void AggiornaGraficoHVConModelli()
		{
			// Clearing first makes every call rebuild the chart from nothing, so when Buffer._HVA
			// is null the chart is left empty rather than showing old curves.
			ChartHV.ChartGroups.Group0.ChartData.SeriesList.Clear();
			if (Buffer._HVA == null) return;
			ChartHV.ChartArea.AxisX.IsLogarithmic = true;
			// The first three series are always the mean H/V (index 0) and the upper and lower
			// envelope (1 and 2); the code below addresses them by these fixed indices, and
			// ellipticity and model series are appended after them.
			ChartHV.ChartGroups.Group0.ChartData.SeriesList.AddNewSeries();
			ChartHV.ChartGroups.Group0.ChartData.SeriesList.AddNewSeries();
			ChartHV.ChartGroups.Group0.ChartData.SeriesList.AddNewSeries();
			ChartHV.ChartGroups.Group0.ChartData.SeriesList[0].SymbolStyle.Shape = SymbolShapeEnum.None;
			ChartHV.ChartGroups.Group0.ChartData.SeriesList[1].SymbolStyle.Shape = SymbolShapeEnum.None;
			ChartHV.ChartGroups.Group0.ChartData.SeriesList[2].SymbolStyle.Shape = SymbolShapeEnum.None;
			ChartHV.ChartGroups.Group0.ChartData.SeriesList[0].LineStyle.Color = Configurazione.ColoreHV;
			ChartHV.ChartGroups.Group0.ChartData.SeriesList[1].LineStyle.Color = Configurazione.ColoreIntervalloFiducia;
			ChartHV.ChartGroups.Group0.ChartData.SeriesList[2].LineStyle.Color = Configurazione.ColoreIntervalloFiducia;
			ChartHV.ChartGroups.Group0.ChartData.SeriesList[0].LineStyle.Thickness = 2;
			ChartHV.ChartGroups.Group0.ChartData.SeriesList[1].LineStyle.Thickness = 2;
			ChartHV.ChartGroups.Group0.ChartData.SeriesList[2].LineStyle.Thickness = 2;
			ChartHV.ChartGroups.Group0.ChartData.SeriesList[0].Label = "H/V " + Dormeto.Translation.ClassTranslate.Translate().Lr(5220, "medio");
			ChartHV.ChartGroups.Group0.ChartData.SeriesList[1].LegendEntry = false;
			ChartHV.ChartGroups.Group0.ChartData.SeriesList[2].LegendEntry = false;

			// All arrays take the length of Buffer._HVA, so Buffer._StdDev must hold at least as
			// many values.
			double[] Freq = new double[Buffer._HVA.Length];
			double[] UpEnv = new double[Buffer._HVA.Length];
			double[] LwEnv = new double[Buffer._HVA.Length];

			for(int i = 0;i < Freq.Length;i++)
			{
				// Frequencies are rebuilt from the analysis band rather than stored: with f_min
				// 0.5 Hz and f_delta 0.1 Hz, sample i = 3 lies at 0.8 Hz.
				Freq[i] = i * Buffer.StatoOggetto.f_delta + Buffer.StatoOggetto.f_min;
				UpEnv[i] = Buffer._HVA[i] + Buffer._StdDev[i];
				LwEnv[i] = Buffer._HVA[i] - Buffer._StdDev[i];
			}

			// When FunzioneAbilitata returns false, the warning box appears on every redraw, and
			// the chart is still filled once it is closed.
			if(!ClassRegistrazione.FunzioneAbilitata())
			{
				string titolo = Application.ProductName;
				MessageBox.Show(Dormeto.Translation.ClassTranslate.Translate().Lr(5513, "Attenzione! Questa è una versione di valutazione. I RISULTATI non sono corretti."), "TRIAL " + titolo, MessageBoxButtons.OK, MessageBoxIcon.Warning);
			};

			ChartHV.ChartGroups.Group0.ChartData.SeriesList[0].X.CopyDataIn(Freq);
			ChartHV.ChartGroups.Group0.ChartData.SeriesList[0].Y.CopyDataIn(Buffer._HVA);
			ChartHV.ChartGroups.Group0.ChartData.SeriesList[1].X.CopyDataIn(Freq);
			ChartHV.ChartGroups.Group0.ChartData.SeriesList[1].Y.CopyDataIn(UpEnv);
			ChartHV.ChartGroups.Group0.ChartData.SeriesList[2].X.CopyDataIn(Freq);
			ChartHV.ChartGroups.Group0.ChartData.SeriesList[2].Y.CopyDataIn(LwEnv);

			// The peak of the mean H/V curve is the reference used below to rescale ellipticity
			// curves.
			double _MaxEH = Buffer._HVA.Max();

			if(Buffer.Stratigrafia._Ellitticita != null)
			{
				// The ellipticity matrix has one row per mode; if its row count no longer matches
				// nModi it is recomputed, and a failed recomputation returns early with only the
				// three H/V series plotted and the legend, axes and marker left unset.
				if(Buffer.Stratigrafia._Ellitticita.GetLength(0) != Buffer.Stratigrafia.nModi)
				{
					if(!Buffer.Ellitticita()) return;
				};
				// UpEnv is reused here as a scratch row buffer, one column per frequency, refilled
				// for each mode.
				UpEnv = new double[Buffer.Stratigrafia._Ellitticita.GetLength(1)];
				for(int j = 0;j < Buffer.Stratigrafia.nModi;j++)
				{
					ChartDataSeries2D s;
					s = ChartHV.ChartGroups.Group0.ChartData.SeriesList.AddNewSeries();
					s.SymbolStyle.Shape = SymbolShapeEnum.None;
					s.LineStyle.Color = Configurazione.ColoreEllitticita;
					s.LineStyle.Thickness = 2;
					s.Label = Dormeto.Translation.ClassTranslate.Translate().Lr(5221, "Ellitticità modo") + " " + (j + 1).ToString();
					for(int i = 0;i < Buffer.Stratigrafia._Ellitticita.GetLength(1);i++)
					{
						UpEnv[i] = Buffer.Stratigrafia._Ellitticita[j, i];
					};
					if(xp.NormalizzaEllitticita)
					{
						double _MaxEV = UpEnv.Max();
						// Scaling by the ratio of peaks makes the mode's maximum equal the H/V
						// maximum: with H/V peak 4 and ellipticity peak 8, fp is 0.5 and the whole
						// curve is halved.
						double fp = _MaxEH / _MaxEV;
						for(int i = 0;i < Buffer.Stratigrafia._Ellitticita.GetLength(1);i++)
						{
							UpEnv[i] = fp * UpEnv[i];
						};
					};
					s.X.CopyDataIn(Freq);
					s.Y.CopyDataIn(UpEnv);
				};
			};

			// Only models flagged in ModelliAttivi are plotted, one series per mode, each using
			// the same frequency axis as the H/V curve.
			for(int j = 0;j < xp.Modelli.Count;j++)
			{
				if(xp.ModelliAttivi[j])
				{
					// LwEnv is reused as the scratch row buffer for the model's ellipticity rows.
					LwEnv = new double[xp.Modelli[j]._Ellitticita.GetLength(1)];
					for(int k = 0;k < xp.Modelli[j].nModi;k++)
					{
						ChartDataSeries2D s;
						s = ChartHV.ChartGroups.Group0.ChartData.SeriesList.AddNewSeries();
						s.SymbolStyle.Shape = SymbolShapeEnum.None;
						s.LineStyle.Color = Configurazione.ColoreUlterioriModelli;
						s.LineStyle.Thickness = 2;
						// The label carries only the model number, so all modes of one model share
						// the same legend text.
						s.Label = Dormeto.Translation.ClassTranslate.Translate().Lr(5094, "Modello") + " " + (j + 1).ToString();
						s.LegendEntry = true;
						for(int i = 0;i < xp.Modelli[j]._Ellitticita.GetLength(1);i++)
						{
							LwEnv[i] = xp.Modelli[j]._Ellitticita[k, i];
						};
						s.X.CopyDataIn(Freq);
						s.Y.CopyDataIn(LwEnv);
					};
				};
			};
			// Called after every series has been added, so it sees the complete series list.
			impostaVisibilitaCurveHV();

			ChartHV.Legend.Style.BackColor = ChartHV.ChartArea.Style.BackColor;
			// The legend is pinned 30 px from the right edge and 20 px from the top: with a 600 px
			// chart area and a 120 px legend, it sits at x = 450.
			ChartHV.Legend.Location = new Point(ChartHV.ChartArea.Size.Width - ChartHV.Legend.Size.Width - 30, 20);

			ChartHV.ChartArea.AxisX.GridMinor.Visible = true;
			ChartHV.ChartArea.AxisY.Text = " ";
			ChartHV.ChartArea.AxisX.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(2561, "Frequenza") + " [Hz]";
			// The vertical marker is placed at Buffer.f0 and labelled with that same value in Hz.
			ChartHV.SetVerticalMarker(Buffer.f0, (Buffer.f0).ToString() + " Hz", Color.Red);
		}

		/// <summary>
		/// Questo metodo aggiorna la rappresentazione grafica del profilo di velocità associato alla tipologia di terreno per cui va condotta la prova
		/// </summary>
		private void AggiornaGraficoProfilo()
		{
			// Series and point labels are cleared before the guards, so an empty or missing layer
			// list leaves a blank chart instead of a stale profile.
			ChartProfilo.ChartGroups.Group0.ChartData.SeriesList.Clear();
			ChartProfilo.ClearPointLabels();

			// Versione di sicurezza
			if(Buffer == null) return;
			if(Buffer.Stratigrafia == null) return;
			if(Buffer.Stratigrafia.Strati == null) return;
			if(Buffer.Stratigrafia.Strati.Length == 0) return;

			ChartProfilo.ChartGroups.Group0.ChartData.SeriesList.AddNewSeries();
			ChartProfilo.ChartGroups.Group0.ChartData.SeriesList[0].Label = Dormeto.Translation.ClassTranslate.Translate().Lr(5012, "Profilo velocità");
			ChartProfilo.ChartGroups.Group0.ChartData.SeriesList[0].LineStyle.Color = Configurazione.ColoreProfiloVelocita;
			ChartProfilo.ChartGroups.Group0.ChartData.SeriesList[0].LineStyle.Thickness = 2;
			ChartProfilo.ChartGroups.Group0.ChartData.SeriesList[0].SymbolStyle.Shape = SymbolShapeEnum.None;
			// The X axis moves to the top and the Y axis is reversed, so depth grows downward as
			// in a borehole log.
			ChartProfilo.ChartArea.AxisX.Compass = CompassEnum.North;
			ChartProfilo.ChartArea.AxisY.Compass = CompassEnum.West;
			ChartProfilo.ChartArea.AxisY.Reversed = true;
			ChartProfilo.ChartArea.AxisX.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(5230, "Velocità onde di taglio") + " [m/s]";
			ChartProfilo.ChartArea.AxisY.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(1733, "Profondità") + " [m]";

			// Each layer contributes two points, its top and bottom, with the same Vs, which draws
			// a stepped profile; DefaultV holds the depths and Strati the velocities.
			double[] DefaultV = new double[2 * Buffer.Stratigrafia.Strati.Length];
			double[] Strati = new double[DefaultV.Length];

			DefaultV[0] = 0;
			Strati[0] = Buffer.Stratigrafia.Strati[0].Vs;
			DefaultV[1] = Buffer.Stratigrafia.Strati[0].H;
			Strati[1] = Buffer.Stratigrafia.Strati[0].Vs;

			// For layers (H 5, Vs 200) and (H 10, Vs 400), the depths become 0, 5, 5, 15 and the
			// velocities 200, 200, 400, 400.
			for(int i = 1;i < Buffer.Stratigrafia.Strati.Length;i++)
			{
				DefaultV[2 * i] = DefaultV[2 * i - 1];
				DefaultV[2 * i + 1] = DefaultV[2 * i] + Buffer.Stratigrafia.Strati[i].H;
				Strati[2 * i] = Buffer.Stratigrafia.Strati[i].Vs;
				Strati[2 * i + 1] = Strati[2 * i];
			};
			ChartProfilo.ChartGroups.Group0.ChartData.SeriesList[0].X.CopyDataIn(Strati);
			ChartProfilo.ChartGroups.Group0.ChartData.SeriesList[0].Y.CopyDataIn(DefaultV);
			ChartProfilo.ChartArea.AxisX.Min = 0;

			var _partialDepth = Buffer.Stratigrafia.Strati;
			double[] _partialVs = new double[_partialDepth.Length];
			double[] _partialDepths = new double[_partialDepth.Length];
			string[] _strVs = new string[_partialDepth.Length];
			double _tmp = 0;
			for(int i = 0;i < _partialDepth.Length;i++)
			{
				_partialVs[i] = _partialDepth[i].Vs;
				// Each Vs label sits at the middle of its layer: with the layers above, at depths
				// 2.5 and 10 m.
				_partialDepths[i] = _tmp + _partialDepth[i].H / 2.0;
				_strVs[i] = Math.Round(_partialDepth[i].Vs).ToString() + " m/s";
				_tmp += _partialDepth[i].H;
			}

			ChartProfilo.SetPointLabels(_partialVs, _partialDepths, _strVs, Color.Black);

		}

		/// <summary>
		/// Permette di aggiornare il contenuto del grafico che descrive la stratigrafia
		/// </summary>
		public void AggiornaGraficoStratigrafia()
		{
			// Refresh clears what was drawn before, since the drawing below goes straight onto the
			// panel surface through CreateGraphics rather than through a Paint handler.
			panelStratigrafia.Refresh();

			if (panelStratigrafia.Width <= 0) return;
			//Versione di sicurezza
			if (Buffer == null) return;
			if (Buffer.Stratigrafia == null) return;
			if (Buffer.Stratigrafia.Strati == null) return;
			if(Buffer.Stratigrafia.Strati.Length == 0) return;

			HVInversion.cLayer[] Strati = Buffer.Stratigrafia.Strati;
			Point[] pArrow = new Point[4];
			Brush brush = Brushes.Black;
			Pen pen = new Pen(brush);
			brush = new SolidBrush(Configurazione.ColoreStratigrafia);
			Graphics g = panelStratigrafia.CreateGraphics();		// Crea l'oggetto grafico

			int LargTot = panelStratigrafia.Width - 40;
			int AltTot = panelStratigrafia.Height - 20;
			// The font size uses integer division, so a drawing width under 55 px, which means a
			// panel narrower than 95 px, gives size 0 and nothing is drawn.
			if (7 * LargTot / 384 <= 0) return;
			Font f = new Font(this.Font.FontFamily, 7 * LargTot / 384);
			int x0, y0, y, w;
			double _TotH = 0;

			for(int i = 0; i < Strati.Length; i++)
			{
				_TotH += Strati[i].H;
			}
			// fy converts summed layer H into pixels: the drawing height minus the space reserved
			// for the top face, spread over the total.
			double fy = (AltTot - LargTot / 6) / _TotH;

			// The block starts two thirds of the way across and is one sixth wide: with a 424 px
			// panel, LargTot is 384, x0 = 256, w = 64 and the first top edge is y = 42.
			x0 = (int)(LargTot * (2.0 / 3));
			w = LargTot / 6;
			y = 10 + LargTot / 12;
			int o = 0;
			// This parallelogram is the top face of the block, shifted half a width right and up
			// to give a 3D look.
			pArrow[0] = new Point(x0, y);
			pArrow[1] = new Point(x0+w, y);
			pArrow[2] = new Point(x0+3*w/2, y-w/2);
			pArrow[3] = new Point(x0+w/2, y-w/2);
			g.FillPolygon(brush, pArrow);
			g.DrawPolygon(pen, pArrow);

			for(int i = 0; i < Strati.Length; i++)
			{
				// Layer heights are truncated to whole pixels, so small rounding gaps can add up
				// over many layers.
				int h = (int)(fy * Strati[i].H);
				brush = new SolidBrush(Configurazione.ColoreStratigrafia);
				g.FillRectangle(brush, x0, y, w, h);
				g.DrawRectangle(pen, x0, y, w, h);

				// The right-hand parallelogram is the side face of the current layer, using the
				// same offset as the top face.
				pArrow[0] = new Point(x0+w, y);
				pArrow[1] = new Point(x0+3*w/2, y-w/2);
				pArrow[2] = new Point(x0+3*w/2, y-w/2+h);
				pArrow[3] = new Point(x0+w, y+h);
				g.FillPolygon(brush, pArrow);
				g.DrawPolygon(pen, pArrow);

				brush = Brushes.Black;
				// o keeps text rows at least 10 px apart: at y = 42 with o = 0 the label goes at
				// 42, and a next layer at y = 47 is pushed to 52.
				if(y > o + 10) o = y; else o += 10;
				// Rho is multiplied by 9.81 and printed with the kN/m^3 unit; the other values are
				// printed as stored.
				g.DrawString(string.Format("H: {0:f2} m; " + Dormeto.Translation.ClassTranslate.Translate().Lr(5231, "PUV") + ": {1:f1} kN/m^3; v: {2:f2}; Vs: {3:f0} m/s", Strati[i].H, Strati[i].Rho * 9.81, Strati[i].v, Strati[i].Vs), f, brush, new PointF(20, o));
				// y advances by the layer height, so the next layer is drawn directly below.
				y += h;
			};
		}

		/// <summary>
		/// Permette di aggiornare la configurazione e lo stato dei componenti grafici sulla base di nuove impostazioni
		/// </summary>
		/// <param name="conf"></param>
		public void ModificaCofigurazione(cConfigurazioneApplicazione conf)
		{
			// The new configuration is kept in memory before being written to
			// NomeFileConfigurazione.
			Configurazione = conf;
			cConfigurazioneApplicazione.ScriviConfigurazione(NomeFileConfigurazione,ref conf);
		}

		/// <summary>
		/// Permette di leggere un oggetto contenente la configurazione corrente
		/// </summary>
		/// <param name="conf"></param>
		public void DammiConfigurazione(ref cConfigurazioneApplicazione conf)
		{
			// Hands back the current Configurazione through the ref parameter.
			conf = Configurazione;
		}

		/// <summary>
		/// Gestisce l'utilizzo della funzione che permette di far notare una specifica finestra in esame
		/// tra tutte quelle analizzate ed util nel definire il rapporto HV
		/// </summary>
		/// <param name="n"></param>
		public void SelezionaFinestra(int n)
		{
			// Nothing happens when the chart is missing, holds only series 0, or n is past the
			// last series.
			if(ChartNS == null) return;
			if(ChartNS.ChartGroups.Group0.ChartData.SeriesList.Count == 1) return;
			if(n >= ChartNS.ChartGroups.Group0.ChartData.SeriesList.Count) return;

			// Series 0 is skipped and every other series of the NS, EO and UD charts is reset; the
			// count comes from ChartNS, so ChartEO and ChartUD must hold at least as many series.
			for(int i = 1;i < ChartNS.ChartGroups.Group0.ChartData.SeriesList.Count;i++)
			{
				ChartNS.ChartGroups.Group0.ChartData[i].LineStyle.Thickness = 1;
				ChartNS.ChartGroups.Group0.ChartData[i].LineStyle.Color = Configurazione.ColoreSelezione;
				ChartEO.ChartGroups.Group0.ChartData[i].LineStyle.Thickness = 1;
				ChartEO.ChartGroups.Group0.ChartData[i].LineStyle.Color = Configurazione.ColoreSelezione;
				ChartUD.ChartGroups.Group0.ChartData[i].LineStyle.Thickness = 1;
				ChartUD.ChartGroups.Group0.ChartData[i].LineStyle.Color = Configurazione.ColoreSelezione;
			};
			// An n below 1 only clears the highlight, which lets callers deselect all windows.
			if(n < 1) return;
			ChartNS.ChartGroups.Group0.ChartData[n].LineStyle.Thickness = 4;
			ChartNS.ChartGroups.Group0.ChartData[n].LineStyle.Color = Color.Red;
			ChartEO.ChartGroups.Group0.ChartData[n].LineStyle.Thickness = 4;
			ChartEO.ChartGroups.Group0.ChartData[n].LineStyle.Color = Color.Red;
			ChartUD.ChartGroups.Group0.ChartData[n].LineStyle.Thickness = 4;
			ChartUD.ChartGroups.Group0.ChartData[n].LineStyle.Color = Color.Red;

			// The map uses a zero-based index, one less than the chart series: selecting series 3
			// highlights map entry 2.
			EvidenziaFinestraInMappa(n - 1);
		}

		/// <summary>
		/// Metodo per l'esportazione dei dati numerici relativi all'acquisizione analizzata sotto forma di un file di testo formattato
		/// </summary>
		private bool EsportaNumericoTraccie()
		{
			// The export needs a recording list whose first recording has a non-zero duration.
			if(xp.HV._TracceInput._Registrazioni == null || xp.HV._TracceInput._Registrazioni[0].TempoRegistrazione == 0)
			{
				FinestraMessaggi.cMessageBox.ShowForm(Dormeto.Translation.ClassTranslate.Translate().Lr(5232, "Non è presente alcuna registrazione da poter esportare."), Dormeto.Translation.ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.OK);
				return false;
			};
			sfdEspotazioneNumerica.FileName = Dormeto.Translation.ClassTranslate.Translate().Lr(2501, "tracce");
			if(sfdEspotazioneNumerica.ShowDialog() == DialogResult.OK)
			{
				// Individua il formato per separare i dati
				string sep = "\t";
				// The extension check is case-insensitive, so .csv and .CSV both give semicolons;
				// any other extension gives tabs.
				if(Path.GetExtension(sfdEspotazioneNumerica.FileName).ToUpper() == ".CSV") sep = ";";
				StreamWriter sw = null;
				try
				{
					sw = new StreamWriter(sfdEspotazioneNumerica.FileName);
				}
				catch(Exception ex)
				{
					FinestraMessaggi.cMessageBox.ShowForm(ex.Message, Dormeto.Translation.ClassTranslate.Translate().Lr(5165, "Messaggio di errore"), MessageBoxButtons.OK);
					return false;
				};
				if(sw == null) return false;
				// Every header line ends with the separator, and single-separator lines act as
				// blank rows.
				sw.WriteLine("Contoso - Easy HVSR " + Dormeto.Translation.ClassTranslate.Translate().Lr(1217, "Versione") + " " + Application.ProductVersion + sep);
				sw.WriteLine(sep);
				sw.WriteLine(sep);
				sw.WriteLine(Dormeto.Translation.ClassTranslate.Translate().Lr(5233, "Esportazione delle registrazioni") + sep);
				sw.WriteLine(sep);
				sw.WriteLine(sep);
				sw.WriteLine(Dormeto.Translation.ClassTranslate.Translate().Lr(5234, "Durata totale delle registrazioni:") + sep + Math.Round(xp.HV._TracceInput._Registrazioni[0].TempoRegistrazione, 3).ToString() + sep + Dormeto.Translation.ClassTranslate.Translate().Lr(5366, "sec") + sep);
				sw.WriteLine(Dormeto.Translation.ClassTranslate.Translate().Lr(5235, "Numero canali:") + sep + "3" + sep);
				sw.WriteLine(Dormeto.Translation.ClassTranslate.Translate().Lr(5022, "Frequenza di campionamento:") + sep + xp.HV._TracceInput._Registrazioni[0].FrequenzaCampionamento.ToString() + sep + "Hz" + sep); 
				sw.WriteLine(sep);
				sw.WriteLine(Dormeto.Translation.ClassTranslate.Translate().Lr(5236, "Nome progetto:") + sep + xp.NomeProgetto + sep);
				sw.WriteLine(Dormeto.Translation.ClassTranslate.Translate().Lr(2718, "Località:") + sep + xp.Localita + sep);
				sw.WriteLine(sep);
				sw.WriteLine(sep);
				sw.WriteLine(string.Format(Dormeto.Translation.ClassTranslate.Translate().Lr(1731, "Tempo") + " [s]" + sep + "mm/s" + sep + "mm/s" + sep + "mm/s" + sep));
				// The row count comes from channel 0, so recordings 1 and 2 must be at least as
				// long; the three trace columns are written in recording order 0, 1, 2.
				for(int i = 0;i < xp.HV._TracceInput._Registrazioni[0].Traccia.Length;i++)
				{
					// The time column starts at zero, as in the traces grid and charts. Example: at
					// 100 Hz sample i = 1 is written as 0.010000 s.
					sw.WriteLine(string.Format("{1:f6}{0}{2:f6}{0}{3:f6}{0}{4:f6}{0}", sep, i / xp.HV._TracceInput._Registrazioni[0].FrequenzaCampionamento,  
						xp.HV._TracceInput._Registrazioni[0].Traccia[i],
						xp.HV._TracceInput._Registrazioni[1].Traccia[i],
						xp.HV._TracceInput._Registrazioni[2].Traccia[i]));
				};
				sw.Close();
			}
			else return false;
			// True is returned only after the file has been written and closed.
			return true;
		}

		/// <summary>
		/// Metodo per l'esportazione dei dati numerici relativi all'analisi degli spettri di Fourier 
		/// </summary>
		/// <returns></returns>
		private bool EsportaNumericoSpettri()
		{
			// An empty or missing N/S spectrum means the spectral analysis has not run, and
			// nothing is exported.
			if(xp.HV._Spettro_NS == null || xp.HV._Spettro_NS.Length == 0)
			{
				FinestraMessaggi.cMessageBox.ShowForm(Dormeto.Translation.ClassTranslate.Translate().Lr(5237, "Analisi spettrale non ancora eseguita. \nImpossibile esportare gli spettri medi."), Dormeto.Translation.ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.OK);
				return false;
			};
			sfdEspotazioneNumerica.FileName = Dormeto.Translation.ClassTranslate.Translate().Lr(5238, "Spettri_Medi");
			if(sfdEspotazioneNumerica.ShowDialog() == DialogResult.OK)
			{
				StreamWriter sw = null;
				try
				{
					sw = new StreamWriter(sfdEspotazioneNumerica.FileName);
				}
				catch(Exception ex)
				{
					FinestraMessaggi.cMessageBox.ShowForm(ex.Message, Dormeto.Translation.ClassTranslate.Translate().Lr(5165, "Messaggio di errore"), MessageBoxButtons.OK);
					return false;
				};
				if(sw == null) return false;

				// Individua il formato per separare i dati
				string sep = "\t";
				// Here the separator is chosen after the file is opened; the order does not matter
				// since both depend only on the chosen file name.
				if(Path.GetExtension(sfdEspotazioneNumerica.FileName).ToUpper() == ".CSV") sep = ";";
				sw.WriteLine("Contoso - Easy HVSR " + Dormeto.Translation.ClassTranslate.Translate().Lr(1217, "Versione") + " " + Application.ProductVersion + sep);
				sw.WriteLine(sep);
				sw.WriteLine(sep);
				sw.WriteLine(Dormeto.Translation.ClassTranslate.Translate().Lr(5239, "Esportazione spettri medi") + sep);
				sw.WriteLine(sep);
				sw.WriteLine(sep);
				sw.WriteLine(Dormeto.Translation.ClassTranslate.Translate().Lr(5240, "Numero campioni:") + sep + xp.HV._Spettro_NS.Length.ToString() + sep);
				// The Fourier step is the inverse of the recording duration: 600 s gives 0.001667
				// Hz, written rounded to 0.0017.
				sw.WriteLine(Dormeto.Translation.ClassTranslate.Translate().Lr(5241, "Passo frequenza della trasformata di Fourier:") + sep + Math.Round(1.0 / xp.HV._TracceInput._Registrazioni[0].TempoRegistrazione, 4).ToString() + sep + "Hz" + sep);
				sw.WriteLine(Dormeto.Translation.ClassTranslate.Translate().Lr(5242, "Banda di frequenza analizzata:") + sep);
				sw.WriteLine(sep + Dormeto.Translation.ClassTranslate.Translate().Lr(2530, "Frequenza massima:") + sep + Math.Round(xp.HV.StatoOggetto.f_max, 4).ToString() + sep + "Hz" + sep);
				sw.WriteLine(sep + Dormeto.Translation.ClassTranslate.Translate().Lr(2529, "Frequenza minima:") + sep + Math.Round(xp.HV.StatoOggetto.f_min, 4).ToString() + sep + "Hz" + sep); 
				sw.WriteLine(sep + Dormeto.Translation.ClassTranslate.Translate().Lr(5243, "Passo frequenza:") + sep + Math.Round(xp.HV.StatoOggetto.f_delta, 4).ToString() + sep + "Hz" + sep); 
				sw.WriteLine(sep);
				sw.WriteLine(Dormeto.Translation.ClassTranslate.Translate().Lr(5244, "Tipo di smoothing:") + sep + xp.HV.StatoOggetto.TipoLisciamento.ToString() + sep);
				// The smoothing fraction is written as a percentage: 0.1 becomes 10 %.
				sw.WriteLine(Dormeto.Translation.ClassTranslate.Translate().Lr(5245, "Percentuale di lisciamento:") + sep + (xp.HV.StatoOggetto.Lisciamento * 100).ToString() + sep + "%" + sep);
				// The band coefficient is written only for Konno smoothing.
				if(xp.HV.StatoOggetto.TipoLisciamento == HVInversion.eTipoLisciamento.Konno)
				{
					sw.WriteLine(Dormeto.Translation.ClassTranslate.Translate().Lr(5246, "Coefficiente di banda:") + sep + xp.HV.StatoOggetto.CoeffKonno.ToString() + sep);
				};
				sw.WriteLine(sep);
				sw.WriteLine(sep);
				sw.WriteLine(string.Format(Dormeto.Translation.ClassTranslate.Translate().Lr(2561, "Frequenza") + " [Hz]" + sep + "N/S [mm/s]" + sep + "E/O [mm/s]" + sep + "Vert. [mm/s]" + sep));
				// Rows follow the N/S spectrum length, and the E/O and vertical spectra are read
				// at the same indices.
				for(int i = 0;i < xp.HV._Spettro_NS.Length;i++)
				{
					sw.WriteLine(string.Format("{1:f6}{0}{2:f6}{0}{3:f6}{0}{4:f6}{0}", sep, xp.HV.StatoOggetto.f_delta * i + xp.HV.StatoOggetto.f_min, xp.HV._Spettro_NS[i], xp.HV._Spettro_EO[i], xp.HV._Spettro_V[i]));
				}
				sw.Close();
			}
			else return false;
			return true;
		}

		/// <summary>
		/// Metodo per l'esportazione dei dati numerici relativi all'acquisizione analizzata sotto forma di un file di testo formattato
		/// </summary>
		/// <returns></returns>
		private bool EsportaNumericoHV()
		{
			// Export needs a computed mean H/V curve.
			if(xp.HV._HVA == null || xp.HV._HVA.Length == 0)
			{
				FinestraMessaggi.cMessageBox.ShowForm(Dormeto.Translation.ClassTranslate.Translate().Lr(5247, "Lo spettro medio H/V non è stato ancora calcolato.\nPrima di poter esportare lo spettro è necessario procedere ai necessari passi dell'analisi."), Dormeto.Translation.ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.OK);
				return false;
			};
			sfdEspotazioneNumerica.FileName = Dormeto.Translation.ClassTranslate.Translate().Lr(5248, "SpettroHV");
			if(sfdEspotazioneNumerica.ShowDialog() == DialogResult.OK)
			{
				StreamWriter sw = null;
				try
				{
					sw = new StreamWriter(sfdEspotazioneNumerica.FileName);
				}
				catch(Exception ex)
				{
					FinestraMessaggi.cMessageBox.ShowForm(ex.Message, Dormeto.Translation.ClassTranslate.Translate().Lr(5165, "Messaggio di errore"), MessageBoxButtons.OK);
					return false;
				};

				if(sw == null) return false;

				// Individua il formato per separare i dati
				string sep = "\t";
				if(Path.GetExtension(sfdEspotazioneNumerica.FileName).ToUpper() == ".CSV") sep = ";";
				sw.WriteLine("Contoso - Easy HVSR " + Dormeto.Translation.ClassTranslate.Translate().Lr(1217, "Versione") + " " + Application.ProductVersion + sep);
				sw.WriteLine(sep);
				sw.WriteLine(sep);
				sw.WriteLine(Dormeto.Translation.ClassTranslate.Translate().Lr(5249, "Esportazione spettro H/V Medio")+ sep);
				sw.WriteLine(sep);
				sw.WriteLine(sep);
				sw.WriteLine(Dormeto.Translation.ClassTranslate.Translate().Lr(5240, "Numero campioni:") + sep + xp.HV._HVA.Length.ToString() + sep);
				sw.WriteLine(Dormeto.Translation.ClassTranslate.Translate().Lr(5242, "Banda di frequenza analizzata:") + sep);
				sw.WriteLine(sep + Dormeto.Translation.ClassTranslate.Translate().Lr(2530, "Frequenza massima:") + sep + Math.Round(xp.HV.StatoOggetto.f_max, 4).ToString() + sep + "Hz" + sep);
				sw.WriteLine(sep + Dormeto.Translation.ClassTranslate.Translate().Lr(2529, "Frequenza minima:") + sep + Math.Round(xp.HV.StatoOggetto.f_min, 4).ToString() + sep + "Hz" + sep);
				sw.WriteLine(sep + Dormeto.Translation.ClassTranslate.Translate().Lr(5243, "Passo frequenza:") + sep + Math.Round(xp.HV.StatoOggetto.f_delta, 4).ToString() + sep + "Hz" + sep); 
				sw.WriteLine(sep);
				sw.WriteLine(Dormeto.Translation.ClassTranslate.Translate().Lr(5250, "Frequenza della massima ampiezza del rapporto spettrale H/V:") + sep + xp.HV.f0.ToString() + sep + "Hz" + sep);
				sw.WriteLine(sep);
				sw.WriteLine(sep);
				double _up = 0;
				double _lw = 0;
				// Two table layouts exist: with an ellipticity matrix, a third column holds row 0,
				// the first mode only; without one, just frequency and H/V are written.
				if (xp.HV.Stratigrafia._Ellitticita != null && xp.HV.Stratigrafia._Ellitticita.GetLength(0) > 0) 
				{
					sw.WriteLine(string.Format(Dormeto.Translation.ClassTranslate.Translate().Lr(2561, "Frequenza") + " [Hz]" + sep + "H/V []" + sep + "Ell. []" + sep));
					for(int i = 0;i < xp.HV._HVA.Length;i++)
					{
						// Ellipticity row 0 is read up to the H/V length, so it must hold at least
						// that many columns.
						sw.WriteLine(string.Format("{1:f6}{0}{2:f6}{0}{3:f6}{0}", sep, xp.HV.StatoOggetto.f_delta * i + xp.HV.StatoOggetto.f_min, xp.HV._HVA[i], xp.HV.Stratigrafia._Ellitticita[0,i]));
					}
					// The confidence block is added only when standard deviations exist, with its
					// row count taken from _StdDev.
					if(xp.HV._StdDev.Length != 0) 
					{
						sw.WriteLine(sep);
						sw.WriteLine("Confidence curve");
						sw.WriteLine(string.Format(Dormeto.Translation.ClassTranslate.Translate().Lr(2561, "Frequenza") + " [Hz]" + sep + "H/V+Dev" + sep + "H/V-Dev" + sep));
						for(int i = 0;i < xp.HV._StdDev.Length;i++)
						{
							// The envelope is the mean plus and minus one deviation: H/V 3.2 with
							// deviation 0.4 gives 3.6 and 2.8.
							_up = xp.HV._HVA[i] + xp.HV._StdDev[i];
							_lw = xp.HV._HVA[i] - xp.HV._StdDev[i];
							sw.WriteLine(string.Format("{1:f6}{0}{2:f6}{0}{3:f6}{0}", sep, xp.HV.StatoOggetto.f_delta* i + xp.HV.StatoOggetto.f_min, _up, _lw));
						}
					}
				}
				else 
				{
					// Without ellipticity, only the frequency and H/V columns are written,
					// followed by the same optional confidence block.
					sw.WriteLine(string.Format(Dormeto.Translation.ClassTranslate.Translate().Lr(2561, "Frequenza") + " [Hz]" + sep + "H/V []" + sep));
					for(int i = 0;i < xp.HV._HVA.Length;i++)
					{
						sw.WriteLine(string.Format("{1:f6}{0}{2:f6}{0}", sep, xp.HV.StatoOggetto.f_delta * i + xp.HV.StatoOggetto.f_min, xp.HV._HVA[i]));
					}
					if(xp.HV._StdDev.Length != 0) 
					{
						sw.WriteLine(sep);
						sw.WriteLine("Confidence curve");
						sw.WriteLine(string.Format(Dormeto.Translation.ClassTranslate.Translate().Lr(2561, "Frequenza") + " [Hz]" + sep + "H/V+Dev" + sep + "H/V-Dev" + sep));
						for(int i = 0;i < xp.HV._StdDev.Length;i++)
						{
							_up = xp.HV._HVA[i] + xp.HV._StdDev[i];
							_lw = xp.HV._HVA[i] - xp.HV._StdDev[i];
							sw.WriteLine(string.Format("{1:f6}{0}{2:f6}{0}{3:f6}{0}", sep, xp.HV.StatoOggetto.f_delta * i + xp.HV.StatoOggetto.f_min, _up, _lw));
						}
					}
				}
				sw.Close();
			}
			else return false;
			return true;
		}

		#endregion
	}
}
