Imports System.IO
Imports System.Reflection
Imports V15_LibClasesVB
Imports V15_LibreriaDispositivos

''' <summary>
''' The program as it joins itself: frmInicio, then frmPrincipal's jobs from its menus and buttons.
''' </summary>
Public Class RatasTests
    Implements IDisposable

    Private Shared ReadOnly _strHome As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
    Private Shared _strDatosInicio As String
    Private ReadOnly _lstPrincipales As New List(Of frmPrincipal)

    ''' <summary>
    ''' frmInicio runs once, with the desktop in a temporary folder (Mono reads HOME once, at start,
    ''' and XDG_DESKTOP_DIR each time); each test then has its own copy of the data folder's files.
    ''' </summary>
    Public Sub New()
        If _strDatosInicio IsNot Nothing Then Return
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Path.Combine(_strHome, "Desktop"))
        Using frmArranque As New frmInicio
            _strDatosInicio = gstrDirectorioDatos
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each frm As frmPrincipal In _lstPrincipales
            If fntCampo(Of clsAdquisicion)(frm, "_clsAdquisicion").proEstado <> clsAdquisicion.enuEstado.Inactivo Then frm.mnuAdqPara.PerformClick()
            frm.Dispose()
        Next
    End Sub

    Private Shared Function fntCampo(Of T)(ByVal frm As frmPrincipal, ByVal strCampo As String) As T
        Return CType(GetType(frmPrincipal).GetField(strCampo, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm), T)
    End Function

    ''' <summary>
    ''' A click on a toolbar button, as the toolbar hands it to frmPrincipal (Mono's PerformClick
    ''' does not raise the toolbar's ItemClicked).
    ''' </summary>
    Private Shared Sub subPulsaBarra(ByVal frm As frmPrincipal, ByVal cmdBoton As ToolStripItem)
        GetType(frmPrincipal).GetMethod("tlbBarraHerramientas_ItemClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, {frm.tlbBarraHerramientas, New ToolStripItemClickedEventArgs(cmdBoton)})
    End Sub

    ''' <summary>
    ''' Records from the menus for intMilisegundos, then chooses the recording device with that
    ''' recording, in a mode, as its dialogs would.
    ''' </summary>
    Private Shared Function fntGrabaYElige(ByVal frm As frmPrincipal, ByVal intMilisegundos As Integer, ByVal enuModo As clsDispositivoGrabacion.enuModoEjecucion) As clsDispositivoGrabacion
        Dim clsReproductor As clsDispositivoGrabacion = fntCampo(Of clsAdquisicion)(frm, "_clsAdquisicion").proDispositivoGrabacion
        frm.mnuAdqGraba.PerformClick()
        subEspera(intMilisegundos)
        frm.mnuAdqPara.PerformClick()
        frm.mnuAdqDispositivoGrabacion.PerformClick()
        clsReproductor.proFicheroDatos = Directory.GetFiles(Path.Combine(gstrDirectorioDatos, "GrabacionesBuffer"), "*.BUF").Single()
        clsReproductor.proModoEjecucion = enuModo
        Return clsReproductor
    End Function

    Private Function fntAbrePrincipal() As frmPrincipal
        Dim clsError As New clsError
        Dim frm As New frmPrincipal(clsError)
        Assert.False(clsError.proHayErrores)
        frm.Show()
        _lstPrincipales.Add(frm)
        Return frm
    End Function

    Private Function fntPrincipal() As frmPrincipal
        gstrDirectorioDatos = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(gstrDirectorioDatos)
        For Each strFichero As String In {"V4.0-Licencia.ini", "Adquisición.ini", "V4.0-Ratas.ini"}
            File.Copy(Path.Combine(gstrDirectorioInicial, strFichero), Path.Combine(gstrDirectorioDatos, strFichero))
        Next
        Return fntAbrePrincipal()
    End Function

    Private Shared Sub subEspera(ByVal intMilisegundos As Integer)
        Dim dtmFin As Date = Date.Now.AddMilliseconds(intMilisegundos)
        Do While Date.Now < dtmFin
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub

    ''' <summary>
    ''' Answers, from a timer, the first dialog of type T that opens, after handing it to subAccion.
    ''' </summary>
    Private Shared Sub subResponde(Of T As Form)(ByVal subAccion As Action(Of T), ByVal enuRespuesta As DialogResult)
        Dim tmrRespuesta As New Timer With {.Interval = 100}
        AddHandler tmrRespuesta.Tick,
            Sub()
                Dim frmDialogo As T = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                If frmDialogo Is Nothing Then Return
                tmrRespuesta.Stop()
                subAccion(frmDialogo)
                frmDialogo.DialogResult = enuRespuesta
            End Sub
        tmrRespuesta.Start()
    End Sub

    <Fact>
    Public Sub InicioCreaLaCarpetaDeDatosYAbreLaVentanaPrincipal()
        Dim strDatos As String = Path.Combine(_strHome, "Desktop", "Prácticas Datos", "Ratas 4.0")
        For Each strFichero As String In {"V4.0-Licencia.ini", "Adquisición.ini", "V4.0-Ratas.ini"}
            Assert.True(File.Exists(Path.Combine(strDatos, strFichero)), strFichero)
        Next
        gstrDirectorioDatos = _strDatosInicio
        fntAbrePrincipal()
        Assert.True(Directory.Exists(Path.Combine(strDatos, "GrabacionesBuffer")))
        Assert.Equal("AAAAAAA", gstrLicenciaAtributos)
    End Sub

    <Fact>
    Public Sub AdquisicionDesdeElMenuPintaLaLecturaDelEstimulador()
        Dim frm As frmPrincipal = fntPrincipal()
        frm.cntCanalAmplitud.value = 255
        frm.mnuAdqInicia.PerformClick()
        subEspera(1200)
        frm.mnuAdqPara.PerformClick()
        subEspera(300)
        Dim intMuestras As Integer = fntCampo(Of clsGrafico)(frm, "_clsGrafico").proTrazoMuestras(0)
        Assert.InRange(intMuestras, 60, 140)
        Assert.Equal(5.0F.ToString("0.0") & " V", frm.lblFuerzaCartel.Text)
        Assert.Equal(22.0F.ToString("0.00") & " V", frm.lblAmplitudCartel.Text)

        subPulsaBarra(frm, frm.cmdtbReferenciaFija)
        subEspera(300)
        Assert.Equal(5.0F.ToString("0.0"), frm.tsslDesplazamientoAmplitud.Text)
        Assert.Equal(0.0F.ToString("0.0") & " V", frm.lblFuerzaCartel.Text)
        subPulsaBarra(frm, frm.cmdtbReferenciaBorra)
        Assert.Equal("0", frm.tsslDesplazamientoAmplitud.Text)

        frm.mnuViValores.PerformClick()
        Using frmListado As Form = Application.OpenForms.Cast(Of Form).Last()
            Assert.Equal(intMuestras, frmListado.Controls.OfType(Of ListView).Single().Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub GrabacionSeReproduceEnModoManualYUnPasoAvanzaElMarco()
        Dim frm As frmPrincipal = fntPrincipal()
        Dim clsGrafico As clsGrafico = fntCampo(Of clsGrafico)(frm, "_clsGrafico")
        fntGrabaYElige(frm, 2500, clsDispositivoGrabacion.enuModoEjecucion.gManual)
        frm.mnuAdqInicia.PerformClick()
        Dim intPrimerMarco As Integer = clsGrafico.proTrazoMuestras(2)
        frm.mnuAdqNavDelante.PerformClick()

        Assert.False(frm.mnuAdqGraba.Visible)
        Assert.InRange(intPrimerMarco, 150, 260)
        Assert.Equal(1.0F, clsGrafico.proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.Temporal, 0))
        Assert.InRange(clsGrafico.proTrazoMuestras(2) - intPrimerMarco, intPrimerMarco - 110, intPrimerMarco - 90)
        ' 5 divisions forward from the menu, back from the toolbar, then 1 back.
        frm.mnuAdqNavDelanteX.PerformClick()
        Assert.Equal(6.0F, clsGrafico.proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.Temporal, 0))
        subPulsaBarra(frm, frm.cmdtbNavAtrasX)
        subPulsaBarra(frm, frm.cmdtbNavAtras)
        Assert.Equal(0.0F, clsGrafico.proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.Temporal, 0))
    End Sub

    <Fact>
    Public Sub GrabacionSeReproduceEnContinuoAlRitmoGrabado()
        Dim frm As frmPrincipal = fntPrincipal()
        Dim clsGrafico As clsGrafico = fntCampo(Of clsGrafico)(frm, "_clsGrafico")
        Dim clsReproductor As clsDispositivoGrabacion = fntGrabaYElige(frm, 1000, clsDispositivoGrabacion.enuModoEjecucion.Continuo)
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
        frm.mnuViMoFondoClaro.PerformClick()
        frm.mnuViCursores.PerformClick()
        frm.CntTemporalPropiedades1.cboTiempoUnidades.SelectedIndex = 4
        frm.cntCanalFrecuencia.proCanalTexto = "Frecuencia"
        frm.mnuAdqDispositivoGrabacion.PerformClick()
        ' What the exit does once confirmed, short of its End.
        fntCampo(Of clsAdquisicion)(frm, "_clsAdquisicion").subGuardaConfiguracion()
        GetType(frmPrincipal).GetMethod("subVisualizaFinaliza", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, Nothing)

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
        frm.mnuArcAutoIniciado.PerformClick()
        subFinaliza.Invoke(frm, Nothing)
        frm.mnuArcGuardaConfiguracion.PerformClick()
        frm.mnuViMoFondoClaro.PerformClick()
        subFinaliza.Invoke(frm, Nothing)

        Dim frmLeido As frmPrincipal = fntAbrePrincipal()
        Assert.Equal(frmPrincipal.enuFondo.gOscuro, frmLeido.proFondo)
        Assert.True(frmLeido.proAutoIniciado)
        subEspera(2500)
        Assert.Equal(clsAdquisicion.enuEstado.Visualizando, fntCampo(Of clsAdquisicion)(frmLeido, "_clsAdquisicion").proEstado)
    End Sub

    <Fact>
    Public Sub CursoresZoomGridYFondoActuanSobreElGrafico()
        Dim frm As frmPrincipal = fntPrincipal()
        Dim clsGrafico As clsGrafico = fntCampo(Of clsGrafico)(frm, "_clsGrafico")
        frm.mnuViCursores.PerformClick()
        Assert.True(clsGrafico.proCursorActivo)
        frm.mnuViZoomAutomatico.PerformClick()
        Assert.True(clsGrafico.proZoomActivo)
        Assert.False(clsGrafico.proCursorActivo)
        Assert.False(frm.gbGrupoCursor.Visible)
        frm.rbZoomCanalFrecuencia.Checked = True
        Assert.True(clsGrafico.proEjeZoomFijaId(clsGrafico.enuGrupoEjes.gEjeY, 1))
        Assert.Equal(Color.Blue.ToArgb(), clsGrafico.proZoomColorMarco.ToArgb())

        frm.rbGridCanalAmplitud.Checked = True
        Assert.True(clsGrafico.proEjeGridFijaId(clsGrafico.enuGrupoEjes.gEjeY, 2))
        Assert.False(clsGrafico.proEjeGridFijaId(clsGrafico.enuGrupoEjes.gEjeY, 0))

        frm.mnuViMoFondoClaro.PerformClick()
        Assert.Equal(Color.WhiteSmoke.ToArgb(), clsGrafico.proFondoColor.ToArgb())
        frm.mnuViMoFondoOscuro.PerformClick()
        Assert.Equal(Color.Black.ToArgb(), clsGrafico.proFondoColor.ToArgb())
    End Sub

    <Fact>
    Public Sub ZoomManualYRestauracionDeMaximosYMinimos()
        Dim frm As frmPrincipal = fntPrincipal()
        Dim clsGrafico As clsGrafico = fntCampo(Of clsGrafico)(frm, "_clsGrafico")
        subResponde(Of frmZoomManual)(Sub(frmZoom)
                                          frmZoom.cntFrecuenciaMinimo.proCajaTexto = "10"
                                          frmZoom.cntFrecuenciaMaximo.proCajaTexto = "100"
                                      End Sub, DialogResult.OK)
        frm.mnuViZoomManual.PerformClick()
        Assert.Equal(10.0F, clsGrafico.proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjeY, 1))
        Assert.Equal(100.0F, clsGrafico.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gEjeY, 1))
        frm.mnuViRestauraMaximosMinimos.PerformClick()
        Assert.Equal(0.0F, clsGrafico.proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjeY, 1))
        Assert.Equal(200.0F, clsGrafico.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gEjeY, 1))
    End Sub

    <Fact>
    Public Sub ControlesDeCanalYDeTiempoActuanSobreElGrafico()
        Dim frm As frmPrincipal = fntPrincipal()
        Dim clsGrafico As clsGrafico = fntCampo(Of clsGrafico)(frm, "_clsGrafico")
        Assert.Equal(5, CInt(clsGrafico.proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.Temporal, 0)))
        frm.CntTemporalPropiedades1.cboTiempoUnidades.SelectedIndex = 5
        Assert.Equal(15, CInt(clsGrafico.proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.Temporal, 0)))
        frm.cntCanalFrecuencia.proVisible = False
        Assert.False(clsGrafico.proTrazoVisible(1))
        Assert.False(clsGrafico.proEjeVisible(clsGrafico.enuGrupoEjes.gEjeY, 1))
        frm.cntCanalAmplitud.proGrosorLinea = 3
        Assert.Equal(3, CInt(clsGrafico.proTrazoGrosor(2)))
    End Sub

    <Fact>
    Public Sub AcercaDeMuestraLaVersion()
        Dim frm As frmPrincipal = fntPrincipal()
        Dim strVersion As String = Nothing
        subResponde(Of frmAcercaDe)(Sub(frmAcerca) strVersion = frmAcerca.Plataforma003.Text, DialogResult.OK)
        frm.mnuAydAcercaDe.PerformClick()
        Assert.Equal("Versión 4.0", strVersion)
    End Sub

    <Fact>
    Public Sub SalirSinConfirmarDejaLaVentanaAbierta()
        Dim frm As frmPrincipal = fntPrincipal()
        Dim strPregunta As String = Nothing
        subResponde(Of frmMensaje)(Sub(frmMensaje) strPregunta = frmMensaje.Text, DialogResult.Cancel)
        frm.mnuArcSalir.PerformClick()
        Assert.Equal("frmPrin-Salir aplicación", strPregunta)
        Assert.False(gblnSalidaAplicacion)
        Assert.True(frm.Visible)
    End Sub

End Class
