''' <summary>
''' Stand-in for the chart page group of V15_LibClasesVB, which is not to be had: the pages of a
''' display, each bound to the panel it draws in.
''' </summary>
Public Class clsGraficoPaginaGrupo

    Private ReadOnly _lstPaginas As New List(Of clsGraficoPagina)
    Private ReadOnly _strNombre As String

    Public Sub New(ByVal clsError As clsError, ByVal clsImagenes As clsImagenes, ByVal strNombre As String, ByVal strDirectorio As String)
        _strNombre = strNombre
    End Sub

    Public Sub subPaginaAnade(ByVal clsError As clsError, ByVal pnlPanel As Panel, ByVal enuDistribucion As clsGraficoPagina.enuDistribucionGraficos)
        _lstPaginas.Add(New clsGraficoPagina(pnlPanel, _strNombre))
    End Sub

    Public ReadOnly Property proPagina(ByVal intIndice As Integer) As clsGraficoPagina
        Get
            Return _lstPaginas(intIndice)
        End Get
    End Property

    Public Sub subPintadoActualiza(ByVal clsError As clsError)
        For Each clsPagina As clsGraficoPagina In _lstPaginas
            clsPagina.proPanel.Invalidate()
        Next
    End Sub

End Class
