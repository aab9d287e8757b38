''' <summary>
''' Stand-in for the image catalogue of V15_LibClasesVB, which is not to be had. The art is missing,
''' so every icon and picture is a blank placeholder; bmpImagen reads a file of the icon folder
''' when it is really there.
''' </summary>
Public Class clsImagenes

    ''' <summary>
    ''' Each value is the icon's place in proListaImagenes16.
    ''' </summary>
    Public Enum enuIconos16
        ImgCerrarVentana
        ImgPropiedades
        ImgInicia
        ImgGraba
        ImgMoverAlPrincipio
        ImgMoverALaIzquierda
        ImgMoverALaDerecha
        ImgMoverAlFinal
        ImgDetener
        ImgVentanaRestaurar
        ImgValoresActuales
        ImgMarcadorCentrar
        ImgPresentacionPreliminar
        ImgPropiedadesImpresion
        ImgImprimir
        ImgDispositivoTest
        ImgDocumentos
        ImgCuadro
        ImgAccessDB
        ImgLicenciaControl
        pluginPdt
        gGuardar_OK_16x16
        gGuardar_NO_16x16
        ICO16_GRABACION
        ICO16_PUERTO_SERIE
        ICO16_USB_DRV_PROPIETARIO
    End Enum

    Public Enum enuImagenes
        Logotipo
        Imagen1
        Imagen2
        Imagen3
        Imagen7
    End Enum

    ''' <summary>
    ''' The callers also use raw places up to 53 in the list.
    ''' </summary>
    Private Const CONST_ICONOS_16 As Integer = 54

    Private ReadOnly _strDirectorioIconos As String
    Private ReadOnly _ilsIconos16 As New ImageList With {.ImageSize = New Size(16, 16), .ColorDepth = ColorDepth.Depth32Bit}

    Public Sub New(ByVal strDirectorioIconos As String, ByVal clsError As clsError)
        _strDirectorioIconos = strDirectorioIconos
        For intI As Integer = 1 To CONST_ICONOS_16
            _ilsIconos16.Images.Add(New Bitmap(16, 16))
        Next
    End Sub

    Public ReadOnly Property proListaImagenes16() As ImageList
        Get
            Return _ilsIconos16
        End Get
    End Property

    Public ReadOnly Property proImgIcono16(ByVal intIndice As Integer) As Image
        Get
            Return _ilsIconos16.Images(intIndice)
        End Get
    End Property

    Public ReadOnly Property proIcoIcono16(ByVal intIndice As Integer) As Icon
        Get
            Return Icon.FromHandle(CType(proImgIcono16(intIndice), Bitmap).GetHicon())
        End Get
    End Property

    Public ReadOnly Property proImgImagen(ByVal enuImagen As enuImagenes) As Image
        Get
            Return New Bitmap(32, 32)
        End Get
    End Property

    ''' <summary>
    ''' The named file of the icon folder, or a blank icon when it is not there.
    ''' </summary>
    Public Function bmpImagen(ByVal strFichero As String) As Image
        Dim strRuta As String = IO.Path.Combine(_strDirectorioIconos, strFichero)
        If Not IO.File.Exists(strRuta) Then Return New Bitmap(16, 16)
        Return Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(strRuta)))
    End Function

End Class
