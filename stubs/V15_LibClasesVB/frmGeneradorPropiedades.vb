''' <summary>
''' The dialog of a generator's parameters (part of the V15_LibClasesVB stand-in): one box a
''' parameter, within its range; Aceptar keeps the values, Cancelar leaves them as they were.
''' </summary>
Friend Class frmGeneradorPropiedades
    Inherits Form

    Private ReadOnly _clsGenerador As clsGeneradorFunciones
    Private ReadOnly _lstCajas As New List(Of NumericUpDown)

    Public Sub New(ByVal clsGenerador As clsGeneradorFunciones)
        Dim tlpParametros As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2}
        Dim cmdAceptar As New Button With {.Text = "Aceptar", .DialogResult = DialogResult.OK}
        Dim cmdCancelar As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel}
        _clsGenerador = clsGenerador
        Text = "Generador " & clsGenerador.proTipoTexto
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(300, 40 + 30 * clsGenerador._lstParametros.Count)
        For Each clsParametro As clsGeneradorFunciones.clsParametro In clsGenerador._lstParametros
            Dim nudCaja As New NumericUpDown With {.DecimalPlaces = 2, .Width = 120,
                                                   .Minimum = CDec(clsParametro.sngMinimo), .Maximum = CDec(clsParametro.sngMaximo),
                                                   .Value = CDec(clsParametro.sngValor)}
            tlpParametros.Controls.Add(New Label With {.Text = clsParametro.strNombre, .AutoSize = True, .Anchor = AnchorStyles.Left})
            tlpParametros.Controls.Add(nudCaja)
            _lstCajas.Add(nudCaja)
        Next
        tlpParametros.Controls.Add(cmdAceptar)
        tlpParametros.Controls.Add(cmdCancelar)
        Controls.Add(tlpParametros)
        AcceptButton = cmdAceptar
        CancelButton = cmdCancelar
    End Sub

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        MyBase.OnFormClosed(e)
        If DialogResult <> DialogResult.OK Then Return
        For intI As Integer = 0 To _lstCajas.Count - 1
            _clsGenerador._lstParametros(intI).sngValor = CSng(_lstCajas(intI).Value)
        Next
    End Sub

End Class
