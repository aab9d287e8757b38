' Edits how a channel is displayed: background, channel and bar colours, a line thickness from 1
' to 8, a text, and whether an automatic function generator is on. The three colours live only in
' the BackColor of three labels, which the colour buttons change through one shared picker helper
' and the public properties read and write. The caller hands in the generator object through
' proGeneradorClase before the generator list is used, because the list handlers call it with no
' null check. Picking another generator type swaps in a new generator that keeps the old one's
' images. Errors in those handlers are gathered in a clsError and shown with frmError.
Option Strict On

Imports System.ComponentModel
Imports V10_LibControlesVB
Imports V15_LibClasesVB

Public Class frmCanalPropiedades
    '************************************************************************************
    'PROPIEDADES GLOBALES DEL OBJETO
    '************************************************************************************
    '===================================================================================
    Protected Const CONST_DESCRIPTOR_FORMULARIO As String = "frmCanPro"
    Private _clsGeneradorFunciones As clsGeneradorFunciones

    Sub New()

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Dim intI As Integer
        ' The items are the integers 1 to 8, so list index i means thickness i+1, which proGrosor
        ' relies on. Index 0 selects a thickness of 1.
        For intI = 1 To 8 Step 1
            cboGrosor.Items.Add(intI)
        Next 'intI
        cboGrosor.SelectedIndex = 0

        cntGenerador.Items.Clear()
        ' Each item id is the enum value written as a string; cntGenerador_SelectedIndexChanged
        ' turns it back with CInt and compares it with proTipo.
        cntGenerador.subAddItem(CStr(CInt(clsGeneradorFunciones.enuTipo.gLineal)), "Lineal")
        cntGenerador.subAddItem(CStr(CInt(clsGeneradorFunciones.enuTipo.gRadial)), "Radial")
        cntGenerador.subAddItem(CStr(CInt(clsGeneradorFunciones.enuTipo.gSenoidal)), "Senoidal")

    End Sub

    ''' <summary>
    ''' The colour is passed ByRef so a caller can hand in a label's BackColor property. VB copies
    ''' the value back when the call ends, so Cancel leaves the colour as it was.
    ''' </summary>
    Private Sub subVentanaColor(ByRef clrColor As System.Drawing.Color)


        Try
            Dim imdColor As ColorDialog

            imdColor = New ColorDialog()
            imdColor.SolidColorOnly = False
            imdColor.ShowHelp = False
            imdColor.Color = clrColor

            If imdColor.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                clrColor = imdColor.Color
            End If

            'liberamos recurso
            imdColor.Dispose()
        Catch excepcion As Exception
            ' Errors here go to a message box, not through clsError and frmError like the
            ' generator handlers.
            MsgBox(excepcion.Message)
        End Try

    End Sub

    Private Sub cmdColorFondo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdColorFondo.Click

        With lblColorFondo
            ' The label's BackColor is the only place this colour is stored, so the picker result
            ' is also what proFondoColor returns.
            subVentanaColor(.BackColor)
        End With

    End Sub

    Private Sub cmdColorCanal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdColorCanal.Click

        With lblColorCanal
            subVentanaColor(.BackColor)
        End With

    End Sub

    Private Sub cmdColorBarra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdColorBarra.Click

        With lblColorBarra
            subVentanaColor(.BackColor)
        End With

    End Sub

    Private Sub cbAutomatico_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAutomatico.CheckedChanged


        ' The generator list can only be used while automatic mode is ticked.
        cntGenerador.Enabled = cbAutomatico.Checked

    End Sub

    Private Sub cntGenerador_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntGenerador.Click

        Dim clsError As clsError

        clsError = New clsError()

        ' Hands the work to the current generator's subPropiedades, which reports problems through
        ' the clsError it is given.
        Call _clsGeneradorFunciones.subPropiedades(clsError)

        If clsError.proHayErrores Then
            'se ha producido un error
            Dim frmError As New frmError()
            frmError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " cntGenerador_Click:", clsError)
        End If
    End Sub

    Private Sub cntGenerador_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntGenerador.SelectedIndexChanged

        Dim clsError As clsError

        clsError = New clsError()

        Try
            ' A new generator is built only when the selected type differs from the current one,
            ' so choosing the same type keeps its settings. If the generator is radial and
            ' Senoidal is picked, a clsGeneradorFuncionesSenoidal is made with the old
            ' proImagenes, and nothing else carries over.
            If CInt(cntGenerador.strIdSelecionado) <> _clsGeneradorFunciones.proTipo Then
                Select Case CInt(cntGenerador.strIdSelecionado)
                    Case CInt(clsGeneradorFunciones.enuTipo.gLineal)
                        _clsGeneradorFunciones = New clsGeneradorFuncionesLineal(clsError, _clsGeneradorFunciones.proImagenes)
                    Case CInt(clsGeneradorFunciones.enuTipo.gRadial)
                        _clsGeneradorFunciones = New clsGeneradorFuncionesRadial(clsError, _clsGeneradorFunciones.proImagenes)
                    Case CInt(clsGeneradorFunciones.enuTipo.gSenoidal)
                        _clsGeneradorFunciones = New clsGeneradorFuncionesSenoidal(clsError, _clsGeneradorFunciones.proImagenes)
                End Select
            End If
        Catch excepcion As Exception
            ' A failure such as CInt on a non-numeric id goes into clsError and is shown below.
            clsError.subAnadeMensaje(excepcion)
        End Try

        If clsError.proHayErrores Then
            'se ha producido un error
            Dim frmError As New frmError()
            frmError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " cntGenerador_SelectedIndexChanged:", clsError)
        End If
    End Sub

    Public Property proFondoColor() As System.Drawing.Color
        Get
            Return Me.lblColorFondo.BackColor
        End Get
        Set(ByVal laValue As System.Drawing.Color)
            Me.lblColorFondo.BackColor = laValue
        End Set
    End Property
    Public Property proColorCanal() As System.Drawing.Color
        Get
            Return Me.lblColorCanal.BackColor
        End Get
        Set(ByVal laValue As System.Drawing.Color)
            Me.lblColorCanal.BackColor = laValue
        End Set
    End Property
    Public Property proBarraColor() As System.Drawing.Color
        Get
            Return Me.lblColorBarra.BackColor
        End Get
        Set(ByVal laValue As System.Drawing.Color)
            Me.lblColorBarra.BackColor = laValue
        End Set
    End Property
    Public Property proGrosor() As Integer
        Get
            ' Index 0 reads as 1. Setting 3 selects index 2, and setting 0 gives index -1, which
            ' clears the selection so this returns 0.
            Return Me.cboGrosor.SelectedIndex + 1
        End Get
        Set(ByVal laValue As Integer)
            Me.cboGrosor.SelectedIndex = laValue - 1
        End Set
    End Property
    Public Property proCanalTexto() As String
        Get
            Return Me.txtCanalTexto.Text
        End Get
        Set(ByVal Value As String)

            Me.txtCanalTexto.Text = Value
        End Set
    End Property
    Public Property proGeneradorActivo() As Boolean
        Get
            Return Me.cbAutomatico.Checked
        End Get
        Set(ByVal laValue As Boolean)
            Me.cbAutomatico.Checked = laValue
            ' Enabled is also set here because CheckedChanged does not fire when the value is
            ' unchanged.
            cntGenerador.Enabled = laValue

        End Set
    End Property
    Public Property proGeneradorClase() As clsGeneradorFunciones
        Get
            Return _clsGeneradorFunciones
        End Get
        Set(ByVal laValue As clsGeneradorFunciones)
            ' The form may replace this object when the type changes, so callers read
            ' proGeneradorClase again to get the current generator.
            _clsGeneradorFunciones = laValue
        End Set
    End Property



End Class
