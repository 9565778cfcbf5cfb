/*
 * Builds two sections of a printed report inside a TextControl document from the form's current
 * H/V analysis state in xp.HV. Relazione_AggiungiModello writes the stratigraphic model: summary
 * values, a layer table and chart images. Relazione_AggiungiSpettroHV writes the spectral ratio:
 * processing parameters, the peak frequency, the H/V chart and a table of checks whose outcome
 * text comes from getRisposta. Both methods move the caret to the end of the text and set the
 * formatting before each Selection.Text assignment, so the formatting applies to what follows.
 * Each wraps its chart refresh and image capture between paired SendMessage calls on
 * tableLayoutPanel1, passing 0 first and 1 last.
 */
using C1.Win.Ribbon;
using Easy_HVSR.Properties;
using Dormeto.Report;
using System;
using System.Drawing;
using TXTextControl;
using HorizontalAlignment = TXTextControl.HorizontalAlignment;
using Image = System.Drawing.Image;

namespace Easy_HVSR
{
	public partial class FMain : C1RibbonForm
	{
		/// <summary>
		/// Appends the model section at the end of tx and adds bookmarks through rep before each
		/// chart image. It reads the layers, the ellipticity matrix and the frequency grid from
		/// xp.HV, and redraws the profile chart so that the captured image matches those data.
		/// </summary>
		private void Relazione_AggiungiModello(TextControl tx, ClassPrintReport rep)
		{
			// Tab stop arrays are sized 14, but only the first two entries are filled; the
			// remaining entries stay zero.
			int[] tp = new int[14];
			TabType[] tt = new TabType[14];
			tx.Selection.Start = tx.Text.Length;
			// Saves the current size so the title can be enlarged by 80 and the body text restored
			// to this exact value afterwards.
			int dim = tx.Selection.FontSize;
			tx.Selection.Bold = true;
			tx.Selection.FontSize = dim + 80;
			tx.Selection.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(5266, "Modello stratigrafico");
			tx.Selection.Bold = false;
			tx.Selection.FontSize = dim;
			tx.Selection.Italic = true;
			tx.Selection.Underline = FontUnderlineStyle.Single;
			tx.Selection.Text = "\n\n" + Dormeto.Translation.ClassTranslate.Translate().Lr(5269, "Dati riepilogativi") + ":\n";
			tx.Selection.Italic = false;
			tx.Selection.Underline = FontUnderlineStyle.None;
			// The first stop is a decimal tab, so values line up on their decimal point; the
			// second stop, 100 further on, is a left tab that holds the unit. Each summary line
			// has the form "label:\tvalue\tunit".
			tp[0] = 4000;
			tp[1] = tp[0] + 100;
			tt[0] = TabType.DecimalTab;
			tt[1] = TabType.LeftTab;
			tx.Selection.ParagraphFormat.TabPositions = tp;
			tx.Selection.ParagraphFormat.TabTypes = tt;
			tx.Selection.Text = string.Format(Dormeto.Translation.ClassTranslate.Translate().Lr(5270, "Numero strati") + ":\t{0}\n", xp.HV.Stratigrafia.Strati.Length);
			// Finds the column with the largest value in row 0 of the ellipticity matrix; the
			// other rows are not scanned. Because the comparison is strict, a tie keeps the first
			// column. Because the search starts from 0, a row with no positive value leaves indice
			// at 0.
			double massimo = 0.0;
			int indice = 0;
			for (int i = 0; i < xp.HV.Stratigrafia._Ellitticita.GetLength(1); i++)
			{
				if (massimo < xp.HV.Stratigrafia._Ellitticita[0, i])
				{
					massimo = xp.HV.Stratigrafia._Ellitticita[0, i];
					indice = i;
				}
			}
			// Converts the column index to a frequency on the uniform grid. For example, indice 12
			// with f_delta 0.05 and f_min 0.5 gives 12*0.05+0.5 = 1.10 Hz. If no value was
			// positive, the result is f_min.
			double F0 = (double)indice * xp.HV.StatoOggetto.f_delta + xp.HV.StatoOggetto.f_min;
			tx.Selection.Text = string.Format(Dormeto.Translation.ClassTranslate.Translate().Lr(5271, "Frequenza del picco dell'ellitticità") + ":\t{0:f2}\tHz\n", F0);
			tx.Selection.Text = string.Format(Dormeto.Translation.ClassTranslate.Translate().Lr(5131, "Valore di disadattamento:") + "\t{0:f2}\n", xp.HV.Stratigrafia.MisFit);
			tx.Selection.Text = string.Format(Dormeto.Translation.ClassTranslate.Translate().Lr(5272, "Valore Vs30") + ":\t{0:f2}\tm/s\n", xp.HV.Stratigrafia.Vseq);
			// Clears the custom tab stops so the headings and table that follow do not inherit
			// them.
			tx.Selection.ParagraphFormat.ResetTabPositions();
			tx.Selection.ParagraphFormat.ResetTabTypes();
			tx.Selection.Italic = true;
			tx.Selection.Underline = FontUnderlineStyle.Single;
			tx.Selection.Text = "\n\n" + Dormeto.Translation.ClassTranslate.Translate().Lr(5273, "Dati della stratigrafia") + ":\n";
			tx.Selection.Italic = false;
			tx.Selection.Underline = FontUnderlineStyle.None;
			// The table is created with id 20 and fetched back by that id. It has one header row
			// plus one row per layer and six columns; rows and columns are 1-based.
			int index = 20;
			int nRighe = xp.HV.Stratigrafia.Strati.Length + 1;
			tx.Tables.Add(nRighe, 6, index);
			Table table = tx.Tables.GetItem(index);
			// Each header cell is selected after its text is set, so the bold and right alignment
			// apply to that cell only.
			table.Cells.GetItem(1, 1).Text = Dormeto.Translation.ClassTranslate.Translate().Lr(5106, "Strato");
			table.Cells.GetItem(1, 1).Select();
			tx.Selection.Bold = true;
			tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Right;
			table.Cells.GetItem(1, 2).Text = Dormeto.Translation.ClassTranslate.Translate().Lr(1733, "Profondità") + " [m]";
			table.Cells.GetItem(1, 2).Select();
			tx.Selection.Bold = true;
			tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Right;
			table.Cells.GetItem(1, 3).Text = Dormeto.Translation.ClassTranslate.Translate().Lr(2563, "Spessore") + " [m]";
			table.Cells.GetItem(1, 3).Select();
			tx.Selection.Bold = true;
			tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Right;
			table.Cells.GetItem(1, 4).Text = Dormeto.Translation.ClassTranslate.Translate().Lr(5274, "Peso per Unità di Vol.") + " [kN/m^3]";
			table.Cells.GetItem(1, 4).Select();
			tx.Selection.Bold = true;
			tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Right;
			table.Cells.GetItem(1, 5).Text = Dormeto.Translation.ClassTranslate.Translate().Lr(5275, "Coeff. di Poisson");
			table.Cells.GetItem(1, 5).Select();
			tx.Selection.Bold = true;
			tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Right;
			table.Cells.GetItem(1, 6).Text = Dormeto.Translation.ClassTranslate.Translate().Lr(5230, "Velocità Onde di taglio") + " [m/s]";
			table.Cells.GetItem(1, 6).Select();
			tx.Selection.Bold = true;
			tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Right;
			// prof holds the depth of the top of the current layer. It is written before the layer
			// thickness is added, so thicknesses 3 and 5 give depths 0 and 3.
			double prof = 0.0;
			for (int i = 0; i < xp.HV.Stratigrafia.Strati.Length; i++)
			{
				// Data start at row 2 because row 1 is the header.
				table.Cells.GetItem(i + 2, 1).Text = (i + 1).ToString();
				table.Cells.GetItem(i + 2, 2).Text = Math.Round(prof, 2).ToString();
				table.Cells.GetItem(i + 2, 3).Text = Math.Round(xp.HV.Stratigrafia.Strati[i].H, 2).ToString();
				// The stored Rho is multiplied by 9.81 for the weight column; Rho 1.8 gives 17.66.
				// Values are printed with ToString, so the decimal separator follows the current
				// culture.
				table.Cells.GetItem(i + 2, 4).Text = Math.Round(xp.HV.Stratigrafia.Strati[i].Rho * 9.81, 2).ToString();
				table.Cells.GetItem(i + 2, 5).Text = Math.Round(xp.HV.Stratigrafia.Strati[i].v, 2).ToString();
				// Vs is rounded to whole units, unlike the other columns, which keep two decimals.
				table.Cells.GetItem(i + 2, 6).Text = Math.Round(xp.HV.Stratigrafia.Strati[i].Vs, 0).ToString();
				prof += xp.HV.Stratigrafia.Strati[i].H;
			}
			// Selecting the whole table right-aligns every cell, including the data rows filled
			// above.
			table.Select();
			tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Right;
			// Gives every column a border of width 1 on all four sides, which draws the full grid.
			for (int j = 1; j <= table.Columns.Count; j++)
			{
				table.Columns.GetItem(j).CellFormat.BottomBorderWidth = 1;
				table.Columns.GetItem(j).CellFormat.RightBorderWidth = 1;
				table.Columns.GetItem(j).CellFormat.TopBorderWidth = 1;
				table.Columns.GetItem(j).CellFormat.LeftBorderWidth = 1;
			}
			// Sent with 0 before the charts are reconfigured; the matching call with 1 comes at
			// the end of the method, after every image has been captured.
			SendMessage(tableLayoutPanel1.Handle.ToInt32(), 11u, 0L, 0L);
			// The chart configuration and profile refresh must run before GetImage, or the
			// captured image would not show the current model.
			ConfigurazioneSpettroHV();
			AggiornaGraficoProfilo();
			tx.Selection.Start = tx.Text.Length;
			tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Right;
			// The bookmark is inserted at the end of the text, right before the image it labels.
			rep.InsertBookMark(Dormeto.Translation.ClassTranslate.Translate().Lr(5276, "Grafico Profilo velocità"), 0, true);
			Image chartImage = ChartProfilo.GetImage();
			AddImage(chartImage, -1f, tx);
			tx.Selection.Start = tx.Text.Length;
			tx.Selection.Text = "\n" + Dormeto.Translation.ClassTranslate.Translate().Lr(5277, "Profilo delle velocità delle onde di taglio") + ".\n\n\n";
			// The dispersion image is added only when all of these hold: the option is on, the
			// data exist and are not empty, the chart is larger than 8 in both dimensions, and its
			// first group holds at least one series. Otherwise the whole block is skipped.
			if (UsaDispersioneMasw && DispersioneMasw != null && !DispersioneMasw.Vuota
				&& ChartDispersione != null && ChartDispersione.Width > 8 && ChartDispersione.Height > 8
				&& ChartDispersione.ChartGroups.Group0.ChartData.SeriesList.Count > 0)
			{
				tx.Selection.Start = tx.Text.Length;
				tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Right;
				rep.InsertBookMark(Dormeto.Translation.ClassTranslate.Translate().Lr(5553, "Grafico curva di dispersione"), 0, true);
				chartImage = ChartDispersione.GetImage();
				AddImage(chartImage, -1f, tx);
				tx.Selection.Start = tx.Text.Length;
				// The caption inserts NomeFileDispersione into the {0} slot of the translated
				// text.
				tx.Selection.Text = "\n" + string.Format(
					Dormeto.Translation.ClassTranslate.Translate().Lr(
						5554,
						"Curva di dispersione: punti misurati importati da Easy MASW ({0}) e curva teorica calcolata sul modello finale."),
					NomeFileDispersione) + "\n\n\n";
			}
			// CreaQuadroRiassuntivo may return null, and the block is skipped in that case. The
			// bitmap is disposed when the using block ends, so AddImage must consume it inside the
			// block.
			using (Bitmap quadroRiassuntivoImage = CreaQuadroRiassuntivo())
			{
				if ((object)quadroRiassuntivoImage != null)
				{
					tx.Selection.Start = tx.Text.Length;
					tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Right;
					rep.InsertBookMark(Dormeto.Translation.ClassTranslate.Translate().Lr(5556, "Quadro riassuntivo dell'analisi"), 0, true);
					AddImage(quadroRiassuntivoImage, -1f, tx);
					tx.Selection.Start = tx.Text.Length;
					tx.Selection.Text = "\n" + Dormeto.Translation.ClassTranslate.Translate().Lr(
						5575,
						"Quadro riassuntivo: profilo delle Vs nei primi 30 m con la categoria di sottosuolo, confronto fra curva H/V misurata ed ellitticità del modello, curva di dispersione e valori di sintesi dell'inversione.") + "\n\n\n";
				}
			}
			// Ends the pair with 1, after the last image has been taken.
			SendMessage(tableLayoutPanel1.Handle.ToInt32(), 11u, 1L, 0L);
			tx.Selection.Start = tx.Text.Length;
		}

		/// <summary>
		/// Appends the H/V section at the end of tx. It prints the frequency range and processing
		/// settings, the peak frequency with its deviation, the H/V chart, and a ten-row table that
		/// pairs each check image with its outcome.
		/// </summary>
		private void Relazione_AggiungiSpettroHV(TextControl tx, ClassPrintReport rep)
		{
			int[] tp = new int[14];
			TabType[] tt = new TabType[14];
			tx.Selection.Start = tx.Text.Length;
			int dim = tx.Selection.FontSize;
			tx.Selection.Bold = true;
			tx.Selection.FontSize = dim + 80;
			tx.Selection.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(5265, "Rapporto spettrale H/V");
			tx.Selection.Bold = false;
			tx.Selection.FontSize = dim;
			tx.Selection.Italic = true;
			tx.Selection.Underline = FontUnderlineStyle.Single;
			tx.Selection.Text = "\n\n" + Dormeto.Translation.ClassTranslate.Translate().Lr(5269, "Dati riepilogativi") + ":\n";
			tx.Selection.Italic = false;
			tx.Selection.Underline = FontUnderlineStyle.None;
			tp[0] = 4000;
			tp[1] = tp[0] + 100;
			tt[0] = TabType.DecimalTab;
			tt[1] = TabType.LeftTab;
			tx.Selection.ParagraphFormat.TabPositions = tp;
			tx.Selection.ParagraphFormat.TabTypes = tt;
			// These three values use the decimal tab set just above, so the numbers align on their
			// decimal point with Hz at the second stop.
			tx.Selection.Text = string.Format(Dormeto.Translation.ClassTranslate.Translate().Lr(2530, "Frequenza massima") + ":\t{0:f2}\tHz\n", xp.HV.StatoOggetto.f_max);
			tx.Selection.Text = string.Format(Dormeto.Translation.ClassTranslate.Translate().Lr(2529, "Frequenza minima") + ":\t{0:f2}\tHz\n", xp.HV.StatoOggetto.f_min);
			tx.Selection.Text = string.Format(Dormeto.Translation.ClassTranslate.Translate().Lr(5278, "Passo frequenze") + ":\t{0:f2}\tHz\n", xp.HV.StatoOggetto.f_delta);
			// For the smoothing type the first stop becomes a center tab, because the value is
			// text taken from the combo box and not a number.
			tp[0] = 4000;
			tp[1] = tp[0] + 100;
			tt[0] = TabType.CenterTab;
			tt[1] = TabType.LeftTab;
			tx.Selection.ParagraphFormat.TabTypes = tt;
			tx.Selection.ParagraphFormat.TabPositions = tp;
			// The enum value is cast to an index into the combo box items, so it must be within
			// the item count.
			tx.Selection.Text = string.Format(Dormeto.Translation.ClassTranslate.Translate().Lr(5077, "Tipo di lisciamento") + ":\t{0}\n", inputComboBoxTipoLisciamento.Items[(int)xp.HV.StatoOggetto.TipoLisciamento].Text);
			// Returns to a decimal tab for the numeric percentage.
			tp[0] = 4000;
			tp[1] = tp[0] + 100;
			tt[0] = TabType.DecimalTab;
			tt[1] = TabType.LeftTab;
			tx.Selection.ParagraphFormat.TabTypes = tt;
			tx.Selection.ParagraphFormat.TabPositions = tp;
			// The fraction is scaled to a percentage, so a stored value of 0.1 prints as 10.00 %.
			tx.Selection.Text = string.Format(Dormeto.Translation.ClassTranslate.Translate().Lr(5245, "Percentuale di lisciamento:") + "\t{0:f2}\t%\n", xp.HV.StatoOggetto.Lisciamento * 100.0);
			// Returns to a center tab for the text of the summation type.
			tp[0] = 4000;
			tp[1] = tp[0] + 100;
			tt[0] = TabType.CenterTab;
			tt[1] = TabType.LeftTab;
			tx.Selection.ParagraphFormat.TabTypes = tt;
			tx.Selection.ParagraphFormat.TabPositions = tp;
			tx.Selection.Text = string.Format(Dormeto.Translation.ClassTranslate.Translate().Lr(5279, "Tipo di somma direzionale") + ":\t{0}\n\n\n", inputComboBoxTipoSomma.Items[(int)xp.HV.StatoOggetto.SommaDirezionale].Text);
			tx.Selection.Italic = true;
			tx.Selection.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(5135, "Risultati") + ":\n";
			tx.Selection.Italic = false;
			// The results line uses a stop at 4500, further right than the 4000 used above, to
			// make room for the longer label.
			tp[0] = 4500;
			tp[1] = tp[0] + 100;
			tt[0] = TabType.DecimalTab;
			tt[1] = TabType.LeftTab;
			tx.Selection.ParagraphFormat.TabPositions = tp;
			tx.Selection.ParagraphFormat.TabTypes = tt;
			// The peak frequency is followed by the standard deviation taken at MaxHVIndex, so
			// that index must be valid for _StdDev.
			tx.Selection.Text = string.Format(Dormeto.Translation.ClassTranslate.Translate().Lr(5280, "Frequenza del picco del rapporto H/V") + ":\t{0:f2}\tHz ±{1:f2} Hz\n\n\n", xp.HV.f0, xp.HV._StdDev[xp.HV.MaxHVIndex]);
			tx.Selection.Italic = true;
			tx.Selection.Underline = FontUnderlineStyle.Single;
			tx.Selection.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(5281, "Grafico rapporto spettrale H/V") + "\n";
			tx.Selection.Italic = false;
			tx.Selection.Underline = FontUnderlineStyle.None;
			// Paired with the call that passes 1 near the end of the method. The chart is
			// reconfigured and refreshed in between so the captured H/V image is current.
			SendMessage(tableLayoutPanel1.Handle.ToInt32(), 11u, 0L, 0L);
			ConfigurazioneSpettroHV();
			AggiornaGraficoHV();
			tx.Selection.Start = tx.Text.Length;
			tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Right;
			rep.InsertBookMark(Dormeto.Translation.ClassTranslate.Translate().Lr(5282, "Grafico H/V"), 0, true);
			Image chartImage = ChartHV.GetImage();
			AddImage(chartImage, -1f, tx);
			tx.Selection.Start = tx.Text.Length;
			tx.Selection.Text = "\n" + Dormeto.Translation.ClassTranslate.Translate().Lr(5283, "Rapporto spettrale H/V e suo intevallo di fiducia") + "\n\n\n";
			// The bookmark and the centered, underlined heading both come before the checks table.
			rep.InsertBookMark(Dormeto.Translation.ClassTranslate.Translate().Lr(5284, "Verifiche SESAME"), 0, true);
			tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Center;
			tx.Selection.Underline = FontUnderlineStyle.Single;
			tx.Selection.Italic = true;
			tx.Selection.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(5284, "Verifiche SESAME") + ":";
			tx.Selection.Underline = FontUnderlineStyle.None;
			tx.Selection.Italic = false;
			// The checks table is fetched back by id 10. It has ten rows of two columns: a header
			// row, then nine check rows.
			int index = 10;
			tx.Tables.Add(10, 2, index);
			Table table2 = tx.Tables.GetItem(index);
			table2.Cells.GetItem(1, 1).Text = Dormeto.Translation.ClassTranslate.Translate().Lr(5285, "Verifica");
			table2.Cells.GetItem(1, 2).Text = Dormeto.Translation.ClassTranslate.Translate().Lr(5286, "Esito");
			table2.Cells.GetItem(1, 1).Select();
			tx.Selection.Bold = true;
			tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Right;
			table2.Cells.GetItem(1, 2).Select();
			tx.Selection.Bold = true;
			tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Right;
			table2.Cells.GetItem(2, 1).Select();
			tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Center;
			// Rows 2 to 10 share one pattern. The image cell is selected and centered, and a
			// resource image is inserted at the selection start. The result cell is then
			// right-aligned and vertically centered, and filled with the text for one check: Ver1
			// to Ver9 in turn with VerF0, VerNc, VerSigma and VerCrit1 to VerCrit6.
			Image img = Resources.Ver1;
			tx.Images.Add(new TXTextControl.Image(img), HorizontalAlignment.Right, tx.Selection.Start, ImageInsertionMode.MatchPrintingCapabilities);
			table2.Cells.GetItem(2, 2).Select();
			tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Right;
			table2.Cells.GetItem(2, 2).CellFormat.VerticalAlignment = VerticalAlignment.Center;
			table2.Cells.GetItem(2, 2).Text = getRisposta(xp.HV.VerF0());
			table2.Cells.GetItem(3, 1).Select();
			tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Center;
			img = Resources.Ver2;
			tx.Images.Add(new TXTextControl.Image(img), HorizontalAlignment.Right, tx.Selection.Start, ImageInsertionMode.MatchPrintingCapabilities);
			table2.Cells.GetItem(3, 2).Select();
			tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Right;
			table2.Cells.GetItem(3, 2).CellFormat.VerticalAlignment = VerticalAlignment.Center;
			table2.Cells.GetItem(3, 2).Text = getRisposta(xp.HV.VerNc());
			table2.Cells.GetItem(4, 1).Select();
			tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Center;
			img = Resources.Ver3;
			tx.Images.Add(new TXTextControl.Image(img), HorizontalAlignment.Right, tx.Selection.Start, ImageInsertionMode.MatchPrintingCapabilities);
			table2.Cells.GetItem(4, 2).Select();
			tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Right;
			table2.Cells.GetItem(4, 2).CellFormat.VerticalAlignment = VerticalAlignment.Center;
			table2.Cells.GetItem(4, 2).Text = getRisposta(xp.HV.VerSigma());
			table2.Cells.GetItem(5, 1).Select();
			tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Center;
			img = Resources.Ver4;
			tx.Images.Add(new TXTextControl.Image(img), HorizontalAlignment.Right, tx.Selection.Start, ImageInsertionMode.MatchPrintingCapabilities);
			table2.Cells.GetItem(5, 2).Select();
			tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Right;
			table2.Cells.GetItem(5, 2).CellFormat.VerticalAlignment = VerticalAlignment.Center;
			table2.Cells.GetItem(5, 2).Text = getRisposta(xp.HV.VerCrit1());
			table2.Cells.GetItem(6, 1).Select();
			tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Center;
			img = Resources.Ver5;
			tx.Images.Add(new TXTextControl.Image(img), HorizontalAlignment.Right, tx.Selection.Start, ImageInsertionMode.MatchPrintingCapabilities);
			table2.Cells.GetItem(6, 2).Select();
			tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Right;
			table2.Cells.GetItem(6, 2).CellFormat.VerticalAlignment = VerticalAlignment.Center;
			table2.Cells.GetItem(6, 2).Text = getRisposta(xp.HV.VerCrit2());
			table2.Cells.GetItem(7, 1).Select();
			tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Center;
			img = Resources.Ver6;
			tx.Images.Add(new TXTextControl.Image(img), HorizontalAlignment.Right, tx.Selection.Start, ImageInsertionMode.MatchPrintingCapabilities);
			table2.Cells.GetItem(7, 2).Select();
			tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Right;
			table2.Cells.GetItem(7, 2).CellFormat.VerticalAlignment = VerticalAlignment.Center;
			table2.Cells.GetItem(7, 2).Text = getRisposta(xp.HV.VerCrit3());
			table2.Cells.GetItem(8, 1).Select();
			tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Center;
			img = Resources.Ver7;
			tx.Images.Add(new TXTextControl.Image(img), HorizontalAlignment.Right, tx.Selection.Start, ImageInsertionMode.MatchPrintingCapabilities);
			table2.Cells.GetItem(8, 2).Select();
			tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Right;
			table2.Cells.GetItem(8, 2).CellFormat.VerticalAlignment = VerticalAlignment.Center;
			table2.Cells.GetItem(8, 2).Text = getRisposta(xp.HV.VerCrit4());
			table2.Cells.GetItem(9, 1).Select();
			tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Center;
			img = Resources.Ver8;
			tx.Images.Add(new TXTextControl.Image(img), HorizontalAlignment.Right, tx.Selection.Start, ImageInsertionMode.MatchPrintingCapabilities);
			table2.Cells.GetItem(9, 2).Select();
			tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Right;
			table2.Cells.GetItem(9, 2).CellFormat.VerticalAlignment = VerticalAlignment.Center;
			table2.Cells.GetItem(9, 2).Text = getRisposta(xp.HV.VerCrit5());
			table2.Cells.GetItem(10, 1).Select();
			tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Center;
			img = Resources.Ver9;
			tx.Images.Add(new TXTextControl.Image(img), HorizontalAlignment.Right, tx.Selection.Start, ImageInsertionMode.MatchPrintingCapabilities);
			table2.Cells.GetItem(10, 2).Select();
			tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Right;
			table2.Cells.GetItem(10, 2).CellFormat.VerticalAlignment = VerticalAlignment.Center;
			table2.Cells.GetItem(10, 2).Text = getRisposta(xp.HV.VerCrit6());
			// Reselecting the last cell and then moving the caret to the end leaves the selection
			// outside the table before the closing call.
			table2.Cells.GetItem(10, 2).Select();
			tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Right;
			tx.Selection.Start = tx.Text.Length;
			SendMessage(tableLayoutPanel1.Handle.ToInt32(), 11u, 1L, 0L);
			// Justification is set last, so text that later callers append after this section is
			// justified.
			tx.Selection.ParagraphFormat.Alignment = HorizontalAlignment.Justify;
		}

		/// <summary>
		/// Maps a check result to translated text: false gives the "not passed" label and true
		/// gives "OK". Only the translation lookup runs inside the try, because the caller has
		/// already evaluated the bool. Any exception from the lookup returns "--".
		/// </summary>
		private string getRisposta(bool domanda)
		{
			try
			{
				if (!domanda)
				{
					return Dormeto.Translation.ClassTranslate.Translate().Lr(5287, "Non superato");
				}
				return Dormeto.Translation.ClassTranslate.Translate().Lr(1400, "OK");
			}
			catch (Exception)
			{
				return "--";
			}
		}
	}
}
