''' <summary>
''' Stand-in for the shared declarations of V15_LibreriaDispositivos, which is not to be had.
''' </summary>
Public Module modDispositivos

    ''' <summary>
    ''' The unit of the times a device gives its samples in.
    ''' </summary>
    Public Enum enuEscalaTemporal
        Milisegundos
        Segundos
    End Enum

    ''' <summary>
    ''' The compression byte sent to the serial instrument.
    ''' </summary>
    Public Enum enuCOMPRESION
        Tiempos
    End Enum

    Private ReadOnly _swReloj As Stopwatch = Stopwatch.StartNew()

    ''' <summary>
    ''' Milliseconds of a monotonic clock, as winmm's timeGetTime gives them (winmm.dll is not to be
    ''' had here).
    ''' </summary>
    Public Function timeGetTime() As Integer
        Return CInt(_swReloj.ElapsedMilliseconds And Integer.MaxValue)
    End Function

End Module
