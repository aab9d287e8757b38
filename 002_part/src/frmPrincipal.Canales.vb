' Connects the main form's acquisition menus and toolbar, and its channel and time property
' panels, to the shared objects _clsAdquisicion and _clsGrafico. Choosing a device changes which
' commands are shown: the recording device shows the navigation buttons and hides record and test,
' while the serial and USB-DRV devices do the reverse. Channel and time panel events pass to
' handlers that copy the panel's settings into the graph's trace and axis properties, and format,
' visibility and time changes end with a repaint through subPintaActualiza. Most routines that
' call into these objects collect problems in a local clsError and open a frmError window only
' when it reports errors.
Imports V10_LibRatas
Imports V15_LibClasesVB
Imports V15_LibreriaDispositivos

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes one device current and matches the menus, toolbar and status strip to it. The menu
    ''' item for the chosen device gets the plugin icon and the other two lose theirs. A value
    ''' outside the three handled types changes nothing inside the Select, but the samples label
    ''' below is still refreshed from whatever device is already current.
    ''' </summary>
    Private Sub subAdqCambiaDispositivo(ByVal enuDispositivo As clsDispositivo.enuTipo)
        Select Case enuDispositivo
            Case clsDispositivo.enuTipo.Grabacion
                mnuAdqDispositivoSerie.Image = Nothing
                mnuAdqDispositivoUSBDRV.Image = Nothing
                mnuAdqDispositivoGrabacion.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.pluginPdt)
                ' The recording device is made current by copying its id, while the serial and
                ' USB-DRV cases call dedicated setter methods instead.
                _clsAdquisicion.proDispositivoActualFijaId = _clsAdquisicion.proDispositivoGrabacion.proId
                tsslDispositivoActual.ImageIndex = 46

                ' Test, record and navigation switch as a set. With a recording, navigation is
                ' offered and live test and record are not.
                mnuAdqDispositivoTest.Visible = False

                mnuAdqGraba.Visible = False
                cmdtbAquisicionGraba.Visible = False

                cmdtbNavAtrasX.Visible = True
                cmdtbNavAtras.Visible = True
                cmdtbNavDelante.Visible = True
                cmdtbNavDelanteX.Visible = True
                mnuAdqNavAtras.Visible = True
                mnuAdqNavAtrasX.Visible = True
                mnuAdqNavDelante.Visible = True
                mnuAdqNavDelanteX.Visible = True

                tsslDispositivoActual.ToolTipText = "Dispositivo Actual: Grabación"

            Case clsDispositivo.enuTipo.Serie
                mnuAdqDispositivoSerie.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.pluginPdt)
                mnuAdqDispositivoUSBDRV.Image = Nothing
                mnuAdqDispositivoGrabacion.Image = Nothing
                _clsAdquisicion.subDispositivoActualFijaSerie()
                tsslDispositivoActual.ImageIndex = 48

                ' Live devices can be tested and recorded but not navigated, so the navigation
                ' buttons and menu items are hidden.
                mnuAdqDispositivoTest.Visible = True

                mnuAdqGraba.Visible = True
                cmdtbAquisicionGraba.Visible = True

                cmdtbNavAtrasX.Visible = False
                cmdtbNavAtras.Visible = False
                cmdtbNavDelante.Visible = False
                cmdtbNavDelanteX.Visible = False
                mnuAdqNavAtras.Visible = False
                mnuAdqNavAtrasX.Visible = False
                mnuAdqNavDelante.Visible = False
                mnuAdqNavDelanteX.Visible = False

                tsslDispositivoActual.ToolTipText = "Dispositivo Actual: Serie"

            Case clsDispositivo.enuTipo.USBDRV
                mnuAdqDispositivoSerie.Image = Nothing
                mnuAdqDispositivoUSBDRV.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.pluginPdt)
                mnuAdqDispositivoGrabacion.Image = Nothing
                _clsAdquisicion.subDispositivoActualFijaUSBDRV()
                tsslDispositivoActual.ImageIndex = 45

                ' The assignments come in a different order than in the serial case, but the final
                ' visibility is the same. Test and record are shown and all eight navigation
                ' entries are hidden.
                cmdtbNavAtrasX.Visible = False
                cmdtbNavAtras.Visible = False
                cmdtbNavDelante.Visible = False
                cmdtbNavDelanteX.Visible = False

                mnuAdqDispositivoTest.Visible = True

                mnuAdqGraba.Visible = True
                cmdtbAquisicionGraba.Visible = True

                mnuAdqNavAtras.Visible = False
                mnuAdqNavAtrasX.Visible = False
                mnuAdqNavDelante.Visible = False
                mnuAdqNavDelanteX.Visible = False

                tsslDispositivoActual.ToolTipText = "Dispositivo Actual: USB-DRV"

        End Select
        ' Runs after the Select, so it reads the device just made current. CInt rounds to the
        ' nearest whole number, with halves going to the even one, so 2500.5 shows as "2500 M/sg"
        ' and 2500.6 as "2501 M/sg".
        tsslMuestrasMaximas.Text = CInt(_clsAdquisicion.proDispositivoActual.proInstMuestrasMaximas) & " M/sg"


    End Sub

    ''' <summary>
    ''' Runs the acquisition object's recordings routine with a fresh error collector and reports
    ''' any collected errors under CONST_ERROR_1.
    ''' </summary>
    Private Sub subAdqGrabaciones()
        Dim udtError As New clsError

        _clsAdquisicion.subGrabaciones(udtError)

        If udtError.proHayErrores Then
            Dim frmReporta As New frmError
            frmReporta.enuMuestraError(CONST_ERROR_1, udtError)
        End If
    End Sub

    ''' <summary>
    ''' Runs the current device's own test and passes this form as the second argument. Errors are
    ''' reported under CONST_ERROR_5.
    ''' </summary>
    Private Sub subAdqDispositivosTest()
        Dim udtError As New clsError

        _clsAdquisicion.proDispositivoActual.subDispositivoTest(udtError, Me)

        If udtError.proHayErrores Then
            Dim frmReporta As New frmError
            frmReporta.enuMuestraError(CONST_ERROR_5, udtError)
        End If
    End Sub

    Private Sub tmrAdquisicionAutoInicioActiva_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAdquisicionAutoInicioActiva.Tick
        ' Turning the timer off before starting makes it a one-shot delayed start, so later ticks
        ' do not call subAdqInicia again.
        tmrAdquisicionAutoInicioActiva.Enabled = False
        subAdqInicia()
    End Sub

    ''' <summary>
    ''' Panel event entry points pass the control and the event origin straight to the matching
    ''' subVisualiza handler.
    ''' </summary>
    Private Sub evtVisualizaCanalFuerzaPropiedades(ByVal objIdentificadorControl As cntCanalSimple, _
                                                   ByVal enuOrigen As cntCanalSimple.enuInterrupcion)
        subVisualizaCanalFuerzaPropiedades(objIdentificadorControl, enuOrigen)
    End Sub

    Private Sub evtVisualizaCanalFrecuenciaPropiedades(ByVal objIdentificadorControl As cntCanal, _
                                                       ByVal enuOrigen As cntCanal.enuInterrupcion)
        subVisualizaCanalFrecuenciaPropiedades(objIdentificadorControl, enuOrigen)
    End Sub

    Private Sub evtVisualizaCanalAmplitudPropiedades(ByVal objIdentificadorControl As cntCanal, _
                                                     ByVal enuOrigen As cntCanal.enuInterrupcion)
        subVisualizaCanalAmplitudPropiedades(objIdentificadorControl, enuOrigen)
    End Sub

    Private Sub evtVisualizaTiempoPropiedadesModificadas(ByVal objIdentificadorControl As cntTemporalPropiedades, _
                                                         ByVal enuOrigen As cntTemporalPropiedades.enuInterrupcion)
        'Aplicamos los cambios
        Dim udtError As New clsError

        Try
            Select Case enuOrigen
                Case cntTemporalPropiedades.enuInterrupcion.gUnidades

                    'Cambiamos el numero de unidades del nuevo control y limpia el buffer del grafico
                    _clsGrafico.proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.X, 0) = CntTemporalPropiedades1.proTiempoNumeroUnidadesValor
                    ' Resetting the buffer before the repaint keeps the graph from redrawing
                    ' points collected under the old unit count on the new X axis.
                    _clsGrafico.subBufferInicializa(udtError)
                    _clsGrafico.subPintaActualiza(udtError)

                ' A scale change runs the same steps as a unit change: it copies the unit count,
                ' resets the buffer and repaints.
                Case cntTemporalPropiedades.enuInterrupcion.gEscala
                    'Modificamos el formato, borramos el buffer del grafico, los datos

                    _clsGrafico.proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.X, 0) = CntTemporalPropiedades1.proTiempoNumeroUnidadesValor
                    _clsGrafico.subBufferInicializa(udtError)
                    _clsGrafico.subPintaActualiza(udtError)
            End Select

        Catch excepcionAny As Exception
            ' Exceptions from the graph calls are stored with the other errors, so they are shown
            ' in frmError instead of escaping the event.
            udtError.subAnadeMensaje(excepcionAny)
        End Try

        If udtError.proHayErrores Then
            Dim frmReporta As New frmError
            frmReporta.enuMuestraError("frmPrin evtVisualizaTiempoPropiedadesModificadas", udtError)
        End If
    End Sub

    Private Sub subVisualizaCanalFuerzaPropiedades(ByVal cntControl As cntCanalSimple, _
                                                   ByVal enuOrigen As cntCanalSimple.enuInterrupcion)
        'Aplicamos los cambios
        Dim udtError As New clsError

        ' Every graph property is indexed by the control's proId, so the panel's id must match its
        ' trace and Y axis slot in _clsGrafico. Exceptions from these calls are not caught here.
        With cntControl

            Select Case enuOrigen

                ' Force handles only format changes; it has no gDesplazamiento or gVisible case.
                Case cntCanalSimple.enuInterrupcion.gFormato
                    'Modificamos el grosor, color y visibilidad
                    '   Modificamos el color de la etiqueta del eje
                    '   Modificamos el texto del eje
                    _clsGrafico.proTrazoGrosor(.proId) = .proGrosorLinea
                    ' The trace, its Y axis title, the scale and the scale text all take the
                    ' panel's colour, so the axis stays visually tied to its trace.
                    _clsGrafico.proTrazoVisible(.proId) = .proVisible
                    _clsGrafico.proTrazoColor(.proId) = .proColor

                    _clsGrafico.proEjeTitulo(clsGrafico.enuGrupoEjes.Y, .proId) = .proCanalTexto
                    _clsGrafico.proEjeTituloColor(clsGrafico.enuGrupoEjes.Y, .proId) = .proColor
                    _clsGrafico.proEjeEscalaColor(clsGrafico.enuGrupoEjes.Y, .proId) = .proColor
                    _clsGrafico.proEjeEscalaColorTexto(clsGrafico.enuGrupoEjes.Y, .proId) = .proColor
                    _clsGrafico.subPintaActualiza(udtError)

                    ' The grid and cursor radio buttons copy the channel name and colour so they
                    ' read the same as the axis.
                    rbGridCanalFuerza.Text = .proCanalTexto
                    rbGridCanalFuerza.ForeColor = .proColor
                    rbCursorCanalFuerza.Text = .proCanalTexto
                    rbCursorCanalFuerza.ForeColor = .proColor

            End Select

        End With

        If udtError.proHayErrores Then
            Dim frmReporta As New frmError
            frmReporta.enuMuestraError("frmPrin :subVisualizaCambiaPropiedadesCanales", udtError)
        End If

    End Sub

    Private Sub subVisualizaCanalFrecuenciaPropiedades(ByVal cntControl As cntCanal, _
                                                       ByVal enuOrigen As cntCanal.enuInterrupcion)
        'Aplicamos los cambios
        Dim udtError As New clsError

        With cntControl

            Select Case enuOrigen
                Case cntCanal.enuInterrupcion.gDesplazamiento
                    'Modificamos el valor que sale del dato de la barra
                    .proBarraTexto = cntCanalFrecuencia.value

                Case cntCanal.enuInterrupcion.gFormato
                    'Modificamos el grosor, color y visibilidad
                    '   Modificamos el color de la etiqueta del eje
                    '   Modificamos el texto del eje
                    _clsGrafico.proTrazoGrosor(.proId) = .proGrosorLinea
                    _clsGrafico.proTrazoVisible(.proId) = .proVisible
                    _clsGrafico.proTrazoColor(.proId) = .proColor

                    _clsGrafico.proEjeTitulo(clsGrafico.enuGrupoEjes.Y, .proId) = .proCanalTexto
                    _clsGrafico.proEjeTituloColor(clsGrafico.enuGrupoEjes.Y, .proId) = .proColor
                    _clsGrafico.proEjeEscalaColor(clsGrafico.enuGrupoEjes.Y, .proId) = .proColor
                    _clsGrafico.proEjeEscalaColorTexto(clsGrafico.enuGrupoEjes.Y, .proId) = .proColor
                    _clsGrafico.subPintaActualiza(udtError)

                    rbGridCanalFrecuencia.Text = .proCanalTexto
                    rbGridCanalFrecuencia.ForeColor = .proColor
                    rbCursorCanalFrecuencia.Text = .proCanalTexto
                    rbCursorCanalFrecuencia.ForeColor = .proColor

                ' A visibility change hides or shows both the trace and its Y axis, unlike a
                ' format change, which sets only the trace.
                Case cntCanal.enuInterrupcion.gVisible
                    'Modificamos la visibilidad del eje y trazo frecuencia
                    _clsGrafico.proTrazoVisible(.proId) = .proVisible
                    _clsGrafico.proEjeVisible(clsGrafico.enuGrupoEjes.Y, .proId) = .proVisible
                    _clsGrafico.subPintaActualiza(udtError)

            End Select

            ' Runs for every event origin, so the radio buttons always follow the channel's
            ' current visibility.
            rbGridCanalFrecuencia.Enabled = .proVisible
            rbCursorCanalFrecuencia.Enabled = .proVisible
            ' If the hidden channel was the selected grid or cursor target, the selection moves to
            ' the force buttons. None of these handlers disable those buttons, so they remain a
            ' usable fallback.
            If rbGridCanalFrecuencia.Checked And Not .proVisible Then
                rbGridCanalFuerza.Checked = True
            End If
            If rbCursorCanalFrecuencia.Checked And Not .proVisible Then
                rbCursorCanalFuerza.Checked = True
            End If

        End With

        If udtError.proHayErrores Then
            Dim frmReporta As New frmError
            frmReporta.enuMuestraError("frmPrin :subVisualizaCambiaPropiedadesCanales", udtError)
        End If

    End Sub

    Private Sub subVisualizaCanalAmplitudPropiedades(ByVal cntControl As cntCanal, _
                                                     ByVal enuOrigen As cntCanal.enuInterrupcion)
        'Aplicamos los cambios
        Dim udtError As New clsError

        With cntControl

            Select Case enuOrigen
                Case cntCanal.enuInterrupcion.gDesplazamiento
                    'Modificamos el valor que sale del dato de la barra
                    .proBarraTexto = (cntCanalAmplitud.value * 22 / 255).ToString("0.00")

                Case cntCanal.enuInterrupcion.gFormato
                    'Modificamos el grosor, color y visibilidad
                    '   Modificamos el color de la etiqueta del eje
                    '   Modificamos el texto del eje
                    _clsGrafico.proTrazoGrosor(.proId) = .proGrosorLinea
                    _clsGrafico.proTrazoVisible(.proId) = .proVisible
                    _clsGrafico.proTrazoColor(.proId) = .proColor

                    _clsGrafico.proEjeTitulo(clsGrafico.enuGrupoEjes.Y, .proId) = .proCanalTexto
                    _clsGrafico.proEjeTituloColor(clsGrafico.enuGrupoEjes.Y, .proId) = .proColor
                    _clsGrafico.proEjeEscalaColor(clsGrafico.enuGrupoEjes.Y, .proId) = .proColor
                    _clsGrafico.proEjeEscalaColorTexto(clsGrafico.enuGrupoEjes.Y, .proId) = .proColor
                    _clsGrafico.subPintaActualiza(udtError)

                    rbGridCanalAmplitud.Text = .proCanalTexto
                    rbGridCanalAmplitud.ForeColor = .proColor
                    rbCursorCanalAmplitud.Text = .proCanalTexto
                    rbCursorCanalAmplitud.ForeColor = .proColor

                Case cntCanal.enuInterrupcion.gVisible
                    'Modificamos la visibilidad del eje y trazo amplitud
                    _clsGrafico.proTrazoVisible(.proId) = .proVisible
                    _clsGrafico.proEjeVisible(clsGrafico.enuGrupoEjes.Y, .proId) = .proVisible
                    _clsGrafico.subPintaActualiza(udtError)

            End Select

            ' Same enable and fallback rule as the frequency channel: a hidden amplitude channel
            ' gives up any grid or cursor selection to the force buttons.
            rbGridCanalAmplitud.Enabled = .proVisible
            rbCursorCanalAmplitud.Enabled = .proVisible
            If rbGridCanalAmplitud.Checked And Not .proVisible Then
                rbGridCanalFuerza.Checked = True
            End If
            If rbCursorCanalAmplitud.Checked And Not .proVisible Then
                rbCursorCanalFuerza.Checked = True
            End If

        End With

        ' Errors from subPintaActualiza in any case are reported together, once, after the panel
        ' and radio button updates.
        If udtError.proHayErrores Then
            Dim frmReporta As New frmError
            frmReporta.enuMuestraError("frmPrin :subVisualizaCambiaPropiedadesCanales", udtError)
        End If

    End Sub

End Class
