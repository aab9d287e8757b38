<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class cntCanalSimple
	Inherits System.Windows.Forms.UserControl

	'UserControl overrides dispose to clean up the component list.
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

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(cntCanalSimple))
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.cmdCanalPropiedades = New System.Windows.Forms.Button
        Me.ilsIconos = New System.Windows.Forms.ImageList(Me.components)
        Me.lblCanalNombre = New System.Windows.Forms.Label
        Me.chkCanalVisible = New System.Windows.Forms.CheckBox
        Me.ttAyuda = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlBase.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.SystemColors.Control
        Me.pnlBase.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlBase.Controls.Add(Me.cmdCanalPropiedades)
        Me.pnlBase.Controls.Add(Me.lblCanalNombre)
        Me.pnlBase.Controls.Add(Me.chkCanalVisible)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(150, 32)
        Me.pnlBase.TabIndex = 1
        '
        'cmdCanalPropiedades
        '
        Me.cmdCanalPropiedades.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCanalPropiedades.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCanalPropiedades.ImageIndex = 2
        Me.cmdCanalPropiedades.ImageList = Me.ilsIconos
        Me.cmdCanalPropiedades.Location = New System.Drawing.Point(122, 2)
        Me.cmdCanalPropiedades.Name = "cmdCanalPropiedades"
        Me.cmdCanalPropiedades.Size = New System.Drawing.Size(22, 24)
        Me.cmdCanalPropiedades.TabIndex = 1
        Me.ttAyuda.SetToolTip(Me.cmdCanalPropiedades, "Abre propiedades")
        Me.cmdCanalPropiedades.UseVisualStyleBackColor = False
        '
        'ilsIconos
        '
        Me.ilsIconos.ImageStream = CType(resources.GetObject("ilsIconos.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilsIconos.TransparentColor = System.Drawing.Color.Transparent
        Me.ilsIconos.Images.SetKeyName(0, "")
        Me.ilsIconos.Images.SetKeyName(1, "")
        Me.ilsIconos.Images.SetKeyName(2, "")
        '
        'lblCanalNombre
        '
        Me.lblCanalNombre.BackColor = System.Drawing.Color.Black
        Me.lblCanalNombre.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCanalNombre.ForeColor = System.Drawing.Color.Red
        Me.lblCanalNombre.Location = New System.Drawing.Point(18, 2)
        Me.lblCanalNombre.Name = "lblCanalNombre"
        Me.lblCanalNombre.Size = New System.Drawing.Size(102, 24)
        Me.lblCanalNombre.TabIndex = 21
        Me.lblCanalNombre.Text = "0"
        Me.lblCanalNombre.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttAyuda.SetToolTip(Me.lblCanalNombre, "Número de Canal")
        '
        'chkCanalVisible
        '
        Me.chkCanalVisible.BackColor = System.Drawing.Color.Black
        Me.chkCanalVisible.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkCanalVisible.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCanalVisible.ForeColor = System.Drawing.Color.Red
        Me.chkCanalVisible.Location = New System.Drawing.Point(2, 2)
        Me.chkCanalVisible.Name = "chkCanalVisible"
        Me.chkCanalVisible.Size = New System.Drawing.Size(20, 24)
        Me.chkCanalVisible.TabIndex = 0
        Me.ttAyuda.SetToolTip(Me.chkCanalVisible, "Visible")
        Me.chkCanalVisible.UseVisualStyleBackColor = False
        '
        'cntCanalSimple
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "cntCanalSimple"
        Me.Size = New System.Drawing.Size(150, 32)
        Me.pnlBase.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub


    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents cmdCanalPropiedades As System.Windows.Forms.Button
    Friend WithEvents ilsIconos As System.Windows.Forms.ImageList
    Friend WithEvents ttAyuda As System.Windows.Forms.ToolTip
    Friend WithEvents lblCanalNombre As System.Windows.Forms.Label
    Friend WithEvents chkCanalVisible As System.Windows.Forms.CheckBox

End Class
