Partial Class compraspro
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.GroupBox1.Controls.Add(Me.Label209)
        Me.GroupBox1.Controls.Add(Me.PictureBox7)
        Me.GroupBox1.Controls.Add(Me.Label211)
        Me.GroupBox1.Controls.Add(Me.Txtigtf)
        Me.GroupBox1.Controls.Add(Me.TextBox3)
        Me.GroupBox1.Controls.Add(Me.TextBox6)
        Me.GroupBox1.Controls.Add(Me.Label215)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(227, 105)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(342, 54)
        Me.GroupBox1.TabIndex = 220
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Otros Impuestos"
        '
        'Label209
        '
        Me.Label209.BackColor = System.Drawing.Color.Gray
        Me.Label209.ForeColor = System.Drawing.Color.White
        Me.Label209.Location = New System.Drawing.Point(6, 29)
        Me.Label209.Name = "Label209"
        Me.Label209.Size = New System.Drawing.Size(45, 23)
        Me.Label209.TabIndex = 217
        Me.Label209.Text = "Bs."
        Me.Label209.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = My.Resources.Resources.help_here
        Me.PictureBox7.Location = New System.Drawing.Point(309, 21)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(26, 26)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox7.TabIndex = 216
        Me.PictureBox7.TabStop = False
        '
        'Label211
        '
        Me.Label211.AutoSize = True
        Me.Label211.BackColor = System.Drawing.Color.Transparent
        Me.Label211.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label211.ForeColor = System.Drawing.Color.Maroon
        Me.Label211.Location = New System.Drawing.Point(4, 14)
        Me.Label211.Name = "Label211"
        Me.Label211.Size = New System.Drawing.Size(137, 15)
        Me.Label211.TabIndex = 196
        Me.Label211.Text = "Incluidos en Documento"
        '
        'Txtigtf
        '
        Me.Txtigtf.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Txtigtf.Location = New System.Drawing.Point(103, 29)
        Me.Txtigtf.MaxLength = 12
        Me.Txtigtf.Name = "Txtigtf"
        Me.Txtigtf.Size = New System.Drawing.Size(113, 23)
        Me.Txtigtf.TabIndex = 15
        Me.Txtigtf.Tag = "."
        Me.Txtigtf.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox3
        '
        Me.TextBox3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox3.Location = New System.Drawing.Point(103, 53)
        Me.TextBox3.MaxLength = 12
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(88, 23)
        Me.TextBox3.TabIndex = 16
        Me.TextBox3.Tag = "."
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox6
        '
        Me.TextBox6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox6.Location = New System.Drawing.Point(247, 53)
        Me.TextBox6.MaxLength = 12
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(88, 23)
        Me.TextBox6.TabIndex = 18
        Me.TextBox6.Tag = "."
        Me.TextBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label215
        '
        Me.Label215.BackColor = System.Drawing.Color.DimGray
        Me.Label215.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label215.ForeColor = System.Drawing.Color.Gold
        Me.Label215.Location = New System.Drawing.Point(53, 29)
        Me.Label215.Name = "Label215"
        Me.Label215.Size = New System.Drawing.Size(49, 23)
        Me.Label215.TabIndex = 188
        Me.Label215.Text = "T. IGTF"
        Me.Label215.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'linklabelcostos
        '
        Me.linklabelcostos.AutoSize = True
        Me.linklabelcostos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.linklabelcostos.Dock = System.Windows.Forms.DockStyle.Top
        Me.linklabelcostos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linklabelcostos.Location = New System.Drawing.Point(0, 0)
        Me.linklabelcostos.Name = "linklabelcostos"
        Me.linklabelcostos.Size = New System.Drawing.Size(362, 17)
        Me.linklabelcostos.TabIndex = 225
        Me.linklabelcostos.TabStop = True
        Me.linklabelcostos.Text = "6. Opciones de Costos, Fletes y Recargos Afectos al Costo"
        '
        'grpbase
        '
        Me.grpbase.Controls.Add(Me.PictureBox2)
        Me.grpbase.Controls.Add(Me.lblpbaserr)
        Me.grpbase.Controls.Add(Me.Label133)
        Me.grpbase.Controls.Add(Me.txtprobase)
        Me.grpbase.Enabled = False
        Me.grpbase.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpbase.Location = New System.Drawing.Point(7, 23)
        Me.grpbase.Name = "grpbase"
        Me.grpbase.Size = New System.Drawing.Size(214, 136)
        Me.grpbase.TabIndex = 220
        Me.grpbase.TabStop = False
        Me.grpbase.Text = "Monto Base para Calculo"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.help_here
        Me.PictureBox2.Location = New System.Drawing.Point(179, 20)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(26, 26)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 213
        Me.PictureBox2.TabStop = False
        '
        'lblpbaserr
        '
        Me.lblpbaserr.BackColor = System.Drawing.Color.DimGray
        Me.lblpbaserr.ForeColor = System.Drawing.Color.Gold
        Me.lblpbaserr.Location = New System.Drawing.Point(9, 50)
        Me.lblpbaserr.Name = "lblpbaserr"
        Me.lblpbaserr.Size = New System.Drawing.Size(50, 24)
        Me.lblpbaserr.TabIndex = 189
        Me.lblpbaserr.Text = "Bs."
        Me.lblpbaserr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.BackColor = System.Drawing.Color.Transparent
        Me.Label133.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label133.ForeColor = System.Drawing.Color.Maroon
        Me.Label133.Location = New System.Drawing.Point(9, 26)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(126, 17)
        Me.Label133.TabIndex = 188
        Me.Label133.Text = "Base para Prorrateo"
        '
        'txtprobase
        '
        Me.txtprobase.Location = New System.Drawing.Point(60, 50)
        Me.txtprobase.MaxLength = 13
        Me.txtprobase.Name = "txtprobase"
        Me.txtprobase.Size = New System.Drawing.Size(145, 25)
        Me.txtprobase.TabIndex = 14
        Me.txtprobase.Tag = "."
        Me.txtprobase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grppro
        '
        Me.grppro.Controls.Add(Me.Label86)
        Me.grppro.Controls.Add(Me.PictureBox5)
        Me.grppro.Controls.Add(Me.Label146)
        Me.grppro.Controls.Add(Me.Label145)
        Me.grppro.Controls.Add(Me.Label78)
        Me.grppro.Controls.Add(Me.txtflt)
        Me.grppro.Controls.Add(Me.txtfl1)
        Me.grppro.Controls.Add(Me.Label79)
        Me.grppro.Controls.Add(Me.Label87)
        Me.grppro.Controls.Add(Me.txtotr)
        Me.grppro.Controls.Add(Me.txtfl2)
        Me.grppro.Controls.Add(Me.Label85)
        Me.grppro.Enabled = False
        Me.grppro.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grppro.ForeColor = System.Drawing.Color.Black
        Me.grppro.Location = New System.Drawing.Point(226, 23)
        Me.grppro.Name = "grppro"
        Me.grppro.Size = New System.Drawing.Size(342, 80)
        Me.grppro.TabIndex = 219
        Me.grppro.TabStop = False
        Me.grppro.Text = "Costos Directos - Recargos"
        '
        'Label86
        '
        Me.Label86.BackColor = System.Drawing.Color.Gray
        Me.Label86.ForeColor = System.Drawing.Color.White
        Me.Label86.Location = New System.Drawing.Point(6, 29)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(45, 47)
        Me.Label86.TabIndex = 217
        Me.Label86.Text = "Bs."
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = My.Resources.Resources.help_here
        Me.PictureBox5.Location = New System.Drawing.Point(309, 3)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(26, 26)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 216
        Me.PictureBox5.TabStop = False
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.BackColor = System.Drawing.Color.Transparent
        Me.Label146.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label146.ForeColor = System.Drawing.Color.Maroon
        Me.Label146.Location = New System.Drawing.Point(197, 14)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(74, 15)
        Me.Label146.TabIndex = 202
        Me.Label146.Text = "No Incluidos"
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.BackColor = System.Drawing.Color.Transparent
        Me.Label145.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label145.ForeColor = System.Drawing.Color.Maroon
        Me.Label145.Location = New System.Drawing.Point(4, 14)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(137, 15)
        Me.Label145.TabIndex = 196
        Me.Label145.Text = "Incluidos en Documento"
        '
        'Label78
        '
        Me.Label78.BackColor = System.Drawing.Color.DimGray
        Me.Label78.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.Color.Gold
        Me.Label78.Location = New System.Drawing.Point(197, 53)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(49, 23)
        Me.Label78.TabIndex = 199
        Me.Label78.Text = "Flete 2"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtflt
        '
        Me.txtflt.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtflt.Location = New System.Drawing.Point(103, 29)
        Me.txtflt.MaxLength = 12
        Me.txtflt.Name = "txtflt"
        Me.txtflt.Size = New System.Drawing.Size(88, 23)
        Me.txtflt.TabIndex = 15
        Me.txtflt.Tag = "."
        Me.txtflt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtfl1
        '
        Me.txtfl1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtfl1.Location = New System.Drawing.Point(247, 29)
        Me.txtfl1.MaxLength = 12
        Me.txtfl1.Name = "txtfl1"
        Me.txtfl1.Size = New System.Drawing.Size(88, 23)
        Me.txtfl1.TabIndex = 17
        Me.txtfl1.Tag = "."
        Me.txtfl1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label79
        '
        Me.Label79.BackColor = System.Drawing.Color.DimGray
        Me.Label79.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.Gold
        Me.Label79.Location = New System.Drawing.Point(197, 29)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(49, 23)
        Me.Label79.TabIndex = 196
        Me.Label79.Text = "Flete 1"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label87
        '
        Me.Label87.BackColor = System.Drawing.Color.DimGray
        Me.Label87.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.ForeColor = System.Drawing.Color.Gold
        Me.Label87.Location = New System.Drawing.Point(53, 53)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(49, 23)
        Me.Label87.TabIndex = 191
        Me.Label87.Text = "Otros "
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtotr
        '
        Me.txtotr.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtotr.Location = New System.Drawing.Point(103, 53)
        Me.txtotr.MaxLength = 12
        Me.txtotr.Name = "txtotr"
        Me.txtotr.Size = New System.Drawing.Size(88, 23)
        Me.txtotr.TabIndex = 16
        Me.txtotr.Tag = "."
        Me.txtotr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtfl2
        '
        Me.txtfl2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtfl2.Location = New System.Drawing.Point(247, 53)
        Me.txtfl2.MaxLength = 12
        Me.txtfl2.Name = "txtfl2"
        Me.txtfl2.Size = New System.Drawing.Size(88, 23)
        Me.txtfl2.TabIndex = 18
        Me.txtfl2.Tag = "."
        Me.txtfl2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label85
        '
        Me.Label85.BackColor = System.Drawing.Color.DimGray
        Me.Label85.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.ForeColor = System.Drawing.Color.Gold
        Me.Label85.Location = New System.Drawing.Point(53, 29)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(49, 23)
        Me.Label85.TabIndex = 188
        Me.Label85.Text = "Flete"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.PictureBox4)
        Me.GroupBox13.Controls.Add(Me.Label93)
        Me.GroupBox13.Controls.Add(Me.Label131)
        Me.GroupBox13.Controls.Add(Me.txtindirec)
        Me.GroupBox13.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox13.ForeColor = System.Drawing.Color.Black
        Me.GroupBox13.Location = New System.Drawing.Point(570, 23)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(211, 80)
        Me.GroupBox13.TabIndex = 202
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Costos Indirectos"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.help_here
        Me.PictureBox4.Location = New System.Drawing.Point(178, 39)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(26, 26)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 215
        Me.PictureBox4.TabStop = False
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.BackColor = System.Drawing.Color.Transparent
        Me.Label93.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.Location = New System.Drawing.Point(6, 20)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(133, 17)
        Me.Label93.TabIndex = 195
        Me.Label93.Text = "Afectan a Documento"
        '
        'Label131
        '
        Me.Label131.BackColor = System.Drawing.Color.DimGray
        Me.Label131.ForeColor = System.Drawing.Color.Gold
        Me.Label131.Location = New System.Drawing.Point(9, 40)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(68, 24)
        Me.Label131.TabIndex = 195
        Me.Label131.Text = "%"
        Me.Label131.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtindirec
        '
        Me.txtindirec.Location = New System.Drawing.Point(78, 40)
        Me.txtindirec.MaxLength = 12
        Me.txtindirec.Name = "txtindirec"
        Me.txtindirec.Size = New System.Drawing.Size(99, 25)
        Me.txtindirec.TabIndex = 17
        Me.txtindirec.Tag = "."
        Me.txtindirec.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPage5
        '
        Me.TabPage5.AutoScroll = True
        Me.TabPage5.Controls.Add(Me.PictureBox6)
        Me.TabPage5.Controls.Add(Me.LinkLabel11)
        Me.TabPage5.Controls.Add(Me.Label61)
        Me.TabPage5.Controls.Add(Me.Label36)
        Me.TabPage5.Controls.Add(Me.Label2)
        Me.TabPage5.Controls.Add(Me.Label28)
        Me.TabPage5.Controls.Add(Me.Label40)
        Me.TabPage5.Controls.Add(Me.Label180)
        Me.TabPage5.Controls.Add(Me.lblpciva)
        Me.TabPage5.Controls.Add(Me.Label15)
        Me.TabPage5.Controls.Add(Me.TableLayoutPanel9)
        Me.TabPage5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage5.Location = New System.Drawing.Point(4, 26)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(819, 401)
        Me.TabPage5.TabIndex = 1
        Me.TabPage5.Text = "Paso 2 (Productos)"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = My.Resources.Resources.help_here
        Me.PictureBox6.Location = New System.Drawing.Point(-110, -311)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 542
        Me.PictureBox6.TabStop = False
        '
        'LinkLabel11
        '
        Me.LinkLabel11.AutoSize = True
        Me.LinkLabel11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel11.Location = New System.Drawing.Point(-274, -304)
        Me.LinkLabel11.Name = "LinkLabel11"
        Me.LinkLabel11.Size = New System.Drawing.Size(160, 17)
        Me.LinkLabel11.TabIndex = 498
        Me.LinkLabel11.TabStop = True
        Me.LinkLabel11.Text = "5. Lotes, Tallas y Colores"
        '
        'Label61
        '
        Me.Label61.BackColor = System.Drawing.Color.DimGray
        Me.Label61.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label61.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label61.Location = New System.Drawing.Point(-282, -669)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(143, 13)
        Me.Label61.TabIndex = 454
        Me.Label61.Text = "Costo Full Anterior"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.DimGray
        Me.Label36.Location = New System.Drawing.Point(-282, -849)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(407, 25)
        Me.Label36.TabIndex = 430
        Me.Label36.Text = "Final Precio Costo Full "
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(-279, -663)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150, 25)
        Me.Label2.TabIndex = 378
        Me.Label2.Text = "Precio 2 (Mayor)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(-279, -637)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(150, 25)
        Me.Label28.TabIndex = 379
        Me.Label28.Text = "Precio 3 (Oferta)"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label40.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(-279, -611)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(150, 25)
        Me.Label40.TabIndex = 380
        Me.Label40.Text = "Precio 4 (Alterno)"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label180
        '
        Me.Label180.BackColor = System.Drawing.Color.Transparent
        Me.Label180.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label180.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label180.ForeColor = System.Drawing.Color.Black
        Me.Label180.Location = New System.Drawing.Point(-279, -585)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(150, 25)
        Me.Label180.TabIndex = 383
        Me.Label180.Text = "Precio 5 (Empaque)"
        Me.Label180.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpciva
        '
        Me.lblpciva.AutoSize = True
        Me.lblpciva.BackColor = System.Drawing.Color.Transparent
        Me.lblpciva.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpciva.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.lblpciva.Location = New System.Drawing.Point(323, -827)
        Me.lblpciva.Name = "lblpciva"
        Me.lblpciva.Size = New System.Drawing.Size(80, 17)
        Me.lblpciva.TabIndex = 216
        Me.lblpciva.Text = "Iva Inlcuido"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(-280, -732)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(197, 25)
        Me.Label15.TabIndex = 327
        Me.Label15.Text = "Metodo de Cálculo de Precio"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 1
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.TableLayoutPanel31, 0, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.Panel13, 0, 4)
        Me.TableLayoutPanel9.Controls.Add(Me.TableLayoutPanel10, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.TableLayoutPanel18, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.TableLayoutPanel20, 0, 2)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 5
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 210.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 174.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 277.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 302.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(796, 988)
        Me.TableLayoutPanel9.TabIndex = 543
        '
        'TableLayoutPanel31
        '
        Me.TableLayoutPanel31.ColumnCount = 1
        Me.TableLayoutPanel31.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel31.Controls.Add(Me.TableLayoutPanel33, 0, 2)
        Me.TableLayoutPanel31.Controls.Add(Me.Label251, 0, 0)
        Me.TableLayoutPanel31.Controls.Add(Me.TableLayoutPanel35, 0, 1)
        Me.TableLayoutPanel31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel31.Location = New System.Drawing.Point(3, 664)
        Me.TableLayoutPanel31.Name = "TableLayoutPanel31"
        Me.TableLayoutPanel31.RowCount = 3
        Me.TableLayoutPanel31.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel31.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 156.0!))
        Me.TableLayoutPanel31.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel31.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel31.Size = New System.Drawing.Size(790, 296)
        Me.TableLayoutPanel31.TabIndex = 511
        '
        'TableLayoutPanel33
        '
        Me.TableLayoutPanel33.ColumnCount = 1
        Me.TableLayoutPanel33.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel33.Controls.Add(Me.Label247, 0, 0)
        Me.TableLayoutPanel33.Controls.Add(Me.GrpLote, 0, 1)
        Me.TableLayoutPanel33.Controls.Add(Me.GrpTyC, 0, 2)
        Me.TableLayoutPanel33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel33.Location = New System.Drawing.Point(3, 181)
        Me.TableLayoutPanel33.Name = "TableLayoutPanel33"
        Me.TableLayoutPanel33.RowCount = 3
        Me.TableLayoutPanel33.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel33.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel33.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel33.Size = New System.Drawing.Size(784, 112)
        Me.TableLayoutPanel33.TabIndex = 511
        '
        'Label247
        '
        Me.Label247.BackColor = System.Drawing.Color.Gray
        Me.Label247.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label247.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label247.ForeColor = System.Drawing.Color.Yellow
        Me.Label247.Location = New System.Drawing.Point(3, 0)
        Me.Label247.Name = "Label247"
        Me.Label247.Size = New System.Drawing.Size(778, 22)
        Me.Label247.TabIndex = 205
        Me.Label247.Text = "Lotes"
        '
        'GrpLote
        '
        Me.GrpLote.ColumnCount = 8
        Me.GrpLote.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 77.0!))
        Me.GrpLote.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 106.0!))
        Me.GrpLote.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 59.0!))
        Me.GrpLote.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 107.0!))
        Me.GrpLote.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 66.0!))
        Me.GrpLote.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.GrpLote.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 63.0!))
        Me.GrpLote.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 138.0!))
        Me.GrpLote.Controls.Add(Me.lblpreciolote, 7, 0)
        Me.GrpLote.Controls.Add(Me.cmbpricelote, 5, 0)
        Me.GrpLote.Controls.Add(Me.lblmonelote, 6, 0)
        Me.GrpLote.Controls.Add(Me.Label31, 0, 0)
        Me.GrpLote.Controls.Add(Me.txtlote, 1, 0)
        Me.GrpLote.Controls.Add(Me.datelote, 3, 0)
        Me.GrpLote.Controls.Add(Me.Label96, 4, 0)
        Me.GrpLote.Controls.Add(Me.Label92, 2, 0)
        Me.GrpLote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrpLote.Enabled = False
        Me.GrpLote.Location = New System.Drawing.Point(3, 25)
        Me.GrpLote.Name = "GrpLote"
        Me.GrpLote.RowCount = 1
        Me.GrpLote.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.GrpLote.Size = New System.Drawing.Size(778, 29)
        Me.GrpLote.TabIndex = 208
        '
        'lblpreciolote
        '
        Me.lblpreciolote.BackColor = System.Drawing.Color.DarkGray
        Me.lblpreciolote.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblpreciolote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpreciolote.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpreciolote.ForeColor = System.Drawing.Color.White
        Me.lblpreciolote.Location = New System.Drawing.Point(643, 0)
        Me.lblpreciolote.Name = "lblpreciolote"
        Me.lblpreciolote.Size = New System.Drawing.Size(132, 29)
        Me.lblpreciolote.TabIndex = 484
        Me.lblpreciolote.Text = "0"
        Me.lblpreciolote.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbpricelote
        '
        Me.cmbpricelote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbpricelote.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpricelote.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbpricelote.FormattingEnabled = True
        Me.cmbpricelote.Items.AddRange(New Object() {"No Especificar", "Precio 1", "Precio 2", "Precio 3", "Precio 4"})
        Me.cmbpricelote.Location = New System.Drawing.Point(418, 3)
        Me.cmbpricelote.MaxLength = 5
        Me.cmbpricelote.Name = "cmbpricelote"
        Me.cmbpricelote.Size = New System.Drawing.Size(156, 25)
        Me.cmbpricelote.TabIndex = 485
        '
        'lblmonelote
        '
        Me.lblmonelote.BackColor = System.Drawing.Color.Gray
        Me.lblmonelote.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblmonelote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblmonelote.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmonelote.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblmonelote.Location = New System.Drawing.Point(580, 0)
        Me.lblmonelote.Name = "lblmonelote"
        Me.lblmonelote.Size = New System.Drawing.Size(57, 29)
        Me.lblmonelote.TabIndex = 483
        Me.lblmonelote.Text = "Bs.$$$"
        Me.lblmonelote.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(3, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(71, 29)
        Me.Label31.TabIndex = 262
        Me.Label31.Text = "Número"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtlote
        '
        Me.txtlote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtlote.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtlote.Location = New System.Drawing.Point(80, 3)
        Me.txtlote.MaxLength = 20
        Me.txtlote.Name = "txtlote"
        Me.txtlote.Size = New System.Drawing.Size(100, 23)
        Me.txtlote.TabIndex = 244
        Me.txtlote.Tag = "."
        '
        'datelote
        '
        Me.datelote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.datelote.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.datelote.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.datelote.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.datelote.Location = New System.Drawing.Point(245, 3)
        Me.datelote.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.datelote.Name = "datelote"
        Me.datelote.Size = New System.Drawing.Size(101, 23)
        Me.datelote.TabIndex = 258
        '
        'Label96
        '
        Me.Label96.BackColor = System.Drawing.Color.Transparent
        Me.Label96.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label96.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.Location = New System.Drawing.Point(352, 0)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(60, 29)
        Me.Label96.TabIndex = 264
        Me.Label96.Text = "Precio"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label92
        '
        Me.Label92.BackColor = System.Drawing.Color.Transparent
        Me.Label92.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label92.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.Location = New System.Drawing.Point(186, 0)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(53, 29)
        Me.Label92.TabIndex = 263
        Me.Label92.Text = "Fecha"
        Me.Label92.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GrpTyC
        '
        Me.GrpTyC.ColumnCount = 6
        Me.GrpTyC.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 151.0!))
        Me.GrpTyC.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.GrpTyC.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.GrpTyC.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.GrpTyC.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.GrpTyC.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.GrpTyC.Controls.Add(Me.lbltalla, 4, 0)
        Me.GrpTyC.Controls.Add(Me.lblcolor, 2, 0)
        Me.GrpTyC.Controls.Add(Me.Label98, 3, 0)
        Me.GrpTyC.Controls.Add(Me.Label34, 0, 0)
        Me.GrpTyC.Controls.Add(Me.Label156, 1, 0)
        Me.GrpTyC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrpTyC.Location = New System.Drawing.Point(3, 60)
        Me.GrpTyC.Name = "GrpTyC"
        Me.GrpTyC.RowCount = 1
        Me.GrpTyC.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.GrpTyC.Size = New System.Drawing.Size(778, 49)
        Me.GrpTyC.TabIndex = 206
        '
        'lbltalla
        '
        Me.lbltalla.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltalla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltalla.ForeColor = System.Drawing.Color.Red
        Me.lbltalla.Location = New System.Drawing.Point(529, 0)
        Me.lbltalla.Name = "lbltalla"
        Me.lbltalla.Size = New System.Drawing.Size(119, 49)
        Me.lbltalla.TabIndex = 260
        Me.lbltalla.Text = "0"
        Me.lbltalla.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblcolor
        '
        Me.lblcolor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblcolor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcolor.ForeColor = System.Drawing.Color.Red
        Me.lblcolor.Location = New System.Drawing.Point(279, 0)
        Me.lblcolor.Name = "lblcolor"
        Me.lblcolor.Size = New System.Drawing.Size(119, 49)
        Me.lblcolor.TabIndex = 261
        Me.lblcolor.Text = "0"
        Me.lblcolor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label98
        '
        Me.Label98.BackColor = System.Drawing.Color.Transparent
        Me.Label98.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label98.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.Location = New System.Drawing.Point(404, 0)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(119, 49)
        Me.Label98.TabIndex = 259
        Me.Label98.Text = "Talla"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Gray
        Me.Label34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label34.ForeColor = System.Drawing.Color.Yellow
        Me.Label34.Location = New System.Drawing.Point(3, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(145, 49)
        Me.Label34.TabIndex = 370
        Me.Label34.Text = "Tallas y Colores"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label156
        '
        Me.Label156.BackColor = System.Drawing.Color.Transparent
        Me.Label156.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label156.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label156.Location = New System.Drawing.Point(154, 0)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(119, 49)
        Me.Label156.TabIndex = 124
        Me.Label156.Text = "Color"
        Me.Label156.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label251
        '
        Me.Label251.BackColor = System.Drawing.Color.Gray
        Me.Label251.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label251.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label251.ForeColor = System.Drawing.Color.Yellow
        Me.Label251.Location = New System.Drawing.Point(3, 0)
        Me.Label251.Name = "Label251"
        Me.Label251.Size = New System.Drawing.Size(784, 22)
        Me.Label251.TabIndex = 205
        Me.Label251.Text = "Cantidades a Incluir"
        '
        'TableLayoutPanel35
        '
        Me.TableLayoutPanel35.ColumnCount = 2
        Me.TableLayoutPanel35.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 646.0!))
        Me.TableLayoutPanel35.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel35.Controls.Add(Me.TableLayoutPanel38, 0, 0)
        Me.TableLayoutPanel35.Controls.Add(Me.btnagregaprod, 1, 0)
        Me.TableLayoutPanel35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel35.Location = New System.Drawing.Point(3, 25)
        Me.TableLayoutPanel35.Name = "TableLayoutPanel35"
        Me.TableLayoutPanel35.RowCount = 1
        Me.TableLayoutPanel35.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel35.Size = New System.Drawing.Size(784, 150)
        Me.TableLayoutPanel35.TabIndex = 211
        '
        'TableLayoutPanel38
        '
        Me.TableLayoutPanel38.ColumnCount = 1
        Me.TableLayoutPanel38.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel38.Controls.Add(Me.TableLayoutPanel32, 0, 2)
        Me.TableLayoutPanel38.Controls.Add(Me.TableLayoutPanel36, 0, 0)
        Me.TableLayoutPanel38.Controls.Add(Me.TableLayoutPanel37, 0, 1)
        Me.TableLayoutPanel38.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel38.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel38.Name = "TableLayoutPanel38"
        Me.TableLayoutPanel38.RowCount = 3
        Me.TableLayoutPanel38.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel38.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 45.83333!))
        Me.TableLayoutPanel38.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 29.16667!))
        Me.TableLayoutPanel38.Size = New System.Drawing.Size(640, 144)
        Me.TableLayoutPanel38.TabIndex = 0
        '
        'TableLayoutPanel32
        '
        Me.TableLayoutPanel32.ColumnCount = 7
        Me.TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 135.0!))
        Me.TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 82.0!))
        Me.TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 62.0!))
        Me.TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 107.0!))
        Me.TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 79.0!))
        Me.TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 72.0!))
        Me.TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 97.0!))
        Me.TableLayoutPanel32.Controls.Add(Me.Label178, 5, 0)
        Me.TableLayoutPanel32.Controls.Add(Me.Label56, 3, 0)
        Me.TableLayoutPanel32.Controls.Add(Me.lbltotexis, 4, 0)
        Me.TableLayoutPanel32.Controls.Add(Me.Label155, 0, 0)
        Me.TableLayoutPanel32.Controls.Add(Me.Label7, 1, 0)
        Me.TableLayoutPanel32.Controls.Add(Me.lblderiva, 2, 0)
        Me.TableLayoutPanel32.Controls.Add(Me.lblalinvent, 6, 0)
        Me.TableLayoutPanel32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel32.Location = New System.Drawing.Point(3, 104)
        Me.TableLayoutPanel32.Name = "TableLayoutPanel32"
        Me.TableLayoutPanel32.RowCount = 1
        Me.TableLayoutPanel32.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel32.Size = New System.Drawing.Size(634, 37)
        Me.TableLayoutPanel32.TabIndex = 208
        '
        'Label178
        '
        Me.Label178.BackColor = System.Drawing.Color.Transparent
        Me.Label178.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label178.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label178.Location = New System.Drawing.Point(468, 0)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(66, 37)
        Me.Label178.TabIndex = 544
        Me.Label178.Text = "A Incluir"
        Me.Label178.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label56.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label56.Location = New System.Drawing.Point(282, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(101, 37)
        Me.Label56.TabIndex = 548
        Me.Label56.Text = "Total Producto"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotexis
        '
        Me.lbltotexis.BackColor = System.Drawing.Color.Maroon
        Me.lbltotexis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltotexis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotexis.ForeColor = System.Drawing.Color.White
        Me.lbltotexis.Location = New System.Drawing.Point(389, 0)
        Me.lbltotexis.Name = "lbltotexis"
        Me.lbltotexis.Size = New System.Drawing.Size(73, 37)
        Me.lbltotexis.TabIndex = 545
        Me.lbltotexis.Text = "0"
        Me.lbltotexis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label155
        '
        Me.Label155.BackColor = System.Drawing.Color.Transparent
        Me.Label155.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label155.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label155.ForeColor = System.Drawing.Color.Maroon
        Me.Label155.Location = New System.Drawing.Point(3, 0)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(129, 37)
        Me.Label155.TabIndex = 523
        Me.Label155.Text = "Total Cantidad"
        Me.Label155.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(138, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 37)
        Me.Label7.TabIndex = 546
        Me.Label7.Text = "Unidad Derivada"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblderiva
        '
        Me.lblderiva.BackColor = System.Drawing.Color.Maroon
        Me.lblderiva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblderiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblderiva.ForeColor = System.Drawing.Color.White
        Me.lblderiva.Location = New System.Drawing.Point(220, 0)
        Me.lblderiva.Name = "lblderiva"
        Me.lblderiva.Size = New System.Drawing.Size(56, 37)
        Me.lblderiva.TabIndex = 547
        Me.lblderiva.Text = "1"
        Me.lblderiva.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblalinvent
        '
        Me.lblalinvent.BackColor = System.Drawing.Color.Maroon
        Me.lblalinvent.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblalinvent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblalinvent.Font = New System.Drawing.Font("Segoe UI", 16.0!, System.Drawing.FontStyle.Bold)
        Me.lblalinvent.ForeColor = System.Drawing.Color.White
        Me.lblalinvent.Location = New System.Drawing.Point(540, 0)
        Me.lblalinvent.Name = "lblalinvent"
        Me.lblalinvent.Size = New System.Drawing.Size(91, 37)
        Me.lblalinvent.TabIndex = 444
        Me.lblalinvent.Text = "0"
        Me.lblalinvent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel36
        '
        Me.TableLayoutPanel36.ColumnCount = 6
        Me.TableLayoutPanel36.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 135.0!))
        Me.TableLayoutPanel36.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 107.0!))
        Me.TableLayoutPanel36.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 88.0!))
        Me.TableLayoutPanel36.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 42.0!))
        Me.TableLayoutPanel36.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 133.0!))
        Me.TableLayoutPanel36.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        Me.TableLayoutPanel36.Controls.Add(Me.txtexistencia, 1, 0)
        Me.TableLayoutPanel36.Controls.Add(Me.lblexantes, 5, 0)
        Me.TableLayoutPanel36.Controls.Add(Me.Label203, 0, 0)
        Me.TableLayoutPanel36.Controls.Add(Me.Label100, 4, 0)
        Me.TableLayoutPanel36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel36.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel36.Name = "TableLayoutPanel36"
        Me.TableLayoutPanel36.RowCount = 1
        Me.TableLayoutPanel36.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel36.Size = New System.Drawing.Size(634, 30)
        Me.TableLayoutPanel36.TabIndex = 206
        '
        'txtexistencia
        '
        Me.txtexistencia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtexistencia.Location = New System.Drawing.Point(138, 3)
        Me.txtexistencia.MaxLength = 10
        Me.txtexistencia.Name = "txtexistencia"
        Me.txtexistencia.ReadOnly = True
        Me.txtexistencia.Size = New System.Drawing.Size(101, 25)
        Me.txtexistencia.TabIndex = 519
        Me.txtexistencia.Tag = "."
        Me.txtexistencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblexantes
        '
        Me.lblexantes.BackColor = System.Drawing.Color.Transparent
        Me.lblexantes.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblexantes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblexantes.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblexantes.ForeColor = System.Drawing.Color.Gray
        Me.lblexantes.Location = New System.Drawing.Point(508, 0)
        Me.lblexantes.Name = "lblexantes"
        Me.lblexantes.Size = New System.Drawing.Size(123, 30)
        Me.lblexantes.TabIndex = 550
        Me.lblexantes.Text = "0"
        Me.lblexantes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label203
        '
        Me.Label203.BackColor = System.Drawing.Color.Transparent
        Me.Label203.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label203.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label203.ForeColor = System.Drawing.Color.Maroon
        Me.Label203.Location = New System.Drawing.Point(3, 0)
        Me.Label203.Name = "Label203"
        Me.Label203.Size = New System.Drawing.Size(129, 30)
        Me.Label203.TabIndex = 523
        Me.Label203.Text = "Existencia Local"
        Me.Label203.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label100
        '
        Me.Label100.BackColor = System.Drawing.Color.Transparent
        Me.Label100.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label100.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label100.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label100.ForeColor = System.Drawing.Color.Gray
        Me.Label100.Location = New System.Drawing.Point(375, 0)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(127, 30)
        Me.Label100.TabIndex = 549
        Me.Label100.Text = "Existencia Anterior"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel37
        '
        Me.TableLayoutPanel37.ColumnCount = 11
        Me.TableLayoutPanel37.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 135.0!))
        Me.TableLayoutPanel37.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel37.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel37.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel37.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel37.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel37.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel37.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel37.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel37.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel37.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel37.Controls.Add(Me.Label5, 9, 1)
        Me.TableLayoutPanel37.Controls.Add(Me.Label206, 0, 0)
        Me.TableLayoutPanel37.Controls.Add(Me.txtdeposito1, 2, 0)
        Me.TableLayoutPanel37.Controls.Add(Me.Label202, 5, 0)
        Me.TableLayoutPanel37.Controls.Add(Me.Label204, 1, 0)
        Me.TableLayoutPanel37.Controls.Add(Me.Label148, 3, 0)
        Me.TableLayoutPanel37.Controls.Add(Me.txtdeposito3, 6, 0)
        Me.TableLayoutPanel37.Controls.Add(Me.txtdeposito2, 4, 0)
        Me.TableLayoutPanel37.Controls.Add(Me.Label201, 7, 0)
        Me.TableLayoutPanel37.Controls.Add(Me.txtdeposito4, 8, 0)
        Me.TableLayoutPanel37.Controls.Add(Me.txtdeposito5, 10, 0)
        Me.TableLayoutPanel37.Controls.Add(Me.Label200, 9, 0)
        Me.TableLayoutPanel37.Controls.Add(Me.txtdeposito6, 2, 1)
        Me.TableLayoutPanel37.Controls.Add(Me.Label198, 1, 1)
        Me.TableLayoutPanel37.Controls.Add(Me.txtdeposito7, 4, 1)
        Me.TableLayoutPanel37.Controls.Add(Me.txtdeposito10, 10, 1)
        Me.TableLayoutPanel37.Controls.Add(Me.Label57, 3, 1)
        Me.TableLayoutPanel37.Controls.Add(Me.Label38, 7, 1)
        Me.TableLayoutPanel37.Controls.Add(Me.txtdeposito8, 6, 1)
        Me.TableLayoutPanel37.Controls.Add(Me.txtdeposito9, 8, 1)
        Me.TableLayoutPanel37.Controls.Add(Me.Label39, 5, 1)
        Me.TableLayoutPanel37.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel37.Location = New System.Drawing.Point(3, 39)
        Me.TableLayoutPanel37.Name = "TableLayoutPanel37"
        Me.TableLayoutPanel37.RowCount = 2
        Me.TableLayoutPanel37.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel37.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel37.Size = New System.Drawing.Size(634, 59)
        Me.TableLayoutPanel37.TabIndex = 207
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(530, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 29)
        Me.Label5.TabIndex = 551
        Me.Label5.Text = "Dep.10"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label206
        '
        Me.Label206.BackColor = System.Drawing.Color.Transparent
        Me.Label206.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label206.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label206.ForeColor = System.Drawing.Color.Maroon
        Me.Label206.Location = New System.Drawing.Point(3, 0)
        Me.Label206.Name = "Label206"
        Me.Label206.Size = New System.Drawing.Size(129, 30)
        Me.Label206.TabIndex = 541
        Me.Label206.Text = "Depositos"
        Me.Label206.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdeposito1
        '
        Me.txtdeposito1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdeposito1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito1.Location = New System.Drawing.Point(187, 3)
        Me.txtdeposito1.MaxLength = 10
        Me.txtdeposito1.Name = "txtdeposito1"
        Me.txtdeposito1.ReadOnly = True
        Me.txtdeposito1.Size = New System.Drawing.Size(43, 25)
        Me.txtdeposito1.TabIndex = 520
        Me.txtdeposito1.Tag = "."
        Me.txtdeposito1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label202
        '
        Me.Label202.BackColor = System.Drawing.Color.Transparent
        Me.Label202.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label202.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label202.ForeColor = System.Drawing.Color.Black
        Me.Label202.Location = New System.Drawing.Point(334, 0)
        Me.Label202.Name = "Label202"
        Me.Label202.Size = New System.Drawing.Size(43, 30)
        Me.Label202.TabIndex = 524
        Me.Label202.Text = "Dep.3"
        Me.Label202.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label204
        '
        Me.Label204.BackColor = System.Drawing.Color.Transparent
        Me.Label204.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label204.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label204.ForeColor = System.Drawing.Color.Black
        Me.Label204.Location = New System.Drawing.Point(138, 0)
        Me.Label204.Name = "Label204"
        Me.Label204.Size = New System.Drawing.Size(43, 30)
    End Sub
End Class
