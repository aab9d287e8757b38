Imports V15_LibClasesVB.modModuloGeneral
''' -----------------------------------------------------------------------------
''' Project	 : Paquetes
''' Class	 : models.CanalSimple
''' 
''' -----------------------------------------------------------------------------
''' <summary>
''' Canal genérico para la Biblioteca de Controles para el Observador de Programas
''' </summary>
''' <remarks>
''' Un canal simple únicamente visualiza un checkbox con el número de canal.
''' </remarks>
''' <history>
''' 	08/08/2005	Created
''' </history>
''' -----------------------------------------------------------------------------
Public Class cntCanalSimple

#Region " Código generado por el Diseñador de Windows Forms "

    Public Sub New()
        ' The defaults are set after InitializeComponent so the child controls already exist.
        ' Interrupts start off, so no event is raised before the host enables them.
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Inserte el código de inicialización en la secuencia siguiente a la llamada de InitializeComponent
        Call subInvocacionDespuesConstructor()

    End Sub

#End Region

#Region " Constantes del control "
    ''' <summary>
    ''' LARGO is applied to Width and ANCHO to Height in OnResize. Both match the designer size.
    ''' </summary>
    Private Const CONST_FORMATO_LARGO_MINIMO As Integer = 150
    Private Const CONST_FORMATO_ANCHO_MINIMO As Integer = 32
    Private Const CONST_GROSOR_LINEA As Integer = 1
#End Region

#Region " Declaraciones de Eventos "
    ''' <summary>
    ''' The host receives the control that changed and whether the change was to its format or to
    ''' its visibility.
    ''' </summary>
    Event evtPropiedadesModificadas(ByVal objIdentificadorControl As cntCanalSimple, ByVal enuOrigen As enuInterrupcion)
#End Region

#Region " Variables locales del control "
    Private _shtId As Short
    Private _clsPosicionControl As Point
    Private _blnInterrupcionesActivas As Boolean

    'Valores del eventual último canal pinchado 
    Private _shtCanalGrosorLinea As Short   'Grosor línea de puntos
    Private _dblTensionDivisionValorTension As Double    'División Tensión del canal
#End Region

#Region " Rutinas propias del control "

    ''' <summary>Evento OnResize
    ''' Mantiene el formato mínimo del control
    ''' </summary>
    ''' <param name="e"></param>		
    ''' <history>
    ''' 08/08/2005 	Creado
    ''' </history>
    ''' <remarks>
    ''' </remarks>
    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        ' The size is forced back to 150 x 32 on every resize, so the host cannot stretch or
        ' shrink the control. The panel is kept 3 pixels smaller in each direction.
        MyBase.Height = CONST_FORMATO_ANCHO_MINIMO
        MyBase.Width = CONST_FORMATO_LARGO_MINIMO
        Me.pnlBase.Height = Me.Height - 3
        Me.pnlBase.Width = Me.Width - 3
    End Sub

    ''' <summary>
    ''' Rutina invocada después del constructor:
    ''' Contiene Inicializaciones para el funcionamiento del control
    ''' </summary>
    ''' <history>
    ''' 08/08/2005	Created
    ''' </history>
    ''' <remarks>
    ''' </remarks>
    Private Sub subInvocacionDespuesConstructor()

        ' Grosor de las líneas del canal seleccionado
        _shtCanalGrosorLinea = CONST_GROSOR_LINEA

        ' Inicialmente inhabilitamos las interrupciones por cambios de propiedades
        _blnInterrupcionesActivas = False

    End Sub

    ''' <summary>
    ''' Ajusta la posición del control en función de forma desbordada con respecto a la posición del panel
    ''' En general el control, para ser compatible con el VO se ajustará al hermano izquierdo
    ''' </summary>
    ''' <param name="pPosicionVentana">Posición de la ventana donde está siendo cargado el control</param>
    ''' <param name="pPosicionPanel">Posición del panel donde está siendo cargado el control</param>
    ''' <param name="pPosicionControl">Posición del control a obtener a partir de los vértices supserior izquierdo del panel</param>
    ''' <param name="intAnchoBarraHerramientas">Ancho de la barra de herramientas</param>
    ''' <remarks>
    ''' Nótese que las coordenadas "Y" de la ventana son el vértice superior izquierdo de la ventana interior, lo cual
    ''' introduce un desplazamiento en "Y"
    ''' </remarks>
    ''' <history>
    ''' 19/09/2008	Creado
    ''' </history>
    Public Sub subAjustaPosicionControl(ByVal pPosicionVentana As Point, ByVal pPosicionPanel As Point, _
                                        ByVal pPosicionControl As Point, ByVal intAnchoBarraHerramientas As Integer)
        '
        ' Actualizamos las coordenadas del control para su uso
        '
        Me._clsPosicionControl.X = pPosicionVentana.X + pPosicionPanel.X + pPosicionControl.X
        ' Window Y is the top of the inner window, so the toolbar width is added to Y only. For
        ' example, window (100,50), panel (10,20), control (5,5) and toolbar 30 give (115,105).
        Me._clsPosicionControl.Y = pPosicionVentana.Y + pPosicionPanel.Y + pPosicionControl.Y + intAnchoBarraHerramientas

    End Sub

    ''' <summary>
    ''' This writes one INI section for this channel. Errors are added to clsError instead of being
    ''' thrown.
    ''' </summary>
    Public Sub subConfiguracionGuarda(ByRef clsError As V15_LibClasesVB.clsError, ByVal strFichero As String)
        '... Variables auxiliares
        Dim intFichero As Integer    ' Fichero para la escritura / Lectura del paquete

        Try

            '... Abrimos el fichero de configuración
            intFichero = FreeFile()
            ' Append mode adds this section after whatever the file already holds. Saving twice
            ' with the same proId writes the section twice.
            FileOpen(intFichero, strFichero, OpenMode.Append, OpenAccess.Default, OpenShare.Default, -1)

            ' Solo almacenamos datos relevantes
            PrintLine(intFichero, "[Visualiza-Canal-Simple" & Me.proId & "]")
            ' ToArgb gives a signed 32-bit value, so opaque red is written as -65536. CInt and
            ' Color.FromArgb in subConfiguracionLee turn it back into the same colour.
            PrintLine(intFichero, "Color=" & Me.proColor.ToArgb.ToString)
            PrintLine(intFichero, "Fondo Color=" & Me.proFondoColor.ToArgb.ToString)
            PrintLine(intFichero, "Grosor Línea=" & Me.proGrosorLinea.ToString)
            PrintLine(intFichero, "Texto Canal=" & Me.proCanalTexto)
            ' CInt(True) is -1 in Visual Basic, so the key holds -1 or 0, and both convert back to
            ' Boolean on read.
            PrintLine(intFichero, "Visible=" & CInt(Me.proVisible).ToString)
            PrintLine(intFichero, "")

            ' Cerramos el fichero
            FileClose(intFichero)

        Catch erError As Exception
            FileClose(intFichero)
            '... Asignemos una nueva descripción al error
            clsError.subAnadeMensaje(erError)
        End Try

    End Sub

    ''' <summary>
    ''' If one key fails to convert, the keys after it are not read and keep their current values.
    ''' The error is added to clsError instead of being thrown.
    ''' </summary>
    Public Sub subConfiguracionLee(ByRef clsError As V15_LibClasesVB.clsError, ByVal strFichero As String)
        Try
            ' The section name must match the one written in subConfiguracionGuarda without
            ' brackets. For example, proId 3 reads section Visualiza-Canal-Simple3, so proId must
            ' be set before this call. Each setter raises its own event if interrupts are active.
            proColor = Color.FromArgb(CInt(fntLeeParametroFicheroINI("Visualiza-Canal-Simple" & proId, "Color", strFichero)))
            proFondoColor = Color.FromArgb(CInt(fntLeeParametroFicheroINI("Visualiza-Canal-Simple" & proId, "Fondo Color", strFichero)))
            ' The value goes through the setter, so a stored value below 1 is loaded as 1.
            proGrosorLinea = CInt(fntLeeParametroFicheroINI("Visualiza-Canal-Simple" & proId, "Grosor Línea", strFichero))
            proCanalTexto = fntLeeParametroFicheroINI("Visualiza-Canal-Simple" & proId, "Texto Canal", strFichero)
            proVisible = fntLeeParametroFicheroINI("Visualiza-Canal-Simple" & proId, "Visible", strFichero)

        Catch erError As Exception
            '... Asignemos una nueva descripción al error
            clsError.subAnadeMensaje(erError)
        End Try

    End Sub

#End Region

#Region " Coordinación con otros controles "

    ''' <summary>
    ''' 	Abre el menú de propiedades
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <history>
    ''' 	08/08/2005	Created
    ''' </history>
    Private Sub cmdCanalPropiedades_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCanalPropiedades.Click

        Dim frmPropiedades As New frmCanalSimplePropiedades
        Dim blnInterrupcionesActivas As Boolean

        '... Propiedades de la ventana de propiedades
        frmPropiedades.Location = New Point(_clsPosicionControl.X - frmPropiedades.Width + (Me.Width / 2), _clsPosicionControl.Y)

        '... Fijamos los valores actuales
        frmPropiedades.proColorCanal = Me.proColor
        ' The dialog starts from the current values. Visibility is not among them.
        frmPropiedades.proFondoColor = Me.proFondoColor
        frmPropiedades.proGrosor = Me.proGrosorLinea
        frmPropiedades.proCanalTexto = Me.proCanalTexto

        '... Abrimos el formulario 
        If frmPropiedades.ShowDialog = Windows.Forms.DialogResult.OK Then

            '... Actualizamos los datos, desactivando los eventos de interrupción ( sólo enviamos interrupción por formato )
            blnInterrupcionesActivas = _blnInterrupcionesActivas
            ' Interrupts are switched off while the four setters run, so they raise nothing. The
            ' saved state is restored afterwards, and at most one gFormato event is raised for the
            ' whole dialog.
            _blnInterrupcionesActivas = False
            Me.proColor = frmPropiedades.proColorCanal
            Me.proFondoColor = frmPropiedades.proFondoColor
            Me.proGrosorLinea = frmPropiedades.proGrosor
            Me.proCanalTexto = frmPropiedades.proCanalTexto
            _blnInterrupcionesActivas = blnInterrupcionesActivas

            '... Enviamos interrupción
            If _blnInterrupcionesActivas Then
                ' Visibility is not passed through the dialog, so OK here only ever reports
                ' gFormato.
                RaiseEvent evtPropiedadesModificadas(Me, enuInterrupcion.gFormato)
            End If

        End If
        frmPropiedades.Dispose()

    End Sub

    ''' <summary>
    ''' Controla el check del canal de forma independiente
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <history>
    ''' 31/10/2005	Created
    ''' </history>
    Private Sub chkCanalVisible_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCanalVisible.CheckedChanged
        ' A user click raises gVisible only through this handler; proVisible keeps it quiet.
        If _blnInterrupcionesActivas Then
            '... Enviamos interrupción
            RaiseEvent evtPropiedadesModificadas(Me, enuInterrupcion.gVisible)
        End If
    End Sub

#End Region

#Region " Propiedades del Objeto "

    ''' <summary>
    ''' Fijamos una serie de enumeraciones de interrupciones
    ''' </summary>
    ''' <history>
    ''' 19/04/2007	Creado
    ''' </history>
    Enum enuInterrupcion
        ''' <summary>
        ''' Hosts can compare against these values, so renumbering them changes what listeners
        ''' receive.
        ''' </summary>
        gFormato = 0
        gVisible = 1
    End Enum

    ''' <summary>
    ''' Fijamos / leemos el indicador identificador del Canal
    ''' </summary>
    ''' <history>
    ''' 	10/08/2005	Created
    ''' </history>
    <System.ComponentModel.Description("Fija el identificador único del control"), _
    System.ComponentModel.Category("General"), _
    System.ComponentModel.ToolboxItemAttribute(True)> _
    Public Property proId() As Short
        Get
            Return _shtId
        End Get
        Set(ByVal Value As Short)
            ' When the id is 0, the visibility checkbox is disabled; a later nonzero id enables it.
            _shtId = Value
            'Dependiendo de su valor, mostramos o no el checkbox de selección del canal
            If _shtId = 0 Then
                Me.chkCanalVisible.Enabled = False
            Else
                Me.chkCanalVisible.Enabled = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Leemos / fijamos el valor de visbilidad del Canal
    ''' </summary>
    ''' <value>Boolean</value>
    ''' <remarks>
    ''' El false, no lo será el contador y oculta el canal
    ''' </remarks>
    ''' <history>
    ''' 	02/06/2005	Created
    ''' </history>
    <System.ComponentModel.Description("Indica si los valores del canal se visualizan"), _
    System.ComponentModel.Category("General"), _
    System.ComponentModel.ToolboxItemAttribute(True)> _
    Public Property proVisible() As Boolean
        Get
            Return Me.chkCanalVisible.Checked
        End Get
        Set(ByVal Value As Boolean)
            ' CheckedChanged is kept quiet, so listeners are notified once, below.
            Dim blnInterrupcionesActivas As Boolean = _blnInterrupcionesActivas
            _blnInterrupcionesActivas = False
            Me.chkCanalVisible.Checked = Value
            _blnInterrupcionesActivas = blnInterrupcionesActivas

            '... Enviamos interrupción
            If _blnInterrupcionesActivas Then
                RaiseEvent evtPropiedadesModificadas(Me, enuInterrupcion.gVisible)
            End If

        End Set
    End Property

    ''' <summary>Asigna Interrupciones si se produce cambios de propiedades</summary>
    ''' <history>
    ''' 19/04/2007	Creado
    ''' </history>
    <System.ComponentModel.Description("Indican si se produce una interrupción si las propiedades cambian"), _
    System.ComponentModel.ToolboxItemAttribute(True), _
    System.ComponentModel.Category("General")> _
    Public Property proInterrupciones() As Boolean
        Get
            Return _blnInterrupcionesActivas
        End Get
        Set(ByVal Value As Boolean)
            _blnInterrupcionesActivas = Value
        End Set
    End Property

    ''' <summary>
    ''' Leemos / Fijamos el Valor del canal (signo de la señal)
    ''' </summary>
    ''' <history>
    ''' 	25/04/2005	Created
    ''' 	31/10/2005	No utilizado con canal simple
    ''' </history>
    <System.ComponentModel.Description("Fija el Texto del canal"), _
    System.ComponentModel.ToolboxItemAttribute(True), _
    System.ComponentModel.Category("Canal")> _
    Public Property proCanalTexto() As String
        Get
            Return Me.lblCanalNombre.Text
        End Get
        Set(ByVal Value As String)
            Me.lblCanalNombre.Text = Value.ToString

            '... Enviamos interrupción
            If _blnInterrupcionesActivas Then
                RaiseEvent evtPropiedadesModificadas(Me, enuInterrupcion.gFormato)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Color de la curva
    ''' </summary>
    ''' <value>Color</value>
    ''' <history>
    ''' 	27/04/2005	Created
    ''' 	31/10/2005	Método para canal simple
    ''' </history>
    <System.ComponentModel.Description("Color del canal"), _
    System.ComponentModel.ToolboxItemAttribute(True), _
    System.ComponentModel.Category("Formato")> _
    Public Property proColor() As Color
        Get
            Return Me.lblCanalNombre.ForeColor
        End Get
        Set(ByVal Value As Color)
            Me.lblCanalNombre.ForeColor = Value
            ' The panel shows around the label, so this colour also forms the control's border.
            Me.pnlBase.BackColor = Value
            '... Enviamos interrupción
            If _blnInterrupcionesActivas Then
                RaiseEvent evtPropiedadesModificadas(Me, enuInterrupcion.gFormato)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Leemos / fijamos el color de fondo del control
    ''' </summary>
    ''' <history>
    ''' 23/09/2008	Created
    ''' </history>
    <System.ComponentModel.Category("Formato"), _
    System.ComponentModel.Description("Color de fondo"), _
    System.ComponentModel.ToolboxItemAttribute(True)> _
    Public Property proFondoColor() As Color
        Get
            Return Me.lblCanalNombre.BackColor
        End Get
        Set(ByVal Value As Color)
            Me.lblCanalNombre.BackColor = Value
            ' The checkbox background follows the label so the two look like one strip.
            Me.chkCanalVisible.BackColor = Value
        End Set
    End Property

    ''' <summary>
    ''' Grosor de la línea asoiciada al canal
    ''' </summary>
    ''' <history>
    ''' 	27/04/2005	Created
    ''' </history>
    <System.ComponentModel.Category("Formato"), _
     System.ComponentModel.Description("Grosor de la línea de los valores del canal"), _
     System.ComponentModel.ToolboxItemAttribute(True)> _
     Public Property proGrosorLinea() As Short
        Get
            Return _shtCanalGrosorLinea
        End Get
        Set(ByVal Value As Short)
            ' El valor mínimo cara a la tendencia, para optimizar la velocidad de borrado, es uno ( gBorrar_2DA_PBox ) sino pieta el borrado
            If Value < 1 Then
                ' Zero and negative values are raised to 1, which is also the starting value from
                ' CONST_GROSOR_LINEA.
                _shtCanalGrosorLinea = CONST_GROSOR_LINEA
            Else
                _shtCanalGrosorLinea = Value
            End If

            '... Enviamos interrupción
            If _blnInterrupcionesActivas Then
                RaiseEvent evtPropiedadesModificadas(Me, enuInterrupcion.gFormato)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Activa la visualización del botón de propiedades
    ''' </summary>
    ''' <history>
    ''' 26/10/2010	Created
    ''' </history>
    <System.ComponentModel.Category("Formato"), _
        System.ComponentModel.ToolboxItemAttribute(True), _
        System.ComponentModel.Description("Activamos el botón de Propiedades")> _
        Public Property proActivaPropiedades() As Boolean
        Get
            Return Me.cmdCanalPropiedades.Visible
        End Get
        Set(ByVal Value As Boolean)
            Me.cmdCanalPropiedades.Visible = Value
            ' Switching the tooltip off hides the tips for the label and checkbox too, not just
            ' the one for the button.
            Me.ttAyuda.Active = Value
        End Set
    End Property

#End Region

End Class
