''' <summary>
''' Stand-in for the combo of V10_LibControlesVB, which is not to be had: a label, a drop-down list
''' that keeps an id for each item, and a button whose press raises the control's Click.
''' </summary>
Public Class cntCombo
    Inherits UserControl

    Public Event SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)

    Private ReadOnly lblEtiqueta As New Label With {.Dock = DockStyle.Left, .AutoSize = True, .TextAlign = ContentAlignment.MiddleLeft}
    Private WithEvents cboLista As New ComboBox With {.Dock = DockStyle.Fill, .DropDownStyle = ComboBoxStyle.DropDownList}
    Private WithEvents cmdBoton As New Button With {.Dock = DockStyle.Right, .Width = 24, .Text = "..."}

    ''' <summary>
    ''' An item of the list: the text shown and the id it stands for.
    ''' </summary>
    Private Class clsElemento
        Public strId As String
        Public strTexto As String
        Public Overrides Function ToString() As String
            Return strTexto
        End Function
    End Class

    Public Sub New()
        Controls.Add(cboLista)
        Controls.Add(cmdBoton)
        Controls.Add(lblEtiqueta)
    End Sub

    Public Sub subAddItem(ByVal strId As String, ByVal strTexto As String)
        cboLista.Items.Add(New clsElemento With {.strId = strId, .strTexto = strTexto})
    End Sub

    ''' <summary>
    ''' The id of the chosen item, or "" when none is chosen.
    ''' </summary>
    Public ReadOnly Property strIdSelecionado() As String
        Get
            Dim clsElegido As clsElemento = TryCast(cboLista.SelectedItem, clsElemento)
            Return If(clsElegido Is Nothing, "", clsElegido.strId)
        End Get
    End Property

    Public ReadOnly Property Items() As ComboBox.ObjectCollection
        Get
            Return cboLista.Items
        End Get
    End Property
    Public Property SelectedIndex() As Integer
        Get
            Return cboLista.SelectedIndex
        End Get
        Set(ByVal value As Integer)
            cboLista.SelectedIndex = value
        End Set
    End Property
    Public Property FlatStyle() As FlatStyle
        Get
            Return cboLista.FlatStyle
        End Get
        Set(ByVal value As FlatStyle)
            cboLista.FlatStyle = value
            cmdBoton.FlatStyle = value
        End Set
    End Property
    Public Property proEtiqueta() As String
        Get
            Return lblEtiqueta.Text
        End Get
        Set(ByVal value As String)
            lblEtiqueta.Text = value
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
    Public Property proBotonActivo() As Boolean
        Get
            Return cmdBoton.Enabled
        End Get
        Set(ByVal value As Boolean)
            cmdBoton.Enabled = value
        End Set
    End Property
    Public Property proBotonVisible() As Boolean
        Get
            Return cmdBoton.Visible
        End Get
        Set(ByVal value As Boolean)
            cmdBoton.Visible = value
        End Set
    End Property

    Private Sub cboLista_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboLista.SelectedIndexChanged
        RaiseEvent SelectedIndexChanged(Me, e)
    End Sub

    Private Sub cmdBoton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBoton.Click
        OnClick(e)
    End Sub

End Class
