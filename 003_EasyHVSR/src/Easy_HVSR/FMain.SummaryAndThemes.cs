/*
 * Adds the promotional and maintenance-expiry bars and an extra help-ribbon button, routes the
 * Delete and F1 keys, and draws a one-page summary image of the H/V inversion. The summary path
 * runs CreaQuadroRiassuntivo → CategoriaSottosuoloNTC2018 → the Disegna* helpers, which paint onto
 * one shared Graphics in fixed pixel boxes. Their inputs are the layer array, Vs,eq and the
 * bedrock depth worked out once at the top. Both bar methods first remove any earlier bar of their
 * own type, so calling them again replaces the bar rather than stacking a second one. The theme
 * methods share one lazily created theme controller.
 */
using FileStandard;
using Dormeto.Geophysics;
using Dormeto.Report;
using Dormeto.Translation;
using HVInversion;
using ProgressForm;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using Timer = System.Windows.Forms.Timer;
using System.Text.Json;
using System.Reflection.Emit;
using System.Security.Principal;
using System.Numerics;
using Dormeto.Updater;
using System.ComponentModel;
using C1.Win.FlexChart;
using C1.Win.InputPanel;

namespace Easy_HVSR
{
    public partial class FMain : C1.Win.Ribbon.C1RibbonForm
    {
        /// <summary>
        /// Six fixed colors shared by all instances; readonly fixes only the array reference, so
        /// its elements could still be overwritten.
        /// </summary>
        private static readonly Color[] COLORI_MODI = new Color[]
        {
            Color.FromArgb(  0,  90, 200), Color.FromArgb(200,  40,  40), Color.FromArgb(  0, 150,  60),
            Color.FromArgb(230, 140,   0), Color.FromArgb(140,  40, 160), Color.FromArgb(  0, 150, 160),
        };

        /// <summary>
        /// Adds the DormeTo.AI button to the help group at most once, and silently does nothing if
        /// the group is missing or anything throws.
        /// </summary>
        private void AggiungiBottoneDormetoAI()
        {
            try
            {
                if (rgHelpHelp == null) return;
                // Matching by the button's Name lets repeated calls find the button from an
                // earlier call and return without adding a duplicate.
                foreach (object oItem in rgHelpHelp.Items)
                {
                    var existingButton = oItem as C1.Win.Ribbon.RibbonButton;
                    if (existingButton != null && existingButton.Name == "RibbonButtonDormetoAI")
                    {
                        return;
                    }
                }

                C1.Win.Ribbon.RibbonButton btn = new C1.Win.Ribbon.RibbonButton();
                btn.Name = "RibbonButtonDormetoAI";
                btn.Tag = "17050";
                btn.Text = "DormeTo.AI";

                // A null icon leaves the button with text only.
                Image icoDormetoAI = DormetoAI.Promo.Icon();
                if (icoDormetoAI != null)
                {
                    btn.LargeImage = icoDormetoAI;
                    btn.SmallImage = icoDormetoAI;
                }

                btn.Click += (s, ev) =>
                {
                    DormetoAI.Promo.OpenSite();
                };

                rgHelpHelp.Items.Add(btn);
            }
            catch
            {
            }
        }

        /// <summary>
        /// Rebuilds the promotional bar under the ribbon: old bars go first, then a new one is
        /// added only if ShouldShow allows it for this product key.
        /// </summary>
        private void MostraBarraDormetoAI()
        {
            try
            {
                // Walks backwards because removing a control shifts the indices of the controls
                // after it.
                for (int i = Controls.Count - 1; i >= 0; i--)
                {
                    if (Controls[i] is DormetoAI.AIPromoInfoBar)
                    {
                        Control oldBar = Controls[i];
                        Controls.Remove(oldBar);
                        oldBar.Dispose();
                    }
                }

                if (!DormetoAI.Promo.ShouldShow("EasyHVSR"))
                {
                    return;
                }

                Control bar = DormetoAI.Promo.CreateInfoBar("EasyHVSR");
                bar.Dock = DockStyle.Top;
                Controls.Add(bar);
                // WinForms docks controls starting from the highest child index, so sending the
                // ribbon to the back makes it dock first and sit at the very top.
                RibbonBar.SendToBack();
                // Placing the bar just before the ribbon in the child order makes it dock right
                // after the ribbon, directly below it.
                Controls.SetChildIndex(bar, Controls.Count - 2);
            }
            catch
            {
            }
        }

        /// <summary>
        /// Acts only on Enter; the typed text is trimmed and upper-cased, so " aireset " and
        /// "ResetAI" both match.
        /// </summary>
        private void DormetoAI_TxtInfoKeyPress(object sender, KeyPressEventArgs e)
        {
            try
            {
                if (e.KeyChar != '\r') return;
                string cmd = ribbonTextBox1.Text.Trim().ToUpperInvariant();
                if (cmd == "AIRESET" || cmd == "RESETAI")
                {
                    // Clears the stored flag first, so that the redraw in MostraBarraDormetoAI
                    // passes ShouldShow again and shows the bar.
                    DormetoAI.Promo.ResetFlag("EasyHVSR");
                    MostraBarraDormetoAI();
                    ribbonTextBox1.Text = "* DormeTo.AI: messaggio ripristinato";
                }
            }
            catch
            {
            }
        }

        protected override bool ProcessCmdKey(ref Message msg, Keys keyData)
        {
            // Returning true marks the key as handled so the base class does not also process
            // Delete; if the helper declines, Delete goes through normal handling.
            if (keyData == Keys.Delete && CancellaFinestraSeGraficoConFocus(msg.HWnd))
                return true;
            // Mono's X11 driver turns F1 into no help request: the window raises its own.
            if (keyData == Keys.F1)
            {
                // MousePosition is in screen coordinates, taken at the moment the key is
                // processed.
                OnHelpRequested(new HelpEventArgs(MousePosition));
                return true;
            }

            return base.ProcessCmdKey(ref msg, keyData);
        }

        /// <summary>
        /// Decides whether Delete should remove the manually selected window, and does so through
        /// the same handler as the Remove button. Every failed check, and any exception, returns
        /// false so the key falls back to its normal behavior.
        /// </summary>
        private bool CancellaFinestraSeGraficoConFocus(IntPtr focusedHandle)
        {
            try
            {
                C1.Win.Command.C1DockingTabPage selectedTab =
                    DockTabGlobale == null ? null : DockTabGlobale.SelectedTab;
                // While the Tracce tab is selected this path declines, so Delete there keeps its
                // usual meaning.
                if (selectedTab != null && selectedTab.Name == "DockTabTracce")
                    return false;

                Control focused = Control.FromHandle(focusedHandle);
                bool focusInGraficoTracce = false;
                // Climbs the parent chain, so focus on any child control inside one of the three
                // trace charts counts as focus on that chart.
                for (Control c = focused; c != null; c = c.Parent)
                {
                    if (c == ChartNS || c == ChartEO || c == ChartUD)
                    {
                        focusInGraficoTracce = true;
                        break;
                    }
                }

                if (!focusInGraficoTracce)
                    return false;

                if (Buffer == null || Buffer._Windows == null || Buffer._Windows.Length == 0)
                    return false;

                C1.Win.FlexGrid.C1FlexGrid flxWindow =
                    flexGridControlHostSelezioneManuale1 == null
                        ? null
                        : flexGridControlHostSelezioneManuale1.Control as C1.Win.FlexGrid.C1FlexGrid;
                if (flxWindow == null)
                    return false;

                // Row 0 of the grid is treated as the header, so grid row 3 means window index 2;
                // a header selection gives -1 and is rejected.
                int iFinestra = flxWindow.RowSel - 1;
                if (iFinestra < 0 || iFinestra >= Buffer._Windows.Length)
                    return false;

                inputButtonRimuovi_Click(this, EventArgs.Empty);
                return true;
            }
            catch
            {
                return false;
            }
        }

        /// <summary>
        /// Shows the maintenance bar under the ribbon when the licence expiry date says so; it uses
        /// the same remove-then-dock pattern as MostraBarraDormetoAI.
        /// </summary>
        private void MostraBarraManutenzione()
        {
            try
            {
                // Toglie eventuali barre di avviso gia' presenti.
                for (int i = Controls.Count - 1; i >= 0; i--)
                {
                    if (Controls[i] is DormetoMaintenance.MaintenanceInfoBar)
                    {
                        Control oldBar = Controls[i];
                        Controls.Remove(oldBar);
                        oldBar.Dispose();
                    }
                }

                RenbeRel.Class_WPActivation lic = ClassRegistrazione.LicenzaGPA_WP;
                if (lic == null)
                    return;

                // A date that cannot be converted means no bar rather than an error.
                DateTime expiration;
                try
                {
                    expiration = Convert.ToDateTime(lic.ExpirationDateReturnedActivation);
                }
                catch
                {
                    return;
                }

                if (!DormetoMaintenance.Maintenance.ShouldShow("EasyHVSR", expiration))
                    return;

                Control bar = DormetoMaintenance.Maintenance.CreateInfoBar("EasyHVSR", expiration);
                bar.Dock = DockStyle.Top;
                Controls.Add(bar);
                RibbonBar.SendToBack();
                Controls.SetChildIndex(bar, Controls.Count - 2);
            }
            catch
            {
            }
        }

        /// <summary>
        /// Returns true only when the licence maintenance has expired, and in that case shows the
        /// expiry message itself. A missing licence, an unparsable date or any exception returns
        /// false, which does not block the web services.
        /// </summary>
        internal bool ServiziWebBloccati()
        {
            try
            {
                RenbeRel.Class_WPActivation lic = ClassRegistrazione.LicenzaGPA_WP;
                if (lic == null)
                    return false;

                DateTime expiration;
                try
                {
                    expiration = Convert.ToDateTime(lic.ExpirationDateReturnedActivation);
                }
                catch
                {
                    return false;
                }

                if (DormetoMaintenance.Maintenance.IsExpired("EasyHVSR", expiration))
                {
                    DormetoMaintenance.Maintenance.ShowExpiredFeatureMessage(this, expiration);
                    return true;
                }

                return false;
            }
            catch
            {
                return false;
            }
        }

        /// <summary>
        /// Finds the top of the first layer whose Vs reaches QR_VS_SUBSTRATO and returns it through
        /// the out parameter, or -1 when no layer reaches it or the array is null. It then picks a
        /// letter from Vs,eq. The tests run top-down, so the first threshold met wins. For example,
        /// with Vs,eq = 250 and bedrock at 12 m the result is "E"; with no bedrock it is "C".
        /// </summary>
        internal static string CategoriaSottosuoloNTC2018(cLayer[] strati, double vseq,
                                                         out double profonditaSubstrato)
        {
            profonditaSubstrato = -1;
            if (strati != null)
            {
                // z is the depth of the current layer's top, so the bedrock depth is the sum of
                // the thicknesses of all layers above it.
                double z = 0;
                for (int i = 0; i < strati.Length; i++)
                {
                    if (strati[i].Vs >= QR_VS_SUBSTRATO)
                    {
                        profonditaSubstrato = z;
                        break;
                    }
                    z += strati[i].H;
                }
            }
            // The bedrock depth is computed before this exit, so a caller still gets it when Vs,eq
            // is unknown.
            if (vseq <= 0)
                return "-";
            // Shallow means bedrock was found and starts above 30 m; only then do the C and D
            // bands become E.
            bool substratoSuperficiale = profonditaSubstrato >= 0 && profonditaSubstrato < 30.0;
            if (vseq > QR_VS_SUBSTRATO) return "A";
            if (vseq > 360.0) return "B";
            if (vseq >= 180.0) return substratoSuperficiale ? "E" : "C";
            if (vseq > 100.0) return substratoSuperficiale ? "E" : "D";
            // Vs,eq of 100 m/s or less has no letter here and falls back to "-".
            return "-";
        }

        /// <summary>
        /// Builds the summary bitmap, or returns null when there is no stratigraphy or drawing
        /// throws. The caller owns the returned bitmap and must dispose it.
        /// </summary>
        private Bitmap CreaQuadroRiassuntivo()
        {
            try
            {
                if (xp == null || xp.HV == null || xp.HV.Stratigrafia == null)
                    return null;
                cLayer[] St = xp.HV.Stratigrafia.Strati;
                if (St == null || St.Length == 0)
                    return null;

                // The dispersion panel is drawn only when the option is on, the MASW data is
                // non-empty and the chart already holds at least one series.
                bool conDispersione = UsaDispersioneMasw && DispersioneMasw != null
                                      && !DispersioneMasw.Vuota && ChartDispersione != null
                                      && ChartDispersione.ChartGroups.Group0.ChartData.SeriesList.Count > 0;

                ClassTranslate tr = ClassTranslate.Translate();
                Bitmap imgOut = new Bitmap(QR_LARGHEZZA, QR_ALTEZZA);
                using (Graphics g = Graphics.FromImage(imgOut))
                {
                    g.Clear(Color.White);
                    g.SmoothingMode = SmoothingMode.AntiAlias;
                    g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit;

                    using (Font ft = new Font("Segoe UI", 15f, FontStyle.Bold))
                    using (SolidBrush br = new SolidBrush(QR_BLU))
                        g.DrawString(tr.Lr(5556, "Quadro riassuntivo dell'analisi"), ft, br, 20f, 12f);
                    using (Font ft = new Font("Segoe UI", 10f))
                    using (SolidBrush br = new SolidBrush(QR_GRIGIO))
                        g.DrawString(conDispersione
                                         ? tr.Lr(5557, "Analisi congiunta MASW + HVSR")
                                         : tr.Lr(5558, "Inversione della curva H/V"),
                                     ft, br, 22f, 44f);
                    using (Pen p = new Pen(QR_BLU, 2f))
                        g.DrawLine(p, 20, 72, 1480, 72);

                    //Layout: tre riquadri affiancati (profilo Vs, grafico H/V, dispersione)
                    //sopra, quadro dei valori di sintesi sotto. Se manca la dispersione, il riquadro centrale
                    //si estende fino al bordo destro.
                    int yTop = 86, hT1 = 520;
                    // With dispersion the boxes are x=20 (430 wide), x=466 (520 wide) and x=1002
                    // (478 wide, up to 1480); without it the middle box is 1014 wide.
                    int x1 = 20, w1 = 430;
                    int x2 = x1 + w1 + 16, w2 = conDispersione ? 520 : (1480 - x2);
                    int x3 = x2 + w2 + 16, w3 = 1480 - x3;

                    double vseqRid = xp.HV.Stratigrafia.Vseq;
                    double profSub;
                    string categoriaRid = CategoriaSottosuoloNTC2018(St, vseqRid, out profSub);

                    DisegnaRiquadro(g, new Rectangle(x1, yTop, w1, hT1),
                                    string.Format(tr.Lr(5559, "Profilo Vs (0-{0:F0} m)"), 30.0));
                    // Contents start 29 px down so they sit below the 28 px title band and its
                    // divider line.
                    DisegnaProfiloVs(g, new Rectangle(x1 + 1, yTop + 29, w1 - 2, hT1 - 30), St, categoriaRid, profSub);

                    DisegnaRiquadro(g, new Rectangle(x2, yTop, w2, hT1),
                                    tr.Lr(5560, "Curva H/V misurata ed ellitticita' del modello"));
                    DisegnaGraficoDentroRiquadro(g, ChartHV, new Rectangle(x2 + 1, yTop + 29, w2 - 2, hT1 - 30));

                    if (conDispersione)
                    {
                        DisegnaRiquadro(g, new Rectangle(x3, yTop, w3, hT1),
                                        tr.Lr(5561, "Dispersione: punti MASW e curva del modello"));
                        DisegnaGraficoDentroRiquadro(g, ChartDispersione, new Rectangle(x3 + 1, yTop + 29, w3 - 2, hT1 - 30));
                    }

                    //Piede: sottosuolo sismico - Vs,Eq e grandezze di sintesi.
                    //La categoria di sottosuolo NTC 2018 e' anche nel distintivo del grafico Vs.
                    string nota;
                    List<string[]> voci = RaccogliValoriDiSintesi(St, vseqRid, categoriaRid, profSub, conDispersione, out nota);
                    // The footer starts 16 px under the boxes, at y=622, and is 176 px tall.
                    DisegnaValoriDiSintesi(g, new Rectangle(20, yTop + hT1 + 16, 1460, 176), voci, nota);
                }
                return imgOut;
            }
            catch
            {
                return null;
            }
        }

        /// <summary>
        /// Draws a box frame with a 28 px shaded title band; width and height are reduced by 1 so
        /// the right and bottom edges fall inside the rectangle.
        /// </summary>
        private static void DisegnaRiquadro(Graphics g, Rectangle r, string titolo)
        {
            using (SolidBrush bT = new SolidBrush(Color.FromArgb(246, 248, 251)))
                g.FillRectangle(bT, r.X, r.Y, r.Width, 28);
            using (Pen p = new Pen(QR_BORDO, 1f))
            {
                g.DrawRectangle(p, r.X, r.Y, r.Width - 1, r.Height - 1);
                g.DrawLine(p, r.X, r.Y + 28, r.Right - 1, r.Y + 28);
            }
            using (Font f = new Font("Segoe UI", 9.5f, FontStyle.Bold))
            using (SolidBrush br = new SolidBrush(QR_BLU))
                g.DrawString(titolo, f, br, r.X + 8, r.Y + 6);
        }

        /// <summary>
        /// Renders the chart at exactly the target pixel size and draws it unscaled, so there is no
        /// resampling; rectangles under 8 px are skipped.
        /// </summary>
        private static void DisegnaGraficoDentroRiquadro(Graphics g, Chart2D chart, Rectangle r)
        {
            if (chart == null || r.Width < 8 || r.Height < 8)
                return;
            using (Image img = chart.GetImage(r.Width, r.Height))
                g.DrawImageUnscaled(img, r.X, r.Y);
        }

        // Profilo Vs: profondita' 0-30 m sull'asse verticale, Vs sull'asse orizzontale.
        // Scala disegnata, unita' indicate, categoria di sottosuolo (NTC 2018),
        // substrato sismico evidenziato e ogni strato etichettato con il proprio Vs.
        private static void DisegnaProfiloVs(Graphics g, Rectangle r, cLayer[] St, string categoria, double profSub)
        {
            ClassTranslate tr = ClassTranslate.Translate();
            const int mL = 54; // margine sinistro per la scala delle profondita'
            const int mR = 16;
            const int mT = 14;
            const int mB = 40; // spazio per i numeri in asse e per l'unita'
            // The plot area is the box minus fixed margins; boxes too small to leave 20 px either
            // way draw nothing.
            Rectangle plot = new Rectangle(r.X + mL, r.Y + mT, r.Width - mL - mR, r.Height - mT - mB);
            if (plot.Width < 20 || plot.Height < 20)
                return;

            //Vs massima degli strati nei primi 30 m
            double vsMax = 0;
            double zAcc = 0; // profondita' cumulata degli strati
            // Only layers whose top lies above 30 m set the scale. For example, thicknesses 10, 15
            // and 20 with Vs 200, 300 and 800 give tops at 0, 10 and 25, so vsMax is 800.
            for (int i = 0; i < St.Length && zAcc < 30.0; i++)
            {
                if (St[i].Vs > vsMax) vsMax = St[i].Vs;
                zAcc = zAcc + St[i].H;
            }
            //se gli strati non raggiungono i 30 m si considera anche l'ultimo strato
            if (zAcc < 30.0 && St[St.Length-1].Vs > vsMax) vsMax = St[St.Length - 1].Vs;
            // Without a positive Vs there is no horizontal scale, so nothing more is drawn.
            if (vsMax <= 0) return;

            // With vsMax 800 the scale ends at 920, so the x ticks read 0, 230, 460, 690 and 920.
            double vsScala = vsMax * 1.15; // margine a destra per l'etichetta dell'ultimo strato

            //Asse X: Vs della scala -> pixel
            Func<double, float> xVs = v => (float)(plot.Left + v / vsScala * plot.Width);
            //Asse Y: profondita' 0-30 m -> pixel
            Func<double, float> yProf = d => (float)(plot.Top + d / 30.0*plot.Height);

            //Griglia orizzontale e scala dei numeri a sinistra
            using (Font ft = new Font("Segoe UI", 8f))
            using (SolidBrush br = new SolidBrush(QR_GRIGIO))
            using (Pen pz = new Pen(Color.FromArgb(232, 235, 239), 1f))
            using (Pen pc = new Pen(Color.FromArgb(DISP_PUNTI_GRIGLIA, 156, 164), 1f))
            {
                // The 0.01 tolerance keeps the 30 m line inside the loop, giving seven lines from
                // 0 to 30.
                for (double z = 0; z <= 30.01; z += 5)
                {
                    float y = yProf(z);
                    g.DrawLine(pz, plot.Left, y , plot.Right, y);
                    string lab = z.ToString("F0");
                    SizeF s = g.MeasureString(lab, ft);
                    g.DrawString(lab, ft, br, plot.Left - 6 - s.Width, y - s.Height / 2f);
                }
                int nDiv = 4;
                for (int i = 0; i <= nDiv; i++)
                {
                    double vs = vsScala * i / nDiv;
                    float x = xVs(vs);
                    g.DrawLine(pz, x, plot.Top, x, plot.Bottom);
                    string lab = vs.ToString("F0");
                    SizeF s = g.MeasureString(lab, ft);
                    g.DrawString(lab, ft, br, x - s.Width / 2f, plot.Bottom + 4);
                }
                g.DrawRectangle(pc, plot);

                // Unita'
                using (Font fu = new Font("Segoe UI", 8.5f))
                {
                    string sVs = "Vs [m/s]";
                    SizeF ss = g.MeasureString(sVs, fu);
                    g.DrawString(sVs, fu, br, plot.Left + (plot.Width - ss.Width) / 2f, plot.Bottom+20 );

                    string sProf = tr.Lr(1733, "Profondita'") + " [m]";
                    // Saves the transform, moves the origin to the left margin at mid-height and
                    // rotates by -90° so the depth label reads bottom to top; Restore keeps later
                    // drawing unrotated.
                    GraphicsState gs = g.Save();
                    g.TranslateTransform(r.X + 12, plot.Top + plot.Height / 2f);
                    g.RotateTransform(-90f);
                    SizeF sp = g.MeasureString(sProf, fu);
                    g.DrawString(sProf, fu, br, -sp.Width / 2f, 0);
                    g.Restore(gs);
                }
            }

            //Colonna degli strati da 0 a 30 m: l'area riempita mostra il profilo Vs,
            //l'ultimo strato si estende fino a 30 m.
            List<PointF> colonna = new List<PointF>();
            // The outline runs from the surface at Vs 0, steps down through each layer, and closes
            // at Vs 0 at 30 m. For example, layers of 10 m and 15 m with Vs 200 and 400 followed
            // by a layer with Vs 800 give (0,0), (200,0), (200,10), (400,10), (400,25), (800,25),
            // (800,30), (0,30).
            colonna.Add(new PointF(xVs(0), yProf(0)));
            double p = 0;
            for (int i = 0; i < St.Length && p < 30.0; i++)
            {
                // The last layer is always stretched to 30 m and other layers are clipped at 30 m,
                // so the column always ends exactly at 30 m.
                double zLayer = (i == St.Length - 1) ? 30.0 : Math.Min(p + St[i].H, 30.0);
                colonna.Add(new PointF(xVs(St[i].Vs), yProf(p)));
                colonna.Add(new PointF(xVs(St[i].Vs), yProf(zLayer)));
                p = zLayer;
            }
            if (p < 30.0)
            {
                double vsEstremo = St[St.Length - 1].Vs;
                colonna.Add(new PointF(xVs(vsEstremo), yProf(p)));
                colonna.Add(new PointF(xVs(vsEstremo), yProf(30.0)));
            }
            colonna.Add(new PointF(xVs(0), yProf(30.0)));
            using (SolidBrush br = new SolidBrush(Color.FromArgb(38, 43, 87, 154)))
                g.FillPolygon(br, colonna.ToArray());
            using (Pen pl = new Pen(QR_BLU, 2f))
                g.DrawLines(pl, colonna.ToArray());

            // Etichetta del valore di Vs per ogni strato
            using (Font fe = new Font("Segoe UI", 8.5f, FontStyle.Bold))
            using (SolidBrush bEt = new SolidBrush(QR_BLU))
            using (SolidBrush bBk = new SolidBrush(Color.FromArgb(215, 255, 255, 255)))
            {
                p = 0;
                for (int i = 0; i < St.Length && p < 30.0; i++)
                {
                    double zLayer = (i == St.Length - 1) ? 30.0 : Math.Min(p + St[i].H, 30.0);
                    // Thickness here is the visible part within 0-30 m, so a thick layer clipped
                    // to less than 0.8 m gets no label either.
                    if (zLayer - p > 0.8) // non etichettare strati troppo sottili
                    {
                        string lab = St[i].Vs.ToString("F0");
                        SizeF s = g.MeasureString(lab, fe);
                        float xt = xVs(St[i].Vs) + 6f;
                        // The label goes right of the step; if it would cross the plot edge it
                        // flips to the left side.
                        if (xt + s.Width > plot.Right - 2)
                            xt = xVs(St[i].Vs) - s.Width - 6f;
                        float yt = yProf((p + zLayer) / 2.0) - s.Height / 2f;
                        g.FillRectangle(bBk, xt - 2f, yt, s.Width + 4f, s.Height);
                        g.DrawString(lab, fe, bEt, xt, yt);
                    }
                    p = zLayer;
                }
            }

            // Il substrato sismico etichettato con la propria profondita', distintivo categoria
            if (profSub >= 0 && profSub < 30.0)
            {
                using (Pen pr = new Pen(QR_ROSSO, 1.6f))
                {
                    pr.DashStyle = DashStyle.Dash;
                    g.DrawLine(pr, plot.Left, yProf(profSub), plot.Right, yProf(profSub));
                }
                using (Font f = new Font("Segoe UI", 8f, FontStyle.Bold))
                using (SolidBrush br = new SolidBrush(QR_ROSSO))
                using (SolidBrush bbk = new SolidBrush(Color.FromArgb(215, 255, 255, 255)))
                {
                    string lab = string.Format(tr.Lr(5562, "substrato {0:F1} m"), profSub);
                    SizeF s = g.MeasureString(lab, f);
                    // The label is right-aligned just below the line, with a translucent white
                    // backing so the column does not show through.
                    g.FillRectangle(bbk, plot.Right - s.Width- 6f, yProf(profSub) + 2f, s.Width + 4f, s.Height);
                    g.DrawString(lab, f, br, plot.Right - s.Width - 4f, yProf(profSub) + 2f);
                }
            }

            // The badge is anchored 8 px inside the plot's top-right corner, which the 15% scale
            // margin tends to keep free of the column.
            DisegnaDistintivoCategoria(g, new Rectangle(plot.Right - 100, plot.Top + 8, 92, 66), categoria);
        }

        // Distintivo della categoria di sottosuolo: lettera contenuta in
        // un riquadro con cornice. Sfondo opaco per non confondersi con le curve del grafico.
        private static void DisegnaDistintivoCategoria(Graphics g, Rectangle r, string categoria)
        {
            ClassTranslate tr = ClassTranslate.Translate();
            using (SolidBrush bf = new SolidBrush(Color.FromArgb(240, 255, 255, 255)))
                g.FillRectangle(bf, r);
            using (Pen p = new Pen(QR_BLU, 1.4f))
                g.DrawRectangle(p, r);
            using (Font f = new Font("Segoe UI", 7.5f))
            using (SolidBrush br = new SolidBrush(QR_GRIGIO))
            {
                StringFormat sf = new StringFormat { Alignment = StringAlignment.Center };
                g.DrawString(tr.Lr(5563, "Categoria di sottosuolo"), f, br,
                             new RectangleF(r.X + 3, r.Y + 4, r.Width - 6, 30f), sf);
            }
            using (Font f = new Font("Segoe UI", 20f, FontStyle.Bold))
            using (SolidBrush br = new SolidBrush(QR_BLU))
            {
                SizeF sz = g.MeasureString(categoria, f);
                g.DrawString(categoria, f, br,
                             r.X + (r.Width - sz.Width) / 2f,
                             r.Bottom - sz.Height - 2f);
            }
        }

        // Valori di sintesi del piede del quadro, una voce per colonna.
        // La categoria di sottosuolo NTC 2018 e' quella gia' mostrata nel grafico Vs.
        private List<string[]> RaccogliValoriDiSintesi(cLayer[] St, double vseq,
                                                      string categoria, double profSub,
                                                      bool conDispersione, out string nota)
        {
            ClassTranslate tr = ClassTranslate.Translate();
            List<string[]> voci = new List<string[]>();
            voci.Add(new[] { tr.Lr(5564, "Vs,eq"),      vseq > 0 ? vseq.ToString("F1") + " m/s" : "-" });
            voci.Add(new[] { tr.Lr(5563, "Categoria di sottosuolo"), categoria });
            voci.Add(new[] { tr.Lr(5565, "Disadattamento"),  xp.HV.Stratigrafia.MisFit.ToString("F4") });
            double f0Mis = xp.HV.f0;
            voci.Add(new[] { tr.Lr(5566, "f0 misurata"),     f0Mis > 0 ? f0Mis.ToString("F2") + " Hz" : "-" });
            double f0Est = -1;
            double bestR = double.MinValue;
            if (xp.HV.Stratigrafia._Ellitticita != null)
            {
                // Scans row 0 of the ellipticity matrix for its largest value; the strict > keeps
                // the first peak on ties. Column j maps to frequency f_min + j·f_delta, so with
                // f_min 0.5, f_delta 0.1 and the peak at j=20 the result is 2.5 Hz.
                for (int j = 0; j < xp.HV.Stratigrafia._Ellitticita.GetLength(1); j++)
                {
                    if (xp.HV.Stratigrafia._Ellitticita[0, j] > bestR)
                    {
                        bestR = xp.HV.Stratigrafia._Ellitticita[0, j];
                        f0Est = j * xp.HV.StatoOggetto.f_delta + xp.HV.StatoOggetto.f_min;
                    }
                }
            }
            // An empty matrix, or a peak at a non-positive frequency, leaves f0Est at or below
            // zero and shows "-".
            voci.Add(new[] { tr.Lr(5567, "f0 calcolata"),
                             f0Est > 0 ? f0Est.ToString("F2") + " Hz" : "-" });
            voci.Add(new[] { tr.Lr(5568, "Numero di strati"),  St.Length.ToString() });
            if (conDispersione)
            {
                voci.Add(new[] { tr.Lr(5569, "Punti di dispersione"),
                                 PuntiDispersioneUsati + "/" + DispersioneMasw.Punti.Count });
                // The spread length is listed only when positive, so the footer may gain one or
                // two columns with dispersion.
                if (StendimentoDispersione > 0)
                    voci.Add(new[] { tr.Lr(5570, "Stendimento MASW"), StendimentoDispersione.ToString("F0") + " m" });
            }

            // The "-" case gets its own note, because the letter then depends on conditions that
            // Vs,eq alone cannot decide.
            if (categoria == "-")
                nota = tr.Lr(5571, "Categoria non determinabile dalla sola Vs,eq (Tab. 3.2.II NTC 2018): verificare i casi speciali S1/S2.");
            else
                nota = string.Format(tr.Lr(5572, "Categoria attribuita dalla Vs,eq secondo la Tab. 3.2.II delle NTC 2018; substrato sismico (Vs >= {0:F0} m/s) {1}."),
                                     QR_VS_SUBSTRATO,
                                     profSub >= 0 ? string.Format(tr.Lr(5573, "a {0:F1} m di profondita'"), profSub) : tr.Lr(5574, "non raggiunto dal modello"));
            return voci;
        }

        /// <summary>
        /// Splits the footer into equal columns, one per entry; for example, 8 entries across 1460
        /// px give 182.5 px each. Each column has a small grey label on top and a large blue value
        /// below, with the note along the bottom.
        /// </summary>
        private static void DisegnaValoriDiSintesi(Graphics g, Rectangle r, List<string[]> voci, string nota)
        {
            if (voci == null || voci.Count == 0)
                return;
            using (SolidBrush bF = new SolidBrush(Color.FromArgb(248, 250, 252)))
                g.FillRectangle(bF, r);
            using (Pen p = new Pen(QR_BORDO, 1f))
                g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height);

            int nCol = voci.Count;
            float w = (float)r.Width / nCol;
            using (Font f1 = new Font("Segoe UI", 8.5f))
            using (Font f2 = new Font("Segoe UI", 14f, FontStyle.Bold))
            using (SolidBrush bG = new SolidBrush(QR_GRIGIO))
            using (SolidBrush bV = new SolidBrush(QR_BLU))
            using (Pen pSep = new Pen(QR_BORDO, 1f))
            {
                StringFormat sf = new StringFormat
                {
                    Alignment = StringAlignment.Center,
                    LineAlignment = StringAlignment.Center
                };
                for (int i = 0; i < nCol; i++)
                {
                    RectangleF cell = new RectangleF(r.X + i * w, r.Y, w, r.Height);
                    // Separators are drawn only between columns and stop 40 px above the bottom to
                    // leave room for the note line.
                    if (i > 0)
                        g.DrawLine(pSep, cell.Left, r.Y + 12, cell.Left, r.Bottom - 40);
                    g.DrawString(voci[i][0], f1, bG,
                                 new RectangleF(cell.X + 6, cell.Y + 14, cell.Width - 12, 44f), sf);
                    g.DrawString(voci[i][1], f2, bV,
                                 new RectangleF(cell.X + 6, cell.Y + 62, cell.Width - 12, 44f), sf);
                }
            }

            //Nota a pie' del riquadro
            using (Font f = new Font("Segoe UI", 8f, FontStyle.Italic))
            using (SolidBrush br = new SolidBrush(QR_GRIGIO))
                g.DrawString(nota, f, br, r.X + 10, r.Bottom - 26);
        }

        /// <summary>
        /// Applies the custom theme to the ribbon and the default theme to the status bar, creating
        /// the shared controller on first use. Each SetTheme has its own guard so one failing does
        /// not skip the other.
        /// </summary>
        private void ApplicaTemaRibbon()
        {
            try
            {
                if (_themeController == null)
                    _themeController = new C1.Win.Themes.C1ThemeController();
                ((System.ComponentModel.ISupportInitialize)(_themeController)).BeginInit();
                try { _themeController.SetTheme(RibbonBar, "DormetoC1Theme"); } catch { }
                try { _themeController.SetTheme(RibbonStatusBar, "(default)"); } catch { }
                ((System.ComponentModel.ISupportInitialize)(_themeController)).EndInit();
            }
            catch { }
        }

        /// <summary>
        /// Themes every FlexGrid in the form between BeginInit and EndInit on the shared
        /// controller.
        /// </summary>
        private void ApplicaTemaGriglie()
        {
            try
            {
                if (_themeController == null)
                    _themeController = new C1.Win.Themes.C1ThemeController();
                ((System.ComponentModel.ISupportInitialize)(_themeController)).BeginInit();
                ApplicaTemaRic(this);
                ((System.ComponentModel.ISupportInitialize)(_themeController)).EndInit();
            }
            catch { }
        }

        /// <summary>
        /// Depth-first walk that relies on _themeController already being set by the caller; a
        /// failure on one grid is swallowed and the walk goes on.
        /// </summary>
        private void ApplicaTemaRic(Control parent)
        {
            foreach (Control child in parent.Controls)
            {
                C1.Win.FlexGrid.C1FlexGrid grid = child as C1.Win.FlexGrid.C1FlexGrid;
                if (grid != null)
                {
                    try
                    {
                        grid.ShowThemedHeaders = C1.Win.FlexGrid.ShowThemedHeadersEnum.Columns;
                        _themeController.SetTheme(grid, "DormetoC1Theme");
                    }
                    catch { }
                }
                // Children of a grid are also visited, so grids nested inside other controls or
                // grids are themed too.
                if (child.HasChildren)
                    ApplicaTemaRic(child);
            }
        }

        //Tavolozza riusata per il quadro riassuntivo.
        private static readonly Color QR_BLU = Color.FromArgb(43, 87, 154);
        /// <summary>
        /// Grey for secondary text, light grey-blue for borders and separators, and red for the
        /// bedrock line and its label.
        /// </summary>
        private static readonly Color QR_GRIGIO = Color.FromArgb(90, 96, 104);
        private static readonly Color QR_BORDO = Color.FromArgb(198, 204, 212);
        private static readonly Color QR_ROSSO = Color.FromArgb(190, 60, 40);

        /// <summary>
        /// Two static callback slots of the delegate type below; being static, they are shared by
        /// every FMain instance.
        /// </summary>
        private static class Interruzioni
        {
            public static Interruzione Prima;
            public static Interruzione Seconda;
        }

        private delegate void Interruzione();
    }
}
