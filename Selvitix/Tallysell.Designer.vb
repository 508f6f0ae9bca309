<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tallysell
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Tallysell))
        Me.lbltalla = New System.Windows.Forms.Label()
        Me.cmbtalla = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblexiste = New System.Windows.Forms.Label()
        Me.lblcolor = New System.Windows.Forms.Label()
        Me.lblidcolor = New System.Windows.Forms.Label()
        Me.lblidtalla = New System.Windows.Forms.Label()
        Me.btnok = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtcant = New System.Windows.Forms.TextBox()
        Me.lblnameprod = New System.Windows.Forms.Label()
        Me.lblcodigoprod = New System.Windows.Forms.Label()
        Me.lblci = New System.Windows.Forms.Label()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.lblquanty = New System.Windows.Forms.Label()
        Me.cmbcolor1 = New System.Windows.Forms.ComboBox()
        Me.lblubica = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbltalla
        '
        Me.lbltalla.AutoSize = True
        Me.lbltalla.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltalla.Location = New System.Drawing.Point(47, 20)
        Me.lbltalla.Name = "lbltalla"
        Me.lbltalla.Size = New System.Drawing.Size(19, 21)
        Me.lbltalla.TabIndex = 226
        Me.lbltalla.Text = "0"
        Me.lbltalla.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbtalla
        '
        Me.cmbtalla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtalla.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtalla.FormattingEnabled = True
        Me.cmbtalla.Location = New System.Drawing.Point(3, 51)
        Me.cmbtalla.MaxLength = 10
        Me.cmbtalla.Name = "cmbtalla"
        Me.cmbtalla.Size = New System.Drawing.Size(115, 25)
        Me.cmbtalla.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(113, 17)
        Me.Label3.TabIndex = 224
        Me.Label3.Text = "Seleccione la Talla"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(123, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(119, 17)
        Me.Label6.TabIndex = 227
        Me.Label6.Text = "Seleccione el Color"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lblexiste)
        Me.GroupBox1.Controls.Add(Me.lblcolor)
        Me.GroupBox1.Controls.Add(Me.lbltalla)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(3, 80)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(360, 55)
        Me.GroupBox1.TabIndex = 229
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Resumen de Selección"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(72, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 17)
        Me.Label4.TabIndex = 238
        Me.Label4.Text = "Color"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 17)
        Me.Label1.TabIndex = 237
        Me.Label1.Text = "Talla"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(161, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 17)
        Me.Label2.TabIndex = 236
        Me.Label2.Text = "Existencia Disponible"
        '
        'lblexiste
        '
        Me.lblexiste.AutoSize = True
        Me.lblexiste.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblexiste.Location = New System.Drawing.Point(297, 20)
        Me.lblexiste.Name = "lblexiste"
        Me.lblexiste.Size = New System.Drawing.Size(19, 21)
        Me.lblexiste.TabIndex = 230
        Me.lblexiste.Text = "0"
        Me.lblexiste.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblcolor
        '
        Me.lblcolor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcolor.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcolor.Location = New System.Drawing.Point(117, 20)
        Me.lblcolor.Name = "lblcolor"
        Me.lblcolor.Size = New System.Drawing.Size(34, 21)
        Me.lblcolor.TabIndex = 228
        Me.lblcolor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblidcolor
        '
        Me.lblidcolor.AutoSize = True
        Me.lblidcolor.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidcolor.Location = New System.Drawing.Point(402, -2)
        Me.lblidcolor.Name = "lblidcolor"
        Me.lblidcolor.Size = New System.Drawing.Size(19, 21)
        Me.lblidcolor.TabIndex = 229
        Me.lblidcolor.Text = "0"
        Me.lblidcolor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblidcolor.Visible = False
        '
        'lblidtalla
        '
        Me.lblidtalla.AutoSize = True
        Me.lblidtalla.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidtalla.Location = New System.Drawing.Point(441, -1)
        Me.lblidtalla.Name = "lblidtalla"
        Me.lblidtalla.Size = New System.Drawing.Size(19, 21)
        Me.lblidtalla.TabIndex = 227
        Me.lblidtalla.Text = "0"
        Me.lblidtalla.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblidtalla.Visible = False
        '
        'btnok
        '
        Me.btnok.Enabled = False
        Me.btnok.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnok.Image = CType(resources.GetObject("btnok.Image"), System.Drawing.Image)
        Me.btnok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnok.Location = New System.Drawing.Point(369, 31)
        Me.btnok.Name = "btnok"
        Me.btnok.Size = New System.Drawing.Size(105, 48)
        Me.btnok.TabIndex = 4
        Me.btnok.Text = "&Agregar"
        Me.btnok.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnok.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(277, 31)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(86, 17)
        Me.Label17.TabIndex = 231
        Me.Label17.Text = "Cantidad"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcant
        '
        Me.txtcant.Enabled = False
        Me.txtcant.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcant.Location = New System.Drawing.Point(261, 51)
        Me.txtcant.MaxLength = 12
        Me.txtcant.Name = "txtcant"
        Me.txtcant.Size = New System.Drawing.Size(102, 25)
        Me.txtcant.TabIndex = 3
        Me.txtcant.Tag = "."
        Me.txtcant.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblnameprod
        '
        Me.lblnameprod.BackColor = System.Drawing.Color.Olive
        Me.lblnameprod.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnameprod.ForeColor = System.Drawing.Color.White
        Me.lblnameprod.Location = New System.Drawing.Point(154, -1)
        Me.lblnameprod.Name = "lblnameprod"
        Me.lblnameprod.Size = New System.Drawing.Size(328, 22)
        Me.lblnameprod.TabIndex = 234
        Me.lblnameprod.Text = "Tallas"
        Me.lblnameprod.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblcodigoprod
        '
        Me.lblcodigoprod.BackColor = System.Drawing.Color.Gray
        Me.lblcodigoprod.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcodigoprod.ForeColor = System.Drawing.Color.White
        Me.lblcodigoprod.Location = New System.Drawing.Point(-1, -1)
        Me.lblcodigoprod.Name = "lblcodigoprod"
        Me.lblcodigoprod.Size = New System.Drawing.Size(155, 22)
        Me.lblcodigoprod.TabIndex = 233
        Me.lblcodigoprod.Text = "Tallas y Colores"
        Me.lblcodigoprod.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblci
        '
        Me.lblci.AutoSize = True
        Me.lblci.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblci.Location = New System.Drawing.Point(13, -1)
        Me.lblci.Name = "lblci"
        Me.lblci.Size = New System.Drawing.Size(19, 21)
        Me.lblci.TabIndex = 235
        Me.lblci.Text = "0"
        Me.lblci.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblci.Visible = False
        '
        'btnexit
        '
        Me.btnexit.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnexit.Image = My.Resources.Resources.door_out
        Me.btnexit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnexit.Location = New System.Drawing.Point(369, 85)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(105, 50)
        Me.btnexit.TabIndex = 236
        Me.btnexit.Text = "&Salir"
        Me.btnexit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnexit.UseVisualStyleBackColor = True
        '
        'lblquanty
        '
        Me.lblquanty.AutoSize = True
        Me.lblquanty.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblquanty.Location = New System.Drawing.Point(365, 0)
        Me.lblquanty.Name = "lblquanty"
        Me.lblquanty.Size = New System.Drawing.Size(19, 21)
        Me.lblquanty.TabIndex = 237
        Me.lblquanty.Text = "0"
        Me.lblquanty.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblquanty.Visible = False
        '
        'cmbcolor1
        '
        Me.cmbcolor1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcolor1.Enabled = False
        Me.cmbcolor1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbcolor1.FormattingEnabled = True
        Me.cmbcolor1.Location = New System.Drawing.Point(124, 51)
        Me.cmbcolor1.MaxLength = 20
        Me.cmbcolor1.Name = "cmbcolor1"
        Me.cmbcolor1.Size = New System.Drawing.Size(131, 25)
        Me.cmbcolor1.TabIndex = 238
        '
        'lblubica
        '
        Me.lblubica.AutoSize = True
        Me.lblubica.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblubica.Location = New System.Drawing.Point(328, -1)
        Me.lblubica.Name = "lblubica"
        Me.lblubica.Size = New System.Drawing.Size(19, 21)
        Me.lblubica.TabIndex = 239
        Me.lblubica.Text = "0"
        Me.lblubica.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblubica.Visible = False
        '
        'Tallysell
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(479, 143)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblubica)
        Me.Controls.Add(Me.cmbcolor1)
        Me.Controls.Add(Me.lblquanty)
        Me.Controls.Add(Me.btnexit)
        Me.Controls.Add(Me.lblci)
        Me.Controls.Add(Me.lblidcolor)
        Me.Controls.Add(Me.lblcodigoprod)
        Me.Controls.Add(Me.btnok)
        Me.Controls.Add(Me.lblidtalla)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtcant)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbtalla)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblnameprod)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Tallysell"
        Me.Text = "Tallas"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbltalla As Label
    Friend WithEvents cmbtalla As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents btnok As Button
    Friend WithEvents Label17 As Label
    Friend WithEvents txtcant As TextBox
    Friend WithEvents lblidcolor As Label
    Friend WithEvents lblcolor As Label
    Friend WithEvents lblidtalla As Label
    Friend WithEvents lblnameprod As Label
    Friend WithEvents lblcodigoprod As Label
    Friend WithEvents lblci As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents lblexiste As Label
    Friend WithEvents btnexit As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents lblquanty As Label
    Friend WithEvents cmbcolor1 As ComboBox
    Friend WithEvents lblubica As Label
End Class
