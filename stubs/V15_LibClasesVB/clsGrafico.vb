''' <summary>
''' Stand-in for the chart of V15_LibClasesVB, which is not to be had (a renderer). It keeps what
''' the program sets and draws it in its page's panel: background and frame, the time axis from its
''' first to its last unit with a grid line at each, each visible Y axis with its title and scale,
''' the grid of the chosen Y axis and each visible trace through its buffered points. While the
''' latest point lies past the time axis' last unit, the window moves on by whole screens. It also
''' gives the cursor, the zoom by dragging, the listing of the buffered values, the drawing saved as
''' an image, and printing.
''' </summary>
Public Class clsGrafico

    Public Enum enuGrupoEjes
        X
        Y
    End Enum
    Public Enum enuTipo
        Canal
    End Enum
    Public Enum enuDatosInstantaneosPosicion
        Ultimo
    End Enum

    Private Const CONST_ANCHO_ESCALA As Integer = 60
    Private Const CONST_MARGEN As Integer = 24

    Private ReadOnly _clsPagina As clsGraficoPagina
    Private ReadOnly _strNombre As String
    Private ReadOnly _clsEjeX As New clsGraficoEje
    Private ReadOnly _lstEjesY As New List(Of clsGraficoEje) From {New clsGraficoEje}
    Private ReadOnly _lstTrazos As New List(Of clsGraficoTrazo)
    Private ReadOnly _fntEscala As New Font("Tahoma", 8)
    Private WithEvents docImpresion As New Printing.PrintDocument
    Private WithEvents tmrRepintado As New Timer With {.Interval = 50, .Enabled = True}
    Private _blnRepintar As Boolean
    Private _dblUltimoTiempo As Double = Double.MinValue
    Private _intCursorX As Integer = -1
    Private _ptZoomInicio As Point?
    Private _rctZoom As Rectangle

    Friend Sub New(ByVal clsPagina As clsGraficoPagina, ByVal strNombre As String)
        _clsPagina = clsPagina
        _strNombre = strNombre
        docImpresion.DocumentName = strNombre
        AddHandler clsPagina.proPanel.Paint, AddressOf pnlPanel_Paint
        AddHandler clsPagina.proPanel.Resize, Sub() subRepinta()
        AddHandler clsPagina.proPanel.MouseMove, AddressOf pnlPanel_MouseMove
        AddHandler clsPagina.proPanel.MouseDown, AddressOf pnlPanel_MouseDown
        AddHandler clsPagina.proPanel.MouseUp, AddressOf pnlPanel_MouseUp
    End Sub

#Region "Propiedades"
    Public Property proTitulo() As String = ""
    Public Property proTituloColor() As Color = Color.White
    Public Property proFondoColor() As Color = Color.Black
    Public Property proMarcoColor() As Color = Color.Black
    Public Property proPintadoZonaTrazosMarco() As Boolean
    Public Property proPintadoZonaTrazosMarcoColor() As Color = Color.White
    Public Property proMenuContextualActivo() As Boolean
    Public Property proDibujoLibreProfundidad() As Integer
    Public Property proDibujoLibreActivo() As Boolean
    Public Property proTrazoGuardaValores() As Boolean
    Public Property proCursorActivo() As Boolean
    Public Property proCursorInterrupcionesActivo() As Boolean
    Public Property proCursorTipoLetra() As Font = New Font("Tahoma", 10)
    Public Property proCursorColor() As Color = Color.White
    Public Property proZoomActivo() As Boolean
    Public Property proZoomColorMarco() As Color = Color.White
    ''' <summary>
    ''' How many of the latest points each trace keeps.
    ''' </summary>
    Public Property proBufferDimamicoRapidoTotalMuestras() As Integer = 3000

    ''' <summary>
    ''' The time axis (X group, axis 0) or the Y axis of that number.
    ''' </summary>
    Private Function fntEje(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As clsGraficoEje
        Return If(enuGrupo = enuGrupoEjes.X, _clsEjeX, _lstEjesY(intEje))
    End Function

    Public Property proEjeTitulo(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As String
        Get
            Return fntEje(enuGrupo, intEje).strTitulo
        End Get
        Set(ByVal value As String)
            fntEje(enuGrupo, intEje).strTitulo = value
        End Set
    End Property
    Public Property proEjeTituloTipoLetra(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Font
        Get
            Return fntEje(enuGrupo, intEje).fntTituloTipoLetra
        End Get
        Set(ByVal value As Font)
            fntEje(enuGrupo, intEje).fntTituloTipoLetra = value
        End Set
    End Property
    Public Property proEjeTituloColor(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Color
        Get
            Return fntEje(enuGrupo, intEje).colTitulo
        End Get
        Set(ByVal value As Color)
            fntEje(enuGrupo, intEje).colTitulo = value
        End Set
    End Property
    Public Property proEjeEscalaColorTexto(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Color
        Get
            Return fntEje(enuGrupo, intEje).colEscalaTexto
        End Get
        Set(ByVal value As Color)
            fntEje(enuGrupo, intEje).colEscalaTexto = value
        End Set
    End Property
    Public Property proEjeEscalaColor(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Color
        Get
            Return fntEje(enuGrupo, intEje).colEscala
        End Get
        Set(ByVal value As Color)
            fntEje(enuGrupo, intEje).colEscala = value
        End Set
    End Property
    Public Property proEjeEscalaTipo(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As clsGraficoEje.enuEscalaTipo
        Get
            Return fntEje(enuGrupo, intEje).enuEscala
        End Get
        Set(ByVal value As clsGraficoEje.enuEscalaTipo)
            fntEje(enuGrupo, intEje).enuEscala = value
        End Set
    End Property
    Public Property proEjeGridUnidadesTipo(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As clsGraficoEje.enuGridTipo
        Get
            Return fntEje(enuGrupo, intEje).enuGridUnidades
        End Get
        Set(ByVal value As clsGraficoEje.enuGridTipo)
            fntEje(enuGrupo, intEje).enuGridUnidades = value
        End Set
    End Property
    Public Property proEjeGridUnidadesVisible(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Boolean
        Get
            Return fntEje(enuGrupo, intEje).blnGridUnidades
        End Get
        Set(ByVal value As Boolean)
            fntEje(enuGrupo, intEje).blnGridUnidades = value
        End Set
    End Property
    Public Property proEjeGridUnidadesColor(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Color
        Get
            Return fntEje(enuGrupo, intEje).colGridUnidades
        End Get
        Set(ByVal value As Color)
            fntEje(enuGrupo, intEje).colGridUnidades = value
        End Set
    End Property
    Public Property proEjeGridEntreUnidadesTipo(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As clsGraficoEje.enuGridTipo
        Get
            Return fntEje(enuGrupo, intEje).enuGridEntreUnidades
        End Get
        Set(ByVal value As clsGraficoEje.enuGridTipo)
            fntEje(enuGrupo, intEje).enuGridEntreUnidades = value
        End Set
    End Property
    Public Property proEjeGridEntreUnidadesVisible(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Boolean
        Get
            Return fntEje(enuGrupo, intEje).blnGridEntreUnidades
        End Get
        Set(ByVal value As Boolean)
            fntEje(enuGrupo, intEje).blnGridEntreUnidades = value
        End Set
    End Property
    Public Property proEjeGridEntreUnidadesColor(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Color
        Get
            Return fntEje(enuGrupo, intEje).colGridEntreUnidades
        End Get
        Set(ByVal value As Color)
            fntEje(enuGrupo, intEje).colGridEntreUnidades = value
        End Set
    End Property
    ''' <summary>
    ''' The number of divisions of the axis' scale and grid.
    ''' </summary>
    Public Property proEjeUnidadesNumero(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Short
        Get
            Return fntEje(enuGrupo, intEje).shtUnidadesNumero
        End Get
        Set(ByVal value As Short)
            fntEje(enuGrupo, intEje).shtUnidadesNumero = value
        End Set
    End Property
    Public Property proEjeUnidadesNumeroDigitosPrecision(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer, Optional ByVal intPagina As Integer = 0) As Integer
        Get
            Return fntEje(enuGrupo, intEje).intDigitosPrecision
        End Get
        Set(ByVal value As Integer)
            fntEje(enuGrupo, intEje).intDigitosPrecision = value
        End Set
    End Property
    Public Property proEjeUnidadesUnidadInicial(ByVal enuGrupo As enuGrupoEjes, Optional ByVal intEje As Integer = 0, Optional ByVal intPagina As Integer = 0) As Single
        Get
            Return fntEje(enuGrupo, intEje).sngUnidadInicial
        End Get
        Set(ByVal value As Single)
            fntEje(enuGrupo, intEje).sngUnidadInicial = value
        End Set
    End Property
    Public Property proEjeUnidadesUnidadFinal(ByVal enuGrupo As enuGrupoEjes, Optional ByVal intEje As Integer = 0, Optional ByVal intPagina As Integer = 0) As Single
        Get
            Return fntEje(enuGrupo, intEje).sngUnidadFinal
        End Get
        Set(ByVal value As Single)
            fntEje(enuGrupo, intEje).sngUnidadFinal = value
        End Set
    End Property
    Public Property proEjeVisible(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Boolean
        Get
            Return fntEje(enuGrupo, intEje).blnVisible
        End Get
        Set(ByVal value As Boolean)
            fntEje(enuGrupo, intEje).blnVisible = value
        End Set
    End Property
    ''' <summary>
    ''' The grid is drawn for the first Y axis that has this set (axis 0 when none has).
    ''' </summary>
    Public Property proEjeGridFijaId(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Boolean
        Get
            Return fntEje(enuGrupo, intEje).blnGridFija
        End Get
        Set(ByVal value As Boolean)
            fntEje(enuGrupo, intEje).blnGridFija = value
        End Set
    End Property
    ''' <summary>
    ''' The cursor shows the value of the trace drawn on the first Y axis that has this set.
    ''' </summary>
    Public Property proEjeCursorFijaId(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Boolean
        Get
            Return fntEje(enuGrupo, intEje).blnCursorFija
        End Get
        Set(ByVal value As Boolean)
            fntEje(enuGrupo, intEje).blnCursorFija = value
        End Set
    End Property
    ''' <summary>
    ''' Dragging a rectangle sets the range of the first Y axis that has this set.
    ''' </summary>
    Public Property proEjeZoomFijaId(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Boolean
        Get
            Return fntEje(enuGrupo, intEje).blnZoomFija
        End Get
        Set(ByVal value As Boolean)
            fntEje(enuGrupo, intEje).blnZoomFija = value
        End Set
    End Property

    Public Property proTrazoColor(ByVal intTrazo As Integer) As Color
        Get
            Return _lstTrazos(intTrazo).colColor
        End Get
        Set(ByVal value As Color)
            _lstTrazos(intTrazo).colColor = value
        End Set
    End Property
    Public Property proTrazoGrosor(ByVal intTrazo As Integer) As Short
        Get
            Return _lstTrazos(intTrazo).shtGrosor
        End Get
        Set(ByVal value As Short)
            _lstTrazos(intTrazo).shtGrosor = value
        End Set
    End Property
    Public Property proTrazoVisible(ByVal intTrazo As Integer) As Boolean
        Get
            Return _lstTrazos(intTrazo).blnVisible
        End Get
        Set(ByVal value As Boolean)
            _lstTrazos(intTrazo).blnVisible = value
        End Set
    End Property
    ''' <summary>
    ''' The points added to the trace since the buffer was last emptied.
    ''' </summary>
    Public ReadOnly Property proTrazoMuestras(ByVal intTrazo As Integer) As Integer
        Get
            Return _lstTrazos(intTrazo).intMuestras
        End Get
    End Property
    ''' <summary>
    ''' The Y axis the trace is drawn on; there is one time axis.
    ''' </summary>
    Public Property proTrazoEje(ByVal intTrazo As Integer, ByVal enuGrupo As enuGrupoEjes) As Integer
        Get
            Return If(enuGrupo = enuGrupoEjes.X, 0, _lstTrazos(intTrazo).intEje)
        End Get
        Set(ByVal value As Integer)
            If enuGrupo = enuGrupoEjes.Y Then _lstTrazos(intTrazo).intEje = value
        End Set
    End Property
#End Region

#Region "Ejes, trazos y valores"
    Public Sub subEjeAnade(ByVal clsError As clsError, ByVal enuGrupo As enuGrupoEjes, ByVal enuEscalaTipo As clsGraficoEje.enuEscalaTipo)
        _lstEjesY.Add(New clsGraficoEje With {.enuEscala = enuEscalaTipo})
    End Sub

    Public Sub subTrazoAnade(ByVal clsError As clsError, ByVal colColor As Color, ByVal enuTipo As clsGraficoTrazo.enuTipo, ByVal colMarca As Color,
                             ByVal blnMarcas As Boolean, ByVal intMarcaTamano As Integer, ByVal intGrosor As Integer, ByVal intPaso As Integer,
                             ByVal blnVisible As Boolean, ByVal enuPosicion As enuDatosInstantaneosPosicion)
        _lstTrazos.Add(New clsGraficoTrazo With {.colColor = colColor, .shtGrosor = CShort(intGrosor), .blnVisible = blnVisible})
    End Sub

    ''' <summary>
    ''' Sets an axis' range; the minimum must lie below the maximum.
    ''' </summary>
    Public Sub subEjeAjuste(ByVal clsError As clsError, ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer, ByVal sngMinimo As Single, ByVal sngMaximo As Single)
        If sngMinimo >= sngMaximo Then
            clsError.subAnadeMensaje("clsGrafico: el mínimo (" & sngMinimo & ") del eje " & intEje & " no es menor que su máximo (" & sngMaximo & ")")
            Return
        End If
        fntEje(enuGrupo, intEje).sngUnidadInicial = sngMinimo
        fntEje(enuGrupo, intEje).sngUnidadFinal = sngMaximo
    End Sub

    Public Sub subBufferInicializa(ByVal clsError As clsError)
        For Each clsTrazo As clsGraficoTrazo In _lstTrazos
            clsTrazo.lstPuntos.Clear()
            clsTrazo.intMuestras = 0
        Next
        _dblUltimoTiempo = Double.MinValue
        subRepinta()
    End Sub

    ''' <summary>
    ''' Adds a point to a trace's buffer, at a time in the time axis' units, and draws it.
    ''' </summary>
    Public Sub subTrazoPintaValorDinamico(ByVal clsError As clsError, ByVal intTrazo As Integer, ByVal dblTiempo As Double, ByVal sngValor As Single)
        If intTrazo < 0 OrElse intTrazo >= _lstTrazos.Count Then
            clsError.subAnadeMensaje("clsGrafico: no existe el trazo " & intTrazo)
            Return
        End If
        _lstTrazos(intTrazo).subAnade(dblTiempo, sngValor, proBufferDimamicoRapidoTotalMuestras)
        _dblUltimoTiempo = dblTiempo
        _blnRepintar = True
    End Sub

    Public Sub subPintaActualiza(ByVal clsError As clsError)
        subRepinta()
    End Sub

    Public Sub subListadoValoresGrafico(ByVal clsError As clsError)
        Dim frmListado As New Form With {.Text = "Valores - " & _strNombre, .Size = New Size(520, 420)}
        Dim lvwValores As New ListView With {.View = View.Details, .Dock = DockStyle.Fill, .FullRowSelect = True, .GridLines = True}
        lvwValores.Columns.Add("Tiempo", 90)
        For Each clsTrazo As clsGraficoTrazo In _lstTrazos
            lvwValores.Columns.Add(_lstEjesY(clsTrazo.intEje).strTitulo, 110)
        Next
        If _lstTrazos.Count > 0 Then
            For intPunto As Integer = 0 To _lstTrazos(0).lstPuntos.Count - 1
                Dim itmFila As New ListViewItem(_lstTrazos(0).lstPuntos(intPunto).dblTiempo.ToString("0.000"))
                For Each clsTrazo As clsGraficoTrazo In _lstTrazos
                    itmFila.SubItems.Add(If(intPunto < clsTrazo.lstPuntos.Count, clsTrazo.lstPuntos(intPunto).sngValor.ToString("0.000"), ""))
                Next
                lvwValores.Items.Add(itmFila)
            Next
        End If
        frmListado.Controls.Add(lvwValores)
        frmListado.Show()
    End Sub
#End Region

#Region "Imagen e impresión"
    Private Shared Sub subEjecuta(ByVal clsError As clsError, ByVal accion As Action)
        Try
            accion()
        Catch excepcion As Exception
            clsError.subAnadeMensaje(excepcion)
        End Try
    End Sub

    Public Sub subImagenGuardaComo(ByVal clsError As clsError)
        Using dlgGuarda As New SaveFileDialog With {.Filter = "PNG (*.png)|*.png|BMP (*.bmp)|*.bmp|JPEG (*.jpg)|*.jpg", .FileName = _strNombre}
            If dlgGuarda.ShowDialog() = DialogResult.OK Then subImagenGuarda(clsError, dlgGuarda.FileName)
        End Using
    End Sub

    ''' <summary>
    ''' Saves the graph as drawn, as PNG, BMP or JPEG after the file's extension.
    ''' </summary>
    Friend Sub subImagenGuarda(ByVal clsError As clsError, ByVal strFichero As String)
        subEjecuta(clsError, Sub()
                                 Dim rctArea As Rectangle = _clsPagina.fntArea(Me)
                                 Using bmpImagen As New Bitmap(Math.Max(1, rctArea.Width), Math.Max(1, rctArea.Height))
                                     Using g As Graphics = Graphics.FromImage(bmpImagen)
                                         subDibuja(g, New Rectangle(Point.Empty, bmpImagen.Size), False)
                                     End Using
                                     ' Through a managed stream, which takes the program's "\" paths under Mono.
                                     Using fsImagen As New IO.FileStream(strFichero, IO.FileMode.Create)
                                         Select Case IO.Path.GetExtension(strFichero).ToLowerInvariant()
                                             Case ".bmp"
                                                 bmpImagen.Save(fsImagen, Imaging.ImageFormat.Bmp)
                                             Case ".jpg", ".jpeg"
                                                 bmpImagen.Save(fsImagen, Imaging.ImageFormat.Jpeg)
                                             Case Else
                                                 bmpImagen.Save(fsImagen, Imaging.ImageFormat.Png)
                                         End Select
                                     End Using
                                 End Using
                             End Sub)
    End Sub

    Public Sub subImprimeVistaPreliminar(ByVal clsError As clsError)
        subEjecuta(clsError, Sub()
                                 ' The preview leaves its own controller on the document: the printer's is put back.
                                 Dim ctlImpresora As Printing.PrintController = docImpresion.PrintController
                                 Using dlgVista As New PrintPreviewDialog With {.Document = docImpresion}
                                     dlgVista.ShowDialog()
                                 End Using
                                 docImpresion.PrintController = ctlImpresora
                             End Sub)
    End Sub

    Public Sub subImprimePropiedades(ByVal clsError As clsError)
        subEjecuta(clsError, Sub()
                                 Using dlgPagina As New PageSetupDialog With {.Document = docImpresion}
                                     dlgPagina.ShowDialog()
                                 End Using
                             End Sub)
    End Sub

    Public Sub subImprimeComo(ByVal clsError As clsError)
        subEjecuta(clsError, Sub()
                                 Using dlgImprime As New PrintDialog With {.Document = docImpresion}
                                     If dlgImprime.ShowDialog() = DialogResult.OK Then docImpresion.Print()
                                 End Using
                             End Sub)
    End Sub

    Public Sub subImprime(ByVal clsError As clsError)
        subEjecuta(clsError, AddressOf docImpresion.Print)
    End Sub

    Private Sub docImpresion_PrintPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs) Handles docImpresion.PrintPage
        subDibuja(e.Graphics, e.MarginBounds, False)
    End Sub
#End Region

#Region "Dibujo"
    Private Sub subRepinta()
        _clsPagina.proPanel.Invalidate()
    End Sub

    Private Sub tmrRepintado_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrRepintado.Tick
        If _blnRepintar Then subRepinta()
        _blnRepintar = False
    End Sub

    ''' <summary>
    ''' The zone of the traces inside the graph's area: the Y scales stand at its left.
    ''' </summary>
    Private Function fntZona(ByVal rctArea As Rectangle) As Rectangle
        Dim intIzquierda As Integer = CONST_ANCHO_ESCALA * _lstEjesY.Where(Function(clsEje) clsEje.blnVisible).Count() + 10
        Return New Rectangle(rctArea.Left + intIzquierda, rctArea.Top + CONST_MARGEN, rctArea.Width - intIzquierda - 20, rctArea.Height - 2 * CONST_MARGEN)
    End Function

    ''' <summary>
    ''' The Y axis chosen by a flag, axis 0 when none has it.
    ''' </summary>
    Private Function fntEjeFijado(ByVal fntFijado As Func(Of clsGraficoEje, Boolean)) As clsGraficoEje
        Return If(_lstEjesY.FirstOrDefault(fntFijado), _lstEjesY(0))
    End Function

    ''' <summary>
    ''' The time window shown: the time axis' units, moved on by whole screens while the latest
    ''' point lies past its last unit.
    ''' </summary>
    Private Sub subVentanaTemporal(ByRef dblInicio As Double, ByRef dblFin As Double)
        Dim dblAncho As Double = _clsEjeX.sngUnidadFinal - _clsEjeX.sngUnidadInicial
        dblInicio = _clsEjeX.sngUnidadInicial
        If dblAncho > 0 AndAlso _dblUltimoTiempo > _clsEjeX.sngUnidadFinal Then
            dblInicio += Math.Floor((_dblUltimoTiempo - dblInicio) / dblAncho) * dblAncho
        End If
        dblFin = dblInicio + dblAncho
    End Sub

    Private Sub subDibuja(ByVal g As Graphics, ByVal rctArea As Rectangle, ByVal blnPantalla As Boolean)
        Dim rctZona As Rectangle = fntZona(rctArea)
        Dim dblInicio, dblFin As Double
        Dim sfCentro As New StringFormat With {.Alignment = StringAlignment.Center}
        Dim sfDerecha As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center}
        Using brsFondo As New SolidBrush(proFondoColor), penMarco As New Pen(proMarcoColor), brsTitulo As New SolidBrush(proTituloColor)
            g.FillRectangle(brsFondo, rctArea)
            g.DrawRectangle(penMarco, rctArea.X, rctArea.Y, rctArea.Width - 1, rctArea.Height - 1)
            g.DrawString(proTitulo, _fntEscala, brsTitulo, New RectangleF(rctArea.Left, rctArea.Top + 4, rctArea.Width, CONST_MARGEN), sfCentro)
        End Using
        If rctZona.Width < 10 OrElse rctZona.Height < 10 Then Return
        subVentanaTemporal(dblInicio, dblFin)

        'Eje temporal y su grid, en cada unidad
        Dim intDivisiones As Integer = Math.Max(1, CInt(Math.Round(dblFin - dblInicio)))
        Using penGrid As Pen = clsGraficoEje.penGrid(_clsEjeX.colGridUnidades, _clsEjeX.enuGridUnidades),
              penEntre As Pen = clsGraficoEje.penGrid(_clsEjeX.colGridEntreUnidades, _clsEjeX.enuGridEntreUnidades),
              brsEscala As New SolidBrush(_clsEjeX.colEscalaTexto)
            For intI As Integer = 0 To intDivisiones
                Dim sngX As Single = rctZona.Left + CSng(intI * rctZona.Width / intDivisiones)
                If _clsEjeX.blnGridUnidades Then g.DrawLine(penGrid, sngX, rctZona.Top, sngX, rctZona.Bottom)
                If _clsEjeX.blnGridEntreUnidades AndAlso intI < intDivisiones Then
                    g.DrawLine(penEntre, sngX + CSng(rctZona.Width / intDivisiones / 2), rctZona.Top, sngX + CSng(rctZona.Width / intDivisiones / 2), rctZona.Bottom)
                End If
                g.DrawString(_clsEjeX.fntTextoValor(dblInicio + intI * (dblFin - dblInicio) / intDivisiones), _fntEscala, brsEscala, New RectangleF(sngX - 40, rctZona.Bottom + 4, 80, CONST_MARGEN), sfCentro)
            Next
        End Using

        'Grid del eje Y elegido
        Dim clsEjeGrid As clsGraficoEje = fntEjeFijado(Function(clsEje) clsEje.blnGridFija)
        intDivisiones = Math.Max(1, CInt(clsEjeGrid.shtUnidadesNumero))
        Using penGrid As Pen = clsGraficoEje.penGrid(clsEjeGrid.colGridUnidades, clsEjeGrid.enuGridUnidades),
              penEntre As Pen = clsGraficoEje.penGrid(clsEjeGrid.colGridEntreUnidades, clsEjeGrid.enuGridEntreUnidades)
            For intI As Integer = 0 To intDivisiones
                Dim sngY As Single = rctZona.Bottom - CSng(intI * rctZona.Height / intDivisiones)
                If clsEjeGrid.blnGridUnidades Then g.DrawLine(penGrid, rctZona.Left, sngY, rctZona.Right, sngY)
                If clsEjeGrid.blnGridEntreUnidades AndAlso intI < intDivisiones Then
                    g.DrawLine(penEntre, rctZona.Left, sngY - CSng(rctZona.Height / intDivisiones / 2), rctZona.Right, sngY - CSng(rctZona.Height / intDivisiones / 2))
                End If
            Next
        End Using

        'Escalas de los ejes Y visibles, de derecha a izquierda
        Dim intColumna As Integer = 0
        For Each clsEje As clsGraficoEje In _lstEjesY.Where(Function(clsVisible) clsVisible.blnVisible)
            Dim intDerecha As Integer = rctZona.Left - 6 - intColumna * CONST_ANCHO_ESCALA
            intDivisiones = Math.Max(1, CInt(clsEje.shtUnidadesNumero))
            Using penEscala As New Pen(clsEje.colEscala), brsEscala As New SolidBrush(clsEje.colEscalaTexto), brsTitulo As New SolidBrush(clsEje.colTitulo)
                g.DrawLine(penEscala, intDerecha, rctZona.Top, intDerecha, rctZona.Bottom)
                For intI As Integer = 0 To intDivisiones
                    Dim sngY As Single = rctZona.Bottom - CSng(intI * rctZona.Height / intDivisiones)
                    g.DrawLine(penEscala, intDerecha - 3, sngY, intDerecha, sngY)
                    g.DrawString(clsEje.fntTextoValor(clsEje.fntValor(intI / intDivisiones)), _fntEscala, brsEscala, New RectangleF(intDerecha - CONST_ANCHO_ESCALA + 20, sngY - 8, CONST_ANCHO_ESCALA - 24, 16), sfDerecha)
                Next
                Dim gsEstado As Drawing2D.GraphicsState = g.Save()
                g.TranslateTransform(intDerecha - CONST_ANCHO_ESCALA + 4, rctZona.Top + rctZona.Height \ 2)
                g.RotateTransform(-90)
                g.DrawString(clsEje.strTitulo, clsEje.fntTituloTipoLetra, brsTitulo, New RectangleF(-rctZona.Height \ 2, 0, rctZona.Height, 24), sfCentro)
                g.Restore(gsEstado)
            End Using
            intColumna += 1
        Next

        If proPintadoZonaTrazosMarco Then
            Using penZona As New Pen(proPintadoZonaTrazosMarcoColor)
                g.DrawRectangle(penZona, rctZona)
            End Using
        End If

        'Trazos: una línea por cada tramo de puntos con el tiempo creciente
        Dim gsSinRecorte As Drawing2D.GraphicsState = g.Save()
        g.SetClip(rctZona)
        For Each clsTrazo As clsGraficoTrazo In _lstTrazos.Where(Function(clsVisible) clsVisible.blnVisible AndAlso clsVisible.intEje < _lstEjesY.Count)
            Dim clsEje As clsGraficoEje = _lstEjesY(clsTrazo.intEje)
            Dim lstTramo As New List(Of PointF)
            Using penTrazo As New Pen(clsTrazo.colColor, clsTrazo.shtGrosor)
                For intI As Integer = 0 To clsTrazo.lstPuntos.Count - 1
                    Dim udtPunto As clsGraficoTrazo.udtPunto = clsTrazo.lstPuntos(intI)
                    If intI > 0 AndAlso udtPunto.dblTiempo < clsTrazo.lstPuntos(intI - 1).dblTiempo Then
                        If lstTramo.Count > 1 Then g.DrawLines(penTrazo, lstTramo.ToArray())
                        lstTramo.Clear()
                    End If
                    lstTramo.Add(New PointF(CSng(rctZona.Left + (udtPunto.dblTiempo - dblInicio) / (dblFin - dblInicio) * rctZona.Width),
                                            CSng(rctZona.Bottom - clsEje.fntFraccion(udtPunto.sngValor) * rctZona.Height)))
                Next
                If lstTramo.Count > 1 Then g.DrawLines(penTrazo, lstTramo.ToArray())
            End Using
        Next
        g.Restore(gsSinRecorte)

        If Not blnPantalla Then Return
        If proCursorActivo AndAlso _intCursorX >= rctZona.Left AndAlso _intCursorX <= rctZona.Right Then
            subDibujaCursor(g, rctZona, dblInicio + (_intCursorX - rctZona.Left) / rctZona.Width * (dblFin - dblInicio))
        End If
        If _ptZoomInicio.HasValue Then
            Using penZoom As New Pen(proZoomColorMarco)
                g.DrawRectangle(penZoom, _rctZoom)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' The cursor: a vertical line with the time and, at that time, the value of the trace drawn
    ''' on the Y axis the cursor follows.
    ''' </summary>
    Private Sub subDibujaCursor(ByVal g As Graphics, ByVal rctZona As Rectangle, ByVal dblTiempo As Double)
        Dim clsEje As clsGraficoEje = fntEjeFijado(Function(clsFijado) clsFijado.blnCursorFija)
        Dim clsTrazo As clsGraficoTrazo = _lstTrazos.FirstOrDefault(Function(clsDelEje) _lstEjesY(clsDelEje.intEje) Is clsEje)
        Dim strTexto As String = "t = " & dblTiempo.ToString("0.00")
        If clsTrazo IsNot Nothing AndAlso clsTrazo.lstPuntos.Count > 0 Then
            Dim udtCercano As clsGraficoTrazo.udtPunto = clsTrazo.lstPuntos.OrderBy(Function(udtPunto) Math.Abs(udtPunto.dblTiempo - dblTiempo)).First()
            strTexto &= "   " & clsEje.strTitulo & " = " & clsEje.fntTextoValor(udtCercano.sngValor)
        End If
        Using penCursor As New Pen(proCursorColor), brsCursor As New SolidBrush(proCursorColor)
            g.DrawLine(penCursor, _intCursorX, rctZona.Top, _intCursorX, rctZona.Bottom)
            g.DrawString(strTexto, proCursorTipoLetra, brsCursor, _intCursorX + 4, rctZona.Top + 2)
        End Using
    End Sub

    Private Sub pnlPanel_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        Dim rctArea As Rectangle = _clsPagina.fntArea(Me)
        If rctArea.Width < 1 OrElse rctArea.Height < 1 Then Return
        Using bmpDibujo As New Bitmap(rctArea.Width, rctArea.Height)
            Using g As Graphics = Graphics.FromImage(bmpDibujo)
                subDibuja(g, New Rectangle(Point.Empty, rctArea.Size), True)
            End Using
            e.Graphics.DrawImage(bmpDibujo, rctArea.Location)
        End Using
    End Sub
#End Region

#Region "Cursor y zoom"
    ''' <summary>
    ''' The point of the mouse inside the graph's area, or Nothing when it is outside.
    ''' </summary>
    Private Function fntPuntoEnArea(ByVal e As MouseEventArgs) As Point?
        Dim rctArea As Rectangle = _clsPagina.fntArea(Me)
        If Not rctArea.Contains(e.Location) Then Return Nothing
        Return New Point(e.X - rctArea.X, e.Y - rctArea.Y)
    End Function

    Private Sub pnlPanel_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim ptRaton As Point? = fntPuntoEnArea(e)
        If Not ptRaton.HasValue Then Return
        If _ptZoomInicio.HasValue Then
            _rctZoom = Rectangle.FromLTRB(Math.Min(_ptZoomInicio.Value.X, ptRaton.Value.X), Math.Min(_ptZoomInicio.Value.Y, ptRaton.Value.Y),
                                          Math.Max(_ptZoomInicio.Value.X, ptRaton.Value.X), Math.Max(_ptZoomInicio.Value.Y, ptRaton.Value.Y))
            subRepinta()
        ElseIf proCursorActivo OrElse _intCursorX >= 0 Then
            _intCursorX = If(proCursorActivo, ptRaton.Value.X, -1)
            subRepinta()
        End If
    End Sub

    Private Sub pnlPanel_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim ptRaton As Point? = fntPuntoEnArea(e)
        If Not proZoomActivo OrElse e.Button <> MouseButtons.Left OrElse Not ptRaton.HasValue Then Return
        _ptZoomInicio = ptRaton
        _rctZoom = New Rectangle(ptRaton.Value, Size.Empty)
    End Sub

    ''' <summary>
    ''' Ends a drag: the Y axis the zoom follows takes the dragged range.
    ''' </summary>
    Private Sub pnlPanel_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        If Not _ptZoomInicio.HasValue Then Return
        _ptZoomInicio = Nothing
        Dim rctZona As Rectangle = fntZona(New Rectangle(Point.Empty, _clsPagina.fntArea(Me).Size))
        If _rctZoom.Height > 2 Then
            Dim clsEje As clsGraficoEje = fntEjeFijado(Function(clsFijado) clsFijado.blnZoomFija)
            Dim sngMaximo As Single = clsEje.fntValor((rctZona.Bottom - _rctZoom.Top) / rctZona.Height)
            clsEje.sngUnidadInicial = clsEje.fntValor((rctZona.Bottom - _rctZoom.Bottom) / rctZona.Height)
            clsEje.sngUnidadFinal = sngMaximo
        End If
        subRepinta()
    End Sub
#End Region

End Class
