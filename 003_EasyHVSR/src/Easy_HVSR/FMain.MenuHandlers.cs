/*
 * Handles menu, ribbon and context-menu events of the main form; most handlers only forward to
 * other form methods. Several handlers first pass the licence check
 * ClassRegistrazione.FunzioneAbilitata(-1) and return silently when it fails. A right-click on any
 * hosted grid opens one shared context menu, and its Copy item reads back which grid opened it.
 * The H/V export rebuilds each frequency from the state's minimum and step, and the demo overlay
 * covers the H/V tab only when the licence is not FULL.
 */
using C1.Win.Input.Base;
using C1.Win.Ribbon;
using Easy_HVSR.Update;
using System;
using System.Data;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Xml.Linq;

namespace Easy_HVSR
{
    public partial class FMain : C1RibbonForm
    {
        private void esportaHVInCsvToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // If the function is not enabled, the handler returns and no file dialog is shown.
            if (!ClassRegistrazione.FunzioneAbilitata(-1))
                return;

            EsportaHVInCsv();
        }

        private void EsportaHVInCsv()
        {
            // seleziono la posizione del file
            SaveFileDialog sfd = new SaveFileDialog();
            sfd.Filter = "File csv (*.csv)|*.csv";
            // On Cancel nothing is written and no file is created.
            if (sfd.ShowDialog() == DialogResult.OK)
            {
                StreamWriter sw = new StreamWriter(sfd.FileName);

                // salvo tutti i valori dell'HVA
                double f;
                // Writes one row per H/V sample, so an empty array gives an empty file.
                for (int i = 0; i < xp.HV._HVA.Length; i++)
                {
                    // Frequencies are not stored but rebuilt from the index: with f_min 0.5 and
                    // f_delta 0.1, sample i = 3 is written at 0.8.
                    f = ((double)i) * xp.HV.StatoOggetto.f_delta + xp.HV.StatoOggetto.f_min;

                    // ToString follows the current culture, so the decimal mark may be a comma;
                    // the semicolon keeps the two columns apart even then.
                    sw.WriteLine(string.Format("{0};{1}",
                                               f.ToString("0.00"),
                                               xp.HV._HVA[i].ToString("0.000")));
                }
                sw.Close();
            }
        }

        private void copiaToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // verifico se è abilitato il pagamento
            if (!ClassRegistrazione.FunzioneAbilitata(-1))
                return;

            // The sender is the menu item, and its parent is the shared contextMenuStrip1;
            // SourceControl is the control the menu was opened on, set by the MouseDown handlers
            // below. The cast expects that control to be a C1FlexGrid.
            ContextMenuStrip c = (ContextMenuStrip)((ToolStripDropDownItem)sender).GetCurrentParent();
            CopiaGriglia((C1.Win.FlexGrid.C1FlexGrid)c.SourceControl);
        }

        private void CopiaGriglia(C1.Win.FlexGrid.C1FlexGrid flex)
        {
            // Selects every row and column, including the fixed ones, so the copied text also
            // holds the headers.
            flex.Select(0, 0, flex.Rows.Count - 1, flex.Cols.Count - 1);
            // Clears the clipboard first, so no earlier clipboard formats remain beside the grid
            // text.
            Clipboard.Clear();
            Clipboard.SetText(flex.Clip);
        }

        /// <summary>
        /// All grid hosts share one context menu; passing the hosted Control as owner is what lets
        /// the Copy handler find the right grid.
        /// </summary>
        private void flexGridControlHostDatiGenerali1_MouseDown(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Right)
            {
                contextMenuStrip1.Show(flexGridControlHostDatiGenerali1.Control, new Point(e.X, e.Y));
            }
        }

        private void flexGridControlHostSelezioneManuale1_MouseDown(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Right)
            {
                contextMenuStrip1.Show(flexGridControlHostSelezioneManuale1.Control, new Point(e.X, e.Y));
            }
        }

        private void flexGridControlHostSelezioneSpettrale1_MouseDown(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Right)
            {
                contextMenuStrip1.Show(flexGridControlHostSelezioneSpettrale1.Control, new Point(e.X, e.Y));
            }
        }
        private void flexGridControlHostModello1_MouseDown(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Right)
            {
                contextMenuStrip1.Show(flexGridControlHostModello1.Control, new Point(e.X, e.Y));
            }
        }

        private void flexGridModelliControlHost1_MouseDown(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Right)
            {
                contextMenuStrip1.Show(flexGridModelliControlHost1.Control, new Point(e.X, e.Y));
            }
        }

        private void ribbonButton2_Click(object sender, EventArgs e)
        {
            // Only shows the legend; hiding it again is done through
            // leggendaToolStripMenuItem_Click.
            ChartMappaStazionarieta.Legend.Visible = true;
        }

        private void ChartMappaDirezione_MouseEnter(object sender, EventArgs e)
        {
            // The tooltip is tied to the form, not to the chart, and MouseLeave hides it again.
            toolTip1.Show("Tasto destro del mouse per opzioni avanzate.", this);
        }

        private void ChartMappaDirezione_MouseLeave(object sender, EventArgs e)
        {
            toolTip1.Hide(this);
        }

        private void spettroScalaAssolutaDirezionalita_Click(object sender, EventArgs e)
        {
            // Stores the scale in the project singleton, then refreshes the spectral view so the
            // charts use it.
            cProgetto.getIstance()._tipoSpettroDirezione = ETipoSpettroDirezionalita.Assoluto;
            AggiornaConfigurazioneSpettrale();
        }

        private void spettroScalaRelativaDirezionalita_Click(object sender, EventArgs e)
        {
            cProgetto.getIstance()._tipoSpettroDirezione = ETipoSpettroDirezionalita.Relativo;
            AggiornaConfigurazioneSpettrale();
        }

        private void ribbonButtonApriCartellaPrincipale_Click(object sender, EventArgs e)
        {
            // Opens a project with an empty name at the application's own folder, then sets which
            // commands are enabled for the new state.
            ApriProgetto("", Application.StartupPath);
            this.AbilitazioneComandi();
        }

        private void ribbonButtonInviaEmail_Click(object sender, EventArgs e)
        {
            if (!ClassRegistrazione.FunzioneAbilitata(-1))
                return;

            string msg = Dormeto.Translation.ClassTranslate.Translate().Lr(5476, "Allegare il file di lavoro?");

            bool result = false;
            // On Yes, the project is saved under its current name first, so the attachment matches
            // what is on screen.
            if (MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.YesNo) == DialogResult.Yes)
            {
                SalvaProgetto(xp.NomeFile);
                result = true;
            }

            DialogSendEmail d = new DialogSendEmail();
            d.C1TextBoxDa.Value = ClassRegistrazione.LicenzaGPA_WP.Email;
            d.C1TextBoxA.Value = "support@vendor.example";
            d.C1TextBoxOggetto.Value = "Supporto " + Application.ProductName + " ver. " + Application.ProductVersion;
            // A file is attached only if the user said Yes, the project has a name, and the file
            // exists after saving.
            if (result && xp.NomeFile.Length > 0 && File.Exists(xp.NomeFile))
            {
                d.C1TextBoxFile.Value = Path.GetFileName(xp.NomeFile);
                d.FileName = xp.NomeFile;
            }
            string errors = "";
            // Appends the message and stack trace of each recorded error. The body starts with two
            // blank lines and gets the focus, so the user types above the error list.
            if (Program.ElencoErrori.Count > 0)
            {
                errors += "\r\n\r\nErrors: \r\n \r\n";
                for (int i = 0; i < Program.ElencoErrori.Count; i++)
                    errors += Program.ElencoErrori[i].Exception.Message + "\n\n" +
                              Program.ElencoErrori[i].Exception.StackTrace + "\n\n";
            }

            d.C1TextBoxCorpo.Value = "\r\n\r\n" + errors;
            d.C1TextBoxCorpo.Focus();
            d.ShowDialog();
        }


        private void leggendaToolStripMenuItem_Click(object sender, EventArgs e)
        {

            // Each step checks its type with "as"; if the sender, its menu or the source control
            // is not the expected kind, the click does nothing.
            var d = sender as ToolStripDropDownItem;
            if (d != null)
            {
                var c = d.GetCurrentParent() as ContextMenuStrip;
                if (c != null)
                {
                    var chart = c.SourceControl as Chart2D;
                    if (chart != null)
                    {
                        // Flips the visibility of the chart that opened the menu and stores the
                        // new value in the project.
                        var b = !chart.Legend.Visible;
                        chart.Legend.Visible = b;
                        cProgetto.getIstance().Legend = b;
                    }
                }
            }
        }

        private void inputNumericBoxPianoPosa_ValueChanged(object sender, EventArgs e)
        {
            Buffer.Stratigrafia.ProfonditaPianoPosa = (double)inputNumericBoxPianoPosa.Value;
        }

        private void ribbonButton2_Click_1(object sender, EventArgs e)
        {
            // Shows the language selection, then closes the main form.
            Dormeto.Translation.ClassTranslate.Translate().showFormSelectLanguage();
            this.Close();
        }

        private void button1_Click_1(object sender, EventArgs e)
        {

        }



        private void button1_Click_2(object sender, EventArgs e)
        {

        }


        private void normalizzaEllitticitàToolStripMenuItem_Click_1(object sender, EventArgs e)
        {
            // Flips the normalisation flag, keeps the menu check mark in step with it, and redraws
            // the H/V chart.
            xp.NormalizzaEllitticita = !xp.NormalizzaEllitticita;
            normalizzaEllitticitàToolStripMenuItem.Checked = xp.NormalizzaEllitticita;
            AggiornaGraficoHV();
        }

        protected override void OnShown(EventArgs e)
        {
            // Calls the base first so Shown subscribers still run, then removes backups left by a
            // previous update.
            base.OnShown(e);
            UpdaterFlow.CleanupPreviousBackups();
        }

        private void FMain_LocationChanged(object sender, EventArgs e)
        {

        }

        private void InputButtonRicalcolaVseq_Click(object sender, EventArgs e)
        {
            AggiornaTabHV();
        }

        private void RibbonButtonAggiornamento_Click_1(object sender, EventArgs e)
        {
            // Starts the update check without waiting for it, so the click handler returns at
            // once.
            UpdaterFlow.CheckAndOfferAsync();
        }

        private void RibbonButtonAggiornamento_MouseEnter(object sender, EventArgs e)
        {
            // The tooltip is shown only when there is an update warning to report.
            if (!string.IsNullOrEmpty(Program.Aggiornamenti.WarningText))
            {
                ToolTipStatus.ToolTipIcon = ToolTipIcon.Info;
                ToolTipStatus.Show(Program.Aggiornamenti.WarningText, this.RibbonStatusBar);
            }
        }

        private void ApplicaDemoOverlay()
        {
            // Any version other than FULL counts as demo.
            bool demo = ClassRegistrazione.VersionWP(-1) != ClassRegistrazione.EVersion.FULL;
            if (!demo)
            {
                // Licenza FULL: nessun riquadro.
                return;
            }

            // Lingua dell'interfaccia, per localizzare le scritte del riquadro.
            string lingua = Dormeto.Translation.ClassTranslate.Translate().CurrentLanguage;
            // Covers the H/V dock tab and passes the interface language so the overlay text is
            // localised; demo is always true at this point.
            EldaRel.DemoOverlay.Cover(DockTabHV, demo, lingua, false);
        }
    }
}
