''' <summary>
''' Stand-in for the error window of V15_LibClasesVB, which is not to be had: a modal dialog that
''' shows the messages of a clsError under a title.
''' </summary>
Public Class frmError
    Inherits Form

    Public Function enuMuestraError(ByVal strTitulo As String, ByVal clsError As clsError) As DialogResult
        Dim cmdAceptar As New Button With {.Text = "Aceptar", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
        Text = strTitulo
        Size = New Size(480, 240)
        StartPosition = FormStartPosition.CenterScreen
        Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .Dock = DockStyle.Fill, .ScrollBars = ScrollBars.Vertical,
                                       .Text = String.Join(Environment.NewLine, clsError.proMensajes)})
        Controls.Add(cmdAceptar)
        AcceptButton = cmdAceptar
        Return ShowDialog()
    End Function

End Class
