''' <summary>
''' Stand-in for the scroll bar of V10_LibControlesVB, which is not to be had: pressing the bar past
''' its filled end raises Value by Paso, pressing the filled part lowers it, and holding the button
''' repeats the step. Each step raises evtPaso while proInterrupciones is on.
''' </summary>
Public Class cntBarraDesplazamiento
    Inherits cntBarraProgreso

    Public Event evtPaso(ByVal sender As Object, ByVal e As EventArgs)

    Private WithEvents tmrRepeticion As New Timer With {.Interval = 150}
    Private _intSentido As Integer

    Public Property Paso() As Integer = 1
    Public Property proInterrupciones() As Boolean

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        Dim sngPulsado As Single
        If proOrientacion = enuOrientacion.Horizontal Then
            sngPulsado = CSng(e.X / Math.Max(1, Width))
        Else
            sngPulsado = CSng((Height - e.Y) / Math.Max(1, Height))
        End If
        _intSentido = If(sngPulsado > fntFraccion(), 1, -1)
        subPaso()
        tmrRepeticion.Start()
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        tmrRepeticion.Stop()
    End Sub

    Private Sub tmrRepeticion_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrRepeticion.Tick
        subPaso()
    End Sub

    Private Sub subPaso()
        Dim intAnterior As Integer = Value
        Value += _intSentido * Paso
        If Value <> intAnterior AndAlso proInterrupciones Then RaiseEvent evtPaso(Me, EventArgs.Empty)
    End Sub

End Class
