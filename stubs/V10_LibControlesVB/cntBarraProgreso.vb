''' <summary>
''' Stand-in for the progress bar of V10_LibControlesVB, which is not to be had: a bar filled from
''' Minimum up to Value in its own colours, with a text drawn over it.
''' </summary>
Public Class cntBarraProgreso
    Inherits UserControl

    Public Enum enuOrientacion
        Horizontal
        Vertical
    End Enum
    Public Enum enuTipo
        Horizontal
        Vertical
    End Enum

    Private _intMinimo As Integer
    Private _intMaximo As Integer = 100
    Private _intValor As Integer
    Private _colBarra As Color = Color.Gray
    Private _colBorde As Color = Color.Black
    Private _colFondo As Color = SystemColors.Control
    Private _colTexto As Color = Color.Black
    Private _sngBordeAncho As Single
    Private _strTexto As String = ""
    Private _fntTexto As Font = DefaultFont
    Private _enuOrientacion As enuOrientacion

    Public Sub New()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
    End Sub

    Private Sub subFija(Of T)(ByRef campo As T, valor As T)
        campo = valor
        Invalidate()
    End Sub

    Public Property Minimum() As Integer
        Get
            Return _intMinimo
        End Get
        Set(ByVal value As Integer)
            _intMinimo = value
            Me.Value = _intValor
        End Set
    End Property
    Public Property Maximum() As Integer
        Get
            Return _intMaximo
        End Get
        Set(ByVal value As Integer)
            _intMaximo = value
            Me.Value = _intValor
        End Set
    End Property
    ''' <summary>
    ''' Kept between Minimum and Maximum.
    ''' </summary>
    Public Property Value() As Integer
        Get
            Return _intValor
        End Get
        Set(ByVal value As Integer)
            subFija(_intValor, Math.Max(_intMinimo, Math.Min(_intMaximo, value)))
        End Set
    End Property
    Public Property proBarraColor() As Color
        Get
            Return _colBarra
        End Get
        Set(ByVal value As Color)
            subFija(_colBarra, value)
        End Set
    End Property
    Public Property proBordeColor() As Color
        Get
            Return _colBorde
        End Get
        Set(ByVal value As Color)
            subFija(_colBorde, value)
        End Set
    End Property
    Public Property proBordeAncho() As Single
        Get
            Return _sngBordeAncho
        End Get
        Set(ByVal value As Single)
            subFija(_sngBordeAncho, value)
        End Set
    End Property
    Public Property proFondoColor() As Color
        Get
            Return _colFondo
        End Get
        Set(ByVal value As Color)
            subFija(_colFondo, value)
        End Set
    End Property
    Public Property proTexto() As String
        Get
            Return _strTexto
        End Get
        Set(ByVal value As String)
            subFija(_strTexto, value)
        End Set
    End Property
    Public Property proTextoColor() As Color
        Get
            Return _colTexto
        End Get
        Set(ByVal value As Color)
            subFija(_colTexto, value)
        End Set
    End Property
    Public Property proTextoTipoLetra() As Font
        Get
            Return _fntTexto
        End Get
        Set(ByVal value As Font)
            subFija(_fntTexto, value)
        End Set
    End Property
    Public Property proOrientacion() As enuOrientacion
        Get
            Return _enuOrientacion
        End Get
        Set(ByVal value As enuOrientacion)
            subFija(_enuOrientacion, value)
        End Set
    End Property
    Public Property proTipo() As enuTipo

    ''' <summary>
    ''' The filled part of the bar as a share of its length, from 0 to 1.
    ''' </summary>
    Protected Function fntFraccion() As Single
        If _intMaximo <= _intMinimo Then Return 0
        Return CSng((_intValor - _intMinimo) / (_intMaximo - _intMinimo))
    End Function

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim rctBarra As Rectangle = ClientRectangle
        e.Graphics.Clear(_colFondo)
        If _enuOrientacion = enuOrientacion.Horizontal Then
            rctBarra.Width = CInt(rctBarra.Width * fntFraccion())
        Else
            rctBarra.Height = CInt(rctBarra.Height * fntFraccion())
            rctBarra.Y = ClientRectangle.Bottom - rctBarra.Height
        End If
        Using brsBarra As New SolidBrush(_colBarra)
            e.Graphics.FillRectangle(brsBarra, rctBarra)
        End Using
        If _sngBordeAncho > 0 Then
            Using penBorde As New Pen(_colBorde, _sngBordeAncho)
                e.Graphics.DrawRectangle(penBorde, 0, 0, Width - 1, Height - 1)
            End Using
        End If
        TextRenderer.DrawText(e.Graphics, _strTexto, _fntTexto, ClientRectangle, _colTexto, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
    End Sub

End Class
