Imports System.IO
Imports V15_LibClasesVB
Imports V15_LibreriaDispositivos

''' <summary>
''' The Herramientas tools on a small recording written through the recording writer.
''' </summary>
Public Class HerramientasTests

    Private ReadOnly _strBuffer As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
    Private ReadOnly _strGrabacion As String = Path.Combine(_strBuffer, "prueba.BUF")

    Public Sub New()
        Directory.CreateDirectory(_strBuffer)
        Dim clsEscritor As New clsRecorreBuffer(_strGrabacion, 100, 3, 0)
        For Each sngValores As Single() In {New Single() {1, 10, 2}, New Single() {3, 20, 4}, New Single() {2, 30, 6}}
            clsEscritor.subEscribe(New clsAdquisicion.udtDatoBuffer With {.intTiempo = 500 * CInt(sngValores(1) / 10 - 1), .sngValores = sngValores, .shtValores = New Short() {}})
        Next
        clsEscritor.subCierra()
        File.WriteAllText(Path.Combine(_strBuffer, "rota.BUF"), "no")
    End Sub

    <Fact>
    Public Sub AnalisisMuestraLasCifrasDeLaGrabacionElegida()
        Using frmAnalisis As New frmHerramientasAnalisisDatos(_strBuffer, "", New clsImagenes("", New clsError))
            Assert.Equal({"prueba.BUF", "rota.BUF"}, frmAnalisis.lstGrabaciones.Items.Cast(Of String)())
            frmAnalisis.lstGrabaciones.SelectedItem = "prueba.BUF"
            Assert.Equal({"Muestras: 3",
                          "Duración: " & 1.0.ToString("0.000") & " sg",
                          "Canal 0: mínimo " & 1.0.ToString("0.000") & ", máximo " & 3.0.ToString("0.000") & ", media " & 2.0.ToString("0.000"),
                          "Canal 1: mínimo " & 10.0.ToString("0.000") & ", máximo " & 30.0.ToString("0.000") & ", media " & 20.0.ToString("0.000"),
                          "Canal 2: mínimo " & 2.0.ToString("0.000") & ", máximo " & 6.0.ToString("0.000") & ", media " & 4.0.ToString("0.000")},
                         frmAnalisis.txtResultados.Lines)
            frmAnalisis.lstGrabaciones.SelectedItem = "rota.BUF"
            Assert.StartsWith("No se puede leer la grabación", frmAnalisis.txtResultados.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ConversionEscribeLaTablaJuntoALaGrabacionYRechazaUnaIlegible()
        Dim clsError As New clsError
        Dim strTabla As String = clsHerramientasFicheroDatos.fntTabla(clsError, _strGrabacion)
        Assert.Equal(Path.Combine(_strBuffer, "prueba.txt"), strTabla)
        Assert.Equal({"Tiempo (ms)" & vbTab & "Canal 0" & vbTab & "Canal 1" & vbTab & "Canal 2",
                      "0" & vbTab & "1" & vbTab & "10" & vbTab & "2",
                      "500" & vbTab & "3" & vbTab & "20" & vbTab & "4",
                      "1000" & vbTab & "2" & vbTab & "30" & vbTab & "6"}, File.ReadAllLines(strTabla))
        Assert.False(clsError.proHayErrores)
        Assert.Equal("", clsHerramientasFicheroDatos.fntTabla(clsError, Path.Combine(_strBuffer, "rota.BUF")))
        Assert.True(clsError.proHayErrores)
    End Sub

End Class
