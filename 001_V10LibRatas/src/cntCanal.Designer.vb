<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class cntCanal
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

    Friend WithEvents ilsIconos As System.Windows.Forms.ImageList
    Friend WithEvents ttAyuda As System.Windows.Forms.ToolTip
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents cmdCanalPropiedades As System.Windows.Forms.Button
    Friend WithEvents lblCanalNombre As System.Windows.Forms.Label
    Friend WithEvents chkCanalVisible As System.Windows.Forms.CheckBox
    Friend WithEvents CntBarraDesplazamiento1 As V10_LibControlesVB.cntBarraDesplazamiento
    Friend WithEvents pbGenerador As System.Windows.Forms.PictureBox
    Friend WithEvents lGeneradorTipo As System.Windows.Forms.Label
    Friend WithEvents tmrPulsaciones As System.Windows.Forms.Timer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(cntCanal))
        Me.ilsIconos = New System.Windows.Forms.ImageList(Me.components)
        Me.ttAyuda = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkCanalVisible = New System.Windows.Forms.CheckBox()
        Me.lblCanalNombre = New System.Windows.Forms.Label()
        Me.cmdCanalPropiedades = New System.Windows.Forms.Button()
        Me.tmrPulsaciones = New System.Windows.Forms.Timer(Me.components)
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.lGeneradorTipo = New System.Windows.Forms.Label()
        Me.pbGenerador = New System.Windows.Forms.PictureBox()
        Me.CntBarraDesplazamiento1 = New V10_LibControlesVB.cntBarraDesplazamiento()
        Me.pnlBase.SuspendLayout()
        CType(Me.pbGenerador, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ilsIconos
        '
        Me.ilsIconos.ImageStream = CType(resources.GetObject("ilsIconos.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilsIconos.TransparentColor = System.Drawing.Color.Transparent
        Me.ilsIconos.Images.SetKeyName(0, "")
        Me.ilsIconos.Images.SetKeyName(1, "")
        Me.ilsIconos.Images.SetKeyName(2, "")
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
        'tmrPulsaciones
        '
        Me.tmrPulsaciones.Interval = 70
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlBase.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlBase.Controls.Add(Me.lGeneradorTipo)
        Me.pnlBase.Controls.Add(Me.pbGenerador)
        Me.pnlBase.Controls.Add(Me.CntBarraDesplazamiento1)
        Me.pnlBase.Controls.Add(Me.cmdCanalPropiedades)
        Me.pnlBase.Controls.Add(Me.lblCanalNombre)
        Me.pnlBase.Controls.Add(Me.chkCanalVisible)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(150, 59)
        Me.pnlBase.TabIndex = 0
        '
        'lGeneradorTipo
        '
        Me.lGeneradorTipo.BackColor = System.Drawing.SystemColors.Control
        Me.lGeneradorTipo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lGeneradorTipo.Location = New System.Drawing.Point(25, 30)
        Me.lGeneradorTipo.Name = "lGeneradorTipo"
        Me.lGeneradorTipo.Size = New System.Drawing.Size(119, 20)
        Me.lGeneradorTipo.TabIndex = 24
        Me.lGeneradorTipo.Text = "XXXX"
        Me.lGeneradorTipo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pbGenerador
        '
        Me.pbGenerador.BackColor = System.Drawing.SystemColors.Control
        Me.pbGenerador.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pbGenerador.Image = Global.V10_LibRatas.My.Resources.Resources.CLOCK02
        Me.pbGenerador.Location = New System.Drawing.Point(3, 30)
        Me.pbGenerador.Name = "pbGenerador"
        Me.pbGenerador.Size = New System.Drawing.Size(20, 20)
        Me.pbGenerador.TabIndex = 23
        Me.pbGenerador.TabStop = False
        '
        'CntBarraDesplazamiento1
        '
        Me.CntBarraDesplazamiento1.BackColor = System.Drawing.SystemColors.Control
        Me.CntBarraDesplazamiento1.Location = New System.Drawing.Point(2, 28)
        Me.CntBarraDesplazamiento1.Maximum = 100
        Me.CntBarraDesplazamiento1.Minimum = 0
        Me.CntBarraDesplazamiento1.Name = "CntBarraDesplazamiento1"
        Me.CntBarraDesplazamiento1.Paso = 10
        Me.CntBarraDesplazamiento1.proBarraColor = System.Drawing.Color.Gray
        Me.CntBarraDesplazamiento1.proBordeAncho = 0.0!
        Me.CntBarraDesplazamiento1.proBordeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CntBarraDesplazamiento1.proFondoColor = System.Drawing.SystemColors.Control
        Me.CntBarraDesplazamiento1.proInterrupciones = False
        Me.CntBarraDesplazamiento1.proOrientacion = V10_LibControlesVB.cntBarraProgreso.enuOrientacion.Horizontal
        Me.CntBarraDesplazamiento1.proTexto = "Hola"
        Me.CntBarraDesplazamiento1.proTextoColor = System.Drawing.Color.White
        Me.CntBarraDesplazamiento1.proTextoTipoLetra = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.CntBarraDesplazamiento1.proTipo = V10_LibControlesVB.cntBarraProgreso.enuTipo.Horizontal
        Me.CntBarraDesplazamiento1.Size = New System.Drawing.Size(142, 24)
        Me.CntBarraDesplazamiento1.TabIndex = 22
        Me.CntBarraDesplazamiento1.Value = 0
        '
        'cntCanal
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "cntCanal"
        Me.Size = New System.Drawing.Size(150, 59)
        Me.pnlBase.ResumeLayout(False)
        CType(Me.pbGenerador, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
