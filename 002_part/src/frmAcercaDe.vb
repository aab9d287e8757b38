' An about dialog whose constructor fills the caption, the platform labels, a version label and a
' logo once the designer controls exist; one button opens the authors dialog modally and the other
' closes this form.
Option Explicit On

Imports V15_LibClasesVB.clsImagenes

Public Class frmAcercaDe

  '---------------------------------------------------------------------
  'Declaraciones de Constantes.
  '---------------------------------------------------------------------
  Public Const CONST_DESCRIPTOR_FORMULARIO As String = "frmAce" 'Constante para control de permisos.

  Private Sub subInvocacionDespuesConstructor()
    Text = "Acerca de Ratas..."

    Plataforma001.Text = CONST_PLATAFORMA001
    Plataforma002.Text = CONST_PLATAFORMA002
    Plataforma003.Text = "Versión " & modDeclaracionesPlataforma.strVersion

    PlataForma004.Text = CONST_PLATAFORMA004
    PlataForma005.Text = CONST_PLATAFORMA005

    picLogotipo.Image = gclsImagenes.proImgImagen(enuImagenes.Logotipo)
  End Sub

  Public Sub New()

    ' Llamada necesaria para el diseñador.
    InitializeComponent()

    ' This must follow InitializeComponent, because the labels and picture box it sets do not
    ' exist before then.
    Call subInvocacionDespuesConstructor()

  End Sub

  Private Sub cmdAutores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAutores.Click
    Dim frm As New frmAutores
    frm.ShowDialog()
    ' A form shown with ShowDialog is hidden rather than disposed when it closes, so it is
    ' released here.
    frm.Dispose()
  End Sub

  Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
    Me.Close()
  End Sub


End Class
