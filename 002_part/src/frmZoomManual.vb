''' <summary>
''' Dialog for entering manual minimum and maximum limits for force, frequency and amplitude, using
''' six text controls arranged in three groups. Whenever the text in one of these controls changes,
''' its handler passes that control to subTestaValor, which replaces text that is not numeric with
''' "0". Callers read and write the limits as Single values through the properties, which convert to
''' and from the control's text. The write-only Activo properties turn each group box on or off.
''' </summary>
Public Class frmZoomManual

    ''' <summary>
    ''' ByRef is not needed here, because only the control's properties change. Empty text also
    ''' fails IsNumeric, so clearing a box leaves "0" in it. For example, "abc" becomes "0", while
    ''' "12" stays as it is. If reading or testing the text throws, the text is also reset to "0".
    ''' </summary>
    Private Sub subTestaValor(ByRef cntControl As V10_LibControlesVB.cntTexto)
        Try
            If Not IsNumeric(cntControl.proCajaTexto) Then
                cntControl.proCajaTexto = "0"
            End If
        Catch ex As Exception
            cntControl.proCajaTexto = "0"
        End Try
    End Sub


    ''' <summary>
    ''' Every handler passes its own control to the same check, so each box is corrected as soon as
    ''' its text changes.
    ''' </summary>
    Private Sub cntFuerzaMinimo_evtTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntFuerzaMinimo.evtTextChanged
        subTestaValor(cntFuerzaMinimo)
    End Sub

    Private Sub cntFuerzaMaximo_evtTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntFuerzaMaximo.evtTextChanged
        subTestaValor(cntFuerzaMaximo)
    End Sub

    Private Sub cntFrecuenciaMinimo_evtTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntFrecuenciaMinimo.evtTextChanged
        subTestaValor(cntFrecuenciaMinimo)
    End Sub

    Private Sub cntFrecuenciaMaximo_evtTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntFrecuenciaMaximo.evtTextChanged
        subTestaValor(cntFrecuenciaMaximo)
    End Sub

    Private Sub cntAmplitudMinimo_evtTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntAmplitudMinimo.evtTextChanged
        subTestaValor(cntAmplitudMinimo)
    End Sub

    Private Sub cntAmplitudMaximo_evtTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntAmplitudMaximo.evtTextChanged
        subTestaValor(cntAmplitudMaximo)
    End Sub

    ''' <summary>
    ''' With no getter, callers cannot ask whether the force group is enabled.
    ''' </summary>
    Public WriteOnly Property proFuerzaActivo() As Boolean
        Set(ByVal value As Boolean)
            gbFuerza.Enabled = value
        End Set
    End Property

    Public Property proFuerzaMaximo() As Single
        Get
            ' The getter converts the text to Single implicitly, so text that is still non-numeric
            ' would make it throw.
            Return cntFuerzaMaximo.proCajaTexto
        End Get
        Set(ByVal value As Single)
            ' ToString uses the current culture, which is also the culture the getter's implicit
            ' conversion reads.
            cntFuerzaMaximo.proCajaTexto = value.ToString
        End Set
    End Property

    Public Property proFuerzaMinimo() As Single
        Get
            Return cntFuerzaMinimo.proCajaTexto
        End Get
        Set(ByVal value As Single)
            cntFuerzaMinimo.proCajaTexto = value.ToString
        End Set
    End Property

    ''' <summary>
    ''' Turns the frequency box pair on or off together, in the same way as the force group.
    ''' </summary>
    Public WriteOnly Property proFrecuenciaActivo() As Boolean
        Set(ByVal value As Boolean)
            gbFrecuencia.Enabled = value
        End Set
    End Property

    Public Property proFrecuenciaMaximo() As Single
        Get
            Return cntFrecuenciaMaximo.proCajaTexto
        End Get
        Set(ByVal value As Single)
            cntFrecuenciaMaximo.proCajaTexto = value.ToString
        End Set
    End Property

    Public Property proFrecuenciaMinimo() As Single
        Get
            Return cntFrecuenciaMinimo.proCajaTexto
        End Get
        Set(ByVal value As Single)
            cntFrecuenciaMinimo.proCajaTexto = value.ToString
        End Set
    End Property

    ''' <summary>
    ''' Turns the amplitude box pair on or off together.
    ''' </summary>
    Public WriteOnly Property proAmplitudActivo() As Boolean
        Set(ByVal value As Boolean)
            gbAmplitud.Enabled = value
        End Set
    End Property

    Public Property proAmplitudMaximo() As Single
        Get
            Return cntAmplitudMaximo.proCajaTexto
        End Get
        Set(ByVal value As Single)
            cntAmplitudMaximo.proCajaTexto = value.ToString
        End Set
    End Property

    Public Property proAmplitudMinimo() As Single
        Get
            ' The conversion to Single follows the same rules as the other limit getters.
            Return cntAmplitudMinimo.proCajaTexto
        End Get
        Set(ByVal value As Single)
            cntAmplitudMinimo.proCajaTexto = value.ToString
        End Set
    End Property

End Class
