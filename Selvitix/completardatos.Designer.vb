<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class completardatos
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
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cmbcountry = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbdeparta = New System.Windows.Forms.ComboBox()
        Me.lblcodcountry = New System.Windows.Forms.Label()
        Me.lblcoddeparta = New System.Windows.Forms.Label()
        Me.lblcodmunicp = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbmunicip = New System.Windows.Forms.ComboBox()
        Me.cmdok = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.lblaq = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        'Label24
        Me.Label24.BackColor = System.Drawing.Color.Olive
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(0, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(456, 25)
        Me.Label24.TabIndex = 145
        Me.Label24.Text = "Información Adicional de Cliente"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'cmbcountry
        Me.cmbcountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcountry.Enabled = False
        Me.cmbcountry.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbcountry.FormattingEnabled = True
        Me.cmbcountry.Location = New System.Drawing.Point(121, 37)
        Me.cmbcountry.MaxLength = 40
        Me.cmbcountry.Name = "cmbcountry"
        Me.cmbcountry.Size = New System.Drawing.Size(253, 28)
        Me.cmbcountry.TabIndex = 146
        'Label26
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(45, 37)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(74, 25)
        Me.Label26.TabIndex = 147
        Me.Label26.Text = "País"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label1
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(22, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 25)
        Me.Label1.TabIndex = 149
        Me.Label1.Text = "Departamento"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cmbdeparta
        Me.cmbdeparta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbdeparta.Enabled = False
        Me.cmbdeparta.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbdeparta.FormattingEnabled = True
        Me.cmbdeparta.Location = New System.Drawing.Point(121, 68)
        Me.cmbdeparta.MaxLength = 40
        Me.cmbdeparta.Name = "cmbdeparta"
        Me.cmbdeparta.Size = New System.Drawing.Size(253, 28)
        Me.cmbdeparta.TabIndex = 148
        'lblcodcountry
        Me.lblcodcountry.BackColor = System.Drawing.Color.Transparent
        Me.lblcodcountry.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcodcountry.ForeColor = System.Drawing.Color.Maroon
        Me.lblcodcountry.Location = New System.Drawing.Point(381, 38)
        Me.lblcodcountry.Name = "lblcodcountry"
        Me.lblcodcountry.Size = New System.Drawing.Size(51, 25)
        Me.lblcodcountry.TabIndex = 150
        Me.lblcodcountry.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'lblcoddeparta
        Me.lblcoddeparta.BackColor = System.Drawing.Color.Transparent
        Me.lblcoddeparta.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcoddeparta.ForeColor = System.Drawing.Color.Maroon
        Me.lblcoddeparta.Location = New System.Drawing.Point(381, 69)
        Me.lblcoddeparta.Name = "lblcoddeparta"
        Me.lblcoddeparta.Size = New System.Drawing.Size(51, 25)
        Me.lblcoddeparta.TabIndex = 151
        Me.lblcoddeparta.Text = "0"
        Me.lblcoddeparta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'lblcodmunicp
        Me.lblcodmunicp.BackColor = System.Drawing.Color.Transparent
        Me.lblcodmunicp.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcodmunicp.ForeColor = System.Drawing.Color.Maroon
        Me.lblcodmunicp.Location = New System.Drawing.Point(380, 100)
        Me.lblcodmunicp.Name = "lblcodmunicp"
        Me.lblcodmunicp.Size = New System.Drawing.Size(51, 25)
        Me.lblcodmunicp.TabIndex = 154
        Me.lblcodmunicp.Text = "0"
        Me.lblcodmunicp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label5
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(22, 99)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 25)
        Me.Label5.TabIndex = 153
        Me.Label5.Text = "Municipio"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cmbmunicip
        Me.cmbmunicip.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmunicip.Enabled = False
        Me.cmbmunicip.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbmunicip.FormattingEnabled = True
        Me.cmbmunicip.Location = New System.Drawing.Point(121, 99)
        Me.cmbmunicip.MaxLength = 40
        Me.cmbmunicip.Name = "cmbmunicip"
        Me.cmbmunicip.Size = New System.Drawing.Size(253, 28)
        Me.cmbmunicip.TabIndex = 152
        'cmdok
        Me.cmdok.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdok.Image = Global.Selvitix.My.Resources.Resources.add
        Me.cmdok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdok.Location = New System.Drawing.Point(265, 136)
        Me.cmdok.Name = "cmdok"
        Me.cmdok.Size = New System.Drawing.Size(167, 53)
        Me.cmdok.TabIndex = 170
        Me.cmdok.Text = "Incluir Datos"
        Me.cmdok.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdok.UseVisualStyleBackColor = True
        'Button2
        Me.Button2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Image = Global.Selvitix.My.Resources.Resources.door_out
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(25, 136)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(120, 47)
        Me.Button2.TabIndex = 169
        Me.Button2.Text = "Salir"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = True
        'lblaq
        Me.lblaq.BackColor = System.Drawing.Color.LightGray
        Me.lblaq.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblaq.ForeColor = System.Drawing.Color.Maroon
        Me.lblaq.Location = New System.Drawing.Point(11, 0)
        Me.lblaq.Name = "lblaq"
        Me.lblaq.Size = New System.Drawing.Size(27, 25)
        Me.lblaq.TabIndex = 173
        Me.lblaq.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblaq.Visible = False
        'completardatos
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(456, 195)
        Me.Controls.Add(Me.lblaq)
        Me.Controls.Add(Me.cmdok)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.lblcodmunicp)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbmunicip)
        Me.Controls.Add(Me.lblcoddeparta)
        Me.Controls.Add(Me.lblcodcountry)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbdeparta)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.cmbcountry)
        Me.Controls.Add(Me.Label24)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "completardatos"
        Me.Text = "Datos Extras"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cmbcountry As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbdeparta As System.Windows.Forms.ComboBox
    Friend WithEvents lblcodcountry As System.Windows.Forms.Label
    Friend WithEvents lblcoddeparta As System.Windows.Forms.Label
    Friend WithEvents lblcodmunicp As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbmunicip As System.Windows.Forms.ComboBox
    Friend WithEvents cmdok As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents lblaq As System.Windows.Forms.Label
End Class
