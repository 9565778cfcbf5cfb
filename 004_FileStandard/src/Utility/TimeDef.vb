Namespace Utility

    ''' <summary>
    ''' Unit of a trace's time values (sample interval, delay).
    ''' </summary>
    Public Enum TimeDef
        microsecondi
        millisecondi
        secondi
    End Enum

End Namespace
