<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCanalSimplePropiedades
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlControles As System.Windows.Forms.Panel
    Friend WithEvents fraMarco01 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdColorCanal As System.Windows.Forms.Button
    Friend WithEvents lblColorCanal As System.Windows.Forms.Label
    Friend WithEvents fraMarco03 As System.Windows.Forms.GroupBox
    Friend WithEvents lblColorFondo As System.Windows.Forms.Label
    Friend WithEvents fraMarco04 As System.Windows.Forms.GroupBox
    Friend WithEvents cboGrosor As System.Windows.Forms.ComboBox
    Friend WithEvents fraMarco05 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdColorFondo As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents txtCanalTexto As System.Windows.Forms.TextBox
    Friend WithEvents tlAyuda As System.Windows.Forms.ToolTip
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCanalSimplePropiedades))
        Me.pnlControles = New System.Windows.Forms.Panel
        Me.cmdSalir = New System.Windows.Forms.Button
        Me.fraMarco05 = New System.Windows.Forms.GroupBox
        Me.txtCanalTexto = New System.Windows.Forms.TextBox
        Me.fraMarco04 = New System.Windows.Forms.GroupBox
        Me.cboGrosor = New System.Windows.Forms.ComboBox
        Me.fraMarco03 = New System.Windows.Forms.GroupBox
        Me.cmdColorFondo = New System.Windows.Forms.Button
        Me.lblColorFondo = New System.Windows.Forms.Label
        Me.fraMarco01 = New System.Windows.Forms.GroupBox
        Me.cmdColorCanal = New System.Windows.Forms.Button
        Me.lblColorCanal = New System.Windows.Forms.Label
        Me.cmdAceptar = New System.Windows.Forms.Button
        Me.tlAyuda = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlControles.SuspendLayout()
        Me.fraMarco05.SuspendLayout()
        Me.fraMarco04.SuspendLayout()
        Me.fraMarco03.SuspendLayout()
        Me.fraMarco01.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlControles
        '
        Me.pnlControles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlControles.Controls.Add(Me.cmdSalir)
        Me.pnlControles.Controls.Add(Me.fraMarco05)
        Me.pnlControles.Controls.Add(Me.fraMarco04)
        Me.pnlControles.Controls.Add(Me.fraMarco03)
        Me.pnlControles.Controls.Add(Me.fraMarco01)
        Me.pnlControles.Controls.Add(Me.cmdAceptar)
        Me.pnlControles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlControles.Location = New System.Drawing.Point(0, 0)
        Me.pnlControles.Name = "pnlControles"
        Me.pnlControles.Size = New System.Drawing.Size(227, 101)
        Me.pnlControles.TabIndex = 24
        '
        'cmdSalir
        '
        Me.cmdSalir.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdSalir.Image = CType(resources.GetObject("cmdSalir.Image"), System.Drawing.Image)
        Me.cmdSalir.Location = New System.Drawing.Point(200, 24)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(22, 24)
        Me.cmdSalir.TabIndex = 32
        Me.tlAyuda.SetToolTip(Me.cmdSalir, "Salir")
        Me.cmdSalir.UseVisualStyleBackColor = False
        '
        'fraMarco05
        '
        Me.fraMarco05.Controls.Add(Me.txtCanalTexto)
        Me.fraMarco05.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMarco05.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMarco05.Location = New System.Drawing.Point(3, 0)
        Me.fraMarco05.Name = "fraMarco05"
        Me.fraMarco05.Size = New System.Drawing.Size(195, 46)
        Me.fraMarco05.TabIndex = 31
        Me.fraMarco05.TabStop = False
        Me.fraMarco05.Text = "Texto Canal"
        '
        'txtCanalTexto
        '
        Me.txtCanalTexto.Location = New System.Drawing.Point(7, 18)
        Me.txtCanalTexto.Name = "txtCanalTexto"
        Me.txtCanalTexto.Size = New System.Drawing.Size(183, 21)
        Me.txtCanalTexto.TabIndex = 33
        '
        'fraMarco04
        '
        Me.fraMarco04.Controls.Add(Me.cboGrosor)
        Me.fraMarco04.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMarco04.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMarco04.Location = New System.Drawing.Point(86, 50)
        Me.fraMarco04.Name = "fraMarco04"
        Me.fraMarco04.Size = New System.Drawing.Size(54, 46)
        Me.fraMarco04.TabIndex = 30
        Me.fraMarco04.TabStop = False
        Me.fraMarco04.Text = "Grosor"
        '
        'cboGrosor
        '
        Me.cboGrosor.BackColor = System.Drawing.SystemColors.Window
        Me.cboGrosor.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboGrosor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGrosor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGrosor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboGrosor.ItemHeight = 14
        Me.cboGrosor.Location = New System.Drawing.Point(8, 20)
        Me.cboGrosor.Name = "cboGrosor"
        Me.cboGrosor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboGrosor.Size = New System.Drawing.Size(42, 22)
        Me.cboGrosor.TabIndex = 1
        '
        'fraMarco03
        '
        Me.fraMarco03.Controls.Add(Me.cmdColorFondo)
        Me.fraMarco03.Controls.Add(Me.lblColorFondo)
        Me.fraMarco03.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMarco03.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMarco03.Location = New System.Drawing.Point(142, 50)
        Me.fraMarco03.Name = "fraMarco03"
        Me.fraMarco03.Size = New System.Drawing.Size(80, 46)
        Me.fraMarco03.TabIndex = 27
        Me.fraMarco03.TabStop = False
        Me.fraMarco03.Text = "Color Fondo"
        '
        'cmdColorFondo
        '
        Me.cmdColorFondo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdColorFondo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdColorFondo.Image = CType(resources.GetObject("cmdColorFondo.Image"), System.Drawing.Image)
        Me.cmdColorFondo.Location = New System.Drawing.Point(48, 20)
        Me.cmdColorFondo.Name = "cmdColorFondo"
        Me.cmdColorFondo.Size = New System.Drawing.Size(26, 20)
        Me.cmdColorFondo.TabIndex = 1
        '
        'lblColorFondo
        '
        Me.lblColorFondo.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblColorFondo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblColorFondo.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColorFondo.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblColorFondo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblColorFondo.Location = New System.Drawing.Point(10, 22)
        Me.lblColorFondo.Name = "lblColorFondo"
        Me.lblColorFondo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblColorFondo.Size = New System.Drawing.Size(32, 16)
        Me.lblColorFondo.TabIndex = 0
        Me.lblColorFondo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraMarco01
        '
        Me.fraMarco01.Controls.Add(Me.cmdColorCanal)
        Me.fraMarco01.Controls.Add(Me.lblColorCanal)
        Me.fraMarco01.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMarco01.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMarco01.Location = New System.Drawing.Point(3, 50)
        Me.fraMarco01.Name = "fraMarco01"
        Me.fraMarco01.Size = New System.Drawing.Size(80, 46)
        Me.fraMarco01.TabIndex = 25
        Me.fraMarco01.TabStop = False
        Me.fraMarco01.Text = "Color Canal"
        '
        'cmdColorCanal
        '
        Me.cmdColorCanal.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdColorCanal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdColorCanal.Image = CType(resources.GetObject("cmdColorCanal.Image"), System.Drawing.Image)
        Me.cmdColorCanal.Location = New System.Drawing.Point(48, 20)
        Me.cmdColorCanal.Name = "cmdColorCanal"
        Me.cmdColorCanal.Size = New System.Drawing.Size(26, 20)
        Me.cmdColorCanal.TabIndex = 1
        '
        'lblColorCanal
        '
        Me.lblColorCanal.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblColorCanal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblColorCanal.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColorCanal.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblColorCanal.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblColorCanal.Location = New System.Drawing.Point(10, 22)
        Me.lblColorCanal.Name = "lblColorCanal"
        Me.lblColorCanal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblColorCanal.Size = New System.Drawing.Size(32, 16)
        Me.lblColorCanal.TabIndex = 0
        Me.lblColorCanal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdAceptar
        '
        Me.cmdAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdAceptar.Image = CType(resources.GetObject("cmdAceptar.Image"), System.Drawing.Image)
        Me.cmdAceptar.Location = New System.Drawing.Point(200, 0)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(22, 24)
        Me.cmdAceptar.TabIndex = 24
        Me.tlAyuda.SetToolTip(Me.cmdAceptar, "Aceptar")
        Me.cmdAceptar.UseVisualStyleBackColor = False
        '
        'frmCanalSimplePropiedades
        '
        Me.AcceptButton = Me.cmdAceptar
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(227, 101)
        Me.Controls.Add(Me.pnlControles)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmCanalSimplePropiedades"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmCanalPropiedades"
        Me.pnlControles.ResumeLayout(False)
        Me.fraMarco05.ResumeLayout(False)
        Me.fraMarco05.PerformLayout()
        Me.fraMarco04.ResumeLayout(False)
        Me.fraMarco03.ResumeLayout(False)
        Me.fraMarco01.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
