<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class soporteDordaBex
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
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

    'NOTA: el Diseñador de Windws Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(soporteDordaBex))
        Me.Label113 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.lblerror = New System.Windows.Forms.Label()
        Me.cmblist1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btntroble = New System.Windows.Forms.Button()
        Me.lblsolución = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtcase = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btninter = New System.Windows.Forms.Button()
        Me._Label1_5 = New System.Windows.Forms.Label()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label113
        '
        Me.Label113.BackColor = System.Drawing.Color.SteelBlue
        Me.Label113.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.ForeColor = System.Drawing.Color.White
        Me.Label113.Location = New System.Drawing.Point(3, 0)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(486, 27)
        Me.Label113.TabIndex = 114
        Me.Label113.Text = "Soporte sobre casos y fallas comunes"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.lblerror)
        Me.GroupBox6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(15, 91)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox6.Size = New System.Drawing.Size(474, 110)
        Me.GroupBox6.TabIndex = 213
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Descripción de Error"
        '
        'lblerror
        '
        Me.lblerror.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblerror.ForeColor = System.Drawing.Color.Red
        Me.lblerror.Location = New System.Drawing.Point(10, 22)
        Me.lblerror.Name = "lblerror"
        Me.lblerror.Size = New System.Drawing.Size(458, 84)
        Me.lblerror.TabIndex = 92
        Me.lblerror.Text = "Lista de Posibles Fallas y errores / Soporte"
        '
        'cmblist1
        '
        Me.cmblist1.FormattingEnabled = True
        Me.cmblist1.Location = New System.Drawing.Point(12, 58)
        Me.cmblist1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmblist1.Name = "cmblist1"
        Me.cmblist1.Size = New System.Drawing.Size(474, 25)
        Me.cmblist1.Sorted = True
        Me.cmblist1.TabIndex = 90
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(258, 17)
        Me.Label1.TabIndex = 91
        Me.Label1.Text = "Lista de Posibles Fallas y errores / Soporte"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btntroble)
        Me.GroupBox1.Controls.Add(Me.lblsolución)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(11, 201)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(474, 161)
        Me.GroupBox1.TabIndex = 214
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Solución"
        '
        'btntroble
        '
        Me.btntroble.Enabled = False
        Me.btntroble.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btntroble.Image = My.Resources.Resources.cog_error
        Me.btntroble.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btntroble.Location = New System.Drawing.Point(353, 78)
        Me.btntroble.Name = "btntroble"
        Me.btntroble.Size = New System.Drawing.Size(115, 63)
        Me.btntroble.TabIndex = 323
        Me.btntroble.Text = "Corregir Problema!"
        Me.btntroble.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btntroble.UseVisualStyleBackColor = True
        '
        'lblsolución
        '
        Me.lblsolución.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsolución.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblsolución.Location = New System.Drawing.Point(10, 22)
        Me.lblsolución.Name = "lblsolución"
        Me.lblsolución.Size = New System.Drawing.Size(337, 135)
        Me.lblsolución.TabIndex = 324
        Me.lblsolución.Text = "Lista de Posibles Fallas y errores / Soporte"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.cmblist1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.GroupBox6)
        Me.Panel1.Controls.Add(Me.Label113)
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(1, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(493, 366)
        Me.Panel1.TabIndex = 216
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txtcase)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.btninter)
        Me.Panel2.Controls.Add(Me._Label1_5)
        Me.Panel2.Enabled = False
        Me.Panel2.Location = New System.Drawing.Point(26, 374)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(500, 408)
        Me.Panel2.TabIndex = 217
        '
        'txtcase
        '
        Me.txtcase.Location = New System.Drawing.Point(244, 193)
        Me.txtcase.Name = "txtcase"
        Me.txtcase.Size = New System.Drawing.Size(141, 25)
        Me.txtcase.TabIndex = 80
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Location = New System.Drawing.Point(87, 198)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(148, 20)
        Me.Label3.TabIndex = 79
        Me.Label3.Text = "Clave Distribuidor"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Location = New System.Drawing.Point(241, 166)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(148, 20)
        Me.Label2.TabIndex = 78
        Me.Label2.Text = "Registro Fiscal"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(196, 25)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(119, 88)
        Me.PictureBox1.TabIndex = 77
        Me.PictureBox1.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(129, 125)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(242, 24)
        Me.Label10.TabIndex = 76
        Me.Label10.Text = "Validación de Producto"
        '
        'btninter
        '
        Me.btninter.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btninter.ForeColor = System.Drawing.Color.Blue
        Me.btninter.Location = New System.Drawing.Point(102, 251)
        Me.btninter.Name = "btninter"
        Me.btninter.Size = New System.Drawing.Size(304, 43)
        Me.btninter.TabIndex = 57
        Me.btninter.Text = "&Continuar"
        Me.btninter.UseVisualStyleBackColor = True
        '
        '_Label1_5
        '
        Me._Label1_5.BackColor = System.Drawing.Color.Transparent
        Me._Label1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Label1_5.Location = New System.Drawing.Point(87, 166)
        Me._Label1_5.Name = "_Label1_5"
        Me._Label1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_5.Size = New System.Drawing.Size(148, 20)
        Me._Label1_5.TabIndex = 61
        Me._Label1_5.Text = "Registro Fiscal"
        Me._Label1_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'soporteDordaBex
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(499, 385)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "soporteDordaBex"
        Me.Text = "Soporte"
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmblist1 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btntroble As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btninter As System.Windows.Forms.Button
    Public WithEvents _Label1_5 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblerror As System.Windows.Forms.Label
    Friend WithEvents lblsolución As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtcase As System.Windows.Forms.TextBox

End Class
