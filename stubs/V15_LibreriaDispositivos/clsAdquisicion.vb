''' <summary>
''' Stand-in for the acquisition engine of V15_LibreriaDispositivos, which is not to be had: it holds
''' the devices and the current one, the state of the acquisition, and their settings in
''' Adquisición.ini in the data folder.
''' </summary>
Public Class clsAdquisicion

    ''' <summary>
    ''' Grabando is the recording state, where a recording file is opened; in Finaliza incoming
    ''' samples are ignored.
    ''' </summary>
    Public Enum enuEstado
        Inactivo
        Visualizando
        Grabando
        Finaliza
    End Enum

    ''' <summary>
    ''' A sample: its time in milliseconds since the start, a value per analog signal and one per
    ''' digital signal.
    ''' </summary>
    Public Structure udtDatoBuffer
        Public intTiempo As Integer
        Public sngValores() As Single
        Public shtValores() As Short
    End Structure

    Private Const CONST_CONFIGURACION As String = "Adquisición.ini"
    Private Const CONST_SECCION As String = "Adquisición"

    Private ReadOnly _strDirectorioDatos As String
    Private ReadOnly _strDirectorioBuffer As String
    Private ReadOnly _intSenalesAnalogicas As Integer
    Private ReadOnly _intSenalesDigitales As Integer
    Private ReadOnly _clsImagenes As clsImagenes
    Private ReadOnly _lstDispositivos As New List(Of clsDispositivo)
    Private _clsDispositivoActual As clsDispositivo

    Public Sub New(ByVal strDirectorioDatos As String, ByVal strDirectorioBuffer As String, ByVal strDirectorioLog As String, ByVal strDirectorioPlantillas As String,
                   ByVal intSenalesAnalogicas As Integer, ByVal intSenalesDigitales As Integer, ByVal enuNivelLog As enuNivelLog,
                   ByVal clsError As clsError, ByVal clsImagenes As clsImagenes)
        _strDirectorioDatos = strDirectorioDatos
        _strDirectorioBuffer = strDirectorioBuffer
        _intSenalesAnalogicas = intSenalesAnalogicas
        _intSenalesDigitales = intSenalesDigitales
        _clsImagenes = clsImagenes
        proNivelLog = enuNivelLog
        Try
            IO.Directory.CreateDirectory(strDirectorioBuffer)
            IO.Directory.CreateDirectory(strDirectorioLog)
        Catch excepcion As Exception
            clsError.subAnadeMensaje(excepcion)
        End Try
    End Sub

    Public Property proEstado() As enuEstado
    Public Property proNivelLog() As enuNivelLog
    Public Property proLicActivoDispositivoGrabacion() As Boolean
    Public Property proLicActivoDispositivoSerie() As Boolean
    Public Property proLicActivoDispositivoUSBDRV() As Boolean
    Public Property proLicActivoModoDemanda() As Boolean
    Public Property proLicActivoModoInstantaneo() As Boolean

    Public ReadOnly Property proImagenes() As clsImagenes
        Get
            Return _clsImagenes
        End Get
    End Property

    ''' <summary>
    ''' The devices count their samples a second.
    ''' </summary>
    Public ReadOnly Property proEscalaTemporalAcronimoActual() As String
        Get
            Return "Sg"
        End Get
    End Property

    Friend ReadOnly Property proSenalesAnalogicas() As Integer
        Get
            Return _intSenalesAnalogicas
        End Get
    End Property
    Friend ReadOnly Property proSenalesDigitales() As Integer
        Get
            Return _intSenalesDigitales
        End Get
    End Property

#Region "Dispositivos"
    Public Sub subDispositivoAnade(ByVal clsError As clsError, ByVal clsDispositivo As clsDispositivo)
        clsDispositivo.proId = _lstDispositivos.Count
        _lstDispositivos.Add(clsDispositivo)
        If _clsDispositivoActual Is Nothing Then _clsDispositivoActual = clsDispositivo
    End Sub

    Private Function fntDispositivo(ByVal enuTipo As clsDispositivo.enuTipo) As clsDispositivo
        Return _lstDispositivos.First(Function(clsDispositivo) clsDispositivo.proTipo = enuTipo)
    End Function

    Public ReadOnly Property proDispositivoActual() As clsDispositivo
        Get
            Return _clsDispositivoActual
        End Get
    End Property
    Public WriteOnly Property proDispositivoActualFijaId() As Integer
        Set(ByVal value As Integer)
            _clsDispositivoActual = _lstDispositivos(value)
        End Set
    End Property
    Public Sub subDispositivoActualFijaSerie()
        _clsDispositivoActual = proDispositivoSerie
    End Sub
    Public Sub subDispositivoActualFijaUSBDRV()
        _clsDispositivoActual = proDispositivoUSBDRV
    End Sub

    Public ReadOnly Property proDispositivoGrabacion() As clsDispositivoGrabacion
        Get
            Return CType(fntDispositivo(clsDispositivo.enuTipo.Grabacion), clsDispositivoGrabacion)
        End Get
    End Property
    Public ReadOnly Property proDispositivoSerie() As clsDispositivoSerie
        Get
            Return CType(fntDispositivo(clsDispositivo.enuTipo.Serie), clsDispositivoSerie)
        End Get
    End Property
    Public ReadOnly Property proDispositivoUSBDRV() As clsDispositivoUSBDRV
        Get
            Return CType(fntDispositivo(clsDispositivo.enuTipo.USBDRV), clsDispositivoUSBDRV)
        End Get
    End Property
#End Region

#Region "Configuración y grabaciones"
    Private Function fntFicheroConfiguracion() As String
        Return IO.Path.Combine(_strDirectorioDatos, CONST_CONFIGURACION)
    End Function

    ''' <summary>
    ''' Reads Adquisición.ini: the current device, then each device's settings from its section.
    ''' </summary>
    Public Sub subLeeConfiguracion(ByVal clsError As clsError)
        Dim strFichero As String = fntFicheroConfiguracion()
        Try
            _clsDispositivoActual = fntDispositivo(CType(CInt(fntLeeParametroFicheroINI(CONST_SECCION, "Dispositivo Actual", strFichero)), clsDispositivo.enuTipo))
            For Each clsDispositivo As clsDispositivo In _lstDispositivos
                For Each strClave As String In clsDispositivo.proClaves
                    clsDispositivo.proAjuste(strClave) = fntLeeParametroFicheroINI(clsDispositivo.proSeccion, strClave, strFichero)
                Next
            Next
        Catch excepcion As Exception
            clsError.subAnadeMensaje(CONST_CONFIGURACION & ": " & excepcion.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes Adquisición.ini in the layout subLeeConfiguracion reads.
    ''' </summary>
    Public Sub subGuardaConfiguracion()
        Dim intFichero As Integer = FreeFile()
        FileOpen(intFichero, fntFicheroConfiguracion(), OpenMode.Output)
        Try
            PrintLine(intFichero, "[" & CONST_SECCION & "]")
            PrintLine(intFichero, "Dispositivo Actual=" & CInt(_clsDispositivoActual.proTipo))
            For Each clsDispositivo As clsDispositivo In _lstDispositivos
                PrintLine(intFichero, "")
                PrintLine(intFichero, "[" & clsDispositivo.proSeccion & "]")
                For Each strClave As String In clsDispositivo.proClaves
                    PrintLine(intFichero, strClave & "=" & clsDispositivo.proAjuste(strClave))
                Next
            Next
        Finally
            FileClose(intFichero)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user choose a recording of the buffer folder for the recording device.
    ''' </summary>
    Public Sub subGrabaciones(ByVal clsError As clsError)
        Try
            Using dlgAbre As New OpenFileDialog With {.InitialDirectory = _strDirectorioBuffer, .Filter = "Grabaciones (*.BUF)|*.BUF", .Title = "Grabaciones"}
                If dlgAbre.ShowDialog() = DialogResult.OK Then proDispositivoGrabacion.proFicheroDatos = dlgAbre.FileName
            End Using
        Catch excepcion As Exception
            clsError.subAnadeMensaje(excepcion)
        End Try
    End Sub
#End Region

End Class
