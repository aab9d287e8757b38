Imports V15_LibClasesVB
Imports V15_LibClasesVB.clsGrafico

''' <summary>
''' The chart stand-in, called as frmPrincipal calls it.
''' </summary>
Public Class GraficoTests
    Implements IDisposable

    Private ReadOnly _frmHuesped As New Form With {.Size = New Size(800, 500)}
    Private ReadOnly _clsError As New clsError
    Private ReadOnly _clsGrafico As clsGrafico

    ''' <summary>
    ''' A chart built the way subVisualizaConfigura builds it: three Y axes and a trace on each.
    ''' </summary>
    Public Sub New()
        Dim pnlGrafico As New Panel With {.Dock = DockStyle.Fill}
        Dim clsGrupo As New clsGraficoPaginaGrupo(_clsError, New clsImagenes("", _clsError), "Prueba", IO.Path.GetTempPath())
        _frmHuesped.Controls.Add(pnlGrafico)
        clsGrupo.subPaginaAnade(_clsError, pnlGrafico, clsGraficoPagina.enuDistribucionGraficos.Vertical)
        clsGrupo.proPagina(0).subGraficoAnade(_clsError, enuTipo.Canal, 0, 0, 0.3, 0.3)
        _clsGrafico = clsGrupo.proPagina(0).proGrafico(0)
        _clsGrafico.subEjeAnade(_clsError, enuGrupoEjes.Y, clsGraficoEje.enuEscalaTipo.ConFondoConEscalaColores)
        _clsGrafico.subEjeAnade(_clsError, enuGrupoEjes.Y, clsGraficoEje.enuEscalaTipo.ConFondoConEscalaColores)
        For Each colTrazo As Color In {Color.Red, Color.Blue, Color.Green}
            _clsGrafico.subTrazoAnade(_clsError, colTrazo, clsGraficoTrazo.enuTipo.Linea, Color.Silver, False, 5, 1, 1, True, enuDatosInstantaneosPosicion.Ultimo)
        Next
        For intEje As Integer = 0 To 2
            _clsGrafico.proTrazoEje(intEje, enuGrupoEjes.Y) = intEje
            _clsGrafico.proEjeTitulo(enuGrupoEjes.Y, intEje) = "Canal " & intEje
            _clsGrafico.proEjeUnidadesUnidadFinal(enuGrupoEjes.Y, intEje) = {5, 200, 22}(intEje)
        Next
        _clsGrafico.proEjeUnidadesUnidadFinal(enuGrupoEjes.Temporal) = 5
        _clsGrafico.proEjeUnidadesNumero(enuGrupoEjes.Temporal, 0) = 5
        _clsGrafico.proBufferDimamicoRapidoTotalMuestras = 50
        _frmHuesped.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _frmHuesped.Dispose()
    End Sub

    Private Sub subAnadeMuestras(ByVal intMuestras As Integer)
        For intMuestra As Integer = 0 To intMuestras - 1
            For intTrazo As Integer = 0 To 2
                _clsGrafico.subTrazoPintaValorDinamico(_clsError, intTrazo, intMuestra * 0.1, intMuestra * (intTrazo + 1))
            Next
        Next
    End Sub

    <Fact>
    Public Sub PuntosSeCuentanHastaVaciarElBufferYUnTrazoInexistenteEsUnError()
        subAnadeMuestras(10)
        Assert.Equal(10, _clsGrafico.proTrazoMuestras(2))
        Assert.False(_clsError.proHayErrores)
        _clsGrafico.subTrazoPintaValorDinamico(_clsError, 3, 1.0, 1.0F)
        Assert.True(_clsError.proHayErrores)
        _clsGrafico.subBufferInicializa(_clsError)
        Assert.Equal(0, _clsGrafico.proTrazoMuestras(0))
    End Sub

    <Fact>
    Public Sub ListadoTieneUnaFilaPorMuestraDelBufferLimitado()
        subAnadeMuestras(80)
        _clsGrafico.subListadoValoresGrafico(_clsError)
        Using frmListado As Form = Application.OpenForms.Cast(Of Form).Last()
            Dim lvwValores As ListView = frmListado.Controls.OfType(Of ListView).Single()
            Assert.Equal(50, lvwValores.Items.Count)
            Assert.Equal("79.000", lvwValores.Items(49).SubItems(1).Text)
            Assert.Equal("237.000", lvwValores.Items(49).SubItems(3).Text)
        End Using
        Assert.Equal(80, _clsGrafico.proTrazoMuestras(0))
    End Sub

    <Fact>
    Public Sub AjusteDeEjeSeAplicaYSeRechazaConMinimoNoMenor()
        _clsGrafico.subEjeAjuste(_clsError, enuGrupoEjes.gEjeY, 1, 10, 150)
        Assert.False(_clsError.proHayErrores)
        _clsGrafico.subEjeAjuste(_clsError, enuGrupoEjes.gEjeY, 1, 150, 150)
        Assert.True(_clsError.proHayErrores)
        Assert.Equal(10.0F, _clsGrafico.proEjeUnidadesUnidadInicial(enuGrupoEjes.gVertical, 1, 0))
        Assert.Equal(150.0F, _clsGrafico.proEjeUnidadesUnidadFinal(enuGrupoEjes.Izquierdo, 1))
    End Sub

    <Fact>
    Public Sub ImagenSeGuardaEnElFormatoDeSuExtension()
        Dim strFichero As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".bmp")
        subAnadeMuestras(20)
        _clsGrafico.subImagenGuarda(_clsError, strFichero)
        Assert.False(_clsError.proHayErrores)
        Using bmpGuardado As New Bitmap(strFichero)
            Assert.Equal(Imaging.ImageFormat.Bmp, bmpGuardado.RawFormat)
            Assert.Equal(_frmHuesped.ClientSize.Width, bmpGuardado.Width)
        End Using
    End Sub

    <Fact>
    Public Sub ImprimeUnaPaginaEnLaImpresoraPDF()
        Dim strCarpeta As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim intAntes As Integer = If(IO.Directory.Exists(strCarpeta), IO.Directory.GetFiles(strCarpeta, "*.pdf").Length, 0)
        subAnadeMuestras(20)
        _clsGrafico.subImprime(_clsError)
        Assert.False(_clsError.proHayErrores)
        Dim dtmLimite As Date = Date.Now.AddSeconds(30)
        Do While Date.Now < dtmLimite AndAlso (Not IO.Directory.Exists(strCarpeta) OrElse IO.Directory.GetFiles(strCarpeta, "*.pdf").Length = intAntes)
            Threading.Thread.Sleep(200)
        Loop
        Assert.True(IO.Directory.GetFiles(strCarpeta, "*.pdf").Length > intAntes)
    End Sub

End Class
