using System;
using System.Drawing;

namespace Easy_HVSR
{
    /// <summary>
    /// Scale dei colori delle mappe (stazionarietà, direzionalità): per ogni ColorSetEnum i colori
    /// dal valore più basso al più alto; la mappa sfuma fra uno e l'altro.
    /// </summary>
    public static class ColorPalettes
    {
        private static readonly Color[] rainbow = { Color.Red, Color.Orange, Color.Yellow, Color.Lime, Color.Cyan, Color.Blue, Color.DarkViolet };
        private static readonly Color[] heat = { Color.Black, Color.DarkRed, Color.Red, Color.Orange, Color.Yellow, Color.White };
        private static readonly Color[] grayScale = { Color.Black, Color.White };
        private static readonly Color[] spectrum = { Color.Magenta, Color.Blue, Color.Cyan, Color.Lime, Color.Yellow, Color.Red };
        private static readonly Color[] terrain = { Color.FromArgb(0, 90, 170), Color.FromArgb(0, 160, 100), Color.FromArgb(200, 200, 110), Color.FromArgb(140, 100, 60), Color.White };

        /// <summary>
        /// Colori della scala, dal basso all'alto. Le scale "Rev" sono quelle di base rovesciate.
        /// </summary>
        public static Color[] For(ColorSetEnum scala)
        {
            switch (scala)
            {
                case ColorSetEnum.Rainbow: return (Color[])rainbow.Clone();
                case ColorSetEnum.RevRainbow: return Rovescia(rainbow);
                case ColorSetEnum.Heat: return (Color[])heat.Clone();
                case ColorSetEnum.RevHeat: return Rovescia(heat);
                case ColorSetEnum.GrayScale: return (Color[])grayScale.Clone();
                case ColorSetEnum.RevGrayScale: return Rovescia(grayScale);
                case ColorSetEnum.Spectrum: return (Color[])spectrum.Clone();
                case ColorSetEnum.RevSpectrum: return Rovescia(spectrum);
                case ColorSetEnum.Terrain: return (Color[])terrain.Clone();
                case ColorSetEnum.RevTerrain: return Rovescia(terrain);
                default: return Rovescia(rainbow);
            }
        }

        private static Color[] Rovescia(Color[] colori)
        {
            Color[] r = (Color[])colori.Clone();
            Array.Reverse(r);
            return r;
        }
    }
}
