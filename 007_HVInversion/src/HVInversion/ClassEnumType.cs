using System;

namespace HVInversion
{
    /// <summary>
    /// Nomi, simboli e unità di misura dei parametri di uno strato nel file XML dei sondaggi.
    /// Il simbolo identifica il parametro alla lettura (cLayer.LeggiStratoDaXML).
    /// </summary>
    public static class ClassEnumType
    {
        public enum EnumNomeParametro { PesoVolumeNaturale, PoissonRatio, VelocitaOndeTaglio }

        public static string GetSymbol(EnumNomeParametro p)
        {
            switch (p)
            {
                case EnumNomeParametro.PesoVolumeNaturale: return "γ";
                case EnumNomeParametro.PoissonRatio: return "ν";
                default: return "Vs";
            }
        }

        public static string GetUnitMeasure(EnumNomeParametro p)
        {
            switch (p)
            {
                case EnumNomeParametro.PesoVolumeNaturale: return "kN/m³";
                case EnumNomeParametro.PoissonRatio: return "-";
                default: return "m/s";
            }
        }
    }
}
