/*
 * Defines a two-valued choice of exponential sign, positive or negative.
 */
namespace Fourier {
    public enum SegnoEsponenziale {
        Positivo,
        Negativo
    }
}
