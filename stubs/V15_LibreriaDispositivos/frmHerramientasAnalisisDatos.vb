''' <summary>
''' Stand-in for the data analysis tool of V15_LibreriaDispositivos, which is not to be had: it lists
''' the recordings of the buffer folder and shows what it computes from the one chosen: its number of
''' samples, its duration and each channel's minimum, maximum and mean.
''' </summary>
Public Class frmHerramientasAnalisisDatos
    Inherits Form

    Private ReadOnly _strDirectorioBuffer As String
    Friend WithEvents lstGrabaciones As New ListBox With {.Dock = DockStyle.Left, .Width = 280}
    Friend ReadOnly txtResultados As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical}

    Public Sub New(ByVal strDirectorioBuffer As String, ByVal strDirectorioPlantillas As String, ByVal clsImagenes As clsImagenes)
        _strDirectorioBuffer = strDirectorioBuffer
        Text = "Análisis Fichero Datos"
        Size = New Size(720, 400)
        StartPosition = FormStartPosition.CenterScreen
        Controls.Add(txtResultados)
        Controls.Add(lstGrabaciones)
        If IO.Directory.Exists(strDirectorioBuffer) Then
            lstGrabaciones.Items.AddRange(IO.Directory.GetFiles(strDirectorioBuffer, "*.BUF").Select(Function(strFichero) IO.Path.GetFileName(strFichero)).OrderBy(Function(strNombre) strNombre).ToArray())
        End If
    End Sub

    Private Sub lstGrabaciones_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstGrabaciones.SelectedIndexChanged
        If lstGrabaciones.SelectedItem Is Nothing Then Return
        Try
            txtResultados.Lines = fntAnalisis(clsRecorreBuffer.fntRegistros(IO.Path.Combine(_strDirectorioBuffer, CStr(lstGrabaciones.SelectedItem))))
        Catch excepcion As Exception
            txtResultados.Text = "No se puede leer la grabación: " & excepcion.Message
        End Try
    End Sub

    Private Shared Function fntAnalisis(ByVal lstRegistros As List(Of clsAdquisicion.udtDatoBuffer)) As String()
        Dim lstLineas As New List(Of String) From {"Muestras: " & lstRegistros.Count}
        If lstRegistros.Count = 0 Then Return lstLineas.ToArray()
        lstLineas.Add("Duración: " & ((lstRegistros.Last().intTiempo - lstRegistros.First().intTiempo) / 1000).ToString("0.000") & " sg")
        For intCanal As Integer = 0 To lstRegistros(0).sngValores.Length - 1
            Dim sngValores As IEnumerable(Of Single) = lstRegistros.Select(Function(udtRegistro) udtRegistro.sngValores(intCanal))
            lstLineas.Add("Canal " & intCanal & ": mínimo " & sngValores.Min().ToString("0.000") & ", máximo " & sngValores.Max().ToString("0.000") & ", media " & sngValores.Average().ToString("0.000"))
        Next
        Return lstLineas.ToArray()
    End Function

End Class
