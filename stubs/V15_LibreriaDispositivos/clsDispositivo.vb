''' <summary>
''' Stand-in for the device base of V15_LibreriaDispositivos, which is not to be had. A device, once
''' started, delivers its samples on a timer as they fall due, raising evtInstProximoDato for each
''' and evtInstUnidadTiempo once a second, unless its licence flag on clsAdquisicion is off; its
''' settings are shown in a dialog and kept in its section of Adquisición.ini.
''' </summary>
Public MustInherit Class clsDispositivo

    Public Enum enuTipo
        Serie
        USBDRV
        Grabacion
    End Enum
    Public Enum enuModo
        gInstrumentacionAdquisicion
        Limitado
    End Enum
    ''' <summary>
    ''' With PERMISOS_RESTRINGIDOS the settings can only be looked at.
    ''' </summary>
    Public Enum enuPropiedadesPermisos
        PERMISOS_TOTALES
        PERMISOS_RESTRINGIDOS
    End Enum

    Public Event evtInstProximoDato(ByVal sender As Object, ByVal e As EventArgs, ByVal clsError As clsError, ByVal udtBuffer As clsAdquisicion.udtDatoBuffer)
    Public Event evtInstUnidadTiempo(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' intTiempo is in milliseconds and the program's time in seconds.
    ''' </summary>
    Public ReadOnly intInstRetardoEscala As Integer = 1000

    Protected ReadOnly _clsAdquisicion As clsAdquisicion
    Private ReadOnly _enuTipo As enuTipo
    Private ReadOnly _strTipoTexto As String
    Private ReadOnly _bytEmisionDatos(7) As Byte
    Private WithEvents tmrMuestreo As New Timer With {.Interval = 10}
    Private _clsErrorMuestreo As clsError
    Private _intProximaUnidad As Integer
    Private _blnEnMuestreo As Boolean
    Private _intMuestrasEntregadas As Integer
    Protected _udtDatoBuffer As clsAdquisicion.udtDatoBuffer

    Protected Sub New(ByVal clsAdquisicion As clsAdquisicion, ByVal enuTipo As enuTipo, ByVal strTipoTexto As String)
        _clsAdquisicion = clsAdquisicion
        _enuTipo = enuTipo
        _strTipoTexto = strTipoTexto
        _udtDatoBuffer.sngValores = New Single(clsAdquisicion.proSenalesAnalogicas - 1) {}
        _udtDatoBuffer.shtValores = New Short(clsAdquisicion.proSenalesDigitales - 1) {}
    End Sub

    Public ReadOnly Property proTipo() As enuTipo
        Get
            Return _enuTipo
        End Get
    End Property
    Public Property proId() As Integer
    ''' <summary>
    ''' Samples a second.
    ''' </summary>
    Public Property proInstMuestrasMaximas() As Short = 100
    Public Property proInstEscalaTemporal() As enuEscalaTemporal
    Public Property proInstGrabacionActiva() As Boolean
    Public Property proInstGrabacionFichero() As String = ""
    ''' <summary>
    ''' The timeGetTime reading the sample times are measured from.
    ''' </summary>
    Public Property proInstMiliSegundoInicial() As Integer
    Public Property proInstModo() As enuModo
    Public ReadOnly Property proInstEntradasAD() As Boolean = True
    Public Property proEmisionNumeroDatos() As Byte
    ''' <summary>
    ''' The bytes sent with the next exchange.
    ''' </summary>
    Public Property proEmisionDatos(ByVal intIndice As Integer) As Byte
        Get
            Return _bytEmisionDatos(intIndice)
        End Get
        Set(ByVal value As Byte)
            _bytEmisionDatos(intIndice) = value
        End Set
    End Property
    Public ReadOnly Property proDatoBuffer() As clsAdquisicion.udtDatoBuffer
        Get
            Return _udtDatoBuffer
        End Get
    End Property

    Public Overridable Sub subInstInicia(ByVal clsError As clsError)
        If Not fntLicenciaActiva(clsError) Then Return
        _clsErrorMuestreo = clsError
        _intProximaUnidad = intInstRetardoEscala
        _intMuestrasEntregadas = 0
        tmrMuestreo.Start()
    End Sub

    ''' <summary>
    ''' Whether the licence flags the program set on clsAdquisicion let the device run as it is
    ''' set; if not, clsError says why.
    ''' </summary>
    Protected Function fntLicenciaActiva(ByVal clsError As clsError) As Boolean
        Dim strRechazo As String = fntLicenciaRechazo()
        If strRechazo <> "" Then clsError.subAnadeMensaje("Dispositivo " & _strTipoTexto & ": " & strRechazo)
        Return strRechazo = ""
    End Function

    ''' <summary>
    ''' Why the licence refuses the device, or "" when it lets it run.
    ''' </summary>
    Protected Overridable Function fntLicenciaRechazo() As String
        Dim blnActivo As Boolean
        Select Case _enuTipo
            Case enuTipo.Serie
                blnActivo = _clsAdquisicion.proLicActivoDispositivoSerie
            Case enuTipo.USBDRV
                blnActivo = _clsAdquisicion.proLicActivoDispositivoUSBDRV
            Case Else
                blnActivo = _clsAdquisicion.proLicActivoDispositivoGrabacion
        End Select
        Return If(blnActivo, "", "la licencia de esta versión no lo incluye")
    End Function

    Public Overridable Sub subInstPara(ByVal clsError As clsError)
        tmrMuestreo.Stop()
    End Sub

    ''' <summary>
    ''' Puts in proDatoBuffer the next sample due by intTranscurrido milliseconds since the start;
    ''' False when none is due yet.
    ''' </summary>
    Protected MustOverride Function fntMuestraSiguiente(ByVal clsError As clsError, ByVal intTranscurrido As Integer) As Boolean

    ''' <summary>
    ''' For the live devices: whether the next sample at proInstMuestrasMaximas a second is due by
    ''' intTranscurrido milliseconds; if so, it takes its time in proDatoBuffer.
    ''' </summary>
    Protected Function fntMuestraDebida(ByVal intTranscurrido As Integer) As Boolean
        Dim intTiempo As Integer = CInt(CLng(_intMuestrasEntregadas) * intInstRetardoEscala \ proInstMuestrasMaximas)
        If intTiempo > intTranscurrido Then Return False
        _udtDatoBuffer.intTiempo = intTiempo
        _intMuestrasEntregadas += 1
        Return True
    End Function

    Private Sub tmrMuestreo_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrMuestreo.Tick
        ' The program's handlers let other messages through, this tick among them.
        If _blnEnMuestreo Then Return
        _blnEnMuestreo = True
        Try
            Dim intTranscurrido As Integer = timeGetTime() - proInstMiliSegundoInicial
            Do While tmrMuestreo.Enabled AndAlso fntMuestraSiguiente(_clsErrorMuestreo, intTranscurrido)
                RaiseEvent evtInstProximoDato(Me, EventArgs.Empty, _clsErrorMuestreo, _udtDatoBuffer)
            Loop
            Do While tmrMuestreo.Enabled AndAlso intTranscurrido >= _intProximaUnidad
                _intProximaUnidad += intInstRetardoEscala
                RaiseEvent evtInstUnidadTiempo(Me, EventArgs.Empty)
            Loop
        Finally
            _blnEnMuestreo = False
        End Try
    End Sub

#Region "Ajustes"
    ''' <summary>
    ''' The device's section of Adquisición.ini.
    ''' </summary>
    Friend ReadOnly Property proSeccion() As String
        Get
            Return "Dispositivo-" & _strTipoTexto
        End Get
    End Property

    ''' <summary>
    ''' The names of the device's settings, in the order they are shown and written.
    ''' </summary>
    Friend MustOverride ReadOnly Property proClaves() As String()

    ''' <summary>
    ''' A setting as text; setting it converts the text.
    ''' </summary>
    Friend MustOverride Property proAjuste(ByVal strClave As String) As String

    ''' <summary>
    ''' A modal dialog of the device's settings; Aceptar applies them.
    ''' </summary>
    Public Sub subPropiedades(ByVal enuPermisos As enuPropiedadesPermisos)
        Dim clsError As New clsError
        Using frmPropiedades As New frmAjustes("Dispositivo " & _strTipoTexto, proClaves, proClaves.Select(Function(strClave) proAjuste(strClave)).ToList(),
                                               enuPermisos = enuPropiedadesPermisos.PERMISOS_RESTRINGIDOS)
            If frmPropiedades.ShowDialog() <> DialogResult.OK Then Return
            For intI As Integer = 0 To proClaves.Length - 1
                Try
                    subAjusteComprueba(proClaves(intI), frmPropiedades.proValores(intI))
                    proAjuste(proClaves(intI)) = frmPropiedades.proValores(intI)
                Catch excepcion As Exception
                    clsError.subAnadeMensaje(proClaves(intI) & ": " & excepcion.Message)
                End Try
            Next
        End Using
        If clsError.proHayErrores Then Call New frmError().enuMuestraError("Dispositivo " & _strTipoTexto, clsError)
    End Sub

    ''' <summary>
    ''' Throws when the dialog's value of a setting may not be taken.
    ''' </summary>
    Protected Overridable Sub subAjusteComprueba(ByVal strClave As String, ByVal strValor As String)
    End Sub

    ''' <summary>
    ''' One exchange with the device, its result shown to the user.
    ''' </summary>
    Public Overridable Sub subDispositivoTest(ByVal clsError As clsError, ByVal frmPadre As Form)
        clsError.subAnadeMensaje("Dispositivo " & _strTipoTexto & ": no tiene test")
    End Sub
#End Region

End Class
