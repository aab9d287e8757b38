Option Strict On
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.IO.Ports
Imports V15_LibClasesVB
Imports V15_LibreriaDispositivos
Imports V15_LibClasesVB.clsError

'**********************************************************************************
'Nombre:        frmPrincipal
'Descripción:   Gestiona el interfaz de usuario de la aplicación principal.
'
'**********************************************************************************
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

#Region "Declaraciones Locales"

#End Region

#Region "Constructor / Destructor"

    '**********************************************************************************
    'Nombre:        subInvocacionDespuesConstructor
    'Descripción:   Rutina de llamada desde el constructor despues de InitializeComponent
    'Parámetros:    clsError -> Clase de error estructurado
    '               
    '**********************************************************************************

    Private Sub subInvocacionDespuesConstructor(ByRef clsError As clsError)

        'Nivel de log de la aplicación.
        _enuNivelLog = enuNivelLog.Sin

        'Aplicamos la lista de imagenes a las barras
        tlbBarraHerramientas.ImageList = gclsImagenes.proListaImagenes16

        'Los indices de imagen de los botones de la barra de herramientas.
        cmdtbSalida.ImageIndex = gclsImagenes.enuIconos16.ImgCerrarVentana
        cmdtbAquisicionPropiedades.ImageIndex = gclsImagenes.enuIconos16.ImgPropiedades
        cmdtbAquisicionInicia.ImageIndex = gclsImagenes.enuIconos16.ImgInicia
        cmdtbAquisicionGraba.ImageIndex = gclsImagenes.enuIconos16.ImgGraba
        cmdtbNavAtrasX.ImageIndex = gclsImagenes.enuIconos16.ImgMoverAlPrincipio
        cmdtbNavAtras.ImageIndex = gclsImagenes.enuIconos16.ImgMoverALaIzquierda
        cmdtbNavDelante.ImageIndex = gclsImagenes.enuIconos16.ImgMoverALaDerecha
        cmdtbNavDelanteX.ImageIndex = gclsImagenes.enuIconos16.ImgMoverAlFinal
        cmdtbAquisicionPara.ImageIndex = gclsImagenes.enuIconos16.ImgDetener
        cmdtbVisualizacionCursores.ImageIndex = gclsImagenes.enuIconos16.ImgVentanaRestaurar
        cmdtbValores.ImageIndex = gclsImagenes.enuIconos16.ImgValoresActuales
        cmdtbVisualizacionZoom.ImageIndex = gclsImagenes.enuIconos16.ImgMarcadorCentrar

        'Pasamos las imagenes de los marcadores.
        cmdtbReferenciaFija.Image = gclsImagenes.bmpImagen("ReferenciaFija.ICO")
        cmdtbReferenciaBorra.Image = gclsImagenes.bmpImagen("ReferenciaBorra.ICO")
        ' The status label shares the same Image object as the fixed reference button. It is not a
        ' separate copy.
        tsslDesplazamientoAmplitud.Image = cmdtbReferenciaFija.Image


        'Menu principal a bloque.
        mnuPrincipal.ImageList = gclsImagenes.proListaImagenes16


        'Los indices de imagen de los submenus de archigo.
        mnuArcPresentacionPreliminar.Image = gclsImagenes.proImgIcono16(gclsImagenes.enuIconos16.ImgPresentacionPreliminar)
        mnuArcPropiedadesImpresion.Image = gclsImagenes.proImgIcono16(gclsImagenes.enuIconos16.ImgPropiedadesImpresion)
        mnuArcImprimir.Image = gclsImagenes.proImgIcono16(gclsImagenes.enuIconos16.ImgImprimir)
        mnuArcSalir.Image = gclsImagenes.proImgIcono16(gclsImagenes.enuIconos16.ImgCerrarVentana)


        'Los indices de imagen de los submenus de adquisición
        mnuAdqDispositivoTest.Image = gclsImagenes.proImgIcono16(gclsImagenes.enuIconos16.ImgDispositivoTest)
        mnuAdqInicia.Image = gclsImagenes.proImgIcono16(gclsImagenes.enuIconos16.ImgInicia)
        mnuAdqGraba.Image = gclsImagenes.proImgIcono16(gclsImagenes.enuIconos16.ImgGraba)
        mnuAdqNavAtrasX.Image = gclsImagenes.proImgIcono16(gclsImagenes.enuIconos16.ImgMoverAlPrincipio)
        mnuAdqNavAtras.Image = gclsImagenes.proImgIcono16(gclsImagenes.enuIconos16.ImgMoverALaIzquierda)
        mnuAdqNavDelante.Image = gclsImagenes.proImgIcono16(gclsImagenes.enuIconos16.ImgMoverALaDerecha)
        mnuAdqNavDelanteX.Image = gclsImagenes.proImgIcono16(gclsImagenes.enuIconos16.ImgMoverAlFinal)
        mnuAdqPara.Image = gclsImagenes.proImgIcono16(gclsImagenes.enuIconos16.ImgDetener)
        mnuAdqPropiedades.Image = gclsImagenes.proImgIcono16(gclsImagenes.enuIconos16.ImgPropiedades)
        mnuAdqGrabaciones.Image = gclsImagenes.proImgIcono16(gclsImagenes.enuIconos16.ImgDocumentos)


        'Los indices de imagen de los submenus de visualiación
        mnuViCursores.Image = gclsImagenes.proImgIcono16(gclsImagenes.enuIconos16.ImgMarcadorCentrar)
        mnuViZoomAutomatico.Image = gclsImagenes.proImgIcono16(gclsImagenes.enuIconos16.ImgVentanaRestaurar)
        mnuViValores.Image = gclsImagenes.proImgIcono16(gclsImagenes.enuIconos16.ImgValoresActuales)

        'Los indices de imagen de los submenus de herramientas
        mnuHerMotorAnalisis.Image = gclsImagenes.proImgIcono16(gclsImagenes.enuIconos16.ImgCuadro)
        mnuHerMotorAccess.Image = gclsImagenes.proImgIcono16(gclsImagenes.enuIconos16.ImgAccessDB)


        'Los indices de imagen de los submenus de ayuda
        mnuAydBorrarLicencia.Image = gclsImagenes.proImgIcono16(gclsImagenes.enuIconos16.ImgLicenciaControl)


        'Aplicamos la lista de imagenes a la barra de estado.
        tsBarraEstado.ImageList = gclsImagenes.proListaImagenes16


        'Asignamos los indices de icono a los controles de usuario. En el control esta en funcion de una constante.
        cntCanalFrecuencia.subAjustaImagenes(clsError, gclsImagenes)
        ' Only the frequency and amplitude channels receive images here. The force channel is not
        ' passed the image set.
        cntCanalAmplitud.subAjustaImagenes(clsError, gclsImagenes)


        'Titulo aplicacion
        Me.Text = "Ratas"


        'Maximinación de ventana al abrir.
        Me.WindowState = FormWindowState.Maximized

        'Texto de los menus
        mnuAydAcercaDe.Text = "Acerca &de Ratas..."


        'Ajustamos las constantes, pues hay botones en la barra de herramientas que no existen es esta aplicacion. Ver varloración en la rutina de carga de usuario.
        CONST_04_BOTONES_ESTATICOS_BARRA_PRINCIPAL = 17
        ' The constant is assigned just before this call, so the call sees the value used by this
        ' application.
        subBorraBotonesSobrantesBarraPrincipal(tlbBarraHerramientas)


        'Filtro de archivos posibles con licencias.
        gstrLicArchivosDisponibles = "Archivo de Texto (*.txt)|*.txt"


        'Deshabilitamos el menu de borrar licencia al principio, hasta que se busque la licencia.
        'Servira tambien para cuando la licencia borrada precisamente sea la de la aplicacion, para desactivar el motor.
        mnuAydBorrarLicencia.Enabled = False


        'Cargamos la licencia de adquisicion.
        Select Case gstrLicenciaAtributos.Substring(1, 1)
            ' Only the second character of gstrLicenciaAtributos is read, so the string must be at
            ' least two characters long or Substring throws. "A" enables the acquisition engine
            ' and "B" disables it. Any other character leaves gblnLicMotorDisponible at whatever
            ' value it already had.
            Case "A"
                gblnLicMotorDisponible = True
            Case "B"
                gblnLicMotorDisponible = False
        End Select


        'Si la atributpo de la Licencia es A habilatiamos el menú adquisición, pues la funcionalidad del programa depende de este.
        'Los programas auxiliades solo se habilitaran si este está activo.
        If gblnLicMotorDisponible Then

            '*******************************************************************
            'Creamos el motor de la adquisición con todos sus componentes.
            '*******************************************************************
            _clsAdquisicion = New clsAdquisicion(gstrDirectorioDatos, gstrDirectorioDatos & CONST_DIRECTORIO_BUFFER, gstrDirectorioDatos & CONST_LOG_DIRECTORIO, gstrDirectorioInicial & CONST_DIRECTORIO_PLANTILLAS, CONST_SENALES_ANALOGICAS_ACTIVAS, CONST_SENALES_DIGITALES_ACTIVAS, _enuNivelLog, clsError, gclsImagenes)


            '*******************************************************************
            'Añadimos al motor cada uno de los dispositivos disponibles, cargandose
            'las propiedades previamente grabadas.
            '*******************************************************************
            _clsAdquisicion.subDispositivoAnade(clsError, New clsDispositivoSerie(_clsAdquisicion))  'Nota: Es muy importante pasar como parametro la instancia padre.
            ' All three devices are added before the configuration is read. That configuration
            ' includes which device is active.
            _clsAdquisicion.subDispositivoAnade(clsError, New clsDispositivoUSBDRV(_clsAdquisicion))
            _clsAdquisicion.subDispositivoAnade(clsError, New clsDispositivoGrabacion(_clsAdquisicion))


            '*******************************************************************
            'Carga de informacion de la configuracion de la adquisicion, incluido cual es el dispositivo activo.
            '*******************************************************************
            _clsAdquisicion.subLeeConfiguracion(clsError)


            '*******************************************************************
            'Comprobamos si hay licencia para mostrar o no los dispositivos.
            '*******************************************************************
            _clsAdquisicion.proLicActivoDispositivoGrabacion = True
            ' These license flags are fixed in code. Serial is off here, and its menu entry is
            ' hidden below to match. Change both together.
            _clsAdquisicion.proLicActivoDispositivoSerie = False
            _clsAdquisicion.proLicActivoDispositivoUSBDRV = True
            _clsAdquisicion.proLicActivoModoDemanda = False
            _clsAdquisicion.proLicActivoModoInstantaneo = True

            'Establecemos el dispositivo activo de la información cargada.
            mnuAdqDispositivoSerie.Visible = False
            mnuAdqDispositivoUSBDRV.Visible = True
            mnuAdqDispositivoGrabacion.Visible = True

            ' This must follow subLeeConfiguracion, because proDispositivoActual is only known
            ' once the saved configuration has been read.
            subAdqCambiaDispositivo(_clsAdquisicion.proDispositivoActual.proTipo)

        Else

            'Borramos los componentes visuales que puedan haber sido cargados desde el visual studio, pues no hay licencia para usarlos.
            mnuHerramientas.Visible = False
            ' When unlicensed, the status bar items created in the designer are removed at run
            ' time.
            tsBarraEstado.Items.Clear()

        End If


        'Configuramos las operaciones del canal de visualización.
        subVisualizaConfigura(clsError)
        ' The device channels are configured whether or not the engine license was found.
        subUSBDRVConfigura(clsError)
        subSerieConfigura(clsError)
        subGrabacionConfigura(clsError)

        'Configuramos el estado base de la adquisición.
        _clsAdquisicion.proEstado = clsAdquisicion.enuEstado.Inactivo
        ' The state is forced to Inactivo first, so the menus and toolbar start in the idle
        ' layout. subAdqAjustaEstado reads _clsAdquisicion and its current device.
        subAdqAjustaEstado(clsError)

        'Si está activo el AUTO-INICIO, arrancamos el timer que laz´ará el ireventto de adquisiciñon.
        If proAutoIniciado Then tmrAdquisicionAutoInicioActiva.Start()

    End Sub


    Private Sub subLlamaDestructor()

    End Sub

    '**********************************************************************************
    'Nombre:        blnSalirAplicacion
    'Descripción:   Comprueba las condiciones de salida, y cierra la aplicación.
    'Parámetros:    -
    'Devuelve:      False -> Se permanece en la aplicación, el usuario ha cancelado 
    '                              
    '**********************************************************************************

    Private Function blnSalirAplicacion() As Boolean
        'Mensaje general de confirmacion de salida de la aplicacion.
        If New frmMensaje(CONST_MEN_1, "¿Deseas salir de la aplicación?", frmMensaje.enuTiposMensajes.Pregunta).ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            ' This is the only path that returns. After confirmation the process ends with End, so
            ' a caller never receives True, and the configuration is saved only when the engine is
            ' licensed.
            Return False
        End If


        'Indicamos que ya nos salimos de la aplicacion. Esto generara que pase o no por algunas rutinas de comprobación.
        gblnSalidaAplicacion = True


        'Salimos del sistema. Podemos salir aunque la incialización este todavia en curso.
        If gblnLicMotorDisponible Then _clsAdquisicion.subGuardaConfiguracion()

        'Liberamos del sistema la visualización de datos
        subVisualizaFinaliza()

        'Salimos de forma precepitada. En algunas versiones de windows no libera la aplicación tras salir. Aparece en administrador de procesos.
        End

    End Function

    '**********************************************************************************
    'Nombre:       subAdqAjustaEstado
    'Descripción:  Ajusta el estado visual de la adquisición en función del estado interno.
    'Parámetros:   clsError -> Clase de error estruturado
    '
    'Notas:       Los compomentes que necesitan actualizar cosas al cambiar el estado, deben implemnetar el suceso correspondiente.
    '                 Habitualemnte se utiliza la variable _clsAdqusicion.proEstado en las rutinas.
    '
    '**********************************************************************************

    Private Sub subAdqAjustaEstado(ByRef clsError As clsError)

        'Asociamos a los elementos segun el estado de la adquisición. Política abierta.
        Select Case _clsAdquisicion.proEstado
            ' Grabando and Visualizando set exactly the same Enabled values and differ only in the
            ' status icon. Keep both lists in step when adding a control. A state not listed here
            ' leaves every control as it was.
            Case clsAdquisicion.enuEstado.Grabando
                'Lógica
                mnuArcGuardarImagenComo.Enabled = False
                mnuArcImprimir.Enabled = False
                mnuArcImprimirDialogo.Enabled = False
                mnuArcPresentacionPreliminar.Enabled = False
                mnuArcPropiedadesImpresion.Enabled = False
                mnuAdqDispositivoActual.Enabled = False
                mnuAdqDispositivoTest.Enabled = False
                mnuAdqGraba.Enabled = False
                mnuAdqInicia.Enabled = False
                mnuAdqPara.Enabled = True
                mnuAdqPropiedades.Enabled = False
                mnuAdqGrabaciones.Enabled = False
                mnuAdqNavAtras.Enabled = True
                mnuAdqNavAtrasX.Enabled = True
                mnuAdqNavDelante.Enabled = True
                mnuAdqNavDelanteX.Enabled = True
                mnuViModo.Enabled = False
                mnuViMoFondoClaro.Enabled = False
                mnuViMoFondoOscuro.Enabled = False
                mnuViValores.Enabled = False
                mnuHerMotorAccess.Enabled = False
                mnuHerMotorAnalisis.Enabled = False
                cmdtbAquisicionGraba.Enabled = False
                cmdtbAquisicionInicia.Enabled = False
                cmdtbAquisicionPara.Enabled = True
                cmdtbAquisicionPropiedades.Enabled = False
                cmdtbValores.Enabled = False
                cmdtbNavAtrasX.Enabled = True
                cmdtbNavAtras.Enabled = True
                cmdtbNavDelante.Enabled = True
                cmdtbNavDelanteX.Enabled = True
                tsslAdquisicionEstado.ImageIndex = gclsImagenes.enuIconos16.ImgGraba
                tsslMuestrasMaximasVisualizadas.Text = _intVisualizaMuestrasVisibles.ToString
                cntCanalFuerza.proActivaPropiedades = False
                cntCanalFrecuencia.proActivaPropiedades = False
                cntCanalAmplitud.proActivaPropiedades = False
                CntTemporalPropiedades1.proActivo = False
            Case clsAdquisicion.enuEstado.Visualizando
                'Lógica
                mnuArcGuardarImagenComo.Enabled = False
                mnuArcImprimir.Enabled = False
                mnuArcImprimirDialogo.Enabled = False
                mnuArcPresentacionPreliminar.Enabled = False
                mnuArcPropiedadesImpresion.Enabled = False
                mnuAdqDispositivoActual.Enabled = False
                mnuAdqDispositivoTest.Enabled = False
                mnuAdqGraba.Enabled = False
                mnuAdqInicia.Enabled = False
                mnuAdqPara.Enabled = True
                mnuAdqPropiedades.Enabled = False
                mnuAdqGrabaciones.Enabled = False
                mnuAdqNavAtras.Enabled = True
                mnuAdqNavAtrasX.Enabled = True
                mnuAdqNavDelante.Enabled = True
                mnuAdqNavDelanteX.Enabled = True
                mnuHerMotorAccess.Enabled = False
                mnuHerMotorAnalisis.Enabled = False
                cmdtbAquisicionGraba.Enabled = False
                cmdtbAquisicionInicia.Enabled = False
                cmdtbAquisicionPara.Enabled = True
                cmdtbAquisicionPropiedades.Enabled = False
                cmdtbValores.Enabled = False
                cmdtbNavAtrasX.Enabled = True
                cmdtbNavAtras.Enabled = True
                cmdtbNavDelante.Enabled = True
                cmdtbNavDelanteX.Enabled = True
                mnuViModo.Enabled = False
                mnuViMoFondoClaro.Enabled = False
                mnuViMoFondoOscuro.Enabled = False
                mnuViValores.Enabled = False
                tsslAdquisicionEstado.ImageIndex = gclsImagenes.enuIconos16.ImgInicia
                tsslMuestrasMaximasVisualizadas.Text = _intVisualizaMuestrasVisibles.ToString
                cntCanalFuerza.proActivaPropiedades = False
                cntCanalFrecuencia.proActivaPropiedades = False
                cntCanalAmplitud.proActivaPropiedades = False
                CntTemporalPropiedades1.proActivo = False
            ' Idle is the only state in which device, properties, print and tool commands are
            ' available. Stop and navigation are off here.
            Case clsAdquisicion.enuEstado.Inactivo

                'Lógica
                mnuArcGuardarImagenComo.Enabled = True
                mnuArcImprimir.Enabled = True
                mnuArcImprimirDialogo.Enabled = True
                mnuArcPresentacionPreliminar.Enabled = True
                mnuArcPropiedadesImpresion.Enabled = True
                mnuAdqDispositivoActual.Enabled = True
                mnuAdqDispositivoTest.Enabled = True
                mnuAdqGraba.Enabled = True
                mnuAdqInicia.Enabled = True
                mnuAdqPara.Enabled = False
                mnuAdqPropiedades.Enabled = True
                mnuAdqGrabaciones.Enabled = True
                mnuAdqNavAtras.Enabled = False
                mnuAdqNavAtrasX.Enabled = False
                mnuAdqNavDelante.Enabled = False
                mnuAdqNavDelanteX.Enabled = False
                mnuHerMotorAccess.Enabled = True
                mnuHerMotorAnalisis.Enabled = True
                mnuViModo.Enabled = True
                mnuViMoFondoClaro.Enabled = True
                mnuViMoFondoOscuro.Enabled = True
                mnuViValores.Enabled = True
                cmdtbAquisicionGraba.Enabled = True
                cmdtbAquisicionInicia.Enabled = True
                cmdtbAquisicionPara.Enabled = False
                cmdtbAquisicionPropiedades.Enabled = True
                cmdtbValores.Enabled = True
                cmdtbNavAtrasX.Enabled = False
                cmdtbNavAtras.Enabled = False
                cmdtbNavDelante.Enabled = False
                cmdtbNavDelanteX.Enabled = False
                tsslAdquisicionEstado.ImageIndex = gclsImagenes.enuIconos16.ImgDetener
                tsslMuestrasMaximasVisualizadas.Text = _intVisualizaMuestrasVisibles.ToString
                cntCanalFuerza.proActivaPropiedades = True
                cntCanalFrecuencia.proActivaPropiedades = True
                cntCanalAmplitud.proActivaPropiedades = True
                CntTemporalPropiedades1.proActivo = True

        End Select

        'Las normas de acceso a la barra de estado.
        tsslMuestrasMaximas.Text = _clsAdquisicion.proDispositivoActual.proInstMuestrasMaximas.ToString & " " & "M/sg"


        'Construimos los menus que tienen que ver con el desplazamiento temporal en función del dispositivo
        If _clsAdquisicion.proDispositivoGrabacion.proModoEjecucion = clsDispositivoGrabacion.enuModoEjecucion.Demanda And Me._clsAdquisicion.proDispositivoActual.proTipo = clsDispositivo.enuTipo.Grabacion Then

            'Visualización de Cuadros
            cmdtbNavAtrasX.Visible = True
            ' This block runs after the Select Case on purpose. In demand mode it turns the values
            ' menu and button back on, even in the Grabando and Visualizando states that disabled
            ' them above.
            cmdtbNavAtras.Visible = True
            cmdtbNavDelante.Visible = True
            cmdtbNavDelanteX.Visible = True

            ' The texts are rebuilt on every call, so they follow changes to proManualPasoX. For
            ' example, a step of 5 gives "Atrás 5 Divisiones".
            cmdtbNavAtrasX.ToolTipText = "Atrás " & Me._clsAdquisicion.proDispositivoGrabacion.proManualPasoX & " Divisiones"
            cmdtbNavAtras.ToolTipText = "Atrás 1 División"
            cmdtbNavDelanteX.ToolTipText = "Delante " & Me._clsAdquisicion.proDispositivoGrabacion.proManualPasoX & " Divisiones"
            cmdtbNavDelante.ToolTipText = "Delante 1 División"

            'Visualización de menus.
            mnuAdqNavAtras.Visible = True
            mnuAdqNavAtrasX.Visible = True
            mnuAdqNavDelante.Visible = True
            mnuAdqNavDelanteX.Visible = True

            mnuAdqNavAtrasX.Text = "&Atrás " & Me._clsAdquisicion.proDispositivoGrabacion.proManualPasoX & " Divisiones"
            mnuAdqNavAtras.Text = "A&trás 1 División"
            mnuAdqNavDelanteX.Text = "D&elante " & Me._clsAdquisicion.proDispositivoGrabacion.proManualPasoX & " Divisiones"
            mnuAdqNavDelante.Text = "De&lante 1 División"


            'Siempre activos en modo demanda.
            mnuViValores.Enabled = True
            cmdtbValores.Enabled = True


        Else


            'Visualización de cuadros
            cmdtbNavAtrasX.Visible = False
            ' Navigation is hidden unless the recording device is both the active device and in
            ' demand mode. In the running states it is still enabled above, just not visible.
            cmdtbNavAtras.Visible = False
            cmdtbNavDelante.Visible = False
            cmdtbNavDelanteX.Visible = False

            'Visualización de menus.
            mnuAdqNavAtras.Visible = False
            mnuAdqNavAtrasX.Visible = False
            mnuAdqNavDelante.Visible = False
            mnuAdqNavDelanteX.Visible = False

        End If


        'Si estamos en modo test, aparece un número al lado del estado de forma permanente.
        If _enuNivelLog <> enuNivelLog.Sin Then
            'Creamos el mensaje sobre el motor actual.
            tsslMensajes.Text = "Modo Test"
            ' This is only written when the log level is not Sin. Nothing in this routine
            ' clears it afterwards.
            tsslMensajes.ImageIndex = gclsImagenes.enuIconos16.ImgCuadro
        End If

    End Sub


    '**********************************************************************************
    'Nombre:        subAdqInicia
    'Descripción:   Inicializa el proceso de adquisición de datos
    'Parámetros:    -
    '                
    '**********************************************************************************

    Private Sub subAdqInicia()

        'Creamos la clase de error.
        Dim clsError As New clsError

        'Calculamos el número de muestras visibles según el tiempo total que se quiere mostrar.
        If _clsAdquisicion.proDispositivoActual.proInstMuestrasMaximas <> 0 Then

            'Hay límite de velocidad superior. El valor puede ser superior, entonces hay que corregirlos.
            If (_intVisualizaMuestrasVisibles / _clsGrafico.proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.X, 0) >= _clsAdquisicion.proDispositivoActual.proInstMuestrasMaximas * Me.CntTemporalPropiedades1.proTiempoDivisionValor) _
               Or _intVisualizaMuestrasVisibles < 1 Then

                ' Let L be proInstMuestrasMaximas, T be proTiempoDivisionValor and U be the number
                ' of units on the time axis. If N/U >= L*T, or N < 1, then N becomes L*U*T - 1. For
                ' example, L = 1000, T = 0.01 and U = 10 give 10 samples per division. A requested
                ' N of 150 (15 per division) is then cut to 99. The minus one keeps N/U just below
                ' L*T, so the divisor in the next step is 1/U rather than zero.
                _intVisualizaMuestrasVisibles = CInt(_clsAdquisicion.proDispositivoActual.proInstMuestrasMaximas * _clsGrafico.proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.X, 0) * Me.CntTemporalPropiedades1.proTiempoDivisionValor - 1)

            End If

            'Calculamos el intervalo de desacarte óptimo para visualizar. la mayor parte del tiempo, hay que mostrar menor número de datos que tenemos.
            'El frecuencia de descarte está calculada como: 10000*(1/(L-N/U))
            _intVisualizaDistanciaEntreDescartes = CInt(10000 * (1 / (_clsAdquisicion.proDispositivoActual.proInstMuestrasMaximas * Me.CntTemporalPropiedades1.proTiempoDivisionValor - _intVisualizaMuestrasVisibles / _clsGrafico.proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.X, 0))))
            ' The discard interval is 10000 / (L*T - N/U), rounded by CInt. With the numbers above
            ' this is 10000 / (10 - 9.9) = 100000, which is 10000*U whenever the cap was applied.
            ' A very small difference can overflow Int32. The countdown to
            ' the first discard starts at one full interval. None of this runs when L is 0, and
            ' the previous interval values are then kept.
            _intVisualizaProximoDescarte = _intVisualizaDistanciaEntreDescartes

            'Calculamos el intervalo de tiempo entre muestras para evaluar si tenemos suficientes datos.
            'El frecuencia entre muestras está calculada como: 10000*(1/(L))
            _intVisualizaDistanciaEntreMuestras = CInt(10000 * (1 / (_clsAdquisicion.proDispositivoActual.proInstMuestrasMaximas * Me.CntTemporalPropiedades1.proTiempoDivisionValor)))

        End If


        'Creamos el buffer de dibujo temporal en el canal de tiempo.
        ' Factor 1.25, para que siempre se consigan datos para hacer zoom. De UltimoAntiguo a Maximo
        _clsGrafico.proBufferDimamicoRapidoTotalMuestras = CInt(_intVisualizaMuestrasVisibles * 1.25)

        'Situamos las unidades visibles al mismo limite.
        _clsGrafico.proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.X) = 0
        ' The time axis is reset to run from 0 to the configured number of units before the buffer
        ' is initialised.
        _clsGrafico.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.X) = Me.CntTemporalPropiedades1.proTiempoNumeroUnidadesValor


        'Inicializamos la variable que indica cuandos punto han sido visualizados
        _clsGrafico.subBufferInicializa(clsError)


        'Volvemos a dibujar todo por si hubiese alguna referencia vacia
        _clsGrafico.subPintaActualiza(clsError)


        'Las variables de representación gráfica las conectamos con los componentes de zoom.
        Me.subVisualizaInicia()


        'Procedemos a iniciar la adquisición, que dependerá del modo que estemos.
        _clsAdquisicion.proEstado = clsAdquisicion.enuEstado.Visualizando
        ' The state and the controls switch to running before the device is started. Stop is
        ' therefore available while the device starts. The Nothing passed here is not the error
        ' object used for the device.
        subAdqAjustaEstado(Nothing)


        'Con mas o menos detalle se da de alta cada dispositivo.
        Select Case _clsAdquisicion.proDispositivoActual.proTipo
            ' A device type not listed here starts nothing, yet the state stays Visualizando.
            Case clsDispositivo.enuTipo.Serie
                subSerieInstIniciaAdq(clsError)            'Establecemos las propiedades del dispositivo para la adquisición
            Case clsDispositivo.enuTipo.USBDRV
                subUSBDRVInstIniciaAdq(clsError)           'Establecemos las propiedades del dispositivo para la adquisición
            Case clsDispositivo.enuTipo.Grabacion
                subGrabacionInstIniciaAdq(clsError)       'Establecemos las propiedades del dispositivo para la adquisición
        End Select

        ' If the device failed to start, the state goes back to idle and the controls are restored
        ' before the error is shown.
        If clsError.proHayErrores Then
            _clsAdquisicion.proEstado = clsAdquisicion.enuEstado.Inactivo
            subAdqAjustaEstado(Nothing)


            'Enviamos a que muestre el error.
            Dim frmError As New frmError
            frmError.enuMuestraError(CONST_ERROR_2, clsError)
        End If

    End Sub

    '**********************************************************************************
    'Nombre:        subAdqGraba
    'Descripción:   Inicializa el proceso de adqisición y grabación.
    'Parámetros:    -
    '                
    '**********************************************************************************

    Private Sub subAdqGraba()

        'Creamos la clase de error.
        Dim clsError As New clsError


        'Calculamos el número de muestras visibles según el tiempo total que se quiere mostrar.
        If _clsAdquisicion.proDispositivoActual.proInstMuestrasMaximas <> 0 Then

            'Hay límite de velocidad superior. El valor puede ser superior, entonces hay que corregirlos.
            If (_intVisualizaMuestrasVisibles / _clsGrafico.proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.X, 0) >= _clsAdquisicion.proDispositivoActual.proInstMuestrasMaximas * Me.CntTemporalPropiedades1.proTiempoDivisionValor) _
               Or _intVisualizaMuestrasVisibles < 1 Then

                ' This is the same sample limit and discard arithmetic as in subAdqInicia. Any
                ' change must be made in both routines.
                _intVisualizaMuestrasVisibles = CInt(_clsAdquisicion.proDispositivoActual.proInstMuestrasMaximas * _clsGrafico.proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.X, 0) * Me.CntTemporalPropiedades1.proTiempoDivisionValor - 1)

            End If

            'Calculamos el intervalo de desacarte óptimo para visualizar. la mayor parte del tiempo, hay que mostrar menor número de datos que tenemos.
            'El frecuencia de descarte está calculada como: 10000*(1/(L-N/U))
            _intVisualizaDistanciaEntreDescartes = CInt(10000 * (1 / (_clsAdquisicion.proDispositivoActual.proInstMuestrasMaximas * Me.CntTemporalPropiedades1.proTiempoDivisionValor - _intVisualizaMuestrasVisibles / _clsGrafico.proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.X, 0))))
            _intVisualizaProximoDescarte = _intVisualizaDistanciaEntreDescartes

            'Calculamos el intervalo de tiempo entre muestras para evaluar si tenemos suficientes datos.
            'El frecuencia entre muestras está calculada como: 10000*(1/(L))
            _intVisualizaDistanciaEntreMuestras = CInt(10000 * (1 / (_clsAdquisicion.proDispositivoActual.proInstMuestrasMaximas * Me.CntTemporalPropiedades1.proTiempoDivisionValor)))

        End If

        'Creamos el buffer de dibujo temporal en el canal de tiempo.
        ' Factor 1.25, para que siempre se consigan datos para hacer zoom. De UltimoAntiguo a Maximo
        _clsGrafico.proBufferDimamicoRapidoTotalMuestras = CInt(_intVisualizaMuestrasVisibles * 1.25)


        'Situamos las unidades visibles al mismo limite.
        _clsGrafico.proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.X) = 0
        _clsGrafico.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.X) = Me.CntTemporalPropiedades1.proTiempoNumeroUnidadesValor


        'Inicializamos la variable que indica cuandos punto han sido visualizados
        _clsGrafico.subBufferInicializa(clsError)


        'Volvemos a dibujar todo por si hubiese alguna referencia vacia
        _clsGrafico.subPintaActualiza(clsError)


        'Las variables de representación gráfica las conectamos con los componentes de zoom.
        Me.subVisualizaInicia()


        'Procedemos a iniciar la adquisición, que dependerá del modo que estemos.
        _clsAdquisicion.proEstado = clsAdquisicion.enuEstado.Grabando
        ' The Grabando state set just above is the only difference from subAdqInicia. In the
        ' status bar it shows the record icon instead of the start icon.
        subAdqAjustaEstado(Nothing)          'Puede ser un error. A veces es inactivo?????


        'Con mas o menos detalle se da de alta cada dispositivo.
        Select Case _clsAdquisicion.proDispositivoActual.proTipo
            Case clsDispositivo.enuTipo.Serie
                subSerieInstIniciaAdq(clsError)            'Establecemos las propiedades del dispositivo para la adquisición
            Case clsDispositivo.enuTipo.USBDRV
                subUSBDRVInstIniciaAdq(clsError)           'Establecemos las propiedades del dispositivo para la adquisición
            Case clsDispositivo.enuTipo.Grabacion
                subGrabacionInstIniciaAdq(clsError)       'Establecemos las propiedades del dispositivo para la adquisición
        End Select


        ' This is the same rollback as in subAdqInicia. A failed start leaves the application
        ' idle.
        If clsError.proHayErrores Then
            _clsAdquisicion.proEstado = clsAdquisicion.enuEstado.Inactivo
            subAdqAjustaEstado(Nothing)


            'Enviamos a que muestre el error.
            Dim frmError As New frmError
            frmError.enuMuestraError(CONST_ERROR_2, clsError)
        End If

    End Sub

    '**********************************************************************************
    'Nombre:        subAdqPara
    'Descripción:   Detiene el proceso de adquisición y grabación.
    'Parámetros:    -

    '**********************************************************************************

    Private Sub subAdqPara()

        'Creamos la clase de error.
        Dim clsError As New clsError


        'Nada mas aplicar un paro, ponemos el flag que da la orden de parar.
        _clsAdquisicion.proEstado = clsAdquisicion.enuEstado.Inactivo
        ' The state changes to Inactivo before any device is released, so the controls switch to
        ' idle even if releasing fails.
        subAdqAjustaEstado(clsError)


        'Con mas o menos detalle se da de baja cada dispositivo.
        Select Case _clsAdquisicion.proDispositivoActual.proTipo
            Case clsDispositivo.enuTipo.Serie
                subSerieInstParaAdq(clsError)                 'Liberamos el dispositivo de la adquisición
            Case clsDispositivo.enuTipo.USBDRV
                subUSBDRVInstParaAdq(clsError)                'Liberamos el dispositivo de la adquisición
            Case clsDispositivo.enuTipo.Grabacion
                subGrabacionInstParaAdq(clsError)            'Liberamos el dispositivo de la adquisición
        End Select


        ' On error the state is not restored. The application stays idle and only the message is
        ' shown.
        If clsError.proHayErrores Then
            Dim frmError As New frmError
            frmError.enuMuestraError(CONST_ERROR_3, clsError)
        End If

    End Sub

    '**********************************************************************************
    'Nombre:       subAdqPropiedades
    'Descripción:  Establece las propiedades de grabación
    '
    '**********************************************************************************

    Private Sub subAdqPropiedades()

        'Pasamos el tipo de dispositivo actual y luego los dispositivos para que tome los valores temporales.
        Dim frmAdqPropiedades As New frmAdqPropiedades(_clsAdquisicion.proDispositivoActual.proTipo, _clsAdquisicion.proDispositivoGrabacion, _clsAdquisicion.proDispositivoSerie, _clsAdquisicion.proDispositivoUSBDRV)

        'Los primeros diferentes a los declarables.
        With frmAdqPropiedades
            .proNumeroUnidades = _clsGrafico.proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.X, 0)
            .proEscalaTemporal = Me.CntTemporalPropiedades1.proTiempoDivisionValor
            ' The dialog starts from the current visible sample count. That count is read back
            ' after ShowDialog without checking its result, so the dialog's value is taken however
            ' the dialog was closed.
            .proMuestrasMaximas = _intVisualizaMuestrasVisibles
        End With

        'Mostramos el dialogo de propiedades
        frmAdqPropiedades.ShowDialog()

        'Los primeros diferentes a los declarables que actuan sobre variables locales. 
        _intVisualizaMuestrasVisibles = frmAdqPropiedades.proMuestrasMaximas
        frmAdqPropiedades.Dispose()

        'Actualizamos los valores de la barra de estado.
        tsslMuestrasMaximasVisualizadas.Text = _intVisualizaMuestrasVisibles.ToString

        'Actualizamos los dispositivos visualizados y otras cosa que puedan han cambiado.
        subAdqAjustaEstado(Nothing)

    End Sub


#End Region


End Class
