<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MerchantSettings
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
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmdaccept = New System.Windows.Forms.Button()
        Me.TxtRqp = New System.Windows.Forms.TextBox()
        Me.Lblother4 = New System.Windows.Forms.Label()
        Me.TxtRqu = New System.Windows.Forms.TextBox()
        Me.Lblother3 = New System.Windows.Forms.Label()
        Me.Txtmid = New System.Windows.Forms.TextBox()
        Me.Lblother2 = New System.Windows.Forms.Label()
        Me.Txtphonenumer = New System.Windows.Forms.TextBox()
        Me.Lblother5 = New System.Windows.Forms.Label()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.Txtpublickeyid = New System.Windows.Forms.TextBox()
        Me.Lblother1 = New System.Windows.Forms.Label()
        Me.TxtkeyID = New System.Windows.Forms.TextBox()
        Me.LblKeid = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CmbBankReceive = New System.Windows.Forms.ComboBox()
        Me.LblBankothers = New System.Windows.Forms.Label()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Olive
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(0, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(478, 18)
        Me.Label17.TabIndex = 133
        Me.Label17.Text = "Detalles Cuenta/Tarjeta"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmdaccept
        '
        Me.cmdaccept.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdaccept.Image = My.Resources.Resources.accept
        Me.cmdaccept.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdaccept.Location = New System.Drawing.Point(7, 304)
        Me.cmdaccept.Name = "cmdaccept"
        Me.cmdaccept.Size = New System.Drawing.Size(459, 50)
        Me.cmdaccept.TabIndex = 5
        Me.cmdaccept.Text = "Aceptar"
        Me.cmdaccept.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdaccept.UseVisualStyleBackColor = True
        '
        'TxtRqp
        '
        Me.TxtRqp.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRqp.Location = New System.Drawing.Point(142, 115)
        Me.TxtRqp.MaxLength = 100
        Me.TxtRqp.Name = "TxtRqp"
        Me.TxtRqp.Size = New System.Drawing.Size(325, 25)
        Me.TxtRqp.TabIndex = 337
        Me.TxtRqp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lblother4
        '
        Me.Lblother4.BackColor = System.Drawing.Color.DarkGray
        Me.Lblother4.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Lblother4.ForeColor = System.Drawing.Color.Gold
        Me.Lblother4.Location = New System.Drawing.Point(8, 115)
        Me.Lblother4.Name = "Lblother4"
        Me.Lblother4.Size = New System.Drawing.Size(131, 25)
        Me.Lblother4.TabIndex = 338
        Me.Lblother4.Text = "Public Key ID"
        Me.Lblother4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtRqu
        '
        Me.TxtRqu.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRqu.Location = New System.Drawing.Point(143, 89)
        Me.TxtRqu.MaxLength = 100
        Me.TxtRqu.Name = "TxtRqu"
        Me.TxtRqu.Size = New System.Drawing.Size(325, 25)
        Me.TxtRqu.TabIndex = 335
        Me.TxtRqu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lblother3
        '
        Me.Lblother3.BackColor = System.Drawing.Color.DarkGray
        Me.Lblother3.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Lblother3.ForeColor = System.Drawing.Color.Gold
        Me.Lblother3.Location = New System.Drawing.Point(9, 89)
        Me.Lblother3.Name = "Lblother3"
        Me.Lblother3.Size = New System.Drawing.Size(131, 25)
        Me.Lblother3.TabIndex = 336
        Me.Lblother3.Text = "Public Key ID"
        Me.Lblother3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Txtmid
        '
        Me.Txtmid.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtmid.Location = New System.Drawing.Point(143, 63)
        Me.Txtmid.MaxLength = 100
        Me.Txtmid.Name = "Txtmid"
        Me.Txtmid.Size = New System.Drawing.Size(325, 25)
        Me.Txtmid.TabIndex = 333
        Me.Txtmid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lblother2
        '
        Me.Lblother2.BackColor = System.Drawing.Color.DarkGray
        Me.Lblother2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Lblother2.ForeColor = System.Drawing.Color.Gold
        Me.Lblother2.Location = New System.Drawing.Point(9, 63)
        Me.Lblother2.Name = "Lblother2"
        Me.Lblother2.Size = New System.Drawing.Size(131, 25)
        Me.Lblother2.TabIndex = 334
        Me.Lblother2.Text = "Public Key ID"
        Me.Lblother2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Txtphonenumer
        '
        Me.Txtphonenumer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtphonenumer.Location = New System.Drawing.Point(201, 141)
        Me.Txtphonenumer.MaxLength = 18
        Me.Txtphonenumer.Name = "Txtphonenumer"
        Me.Txtphonenumer.Size = New System.Drawing.Size(266, 25)
        Me.Txtphonenumer.TabIndex = 331
        Me.Txtphonenumer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lblother5
        '
        Me.Lblother5.BackColor = System.Drawing.Color.DarkGray
        Me.Lblother5.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Lblother5.ForeColor = System.Drawing.Color.Gold
        Me.Lblother5.Location = New System.Drawing.Point(8, 141)
        Me.Lblother5.Name = "Lblother5"
        Me.Lblother5.Size = New System.Drawing.Size(187, 25)
        Me.Lblother5.TabIndex = 332
        Me.Lblother5.Text = "Teléfono Vinculado"
        Me.Lblother5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel3.Location = New System.Drawing.Point(315, 195)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(153, 17)
        Me.LinkLabel3.TabIndex = 330
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Configurar Miscelaneos"
        '
        'Label131
        '
        Me.Label131.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label131.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label131.Location = New System.Drawing.Point(10, 222)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(458, 49)
        Me.Label131.TabIndex = 327
        Me.Label131.Text = "Los parametros solicitados, le fueron asignados al registrarse."
        '
        'Txtpublickeyid
        '
        Me.Txtpublickeyid.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtpublickeyid.Location = New System.Drawing.Point(143, 37)
        Me.Txtpublickeyid.MaxLength = 200
        Me.Txtpublickeyid.Name = "Txtpublickeyid"
        Me.Txtpublickeyid.Size = New System.Drawing.Size(325, 25)
        Me.Txtpublickeyid.TabIndex = 2
        Me.Txtpublickeyid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lblother1
        '
        Me.Lblother1.BackColor = System.Drawing.Color.DarkGray
        Me.Lblother1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Lblother1.ForeColor = System.Drawing.Color.Gold
        Me.Lblother1.Location = New System.Drawing.Point(9, 37)
        Me.Lblother1.Name = "Lblother1"
        Me.Lblother1.Size = New System.Drawing.Size(131, 25)
        Me.Lblother1.TabIndex = 138
        Me.Lblother1.Text = "Public Key ID"
        Me.Lblother1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtkeyID
        '
        Me.TxtkeyID.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtkeyID.Location = New System.Drawing.Point(143, 12)
        Me.TxtkeyID.MaxLength = 200
        Me.TxtkeyID.Name = "TxtkeyID"
        Me.TxtkeyID.Size = New System.Drawing.Size(325, 25)
        Me.TxtkeyID.TabIndex = 1
        Me.TxtkeyID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblKeid
        '
        Me.LblKeid.BackColor = System.Drawing.Color.Gray
        Me.LblKeid.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LblKeid.ForeColor = System.Drawing.Color.Gold
        Me.LblKeid.Location = New System.Drawing.Point(9, 11)
        Me.LblKeid.Name = "LblKeid"
        Me.LblKeid.Size = New System.Drawing.Size(131, 25)
        Me.LblKeid.TabIndex = 130
        Me.LblKeid.Text = "Key ID"
        Me.LblKeid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CmbBankReceive)
        Me.GroupBox3.Controls.Add(Me.LblBankothers)
        Me.GroupBox3.Controls.Add(Me.TxtRqp)
        Me.GroupBox3.Controls.Add(Me.Lblother4)
        Me.GroupBox3.Controls.Add(Me.TxtRqu)
        Me.GroupBox3.Controls.Add(Me.Lblother3)
        Me.GroupBox3.Controls.Add(Me.Txtmid)
        Me.GroupBox3.Controls.Add(Me.Lblother2)
        Me.GroupBox3.Controls.Add(Me.Txtphonenumer)
        Me.GroupBox3.Controls.Add(Me.Lblother5)
        Me.GroupBox3.Controls.Add(Me.LinkLabel3)
        Me.GroupBox3.Controls.Add(Me.Label131)
        Me.GroupBox3.Controls.Add(Me.Txtpublickeyid)
        Me.GroupBox3.Controls.Add(Me.Lblother1)
        Me.GroupBox3.Controls.Add(Me.TxtkeyID)
        Me.GroupBox3.Controls.Add(Me.LblKeid)
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(3, 21)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(475, 277)
        Me.GroupBox3.TabIndex = 141
        Me.GroupBox3.TabStop = False
        '
        'CmbBankReceive
        '
        Me.CmbBankReceive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBankReceive.Enabled = False
        Me.CmbBankReceive.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbBankReceive.FormattingEnabled = True
        Me.CmbBankReceive.Location = New System.Drawing.Point(201, 167)
        Me.CmbBankReceive.MaxLength = 30
        Me.CmbBankReceive.Name = "CmbBankReceive"
        Me.CmbBankReceive.Size = New System.Drawing.Size(266, 25)
        Me.CmbBankReceive.TabIndex = 340
        '
        'LblBankothers
        '
        Me.LblBankothers.BackColor = System.Drawing.Color.DarkGray
        Me.LblBankothers.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LblBankothers.ForeColor = System.Drawing.Color.Gold
        Me.LblBankothers.Location = New System.Drawing.Point(8, 167)
        Me.LblBankothers.Name = "LblBankothers"
        Me.LblBankothers.Size = New System.Drawing.Size(187, 25)
        Me.LblBankothers.TabIndex = 339
        Me.LblBankothers.Text = "Teléfono Vinculado"
        Me.LblBankothers.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MerchantSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(478, 362)
        Me.Controls.Add(Me.cmdaccept)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label17)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "MerchantSettings"
        Me.Text = "Módulo de Configuración de Merchant"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmdaccept As System.Windows.Forms.Button
    Friend WithEvents Lblother1 As System.Windows.Forms.Label
    Friend WithEvents TxtkeyID As System.Windows.Forms.TextBox
    Friend WithEvents LblKeid As System.Windows.Forms.Label
    Friend WithEvents Txtpublickeyid As System.Windows.Forms.TextBox
    Friend WithEvents Label131 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents Txtphonenumer As System.Windows.Forms.TextBox
    Friend WithEvents Lblother5 As System.Windows.Forms.Label
    Friend WithEvents TxtRqu As System.Windows.Forms.TextBox
    Friend WithEvents Lblother3 As System.Windows.Forms.Label
    Friend WithEvents Txtmid As System.Windows.Forms.TextBox
    Friend WithEvents Lblother2 As System.Windows.Forms.Label
    Friend WithEvents TxtRqp As System.Windows.Forms.TextBox
    Friend WithEvents Lblother4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LblBankothers As System.Windows.Forms.Label
    Friend WithEvents CmbBankReceive As System.Windows.Forms.ComboBox
End Class
