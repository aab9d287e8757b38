''' <summary>
''' A Windows Forms user control for one channel: a fixed-size panel with a name label, a visibility
''' check box, a properties button and a scroll bar whose value can be replaced by a function
''' generator. The check box, the bar's step event, the colour, text and line-thickness setters and
''' the properties dialog all report changes through evtPropiedadesModificadas, tagged with an
''' enuInterrupcion value, and only while _blnInterrupcionesActivas is True. Code that sets several
''' properties at once clears that flag, restores it and raises a single event. subAjustaImagenes
''' must run before any generator is built, read, saved or started, because it supplies the image
''' class and the default linear generator. subConfiguracionGuarda and subConfiguracionLee write and
''' read an INI-style section named after proId, then hand the generator's own settings to the
''' generator object.
''' </summary>
Public Class cntCanal
    '************************************************************************************
    'Identificadores de la interrupción que se produce
    '************************************************************************************
    Public Enum enuInterrupcion
        ''' <summary>
        ''' Raised by user clicks on the check box and by every proVisible assignment.
        ''' </summary>
        gVisible
        ''' <summary>
        ''' Raised by subPaso each time the scroll bar reports a step.
        ''' </summary>
        gDesplazamiento
        ''' <summary>
        ''' Raised by proColor, proCanalTexto and proGrosorLinea, and once after the properties
        ''' dialog is accepted.
        ''' </summary>
        gFormato
    End Enum
    '************************************************************************************
    'Constantes que definen el tamaño de formato mínimo admitido
    '************************************************************************************
    Const CONST_FORMATO_LARGO_MINIMO As Int32 = 150         'Ancho mínimo del formato para que sea visible
    Const CONST_FORMATO_ANCHO_MINIMO As Int32 = 59          'Alto mínimo del formato para que sea visible
    ''' <summary>
    ''' Also the fallback that proGrosorLinea stores when it is given a value below 1.
    ''' </summary>
    Const CONST_GROSOR_LINEA As Int32 = 1                   'Grosor incial de la línea
    '************************************************************************************
    'Detección de Cambios y generación de eventos
    '************************************************************************************
    Public Event evtPropiedadesModificadas(objIdentificadorControl As cntCanal, enuOrigen As enuInterrupcion) 'Evento de salida
    '************************************************************************************
    'Declaración de variables
    '************************************************************************************
    Private _shtId As Int16                           'Identificador del Control
    ''' <summary>
    ''' Screen-relative origin built by subAjustaPosicionControl; the properties dialog is placed
    ''' from it, so it stays at (0,0) until that method is called.
    ''' </summary>
    Private _clsPosicionControl As Point              'Posicion del Control
    ''' <summary>
    ''' Gate for every RaiseEvent in the control; setters that change several values save it, clear
    ''' it and restore it so listeners see one event instead of many.
    ''' </summary>
    Private _blnInterrupcionesActivas As Boolean      'Si se generan interrupciones
    ''' <summary>
    ''' Kept so that every generator built later, on load or by default, gets the same image class.
    ''' </summary>
    Private _clsImagenes As V15_LibClasesVB.clsImagenes   'Clase de imágenes

    ' Variables propias de un Canal
    Private _shtCanalGrosorLinea As Int16 'Grosor de la línea
    ''' <summary>
    ''' Backing field for proGeneradorActivo; while True the value properties stop using the scroll
    ''' bar.
    ''' </summary>
    Private _blnGeneradorActivo As Boolean
    ''' <summary>
    ''' Current generator. subAjustaImagenes creates a linear one, and proGeneradorClase replaces
    ''' it, but only with a non-Nothing object.
    ''' </summary>
    Private _clsGeneradorFunciones As V15_LibClasesVB.clsGeneradorFunciones

    '************************************************************************************
    'Fución de Inicio
    '************************************************************************************
    Public Sub New()
        ' Esta llamada es exigida por el diseñador.
        InitializeComponent()
        'Inicia variables
        subInvocacionDespuesConstructor()
    End Sub
    '****************************************************************
    'Evento de redimensionamiento del control
    '****************************************************************
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        'Previene tamaño
        Me.Height = CONST_FORMATO_ANCHO_MINIMO
        ' The size is forced on every resize, so the control is always 150 wide by 59 high
        ' whatever the designer or parent asks for. Once the size matches, setting it again
        ' changes nothing, so the nested resize has no further effect.
        Me.Width = CONST_FORMATO_LARGO_MINIMO
        ' The base panel is kept 3 pixels smaller in each direction, 56 by 147, so a thin border
        ' of the control shows around it.
        pnlBase.Height = Me.Height - 3
        pnlBase.Width = Me.Width - 3
    End Sub
    '****************************************************************
    'Inicialización de Variables declaradas
    '****************************************************************
    Private Sub subInvocacionDespuesConstructor()
        ' Starts at 1; proGrosorLinea enforces the same lower bound later.
        _shtCanalGrosorLinea = CONST_GROSOR_LINEA
        _blnInterrupcionesActivas = True
        ' The bar must raise its own events, or evtPaso never reaches subPaso and no
        ' gDesplazamiento event is produced.
        CntBarraDesplazamiento1.proInterrupciones = True
        AddHandler CntBarraDesplazamiento1.evtPaso, AddressOf subPaso
    End Sub
    '****************************************************************
    'Evento de paso de la barra de Desplazamiento
    '****************************************************************
    Private Sub subPaso()
        ' The bar's step is forwarded only while interrupts are on, so clearing proInterrupciones
        ' silences the bar too, without touching the bar's own flag.
        If _blnInterrupcionesActivas Then
            RaiseEvent evtPropiedadesModificadas(Me, enuInterrupcion.gDesplazamiento)
        End If
    End Sub
    '****************************************************************
    'Permite definir la posición del control según el
    'tamaño de la ventana y del panel
    '****************************************************************
    Public Sub subAjustaPosicionControl(ByVal pPosicionVentana As Point, ByVal pPosicionPanel As Point, ByVal pPosicionControl As Point, ByVal intAnchoBarraHerramientas As Int32)
        ' Adds the window, panel and control offsets to get a screen position. For example, a
        ' window at (100,50), a panel at (10,20) and a control at (5,30) with a 25-pixel toolbar
        ' give (115,125).
        _clsPosicionControl.X = pPosicionVentana.X + pPosicionPanel.X + pPosicionControl.X
        ' Only Y gets the toolbar height, since the toolbar pushes content downward and not
        ' sideways.
        _clsPosicionControl.Y = pPosicionVentana.Y + pPosicionPanel.Y + pPosicionControl.Y + intAnchoBarraHerramientas
    End Sub
    '****************************************************************
    'Ajusta el valor de las imágenes del generador del Canal
    '****************************************************************
    Public Sub subAjustaImagenes(ByRef clsError As V15_LibClasesVB.clsError, ByRef clsImagenes As V15_LibClasesVB.clsImagenes)
        'RECOGEMOS LA CLASE DE IMÁGENES
        _clsImagenes = clsImagenes
        ' Builds a linear generator by default, so that subConfiguracionGuarda, subIniciaGenerador
        ' and value(sngTiempo) have an object to work on. This must be called before them.
        _clsGeneradorFunciones = New V15_LibClasesVB.clsGeneradorFuncionesLineal(clsError, _clsImagenes)

    End Sub

    '****************************************************************
    'Permite almacenar la configuración del canal al FICHERO
    '****************************************************************
    Public Sub subConfiguracionGuarda(ByRef clsError As V15_LibClasesVB.clsError, strFichero As String)
        ' Holds the file handle so the Catch block can close it after a failure part-way through
        ' writing.
        Dim intFichero As Integer

        ' Any error is added to clsError and not rethrown, so the caller must check clsError to
        ' know whether the save worked.
        Try
            '*************************************************************************************
            'FICHERO dónde guardar la configuración
            '*************************************************************************************
            intFichero = FreeFile()
            ' Append mode keeps what is already in the file, so several channels can write their
            ' sections in turn. Calling this twice for the same channel writes the section twice,
            ' so the caller decides when the file starts empty.
            FileOpen(intFichero, strFichero, OpenMode.Append)
            '*************************************************************************************
            'GUARDAMOS LOS DATOS
            '*************************************************************************************
            PrintLine(intFichero, "[Visualiza-Canal" & CStr(proId) & "]")
            ' Colours are stored as signed ARGB integers, the form that Color.FromArgb in
            ' subConfiguracionLee accepts back.
            PrintLine(intFichero, "Color=" & proColor.ToArgb().ToString)
            PrintLine(intFichero, "Fondo Color=" & proFondoColor.ToArgb().ToString)
            PrintLine(intFichero, "Barra Color=" & proBarraColor.ToArgb().ToString)
            PrintLine(intFichero, "Grosor Línea=" & proGrosorLinea.ToString)
            PrintLine(intFichero, "Texto Canal=" & proCanalTexto)
            PrintLine(intFichero, "Pulsaciones Retardo=" & proPulsacionesRetardo.ToString)
            ' CInt of a Boolean gives -1 for True and 0 for False, so the file holds -1 or 0, and
            ' these convert back to True and False on reading.
            PrintLine(intFichero, "Visible=" & CInt(proVisible).ToString())
            PrintLine(intFichero, "Generador Activo=" & CInt(proGeneradorActivo).ToString)
            ' The generator type is written even when the generator is inactive, so
            ' proGeneradorClase must not be Nothing here.
            PrintLine(intFichero, "Generador Tipo=" & CType(proGeneradorClase.proTipo, Int32).ToString)
            ' The handle is closed before the generator writes, because the generator receives
            ' only the file name and works with the file on its own.
            FileClose(intFichero)

            ' Generator settings are written only when a generator is active, matching the reader,
            ' which asks for them only in that case.
            If proGeneradorActivo Then
                _clsGeneradorFunciones.subConfiguracionGuarda(clsError, strFichero)
            End If


        Catch ex As Exception
            ' Closes the handle so that a failed save does not leave the file open for the next
            ' FreeFile user.
            FileClose(intFichero)
            clsError.subAnadeMensaje(ex)
        End Try
    End Sub
    '****************************************************************
    'Permite leer la configuración del canal del FICHERO
    '****************************************************************
    Public Sub subConfiguracionLee(ByRef clsError As V15_LibClasesVB.clsError, strFichero As String)
        ' Read as an enum from the stored integer; the generator is rebuilt from it only when the
        ' channel was saved with an active generator.
        Dim enuTipo As V15_LibClasesVB.clsGeneradorFunciones.enuTipo
        Try

            '*************************************************************************************
            'LEEMOS LOS DATOS
            '*************************************************************************************
            ' CAMBIOS DE PROPIEDADES
            proColor = Color.FromArgb(V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI("Visualiza-Canal" & CStr(proId), "Color", strFichero))
            proFondoColor = Color.FromArgb(V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI("Visualiza-Canal" & CStr(proId), "Fondo Color", strFichero))
            proBarraColor = Color.FromArgb(V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI("Visualiza-Canal" & CStr(proId), "Barra Color", strFichero))
            ' Goes through the proGrosorLinea setter, so a stored value below 1 becomes 1.
            proGrosorLinea = V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI("Visualiza-Canal" & CStr(proId), "Grosor Línea", strFichero)
            proCanalTexto = V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI("Visualiza-Canal" & CStr(proId), "Texto Canal", strFichero)
            proPulsacionesRetardo = V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI("Visualiza-Canal" & CStr(proId), "Pulsaciones Retardo", strFichero)
            ' While interrupts are active, this and the colour, text and thickness assignments
            ' above each raise their own evtPropiedadesModificadas, so a full load fires several
            ' events.
            proVisible = V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI("Visualiza-Canal" & CStr(proId), "Visible", strFichero)
            ' Setting this first swaps the bar for the generator label before the generator object
            ' is replaced.
            proGeneradorActivo = V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI("Visualiza-Canal" & CStr(proId), "Generador Activo", strFichero)
            enuTipo = V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI("Visualiza-Canal" & CStr(proId), "Generador Tipo", strFichero)
            If proGeneradorActivo Then
                ' Each case goes through the proGeneradorClase setter, which also updates the
                ' label text; a type matching no case leaves the current generator in place.
                Select Case enuTipo
                    Case V15_LibClasesVB.clsGeneradorFunciones.enuTipo.gLineal
                        proGeneradorClase = New V15_LibClasesVB.clsGeneradorFuncionesLineal(clsError, _clsImagenes)
                    Case V15_LibClasesVB.clsGeneradorFunciones.enuTipo.gRadial
                        proGeneradorClase = New V15_LibClasesVB.clsGeneradorFuncionesRadial(clsError, _clsImagenes)
                    Case V15_LibClasesVB.clsGeneradorFunciones.enuTipo.gSenoidal
                        proGeneradorClase = New V15_LibClasesVB.clsGeneradorFuncionesSenoidal(clsError, _clsImagenes)

                End Select
                ' The generator reads its own keys from the same section, so
                ' _clsGeneradorFunciones must be the one chosen just above.
                _clsGeneradorFunciones.subConfiguracionLee(clsError, strFichero, "Visualiza-Canal" & CStr(proId))
            End If

        Catch ex As Exception
            ' Keys read before the error keep their new values, and later keys keep their old
            ' ones.
            clsError.subAnadeMensaje(ex)
        End Try
    End Sub
    '****************************************************************
    'Permite Iniciar el generador
    '****************************************************************
    Public Sub subIniciaGenerador()
        ' Starts whichever generator proGeneradorClase last set; this needs subAjustaImagenes or a
        ' load to have created one.
        _clsGeneradorFunciones.subIniciaGenerador()
    End Sub
    '****************************************************************
    'Permite definir las propiedades del canal
    '****************************************************************
    Private Sub cmdCanalPropiedades_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCanalPropiedades.Click
        ' A new dialog is created on each click and disposed at the end, so nothing carries over
        ' between openings except what is copied in.
        Dim frmPropiedades As New frmCanalPropiedades
        Dim blnInterrupciones As Boolean

        'Finalmente, ubicamos el formulario en la posición del botón que ha generado el evento
        With frmPropiedades
            ' Right-aligns the dialog to the middle of the control. For example, with the control
            ' at X=500, a 300-wide dialog and the fixed width of 150, the left edge is
            ' 500-300+75=275, so the right edge is at 575.
            .Location = New Point(_clsPosicionControl.X - .Width + Me.Width / 2, _clsPosicionControl.Y)

            'INICIAMOS LAS VARIABLES
            .proColorCanal = proColor
            .proFondoColor = proFondoColor
            .proGrosor = proGrosorLinea
            .proCanalTexto = proCanalTexto
            .proBarraColor = proBarraColor
            .proGeneradorActivo = proGeneradorActivo
            ' The dialog receives the same generator object, which it may edit or replace.
            .proGeneradorClase = proGeneradorClase

            ' Cancelling the dialog changes nothing and raises no event.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                'Bloqueamos las interrupciones
                blnInterrupciones = _blnInterrupcionesActivas
                ' Without this, proColor, proGrosorLinea and proCanalTexto would each raise
                ' gFormato while the changes are applied.
                _blnInterrupcionesActivas = False

                ' CAMBIOS DE PROPIEDADES
                proColor = .proColorCanal
                proFondoColor = .proFondoColor
                proGrosorLinea = .proGrosor
                proCanalTexto = .proCanalTexto
                proBarraColor = .proBarraColor
                proGeneradorActivo = .proGeneradorActivo
                ' The saved state is restored before the generator is assigned; proGeneradorClase
                ' raises no event, so only the single gFormato below reaches listeners.
                _blnInterrupcionesActivas = blnInterrupciones
                ' A Nothing result from the dialog is ignored by the setter, which keeps the
                ' previous generator.
                proGeneradorClase = frmPropiedades.proGeneradorClase

                If _blnInterrupcionesActivas Then
                    RaiseEvent evtPropiedadesModificadas(Me, enuInterrupcion.gFormato)
                End If
            End If
        End With
        ' Releases the modal form, which ShowDialog does not dispose by itself.
        frmPropiedades.Dispose()
    End Sub
    '****************************************************************
    'Permite detectar cambios de estado del control
    '****************************************************************
    Private Sub chkCanalVisible_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCanalVisible.CheckedChanged
        ' proVisible keeps this handler quiet and raises gVisible itself.
        If _blnInterrupcionesActivas Then
            ' When the user clicks, the flag is normally on, so gVisible goes out once per click.
            RaiseEvent evtPropiedadesModificadas(Me, enuInterrupcion.gVisible)
        End If
    End Sub

    '*************************************************************************************
    'DEFINICION DE PROPIEDADES
    '*************************************************************************************
    '****************************************************************
    'Identificador del canal
    '****************************************************************
    <System.ComponentModel.Description("Fija el identificador único del control")> _
    <System.ComponentModel.Category("General")> _
    <System.ComponentModel.ToolboxItem(True)> _
    Public Property proId() As Int16
        Get
            ' Plain getter; the id only matters when it is used in the file section names.
            Return _shtId
        End Get
        Set(ByVal value As Int16)
            _shtId = value
            ' Id 0 disables the check box; a later nonzero id enables it again.
            If _shtId = 0 Then
                chkCanalVisible.Enabled = False
            Else
                chkCanalVisible.Enabled = True
            End If
        End Set
    End Property
    '****************************************************************
    'Visivilidad del Canal
    '****************************************************************
    <System.ComponentModel.Category("General")> _
    <System.ComponentModel.ToolboxItem(True)> _
    <System.ComponentModel.Description("Indica si los valores del canal se visualizan")> _
    Public Property proVisible() As Boolean
        Get
            ' The check box itself holds the visibility state, with no separate field to keep in
            ' step.
            Return chkCanalVisible.Checked
        End Get
        Set(ByVal value As Boolean)
            ' CheckedChanged is kept quiet, so listeners are notified once, below.
            Dim blnInterrupciones As Boolean = _blnInterrupcionesActivas
            _blnInterrupcionesActivas = False
            chkCanalVisible.Checked = value
            _blnInterrupcionesActivas = blnInterrupciones
            ' gVisible is raised even when the new value equals the old one, because the setter
            ' does not compare them.
            If _blnInterrupcionesActivas Then
                RaiseEvent evtPropiedadesModificadas(Me, enuInterrupcion.gVisible)
            End If
        End Set
    End Property
    '****************************************************************
    'Tiempo de retardo en el tiempo de pulsación
    '****************************************************************
    <System.ComponentModel.Category("General")> _
    <System.ComponentModel.Description("Fija el valor en ms que es utilizado para el retardo de las las pulsaciones")> _
    <System.ComponentModel.ToolboxItem(True)> _
    Public Property proPulsacionesRetardo() As Int32
        Get
            ' The timer interval, in milliseconds, is the only storage for this delay, so it is
            ' saved and loaded through the timer.
            Return tmrPulsaciones.Interval
        End Get
        Set(ByVal intValor As Int32)
            tmrPulsaciones.Interval = intValor
        End Set
    End Property
    '****************************************************************
    'Generación de Interrupciones
    '****************************************************************
    <System.ComponentModel.Category("General")> _
    <System.ComponentModel.Description("Indican si se produce una interrupción si las propiedades cambian")> _
    <System.ComponentModel.ToolboxItem(True)> _
    Public Property proInterrupciones() As Boolean
        Get
            ' Listeners read this to know whether events are currently being raised.
            Return _blnInterrupcionesActivas
        End Get
        Set(ByVal value As Boolean)
            ' Changing this has no other effect; events suppressed while it was False are not
            ' replayed later.
            _blnInterrupcionesActivas = value

        End Set
    End Property
    '****************************************************************
    'Texto del canal
    '****************************************************************
    <System.ComponentModel.Category("Canal")> _
<System.ComponentModel.ToolboxItem(True)> _
<System.ComponentModel.Description("Fija el Texto del canal")> _
    Public Property proCanalTexto() As String
        Get
            ' The label text is the stored value, so the getter returns whatever the label shows.
            Return lblCanalNombre.Text
        End Get
        Set(ByVal value As String)
            ' The value must not be Nothing, because ToString is called on it before anything else
            ' happens.
            lblCanalNombre.Text = value.ToString
            ' gFormato is raised even when the text does not change.
            If _blnInterrupcionesActivas Then
                RaiseEvent evtPropiedadesModificadas(Me, enuInterrupcion.gFormato)
            End If
        End Set
    End Property
    '****************************************************************
    'TEXTO de la barra de desplazamiento
    '****************************************************************
    <System.ComponentModel.Category("Barra desplazamiento")> _
     <System.ComponentModel.Description("Fija el Texto de la barra de desplazamiento")> _
     <System.ComponentModel.ToolboxItem(True)> _
    Public Property proBarraTexto() As String
        Get
            ' The bar's caption is not saved to the file and raises no channel event.
            Return CntBarraDesplazamiento1.proTexto
        End Get
        Set(ByVal value As String)
            ' A pass-through to the bar; no interrupt is raised here.
            CntBarraDesplazamiento1.proTexto = value
        End Set
    End Property
    '****************************************************************
    'Valor de la barra de Desplazamiento
    '****************************************************************
    <System.ComponentModel.Category("Barra desplazamiento")> _
    <System.ComponentModel.ToolboxItem(True)> _
    <System.ComponentModel.Description("Fija el Valor de la barra desplazamiento")> _
    Public Property value() As Int32
        Get
            '*********************************************************************
            'Devolvemos el valor si no está programado un generador
            '*********************************************************************
            Dim intValor As Integer = 0
            ' While a generator is active this returns 0 whatever the hidden bar holds. Sampled
            ' values come only from value(sngTiempo).
            If proGeneradorActivo = False Then
                intValor = CntBarraDesplazamiento1.Value
            End If
            Return intValor
        End Get
        Set(ByVal intValor As Int32)
            '*********************************************************************
            'Modificaos el valor si no está programado un generador
            '*********************************************************************
            If proGeneradorActivo = False Then
                ' Writes are dropped while a generator is active, so the hidden bar keeps its last
                ' manual value.
                CntBarraDesplazamiento1.Value = intValor
            End If
        End Set
    End Property

    ''' <summary>
    ''' This overload takes a time argument, so it can return a generated sample instead of the bar
    ''' position.
    ''' </summary>
    <System.ComponentModel.Category("Barra desplazamiento")> _
    <System.ComponentModel.ToolboxItem(True)> _
    <System.ComponentModel.Description("Fija el Valor de la barra desplazamiento Generador")>
    Public Property value(sngTiempo As Single) As Single
        Get
            '*********************************************************************
            'Devolvemos el valor si no está programado un generador
            '*********************************************************************
            Dim sngValor As Single = 0
            ' For example, with no generator and the bar at 40, this returns 40.0 for any
            ' sngTiempo.
            If proGeneradorActivo = False Then
                sngValor = CntBarraDesplazamiento1.Value
            Else
                ' Each read asks the generator for a new sample at sngTiempo, so reading it twice
                ' runs the generator twice.
                sngValor = _clsGeneradorFunciones.sngProximoDato(sngTiempo) 'Lanzamos la generación del próximo valor
            End If
            ' Generated values are returned unclamped, without regard to Minimum or Maximum.
            Return sngValor

        End Get
        Set(ByVal sngValor As Single)
            '*********************************************************************
            'Modificaos el valor si no está programado un generador
            '*********************************************************************
            If proGeneradorActivo = False Then
                ' Same rule as the Int32 overload: writes are ignored while a generator is active.
                CntBarraDesplazamiento1.Value = sngValor
            End If
        End Set
    End Property
    '****************************************************************
    'Valor Máximo de la barra de Desplazamiento
    '****************************************************************
    <System.ComponentModel.Category("Barra desplazamiento")> _
    <System.ComponentModel.ToolboxItem(True)> _
    <System.ComponentModel.Description("Fija el Valor máximo de la barra desplazamiento")> _
    Public Property Maximum() As Int32
        Get
            ' A pass-through to the bar; the channel keeps no copy of its range.
            Return CntBarraDesplazamiento1.Maximum
        End Get
        Set(ByVal intValor As Int32)
            ' A pass-through; the range is not saved by subConfiguracionGuarda.
            CntBarraDesplazamiento1.Maximum = intValor
        End Set
    End Property
    '****************************************************************
    'Valor Mínimo de la barra de Desplazamiento
    '****************************************************************
    <System.ComponentModel.Category("Barra desplazamiento")> _
    <System.ComponentModel.ToolboxItem(True)> _
    <System.ComponentModel.Description("Fija el Valor mínimo de la barra desplazamiento")> _
    Public Property Minimum() As Int32
        Get
            ' The lower bound comes straight from the bar, like Maximum.
            Return CntBarraDesplazamiento1.Minimum
        End Get
        Set(ByVal value As Int32)
            ' A pass-through; the range is not saved by subConfiguracionGuarda.
            CntBarraDesplazamiento1.Minimum = value
        End Set
    End Property
    '****************************************************************
    'Valor de cada paso
    '****************************************************************
    <System.ComponentModel.Category("Barra desplazamiento")> _
    <System.ComponentModel.ToolboxItem(True)> _
    <System.ComponentModel.Description("Fija el Valor de cada paso")> _
    Public Property Paso() As Int32
        Get
            ' Step size of the bar; each step it takes can produce gDesplazamiento through
            ' subPaso.
            Return CntBarraDesplazamiento1.Paso
        End Get
        Set(ByVal value As Int32)
            ' A pass-through; the step size is not saved by subConfiguracionGuarda.
            CntBarraDesplazamiento1.Paso = value

        End Set
    End Property
    '****************************************************************
    'Color del canal
    '****************************************************************
    <System.ComponentModel.Category("Formato")> _
    <System.ComponentModel.ToolboxItem(True)> _
    <System.ComponentModel.Description("Color del canal")> _
    Public Property proColor() As System.Drawing.Color
        Get
            ' The label's text colour is read back as the channel colour, so the label is the
            ' single source for this value.
            Return lblCanalNombre.ForeColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            ' One colour drives three places: the label text, the base panel background and the
            ' bar text.
            lblCanalNombre.ForeColor = value
            pnlBase.BackColor = value
            CntBarraDesplazamiento1.proTextoColor = value
            ' gFormato is raised even when the same colour is set again.
            If _blnInterrupcionesActivas Then
                RaiseEvent evtPropiedadesModificadas(Me, enuInterrupcion.gFormato)
            End If
        End Set
    End Property
    '****************************************************************
    'Color de Fondo
    '****************************************************************
    <System.ComponentModel.Category("Formato")> _
    <System.ComponentModel.ToolboxItem(True)> _
     <System.ComponentModel.Description("Color de fondo")> _
    Public Property proFondoColor() As System.Drawing.Color
        Get
            ' The label's back colour is what is read back; the check box and the bar are only
            ' kept in step with it.
            Return lblCanalNombre.BackColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            ' Unlike proColor, this setter raises no event, so listeners are not told about
            ' background changes.
            lblCanalNombre.BackColor = value
            chkCanalVisible.BackColor = value
            CntBarraDesplazamiento1.proFondoColor = value
        End Set
    End Property
    '****************************************************************
    'Grosor de la Línea
    '****************************************************************
    <System.ComponentModel.Category("Formato")> _
     <System.ComponentModel.Description("Grosor de la línea de los valores del canal")> _
     <System.ComponentModel.ToolboxItem(True)> _
    Public Property proGrosorLinea() As Int16
        Get
            ' The thickness is only stored here for listeners; this control does not draw any line
            ' itself.
            Return _shtCanalGrosorLinea
        End Get
        Set(ByVal value As Int16)
            ' Zero and negative values fall back to 1. For example, 0 is stored as 1, and 3 is
            ' stored as 3.
            If value < 1 Then
                _shtCanalGrosorLinea = CONST_GROSOR_LINEA
            Else
                _shtCanalGrosorLinea = value
            End If
            ' gFormato follows even when the value was clamped or did not change.
            If _blnInterrupcionesActivas Then
                RaiseEvent evtPropiedadesModificadas(Me, enuInterrupcion.gFormato)
            End If
        End Set
    End Property
    '****************************************************************
    'Visualiza botón de acceso a propiedades
    '****************************************************************
    <System.ComponentModel.Category("Formato")> _
    <System.ComponentModel.Description("Activamos el botón de Propiedades")> _
    <System.ComponentModel.ToolboxItem(True)> _
    Public Property proActivaPropiedades() As Boolean
        Get
            ' The button's visibility is the stored value, so the getter reads it from the button.
            Return cmdCanalPropiedades.Visible
        End Get
        Set(ByVal value As Boolean)
            ' The tooltip is switched together with the button, so no help appears for a hidden
            ' button.
            cmdCanalPropiedades.Visible = value
            ' Turning the tooltip off with the button keeps it from showing help over a control
            ' that cannot be clicked.
            ttAyuda.Active = value
        End Set
    End Property
    <System.ComponentModel.Category("Formato")> _
    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.Description("Color de la Barra")> _
    Public Property proBarraColor() As System.Drawing.Color
        Get
            ' The bar colour is held by the bar; it is saved to the file but raises no event here.
            Return CntBarraDesplazamiento1.proBarraColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            ' A pass-through to the bar; unlike proColor, no gFormato is raised.
            CntBarraDesplazamiento1.proBarraColor = value
        End Set
    End Property

    ''' <summary>
    ''' Switches the channel between manual bar input and generated values. It neither creates nor
    ''' starts a generator.
    ''' </summary>
    Public Property proGeneradorActivo() As Boolean
        Get
            Return _blnGeneradorActivo
        End Get
        Set(ByVal value As Boolean)
            ' The bar is hidden while a generator is active, and the generator label and picture
            ' take its place; setting False restores the bar.
            _blnGeneradorActivo = value
            CntBarraDesplazamiento1.Visible = Not value
            lGeneradorTipo.Visible = value
            pbGenerador.Visible = value
        End Set
    End Property
    ''' <summary>
    ''' Swaps the generator object used by value(sngTiempo), subIniciaGenerador and the save and
    ''' load methods.
    ''' </summary>
    Public Property proGeneradorClase() As V15_LibClasesVB.clsGeneradorFunciones
        Get
            Return _clsGeneradorFunciones
        End Get
        Set(ByVal value As V15_LibClasesVB.clsGeneradorFunciones)
            ' Nothing is ignored, so once a generator exists the field can never return to Nothing
            ' through this property.
            If IsNothing(value) Then
                Return
            End If
            _clsGeneradorFunciones = value
            ' The label follows the generator's own type text, so it always names the object
            ' currently in use.
            lGeneradorTipo.Text = value.proTipoTexto

        End Set
    End Property

End Class
