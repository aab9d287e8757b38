' Builds and drives the real-time chart for three channels: force, frequency and amplitude.
' subVisualizaConfigura creates one page with one chart, three Y axes and three traces. It then
' reads the INI settings through subVisualizaLeeArchivoConfiguracion, which applies the colours
' via subVisualizaFijaFondo. subVisualizaInicia caches the time-per-division value, and
' subVisualizaMuestraDatos later divides every incoming sample time by it. The members share the
' form fields _clsGraficoPaginaGrupo, _clsGraficoPagina and _clsGrafico, so configuration must run
' before any drawing, refresh or cursor/zoom update.
Option Strict Off
Option Explicit On

Imports V10_LibRatas
Imports V10_LibRatas.cntCanal
Imports V15_LibClasesVB
Imports V15_LibClasesVB.clsGrafico
Imports V15_LibClasesVB.clsGraficoTrazo
Imports V15_LibClasesVB.clsGraficoEje
Imports V15_LibClasesVB.clsGraficoPagina
Imports V15_LibClasesVB.clsGraficoPaginaGrupo
Imports V15_LibClasesVB.modError
Imports V15_LibClasesVB.modModuloGeneral
Imports V15_LibClasesVB.clsAdquisicion
Imports V15_LibClasesVB.clsImagenes
Imports V10_LibRatas.cntCanalSimple
Imports V15_LibreriaDispositivos

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets up the chart group, the chart, its axes and traces, and the channel event handlers,
    ''' then loads saved settings and turns the control interrupts on. Order matters: the chart must
    ''' exist before the configuration read, because that read reassigns _clsGrafico and restyles
    ''' it. Any exception is added to clsError with a method prefix instead of propagating.
    ''' </summary>
    Private Sub subVisualizaConfigura(ByRef clsError As clsError)
        Try
            'Variables
            _intVisualizaMuestrasVisibles = 2500
            'Grafico
            _clsGraficoPaginaGrupo = New clsGraficoPaginaGrupo(clsError, gclsImagenes, CONST_VISUALIZA_NOMBRE_GRAFICO, IO.Directory.GetCurrentDirectory())
            ' A single vertical page is added, so index 0 is the only page the rest of this code
            ' addresses.
            _clsGraficoPaginaGrupo.subPaginaAnade(clsError, pnlGrafico, clsGraficoPagina.enuDistribucionGraficos.Vertical)
            _clsGraficoPagina = _clsGraficoPaginaGrupo.proPagina(0)
            _clsGraficoPagina.proGraficosNumeroPaginaImpresa = 1
            With _clsGraficoPaginaGrupo.proPagina(0)
                ' One channel-type chart is added at index 0; _clsGrafico, proGrafico(0) and the
                ' With blocks elsewhere all refer to it.
                .subGraficoAnade(clsError, clsGrafico.enuTipo.Canal, 0, 0, 0.3, 0.3)
            End With
            _clsGrafico = _clsGraficoPaginaGrupo.proPagina(0).proGrafico(0)
            With _clsGrafico
                ' Two extra Y axes are added, and indices 0, 1 and 2 are configured below for
                ' force, frequency and amplitude.
                .subEjeAnade(clsError, enuGrupoEjes.Y, clsGraficoEje.enuEscalaTipo.ConFondoConEscalaColores)
                .subEjeAnade(clsError, enuGrupoEjes.Y, clsGraficoEje.enuEscalaTipo.ConFondoConEscalaColores)
                .proTitulo = " "
                .proCursorActivo = False
                .proCursorInterrupcionesActivo = False
                .proCursorTipoLetra = New Font("Tahoma", 10, FontStyle.Regular)
                .proCursorColor = Color.White
                .proEjeTitulo(enuGrupoEjes.X, 0) = " "
                .proEjeEscalaColorTexto(enuGrupoEjes.X, 0) = Color.White
                .proEjeEscalaColor(enuGrupoEjes.X, 0) = Color.White
                .proEjeGridUnidadesTipo(enuGrupoEjes.X, 0) = clsGraficoEje.enuGridTipo.Puntos
                .proEjeGridUnidadesVisible(enuGrupoEjes.X, 0) = True
                .proEjeGridUnidadesColor(enuGrupoEjes.X, 0) = Color.White
                .proEjeGridEntreUnidadesTipo(enuGrupoEjes.X, 0) = clsGraficoEje.enuGridTipo.Puntos
                .proEjeGridEntreUnidadesVisible(enuGrupoEjes.X, 0) = False
                .proEjeGridEntreUnidadesColor(enuGrupoEjes.X, 0) = Color.White
                .proEjeEscalaTipo(enuGrupoEjes.X, 0) = clsGraficoEje.enuEscalaTipo.ConFondoConEscalaColores
                'Fuerza
                .proEjeTitulo(enuGrupoEjes.Y, 0) = "Fuerza (V)"
                .proEjeTituloTipoLetra(enuGrupoEjes.Y, 0) = New Font("Tahoma", 12, FontStyle.Bold)
                .proEjeTituloColor(enuGrupoEjes.Y, 0) = Color.Red
                .proEjeEscalaColorTexto(enuGrupoEjes.Y, 0) = Color.Red
                .proEjeEscalaColor(enuGrupoEjes.Y, 0) = Color.Red
                .proEjeGridUnidadesTipo(enuGrupoEjes.Y, 0) = clsGraficoEje.enuGridTipo.Puntos
                .proEjeGridUnidadesVisible(enuGrupoEjes.Y, 0) = True
                .proEjeGridUnidadesColor(enuGrupoEjes.Y, 0) = Color.Red
                .proEjeGridEntreUnidadesTipo(enuGrupoEjes.Y, 0) = clsGraficoEje.enuGridTipo.Puntos
                .proEjeGridEntreUnidadesVisible(enuGrupoEjes.Y, 0) = False
                .proEjeGridEntreUnidadesColor(enuGrupoEjes.Y, 0) = Color.Red
                ' Force scale shows whole numbers only; the limits come from the force constants
                ' with 5 major units between them.
                .proEjeUnidadesNumeroDigitosPrecision(enuGrupoEjes.Y, 0) = 0
                'Valores a ajustar de la escala
                .proEjeUnidadesUnidadInicial(enuGrupoEjes.Y, 0) = CONST_VISUALIZA_FUERZA_MINIMA
                .proEjeUnidadesUnidadFinal(enuGrupoEjes.Y, 0) = CONST_VISUALIZA_FUERZA_MAXIMA
                .proEjeUnidadesNumero(enuGrupoEjes.Y, 0) = 5
                .proEjeEscalaTipo(enuGrupoEjes.Y, 0) = clsGraficoEje.enuEscalaTipo.ConFondoConEscalaColores
                'Frecuencia
                .proEjeTitulo(enuGrupoEjes.Y, 1) = "Frecuencia (Hz)"
                .proEjeTituloTipoLetra(enuGrupoEjes.Y, 1) = New Font("Tahoma", 12, FontStyle.Bold)
                .proEjeTituloColor(enuGrupoEjes.Y, 1) = Color.Blue
                .proEjeEscalaColorTexto(enuGrupoEjes.Y, 1) = Color.Blue
                .proEjeEscalaColor(enuGrupoEjes.Y, 1) = Color.Blue
                .proEjeGridUnidadesTipo(enuGrupoEjes.Y, 1) = clsGraficoEje.enuGridTipo.Puntos
                .proEjeGridUnidadesVisible(enuGrupoEjes.Y, 1) = True
                .proEjeGridUnidadesColor(enuGrupoEjes.Y, 1) = Color.Blue
                .proEjeGridEntreUnidadesTipo(enuGrupoEjes.Y, 1) = clsGraficoEje.enuGridTipo.Puntos
                .proEjeGridEntreUnidadesVisible(enuGrupoEjes.Y, 1) = False
                .proEjeGridEntreUnidadesColor(enuGrupoEjes.Y, 1) = Color.Blue
                .proEjeUnidadesNumeroDigitosPrecision(enuGrupoEjes.Y, 1) = 0
                'Valores a ajustar de la escala
                .proEjeUnidadesUnidadInicial(enuGrupoEjes.Y, 1) = CONST_VISUALIZA_FRECUENCIA_MINIMA
                .proEjeUnidadesUnidadFinal(enuGrupoEjes.Y, 1) = CONST_VISUALIZA_FRECUENCIA_MAXIMA
                ' The frequency scale is split into 10 units between its minimum and maximum
                ' constants, also with no decimals.
                .proEjeUnidadesNumero(enuGrupoEjes.Y, 1) = 10
                .proEjeEscalaTipo(enuGrupoEjes.Y, 1) = clsGraficoEje.enuEscalaTipo.ConFondoConEscalaColores
                'Amplitud
                .proEjeTitulo(enuGrupoEjes.Y, 2) = "Amplitud (V)"
                .proEjeTituloTipoLetra(enuGrupoEjes.Y, 2) = New Font("Tahoma", 12, FontStyle.Bold)
                .proEjeTituloColor(enuGrupoEjes.Y, 2) = Color.Green
                .proEjeEscalaColorTexto(enuGrupoEjes.Y, 2) = Color.Green
                .proEjeEscalaColor(enuGrupoEjes.Y, 2) = Color.Green
                .proEjeGridUnidadesTipo(enuGrupoEjes.Y, 2) = clsGraficoEje.enuGridTipo.Puntos
                .proEjeGridUnidadesVisible(enuGrupoEjes.Y, 2) = True
                .proEjeGridUnidadesColor(enuGrupoEjes.Y, 2) = Color.Green
                .proEjeGridEntreUnidadesTipo(enuGrupoEjes.Y, 2) = clsGraficoEje.enuGridTipo.Puntos
                .proEjeGridEntreUnidadesVisible(enuGrupoEjes.Y, 2) = False
                .proEjeGridEntreUnidadesColor(enuGrupoEjes.Y, 2) = Color.Green
                .proEjeUnidadesNumeroDigitosPrecision(enuGrupoEjes.Y, 2) = 0
                'Valores a ajustar de la escala
                .proEjeUnidadesUnidadInicial(enuGrupoEjes.Y, 2) = CONST_VISUALIZA_AMPLITUD_MINIMA
                .proEjeUnidadesUnidadFinal(enuGrupoEjes.Y, 2) = CONST_VISUALIZA_AMPLITUD_MAXIMA
                .proEjeUnidadesNumero(enuGrupoEjes.Y, 2) = 10
                ' This later assignment wins over the 0 set a few lines above, so the amplitude
                ' scale shows two decimals.
                .proEjeUnidadesNumeroDigitosPrecision(enuGrupoEjes.Y, 2) = 2
                .proEjeEscalaTipo(enuGrupoEjes.Y, 2) = clsGraficoEje.enuEscalaTipo.ConFondoConEscalaColores
                .proTituloColor = Color.White
                .proFondoColor = Color.Black
                .proMarcoColor = Color.Black
                .proPintadoZonaTrazosMarco = True
                .proPintadoZonaTrazosMarcoColor = Color.White
                .proMenuContextualActivo = False
                .proDibujoLibreProfundidad = 2
                .proDibujoLibreActivo = True
                .proTrazoGuardaValores = False
                'Trazos
                .subTrazoAnade(clsError, _
                              Color.Red, _
                              clsGraficoTrazo.enuTipo.Linea, _
                              Color.Silver, _
                              False, _
                              5, _
                              1, _
                              1, _
                              True, _
                              clsGrafico.enuDatosInstantaneosPosicion.Ultimo)
                .subTrazoAnade(clsError, _
                              Color.Blue, _
                              clsGraficoTrazo.enuTipo.Linea, _
                              Color.Silver, _
                              False, _
                              5, _
                              1, _
                              1, _
                              True, _
                              clsGrafico.enuDatosInstantaneosPosicion.Ultimo)
                .subTrazoAnade(clsError, _
                              Color.Green, _
                              clsGraficoTrazo.enuTipo.Linea, _
                              Color.Silver, _
                              False, _
                              5, _
                              1, _
                              1, _
                              True, _
                              clsGrafico.enuDatosInstantaneosPosicion.Ultimo)
                ' Binds trace i to Y axis i so each channel is drawn against its own scale and
                ' colour.
                .proTrazoEje(0, enuGrupoEjes.Y) = 0
                .proTrazoEje(1, enuGrupoEjes.Y) = 1
                .proTrazoEje(2, enuGrupoEjes.Y) = 2
                ' The buffer size must be set before subBufferInicializa allocates the buffer.
                .proBufferDimamicoRapidoTotalMuestras = 3000
                .subBufferInicializa(clsError)
            End With

            'Graficos
            AddHandler cntCanalFuerza.evtPropiedadesModificadas, AddressOf evtVisualizaCanalFuerzaPropiedades
            AddHandler cntCanalFrecuencia.evtPropiedadesModificadas, AddressOf evtVisualizaCanalFrecuenciaPropiedades
            AddHandler cntCanalAmplitud.evtPropiedadesModificadas, AddressOf evtVisualizaCanalAmplitudPropiedades
            AddHandler CntTemporalPropiedades1.evtPropiedadesModificadas, AddressOf evtVisualizaTiempoPropiedadesModificadas
            ' When the version matches, this read also sets proFondo and calls
            ' subVisualizaFijaFondo, so the background colour copied below may differ from the
            ' black set above.
            subVisualizaLeeArchivoConfiguracion()
            ' The X axis unit count comes from the time control after its settings were loaded.
            ' The test mode in subVisualizaMuestraDatos compares elapsed divisions against this
            ' count.
            _clsGrafico.proEjeUnidadesNumero(enuGrupoEjes.X, 0) = CntTemporalPropiedades1.proTiempoNumeroUnidadesValor
            subVisualizaCanalFuerzaPropiedades(cntCanalFuerza, 0)
            subVisualizaCanalFrecuenciaPropiedades(cntCanalFrecuencia, 2)
            subVisualizaCanalAmplitudPropiedades(cntCanalAmplitud, 2)
            gbGrupoGrid.BackColor = _clsGrafico.proFondoColor
            gbGrupoCursor.BackColor = _clsGrafico.proFondoColor
            gbGrupoZoom.BackColor = _clsGrafico.proFondoColor
            rbCursorCanalAmplitud.BackColor = _clsGrafico.proFondoColor
            rbCursorCanalFrecuencia.BackColor = _clsGrafico.proFondoColor
            rbCursorCanalFuerza.BackColor = _clsGrafico.proFondoColor
            rbZoomCanalAmplitud.BackColor = _clsGrafico.proFondoColor
            rbZoomCanalFrecuencia.BackColor = _clsGrafico.proFondoColor
            rbZoomCanalFuerza.BackColor = _clsGrafico.proFondoColor
            rbGridCanalAmplitud.BackColor = _clsGrafico.proFondoColor
            rbGridCanalFrecuencia.BackColor = _clsGrafico.proFondoColor
            rbGridCanalFuerza.BackColor = _clsGrafico.proFondoColor
            pnlMandosCanales.BackColor = _clsGrafico.proFondoColor
            ' Interrupts are enabled only at the very end, after all initial properties have been
            ' applied.
            cntCanalFuerza.proInterrupciones = True
            cntCanalFrecuencia.proInterrupciones = True
            cntCanalAmplitud.proInterrupciones = True
            CntTemporalPropiedades1.proInterrupciones = True
            ' Applies the cursor flag read from the file, and the current zoom flag, to the chart
            ' and toolbar.
            subVisualizaCursoresZoom()
        Catch ex As Exception
            clsError.subAnadeMensaje("frmPrin subVisualizaConfigura:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the INI file from the data directory. If its "versión" entry differs from the expected
    ''' constant, an error is shown and the defaults already on the chart stay in place. Otherwise
    ''' it reads the general settings, applies the background, and lets each channel and time
    ''' control read its own section.
    ''' </summary>
    Private Sub subVisualizaLeeArchivoConfiguracion()
        Dim strArchivoDatos As String
        strArchivoDatos = gstrDirectorioDatos & "\" & CONST_VISUALIZA_ARCHIVO_CONFIGURACION_NOMBRE
        Dim clsError As New clsError
        Dim frmError As New frmError
        If clsError.proHayErrores() Then
            clsError.subAnadeMensaje("Se genera un fichero por nuevo fichero por defecto")
            frmError.enuMuestraError("frmPrin subVisualizaLeeArchivoConfiguracion", clsError)
            clsError.subBorraMensajesError()
        End If
        ' Refreshes the cached page and chart references from the group, because
        ' subVisualizaFijaFondo and later callers use these fields.
        _clsGraficoPagina = _clsGraficoPaginaGrupo.proPagina(0)
        _clsGrafico = _clsGraficoPagina.proGrafico(0)


        If fntLeeParametroFicheroINI("General", "versión", strArchivoDatos) <> CONST_VISUALIZA_ARCHIVO_CONFIGURACION_VERSION Then
            clsError.subAnadeMensaje("Versión no válida del archivo de Configuracion")
            clsError.subAnadeMensaje("Se genera un fichero por nuevo fichero por defecto")
            frmError.enuMuestraError("frmPrin subVisualizaLeeArchivoConfiguracion", clsError)
        Else
            'General
            proGuardaDatos = fntLeeParametroFicheroINI("Visualiza-General", "Guarda Configuración", strArchivoDatos)
            proAutoIniciado = fntLeeParametroFicheroINI("Visualiza-General", "Auto Iniciado", strArchivoDatos)
            _intVisualizaMuestrasVisibles = fntLeeParametroFicheroINI("Visualiza-General", "Muestras Visibles", strArchivoDatos)
            _enuNivelLog = fntLeeParametroFicheroINI("Visualiza-General", "Nivel Log", strArchivoDatos)
            proFondo = fntLeeParametroFicheroINI("Visualiza-General", "Fondo", strArchivoDatos)
            ' The log level read here is also pushed into the acquisition object, so both use the
            ' same setting.
            _clsAdquisicion.proNivelLog = _enuNivelLog
            _blnVisualizaCursoresActivos = fntLeeParametroFicheroINI("Visualiza-General", "Cursores", strArchivoDatos)
            ' Must follow the read of proFondo, because it picks its colours from that value.
            subVisualizaFijaFondo(clsError)
            'Leo el resto de las propiedades
            CntTemporalPropiedades1.subConfiguracionLee(clsError, strArchivoDatos)
            cntCanalFuerza.subConfiguracionLee(clsError, strArchivoDatos)
            cntCanalFrecuencia.subConfiguracionLee(clsError, strArchivoDatos)
            cntCanalAmplitud.subConfiguracionLee(clsError, strArchivoDatos)

            ' Errors gathered from the four control reads are shown together in one dialog.
            If clsError.proHayErrores() Then
                frmError.enuMuestraError("frmPrin subVisualizaLeeArchivoConfiguracion", clsError)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Plots one set of samples at time dblTiempo. The array must hold at least three values,
    ''' because indices 0 to 2 are read directly, and trace i receives element i. The force offset
    ''' is subtracted in place, so the caller's array element 0 is changed.
    ''' </summary>
    Private Sub subVisualizaMuestraDatos(ByVal clsError As clsError, ByVal dblTiempo As Double, ByRef sngValoresEntrantes() As Single)
        Dim intMuestrasUnidad As Integer
        Dim intTrazo As Integer
        ' Test mode for any log level other than Sin. The counter of dropped samples resets while
        ' time/division is within one screen of X units, and acquisition stops once two screens
        ' have passed. For example, with 10 X units and 0.5 per division, times up to 5 reset the
        ' counter and a time of 10 stops acquisition and reports the counts.
        If _enuNivelLog <> enuNivelLog.Sin Then
            If dblTiempo / _sngVisualizaTempTiempoDivisionValor <= _clsGrafico.proEjeUnidadesNumero(enuGrupoEjes.X, 0) Then
                _intVisualizaTestMuestrasNoMostradas = 0
            End If
            If dblTiempo / _sngVisualizaTempTiempoDivisionValor >= _clsGrafico.proEjeUnidadesNumero(enuGrupoEjes.X, 0) * 2 Then
                subAdqPara()
                MsgBox("Muestras Visualizadas:    " & _clsGrafico.proTrazoMuestras(0).ToString _
                     & vbNewLine & "Muestras No Visualizadas: " & _intVisualizaTestMuestrasNoMostradas.ToString, MsgBoxStyle.Exclamation, "Test")
                Exit Sub
            End If
        End If
        ' Samples per unit depend on the current device type; an unlisted type leaves the value at
        ' 0.
        Select Case _clsAdquisicion.proDispositivoActual.proTipo
            Case clsDispositivo.enuTipo.Serie
                intMuestrasUnidad = _intSerieMuestrasUnidad
            Case clsDispositivo.enuTipo.USBDRV
                intMuestrasUnidad = _intUSBDRVMuestrasUnidad
            Case clsDispositivo.enuTipo.Grabacion
                intMuestrasUnidad = _intGrabacionMuestrasUnidad
        End Select
        ' Decimation: while the next-discard counter is at or below distance-between-samples ×
        ' samples-per-unit, the sample is dropped and the counter grows by the discard distance.
        ' For example, with a threshold of 20, a counter of 5 and a step of 10, two samples are
        ' dropped (5→15→25), and drawing resumes once the counter reaches 25.
        If _intVisualizaProximoDescarte <= _intVisualizaDistanciaEntreMuestras * intMuestrasUnidad Then
            _intVisualizaProximoDescarte = _intVisualizaProximoDescarte + _intVisualizaDistanciaEntreDescartes
            _intVisualizaTestMuestrasNoMostradas += 1
            Exit Sub
        End If
        ' Converts time into X axis divisions, the unit the X axis uses.
        dblTiempo = dblTiempo / _sngVisualizaTempTiempoDivisionValor
        ' The current values are stored before the force offset is applied, so these fields hold
        ' the raw readings.
        _sngVisualizaFuerzaValorActual = sngValoresEntrantes(0)
        _sngVisualizaFrecuenciaValorActual = sngValoresEntrantes(1)
        _sngVisualizaAmplitudValorActual = sngValoresEntrantes(2)
        'Pinta los datos
        For intTrazo = 0 To sngValoresEntrantes.Length - 1
            ' Only the force trace gets the offset removed; frequency and amplitude are drawn as
            ' received.
            If intTrazo = 0 Then
                sngValoresEntrantes(intTrazo) = sngValoresEntrantes(intTrazo) - _sngVisualizaDesplazamientoFuerza
            End If
            _clsGraficoPagina.proGrafico(0).subTrazoPintaValorDinamico(clsError, intTrazo, dblTiempo, sngValoresEntrantes(intTrazo))
        Next
    End Sub

    ''' <summary>
    ''' Syncs the toolbar button, the menu icon, the chart flag and the group box visibility with
    ''' the cursor and zoom flags. The image indices select icons from the shared image list.
    ''' </summary>
    Private Sub subVisualizaCursoresZoom()
        If _blnVisualizaCursoresActivos Then
            cmdtbVisualizacionCursores.ImageIndex = 41
            mnuViCursores.Image = gclsImagenes.proImgIcono16(41)
        Else
            cmdtbVisualizacionCursores.ImageIndex = 30
            mnuViCursores.Image = gclsImagenes.proImgIcono16(30)
        End If
        _clsGrafico.proCursorActivo = _blnVisualizaCursoresActivos
        Me.gbGrupoCursor.Visible = _blnVisualizaCursoresActivos
        ' Setting True, False, True forces at least one CheckedChanged event even when the force
        ' option is already checked, leaving force selected.
        Me.rbCursorCanalFuerza.Checked = True
        Me.rbCursorCanalFuerza.Checked = False
        Me.rbCursorCanalFuerza.Checked = True
        If _blnVisualizaZoomActivos Then
            cmdtbVisualizacionZoom.ImageIndex = 53
            mnuViZoomAutomatico.Image = gclsImagenes.proImgIcono16(53)
        Else
            cmdtbVisualizacionZoom.ImageIndex = 37
            mnuViZoomAutomatico.Image = gclsImagenes.proImgIcono16(37)
        End If
        _clsGrafico.proZoomActivo = _blnVisualizaZoomActivos
        Me.gbGrupoZoom.Visible = _blnVisualizaZoomActivos
        ' The same toggle selects force for zoom and fires its change event.
        Me.rbZoomCanalFuerza.Checked = True
        Me.rbZoomCanalFuerza.Checked = False
        Me.rbZoomCanalFuerza.Checked = True
    End Sub

    ''' <summary>
    ''' Chooses the background and text colours from proFondo (dark gives black on white text, light
    ''' gives WhiteSmoke with black text), then applies them to the channel controls, the option
    ''' groups and the chart. Any other proFondo value leaves both colours at their default.
    ''' </summary>
    Private Sub subVisualizaFijaFondo(ByRef clsError As clsError)
        Dim colFondo As Color
        Dim colTexto As Color
        Select Case proFondo
            Case enuFondo.gOscuro
                colFondo = Color.Black
                colTexto = Color.White
            Case enuFondo.gClaro
                colFondo = Color.WhiteSmoke
                colTexto = Color.Black
        End Select
        ' Interrupts on the channel controls stay off while their colours are assigned below, and
        ' are turned back on after them.
        Me.cntCanalFuerza.proInterrupciones = False
        Me.cntCanalFrecuencia.proInterrupciones = False
        Me.cntCanalAmplitud.proInterrupciones = False
        Try
            Me.cntCanalFuerza.proColor = Color.Red
            Me.cntCanalFrecuencia.proColor = Color.Blue
            Me.cntCanalAmplitud.proColor = Color.Green
            Me.cntCanalFuerza.proFondoColor = colFondo
            Me.cntCanalFrecuencia.proFondoColor = colFondo
            Me.cntCanalAmplitud.proFondoColor = colFondo
            Me.gbGrupoGrid.BackColor = colFondo
            Me.gbGrupoCursor.BackColor = colFondo
            Me.gbGrupoZoom.BackColor = colFondo
            rbCursorCanalAmplitud.BackColor = colFondo
            rbCursorCanalFrecuencia.BackColor = colFondo
            rbCursorCanalFuerza.BackColor = colFondo
            rbZoomCanalAmplitud.BackColor = colFondo
            rbZoomCanalFrecuencia.BackColor = colFondo
            rbZoomCanalFuerza.BackColor = colFondo
            rbGridCanalAmplitud.BackColor = colFondo
            rbGridCanalFrecuencia.BackColor = colFondo
            rbGridCanalFuerza.BackColor = colFondo
            pnlMandosCanales.BackColor = colFondo
            With _clsGraficoPaginaGrupo.proPagina(0).proGrafico(0)
                .proTituloColor = colTexto
                .proEjeEscalaColor(enuGrupoEjes.X, 0) = colTexto
                .proEjeEscalaColorTexto(enuGrupoEjes.X, 0) = colTexto
                .proEjeGridUnidadesColor(enuGrupoEjes.X, 0) = colTexto
                'Trazos
                .proTrazoColor(0) = cntCanalFuerza.proColor
                .proTrazoColor(1) = cntCanalFrecuencia.proColor
                .proTrazoColor(2) = cntCanalAmplitud.proColor
                'Resto de colores
                .proFondoColor = colFondo
                .proMarcoColor = colFondo
                .proPintadoZonaTrazosMarcoColor = colTexto
                ' Each background change also resets the cursor font, the blank titles and the X
                ' axis start at 0.
                .proCursorTipoLetra = New Font("Tahoma", 10, FontStyle.Regular)
                .proCursorColor = Color.White
                .proTitulo = " "
                .proEjeTitulo(enuGrupoEjes.X, 0) = " "
                .proEjeUnidadesUnidadInicial(enuGrupoEjes.X) = 0
            End With
            Me.cntCanalFuerza.proInterrupciones = True
            Me.cntCanalFrecuencia.proInterrupciones = True
            Me.cntCanalAmplitud.proInterrupciones = True
            ' Repaints only after every colour is set, so the chart is not redrawn part-way
            ' through.
            subVisualizaRefrescoGraficos(clsError)
        Catch ex As Exception
            clsError.subAnadeMensaje("frmPrin subVisualizaFijaFondo:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Repaints all pages. It does nothing before the group exists or while the form is minimised.
    ''' </summary>
    Private Sub subVisualizaRefrescoGraficos(ByRef clsError As clsError)
        If IsNothing(_clsGraficoPaginaGrupo) Then Exit Sub
        If Me.WindowState = Windows.Forms.FormWindowState.Minimized Then Exit Sub
        _clsGraficoPaginaGrupo.subPintadoActualiza(clsError)
    End Sub

    ''' <summary>
    ''' Caches the time per division from the time control. It must run before samples arrive,
    ''' because subVisualizaMuestraDatos divides every time by this value.
    ''' </summary>
    Private Sub subVisualizaInicia()
        'Variables
        _sngVisualizaTempTiempoDivisionValor = CntTemporalPropiedades1.proTiempoDivisionValor
    End Sub

End Class
