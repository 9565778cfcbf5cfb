/*
 * Holds settings as public mutable fields with defaults, plus an internal helper that maps an
 * integer to a fixed integer through a switch.
 */
using System;

namespace Dormeto.Geophysics
{
    public sealed class InversionOptions
    {
        /// <summary>
        /// Defaults to 1000; as a plain field, a caller can overwrite it after construction.
        /// </summary>
        public int MaxCycles = 1000;

        public double MinDeltaMisfit = 1.0e-4;

        /// <summary>
        /// Stays null until assigned, so any reader must handle the missing case.
        /// </summary>
        public int? Seed;

        /// <summary>
        /// Optional callback taking two ints and a double; null unless a caller sets it.
        /// </summary>
        public Action<int, int, double>? Progress;

        internal static int SelectStepFactor(int value)
        {
            int num = value;
            // Shifts the input by a constant offset and returns a fixed constant for each listed
            // case; any other input falls to the default.
            switch (num - (363141692 + 79341260 - 442482921))
            {
                case 1:
                    return -((61343038 - 99960357 << 2) + 507818886 - 353349595);
                case 7:
                    return ~(-60 >> 2);
                case 8:
                    return ~(701329428 ^ 701329439);
                case 10:
                    return ~((981732982 - 428404240 + 40493474 ^ -593829112) >> 7);
                case 4:
                    return 1117825962 >> 1 ^ 558912990;
                case 15:
                    return ~(322177561 - 508116531) - 185938745 >> 5;
                case 5:
                    return -676135087 + 676135088;
                case 9:
                    return ~-(-350134043 - 143843019) ^ -493977063;
                case 11:
                    return (-934514788 ^ 599210877) - -335850276;
                case 13:
                    return (~131521851 ^ -131521884) >> 5;
                case 6:
                    return -(-4) << 2 >> 3;
                case 14:
                    return (419357960 ^ -257684514) - -396693749;
                case 0:
                    return ~(-677603545 ^ -677603566);
                case 24:
                    return ((-1348543053 ^ -84927055) - 402786834) >> 4 ^ -64408390;
                default:
                    return 142438628 - 142438629;
            }
        }
    }
}
