using System;
using Fourier;
using NumeriComplessi;

namespace HVInversion
{
    /// <summary>
    /// Traccia di una componente: campioni, frequenza di campionamento e spettro
    /// </summary>
    [Serializable]
    public struct sTraccia
    {
        public double[] Traccia;
        /// <summary>
        /// Spettro completo della traccia (tutti i punti della FFT) oppure, dopo il lisciamento,
        /// lo spettro lisciato sulla griglia f_min + j·f_delta
        /// </summary>
        public Complesso[] _Spettro;
        public double FrequenzaCampionamento;

        /// <summary>
        /// Durata della traccia in secondi
        /// </summary>
        public double TempoRegistrazione
        {
            get
            {
                if (Traccia == null || FrequenzaCampionamento <= 0) return 0;
                return Traccia.Length / FrequenzaCampionamento;
            }
        }

        public int DimensioneSpettro
        {
            get { return _Spettro == null ? 0 : _Spettro.Length; }
        }

        public double this[int i]
        {
            get { return Traccia[i]; }
            set { Traccia[i] = value; }
        }

        public static sTraccia NuovaTraccia(double FrequenzaCampionamento, double[] Traccia)
        {
            sTraccia t = new sTraccia();
            t.FrequenzaCampionamento = FrequenzaCampionamento;
            t.Traccia = Traccia;
            t._Spettro = null;
            return t;
        }

        public static sTraccia TracciaNulla()
        {
            return new sTraccia();
        }

        /// <summary>
        /// Calcola lo spettro della traccia con la FFT; se tapered i campioni sono prima pesati
        /// con una finestra di Tukey che smorza la frazione alpha della traccia (metà per lato)
        /// </summary>
        public void TrasformataFourier(bool tapered, double alpha)
        {
            if (Traccia == null || FrequenzaCampionamento <= 0) return;
            int n = Traccia.Length;
            double[] x = (double[])Traccia.Clone();
            int m = (int)(alpha * (n - 1) / 2);
            if (tapered && m > 0)
            {
                for (int k = 0; k < m; k++)
                {
                    double w = 0.5 * (1 - Math.Cos(Math.PI * k / m));
                    x[k] *= w;
                    x[n - 1 - k] *= w;
                }
            }
            double dt = 1 / FrequenzaCampionamento;
            Trasformata t = new Trasformata(x, dt);
            _Spettro = Trasformata.FFT(dt, ref t);
        }

        public sTraccia Clona()
        {
            sTraccia t = new sTraccia();
            t.FrequenzaCampionamento = FrequenzaCampionamento;
            if (Traccia != null) t.Traccia = (double[])Traccia.Clone();
            if (_Spettro != null) t._Spettro = (Complesso[])_Spettro.Clone();
            return t;
        }
    }
}
