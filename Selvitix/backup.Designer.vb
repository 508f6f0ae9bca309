<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class backup
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(backup))
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.rbrestaura = New System.Windows.Forms.RadioButton()
        Me.rbcopia = New System.Windows.Forms.RadioButton()
        Me.pb1 = New System.Windows.Forms.ProgressBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblempresa = New System.Windows.Forms.Label()
        Me.chkr3 = New System.Windows.Forms.RadioButton()
        Me.chkr2 = New System.Windows.Forms.RadioButton()
        Me.chkr1 = New System.Windows.Forms.RadioButton()
        Me.lblinforma = New System.Windows.Forms.Label()
        Me.TrmShowOne = New System.Windows.Forms.Timer(Me.components)
        Me.lblorigen = New System.Windows.Forms.Label()
        Me.lbldestino = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.lblsaldoin = New System.Windows.Forms.ToolStripLabel()
        Me.Button2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BtnIniciar = New System.Windows.Forms.ToolStripButton()
        Me.BtnSalir = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.gp1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Tx2 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gp1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TextBox3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.ForeColor = System.Drawing.Color.Maroon
        Me.TextBox3.Location = New System.Drawing.Point(13, 279)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox3.Size = New System.Drawing.Size(722, 140)
        Me.TextBox3.TabIndex = 20
        '
        'rbrestaura
        '
        Me.rbrestaura.AutoSize = True
        Me.rbrestaura.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbrestaura.Location = New System.Drawing.Point(18, 55)
        Me.rbrestaura.Name = "rbrestaura"
        Me.rbrestaura.Size = New System.Drawing.Size(161, 21)
        Me.rbrestaura.TabIndex = 2
        Me.rbrestaura.Text = "Restaurar desde copia"
        Me.rbrestaura.UseVisualStyleBackColor = True
        '
        'rbcopia
        '
        Me.rbcopia.AutoSize = True
        Me.rbcopia.Checked = True
        Me.rbcopia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbcopia.Location = New System.Drawing.Point(18, 28)
        Me.rbcopia.Name = "rbcopia"
        Me.rbcopia.Size = New System.Drawing.Size(113, 21)
        Me.rbcopia.TabIndex = 1
        Me.rbcopia.TabStop = True
        Me.rbcopia.Text = "Realizar Copia"
        Me.rbcopia.UseVisualStyleBackColor = True
        '
        'pb1
        '
        Me.pb1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pb1.Location = New System.Drawing.Point(0, 449)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(747, 17)
        Me.pb1.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(224, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 17)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Empresa Actual:"
        '
        'lblempresa
        '
        Me.lblempresa.AutoSize = True
        Me.lblempresa.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblempresa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblempresa.Location = New System.Drawing.Point(224, 70)
        Me.lblempresa.Name = "lblempresa"
        Me.lblempresa.Size = New System.Drawing.Size(107, 17)
        Me.lblempresa.TabIndex = 12
        Me.lblempresa.Text = "Empresa Actual:"
        '
        'chkr3
        '
        Me.chkr3.AutoSize = True
        Me.chkr3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkr3.Location = New System.Drawing.Point(16, 82)
        Me.chkr3.Name = "chkr3"
        Me.chkr3.Size = New System.Drawing.Size(285, 21)
        Me.chkr3.TabIndex = 5
        Me.chkr3.Text = "Mensual (Base de Datos y Archivos del Mes)"
        Me.chkr3.UseVisualStyleBackColor = True
        '
        'chkr2
        '
        Me.chkr2.AutoSize = True
        Me.chkr2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkr2.Location = New System.Drawing.Point(16, 55)
        Me.chkr2.Name = "chkr2"
        Me.chkr2.Size = New System.Drawing.Size(195, 21)
        Me.chkr2.TabIndex = 4
        Me.chkr2.Text = "Minima (Solo Base de Datos)"
        Me.chkr2.UseVisualStyleBackColor = True
        '
        'chkr1
        '
        Me.chkr1.AutoSize = True
        Me.chkr1.Checked = True
        Me.chkr1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkr1.Location = New System.Drawing.Point(16, 28)
        Me.chkr1.Name = "chkr1"
        Me.chkr1.Size = New System.Drawing.Size(241, 21)
        Me.chkr1.TabIndex = 3
        Me.chkr1.TabStop = True
        Me.chkr1.Text = "Completa (Base de Datos y Archivos)"
        Me.chkr1.UseVisualStyleBackColor = True
        '
        'lblinforma
        '
        Me.lblinforma.AutoSize = True
        Me.lblinforma.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblinforma.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblinforma.Location = New System.Drawing.Point(12, 426)
        Me.lblinforma.Name = "lblinforma"
        Me.lblinforma.Size = New System.Drawing.Size(117, 17)
        Me.lblinforma.TabIndex = 16
        Me.lblinforma.Text = "Esperando datos..."
        '
        'TrmShowOne
        '
        Me.TrmShowOne.Interval = 150
        '
        'lblorigen
        '
        Me.lblorigen.AutoSize = True
        Me.lblorigen.Location = New System.Drawing.Point(100, 3)
        Me.lblorigen.Name = "lblorigen"
        Me.lblorigen.Size = New System.Drawing.Size(48, 17)
        Me.lblorigen.TabIndex = 17
        Me.lblorigen.Text = "Label3"
        Me.lblorigen.Visible = False
        '
        'lbldestino
        '
        Me.lbldestino.AutoSize = True
        Me.lbldestino.Location = New System.Drawing.Point(55, 3)
        Me.lbldestino.Name = "lbldestino"
        Me.lbldestino.Size = New System.Drawing.Size(48, 17)
        Me.lbldestino.TabIndex = 18
        Me.lbldestino.Text = "Label3"
        Me.lbldestino.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 44)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(197, 170)
        Me.PictureBox1.TabIndex = 19
        Me.PictureBox1.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblsaldoin, Me.Button2, Me.ToolStripSeparator4, Me.ToolStripSeparator2, Me.ToolStripSeparator1, Me.BtnIniciar, Me.BtnSalir})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(747, 39)
        Me.ToolStrip1.TabIndex = 7
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'lblsaldoin
        '
        Me.lblsaldoin.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblsaldoin.ForeColor = System.Drawing.Color.Gray
        Me.lblsaldoin.Name = "lblsaldoin"
        Me.lblsaldoin.Size = New System.Drawing.Size(225, 36)
        Me.lblsaldoin.Text = "Seleccione las opciones y la ruta"
        '
        'Button2
        '
        Me.Button2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Button2.Image = My.Resources.Resources.application_form_magnify
        Me.Button2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(36, 36)
        Me.Button2.Text = "ToolStripButton1"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'BtnIniciar
        '
        Me.BtnIniciar.Enabled = False
        Me.BtnIniciar.Image = My.Resources.Resources.accept
        Me.BtnIniciar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnIniciar.Name = "BtnIniciar"
        Me.BtnIniciar.Size = New System.Drawing.Size(120, 36)
        Me.BtnIniciar.Text = "Iniciar Proceso"
        Me.BtnIniciar.ToolTipText = "Inicia el proceso"
        '
        'BtnSalir
        '
        Me.BtnSalir.Image = My.Resources.Resources.door_out
        Me.BtnSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnSalir.Name = "BtnSalir"
        Me.BtnSalir.Size = New System.Drawing.Size(65, 36)
        Me.BtnSalir.Text = "Salir"
        Me.BtnSalir.ToolTipText = "Cerrar esta Ventana"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbrestaura)
        Me.GroupBox1.Controls.Add(Me.rbcopia)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(227, 99)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(192, 115)
        Me.GroupBox1.TabIndex = 131
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Opciones"
        '
        'gp1
        '
        Me.gp1.Controls.Add(Me.chkr3)
        Me.gp1.Controls.Add(Me.chkr1)
        Me.gp1.Controls.Add(Me.chkr2)
        Me.gp1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gp1.Location = New System.Drawing.Point(425, 99)
        Me.gp1.Name = "gp1"
        Me.gp1.Size = New System.Drawing.Size(310, 115)
        Me.gp1.TabIndex = 132
        Me.gp1.TabStop = False
        Me.gp1.Text = "Avanzado"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Tx2)
        Me.GroupBox2.Controls.Add(Me.lbldestino)
        Me.GroupBox2.Controls.Add(Me.lblorigen)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 220)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(723, 53)
        Me.GroupBox2.TabIndex = 132
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Ruta "
        '
        'Tx2
        '
        Me.Tx2.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Tx2.ForeColor = System.Drawing.Color.Black
        Me.Tx2.Location = New System.Drawing.Point(19, 20)
        Me.Tx2.Name = "Tx2"
        Me.Tx2.Size = New System.Drawing.Size(695, 20)
        Me.Tx2.TabIndex = 19
        Me.Tx2.Text = "Esperando datos..."
        '
        'backup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(747, 466)
        Me.ControlBox = False
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.gp1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblinforma)
        Me.Controls.Add(Me.lblempresa)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pb1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "backup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ".::  Utilidad para Respaldo de Datos (Copias de Seguridad)  ::."
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gp1.ResumeLayout(False)
        Me.gp1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents rbrestaura As System.Windows.Forms.RadioButton
    Friend WithEvents rbcopia As System.Windows.Forms.RadioButton
    Friend WithEvents pb1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblempresa As System.Windows.Forms.Label
    Friend WithEvents chkr2 As System.Windows.Forms.RadioButton
    Friend WithEvents chkr1 As System.Windows.Forms.RadioButton
    Friend WithEvents chkr3 As System.Windows.Forms.RadioButton
    Friend WithEvents lblinforma As System.Windows.Forms.Label
    Friend WithEvents TrmShowOne As System.Windows.Forms.Timer
    Friend WithEvents lblorigen As System.Windows.Forms.Label
    Friend WithEvents lbldestino As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblsaldoin As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BtnIniciar As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents gp1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents Button2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tx2 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
End Class
