using System;

namespace HVInversion
{
    /// <summary>
    /// Registrazione a tre componenti (0 = NS, 1 = EO, 2 = V): l'intera registrazione o una sua
    /// finestra, con il tempo iniziale e lo stato di selezione
    /// </summary>
    [Serializable]
    public struct sRedordings
    {
        public sTraccia[] _Registrazioni;
        public double TempoIniziale;
        public bool FinestraSelezionata;

        /// <summary>
        /// Traccia della direzione indicata; una traccia vuota se non ci sono registrazioni
        /// </summary>
        public sTraccia this[eDirezioniTracce direzione]
        {
            get
            {
                if (_Registrazioni == null) return sTraccia.TracciaNulla();
                return _Registrazioni[(int)direzione - 1];
            }
        }

        /// <summary>
        /// Nuova registrazione (finestra) con le tre tracce date; nasce selezionata
        /// </summary>
        public static sRedordings NuovaRegistrazione(ref sTraccia NS, ref sTraccia EO, ref sTraccia V, double TempoIniziale)
        {
            sRedordings r = new sRedordings();
            r._Registrazioni = new sTraccia[] { NS, EO, V };
            r.TempoIniziale = TempoIniziale;
            r.FinestraSelezionata = true;
            return r;
        }

        public static sRedordings RegistrazioneVuota()
        {
            sRedordings r = new sRedordings();
            r._Registrazioni = new sTraccia[3];
            return r;
        }

        public sRedordings Clona()
        {
            sRedordings r = new sRedordings();
            r.TempoIniziale = TempoIniziale;
            r.FinestraSelezionata = FinestraSelezionata;
            if (_Registrazioni != null)
            {
                r._Registrazioni = new sTraccia[_Registrazioni.Length];
                for (int i = 0; i < _Registrazioni.Length; i++)
                    r._Registrazioni[i] = _Registrazioni[i].Clona();
            }
            return r;
        }
    }
}
