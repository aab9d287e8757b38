''' <summary>
''' Stand-in for the message window of V15_LibClasesVB, which is not to be had: a question under a
''' title, answered with Aceptar (OK) or Cancelar (Cancel).
''' </summary>
Public Class frmMensaje
    Inherits Form

    Public Enum enuTiposMensajes
        Pregunta
    End Enum

    Public Sub New(ByVal strTitulo As String, ByVal strMensaje As String, ByVal enuTipo As enuTiposMensajes)
        Dim pnlBotones As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 36}
        Dim cmdAceptar As New Button With {.Text = "Aceptar", .DialogResult = DialogResult.OK}
        Dim cmdCancelar As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel}
        Text = strTitulo
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(340, 110)
        pnlBotones.Controls.Add(cmdCancelar)
        pnlBotones.Controls.Add(cmdAceptar)
        Controls.Add(New Label With {.Text = strMensaje, .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
        Controls.Add(pnlBotones)
        AcceptButton = cmdAceptar
        CancelButton = cmdCancelar
    End Sub

End Class
