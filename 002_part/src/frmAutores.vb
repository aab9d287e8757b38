''' <summary>
''' Shows a web address as a clickable link and fills four picture boxes from gclsImagenes once the
''' designer controls exist; clicking the link marks it visited and opens the address stored as its
''' data.
''' </summary>
Public Class frmAutores

#Region " *** CONSTANTES *** "

    Public Const CONST_DESCRIPTOR_FORMULARIO As String = "frmAut"

#End Region

    Public Sub New()
        InitializeComponent()
        ' Must follow InitializeComponent, which creates the label and picture boxes written here.
        subInvocacionDespuesConstructor()
    End Sub

#Region " *** EVENTOS de los controles del formulario *** "
    Private Sub lnkLocalizaciónWEB_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLocalizaciónWEB.LinkClicked
        lnkLocalizaciónWEB.Links.Item(lnkLocalizaciónWEB.Links.IndexOf(e.Link)).Visited = True

        ' Dirección de Internet a la que apunta el Enlace.
        System.Diagnostics.Process.Start(e.Link.LinkData.ToString)

    End Sub

#End Region

#Region " *** SUBRUTINAS Y FUNCIONES GENERALES *** "

    Private Sub subInvocacionDespuesConstructor()
        '-----------------------------------------
        'Subrutina que "carga" la web del framework
        lnkLocalizaciónWEB.Text = "http://autores.example/"
        ' One link covers the whole text (start 0, length of the text) and keeps the text as
        ' LinkData, which the click handler opens.
        lnkLocalizaciónWEB.Links.Add(0, Len(lnkLocalizaciónWEB.Text), lnkLocalizaciónWEB.Text)

        'Carga de imágenes
        picImagen1.Image = gclsImagenes.proImgImagen(V15_LibClasesVB.clsImagenes.enuImagenes.Imagen3)
        picImagen2.Image = gclsImagenes.proImgImagen(V15_LibClasesVB.clsImagenes.enuImagenes.Imagen2)
        picImagen3.Image = gclsImagenes.proImgImagen(V15_LibClasesVB.clsImagenes.enuImagenes.Imagen1)
        picImagen4.Image = gclsImagenes.proImgImagen(V15_LibClasesVB.clsImagenes.enuImagenes.Imagen7)

    End Sub

#End Region

End Class
