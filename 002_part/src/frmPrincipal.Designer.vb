Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrincipal))
        Me.mnuViModo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViMoFondoOscuro = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViMoFondoClaro = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuVisualizacion = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViGuion01 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuViCursores = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViZoomAutomatico = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViZoomManual = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViValores = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViGuion02 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuViRestauraMaximosMinimos = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAdqPropiedades = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAdqGrabaciones = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHerramientas = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHerMotorAnalisis = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHerMotorAccess = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAdqGraba = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAdqNavAtrasX = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAdqInicia = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAdqDispositivoTest = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAdqGuion01 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuAdqPara = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAdqGuion02 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuAdqNavDelanteX = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAdqNavAtras = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAdqNavDelante = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdtbNavAtras = New System.Windows.Forms.ToolStripButton
        Me.cmdtbNavDelante = New System.Windows.Forms.ToolStripButton
        Me.cmdtbNavAtrasX = New System.Windows.Forms.ToolStripButton
        Me.cmdtbAquisicionInicia = New System.Windows.Forms.ToolStripButton
        Me.cmdtbAquisicionGraba = New System.Windows.Forms.ToolStripButton
        Me.cmdtbVisualizacionCursores = New System.Windows.Forms.ToolStripButton
        Me.cmdtbValores = New System.Windows.Forms.ToolStripButton
        Me.cmdtbGuion3 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdtbNavDelanteX = New System.Windows.Forms.ToolStripButton
        Me.cmdtbAquisicionPara = New System.Windows.Forms.ToolStripButton
        Me.mnuAydGuion01 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuAydBorrarLicencia = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAydAcercaDe = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAyuda = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdtbAquisicionPropiedades = New System.Windows.Forms.ToolStripButton
        Me.cmdtbGuion2 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdtbGuion1 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbBarraHerramientas = New System.Windows.Forms.ToolStrip
        Me.cmdtbSalida = New System.Windows.Forms.ToolStripButton
        Me.cmdtbVisualizacionZoom = New System.Windows.Forms.ToolStripButton
        Me.cmdtbGuion4 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdtbReferenciaFija = New System.Windows.Forms.ToolStripButton
        Me.cmdtbReferenciaBorra = New System.Windows.Forms.ToolStripButton
        Me.pnlMandosCanales = New System.Windows.Forms.Panel
        Me.gbGrupoZoom = New System.Windows.Forms.GroupBox
        Me.rbZoomCanalAmplitud = New System.Windows.Forms.RadioButton
        Me.rbZoomCanalFrecuencia = New System.Windows.Forms.RadioButton
        Me.rbZoomCanalFuerza = New System.Windows.Forms.RadioButton
        Me.gbGrupoCursor = New System.Windows.Forms.GroupBox
        Me.rbCursorCanalAmplitud = New System.Windows.Forms.RadioButton
        Me.rbCursorCanalFrecuencia = New System.Windows.Forms.RadioButton
        Me.rbCursorCanalFuerza = New System.Windows.Forms.RadioButton
        Me.gbGrupoGrid = New System.Windows.Forms.GroupBox
        Me.rbGridCanalAmplitud = New System.Windows.Forms.RadioButton
        Me.rbGridCanalFrecuencia = New System.Windows.Forms.RadioButton
        Me.rbGridCanalFuerza = New System.Windows.Forms.RadioButton
        Me.cntCanalFuerza = New V10_LibRatas.cntCanalSimple
        Me.CntTemporalPropiedades1 = New V10_LibRatas.cntTemporalPropiedades
        Me.cntCanalAmplitud = New V10_LibRatas.cntCanal
        Me.cntCanalFrecuencia = New V10_LibRatas.cntCanal
        Me.gbCartel01 = New System.Windows.Forms.GroupBox
        Me.lblFuerzaCartel = New System.Windows.Forms.Label
        Me.lblAmplitudCartel = New System.Windows.Forms.Label
        Me.lblFrecuenciaCartel = New System.Windows.Forms.Label
        Me.dlgAbrirFichero = New System.Windows.Forms.OpenFileDialog
        Me.dlgGrabaBuffer = New System.Windows.Forms.SaveFileDialog
        Me.mnuArcGuion02 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuArcSalir = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuArcGuardaConfiguracion = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuArcImprimir = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuArcGuion01 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuAdqDispositivoSerie = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAdqDispositivoUSBDRV = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAdqDispositivoGrabacion = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAdquisicion = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAdqDispositivoActual = New System.Windows.Forms.ToolStripMenuItem
        Me.tmrUSBDRVRapidosMuestra = New System.Windows.Forms.Timer(Me.components)
        Me.mnuPrincipal = New System.Windows.Forms.MenuStrip
        Me.mnuArchivo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuArcGuardarImagenComo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuArcPresentacionPreliminar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuArcPropiedadesImpresion = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuArcImprimirDialogo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuArcAutoIniciado = New System.Windows.Forms.ToolStripMenuItem
        Me.pnlGrafico = New System.Windows.Forms.Panel
        Me.tsBarraEstado = New System.Windows.Forms.StatusStrip
        Me.tsslDispositivoActual = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsslMuestrasMaximas = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsslAdquisicionEstado = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsslAdquisicionMuestrasReales = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsslVisualizaDiferenciaCursores = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsslMuestrasMaximasVisualizadas = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsslDesplazamientoAmplitud = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsslMensajes = New System.Windows.Forms.ToolStripStatusLabel
        Me.tmrAdquisicionAutoInicioActiva = New System.Windows.Forms.Timer(Me.components)
        Me.tmrVisualizaCambiaCarteles = New System.Windows.Forms.Timer(Me.components)
        Me.gbCartel02 = New System.Windows.Forms.GroupBox
        Me.gbCartel03 = New System.Windows.Forms.GroupBox
        Me.tlbBarraHerramientas.SuspendLayout()
        Me.pnlMandosCanales.SuspendLayout()
        Me.gbGrupoZoom.SuspendLayout()
        Me.gbGrupoCursor.SuspendLayout()
        Me.gbGrupoGrid.SuspendLayout()
        Me.gbCartel01.SuspendLayout()
        Me.mnuPrincipal.SuspendLayout()
        Me.tsBarraEstado.SuspendLayout()
        Me.gbCartel02.SuspendLayout()
        Me.gbCartel03.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuViModo
        '
        Me.mnuViModo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViMoFondoOscuro, Me.mnuViMoFondoClaro})
        Me.mnuViModo.Name = "mnuViModo"
        Me.mnuViModo.Size = New System.Drawing.Size(214, 22)
        Me.mnuViModo.Text = "&Modo"
        '
        'mnuViMoFondoOscuro
        '
        Me.mnuViMoFondoOscuro.Name = "mnuViMoFondoOscuro"
        Me.mnuViMoFondoOscuro.Size = New System.Drawing.Size(152, 22)
        Me.mnuViMoFondoOscuro.Text = "&Fondo Oscuro"
        '
        'mnuViMoFondoClaro
        '
        Me.mnuViMoFondoClaro.Name = "mnuViMoFondoClaro"
        Me.mnuViMoFondoClaro.Size = New System.Drawing.Size(152, 22)
        Me.mnuViMoFondoClaro.Text = "F&ondo Claro"
        '
        'mnuVisualizacion
        '
        Me.mnuVisualizacion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViModo, Me.mnuViGuion01, Me.mnuViCursores, Me.mnuViZoomAutomatico, Me.mnuViZoomManual, Me.mnuViValores, Me.mnuViGuion02, Me.mnuViRestauraMaximosMinimos})
        Me.mnuVisualizacion.Name = "mnuVisualizacion"
        Me.mnuVisualizacion.Size = New System.Drawing.Size(78, 20)
        Me.mnuVisualizacion.Text = "&Visualización"
        '
        'mnuViGuion01
        '
        Me.mnuViGuion01.Name = "mnuViGuion01"
        Me.mnuViGuion01.Size = New System.Drawing.Size(211, 6)
        '
        'mnuViCursores
        '
        Me.mnuViCursores.Name = "mnuViCursores"
        Me.mnuViCursores.Size = New System.Drawing.Size(214, 22)
        Me.mnuViCursores.Text = "&Cursores"
        '
        'mnuViZoomAutomatico
        '
        Me.mnuViZoomAutomatico.Name = "mnuViZoomAutomatico"
        Me.mnuViZoomAutomatico.Size = New System.Drawing.Size(214, 22)
        Me.mnuViZoomAutomatico.Text = "&Zoom Automático"
        '
        'mnuViZoomManual
        '
        Me.mnuViZoomManual.Name = "mnuViZoomManual"
        Me.mnuViZoomManual.Size = New System.Drawing.Size(214, 22)
        Me.mnuViZoomManual.Text = "&Zoom Manual"
        '
        'mnuViValores
        '
        Me.mnuViValores.Name = "mnuViValores"
        Me.mnuViValores.Size = New System.Drawing.Size(214, 22)
        Me.mnuViValores.Text = "V&alores"
        '
        'mnuViGuion02
        '
        Me.mnuViGuion02.Name = "mnuViGuion02"
        Me.mnuViGuion02.Size = New System.Drawing.Size(211, 6)
        '
        'mnuViRestauraMaximosMinimos
        '
        Me.mnuViRestauraMaximosMinimos.Name = "mnuViRestauraMaximosMinimos"
        Me.mnuViRestauraMaximosMinimos.Size = New System.Drawing.Size(214, 22)
        Me.mnuViRestauraMaximosMinimos.Text = "&Restaura Máximos/Mínimos"
        '
        'mnuAdqPropiedades
        '
        Me.mnuAdqPropiedades.Name = "mnuAdqPropiedades"
        Me.mnuAdqPropiedades.Size = New System.Drawing.Size(160, 22)
        Me.mnuAdqPropiedades.Text = "&Propiedades"
        '
        'mnuAdqGrabaciones
        '
        Me.mnuAdqGrabaciones.Name = "mnuAdqGrabaciones"
        Me.mnuAdqGrabaciones.Size = New System.Drawing.Size(160, 22)
        Me.mnuAdqGrabaciones.Text = "G&rabaciones"
        '
        'mnuHerramientas
        '
        Me.mnuHerramientas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHerMotorAnalisis, Me.mnuHerMotorAccess})
        Me.mnuHerramientas.Name = "mnuHerramientas"
        Me.mnuHerramientas.Size = New System.Drawing.Size(83, 20)
        Me.mnuHerramientas.Text = "&Herramientas"
        '
        'mnuHerMotorAnalisis
        '
        Me.mnuHerMotorAnalisis.Name = "mnuHerMotorAnalisis"
        Me.mnuHerMotorAnalisis.Size = New System.Drawing.Size(204, 22)
        Me.mnuHerMotorAnalisis.Text = "&Análisis Fichero Datos"
        '
        'mnuHerMotorAccess
        '
        Me.mnuHerMotorAccess.Name = "mnuHerMotorAccess"
        Me.mnuHerMotorAccess.Size = New System.Drawing.Size(204, 22)
        Me.mnuHerMotorAccess.Text = "&Grabación <> BD Access"
        '
        'mnuAdqGraba
        '
        Me.mnuAdqGraba.Name = "mnuAdqGraba"
        Me.mnuAdqGraba.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.mnuAdqGraba.Size = New System.Drawing.Size(160, 22)
        Me.mnuAdqGraba.Text = "&Graba"
        '
        'mnuAdqNavAtrasX
        '
        Me.mnuAdqNavAtrasX.Name = "mnuAdqNavAtrasX"
        Me.mnuAdqNavAtrasX.Size = New System.Drawing.Size(160, 22)
        Me.mnuAdqNavAtrasX.Text = "&Atrás X"
        '
        'mnuAdqInicia
        '
        Me.mnuAdqInicia.Name = "mnuAdqInicia"
        Me.mnuAdqInicia.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.mnuAdqInicia.Size = New System.Drawing.Size(160, 22)
        Me.mnuAdqInicia.Text = "&Inicia"
        '
        'mnuAdqDispositivoTest
        '
        Me.mnuAdqDispositivoTest.Name = "mnuAdqDispositivoTest"
        Me.mnuAdqDispositivoTest.Size = New System.Drawing.Size(160, 22)
        Me.mnuAdqDispositivoTest.Text = "&Test Dispositivo"
        '
        'mnuAdqGuion01
        '
        Me.mnuAdqGuion01.Name = "mnuAdqGuion01"
        Me.mnuAdqGuion01.Size = New System.Drawing.Size(157, 6)
        '
        'mnuAdqPara
        '
        Me.mnuAdqPara.Name = "mnuAdqPara"
        Me.mnuAdqPara.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuAdqPara.Size = New System.Drawing.Size(160, 22)
        Me.mnuAdqPara.Text = "&Para"
        '
        'mnuAdqGuion02
        '
        Me.mnuAdqGuion02.Name = "mnuAdqGuion02"
        Me.mnuAdqGuion02.Size = New System.Drawing.Size(157, 6)
        '
        'mnuAdqNavDelanteX
        '
        Me.mnuAdqNavDelanteX.Name = "mnuAdqNavDelanteX"
        Me.mnuAdqNavDelanteX.Size = New System.Drawing.Size(160, 22)
        Me.mnuAdqNavDelanteX.Text = "Delante X"
        '
        'mnuAdqNavAtras
        '
        Me.mnuAdqNavAtras.Name = "mnuAdqNavAtras"
        Me.mnuAdqNavAtras.Size = New System.Drawing.Size(160, 22)
        Me.mnuAdqNavAtras.Text = "A&trás"
        '
        'mnuAdqNavDelante
        '
        Me.mnuAdqNavDelante.Name = "mnuAdqNavDelante"
        Me.mnuAdqNavDelante.Size = New System.Drawing.Size(160, 22)
        Me.mnuAdqNavDelante.Text = "Delante"
        '
        'cmdtbNavAtras
        '
        Me.cmdtbNavAtras.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbNavAtras.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbNavAtras.Name = "cmdtbNavAtras"
        Me.cmdtbNavAtras.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbNavAtras.Text = "7"
        '
        'cmdtbNavDelante
        '
        Me.cmdtbNavDelante.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbNavDelante.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbNavDelante.Name = "cmdtbNavDelante"
        Me.cmdtbNavDelante.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbNavDelante.Text = "8"
        '
        'cmdtbNavAtrasX
        '
        Me.cmdtbNavAtrasX.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbNavAtrasX.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbNavAtrasX.Name = "cmdtbNavAtrasX"
        Me.cmdtbNavAtrasX.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbNavAtrasX.Text = "6"
        '
        'cmdtbAquisicionInicia
        '
        Me.cmdtbAquisicionInicia.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbAquisicionInicia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbAquisicionInicia.Name = "cmdtbAquisicionInicia"
        Me.cmdtbAquisicionInicia.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbAquisicionInicia.Text = "4"
        Me.cmdtbAquisicionInicia.ToolTipText = "Inicia Adquisición"
        '
        'cmdtbAquisicionGraba
        '
        Me.cmdtbAquisicionGraba.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbAquisicionGraba.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbAquisicionGraba.Name = "cmdtbAquisicionGraba"
        Me.cmdtbAquisicionGraba.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbAquisicionGraba.Text = "5"
        Me.cmdtbAquisicionGraba.ToolTipText = "Graba Adquisición"
        '
        'cmdtbVisualizacionCursores
        '
        Me.cmdtbVisualizacionCursores.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbVisualizacionCursores.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbVisualizacionCursores.Name = "cmdtbVisualizacionCursores"
        Me.cmdtbVisualizacionCursores.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbVisualizacionCursores.Text = "12"
        Me.cmdtbVisualizacionCursores.ToolTipText = "Oculta/Visualiza el cursor"
        '
        'cmdtbValores
        '
        Me.cmdtbValores.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbValores.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbValores.Name = "cmdtbValores"
        Me.cmdtbValores.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbValores.Text = "13"
        Me.cmdtbValores.ToolTipText = "Muestra los Valores del Gráfico"
        '
        'cmdtbGuion3
        '
        Me.cmdtbGuion3.Name = "cmdtbGuion3"
        Me.cmdtbGuion3.Size = New System.Drawing.Size(6, 25)
        '
        'cmdtbNavDelanteX
        '
        Me.cmdtbNavDelanteX.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbNavDelanteX.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbNavDelanteX.Name = "cmdtbNavDelanteX"
        Me.cmdtbNavDelanteX.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbNavDelanteX.Text = "9"
        '
        'cmdtbAquisicionPara
        '
        Me.cmdtbAquisicionPara.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbAquisicionPara.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbAquisicionPara.Name = "cmdtbAquisicionPara"
        Me.cmdtbAquisicionPara.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbAquisicionPara.Text = "10"
        Me.cmdtbAquisicionPara.ToolTipText = "Para Adquisición"
        '
        'mnuAydGuion01
        '
        Me.mnuAydGuion01.Name = "mnuAydGuion01"
        Me.mnuAydGuion01.Size = New System.Drawing.Size(152, 6)
        '
        'mnuAydBorrarLicencia
        '
        Me.mnuAydBorrarLicencia.Name = "mnuAydBorrarLicencia"
        Me.mnuAydBorrarLicencia.Size = New System.Drawing.Size(155, 22)
        Me.mnuAydBorrarLicencia.Text = "&Borrar Licencia"
        '
        'mnuAydAcercaDe
        '
        Me.mnuAydAcercaDe.Name = "mnuAydAcercaDe"
        Me.mnuAydAcercaDe.Size = New System.Drawing.Size(155, 22)
        Me.mnuAydAcercaDe.Text = "Acerca &de ..."
        '
        'mnuAyuda
        '
        Me.mnuAyuda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAydAcercaDe, Me.mnuAydGuion01, Me.mnuAydBorrarLicencia})
        Me.mnuAyuda.Name = "mnuAyuda"
        Me.mnuAyuda.Size = New System.Drawing.Size(50, 20)
        Me.mnuAyuda.Text = "Ay&uda"
        '
        'cmdtbAquisicionPropiedades
        '
        Me.cmdtbAquisicionPropiedades.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbAquisicionPropiedades.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbAquisicionPropiedades.Name = "cmdtbAquisicionPropiedades"
        Me.cmdtbAquisicionPropiedades.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbAquisicionPropiedades.Text = "2"
        Me.cmdtbAquisicionPropiedades.ToolTipText = "Propiedades de la Aquisición"
        '
        'cmdtbGuion2
        '
        Me.cmdtbGuion2.Name = "cmdtbGuion2"
        Me.cmdtbGuion2.Size = New System.Drawing.Size(6, 25)
        '
        'cmdtbGuion1
        '
        Me.cmdtbGuion1.Name = "cmdtbGuion1"
        Me.cmdtbGuion1.Size = New System.Drawing.Size(6, 25)
        '
        'tlbBarraHerramientas
        '
        Me.tlbBarraHerramientas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdtbSalida, Me.cmdtbGuion1, Me.cmdtbAquisicionPropiedades, Me.cmdtbGuion2, Me.cmdtbAquisicionInicia, Me.cmdtbAquisicionGraba, Me.cmdtbNavAtrasX, Me.cmdtbNavAtras, Me.cmdtbNavDelante, Me.cmdtbNavDelanteX, Me.cmdtbAquisicionPara, Me.cmdtbGuion3, Me.cmdtbVisualizacionCursores, Me.cmdtbVisualizacionZoom, Me.cmdtbValores, Me.cmdtbGuion4, Me.cmdtbReferenciaFija, Me.cmdtbReferenciaBorra})
        Me.tlbBarraHerramientas.Location = New System.Drawing.Point(0, 24)
        Me.tlbBarraHerramientas.Name = "tlbBarraHerramientas"
        Me.tlbBarraHerramientas.Size = New System.Drawing.Size(874, 25)
        Me.tlbBarraHerramientas.TabIndex = 1
        Me.tlbBarraHerramientas.Text = "tlbBarraHerramientas"
        '
        'cmdtbSalida
        '
        Me.cmdtbSalida.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbSalida.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbSalida.Name = "cmdtbSalida"
        Me.cmdtbSalida.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbSalida.Text = "0"
        Me.cmdtbSalida.ToolTipText = "Salir de la Aplicación"
        '
        'cmdtbVisualizacionZoom
        '
        Me.cmdtbVisualizacionZoom.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbVisualizacionZoom.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbVisualizacionZoom.Name = "cmdtbVisualizacionZoom"
        Me.cmdtbVisualizacionZoom.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbVisualizacionZoom.Text = "ToolStripButton1"
        Me.cmdtbVisualizacionZoom.ToolTipText = "Oculta/Visualiza el Zoom"
        '
        'cmdtbGuion4
        '
        Me.cmdtbGuion4.Name = "cmdtbGuion4"
        Me.cmdtbGuion4.Size = New System.Drawing.Size(6, 25)
        '
        'cmdtbReferenciaFija
        '
        Me.cmdtbReferenciaFija.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbReferenciaFija.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbReferenciaFija.Name = "cmdtbReferenciaFija"
        Me.cmdtbReferenciaFija.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbReferenciaFija.Text = "Fija el valor del cero de la Fuerza"
        '
        'cmdtbReferenciaBorra
        '
        Me.cmdtbReferenciaBorra.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbReferenciaBorra.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbReferenciaBorra.Name = "cmdtbReferenciaBorra"
        Me.cmdtbReferenciaBorra.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbReferenciaBorra.Text = "Borra el valor del cero de la Fuerza"
        '
        'pnlMandosCanales
        '
        Me.pnlMandosCanales.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMandosCanales.BackColor = System.Drawing.SystemColors.Info
        Me.pnlMandosCanales.Controls.Add(Me.gbGrupoZoom)
        Me.pnlMandosCanales.Controls.Add(Me.gbGrupoCursor)
        Me.pnlMandosCanales.Controls.Add(Me.gbGrupoGrid)
        Me.pnlMandosCanales.Controls.Add(Me.cntCanalFuerza)
        Me.pnlMandosCanales.Controls.Add(Me.CntTemporalPropiedades1)
        Me.pnlMandosCanales.Controls.Add(Me.cntCanalAmplitud)
        Me.pnlMandosCanales.Controls.Add(Me.cntCanalFrecuencia)
        Me.pnlMandosCanales.Controls.Add(Me.gbCartel01)
        Me.pnlMandosCanales.Controls.Add(Me.gbCartel02)
        Me.pnlMandosCanales.Controls.Add(Me.gbCartel03)
        Me.pnlMandosCanales.Location = New System.Drawing.Point(720, 49)
        Me.pnlMandosCanales.Name = "pnlMandosCanales"
        Me.pnlMandosCanales.Size = New System.Drawing.Size(152, 788)
        Me.pnlMandosCanales.TabIndex = 3
        '
        'gbGrupoZoom
        '
        Me.gbGrupoZoom.BackColor = System.Drawing.Color.Black
        Me.gbGrupoZoom.Controls.Add(Me.rbZoomCanalAmplitud)
        Me.gbGrupoZoom.Controls.Add(Me.rbZoomCanalFrecuencia)
        Me.gbGrupoZoom.Controls.Add(Me.rbZoomCanalFuerza)
        Me.gbGrupoZoom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gbGrupoZoom.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbGrupoZoom.ForeColor = System.Drawing.Color.YellowGreen
        Me.gbGrupoZoom.Location = New System.Drawing.Point(3, 601)
        Me.gbGrupoZoom.Name = "gbGrupoZoom"
        Me.gbGrupoZoom.Size = New System.Drawing.Size(146, 72)
        Me.gbGrupoZoom.TabIndex = 6
        Me.gbGrupoZoom.TabStop = False
        Me.gbGrupoZoom.Text = "Zoom Canal"
        '
        'rbZoomCanalAmplitud
        '
        Me.rbZoomCanalAmplitud.BackColor = System.Drawing.Color.Black
        Me.rbZoomCanalAmplitud.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbZoomCanalAmplitud.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbZoomCanalAmplitud.ForeColor = System.Drawing.Color.Green
        Me.rbZoomCanalAmplitud.Location = New System.Drawing.Point(4, 52)
        Me.rbZoomCanalAmplitud.Name = "rbZoomCanalAmplitud"
        Me.rbZoomCanalAmplitud.Size = New System.Drawing.Size(140, 17)
        Me.rbZoomCanalAmplitud.TabIndex = 2
        Me.rbZoomCanalAmplitud.Text = "Amplitud"
        Me.rbZoomCanalAmplitud.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbZoomCanalAmplitud.UseVisualStyleBackColor = False
        '
        'rbZoomCanalFrecuencia
        '
        Me.rbZoomCanalFrecuencia.BackColor = System.Drawing.Color.Black
        Me.rbZoomCanalFrecuencia.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbZoomCanalFrecuencia.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbZoomCanalFrecuencia.ForeColor = System.Drawing.Color.Blue
        Me.rbZoomCanalFrecuencia.Location = New System.Drawing.Point(4, 36)
        Me.rbZoomCanalFrecuencia.Name = "rbZoomCanalFrecuencia"
        Me.rbZoomCanalFrecuencia.Size = New System.Drawing.Size(140, 17)
        Me.rbZoomCanalFrecuencia.TabIndex = 1
        Me.rbZoomCanalFrecuencia.Text = "Frecuencia"
        Me.rbZoomCanalFrecuencia.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbZoomCanalFrecuencia.UseVisualStyleBackColor = False
        '
        'rbZoomCanalFuerza
        '
        Me.rbZoomCanalFuerza.BackColor = System.Drawing.Color.Black
        Me.rbZoomCanalFuerza.Checked = True
        Me.rbZoomCanalFuerza.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbZoomCanalFuerza.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbZoomCanalFuerza.ForeColor = System.Drawing.Color.Red
        Me.rbZoomCanalFuerza.Location = New System.Drawing.Point(4, 18)
        Me.rbZoomCanalFuerza.Name = "rbZoomCanalFuerza"
        Me.rbZoomCanalFuerza.Size = New System.Drawing.Size(140, 20)
        Me.rbZoomCanalFuerza.TabIndex = 0
        Me.rbZoomCanalFuerza.TabStop = True
        Me.rbZoomCanalFuerza.Text = "Fuerza"
        Me.rbZoomCanalFuerza.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbZoomCanalFuerza.UseVisualStyleBackColor = False
        '
        'gbGrupoCursor
        '
        Me.gbGrupoCursor.BackColor = System.Drawing.Color.Black
        Me.gbGrupoCursor.Controls.Add(Me.rbCursorCanalAmplitud)
        Me.gbGrupoCursor.Controls.Add(Me.rbCursorCanalFrecuencia)
        Me.gbGrupoCursor.Controls.Add(Me.rbCursorCanalFuerza)
        Me.gbGrupoCursor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gbGrupoCursor.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbGrupoCursor.ForeColor = System.Drawing.Color.YellowGreen
        Me.gbGrupoCursor.Location = New System.Drawing.Point(3, 529)
        Me.gbGrupoCursor.Name = "gbGrupoCursor"
        Me.gbGrupoCursor.Size = New System.Drawing.Size(146, 72)
        Me.gbGrupoCursor.TabIndex = 5
        Me.gbGrupoCursor.TabStop = False
        Me.gbGrupoCursor.Text = "Cursor Canal"
        '
        'rbCursorCanalAmplitud
        '
        Me.rbCursorCanalAmplitud.BackColor = System.Drawing.Color.Black
        Me.rbCursorCanalAmplitud.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbCursorCanalAmplitud.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbCursorCanalAmplitud.ForeColor = System.Drawing.Color.Green
        Me.rbCursorCanalAmplitud.Location = New System.Drawing.Point(4, 52)
        Me.rbCursorCanalAmplitud.Name = "rbCursorCanalAmplitud"
        Me.rbCursorCanalAmplitud.Size = New System.Drawing.Size(140, 17)
        Me.rbCursorCanalAmplitud.TabIndex = 2
        Me.rbCursorCanalAmplitud.Text = "Amplitud"
        Me.rbCursorCanalAmplitud.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbCursorCanalAmplitud.UseVisualStyleBackColor = False
        '
        'rbCursorCanalFrecuencia
        '
        Me.rbCursorCanalFrecuencia.BackColor = System.Drawing.Color.Black
        Me.rbCursorCanalFrecuencia.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbCursorCanalFrecuencia.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbCursorCanalFrecuencia.ForeColor = System.Drawing.Color.Blue
        Me.rbCursorCanalFrecuencia.Location = New System.Drawing.Point(4, 36)
        Me.rbCursorCanalFrecuencia.Name = "rbCursorCanalFrecuencia"
        Me.rbCursorCanalFrecuencia.Size = New System.Drawing.Size(140, 17)
        Me.rbCursorCanalFrecuencia.TabIndex = 1
        Me.rbCursorCanalFrecuencia.Text = "Frecuencia"
        Me.rbCursorCanalFrecuencia.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbCursorCanalFrecuencia.UseVisualStyleBackColor = False
        '
        'rbCursorCanalFuerza
        '
        Me.rbCursorCanalFuerza.BackColor = System.Drawing.Color.Black
        Me.rbCursorCanalFuerza.Checked = True
        Me.rbCursorCanalFuerza.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbCursorCanalFuerza.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbCursorCanalFuerza.ForeColor = System.Drawing.Color.Red
        Me.rbCursorCanalFuerza.Location = New System.Drawing.Point(4, 18)
        Me.rbCursorCanalFuerza.Name = "rbCursorCanalFuerza"
        Me.rbCursorCanalFuerza.Size = New System.Drawing.Size(140, 20)
        Me.rbCursorCanalFuerza.TabIndex = 0
        Me.rbCursorCanalFuerza.TabStop = True
        Me.rbCursorCanalFuerza.Text = "Fuerza"
        Me.rbCursorCanalFuerza.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbCursorCanalFuerza.UseVisualStyleBackColor = False
        '
        'gbGrupoGrid
        '
        Me.gbGrupoGrid.BackColor = System.Drawing.Color.Black
        Me.gbGrupoGrid.Controls.Add(Me.rbGridCanalAmplitud)
        Me.gbGrupoGrid.Controls.Add(Me.rbGridCanalFrecuencia)
        Me.gbGrupoGrid.Controls.Add(Me.rbGridCanalFuerza)
        Me.gbGrupoGrid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gbGrupoGrid.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbGrupoGrid.ForeColor = System.Drawing.Color.YellowGreen
        Me.gbGrupoGrid.Location = New System.Drawing.Point(3, 457)
        Me.gbGrupoGrid.Name = "gbGrupoGrid"
        Me.gbGrupoGrid.Size = New System.Drawing.Size(146, 72)
        Me.gbGrupoGrid.TabIndex = 4
        Me.gbGrupoGrid.TabStop = False
        Me.gbGrupoGrid.Text = "Grid Canal"
        '
        'rbGridCanalAmplitud
        '
        Me.rbGridCanalAmplitud.BackColor = System.Drawing.Color.Black
        Me.rbGridCanalAmplitud.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbGridCanalAmplitud.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbGridCanalAmplitud.ForeColor = System.Drawing.Color.Green
        Me.rbGridCanalAmplitud.Location = New System.Drawing.Point(4, 52)
        Me.rbGridCanalAmplitud.Name = "rbGridCanalAmplitud"
        Me.rbGridCanalAmplitud.Size = New System.Drawing.Size(140, 17)
        Me.rbGridCanalAmplitud.TabIndex = 2
        Me.rbGridCanalAmplitud.Text = "Amplitud"
        Me.rbGridCanalAmplitud.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbGridCanalAmplitud.UseVisualStyleBackColor = False
        '
        'rbGridCanalFrecuencia
        '
        Me.rbGridCanalFrecuencia.BackColor = System.Drawing.Color.Black
        Me.rbGridCanalFrecuencia.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbGridCanalFrecuencia.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbGridCanalFrecuencia.ForeColor = System.Drawing.Color.Blue
        Me.rbGridCanalFrecuencia.Location = New System.Drawing.Point(4, 36)
        Me.rbGridCanalFrecuencia.Name = "rbGridCanalFrecuencia"
        Me.rbGridCanalFrecuencia.Size = New System.Drawing.Size(140, 17)
        Me.rbGridCanalFrecuencia.TabIndex = 1
        Me.rbGridCanalFrecuencia.Text = "Frecuencia"
        Me.rbGridCanalFrecuencia.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbGridCanalFrecuencia.UseVisualStyleBackColor = False
        '
        'rbGridCanalFuerza
        '
        Me.rbGridCanalFuerza.BackColor = System.Drawing.Color.Black
        Me.rbGridCanalFuerza.Checked = True
        Me.rbGridCanalFuerza.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbGridCanalFuerza.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbGridCanalFuerza.ForeColor = System.Drawing.Color.Red
        Me.rbGridCanalFuerza.Location = New System.Drawing.Point(4, 18)
        Me.rbGridCanalFuerza.Name = "rbGridCanalFuerza"
        Me.rbGridCanalFuerza.Size = New System.Drawing.Size(140, 20)
        Me.rbGridCanalFuerza.TabIndex = 0
        Me.rbGridCanalFuerza.TabStop = True
        Me.rbGridCanalFuerza.Text = "Fuerza"
        Me.rbGridCanalFuerza.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbGridCanalFuerza.UseVisualStyleBackColor = False
        '
        'cntCanalFuerza
        '
        Me.cntCanalFuerza.Location = New System.Drawing.Point(2, 61)
        Me.cntCanalFuerza.Name = "cntCanalFuerza"
        Me.cntCanalFuerza.proActivaPropiedades = True
        Me.cntCanalFuerza.proCanalTexto = "Fuerza (V)"
        Me.cntCanalFuerza.proColor = System.Drawing.Color.Red
        Me.cntCanalFuerza.proFondoColor = System.Drawing.Color.Black
        Me.cntCanalFuerza.proGrosorLinea = CType(1, Short)
        Me.cntCanalFuerza.proId = CType(0, Short)
        Me.cntCanalFuerza.proInterrupciones = True
        Me.cntCanalFuerza.proVisible = True
        Me.cntCanalFuerza.Size = New System.Drawing.Size(150, 32)
        Me.cntCanalFuerza.TabIndex = 1
        '
        'CntTemporalPropiedades1
        '
        Me.CntTemporalPropiedades1.Location = New System.Drawing.Point(2, 3)
        Me.CntTemporalPropiedades1.Name = "CntTemporalPropiedades1"
        Me.CntTemporalPropiedades1.proActivo = True
        Me.CntTemporalPropiedades1.proBordeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CntTemporalPropiedades1.proId = CType(0, Short)
        Me.CntTemporalPropiedades1.proInterrupciones = False
        Me.CntTemporalPropiedades1.proTextoColor = System.Drawing.Color.Yellow
        Me.CntTemporalPropiedades1.proTextoFondoColor = System.Drawing.Color.Black
        Me.CntTemporalPropiedades1.proTiempoDivisionEscala = CType(6, V10_LibRatas.cntTemporalPropiedades.enuEscala)
        Me.CntTemporalPropiedades1.proTiempoNumeroUnidades = CType(2, V10_LibRatas.cntTemporalPropiedades.enuUnidades)
        Me.CntTemporalPropiedades1.Size = New System.Drawing.Size(150, 59)
        Me.CntTemporalPropiedades1.TabIndex = 0
        '
        'cntCanalAmplitud
        '
        Me.cntCanalAmplitud.BackColor = System.Drawing.SystemColors.Control
        Me.cntCanalAmplitud.Location = New System.Drawing.Point(2, 153)
        Me.cntCanalAmplitud.Maximum = 255
        Me.cntCanalAmplitud.Minimum = 0
        Me.cntCanalAmplitud.Name = "cntCanalAmplitud"
        Me.cntCanalAmplitud.Paso = 1
        Me.cntCanalAmplitud.proActivaPropiedades = True
        Me.cntCanalAmplitud.proBarraColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cntCanalAmplitud.proBarraTexto = "0"
        Me.cntCanalAmplitud.proCanalTexto = "Amplitud (V)"
        Me.cntCanalAmplitud.proColor = System.Drawing.Color.Green
        Me.cntCanalAmplitud.proFondoColor = System.Drawing.Color.Black
        Me.cntCanalAmplitud.proGeneradorActivo = False
        Me.cntCanalAmplitud.proGeneradorClase = Nothing
        Me.cntCanalAmplitud.proGrosorLinea = CType(2, Short)
        Me.cntCanalAmplitud.proId = CType(2, Short)
        Me.cntCanalAmplitud.proInterrupciones = False
        Me.cntCanalAmplitud.proPulsacionesRetardo = 100
        Me.cntCanalAmplitud.proVisible = True
        Me.cntCanalAmplitud.Size = New System.Drawing.Size(150, 59)
        Me.cntCanalAmplitud.TabIndex = 3
        Me.cntCanalAmplitud.value = 0
        '
        'cntCanalFrecuencia
        '
        Me.cntCanalFrecuencia.BackColor = System.Drawing.SystemColors.Control
        Me.cntCanalFrecuencia.Location = New System.Drawing.Point(2, 93)
        Me.cntCanalFrecuencia.Maximum = 200
        Me.cntCanalFrecuencia.Minimum = 0
        Me.cntCanalFrecuencia.Name = "cntCanalFrecuencia"
        Me.cntCanalFrecuencia.Paso = 1
        Me.cntCanalFrecuencia.proActivaPropiedades = True
        Me.cntCanalFrecuencia.proBarraColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cntCanalFrecuencia.proBarraTexto = "0"
        Me.cntCanalFrecuencia.proCanalTexto = "Frecuencia (Hz)"
        Me.cntCanalFrecuencia.proColor = System.Drawing.Color.Blue
        Me.cntCanalFrecuencia.proFondoColor = System.Drawing.Color.Black
        Me.cntCanalFrecuencia.proGeneradorActivo = False
        Me.cntCanalFrecuencia.proGeneradorClase = Nothing
        Me.cntCanalFrecuencia.proGrosorLinea = CType(2, Short)
        Me.cntCanalFrecuencia.proId = CType(1, Short)
        Me.cntCanalFrecuencia.proInterrupciones = False
        Me.cntCanalFrecuencia.proPulsacionesRetardo = 100
        Me.cntCanalFrecuencia.proVisible = True
        Me.cntCanalFrecuencia.Size = New System.Drawing.Size(150, 59)
        Me.cntCanalFrecuencia.TabIndex = 2
        Me.cntCanalFrecuencia.value = 0
        '
        'gbCartel01
        '
        Me.gbCartel01.BackColor = System.Drawing.Color.Black
        Me.gbCartel01.Controls.Add(Me.lblFuerzaCartel)
        Me.gbCartel01.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCartel01.ForeColor = System.Drawing.Color.YellowGreen
        Me.gbCartel01.Location = New System.Drawing.Point(3, 205)
        Me.gbCartel01.Name = "gbCartel01"
        Me.gbCartel01.Size = New System.Drawing.Size(146, 88)
        Me.gbCartel01.TabIndex = 8
        Me.gbCartel01.TabStop = False
        '
        'lblFuerzaCartel
        '
        Me.lblFuerzaCartel.BackColor = System.Drawing.Color.Black
        Me.lblFuerzaCartel.Font = New System.Drawing.Font("Tahoma", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFuerzaCartel.ForeColor = System.Drawing.Color.Red
        Me.lblFuerzaCartel.Location = New System.Drawing.Point(3, 20)
        Me.lblFuerzaCartel.Name = "lblFuerzaCartel"
        Me.lblFuerzaCartel.Size = New System.Drawing.Size(141, 57)
        Me.lblFuerzaCartel.TabIndex = 9
        Me.lblFuerzaCartel.Text = "0 V"
        Me.lblFuerzaCartel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAmplitudCartel
        '
        Me.lblAmplitudCartel.BackColor = System.Drawing.Color.Black
        Me.lblAmplitudCartel.Font = New System.Drawing.Font("Tahoma", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmplitudCartel.ForeColor = System.Drawing.Color.Green
        Me.lblAmplitudCartel.Location = New System.Drawing.Point(3, 20)
        Me.lblAmplitudCartel.Name = "lblAmplitudCartel"
        Me.lblAmplitudCartel.Size = New System.Drawing.Size(141, 57)
        Me.lblAmplitudCartel.TabIndex = 8
        Me.lblAmplitudCartel.Text = "0 V"
        Me.lblAmplitudCartel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFrecuenciaCartel
        '
        Me.lblFrecuenciaCartel.BackColor = System.Drawing.Color.Black
        Me.lblFrecuenciaCartel.Font = New System.Drawing.Font("Tahoma", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrecuenciaCartel.ForeColor = System.Drawing.Color.Blue
        Me.lblFrecuenciaCartel.Location = New System.Drawing.Point(3, 20)
        Me.lblFrecuenciaCartel.Name = "lblFrecuenciaCartel"
        Me.lblFrecuenciaCartel.Size = New System.Drawing.Size(141, 57)
        Me.lblFrecuenciaCartel.TabIndex = 7
        Me.lblFrecuenciaCartel.Text = "0 Hz"
        Me.lblFrecuenciaCartel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dlgAbrirFichero
        '
        Me.dlgAbrirFichero.CheckFileExists = False
        Me.dlgAbrirFichero.RestoreDirectory = True
        '
        'dlgGrabaBuffer
        '
        Me.dlgGrabaBuffer.FileName = "doc1"
        '
        'mnuArcGuion02
        '
        Me.mnuArcGuion02.Name = "mnuArcGuion02"
        Me.mnuArcGuion02.Size = New System.Drawing.Size(200, 6)
        '
        'mnuArcSalir
        '
        Me.mnuArcSalir.Name = "mnuArcSalir"
        Me.mnuArcSalir.Size = New System.Drawing.Size(203, 22)
        Me.mnuArcSalir.Text = "&Salir"
        '
        'mnuArcGuardaConfiguracion
        '
        Me.mnuArcGuardaConfiguracion.Name = "mnuArcGuardaConfiguracion"
        Me.mnuArcGuardaConfiguracion.Size = New System.Drawing.Size(203, 22)
        Me.mnuArcGuardaConfiguracion.Text = "&Guarda Configuración"
        '
        'mnuArcImprimir
        '
        Me.mnuArcImprimir.Name = "mnuArcImprimir"
        Me.mnuArcImprimir.Size = New System.Drawing.Size(203, 22)
        Me.mnuArcImprimir.Text = "&Imprimir"
        '
        'mnuArcGuion01
        '
        Me.mnuArcGuion01.Name = "mnuArcGuion01"
        Me.mnuArcGuion01.Size = New System.Drawing.Size(200, 6)
        '
        'mnuAdqDispositivoSerie
        '
        Me.mnuAdqDispositivoSerie.Name = "mnuAdqDispositivoSerie"
        Me.mnuAdqDispositivoSerie.Size = New System.Drawing.Size(133, 22)
        Me.mnuAdqDispositivoSerie.Text = "&Serie"
        '
        'mnuAdqDispositivoUSBDRV
        '
        Me.mnuAdqDispositivoUSBDRV.Name = "mnuAdqDispositivoUSBDRV"
        Me.mnuAdqDispositivoUSBDRV.Size = New System.Drawing.Size(133, 22)
        Me.mnuAdqDispositivoUSBDRV.Text = "US&B-DRV"
        '
        'mnuAdqDispositivoGrabacion
        '
        Me.mnuAdqDispositivoGrabacion.Name = "mnuAdqDispositivoGrabacion"
        Me.mnuAdqDispositivoGrabacion.Size = New System.Drawing.Size(133, 22)
        Me.mnuAdqDispositivoGrabacion.Text = "&Grabación"
        '
        'mnuAdquisicion
        '
        Me.mnuAdquisicion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAdqDispositivoActual, Me.mnuAdqDispositivoTest, Me.mnuAdqGuion01, Me.mnuAdqInicia, Me.mnuAdqGraba, Me.mnuAdqNavAtrasX, Me.mnuAdqNavAtras, Me.mnuAdqNavDelante, Me.mnuAdqNavDelanteX, Me.mnuAdqPara, Me.mnuAdqGuion02, Me.mnuAdqPropiedades, Me.mnuAdqGrabaciones})
        Me.mnuAdquisicion.Name = "mnuAdquisicion"
        Me.mnuAdquisicion.Size = New System.Drawing.Size(66, 20)
        Me.mnuAdquisicion.Text = "A&quisición"
        '
        'mnuAdqDispositivoActual
        '
        Me.mnuAdqDispositivoActual.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAdqDispositivoGrabacion, Me.mnuAdqDispositivoSerie, Me.mnuAdqDispositivoUSBDRV})
        Me.mnuAdqDispositivoActual.Name = "mnuAdqDispositivoActual"
        Me.mnuAdqDispositivoActual.Size = New System.Drawing.Size(160, 22)
        Me.mnuAdqDispositivoActual.Text = "&Dispositivo"
        '
        'mnuPrincipal
        '
        Me.mnuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArchivo, Me.mnuAdquisicion, Me.mnuVisualizacion, Me.mnuHerramientas, Me.mnuAyuda})
        Me.mnuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.mnuPrincipal.Name = "mnuPrincipal"
        Me.mnuPrincipal.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.mnuPrincipal.Size = New System.Drawing.Size(874, 24)
        Me.mnuPrincipal.TabIndex = 0
        Me.mnuPrincipal.Text = "MenuStrip1"
        '
        'mnuArchivo
        '
        Me.mnuArchivo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArcGuardarImagenComo, Me.mnuArcPresentacionPreliminar, Me.mnuArcPropiedadesImpresion, Me.mnuArcImprimirDialogo, Me.mnuArcImprimir, Me.mnuArcGuion01, Me.mnuArcGuardaConfiguracion, Me.mnuArcAutoIniciado, Me.mnuArcGuion02, Me.mnuArcSalir})
        Me.mnuArchivo.Name = "mnuArchivo"
        Me.mnuArchivo.Size = New System.Drawing.Size(55, 20)
        Me.mnuArchivo.Text = "&Archivo"
        '
        'mnuArcGuardarImagenComo
        '
        Me.mnuArcGuardarImagenComo.Name = "mnuArcGuardarImagenComo"
        Me.mnuArcGuardarImagenComo.Size = New System.Drawing.Size(203, 22)
        Me.mnuArcGuardarImagenComo.Text = "Gua&rdar Imagen como..."
        '
        'mnuArcPresentacionPreliminar
        '
        Me.mnuArcPresentacionPreliminar.Name = "mnuArcPresentacionPreliminar"
        Me.mnuArcPresentacionPreliminar.Size = New System.Drawing.Size(203, 22)
        Me.mnuArcPresentacionPreliminar.Text = "&Presentación Preliminar"
        '
        'mnuArcPropiedadesImpresion
        '
        Me.mnuArcPropiedadesImpresion.Name = "mnuArcPropiedadesImpresion"
        Me.mnuArcPropiedadesImpresion.Size = New System.Drawing.Size(203, 22)
        Me.mnuArcPropiedadesImpresion.Text = "P&ropiedades Impresión"
        '
        'mnuArcImprimirDialogo
        '
        Me.mnuArcImprimirDialogo.Name = "mnuArcImprimirDialogo"
        Me.mnuArcImprimirDialogo.Size = New System.Drawing.Size(203, 22)
        Me.mnuArcImprimirDialogo.Text = "I&mprimir..."
        '
        'mnuArcAutoIniciado
        '
        Me.mnuArcAutoIniciado.Name = "mnuArcAutoIniciado"
        Me.mnuArcAutoIniciado.Size = New System.Drawing.Size(203, 22)
        Me.mnuArcAutoIniciado.Text = "&Auto Iniciado"
        '
        'pnlGrafico
        '
        Me.pnlGrafico.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlGrafico.BackColor = System.Drawing.SystemColors.Control
        Me.pnlGrafico.Location = New System.Drawing.Point(0, 49)
        Me.pnlGrafico.Name = "pnlGrafico"
        Me.pnlGrafico.Size = New System.Drawing.Size(720, 788)
        Me.pnlGrafico.TabIndex = 2
        '
        'tsBarraEstado
        '
        Me.tsBarraEstado.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslDispositivoActual, Me.tsslMuestrasMaximas, Me.tsslAdquisicionEstado, Me.tsslAdquisicionMuestrasReales, Me.tsslVisualizaDiferenciaCursores, Me.tsslMuestrasMaximasVisualizadas, Me.tsslDesplazamientoAmplitud, Me.tsslMensajes})
        Me.tsBarraEstado.Location = New System.Drawing.Point(0, 840)
        Me.tsBarraEstado.Name = "tsBarraEstado"
        Me.tsBarraEstado.ShowItemToolTips = True
        Me.tsBarraEstado.Size = New System.Drawing.Size(874, 22)
        Me.tsBarraEstado.TabIndex = 23
        '
        'tsslDispositivoActual
        '
        Me.tsslDispositivoActual.AutoSize = False
        Me.tsslDispositivoActual.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsslDispositivoActual.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsslDispositivoActual.Name = "tsslDispositivoActual"
        Me.tsslDispositivoActual.Size = New System.Drawing.Size(22, 17)
        Me.tsslDispositivoActual.ToolTipText = "Dispositivo Actual"
        '
        'tsslMuestrasMaximas
        '
        Me.tsslMuestrasMaximas.AutoSize = False
        Me.tsslMuestrasMaximas.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsslMuestrasMaximas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsslMuestrasMaximas.Name = "tsslMuestrasMaximas"
        Me.tsslMuestrasMaximas.Size = New System.Drawing.Size(60, 17)
        Me.tsslMuestrasMaximas.ToolTipText = "Muestras Máximas"
        '
        'tsslAdquisicionEstado
        '
        Me.tsslAdquisicionEstado.AutoSize = False
        Me.tsslAdquisicionEstado.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsslAdquisicionEstado.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsslAdquisicionEstado.Name = "tsslAdquisicionEstado"
        Me.tsslAdquisicionEstado.Size = New System.Drawing.Size(22, 17)
        Me.tsslAdquisicionEstado.ToolTipText = "Estado Adquisición"
        '
        'tsslAdquisicionMuestrasReales
        '
        Me.tsslAdquisicionMuestrasReales.AutoSize = False
        Me.tsslAdquisicionMuestrasReales.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsslAdquisicionMuestrasReales.Name = "tsslAdquisicionMuestrasReales"
        Me.tsslAdquisicionMuestrasReales.Size = New System.Drawing.Size(60, 17)
        Me.tsslAdquisicionMuestrasReales.ToolTipText = "Muestras Reales"
        '
        'tsslVisualizaDiferenciaCursores
        '
        Me.tsslVisualizaDiferenciaCursores.AutoSize = False
        Me.tsslVisualizaDiferenciaCursores.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsslVisualizaDiferenciaCursores.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsslVisualizaDiferenciaCursores.Name = "tsslVisualizaDiferenciaCursores"
        Me.tsslVisualizaDiferenciaCursores.Size = New System.Drawing.Size(100, 17)
        Me.tsslVisualizaDiferenciaCursores.ToolTipText = "Valor difrencia de los cursores si están activos y tienen la misma unidad"
        '
        'tsslMuestrasMaximasVisualizadas
        '
        Me.tsslMuestrasMaximasVisualizadas.AutoSize = False
        Me.tsslMuestrasMaximasVisualizadas.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsslMuestrasMaximasVisualizadas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsslMuestrasMaximasVisualizadas.Name = "tsslMuestrasMaximasVisualizadas"
        Me.tsslMuestrasMaximasVisualizadas.Size = New System.Drawing.Size(50, 17)
        Me.tsslMuestrasMaximasVisualizadas.ToolTipText = "Número máximo de muestras que se visualizan"
        '
        'tsslDesplazamientoAmplitud
        '
        Me.tsslDesplazamientoAmplitud.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsslDesplazamientoAmplitud.Name = "tsslDesplazamientoAmplitud"
        Me.tsslDesplazamientoAmplitud.Size = New System.Drawing.Size(17, 17)
        Me.tsslDesplazamientoAmplitud.Text = "0"
        Me.tsslDesplazamientoAmplitud.ToolTipText = "Desplazamiento de la Fuerza"
        '
        'tsslMensajes
        '
        Me.tsslMensajes.Name = "tsslMensajes"
        Me.tsslMensajes.Size = New System.Drawing.Size(528, 17)
        Me.tsslMensajes.Spring = True
        Me.tsslMensajes.ToolTipText = "Mensajes"
        '
        'tmrAdquisicionAutoInicioActiva
        '
        Me.tmrAdquisicionAutoInicioActiva.Interval = 2000
        '
        'tmrVisualizaCambiaCarteles
        '
        Me.tmrVisualizaCambiaCarteles.Enabled = True
        Me.tmrVisualizaCambiaCarteles.Interval = 250
        '
        'gbCartel02
        '
        Me.gbCartel02.BackColor = System.Drawing.Color.Black
        Me.gbCartel02.Controls.Add(Me.lblFrecuenciaCartel)
        Me.gbCartel02.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCartel02.ForeColor = System.Drawing.Color.YellowGreen
        Me.gbCartel02.Location = New System.Drawing.Point(2, 287)
        Me.gbCartel02.Name = "gbCartel02"
        Me.gbCartel02.Size = New System.Drawing.Size(147, 88)
        Me.gbCartel02.TabIndex = 9
        Me.gbCartel02.TabStop = False
        '
        'gbCartel03
        '
        Me.gbCartel03.BackColor = System.Drawing.Color.Black
        Me.gbCartel03.Controls.Add(Me.lblAmplitudCartel)
        Me.gbCartel03.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCartel03.ForeColor = System.Drawing.Color.YellowGreen
        Me.gbCartel03.Location = New System.Drawing.Point(3, 369)
        Me.gbCartel03.Name = "gbCartel03"
        Me.gbCartel03.Size = New System.Drawing.Size(146, 88)
        Me.gbCartel03.TabIndex = 10
        Me.gbCartel03.TabStop = False
        '
        'frmPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(874, 862)
        Me.Controls.Add(Me.tlbBarraHerramientas)
        Me.Controls.Add(Me.pnlMandosCanales)
        Me.Controls.Add(Me.mnuPrincipal)
        Me.Controls.Add(Me.pnlGrafico)
        Me.Controls.Add(Me.tsBarraEstado)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuPrincipal
        Me.Name = "frmPrincipal"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "frmPrincipal"
        Me.tlbBarraHerramientas.ResumeLayout(False)
        Me.tlbBarraHerramientas.PerformLayout()
        Me.pnlMandosCanales.ResumeLayout(False)
        Me.gbGrupoZoom.ResumeLayout(False)
        Me.gbGrupoCursor.ResumeLayout(False)
        Me.gbGrupoGrid.ResumeLayout(False)
        Me.gbCartel01.ResumeLayout(False)
        Me.mnuPrincipal.ResumeLayout(False)
        Me.mnuPrincipal.PerformLayout()
        Me.tsBarraEstado.ResumeLayout(False)
        Me.tsBarraEstado.PerformLayout()
        Me.gbCartel02.ResumeLayout(False)
        Me.gbCartel03.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
