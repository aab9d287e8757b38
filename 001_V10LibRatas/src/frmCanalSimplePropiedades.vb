Public Class frmCanalSimplePropiedades

#Region " Codigo generado por el Diseñador de Windows Forms "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Añadimos el grosor
        For i As Integer = 1 To 8
            ' Keep the items as 1 to 8 in order, because proGrosor adds one to the index to get
            ' the thickness.
            cboGrosor.Items.Add(i)
        Next
        'Elegimos el grosor minimo
        cboGrosor.SelectedIndex = 0

    End Sub

#End Region

    ''' <summary>
    ''' On Cancel, or on an error shown in the message box, clrColor keeps its value.
    ''' </summary>
    Private Sub subVentanaColor(ByRef clrColor As Color)
        Try
            'OBJETIVO: Muestra la ventana común de la aplicación
            '          de colores


            Dim frmVerColores As New ColorDialog
            With frmVerColores
                ' Allow the user to get any color, not only solid ones.
                .SolidColorOnly = False
                ' Do not show help.
                .ShowHelp = False
                ' Start the dialog box with the current color.
                .Color = clrColor
                ' Display the dialog box; if the user clicks OK,
                ' return the color selected in the dialog box.
                If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then clrColor = .Color
                ' Free system resources by calling the 
                ' dispose method of the ColorDialog box.
                .Dispose()

            End With


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The label's BackColor is passed ByRef, so VB copies it in and writes the result back after
    ''' the call. These labels hold the values read by proFondoColor and proColorCanal.
    ''' </summary>
    Private Sub cmdColorFondo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdColorFondo.Click
        'OBJETIVO: Selecciona el color de fondo del canal
        Call subVentanaColor(lblColorFondo.BackColor)
    End Sub

    Private Sub cmdColorCanal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdColorCanal.Click
        'OBJETIVO: Selecciona el color del canal
        Call subVentanaColor(lblColorCanal.BackColor)
    End Sub

    Public Property proFondoColor() As Color
        Get
            'OBJETIVO: Retornar el color de fondo del canal
            proFondoColor = lblColorFondo.BackColor

        End Get
        Set(ByVal clrColorFondo As Color)
            'OBJETIVO: Fijar el color del fondo
            lblColorFondo.BackColor = clrColorFondo
        End Set
    End Property

    Public Property proColorCanal() As Color

        Get
            'OBJETIVO: Retornar el color del canal
            proColorCanal = lblColorCanal.BackColor
        End Get


        Set(ByVal clrColorCanal As Color)
            'OBJETIVO: Fijar el color del canal
            lblColorCanal.BackColor = clrColorCanal
        End Set
    End Property

    ''' <summary>
    ''' Thickness is the list index plus one: index 0 gives 1 and index 7 gives 8. Setting 0 clears
    ''' the selection, so the getter then returns 0. Values below 0 or above 8 throw.
    ''' </summary>
    Public Property proGrosor() As Integer
        Get
            'OBJETIVO: Retrona el grosor del liena del canal
            proGrosor = cboGrosor.SelectedIndex + 1

        End Get
        Set(ByVal Valor As Integer)
            'OBJETIVO: Fijar el grosos del canal
            cboGrosor.SelectedIndex = Valor - 1
        End Set

    End Property

    Public Property proCanalTexto() As String
        Get
            proCanalTexto = txtCanalTexto.Text
        End Get
        Set(ByVal Valor As String)
            txtCanalTexto.Text = Valor
        End Set
    End Property

End Class
