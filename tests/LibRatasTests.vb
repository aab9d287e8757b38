Imports V10_LibRatas
Imports V15_LibClasesVB

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The channel-control library: its settings sections, the time control and the generators.
''' </summary>
Public Class LibRatasTests

    ''' <summary>
    ''' Returns the path of a new temporary file holding strLineas, one per line, written with
    ''' Text.Encoding.Default. The tests use it to hand a hand-written settings section, accented
    ''' keys included, to subConfiguracionLee.
    ''' </summary>
    Private Shared Function fntFicheroTemporal(ParamArray strLineas() As String) As String
        Dim strFichero As String = IO.Path.GetTempFileName()
        IO.File.WriteAllLines(strFichero, strLineas, Text.Encoding.Default)
        Return strFichero
    End Function

    ''' <summary>
    ''' proId picks the section the channel reads and writes, so fntCanal(1) pairs with the
    ''' [Visualiza-Canal1] sections below. subAjustaImagenes gives the channel an image set with an
    ''' empty path and its own clsError. DialogoDelCanalCambiaSuGenerador later finds that same
    ''' image set on proGeneradorClase.proImagenes.
    ''' </summary>
    Private Shared Function fntCanal(ByVal shtId As Short) As cntCanal
        Dim cntCanal As New cntCanal With {.proId = shtId}
        cntCanal.subAjustaImagenes(New clsError, New clsImagenes("", New clsError))
        Return cntCanal
    End Function

    <Fact>
    Public Sub CanalConGeneradorVuelveIgualDeSuSeccion()
        Dim clsError As New clsError
        ' A full section with its generator on. The assertions below expect "Generador Tipo=1" to
        ' come back as gRadial, and the colour integers to come back as the same ARGB values.
        Dim strOrigen As String = fntFicheroTemporal("[Visualiza-Canal1]", "Color=-65536", "Fondo Color=-16777216", "Barra Color=-16711936",
                                                     "Grosor Línea=3", "Texto Canal=Frecuencia (Hz)", "Pulsaciones Retardo=80", "Visible=-1",
                                                     "Generador Activo=-1", "Generador Tipo=1", "Valor Base=3", "Radio=10", "Periodo (sg)=2")
        ' GetTempFileName creates the file empty. Deleting it before subConfiguracionGuarda makes
        ' the save create the file itself, so the copy holds only what the channel writes.
        Dim strCopia As String = IO.Path.GetTempFileName()
        Dim cntLeido As cntCanal = fntCanal(1)
        cntLeido.subConfiguracionLee(clsError, strOrigen)
        IO.File.Delete(strCopia)
        cntLeido.subConfiguracionGuarda(clsError, strCopia)
        Dim cntCopia As cntCanal = fntCanal(1)
        cntCopia.subConfiguracionLee(clsError, strCopia)

        Assert.False(clsError.proHayErrores)
        ' The channel read from the hand-written section and the one read back from its rewritten
        ' copy must agree on every value, which makes this a round trip through both the read and
        ' the save.
        For Each cntCanal As cntCanal In {cntLeido, cntCopia}
            Assert.Equal(clsGeneradorFunciones.enuTipo.gRadial, cntCanal.proGeneradorClase.proTipo)
            Assert.True(cntCanal.proGeneradorActivo)
            Assert.Equal(Color.FromArgb(-65536).ToArgb(), cntCanal.proColor.ToArgb())
            Assert.Equal(3, CInt(cntCanal.proGrosorLinea))
            Assert.Equal("Frecuencia (Hz)", cntCanal.proCanalTexto)
            Assert.Equal(80, cntCanal.proPulsacionesRetardo)
            ' With the generator active, value(t) comes from it rather than from the bar. The
            ' expected value is 13 at t = 1 for the section's base 3, radius 10 and period 2,
            ' compared to 3 decimal places.
            Assert.Equal(13.0F, cntCanal.value(1.0F), 3)
        Next
        ' With its generator off, the channel gives its bar's value.
        cntLeido.proGeneradorActivo = False
        ' Maximum is set before value so that 40 lies within the bar's range, whatever the default
        ' range is.
        cntLeido.Maximum = 255
        cntLeido.value = 40
        Assert.Equal(40.0F, cntLeido.value(1.0F))
    End Sub

    <Fact>
    Public Sub CanalSimpleVuelveIgualDeSuSeccion()
        Dim clsError As New clsError
        Dim strFichero As String = IO.Path.GetTempFileName()
        Dim cntOrigen As New cntCanalSimple With {.proId = 0, .proColor = Color.Orange, .proFondoColor = Color.Navy, .proGrosorLinea = 4, .proCanalTexto = "Fuerza (V)", .proVisible = False}
        ' The destination has the same proId 0 as the source, so it reads the very section the
        ' source saved.
        Dim cntDestino As New cntCanalSimple With {.proId = 0}
        ' As above, the empty temporary file is removed so the save starts from no file.
        IO.File.Delete(strFichero)
        cntOrigen.subConfiguracionGuarda(clsError, strFichero)
        cntDestino.subConfiguracionLee(clsError, strFichero)

        Assert.False(clsError.proHayErrores)
        Assert.Equal(Color.Orange.ToArgb(), cntDestino.proColor.ToArgb())
        Assert.Equal(Color.Navy.ToArgb(), cntDestino.proFondoColor.ToArgb())
        Assert.Equal(4, CInt(cntDestino.proGrosorLinea))
        Assert.Equal("Fuerza (V)", cntDestino.proCanalTexto)
        Assert.False(cntDestino.proVisible)
    End Sub

    <Fact>
    Public Sub TemporalVuelveIgualDeSuSeccion()
        Dim clsError As New clsError
        Dim strFichero As String = IO.Path.GetTempFileName()
        Dim cntOrigen As New cntTemporalPropiedades With {.proTextoColor = Color.Yellow, .proTextoFondoColor = Color.Black, .proBordeColor = Color.Olive,
                                                          .proTiempoDivisionEscala = cntTemporalPropiedades.enuEscala.g250ms,
                                                          .proTiempoNumeroUnidades = cntTemporalPropiedades.enuUnidades.g15}
        Dim cntDestino As New cntTemporalPropiedades
        IO.File.Delete(strFichero)
        cntOrigen.subConfiguracionGuarda(clsError, strFichero)
        cntDestino.subConfiguracionLee(clsError, strFichero)

        Assert.False(clsError.proHayErrores)
        Assert.Equal(Color.Olive.ToArgb(), cntDestino.proBordeColor.ToArgb())
        ' g250ms comes back in seconds, as 0.25. g15 comes back as the plain count 15.
        Assert.Equal(0.25F, cntDestino.proTiempoDivisionValor)
        Assert.Equal(15, CInt(cntDestino.proTiempoNumeroUnidadesValor))
    End Sub

    <Fact>
    Public Sub BotonesDeEscalaSeDetienenEn10msY50sg()
        Dim cntTiempo As New cntTemporalPropiedades With {.proInterrupciones = True}
        Dim lstOrigenes As New List(Of cntTemporalPropiedades.enuInterrupcion)
        ' lstOrigenes keeps, in order, the enuInterrupcion origin of each
        ' evtPropiedadesModificadas. This lets the test check which change raised each event.
        AddHandler cntTiempo.evtPropiedadesModificadas, Sub(c, enuOrigen) lstOrigenes.Add(enuOrigen)
        ' The control is hosted in a shown form because Button.PerformClick only clicks a button
        ' that can be selected, which needs a visible parent.
        Using frmHuesped As New Form
            frmHuesped.Controls.Add(cntTiempo)
            frmHuesped.Show()
            ' Fifteen clicks are more than the scale has steps, so from any starting scale it
            ' reaches its top of 50 sg. There the up button must have disabled itself.
            For intI As Integer = 1 To 15
                cntTiempo.cmdTiempoEscalaSube.PerformClick()
            Next
            Assert.Equal(50.0F, cntTiempo.proTiempoDivisionValor)
            Assert.False(cntTiempo.cmdTiempoEscalaSube.Enabled)
            For intI As Integer = 1 To 15
                cntTiempo.cmdTiempoEscalaBaja.PerformClick()
            Next
            Assert.Equal(0.01F, cntTiempo.proTiempoDivisionValor)
            Assert.False(cntTiempo.cmdTiempoEscalaBaja.Enabled)
            ' Set straight from one end to the other, as a configuration read may do.
            cntTiempo.proTiempoDivisionEscala = cntTemporalPropiedades.enuEscala.gMaximo
            Assert.True(cntTiempo.cmdTiempoEscalaBaja.Enabled)
            Assert.Contains(cntTemporalPropiedades.enuInterrupcion.gEscala, lstOrigenes)

            ' Index 4 of the units list gives 10 units. AjustesEscritosAlSalirSeLeenIgual relies
            ' on the same mapping, and index 5 gives 15 in
            ' ControlesDeCanalYDeTiempoActuanSobreElGrafico.
            cntTiempo.cboTiempoUnidades.SelectedIndex = 4
            Assert.Equal(10, CInt(cntTiempo.proTiempoNumeroUnidadesValor))
            Assert.Equal(cntTemporalPropiedades.enuInterrupcion.gUnidades, lstOrigenes.Last())
        End Using
    End Sub

    <Fact>
    Public Sub DialogoDelCanalCambiaSuGenerador()
        Dim cntCanal As cntCanal = fntCanal(1)
        ' The image set is taken before the dialog so the test can check that the generator keeps
        ' the same object after its type changes.
        Dim clsImagenes As clsImagenes = cntCanal.proGeneradorClase.proImagenes
        Using frmHuesped As New Form
            frmHuesped.Controls.Add(cntCanal)
            frmHuesped.Show()
            ' The answer must be armed before the click. The click opens frmCanalPropiedades
            ' modally and does not return until the dialog closes, and the timer fires inside that
            ' dialog's message loop. Index 2 of cntGenerador is expected to give gSenoidal.
            RatasTests.subResponde(Of frmCanalPropiedades)(Sub(frmPropiedades)
                                                               frmPropiedades.proGeneradorActivo = True
                                                               frmPropiedades.cntGenerador.SelectedIndex = 2
                                                           End Sub, DialogResult.OK)
            cntCanal.cmdCanalPropiedades.PerformClick()
        End Using
        Assert.True(cntCanal.proGeneradorActivo)
        Assert.Equal(clsGeneradorFunciones.enuTipo.gSenoidal, cntCanal.proGeneradorClase.proTipo)
        Assert.Same(clsImagenes, cntCanal.proGeneradorClase.proImagenes)
    End Sub

    <Fact>
    Public Sub ValorIlegibleYSeccionAusenteVanAClsError()
        Dim clsErrorIlegible As New clsError
        Dim clsErrorAusente As New clsError
        Dim cntCanal As cntCanal = fntCanal(1)
        ' "rojo" is not a number, so reading the colour must report an error into clsErrorIlegible
        ' rather than fail silently.
        cntCanal.subConfiguracionLee(clsErrorIlegible, fntFicheroTemporal("[Visualiza-Canal1]", "Color=rojo"))
        ' The file holds only [Visualiza-Temporal1] with a single key, and the read must report an
        ' error into clsErrorAusente.
        Call New cntTemporalPropiedades().subConfiguracionLee(clsErrorAusente, fntFicheroTemporal("[Visualiza-Temporal1]", "Escala=3"))
        Assert.True(clsErrorIlegible.proHayErrores)
        Assert.True(clsErrorAusente.proHayErrores)
    End Sub

End Class
