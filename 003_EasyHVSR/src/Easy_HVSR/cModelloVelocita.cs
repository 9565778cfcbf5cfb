using System.Globalization;
using System.IO;
using System.Text;
using HVInversion;

namespace Easy_HVSR
{
    /// <summary>
    /// Modello di velocità da passare alla MASW (file .vsm).
    /// <para>Formato .vsm (testo, numeri con il punto decimale, campi separati da spazi):</para>
    /// <code>
    /// # commenti
    /// misfit 0.0123           disadattamento del modello
    /// f0 2.35                 frequenza di picco H/V misurata [Hz]
    /// f0calc 2.41             frequenza di picco dell'ellitticità del modello [Hz] (0 = non calcolata)
    /// # H[m] Vs[m/s] Rho[t/m3] Poisson
    /// 4.5 180 1.8 0.35        uno strato per riga, dall'alto; l'ultimo è il semispazio
    /// </code>
    /// </summary>
    public static class cModelloVelocita
    {
        /// <summary>
        /// Frequenza di picco dell'ellitticità del modo fondamentale.
        /// </summary>
        /// <param name="ellitticita">ellitticità [modo, campione di frequenza]</param>
        /// <param name="fmin">frequenza del primo campione [Hz]</param>
        /// <param name="fdelta">passo in frequenza [Hz]</param>
        /// <returns>la frequenza del massimo; 0 se la curva non c'è</returns>
        public static double F0Calcolata(double[,] ellitticita, double fmin, double fdelta)
        {
            if (ellitticita == null || ellitticita.GetLength(0) == 0 || ellitticita.GetLength(1) == 0)
            {
                return 0;
            }
            int iMax = -1;
            for (int i = 0; i < ellitticita.GetLength(1); i++)
            {
                // NaN samples never become the maximum.
                if (!double.IsNaN(ellitticita[0, i]) && (iMax < 0 || ellitticita[0, i] > ellitticita[0, iMax]))
                {
                    iMax = i;
                }
            }
            return iMax < 0 ? 0 : fmin + iMax * fdelta;
        }

        /// <summary>
        /// Scrive il modello in un file .vsm.
        /// </summary>
        /// <returns>il numero di strati scritti</returns>
        public static int Salva(string percorso, cLayer[] strati, double misfit, double f0, double f0calc)
        {
            CultureInfo ci = CultureInfo.InvariantCulture;
            StringBuilder sb = new StringBuilder();
            sb.AppendLine("# Easy HVSR - modello di velocita'");
            sb.AppendLine("misfit " + misfit.ToString("R", ci));
            sb.AppendLine("f0 " + f0.ToString("R", ci));
            sb.AppendLine("f0calc " + f0calc.ToString("R", ci));
            sb.AppendLine("# H[m] Vs[m/s] Rho[t/m3] Poisson");
            int n = 0;
            if (strati != null)
            {
                foreach (cLayer s in strati)
                {
                    sb.AppendLine(string.Format(ci, "{0:R} {1:R} {2:R} {3:R}", s.H, s.Vs, s.Rho, s.v));
                    n++;
                }
            }
            File.WriteAllText(percorso, sb.ToString());
            return n;
        }
    }
}
