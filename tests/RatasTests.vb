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
        Assert.InRange(fntCampo(Of clsGrafico)(frm, "_clsGrafico").proTrazoMuestras(0), 60, 140)
        Assert.Equal(5.0F.ToString("0.0") & " V", frm.lblFuerzaCartel.Text)
        Assert.Equal(22.0F.ToString("0.00") & " V", frm.lblAmplitudCartel.Text)
    End Sub

    <Fact>
    Public Sub GrabacionSeReproduceEnModoManualYUnPasoAvanzaElMarco()
        Dim frm As frmPrincipal = fntPrincipal()
        Dim clsGrafico As clsGrafico = fntCampo(Of clsGrafico)(frm, "_clsGrafico")
        Dim clsReproductor As clsDispositivoGrabacion = fntCampo(Of clsAdquisicion)(frm, "_clsAdquisicion").proDispositivoGrabacion
        frm.cntCanalAmplitud.value = 128
        frm.mnuAdqGraba.PerformClick()
        subEspera(2500)
        frm.mnuAdqPara.PerformClick()
        Dim strGrabacion As String = Directory.GetFiles(Path.Combine(gstrDirectorioDatos, "GrabacionesBuffer"), "*.BUF").Single()

        frm.mnuAdqDispositivoGrabacion.PerformClick()
        clsReproductor.proFicheroDatos = strGrabacion
        clsReproductor.proModoEjecucion = clsDispositivoGrabacion.enuModoEjecucion.gManual
        frm.mnuAdqInicia.PerformClick()
        Dim intPrimerMarco As Integer = clsGrafico.proTrazoMuestras(2)
        frm.mnuAdqNavDelante.PerformClick()

        Assert.False(frm.mnuAdqGraba.Visible)
        Assert.InRange(intPrimerMarco, 150, 260)
        Assert.Equal(1.0F, clsGrafico.proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.Temporal, 0))
        Assert.InRange(clsGrafico.proTrazoMuestras(2) - intPrimerMarco, intPrimerMarco - 110, intPrimerMarco - 90)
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
