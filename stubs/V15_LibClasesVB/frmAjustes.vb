''' <summary>
''' A modal dialog of named settings, one text box each (part of the V15_LibClasesVB stand-in; the
''' generators and the devices of V15_LibreriaDispositivos show their settings in it). Aceptar
''' keeps the texts in proValores; read-only boxes can only be looked at.
''' </summary>
Friend Class frmAjustes
    Inherits Form

    Private ReadOnly _lstCajas As New List(Of TextBox)

    Public Sub New(ByVal strTitulo As String, ByVal strNombres As IList(Of String), ByVal strValores As IList(Of String), ByVal blnSoloLectura As Boolean)
        Dim tlpAjustes As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .AutoSize = True}
        Dim cmdAceptar As New Button With {.Text = "Aceptar", .DialogResult = DialogResult.OK}
        Dim cmdCancelar As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel}
        Text = strTitulo
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(360, 40 + 30 * strNombres.Count)
        For intI As Integer = 0 To strNombres.Count - 1
            Dim txtCaja As New TextBox With {.Text = strValores(intI), .ReadOnly = blnSoloLectura, .Width = 200}
            tlpAjustes.Controls.Add(New Label With {.Text = strNombres(intI), .AutoSize = True, .Anchor = AnchorStyles.Left})
            tlpAjustes.Controls.Add(txtCaja)
            _lstCajas.Add(txtCaja)
        Next
        tlpAjustes.Controls.Add(cmdAceptar)
        tlpAjustes.Controls.Add(cmdCancelar)
        Controls.Add(tlpAjustes)
        AcceptButton = cmdAceptar
        CancelButton = cmdCancelar
    End Sub

    Public ReadOnly Property proValores() As String()
        Get
            Return _lstCajas.Select(Function(txtCaja) txtCaja.Text).ToArray()
        End Get
    End Property

End Class
