namespace Fourier {
    /// <summary>
    /// Trasformata is the default value, being the first member declared.
    /// </summary>
    public enum VersoFFT {
        Trasformata,                        // Trasformata di Fourier Veloce
        Inversa                             // Inversa di Fourier Veloce
    }
}
