Partial Class MerchantOtp
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MerchantOtp))
Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
Me.txtanswer = New System.Windows.Forms.TextBox()
Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
Me.CmbPasarella = New System.Windows.Forms.ToolStripComboBox()
Me.tlcheck = New System.Windows.Forms.ToolStripButton()
Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
Me.tln1 = New System.Windows.Forms.ToolStripLabel()
Me.tlpuerto = New System.Windows.Forms.ToolStripLabel()
Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
Me.tlexecute = New System.Windows.Forms.ToolStripButton()
Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
Me.tlconfig = New System.Windows.Forms.ToolStripButton()
Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
Me.tlexit = New System.Windows.Forms.ToolStripButton()
Me.Panel1 = New System.Windows.Forms.Panel()
Me.Label6 = New System.Windows.Forms.Label()
Me.grpacciones = New System.Windows.Forms.GroupBox()
Me.Label7 = New System.Windows.Forms.Label()
Me.CMBTipopago = New System.Windows.Forms.ComboBox()
Me.Label3 = New System.Windows.Forms.Label()
Me.txtotroparametro = New System.Windows.Forms.TextBox()
Me.Label2 = New System.Windows.Forms.Label()
Me.lblreq2 = New System.Windows.Forms.Label()
Me.txtmontovalor1 = New System.Windows.Forms.TextBox()
Me.lblreq1 = New System.Windows.Forms.Label()
Me.Label131 = New System.Windows.Forms.Label()
Me.Label1 = New System.Windows.Forms.Label()
Me.cmbop = New System.Windows.Forms.ComboBox()
Me.Label73 = New System.Windows.Forms.Label()
Me.GroupBox1 = New System.Windows.Forms.GroupBox()
Me.Label5 = New System.Windows.Forms.Label()
Me.Label4 = New System.Windows.Forms.Label()
Me.pbanswer = New System.Windows.Forms.PictureBox()
Me.lblfuncion = New System.Windows.Forms.Label()
Me.MenuStrip1.SuspendLayout()
Me.TableLayoutPanel1.SuspendLayout()
Me.ToolStrip1.SuspendLayout()
Me.Panel1.SuspendLayout()
Me.grpacciones.SuspendLayout()
Me.GroupBox1.SuspendLayout()
CType(Me.pbanswer, System.ComponentModel.ISupportInitialize).BeginInit()
Me.SuspendLayout()
'
'MenuStrip1
'
Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
Me.MenuStrip1.Name = "MenuStrip1"
Me.MenuStrip1.Size = New System.Drawing.Size(586, 24)
Me.MenuStrip1.TabIndex = 10
Me.MenuStrip1.Text = "MenuStrip1"
'
'ArchivoToolStripMenuItem
'
Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalirToolStripMenuItem})
Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
Me.ArchivoToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
Me.ArchivoToolStripMenuItem.Text = "&Archivo"
'
'SalirToolStripMenuItem
'
Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
Me.SalirToolStripMenuItem.Text = "&Salir"
'
'TableLayoutPanel1
'
Me.TableLayoutPanel1.ColumnCount = 1
Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
Me.TableLayoutPanel1.Controls.Add(Me.txtanswer, 0, 2)
Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1, 0, 0)
Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 24)
Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
Me.TableLayoutPanel1.RowCount = 3
Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 280.0!))
Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
Me.TableLayoutPanel1.Size = New System.Drawing.Size(586, 464)
Me.TableLayoutPanel1.TabIndex = 11
'
'txtanswer
'
Me.txtanswer.Dock = System.Windows.Forms.DockStyle.Fill
Me.txtanswer.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txtanswer.Location = New System.Drawing.Point(3, 321)
Me.txtanswer.Multiline = True
Me.txtanswer.Name = "txtanswer"
Me.txtanswer.ReadOnly = True
Me.txtanswer.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
Me.txtanswer.Size = New System.Drawing.Size(580, 140)
Me.txtanswer.TabIndex = 215
'
'ToolStrip1
'
Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CmbPasarella, Me.tlcheck, Me.ToolStripSeparator5, Me.tln1, Me.tlpuerto, Me.ToolStripSeparator1, Me.tlexecute, Me.ToolStripSeparator6, Me.tlconfig, Me.ToolStripSeparator2, Me.tlexit})
Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
Me.ToolStrip1.Name = "ToolStrip1"
Me.ToolStrip1.Size = New System.Drawing.Size(586, 38)
Me.ToolStrip1.Stretch = True
Me.ToolStrip1.TabIndex = 213
Me.ToolStrip1.Text = "ToolStrip1"
'
'CmbPasarella
'
Me.CmbPasarella.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.CmbPasarella.Name = "CmbPasarella"
Me.CmbPasarella.Size = New System.Drawing.Size(120, 38)
'
'tlcheck
'
Me.tlcheck.Enabled = False
Me.tlcheck.Image = Global.Selvitix.My.Resources.Resources.computer_go
Me.tlcheck.ImageTransparentColor = System.Drawing.Color.Magenta
Me.tlcheck.Name = "tlcheck"
Me.tlcheck.Size = New System.Drawing.Size(84, 35)
Me.tlcheck.Text = "Verificar"
Me.tlcheck.ToolTipText = "Verificar Comunicación del Servicio"
'
'ToolStripSeparator5
'
Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 38)
'
'tln1
'
Me.tln1.ForeColor = System.Drawing.Color.Silver
Me.tln1.Name = "tln1"
Me.tln1.Size = New System.Drawing.Size(41, 35)
Me.tln1.Text = "Puerto"
'
'tlpuerto
'
Me.tlpuerto.ForeColor = System.Drawing.Color.DarkGray
Me.tlpuerto.Name = "tlpuerto"
Me.tlpuerto.Size = New System.Drawing.Size(31, 35)
Me.tlpuerto.Text = "8085"
'
'ToolStripSeparator1
'
Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 38)
'
'tlexecute
'
Me.tlexecute.Enabled = False
Me.tlexecute.Image = Global.Selvitix.My.Resources.Resources.accept
Me.tlexecute.ImageTransparentColor = System.Drawing.Color.Magenta
Me.tlexecute.Name = "tlexecute"
Me.tlexecute.Size = New System.Drawing.Size(129, 35)
Me.tlexecute.Text = "Ejecutar Función"
Me.tlexecute.ToolTipText = "Ejecuta la orden seleccionada"
'
'ToolStripSeparator6
'
Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 38)
'
'tlconfig
'
Me.tlconfig.Enabled = False
Me.tlconfig.Image = Global.Selvitix.My.Resources.Resources.cog_error
Me.tlconfig.ImageTransparentColor = System.Drawing.Color.Magenta
Me.tlconfig.Name = "tlconfig"
Me.tlconfig.Size = New System.Drawing.Size(99, 35)
Me.tlconfig.Text = "Configurar"
Me.tlconfig.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.tlconfig.ToolTipText = "Define parametros de configuración"
'
'ToolStripSeparator2
'
Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 38)
'
'tlexit
'
Me.tlexit.Image = Global.Selvitix.My.Resources.Resources.door_out
Me.tlexit.ImageTransparentColor = System.Drawing.Color.Magenta
Me.tlexit.Name = "tlexit"
Me.tlexit.Size = New System.Drawing.Size(36, 36)
Me.tlexit.ToolTipText = "Cerrar esta Ventana"
'
'Panel1
'
Me.Panel1.Controls.Add(Me.Label6)
Me.Panel1.Controls.Add(Me.grpacciones)
Me.Panel1.Controls.Add(Me.GroupBox1)
Me.Panel1.Controls.Add(Me.lblfuncion)
Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
Me.Panel1.Location = New System.Drawing.Point(3, 41)
Me.Panel1.Name = "Panel1"
Me.Panel1.Size = New System.Drawing.Size(580, 274)
Me.Panel1.TabIndex = 214
'
'Label6
'
Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
Me.Label6.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label6.ForeColor = System.Drawing.Color.White
Me.Label6.Location = New System.Drawing.Point(3, 0)
Me.Label6.Name = "Label6"
Me.Label6.Size = New System.Drawing.Size(91, 26)
Me.Label6.TabIndex = 334
Me.Label6.Text = "Función"
'
'grpacciones
'
Me.grpacciones.Controls.Add(Me.Label7)
Me.grpacciones.Controls.Add(Me.CMBTipopago)
Me.grpacciones.Controls.Add(Me.Label3)
Me.grpacciones.Controls.Add(Me.txtotroparametro)
Me.grpacciones.Controls.Add(Me.Label2)
Me.grpacciones.Controls.Add(Me.lblreq2)
Me.grpacciones.Controls.Add(Me.txtmontovalor1)
Me.grpacciones.Controls.Add(Me.lblreq1)
Me.grpacciones.Controls.Add(Me.Label131)
Me.grpacciones.Controls.Add(Me.Label1)
Me.grpacciones.Controls.Add(Me.cmbop)
Me.grpacciones.Controls.Add(Me.Label73)
Me.grpacciones.Enabled = False
Me.grpacciones.Location = New System.Drawing.Point(7, 31)
Me.grpacciones.Name = "grpacciones"
Me.grpacciones.Size = New System.Drawing.Size(372, 240)
Me.grpacciones.TabIndex = 333
Me.grpacciones.TabStop = False
Me.grpacciones.Text = "Acciones"
'
'Label7
'
Me.Label7.BackColor = System.Drawing.Color.Transparent
Me.Label7.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
Me.Label7.Location = New System.Drawing.Point(9, 161)
Me.Label7.Name = "Label7"
Me.Label7.Size = New System.Drawing.Size(94, 25)
Me.Label7.TabIndex = 330
Me.Label7.Text = "CI"
Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'CMBTipopago
'
Me.CMBTipopago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.CMBTipopago.Enabled = False
Me.CMBTipopago.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.CMBTipopago.FormattingEnabled = True
Me.CMBTipopago.Location = New System.Drawing.Point(109, 161)
Me.CMBTipopago.Name = "CMBTipopago"
Me.CMBTipopago.Size = New System.Drawing.Size(159, 25)
Me.CMBTipopago.TabIndex = 329
'
'Label3
'
Me.Label3.BackColor = System.Drawing.Color.Transparent
Me.Label3.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
Me.Label3.Location = New System.Drawing.Point(9, 128)
Me.Label3.Name = "Label3"
Me.Label3.Size = New System.Drawing.Size(94, 19)
Me.Label3.TabIndex = 325
Me.Label3.Text = "CI"
Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'txtotroparametro
'
Me.txtotroparametro.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txtotroparametro.Location = New System.Drawing.Point(109, 126)
Me.txtotroparametro.MaxLength = 50
Me.txtotroparametro.Name = "txtotroparametro"
Me.txtotroparametro.ReadOnly = True
Me.txtotroparametro.Size = New System.Drawing.Size(159, 29)
Me.txtotroparametro.TabIndex = 324
Me.txtotroparametro.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
'
'Label2
'
Me.Label2.BackColor = System.Drawing.Color.Transparent
Me.Label2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
Me.Label2.Location = New System.Drawing.Point(10, 94)
Me.Label2.Name = "Label2"
Me.Label2.Size = New System.Drawing.Size(94, 23)
Me.Label2.TabIndex = 323
Me.Label2.Text = "Cambio"
Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'lblreq2
'
Me.lblreq2.AutoSize = True
Me.lblreq2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
Me.lblreq2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
Me.lblreq2.Location = New System.Drawing.Point(274, 132)
Me.lblreq2.Name = "lblreq2"
Me.lblreq2.Size = New System.Drawing.Size(55, 15)
Me.lblreq2.TabIndex = 328
Me.lblreq2.Text = "Opcional"
'
'txtmontovalor1
'
Me.txtmontovalor1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txtmontovalor1.Location = New System.Drawing.Point(109, 91)
Me.txtmontovalor1.MaxLength = 12
Me.txtmontovalor1.Name = "txtmontovalor1"
Me.txtmontovalor1.ReadOnly = True
Me.txtmontovalor1.Size = New System.Drawing.Size(159, 29)
Me.txtmontovalor1.TabIndex = 322
Me.txtmontovalor1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
'
'lblreq1
'
Me.lblreq1.AutoSize = True
Me.lblreq1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
Me.lblreq1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
Me.lblreq1.Location = New System.Drawing.Point(274, 97)
Me.lblreq1.Name = "lblreq1"
Me.lblreq1.Size = New System.Drawing.Size(55, 15)
Me.lblreq1.TabIndex = 327
Me.lblreq1.Text = "Opcional"
'
'Label131
'
Me.Label131.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label131.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
Me.Label131.Location = New System.Drawing.Point(5, 203)
Me.Label131.Name = "Label131"
Me.Label131.Size = New System.Drawing.Size(361, 34)
Me.Label131.TabIndex = 326
Me.Label131.Text = "Defina los parametros necesarios y luego pulse en el botón *Ejecutar."
'
'Label1
'
Me.Label1.AutoSize = True
Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
Me.Label1.Location = New System.Drawing.Point(11, 64)
Me.Label1.Name = "Label1"
Me.Label1.Size = New System.Drawing.Size(148, 17)
Me.Label1.TabIndex = 321
Me.Label1.Text = "Parametros Necesarios"
'
'cmbop
'
Me.cmbop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.cmbop.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmbop.FormattingEnabled = True
Me.cmbop.Location = New System.Drawing.Point(14, 36)
Me.cmbop.Name = "cmbop"
Me.cmbop.Size = New System.Drawing.Size(335, 25)
Me.cmbop.TabIndex = 320
'
'Label73
'
Me.Label73.AutoSize = True
Me.Label73.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label73.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
Me.Label73.Location = New System.Drawing.Point(11, 16)
Me.Label73.Name = "Label73"
Me.Label73.Size = New System.Drawing.Size(202, 17)
Me.Label73.TabIndex = 319
Me.Label73.Text = "Seleccione la función a Ejecutar"
'
'GroupBox1
'
Me.GroupBox1.Controls.Add(Me.Label5)
Me.GroupBox1.Controls.Add(Me.Label4)
Me.GroupBox1.Controls.Add(Me.pbanswer)
Me.GroupBox1.Location = New System.Drawing.Point(385, 30)
Me.GroupBox1.Name = "GroupBox1"
Me.GroupBox1.Size = New System.Drawing.Size(185, 241)
Me.GroupBox1.TabIndex = 332
Me.GroupBox1.TabStop = False
Me.GroupBox1.Text = "Respuesta"
'
'Label5
'
Me.Label5.BackColor = System.Drawing.Color.DimGray
Me.Label5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label5.ForeColor = System.Drawing.Color.White
Me.Label5.Location = New System.Drawing.Point(6, 16)
Me.Label5.Name = "Label5"
Me.Label5.Size = New System.Drawing.Size(170, 29)
Me.Label5.TabIndex = 331
Me.Label5.Text = "Respuesta"
Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'Label4
'
Me.Label4.BackColor = System.Drawing.Color.WhiteSmoke
Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label4.Location = New System.Drawing.Point(6, 43)
Me.Label4.Name = "Label4"
Me.Label4.Size = New System.Drawing.Size(170, 70)
Me.Label4.TabIndex = 329
Me.Label4.Text = "Sin Respuesta"
Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'pbanswer
'
Me.pbanswer.BackgroundImage = Global.Selvitix.My.Resources.Resources.accept
Me.pbanswer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
Me.pbanswer.Location = New System.Drawing.Point(65, 133)
Me.pbanswer.Name = "pbanswer"
Me.pbanswer.Size = New System.Drawing.Size(60, 54)
Me.pbanswer.TabIndex = 330
Me.pbanswer.TabStop = False
'
'lblfuncion
'
Me.lblfuncion.BackColor = System.Drawing.Color.DarkOliveGreen
Me.lblfuncion.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblfuncion.ForeColor = System.Drawing.Color.White
Me.lblfuncion.Location = New System.Drawing.Point(94, 0)
Me.lblfuncion.Name = "lblfuncion"
Me.lblfuncion.Size = New System.Drawing.Size(482, 26)
Me.lblfuncion.TabIndex = 313
Me.lblfuncion.Text = "Datos de la Empresa"
'
'MerchantOtp
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.ClientSize = New System.Drawing.Size(586, 488)
Me.ControlBox = False
Me.Controls.Add(Me.TableLayoutPanel1)
Me.Controls.Add(Me.MenuStrip1)
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
Me.Name = "MerchantOtp"
Me.Text = "VposOtp"
Me.MenuStrip1.ResumeLayout(False)
Me.MenuStrip1.PerformLayout()
Me.TableLayoutPanel1.ResumeLayout(False)
Me.TableLayoutPanel1.PerformLayout()
Me.ToolStrip1.ResumeLayout(False)
Me.ToolStrip1.PerformLayout()
Me.Panel1.ResumeLayout(False)
Me.grpacciones.ResumeLayout(False)
Me.grpacciones.PerformLayout()
Me.GroupBox1.ResumeLayout(False)
CType(Me.pbanswer, System.ComponentModel.ISupportInitialize).EndInit()
Me.ResumeLayout(False)
Me.PerformLayout()

End Sub
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents tlcheck As ToolStripButton
    Friend WithEvents tlexecute As ToolStripButton
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents tlconfig As ToolStripButton
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents tlexit As ToolStripButton
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lblfuncion As Label
    Friend WithEvents Label73 As Label
    Friend WithEvents cmbop As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
End Class
