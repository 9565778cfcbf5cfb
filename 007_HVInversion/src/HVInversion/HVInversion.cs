/*
 * Holds the shared processing settings, the enumerations and delegate signatures used across the
 * program, a progress-reporting contract, and static numeric helpers. sStato copies itself field
 * by field through Clona. Ottility converts text to numbers and scans arrays for extremes. When a
 * conversion fails, it stores the failure message in a static field that getLastError returns.
 */
using System;
using System.Globalization;
using System.Xml.Serialization;
using System.Resources;

namespace HVInversion
{
    [Serializable]
    public struct sStato
    {
        public bool Filtrato;
        public double f_max;
        public double f_min;
        public double f_delta;
        public double Lisciamento;
        /// <summary>
        /// Being static, this flag is shared by every sStato value, and Clona does not carry it.
        /// </summary>
        public static bool Inizializzato;
        public bool Padding;
        public eTipoLisciamento TipoLisciamento;
        public eTipoSommaDirezionale SommaDirezionale;
        public double CoeffKonno;
        public double Tapering;
        public bool TAPERED;

        /// <summary>
        /// Returns a copy that holds each instance field of this value.
        /// </summary>
        public sStato Clona()
        {
            sStato Output = new sStato();

            Output.f_delta = this.f_delta;
            Output.f_max = this.f_max;
            Output.f_min = this.f_min;
            Output.Filtrato = this.Filtrato;
            Output.Lisciamento = this.Lisciamento;
            Output.Padding = this.Padding;
            Output.TipoLisciamento = this.TipoLisciamento;
            Output.SommaDirezionale = this.SommaDirezionale;
            Output.CoeffKonno = this.CoeffKonno;
            Output.Tapering = this.Tapering;
            Output.TAPERED = this.TAPERED;

            return Output;
        }
    }
    public enum eTipoFileRegistrazioni { none = 0, Testo = 1, TestoGrilla = 2 }
    public enum eTipoSommaDirezionale { NS = 0, EO = 1, Aritmetica = 2, Geometrica = 3, Quadratica = 4 }
    /// <summary>
    /// Several names alias one value: Spessore, SPESSORE and spessore all equal H (0), ModuloTaglio
    /// equals Vs, and Vp equals v (3), so comparisons treat them as the same member.
    /// </summary>
    public enum eTipoParametroStrato { H = 0, Vs = 1, Rho = 2, v = 3, Spessore = H, SPESSORE = H, spessore = H, VELOCITA_ONDE_S = Vs, ModuloTaglio = Vs, Vp = v }
    public enum eTipoLisciamento { Konno = 0, Media_Mobile = 1, Lineare = 2, Triangolare = 3, Konno_Ohmachi = Konno }
    public enum eTipoHV { HVA = 0, NSV, EOV }
    public enum eDirezioniTracce { none = 0, NS = 1, EO = 2, V = 3, Nord = NS, NordSud = NS, Est = EO, EstOvest = EO, UD = V, UpDown = V, Verticale = V };
    /// <summary>
    /// The trace is passed by ref, and konno and taper default to 0 when omitted.
    /// </summary>
    public delegate double[] TipoLisciamento(ref sTraccia Traccia, double Lisciamento, double f_max, double f_min, double f_delta, double konno = 0, double taper = 0);
    delegate double TipoMedia(double h1, double h2, double v);

    public interface cAvanzamentoHV
    {
        void ImpostaMassimo(int max);
        bool ImpostaStep(int step);
        bool ImpostaValore(int val);
        bool EseguiStep();
        bool ImpostaTesto(string str);
    }
    public static class Ottility
    {
        /// <summary>
        /// Each failed conversion overwrites this field, and a success never clears it. A read
        /// therefore reports the latest failure, which may come from an earlier call.
        /// </summary>
        static string Errore;

        public static string getLastError()
        { return Errore; }

        /// <summary>
        /// Empty text returns 0 without touching Errore. Null text makes IndexOf throw, which the
        /// catch turns into NaN.
        /// </summary>
        public static double ToDouble(string str)
        {
            if (str == "") return 0;

            try
            {
                string s1 = str;
                string sep1 = NumberFormatInfo.CurrentInfo.NumberDecimalSeparator;
                string sep2 = NumberFormatInfo.CurrentInfo.NumberGroupSeparator;

                // Group separators become decimal separators. Under a culture using ',' for
                // decimals and '.' for grouping, "3.5" becomes "3,5" and parses as 3.5.
                if (str.IndexOf(sep2) >= 0)
                {// provo il parse nel formato giusto per l' app corrente
                    s1 = s1.Replace(sep2, sep1 );
                }
                // Text containing the decimal separator more than once yields NaN. The check runs
                // on the original string, before the replacement.
                if (str.IndexOf(sep1) != str.LastIndexOf(sep1))
                {
                    Errore = "Formato numerico non corretto";
                    return double.NaN;
                }
                double val;
                // The TryParse result is ignored, so unparseable text returns 0 and leaves Errore
                // unchanged.
                double.TryParse(s1, out val);
                return val;
            }
            catch (Exception e)
            {
                Errore = e.Message;
                return double.NaN;
            }
        }

        public static int ToInt(string str)
        {
            try
            {
                // Parses with the current culture. On null, bad format or overflow, the catch
                // returns 0.
                return int.Parse(str);
            }
            catch (Exception e)
            {
                Errore = e.Message;
                return 0;
            }
        }
        /// <summary>
        /// Keeps the largest value seen in a linear scan. A NaN in the first slot stays as the
        /// result, because every comparison with NaN is false, while later NaNs are skipped. {3,
        /// NaN, 5} gives 5, and {NaN, 5} gives NaN.
        /// </summary>
        public static double MAX_double(double[] vet)
        {
            if ((vet == null) || (vet.Length == 0)) return double.NaN;
            double val = vet[0];
            for (int i = 1; i < vet.Length; i++)
                if (val < vet[i]) val = vet[i];
            return val;
        }
        /// <summary>
        /// Mirrors MAX_double with the comparison reversed, including the same NaN behaviour.
        /// </summary>
        public static double MIN_double(double[] vet)
        {
            if ((vet == null) || (vet.Length == 0)) return double.NaN;
            double val = vet[0];
            for (int i = 1; i < vet.Length; i++)
                if (val > vet[i]) val = vet[i];
            return val;
        }
    }
}
