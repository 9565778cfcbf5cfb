// Stand-in for Geopsy's gpell ellipticity program (not to be had here). It takes the arguments,
// standard input and output that cHV.getEllipticity uses and computes the Rayleigh ellipticity
// through the project's own Dormeto.Geophysics.MaswEngine.
using System;
using System.Globalization;
using System.IO;
using Dormeto.Geophysics;

namespace Gpell
{
    internal static class Program
    {
        // gpell -min F -max F -s frequency -n COUNT -R MODES < model
        // The model is the layer count, then one line per layer: thickness Vp Vs density (the last
        // layer is the half-space, its thickness is not used). The output has, for each mode, a
        // "# Mode m" line (m from 0) and one "frequency |H/V|" line per sample that converged,
        // COUNT samples evenly spaced from min to max inclusive.
        private static int Main(string[] args)
        {
            CultureInfo inv = CultureInfo.InvariantCulture;
            double fMin = 0.2, fMax = 20;
            int count = 100, modes = 1;
            for (int i = 0; i + 1 < args.Length; i += 2)
            {
                string value = args[i + 1].Replace(",", ".");
                switch (args[i])
                {
                    case "-min": fMin = double.Parse(value, inv); break;
                    case "-max": fMax = double.Parse(value, inv); break;
                    case "-n": count = int.Parse(value, inv); break;
                    case "-R": modes = int.Parse(value, inv); break;
                    case "-s":
                        if (value != "frequency")
                        {
                            Console.Error.WriteLine("gpell: only -s frequency is supported");
                            return 2;
                        }
                        break;
                    default:
                        Console.Error.WriteLine("gpell: unknown option " + args[i]);
                        return 2;
                }
            }

            TextReader input = Console.In;
            int nLayers = int.Parse(input.ReadLine().Trim(), inv);
            double[] h = new double[nLayers], vp = new double[nLayers], vs = new double[nLayers], rho = new double[nLayers];
            for (int i = 0; i < nLayers; i++)
            {
                string[] f = input.ReadLine().Split(new[] { ' ', '\t' }, StringSplitOptions.RemoveEmptyEntries);
                h[i] = double.Parse(f[0], inv);
                vp[i] = double.Parse(f[1], inv);
                vs[i] = double.Parse(f[2], inv);
                rho[i] = double.Parse(f[3], inv);
            }

            double step = count > 1 ? (fMax - fMin) / (count - 1) : 0;
            double[] omega = new double[count];
            for (int i = 0; i < count; i++)
            {
                omega[i] = 2 * Math.PI * (fMin + i * step);
            }

            var r = MaswEngine.RayleighSlownessAndEllipticity(nLayers, h, vp, vs, rho, omega, modes);
            for (int m = 0; m < modes; m++)
            {
                Console.WriteLine("# Mode " + m.ToString(inv));
                for (int i = 0; i < count; i++)
                {
                    if (r.Slowness[m * count + i] == 0) continue;
                    Console.WriteLine((fMin + i * step).ToString("R", inv) + " " + Math.Abs(r.Ellipticity[m * count + i]).ToString("R", inv));
                }
            }

            return 0;
        }
    }
}
