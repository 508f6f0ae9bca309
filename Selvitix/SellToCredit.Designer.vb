<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SellToCredit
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
        Me.Label9 = New System.Windows.Forms.Label
        Me.r3 = New System.Windows.Forms.RadioButton
        Me.r2 = New System.Windows.Forms.RadioButton
        Me.r4 = New System.Windows.Forms.RadioButton
        Me.r5 = New System.Windows.Forms.RadioButton
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Nu1 = New System.Windows.Forms.NumericUpDown
        Me.lblfechae = New System.Windows.Forms.Label
        Me.lblfechavence = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.ChkIgtfCalc = New System.Windows.Forms.CheckBox
        CType(Me.Nu1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(393, 40)
        Me.Label9.TabIndex = 188
        Me.Label9.Text = "Días de Crédito"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'r3
        '
        Me.r3.AutoSize = True
        Me.r3.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r3.Location = New System.Drawing.Point(40, 87)
        Me.r3.Name = "r3"
        Me.r3.Size = New System.Drawing.Size(94, 29)
        Me.r3.TabIndex = 190
        Me.r3.Text = "15 Días"
        Me.r3.UseVisualStyleBackColor = True
        '
        'r2
        '
        Me.r2.AutoSize = True
        Me.r2.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r2.Location = New System.Drawing.Point(40, 52)
        Me.r2.Name = "r2"
        Me.r2.Size = New System.Drawing.Size(94, 29)
        Me.r2.TabIndex = 189
        Me.r2.Text = "10 Días"
        Me.r2.UseVisualStyleBackColor = True
        '
        'r4
        '
        Me.r4.AutoSize = True
        Me.r4.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r4.Location = New System.Drawing.Point(40, 122)
        Me.r4.Name = "r4"
        Me.r4.Size = New System.Drawing.Size(94, 29)
        Me.r4.TabIndex = 191
        Me.r4.Text = "30 Días"
        Me.r4.UseVisualStyleBackColor = True
        '
        'r5
        '
        Me.r5.AutoSize = True
        Me.r5.Checked = True
        Me.r5.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r5.Location = New System.Drawing.Point(40, 157)
        Me.r5.Name = "r5"
        Me.r5.Size = New System.Drawing.Size(154, 29)
        Me.r5.TabIndex = 192
        Me.r5.TabStop = True
        Me.r5.Text = "Personalizado"
        Me.r5.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DimGray
        Me.Label11.Location = New System.Drawing.Point(50, 197)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(144, 31)
        Me.Label11.TabIndex = 183
        Me.Label11.Text = "Emisión"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DimGray
        Me.Label13.Location = New System.Drawing.Point(40, 228)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(154, 36)
        Me.Label13.TabIndex = 184
        Me.Label13.Text = "Vencimiento"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Nu1
        '
        Me.Nu1.Enabled = False
        Me.Nu1.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nu1.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Nu1.Location = New System.Drawing.Point(200, 157)
        Me.Nu1.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.Nu1.Name = "Nu1"
        Me.Nu1.Size = New System.Drawing.Size(51, 33)
        Me.Nu1.TabIndex = 193
        '
        'lblfechae
        '
        Me.lblfechae.BackColor = System.Drawing.Color.Transparent
        Me.lblfechae.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfechae.ForeColor = System.Drawing.Color.Maroon
        Me.lblfechae.Location = New System.Drawing.Point(195, 197)
        Me.lblfechae.Name = "lblfechae"
        Me.lblfechae.Size = New System.Drawing.Size(135, 31)
        Me.lblfechae.TabIndex = 185
        Me.lblfechae.Text = "15/05/2008"
        Me.lblfechae.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblfechavence
        '
        Me.lblfechavence.BackColor = System.Drawing.Color.Transparent
        Me.lblfechavence.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfechavence.ForeColor = System.Drawing.Color.Maroon
        Me.lblfechavence.Location = New System.Drawing.Point(195, 228)
        Me.lblfechavence.Name = "lblfechavence"
        Me.lblfechavence.Size = New System.Drawing.Size(130, 35)
        Me.lblfechavence.TabIndex = 186
        Me.lblfechavence.Text = "15/05/2008"
        Me.lblfechavence.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(257, 161)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(49, 25)
        Me.Label19.TabIndex = 187
        Me.Label19.Text = "Días"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold)
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Image = My.Resources.Resources.accept
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(26, 321)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(345, 56)
        Me.Button1.TabIndex = 195
        Me.Button1.Text = "Aceptar"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ChkIgtfCalc
        '
        Me.ChkIgtfCalc.AutoSize = True
        Me.ChkIgtfCalc.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.ChkIgtfCalc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ChkIgtfCalc.Location = New System.Drawing.Point(26, 290)
        Me.ChkIgtfCalc.Name = "ChkIgtfCalc"
        Me.ChkIgtfCalc.Size = New System.Drawing.Size(120, 25)
        Me.ChkIgtfCalc.TabIndex = 196
        Me.ChkIgtfCalc.Text = "Aplicar IGTF"
        Me.ChkIgtfCalc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ChkIgtfCalc.UseVisualStyleBackColor = True
        '
        'SellToCredit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(393, 387)
        Me.Controls.Add(Me.ChkIgtfCalc)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.r3)
        Me.Controls.Add(Me.r2)
        Me.Controls.Add(Me.r4)
        Me.Controls.Add(Me.r5)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Nu1)
        Me.Controls.Add(Me.lblfechae)
        Me.Controls.Add(Me.lblfechavence)
        Me.Controls.Add(Me.Label19)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximumSize = New System.Drawing.Size(440, 470)
        Me.Name = "SellToCredit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Facturación a Crédito"
        CType(Me.Nu1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents r3 As System.Windows.Forms.RadioButton
    Friend WithEvents r2 As System.Windows.Forms.RadioButton
    Friend WithEvents r4 As System.Windows.Forms.RadioButton
    Friend WithEvents r5 As System.Windows.Forms.RadioButton
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Nu1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblfechae As System.Windows.Forms.Label
    Friend WithEvents lblfechavence As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ChkIgtfCalc As System.Windows.Forms.CheckBox
End Class
