Partial Class frmAdqPropiedades
    Inherits System.Windows.Forms.Form

#Region "Código generado por el Diseñador de Windows Forms "
    Friend WithEvents tlAyuda As ToolTip
    Friend WithEvents pnlControles As Panel
    Friend WithEvents lblEtiqueta01 As Label
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cmdPropiedadesDispositivo As System.Windows.Forms.Button
    Friend WithEvents cboMuestras As System.Windows.Forms.ComboBox
    Friend WithEvents txtMuestrasMaximas As System.Windows.Forms.TextBox
    Friend WithEvents lblEtiqueta02 As System.Windows.Forms.Label
    Friend WithEvents lblValorMaximo As System.Windows.Forms.Label
    Friend WithEvents lblEtiqueta03 As System.Windows.Forms.Label
    Friend WithEvents fraMarco03 As System.Windows.Forms.GroupBox
    Friend WithEvents fraMarco00 As System.Windows.Forms.GroupBox
    Friend WithEvents fraMarco01 As System.Windows.Forms.GroupBox
    Friend WithEvents fraMarco02 As System.Windows.Forms.GroupBox
    Friend WithEvents fraMarco04 As System.Windows.Forms.GroupBox
    Friend WithEvents lblEscalaTemporal As System.Windows.Forms.Label
    Friend WithEvents lblNumeroUnidades As System.Windows.Forms.Label
    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAdqPropiedades))
        Me.tlAyuda = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdPropiedadesDispositivo = New System.Windows.Forms.Button
        Me.pnlControles = New System.Windows.Forms.Panel
        Me.fraMarco03 = New System.Windows.Forms.GroupBox
        Me.lblEtiqueta03 = New System.Windows.Forms.Label
        Me.lblValorMaximo = New System.Windows.Forms.Label
        Me.lblEtiqueta02 = New System.Windows.Forms.Label
        Me.txtMuestrasMaximas = New System.Windows.Forms.TextBox
        Me.fraMarco00 = New System.Windows.Forms.GroupBox
        Me.fraMarco01 = New System.Windows.Forms.GroupBox
        Me.cboMuestras = New System.Windows.Forms.ComboBox
        Me.lblEtiqueta01 = New System.Windows.Forms.Label
        Me.cmdAceptar = New System.Windows.Forms.Button
        Me.fraMarco02 = New System.Windows.Forms.GroupBox
        Me.fraMarco04 = New System.Windows.Forms.GroupBox
        Me.lblEscalaTemporal = New System.Windows.Forms.Label
        Me.lblNumeroUnidades = New System.Windows.Forms.Label
        Me.pnlControles.SuspendLayout()
        Me.fraMarco03.SuspendLayout()
        Me.fraMarco00.SuspendLayout()
        Me.fraMarco01.SuspendLayout()
        Me.fraMarco02.SuspendLayout()
        Me.fraMarco04.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdPropiedadesDispositivo
        '
        Me.cmdPropiedadesDispositivo.Location = New System.Drawing.Point(38, 18)
        Me.cmdPropiedadesDispositivo.Name = "cmdPropiedadesDispositivo"
        Me.cmdPropiedadesDispositivo.Size = New System.Drawing.Size(28, 24)
        Me.cmdPropiedadesDispositivo.TabIndex = 0
        Me.tlAyuda.SetToolTip(Me.cmdPropiedadesDispositivo, "Abre la ventana de propiedades")
        '
        'pnlControles
        '
        Me.pnlControles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlControles.Controls.Add(Me.fraMarco04)
        Me.pnlControles.Controls.Add(Me.fraMarco02)
        Me.pnlControles.Controls.Add(Me.fraMarco03)
        Me.pnlControles.Controls.Add(Me.fraMarco00)
        Me.pnlControles.Controls.Add(Me.fraMarco01)
        Me.pnlControles.Controls.Add(Me.lblEtiqueta01)
        Me.pnlControles.Controls.Add(Me.cmdAceptar)
        Me.pnlControles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlControles.Location = New System.Drawing.Point(0, 0)
        Me.pnlControles.Name = "pnlControles"
        Me.pnlControles.Size = New System.Drawing.Size(242, 224)
        Me.pnlControles.TabIndex = 0
        '
        'fraMarco03
        '
        Me.fraMarco03.Controls.Add(Me.lblEtiqueta03)
        Me.fraMarco03.Controls.Add(Me.lblValorMaximo)
        Me.fraMarco03.Controls.Add(Me.lblEtiqueta02)
        Me.fraMarco03.Controls.Add(Me.txtMuestrasMaximas)
        Me.fraMarco03.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMarco03.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.fraMarco03.Location = New System.Drawing.Point(4, 104)
        Me.fraMarco03.Name = "fraMarco03"
        Me.fraMarco03.Size = New System.Drawing.Size(230, 74)
        Me.fraMarco03.TabIndex = 3
        Me.fraMarco03.TabStop = False
        Me.fraMarco03.Text = "Muestras Máximas a Visualizar"
        '
        'lblEtiqueta03
        '
        Me.lblEtiqueta03.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta03.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta03.Location = New System.Drawing.Point(10, 50)
        Me.lblEtiqueta03.Name = "lblEtiqueta03"
        Me.lblEtiqueta03.Size = New System.Drawing.Size(138, 18)
        Me.lblEtiqueta03.TabIndex = 6
        Me.lblEtiqueta03.Text = "Valor Actual:"
        Me.lblEtiqueta03.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblValorMaximo
        '
        Me.lblValorMaximo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblValorMaximo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValorMaximo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValorMaximo.Location = New System.Drawing.Point(152, 26)
        Me.lblValorMaximo.Name = "lblValorMaximo"
        Me.lblValorMaximo.Size = New System.Drawing.Size(58, 18)
        Me.lblValorMaximo.TabIndex = 5
        Me.lblValorMaximo.Text = "0"
        Me.lblValorMaximo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEtiqueta02
        '
        Me.lblEtiqueta02.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta02.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta02.Location = New System.Drawing.Point(10, 26)
        Me.lblEtiqueta02.Name = "lblEtiqueta02"
        Me.lblEtiqueta02.Size = New System.Drawing.Size(138, 18)
        Me.lblEtiqueta02.TabIndex = 4
        Me.lblEtiqueta02.Text = "Valor Máximo:"
        Me.lblEtiqueta02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMuestrasMaximas
        '
        Me.txtMuestrasMaximas.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMuestrasMaximas.Location = New System.Drawing.Point(152, 48)
        Me.txtMuestrasMaximas.Name = "txtMuestrasMaximas"
        Me.txtMuestrasMaximas.Size = New System.Drawing.Size(58, 21)
        Me.txtMuestrasMaximas.TabIndex = 3
        Me.txtMuestrasMaximas.Text = "0"
        Me.txtMuestrasMaximas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fraMarco00
        '
        Me.fraMarco00.Controls.Add(Me.cmdPropiedadesDispositivo)
        Me.fraMarco00.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMarco00.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.fraMarco00.Location = New System.Drawing.Point(4, 4)
        Me.fraMarco00.Name = "fraMarco00"
        Me.fraMarco00.Size = New System.Drawing.Size(98, 46)
        Me.fraMarco00.TabIndex = 1
        Me.fraMarco00.TabStop = False
        Me.fraMarco00.Text = "Propiedades"
        '
        'fraMarco01
        '
        Me.fraMarco01.Controls.Add(Me.cboMuestras)
        Me.fraMarco01.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMarco01.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.fraMarco01.Location = New System.Drawing.Point(106, 4)
        Me.fraMarco01.Name = "fraMarco01"
        Me.fraMarco01.Size = New System.Drawing.Size(130, 46)
        Me.fraMarco01.TabIndex = 2
        Me.fraMarco01.TabStop = False
        Me.fraMarco01.Text = "Muestras/Sg"
        '
        'cboMuestras
        '
        Me.cboMuestras.BackColor = System.Drawing.SystemColors.Window
        Me.cboMuestras.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboMuestras.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMuestras.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMuestras.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboMuestras.ItemHeight = 14
        Me.cboMuestras.Location = New System.Drawing.Point(6, 18)
        Me.cboMuestras.Name = "cboMuestras"
        Me.cboMuestras.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboMuestras.Size = New System.Drawing.Size(118, 22)
        Me.cboMuestras.TabIndex = 0
        '
        'lblEtiqueta01
        '
        Me.lblEtiqueta01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtiqueta01.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta01.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblEtiqueta01.Location = New System.Drawing.Point(6, 182)
        Me.lblEtiqueta01.Name = "lblEtiqueta01"
        Me.lblEtiqueta01.Size = New System.Drawing.Size(228, 4)
        Me.lblEtiqueta01.TabIndex = 4
        Me.lblEtiqueta01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdAceptar
        '
        Me.cmdAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdAceptar.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptar.Location = New System.Drawing.Point(164, 190)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(70, 26)
        Me.cmdAceptar.TabIndex = 0
        Me.cmdAceptar.Text = "&Aceptar"
        '
        'fraMarco02
        '
        Me.fraMarco02.Controls.Add(Me.lblEscalaTemporal)
        Me.fraMarco02.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMarco02.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.fraMarco02.Location = New System.Drawing.Point(4, 52)
        Me.fraMarco02.Name = "fraMarco02"
        Me.fraMarco02.Size = New System.Drawing.Size(112, 48)
        Me.fraMarco02.TabIndex = 5
        Me.fraMarco02.TabStop = False
        Me.fraMarco02.Text = "Esc. Temporal"
        '
        'fraMarco04
        '
        Me.fraMarco04.Controls.Add(Me.lblNumeroUnidades)
        Me.fraMarco04.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMarco04.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.fraMarco04.Location = New System.Drawing.Point(122, 52)
        Me.fraMarco04.Name = "fraMarco04"
        Me.fraMarco04.Size = New System.Drawing.Size(112, 48)
        Me.fraMarco04.TabIndex = 7
        Me.fraMarco04.TabStop = False
        Me.fraMarco04.Text = "Nº Undades"
        '
        'lblEscalaTemporal
        '
        Me.lblEscalaTemporal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEscalaTemporal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEscalaTemporal.Location = New System.Drawing.Point(8, 24)
        Me.lblEscalaTemporal.Name = "lblEscalaTemporal"
        Me.lblEscalaTemporal.Size = New System.Drawing.Size(98, 16)
        Me.lblEscalaTemporal.TabIndex = 0
        Me.lblEscalaTemporal.Text = "1 V/div"
        Me.lblEscalaTemporal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNumeroUnidades
        '
        Me.lblNumeroUnidades.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumeroUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNumeroUnidades.Location = New System.Drawing.Point(7, 24)
        Me.lblNumeroUnidades.Name = "lblNumeroUnidades"
        Me.lblNumeroUnidades.Size = New System.Drawing.Size(98, 16)
        Me.lblNumeroUnidades.TabIndex = 1
        Me.lblNumeroUnidades.Text = "1"
        Me.lblNumeroUnidades.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmAdqPropiedades
        '
        Me.AcceptButton = Me.cmdAceptar
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(242, 224)
        Me.Controls.Add(Me.pnlControles)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAdqPropiedades"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Propiedades Adquisición"
        Me.pnlControles.ResumeLayout(False)
        Me.fraMarco03.ResumeLayout(False)
        Me.fraMarco00.ResumeLayout(False)
        Me.fraMarco01.ResumeLayout(False)
        Me.fraMarco02.ResumeLayout(False)
        Me.fraMarco04.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
