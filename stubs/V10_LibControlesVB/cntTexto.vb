''' <summary>
''' Stand-in for the text box of V10_LibControlesVB, which is not to be had: a label beside a text
''' box whose changes raise evtTextChanged.
''' </summary>
Public Class cntTexto
    Inherits UserControl

    Public Event evtTextChanged(ByVal sender As Object, ByVal e As EventArgs)

    Private ReadOnly lblEtiqueta As New Label With {.Dock = DockStyle.Fill}
    Private WithEvents txtCaja As New TextBox With {.Dock = DockStyle.Right, .Width = 60}

    Public Sub New()
        Controls.Add(lblEtiqueta)
        Controls.Add(txtCaja)
    End Sub

    Private Sub txtCaja_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtCaja.TextChanged
        RaiseEvent evtTextChanged(Me, e)
    End Sub

    Public Property proCajaTexto() As String
        Get
            Return txtCaja.Text
        End Get
        Set(ByVal value As String)
            txtCaja.Text = value
        End Set
    End Property
    Public Property proEtiquetaTexto() As String
        Get
            Return lblEtiqueta.Text
        End Get
        Set(ByVal value As String)
            lblEtiqueta.Text = value
        End Set
    End Property
    Public Property proEtiquetaAlineacion() As ContentAlignment
        Get
            Return lblEtiqueta.TextAlign
        End Get
        Set(ByVal value As ContentAlignment)
            lblEtiqueta.TextAlign = value
        End Set
    End Property
    Public Property proAutoSize() As Boolean
        Get
            Return lblEtiqueta.AutoSize
        End Get
        Set(ByVal value As Boolean)
            lblEtiqueta.AutoSize = value
        End Set
    End Property
    Public Property proCajaAlineacion() As HorizontalAlignment
        Get
            Return txtCaja.TextAlign
        End Get
        Set(ByVal value As HorizontalAlignment)
            txtCaja.TextAlign = value
        End Set
    End Property
    Public Property proCajaColorFondo() As Color
        Get
            Return txtCaja.BackColor
        End Get
        Set(ByVal value As Color)
            txtCaja.BackColor = value
        End Set
    End Property
    Public Property proCajaColorLetra() As Color
        Get
            Return txtCaja.ForeColor
        End Get
        Set(ByVal value As Color)
            txtCaja.ForeColor = value
        End Set
    End Property
    Public Property proCajaEnabled() As Boolean
        Get
            Return txtCaja.Enabled
        End Get
        Set(ByVal value As Boolean)
            txtCaja.Enabled = value
        End Set
    End Property
    ''' <summary>
    ''' The width of the box in pixels.
    ''' </summary>
    Public Property proCajaLargoTexto() As Integer
        Get
            Return txtCaja.Width
        End Get
        Set(ByVal value As Integer)
            txtCaja.Width = value
        End Set
    End Property
    ''' <summary>
    ''' The most characters the box takes.
    ''' </summary>
    Public Property proCajaLongitud() As Integer
        Get
            Return txtCaja.MaxLength
        End Get
        Set(ByVal value As Integer)
            txtCaja.MaxLength = value
        End Set
    End Property
    Public Property proCajaTipoLetra() As Font
        Get
            Return txtCaja.Font
        End Get
        Set(ByVal value As Font)
            txtCaja.Font = value
        End Set
    End Property
    Public Property proContextMenuStrip() As ContextMenuStrip
        Get
            Return txtCaja.ContextMenuStrip
        End Get
        Set(ByVal value As ContextMenuStrip)
            txtCaja.ContextMenuStrip = value
        End Set
    End Property
    Public Property SelectionStart() As Integer
        Get
            Return txtCaja.SelectionStart
        End Get
        Set(ByVal value As Integer)
            txtCaja.SelectionStart = value
        End Set
    End Property

End Class
