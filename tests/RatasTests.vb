Imports System.IO
Imports System.Reflection
Imports V15_LibClasesVB
Imports V15_LibreriaDispositivos

''' <summary>
''' The program as it joins itself: frmInicio, then frmPrincipal's jobs from its menus and buttons.
''' </summary>
Public Class RatasTests
    Implements IDisposable

    ''' <summary>
    ''' A fresh folder under the temporary path, made once per run. Its Desktop subfolder plays the
    ''' user's desktop for frmInicio.
    ''' </summary>
    Private Shared ReadOnly _strHome As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
    ''' <summary>
    ''' The data folder that frmInicio chose. It stays Nothing until the first test's constructor
    ''' has run frmInicio.
    ''' </summary>
    Private Shared _strDatosInicio As String
    ''' <summary>
    ''' Every frmPrincipal this test instance opened. xUnit makes one instance per test, so Dispose
    ''' closes them after each test.
    ''' </summary>
    Private ReadOnly _lstPrincipales As New List(Of frmPrincipal)

    ''' <summary>
    ''' frmInicio runs once, with the desktop in a temporary folder (Mono reads HOME once, at start,
    ''' and XDG_DESKTOP_DIR each time); each test then has its own copy of the data folder's files.
    ''' </summary>
    Public Sub New()
        ' The shared field keeps frmInicio to the first test constructed. The assembly-wide
        ' CollectionBehavior attribute runs the tests one at a time.
        If _strDatosInicio IsNot Nothing Then Return
        ' The desktop is set before frmInicio runs, so the "Prácticas Datos" folder it creates
        ' lands under _strHome. InicioCreaLaCarpetaDeDatosYAbreLaVentanaPrincipal checks that
        ' folder.
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Path.Combine(_strHome, "Desktop"))
        Using frmArranque As New frmInicio
            ' The folder is kept because fntPrincipal replaces the global gstrDirectorioDatos in
            ' each test. The start test puts it back from here.
            _strDatosInicio = gstrDirectorioDatos
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each frm As frmPrincipal In _lstPrincipales
            ' Any acquisition still running is stopped through the menu, as a user would, before
            ' the window is disposed. The private _clsAdquisicion field is reached by reflection
            ' to read its state.
            If fntCampo(Of clsAdquisicion)(frm, "_clsAdquisicion").proEstado <> clsAdquisicion.enuEstado.Inactivo Then frm.mnuAdqPara.PerformClick()
            frm.Dispose()
        Next
    End Sub

    Private Shared Function fntCampo(Of T)(ByVal objObjeto As Object, ByVal strCampo As String) As T
        ' GetField with NonPublic Or Instance finds only fields declared on the object's own
        ' runtime type, not private fields of its base classes. A name that is not found gives
        ' Nothing, and GetValue then throws.
        Return CType(objObjeto.GetType().GetField(strCampo, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(objObjeto), T)
    End Function

    ''' <summary>
    ''' A click on a toolbar button, as the toolbar hands it to frmPrincipal (Mono's PerformClick
    ''' does not raise the toolbar's ItemClicked).
    ''' </summary>
    Private Shared Sub subPulsaBarra(ByVal frm As frmPrincipal, ByVal cmdBoton As ToolStripItem)
        ' This calls frmPrincipal's private ItemClicked handler directly. It passes the toolbar as
        ' sender and a ToolStripItemClickedEventArgs for the button.
        GetType(frmPrincipal).GetMethod("tlbBarraHerramientas_ItemClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, {frm.tlbBarraHerramientas, New ToolStripItemClickedEventArgs(cmdBoton)})
    End Sub

    ''' <summary>
    ''' Records from the menus for intMilisegundos, then chooses the recording device and, from
    ''' Adquisición › Grabaciones, that recording.
    ''' </summary>
    Private Shared Function fntGrabaYElige(ByVal frm As frmPrincipal, ByVal intMilisegundos As Integer) As clsDispositivoGrabacion
        ' The recording device is taken before anything changes, so the same object can be checked
        ' once it has been chosen.
        Dim clsReproductor As clsDispositivoGrabacion = fntCampo(Of clsAdquisicion)(frm, "_clsAdquisicion").proDispositivoGrabacion
        frm.mnuAdqGraba.PerformClick()
        subEspera(intMilisegundos)
        frm.mnuAdqPara.PerformClick()
        frm.mnuAdqDispositivoGrabacion.PerformClick()
        ' Single() needs exactly one .BUF. That holds because fntPrincipal gives each test an
        ' empty data folder and this records only once.
        Dim strGrabacion As String = Directory.GetFiles(Path.Combine(gstrDirectorioDatos, "GrabacionesBuffer"), "*.BUF").Single()
        ' The file dialog's answer is armed before mnuAdqGrabaciones opens the dialog modally.
        subRespondeFichero(strGrabacion)
        frm.mnuAdqGrabaciones.PerformClick()
        ' The device must now point at the file just recorded.
        Assert.Equal(strGrabacion, clsReproductor.proFicheroDatos)
        Return clsReproductor
    End Function

    Private Function fntAbrePrincipal() As frmPrincipal
        Dim clsError As New clsError
        ' A fresh clsError must stay empty through the construction of frmPrincipal. The window is
        ' shown and kept for Dispose.
        Dim frm As New frmPrincipal(clsError)
        Assert.False(clsError.proHayErrores)
        frm.Show()
        _lstPrincipales.Add(frm)
        Return frm
    End Function

    Private Function fntPrincipal() As frmPrincipal
        ' Each test gets its own new data folder holding copies of the three .ini files from
        ' gstrDirectorioInicial. Every test therefore starts from the same settings, and none sees
        ' what another wrote or recorded.
        gstrDirectorioDatos = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(gstrDirectorioDatos)
        For Each strFichero As String In {"V4.0-Licencia.ini", "Adquisición.ini", "V4.0-Ratas.ini"}
            File.Copy(Path.Combine(gstrDirectorioInicial, strFichero), Path.Combine(gstrDirectorioDatos, strFichero))
        Next
        Return fntAbrePrincipal()
    End Function

    ''' <summary>
    ''' The visible sample count, as V4.0-Ratas.ini may hold it.
    ''' </summary>
    Private Shared Sub subMuestrasVisibles(ByVal frm As frmPrincipal, ByVal intMuestras As Integer)
        ' The private field is set by reflection in place of editing V4.0-Ratas.ini.
        GetType(frmPrincipal).GetField("_intVisualizaMuestrasVisibles", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(frm, intMuestras)
    End Sub

    ''' <summary>
    ''' This waits by pumping messages every 5 ms instead of sleeping, so the form's timers,
    ''' BeginInvoke calls and device events keep running on this thread.
    ''' </summary>
    Private Shared Sub subEspera(ByVal intMilisegundos As Integer)
        Dim dtmFin As Date = Date.Now.AddMilliseconds(intMilisegundos)
        Do While Date.Now < dtmFin
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub

    ''' <summary>
    ''' Answers, from a timer, the next modal dialog of type T that opens, after handing it to
    ''' subAccion. Mono's message boxes and file dialogs are Forms of their own types.
    ''' </summary>
    Friend Shared Sub subResponde(Of T As Form)(ByVal subAccion As Action(Of T), ByVal enuRespuesta As DialogResult)
        ' A Windows Forms timer ticks from the thread's message loop. The modal dialog's own loop
        ' keeps pumping it while ShowDialog blocks the code that opened the dialog.
        Dim tmrRespuesta As New Timer With {.Interval = 100}
        AddHandler tmrRespuesta.Tick,
            Sub()
                ' This takes the newest open form of type T that is modal and visible. Until one
                ' exists the tick just returns and the next tick retries. With T = Form, any modal
                ' form matches.
                Dim frmDialogo As T = Application.OpenForms.OfType(Of T)().LastOrDefault(Function(frm) frm.Modal AndAlso frm.Visible)
                If frmDialogo Is Nothing Then Return
                ' The timer is stopped first, so each call answers exactly one dialog.
                tmrRespuesta.Stop()
                subAccion?.Invoke(frmDialogo)
                ' Setting DialogResult on a modal form closes it, and its ShowDialog then returns
                ' enuRespuesta.
                frmDialogo.DialogResult = enuRespuesta
            End Sub
        tmrRespuesta.Start()
    End Sub

    ''' <summary>
    ''' Answers the next file dialog with strFichero, typed into it and accepted with its button.
    ''' </summary>
    Private Shared Sub subRespondeFichero(ByVal strFichero As String, Optional ByVal subDespues As Action = Nothing)
        subResponde(Of Form)(Sub(frmDialogo)
                                 ' Mono's file dialog form keeps its FileDialog in the private
                                 ' "owner" field. The file name box and the open/save button are
                                 ' private fields of that FileDialog, reached here by name.
                                 Dim dlgFichero As FileDialog = fntCampo(Of FileDialog)(frmDialogo, "owner")
                                 CType(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dlgFichero), ComboBox).Text = strFichero
                                 ' subDespues runs from inside this answer, so anything it arms
                                 ' starts only once the file dialog is found. This matters for
                                 ' subRespondeMensaje, whose Form-typed search would otherwise
                                 ' match the still-open file dialog itself.
                                 subDespues?.Invoke()
                                 ' Clicking the dialog's own button accepts the typed name as a
                                 ' user would.
                                 CType(GetType(FileDialog).GetField("openSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dlgFichero), Button).PerformClick()
                             End Sub, DialogResult.OK)
    End Sub

    ''' <summary>
    ''' Answers the next message box, handing its text to subMensaje.
    ''' </summary>
    Private Shared Sub subRespondeMensaje(ByVal subMensaje As Action(Of String))
        ' "msgbox_text" is the private field holding the text of Mono's message box form.
        subResponde(Of Form)(Sub(frmMensaje) subMensaje(fntCampo(Of String)(frmMensaje, "msgbox_text")), DialogResult.OK)
    End Sub

    <Fact>
    Public Sub InicioCreaLaCarpetaDeDatosYAbreLaVentanaPrincipal()
        ' This is the folder frmInicio created under the temporary desktop set in the constructor.
        Dim strDatos As String = Path.Combine(_strHome, "Desktop", "Prácticas Datos", "Ratas 4.0")
        For Each strFichero As String In {"V4.0-Licencia.ini", "Adquisición.ini", "V4.0-Ratas.ini"}
            Assert.True(File.Exists(Path.Combine(strDatos, strFichero)), strFichero)
        Next
        ' The global is restored to the folder frmInicio chose, since another test may already
        ' have replaced it.
        gstrDirectorioDatos = _strDatosInicio
        fntAbrePrincipal()
        ' The recordings folder is checked after frmPrincipal has opened on that data folder.
        Assert.True(Directory.Exists(Path.Combine(strDatos, "GrabacionesBuffer")))
        Assert.Equal("AAAAAAA", gstrLicenciaAtributos)
    End Sub

    <Fact>
    Public Sub AdquisicionDesdeElMenuPintaLaLecturaDelEstimulador()
        Dim frm As frmPrincipal = fntPrincipal()
        ' The amplitude bar is set to its top of 255 before acquiring. The same value gives the 22
        ' in the tool's table in HerramientasAnalizanYConviertenLaGrabacionYRechazanUnaIlegible.
        frm.cntCanalAmplitud.value = 255
        ' Exactly what 100 M/s gives at 1 sg/div over 5 units.
        subMuestrasVisibles(frm, 500)
        frm.mnuAdqInicia.PerformClick()
        ' About 1.2 s at the 100 samples per second the properties dialog shows gives 120 samples
        ' nominally. The bounds 60..140 leave room for timer jitter.
        subEspera(1200)
        frm.mnuAdqPara.PerformClick()
        ' The pause lets messages still queued after the stop be handled before the counts are
        ' read.
        subEspera(300)
        Dim intMuestras As Integer = fntCampo(Of clsGrafico)(frm, "_clsGrafico").proTrazoMuestras(0)
        Assert.InRange(intMuestras, 60, 140)
        ' The expected strings are built with ToString so the decimal separator follows the
        ' current culture, as the labels do.
        Assert.Equal(5.0F.ToString("0.0") & " V", frm.lblFuerzaCartel.Text)
        Assert.Equal(22.0F.ToString("0.00") & " V", frm.lblAmplitudCartel.Text)

        ' The fixed reference takes the current force, 5.0, as its offset. The offset then shows
        ' 5.0 and the force label drops to 0.0 V.
        subPulsaBarra(frm, frm.cmdtbReferenciaFija)
        subEspera(300)
        Assert.Equal(5.0F.ToString("0.0"), frm.tsslDesplazamientoAmplitud.Text)
        Assert.Equal(0.0F.ToString("0.0") & " V", frm.lblFuerzaCartel.Text)
        ' Clearing the reference resets the shown offset to "0".
        subPulsaBarra(frm, frm.cmdtbReferenciaBorra)
        Assert.Equal("0", frm.tsslDesplazamientoAmplitud.Text)

        ' The value listing opens without being modal, so it is picked up as the last open form.
        ' It must hold one row per drawn sample, and Using closes it.
        frm.mnuViValores.PerformClick()
        Using frmListado As Form = Application.OpenForms.Cast(Of Form).Last()
            Assert.Equal(intMuestras, frmListado.Controls.OfType(Of ListView).Single().Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ModoDemandaEstaFueraDeLaLicenciaLibreYNoPinta()
        Dim frm As frmPrincipal = fntPrincipal()
        Dim clsGrafico As clsGrafico = fntCampo(Of clsGrafico)(frm, "_clsGrafico")
        Dim strMensajes As String = Nothing
        ' As an Adquisición.ini written by a licensed version may hold it.
        fntGrabaYElige(frm, 500).proModoEjecucion = clsDispositivoGrabacion.enuModoEjecucion.Demanda
        ' This collects the text of the frmError that mnuAdqInicia is expected to show.
        subResponde(Of frmError)(Sub(frmError) strMensajes = frmError.Controls.OfType(Of TextBox).Single().Text, DialogResult.OK)
        frm.mnuAdqInicia.PerformClick()

        Assert.Contains("Dispositivo Grabación: la licencia de esta versión no incluye el modo Demanda", strMensajes)
        ' The refused start must draw nothing and leave the acquisition inactive.
        Assert.Equal(0, clsGrafico.proTrazoMuestras(0))
        Assert.Equal(clsAdquisicion.enuEstado.Inactivo, fntCampo(Of clsAdquisicion)(frm, "_clsAdquisicion").proEstado)
    End Sub

    <Fact>
    Public Sub GrabacionSeReproduceEnContinuoAlRitmoGrabado()
        Dim frm As frmPrincipal = fntPrincipal()
        Dim clsGrafico As clsGrafico = fntCampo(Of clsGrafico)(frm, "_clsGrafico")
        ' One second is recorded. Played at its recorded rate, it must still be running at 0.5 s
        ' and have reached its end by 2 s.
        Dim clsReproductor As clsDispositivoGrabacion = fntGrabaYElige(frm, 1000)
        ' The count of samples drawn while recording, taken before playback starts.
        Dim intGrabadas As Integer = clsGrafico.proTrazoMuestras(0)
        frm.mnuAdqInicia.PerformClick()
        subEspera(500)
        Assert.NotEqual(clsRecorreBuffer.enuEstadoLectura.gEOF, clsReproductor.proEstado)
        subEspera(1500)
        Assert.Equal(clsRecorreBuffer.enuEstadoLectura.gEOF, clsReproductor.proEstado)
        ' The last record comes with gEOF and stops the playback without being drawn.
        Assert.Equal(intGrabadas - 1, clsGrafico.proTrazoMuestras(0))
    End Sub

    <Fact>
    Public Sub AjustesEscritosAlSalirSeLeenIgual()
        Dim frm As frmPrincipal = fntPrincipal()
        ' Four settings are changed through the UI: the light background, the cursors, 10 units
        ' (index 4) and the frequency channel's text, with the recording device chosen.
        frm.mnuViMoFondoClaro.PerformClick()
        frm.mnuViCursores.PerformClick()
        frm.CntTemporalPropiedades1.cboTiempoUnidades.SelectedIndex = 4
        frm.cntCanalFrecuencia.proCanalTexto = "Frecuencia"
        frm.mnuAdqDispositivoGrabacion.PerformClick()
        ' What the exit does once confirmed, short of its End.
        fntCampo(Of clsAdquisicion)(frm, "_clsAdquisicion").subGuardaConfiguracion()
        ' subVisualizaFinaliza is private, so it is invoked by reflection.
        GetType(frmPrincipal).GetMethod("subVisualizaFinaliza", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, Nothing)

        ' A second window reads the same data folder, so it must show every setting the first one
        ' wrote.
        Dim frmLeido As frmPrincipal = fntAbrePrincipal()
        Assert.Equal(frmPrincipal.enuFondo.gClaro, frmLeido.proFondo)
        Assert.True(frmLeido.gbGrupoCursor.Visible)
        Assert.Equal(10, CInt(frmLeido.CntTemporalPropiedades1.proTiempoNumeroUnidadesValor))
        Assert.Equal("Frecuencia", frmLeido.cntCanalFrecuencia.proCanalTexto)
        Assert.Equal("Dispositivo Actual: Grabación", frmLeido.tsslDispositivoActual.ToolTipText)
    End Sub

    <Fact>
    Public Sub SinGuardarConfiguracionNoSeEscribeYElAutoInicioArranca()
        Dim frm As frmPrincipal = fntPrincipal()
        Dim subFinaliza As MethodInfo = GetType(frmPrincipal).GetMethod("subVisualizaFinaliza", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' Auto start is turned on and written while saving is still on.
        frm.mnuArcAutoIniciado.PerformClick()
        subFinaliza.Invoke(frm, Nothing)
        ' mnuArcGuardaConfiguracion switches saving off, so the light background chosen next must
        ' not reach the file.
        frm.mnuArcGuardaConfiguracion.PerformClick()
        frm.mnuViMoFondoClaro.PerformClick()
        subFinaliza.Invoke(frm, Nothing)

        Dim frmLeido As frmPrincipal = fntAbrePrincipal()
        Assert.Equal(frmPrincipal.enuFondo.gOscuro, frmLeido.proFondo)
        Assert.True(frmLeido.proAutoIniciado)
        ' The window read back has auto start on, so within 2.5 s it must begin visualizing
        ' without any click.
        subEspera(2500)
        Assert.Equal(clsAdquisicion.enuEstado.Visualizando, fntCampo(Of clsAdquisicion)(frmLeido, "_clsAdquisicion").proEstado)
    End Sub

    <Fact>
    Public Sub CursoresZoomGridYFondoActuanSobreElGrafico()
        Dim frm As frmPrincipal = fntPrincipal()
        Dim clsGrafico As clsGrafico = fntCampo(Of clsGrafico)(frm, "_clsGrafico")
        frm.mnuViCursores.PerformClick()
        Assert.True(clsGrafico.proCursorActivo)
        ' Turning the automatic zoom on must turn the cursors off and hide their group box.
        frm.mnuViZoomAutomatico.PerformClick()
        Assert.True(clsGrafico.proZoomActivo)
        Assert.False(clsGrafico.proCursorActivo)
        Assert.False(frm.gbGrupoCursor.Visible)
        ' Channel 1 is frequency, so this radio fixes the zoom on Y axis 1 and its frame must turn
        ' blue.
        frm.rbZoomCanalFrecuencia.Checked = True
        Assert.True(clsGrafico.proEjeZoomFijaId(clsGrafico.enuGrupoEjes.Y, 1))
        Assert.Equal(Color.Blue.ToArgb(), clsGrafico.proZoomColorMarco.ToArgb())

        ' The amplitude radio fixes the grid on Y axis 2 and releases axis 0.
        frm.rbGridCanalAmplitud.Checked = True
        Assert.True(clsGrafico.proEjeGridFijaId(clsGrafico.enuGrupoEjes.Y, 2))
        Assert.False(clsGrafico.proEjeGridFijaId(clsGrafico.enuGrupoEjes.Y, 0))

        frm.mnuViMoFondoClaro.PerformClick()
        Assert.Equal(Color.WhiteSmoke.ToArgb(), clsGrafico.proFondoColor.ToArgb())
        frm.mnuViMoFondoOscuro.PerformClick()
        Assert.Equal(Color.Black.ToArgb(), clsGrafico.proFondoColor.ToArgb())
    End Sub

    <Fact>
    Public Sub ZoomManualYRestauracionDeMaximosYMinimos()
        Dim frm As frmPrincipal = fntPrincipal()
        Dim clsGrafico As clsGrafico = fntCampo(Of clsGrafico)(frm, "_clsGrafico")
        ' The answer is armed before the click, since mnuViZoomManual opens frmZoomManual modally.
        ' 10 and 100 become the range of Y axis 1.
        subResponde(Of frmZoomManual)(Sub(frmZoom)
                                          frmZoom.cntFrecuenciaMinimo.proCajaTexto = "10"
                                          frmZoom.cntFrecuenciaMaximo.proCajaTexto = "100"
                                      End Sub, DialogResult.OK)
        frm.mnuViZoomManual.PerformClick()
        Assert.Equal(10.0F, clsGrafico.proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.Y, 1))
        Assert.Equal(100.0F, clsGrafico.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.Y, 1))
        ' Restoring brings Y axis 1 back to its range of 0 to 200.
        frm.mnuViRestauraMaximosMinimos.PerformClick()
        Assert.Equal(0.0F, clsGrafico.proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.Y, 1))
        Assert.Equal(200.0F, clsGrafico.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.Y, 1))

        ' A minimum that is not below the maximum is refused, and the axis keeps its range.
        Dim blnRechazo As Boolean
        ' Both answers are armed before the click, and each timer matches only its own dialog
        ' type. The minimum of 250 exceeds the 200 the axis was just restored to, so a frmError
        ' must follow.
        subResponde(Of frmZoomManual)(Sub(frmZoom) frmZoom.cntFrecuenciaMinimo.proCajaTexto = "250", DialogResult.OK)
        subResponde(Of frmError)(Sub(frmError) blnRechazo = True, DialogResult.OK)
        frm.mnuViZoomManual.PerformClick()
        Assert.True(blnRechazo)
        Assert.Equal(0.0F, clsGrafico.proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.Y, 1))
    End Sub

    <Fact>
    Public Sub ControlesDeCanalYDeTiempoActuanSobreElGrafico()
        Dim frm As frmPrincipal = fntPrincipal()
        Dim clsGrafico As clsGrafico = fntCampo(Of clsGrafico)(frm, "_clsGrafico")
        ' By default the time axis spans 5 units, and list index 5 raises it to 15.
        Assert.Equal(5, CInt(clsGrafico.proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.X, 0)))
        frm.CntTemporalPropiedades1.cboTiempoUnidades.SelectedIndex = 5
        Assert.Equal(15, CInt(clsGrafico.proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.X, 0)))
        ' Hiding the frequency channel hides trace 1 and its Y axis too.
        frm.cntCanalFrecuencia.proVisible = False
        Assert.False(clsGrafico.proTrazoVisible(1))
        Assert.False(clsGrafico.proEjeVisible(clsGrafico.enuGrupoEjes.Y, 1))
        ' The amplitude channel draws trace 2, so its line width is checked there.
        frm.cntCanalAmplitud.proGrosorLinea = 3
        Assert.Equal(3, CInt(clsGrafico.proTrazoGrosor(2)))
    End Sub

    <Fact>
    Public Sub AcercaDeMuestraLaVersion()
        Dim frm As frmPrincipal = fntPrincipal()
        Dim strVersion As String = Nothing
        ' The version is read from the about box's Plataforma003 label.
        subResponde(Of frmAcercaDe)(Sub(frmAcerca) strVersion = frmAcerca.Plataforma003.Text, DialogResult.OK)
        frm.mnuAydAcercaDe.PerformClick()
        Assert.Equal("Versión 4.0", strVersion)
    End Sub

    <Fact>
    Public Sub SalirSinConfirmarDejaLaVentanaAbierta()
        Dim frm As frmPrincipal = fntPrincipal()
        Dim strPregunta As String = Nothing
        ' The exit confirmation is answered with Cancel, after keeping its caption.
        subResponde(Of frmMensaje)(Sub(frmMensaje) strPregunta = frmMensaje.Text, DialogResult.Cancel)
        frm.mnuArcSalir.PerformClick()
        Assert.Equal("frmPrin-Salir aplicación", strPregunta)
        ' After the refusal, the exit flag stays off and the window stays open.
        Assert.False(gblnSalidaAplicacion)
        Assert.True(frm.Visible)
    End Sub

    <Fact>
    Public Sub ParaDuranteUnaMuestraDejaLaGrabacionEntera()
        Dim frm As frmPrincipal = fntPrincipal()
        Dim clsUSB As clsDispositivoUSBDRV = fntCampo(Of clsAdquisicion)(frm, "_clsAdquisicion").proDispositivoUSBDRV
        Dim intGrabadas As Integer
        Dim blnParar As Boolean
        ' frmPrincipal lets other messages through while it handles a sample, and records the sample
        ' afterwards. After a pause several samples fall due at once, so a stop posted at the first
        ' is handled inside the next.
        AddHandler clsUSB.evtInstProximoDato,
            Sub()
                ' Every sample delivered while recording is counted, which is the number of
                ' records the file must hold.
                If clsUSB.proInstGrabacionActiva Then intGrabadas += 1
                ' The stop is posted with BeginInvoke from the first sample after blnParar and
                ' cleared at once, so it is posted only once.
                If blnParar Then frm.BeginInvoke(New MethodInvoker(AddressOf frm.mnuAdqPara.PerformClick))
                blnParar = False
            End Sub
        subMuestrasVisibles(frm, 500)
        frm.mnuAdqGraba.PerformClick()
        subEspera(300)
        ' Sleeping without pumping blocks the UI thread for 200 ms. This is the pause after which
        ' several samples fall due at once.
        Threading.Thread.Sleep(200)
        blnParar = True
        subEspera(300)

        Assert.Equal(clsAdquisicion.enuEstado.Inactivo, fntCampo(Of clsAdquisicion)(frm, "_clsAdquisicion").proEstado)
        ' 12 bytes are the three-Int32 header and 16 bytes each record of this recording. So 30
        ' counted samples, for example, must give 12 + 480 = 492 bytes: the file lost no record to
        ' the stop.
        Assert.Equal(12L + 16 * intGrabadas, New FileInfo(Directory.GetFiles(Path.Combine(gstrDirectorioDatos, "GrabacionesBuffer")).Single()).Length)
    End Sub

    <Fact>
    Public Sub HerramientasAnalizanYConviertenLaGrabacionYRechazanUnaIlegible()
        Dim frm As frmPrincipal = fntPrincipal()
        frm.cntCanalAmplitud.value = 255
        Dim strGrabacion As String = fntGrabaYElige(frm, 500).proFicheroDatos
        ' The record count uses the same sizes, so a 972-byte file gives (972 - 12) \ 16 = 60.
        Dim intMuestras As Long = (New FileInfo(strGrabacion).Length - 12) \ 16
        Dim strAnalisis() As String = Nothing
        Dim strIlegible As String = Nothing
        Dim strMensaje As String = Nothing
        ' This writes a 2-byte file, shorter than the 12-byte header. The first ReadInt32 in
        ' clsRecorreBuffer's constructor throws, and the tool shows that as its "No se puede leer"
        ' message. The file exists before the tool opens, so the tool lists it.
        File.WriteAllText(Path.Combine(Path.GetDirectoryName(strGrabacion), "rota.BUF"), "no")
        subResponde(Of frmHerramientasAnalisisDatos)(Sub(frmAnalisis)
                                                          ' Setting SelectedItem raises SelectedIndexChanged
                                                          ' at once, so txtResultados already holds the
                                                          ' analysis on the next line.
                                                          frmAnalisis.lstGrabaciones.SelectedItem = Path.GetFileName(strGrabacion)
                                                          strAnalisis = frmAnalisis.txtResultados.Lines
                                                          frmAnalisis.lstGrabaciones.SelectedItem = "rota.BUF"
                                                          strIlegible = frmAnalisis.txtResultados.Text
                                                      End Sub, DialogResult.OK)
        frm.mnuHerMotorAnalisis.PerformClick()
        Assert.Equal("Muestras: " & intMuestras, strAnalisis(0))
        Assert.Equal("Canal 0: mínimo " & 5.0.ToString("0.000") & ", máximo " & 5.0.ToString("0.000") & ", media " & 5.0.ToString("0.000"), strAnalisis(2))
        Assert.StartsWith("No se puede leer la grabación", strIlegible)

        ' The message box answer is armed only from inside the file dialog's answer, so it does
        ' not match the file dialog.
        subRespondeFichero(strGrabacion, Sub() subRespondeMensaje(Sub(strTexto) strMensaje = strTexto))
        frm.mnuHerMotorAccess.PerformClick()
        Dim strTabla() As String = File.ReadAllLines(Path.ChangeExtension(strGrabacion, ".txt"))
        Assert.Equal("La tabla se ha escrito en " & Path.ChangeExtension(strGrabacion, ".txt"), strMensaje)
        ' The table written next to the recording has one line per record plus one line ahead of
        ' them.
        Assert.Equal(intMuestras + 1, strTabla.Length)
        Assert.StartsWith("0" & vbTab & "5" & vbTab, strTabla(1))
        Assert.EndsWith(vbTab & "22", strTabla(1))
    End Sub

    <Fact>
    Public Sub TestDispositivoLeeLaAmplitudQueFijaLaBarra()
        Dim frm As frmPrincipal = fntPrincipal()
        Dim strMensaje As String = Nothing
        frm.cntCanalAmplitud.value = 128
        frm.mnuAdqInicia.PerformClick()
        subEspera(200)
        frm.mnuAdqPara.PerformClick()
        subRespondeMensaje(Sub(strTexto) strMensaje = strTexto)
        ' 128 × 4095 / 255 = 2055.5, so the expected reading is 2056.
        frm.mnuAdqDispositivoTest.PerformClick()
        ' 128 of 255 on the 4095 of the A/D converter.
        Assert.Equal("Lectura A/D: 2056", strMensaje)
    End Sub

    <Fact>
    Public Sub PropiedadesMuestranLaVelocidadDelDispositivoYLasUnidades()
        Dim frm As frmPrincipal = fntPrincipal()
        Dim strVelocidad As String = Nothing
        Dim strUnidades As String = Nothing
        subResponde(Of frmAdqPropiedades)(Sub(frmPropiedades)
                                              strVelocidad = frmPropiedades.cboMuestras.Text
                                              strUnidades = frmPropiedades.lblNumeroUnidades.Text
                                          End Sub, DialogResult.OK)
        frm.mnuAdqPropiedades.PerformClick()
        ' The dialog must show the device's speed of 100 samples per second and the time axis's 5
        ' units.
        Assert.Equal("[00100] 100 M", strVelocidad)
        Assert.Equal("5", strUnidades)

        ' At 2.5 sg/div, accepting the recording device's own settings keeps a count at the cap.
        Dim strMuestras As String = Nothing
        fntGrabaYElige(frm, 300)
        ' One step up from 1 sg/div gives the 2.5 sg/div of the comment above.
        frm.CntTemporalPropiedades1.cmdTiempoEscalaSube.PerformClick()
        subResponde(Of frmAdqPropiedades)(Sub(frmPropiedades)
                                              frmPropiedades.txtMuestrasMaximas.Text = "1249"
                                              ' The frmAjustes answer is armed just before the
                                              ' click that opens frmAjustes modally. The typed
                                              ' count is then read after the device's settings are
                                              ' accepted, and must still be 1249.
                                              subResponde(Of frmAjustes)(Nothing, DialogResult.OK)
                                              frmPropiedades.cmdPropiedadesDispositivo.PerformClick()
                                              strMuestras = frmPropiedades.txtMuestrasMaximas.Text
                                          End Sub, DialogResult.OK)
        frm.mnuAdqPropiedades.PerformClick()
        Assert.Equal("1249", strMuestras)
    End Sub

    <Fact>
    Public Sub GuardarImagenEscribeElGraficoEnElFormatoElegido()
        Dim frm As frmPrincipal = fntPrincipal()
        Dim strImagen As String = Path.Combine(gstrDirectorioDatos, "grafico.bmp")
        ' The .bmp extension chosen in the file dialog must decide the format, so the saved file
        ' must load as BMP.
        subRespondeFichero(strImagen)
        frm.mnuArcGuardarImagenComo.PerformClick()
        Using bmpImagen As New Bitmap(strImagen)
            Assert.Equal(Imaging.ImageFormat.Bmp, bmpImagen.RawFormat)
        End Using
    End Sub

    <Fact>
    Public Sub ImprimirTrasLaPresentacionPreliminarSaleEnLaImpresora()
        Dim frm As frmPrincipal = fntPrincipal()
        Dim strCarpeta As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' This gives the newest write time of any PDF in the user's PDF folder, or Date.MinValue
        ' when the folder or its files are missing.
        Dim fntUltimo As Func(Of Date) = Function() If(Directory.Exists(strCarpeta), Directory.GetFiles(strCarpeta, "*.pdf").Select(AddressOf File.GetLastWriteTimeUtc).DefaultIfEmpty().Max(), Date.MinValue)
        Dim dtmAntes As Date = fntUltimo()
        ' The preview dialog is closed with OK once it opens.
        subResponde(Of PrintPreviewDialog)(Nothing, DialogResult.OK)
        frm.mnuArcPresentacionPreliminar.PerformClick()
        frm.mnuArcImprimir.PerformClick()
        ' The test waits up to 30 s for a PDF newer than the one before printing. It passes only
        ' if such a file appears.
        Dim dtmLimite As Date = Date.Now.AddSeconds(30)
        Do While fntUltimo() = dtmAntes AndAlso Date.Now < dtmLimite
            subEspera(200)
        Loop
        Assert.NotEqual(dtmAntes, fntUltimo())
    End Sub

End Class
