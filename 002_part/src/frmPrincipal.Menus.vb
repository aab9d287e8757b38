' Lets the main form replay a recorded acquisition in time frames, either stepping through it by
' hand or letting it run continuously, and wires menu, toolbar and channel radio-button events to
' the graph and acquisition objects. The frame lives in _sngGrabacionManualMarcoInicio,
' _sngGrabacionManualMarcoFinal and _sngGrabacionManualMarcoTamano, in display time units.
' subGrabacionInstIniciaAdq sets these before the first call to subGrabacionManualColocaMarco. The
' backward step moves them, shifts the X axis, repaints and then calls that same routine.
' _intGrabacionMuestrasUnidad counts samples drawn in the current whole time unit and is reset at
' each unit boundary, together with the discard schedule. Most handlers collect problems in a
' local clsError and show them in a frmError when proHayErrores is set.
Imports V15_LibClasesVB
Imports V15_LibreriaDispositivos

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    'Variables para controlar el movimiento por el marco de grabación

    'Desplaza la grabación manual hacia atrás X
    Private Sub subGrabacionesManualAtrasX()
        ' Errors from the repaint and the frame replay accumulate here, but this routine does not
        ' display them.
        Dim clsError As New clsError

        ' Steps back only when the frame start is at least one full step, the time division value
        ' times proManualPasoX, so the start stays at or above zero. With a division of 1 and a
        ' step of 5, a start of 3 leaves everything unchanged, while a start of 10 becomes 5.
        If _sngGrabacionManualMarcoInicio >= CntTemporalPropiedades1.proTiempoDivisionValor * _clsAdquisicion.proDispositivoGrabacion.proManualPasoX Then
            _sngGrabacionManualMarcoInicio -= CntTemporalPropiedades1.proTiempoDivisionValor * _clsAdquisicion.proDispositivoGrabacion.proManualPasoX
            ' The end is rebuilt from the stored size so the frame keeps its width. Before
            ' repainting, the graph's fast buffer is sized to 1.25 times the visible sample count;
            ' for example, 800 visible samples gives 1000.
            _sngGrabacionManualMarcoFinal = _sngGrabacionManualMarcoInicio + _sngGrabacionManualMarcoTamano

            'Pinta grafico
            _clsGrafico.proBufferDimamicoRapidoTotalMuestras = _intVisualizaMuestrasVisibles * 1.25
            ' Both ends of the first X axis move by the same step count in axis units, keeping the
            ' axis width, so the drawn range follows the frame.
            _clsGrafico.proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.X, 0) -= _clsAdquisicion.proDispositivoGrabacion.proManualPasoX
            _clsGrafico.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.X, 0) -= _clsAdquisicion.proDispositivoGrabacion.proManualPasoX
            ' Repaints with the new axis range first; subGrabacionManualColocaMarco then reads and
            ' draws the samples that fall inside the moved frame.
            _clsGrafico.subPintaActualiza(clsError)
            Call subGrabacionManualColocaMarco(clsError)
        End If
    End Sub

    'Nos posicionamos al inicio del marco visualizando las muestras hasta su final
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub subGrabacionManualColocaMarco(ByRef clsError As clsError)
        ' A value of -1 marks that no whole time unit has been seen yet; the first sample read
        ' replaces it with the floor of its time.
        Dim intSaltoTemporal As Integer = -1

        Dim dblDibujaTiempoActual As Double
        Dim udtBufferActual As clsAdquisicion.udtDatoBuffer

        ' The navigation and value-listing controls are disabled while the read loop runs, so no
        ' new frame move or listing starts part-way through a replay. Every exit from the loop is
        ' an Exit Do, so the re-enabling block below runs in every case.
        cmdtbNavAtrasX.Enabled = False
        cmdtbNavAtras.Enabled = False
        cmdtbNavDelante.Enabled = False
        cmdtbNavDelanteX.Enabled = False
        mnuAdqNavAtras.Enabled = False
        mnuAdqNavAtrasX.Enabled = False
        mnuAdqNavDelante.Enabled = False
        mnuAdqNavDelanteX.Enabled = False
        mnuViValores.Enabled = False
        cmdtbValores.Enabled = False

        ' Positions the recording reader at the frame start time so the loop below begins with the
        ' first sample of the frame.
        _clsAdquisicion.proDispositivoGrabacion.enuInstFijaMuestraInicial(_sngGrabacionManualMarcoInicio, clsError)
        _intGrabacionMuestrasUnidad = 0 'Siempre se visualizara como inicio de muestreo
        ' Clears the not-shown sample count so a count from an earlier frame does not carry into
        ' this replay.
        _intVisualizaTestMuestrasNoMostradas = 0

        ' A numeric property used as a condition: any nonzero maximum rate turns on the decimation
        ' setup, while zero skips it and leaves the earlier distances in place.
        If _clsAdquisicion.proDispositivoActual.proInstMuestrasMaximas Then
            ' Visible samples per X unit must stay below what the device can deliver per unit. When
            ' they do not, the visible count is lowered to just under that limit.
            If (_intVisualizaMuestrasVisibles / _clsGrafico.proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.X, 0)) >= _clsAdquisicion.proDispositivoActual.proInstMuestrasMaximas * CntTemporalPropiedades1.proTiempoDivisionValor Then
                ' For example, a maximum of 100 per unit, a division of 1, 10 X units and 1200
                ' visible samples gives 120 per unit, which is at least 100. The visible count
                ' then becomes 100 * 10 * 1 - 1 = 999.
                _intVisualizaMuestrasVisibles = CInt(_clsAdquisicion.proDispositivoActual.proInstMuestrasMaximas * _clsGrafico.proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.X, 0) * CntTemporalPropiedades1.proTiempoDivisionValor - 1)
            End If
            ' The distance between discards is 10000 divided by the excess rate, which is the
            ' device rate per unit minus the visible samples per unit. The factor of 10000 keeps
            ' the result usable as an integer. With a maximum of 100, a division of 1, 800 visible
            ' samples and 10 units, the excess is 100 - 80 = 20, giving 10000 / 20 = 500.
            _intVisualizaDistanciaEntreDescartes = CInt(10000 * (1 / ((_clsAdquisicion.proDispositivoActual.proInstMuestrasMaximas * CntTemporalPropiedades1.proTiempoDivisionValor) - (_intVisualizaMuestrasVisibles / _clsGrafico.proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.X, 0)))))
            ' The first discard is scheduled one full discard distance ahead. The unit-boundary
            ' resets in the loop and in evtGrabacionInstUnidadTemporal restore this same value.
            _intVisualizaProximoDescarte = _intVisualizaDistanciaEntreDescartes
            ' Uses the same 10000 scale as the discard distance. With the example numbers it gives
            ' 10000 / 100 = 100. The ratio of the two distances, 500 / 100 = 5, equals the device
            ' rate over the excess rate, 100 / 20.
            _intVisualizaDistanciaEntreMuestras = CInt(10000 * (1 / (_clsAdquisicion.proDispositivoActual.proInstMuestrasMaximas * CntTemporalPropiedades1.proTiempoDivisionValor)))
        End If

        ' Reads one record per pass. The loop stops on an error, when the acquisition is
        ' finishing, when a sample reaches the frame end, or after the record that leaves the
        ' reader at end of file.
        Do
            ' Advances the recording reader by one record; any failure shows up in clsError and
            ' ends the loop at once.
            _clsAdquisicion.proDispositivoGrabacion.subInstProximoDato(clsError)
            If clsError.proHayErrores Then Exit Do

            ' A finishing acquisition stops the replay before the record just read is used.
            If _clsAdquisicion.proEstado = clsAdquisicion.enuEstado.Finaliza Then Exit Do
            udtBufferActual = _clsAdquisicion.proDispositivoGrabacion.proDatoBuffer
            ' Converts the raw record time into display units. For example, intTiempo 2500 with an
            ' intInstRetardoEscala of 1000 gives 2.5.
            dblDibujaTiempoActual = udtBufferActual.intTiempo / _clsAdquisicion.proDispositivoGrabacion.intInstRetardoEscala

            If intSaltoTemporal = -1 Then intSaltoTemporal = CInt(Math.Floor(dblDibujaTiempoActual))
            ' Detects a crossing into a new whole unit, for example a sample at 2.9 followed by
            ' one at 3.1, which changes the unit from 2 to 3. The per-unit counter and the discard
            ' schedule then restart, matching what evtGrabacionInstUnidadTemporal does in
            ' continuous mode.
            If intSaltoTemporal <> Int(dblDibujaTiempoActual) Then
                intSaltoTemporal = CInt(Math.Floor(dblDibujaTiempoActual))
                _intGrabacionMuestrasUnidad = 0
                _intVisualizaProximoDescarte = _intVisualizaDistanciaEntreDescartes
            End If

            ' The end test runs after the record has been read, so the first sample at or past the
            ' frame end is read but not drawn. With an end of 15, a sample at 15.0 stops the loop
            ' undrawn.
            If dblDibujaTiempoActual >= _sngGrabacionManualMarcoFinal Then Exit Do
            Call subVisualizaMuestraDatos(clsError, dblDibujaTiempoActual, _clsAdquisicion.proDispositivoGrabacion.proDatoBuffer.sngValores)

            ' Counts only the samples actually passed on for drawing in the current unit.
            _intGrabacionMuestrasUnidad += 1
            ' The end-of-file check comes after drawing, so the last record in the file is still
            ' shown before the loop stops.
            If _clsAdquisicion.proDispositivoGrabacion.proEstado = clsRecorreBuffer.enuEstadoLectura.gEOF Then Exit Do
        Loop
        ' Restores the controls disabled at the start of this routine, whichever exit ended the
        ' loop.
        cmdtbNavAtrasX.Enabled = True
        cmdtbNavAtras.Enabled = True
        cmdtbNavDelante.Enabled = True
        cmdtbNavDelanteX.Enabled = True
        mnuAdqNavAtras.Enabled = True
        mnuAdqNavAtrasX.Enabled = True
        mnuAdqNavDelante.Enabled = True
        mnuAdqNavDelanteX.Enabled = True
        mnuViValores.Enabled = True
        cmdtbValores.Enabled = True
    End Sub

    'La grabación retoma la velocidad por defecto
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub subGrabacionInstIniciaAdq(ByRef clsError As clsError)
        With _clsAdquisicion.proDispositivoGrabacion
            ' An empty data file path only adds an error message; nothing is started and the frame
            ' fields keep their earlier values.
            If .proFicheroDatos = "" Then
                clsError.subAnadeMensaje("Antes de iniciar la simulación debe seleccionar un fichero de datos")
            Else
                ' The frame spans the whole visible X range: the time division value times the
                ' number of X units. For example, 0.5 * 10 gives a frame of 5.
                _sngGrabacionManualMarcoTamano = CntTemporalPropiedades1.proTiempoDivisionValor * _clsGrafico.proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.X, 0)
                _sngGrabacionManualMarcoInicio = 0
                _sngGrabacionManualMarcoFinal = _sngGrabacionManualMarcoTamano

                'Pone en marcha el dispositivo
                .proInstGrabacionActiva = False
                ' Stores the current millisecond count from timeGetTime as the reference time for
                ' the recording device.
                .proInstMiliSegundoInicial = timeGetTime()
                ' The instrumentation mode is set before subInstInicia, so the device starts in
                ' acquisition mode.
                .proInstModo = clsDispositivo.enuModo.gInstrumentacionAdquisicion
                _clsAdquisicion.proDispositivoGrabacion.subInstInicia(clsError)

                ' After the device has started, the frame is set up again. A zero size, for
                ' example from a zero division value, falls back to 5 units so the first frame is
                ' not empty.
                If _sngGrabacionManualMarcoTamano = 0 Then _sngGrabacionManualMarcoTamano = 5
                _sngGrabacionManualMarcoInicio = 0
                _sngGrabacionManualMarcoFinal = _sngGrabacionManualMarcoTamano
                _intGrabacionMuestrasUnidad = 0
                ' Shows a zero count, using the time scale acronym of the current acquisition.
                tsslAdquisicionMuestrasReales.Text = _intGrabacionMuestrasUnidad.ToString & " M/" & _clsAdquisicion.proEscalaTemporalAcronimoActual
                ' Only on-demand recordings draw their first frame here. In other run modes the
                ' samples arrive one by one through evtGrabacionInstProximoDato.
                If _clsAdquisicion.proDispositivoGrabacion.proModoEjecucion = clsDispositivoGrabacion.enuModoEjecucion.Demanda Then
                    Call subGrabacionManualColocaMarco(clsError)
                End If
                ' Any error present in clsError at this point, whether from the start, the frame
                ' replay or earlier in the caller, stops the recording device again.
                If clsError.proHayErrores Then _clsAdquisicion.proDispositivoGrabacion.subInstPara(clsError)
            End If
        End With
    End Sub

    'La grabación para la adquisición
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub subGrabacionInstParaAdq(ByRef clsError As clsError)
        ' A single point through which both the toolbar stop path and the end-of-file case in
        ' evtGrabacionInstProximoDato stop the recording device.
        _clsAdquisicion.proDispositivoGrabacion.subInstPara(clsError)
    End Sub

    'La grabación continua, siempre se ejecuta el siguiente dato
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub evtGrabacionInstProximoDato(ByVal sender As Object, ByVal e As EventArgs, ByVal clsError As clsError, ByVal udtBuffer As clsAdquisicion.udtDatoBuffer)
        ' Ignores samples once an error has been reported or the acquisition is finishing, so
        ' nothing more is drawn or counted.
        If clsError.proHayErrores Or _clsAdquisicion.proEstado = clsAdquisicion.enuEstado.Finaliza Then Exit Sub
        ' At end of file the device is stopped and the record is not drawn. Otherwise its time is
        ' scaled the same way as in subGrabacionManualColocaMarco and it is drawn and counted.
        If _clsAdquisicion.proDispositivoGrabacion.proEstado = clsRecorreBuffer.enuEstadoLectura.gEOF Then
            Call subGrabacionInstParaAdq(clsError)
        Else
            Call subVisualizaMuestraDatos(clsError, udtBuffer.intTiempo / _clsAdquisicion.proDispositivoGrabacion.intInstRetardoEscala, udtBuffer.sngValores)
            _intGrabacionMuestrasUnidad += 1
            ' Lets the form handle pending messages between samples, so it stays responsive while
            ' the recording runs continuously.
            Application.DoEvents()
        End If
    End Sub

    'Cada unidad temporal muestra y reinicia el contador de muestras
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub evtGrabacionInstUnidadTemporal(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Publishes the count of samples drawn during the unit that just ended. The fixed unit
        ' text here differs from the acronym used when the recording starts.
        tsslAdquisicionMuestrasReales.Text = _intGrabacionMuestrasUnidad.ToString & " M/Sg"
        ' Restarts the discard schedule and the per-unit counter for the next unit, the same reset
        ' the manual loop makes at a whole-unit boundary.
        _intVisualizaProximoDescarte = _intVisualizaDistanciaEntreDescartes
        _intGrabacionMuestrasUnidad = 0
        Application.DoEvents()
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub frmPrincipal_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Closing is cancelled whenever blnSalirAplicacion returns False.
        e.Cancel = Not blnSalirAplicacion()
    End Sub

    Private Sub tlbBarraHerramientas_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tlbBarraHerramientas.ItemClicked
        ' The dispatch uses the clicked item's position in the toolbar, so moving or inserting
        ' items changes which action each button runs. Positions without a case, such as 1, 3, 11
        ' and 15, do nothing.
        Select Case tlbBarraHerramientas.Items.IndexOf(e.ClickedItem)
            Case 0 'Salir
                ' The return value is ignored here, unlike in frmPrincipal_Closing.
                Call blnSalirAplicacion()
            Case 2 'Parametros de adquisición
                Call subAdqPropiedades()
            Case 4 'Inicia la adquisición
                Call subAdqInicia()
            Case 5 'Graba la adquisición
                Call subAdqGraba()
            Case 6 'Lectura hacia atrás
                Call subGrabacionesManualAtrasX()
            Case 7 'Lectura hacia atrás
                Call subGrabacionesManualAtras()
            Case 8 'Lectura hacia delante
                Call subGrabacionesManualDelante()
            Case 9 'Lectura hacia delante
                Call subGrabacionesManualDelanteX()
            Case 10 'Paramos la adquisición
                Call subAdqPara()
            Case 12 'Visualiza cursores
                ' Cursors and zoom exclude each other: turning one on turns the other off, while
                ' turning one off leaves the other as it was.
                _blnVisualizaCursoresActivos = Not _blnVisualizaCursoresActivos
                If _blnVisualizaCursoresActivos Then _blnVisualizaZoomActivos = False
                Call subVisualizaCursoresZoom()
            Case 13 'Visualiza zoom
                _blnVisualizaZoomActivos = Not _blnVisualizaZoomActivos
                If _blnVisualizaZoomActivos Then _blnVisualizaCursoresActivos = False
                Call subVisualizaCursoresZoom()
            Case 14 'Visualiza valores
                ' The error object is local to this case, so only the listing's own errors are
                ' shown.
                Dim clsError As New clsError
                _clsGrafico.subListadoValoresGrafico(clsError)
                If clsError.proHayErrores Then
                    With New frmError
                        .enuMuestraError("frmPrin tlbBarraHerramientas_ItemClicked", clsError)
                    End With
                End If
            Case 16 'Fija el desplazamiento de fuerza
                Call subVisualizaDesplazamientoFuerzaFija()
            Case 17 'Borra el desplazamiento de fuerza
                Call subVisualizaDesplazamientoFuerzaBorra()
        End Select
    End Sub


    'Ajusta el tamaño del grafico
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub pnlGrafico_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlGrafico.Resize
        Dim clsError As New clsError

        ' Every resize of the graph panel refreshes the graphics, and any failure is shown
        ' straight away.
        Call subVisualizaRefrescoGraficos(clsError)
        If clsError.proHayErrores Then
            With New frmError
                .enuMuestraError("frmPrin pnlGrafico_Resize", clsError)
            End With
        End If
    End Sub

    'Ajusta los controles al movimiento
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub pnlMandosCanales_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlMandosCanales.Resize
        ' Each channel control is repositioned from the form location, the panel location, its own
        ' location and the toolbar height, so it follows the panel.
        cntCanalFuerza.subAjustaPosicionControl(Me.Location, pnlMandosCanales.Location, cntCanalFuerza.Location, tlbBarraHerramientas.Height)
        cntCanalFrecuencia.subAjustaPosicionControl(Me.Location, pnlMandosCanales.Location, cntCanalFrecuencia.Location, tlbBarraHerramientas.Height)
        cntCanalAmplitud.subAjustaPosicionControl(Me.Location, pnlMandosCanales.Location, cntCanalAmplitud.Location, tlbBarraHerramientas.Height)
    End Sub

    'Cambia estado del visualiza grid
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub rbGridCanalFuerza_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbGridCanalFuerza.CheckedChanged
        Dim clsError As New clsError

        ' Skips the change while the graph object has not been created yet.
        If _clsGrafico Is Nothing Then Exit Sub
        ' Y axis index 0 is the force channel, 1 frequency and 2 amplitude, the same mapping used
        ' by the other grid, cursor and zoom handlers. In WinForms, CheckedChanged fires for both
        ' the radio button being cleared and the one being checked, so the old channel's grid flag
        ' is cleared and the new one is set.
        _clsGrafico.proEjeGridFijaId(clsGrafico.enuGrupoEjes.Y, 0) = rbGridCanalFuerza.Checked
        _clsGrafico.subPintaActualiza(clsError)
        If clsError.proHayErrores Then
            With New frmError
                .enuMuestraError("frmPrin rbGridCanalFuerza_CheckedChanged:", clsError)
            End With
        End If
    End Sub

    'Cambia estado del visualiza grid
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub rbGridCanalFrecuencia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbGridCanalFrecuencia.CheckedChanged
        Dim clsError As New clsError

        If _clsGrafico Is Nothing Then Exit Sub
        _clsGrafico.proEjeGridFijaId(clsGrafico.enuGrupoEjes.Y, 1) = rbGridCanalFrecuencia.Checked
        _clsGrafico.subPintaActualiza(clsError)
        If clsError.proHayErrores Then
            With New frmError
                .enuMuestraError("frmPrin rbGridCanalFrecuencia_CheckedChanged:", clsError)
            End With
        End If
    End Sub

    'Cambia estado del visualiza grid
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub rbGridCanalAmplitud_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbGridCanalAmplitud.CheckedChanged
        Dim clsError As New clsError

        If _clsGrafico Is Nothing Then Exit Sub
        _clsGrafico.proEjeGridFijaId(clsGrafico.enuGrupoEjes.Y, 2) = rbGridCanalAmplitud.Checked
        _clsGrafico.subPintaActualiza(clsError)
        If clsError.proHayErrores Then
            With New frmError
                .enuMuestraError("frmPrin rbGridCanalAmplitud_CheckedChanged:", clsError)
            End With
        End If
    End Sub

    'Cambia estado del visualiza cursor
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub rbCursorCanalFuerza_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCursorCanalFuerza.CheckedChanged
        Dim clsError As New clsError

        If _clsGrafico Is Nothing Then Exit Sub
        ' The cursor handlers set the flag and take the cursor colour from the radio button's
        ' ForeColor, but do not repaint.
        _clsGrafico.proEjeCursorFijaId(clsGrafico.enuGrupoEjes.Y, 0) = rbCursorCanalFuerza.Checked
        _clsGrafico.proCursorColor = rbCursorCanalFuerza.ForeColor
        If clsError.proHayErrores Then
            With New frmError
                .enuMuestraError("frmPrin rbCursorCanalFuerza_CheckedChanged:", clsError)
            End With
        End If
    End Sub

    'Cambia estado del visualiza cursor
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub rbCursorCanalFrecuencia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCursorCanalFrecuencia.CheckedChanged
        Dim clsError As New clsError

        If _clsGrafico Is Nothing Then Exit Sub
        _clsGrafico.proEjeCursorFijaId(clsGrafico.enuGrupoEjes.Y, 1) = rbCursorCanalFrecuencia.Checked
        _clsGrafico.proCursorColor = rbCursorCanalFrecuencia.ForeColor
        If clsError.proHayErrores Then
            With New frmError
                .enuMuestraError("frmPrin rbCursorCanalFrecuencia_CheckedChanged:", clsError)
            End With
        End If
    End Sub

    'Cambia estado del visualiza cursor
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub rbCursorCanalAmplitud_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCursorCanalAmplitud.CheckedChanged
        Dim clsError As New clsError

        If _clsGrafico Is Nothing Then Exit Sub
        _clsGrafico.proEjeCursorFijaId(clsGrafico.enuGrupoEjes.Y, 2) = rbCursorCanalAmplitud.Checked
        _clsGrafico.proCursorColor = rbCursorCanalAmplitud.ForeColor 'Asignamos el color del canal
        If clsError.proHayErrores Then
            With New frmError
                .enuMuestraError("frmPrin rbCursorCanalAmplitud_CheckedChanged:", clsError)
            End With
        End If
    End Sub

    'Cambia estado del visualiza zoom
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub rbZoomCanalFuerza_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbZoomCanalFuerza.CheckedChanged
        Dim clsError As New clsError

        If _clsGrafico Is Nothing Then Exit Sub
        ' Besides the zoom flag and the cursor colour, the zoom frame is drawn in the trace colour
        ' of the same channel index.
        _clsGrafico.proEjeZoomFijaId(clsGrafico.enuGrupoEjes.Y, 0) = rbZoomCanalFuerza.Checked
        _clsGrafico.proCursorColor = rbZoomCanalFuerza.ForeColor
        _clsGrafico.proZoomColorMarco = _clsGrafico.proTrazoColor(0)
        If clsError.proHayErrores Then
            With New frmError
                .enuMuestraError("frmPrin rbZoomCanalFuerza_CheckedChanged:", clsError)
            End With
        End If
    End Sub

    'Cambia estado del visualiza zoom
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub rbZoomCanalFrecuencia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbZoomCanalFrecuencia.CheckedChanged
        Dim clsError As New clsError

        If _clsGrafico Is Nothing Then Exit Sub
        _clsGrafico.proEjeZoomFijaId(clsGrafico.enuGrupoEjes.Y, 1) = rbZoomCanalFrecuencia.Checked
        _clsGrafico.proCursorColor = rbZoomCanalFrecuencia.ForeColor
        _clsGrafico.proZoomColorMarco = _clsGrafico.proTrazoColor(1)
        If clsError.proHayErrores Then
            With New frmError
                .enuMuestraError("frmPrin rbZoomCanalFrecuencia_CheckedChanged:", clsError)
            End With
        End If
    End Sub

    'Cambia estado del visualiza zoom
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub rbZoomCanalAmplitud_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbZoomCanalAmplitud.CheckedChanged
        Dim clsError As New clsError

        If _clsGrafico Is Nothing Then Exit Sub
        _clsGrafico.proEjeZoomFijaId(clsGrafico.enuGrupoEjes.Y, 2) = rbZoomCanalAmplitud.Checked
        _clsGrafico.proCursorColor = rbZoomCanalAmplitud.ForeColor
        _clsGrafico.proZoomColorMarco = _clsGrafico.proTrazoColor(2)
        If clsError.proHayErrores Then
            With New frmError
                .enuMuestraError("frmPrin rbCursorCanalAmplitud_CheckedChanged:", clsError)
            End With
        End If
    End Sub

    'Guardar imagen
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuArcGuardarImagenComo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArcGuardarImagenComo.Click
        Dim clsError As New clsError

        ' The file, print and preview handlers forward to the graph object and show any error it
        ' reports.
        _clsGrafico.subImagenGuardaComo(clsError)
        If clsError.proHayErrores Then
            With New frmError
                .enuMuestraError("frmPrin mnuArcGuardarImagenComo_Click", clsError)
            End With
        End If
    End Sub

    'Presentación preliminar de la impresión
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuArcPresentacionPreliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArcPresentacionPreliminar.Click
        Dim clsError As New clsError

        _clsGrafico.subImprimeVistaPreliminar(clsError)
        If clsError.proHayErrores Then
            With New frmError
                .enuMuestraError("frmPrin mnuArcPresentacionPreliminar_Click", clsError)
            End With
        End If
    End Sub

    'Propidades de la impresion
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuArcPropiedadesImpresion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArcPropiedadesImpresion.Click
        Dim clsError As New clsError

        _clsGrafico.subImprimePropiedades(clsError)
        If clsError.proHayErrores Then
            With New frmError
                .enuMuestraError("frmPrin mnuArcPropiedadesImpresion_Click", clsError)
            End With
        End If
    End Sub

    'Impresión por cuadro de dialogo
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuArcImprimirDialogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArcImprimirDialogo.Click
        Dim clsError As New clsError

        _clsGrafico.subImprimeComo(clsError)
        If clsError.proHayErrores Then
            With New frmError
                .enuMuestraError("frmPrin mnuArcImprimirDialogo_Click", clsError)
            End With
        End If
    End Sub

    'Impresión directa
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuArcImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArcImprimir.Click
        Dim clsError As New clsError

        _clsGrafico.subImprime(clsError)
        If clsError.proHayErrores Then
            With New frmError
                .enuMuestraError("frmPrin mnuArcImprimir_Click", clsError)
            End With
        End If
    End Sub

    'Guarda los datos al modificar la lista de ficheros
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuArcGuardaConfiguracion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArcGuardaConfiguracion.Click
        ' Toggles the stored setting; the menu handler does no other work.
        proGuardaDatos = Not proGuardaDatos
    End Sub

    'Activa o desactiva el autoiniciado
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuArcAutoIniciado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArcAutoIniciado.Click
        proAutoIniciado = Not proAutoIniciado
    End Sub

    'Salir de la aplicación
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuArcSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArcSalir.Click
        Call blnSalirAplicacion()
    End Sub

    'Leer datos de un dispositivo serie
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuAdqDispositivoSerie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqDispositivoSerie.Click
        ' Each device menu entry passes its device type to the same change routine.
        Call subAdqCambiaDispositivo(clsDispositivo.enuTipo.Serie)
    End Sub

    'Leer datos de un dispositivo USB
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuAdqDispositivoUSBDRV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqDispositivoUSBDRV.Click
        Call subAdqCambiaDispositivo(clsDispositivo.enuTipo.USBDRV)
    End Sub

    'Leer datos de una grabación
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuAdqDispositivoGrabacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqDispositivoGrabacion.Click
        Call subAdqCambiaDispositivo(clsDispositivo.enuTipo.Grabacion)
    End Sub

    'Ejecuta solo con el dispositivo Grabación, todos los test que existen
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuAdqDispositivoTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqDispositivoTest.Click
        ' Runs subAdqDispositivosTest from the device test menu entry.
        Call subAdqDispositivosTest()
    End Sub

    'Arranca el muestreo
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuAdqInicia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqInicia.Click
        Call subAdqInicia()
    End Sub

    'Graba los datos que van siendo tomados
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuAdqGraba_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqGraba.Click
        Call subAdqGraba()
    End Sub

    'Avanza la grabación manual hacia delante
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuAdqNavDelante_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqNavDelante.Click
        Call subGrabacionesManualDelante()
    End Sub

    'Retrocede la grabación manual hacia atrás
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuAdqNavAtras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqNavAtras.Click
        Call subGrabacionesManualAtras()
    End Sub

    'Avanza y retrocede la grabación manual un paso grande
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuAdqNavDelanteX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqNavDelanteX.Click
        Call subGrabacionesManualDelanteX()
    End Sub

    Private Sub mnuAdqNavAtrasX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqNavAtrasX.Click
        Call subGrabacionesManualAtrasX()
    End Sub

    'Para el muestreo
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuAdqPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqPara.Click
        Call subAdqPara()
    End Sub

    'Propiedades de la adquisición
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuAdqPropiedades_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqPropiedades.Click
        Call subAdqPropiedades()
    End Sub

    'Selecciona fichero de grabación
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuAdqGrabaciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqGrabaciones.Click
        Call subAdqGrabaciones()
    End Sub

    'Establece fondo oscuro
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuViMoFondoOscuro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViMoFondoOscuro.Click
        Dim clsError As New clsError

        ' The background setting is changed first and then applied to the display.
        proFondo = enuFondo.gOscuro
        Call subVisualizaFijaFondo(clsError)
        If clsError.proHayErrores Then
            With New frmError
                .enuMuestraError("frmPrin mnuViMoFondoOscuro_Click", clsError)
            End With
        End If
    End Sub

    'Establece fondo claro
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuViMoFondoClaro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViMoFondoClaro.Click
        Dim clsError As New clsError

        proFondo = enuFondo.gClaro
        Call subVisualizaFijaFondo(clsError)
        If clsError.proHayErrores Then
            With New frmError
                .enuMuestraError("frmPrin mnuViMoFondoOscuro_Click", clsError)
            End With
        End If
    End Sub

    'Visualización modo cursores
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuViCursores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViCursores.Click
        ' Follows the same exclusive toggle as toolbar position 12.
        _blnVisualizaCursoresActivos = Not _blnVisualizaCursoresActivos
        If _blnVisualizaCursoresActivos Then _blnVisualizaZoomActivos = False
        Call subVisualizaCursoresZoom()
    End Sub

    'Visualización modo zoom automático
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuViZoomAutomatico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViZoomAutomatico.Click
        ' Follows the same exclusive toggle as toolbar position 13.
        _blnVisualizaZoomActivos = Not _blnVisualizaZoomActivos
        If _blnVisualizaZoomActivos Then _blnVisualizaCursoresActivos = False
        Call subVisualizaCursoresZoom()
    End Sub

    'Visualización zoom manual
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuViZoomManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViZoomManual.Click
        ' The dialog is filled with the visibility and current range of each of the three Y axes,
        ' so it opens on the present view.
        Dim clsError As New clsError, frmZoom As New frmZoomManual

        With frmZoom
            .proFuerzaActivo = _clsGrafico.proEjeVisible(clsGrafico.enuGrupoEjes.Y, 0)
            .proFuerzaMinimo = _clsGrafico.proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.Y, 0)
            .proFuerzaMaximo = _clsGrafico.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.Y, 0)

            .proFrecuenciaActivo = _clsGrafico.proEjeVisible(clsGrafico.enuGrupoEjes.Y, 1)
            .proFrecuenciaMinimo = _clsGrafico.proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.Y, 1)
            .proFrecuenciaMaximo = _clsGrafico.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.Y, 1)

            .proAmplitudActivo = _clsGrafico.proEjeVisible(clsGrafico.enuGrupoEjes.Y, 2)
            .proAmplitudMinimo = _clsGrafico.proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.Y, 2)
            .proAmplitudMaximo = _clsGrafico.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.Y, 2)

            ' On OK, the three axes are adjusted from the dialog values and then repainted once.
            ' Any other result leaves the graph unchanged.
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                'La variable de control se realiza dentro del programa a ampliar
                Call _clsGrafico.subEjeAjuste(clsError, clsGrafico.enuGrupoEjes.Y, 0, .proFuerzaMinimo, .proFuerzaMaximo)
                Call _clsGrafico.subEjeAjuste(clsError, clsGrafico.enuGrupoEjes.Y, 1, .proFrecuenciaMinimo, .proFrecuenciaMaximo)
                Call _clsGrafico.subEjeAjuste(clsError, clsGrafico.enuGrupoEjes.Y, 2, .proAmplitudMinimo, .proAmplitudMaximo)
                Call _clsGrafico.subPintaActualiza(clsError)
            End If

        End With
        ' Errors from the three axis adjustments and the repaint accumulate in one object and are
        ' shown together.
        If clsError.proHayErrores Then
            With New frmError
                .enuMuestraError("frmPrin mnuViZoomManual_Click:", clsError)
            End With
        End If
    End Sub

    'Visualiza valores en esa unidad temporal
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuViValores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViValores.Click
        Dim clsError As New clsError

        ' Same listing as toolbar position 14. It is disabled while subGrabacionManualColocaMarco
        ' replays a frame.
        _clsGrafico.subListadoValoresGrafico(clsError)
        If clsError.proHayErrores Then
            With New frmError
                .enuMuestraError("frmPrin mnuViValores_Click", clsError)
            End With
        End If
    End Sub

End Class
