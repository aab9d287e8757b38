''' <summary>
''' Stand-in for the USB stimulator of V15_LibreriaDispositivos (a device, not to be had). It
''' answers as if the stimulator's output were wired back to its A/D input: each sample's reading is
''' the amplitude byte last put in proEmisionDatos(1), on the A/D converter's scale of its hardware.
''' While recording, subInstGrabacionDato writes the samples to proInstGrabacionFichero.
''' </summary>
Public Class clsDispositivoUSBDRV
    Inherits clsDispositivo

    Public Enum enuComandos
        EstableceSalidasDescontroladas
    End Enum
    Public Enum enuHardware
        PIC18F2455
        PICEasyInterface
    End Enum

    Private Const CONST_MUESTRAS As String = "Muestras por Segundo"
    Private Const CONST_HARDWARE As String = "Hardware"

    Private ReadOnly _bytRecepcionDatos(1) As Byte
    Private _enuRecepcionComando As enuComandos
    Private _clsGrabacion As clsRecorreBuffer

    Public Sub New(ByVal clsAdquisicion As clsAdquisicion)
        MyBase.New(clsAdquisicion, enuTipo.USBDRV, "USB-DRV")
    End Sub

    Public Property proEmisionComando() As enuComandos
    Public Property proHardware() As enuHardware

    Public ReadOnly Property proRecepcionComando() As enuComandos
        Get
            Return _enuRecepcionComando
        End Get
    End Property
    ''' <summary>
    ''' The reading of the last exchange: byte 0 * 16 + byte 1.
    ''' </summary>
    Public ReadOnly Property proRecepcionDatos(ByVal intIndice As Integer) As Byte
        Get
            Return _bytRecepcionDatos(intIndice)
        End Get
    End Property

    ''' <summary>
    ''' Sends the command and its bytes and takes the answer: the amplitude output read back by the
    ''' A/D converter, 4095 (PIC18F2455) or 1023 at full scale.
    ''' </summary>
    Private Sub subIntercambio()
        Dim intLectura As Integer = CInt(proEmisionDatos(1) * If(proHardware = enuHardware.PIC18F2455, 4095, 1023) / 255)
        _enuRecepcionComando = proEmisionComando
        _bytRecepcionDatos(0) = CByte(intLectura \ 16)
        _bytRecepcionDatos(1) = CByte(intLectura Mod 16)
    End Sub

    ''' <summary>
    ''' Stops the samples and ends the recording, so that a sample still being handled is not
    ''' written after it.
    ''' </summary>
    Public Overrides Sub subInstPara(ByVal clsError As clsError)
        MyBase.subInstPara(clsError)
        proInstGrabacionActiva = False
        If _clsGrabacion IsNot Nothing Then _clsGrabacion.subCierra()
        _clsGrabacion = Nothing
    End Sub

    Protected Overrides Function fntMuestraSiguiente(ByVal clsError As clsError, ByVal intTranscurrido As Integer) As Boolean
        If Not fntMuestraDebida(intTranscurrido) Then Return False
        subIntercambio()
        Return True
    End Function

    ''' <summary>
    ''' Writes a sample as the next record of the recording, which is created at the first.
    ''' </summary>
    Public Sub subInstGrabacionDato(ByVal udtDato As clsAdquisicion.udtDatoBuffer)
        If Not proInstGrabacionActiva Then Return
        If _clsGrabacion Is Nothing Then
            _clsGrabacion = New clsRecorreBuffer(proInstGrabacionFichero, proInstMuestrasMaximas, _clsAdquisicion.proSenalesAnalogicas, _clsAdquisicion.proSenalesDigitales)
        End If
        _clsGrabacion.subEscribe(udtDato)
    End Sub

    Public Overrides Sub subDispositivoTest(ByVal clsError As clsError, ByVal frmPadre As Form)
        Try
            subIntercambio()
            MessageBox.Show(frmPadre, "Lectura A/D: " & (proRecepcionDatos(0) * 16 + proRecepcionDatos(1)), "Test USB-DRV")
        Catch excepcion As Exception
            clsError.subAnadeMensaje(excepcion)
        End Try
    End Sub

    Friend Overrides ReadOnly Property proClaves() As String()
        Get
            Return {CONST_MUESTRAS, CONST_HARDWARE}
        End Get
    End Property

    Friend Overrides Property proAjuste(ByVal strClave As String) As String
        Get
            Return If(strClave = CONST_MUESTRAS, proInstMuestrasMaximas.ToString(), CInt(proHardware).ToString())
        End Get
        Set(ByVal value As String)
            If strClave = CONST_MUESTRAS Then
                proInstMuestrasMaximas = CShort(value)
            Else
                proHardware = CType(CInt(value), enuHardware)
            End If
        End Set
    End Property

End Class
