/*
 * Holds one layer's shear velocity, density, thickness, their bounds and lock flags as public
 * fields, with defaults such as density 1900 and Poisson ratio 0.3.
 */
namespace Dormeto.Geophysics
{
    public sealed class InversionLayer
    {
        public double Vs;
        public double Rho = 1900.0;
        public double Thickness;
        public bool VsLocked;
        public bool ThicknessLocked;

        public bool VsIncreasing;
        public double VsMin = 1.0;
        public double VsMax = 3000.0;
        public double ThicknessMin = 1.0;
        public double ThicknessMax = 100.0;
        public double Poisson = 0.3;
    }
}
