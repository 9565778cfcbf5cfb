namespace Fourier {
    /// <summary>
    /// Frequenza is the default value, being the first member declared.
    /// </summary>
    public enum TipoPeso {
        Frequenza,                          // Weight of frequency
        Tempo                               // Weight of time
    }
}
