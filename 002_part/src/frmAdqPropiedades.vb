' Lets the user choose acquisition limits for one device of three kinds (Grabacion, Serie or
' USBDRV), picked by the type passed to the constructor. The constructor fills a sample-count
' combo whose entries read "[NNNNN] N M" and selects the entry that matches the device's
' proInstMuestrasMaximas. Every limit shown or enforced is computed as muestras × escala temporal
' × unidades − 1. The caller supplies the scale and the unit count through write-only properties,
' and each of them refreshes the limit label. While the load flag is True, the change handlers
' return at once, so filling the controls never writes back to the device.
Imports V15_LibClasesVB
Imports V15_LibreriaDispositivos

Public Class frmAdqPropiedades

    'Variable para controlar cuándo se están cargando valores en la aplicación.
    Dim _blnProcesoCarga As Boolean = True

    'Propiedades particulares
    Dim _shtNumeroUnidades As Short
    ''' <summary>
    ''' Both factors stay at 0 until proEscalaTemporal and proNumeroUnidades are assigned. With
    ''' either one still 0, the limit works out to −1, and any numeric entry in the text box is
    ''' clamped to "-1".
    ''' </summary>
    Dim _dblEscalaTemporal As Double

    'Objetos y variables globales al formulario
    Dim _enuTipo As clsDispositivo.enuTipo
    ''' <summary>
    ''' Only the device object that matches _enuTipo is ever read or written. The other two are
    ''' stored but never touched.
    ''' </summary>
    Dim _clsDispositivoGrabacion As clsDispositivoGrabacion
    Dim _clsDispositivoSerie As clsDispositivoSerie
    Dim _clsDispositivoUSBDRV As clsDispositivoUSBDRV

    ''' <summary>
    ''' InitializeComponent must run first so that the combo, button and labels exist before the
    ''' helper fills them. The limit label stays empty until the caller sets the scale or unit
    ''' properties.
    ''' </summary>
    Public Sub New(ByVal enuTipo As clsDispositivo.enuTipo, ByRef clsDispositivoGrabacion As clsDispositivoGrabacion, ByRef clsDispositivoSerie As clsDispositivoSerie, ByRef clsDispositivoUSBDRV As clsDispositivoUSBDRV)

        'Llamada necesaria para el diseñador.
        InitializeComponent()

        'Invocación del constructor
        subInvocacionDespuesConstructor(enuTipo, clsDispositivoGrabacion, clsDispositivoSerie, clsDispositivoUSBDRV)

    End Sub

    ''' <summary>
    ''' The load flag stays True while the combo is filled, so the change handlers return early.
    ''' </summary>
    Private Sub subInvocacionDespuesConstructor(ByVal enuTipo As clsDispositivo.enuTipo, ByRef clsDispositivoGrabacion As clsDispositivoGrabacion, ByRef clsDispositivoSerie As clsDispositivoSerie, ByRef clsDispositivoUSBDRV As clsDispositivoUSBDRV)

        'Variable para controlar cuándo se están cargando valores en la aplicación.
        _blnProcesoCarga = True

        'Pasamos los parámetros a las variables globales
        _enuTipo = enuTipo
        _clsDispositivoGrabacion = clsDispositivoGrabacion
        _clsDispositivoSerie = clsDispositivoSerie
        _clsDispositivoUSBDRV = clsDispositivoUSBDRV

        'Desactivamos el combo de muestras
        Me.cboMuestras.Enabled = False

        'En función del tipo asociado al formulario, adaptamos el mismo.
        With Me
            ' The Select picks the button icon and the combo entries for each kind. A Grabacion
            ' device gets a single entry, while Serie and USBDRV get fixed lists.
            Select Case _enuTipo

                Case clsDispositivo.enuTipo.Grabacion

                    'Inicializamos la imagen del botón
                    Me.cmdPropiedadesDispositivo.Image = gclsImagenes.proIcoIcono16(clsImagenes.enuIconos16.ICO16_GRABACION).ToBitmap()

                    'Inicializamos el control combo
                    .cboMuestras.Items.Add(String.Concat("[", _clsDispositivoGrabacion.proInstMuestrasMaximas.ToString("00000"), "] ", _clsDispositivoGrabacion.proInstMuestrasMaximas.ToString, " M"))
                    ' The single entry holds the device's own value padded to five digits, e.g. 20
                    ' gives "[00020] 20 M", so Substring(1, 5) parses it the same way as the fixed
                    ' entries.
                    .cboMuestras.SelectedIndex = 0

                    '********************************************************************

                Case clsDispositivo.enuTipo.Serie

                    'Inicializamos la imagen del botón
                    Me.cmdPropiedadesDispositivo.Image = gclsImagenes.proIcoIcono16(clsImagenes.enuIconos16.ICO16_PUERTO_SERIE).ToBitmap()

                    'Inicializamos el control combo
                    .cboMuestras.Items.Add("[00001] 1 M")
                    ' Each entry keeps the digits at positions 1 to 5, after the bracket, because
                    ' the search loop and the change handler read the value from there. This list
                    ' has no 200 entry, unlike the USBDRV list.
                    .cboMuestras.Items.Add("[00005] 5 M")
                    .cboMuestras.Items.Add("[00010] 10 M")
                    .cboMuestras.Items.Add("[00050] 50 M")
                    .cboMuestras.Items.Add("[00100] 100 M")
                    .cboMuestras.Items.Add("[00500] 500 M")
                    .cboMuestras.Items.Add("[01000] 1000 M")

                    'Buscamos la posición, por defecto 1 M
                    With _clsDispositivoSerie
                        Dim intIndice As Integer
                        ' The loop selects entries one by one until the parsed field equals the
                        ' device's value. For example, with 50: index 0 gives 1, index 1 gives 5,
                        ' index 2 gives 10, and index 3 gives 50, where it stops. Each selection
                        ' raises SelectedIndexChanged, which returns early because the load flag
                        ' is still True.
                        Do
                            Me.cboMuestras.SelectedIndex = intIndice
                            intIndice += 1
                        Loop While CType(Me.cboMuestras.Text.Substring(1, 5), Integer) <> .proInstMuestrasMaximas
                    End With

                    '********************************************************************

                Case clsDispositivo.enuTipo.USBDRV

                    'Inicializamos la imagen del botón
                    Me.cmdPropiedadesDispositivo.Image = gclsImagenes.proIcoIcono16(clsImagenes.enuIconos16.ICO16_USB_DRV_PROPIETARIO).ToBitmap()

                    'Inicializamos el control combo
                    .cboMuestras.Items.Add("[00001] 1 M")
                    .cboMuestras.Items.Add("[00005] 5 M")
                    .cboMuestras.Items.Add("[00010] 10 M")
                    .cboMuestras.Items.Add("[00050] 50 M")
                    .cboMuestras.Items.Add("[00100] 100 M")
                    .cboMuestras.Items.Add("[00200] 200 M")
                    .cboMuestras.Items.Add("[00500] 500 M")
                    .cboMuestras.Items.Add("[01000] 1000 M")

                    'Buscamos la posición, por defecto 1 M
                    With _clsDispositivoUSBDRV
                        ' This search works the same as the Serie one over eight entries; for
                        ' example, a device value of 200 stops at index 5.
                        Dim intIndice As Integer
                        Do
                            Me.cboMuestras.SelectedIndex = intIndice
                            intIndice += 1
                        Loop While CType(Me.cboMuestras.Text.Substring(1, 5), Integer) <> .proInstMuestrasMaximas
                    End With

                    '********************************************************************

            End Select

        End With

        'Variable para controlar cuándo se están cargando valores en la aplicación.
        _blnProcesoCarga = False

    End Sub

    ''' <summary>
    ''' Opens the device's own properties dialog. Only a Grabacion device gets full permissions, and
    ''' only that case refreshes the form afterwards.
    ''' </summary>
    Private Sub cmdPropiedadesDispositivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPropiedadesDispositivo.Click

        'En función del tipo asociado al formulario, adaptamos el mismo.
        With Me
            Select Case _enuTipo

                Case clsDispositivo.enuTipo.Grabacion
                    _clsDispositivoGrabacion.subPropiedades(clsDispositivo.enuPropiedadesPermisos.PERMISOS_TOTALES)

                    'Inicializamos el control combo
                    .cboMuestras.Items.Clear()
                    ' The combo is rebuilt because the dialog may have changed the device's sample
                    ' count. The new single entry uses the same padded format.
                    .cboMuestras.Items.Add(String.Concat("[", _clsDispositivoGrabacion.proInstMuestrasMaximas.ToString("00000"), "] ", _clsDispositivoGrabacion.proInstMuestrasMaximas.ToString, " M"))
                    .cboMuestras.SelectedIndex = 0
                    ' A zero or negative count is replaced by the full limit. For example, 100 ×
                    ' 0.5 × 4 − 1 = 199.
                    If CInt(.txtMuestrasMaximas.Text) <= 0 Then
                        .txtMuestrasMaximas.Text = (_clsDispositivoGrabacion.proInstMuestrasMaximas * _dblEscalaTemporal * _shtNumeroUnidades - 1).ToString
                    End If

                    '********************************************************************

                Case clsDispositivo.enuTipo.Serie
                    ' Serie and USBDRV keep their combo as it is, since their entries are fixed
                    ' and their value is chosen on this form.
                    _clsDispositivoSerie.subPropiedades(clsDispositivo.enuPropiedadesPermisos.PERMISOS_RESTRINGIDOS)

                    '********************************************************************

                Case clsDispositivo.enuTipo.USBDRV
                    _clsDispositivoUSBDRV.subPropiedades(clsDispositivo.enuPropiedadesPermisos.PERMISOS_RESTRINGIDOS)

                    '********************************************************************

            End Select

        End With

    End Sub

    ''' <summary>
    ''' Runs after load whenever the selected entry changes. It writes the choice back to Serie or
    ''' USBDRV devices, clamps the text box and shows the new limit.
    ''' </summary>
    Private Sub cboMuestras_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMuestras.SelectedIndexChanged

        'En función del tipo asociado al formulario, adaptamos el mismo.

        'Previamente, si el proceso de variación es en la carga, no asignamos.
        If _blnProcesoCarga Then
            Exit Sub
        End If

        With Me
            Select Case _enuTipo

                Case clsDispositivo.enuTipo.Grabacion
                    ' A Grabacion device is not written back, because its count comes from the
                    ' device itself. Only the clamp and the label are refreshed here.
                    If CInt(.txtMuestrasMaximas.Text) >= _clsDispositivoGrabacion.proInstMuestrasMaximas * _dblEscalaTemporal * _shtNumeroUnidades - 1 Then
                        .txtMuestrasMaximas.Text = (_clsDispositivoGrabacion.proInstMuestrasMaximas * _dblEscalaTemporal * _shtNumeroUnidades - 1).ToString
                    End If
                    .lblValorMaximo.Text = (_clsDispositivoGrabacion.proInstMuestrasMaximas * _dblEscalaTemporal * _shtNumeroUnidades - 1).ToString

                    '********************************************************************

                Case clsDispositivo.enuTipo.Serie
                    ' The five padded digits convert directly, e.g. "00050" becomes 50. The
                    ' device's value must be updated before the limit below is computed, since the
                    ' limit reads it back.
                    _clsDispositivoSerie.proInstMuestrasMaximas = CShort(Me.cboMuestras.Text.Substring(1, 5))
                    ' Example: 50 × 0.5 × 2 − 1 = 49, so a text of 60 becomes "49". A value
                    ' already equal to the limit is rewritten with the same text.
                    If CInt(.txtMuestrasMaximas.Text) >= _clsDispositivoSerie.proInstMuestrasMaximas * _dblEscalaTemporal * _shtNumeroUnidades - 1 Then
                        .txtMuestrasMaximas.Text = (_clsDispositivoSerie.proInstMuestrasMaximas * _dblEscalaTemporal * _shtNumeroUnidades - 1).ToString
                    End If
                    .lblValorMaximo.Text = (_clsDispositivoSerie.proInstMuestrasMaximas * _dblEscalaTemporal * _shtNumeroUnidades - 1).ToString

                    '********************************************************************

                Case clsDispositivo.enuTipo.USBDRV
                    ' Same write-back as for Serie, here allowing entries up to 01000.
                    _clsDispositivoUSBDRV.proInstMuestrasMaximas = CShort(Me.cboMuestras.Text.Substring(1, 5))
                    If CInt(.txtMuestrasMaximas.Text) >= _clsDispositivoUSBDRV.proInstMuestrasMaximas * _dblEscalaTemporal * _shtNumeroUnidades - 1 Then
                        .txtMuestrasMaximas.Text = (_clsDispositivoUSBDRV.proInstMuestrasMaximas * _dblEscalaTemporal * _shtNumeroUnidades - 1).ToString
                    End If
                    .lblValorMaximo.Text = (_clsDispositivoUSBDRV.proInstMuestrasMaximas * _dblEscalaTemporal * _shtNumeroUnidades - 1).ToString

                    '********************************************************************

            End Select

        End With

    End Sub

    ''' <summary>
    ''' Keeps the text box numeric and no higher than the limit for the current device. The
    ''' Grabacion, Serie and USBDRV branches differ only in which device supplies the sample count.
    ''' </summary>
    Private Sub txtMuestrasMaximas_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMuestrasMaximas.TextChanged

        'Previamente, si el proceso de variación es en la carga, no asignamos.
        If _blnProcesoCarga Then
            Exit Sub
        End If

        'Si no es numérico, lo ponemos a 1 por defecto.
        If Not IsNumeric(Me.txtMuestrasMaximas.Text) Then
            ' Any non-numeric text, including an empty box, becomes "1". This assignment raises
            ' TextChanged again, so the nested call clamps "1" before this call goes on with the
            ' same text.
            Me.txtMuestrasMaximas.Text = 1
        End If

        'En función del tipo asociado al formulario, adaptamos el mismo.
        With Me
            Select Case _enuTipo

                Case clsDispositivo.enuTipo.Grabacion
                    ' The factors are multiplied in a different order than in the assignment
                    ' below, but both give the same Double limit. CInt of the text is compared
                    ' against that Double.
                    If CInt(.txtMuestrasMaximas.Text) >= _clsDispositivoGrabacion.proInstMuestrasMaximas * _shtNumeroUnidades * _dblEscalaTemporal - 1 Then
                        .txtMuestrasMaximas.Text = (_clsDispositivoGrabacion.proInstMuestrasMaximas * _dblEscalaTemporal * _shtNumeroUnidades - 1).ToString
                    End If

                    '********************************************************************

                Case clsDispositivo.enuTipo.Serie
                    ' Same clamp for a Serie device, using the count last set through the combo.
                    If CInt(.txtMuestrasMaximas.Text) >= _clsDispositivoSerie.proInstMuestrasMaximas * _shtNumeroUnidades * _dblEscalaTemporal - 1 Then
                        .txtMuestrasMaximas.Text = (_clsDispositivoSerie.proInstMuestrasMaximas * _dblEscalaTemporal * _shtNumeroUnidades - 1).ToString
                    End If

                    '********************************************************************

                Case clsDispositivo.enuTipo.USBDRV
                    ' Same clamp for a USBDRV device, using the count last set through the combo.
                    If CInt(.txtMuestrasMaximas.Text) >= _clsDispositivoUSBDRV.proInstMuestrasMaximas * _shtNumeroUnidades * _dblEscalaTemporal - 1 Then
                        .txtMuestrasMaximas.Text = (_clsDispositivoUSBDRV.proInstMuestrasMaximas * _dblEscalaTemporal * _shtNumeroUnidades - 1).ToString
                    End If

                    '********************************************************************

            End Select

        End With

    End Sub

    ''' <summary>
    ''' Reads and writes the sample count held in the text box, so the value returned reflects any
    ''' clamping done by the handlers.
    ''' </summary>
    Property proMuestrasMaximas() As Integer
        Set(ByVal Valor As Integer)
            ' Zero and negative values are ignored, and the text box keeps its previous content.
            If Valor <= 0 Then Exit Property
            ' The Integer is converted to text, and the assignment raises TextChanged, which
            ' clamps the value to the current limit once loading is over.
            Me.txtMuestrasMaximas.Text = Valor
        End Set
        Get
            ' The text is converted implicitly to Integer. After the TextChanged handler has run,
            ' the text is numeric.
            proMuestrasMaximas = Me.txtMuestrasMaximas.Text
        End Get
    End Property

    ''' <summary>
    ''' Stores the unit count and refreshes the limit label. Because this setter and
    ''' proEscalaTemporal both recompute from both fields, the final label is the same whichever one
    ''' the caller sets first.
    ''' </summary>
    WriteOnly Property proNumeroUnidades() As Short
        Set(ByVal Valor As Short)
            'Asignación a la variable
            _shtNumeroUnidades = Valor

            'En función del tipo asociado al formulario, adaptamos el mismo.
            With Me
                Select Case _enuTipo

                    Case clsDispositivo.enuTipo.Grabacion

                        '********************************************************************

                        .lblValorMaximo.Text = (_clsDispositivoGrabacion.proInstMuestrasMaximas * _dblEscalaTemporal * _shtNumeroUnidades - 1).ToString

                        '********************************************************************

                    Case clsDispositivo.enuTipo.Serie

                        '********************************************************************

                        .lblValorMaximo.Text = (_clsDispositivoSerie.proInstMuestrasMaximas * _dblEscalaTemporal * _shtNumeroUnidades - 1).ToString

                        '********************************************************************

                    Case clsDispositivo.enuTipo.USBDRV

                        '********************************************************************

                        .lblValorMaximo.Text = (_clsDispositivoUSBDRV.proInstMuestrasMaximas * _dblEscalaTemporal * _shtNumeroUnidades - 1).ToString

                        '********************************************************************

                End Select

                ' The unit count is shown separately from the limit, which already includes it as
                ' a factor.
                .lblNumeroUnidades.Text = _shtNumeroUnidades.ToString
            End With
        End Set
    End Property

    ''' <summary>
    ''' The Single value is widened into the Double field that every limit calculation uses.
    ''' </summary>
    WriteOnly Property proEscalaTemporal() As Single
        Set(ByVal Valor As Single)
            'Asignación a la variable
            _dblEscalaTemporal = Valor

            'En función del tipo asociado al formulario, adaptamos el mismo.
            With Me
                ' Recomputes the limit label with the new scale, e.g. 10 × 2 × 3 − 1 = 59. The
                ' text box is not clamped here; that happens on its next change or the next combo
                ' change.
                Select Case _enuTipo

                    Case clsDispositivo.enuTipo.Grabacion

                        '********************************************************************

                        .lblValorMaximo.Text = (_clsDispositivoGrabacion.proInstMuestrasMaximas * _dblEscalaTemporal * _shtNumeroUnidades - 1).ToString

                        '********************************************************************

                    Case clsDispositivo.enuTipo.Serie

                        '********************************************************************

                        .lblValorMaximo.Text = (_clsDispositivoSerie.proInstMuestrasMaximas * _dblEscalaTemporal * _shtNumeroUnidades - 1).ToString

                        '********************************************************************

                    Case clsDispositivo.enuTipo.USBDRV

                        '********************************************************************

                        .lblValorMaximo.Text = (_clsDispositivoUSBDRV.proInstMuestrasMaximas * _dblEscalaTemporal * _shtNumeroUnidades - 1).ToString

                        '********************************************************************

                End Select

                ' The scale is shown with the unit "sg/div" appended.
                .lblEscalaTemporal.Text = _dblEscalaTemporal.ToString & " sg/div"
            End With
        End Set
    End Property

End Class
