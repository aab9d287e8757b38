' Windows form whose constructor clears _blnCierraVentana and _sngVisualizaDesplazamientoFuerza,
' builds the designer controls, then passes clsError to subInvocacionDespuesConstructor.
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Public Sub New(ByRef clsError As V15_LibClasesVB.clsError)
        ' Llamada necesaria para el diseñador.
        _blnCierraVentana = False
        _sngVisualizaDesplazamientoFuerza = 0
        Me.InitializeComponent()

        Call subInvocacionDespuesConstructor(clsError)
    End Sub

End Class
