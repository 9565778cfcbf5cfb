/*
 * Handles the main form's project-file work and a few chart interactions. It opens, creates, saves
 * and exports projects through `cProgetto` and the current project `xp`. `Buffer` is a working
 * clone of `xp.HV` that is copied back before every save. Each successful open or save also
 * updates a most-recent-files list, held as two parallel lists (`Recenti` paths and
 * `RecentiPinned` flags) that must always stay the same length and order. Other handlers draw
 * cursor lines on the H/V chart and the stationarity map, write EDP and velocity-model exports,
 * and import, toggle or remove a MASW dispersion curve.
 */
using System;
using System.IO;
using System.Linq;
using System.Drawing;
using System.Windows.Forms;
using System.Resources;
using C1.Win.Ribbon;
using C1.Win.Command;
using C1.Win.FlexChart;
using C1.Win.FlexGrid;
using C1.Win.InputPanel;
using Microsoft.VisualBasic;

using Dormeto.Updater;
using System.Collections.Generic;
using System.Threading;
using Dormeto.Translation;

using HVInversion;

using TXTextControl;


namespace Easy_HVSR
{
	public partial class FMain : C1RibbonForm
	{
        /// <summary>
        /// While the left button is held, draws a vertical double line with chevrons at the mouse X
        /// over the stationarity map. Refresh repaints the chart on every move, which erases the
        /// line drawn on the previous move before the new one is drawn.
        /// </summary>
        private void ChartMappaStazionarieta_MouseMove(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Left)
            {
                // With no windows in the buffer there is nothing on the map to mark, so no line is
                // drawn.
                if (this.Buffer == null || this.Buffer._Windows == null || this.Buffer._Windows.Length == 0)
                {
                    return;
                }

                this.ChartMappaStazionarieta.Refresh();

                Pen p = new Pen(this.Configurazione.ColoreFinestraSelezionata);
                Point pl = Point.Empty;
                Point pr = Point.Empty;
                int a = 0;

                // An empty `pli` means this is the first move of a drag. The end points are
                // computed once here and kept until MouseUp resets them; later moves only shift
                // their X.
                if (this.pli == Point.Empty)
                {
                    int x = e.X;
                    int y = 0;
                    int h = this.ChartMappaStazionarieta.Height;
                    // Only the Y pixel of the grid's minimum is kept from this conversion. X is
                    // overwritten with the mouse X on the next line.
                    this.ChartMappaStazionarieta.ChartGroups.Group0.ChartData.DataCoordToCoord(this.ChartMappaStazionarieta.ChartGroups.Group0.ChartData.SetIrGrid.MinX, this.ChartMappaStazionarieta.ChartGroups.Group0.ChartData.SetIrGrid.MinY, 0.0D, ref x, ref y);

                    x = e.X;
                    this.pli = new Point(x, y);
                    // Chevron size scales with chart height: a 400-pixel chart gives MappaAla = 8.
                    this.MappaAla = (int)(h / 50);

                    this.ChartMappaStazionarieta.ChartGroups.Group0.ChartData.DataCoordToCoord(this.ChartMappaStazionarieta.ChartGroups.Group0.ChartData.SetIrGrid.MinX, this.ChartMappaStazionarieta.ChartGroups.Group0.ChartData.SetIrGrid.MaxY, 0.0D, ref x, ref y);
                    x = e.X;
                    this.plf = new Point(x, y);

                    // In screen coordinates, this moves `pli` down and `plf` up by 5 × MappaAla
                    // pixels (40 with the example above), so the line runs past the grid's Y
                    // range.
                    this.pli.Y = this.pli.Y + (5 * this.MappaAla);
                    this.plf.Y = this.plf.Y - (5 * this.MappaAla);
                    // The Graphics object is created on the first move and reused for the rest of
                    // the drag.
                    this.Mappagr = this.ChartMappaStazionarieta.CreateGraphics();
                }
                else
                {
                    this.pli.X = e.X;
                    this.plf.X = e.X;
                }

                pl = this.pli;
                pr = this.plf;
                a = this.MappaAla;
                Graphics g = this.Mappagr;
                // The two wing lines at `pli` go `a` pixels down and sideways; the ones at `plf`
                // go `a` pixels up.
                g.DrawLine(p, pl, new Point(pl.X - a, pl.Y + a));
                g.DrawLine(p, pl, new Point(pl.X + a, pl.Y + a));
                g.DrawLine(p, pl, pr);
                g.DrawLine(p, pr, new Point(pr.X - a, pr.Y - a));
                g.DrawLine(p, pr, new Point(pr.X + a, pr.Y - a));

            }
        }

		private void ChartMappaStazionarieta_MouseUp(object sender, System.Windows.Forms.MouseEventArgs e)
		{
            // Clearing both points makes the next drag recompute its end points from the current
            // chart size.
            this.pli = System.Drawing.Point.Empty;
            this.plf = System.Drawing.Point.Empty;
		}
        private void rbMenuEsporta_Click(object sender, EventArgs e)
        {
            SaveFileDialog d = new SaveFileDialog();
            d.Filter = "File XML (*.xml)|*.xml"
                + "|File edp (*.edp)|*.edp";
            d.AddExtension = true;
            d.FileName = "";
            if (d.ShowDialog() != DialogResult.OK)
            {
                return;
            }
            // An empty name returns without exporting.
            if (d.FileName == "")
            {
                return;
            }
            // Any path that contains ".xml" anywhere, including in a folder name, triggers the XML
            // export. The EDP export below runs in every case, into the same name with the .edp
            // extension, so it sits beside the XML.
            if (d.FileName.Contains(".xml"))
            {
                ScriviXML(d.FileName);
            }
            EsportaEDP(Path.ChangeExtension(d.FileName, ".edp"));
        }
        /// <summary>
        /// Writes the current stratigraphy as an EDP text file, one quoted label per line followed
        /// by a value. An existing file of the same name is overwritten. Total depth is the sum of
        /// layer thicknesses: layers of 2.5, 3 and 10 give 15.5.
        /// </summary>
        private void EsportaEDP(string FileName)
        {
            int i = 0;
            double NirrQuote = 0;
            System.IO.StreamWriter b = new System.IO.StreamWriter(FileName, false);
            float Profondita = 0;
            for (i = 0; i < xp.HV.Stratigrafia.Strati.Length; i++)
            {
                // LENGHT serve per il numero di strati
                Profondita = Profondita + (float)xp.HV.Stratigrafia.Strati[i].H;
            }

            Write("EXPORT GRAFICI DELLE PENETROMETRIE PROVA NR.", "HVSR", ref b);
            Write("FILE", "HVSR", ref b);
            // Depth is passed as a string, so it goes through Write's string branch. It is written
            // quoted and keeps the current culture's decimal separator.
            Write("PROFONDITA' DELLA PROVA  ", Profondita.ToString(), ref b);
            Write("PASSO DELLE LETTURE      ", "", ref b);
            Write("NUMERO DELLE LETTURE     ", "", ref b);
            Write("ESEGUITA IN DATA         ", xp.Data.ToString("dd/MM/yyyy"), ref b);
            Write("NOTE                     ", "", ref b);
            // When both latitude and longitude are empty, the plane-coordinates label is written
            // with "0 0 0". Otherwise the WGS84 label is written with the project's latitude and
            // longitude plus the elevation value, which is always 0 here.
            if (xp.Latitudine.Length == 0 && xp.Longitudine.Length == 0)
            {
                double Y = 0;
                double X = 0;
                Write("COORDINATE PIANE         ", Y.ToString() + " " + X.ToString() + " " + NirrQuote.ToString(), ref b);
            }
            else
            {
                Write("COORDINATE WGS84         ", xp.Latitudine + " " + xp.Longitudine + " " + NirrQuote.ToString(), ref b);
            }
            Write("SCALA IMPOSTA            ", "", ref b);
            Write("VALORE MAX SCALA IMPOSTA ", "", ref b);
            Write(" ", " ", ref b);
            Write("[LETTURE STRUMENTALI]", "", ref b);
            Write("VALORE MAX LETTURA", "", ref b);
            // White converts to 255·65536 + 255·256 + 255 = 16777215.
            Write("COLORE PROVA", ColorToLong(Color.White), ref b);
            int LenghtStrati = 0;
            float v2 = 0f;

            LenghtStrati = (int)(xp.HV.Stratigrafia.Strati.Length);
            Write("NUMERO DEGLI STRATI    ", Convert.ToString(LenghtStrati), ref b);

            Profondita = 0.0f;

            for (i = 0; i < xp.HV.Stratigrafia.Strati.Length; i++)
            {
                v2 = (float)xp.HV.Stratigrafia.Strati[i].H;
                // Thickness is also passed as a string, unlike the numeric GAMMA, POISSON and VS
                // values below.
                Write("SPESSORE DELLO STRATO ", v2.ToString(), ref b);
                Profondita = Profondita + v2;
                Write("COLORE DELLO STRATO ", ColorToLong(Color.White), ref b);
                // GAMMA is the layer's Rho multiplied by 9.81; a Rho of 1.9 gives 18.639.
                Write("GAMMA", xp.HV.Stratigrafia.Strati[i].Rho * 9.81, ref b);
                Write("POISSON", xp.HV.Stratigrafia.Strati[i].v, ref b);
                Write("VS", xp.HV.Stratigrafia.Strati[i].Vs, ref b);
            }

            b.Close();
        }
        /// <summary>
        /// Packs a colour with red in the low byte, green in the middle byte and blue in the high
        /// byte. Alpha is ignored.
        /// </summary>
        private long ColorToLong(Color Colore)
        {
            long wArgb = (65536 * Colore.B) + (Colore.G * 256) + Colore.R;
            return wArgb;
        }
        /// <summary>
        /// Chooses the format from the runtime type of the value. For example, Write("VS", 250.5)
        /// writes `"VS",250.5`, and a string value is written as `"label","value"`.
        /// </summary>
        private void Write(string s1, object s2, ref System.IO.StreamWriter wr)
        {
            string s3 = s2.GetType().ToString();
            // The int, long, float and double branch writes the value unquoted and replaces commas
            // with periods, so a value printed as 18,639 under an Italian locale is written as
            // 18.639.
            if (s3 == typeof(int).ToString() || s3 == typeof(long).ToString() || s3 == typeof(float).ToString() || s3 == typeof(double).ToString())
                wr.WriteLine("\"" + s1 + "\"," + s2.ToString().Replace(",", "."));
            // A value of any type other than these four numeric types or string writes no line at
            // all.
            if (s3 == typeof(string).ToString())
                wr.WriteLine("\"" + s1 + "\",\"" + s2.ToString() + "\"");
        }
        /// <summary>
        /// Builds the H/V chart tooltip as series label, X and Y with two decimals, for example
        /// "H/V: 2.35 ; 4.10".
        /// </summary>
        private void ChartHV_ShowTooltip(object sender, ShowTooltipEventArgs2D e)
        {
            try
            {
                // A PointIndex of -1 means the mouse is not over a data point, so the tooltip text
                // is left unchanged.
                if (e.PointIndex == -1)
                {
                    return;
                }

                double x = (double)this.ChartHV.ChartGroups.Group0.ChartData[e.SeriesIndex].X[e.PointIndex];
                double y = (double)this.ChartHV.ChartGroups.Group0.ChartData[e.SeriesIndex].Y[e.PointIndex];

                e.TooltipText = string.Format("{0}: {1:f2} ; {2:f2}", this.ChartHV.ChartGroups.Group0.ChartData[e.SeriesIndex].Label, x, y);
            }
            catch
            {

            }
        }
        /// <summary>
        /// Marks the clicked X value on both charts. On the H/V chart a vertical line spans the
        /// whole Y axis. On the stationarity map a horizontal line is drawn at log10 of that value,
        /// because the map takes it as its Y data coordinate.
        /// </summary>
        private void ChartHV_Click(object sender, EventArgs e)
        {
            // Refreshing both charts first erases lines drawn by earlier clicks.
            this.ChartHV.Refresh();
            this.ChartMappaStazionarieta.Refresh();
            System.Drawing.Point loc = this.ChartHV.PointToClient(Control.MousePosition);
            double x = 0;
            double y = 0;

            x = y = 0;

            this.ChartHV.ChartGroups.Group0.CoordToDataCoord(loc.X, loc.Y, ref x, ref y);

            double x1 = x;
            int IrX, IrY;
            IrX = IrY = 0;

            this.ChartHV.ChartGroups.Group0.DataCoordToCoord(x1, this.ChartHV.ChartArea.AxisY.Min, ref IrX, ref IrY);
            Point p1 = new Point(IrX, IrY);

            this.ChartHV.ChartGroups.Group0.DataCoordToCoord(x1, this.ChartHV.ChartArea.AxisY.Max, ref IrX, ref IrY);
            Point p2 = new Point(IrX, IrY);

            this.ChartHV.CreateGraphics().DrawLine(Pens.Black, p1, p2);

            // A click at 10 on the H/V chart's X axis becomes Y = 1 on the map.
            x1 = System.Math.Log10(x1);

            this.ChartMappaStazionarieta.ChartGroups.Group0.ChartData.DataCoordToCoord(0.0D, x1, 0.0D, ref IrX, ref IrY);

            // The line is stretched past both ends of the map's X range: a start pixel of 100
            // becomes 90, and an end pixel of 500 becomes 530.
            IrX = (int)(IrX * 0.9D);
            p1 = new Point(IrX, IrY);
            this.ChartMappaStazionarieta.ChartGroups.Group0.ChartData.DataCoordToCoord(this.ChartMappaStazionarieta.ChartGroups.Group0.ChartData.GetMax(AxisTypeEnum.AxisX), x1, 0.0D, ref IrX, ref IrY);
            IrX = (int)(IrX * 1.06D);
            p2 = new Point(IrX, IrY);

            this.ChartMappaStazionarieta.CreateGraphics().DrawLine(Pens.Black, p1, p2);
        }
        /// <summary>
        /// Reads the recent-files list. The first line holds a count N, then come N paths, then N
        /// lines of pin flags where only "1" means pinned. Any read error shows a message and
        /// empties both lists.
        /// </summary>
        private void CaricaFilesRecenti()
        {
            StreamReader b = null;
            string NomeFile = NomeFileRecenti;
            if (System.IO.File.Exists(NomeFile))
            {
                try
                {
                    b = new System.IO.StreamReader(NomeFile);
                    int LIM = int.Parse(b.ReadLine());
                    int i = 0;
                    while (i < LIM)
                    {
                        this.Recenti.Add(b.ReadLine());
                        i++;
                    }
                    i = 0;
                    while (i < LIM)
                    {
                        // Flags are read in the same order as the paths, so index i of
                        // `RecentiPinned` belongs to index i of `Recenti`.
                        this.RecentiPinned.Add(b.ReadLine() == "1");
                        i++;
                    }
                    b.Close();
                }
                catch
                {
                    FinestraMessaggi.cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5204, "Errore nella lettura delle lista dei files recenti."), ClassTranslate.Translate().Lr(5165, "Messaggio di Errore"), MessageBoxButtons.OK);
                    if (b != null)
                    {
                        b.Close();
                    }
                    // Both lists are cleared together so a partial read cannot leave them out of
                    // step.
                    if (this.Recenti.Count > 0)
                    {
                        this.Recenti.RemoveRange(0, this.Recenti.Count);
                        this.RecentiPinned.RemoveRange(0, this.RecentiPinned.Count);
                    }
                }
            }
            else
            {
                if (b != null)
                {
                    b.Close();
                }
                if (this.Recenti.Count > 0)
                {
                    this.Recenti.RemoveRange(0, this.Recenti.Count);
                    this.RecentiPinned.RemoveRange(0, this.RecentiPinned.Count);
                }
            }
        }
        /// <summary>
        /// Removes entries whose files no longer exist. It walks backwards so that RemoveAt does
        /// not shift entries not yet checked, and removes from both lists to keep them aligned.
        /// </summary>
        private void ControllaFilesRecenti()
        {
            int i = Recenti.Count - 1;
            while (i >= 0)
            {
                if (System.IO.File.Exists(Recenti[i]) == false)
                {
                    Recenti.RemoveAt(i);
                    RecentiPinned.RemoveAt(i);
                }
                i--;
            }
        }
        /// <summary>
        /// Moves the path to the top of the list and then saves the list. A path already present
        /// keeps its pin flag.
        /// </summary>
        private void AggiungiFileRecente(string NomeDaAggiungere)
        {
            int i = Recenti.IndexOf(NomeDaAggiungere);
            if (i >= 0)
            {
                Recenti.RemoveAt(i);
                Recenti.Insert(0, NomeDaAggiungere);
                bool se = RecentiPinned[i];
                RecentiPinned.RemoveAt(i);
                RecentiPinned.Insert(0, se);
            }
            else
            {
                Recenti.Insert(0, NomeDaAggiungere);
                RecentiPinned.Insert(0, false);

                // A new entry makes the list one too long. The trim walks from the end and removes
                // only unpinned entries while the count exceeds the maximum. With a maximum of 3
                // and [N, A*, B, C*] (* = pinned), C is skipped and B is removed, leaving [N, A*,
                // C*].
                i = Recenti.Count - 1;
                // When every older entry is pinned, the walk reaches index 0 and removes the newly
                // inserted unpinned path: [N, A*, B*, C*] becomes [A*, B*, C*].
                while (Recenti.Count > this.Configurazione.MaxNumeroFilesRecenti && i >= 0)
                {
                    if (RecentiPinned[i] == false)
                    {
                        Recenti.RemoveAt(i);
                        RecentiPinned.RemoveAt(i);
                    }
                    i--;
                }
                // If the list is still too long, the last entry is removed even when it is pinned.
                if (Recenti.Count > this.Configurazione.MaxNumeroFilesRecenti)
                {
                    Recenti.RemoveAt(Recenti.Count - 1);
                    RecentiPinned.RemoveAt(RecentiPinned.Count - 1);
                }
            }
            SalvaFileRecenti();
        }
        /// <summary>
        /// Writes both lists in the layout CaricaFilesRecenti reads: the count, the paths, then "1"
        /// or "0" per entry. The file is overwritten, and a failure only shows the exception
        /// message.
        /// </summary>
        private void SalvaFileRecenti()
        {
            var i = 0;

            string NomeFile = NomeFileRecenti;
            StreamWriter b = null;
            try
            {
                b = new System.IO.StreamWriter(NomeFile);

                if (b == null)
                {
                    b = System.IO.File.CreateText(NomeFile);
                }
                b.WriteLine(Recenti.Count);
                for (i = 0; i < Recenti.Count; i++)
                {
                    b.WriteLine(Recenti[i]);
                }
                for (i = 0; i < RecentiPinned.Count; i++)
                {
                    if (RecentiPinned[i])
                    {
                        b.WriteLine("1");
                    }
                    else
                    {
                        b.WriteLine("0");
                    }
                }

                b.Close();
            }
            catch (Exception ex)
            {
                FinestraMessaggi.cMessageBox.ShowForm(ex.Message, ClassTranslate.Translate().Lr(5165, "Messaggio di Errore"), MessageBoxButtons.OK);
                if (b != null)
                {
                    b.Close();
                }
            }
        }
        /// <summary>
        /// Closes the project through `xp` and always returns true.
        /// </summary>
        private bool ChiudiProgetto()
        {
            xp.ChiudiProgetto();
            return true;
        }
        /// <summary>
        /// Opens the given file, or asks for one when FileName is empty, and returns false if
        /// opening is cancelled or fails. An unsaved project is offered for saving first.
        /// </summary>
        public bool ApriProgetto(String FileName = "", string pathBase = "")
        {
            if (this.EsisteProgettoAperto() && xp.Salvato == false)
            {
                DialogResult d;
                d = FinestraMessaggi.cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5205, "Salvare il progetto aperto?"), ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.YesNoCancel);
                if (d == DialogResult.Yes)
                {
                    // Answering Yes saves to the current file name. If that save fails or its
                    // save-as dialog is cancelled, nothing is opened. Answering No discards the
                    // changes.
                    if (SalvaProgetto(xp.NomeFile) == false)
                    {
                        return false;
                    }
                }
                else if (d == DialogResult.Cancel)
                {
                    return false;
                }
            }
            // CambioTabViaCodice is raised only for the moment the first tab is selected in code.
            // DoEvents then lets the form repaint before the possibly long load.
            CambioTabViaCodice = true;
            DockTabGlobale.SelectedIndex = 0;
            CambioTabViaCodice = false;
            System.Windows.Forms.Application.DoEvents();
            if (FileName == "")
            {
                if (pathBase.Length > 0)
                {
                    this.ofdProgetto.InitialDirectory = pathBase;
                }
                // If the file dialog is dismissed, nothing is loaded, but execution still
                // continues to the map step below and the method returns true.
                if (this.ofdProgetto.ShowDialog() == DialogResult.OK)
                {
                    this.Cursor = Cursors.WaitCursor;
                    Application.DoEvents();
                    if (cProgetto.Apri(this.ofdProgetto.FileName) == true)
                    {
                        xp = cProgetto.getIstance();
                        xp.Aggiornato();
                        xp.NomeFile = this.ofdProgetto.FileName;
                        xp.HV.av = cAvanzamento.avc;
                        cProgetto.setMaxUndoNumber(Configurazione.MaxUndoNumber);
                        // The working Buffer is a clone, so later edits do not touch `xp.HV` until
                        // SincronizzaBufferSuProgetto copies them back.
                        Buffer = xp.HV.Clona();

                        AggiornaZoomTracce();
                        AggiornaContenutoControlli(true);
                        AggiornaStatoDispersione();
                        AggiungiFileRecente(this.ofdProgetto.FileName);

                        normalizzaEllitticitàToolStripMenuItem.Checked = xp.NormalizzaEllitticita;
                        this.Cursor = Cursors.Default;
                    }
                    else
                    {
                        this.Cursor = Cursors.Default;

                        FinestraMessaggi.cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5206, "Errore durante il caricamento del progetto.\nE' probabile che il file sia danneggiato o corrotto."), ClassTranslate.Translate().Lr(5165, "Messaggio di Errore"), MessageBoxButtons.OK);

                        return false;
                    }
                }
            }
            else
            {
                this.Cursor = Cursors.WaitCursor;
                Application.DoEvents();
                if (cProgetto.Apri(FileName) == true)
                {
                    xp = cProgetto.getIstance();
                    xp.Aggiornato();
                    xp.NomeFile = FileName;
                    xp.HV.av = cAvanzamento.avc;
                    cProgetto.setMaxUndoNumber(Configurazione.MaxUndoNumber);
                    Buffer = xp.HV.Clona();

                    AggiornaZoomTracce();
                    AggiornaContenutoControlli(true);
                    AggiornaStatoDispersione();

                    AggiungiFileRecente(FileName);
                    this.Cursor = Cursors.Default;
                    Application.DoEvents();
                }
                else
                {
                    FinestraMessaggi.cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5207, "Errore durante il caricamento del progetto.\nE' probabile che il file sia danneggiato o corrotto."), ClassTranslate.Translate().Lr(5165, "Messaggio di Errore"), MessageBoxButtons.OK);
                    return false;
                }
            }
            // The map is located from the zone when one is set. Otherwise it uses latitude and
            // longitude, but only when both are non-empty.
            if (xp.Zona != null && xp.Zona != "")
                WB.Navigate(xp.Zona, true, (string)null, false);
            else if (xp.Latitudine != null && xp.Latitudine != "" &&
                xp.Longitudine != null && xp.Longitudine != "")
                WB.Navigate(xp.Latitudine, xp.Longitudine, true, (string)null, false);

            // Errors collected for the previous project are discarded once a project is opened.
            Program.ElencoErrori = new List<ThreadExceptionEventArgs>();
            return true;
        }

        /// <summary>
        /// Copies the working buffer back into the project as a fresh clone; it does nothing if
        /// either side is null.
        /// </summary>
        private void SincronizzaBufferSuProgetto()
        {
            if (xp != null && this.Buffer != null)
            {
                xp.HV = this.Buffer.Clona();
            }
        }

        /// <summary>
        /// When FunzioneAbilitata(-1) is false, nothing is saved but the method reports success, so
        /// callers carry on. An empty name goes to the save-as dialog instead.
        /// </summary>
        public bool SalvaProgetto(String FileName = "")
        {
            if (ClassRegistrazione.FunzioneAbilitata(-1) == false)
            {
                return true;
            }
            if (FileName != null && FileName != "")
            {
                // The extension is forced, so saving to "site.xml" writes "site.hvsrx".
                FileName = Path.ChangeExtension(FileName, ".hvsrx");

                this.Cursor = Cursors.WaitCursor;
                Application.DoEvents();
                // The buffer sync and image capture run before Salva so that the file holds the
                // latest edits and chart pictures.
                SincronizzaBufferSuProgetto();
                xp.ImmaginiDerivate = CatturaImmaginiDerivate();
                if (cProgetto.Salva(FileName) == false)
                {
                    this.Cursor = Cursors.Default;
                    FinestraMessaggi.cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5208, "Impossibile salvare il progetto!"), ClassTranslate.Translate().Lr(5165, "Messaggio di Errore"), MessageBoxButtons.OK);
                    return false;
                }
                else
                {
                    this.Cursor = Cursors.Default;
                    AggiungiFileRecente(FileName);
                    return true;
                }
            }
            return this.SalvaProgettoConNome(FileName);
        }
        /// <summary>
        /// Asks for a name, prefilled with FileName, and saves there. It returns false when the
        /// dialog is cancelled or the save fails. The name from the dialog is used as chosen,
        /// without forcing an extension.
        /// </summary>
        private bool SalvaProgettoConNome(String FileName = "")
        {
            if (ClassRegistrazione.FunzioneAbilitata(-1) == false)
            {
                return true;
            }
            this.sfdProgetto.FileName = FileName;
            if (this.sfdProgetto.ShowDialog() == DialogResult.OK)
            {
                this.Cursor = Cursors.WaitCursor;
                Application.DoEvents();
                SincronizzaBufferSuProgetto();
                xp.ImmaginiDerivate = CatturaImmaginiDerivate();
                if (cProgetto.Salva(this.sfdProgetto.FileName) == false)
                {
                    this.Cursor = Cursors.Default;
                    FinestraMessaggi.cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5208, "Impossibile salvare il progetto!"), ClassTranslate.Translate().Lr(5165, "Messaggio di Errore"), MessageBoxButtons.OK);
                    return false;
                }
                else
                {
                    this.Cursor = Cursors.Default;
                    AggiungiFileRecente(this.sfdProgetto.FileName);
                }
            }
            else
            {
                return false;
            }
            return true;
        }

        /// <summary>
        /// Captures five charts as PNG bytes keyed by a fixed name. It returns null rather than an
        /// empty dictionary when no chart yields an image.
        /// </summary>
        private System.Collections.Generic.Dictionary<string, byte[]> CatturaImmaginiDerivate()
        {
            System.Collections.Generic.Dictionary<string, byte[]> d = new System.Collections.Generic.Dictionary<string, byte[]>();
            AggiungiImmaginePng(d, "stationarity", () => this.ChartMappaStazionarieta == null ? null : this.ChartMappaStazionarieta.GetImage());
            AggiungiImmaginePng(d, "directionality", () => this.ChartMappaDirezione == null ? null : this.ChartMappaDirezione.GetImage());
            AggiungiImmaginePng(d, "meanSpectra", () => this.ChartSpettri == null ? null : this.ChartSpettri.GetImage());
            AggiungiImmaginePng(d, "hvCurve", () => this.ChartHV == null ? null : this.ChartHV.GetImage());
            AggiungiImmaginePng(d, "profile", () => this.ChartProfilo == null ? null : this.ChartProfilo.GetImage());
            return d.Count > 0 ? d : null;
        }

        /// <summary>
        /// The getter's image is disposed after encoding. An image of 1 pixel or less in either
        /// dimension is skipped, and an existing entry under the same key is overwritten.
        /// </summary>
        private static void AggiungiImmaginePng(System.Collections.Generic.Dictionary<string, byte[]> d, string key, System.Func<System.Drawing.Image> getter)
        {
            try
            {
                using (System.Drawing.Image img = getter())
                {
                    if (img == null || img.Width <= 1 || img.Height <= 1)
                    {
                        return;
                    }
                    using (System.IO.MemoryStream ms = new System.IO.MemoryStream())
                    {
                        img.Save(ms, System.Drawing.Imaging.ImageFormat.Png);
                        if (ms.Length > 0)
                        {
                            d[key] = ms.ToArray();
                        }
                    }
                }
            }
            catch
            {
                // Grafico non disponibile: viene salvata solo la parte dati.
            }
        }

        /// <summary>
        /// Starts an empty project after the same save prompt as ApriProgetto; Cancel or a failed
        /// save returns false and changes nothing. The working buffer becomes a new empty model,
        /// and both it and the project's model report progress through the same object.
        /// </summary>
        private bool NuovoProgetto()
        {
            if (this.EsisteProgettoAperto() && xp.Salvato == false)
            {
                DialogResult d;
                d = FinestraMessaggi.cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5205, "Salvare il progetto aperto?"), ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.YesNoCancel);
                if (d == DialogResult.Yes)
                {
                    if (SalvaProgetto(xp.NomeFile) == false)
                    {
                        return false;
                    }
                }
                else if (d == DialogResult.Cancel)
                {
                    return false;
                }
            }
            Program.ElencoErrori = new List<ThreadExceptionEventArgs>();
            AzzeraTuttaLaGrafica();
            Modifica = false;
            CambioTabViaCodice = true;
            DockTabGlobale.SelectedIndex = 0;
            CambioTabViaCodice = false;

            ConfigurazioneDatiGenerali();
            xp = cProgetto.getNewIstance();
            cProgetto.setMaxUndoNumber(Configurazione.MaxUndoNumber);
            xp.Aggiornato();

            normalizzaEllitticitàToolStripMenuItem.Checked = xp.NormalizzaEllitticita;

            Buffer = new HVInversion.cHV();
            xp.HV.av = cAvanzamento.avc;
            Buffer.av = cAvanzamento.avc;

            return true;
        }
        private bool EsisteProgettoAperto()
        {
            return cProgetto.EsisteProgettoAperto;
        }

        /// <summary>
        /// NuovoProgetto's result is ignored, so Modifica is set and the controls are refreshed
        /// even when the prompt was cancelled.
        /// </summary>
        private void rbHomeFileNuovo_Click(object sender, EventArgs e)
        {
            NuovoProgetto();
            Modifica = true;
            AbilitazioneComandi();
            AggiornaContenutoControlli(true);
        }
        private void rbHomeFileApri_Click(object sender, EventArgs e)
        {
            ApriProgetto();
            AbilitazioneComandi();
        }

        /// <summary>
        /// Loads a MASW dispersion file and makes it the active dispersion. A file with no valid
        /// points only shows a warning and leaves the current dispersion in place.
        /// </summary>
        private void rbHomeImportaDispersione_Click(object sender, EventArgs e)
        {
            System.Windows.Forms.OpenFileDialog dlg = new System.Windows.Forms.OpenFileDialog();
            dlg.Filter = ClassTranslate.Translate().Lr(5516, "Curve di dispersione (*.dsp)|*.dsp|Tutti i file (*.*)|*.*");
            dlg.Title = ClassTranslate.Translate().Lr(5515, "Importa dispersione MASW");
            if (dlg.ShowDialog() != System.Windows.Forms.DialogResult.OK)
            {
                return;
            }

            try
            {
                cDispersioneMisurata disp = cDispersioneMisurata.Carica(dlg.FileName);
                if (disp.Vuota)
                {
                    System.Windows.Forms.MessageBox.Show(ClassTranslate.Translate().Lr(5517, "Il file non contiene punti di dispersione validi."), System.Windows.Forms.Application.ProductName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning);
                    return;
                }
                this.DispersioneMasw = disp;
                this.NomeFileDispersione = System.IO.Path.GetFileName(dlg.FileName);
                this.UsaDispersioneMasw = true;
                // The spread length is copied into both the field and the numeric box only when it
                // is positive, so a file without one keeps the current value.
                if (disp.StendimentoM > 0)
                {
                    this.StendimentoDispersione = disp.StendimentoM;
                    this.inputNumericBoxStendimento.Value = (decimal)disp.StendimentoM;
                }
                // Importing marks the project as unsaved.
                if (xp != null)
                {
                    xp.Salvato = false;
                }
                AggiornaStatoDispersione();
                AggiornaGraficoDispersione();
                System.Windows.Forms.MessageBox.Show(string.Format(ClassTranslate.Translate().Lr(5518, "Dispersione importata: {0} punti su {1} modi."), disp.Punti.Count, disp.NumeroModi), System.Windows.Forms.Application.ProductName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information);
            }
            catch (System.Exception ex)
            {
                System.Windows.Forms.MessageBox.Show(ClassTranslate.Translate().Lr(5519, "Errore nella lettura del file di dispersione:") + "\r\n" + ex.Message, System.Windows.Forms.Application.ProductName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// Exports the working buffer when it has layers; otherwise it falls back to the project's
        /// saved model. With neither, a warning is shown and no dialog opens.
        /// </summary>
        private void rbHomeEsportaModello_Click(object sender, EventArgs e)
        {
            HVInversion.cHV modello = ModelloEsportabile(this.Buffer) ? this.Buffer : (xp != null && ModelloEsportabile(xp.HV) ? xp.HV : null);
            if (modello == null)
            {
                System.Windows.Forms.MessageBox.Show(ClassTranslate.Translate().Lr(5579, "Non c'e' nessun modello di velocita' da esportare: definire o calcolare prima il modello."), System.Windows.Forms.Application.ProductName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning);
                return;
            }

            System.Windows.Forms.SaveFileDialog dlg = new System.Windows.Forms.SaveFileDialog();
            dlg.Filter = ClassTranslate.Translate().Lr(5577, "Modello di velocita' (*.vsm)|*.vsm|Tutti i file (*.*)|*.*");
            dlg.Title = ClassTranslate.Translate().Lr(5578, "Esporta modello di velocita' per Easy MASW");
            dlg.DefaultExt = "vsm";
            dlg.AddExtension = true;
            if (xp != null && !string.IsNullOrEmpty(xp.NomeProgetto))
            {
                dlg.FileName = xp.NomeProgetto;
            }
            if (dlg.ShowDialog() != System.Windows.Forms.DialogResult.OK)
            {
                return;
            }

            try
            {
                // The calculated f0 is derived from the model's ellipticity curve and its
                // frequency start and step. It is written alongside the model's own f0 value, and
                // Salva returns the number of layers written.
                double f0Calc = cModelloVelocita.F0Calcolata(modello.Stratigrafia._Ellitticita, modello.StatoOggetto.f_min, modello.StatoOggetto.f_delta);
                int nStrati = cModelloVelocita.Salva(dlg.FileName, modello.Stratigrafia.Strati, modello.Stratigrafia.MisFit, modello.f0, f0Calc);
                System.Windows.Forms.MessageBox.Show(string.Format(ClassTranslate.Translate().Lr(5580, "Modello esportato: {0} strati."), nStrati), System.Windows.Forms.Application.ProductName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information);
            }
            catch (System.Exception ex)
            {
                System.Windows.Forms.MessageBox.Show(ClassTranslate.Translate().Lr(5581, "Errore nella scrittura del file del modello:") + "\r\n" + ex.Message, System.Windows.Forms.Application.ProductName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// A model is exportable only when the whole chain down to the layer array is non-null and
        /// it has at least one layer.
        /// </summary>
        private static bool ModelloEsportabile(HVInversion.cHV h)
        {
            return h != null && h.Stratigrafia != null && h.Stratigrafia.Strati != null && h.Stratigrafia.Strati.Length > 0;
        }

        /// <summary>
        /// Enables the use and remove buttons only when a non-empty dispersion is loaded. The
        /// button shows as pressed only if the dispersion is also in use. The tooltip reads, for
        /// example, "prova.dsp - 120 punti, 2 modi".
        /// </summary>
        private void AggiornaStatoDispersione()
        {
            // This can run before the ribbon buttons exist, in which case it returns without doing
            // anything.
            if (this.rbHomeUsaDispersione == null)
            {
                return;
            }
            bool ok = this.DispersioneMasw != null && !this.DispersioneMasw.Vuota;
            this.rbHomeUsaDispersione.Enabled = ok;
            this.rbHomeRimuoviDispersione.Enabled = ok;
            this.rbHomeUsaDispersione.Pressed = ok && this.UsaDispersioneMasw;
            this.rbHomeUsaDispersione.ToolTip = ok
                ? this.NomeFileDispersione + " - " + this.DispersioneMasw.Punti.Count + " " + ClassTranslate.Translate().Lr(5523, "punti") + ", " + this.DispersioneMasw.NumeroModi + " " + ClassTranslate.Translate().Lr(5524, "modi")
                : ClassTranslate.Translate().Lr(5522, "Nessuna dispersione importata");
        }

        private void rbHomeUsaDispersione_Click(object sender, EventArgs e)
        {
            // The ribbon has already toggled the button's state, so that state is simply copied
            // into the flag.
            this.UsaDispersioneMasw = this.rbHomeUsaDispersione.Pressed;
            if (xp != null)
            {
                xp.Salvato = false;
            }
            AggiornaGraficoDispersione();
        }

        /// <summary>
        /// Clears the dispersion, the use flag and the file name together, then refreshes the
        /// buttons and chart to match.
        /// </summary>
        private void rbHomeRimuoviDispersione_Click(object sender, EventArgs e)
        {
            this.DispersioneMasw = null;
            this.UsaDispersioneMasw = false;
            this.NomeFileDispersione = "";
            if (xp != null)
            {
                xp.Salvato = false;
            }
            AggiornaStatoDispersione();
            AggiornaGraficoDispersione();
        }
    }
}
