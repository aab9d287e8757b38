' Partial part of the main form that handles its menu items. Three properties store a flag or a
' background choice and keep a menu icon in step with it. The other handlers reset the chart's
' axis ranges, open the analysis and data-file tools, show the about box and delete the licence.
' Every handler that does work creates a fresh clsError, passes it to the library call, and opens
' a frmError dialog only when proHayErrores reports a problem.
Option Strict On
Option Explicit On

Imports V15_LibreriaDispositivos.clsHerramientasFicheroDatos
Imports V15_LibreriaDispositivos.frmHerramientasAnalisisDatos

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

#Region " Controles "

#End Region

#Region " Propiedades "

    ''' <summary>
    ''' The getter returns the stored flag. The setter stores the value and then swaps the
    ''' save-configuration menu icon between the OK and NO images, so the menu always shows the
    ''' current state.
    ''' </summary>
    Public Property proGuardaDatos() As Boolean
        Get
            Return _blnGuardaDatos
        End Get
        Set(ByVal vblnNewValue As Boolean)
            _blnGuardaDatos = vblnNewValue

            If _blnGuardaDatos = True Then
                Me.mnuArcGuardaConfiguracion.Image = gclsImagenes.proImgIcono16(V15_LibClasesVB.clsImagenes.enuIconos16.gGuardar_OK_16x16)
            Else
                Me.mnuArcGuardaConfiguracion.Image = gclsImagenes.proImgIcono16(V15_LibClasesVB.clsImagenes.enuIconos16.gGuardar_NO_16x16)
            End If

        End Set

    End Property

    ''' <summary>
    ''' Works the same way as proGuardaDatos, but for the auto-start menu item.
    ''' </summary>
    Public Property proAutoIniciado() As Boolean
        Get
            Return _blnAutoIniciado
        End Get
        Set(ByVal vblnNewValue As Boolean)
            _blnAutoIniciado = vblnNewValue

            If _blnAutoIniciado = True Then
                Me.mnuArcAutoIniciado.Image = gclsImagenes.proImgIcono16(V15_LibClasesVB.clsImagenes.enuIconos16.gGuardar_OK_16x16)
            Else
                Me.mnuArcAutoIniciado.Image = gclsImagenes.proImgIcono16(V15_LibClasesVB.clsImagenes.enuIconos16.gGuardar_NO_16x16)
            End If

        End Set

    End Property

    ''' <summary>
    ''' The two background choices the view menu offers.
    ''' </summary>
    Public Enum enuFondo
        gClaro
        gOscuro
    End Enum

    ''' <summary>
    ''' The setter puts the OK icon on exactly one of the two background menu items and clears the
    ''' other. A value outside the two enum members matches no Case, so it is stored but both icons
    ''' stay as they were.
    ''' </summary>
    Public Property proFondo() As enuFondo
        Get
            Return _enuFondo
        End Get
        Set(ByVal value As enuFondo)
            _enuFondo = value

            Select Case _enuFondo
                Case enuFondo.gOscuro
                    Me.mnuViMoFondoOscuro.Image = gclsImagenes.proImgIcono16(V15_LibClasesVB.clsImagenes.enuIconos16.gGuardar_OK_16x16)
                    Me.mnuViMoFondoClaro.Image = Nothing

                Case enuFondo.gClaro
                    Me.mnuViMoFondoOscuro.Image = Nothing
                    Me.mnuViMoFondoClaro.Image = gclsImagenes.proImgIcono16(V15_LibClasesVB.clsImagenes.enuIconos16.gGuardar_OK_16x16)

            End Select

        End Set

    End Property

#End Region

#Region " Variables "

#End Region

#Region " Constantes "

#End Region

#Region " Icono "

    ''' <summary>
    ''' Sets the first Y axis of axis groups 0, 1 and 2 back to their CONST_VISUALIZA_*_MINIMA and
    ''' _MAXIMA limits. Groups 0 and 1 show whole numbers and group 2 shows one decimal digit.
    ''' </summary>
    Private Sub mnuViRestauraMaximosMinimos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViRestauraMaximosMinimos.Click

        Dim clsError As New V15_LibClasesVB.clsError
        Dim frmModal As V15_LibClasesVB.frmError

        With _clsGrafico
            .proEjeUnidadesUnidadInicial(V15_LibClasesVB.clsGrafico.enuGrupoEjes.Y, 0, 0) = CONST_VISUALIZA_FUERZA_MINIMA
            .proEjeUnidadesUnidadFinal(V15_LibClasesVB.clsGrafico.enuGrupoEjes.Y, 0, 0) = CONST_VISUALIZA_FUERZA_MAXIMA
            .proEjeUnidadesNumeroDigitosPrecision(V15_LibClasesVB.clsGrafico.enuGrupoEjes.Y, 0, 0) = 0

            .proEjeUnidadesUnidadInicial(V15_LibClasesVB.clsGrafico.enuGrupoEjes.Y, 1, 0) = CONST_VISUALIZA_FRECUENCIA_MINIMA
            .proEjeUnidadesUnidadFinal(V15_LibClasesVB.clsGrafico.enuGrupoEjes.Y, 1, 0) = CONST_VISUALIZA_FRECUENCIA_MAXIMA
            .proEjeUnidadesNumeroDigitosPrecision(V15_LibClasesVB.clsGrafico.enuGrupoEjes.Y, 1, 0) = 0

            .proEjeUnidadesUnidadInicial(V15_LibClasesVB.clsGrafico.enuGrupoEjes.Y, 2, 0) = CONST_VISUALIZA_AMPLITUD_MINIMA
            .proEjeUnidadesUnidadFinal(V15_LibClasesVB.clsGrafico.enuGrupoEjes.Y, 2, 0) = CONST_VISUALIZA_AMPLITUD_MAXIMA
            .proEjeUnidadesNumeroDigitosPrecision(V15_LibClasesVB.clsGrafico.enuGrupoEjes.Y, 2, 0) = 1

            ' Redraws once, after all three axis ranges are set, so the chart shows them together.
            ' Any drawing errors are collected in clsError.
            .subPintaActualiza(clsError)

        End With

        ' The error dialog appears only if the redraw reported errors.
        If clsError.proHayErrores Then
            frmModal = New V15_LibClasesVB.frmError
            frmModal.enuMuestraError("frmPrin mnuViRestauraMaximosMinimos_Click:", clsError)
        End If

    End Sub

#End Region

#Region " Motor de Análisis "

    Private Sub mnuHerMotorAnalisis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHerMotorAnalisis.Click

        ' The paths are built by plain string joining, and the directory constants begin with a
        ' backslash. For example, "C:\App" & "\Plantillas" gives "C:\App\Plantillas", so the base
        ' folders must not end with a separator.
        Dim frmMotorAnalisis As New V15_LibreriaDispositivos.frmHerramientasAnalisisDatos(gstrDirectorioDatos & CONST_DIRECTORIO_BUFFER, _
                                                                gstrDirectorioInicial & CONST_DIRECTORIO_PLANTILLAS, _
                                                                gclsImagenes)
        ' Opens the tool modally, so the main form is blocked until it closes.
        frmMotorAnalisis.ShowDialog()

    End Sub

    Private Sub mnuHerMotorAccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHerMotorAccess.Click

        ' The second argument is an empty string. The images come from _clsAdquisicion.proImagenes
        ' instead of the global gclsImagenes.
        Dim clsHerramientas As New V15_LibreriaDispositivos.clsHerramientasFicheroDatos(gstrDirectorioDatos & CONST_DIRECTORIO_BUFFER, _
                                                                                        "", _
                                                                                        gstrDirectorioInicial & CONST_DIRECTORIO_PLANTILLAS, _
                                                                                        _clsAdquisicion.proImagenes)
        Dim clsError As New V15_LibClasesVB.clsError

        ' Passes this form to the tool so it can refer to the main window.
        clsHerramientas.subAccess(clsError, Me)

        If clsError.proHayErrores Then
            Dim frmModal As New V15_LibClasesVB.frmError
            ' Errors are reported under the CONST_ERR_12 heading instead of a literal handler
            ' name.
            frmModal.enuMuestraError(CONST_ERR_12, clsError)
        End If

    End Sub

#End Region

#Region " Ayuda "

    Private Sub mnuAydAcercaDe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAydAcercaDe.Click

        Dim frmModal As New frmAcercaDe()

        ' Shown modally, so the reference is cleared only after the box has closed.
        frmModal.ShowDialog()

        frmModal = Nothing

    End Sub

#End Region

#Region "    Licencias    "

    Private Sub mnuAydBorrarLicencia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAydBorrarLicencia.Click
        '------------------------------------------------------------------------------------------------------------------------
        ' Borra los datos de la licencia.
        '------------------------------------------------------------------------------------------------------------------------

        Dim clsError As New V15_LibClasesVB.clsError

        Try
            ' The licence file is found from the executable's folder plus
            ' CONST_LICENCIA_FICHERO_REGISTRO.
            gclsLicencia.subLicenciaBorra(clsError, gstrDirectorioInicial, CONST_LICENCIA_FICHERO_REGISTRO)

            ' Any error is shown before End runs. End then shuts the application down whether or
            ' not the deletion succeeded.
            If clsError.proHayErrores Then
                Dim frmModal As New V15_LibClasesVB.frmError
                frmModal.enuMuestraError("frmPrin bLicenciaBorrar_Click:", clsError)
            End If

            End 'Termina la aplicación.

        Catch exc As Exception
            ' If an exception is thrown, End is never reached, so the application keeps running
            ' after this dialog.
            Dim frmModal As New V15_LibClasesVB.frmError
            frmModal.enuMuestraError("frmPrin bLicenciaBorrar_Click", clsError)

        End Try

    End Sub

#End Region

End Class
