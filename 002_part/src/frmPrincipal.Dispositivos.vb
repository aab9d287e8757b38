' Ties the main form to three data sources reached through _clsAdquisicion: a USB device, a serial
' device and a recording device. It also saves the display settings on exit and shows live
' readings in labels. For the USB and serial devices, a configure routine subscribes the form's
' handlers to the device events and a start routine sends the first command, optionally naming a
' recording file. After that, each data event passes samples to subVisualizaMuestraDatos and
' counts them, and each time-unit event shows and resets that count. The manual routines for the
' recording device move a time frame and the X axis of the graph together by whole time divisions.
Option Explicit On

Imports V10_LibRatas
Imports V15_LibClasesVB
Imports V15_LibreriaDispositivos

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the form's own settings as an INI-style file, then lets each property and channel
    ''' control write its settings to the same path. Errors from all four controls gather in one
    ''' clsError and are shown once at the end.
    ''' </summary>
    Private Sub subVisualizaFinaliza()

        Dim clsError As New clsError
        Dim intfich As Integer
        Dim strNombreFichero As String
        Dim frmError As frmError

        strNombreFichero = gstrDirectorioDatos & "\" & CONST_VISUALIZA_ARCHIVO_CONFIGURACION_NOMBRE
        ' When saving is turned off, nothing is written and any file already at that path is left
        ' as it is.
        If proGuardaDatos Then
        Else
            Exit Sub
        End If

        ' The file must be closed before the controls receive the same path, so that they can open
        ' it themselves.
        intfich = FreeFile()
        FileOpen(intfich, strNombreFichero, OpenMode.Output)
        PrintLine(intfich, "[General]")
        PrintLine(intfich, "versión=" & CONST_VISUALIZA_ARCHIVO_CONFIGURACION_VERSION)
        PrintLine(intfich, "")

        PrintLine(intfich, "[Visualiza-General]")
        ' CInt of a Boolean gives -1 for True and 0 for False, so an enabled save is stored as
        ' "Guarda Configuración=-1".
        PrintLine(intfich, "Guarda Configuración=" & CInt(proGuardaDatos).ToString)
        PrintLine(intfich, "Auto Iniciado=" & CInt(proAutoIniciado).ToString)
        PrintLine(intfich, "Muestras Visibles=" & _intVisualizaMuestrasVisibles.ToString)
        PrintLine(intfich, "Nivel Log=" & CInt(_enuNivelLog).ToString)
        PrintLine(intfich, "Cursores=" & CInt(_blnVisualizaCursoresActivos).ToString)
        PrintLine(intfich, "Fondo=" & CInt(proFondo).ToString)

        ' These two lines start with "##" and follow the Fondo entry, so they are comment text
        ' inside the file rather than key=value pairs.
        PrintLine(intfich, "## 0-> Ninguno")
        PrintLine(intfich, "## 3-> Más alto")

        PrintLine(intfich, "")

        FileClose(intfich)


        CntTemporalPropiedades1.subConfiguracionGuarda(clsError, strNombreFichero)
        cntCanalFuerza.subConfiguracionGuarda(clsError, strNombreFichero)
        cntCanalFrecuencia.subConfiguracionGuarda(clsError, strNombreFichero)
        cntCanalAmplitud.subConfiguracionGuarda(clsError, strNombreFichero)

        If clsError.proHayErrores Then
            frmError = New frmError
            frmError.enuMuestraError(CONST_ERROR_6, clsError)
        End If
    End Sub
    ''' <summary>
    ''' Takes the current force reading as a zero offset, which the label timer subtracts. For
    ''' example, if the reading is 2.3 when this runs, the same 2.3 later shows as "0.0 V".
    ''' </summary>
    Private Sub subVisualizaDesplazamientoFuerzaFija()

        '--- Vamos a fijar el valor de corriente que consideramos en reposo
        _sngVisualizaDesplazamientoFuerza = _sngVisualizaFuerzaValorActual
        tsslDesplazamientoAmplitud.Text = _sngVisualizaDesplazamientoFuerza.ToString("0.0")
    End Sub
    ''' <summary>
    ''' Clears the offset so the labels show the raw force again. The status text uses the "0"
    ''' format here, unlike the "0.0" used when the offset is fixed.
    ''' </summary>
    Private Sub subVisualizaDesplazamientoFuerzaBorra()

        '--- Vamos a borrar el valor de corriente que consideramos en reposo
        _sngVisualizaDesplazamientoFuerza = 0
        tsslDesplazamientoAmplitud.Text = _sngVisualizaDesplazamientoFuerza.ToString("0")
    End Sub
    ''' <summary>
    ''' Refreshes the three labels from the latest stored readings on the timer's own schedule,
    ''' separate from how fast data events arrive. Force is shown net of the fixed offset.
    ''' </summary>
    Private Sub tmrVisualizaCambiaCarteles_Tick(sender As Object, e As EventArgs) Handles tmrVisualizaCambiaCarteles.Tick

        lblFuerzaCartel.Text = (_sngVisualizaFuerzaValorActual - _sngVisualizaDesplazamientoFuerza).ToString("0.0") & " V"
        lblFrecuenciaCartel.Text = _sngVisualizaFrecuenciaValorActual.ToString("0") & " Hz"
        lblAmplitudCartel.Text = _sngVisualizaAmplitudValorActual.ToString("0.00") & " V"

    End Sub
    ''' <summary>
    ''' Must run once before acquisition starts. AddHandler adds a new subscription on every call,
    ''' so a second call would make each event run its handler twice.
    ''' </summary>
    Private Sub subUSBDRVConfigura(ByRef clsError As clsError)

        _clsAdquisicion.proDispositivoUSBDRV.proInstEscalaTemporal = enuEscalaTemporal.Milisegundos
        AddHandler _clsAdquisicion.proDispositivoUSBDRV.evtInstProximoDato, AddressOf evtUSBDRVInstProximoDato
        AddHandler _clsAdquisicion.proDispositivoUSBDRV.evtInstUnidadTiempo, AddressOf evtUSBDRVInstUnidadTemporal

    End Sub
    ''' <summary>
    ''' Starts USB acquisition only when the device is set to A/D inputs. Otherwise it adds an error
    ''' message and leaves the device idle.
    ''' </summary>
    Private Sub subUSBDRVInstIniciaAdq(ByRef clsError As clsError)

        If _clsAdquisicion.proDispositivoUSBDRV.proInstEntradasAD = False Then
            clsError.subAnadeMensaje("frmPrin subUSBDRVInstIniciaAdq: Sólo activo para las entradas A/D")
        Else
            _clsAdquisicion.proDispositivoUSBDRV.proInstEscalaTemporal = enuEscalaTemporal.Milisegundos

            ' Both signal generators start before the first command, so the first bytes sent
            ' already come from running generators.
            cntCanalAmplitud.subIniciaGenerador()
            cntCanalFrecuencia.subIniciaGenerador()


            ' A recording file is opened only in the Grabando state. The name pattern is
            ' YYYY_MM_DD_hh_mm_ss_BufferMotor.BUF, so two starts within one second get the same
            ' name.
            If _clsAdquisicion.proEstado = clsAdquisicion.enuEstado.Grabando Then
                With _clsAdquisicion.proDispositivoUSBDRV
                    .proInstGrabacionFichero = gstrDirectorioDatos & CONST_DIRECTORIO_BUFFER & "\" _
                        & Date.Now.Date.Year.ToString("0000") & "_" _
                        & Date.Now.Date.Month.ToString("00") & "_" _
                        & Date.Now.Date.Day.ToString("00") & "_" _
                        & Date.Now.Hour.ToString("00") & "_" _
                        & Date.Now.Minute.ToString("00") & "_" _
                        & Date.Now.Second.ToString("00") & "_" _
                        & "BufferMotor.BUF"
                End With
                _clsAdquisicion.proDispositivoUSBDRV.proInstGrabacionActiva = True
            Else
                _clsAdquisicion.proDispositivoUSBDRV.proInstGrabacionActiva = False
            End If

            ' timeGetTime gives the system time in milliseconds, used here as the starting point
            ' for the device's sample times.
            _clsAdquisicion.proDispositivoUSBDRV.proInstMiliSegundoInicial = timeGetTime()

            ' The first command carries two bytes, the frequency channel value and then the
            ' amplitude channel value. Each data event later replaces these bytes with new ones.
            _clsAdquisicion.proDispositivoUSBDRV.proEmisionComando = clsDispositivoUSBDRV.enuComandos.EstableceSalidasDescontroladas
            _clsAdquisicion.proDispositivoUSBDRV.proEmisionNumeroDatos = 2

            _clsAdquisicion.proDispositivoUSBDRV.proEmisionDatos(0) = CType(cntCanalFrecuencia.value, Byte)
            _clsAdquisicion.proDispositivoUSBDRV.proEmisionDatos(1) = CByte(cntCanalAmplitud.value)
            _clsAdquisicion.proDispositivoUSBDRV.subInstInicia(clsError)

            ' The per-unit sample counter restarts at zero for each new run.
            _intUSBDRVMuestrasUnidad = 0

            ' When the start fails, the device is stopped with the same clsError, so messages from
            ' the stop are added to those from the start.
            If clsError.proHayErrores Then
                _clsAdquisicion.proDispositivoUSBDRV.subInstPara(clsError)
            End If
        End If
    End Sub
    Private Sub subUSBDRVInstParaAdq(ByRef clsError As clsError)

        _clsAdquisicion.proDispositivoUSBDRV.subInstPara(clsError)
    End Sub
    ''' <summary>
    ''' Handles each USB sample. Channel 0 is the measured input, and channels 1 and 2 are the
    ''' frequency and amplitude generator values at the sample's time. The three are sent to the
    ''' display, and the bytes for the next output are prepared from the same time.
    ''' </summary>
    Private Sub evtUSBDRVInstProximoDato(sender As Object, e As EventArgs, clsError As clsError, udtBuffer As clsAdquisicion.udtDatoBuffer)

        Dim sngTiempo As Single
        Dim intI As Short
        Dim sngValores(2) As Single

        ' Samples are ignored once any error has been recorded or the acquisition is in the
        ' Finaliza state.
        If clsError.proHayErrores Or _clsAdquisicion.proEstado = clsAdquisicion.enuEstado.Finaliza Then
            Exit Sub
        End If

        ' Only replies to the output command are handled. Any other reply is dropped without being
        ' counted.
        If _clsAdquisicion.proDispositivoUSBDRV.proRecepcionComando <> clsDispositivoUSBDRV.enuComandos.EstableceSalidasDescontroladas Then
            Exit Sub
        End If

        Select Case _clsAdquisicion.proDispositivoUSBDRV.proHardware
            Case clsDispositivoUSBDRV.enuHardware.PIC18F2455
                ' Combines two received bytes and scales the result to 0–5 V. For example, bytes
                ' 128 and 0 give 2048, and 2048/4095*5 ≈ 2.50 V. Hardware types not listed here
                ' leave channel 0 at 0.
                sngValores(0) = _clsAdquisicion.proDispositivoUSBDRV.proRecepcionDatos(0) * 16 + _clsAdquisicion.proDispositivoUSBDRV.proRecepcionDatos(1)
                sngValores(0) = (sngValores(0) / 4095) * 5
            Case clsDispositivoUSBDRV.enuHardware.PICEasyInterface
                sngValores(0) = _clsAdquisicion.proDispositivoUSBDRV.proRecepcionDatos(0) * 16 + _clsAdquisicion.proDispositivoUSBDRV.proRecepcionDatos(1)
                ' Same byte combination, but full scale is 1023. For example, bytes 32 and 0 give
                ' 512, and 512/1023*5 ≈ 2.50.
                sngValores(0) = (sngValores(0) / 1023) * 5
        End Select

        ' Converts the buffer's integer time into the device's time scale. The generators are then
        ' sampled at that value.
        sngTiempo = (CSng(udtBuffer.intTiempo) / _clsAdquisicion.proDispositivoUSBDRV.intInstRetardoEscala)
        sngValores(1) = cntCanalFrecuencia.value(sngTiempo)

        If cntCanalAmplitud.proGeneradorActivo Then
            sngValores(2) = cntCanalAmplitud.value(sngTiempo)
        Else
            ' With the generator off, the control's 0–255 value is scaled to 0–22. For example,
            ' 255 gives 22 and 128 gives about 11.04.
            sngValores(2) = ((cntCanalAmplitud.value * 22) / 255)
        End If

        subVisualizaMuestraDatos(clsError, CDbl(udtBuffer.intTiempo) / _clsAdquisicion.proDispositivoUSBDRV.intInstRetardoEscala, sngValores)


        _intUSBDRVMuestrasUnidad = _intUSBDRVMuestrasUnidad + 1

        _clsAdquisicion.proDispositivoUSBDRV.proEmisionDatos(0) = CByte(cntCanalFrecuencia.value(sngTiempo))
        If cntCanalAmplitud.proGeneradorActivo Then
            ' 11.590909 equals 255/22, the reverse of the 0–22 display scale. For example, a
            ' generator value of 11 becomes 127.5, and CInt rounds that to 128.
            _clsAdquisicion.proDispositivoUSBDRV.proEmisionDatos(1) = CInt(cntCanalAmplitud.value(sngTiempo) * 11.590909#)
        Else
            _clsAdquisicion.proDispositivoUSBDRV.proEmisionDatos(1) = CByte(cntCanalAmplitud.value)
        End If

        ' DoEvents lets the form handle pending messages, such as the label timer, between
        ' samples.
        Application.DoEvents()

        If _clsAdquisicion.proDispositivoUSBDRV.proInstGrabacionActiva Then
            ' All slots of the shared buffer are cleared first, so slots beyond the three channels
            ' never carry values left from earlier samples.
            For intI = 0 To (_clsAdquisicion.proDispositivoUSBDRV.proDatoBuffer.sngValores.Length - 1)
                _clsAdquisicion.proDispositivoUSBDRV.proDatoBuffer.sngValores(intI) = 0
            Next
            For intI = 0 To (_clsAdquisicion.proDispositivoUSBDRV.proDatoBuffer.shtValores.Length - 1)
                _clsAdquisicion.proDispositivoUSBDRV.proDatoBuffer.shtValores(intI) = 0
            Next

            _clsAdquisicion.proDispositivoUSBDRV.proDatoBuffer.sngValores(0) = sngValores(0)
            _clsAdquisicion.proDispositivoUSBDRV.proDatoBuffer.sngValores(1) = sngValores(1)
            _clsAdquisicion.proDispositivoUSBDRV.proDatoBuffer.sngValores(2) = sngValores(2)

            _clsAdquisicion.proDispositivoUSBDRV.subInstGrabacionDato(_clsAdquisicion.proDispositivoUSBDRV.proDatoBuffer)

        End If

    End Sub
    ''' <summary>
    ''' Runs at each device time unit. It shows how many samples arrived since the previous unit,
    ''' then resets that count. It also resets _intVisualizaProximoDescarte to
    ''' _intVisualizaDistanciaEntreDescartes.
    ''' </summary>
    Private Sub evtUSBDRVInstUnidadTemporal(eventSender As Object, eventArgs As EventArgs)

        tsslAdquisicionMuestrasReales.Text = _intUSBDRVMuestrasUnidad.ToString & " M/Sg"
        _intUSBDRVMuestrasUnidad = 0

        _intVisualizaProximoDescarte = _intVisualizaDistanciaEntreDescartes

        Application.DoEvents()

    End Sub

#Region "Dispositivo Serie"
    ''' <summary>
    ''' Subscribes the serial handlers. As with the USB device, call it once, because each call adds
    ''' another subscription.
    ''' </summary>
    Private Sub subSerieConfigura(ByRef clsError As clsError)

        _clsAdquisicion.proDispositivoSerie.proInstEscalaTemporal = enuEscalaTemporal.Milisegundos
        AddHandler _clsAdquisicion.proDispositivoSerie.evtInstProximoDato, AddressOf evtSerieInstProximoDato
        AddHandler _clsAdquisicion.proDispositivoSerie.evtInstUnidadTiempo, AddressOf evtSerieInstUnidadTemporal

    End Sub
    Private Sub subSerieInstIniciaAdq(ByRef clsError As clsError)

        If _clsAdquisicion.proDispositivoSerie.proInstEntradasAD = False Then
            clsError.subAnadeMensaje("frmPrin subSerieIniciaAdq: Sólo activo para las entradas A/D")
            Exit Sub
        End If

        ' This check has to come before the scale is set to milliseconds below, because after that
        ' change the Seconds case can no longer be detected.
        If _clsAdquisicion.proDispositivoSerie.proInstEscalaTemporal = enuEscalaTemporal.Segundos And
            (_clsAdquisicion.proDispositivoSerie.proInstMuestrasMaximas = 200 Or
             _clsAdquisicion.proDispositivoSerie.proInstMuestrasMaximas = 500 Or
             _clsAdquisicion.proDispositivoSerie.proInstMuestrasMaximas = 1000) Then
            clsError.subAnadeMensaje("frmPrin subSerieIniciaAdq: Para la escala de Segundos no está permitido seleccionar 200, 500 o 1000 muestras")
            Exit Sub
        End If
        ' The scale is always set to milliseconds at this point, so the compression and
        ' sample-code block below runs on every start that gets this far.
        _clsAdquisicion.proDispositivoSerie.proInstEscalaTemporal = enuEscalaTemporal.Milisegundos
        If _clsAdquisicion.proEstado = clsAdquisicion.enuEstado.Grabando Then
            With _clsAdquisicion.proDispositivoSerie
                .proInstGrabacionFichero = gstrDirectorioDatos & CONST_DIRECTORIO_BUFFER & "\" _
                        & Date.Now.Date.Year.ToString("0000") & "_" _
                        & Date.Now.Date.Month.ToString("00") & "_" _
                        & Date.Now.Date.Day.ToString("00") & "_" _
                        & Date.Now.Hour.ToString("00") & "_" _
                        & Date.Now.Minute.ToString("00") & "_" _
                        & Date.Now.Second.ToString("00") & "_" _
                        & "BufferMotor.BUF"
            End With
            _clsAdquisicion.proDispositivoSerie.proInstGrabacionActiva = True
        Else
            _clsAdquisicion.proDispositivoSerie.proInstGrabacionActiva = False
        End If

        _clsAdquisicion.proDispositivoSerie.proInstMiliSegundoInicial = timeGetTime()


        ' Sends a four-byte acquisition command: first channel, channel count, compression type
        ' and a code for the maximum sample count.
        _clsAdquisicion.proDispositivoSerie.proEmisionComando = clsDispositivoSerie.enuComandos.EstableceModoAdquisicion
        _clsAdquisicion.proDispositivoSerie.proEmisionNumeroDatos = 4
        _clsAdquisicion.proDispositivoSerie.proEmisionDatos(0) = CByte(_clsAdquisicion.proDispositivoSerie.proInstCanalBase)
        _clsAdquisicion.proDispositivoSerie.proEmisionDatos(1) = CByte(_clsAdquisicion.proDispositivoSerie.proInstNumeroCanales)
        _clsAdquisicion.proDispositivoSerie.proEmisionDatos(2) = 0
        _clsAdquisicion.proDispositivoSerie.proEmisionDatos(3) = 0

        If _clsAdquisicion.proDispositivoSerie.proInstEscalaTemporal = enuEscalaTemporal.Milisegundos Then
            _clsAdquisicion.proDispositivoSerie.proEmisionDatos(2) = enuCOMPRESION.Tiempos
            _clsAdquisicion.proDispositivoSerie.proInstModo = clsDispositivoSerie.enuModo.Limitado
            ' Maps the maximum sample count to a code. 1→0, 5→1, 10→2, 50→3 and 100→4, so 50
            ' samples sends 3. Any other count, such as 200, 500 or 1000 when running in
            ' milliseconds, sends 0.
            Select Case _clsAdquisicion.proDispositivoSerie.proInstMuestrasMaximas
                Case 1
                    _clsAdquisicion.proDispositivoSerie.proEmisionDatos(3) = 0
                Case 5
                    _clsAdquisicion.proDispositivoSerie.proEmisionDatos(3) = 1
                Case 10
                    _clsAdquisicion.proDispositivoSerie.proEmisionDatos(3) = 2
                Case 50
                    _clsAdquisicion.proDispositivoSerie.proEmisionDatos(3) = 3
                Case 100
                    _clsAdquisicion.proDispositivoSerie.proEmisionDatos(3) = 4
                Case Else
                    _clsAdquisicion.proDispositivoSerie.proEmisionDatos(3) = 0
            End Select
        End If

        _clsAdquisicion.proDispositivoSerie.subInstInicia(clsError)

        _intSerieMuestrasUnidad = 0

        If clsError.proHayErrores Then
            _clsAdquisicion.proDispositivoSerie.subInstPara(clsError)
        End If
    End Sub
    Private Sub subSerieInstParaAdq(ByRef clsError As clsError)

        _clsAdquisicion.proDispositivoSerie.subInstPara(clsError)
    End Sub
    ''' <summary>
    ''' Passes the values already decoded in the buffer straight to the display, with time converted
    ''' by the device's scale.
    ''' </summary>
    Private Sub evtSerieInstProximoDato(sender As Object, e As EventArgs, clsError As clsError, udtBuffer As clsAdquisicion.udtDatoBuffer)


        If clsError.proHayErrores Or _clsAdquisicion.proEstado = clsAdquisicion.enuEstado.Finaliza Then
            Exit Sub
        End If

        Select Case _clsAdquisicion.proDispositivoSerie.proRecepcionComando
            Case clsDispositivoSerie.enuComandos.EstableceModoAdquisicion

                subVisualizaMuestraDatos(clsError, CDbl(udtBuffer.intTiempo) / _clsAdquisicion.proDispositivoSerie.intInstRetardoEscala, udtBuffer.sngValores)
        End Select

        ' The counter goes up for every event that passes the early exit, including replies that
        ' are not acquisition data and are therefore not displayed.
        _intSerieMuestrasUnidad = _intSerieMuestrasUnidad + 1
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Does the same per-unit reporting and reset as the USB handler, but uses the serial counter.
    ''' </summary>
    Private Sub evtSerieInstUnidadTemporal(eventSender As Object, eventArgs As EventArgs)

        tsslAdquisicionMuestrasReales.Text = _intSerieMuestrasUnidad.ToString & " M/Sg"
        _intSerieMuestrasUnidad = 0
        _intVisualizaProximoDescarte = _intVisualizaDistanciaEntreDescartes

        Application.DoEvents()

    End Sub
#Region "Dispositivo Grabacion"
    ''' <summary>
    ''' Subscribes the recording device's handlers. Repeated calls add repeated subscriptions.
    ''' </summary>
    Private Sub subGrabacionConfigura(ByRef clsError As clsError)

        _clsAdquisicion.proDispositivoGrabacion.proInstEscalaTemporal = enuEscalaTemporal.Milisegundos
        AddHandler _clsAdquisicion.proDispositivoGrabacion.evtInstProximoDato, AddressOf evtGrabacionInstProximoDato
        AddHandler _clsAdquisicion.proDispositivoGrabacion.evtInstUnidadTiempo, AddressOf evtGrabacionInstUnidadTemporal

    End Sub
    ''' <summary>
    ''' Moves the manual frame forward by one time division and keeps its size. It also moves both
    ''' ends of the X axis by one unit, repaints, and then places the frame marker.
    ''' </summary>
    Private Sub subGrabacionesManualDelante()

        Dim clsError As New clsError

        _sngGrabacionManualMarcoInicio = _sngGrabacionManualMarcoInicio + CntTemporalPropiedades1.proTiempoDivisionValor
        _sngGrabacionManualMarcoFinal = _sngGrabacionManualMarcoInicio + _sngGrabacionManualMarcoTamano

        ' The graph buffer is sized at 1.25 times the visible samples. For example, 400 visible
        ' samples give 500.
        _clsGrafico.proBufferDimamicoRapidoTotalMuestras = _intVisualizaMuestrasVisibles * 1.25
        _clsGrafico.proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.X, 0) = _clsGrafico.proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.X, 0) + 1
        _clsGrafico.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.X, 0) = _clsGrafico.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.X, 0) + 1
        _clsGrafico.subPintaActualiza(clsError)

        subGrabacionManualColocaMarco(clsError)

    End Sub
    ''' <summary>
    ''' Same as the single step, but the frame and the axis both move by proManualPasoX. For
    ''' example, with a division of 0.5 and a step of 4, the frame start moves by 2.0 and the axis
    ''' moves by 4 units.
    ''' </summary>
    Private Sub subGrabacionesManualDelanteX()

        Dim clsError As New clsError

        _sngGrabacionManualMarcoInicio = _sngGrabacionManualMarcoInicio + CntTemporalPropiedades1.proTiempoDivisionValor * _clsAdquisicion.proDispositivoGrabacion.proManualPasoX
        _sngGrabacionManualMarcoFinal = _sngGrabacionManualMarcoInicio + _sngGrabacionManualMarcoTamano

        _clsGrafico.proBufferDimamicoRapidoTotalMuestras = _intVisualizaMuestrasVisibles * 1.25
        _clsGrafico.proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.X, 0) = _clsGrafico.proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.X, 0) + _clsAdquisicion.proDispositivoGrabacion.proManualPasoX
        _clsGrafico.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.X, 0) = _clsGrafico.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.X, 0) + _clsAdquisicion.proDispositivoGrabacion.proManualPasoX
        _clsGrafico.subPintaActualiza(clsError)

        subGrabacionManualColocaMarco(clsError)

    End Sub
    ''' <summary>
    ''' Moves the frame back by one division and the axis back by one unit.
    ''' </summary>
    Private Sub subGrabacionesManualAtras()

        Dim clsError As New clsError

        ' The step is refused when less than one division remains before zero, so the frame start
        ' never goes negative. For example, a start of 0.3 with a division of 0.5 leaves
        ' everything unchanged.
        If _sngGrabacionManualMarcoInicio < CntTemporalPropiedades1.proTiempoDivisionValor Then
            Exit Sub
        End If

        _sngGrabacionManualMarcoInicio = _sngGrabacionManualMarcoInicio - CntTemporalPropiedades1.proTiempoDivisionValor
        _sngGrabacionManualMarcoFinal = _sngGrabacionManualMarcoInicio + _sngGrabacionManualMarcoTamano

        _clsGrafico.proBufferDimamicoRapidoTotalMuestras = _intVisualizaMuestrasVisibles * 1.25

        _clsGrafico.proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.X, 0) = _clsGrafico.proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.X, 0) - 1
        _clsGrafico.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.X, 0) = _clsGrafico.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.X, 0) - 1
        _clsGrafico.subPintaActualiza(clsError)

        subGrabacionManualColocaMarco(clsError)

    End Sub
#End Region
#End Region

End Class
