' A user control for choosing a time-per-division scale with two step buttons and a unit count
' from a combo box, showing the scale as text in a label. The scale lives in
' _enuTiempoDivisionEscala, and each path that changes it (the step buttons and the
' proTiempoDivisionEscala setter) then calls subTiempoDivisionAjusta. That call refreshes the
' label, the seconds-per-division value and which step buttons are enabled. The unit count is held
' only as the combo's SelectedIndex, read back as enuUnidades. While proInterrupciones is true,
' changes raise evtPropiedadesModificadas saying whether scale or units changed, and the colours
' and settings can be appended to an INI-style file section keyed by proId and read back from it.
Imports System.ComponentModel
Imports V1_LibreriaControlesVB.utlControlesVB
Imports System.Drawing
Partial Public Class cntTemporalPropiedades
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' OnResize assigns this to Width, so every resize snaps the control back to 150 pixels wide.
    ''' </summary>
    Const CONST_FORMATO_LARGO_MINIMO As Integer = 150   'Fija el formato mínimo del control
    ''' <summary>
    ''' OnResize assigns this to Height, so every resize snaps the control back to 59 pixels high.
    ''' </summary>
    Const CONST_FORMATO_ANCHO_MINIMO As Integer = 59    'Fija el formato mínimo del control

#Region "Definición Enumeraciones"
    ''' <summary>
    ''' Members run 0 to 11 in ascending time order; the step buttons move by +1 and -1, so a new
    ''' member must keep that order and have a matching Case in subTiempoDivisionAjusta.
    ''' </summary>
    Public Enum enuEscala
        g10ms
        g25ms
        g50ms
        g100ms
        g250ms
        g500ms
        g1sg
        g2_5sg
        g5sg
        g10sg
        g25sg
        g50sg
        ''' <summary>
        ''' These aliases share values with g50sg (11) and g10ms (0), so the clamp in the setter and
        ''' the button guards follow any change to the ends.
        ''' </summary>
        gMaximo = g50sg
        gMinimo = g10ms
    End Enum
    ''' <summary>
    ''' Tells a listener of evtPropiedadesModificadas which of the two settings changed.
    ''' </summary>
    Public Enum enuInterrupcion
        gUnidades
        gEscala
    End Enum
    ''' <summary>
    ''' Members are 0-based combo indices in the order items are added, so g7 = 3 selects the item
    ''' "7"; proTiempoNumeroUnidadesValor turns an index into its count.
    ''' </summary>
    Public Enum enuUnidades
        g1
        g2
        g5
        g7
        g10
        g15
        g20
    End Enum
#End Region

#Region "Definición Eventos"
    ''' <summary>
    ''' Raised only while _blnInterrupcionesActivas is true; passing the control lets one handler
    ''' serve several instances and tell them apart by proId.
    ''' </summary>
    Public Event evtPropiedadesModificadas(ByVal objIdentificadorControl As cntTemporalPropiedades, _
                                    ByVal enuOrigen As enuInterrupcion)
#End Region

#Region "Declaración Variables"
    ''' <summary>
    ''' Forms the section name "Visualiza-Temporal" &amp; id in the configuration file, so controls
    ''' sharing one file need distinct ids.
    ''' </summary>
    Private _shtId As Short                                         'Identificador único del control
    Private _clsPosicionControl As Point                            'Posición del control en la PANTALLA
    Private _blnInterrupcionesActivas As Boolean                    'Si es cierto el control produce interrupción si el píxel modifica su posición
    '--------------------------------------------------------------
    Private _enuTiempoDivisionEscala As enuEscala                   'Escala de la pantalla (PROPIEDAD VISUALIZABLE)
    ''' <summary>
    ''' Derived only in subTiempoDivisionAjusta; for example g2_5sg gives 2.5.
    ''' </summary>
    Private _sngTiempoDivisionValor As Single                       'Escala de la pantalla (PROPIEDAD VISUALIZABLE)
#End Region

    ''' <summary>
    ''' Builds the child controls first, because the defaults set afterwards write to the combo,
    ''' label and buttons.
    ''' </summary>
    Public Sub New()
        'Esta llamada es exigida por el Diseñador de Windows Forms.
        InitializeComponent()

        'Agregue cualquier inicialización después de la llamada a InitializeComponent().
        subInvocacionDespuesConstructor()
    End Sub
    ''' <summary>
    ''' Leaves the control at 5 units and 1 sg/div with notifications off; since the Boolean field
    ''' already starts False, no event is raised while these defaults are applied.
    ''' </summary>
    Private Sub subInvocacionDespuesConstructor()
        '------------------------------------------------------------------------------------------------------------------
        'Añade número unidades
        cboTiempoUnidades.Items.Add("1")
        cboTiempoUnidades.Items.Add("2")
        cboTiempoUnidades.Items.Add("5")
        cboTiempoUnidades.Items.Add("7")
        cboTiempoUnidades.Items.Add("10")
        cboTiempoUnidades.Items.Add("15")
        cboTiempoUnidades.Items.Add("20")
        ' Starts at "5" units. Setting it fires SelectedIndexChanged before the scale is set, so
        ' the label briefly shows 10 ms/div until the next line runs.
        cboTiempoUnidades.SelectedIndex = enuUnidades.g5
        '------------------------------------------------------------------------------------------------------------------
        proTiempoDivisionEscala = enuEscala.g1sg
        '------------------------------------------------------------------------------------------------------------------
        _blnInterrupcionesActivas = False
    End Sub
    ''' <summary>
    ''' Works in two passes: the first maps the scale to its label text and seconds value, the
    ''' second enables the step buttons so the user cannot step past either end; callers keep the
    ''' field within gMinimo..gMaximo, so one Case always matches.
    ''' </summary>
    Private Sub subTiempoDivisionAjusta()
        Select Case _enuTiempoDivisionEscala
            Case enuEscala.g10ms
                lblTiempoDivisiones.Text = "10 ms/div"
                _sngTiempoDivisionValor = 0.01
            Case enuEscala.g25ms
                lblTiempoDivisiones.Text = "25 ms/div"
                _sngTiempoDivisionValor = 0.025
            Case enuEscala.g50ms
                lblTiempoDivisiones.Text = "50 ms/div"
                _sngTiempoDivisionValor = 0.05
            Case enuEscala.g100ms
                lblTiempoDivisiones.Text = "100 ms/div"
                _sngTiempoDivisionValor = 0.1
            Case enuEscala.g250ms
                lblTiempoDivisiones.Text = "250 ms/div"
                _sngTiempoDivisionValor = 0.25
            Case enuEscala.g500ms
                lblTiempoDivisiones.Text = "500 ms/div"
                _sngTiempoDivisionValor = 0.5
            Case enuEscala.g1sg
                lblTiempoDivisiones.Text = "1 sg/div"
                _sngTiempoDivisionValor = 1
            Case enuEscala.g2_5sg
                lblTiempoDivisiones.Text = "2.5 sg/div"
                _sngTiempoDivisionValor = 2.5
            Case enuEscala.g5sg
                lblTiempoDivisiones.Text = "5 sg/div"
                _sngTiempoDivisionValor = 5
            Case enuEscala.g10sg
                lblTiempoDivisiones.Text = "10 sg/div"
                _sngTiempoDivisionValor = 10
            Case enuEscala.g25sg
                lblTiempoDivisiones.Text = "25 sg/div"
                _sngTiempoDivisionValor = 25
            Case enuEscala.g50sg
                lblTiempoDivisiones.Text = "50 sg/div"
                _sngTiempoDivisionValor = 50
        End Select
        ' Because gMaximo equals g50sg and gMinimo equals g10ms, this Select only tells the two
        ' ends apart from everything in between.
        Select Case _enuTiempoDivisionEscala
            Case enuEscala.gMaximo  'En este caso deshabilitamos el botón para incrementar la escala
                cmdTiempoEscalaSube.Enabled = False
                cmdTiempoEscalaBaja.Enabled = True
            Case enuEscala.gMinimo  'En este caso deshabilitamos el botón para decentar la escala
                cmdTiempoEscalaBaja.Enabled = False
                cmdTiempoEscalaSube.Enabled = True
            Case Else               'En cualquier otro caso habilitamos los botones
                cmdTiempoEscalaSube.Enabled = True
                cmdTiempoEscalaBaja.Enabled = True
        End Select
    End Sub

#Region "Funciones Públicas"
    ''' <summary>
    ''' Appends rather than overwrites, writing a "[Visualiza-Temporal&lt;id&gt;]" header, five
    ''' key=value lines and a blank line; saving twice for one id writes the section twice. Colours
    ''' go out as signed ARGB integers and enums as their integer values; errors are added to
    ''' clsError instead of being thrown.
    ''' </summary>
    Public Sub subConfiguracionGuarda(ByRef clsError As V15_LibClasesVB.clsError, _
                                      ByVal strFichero As String)
        Dim hFich As Integer

        Try
            ' FreeFile supplies a file number not in use, which every later call on this file
            ' refers to.
            hFich = FreeFile()
            FileOpen(hFich, strFichero, OpenMode.Append)

            PrintLine(hFich, "[Visualiza-Temporal" & proId & "]")

            'Inserta los parámetros individuales
            PrintLine(hFich, "Texto Color=" & proTextoColor.ToArgb().ToString)
            PrintLine(hFich, "Fondo Color=" & proTextoFondoColor.ToArgb().ToString)
            PrintLine(hFich, "Borde Color=" & proBordeColor.ToArgb().ToString)
            PrintLine(hFich, "Escala=" & CInt(proTiempoDivisionEscala).ToString)
            PrintLine(hFich, "Número Unidades=" & CInt(proTiempoNumeroUnidades).ToString)

            PrintLine(hFich, "")

            FileClose(hFich)
        Catch objExcepcion As Exception
            FileClose(hFich)
            clsError.subAnadeMensaje(objExcepcion)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the keys written by subConfiguracionGuarda from the same section, so proId must hold
    ''' the same value at save and load time. An exception stops the remaining keys while those
    ''' already read stay applied, and it is recorded in clsError.
    ''' </summary>
    Public Sub subConfiguracionLee(ByRef clsError As V15_LibClasesVB.clsError, _
                                   ByVal strFichero As String)
        Try
            'Lectura de parámetros individuales
            proTextoColor = Color.FromArgb(V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI("Visualiza-Temporal" & proId, "Texto Color", strFichero))
            proTextoFondoColor = Color.FromArgb(V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI("Visualiza-Temporal" & proId, "Fondo Color", strFichero))
            proBordeColor = Color.FromArgb(V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI("Visualiza-Temporal" & proId, "Borde Color", strFichero))

            ' Goes through the setter, so a stored value outside 0..11 is clamped to the nearest
            ' end, and with notifications on this line raises gEscala.
            proTiempoDivisionEscala = V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI("Visualiza-Temporal" & proId, "Escala", strFichero)
            ' Assigning an index outside the combo's seven items makes SelectedIndex throw, which
            ' lands in the Catch below.
            proTiempoNumeroUnidades = V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI("Visualiza-Temporal" & proId, "Número Unidades", strFichero)
        Catch objExcepcion As Exception
            clsError.subAnadeMensaje(objExcepcion)
        End Try
    End Sub
#End Region

#Region "Sobrecarga de métodos heredados"
    ''' <summary>
    ''' Ignores the requested size: every resize resets the control to 150 by 59 and sizes the panel
    ''' 3 pixels smaller in each direction.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Me.Height = CONST_FORMATO_ANCHO_MINIMO      'Fija el formato mínimo del control
        Me.Width = CONST_FORMATO_LARGO_MINIMO       'Fija el formato mínimo del control

        pnlBase.Height = Me.Height - 3      'Acopla al tamaño del contenedor
        pnlBase.Width = Me.Width - 3        'Acopla al tamaño del contenedor

        ' Called after the size is fixed, so Resize handlers see the final dimensions.
        MyBase.OnResize(e)
    End Sub
#End Region

#Region "Gestión de Eventos Específicos"
    ''' <summary>
    ''' Adding 1 moves to the next longer scale because enuEscala values are consecutive; the button
    ''' is also disabled at gMaximo, and the guard stops the field going past it in any case.
    ''' </summary>
    Private Sub cmdTiempoEscalaSube_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTiempoEscalaSube.Click
        If _enuTiempoDivisionEscala <> enuEscala.gMaximo Then _enuTiempoDivisionEscala += 1

        subTiempoDivisionAjusta()
        If _blnInterrupcionesActivas = True Then RaiseEvent evtPropiedadesModificadas(Me, enuInterrupcion.gEscala)
    End Sub

    Private Sub cmdTiempoEscalaBaja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTiempoEscalaBaja.Click
        If _enuTiempoDivisionEscala <> enuEscala.gMinimo Then _enuTiempoDivisionEscala -= 1

        subTiempoDivisionAjusta()
        If _blnInterrupcionesActivas = True Then RaiseEvent evtPropiedadesModificadas(Me, enuInterrupcion.gEscala)
    End Sub

    ''' <summary>
    ''' The unit count does not enter the seconds-per-division value, so this call only refreshes
    ''' the label and buttons; it also runs, with notifications muted, when proTiempoNumeroUnidades
    ''' is set.
    ''' </summary>
    Private Sub cboTiempoUnidades_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTiempoUnidades.SelectedIndexChanged
        subTiempoDivisionAjusta()

        If _blnInterrupcionesActivas = True Then RaiseEvent evtPropiedadesModificadas(Me, enuInterrupcion.gUnidades)
    End Sub
#End Region

#Region "Declaración propiedades públicas"
#Region "Propiedades Generales"
    ''' <summary>
    ''' The getter reflects only the combo's Enabled state, not the buttons'.
    ''' </summary>
    <Category("General"), _
     Description("Activo"), _
     ToolboxItem(True)> _
     Public Property proActivo() As Boolean
        Get
            Return Me.cboTiempoUnidades.Enabled
        End Get
        Set(ByVal Value As Boolean)
            'Activa todos los controles
            Me.cboTiempoUnidades.Enabled = Value
            ' Both buttons are enabled even at a scale limit, until subTiempoDivisionAjusta runs
            ' again.
            Me.cmdTiempoEscalaBaja.Enabled = Value
            Me.cmdTiempoEscalaSube.Enabled = Value
        End Set
    End Property

    <Category("General"), _
     Description("Fija el identificador único del control"), _
     ToolboxItem(True)> _
 Public Property proId() As Short
        Get
            Return _shtId
        End Get
        Set(ByVal Value As Short)
            _shtId = Value
        End Set
    End Property

    ''' <summary>
    ''' Checked at the moment each change would be raised, so it can be switched at any time without
    ''' other setup.
    ''' </summary>
    <Category("General"), _
     Description("Indican si se produce una interrupción si las propiedades cambian"), _
     ToolboxItem(True)> _
    Public Property proInterrupciones() As Boolean
        Get
            Return _blnInterrupcionesActivas
        End Get
        Set(ByVal Value As Boolean)
            _blnInterrupcionesActivas = Value
        End Set
    End Property
#End Region

#Region "Propiedades Divisiones de Tiempo"
    ''' <summary>
    ''' Out-of-range values are clamped rather than rejected, so 15 cast to enuEscala becomes g50sg;
    ''' gEscala is raised even when the value equals the current one.
    ''' </summary>
    <Category("Divisones Temporales"), _
     Description("Fija La división de la escala temporal"), _
     ToolboxItem(True)> _
     Public Property proTiempoDivisionEscala() As enuEscala
        Get
            Return _enuTiempoDivisionEscala
        End Get
        Set(ByVal value As enuEscala)
            If value < enuEscala.gMinimo Then value = enuEscala.gMinimo
            If value > enuEscala.gMaximo Then value = enuEscala.gMaximo

            _enuTiempoDivisionEscala = value

            'En el caso de que se habilite la divisiones del tiempo fijamos la escala
            subTiempoDivisionAjusta()
            'Notifica
            If _blnInterrupcionesActivas = True Then RaiseEvent evtPropiedadesModificadas(Me, enuInterrupcion.gEscala)
        End Set
    End Property
    ''' <summary>
    ''' Seconds per division for the current scale; 1 right after construction.
    ''' </summary>
    <Category("Divisones Temporales"), _
     Description("Lee la división de la escala temporal Valor"), _
     ToolboxItem(True)> _
     Public ReadOnly Property proTiempoDivisionValor() As Single
        Get
            Return _sngTiempoDivisionValor
        End Get
    End Property
#End Region

#Region "Propiedades Unidades de Tiempo"
    <Category("Unidades Temporales"), _
     Description("Número de unidades"), _
     ToolboxItem(True)> _
     Public Property proTiempoNumeroUnidades() As enuUnidades
        Get
            Return cboTiempoUnidades.SelectedIndex
        End Get
        Set(ByVal Value As enuUnidades)
            ' The combo handler is kept quiet, so listeners are notified once, by the last line.
            Dim blnInterrupciones As Boolean = _blnInterrupcionesActivas
            _blnInterrupcionesActivas = False
            cboTiempoUnidades.SelectedIndex = Value
            _blnInterrupcionesActivas = blnInterrupciones
            ' Raised even when the assigned index equals the one already selected.
            If _blnInterrupcionesActivas = True Then RaiseEvent evtPropiedadesModificadas(Me, enuInterrupcion.gUnidades)
        End Set
    End Property
    ''' <summary>
    ''' Maps the index to a count, so index 3 (g7) returns 7; with no selection no Case matches and
    ''' the Short result is 0.
    ''' </summary>
    <Category("Unidades Temporales"), _
     Description("Número de unidades Valor"), _
     ToolboxItem(True)> _
     Public ReadOnly Property proTiempoNumeroUnidadesValor() As Short
        Get
            Select Case cboTiempoUnidades.SelectedIndex
                Case enuUnidades.g1
                    Return 1
                Case enuUnidades.g2
                    Return 2
                Case enuUnidades.g5
                    Return 5
                Case enuUnidades.g7
                    Return 7
                Case enuUnidades.g10
                    Return 10
                Case enuUnidades.g15
                    Return 15
                Case enuUnidades.g20
                    Return 20
            End Select
        End Get
    End Property
#End Region

#Region "Propiedades Formato Pantalla"
    ''' <summary>
    ''' The setter colours three controls, but the getter reads only the label, so they agree only
    ''' while colours are set through this property.
    ''' </summary>
    <Category("Formato"), _
     Description("Color texto"), ToolboxItem(True)> _
     Public Property proTextoColor() As Color
        Get
            Return lblTiempoDivisiones.ForeColor
        End Get
        Set(ByVal Value As Color)
            lblTiempoDivisiones.ForeColor = Value
            cboTiempoUnidades.ForeColor = Value
            lblEtiquetaUnidades.ForeColor = Value
        End Set
    End Property
    <Category("Formato"), _
     Description("Color de fondo texto"), _
     ToolboxItem(True)> _
     Public Property proTextoFondoColor() As Color
        Get
            Return lblTiempoDivisiones.BackColor
        End Get
        Set(ByVal Value As Color)
            lblTiempoDivisiones.BackColor = Value
            cboTiempoUnidades.BackColor = Value
            lblEtiquetaUnidades.BackColor = Value
        End Set
    End Property
    ''' <summary>
    ''' Saved and restored by the configuration methods as a signed ARGB integer, like the two text
    ''' colours.
    ''' </summary>
    <Category("Formato"), _
     Description("Color del borde"), _
     ToolboxItem(True)> _
     Public Property proBordeColor() As Color
        Get
            Return pnlBase.BackColor
        End Get
        Set(ByVal Value As Color)
            pnlBase.BackColor = Value
        End Set
    End Property
#End Region
#End Region

End Class
