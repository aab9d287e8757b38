''' <summary>
''' Stand-in for the serial instrument of V15_LibreriaDispositivos (a device, not to be had; the
''' program hides it). It answers each acquisition command with a sample of its A/D inputs, which
''' read 0 with nothing wired to them.
''' </summary>
Public Class clsDispositivoSerie
    Inherits clsDispositivo

    Public Enum enuComandos
        EstableceModoAdquisicion
    End Enum

    Private Const CONST_MUESTRAS As String = "Muestras por Segundo"

    Private _enuRecepcionComando As enuComandos

    Public Sub New(ByVal clsAdquisicion As clsAdquisicion)
        MyBase.New(clsAdquisicion, enuTipo.Serie, "Serie")
    End Sub

    Public Property proEmisionComando() As enuComandos
    Public Property proInstCanalBase() As Integer
    Public Property proInstNumeroCanales() As Integer = 3

    Public ReadOnly Property proRecepcionComando() As enuComandos
        Get
            Return _enuRecepcionComando
        End Get
    End Property

    Protected Overrides Function fntMuestraSiguiente(ByVal clsError As clsError, ByVal intTranscurrido As Integer) As Boolean
        If Not fntMuestraDebida(intTranscurrido) Then Return False
        _enuRecepcionComando = proEmisionComando
        Array.Clear(_udtDatoBuffer.sngValores, 0, _udtDatoBuffer.sngValores.Length)
        Return True
    End Function

    Friend Overrides ReadOnly Property proClaves() As String()
        Get
            Return {CONST_MUESTRAS}
        End Get
    End Property

    Friend Overrides Property proAjuste(ByVal strClave As String) As String
        Get
            Return proInstMuestrasMaximas.ToString()
        End Get
        Set(ByVal value As String)
            proInstMuestrasMaximas = CShort(value)
        End Set
    End Property

End Class
