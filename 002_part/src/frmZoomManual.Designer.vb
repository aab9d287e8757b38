<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZoomManual
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmZoomManual))
        Me.cmdCancelar = New System.Windows.Forms.Button
        Me.lblEtiqueta01 = New System.Windows.Forms.Label
        Me.cmdAceptar = New System.Windows.Forms.Button
        Me.cntFuerzaMinimo = New V10_LibControlesVB.cntTexto
        Me.cntFuerzaMaximo = New V10_LibControlesVB.cntTexto
        Me.gbFuerza = New System.Windows.Forms.GroupBox
        Me.gbFrecuencia = New System.Windows.Forms.GroupBox
        Me.cntFrecuenciaMinimo = New V10_LibControlesVB.cntTexto
        Me.cntFrecuenciaMaximo = New V10_LibControlesVB.cntTexto
        Me.gbAmplitud = New System.Windows.Forms.GroupBox
        Me.cntAmplitudMinimo = New V10_LibControlesVB.cntTexto
        Me.cntAmplitudMaximo = New V10_LibControlesVB.cntTexto
        Me.gbFuerza.SuspendLayout()
        Me.gbFrecuencia.SuspendLayout()
        Me.gbAmplitud.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancelar.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelar.Location = New System.Drawing.Point(331, 121)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(88, 26)
        Me.cmdCancelar.TabIndex = 5
        Me.cmdCancelar.Text = "&Cancelar"
        '
        'lblEtiqueta01
        '
        Me.lblEtiqueta01.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEtiqueta01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtiqueta01.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta01.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblEtiqueta01.Location = New System.Drawing.Point(6, 115)
        Me.lblEtiqueta01.Name = "lblEtiqueta01"
        Me.lblEtiqueta01.Size = New System.Drawing.Size(413, 3)
        Me.lblEtiqueta01.TabIndex = 3
        Me.lblEtiqueta01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAceptar.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptar.Location = New System.Drawing.Point(237, 121)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(88, 25)
        Me.cmdAceptar.TabIndex = 4
        Me.cmdAceptar.Text = "&Aceptar"
        '
        'cntFuerzaMinimo
        '
        Me.cntFuerzaMinimo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntFuerzaMinimo.Location = New System.Drawing.Point(9, 33)
        Me.cntFuerzaMinimo.Margin = New System.Windows.Forms.Padding(4)
        Me.cntFuerzaMinimo.Name = "cntFuerzaMinimo"
        Me.cntFuerzaMinimo.proAutoSize = False
        Me.cntFuerzaMinimo.proCajaAlineacion = System.Windows.Forms.HorizontalAlignment.Right
        Me.cntFuerzaMinimo.proCajaColorFondo = System.Drawing.SystemColors.Window
        Me.cntFuerzaMinimo.proCajaColorLetra = System.Drawing.SystemColors.WindowText
        Me.cntFuerzaMinimo.proCajaEnabled = True
        Me.cntFuerzaMinimo.proCajaLargoTexto = 60
        Me.cntFuerzaMinimo.proCajaLongitud = 32767
        Me.cntFuerzaMinimo.proCajaTexto = ""
        Me.cntFuerzaMinimo.proCajaTipoLetra = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntFuerzaMinimo.proContextMenuStrip = Nothing
        Me.cntFuerzaMinimo.proEtiquetaAlineacion = System.Drawing.ContentAlignment.MiddleRight
        Me.cntFuerzaMinimo.proEtiquetaTexto = "Mínimo"
        Me.cntFuerzaMinimo.SelectionStart = 0
        Me.cntFuerzaMinimo.Size = New System.Drawing.Size(115, 23)
        Me.cntFuerzaMinimo.TabIndex = 0
        '
        'cntFuerzaMaximo
        '
        Me.cntFuerzaMaximo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntFuerzaMaximo.Location = New System.Drawing.Point(9, 65)
        Me.cntFuerzaMaximo.Margin = New System.Windows.Forms.Padding(4)
        Me.cntFuerzaMaximo.Name = "cntFuerzaMaximo"
        Me.cntFuerzaMaximo.proAutoSize = False
        Me.cntFuerzaMaximo.proCajaAlineacion = System.Windows.Forms.HorizontalAlignment.Right
        Me.cntFuerzaMaximo.proCajaColorFondo = System.Drawing.SystemColors.Window
        Me.cntFuerzaMaximo.proCajaColorLetra = System.Drawing.SystemColors.WindowText
        Me.cntFuerzaMaximo.proCajaEnabled = True
        Me.cntFuerzaMaximo.proCajaLargoTexto = 60
        Me.cntFuerzaMaximo.proCajaLongitud = 32767
        Me.cntFuerzaMaximo.proCajaTexto = ""
        Me.cntFuerzaMaximo.proCajaTipoLetra = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntFuerzaMaximo.proContextMenuStrip = Nothing
        Me.cntFuerzaMaximo.proEtiquetaAlineacion = System.Drawing.ContentAlignment.MiddleRight
        Me.cntFuerzaMaximo.proEtiquetaTexto = "Maximo"
        Me.cntFuerzaMaximo.SelectionStart = 0
        Me.cntFuerzaMaximo.Size = New System.Drawing.Size(115, 20)
        Me.cntFuerzaMaximo.TabIndex = 1
        '
        'gbFuerza
        '
        Me.gbFuerza.Controls.Add(Me.cntFuerzaMinimo)
        Me.gbFuerza.Controls.Add(Me.cntFuerzaMaximo)
        Me.gbFuerza.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbFuerza.Location = New System.Drawing.Point(5, 5)
        Me.gbFuerza.Name = "gbFuerza"
        Me.gbFuerza.Size = New System.Drawing.Size(134, 106)
        Me.gbFuerza.TabIndex = 0
        Me.gbFuerza.TabStop = False
        Me.gbFuerza.Text = "Fuerza"
        '
        'gbFrecuencia
        '
        Me.gbFrecuencia.Controls.Add(Me.cntFrecuenciaMinimo)
        Me.gbFrecuencia.Controls.Add(Me.cntFrecuenciaMaximo)
        Me.gbFrecuencia.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbFrecuencia.Location = New System.Drawing.Point(145, 5)
        Me.gbFrecuencia.Name = "gbFrecuencia"
        Me.gbFrecuencia.Size = New System.Drawing.Size(134, 106)
        Me.gbFrecuencia.TabIndex = 1
        Me.gbFrecuencia.TabStop = False
        Me.gbFrecuencia.Text = "Frecuencia"
        '
        'cntFrecuenciaMinimo
        '
        Me.cntFrecuenciaMinimo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntFrecuenciaMinimo.Location = New System.Drawing.Point(9, 33)
        Me.cntFrecuenciaMinimo.Margin = New System.Windows.Forms.Padding(4)
        Me.cntFrecuenciaMinimo.Name = "cntFrecuenciaMinimo"
        Me.cntFrecuenciaMinimo.proAutoSize = False
        Me.cntFrecuenciaMinimo.proCajaAlineacion = System.Windows.Forms.HorizontalAlignment.Right
        Me.cntFrecuenciaMinimo.proCajaColorFondo = System.Drawing.SystemColors.Window
        Me.cntFrecuenciaMinimo.proCajaColorLetra = System.Drawing.SystemColors.WindowText
        Me.cntFrecuenciaMinimo.proCajaEnabled = True
        Me.cntFrecuenciaMinimo.proCajaLargoTexto = 60
        Me.cntFrecuenciaMinimo.proCajaLongitud = 32767
        Me.cntFrecuenciaMinimo.proCajaTexto = ""
        Me.cntFrecuenciaMinimo.proCajaTipoLetra = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntFrecuenciaMinimo.proContextMenuStrip = Nothing
        Me.cntFrecuenciaMinimo.proEtiquetaAlineacion = System.Drawing.ContentAlignment.MiddleRight
        Me.cntFrecuenciaMinimo.proEtiquetaTexto = "Mínimo"
        Me.cntFrecuenciaMinimo.SelectionStart = 0
        Me.cntFrecuenciaMinimo.Size = New System.Drawing.Size(115, 23)
        Me.cntFrecuenciaMinimo.TabIndex = 0
        '
        'cntFrecuenciaMaximo
        '
        Me.cntFrecuenciaMaximo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntFrecuenciaMaximo.Location = New System.Drawing.Point(9, 65)
        Me.cntFrecuenciaMaximo.Margin = New System.Windows.Forms.Padding(4)
        Me.cntFrecuenciaMaximo.Name = "cntFrecuenciaMaximo"
        Me.cntFrecuenciaMaximo.proAutoSize = False
        Me.cntFrecuenciaMaximo.proCajaAlineacion = System.Windows.Forms.HorizontalAlignment.Right
        Me.cntFrecuenciaMaximo.proCajaColorFondo = System.Drawing.SystemColors.Window
        Me.cntFrecuenciaMaximo.proCajaColorLetra = System.Drawing.SystemColors.WindowText
        Me.cntFrecuenciaMaximo.proCajaEnabled = True
        Me.cntFrecuenciaMaximo.proCajaLargoTexto = 60
        Me.cntFrecuenciaMaximo.proCajaLongitud = 32767
        Me.cntFrecuenciaMaximo.proCajaTexto = ""
        Me.cntFrecuenciaMaximo.proCajaTipoLetra = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntFrecuenciaMaximo.proContextMenuStrip = Nothing
        Me.cntFrecuenciaMaximo.proEtiquetaAlineacion = System.Drawing.ContentAlignment.MiddleRight
        Me.cntFrecuenciaMaximo.proEtiquetaTexto = "Maximo"
        Me.cntFrecuenciaMaximo.SelectionStart = 0
        Me.cntFrecuenciaMaximo.Size = New System.Drawing.Size(115, 20)
        Me.cntFrecuenciaMaximo.TabIndex = 1
        '
        'gbAmplitud
        '
        Me.gbAmplitud.Controls.Add(Me.cntAmplitudMinimo)
        Me.gbAmplitud.Controls.Add(Me.cntAmplitudMaximo)
        Me.gbAmplitud.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbAmplitud.Location = New System.Drawing.Point(285, 5)
        Me.gbAmplitud.Name = "gbAmplitud"
        Me.gbAmplitud.Size = New System.Drawing.Size(134, 106)
        Me.gbAmplitud.TabIndex = 2
        Me.gbAmplitud.TabStop = False
        Me.gbAmplitud.Text = "Amplitud"
        '
        'cntAmplitudMinimo
        '
        Me.cntAmplitudMinimo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntAmplitudMinimo.Location = New System.Drawing.Point(9, 33)
        Me.cntAmplitudMinimo.Margin = New System.Windows.Forms.Padding(4)
        Me.cntAmplitudMinimo.Name = "cntAmplitudMinimo"
        Me.cntAmplitudMinimo.proAutoSize = False
        Me.cntAmplitudMinimo.proCajaAlineacion = System.Windows.Forms.HorizontalAlignment.Right
        Me.cntAmplitudMinimo.proCajaColorFondo = System.Drawing.SystemColors.Window
        Me.cntAmplitudMinimo.proCajaColorLetra = System.Drawing.SystemColors.WindowText
        Me.cntAmplitudMinimo.proCajaEnabled = True
        Me.cntAmplitudMinimo.proCajaLargoTexto = 60
        Me.cntAmplitudMinimo.proCajaLongitud = 32767
        Me.cntAmplitudMinimo.proCajaTexto = ""
        Me.cntAmplitudMinimo.proCajaTipoLetra = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntAmplitudMinimo.proContextMenuStrip = Nothing
        Me.cntAmplitudMinimo.proEtiquetaAlineacion = System.Drawing.ContentAlignment.MiddleRight
        Me.cntAmplitudMinimo.proEtiquetaTexto = "Mínimo"
        Me.cntAmplitudMinimo.SelectionStart = 0
        Me.cntAmplitudMinimo.Size = New System.Drawing.Size(115, 23)
        Me.cntAmplitudMinimo.TabIndex = 0
        '
        'cntAmplitudMaximo
        '
        Me.cntAmplitudMaximo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntAmplitudMaximo.Location = New System.Drawing.Point(9, 65)
        Me.cntAmplitudMaximo.Margin = New System.Windows.Forms.Padding(4)
        Me.cntAmplitudMaximo.Name = "cntAmplitudMaximo"
        Me.cntAmplitudMaximo.proAutoSize = False
        Me.cntAmplitudMaximo.proCajaAlineacion = System.Windows.Forms.HorizontalAlignment.Right
        Me.cntAmplitudMaximo.proCajaColorFondo = System.Drawing.SystemColors.Window
        Me.cntAmplitudMaximo.proCajaColorLetra = System.Drawing.SystemColors.WindowText
        Me.cntAmplitudMaximo.proCajaEnabled = True
        Me.cntAmplitudMaximo.proCajaLargoTexto = 60
        Me.cntAmplitudMaximo.proCajaLongitud = 32767
        Me.cntAmplitudMaximo.proCajaTexto = ""
        Me.cntAmplitudMaximo.proCajaTipoLetra = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntAmplitudMaximo.proContextMenuStrip = Nothing
        Me.cntAmplitudMaximo.proEtiquetaAlineacion = System.Drawing.ContentAlignment.MiddleRight
        Me.cntAmplitudMaximo.proEtiquetaTexto = "Maximo"
        Me.cntAmplitudMaximo.SelectionStart = 0
        Me.cntAmplitudMaximo.Size = New System.Drawing.Size(115, 20)
        Me.cntAmplitudMaximo.TabIndex = 1
        '
        'frmZoomManual
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(422, 151)
        Me.Controls.Add(Me.gbAmplitud)
        Me.Controls.Add(Me.gbFrecuencia)
        Me.Controls.Add(Me.gbFuerza)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.lblEtiqueta01)
        Me.Controls.Add(Me.cmdAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmZoomManual"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Zoom Manual"
        Me.gbFuerza.ResumeLayout(False)
        Me.gbFrecuencia.ResumeLayout(False)
        Me.gbAmplitud.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents lblEtiqueta01 As System.Windows.Forms.Label
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cntFuerzaMinimo As V10_LibControlesVB.cntTexto
    Friend WithEvents cntFuerzaMaximo As V10_LibControlesVB.cntTexto
    Friend WithEvents gbFuerza As System.Windows.Forms.GroupBox
    Friend WithEvents gbFrecuencia As System.Windows.Forms.GroupBox
    Friend WithEvents cntFrecuenciaMinimo As V10_LibControlesVB.cntTexto
    Friend WithEvents cntFrecuenciaMaximo As V10_LibControlesVB.cntTexto
    Friend WithEvents gbAmplitud As System.Windows.Forms.GroupBox
    Friend WithEvents cntAmplitudMinimo As V10_LibControlesVB.cntTexto
    Friend WithEvents cntAmplitudMaximo As V10_LibControlesVB.cntTexto
End Class
