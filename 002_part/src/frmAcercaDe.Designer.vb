Option Explicit On

Partial Public Class frmAcercaDe
  Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

  Private components As System.ComponentModel.IContainer

  'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
  'Se puede modificar usando el Diseñador de Windows Forms.  
  'No lo modifique con el editor de código.
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAcercaDe))
    Me.grpMarco = New System.Windows.Forms.GroupBox
    Me.cmdAceptar = New System.Windows.Forms.Button
    Me.PlataForma005 = New System.Windows.Forms.Label
    Me.PlataForma004 = New System.Windows.Forms.Label
    Me.Label1 = New System.Windows.Forms.Label
    Me.Plataforma003 = New System.Windows.Forms.Label
    Me.Plataforma002 = New System.Windows.Forms.Label
    Me.cmdAutores = New System.Windows.Forms.Button
    Me.picLogotipo = New System.Windows.Forms.PictureBox
    Me.Plataforma001 = New System.Windows.Forms.Label
    Me.grpMarco.SuspendLayout()
    CType(Me.picLogotipo, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'grpMarco
    '
    Me.grpMarco.Controls.Add(Me.cmdAceptar)
    Me.grpMarco.Controls.Add(Me.PlataForma005)
    Me.grpMarco.Controls.Add(Me.PlataForma004)
    Me.grpMarco.Controls.Add(Me.Label1)
    Me.grpMarco.Controls.Add(Me.Plataforma003)
    Me.grpMarco.Controls.Add(Me.Plataforma002)
    Me.grpMarco.Controls.Add(Me.cmdAutores)
    Me.grpMarco.Controls.Add(Me.picLogotipo)
    Me.grpMarco.Controls.Add(Me.Plataforma001)
    Me.grpMarco.Location = New System.Drawing.Point(4, 4)
    Me.grpMarco.Name = "grpMarco"
    Me.grpMarco.Size = New System.Drawing.Size(414, 324)
    Me.grpMarco.TabIndex = 0
    Me.grpMarco.TabStop = False
    '
    'cmdAceptar
    '
    Me.cmdAceptar.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdAceptar.Location = New System.Drawing.Point(326, 268)
    Me.cmdAceptar.Name = "cmdAceptar"
    Me.cmdAceptar.Size = New System.Drawing.Size(80, 24)
    Me.cmdAceptar.TabIndex = 8
    Me.cmdAceptar.Text = "&Aceptar"
    '
    'PlataForma005
    '
    Me.PlataForma005.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.PlataForma005.ForeColor = System.Drawing.SystemColors.HotTrack
    Me.PlataForma005.Location = New System.Drawing.Point(154, 290)
    Me.PlataForma005.Name = "PlataForma005"
    Me.PlataForma005.Size = New System.Drawing.Size(168, 27)
    Me.PlataForma005.TabIndex = 7
    Me.PlataForma005.Text = "PlataForma005"
    Me.PlataForma005.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'PlataForma004
    '
    Me.PlataForma004.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.PlataForma004.ForeColor = System.Drawing.SystemColors.HotTrack
    Me.PlataForma004.Location = New System.Drawing.Point(16, 290)
    Me.PlataForma004.Name = "PlataForma004"
    Me.PlataForma004.Size = New System.Drawing.Size(136, 27)
    Me.PlataForma004.TabIndex = 6
    Me.PlataForma004.Text = "PlataForma004"
    Me.PlataForma004.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label1
    '
    Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaption
    Me.Label1.Location = New System.Drawing.Point(14, 260)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(390, 3)
    Me.Label1.TabIndex = 5
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Plataforma003
    '
    Me.Plataforma003.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Plataforma003.ForeColor = System.Drawing.SystemColors.ActiveCaption
    Me.Plataforma003.Location = New System.Drawing.Point(16, 268)
    Me.Plataforma003.Name = "Plataforma003"
    Me.Plataforma003.Size = New System.Drawing.Size(306, 20)
    Me.Plataforma003.TabIndex = 3
    Me.Plataforma003.Text = "Plataforma003"
    Me.Plataforma003.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Plataforma002
    '
    Me.Plataforma002.Font = New System.Drawing.Font("Tahoma", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Plataforma002.ForeColor = System.Drawing.SystemColors.ActiveCaption
    Me.Plataforma002.Location = New System.Drawing.Point(6, 145)
    Me.Plataforma002.Name = "Plataforma002"
    Me.Plataforma002.Size = New System.Drawing.Size(402, 62)
    Me.Plataforma002.TabIndex = 1
    Me.Plataforma002.Text = "Plataforma002"
    '
    'cmdAutores
    '
    Me.cmdAutores.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdAutores.Location = New System.Drawing.Point(12, 210)
    Me.cmdAutores.Name = "cmdAutores"
    Me.cmdAutores.Size = New System.Drawing.Size(124, 28)
    Me.cmdAutores.TabIndex = 2
    Me.cmdAutores.Text = "A&utores"
    '
    'picLogotipo
    '
    Me.picLogotipo.Location = New System.Drawing.Point(12, 26)
    Me.picLogotipo.Name = "picLogotipo"
    Me.picLogotipo.Size = New System.Drawing.Size(180, 105)
    Me.picLogotipo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me.picLogotipo.TabIndex = 4
    Me.picLogotipo.TabStop = False
    '
    'Plataforma001
    '
    Me.Plataforma001.Font = New System.Drawing.Font("Tahoma", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Plataforma001.ForeColor = System.Drawing.SystemColors.ActiveCaption
    Me.Plataforma001.Location = New System.Drawing.Point(196, 28)
    Me.Plataforma001.Name = "Plataforma001"
    Me.Plataforma001.Size = New System.Drawing.Size(210, 74)
    Me.Plataforma001.TabIndex = 0
    Me.Plataforma001.Text = "Plataforma001"
    '
    'frmAcercaDe
    '
    Me.AcceptButton = Me.cmdAceptar
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.ClientSize = New System.Drawing.Size(424, 333)
    Me.Controls.Add(Me.grpMarco)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmAcercaDe"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Aplicación"
    Me.grpMarco.ResumeLayout(False)
    CType(Me.picLogotipo, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
      If Not (components Is Nothing) Then
        components.Dispose()
      End If
    End If
    MyBase.Dispose(disposing)
  End Sub
  Friend WithEvents grpMarco As System.Windows.Forms.GroupBox
  Friend WithEvents cmdAutores As System.Windows.Forms.Button
  Friend WithEvents Plataforma001 As System.Windows.Forms.Label
  Friend WithEvents Plataforma002 As System.Windows.Forms.Label
  Friend WithEvents Plataforma003 As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents PlataForma004 As System.Windows.Forms.Label
  Friend WithEvents PlataForma005 As System.Windows.Forms.Label
  Friend WithEvents cmdAceptar As System.Windows.Forms.Button
  Friend WithEvents picLogotipo As System.Windows.Forms.PictureBox
#End Region

End Class
