<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCanalPropiedades
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCanalPropiedades))
        Me.pnlControles = New System.Windows.Forms.Panel()
        Me.gbMarco06 = New System.Windows.Forms.GroupBox()
        Me.cbAutomatico = New System.Windows.Forms.CheckBox()
        Me.cntGenerador = New V10_LibControlesVB.cntCombo()
        Me.gbMarco02 = New System.Windows.Forms.GroupBox()
        Me.cmdColorBarra = New System.Windows.Forms.Button()
        Me.lblColorBarra = New System.Windows.Forms.Label()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.gbMarco05 = New System.Windows.Forms.GroupBox()
        Me.txtCanalTexto = New System.Windows.Forms.TextBox()
        Me.gbMarco04 = New System.Windows.Forms.GroupBox()
        Me.cboGrosor = New System.Windows.Forms.ComboBox()
        Me.gbMarco03 = New System.Windows.Forms.GroupBox()
        Me.cmdColorFondo = New System.Windows.Forms.Button()
        Me.lblColorFondo = New System.Windows.Forms.Label()
        Me.gbMarco01 = New System.Windows.Forms.GroupBox()
        Me.cmdColorCanal = New System.Windows.Forms.Button()
        Me.lblColorCanal = New System.Windows.Forms.Label()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.tlAyuda = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlControles.SuspendLayout()
        Me.gbMarco06.SuspendLayout()
        Me.gbMarco02.SuspendLayout()
        Me.gbMarco05.SuspendLayout()
        Me.gbMarco04.SuspendLayout()
        Me.gbMarco03.SuspendLayout()
        Me.gbMarco01.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlControles
        '
        Me.pnlControles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlControles.Controls.Add(Me.gbMarco06)
        Me.pnlControles.Controls.Add(Me.gbMarco02)
        Me.pnlControles.Controls.Add(Me.cmdSalir)
        Me.pnlControles.Controls.Add(Me.gbMarco05)
        Me.pnlControles.Controls.Add(Me.gbMarco04)
        Me.pnlControles.Controls.Add(Me.gbMarco03)
        Me.pnlControles.Controls.Add(Me.gbMarco01)
        Me.pnlControles.Controls.Add(Me.cmdAceptar)
        Me.pnlControles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlControles.Location = New System.Drawing.Point(0, 0)
        Me.pnlControles.Name = "pnlControles"
        Me.pnlControles.Size = New System.Drawing.Size(195, 196)
        Me.pnlControles.TabIndex = 24
        '
        'gbMarco06
        '
        Me.gbMarco06.Controls.Add(Me.cbAutomatico)
        Me.gbMarco06.Controls.Add(Me.cntGenerador)
        Me.gbMarco06.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbMarco06.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbMarco06.Location = New System.Drawing.Point(3, 140)
        Me.gbMarco06.Name = "gbMarco06"
        Me.gbMarco06.Size = New System.Drawing.Size(163, 48)
        Me.gbMarco06.TabIndex = 36
        Me.gbMarco06.TabStop = False
        Me.gbMarco06.Text = "Generador"
        '
        'cbAutomatico
        '
        Me.cbAutomatico.AutoSize = True
        Me.cbAutomatico.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbAutomatico.Location = New System.Drawing.Point(146, 2)
        Me.cbAutomatico.Name = "cbAutomatico"
        Me.cbAutomatico.Size = New System.Drawing.Size(12, 11)
        Me.cbAutomatico.TabIndex = 34
        Me.cbAutomatico.UseVisualStyleBackColor = True
        '
        'cntGenerador
        '
        Me.cntGenerador.BackColor = System.Drawing.SystemColors.Control
        Me.cntGenerador.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntGenerador.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntGenerador.Location = New System.Drawing.Point(8, 17)
        Me.cntGenerador.Name = "cntGenerador"
        Me.cntGenerador.proAutoSize = True
        Me.cntGenerador.proBotonActivo = True
        Me.cntGenerador.proBotonVisible = True
        Me.cntGenerador.proEtiqueta = "Tipo"
        Me.cntGenerador.SelectedIndex = -1
        Me.cntGenerador.Size = New System.Drawing.Size(137, 22)
        Me.cntGenerador.TabIndex = 36
        '
        'gbMarco02
        '
        Me.gbMarco02.Controls.Add(Me.cmdColorBarra)
        Me.gbMarco02.Controls.Add(Me.lblColorBarra)
        Me.gbMarco02.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbMarco02.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbMarco02.Location = New System.Drawing.Point(2, 94)
        Me.gbMarco02.Name = "gbMarco02"
        Me.gbMarco02.Size = New System.Drawing.Size(80, 46)
        Me.gbMarco02.TabIndex = 33
        Me.gbMarco02.TabStop = False
        Me.gbMarco02.Text = "Color Barra"
        '
        'cmdColorBarra
        '
        Me.cmdColorBarra.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdColorBarra.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdColorBarra.Image = CType(resources.GetObject("cmdColorBarra.Image"), System.Drawing.Image)
        Me.cmdColorBarra.Location = New System.Drawing.Point(48, 20)
        Me.cmdColorBarra.Name = "cmdColorBarra"
        Me.cmdColorBarra.Size = New System.Drawing.Size(26, 20)
        Me.cmdColorBarra.TabIndex = 1
        '
        'lblColorBarra
        '
        Me.lblColorBarra.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblColorBarra.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblColorBarra.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColorBarra.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblColorBarra.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblColorBarra.Location = New System.Drawing.Point(10, 22)
        Me.lblColorBarra.Name = "lblColorBarra"
        Me.lblColorBarra.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblColorBarra.Size = New System.Drawing.Size(32, 16)
        Me.lblColorBarra.TabIndex = 0
        Me.lblColorBarra.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdSalir
        '
        Me.cmdSalir.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdSalir.Image = CType(resources.GetObject("cmdSalir.Image"), System.Drawing.Image)
        Me.cmdSalir.Location = New System.Drawing.Point(170, 24)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(22, 24)
        Me.cmdSalir.TabIndex = 32
        Me.tlAyuda.SetToolTip(Me.cmdSalir, "Salir")
        Me.cmdSalir.UseVisualStyleBackColor = False
        '
        'gbMarco05
        '
        Me.gbMarco05.Controls.Add(Me.txtCanalTexto)
        Me.gbMarco05.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbMarco05.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbMarco05.Location = New System.Drawing.Point(3, 0)
        Me.gbMarco05.Name = "gbMarco05"
        Me.gbMarco05.Size = New System.Drawing.Size(163, 46)
        Me.gbMarco05.TabIndex = 31
        Me.gbMarco05.TabStop = False
        Me.gbMarco05.Text = "Texto Canal"
        '
        'txtCanalTexto
        '
        Me.txtCanalTexto.Location = New System.Drawing.Point(7, 18)
        Me.txtCanalTexto.Name = "txtCanalTexto"
        Me.txtCanalTexto.Size = New System.Drawing.Size(147, 21)
        Me.txtCanalTexto.TabIndex = 33
        '
        'gbMarco04
        '
        Me.gbMarco04.Controls.Add(Me.cboGrosor)
        Me.gbMarco04.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbMarco04.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbMarco04.Location = New System.Drawing.Point(86, 94)
        Me.gbMarco04.Name = "gbMarco04"
        Me.gbMarco04.Size = New System.Drawing.Size(80, 46)
        Me.gbMarco04.TabIndex = 30
        Me.gbMarco04.TabStop = False
        Me.gbMarco04.Text = "Grosor"
        '
        'cboGrosor
        '
        Me.cboGrosor.BackColor = System.Drawing.SystemColors.Window
        Me.cboGrosor.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboGrosor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGrosor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGrosor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboGrosor.ItemHeight = 14
        Me.cboGrosor.Location = New System.Drawing.Point(20, 18)
        Me.cboGrosor.Name = "cboGrosor"
        Me.cboGrosor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboGrosor.Size = New System.Drawing.Size(42, 22)
        Me.cboGrosor.TabIndex = 1
        '
        'gbMarco03
        '
        Me.gbMarco03.Controls.Add(Me.cmdColorFondo)
        Me.gbMarco03.Controls.Add(Me.lblColorFondo)
        Me.gbMarco03.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbMarco03.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbMarco03.Location = New System.Drawing.Point(86, 48)
        Me.gbMarco03.Name = "gbMarco03"
        Me.gbMarco03.Size = New System.Drawing.Size(80, 46)
        Me.gbMarco03.TabIndex = 27
        Me.gbMarco03.TabStop = False
        Me.gbMarco03.Text = "Color Fondo"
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
        'gbMarco01
        '
        Me.gbMarco01.Controls.Add(Me.cmdColorCanal)
        Me.gbMarco01.Controls.Add(Me.lblColorCanal)
        Me.gbMarco01.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbMarco01.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbMarco01.Location = New System.Drawing.Point(3, 48)
        Me.gbMarco01.Name = "gbMarco01"
        Me.gbMarco01.Size = New System.Drawing.Size(80, 46)
        Me.gbMarco01.TabIndex = 25
        Me.gbMarco01.TabStop = False
        Me.gbMarco01.Text = "Color Canal"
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
        Me.cmdAceptar.Location = New System.Drawing.Point(170, 0)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(22, 24)
        Me.cmdAceptar.TabIndex = 24
        Me.tlAyuda.SetToolTip(Me.cmdAceptar, "Aceptar")
        Me.cmdAceptar.UseVisualStyleBackColor = False
        '
        'frmCanalPropiedades
        '
        Me.AcceptButton = Me.cmdAceptar
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(195, 196)
        Me.Controls.Add(Me.pnlControles)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmCanalPropiedades"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmCanalPropiedades"
        Me.pnlControles.ResumeLayout(False)
        Me.gbMarco06.ResumeLayout(False)
        Me.gbMarco06.PerformLayout()
        Me.gbMarco02.ResumeLayout(False)
        Me.gbMarco05.ResumeLayout(False)
        Me.gbMarco05.PerformLayout()
        Me.gbMarco04.ResumeLayout(False)
        Me.gbMarco03.ResumeLayout(False)
        Me.gbMarco01.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlControles As System.Windows.Forms.Panel
    Friend WithEvents gbMarco01 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdColorCanal As System.Windows.Forms.Button
    Friend WithEvents lblColorCanal As System.Windows.Forms.Label
    Friend WithEvents gbMarco03 As System.Windows.Forms.GroupBox
    Friend WithEvents lblColorFondo As System.Windows.Forms.Label
    Friend WithEvents gbMarco04 As System.Windows.Forms.GroupBox
    Friend WithEvents cboGrosor As System.Windows.Forms.ComboBox
    Friend WithEvents gbMarco05 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdColorFondo As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents txtCanalTexto As System.Windows.Forms.TextBox
    Friend WithEvents gbMarco02 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdColorBarra As System.Windows.Forms.Button
    Friend WithEvents lblColorBarra As System.Windows.Forms.Label
    Friend WithEvents cbAutomatico As System.Windows.Forms.CheckBox
    Friend WithEvents gbMarco06 As System.Windows.Forms.GroupBox
    Friend WithEvents cntGenerador As V10_LibControlesVB.cntCombo
    Friend WithEvents tlAyuda As System.Windows.Forms.ToolTip
End Class
