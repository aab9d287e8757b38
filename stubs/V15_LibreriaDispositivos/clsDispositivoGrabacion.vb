''' <summary>
''' Stand-in for the recording player of V15_LibreriaDispositivos, which is not to be had: it plays
''' a .BUF recording back, its records in order. In manual mode (Demanda) the program places it with
''' enuInstFijaMuestraInicial and reads record by record; in continuous mode it delivers the records
''' at their recorded pace once started. proEstado turns gEOF with the last record. A mode runs, and
''' is taken from the settings dialog, only while its licence flag on clsAdquisicion is set.
''' </summary>
Public Class clsDispositivoGrabacion
    Inherits clsDispositivo

    Public Enum enuModoEjecucion
        Continuo
        Demanda
    End Enum

    Private Const CONST_FICHERO As String = "Fichero Datos"
    Private Const CONST_MODO As String = "Modo Ejecución"
    Private Const CONST_PASO As String = "Paso Manual X"

    Private _strFicheroDatos As String = ""
    Private _clsLector As clsRecorreBuffer
    Private _enuEstado As clsRecorreBuffer.enuEstadoLectura = clsRecorreBuffer.enuEstadoLectura.gEOF

    Public Sub New(ByVal clsAdquisicion As clsAdquisicion)
        MyBase.New(clsAdquisicion, enuTipo.Grabacion, "Grabación")
        proInstMuestrasMaximas = 0
    End Sub

    Public Property proModoEjecucion() As enuModoEjecucion = enuModoEjecucion.Continuo
    ''' <summary>
    ''' The divisions of a big step in manual mode.
    ''' </summary>
    Public Property proManualPasoX() As Integer = 5

    ''' <summary>
    ''' The recording to play; proInstMuestrasMaximas takes the rate it was recorded at (0 when it
    ''' cannot be read).
    ''' </summary>
    Public Property proFicheroDatos() As String
        Get
            Return _strFicheroDatos
        End Get
        Set(ByVal value As String)
            _strFicheroDatos = value
            proInstMuestrasMaximas = 0
            If Not IO.File.Exists(value) Then Return
            Try
                Dim clsCabecera As New clsRecorreBuffer(value)
                proInstMuestrasMaximas = CShort(clsCabecera.intMuestrasSegundo)
                clsCabecera.subCierra()
            Catch excepcion As Exception
                ' An unreadable recording keeps the rate at 0; starting it reports why.
            End Try
        End Set
    End Property

    Public ReadOnly Property proEstado() As clsRecorreBuffer.enuEstadoLectura
        Get
            Return _enuEstado
        End Get
    End Property

    ''' <summary>
    ''' Opens the recording from its first record, and in continuous mode starts delivering it.
    ''' </summary>
    Public Overrides Sub subInstInicia(ByVal clsError As clsError)
        subCierra()
        If Not fntLicenciaActiva(clsError) Then Return
        Try
            _clsLector = New clsRecorreBuffer(_strFicheroDatos)
        Catch excepcion As Exception
            clsError.subAnadeMensaje("Grabación " & _strFicheroDatos & ": " & excepcion.Message)
            Return
        End Try
        proInstMuestrasMaximas = CShort(_clsLector.intMuestrasSegundo)
        subEstadoActualiza()
        If proModoEjecucion = enuModoEjecucion.Continuo Then MyBase.subInstInicia(clsError)
    End Sub

    Public Overrides Sub subInstPara(ByVal clsError As clsError)
        MyBase.subInstPara(clsError)
        subCierra()
    End Sub

    Private Sub subCierra()
        If _clsLector IsNot Nothing Then _clsLector.subCierra()
        _clsLector = Nothing
    End Sub

    Private Sub subEstadoActualiza()
        _enuEstado = If(_clsLector.proPosicion >= _clsLector.proRegistros, clsRecorreBuffer.enuEstadoLectura.gEOF, clsRecorreBuffer.enuEstadoLectura.gLeyendo)
    End Sub

    ''' <summary>
    ''' Places the playback at the first record at or after sngInstante seconds.
    ''' </summary>
    Public Function enuInstFijaMuestraInicial(ByVal sngInstante As Single, ByVal clsError As clsError) As clsRecorreBuffer.enuEstadoLectura
        If _clsLector Is Nothing Then
            clsError.subAnadeMensaje("Grabación: no hay ninguna abierta")
            Return _enuEstado
        End If
        Dim lngRegistro As Long = 0
        Do While lngRegistro < _clsLector.proRegistros AndAlso _clsLector.fntTiempo(lngRegistro) < sngInstante * intInstRetardoEscala
            lngRegistro += 1
        Loop
        _clsLector.proPosicion = lngRegistro
        subEstadoActualiza()
        Return _enuEstado
    End Function

    ''' <summary>
    ''' Reads the next record into proDatoBuffer; proEstado turns gEOF with the last.
    ''' </summary>
    Public Sub subInstProximoDato(ByVal clsError As clsError)
        If _clsLector Is Nothing Then
            clsError.subAnadeMensaje("Grabación: no hay ninguna abierta")
            Return
        End If
        _clsLector.fntLee(_udtDatoBuffer)
        subEstadoActualiza()
    End Sub

    Protected Overrides Function fntMuestraSiguiente(ByVal clsError As clsError, ByVal intTranscurrido As Integer) As Boolean
        If _enuEstado = clsRecorreBuffer.enuEstadoLectura.gEOF OrElse _clsLector.fntTiempo(_clsLector.proPosicion) > intTranscurrido Then Return False
        subInstProximoDato(clsError)
        Return True
    End Function

    ''' <summary>
    ''' Why the licence refuses a mode, or "" when it lets it run.
    ''' </summary>
    Private Function fntModoRechazo(ByVal enuModo As enuModoEjecucion) As String
        If enuModo = enuModoEjecucion.Demanda Then Return If(_clsAdquisicion.proLicActivoModoDemanda, "", "la licencia de esta versión no incluye el modo Demanda")
        Return If(_clsAdquisicion.proLicActivoModoInstantaneo, "", "la licencia de esta versión no incluye el modo Continuo")
    End Function

    Protected Overrides Function fntLicenciaRechazo() As String
        Dim strRechazo As String = MyBase.fntLicenciaRechazo()
        Return If(strRechazo = "", fntModoRechazo(proModoEjecucion), strRechazo)
    End Function

    Protected Overrides Sub subAjusteComprueba(ByVal strClave As String, ByVal strValor As String)
        Dim strRechazo As String = If(strClave = CONST_MODO, fntModoRechazo(CType(CInt(strValor), enuModoEjecucion)), "")
        If strRechazo <> "" Then Throw New InvalidOperationException(strRechazo)
    End Sub

    Friend Overrides ReadOnly Property proClaves() As String()
        Get
            Return {CONST_FICHERO, CONST_MODO, CONST_PASO}
        End Get
    End Property

    Friend Overrides Property proAjuste(ByVal strClave As String) As String
        Get
            Select Case strClave
                Case CONST_FICHERO
                    Return proFicheroDatos
                Case CONST_MODO
                    Return CInt(proModoEjecucion).ToString()
                Case Else
                    Return proManualPasoX.ToString()
            End Select
        End Get
        Set(ByVal value As String)
            Select Case strClave
                Case CONST_FICHERO
                    proFicheroDatos = value
                Case CONST_MODO
                    proModoEjecucion = CType(CInt(value), enuModoEjecucion)
                Case Else
                    proManualPasoX = CInt(value)
            End Select
        End Set
    End Property

End Class
