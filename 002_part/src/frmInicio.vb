' Shows a startup form that prepares the program, then hands off to the main window. The
' constructor calls subInvocacionDespuesConstructor, which loads the image store, fills the
' platform labels, creates a data folder on the desktop with starting ini files, sets the global
' licence values and enables the timer. The first timer tick builds frmPrincipal, hides this form
' and shows the main one. Errors are gathered in a clsError, shown through frmError, and on
' startup paths followed by End, which stops the whole process. The licence buttons apply or
' delete the licence file in that same data folder.
Imports V15_LibClasesVB

Public Class frmInicio
    Inherits System.Windows.Forms.Form

    Public Const CONST_DESCRIPTOR_FORMULARIO As String = "frmIni"

#Region " CONSTRUCTOR Y DESTRUCTOR "

    ''' <summary>
    ''' InitializeComponent must run before subInvocacionDespuesConstructor, because that routine
    ''' sets Text, Image and Visible on designer controls that would not exist yet.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'Hay que hacer, por defecto, esta llamada al CONSTRUCTOR DE FORMULARIOS.
        InitializeComponent()
        'Hay que hacer, por defecto, esta llamada a una sub que se ejecuta después del CONSTRUCTOR
        Call subInvocacionDespuesConstructor()
    End Sub

#End Region

#Region " LLAMADAS GENERALES DE LA APLICACIÓN "

    Private Sub bAutores_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bAutores.Click
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
        ' explicitly once the modal dialog returns.
        Dim mfrmAutores As New frmAutores
        mfrmAutores.ShowDialog()
        mfrmAutores.Dispose()
        mfrmAutores = Nothing
    End Sub

    ''' <summary>
    ''' End terminates the process at once, without the usual form closing events.
    ''' </summary>
    Private Sub bSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bSalir.Click
        End
    End Sub

    Private Sub bLicenciaAplica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bLicenciaAplica.Click
        Dim mclsErrorAux As New clsError

        ' Passes the data folder, licence file name, product code "014" and product name; problems
        ' come back in mclsErrorAux rather than as exceptions, so the flag is checked afterwards.
        Call gclsLicencia.subLicenciaAplica _
                                           (mclsErrorAux, _
                                            gstrDirectorioDatos, _
                                            "V4.0-Licencia.ini", _
                                            "014", _
                                            "Ratas V4.0")

        If mclsErrorAux.proHayErrores Then
            Dim mfrmError As New frmError()
            Call mfrmError.enuMuestraError("frmIni bLicenciaAplica_Click:", mclsErrorAux)
        End If

    End Sub

    Private Sub bLicenciaBorrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bLicenciaBorrar.Click
        Dim mclsErrorAux As New clsError

        ' Removes the licence file from the data folder, reporting failures the same way as
        ' applying it.
        Call gclsLicencia.subLicenciaBorra(mclsErrorAux, _
                                           gstrDirectorioDatos, _
                                           "V4.0-Licencia.ini")

        If mclsErrorAux.proHayErrores Then
            Dim mfrmError As New frmError()
            Call mfrmError.enuMuestraError("frmIni bLicenciaBorrar_Click:", mclsErrorAux)
        End If

    End Sub

    ''' <summary>
    ''' The timer is enabled only at the end of setup, so this runs after the startup form can be
    ''' shown, and the main form loads after that.
    ''' </summary>
    Private Sub tmrInicioAplicacion_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrInicioAplicacion.Tick
        Dim mfrmPrincipal As frmPrincipal

        'sólo se acciona por una vez
        tmrInicioAplicacion.Enabled = False

        Dim mclsError As New clsError

        ' frmPrincipal reports construction errors through mclsError; on error the process ends
        ' before this form is hidden.
        mfrmPrincipal = New frmPrincipal(mclsError)

        If mclsError.proHayErrores Then
            Dim mfrmError As New frmError()
            Call mfrmError.enuMuestraError("frmInitmrInicioAplicacion_Tick:", mclsError)
            End
        End If

        'se oculta este formulario
        Me.Hide()

        'se muestra el formulario principal
        mfrmPrincipal.Show()

    End Sub

#End Region

#Region " PROCEDIMIENTOS PRIVADOS "

    ''' <summary>
    ''' Order matters here: the image store must exist before the logo is read from it, and the
    ''' timer is turned on only once the data folder and licence values are in place.
    ''' </summary>
    Private Sub subInvocacionDespuesConstructor()
        Dim mclsError As New clsError

        ' The icons folder is looked up under the starting folder; a failure ends the program,
        ' since the logo below depends on gclsImagenes.
        gclsImagenes = New clsImagenes(gstrDirectorioInicial & CONST_DIRECTORIO_ICONOS, mclsError)
        If mclsError.proHayErrores Then
            Dim mfrmError As New frmError()
            Call mfrmError.enuMuestraError("Error al iniciar las imágenes", mclsError)
            End
        End If

        ' Labels 004 and 005 get new text again further down, so the values set here are only
        ' initial.
        Plataforma001.Text = CONST_PLATAFORMA001
        Plataforma002.Text = CONST_PLATAFORMA002
        Plataforma003.Text = CONST_PLATAFORMA003
        PlataForma004.Text = CONST_PLATAFORMA004
        PlataForma005.Text = CONST_PLATAFORMA005

        picLogotipo.Image = gclsImagenes.proImgImagen(clsImagenes.enuImagenes.Logotipo)

        ' The timer and the three licence buttons start disabled or hidden; only the licence step
        ' below turns them back on.
        gblnSalidaAplicacion = False
        tmrInicioAplicacion.Enabled = False

        bLicenciaAplica.Visible = False
        bSalir.Visible = False
        bLicenciaBorrar.Visible = False


        Try
            'se prueba si tiene acceso al escritorio y donde copiar
            Dim shell As Object = CreateObject("WScript.Shell")
            ' WScript.Shell is created by late binding to find the user's Desktop path, and the
            ' data folder is that path plus CONST_DIRECTORIO_PRACTICAS.
            gstrDirectorioDatos = shell.SpecialFolders("Desktop") & "\" & CONST_DIRECTORIO_PRACTICAS

            'se crea el directorio si no existe
            If Not IO.Directory.Exists(gstrDirectorioDatos) Then
                ' Files are copied only when the folder is missing, so on later runs the existing
                ' copies on the desktop are kept as they are.
                System.IO.Directory.CreateDirectory(gstrDirectorioDatos)

                'se copian los archivos
                System.IO.File.Copy(gstrDirectorioInicial + "\V4.0-Licencia.ini", gstrDirectorioDatos + "\V4.0-Licencia.ini", True)
                ' Setting Normal clears attributes such as read-only that may come with the
                ' installed file, so the copy can be written later.
                System.IO.File.SetAttributes(gstrDirectorioDatos + "\V4.0-Licencia.ini", IO.FileAttributes.Normal)

                System.IO.File.Copy(gstrDirectorioInicial + "\Adquisición.ini", gstrDirectorioDatos + "\Adquisición.ini", True)
                System.IO.File.SetAttributes(gstrDirectorioDatos + "\Adquisición.ini", IO.FileAttributes.Normal)

                System.IO.File.Copy(gstrDirectorioInicial + "\V4.0-Ratas.ini", gstrDirectorioDatos + "\V4.0-Ratas.ini", True)
                System.IO.File.SetAttributes(gstrDirectorioDatos + "\V4.0-Ratas.ini", IO.FileAttributes.Normal)
            End If
        Catch ex As Exception
            'se borra el posible directorio que se haya creado
            If IO.Directory.Exists(gstrDirectorioDatos) Then
                ' Removing the partly filled folder makes the next launch find it missing and copy
                ' every file again, instead of running with an incomplete set.
                System.IO.Directory.Delete(gstrDirectorioDatos, True)
            End If

            'se pierde el acceso al escritorio
            mclsError.subAnadeMensaje(ex)
            Dim mfrmError As New frmError()
            Call mfrmError.enuMuestraError("frmIni subInvocacionDespuesConstructor:", mclsError)
            End
        End Try

        'se comprueba la licencia de entrada
        If False Then
            If gclsLicencia.blnLicenciaEntrada(mclsError, _
                                                gstrDirectorioDatos, _
                                                "V4.0-Licencia.ini", _
                                                "014", _
                                                "Ratas V4.0", _
                                                gstrLicenciaProducto, _
                                                gstrLicenciaAtributos, _
                                                gstrLicenciaClave, _
                                                gdtmLicenciaFechaInicio, _
                                                gdtmLicenciaFechaFin) = True Then

                'si es una producto licenciado incorrectamente se sale enseguida
                If gstrLicenciaProducto <> "014" Then
                    Me.bLicenciaAplica.Visible = True
                    Me.bSalir.Visible = True
                    Me.bLicenciaBorrar.Visible = True

                    Me.tmrInicioAplicacion.Enabled = False
                Else
                    Me.bLicenciaAplica.Visible = False
                    Me.bSalir.Visible = False
                    Me.bLicenciaBorrar.Visible = False

                    Me.tmrInicioAplicacion.Enabled = True

                    CONST_PLATAFORMA004 = "Fecha Fin: " + gdtmLicenciaFechaFin.ToShortDateString
                    CONST_PLATAFORMA005 = "Número días: " + DateDiff(Microsoft.VisualBasic.DateInterval.Day, gdtmLicenciaFechaInicio, gdtmLicenciaFechaFin).ToString("0")

                    Me.PlataForma004.Text = CONST_PLATAFORMA004
                    Me.PlataForma005.Text = CONST_PLATAFORMA005

                End If
            Else
                Me.bLicenciaAplica.Visible = True
                Me.bSalir.Visible = True
                Me.bLicenciaBorrar.Visible = True

                Me.tmrInicioAplicacion.Enabled = False
            End If
        Else
            ' Fills the licence globals with fixed values: product "014", attributes, key, and a
            ' span from today to the same day one year later.
            gstrLicenciaProducto = "014"
            gstrLicenciaAtributos = "AAAAAAA"
            gstrLicenciaClave = "01"

            gdtmLicenciaFechaInicio = Now.Date
            gdtmLicenciaFechaFin = DateAdd(Microsoft.VisualBasic.DateInterval.Year, 1, Now.Date)

            Me.bLicenciaAplica.Visible = False
            Me.bSalir.Visible = False
            Me.bLicenciaBorrar.Visible = False

            ' With the timer on, the first tick opens the main form.
            Me.tmrInicioAplicacion.Enabled = True

            CONST_PLATAFORMA004 = "Versión Libre"
            CONST_PLATAFORMA005 = ""

            Me.PlataForma004.Text = CONST_PLATAFORMA004
            ' Left alignment is set only in this branch, where label 004 shows "Versión Libre".
            Me.PlataForma004.TextAlign = ContentAlignment.MiddleLeft
            Me.PlataForma005.Text = CONST_PLATAFORMA005
        End If

        'por si se produce algún error en las licencias
        If mclsError.proHayErrores Then
            ' Catches errors the licence step may have added to mclsError, which the Try block did
            ' not cover.
            Dim mfrmError As New frmError()
            Call mfrmError.enuMuestraError("frmIni subInvocacionDespuesConstructor:", mclsError)
            End
        End If

    End Sub

#End Region


End Class
