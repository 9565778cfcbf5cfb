using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;

namespace Easy_HVSR
{
    /// <summary>
    /// Un punto di una curva di dispersione misurata (MASW)
    /// </summary>
    [Serializable]
    public class PuntoDispersione
    {
        /// <summary>Tipo di onda: "R" Rayleigh</summary>
        public string Onda = "R";
        /// <summary>Modo, 0 = fondamentale</summary>
        public int Modo;
        /// <summary>Frequenza [Hz]</summary>
        public double Freq;
        /// <summary>Velocità di fase [m/s]</summary>
        public double Vel;
    }

    /// <summary>
    /// Curva di dispersione misurata con la MASW, letta da un file .dsp.
    /// <para>Formato .dsp (testo, numeri con il punto decimale, campi separati da spazi, tab o ';'):</para>
    /// <code>
    /// # commento (righe con '#' e righe vuote sono ignorate)
    /// stendimento 46          lunghezza dello stendimento [m], facoltativa
    /// 12.5  310.2  0          frequenza [Hz], velocità di fase [m/s], modo (0 = fondamentale)
    /// 12.5  455.0  1  R       un quarto campo facoltativo indica l'onda (R = Rayleigh)
    /// </code>
    /// Una riga che non si legge rende il file non valido; i punti con frequenza o velocità non
    /// positive, o modo negativo, non sono utilizzabili e vengono scartati.
    /// </summary>
    [Serializable]
    public class cDispersioneMisurata
    {
        /// <summary>Punti misurati</summary>
        public List<PuntoDispersione> Punti = new List<PuntoDispersione>();

        /// <summary>Lunghezza dello stendimento [m]; 0 se il file non la indica</summary>
        public double StendimentoM;

        /// <summary>Nessun punto utilizzabile</summary>
        public bool Vuota
        {
            get { return Punti == null || Punti.Count == 0; }
        }

        /// <summary>Numero di modi da calcolare per confrontarsi con tutti i punti (modo più alto + 1)</summary>
        public int NumeroModi
        {
            get { return Vuota ? 0 : Punti.Max(p => p.Modo) + 1; }
        }

        /// <summary>
        /// Legge un file .dsp.
        /// </summary>
        /// <exception cref="FormatException">una riga del file non è leggibile</exception>
        public static cDispersioneMisurata Carica(string percorso)
        {
            cDispersioneMisurata d = new cDispersioneMisurata();
            string[] righe = File.ReadAllLines(percorso);
            for (int n = 0; n < righe.Length; n++)
            {
                string riga = righe[n].Trim();
                if (riga.Length == 0 || riga.StartsWith("#"))
                {
                    continue;
                }
                string[] campi = riga.Split(new[] { ' ', '\t', ';' }, StringSplitOptions.RemoveEmptyEntries);
                double f, v, s;
                int m;
                if (campi[0].Equals("stendimento", StringComparison.OrdinalIgnoreCase))
                {
                    if (campi.Length != 2 || !Numero(campi[1], out s))
                    {
                        throw new FormatException(RigaNonValida(n, righe[n]));
                    }
                    d.StendimentoM = s;
                    continue;
                }
                if (campi.Length < 3 || campi.Length > 4 || !Numero(campi[0], out f) || !Numero(campi[1], out v)
                    || !int.TryParse(campi[2], NumberStyles.Integer, CultureInfo.InvariantCulture, out m))
                {
                    throw new FormatException(RigaNonValida(n, righe[n]));
                }
                if (f > 0 && v > 0 && m >= 0)
                {
                    d.Punti.Add(new PuntoDispersione { Freq = f, Vel = v, Modo = m, Onda = campi.Length == 4 ? campi[3].ToUpperInvariant() : "R" });
                }
            }
            return d;
        }

        private static bool Numero(string s, out double x)
        {
            return double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, out x) && !double.IsNaN(x) && !double.IsInfinity(x);
        }

        private static string RigaNonValida(int n, string riga)
        {
            return string.Format(CultureInfo.InvariantCulture, "riga {0}: \"{1}\"", n + 1, riga.Trim());
        }
    }
}
