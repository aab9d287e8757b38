''' <summary>
''' Stand-in for the structured error of V15_LibClasesVB, which is not to be had: it collects the
''' messages of an operation, for the caller to check with proHayErrores and show with frmError.
''' </summary>
Public Class clsError

    Private ReadOnly _lstMensajes As New List(Of String)

    Public Sub subAnadeMensaje(ByVal strMensaje As String)
        _lstMensajes.Add(strMensaje)
    End Sub

    Public Sub subAnadeMensaje(ByVal excepcion As Exception)
        _lstMensajes.Add(excepcion.Message)
    End Sub

    Public ReadOnly Property proHayErrores() As Boolean
        Get
            Return _lstMensajes.Count > 0
        End Get
    End Property

    Public Sub subBorraMensajesError()
        _lstMensajes.Clear()
    End Sub

    Friend ReadOnly Property proMensajes() As List(Of String)
        Get
            Return _lstMensajes
        End Get
    End Property

End Class
