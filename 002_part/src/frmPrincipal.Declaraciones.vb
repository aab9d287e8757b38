Option Strict On
Option Explicit On

Imports V10_LibRatas.frmBase
Imports V10_LibRatas.cntCanal
Imports V10_LibRatas.cntConfiguracionXY
Imports V10_LibRatas.cntCanalSimple
Imports V10_LibRatas.cntTemporalPropiedades
Imports V15_LibClasesVB.V15_LibClasesVB

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmPrincipal
    '--------------------------------------------------------------------------------------
    Inherits System.Windows.Forms.Form
    '--------------------------------------------------------------------------------------

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents mnuPrincipal As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuArchivo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcGuardarImagenComo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcPresentacionPreliminar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcPropiedadesImpresion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcImprimirDialogo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlGrafico As System.Windows.Forms.Panel
    Friend WithEvents tsBarraEstado As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslDispositivoActual As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslMuestrasMaximas As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslAdquisicionEstado As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslAdquisicionMuestrasReales As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslVisualizaDiferenciaCursores As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslMuestrasMaximasVisualizadas As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslMensajes As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents gbGrupoCursor As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' RadioButtons that share one GroupBox are mutually exclusive. The cursor, grid and zoom
    ''' groups therefore each select at most one of the three channels at a time.
    ''' </summary>
    Friend WithEvents rbCursorCanalAmplitud As System.Windows.Forms.RadioButton
    Friend WithEvents rbCursorCanalFrecuencia As System.Windows.Forms.RadioButton
    Friend WithEvents rbCursorCanalFuerza As System.Windows.Forms.RadioButton
    Friend WithEvents gbGrupoGrid As System.Windows.Forms.GroupBox
    Friend WithEvents rbGridCanalAmplitud As System.Windows.Forms.RadioButton
    Friend WithEvents rbGridCanalFrecuencia As System.Windows.Forms.RadioButton
    Friend WithEvents rbGridCanalFuerza As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The force channel uses cntCanalSimple while amplitude and frequency use cntCanal, so the
    ''' force channel exposes a different control type from the other two.
    ''' </summary>
    Friend WithEvents cntCanalFuerza As V10_LibRatas.cntCanalSimple
    Friend WithEvents CntTemporalPropiedades1 As V10_LibRatas.cntTemporalPropiedades
    Friend WithEvents cntCanalAmplitud As V10_LibRatas.cntCanal
    Friend WithEvents cntCanalFrecuencia As V10_LibRatas.cntCanal
    Friend WithEvents cmdtbVisualizacionZoom As System.Windows.Forms.ToolStripButton
    Friend WithEvents gbGrupoZoom As System.Windows.Forms.GroupBox
    Friend WithEvents rbZoomCanalAmplitud As System.Windows.Forms.RadioButton
    Friend WithEvents rbZoomCanalFrecuencia As System.Windows.Forms.RadioButton
    Friend WithEvents rbZoomCanalFuerza As System.Windows.Forms.RadioButton
    Friend WithEvents mnuViZoomAutomatico As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViGuion02 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViRestauraMaximosMinimos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcAutoIniciado As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrAdquisicionAutoInicioActiva As System.Windows.Forms.Timer
    Friend WithEvents mnuViZoomManual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdtbGuion4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdtbReferenciaFija As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtbReferenciaBorra As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsslDesplazamientoAmplitud As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblFrecuenciaCartel As System.Windows.Forms.Label
    Friend WithEvents gbCartel01 As System.Windows.Forms.GroupBox
    Friend WithEvents lblAmplitudCartel As System.Windows.Forms.Label
    Friend WithEvents tmrVisualizaCambiaCarteles As System.Windows.Forms.Timer
    Friend WithEvents lblFuerzaCartel As System.Windows.Forms.Label
    Friend WithEvents gbCartel03 As System.Windows.Forms.GroupBox
    Friend WithEvents gbCartel02 As System.Windows.Forms.GroupBox

    '--------------------------------------------------------------------------------------
    'constantes
    Public Const CONST_DESCRIPTOR_FORMULARIO As String = "frmPrin"

    ''' <summary>
    ''' Each message is the form descriptor, a dash and the text, for example "frmPrin-Error al
    ''' iniciar el motor", so a log line shows which form raised it. Being Const, the text is fixed
    ''' at compile time, and changing CONST_DESCRIPTOR_FORMULARIO changes every prefix.
    ''' </summary>
    Private Const CONST_ERROR_0 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al modificar las propiedades del motor"
    Private Const CONST_ERROR_1 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al mostrar las grabaciones del motor"
    Private Const CONST_ERROR_2 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al iniciar el motor"
    Private Const CONST_ERROR_3 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al parar el motor"
    Private Const CONST_ERROR_4 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al grabar el motor"
    Private Const CONST_ERROR_5 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al realizar el test"
    Private Const CONST_ERROR_6 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al grabar la configuración"

    ''' <summary>
    ''' This series is separate from CONST_ERROR_n. Its numbers only name each message and do not
    ''' form a continuous range.
    ''' </summary>
    Private Const CONST_ERR_1 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al crear un documento nuevo"
    Private Const CONST_ERR_2 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al abrir un documento"
    Private Const CONST_ERR_7 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al cargar el buffer"
    Private Const CONST_ERR_8 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error en la escritura del buffer de datos"
    Private Const CONST_ERR_9 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al leer la configuracion del Motor"
    Private Const CONST_ERR_10 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error en la ejecución del motor de grabación"
    Private Const CONST_ERR_11 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al iniciar los temporizadores"
    Private Const CONST_ERR_12 As String = CONST_DESCRIPTOR_FORMULARIO & "-En la conversión Grabación-BD Access"

    Private Const CONST_MEN_1 As String = CONST_DESCRIPTOR_FORMULARIO & "-Salir aplicación"

    ''' <summary>
    ''' Public so code outside this form can use the same settings file name. The version constant
    ''' below matches the "V4.0" prefix of this name.
    ''' </summary>
    Public Const CONST_VISUALIZA_ARCHIVO_CONFIGURACION_NOMBRE As String = "V4.0-Ratas.ini"
    Private Const CONST_VISUALIZA_ARCHIVO_CONFIGURACION_VERSION As String = "V4.0"
    Private Const CONST_VISUALIZA_NOMBRE_GRAFICO As String = "V4.0-Ratas"
    'valores máximos para los canales
    Private Const CONST_VISUALIZA_FUERZA_MAXIMA As Single = 5
    ''' <summary>
    ''' Every channel range starts at zero, so the span equals the maximum: force 0 to 5, amplitude
    ''' 0 to 22 and frequency 0 to 200. A maximum not above its minimum would leave a channel with
    ''' an empty range.
    ''' </summary>
    Private Const CONST_VISUALIZA_FUERZA_MINIMA As Single = 0
    Private Const CONST_VISUALIZA_AMPLITUD_MAXIMA As Single = 22
    Private Const CONST_VISUALIZA_AMPLITUD_MINIMA As Single = 0
    Private Const CONST_VISUALIZA_FRECUENCIA_MAXIMA As Single = 200
    Private Const CONST_VISUALIZA_FRECUENCIA_MINIMA As Single = 0

    '--------------------------------------------------------------------------------------
    'variables

    'DEL SISTEMA
    Private _blnCierraVentana As Boolean
    'DE LA CAPTURA DE DATOS
    Private _clsAdquisicion As V15_LibreriaDispositivos.clsAdquisicion
    Private _blnGuardaDatos As Boolean
    ''' <summary>
    ''' Boolean fields start False, so acquisition does not start on its own until this flag is set.
    ''' </summary>
    Private _blnAutoIniciado As Boolean 'True para autoiniciar la adquisición de datos
    Private _enuNivelLog As V15_LibClasesVB.enuNivelLog
    Private _enuFondo As enuFondo
    'guarda la configuración de los gráficos (números de grupo, página y canal)
    Private _clsGraficoPaginaGrupo As V15_LibClasesVB.clsGraficoPaginaGrupo  'clase que mantiene la configuración del grupo-msicroscopio activo
    Private _clsGraficoPagina As V15_LibClasesVB.clsGraficoPagina            'clase que mantiene la configuración de las propiedades de las distintas páginas del gráfico
    Private _clsGrafico As V15_LibClasesVB.clsGrafico                        'clase que gestiona las propiedades del grafico completo, accediendo a las distintas páginas de propiedades del gráfico

    'de la representación
    Private _blnVisualizaZoomActivos As Boolean  'activa o desactiva el zoom automático de todos los canales
    Private _blnVisualizaCursoresActivos As Boolean
    Private _intVisualizaMuestrasVisibles As Integer 'Numero de muestras a visualizar en el grafico (Muestras visibles + oculatas (posiciones vacias para detección de marcos TimeInterval) en ventana
    Private _intVisualizaDistanciaEntreMuestras As Integer  'distancia en pixels entre muestras. El grafico se mueve hacia la izquerda en los nuevos valores y se produce un salto abrupto de la pantalla
    Private _intVisualizaDistanciaEntreDescartes As Integer 'distancia en muestras entre descartes. si coincide con _intVisualizaDistanciaEntreMuestras se produce un efecto de apilado
    Private _intVisualizaProximoDescarte As Integer         'próxima muestra que hay que descartar
    Private _intVisualizaTestMuestrasNoMostradas As Integer 'Comprueba que se muestran todas las muestras

    Private _sngVisualizaTempTiempoDivisionValor As Single
    Private _sngVisualizaFuerzaValorActual As Single
    Private _sngVisualizaFrecuenciaValorActual As Single
    Private _sngVisualizaAmplitudValorActual As Single
    Private _sngVisualizaDesplazamientoFuerza As Single
    'Grabaciones
    Private _intGrabacionMuestrasUnidad As Integer                'ultima muestra grabada en el archivo de salida
    Private _sngGrabacionManualMarcoInicio As Single         'instante de inicio de adquisicion de la grabación al grabar el buffer completo
    Private _sngGrabacionManualMarcoFinal As Single         'instante en que se completa el proceso de grabacion para el sistema de tiempos absolutos
    Private _sngGrabacionManualMarcoTamano As Single        'intervalo de grabacion (tamano) de la grabacion generada

    ''' <summary>
    ''' Each source keeps its own position counter, separate from _intGrabacionMuestrasUnidad, which
    ''' tracks the output file.
    ''' </summary>
    Private _intUSBDRVMuestrasUnidad As Integer                   'Ultima muestra procesada en los dispositivos USB/PC
    Private _intSerieMuestrasUnidad As Integer                    'Ultima muestra procesada en el dispositivo serie
    '--------------------------------------------------------------------------------------

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Called before components are disposed, so child components still exist while it
            ' runs. It sits outside the disposing check, so it also runs when the form is
            ' finalized rather than disposed explicitly.
            subLlamaDestructor()
            ' Managed components are disposed only on the explicit path, where disposing is True.
            ' components stays Nothing when the designer created nothing that needs a container,
            ' and AndAlso keeps that case from being dereferenced.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Kept in Finally so the base form still releases its window handle and controls when
            ' subLlamaDestructor or components.Dispose throws. The exception still propagates
            ' afterwards.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
