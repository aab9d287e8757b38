''' <summary>
''' An axis of a clsGrafico (part of the chart stand-in of V15_LibClasesVB): what the program sets
''' on it, which the graph uses to draw its scale, its grid and the traces mapped through it.
''' </summary>
Public Class clsGraficoEje

    Public Enum enuEscalaTipo
        ConFondoConEscalaColores
    End Enum
    Public Enum enuGridTipo
        Puntos
    End Enum

    Friend strTitulo As String = ""
    Friend fntTituloTipoLetra As Font = New Font("Tahoma", 9)
    Friend colTitulo As Color = Color.White
    Friend colEscalaTexto As Color = Color.White
    Friend colEscala As Color = Color.White
    Friend enuEscala As enuEscalaTipo
    Friend enuGridUnidades As enuGridTipo
    Friend blnGridUnidades As Boolean = True
    Friend colGridUnidades As Color = Color.Gray
    Friend enuGridEntreUnidades As enuGridTipo
    Friend blnGridEntreUnidades As Boolean
    Friend colGridEntreUnidades As Color = Color.Gray
    Friend shtUnidadesNumero As Short = 10
    Friend intDigitosPrecision As Integer
    Friend sngUnidadInicial As Single
    Friend sngUnidadFinal As Single = 10
    Friend blnVisible As Boolean = True
    Friend blnGridFija As Boolean
    Friend blnCursorFija As Boolean
    Friend blnZoomFija As Boolean

    ''' <summary>
    ''' The place, from 0 at the axis' first unit to 1 at its last, of a value on this axis.
    ''' </summary>
    Friend Function fntFraccion(ByVal dblValor As Double) As Double
        If sngUnidadFinal = sngUnidadInicial Then Return 0
        Return (dblValor - sngUnidadInicial) / (sngUnidadFinal - sngUnidadInicial)
    End Function

    ''' <summary>
    ''' The value at a place between the axis' first unit (0) and its last (1).
    ''' </summary>
    Friend Function fntValor(ByVal dblFraccion As Double) As Single
        Return CSng(sngUnidadInicial + dblFraccion * (sngUnidadFinal - sngUnidadInicial))
    End Function

    Friend Function fntTextoValor(ByVal dblValor As Double) As String
        Return dblValor.ToString("F" & intDigitosPrecision)
    End Function

    ''' <summary>
    ''' A pen for a grid of the given type.
    ''' </summary>
    Friend Shared Function penGrid(ByVal colColor As Color, ByVal enuTipo As enuGridTipo) As Pen
        Return New Pen(colColor) With {.DashStyle = If(enuTipo = enuGridTipo.Puntos, Drawing2D.DashStyle.Dot, Drawing2D.DashStyle.Solid)}
    End Function

End Class
