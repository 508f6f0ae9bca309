<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class tset_cheques
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(tset_cheques))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ImpresoraNormalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SlipImpresoraFiscalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdinforma = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.lblvinculacta = New System.Windows.Forms.Label()
        Me.txtnombre = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.nu1 = New System.Windows.Forms.NumericUpDown()
        Me.txtlugar = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtnro = New System.Windows.Forms.TextBox()
        Me.chkdeposita = New System.Windows.Forms.CheckBox()
        Me.chkendosable = New System.Windows.Forms.CheckBox()
        Me.txtobserva = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.txtmontocheq = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblidcta = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblenletras = New System.Windows.Forms.Label()
        Me.lblcuentan = New System.Windows.Forms.Label()
        Me.lbltitular = New System.Windows.Forms.Label()
        Me.lblbanconame = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.nu1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator3, Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripSeparator4, Me.cmdinforma, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(664, 39)
        Me.ToolStrip1.TabIndex = 10
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImpresoraNormalToolStripMenuItem, Me.SlipImpresoraFiscalToolStripMenuItem})
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(119, 36)
        Me.ToolStripButton1.Text = "Cheque Solo"
        Me.ToolStripButton1.ToolTipText = "Imprimir Cheque Solo"
        '
        'ImpresoraNormalToolStripMenuItem
        '
        Me.ImpresoraNormalToolStripMenuItem.Name = "ImpresoraNormalToolStripMenuItem"
        Me.ImpresoraNormalToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.ImpresoraNormalToolStripMenuItem.Text = "Impresora Normal"
        '
        'SlipImpresoraFiscalToolStripMenuItem
        '
        Me.SlipImpresoraFiscalToolStripMenuItem.Enabled = False
        Me.SlipImpresoraFiscalToolStripMenuItem.Name = "SlipImpresoraFiscalToolStripMenuItem"
        Me.SlipImpresoraFiscalToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.SlipImpresoraFiscalToolStripMenuItem.Text = "Slip Impresora Fiscal"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(184, 36)
        Me.ToolStripButton3.Text = "Paso 1 - Guia de Impresión"
        Me.ToolStripButton3.ToolTipText = "Imprimir Comprobante Guía  (donde se colocará el Cheque)"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(172, 36)
        Me.ToolStripButton4.Text = "Paso 2 - Cheque en Guía"
        Me.ToolStripButton4.ToolTipText = "Imprimir el Cheque sobre el comprobante Guia"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'cmdinforma
        '
        Me.cmdinforma.Enabled = False
        Me.cmdinforma.Image = CType(resources.GetObject("cmdinforma.Image"), System.Drawing.Image)
        Me.cmdinforma.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdinforma.Name = "cmdinforma"
        Me.cmdinforma.Size = New System.Drawing.Size(85, 36)
        Me.cmdinforma.Text = "Guardar"
        Me.cmdinforma.ToolTipText = "Registra el Cheque en la Conciliación"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.door_out
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(65, 36)
        Me.ToolStripButton2.Text = "Salir"
        Me.ToolStripButton2.ToolTipText = "Imprimir Cheque sobre comprobante Guia"
        '
        'lblvinculacta
        '
        Me.lblvinculacta.BackColor = System.Drawing.Color.Olive
        Me.lblvinculacta.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblvinculacta.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblvinculacta.ForeColor = System.Drawing.Color.White
        Me.lblvinculacta.Location = New System.Drawing.Point(0, 39)
        Me.lblvinculacta.Name = "lblvinculacta"
        Me.lblvinculacta.Size = New System.Drawing.Size(664, 23)
        Me.lblvinculacta.TabIndex = 119
        Me.lblvinculacta.Text = "Creacion de cheques"
        Me.lblvinculacta.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtnombre
        '
        Me.txtnombre.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnombre.FormattingEnabled = True
        Me.txtnombre.Location = New System.Drawing.Point(108, 101)
        Me.txtnombre.MaxLength = 120
        Me.txtnombre.Name = "txtnombre"
        Me.txtnombre.Size = New System.Drawing.Size(545, 25)
        Me.txtnombre.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(222, 131)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 17)
        Me.Label6.TabIndex = 144
        Me.Label6.Text = "Cheque #"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.DimGray
        Me.Label37.Location = New System.Drawing.Point(38, 78)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(294, 17)
        Me.Label37.TabIndex = 146
        Me.Label37.Text = "Espacios o Lineas antes de Imprimir en Cheques "
        '
        'nu1
        '
        Me.nu1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nu1.Location = New System.Drawing.Point(338, 74)
        Me.nu1.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nu1.Name = "nu1"
        Me.nu1.Size = New System.Drawing.Size(39, 25)
        Me.nu1.TabIndex = 9
        Me.nu1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtlugar
        '
        Me.txtlugar.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlugar.Location = New System.Drawing.Point(462, 128)
        Me.txtlugar.MaxLength = 30
        Me.txtlugar.Name = "txtlugar"
        Me.txtlugar.Size = New System.Drawing.Size(191, 25)
        Me.txtlugar.TabIndex = 5
        Me.txtlugar.Text = " ----------- >"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(415, 131)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(41, 17)
        Me.Label38.TabIndex = 143
        Me.Label38.Text = "Lugar"
        '
        'txtnro
        '
        Me.txtnro.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnro.Location = New System.Drawing.Point(292, 128)
        Me.txtnro.MaxLength = 15
        Me.txtnro.Name = "txtnro"
        Me.txtnro.Size = New System.Drawing.Size(117, 25)
        Me.txtnro.TabIndex = 4
        '
        'chkdeposita
        '
        Me.chkdeposita.AutoSize = True
        Me.chkdeposita.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkdeposita.Location = New System.Drawing.Point(409, 206)
        Me.chkdeposita.Name = "chkdeposita"
        Me.chkdeposita.Size = New System.Drawing.Size(244, 21)
        Me.chkdeposita.TabIndex = 8
        Me.chkdeposita.Text = "Solo para ser depositado en cuenta"
        Me.chkdeposita.UseVisualStyleBackColor = True
        '
        'chkendosable
        '
        Me.chkendosable.AutoSize = True
        Me.chkendosable.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkendosable.Location = New System.Drawing.Point(266, 206)
        Me.chkendosable.Name = "chkendosable"
        Me.chkendosable.Size = New System.Drawing.Size(112, 21)
        Me.chkendosable.TabIndex = 7
        Me.chkendosable.Text = "No Endosable"
        Me.chkendosable.UseVisualStyleBackColor = True
        '
        'txtobserva
        '
        Me.txtobserva.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtobserva.Location = New System.Drawing.Point(108, 156)
        Me.txtobserva.MaxLength = 120
        Me.txtobserva.Name = "txtobserva"
        Me.txtobserva.Size = New System.Drawing.Size(545, 25)
        Me.txtobserva.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(38, 159)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 17)
        Me.Label7.TabIndex = 141
        Me.Label7.Text = "Concepto"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(404, 74)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 23)
        Me.Label4.TabIndex = 140
        Me.Label4.Text = "Bs. "
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'date1
        '
        Me.date1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date1.Location = New System.Drawing.Point(108, 129)
        Me.date1.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(108, 25)
        Me.date1.TabIndex = 3
        '
        'txtmontocheq
        '
        Me.txtmontocheq.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmontocheq.Location = New System.Drawing.Point(493, 74)
        Me.txtmontocheq.MaxLength = 13
        Me.txtmontocheq.Name = "txtmontocheq"
        Me.txtmontocheq.Size = New System.Drawing.Size(160, 25)
        Me.txtmontocheq.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(61, 134)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 17)
        Me.Label3.TabIndex = 135
        Me.Label3.Text = "Fecha"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(27, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 17)
        Me.Label5.TabIndex = 132
        Me.Label5.Text = "Beneficiario"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(61, 207)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(185, 17)
        Me.Label1.TabIndex = 147
        Me.Label1.Text = "Información Adicional Impresa"
        '
        'lblidcta
        '
        Me.lblidcta.AutoSize = True
        Me.lblidcta.Location = New System.Drawing.Point(12, 45)
        Me.lblidcta.Name = "lblidcta"
        Me.lblidcta.Size = New System.Drawing.Size(13, 13)
        Me.lblidcta.TabIndex = 148
        Me.lblidcta.Text = "0"
        Me.lblidcta.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(23, 184)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 17)
        Me.Label2.TabIndex = 149
        Me.Label2.Text = "Cheque Por:"
        '
        'lblenletras
        '
        Me.lblenletras.AutoSize = True
        Me.lblenletras.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblenletras.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblenletras.Location = New System.Drawing.Point(108, 184)
        Me.lblenletras.Name = "lblenletras"
        Me.lblenletras.Size = New System.Drawing.Size(72, 15)
        Me.lblenletras.TabIndex = 150
        Me.lblenletras.Text = "Cheque Por:"
        '
        'lblcuentan
        '
        Me.lblcuentan.AutoSize = True
        Me.lblcuentan.Location = New System.Drawing.Point(31, 45)
        Me.lblcuentan.Name = "lblcuentan"
        Me.lblcuentan.Size = New System.Drawing.Size(13, 13)
        Me.lblcuentan.TabIndex = 151
        Me.lblcuentan.Text = "0"
        Me.lblcuentan.Visible = False
        '
        'lbltitular
        '
        Me.lbltitular.AutoSize = True
        Me.lbltitular.Location = New System.Drawing.Point(50, 45)
        Me.lbltitular.Name = "lbltitular"
        Me.lbltitular.Size = New System.Drawing.Size(13, 13)
        Me.lbltitular.TabIndex = 152
        Me.lbltitular.Text = "0"
        Me.lbltitular.Visible = False
        '
        'lblbanconame
        '
        Me.lblbanconame.AutoSize = True
        Me.lblbanconame.Location = New System.Drawing.Point(69, 45)
        Me.lblbanconame.Name = "lblbanconame"
        Me.lblbanconame.Size = New System.Drawing.Size(13, 13)
        Me.lblbanconame.TabIndex = 153
        Me.lblbanconame.Text = "0"
        Me.lblbanconame.Visible = False
        '
        'Chequeq
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(664, 239)
        Me.Controls.Add(Me.lblbanconame)
        Me.Controls.Add(Me.lbltitular)
        Me.Controls.Add(Me.lblcuentan)
        Me.Controls.Add(Me.lblenletras)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblidcta)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtnombre)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.nu1)
        Me.Controls.Add(Me.txtlugar)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.txtnro)
        Me.Controls.Add(Me.chkdeposita)
        Me.Controls.Add(Me.chkendosable)
        Me.Controls.Add(Me.txtobserva)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.date1)
        Me.Controls.Add(Me.txtmontocheq)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblvinculacta)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Chequeq"
        Me.Text = "Cheque"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.nu1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripButton1 As ToolStripDropDownButton
    Friend WithEvents ImpresoraNormalToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SlipImpresoraFiscalToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripButton3 As ToolStripButton
    Friend WithEvents ToolStripButton4 As ToolStripButton
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents cmdinforma As ToolStripButton
    Friend WithEvents lblvinculacta As Label
    Friend WithEvents txtnombre As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents nu1 As NumericUpDown
    Friend WithEvents txtlugar As TextBox
    Friend WithEvents Label38 As Label
    Friend WithEvents txtnro As TextBox
    Friend WithEvents chkdeposita As CheckBox
    Friend WithEvents chkendosable As CheckBox
    Friend WithEvents txtobserva As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents date1 As DateTimePicker
    Friend WithEvents txtmontocheq As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents ToolStripButton2 As ToolStripButton
    Friend WithEvents Label1 As Label
    Friend WithEvents lblidcta As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents lblenletras As Label
    Friend WithEvents lblcuentan As Label
    Friend WithEvents lbltitular As Label
    Friend WithEvents lblbanconame As Label
End Class
