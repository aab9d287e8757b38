' Holds the program-wide settings shared by the forms: product texts, licence constants, channel
' and chart counts, working-folder names, document and chart enums, and global variables.
' gstrDirectorioInicial is set when the module starts, from the folder of the running assembly's
' first module. It is the base for the template folder and the licence file. It also holds one
' helper that hides the extra buttons on the main toolbar.
Option Strict On
Option Explicit On

Imports V15_LibClasesVB

Module modDeclaracionesPlataforma

#Region "Tipos"

    ''' <summary>
    ''' Tells the dynamic chart child windows apart from the historic ones.
    ''' </summary>
    Public Enum enuTipoGraficoHijosDinamicosHistoricos
        gDinamico
        gHistorico
    End Enum

#End Region

#Region "Constantes"

    ''' <summary>
    ''' Declared as a field, not a Const, so it can be changed at run time.
    ''' subBorraBotonesSobrantesBarraPrincipal keeps toolbar items at indices 0 to this value
    ''' visible.
    ''' </summary>
    Public CONST_04_BOTONES_ESTATICOS_BARRA_PRINCIPAL As Integer = 3

    'PLANTILLA
    Public Const CONST_PLATAFORMA000 As String = "http://plataforma.example/"
    Public Const CONST_PLATAFORMA001 As String = "Ratas"
    Public Const CONST_PLATAFORMA002 As String = "Estímulo del Músculo de una Rata"
    Public Const CONST_PLATAFORMA003 As String = "Versión 4.0"
    Public Const strVersion As String = "4.0"
    '-----------------------------------------------------------------------------------------
    'PLATAFORMA: Licencias
    '-----------------------------------------------------------------------------------------
    Public Const CONST_LICENCIA_ACTIVA As Boolean = False
    ''' <summary>
    ''' File name only. The licence deletion handler joins it with gstrDirectorioInicial.
    ''' </summary>
    Public Const CONST_LICENCIA_FICHERO_REGISTRO As String = "V4.0-Licencia.ini"
    Public Const CONST_LICENCIA_PRODUCTO_CODIGO As String = "014"
    Public Const CONST_LICENCIA_PRODUCTO_DESCRIPCION As String = "Ratas V4.0"

    '-----------------------------------------------------------------------------------------
    'PLANTILLA: Número de ventanas de gráficos por ventana hija de tipo gráfico.
    '-----------------------------------------------------------------------------------------
    Public Const CONST_NUMERO_TRAZOS_GRAFICO As Integer = 10
    ''' <summary>
    ''' Number of chart panels in each analogue chart child window.
    ''' </summary>
    Public Const CONST_NUMERO_GRAFICOS_HIJO_GRAFICOS_ANALOGICO As Integer = 6
    Public Const CONST_SENALES_ANALOGICAS_ACTIVAS As Integer = 3
    Public Const CONST_SENALES_DIGITALES_ACTIVAS As Integer = 0

    '-----------------------------------------------------------------------------------------
    'PLANTILLA: Directorios de trabajo
    '-----------------------------------------------------------------------------------------
    Public Const CONST_DIRECTORIO_BUFFER As String = "\GrabacionesBuffer"
    ''' <summary>
    ''' Like CONST_DIRECTORIO_BUFFER, these names start with a backslash so they can be added
    ''' straight onto a folder path that has no trailing separator.
    ''' </summary>
    Public Const CONST_LOG_DIRECTORIO As String = "\Log"
    Public Const CONST_DIRECTORIO_ICONOS As String = "\Iconos"
    Public Const CONST_DIRECTORIO_PLANTILLAS As String = "\Plantillas"
    Public Const CONST_DIRECTORIO_AYUDA As String = "\Ayuda"
    ''' <summary>
    ''' This one has no leading backslash, so it is a relative path and needs a separator before it
    ''' when joined.
    ''' </summary>
    Public Const CONST_DIRECTORIO_PRACTICAS As String = "Prácticas Datos\Ratas 4.0"

#End Region

#Region "Tipos"

    ''' <summary>
    ''' Kinds of document a template can produce: text, data, dynamic chart or historic chart.
    ''' </summary>
    Public Enum enuTipoDocumentoPlantilla
        gDocumentoTexto
        gDocumentoDatos
        gDocumentoGraficoDinamico
        gDocumentoGraficoHistorico
    End Enum

#End Region

#Region "Variables"

    '-----------------------------------------------------------------------------------------
    'CAMBIAR -- VARIABLES GENERALES 
    '-----------------------------------------------------------------------------------------
    Public gblnSalidaAplicacion As Boolean
    ''' <summary>
    ''' Base data folder that the tool menu handlers join with CONST_DIRECTORIO_BUFFER. It needs a
    ''' value before those menus are used.
    ''' </summary>
    Public gstrDirectorioDatos As String

    ''' <summary>
    ''' One flag for each device form type (simulation, parallel, serial, USB).
    ''' </summary>
    Public gblnFormularioDispositivoSimulacionActivo As Boolean
    Public gblnFormularioDispositivoParaleloActivo As Boolean
    Public gblnFormularioDispositivoSerieActivo As Boolean
    Public gblnFormularioDispositivoUSBActivo As Boolean

    '-----------------------------------------------------------------------------------------
    'VARIABLES GENERALES
    '-----------------------------------------------------------------------------------------
    Public gstrDirectorioInicial As String = System.IO.Path.GetDirectoryName([System].Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)

    '-----------------------------------------------------------------------------------------
    'VARIABLES: Tratamiento Imágenes
    '-----------------------------------------------------------------------------------------
    Public gclsImagenes As clsImagenes

    '-----------------------------------------------------------------------------------------
    'PLANTILLA: VARIABLES Contadores.
    '-----------------------------------------------------------------------------------------
    Public gintContadorVentana As Integer = 0
    Public gintContadorTimer As Integer = 0
    Public gintContadorDocumento As Integer = 0

    '-----------------------------------------------------------------------------------------
    'PLATAFORMA: VARIABLES LICENCIA
    '-----------------------------------------------------------------------------------------
    Public CONST_PLATAFORMA004 As String = "Fecha Fin : --/--/----"
    ''' <summary>
    ''' Public, changeable placeholder texts for the licence end date and days count, filled with
    ''' dashes until they are overwritten.
    ''' </summary>
    Public CONST_PLATAFORMA005 As String = "Número de Días: --------------"

    ''' <summary>
    ''' Created when the module starts. The licence deletion menu calls it.
    ''' </summary>
    Public gclsLicencia As New clsSeguridad()
    Public gblnLicMotorDisponible As Boolean = True

    Public gstrLicenciaProducto As String
    Public gstrLicenciaAtributos As String
    Public gstrLicenciaClave As String
    Public gdtmLicenciaFechaInicio As Date
    Public gdtmLicenciaFechaFin As Date
    Public gstrLicArchivosDisponibles As String

#End Region

    ''' <summary>
    ''' Walks the toolbar from the last item to the first and hides, without removing, every item
    ''' whose index is greater than CONST_04_BOTONES_ESTATICOS_BARRA_PRINCIPAL. With 6 items,
    ''' indices 5 and 4 are hidden and 0 to 3 stay as they were. A bar with 4 or fewer items is left
    ''' unchanged, and hidden items are never shown again.
    ''' </summary>
    Public Sub subBorraBotonesSobrantesBarraPrincipal(ByVal tlbBarra As ToolStrip)

        For i As Integer = tlbBarra.Items.Count - 1 To 0 Step -1
            If i > CONST_04_BOTONES_ESTATICOS_BARRA_PRINCIPAL Then
                tlbBarra.Items.Item(i).Visible = False
            End If
        Next

    End Sub

End Module
