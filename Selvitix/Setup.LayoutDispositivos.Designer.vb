Partial Class Setup
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Setup))
        Me.CmbPlantextVP.Name = "CmbPlantextVP"
        Me.CmbPlantextVP.Size = New System.Drawing.Size(128, 25)
        Me.CmbPlantextVP.TabIndex = 294
        '
        'Label167
        '
        Me.Label167.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label167.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label167.Location = New System.Drawing.Point(13, 153)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(142, 52)
        Me.Label167.TabIndex = 293
        Me.Label167.Text = "Crea un archivo txt/xml para ser leido por el verificador"
        '
        'G1
        '
        Me.G1.Controls.Add(Me.Label183)
        Me.G1.Controls.Add(Me.cmbgavetamodelo)
        Me.G1.Controls.Add(Me.Label21)
        Me.G1.Controls.Add(Me.Button1)
        Me.G1.Controls.Add(Me.txtpuertogaveta)
        Me.G1.Enabled = False
        Me.G1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.G1.Location = New System.Drawing.Point(6, 6)
        Me.G1.Name = "G1"
        Me.G1.Size = New System.Drawing.Size(179, 104)
        Me.G1.TabIndex = 266
        Me.G1.TabStop = False
        Me.G1.Text = "Gaveta de Dinero"
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label183.ForeColor = System.Drawing.Color.DimGray
        Me.Label183.Location = New System.Drawing.Point(9, 22)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(49, 15)
        Me.Label183.TabIndex = 268
        Me.Label183.Text = "Modelo"
        '
        'cmbgavetamodelo
        '
        Me.cmbgavetamodelo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbgavetamodelo.FormattingEnabled = True
        Me.cmbgavetamodelo.Location = New System.Drawing.Point(11, 40)
        Me.cmbgavetamodelo.Name = "cmbgavetamodelo"
        Me.cmbgavetamodelo.Size = New System.Drawing.Size(153, 25)
        Me.cmbgavetamodelo.TabIndex = 267
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label21.ForeColor = System.Drawing.Color.DimGray
        Me.Label21.Location = New System.Drawing.Point(9, 72)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(45, 15)
        Me.Label21.TabIndex = 263
        Me.Label21.Text = "Puerto"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(132, 66)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(32, 27)
        Me.Button1.TabIndex = 265
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtpuertogaveta
        '
        Me.txtpuertogaveta.Location = New System.Drawing.Point(60, 67)
        Me.txtpuertogaveta.Name = "txtpuertogaveta"
        Me.txtpuertogaveta.ReadOnly = True
        Me.txtpuertogaveta.Size = New System.Drawing.Size(71, 25)
        Me.txtpuertogaveta.TabIndex = 264
        Me.txtpuertogaveta.Text = "COM3"
        '
        'G4
        '
        Me.G4.Controls.Add(Me.Label214)
        Me.G4.Controls.Add(Me.TxtfiscalIP)
        Me.G4.Controls.Add(Me.Label22)
        Me.G4.Controls.Add(Me.chkstarptoprinter)
        Me.G4.Controls.Add(Me.BtnFiscalPortAdd)
        Me.G4.Controls.Add(Me.Txtpuertoprinter)
        Me.G4.Enabled = False
        Me.G4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.G4.Location = New System.Drawing.Point(6, 117)
        Me.G4.Name = "G4"
        Me.G4.Size = New System.Drawing.Size(368, 116)
        Me.G4.TabIndex = 268
        Me.G4.TabStop = False
        Me.G4.Text = "Impresora Fiscal Principal"
        '
        'Label214
        '
        Me.Label214.AutoSize = True
        Me.Label214.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label214.ForeColor = System.Drawing.Color.DimGray
        Me.Label214.Location = New System.Drawing.Point(37, 62)
        Me.Label214.Name = "Label214"
        Me.Label214.Size = New System.Drawing.Size(18, 15)
        Me.Label214.TabIndex = 275
        Me.Label214.Text = "IP"
        '
        'TxtfiscalIP
        '
        Me.TxtfiscalIP.Location = New System.Drawing.Point(61, 57)
        Me.TxtfiscalIP.MaxLength = 100
        Me.TxtfiscalIP.Name = "TxtfiscalIP"
        Me.TxtfiscalIP.ReadOnly = True
        Me.TxtfiscalIP.Size = New System.Drawing.Size(130, 25)
        Me.TxtfiscalIP.TabIndex = 273
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label22.ForeColor = System.Drawing.Color.DimGray
        Me.Label22.Location = New System.Drawing.Point(10, 31)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(45, 15)
        Me.Label22.TabIndex = 272
        Me.Label22.Text = "Puerto"
        '
        'chkstarptoprinter
        '
        Me.chkstarptoprinter.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.chkstarptoprinter.ForeColor = System.Drawing.Color.Maroon
        Me.chkstarptoprinter.Location = New System.Drawing.Point(220, 31)
        Me.chkstarptoprinter.Name = "chkstarptoprinter"
        Me.chkstarptoprinter.Size = New System.Drawing.Size(133, 40)
        Me.chkstarptoprinter.TabIndex = 266
        Me.chkstarptoprinter.Text = "Mantener el puerto Abierto"
        Me.chkstarptoprinter.UseVisualStyleBackColor = True
        '
        'BtnFiscalPortAdd
        '
        Me.BtnFiscalPortAdd.Location = New System.Drawing.Point(132, 25)
        Me.BtnFiscalPortAdd.Name = "BtnFiscalPortAdd"
        Me.BtnFiscalPortAdd.Size = New System.Drawing.Size(32, 27)
        Me.BtnFiscalPortAdd.TabIndex = 265
        Me.BtnFiscalPortAdd.Text = "..."
        Me.BtnFiscalPortAdd.UseVisualStyleBackColor = True
        '
        'Txtpuertoprinter
        '
        Me.Txtpuertoprinter.Location = New System.Drawing.Point(61, 26)
        Me.Txtpuertoprinter.Name = "Txtpuertoprinter"
        Me.Txtpuertoprinter.ReadOnly = True
        Me.Txtpuertoprinter.Size = New System.Drawing.Size(70, 25)
        Me.Txtpuertoprinter.TabIndex = 264
        Me.Txtpuertoprinter.Text = "COM1"
        '
        'G3
        '
        Me.G3.Controls.Add(Me.Label24)
        Me.G3.Controls.Add(Me.cmbdisplay)
        Me.G3.Controls.Add(Me.Label25)
        Me.G3.Controls.Add(Me.Button2)
        Me.G3.Controls.Add(Me.txtpuertodisplay)
        Me.G3.Enabled = False
        Me.G3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.G3.Location = New System.Drawing.Point(197, 6)
        Me.G3.Name = "G3"
        Me.G3.Size = New System.Drawing.Size(179, 105)
        Me.G3.TabIndex = 267
        Me.G3.TabStop = False
        Me.G3.Text = "Display"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label24.ForeColor = System.Drawing.Color.DimGray
        Me.Label24.Location = New System.Drawing.Point(9, 21)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(49, 15)
        Me.Label24.TabIndex = 273
        Me.Label24.Text = "Modelo"
        '
        'cmbdisplay
        '
        Me.cmbdisplay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbdisplay.FormattingEnabled = True
        Me.cmbdisplay.Location = New System.Drawing.Point(11, 39)
        Me.cmbdisplay.Name = "cmbdisplay"
        Me.cmbdisplay.Size = New System.Drawing.Size(153, 25)
        Me.cmbdisplay.TabIndex = 272
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label25.ForeColor = System.Drawing.Color.DimGray
        Me.Label25.Location = New System.Drawing.Point(9, 71)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(45, 15)
        Me.Label25.TabIndex = 269
        Me.Label25.Text = "Puerto"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(132, 66)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(32, 27)
        Me.Button2.TabIndex = 265
        Me.Button2.Text = "..."
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtpuertodisplay
        '
        Me.txtpuertodisplay.Location = New System.Drawing.Point(60, 67)
        Me.txtpuertodisplay.Name = "txtpuertodisplay"
        Me.txtpuertodisplay.ReadOnly = True
        Me.txtpuertodisplay.Size = New System.Drawing.Size(70, 25)
        Me.txtpuertodisplay.TabIndex = 264
        Me.txtpuertodisplay.Text = "COM2"
        '
        'TabPage22
        '
        Me.TabPage22.Controls.Add(Me.g10)
        Me.TabPage22.Controls.Add(Me.G2)
        Me.TabPage22.Location = New System.Drawing.Point(4, 22)
        Me.TabPage22.Name = "TabPage22"
        Me.TabPage22.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage22.Size = New System.Drawing.Size(722, 384)
        Me.TabPage22.TabIndex = 1
        Me.TabPage22.Text = "Balanzas"
        Me.TabPage22.UseVisualStyleBackColor = True
        '
        'g10
        '
        Me.g10.Controls.Add(Me.LinkLabel5)
        Me.g10.Controls.Add(Me.lblRutaPlu)
        Me.g10.Controls.Add(Me.Label268)
        Me.g10.Controls.Add(Me.Label269)
        Me.g10.Controls.Add(Me.Button3)
        Me.g10.Controls.Add(Me.Label247)
        Me.g10.Controls.Add(Me.Label250)
        Me.g10.Controls.Add(Me.Label251)
        Me.g10.Controls.Add(Me.NuAutoBalanzaC)
        Me.g10.Controls.Add(Me.ChkLecturaCPeso)
        Me.g10.Controls.Add(Me.Label147)
        Me.g10.Controls.Add(Me.Chkpesoint)
        Me.g10.Controls.Add(Me.Label139)
        Me.g10.Controls.Add(Me.Button8)
        Me.g10.Controls.Add(Me.PictureBox1)
        Me.g10.Controls.Add(Me.Label97)
        Me.g10.Controls.Add(Me.nhasta)
        Me.g10.Controls.Add(Me.Label96)
        Me.g10.Controls.Add(Me.cHasta)
        Me.g10.Controls.Add(Me.Label88)
        Me.g10.Controls.Add(Me.ndesde)
        Me.g10.Controls.Add(Me.Label89)
        Me.g10.Controls.Add(Me.Label90)
        Me.g10.Controls.Add(Me.cdesde)
        Me.g10.Controls.Add(Me.Label87)
        Me.g10.Controls.Add(Me.Label91)
        Me.g10.Enabled = False
        Me.g10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.g10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.g10.Location = New System.Drawing.Point(191, 6)
        Me.g10.Name = "g10"
        Me.g10.Size = New System.Drawing.Size(525, 372)
        Me.g10.TabIndex = 270
        Me.g10.TabStop = False
        Me.g10.Text = "Balanzas de Etiquetas con Codigo y Peso Integrado"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel5.Location = New System.Drawing.Point(384, 276)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(78, 17)
        Me.LinkLabel5.TabIndex = 330
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "Borrar Ruta"
        '
        'lblRutaPlu
        '
        Me.lblRutaPlu.AutoSize = True
        Me.lblRutaPlu.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lblRutaPlu.ForeColor = System.Drawing.Color.Navy
        Me.lblRutaPlu.Location = New System.Drawing.Point(25, 305)
        Me.lblRutaPlu.Name = "lblRutaPlu"
        Me.lblRutaPlu.Size = New System.Drawing.Size(221, 13)
        Me.lblRutaPlu.TabIndex = 329
        Me.lblRutaPlu.Text = "Ruta de Archivo de PLU a subir a Balanzas"
        '
        'Label268
        '
        Me.Label268.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label268.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label268.Location = New System.Drawing.Point(20, 322)
        Me.Label268.Name = "Label268"
        Me.Label268.Size = New System.Drawing.Size(499, 47)
        Me.Label268.TabIndex = 326
        Me.Label268.Text = "Algunos modelos de balanzas permiten determinar un acrhvo con todos los PLU en un" & _
    "a Ruta determinada para subir a la balanza"
        Me.Label268.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label269
        '
        Me.Label269.AutoSize = True
        Me.Label269.ForeColor = System.Drawing.Color.Gray
        Me.Label269.Location = New System.Drawing.Point(82, 276)
        Me.Label269.Name = "Label269"
        Me.Label269.Size = New System.Drawing.Size(267, 17)
        Me.Label269.TabIndex = 328
        Me.Label269.Text = "Ruta de Archivo de PLU a subir a Balanzas"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(21, 271)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(55, 27)
        Me.Button3.TabIndex = 327
        Me.Button3.Text = "..."
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label247
        '
        Me.Label247.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.Label247.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label247.Location = New System.Drawing.Point(80, 237)
        Me.Label247.Name = "Label247"
        Me.Label247.Size = New System.Drawing.Size(228, 25)
        Me.Label247.TabIndex = 325
        Me.Label247.Text = "Activa la función de lectura de ticket directa cuando comience con estos digitos"
        '
        'Label250
        '
        Me.Label250.BackColor = System.Drawing.Color.Maroon
        Me.Label250.ForeColor = System.Drawing.Color.Maroon
        Me.Label250.Location = New System.Drawing.Point(176, 65)
        Me.Label250.Name = "Label250"
        Me.Label250.Size = New System.Drawing.Size(4, 52)
        Me.Label250.TabIndex = 324
        '
        'Label251
        '
        Me.Label251.BackColor = System.Drawing.Color.Maroon
        Me.Label251.ForeColor = System.Drawing.Color.Maroon
        Me.Label251.Location = New System.Drawing.Point(25, 65)
        Me.Label251.Name = "Label251"
        Me.Label251.Size = New System.Drawing.Size(4, 52)
        Me.Label251.TabIndex = 323
        '
        'NuAutoBalanzaC
        '
        Me.NuAutoBalanzaC.Location = New System.Drawing.Point(23, 237)
        Me.NuAutoBalanzaC.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NuAutoBalanzaC.Name = "NuAutoBalanzaC"
        Me.NuAutoBalanzaC.Size = New System.Drawing.Size(51, 25)
        Me.NuAutoBalanzaC.TabIndex = 321
        Me.NuAutoBalanzaC.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'ChkLecturaCPeso
        '
        Me.ChkLecturaCPeso.AutoSize = True
        Me.ChkLecturaCPeso.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLecturaCPeso.ForeColor = System.Drawing.Color.Black
        Me.ChkLecturaCPeso.Location = New System.Drawing.Point(23, 210)
        Me.ChkLecturaCPeso.Name = "ChkLecturaCPeso"
        Me.ChkLecturaCPeso.Size = New System.Drawing.Size(203, 21)
        Me.ChkLecturaCPeso.TabIndex = 320
        Me.ChkLecturaCPeso.Text = "Lectura por primeros digitos"
        Me.ChkLecturaCPeso.UseVisualStyleBackColor = True
        '
        'Label147
        '
        Me.Label147.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label147.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label147.Location = New System.Drawing.Point(20, 172)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(160, 35)
        Me.Label147.TabIndex = 294
        Me.Label147.Text = "Valido solo para Balanzas que manejan PLU Inlcuidos"
        '
        'Chkpesoint
        '
        Me.Chkpesoint.AutoSize = True
        Me.Chkpesoint.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chkpesoint.ForeColor = System.Drawing.Color.Black
        Me.Chkpesoint.Location = New System.Drawing.Point(23, 24)
        Me.Chkpesoint.Name = "Chkpesoint"
        Me.Chkpesoint.Size = New System.Drawing.Size(70, 21)
        Me.Chkpesoint.TabIndex = 300
        Me.Chkpesoint.Text = "Activar"
        Me.Chkpesoint.UseVisualStyleBackColor = True
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.Location = New System.Drawing.Point(20, 123)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(109, 17)
        Me.Label139.TabIndex = 267
        Me.Label139.Text = "Acceder al Panel"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(23, 142)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(133, 27)
        Me.Button8.TabIndex = 265
        Me.Button8.Text = "..."
        Me.Button8.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(323, 123)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(196, 129)
        Me.PictureBox1.TabIndex = 299
        Me.PictureBox1.TabStop = False
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(243, 98)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(65, 13)
        Me.Label97.TabIndex = 298
        Me.Label97.Text = "Max. Digitos"
        '
        'nhasta
        '
        Me.nhasta.Location = New System.Drawing.Point(186, 92)
        Me.nhasta.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nhasta.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nhasta.Name = "nhasta"
        Me.nhasta.Size = New System.Drawing.Size(51, 25)
        Me.nhasta.TabIndex = 297
        Me.nhasta.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.Location = New System.Drawing.Point(92, 99)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(65, 13)
        Me.Label96.TabIndex = 296
        Me.Label96.Text = "Max. Digitos"
        '
        'cHasta
        '
        Me.cHasta.Location = New System.Drawing.Point(35, 92)
        Me.cHasta.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.cHasta.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.cHasta.Name = "cHasta"
        Me.cHasta.Size = New System.Drawing.Size(51, 25)
        Me.cHasta.TabIndex = 295
        Me.cHasta.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.Location = New System.Drawing.Point(243, 73)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(47, 13)
        Me.Label88.TabIndex = 273
        Me.Label88.Text = "Inicia en"
        '
        'ndesde
        '
        Me.ndesde.Location = New System.Drawing.Point(186, 68)
        Me.ndesde.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.ndesde.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ndesde.Name = "ndesde"
        Me.ndesde.Size = New System.Drawing.Size(51, 25)
        Me.ndesde.TabIndex = 272
        Me.ndesde.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.ForeColor = System.Drawing.Color.Gray
        Me.Label89.Location = New System.Drawing.Point(171, 48)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(178, 17)
        Me.Label89.TabIndex = 271
        Me.Label89.Text = "Tamaño de Peso (Cantidad)"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.Location = New System.Drawing.Point(92, 73)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(47, 13)
        Me.Label90.TabIndex = 270
        Me.Label90.Text = "Inicia en"
        '
        'cdesde
        '
        Me.cdesde.Location = New System.Drawing.Point(35, 65)
        Me.cdesde.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.cdesde.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.cdesde.Name = "cdesde"
        Me.cdesde.Size = New System.Drawing.Size(51, 25)
        Me.cdesde.TabIndex = 268
        Me.cdesde.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.ForeColor = System.Drawing.Color.Gray
        Me.Label87.Location = New System.Drawing.Point(20, 48)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(124, 17)
        Me.Label87.TabIndex = 267
        Me.Label87.Text = "Tamaño de Código"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label91.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label91.Location = New System.Drawing.Point(114, 28)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(371, 13)
        Me.Label91.TabIndex = 301
        Me.Label91.Text = "Valido solo para Ticket de Balanzas digitales Integrados (codigo - Peso)"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'G2
        '
        Me.G2.Controls.Add(Me.Label185)
        Me.G2.Controls.Add(Me.Label186)
        Me.G2.Controls.Add(Me.cmbbalanzadigital)
        Me.G2.Controls.Add(Me.Button4)
        Me.G2.Controls.Add(Me.txtpuertobalanza)
        Me.G2.Enabled = False
        Me.G2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.G2.Location = New System.Drawing.Point(6, 6)
        Me.G2.Name = "G2"
        Me.G2.Size = New System.Drawing.Size(179, 372)
        Me.G2.TabIndex = 269
        Me.G2.TabStop = False
        Me.G2.Text = "Balanza Digital"
        '
        'Label185
        '
        Me.Label185.AutoSize = True
        Me.Label185.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label185.ForeColor = System.Drawing.Color.DimGray
        Me.Label185.Location = New System.Drawing.Point(6, 21)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(49, 15)
        Me.Label185.TabIndex = 270
        Me.Label185.Text = "Modelo"
        '
        'Label186
        '
        Me.Label186.AutoSize = True
        Me.Label186.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label186.ForeColor = System.Drawing.Color.DimGray
        Me.Label186.Location = New System.Drawing.Point(6, 71)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(45, 15)
        Me.Label186.TabIndex = 269
        Me.Label186.Text = "Puerto"
        '
        'cmbbalanzadigital
        '
        Me.cmbbalanzadigital.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbbalanzadigital.FormattingEnabled = True
        Me.cmbbalanzadigital.Location = New System.Drawing.Point(11, 40)
        Me.cmbbalanzadigital.Name = "cmbbalanzadigital"
        Me.cmbbalanzadigital.Size = New System.Drawing.Size(153, 25)
        Me.cmbbalanzadigital.TabIndex = 266
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(132, 66)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(32, 26)
        Me.Button4.TabIndex = 265
        Me.Button4.Text = "..."
        Me.Button4.UseVisualStyleBackColor = True
        '
        'txtpuertobalanza
        '
        Me.txtpuertobalanza.Location = New System.Drawing.Point(60, 67)
        Me.txtpuertobalanza.Name = "txtpuertobalanza"
        Me.txtpuertobalanza.ReadOnly = True
        Me.txtpuertobalanza.Size = New System.Drawing.Size(71, 25)
        Me.txtpuertobalanza.TabIndex = 264
        Me.txtpuertobalanza.Text = "COM4"
        '
        'TabPage23
        '
        Me.TabPage23.Controls.Add(Me.gticket)
        Me.TabPage23.Controls.Add(Me.gtiketQR)
        Me.TabPage23.Location = New System.Drawing.Point(4, 22)
        Me.TabPage23.Name = "TabPage23"
        Me.TabPage23.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage23.Size = New System.Drawing.Size(722, 384)
        Me.TabPage23.TabIndex = 2
        Me.TabPage23.Text = "Tickets"
        Me.TabPage23.UseVisualStyleBackColor = True
        '
        'gticket
        '
        Me.gticket.Controls.Add(Me.Label246)
        Me.gticket.Controls.Add(Me.NuAutodesgloseB)
        Me.gticket.Controls.Add(Me.ChkLecturaBPesoDesglose)
        Me.gticket.Controls.Add(Me.LblTpassRut)
        Me.gticket.Controls.Add(Me.LBlTdatabase)
        Me.gticket.Controls.Add(Me.LblTserver)
        Me.gticket.Controls.Add(Me.LbldataserverTicket)
        Me.gticket.Controls.Add(Me.Label245)
        Me.gticket.Controls.Add(Me.BtnConfig)
        Me.gticket.Controls.Add(Me.Label130)
        Me.gticket.Controls.Add(Me.Label136)
        Me.gticket.Controls.Add(Me.Chkdesglosa)
        Me.gticket.Enabled = False
        Me.gticket.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gticket.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gticket.Location = New System.Drawing.Point(6, 6)
        Me.gticket.Name = "gticket"
        Me.gticket.Size = New System.Drawing.Size(248, 372)
        Me.gticket.TabIndex = 318
        Me.gticket.TabStop = False
        Me.gticket.Text = "Ticket Desglosado"
        '
        'Label246
        '
        Me.Label246.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.Label246.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label246.Location = New System.Drawing.Point(79, 248)
        Me.Label246.Name = "Label246"
        Me.Label246.Size = New System.Drawing.Size(169, 24)
        Me.Label246.TabIndex = 320
        Me.Label246.Text = "Activa la función de lectura de ticket cuando comience con estos digitos"
        '
        'NuAutodesgloseB
        '
        Me.NuAutodesgloseB.Location = New System.Drawing.Point(22, 247)
        Me.NuAutodesgloseB.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NuAutodesgloseB.Name = "NuAutodesgloseB"
        Me.NuAutodesgloseB.Size = New System.Drawing.Size(51, 25)
        Me.NuAutodesgloseB.TabIndex = 319
        Me.NuAutodesgloseB.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'ChkLecturaBPesoDesglose
        '
        Me.ChkLecturaBPesoDesglose.AutoSize = True
        Me.ChkLecturaBPesoDesglose.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLecturaBPesoDesglose.ForeColor = System.Drawing.Color.Black
        Me.ChkLecturaBPesoDesglose.Location = New System.Drawing.Point(22, 220)
        Me.ChkLecturaBPesoDesglose.Name = "ChkLecturaBPesoDesglose"
        Me.ChkLecturaBPesoDesglose.Size = New System.Drawing.Size(203, 21)
        Me.ChkLecturaBPesoDesglose.TabIndex = 318
        Me.ChkLecturaBPesoDesglose.Text = "Lectura por primeros digitos"
        Me.ChkLecturaBPesoDesglose.UseVisualStyleBackColor = True
        '
        'LblTpassRut
        '
        Me.LblTpassRut.AutoSize = True
        Me.LblTpassRut.ForeColor = System.Drawing.Color.Maroon
        Me.LblTpassRut.Location = New System.Drawing.Point(168, 193)
        Me.LblTpassRut.Name = "LblTpassRut"
        Me.LblTpassRut.Size = New System.Drawing.Size(36, 17)
        Me.LblTpassRut.TabIndex = 317
        Me.LblTpassRut.Text = "<PASSWORD>"
        Me.LblTpassRut.Visible = False
        '
        'LBlTdatabase
        '
        Me.LBlTdatabase.AutoSize = True
        Me.LBlTdatabase.ForeColor = System.Drawing.Color.Maroon
        Me.LBlTdatabase.Location = New System.Drawing.Point(168, 176)
        Me.LBlTdatabase.Name = "LBlTdatabase"
        Me.LBlTdatabase.Size = New System.Drawing.Size(75, 17)
        Me.LBlTdatabase.TabIndex = 316
        Me.LBlTdatabase.Text = "Cas_Report"
        Me.LBlTdatabase.Visible = False
        '
        'LblTserver
        '
        Me.LblTserver.AutoSize = True
        Me.LblTserver.ForeColor = System.Drawing.Color.Maroon
        Me.LblTserver.Location = New System.Drawing.Point(168, 159)
        Me.LblTserver.Name = "LblTserver"
        Me.LblTserver.Size = New System.Drawing.Size(54, 17)
        Me.LblTserver.TabIndex = 314
        Me.LblTserver.Text = "Default"
        Me.LblTserver.Visible = False
        '
        'LbldataserverTicket
        '
        Me.LbldataserverTicket.AutoSize = True
        Me.LbldataserverTicket.ForeColor = System.Drawing.Color.Maroon
        Me.LbldataserverTicket.Location = New System.Drawing.Point(18, 65)
        Me.LbldataserverTicket.Name = "LbldataserverTicket"
        Me.LbldataserverTicket.Size = New System.Drawing.Size(89, 17)
        Me.LbldataserverTicket.TabIndex = 313
        Me.LbldataserverTicket.Text = "Sin Conexión"
        '
        'Label245
        '
        Me.Label245.AutoSize = True
        Me.Label245.Location = New System.Drawing.Point(18, 159)
        Me.Label245.Name = "Label245"
        Me.Label245.Size = New System.Drawing.Size(74, 17)
        Me.Label245.TabIndex = 302
        Me.Label245.Text = "Configurar"
        '
        'BtnConfig
        '
        Me.BtnConfig.Location = New System.Drawing.Point(20, 179)
        Me.BtnConfig.Name = "BtnConfig"
        Me.BtnConfig.Size = New System.Drawing.Size(133, 27)
        Me.BtnConfig.TabIndex = 301
        Me.BtnConfig.Text = "..."
        Me.BtnConfig.UseVisualStyleBackColor = True
        '
        'Label130
        '
        Me.Label130.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label130.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label130.Location = New System.Drawing.Point(18, 93)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(146, 62)
        Me.Label130.TabIndex = 297
        Me.Label130.Text = "Valido solo para Balanzas que generan un Ticket desglosado en base de datos"
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.Location = New System.Drawing.Point(17, 43)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(119, 17)
        Me.Label136.TabIndex = 267
        Me.Label136.Text = "Datos de Servidor"
        '
        'Chkdesglosa
        '
        Me.Chkdesglosa.AutoSize = True
        Me.Chkdesglosa.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chkdesglosa.ForeColor = System.Drawing.Color.Black
        Me.Chkdesglosa.Location = New System.Drawing.Point(20, 22)
        Me.Chkdesglosa.Name = "Chkdesglosa"
        Me.Chkdesglosa.Size = New System.Drawing.Size(70, 21)
        Me.Chkdesglosa.TabIndex = 262
        Me.Chkdesglosa.Text = "Activar"
        Me.Chkdesglosa.UseVisualStyleBackColor = True
        '
        'gtiketQR
        '
        Me.gtiketQR.Controls.Add(Me.Label270)
        Me.gtiketQR.Controls.Add(Me.Label271)
        Me.gtiketQR.Controls.Add(Me.cmbCharacLineBal)
        Me.gtiketQR.Controls.Add(Me.Label249)
        Me.gtiketQR.Controls.Add(Me.Label248)
        Me.gtiketQR.Controls.Add(Me.Label216)
        Me.gtiketQR.Controls.Add(Me.chkactivarqr)
        Me.gtiketQR.Controls.Add(Me.Label217)
        Me.gtiketQR.Controls.Add(Me.nhasta1)
        Me.gtiketQR.Controls.Add(Me.Label218)
        Me.gtiketQR.Controls.Add(Me.chasta1)
        Me.gtiketQR.Controls.Add(Me.Label219)
        Me.gtiketQR.Controls.Add(Me.ndesde1)
        Me.gtiketQR.Controls.Add(Me.Label220)
        Me.gtiketQR.Controls.Add(Me.Label221)
        Me.gtiketQR.Controls.Add(Me.cdesde1)
        Me.gtiketQR.Controls.Add(Me.Label222)
        Me.gtiketQR.Controls.Add(Me.Label215)
        Me.gtiketQR.Enabled = False
        Me.gtiketQR.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gtiketQR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gtiketQR.Location = New System.Drawing.Point(260, 6)
        Me.gtiketQR.Name = "gtiketQR"
        Me.gtiketQR.Size = New System.Drawing.Size(438, 372)
        Me.gtiketQR.TabIndex = 319
        Me.gtiketQR.TabStop = False
        Me.gtiketQR.Text = "Ticket Inteligente QR"
        '
        'Label270
        '
        Me.Label270.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label270.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label270.Location = New System.Drawing.Point(18, 260)
        Me.Label270.Name = "Label270"
        Me.Label270.Size = New System.Drawing.Size(396, 40)
        Me.Label270.TabIndex = 329
        Me.Label270.Text = "Para diferenciar cada linea se determina un Separador, por lo general es Enter, s" & _
    "in embargo puede definirse otro caracter."
        Me.Label270.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label271
        '
        Me.Label271.AutoSize = True
        Me.Label271.ForeColor = System.Drawing.Color.Gray
        Me.Label271.Location = New System.Drawing.Point(121, 235)
        Me.Label271.Name = "Label271"
        Me.Label271.Size = New System.Drawing.Size(263, 17)
        Me.Label271.TabIndex = 330
        Me.Label271.Text = "Caracter de Avance de Linea en Ticket QR"
        '
        'cmbCharacLineBal
        '
        Me.cmbCharacLineBal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCharacLineBal.FormattingEnabled = True
        Me.cmbCharacLineBal.Location = New System.Drawing.Point(21, 232)
        Me.cmbCharacLineBal.Name = "cmbCharacLineBal"
        Me.cmbCharacLineBal.Size = New System.Drawing.Size(94, 25)
        Me.cmbCharacLineBal.TabIndex = 315
        '
        'Label249
        '
        Me.Label249.BackColor = System.Drawing.Color.Maroon
        Me.Label249.ForeColor = System.Drawing.Color.Maroon
        Me.Label249.Location = New System.Drawing.Point(179, 93)
        Me.Label249.Name = "Label249"
        Me.Label249.Size = New System.Drawing.Size(4, 52)
        Me.Label249.TabIndex = 314
        '
        'Label248
        '
        Me.Label248.BackColor = System.Drawing.Color.Maroon
        Me.Label248.ForeColor = System.Drawing.Color.Maroon
        Me.Label248.Location = New System.Drawing.Point(28, 93)
        Me.Label248.Name = "Label248"
        Me.Label248.Size = New System.Drawing.Size(4, 52)
        Me.Label248.TabIndex = 313
        '
        'Label216
        '
        Me.Label216.AutoSize = True
        Me.Label216.ForeColor = System.Drawing.Color.Maroon
        Me.Label216.Location = New System.Drawing.Point(16, 48)
        Me.Label216.Name = "Label216"
        Me.Label216.Size = New System.Drawing.Size(285, 17)
        Me.Label216.TabIndex = 312
        Me.Label216.Text = "Configuración por Linea (Omitiendo Totales)"
        '
        'chkactivarqr
        '
        Me.chkactivarqr.AutoSize = True
        Me.chkactivarqr.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkactivarqr.ForeColor = System.Drawing.Color.Black
        Me.chkactivarqr.Location = New System.Drawing.Point(19, 24)
        Me.chkactivarqr.Name = "chkactivarqr"
        Me.chkactivarqr.Size = New System.Drawing.Size(70, 21)
        Me.chkactivarqr.TabIndex = 311
        Me.chkactivarqr.Text = "Activar"
        Me.chkactivarqr.UseVisualStyleBackColor = True
        '
        'Label217
        '
        Me.Label217.AutoSize = True
        Me.Label217.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label217.Location = New System.Drawing.Point(246, 126)
        Me.Label217.Name = "Label217"
        Me.Label217.Size = New System.Drawing.Size(65, 13)
        Me.Label217.TabIndex = 310
        Me.Label217.Text = "Max. Digitos"
        '
        'nhasta1
        '
        Me.nhasta1.Location = New System.Drawing.Point(189, 120)
        Me.nhasta1.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nhasta1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nhasta1.Name = "nhasta1"
        Me.nhasta1.Size = New System.Drawing.Size(51, 25)
        Me.nhasta1.TabIndex = 309
        Me.nhasta1.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label218
        '
        Me.Label218.AutoSize = True
        Me.Label218.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label218.Location = New System.Drawing.Point(95, 127)
        Me.Label218.Name = "Label218"
        Me.Label218.Size = New System.Drawing.Size(65, 13)
        Me.Label218.TabIndex = 308
        Me.Label218.Text = "Max. Digitos"
        '
        'chasta1
        '
        Me.chasta1.Location = New System.Drawing.Point(38, 120)
        Me.chasta1.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.chasta1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.chasta1.Name = "chasta1"
        Me.chasta1.Size = New System.Drawing.Size(51, 25)
        Me.chasta1.TabIndex = 307
        Me.chasta1.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label219
        '
        Me.Label219.AutoSize = True
        Me.Label219.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label219.Location = New System.Drawing.Point(246, 101)
        Me.Label219.Name = "Label219"
        Me.Label219.Size = New System.Drawing.Size(47, 13)
        Me.Label219.TabIndex = 306
        Me.Label219.Text = "Inicia en"
        '
        'ndesde1
        '
        Me.ndesde1.Location = New System.Drawing.Point(189, 96)
        Me.ndesde1.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.ndesde1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ndesde1.Name = "ndesde1"
        Me.ndesde1.Size = New System.Drawing.Size(51, 25)
        Me.ndesde1.TabIndex = 305
        Me.ndesde1.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'Label220
        '
        Me.Label220.AutoSize = True
        Me.Label220.ForeColor = System.Drawing.Color.Gray
        Me.Label220.Location = New System.Drawing.Point(179, 72)
        Me.Label220.Name = "Label220"
        Me.Label220.Size = New System.Drawing.Size(178, 17)
        Me.Label220.TabIndex = 304
        Me.Label220.Text = "Tamaño de Peso (Cantidad)"
        '
        'Label221
        '
        Me.Label221.AutoSize = True
        Me.Label221.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label221.Location = New System.Drawing.Point(95, 101)
        Me.Label221.Name = "Label221"
        Me.Label221.Size = New System.Drawing.Size(47, 13)
        Me.Label221.TabIndex = 303
        Me.Label221.Text = "Inicia en"
        '
        'cdesde1
        '
        Me.cdesde1.Location = New System.Drawing.Point(38, 93)
        Me.cdesde1.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.cdesde1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.cdesde1.Name = "cdesde1"
        Me.cdesde1.Size = New System.Drawing.Size(51, 25)
        Me.cdesde1.TabIndex = 302
        Me.cdesde1.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label222
        '
        Me.Label222.AutoSize = True
        Me.Label222.ForeColor = System.Drawing.Color.Gray
        Me.Label222.Location = New System.Drawing.Point(18, 72)
        Me.Label222.Name = "Label222"
        Me.Label222.Size = New System.Drawing.Size(124, 17)
        Me.Label222.TabIndex = 301
        Me.Label222.Text = "Tamaño de Código"
        '
        'Label215
        '
        Me.Label215.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label215.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label215.Location = New System.Drawing.Point(16, 159)
        Me.Label215.Name = "Label215"
        Me.Label215.Size = New System.Drawing.Size(374, 47)
        Me.Label215.TabIndex = 297
        Me.Label215.Text = "Válido solo para Balanzas que generan un Ticket explicito y compuesto con un Códi" & _
    "go QR y los datos de Productos y medidas."
        Me.Label215.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbldisposi
        '
        Me.lbldisposi.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.lbldisposi.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbldisposi.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lbldisposi.ForeColor = System.Drawing.Color.White
        Me.lbldisposi.Location = New System.Drawing.Point(3, 3)
        Me.lbldisposi.Name = "lbldisposi"
        Me.lbldisposi.Size = New System.Drawing.Size(730, 20)
        Me.lbldisposi.TabIndex = 313
        Me.lbldisposi.Text = "Dispositivos Locales (Afecta solo a este Equipo)"
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.Label273)
        Me.TabPage10.Controls.Add(Me.cmbEquipoDefault)
        Me.TabPage10.Controls.Add(Me.Label161)
        Me.TabPage10.Controls.Add(Me.ChkBiometricoNo)
        Me.TabPage10.Controls.Add(Me.LinkLabel4)
        Me.TabPage10.Controls.Add(Me.chkmnotifica)
        Me.TabPage10.Controls.Add(Me.Btninterc)
        Me.TabPage10.Controls.Add(Me.Label115)
        Me.TabPage10.Controls.Add(Me.Label176)
        Me.TabPage10.Controls.Add(Me.cmbmodulointer)
        Me.TabPage10.Controls.Add(Me.Label177)
        Me.TabPage10.Controls.Add(Me.chknomasclave)
        Me.TabPage10.Controls.Add(Me.Label166)
        Me.TabPage10.Controls.Add(Me.Label165)
        Me.TabPage10.Controls.Add(Me.Label164)
        Me.TabPage10.Controls.Add(Me.chkpreciof7)
        Me.TabPage10.Controls.Add(Me.chkyesf2)
        Me.TabPage10.Controls.Add(Me.chkvacio3)
        Me.TabPage10.Controls.Add(Me.lblopciones1)
        Me.TabPage10.Controls.Add(Me.Label103)
        Me.TabPage10.Controls.Add(Me.Chkeste2)
        Me.TabPage10.Controls.Add(Me.ChkSelEmpresaStart)
        Me.TabPage10.Controls.Add(Me.chkYesF4)
        Me.TabPage10.Controls.Add(Me.chkfacturaraqui)
        Me.TabPage10.Controls.Add(Me.chkstartday)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(736, 436)
        Me.TabPage10.TabIndex = 9
        Me.TabPage10.Text = "Opciones"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'Label273
        '
        Me.Label273.AutoSize = True
        Me.Label273.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label273.ForeColor = System.Drawing.Color.Gray
        Me.Label273.Location = New System.Drawing.Point(363, 227)
        Me.Label273.Name = "Label273"
        Me.Label273.Size = New System.Drawing.Size(199, 17)
        Me.Label273.TabIndex = 474
        Me.Label273.Text = "Nombre de Equipo por defecto"
        '
        'cmbEquipoDefault
        '
        Me.cmbEquipoDefault.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEquipoDefault.Enabled = False
        Me.cmbEquipoDefault.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.cmbEquipoDefault.FormattingEnabled = True
        Me.cmbEquipoDefault.Location = New System.Drawing.Point(378, 250)
        Me.cmbEquipoDefault.Name = "cmbEquipoDefault"
        Me.cmbEquipoDefault.Size = New System.Drawing.Size(261, 25)
        Me.cmbEquipoDefault.TabIndex = 472
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label161.ForeColor = System.Drawing.Color.Maroon
        Me.Label161.Location = New System.Drawing.Point(151, 76)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(131, 15)
        Me.Label161.TabIndex = 471
        Me.Label161.Text = "*** Limitado por el Plan"
        Me.Label161.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkBiometricoNo
        '
        Me.ChkBiometricoNo.AutoSize = True
        Me.ChkBiometricoNo.Enabled = False
        Me.ChkBiometricoNo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkBiometricoNo.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ChkBiometricoNo.Location = New System.Drawing.Point(30, 144)
        Me.ChkBiometricoNo.Name = "ChkBiometricoNo"
        Me.ChkBiometricoNo.Size = New System.Drawing.Size(308, 19)
        Me.ChkBiometricoNo.TabIndex = 470
        Me.ChkBiometricoNo.Text = "No solicitar Biometrico para funciones en este Equipo"
        Me.ChkBiometricoNo.UseVisualStyleBackColor = True
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel4.Location = New System.Drawing.Point(19, 328)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(189, 17)
        Me.LinkLabel4.TabIndex = 469
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Restaurar valores por defecto"
        '
        'chkmnotifica
        '
        Me.chkmnotifica.AutoSize = True
        Me.chkmnotifica.Enabled = False
        Me.chkmnotifica.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkmnotifica.Location = New System.Drawing.Point(376, 72)
        Me.chkmnotifica.Name = "chkmnotifica"
        Me.chkmnotifica.Size = New System.Drawing.Size(241, 19)
        Me.chkmnotifica.TabIndex = 335
        Me.chkmnotifica.Text = "Mostrar Notificaciones y Alertas al Iniciar"
        Me.chkmnotifica.UseVisualStyleBackColor = True
        '
        'Btninterc
        '
        Me.Btninterc.Enabled = False
        Me.Btninterc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btninterc.Location = New System.Drawing.Point(641, 170)
        Me.Btninterc.Name = "Btninterc"
        Me.Btninterc.Size = New System.Drawing.Size(40, 27)
        Me.Btninterc.TabIndex = 334
        Me.Btninterc.Text = "..."
        Me.Btninterc.UseVisualStyleBackColor = True
        '
        'Label115
        '
        Me.Label115.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.ForeColor = System.Drawing.Color.DimGray
        Me.Label115.Location = New System.Drawing.Point(373, 138)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(257, 30)
        Me.Label115.TabIndex = 333
        Me.Label115.Text = "Permite utilizar otro medio para generar un proceso distinto al proceso de ventas" & _
    " normal"
        '
        'Label176
        '
        Me.Label176.AutoSize = True
        Me.Label176.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label176.Location = New System.Drawing.Point(375, 176)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(49, 15)
        Me.Label176.TabIndex = 332
        Me.Label176.Text = "Módulo"
        '
        'cmbmodulointer
        '
        Me.cmbmodulointer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmodulointer.Enabled = False
        Me.cmbmodulointer.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.cmbmodulointer.FormattingEnabled = True
        Me.cmbmodulointer.Location = New System.Drawing.Point(430, 171)
        Me.cmbmodulointer.Name = "cmbmodulointer"
        Me.cmbmodulointer.Size = New System.Drawing.Size(209, 25)
        Me.cmbmodulointer.TabIndex = 331
        '
        'Label177
        '
        Me.Label177.AutoSize = True
        Me.Label177.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label177.ForeColor = System.Drawing.Color.Gray
        Me.Label177.Location = New System.Drawing.Point(363, 118)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(164, 17)
        Me.Label177.TabIndex = 330
        Me.Label177.Text = "Módulos Intercambiables"
        '
        'chknomasclave
        '
        Me.chknomasclave.AutoSize = True
        Me.chknomasclave.Enabled = False
        Me.chknomasclave.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chknomasclave.ForeColor = System.Drawing.Color.MidnightBlue
        Me.chknomasclave.Location = New System.Drawing.Point(30, 119)
        Me.chknomasclave.Name = "chknomasclave"
        Me.chknomasclave.Size = New System.Drawing.Size(303, 19)
        Me.chknomasclave.TabIndex = 324
        Me.chknomasclave.Text = "No solicitar contraseñas en este Equipo (Uso Seguro)"
        Me.chknomasclave.UseVisualStyleBackColor = True
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label166.ForeColor = System.Drawing.Color.Gray
        Me.Label166.Location = New System.Drawing.Point(19, 186)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(128, 17)
        Me.Label166.TabIndex = 322
        Me.Label166.Text = "Opciones en ventas"
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label165.ForeColor = System.Drawing.Color.Gray
        Me.Label165.Location = New System.Drawing.Point(363, 30)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(188, 17)
        Me.Label165.TabIndex = 321
        Me.Label165.Text = "Opciones de Funcionamiento"
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label164.ForeColor = System.Drawing.Color.Gray
        Me.Label164.Location = New System.Drawing.Point(19, 30)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(153, 17)
        Me.Label164.TabIndex = 320
        Me.Label164.Text = "Opciones de Protección"
        '
        'chkpreciof7
        '
        Me.chkpreciof7.AutoSize = True
        Me.chkpreciof7.Enabled = False
        Me.chkpreciof7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkpreciof7.Location = New System.Drawing.Point(30, 250)
        Me.chkpreciof7.Name = "chkpreciof7"
        Me.chkpreciof7.Size = New System.Drawing.Size(251, 19)
        Me.chkpreciof7.TabIndex = 319
        Me.chkpreciof7.Text = "Permitir Cambiar Precios (F7) desde Ventas"
        Me.chkpreciof7.UseVisualStyleBackColor = True
        '
        'chkyesf2
        '
        Me.chkyesf2.AutoSize = True
        Me.chkyesf2.Checked = True
        Me.chkyesf2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkyesf2.Enabled = False
        Me.chkyesf2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkyesf2.Location = New System.Drawing.Point(30, 228)
        Me.chkyesf2.Name = "chkyesf2"
        Me.chkyesf2.Size = New System.Drawing.Size(276, 19)
        Me.chkyesf2.TabIndex = 317
        Me.chkyesf2.Text = "Permitir Seleccionar Cantidad (F2) desde Ventas"
        Me.chkyesf2.UseVisualStyleBackColor = True
        '
        'chkvacio3
        '
        Me.chkvacio3.AutoSize = True
        Me.chkvacio3.Enabled = False
        Me.chkvacio3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkvacio3.Location = New System.Drawing.Point(744, 179)
        Me.chkvacio3.Name = "chkvacio3"
        Me.chkvacio3.Size = New System.Drawing.Size(364, 21)
        Me.chkvacio3.TabIndex = 316
        Me.chkvacio3.Text = "Permitir la impresión de una Orden de Entrega al facturar"
        Me.chkvacio3.UseVisualStyleBackColor = True
        Me.chkvacio3.Visible = False
        '
        'lblopciones1
        '
        Me.lblopciones1.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.lblopciones1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblopciones1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblopciones1.ForeColor = System.Drawing.Color.White
        Me.lblopciones1.Location = New System.Drawing.Point(0, 0)
        Me.lblopciones1.Name = "lblopciones1"
        Me.lblopciones1.Size = New System.Drawing.Size(736, 20)
        Me.lblopciones1.TabIndex = 313
        Me.lblopciones1.Text = "Opciones de Configuración Local (Afecta Solo a este Equipo)"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label103.Location = New System.Drawing.Point(214, 330)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(369, 15)
        Me.Label103.TabIndex = 301
        Me.Label103.Text = "NOTA: Las configuraciones realizadas aqui solo afectan a este equipo"
        '
        'Chkeste2
        '
        Me.Chkeste2.AutoSize = True
        Me.Chkeste2.Enabled = False
        Me.Chkeste2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chkeste2.Location = New System.Drawing.Point(376, 50)
        Me.Chkeste2.Name = "Chkeste2"
        Me.Chkeste2.Size = New System.Drawing.Size(208, 19)
        Me.Chkeste2.TabIndex = 298
        Me.Chkeste2.Text = "Utilizar tarjeta de Cuenta en Ventas"
        Me.Chkeste2.UseVisualStyleBackColor = True
        '
        'ChkSelEmpresaStart
        '
        Me.ChkSelEmpresaStart.AutoSize = True
        Me.ChkSelEmpresaStart.Enabled = False
        Me.ChkSelEmpresaStart.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkSelEmpresaStart.Location = New System.Drawing.Point(30, 94)
        Me.ChkSelEmpresaStart.Name = "ChkSelEmpresaStart"
        Me.ChkSelEmpresaStart.Size = New System.Drawing.Size(181, 19)
        Me.ChkSelEmpresaStart.TabIndex = 297
        Me.ChkSelEmpresaStart.Text = "Seleccionar Empresa al Inicio "
        Me.ChkSelEmpresaStart.UseVisualStyleBackColor = True
        '
        'chkYesF4
        '
        Me.chkYesF4.AutoSize = True
        Me.chkYesF4.Checked = True
        Me.chkYesF4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkYesF4.Enabled = False
        Me.chkYesF4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkYesF4.Location = New System.Drawing.Point(30, 206)
        Me.chkYesF4.Name = "chkYesF4"
        Me.chkYesF4.Size = New System.Drawing.Size(279, 19)
        Me.chkYesF4.TabIndex = 295
        Me.chkYesF4.Text = "Permitir Busqueda por Listado (F4) desde Ventas"
        Me.chkYesF4.UseVisualStyleBackColor = True
        '
        'chkfacturaraqui
        '
        Me.chkfacturaraqui.AutoSize = True
        Me.chkfacturaraqui.Checked = True
        Me.chkfacturaraqui.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkfacturaraqui.Enabled = False
        Me.chkfacturaraqui.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkfacturaraqui.Location = New System.Drawing.Point(30, 72)
        Me.chkfacturaraqui.Name = "chkfacturaraqui"
        Me.chkfacturaraqui.Size = New System.Drawing.Size(115, 19)
        Me.chkfacturaraqui.TabIndex = 294
        Me.chkfacturaraqui.Text = "Permitir facturar "
        Me.chkfacturaraqui.UseVisualStyleBackColor = True
        '
        'chkstartday
        '
        Me.chkstartday.AutoSize = True
        Me.chkstartday.Checked = True
        Me.chkstartday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkstartday.Enabled = False
        Me.chkstartday.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkstartday.Location = New System.Drawing.Point(30, 50)
        Me.chkstartday.Name = "chkstartday"
        Me.chkstartday.Size = New System.Drawing.Size(181, 19)
        Me.chkstartday.TabIndex = 293
        Me.chkstartday.Text = "Permitir Finalizar o Iniciar día "
        Me.chkstartday.UseVisualStyleBackColor = True
        '
        'Chkeste3
        '
        Me.Chkeste3.AutoSize = True
        Me.Chkeste3.Enabled = False
        Me.Chkeste3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chkeste3.Location = New System.Drawing.Point(161, 175)
        Me.Chkeste3.Name = "Chkeste3"
        Me.Chkeste3.Size = New System.Drawing.Size(306, 19)
        Me.Chkeste3.TabIndex = 299
        Me.Chkeste3.Text = "Permitir la impresión de Guía de Despacho al facturar"
        Me.Chkeste3.UseVisualStyleBackColor = True
        '
        'TabPageX
        '
        Me.TabPageX.Controls.Add(Me.Label153)
        Me.TabPageX.Controls.Add(Me.TxtUnidadTributaria)
        Me.TabPageX.Controls.Add(Me.lblmonedab)
        Me.TabPageX.Controls.Add(Me.lblmonedaa)
        Me.TabPageX.Controls.Add(Me.Label42)
        Me.TabPageX.Controls.Add(Me.btnmoneychangue)
        Me.TabPageX.Controls.Add(Me.Label213)
        Me.TabPageX.Controls.Add(Me.Label49)
        Me.TabPageX.Controls.Add(Me.Label7)
        Me.TabPageX.Controls.Add(Me.Label38)
        Me.TabPageX.Controls.Add(Me.chkSiPvpOtra)
        Me.TabPageX.Controls.Add(Me.cmbmoneda)
        Me.TabPageX.Controls.Add(Me.Label47)
        Me.TabPageX.Controls.Add(Me.Label50)
        Me.TabPageX.Controls.Add(Me.lblidcontribuye)
        Me.TabPageX.Controls.Add(Me.Label41)
        Me.TabPageX.Controls.Add(Me.Label40)
        Me.TabPageX.Controls.Add(Me.Label39)
        Me.TabPageX.Controls.Add(Me.Label174)
        Me.TabPageX.Controls.Add(Me.Label173)
        Me.TabPageX.Controls.Add(Me.Label172)
        Me.TabPageX.Controls.Add(Me.Label98)
        Me.TabPageX.Controls.Add(Me.Label171)
        Me.TabPageX.Controls.Add(Me.lbltaxname)
        Me.TabPageX.Controls.Add(Me.lblmonesimbol1)
        Me.TabPageX.Controls.Add(Me.lblelifisc)
        Me.TabPageX.Controls.Add(Me.Label129)
        Me.TabPageX.Controls.Add(Me.Label126)
        Me.TabPageX.Controls.Add(Me.txtmireten)
        Me.TabPageX.Controls.Add(Me.lblidcountry)
        Me.TabPageX.Controls.Add(Me.Label63)
        Me.TabPageX.Controls.Add(Me.Label61)
        Me.TabPageX.Controls.Add(Me.lblformatoseimp)
        Me.TabPageX.Controls.Add(Me.Label102)
        Me.TabPageX.Controls.Add(Me.rbt2)
        Me.TabPageX.Controls.Add(Me.Label100)
        Me.TabPageX.Controls.Add(Me.rbt1)
        Me.TabPageX.Controls.Add(Me.cmbcountry)
        Me.TabPageX.Controls.Add(Me.Label60)
        Me.TabPageX.Controls.Add(Me.Nutotales)
        Me.TabPageX.Controls.Add(Me.txtiva3)

    End Sub


End Class
