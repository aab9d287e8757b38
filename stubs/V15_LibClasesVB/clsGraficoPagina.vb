''' <summary>
''' Stand-in for the chart page of V15_LibClasesVB, which is not to be had: the graphs drawn in one
''' panel, stacked from top to bottom.
''' </summary>
Public Class clsGraficoPagina

    Public Enum enuDistribucionGraficos
        Vertical
    End Enum

    Private ReadOnly _pnlPanel As Panel
    Private ReadOnly _strNombre As String
    Private ReadOnly _lstGraficos As New List(Of clsGrafico)

    Friend Sub New(ByVal pnlPanel As Panel, ByVal strNombre As String)
        _pnlPanel = pnlPanel
        _strNombre = strNombre
    End Sub

    Public Property proGraficosNumeroPaginaImpresa() As Integer

    Friend ReadOnly Property proPanel() As Panel
        Get
            Return _pnlPanel
        End Get
    End Property

    Public Sub subGraficoAnade(ByVal clsError As clsError, ByVal enuTipo As clsGrafico.enuTipo, ByVal intFila As Integer, ByVal intColumna As Integer, ByVal dblMargenX As Double, ByVal dblMargenY As Double)
        _lstGraficos.Add(New clsGrafico(Me, _strNombre))
    End Sub

    Public ReadOnly Property proGrafico(ByVal intIndice As Integer) As clsGrafico
        Get
            Return _lstGraficos(intIndice)
        End Get
    End Property

    ''' <summary>
    ''' The part of the panel a graph draws in: the panel's height is shared among the graphs.
    ''' </summary>
    Friend Function fntArea(ByVal clsGrafico As clsGrafico) As Rectangle
        Dim intAlto As Integer = _pnlPanel.ClientSize.Height \ _lstGraficos.Count
        Return New Rectangle(0, _lstGraficos.IndexOf(clsGrafico) * intAlto, _pnlPanel.ClientSize.Width, intAlto)
    End Function

End Class
