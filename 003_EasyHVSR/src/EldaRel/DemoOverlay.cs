using System;
using System.Drawing;
using System.Windows.Forms;

namespace EldaRel
{
    /// <summary>
    /// Watermark overlay shown on top of a form's results panel when the program is
    /// running in demo mode. The panel is added last to the host's Controls collection
    /// and brought to front so it covers the host's content. A "Buy" button opens the
    /// vendor's site so a locked-out user can convert on the spot.
    ///
    /// Usage:
    ///     DemoOverlay.Cover(resultsPanel, isDemo, "IT");
    /// </summary>
    public static class DemoOverlay
    {
        private const string OVERLAY_NAME = "__dormetoDemoOverlay";
        private const string BUY_URL = "https://www.vendor.example";

        /// <param name="compact">False (default) for large result panels; true for small
        /// ones where the explanation line is omitted so the title + button fit.</param>
        public static void Cover(Control host, bool isDemo, string lang, bool compact = false)
        {
            // Nothing is added when the host is null or the program is not in demo mode, so the
            // call is harmless to place in every results form unconditionally.
            if (host == null || !isDemo) return;
            Form f = host.FindForm();
            // A host with no parent form, or one whose form is already shown, gets the overlay at
            // once; only a form that is not yet visible waits for its Shown event.
            if (f == null || (f.IsHandleCreated && f.Visible))
            {
                AddOverlay(host, lang, compact);
                return;
            }
            // The form is not shown yet: defer to Form.Shown so the call runs once
            // per form instance.
            EventHandler h = null;
            // The handler unsubscribes itself before adding the overlay, so a form that raises
            // Shown again does not run it twice.
            h = (s, e) => { f.Shown -= h; AddOverlay(host, lang, compact); };
            f.Shown += h;
        }

        private static void AddOverlay(Control host, string lang, bool compact)
        {
            try
            {
                // A repeated call on the same host finds the overlay by its fixed name and stops,
                // so the host never gets two veils.
                foreach (Control c in host.Controls)
                    if (c.Name == OVERLAY_NAME) return; // already added

                var t = TextFor(lang);

                var ov = new Panel
                {
                    Name = OVERLAY_NAME,
                    Dock = DockStyle.Fill,
                    BackColor = Color.FromArgb(245, 246, 248)  // solid pale-grey veil
                };

                // A TableLayoutPanel with symmetric 50% stretch filler rows centres
                // the content block vertically.
                var centerer = new TableLayoutPanel
                {
                    Dock = DockStyle.Fill,
                    ColumnCount = 1,
                    RowCount = 3,
                    BackColor = Color.Transparent
                };
                // The two 50% rows share the leftover height equally and the middle AutoSize row
                // holds the content, which keeps the block centred at any panel height.
                centerer.RowStyles.Add(new RowStyle(SizeType.Percent, 50f));
                centerer.RowStyles.Add(new RowStyle(SizeType.AutoSize));
                centerer.RowStyles.Add(new RowStyle(SizeType.Percent, 50f));

                var content = new FlowLayoutPanel
                {
                    FlowDirection = FlowDirection.TopDown,
                    AutoSize = true,
                    WrapContents = false,
                    Anchor = AnchorStyles.None,
                    BackColor = Color.Transparent,
                    Margin = new Padding(20)
                };
                var title = new Label
                {
                    AutoSize = true,
                    Text = t.Title,
                    Font = new Font("Segoe UI", 14f, FontStyle.Bold),
                    ForeColor = Color.FromArgb(196, 43, 28),
                    Margin = new Padding(0, 0, 0, 8),
                    Anchor = AnchorStyles.None
                };
                // MaximumSize with a height of 0 caps the width at 420 pixels and lets the label
                // grow in height, so long translations wrap instead of widening the panel.
                var body = new Label
                {
                    AutoSize = true,
                    MaximumSize = new Size(420, 0),
                    Text = t.Body,
                    Font = new Font("Segoe UI", 9.75f),
                    ForeColor = Color.FromArgb(45, 45, 45),
                    Margin = new Padding(0, 0, 0, 14),
                    Anchor = AnchorStyles.None
                };
                var buy = new Button
                {
                    Text = t.BuyLabel,
                    AutoSize = true,
                    FlatStyle = FlatStyle.Flat,
                    FlatAppearance = { BorderSize = 0 },
                    BackColor = Color.FromArgb(15, 108, 189),
                    ForeColor = Color.White,
                    Padding = new Padding(16, 4, 16, 4),
                    Cursor = Cursors.Hand,
                    UseVisualStyleBackColor = false,
                    Anchor = AnchorStyles.None
                };
                buy.Click += (s, e) => OpenBuy();

                content.Controls.Add(title);
                // Drop the explanation line in narrow panels so the title and
                // button fit.
                if (!compact) content.Controls.Add(body);
                content.Controls.Add(buy);

                // The content goes into row 1, the AutoSize row between the two stretch rows.
                centerer.Controls.Add(content, 0, 1);
                ov.Controls.Add(centerer);

                // Appended last → on top of all existing controls in host.Controls.
                host.Controls.Add(ov);
                // BringToFront is needed as well, since adding a control alone does not decide
                // which sibling is painted on top of which.
                ov.BringToFront();
            }
            catch { /* decoration only — never break the form on a paint glitch */ }
        }

        private static void OpenBuy()
        {
            try
            {
                // UseShellExecute must be true on .NET 8 for a URL to open in the default browser;
                // with false, Process.Start tries to run the address as a program.
                var psi = new System.Diagnostics.ProcessStartInfo(BUY_URL) { UseShellExecute = true };
                System.Diagnostics.Process.Start(psi);
            }
            catch { /* user's default-browser lookup may fail in locked environments */ }
        }

        private struct OverlayText { public string Title, Body, BuyLabel; }

        private static OverlayText TextFor(string lang)
        {
            // A null language is treated as an empty string and matching ignores case, so any code
            // not listed, null included, falls through to English.
            switch ((lang ?? "").ToUpperInvariant())
            {
                case "IT":
                    return new OverlayText
                    {
                        Title    = "VERSIONE DIMOSTRATIVA",
                        Body     = "I risultati completi del calcolo sono disponibili nella versione attivata.",
                        BuyLabel = "Acquista"
                    };
                case "ES":
                    return new OverlayText
                    {
                        Title    = "VERSIÓN DEMOSTRATIVA",
                        Body     = "Los resultados completos del cálculo están disponibles en la versión activada.",
                        BuyLabel = "Comprar"
                    };
                case "FR":
                    return new OverlayText
                    {
                        Title    = "VERSION DÉMO",
                        Body     = "Les résultats complets du calcul sont disponibles dans la version activée.",
                        BuyLabel = "Acheter"
                    };
                case "RO":
                    return new OverlayText
                    {
                        Title    = "VERSIUNE DEMONSTRATIVĂ",
                        Body     = "Rezultatele complete ale calculului sunt disponibile în versiunea activată.",
                        BuyLabel = "Cumpără"
                    };
                case "PT":
                    return new OverlayText
                    {
                        Title    = "VERSÃO DEMONSTRATIVA",
                        Body     = "Os resultados completos do cálculo estão disponíveis na versão ativada.",
                        BuyLabel = "Comprar"
                    };
                default:
                    return new OverlayText
                    {
                        Title    = "DEMO VERSION",
                        Body     = "The complete calculation results are available in the activated version.",
                        BuyLabel = "Buy"
                    };
            }
        }
    }
}
