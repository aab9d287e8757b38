<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class cntTemporalPropiedades
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents cboTiempoUnidades As System.Windows.Forms.ComboBox
    Friend WithEvents lblTiempoDivisiones As System.Windows.Forms.Label
    Friend WithEvents lblEtiquetaUnidades As System.Windows.Forms.Label
    Friend WithEvents cmdTiempoEscalaBaja As System.Windows.Forms.Button
    Friend WithEvents cmdTiempoEscalaSube As System.Windows.Forms.Button

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(cntTemporalPropiedades))
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.lblEtiquetaUnidades = New System.Windows.Forms.Label
        Me.lblTiempoDivisiones = New System.Windows.Forms.Label
        Me.cmdTiempoEscalaBaja = New System.Windows.Forms.Button
        Me.cmdTiempoEscalaSube = New System.Windows.Forms.Button
        Me.cboTiempoUnidades = New System.Windows.Forms.ComboBox
        Me.pnlBase.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.pnlBase.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlBase.Controls.Add(Me.lblEtiquetaUnidades)
        Me.pnlBase.Controls.Add(Me.lblTiempoDivisiones)
        Me.pnlBase.Controls.Add(Me.cmdTiempoEscalaBaja)
        Me.pnlBase.Controls.Add(Me.cmdTiempoEscalaSube)
        Me.pnlBase.Controls.Add(Me.cboTiempoUnidades)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(150, 59)
        Me.pnlBase.TabIndex = 3
        '
        'lblEtiquetaUnidades
        '
        Me.lblEtiquetaUnidades.BackColor = System.Drawing.Color.Black
        Me.lblEtiquetaUnidades.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiquetaUnidades.ForeColor = System.Drawing.Color.Red
        Me.lblEtiquetaUnidades.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblEtiquetaUnidades.Location = New System.Drawing.Point(2, 4)
        Me.lblEtiquetaUnidades.Name = "lblEtiquetaUnidades"
        Me.lblEtiquetaUnidades.Size = New System.Drawing.Size(92, 20)
        Me.lblEtiquetaUnidades.TabIndex = 4
        Me.lblEtiquetaUnidades.Text = "Nº Unidades:"
        Me.lblEtiquetaUnidades.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTiempoDivisiones
        '
        Me.lblTiempoDivisiones.BackColor = System.Drawing.Color.Black
        Me.lblTiempoDivisiones.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTiempoDivisiones.ForeColor = System.Drawing.Color.Red
        Me.lblTiempoDivisiones.Location = New System.Drawing.Point(2, 30)
        Me.lblTiempoDivisiones.Name = "lblTiempoDivisiones"
        Me.lblTiempoDivisiones.Size = New System.Drawing.Size(92, 20)
        Me.lblTiempoDivisiones.TabIndex = 1
        Me.lblTiempoDivisiones.Text = "1 sg/div"
        Me.lblTiempoDivisiones.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdTiempoEscalaBaja
        '
        Me.cmdTiempoEscalaBaja.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTiempoEscalaBaja.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdTiempoEscalaBaja.Image = CType(resources.GetObject("cmdTiempoEscalaBaja.Image"), System.Drawing.Image)
        Me.cmdTiempoEscalaBaja.Location = New System.Drawing.Point(120, 28)
        Me.cmdTiempoEscalaBaja.Name = "cmdTiempoEscalaBaja"
        Me.cmdTiempoEscalaBaja.Size = New System.Drawing.Size(22, 24)
        Me.cmdTiempoEscalaBaja.TabIndex = 3
        Me.cmdTiempoEscalaBaja.UseVisualStyleBackColor = False
        '
        'cmdTiempoEscalaSube
        '
        Me.cmdTiempoEscalaSube.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTiempoEscalaSube.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdTiempoEscalaSube.Image = CType(resources.GetObject("cmdTiempoEscalaSube.Image"), System.Drawing.Image)
        Me.cmdTiempoEscalaSube.Location = New System.Drawing.Point(96, 28)
        Me.cmdTiempoEscalaSube.Name = "cmdTiempoEscalaSube"
        Me.cmdTiempoEscalaSube.Size = New System.Drawing.Size(22, 24)
        Me.cmdTiempoEscalaSube.TabIndex = 2
        Me.cmdTiempoEscalaSube.UseVisualStyleBackColor = False
        '
        'cboTiempoUnidades
        '
        Me.cboTiempoUnidades.BackColor = System.Drawing.Color.Black
        Me.cboTiempoUnidades.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTiempoUnidades.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTiempoUnidades.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTiempoUnidades.ForeColor = System.Drawing.Color.Red
        Me.cboTiempoUnidades.ItemHeight = 13
        Me.cboTiempoUnidades.Location = New System.Drawing.Point(96, 4)
        Me.cboTiempoUnidades.Name = "cboTiempoUnidades"
        Me.cboTiempoUnidades.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTiempoUnidades.Size = New System.Drawing.Size(46, 21)
        Me.cboTiempoUnidades.TabIndex = 0
        '
        'cntTemporalPropiedades
        '
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "cntTemporalPropiedades"
        Me.Size = New System.Drawing.Size(150, 59)
        Me.pnlBase.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
