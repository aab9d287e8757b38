''' <summary>
''' Stand-in for the recording conversion tools of V15_LibreriaDispositivos, which are not to be had.
''' Access cannot run here, so subAccess writes the chosen recording as a tab-separated table beside
''' it, a .txt of the same name: the time in milliseconds, then a column a channel.
''' </summary>
Public Class clsHerramientasFicheroDatos

    Private Const CONST_TITULO As String = "Grabación <> BD Access"

    Private ReadOnly _strDirectorioBuffer As String

    Public Sub New(ByVal strDirectorioBuffer As String, ByVal strDirectorioBaseDatos As String, ByVal strDirectorioPlantillas As String, ByVal clsImagenes As clsImagenes)
        _strDirectorioBuffer = strDirectorioBuffer
    End Sub

    Public Sub subAccess(ByVal clsError As clsError, ByVal frmPadre As Form)
        Using dlgAbre As New OpenFileDialog With {.InitialDirectory = _strDirectorioBuffer, .Filter = "Grabaciones (*.BUF)|*.BUF", .Title = CONST_TITULO}
            If dlgAbre.ShowDialog(frmPadre) <> DialogResult.OK Then Return
            Dim strTabla As String = fntTabla(clsError, dlgAbre.FileName)
            If strTabla <> "" Then MessageBox.Show(frmPadre, "La tabla se ha escrito en " & strTabla, CONST_TITULO)
        End Using
    End Sub

    ''' <summary>
    ''' Writes the table of a recording; gives its path, or "" when the recording cannot be read.
    ''' </summary>
    Friend Shared Function fntTabla(ByVal clsError As clsError, ByVal strFichero As String) As String
        Dim strTabla As String = IO.Path.ChangeExtension(strFichero, ".txt")
        Try
            Dim lstRegistros As List(Of clsAdquisicion.udtDatoBuffer) = clsRecorreBuffer.fntRegistros(strFichero)
            Using swTabla As New IO.StreamWriter(strTabla)
                swTabla.WriteLine("Tiempo (ms)" & String.Concat(Enumerable.Range(0, If(lstRegistros.Count = 0, 0, lstRegistros(0).sngValores.Length)).Select(Function(intCanal) vbTab & "Canal " & intCanal)))
                For Each udtRegistro As clsAdquisicion.udtDatoBuffer In lstRegistros
                    swTabla.WriteLine(udtRegistro.intTiempo & String.Concat(udtRegistro.sngValores.Select(Function(sngValor) vbTab & sngValor.ToString())))
                Next
            End Using
            Return strTabla
        Catch excepcion As Exception
            clsError.subAnadeMensaje(CONST_TITULO & ": " & excepcion.Message)
            Return ""
        End Try
    End Function

End Class
