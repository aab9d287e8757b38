Imports V15_LibClasesVB
Imports V15_LibreriaDispositivos

''' <summary>
''' The acquisition engine and its devices: recording through the USB stand-in, playback, settings.
''' </summary>
Public Class DispositivosTests

    Private ReadOnly _strDatos As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString())
    Private ReadOnly _clsError As New clsError

    Private Function fntAdquisicion() As clsAdquisicion
        Dim clsAdquisicion As New clsAdquisicion(_strDatos, IO.Path.Combine(_strDatos, "GrabacionesBuffer"), IO.Path.Combine(_strDatos, "Log"), "",
                                                 3, 0, enuNivelLog.Produccion, _clsError, New clsImagenes("", _clsError))
        clsAdquisicion.subDispositivoAnade(_clsError, New clsDispositivoSerie(clsAdquisicion))
        clsAdquisicion.subDispositivoAnade(_clsError, New clsDispositivoUSBDRV(clsAdquisicion))
        clsAdquisicion.subDispositivoAnade(_clsError, New clsDispositivoGrabacion(clsAdquisicion))
        Return clsAdquisicion
    End Function

    Private Shared Sub subEspera(ByVal fntFin As Func(Of Boolean), Optional ByVal intMilisegundos As Integer = 10000)
        Dim dtmLimite As Date = Date.Now.AddMilliseconds(intMilisegundos)
        Do Until fntFin() OrElse Date.Now > dtmLimite
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub

    ''' <summary>
    ''' Records samples through the USB stand-in as frmPrincipal does, into lstGrabados: each carries
    ''' the reading of the amplitude byte sent, and a value that changes with every sample. Gives the
    ''' playback device with the recording, in a mode.
    ''' </summary>
    Private Function fntGraba(ByVal intMuestras As Integer, ByVal enuModo As clsDispositivoGrabacion.enuModoEjecucion, ByVal lstGrabados As List(Of Single())) As clsDispositivoGrabacion
        Dim clsAdquisicion As clsAdquisicion = fntAdquisicion()
        Dim strFichero As String = IO.Path.Combine(_strDatos, "GrabacionesBuffer", "prueba.BUF")
        Dim clsUSB As clsDispositivoUSBDRV = clsAdquisicion.proDispositivoUSBDRV
        AddHandler clsUSB.evtInstProximoDato,
            Sub(sender, e, clsError, udtBuffer)
                If lstGrabados.Count >= intMuestras Then Return
                clsUSB.proDatoBuffer.sngValores(0) = (clsUSB.proRecepcionDatos(0) * 16 + clsUSB.proRecepcionDatos(1)) / 4095.0F * 5
                clsUSB.proDatoBuffer.sngValores(1) = lstGrabados.Count
                clsUSB.proDatoBuffer.sngValores(2) = udtBuffer.intTiempo
                lstGrabados.Add(CType(clsUSB.proDatoBuffer.sngValores.Clone(), Single()))
                clsUSB.subInstGrabacionDato(clsUSB.proDatoBuffer)
            End Sub
        clsUSB.proInstMuestrasMaximas = 200
        clsUSB.proInstGrabacionFichero = strFichero
        clsUSB.proInstGrabacionActiva = True
        clsUSB.proEmisionComando = clsDispositivoUSBDRV.enuComandos.EstableceSalidasDescontroladas
        clsUSB.proEmisionDatos(1) = 255
        clsUSB.proInstMiliSegundoInicial = timeGetTime()
        clsUSB.subInstInicia(_clsError)
        subEspera(Function() lstGrabados.Count >= intMuestras)
        clsUSB.subInstPara(_clsError)
        clsAdquisicion.proDispositivoGrabacion.proFicheroDatos = strFichero
        clsAdquisicion.proDispositivoGrabacion.proModoEjecucion = enuModo
        Return clsAdquisicion.proDispositivoGrabacion
    End Function

    <Fact>
    Public Sub GrabacionDelUSBSeReproduceConLosMismosValoresYTerminaEnEOF()
        Dim lstGrabados As New List(Of Single())
        Dim lstLeidos As New List(Of Single())
        Dim clsReproductor As clsDispositivoGrabacion = fntGraba(40, clsDispositivoGrabacion.enuModoEjecucion.gManual, lstGrabados)
        clsReproductor.subInstInicia(_clsError)
        Do
            clsReproductor.subInstProximoDato(_clsError)
            lstLeidos.Add(clsReproductor.proDatoBuffer.sngValores)
        Loop Until clsReproductor.proEstado = clsRecorreBuffer.enuEstadoLectura.gEOF

        Assert.False(_clsError.proHayErrores)
        Assert.Equal(200, CInt(clsReproductor.proInstMuestrasMaximas))
        Assert.Equal(5.0F, lstGrabados(0)(0))
        Assert.Equal(lstGrabados, lstLeidos)
    End Sub

    <Fact>
    Public Sub ReproduccionSeSituaEnLaPrimeraMuestraDesdeElInstante()
        Dim clsReproductor As clsDispositivoGrabacion = fntGraba(40, clsDispositivoGrabacion.enuModoEjecucion.gManual, New List(Of Single()))
        clsReproductor.subInstInicia(_clsError)
        clsReproductor.enuInstFijaMuestraInicial(0.052F, _clsError)
        clsReproductor.subInstProximoDato(_clsError)
        ' At 200 samples a second the records are 5 ms apart: the first at or after 52 ms is at 55.
        Assert.Equal(55, clsReproductor.proDatoBuffer.intTiempo)
        Assert.Equal(clsRecorreBuffer.enuEstadoLectura.gEOF, clsReproductor.enuInstFijaMuestraInicial(60, _clsError))
    End Sub

    <Fact>
    Public Sub ReproduccionContinuaLlegaAlRitmoGrabadoHastaEOF()
        Dim lstGrabados As New List(Of Single())
        Dim lstLeidos As New List(Of Single())
        Dim clsReproductor As clsDispositivoGrabacion = fntGraba(30, clsDispositivoGrabacion.enuModoEjecucion.Continuo, lstGrabados)
        AddHandler clsReproductor.evtInstProximoDato, Sub(sender, e, clsError, udtBuffer) lstLeidos.Add(udtBuffer.sngValores)
        clsReproductor.proInstMiliSegundoInicial = timeGetTime()
        clsReproductor.subInstInicia(_clsError)
        subEspera(Function() clsReproductor.proEstado = clsRecorreBuffer.enuEstadoLectura.gEOF)
        Dim intTranscurrido As Integer = timeGetTime() - clsReproductor.proInstMiliSegundoInicial
        clsReproductor.subInstPara(_clsError)

        Assert.Equal(lstGrabados, lstLeidos)
        Assert.True(intTranscurrido >= 145, "29 records 5 ms apart take 145 ms: " & intTranscurrido)
    End Sub

    <Fact>
    Public Sub MuestraEnCursoAlPararNoSeGraba()
        ' frmPrincipal lets other messages through while it handles a sample, a stop among them,
        ' and records the sample afterwards.
        Dim clsUSB As clsDispositivoUSBDRV = fntAdquisicion().proDispositivoUSBDRV
        Dim strFichero As String = IO.Path.Combine(_strDatos, "GrabacionesBuffer", "parada.BUF")
        Dim intMuestras As Integer
        AddHandler clsUSB.evtInstProximoDato,
            Sub(sender, e, clsError, udtBuffer)
                intMuestras += 1
                If intMuestras = 3 Then clsUSB.subInstPara(clsError)
                If clsUSB.proInstGrabacionActiva Then clsUSB.subInstGrabacionDato(clsUSB.proDatoBuffer)
            End Sub
        clsUSB.proInstGrabacionFichero = strFichero
        clsUSB.proInstGrabacionActiva = True
        clsUSB.proInstMiliSegundoInicial = timeGetTime()
        clsUSB.subInstInicia(_clsError)
        subEspera(Function() intMuestras >= 3)
        subEspera(Function() False, 200)
        ' The header and the two samples before the stop, 16 bytes each.
        Assert.Equal(12 + 2 * 16, New IO.FileInfo(strFichero).Length)
    End Sub

    <Fact>
    Public Sub ConfiguracionGuardadaSeLeeIgual()
        Dim clsAdquisicion As clsAdquisicion = fntAdquisicion()
        clsAdquisicion.proDispositivoUSBDRV.proInstMuestrasMaximas = 500
        clsAdquisicion.proDispositivoUSBDRV.proHardware = clsDispositivoUSBDRV.enuHardware.PICEasyInterface
        clsAdquisicion.proDispositivoGrabacion.proFicheroDatos = "otra.BUF"
        clsAdquisicion.proDispositivoGrabacion.proModoEjecucion = clsDispositivoGrabacion.enuModoEjecucion.Continuo
        clsAdquisicion.proDispositivoGrabacion.proManualPasoX = 3
        clsAdquisicion.subDispositivoActualFijaUSBDRV()
        clsAdquisicion.subGuardaConfiguracion()

        Dim clsLeida As clsAdquisicion = fntAdquisicion()
        clsLeida.subLeeConfiguracion(_clsError)
        Assert.False(_clsError.proHayErrores)
        Assert.Equal(clsDispositivo.enuTipo.USBDRV, clsLeida.proDispositivoActual.proTipo)
        Assert.Equal(500, CInt(clsLeida.proDispositivoUSBDRV.proInstMuestrasMaximas))
        Assert.Equal(clsDispositivoUSBDRV.enuHardware.PICEasyInterface, clsLeida.proDispositivoUSBDRV.proHardware)
        Assert.Equal("otra.BUF", clsLeida.proDispositivoGrabacion.proFicheroDatos)
        Assert.Equal(clsDispositivoGrabacion.enuModoEjecucion.Continuo, clsLeida.proDispositivoGrabacion.proModoEjecucion)
        Assert.Equal(3, clsLeida.proDispositivoGrabacion.proManualPasoX)
    End Sub

    <Fact>
    Public Sub GrabacionAusenteYConfiguracionAusenteVanAClsError()
        Dim clsErrorGrabacion As New clsError
        Dim clsAdquisicion As clsAdquisicion = fntAdquisicion()
        clsAdquisicion.proDispositivoGrabacion.proFicheroDatos = IO.Path.Combine(_strDatos, "no_existe.BUF")
        clsAdquisicion.proDispositivoGrabacion.subInstInicia(clsErrorGrabacion)
        clsAdquisicion.subLeeConfiguracion(_clsError)
        Assert.True(clsErrorGrabacion.proHayErrores)
        Assert.True(_clsError.proHayErrores)
    End Sub

End Class
