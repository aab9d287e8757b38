''' <summary>
''' A trace of a clsGrafico (part of the chart stand-in of V15_LibClasesVB): its look, the Y axis it
''' is drawn on and its buffer of the latest points.
''' </summary>
Public Class clsGraficoTrazo

    Public Enum enuTipo
        Linea
    End Enum

    ''' <summary>
    ''' A point of the trace: its time in the time axis' units and its value.
    ''' </summary>
    Friend Structure udtPunto
        Public dblTiempo As Double
        Public sngValor As Single
    End Structure

    Friend colColor As Color
    Friend shtGrosor As Short = 1
    Friend blnVisible As Boolean = True
    Friend intEje As Integer
    Friend ReadOnly lstPuntos As New List(Of udtPunto)
    ''' <summary>
    ''' Points added since the buffer was last emptied, the dropped ones included.
    ''' </summary>
    Friend intMuestras As Integer

    ''' <summary>
    ''' Adds a point, dropping the oldest ones beyond intTotal.
    ''' </summary>
    Friend Sub subAnade(ByVal dblTiempo As Double, ByVal sngValor As Single, ByVal intTotal As Integer)
        lstPuntos.Add(New udtPunto With {.dblTiempo = dblTiempo, .sngValor = sngValor})
        If lstPuntos.Count > intTotal Then lstPuntos.RemoveRange(0, lstPuntos.Count - intTotal)
        intMuestras += 1
    End Sub

End Class
