using System;
using System.Drawing;
using System.Windows.Forms;
using Dormeto.Translation;
using FinestraMessaggi;

namespace DormetoMaintenance
{
    /// <summary>
    /// Maintenance (updates and web services) of an activated licence: it is in force up to and
    /// including its expiry day. The bar warns in the last GiorniPreavviso days and once it has
    /// expired.
    /// </summary>
    public static class Maintenance
    {
        public const int GiorniPreavviso = 30;

        public static bool IsExpired(string prodotto, DateTime scadenza)
        {
            return DateTime.Today > scadenza.Date;
        }

        /// <summary>True when the maintenance expires within GiorniPreavviso days or has expired; a licence with no date (DateTime.MinValue) has no bar.</summary>
        public static bool ShouldShow(string prodotto, DateTime scadenza)
        {
            if (scadenza.Date == DateTime.MinValue.Date)
            {
                return false;
            }
            return (scadenza.Date - DateTime.Today).TotalDays <= GiorniPreavviso;
        }

        public static Control CreateInfoBar(string prodotto, DateTime scadenza)
        {
            return new MaintenanceInfoBar(prodotto, scadenza);
        }

        /// <summary>Tells the user that the feature needs a maintenance that expired on scadenza.</summary>
        public static void ShowExpiredFeatureMessage(Form owner, DateTime scadenza)
        {
            cMessageBox.ShowForm(
                string.Format(Testo("La manutenzione è scaduta il {0:d}.\nQuesta funzione richiede la manutenzione attiva: rinnovarla per usarla di nuovo.",
                    "The maintenance expired on {0:d}.\nThis feature needs an active maintenance: renew it to use it again."), scadenza),
                Testo("Manutenzione scaduta", "Maintenance expired"), MessageBoxButtons.OK);
        }

        internal static string Testo(string italiano, string inglese)
        {
            return string.Equals(ClassTranslate.Translate().CurrentLanguage, "IT", StringComparison.OrdinalIgnoreCase) ? italiano : inglese;
        }
    }

    /// <summary>The bar under the ribbon telling when the maintenance expires or that it has expired; × hides it.</summary>
    public class MaintenanceInfoBar : Panel
    {
        public MaintenanceInfoBar(string prodotto, DateTime scadenza)
        {
            bool scaduta = Maintenance.IsExpired(prodotto, scadenza);
            Height = 30;
            BackColor = scaduta ? Color.FromArgb(248, 215, 215) : Color.FromArgb(255, 243, 205);
            Label testo = new Label();
            testo.Dock = DockStyle.Fill;
            testo.TextAlign = ContentAlignment.MiddleLeft;
            testo.Padding = new Padding(8, 0, 0, 0);
            int giorni = (int)(scadenza.Date - DateTime.Today).TotalDays;
            testo.Text = scaduta
                ? string.Format(Maintenance.Testo("La manutenzione di {0} è scaduta il {1:d}: aggiornamenti e servizi web non sono più disponibili.",
                    "The {0} maintenance expired on {1:d}: updates and web services are no longer available."), prodotto, scadenza)
                : string.Format(Maintenance.Testo("La manutenzione di {0} scade il {1:d} (tra {2} giorni).",
                    "The {0} maintenance expires on {1:d} (in {2} days)."), prodotto, scadenza, giorni);
            Button chiudi = new Button();
            chiudi.Text = "×";
            chiudi.Dock = DockStyle.Right;
            chiudi.Width = 30;
            chiudi.FlatStyle = FlatStyle.Flat;
            chiudi.Click += (s, e) => Hide();
            Controls.Add(testo);
            Controls.Add(chiudi);
        }
    }
}
