<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReporConfM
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
        Me.Label242 = New System.Windows.Forms.Label()
        Me.Label241 = New System.Windows.Forms.Label()
        Me.CmbMonedareportes = New System.Windows.Forms.ComboBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.BnAcceso = New System.Windows.Forms.Button()
        Me.LblOpciones = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label242
        '
        Me.Label242.BackColor = System.Drawing.Color.DimGray
        Me.Label242.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label242.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label242.ForeColor = System.Drawing.Color.White
        Me.Label242.Location = New System.Drawing.Point(0, 0)
        Me.Label242.Name = "Label242"
        Me.Label242.Size = New System.Drawing.Size(338, 25)
        Me.Label242.TabIndex = 466
        Me.Label242.Text = "Reporte Histórico"
        Me.Label242.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label241
        '
        Me.Label241.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label241.Location = New System.Drawing.Point(21, 38)
        Me.Label241.Name = "Label241"
        Me.Label241.Size = New System.Drawing.Size(134, 25)
        Me.Label241.TabIndex = 464
        Me.Label241.Text = "Moneda de Reporte"
        Me.Label241.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbMonedareportes
        '
        Me.CmbMonedareportes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMonedareportes.Enabled = False
        Me.CmbMonedareportes.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CmbMonedareportes.FormattingEnabled = True
        Me.CmbMonedareportes.Location = New System.Drawing.Point(161, 38)
        Me.CmbMonedareportes.Name = "CmbMonedareportes"
        Me.CmbMonedareportes.Size = New System.Drawing.Size(99, 25)
        Me.CmbMonedareportes.TabIndex = 463
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(85, 79)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(161, 17)
        Me.CheckBox1.TabIndex = 467
        Me.CheckBox1.Text = "Mostrar Reporte Simplificado"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'BnAcceso
        '
        Me.BnAcceso.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BnAcceso.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BnAcceso.Location = New System.Drawing.Point(0, 111)
        Me.BnAcceso.Name = "BnAcceso"
        Me.BnAcceso.Size = New System.Drawing.Size(338, 40)
        Me.BnAcceso.TabIndex = 469
        Me.BnAcceso.Text = "Acceder"
        Me.BnAcceso.UseVisualStyleBackColor = True
        '
        'LblOpciones
        '
        Me.LblOpciones.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOpciones.Location = New System.Drawing.Point(298, 35)
        Me.LblOpciones.Name = "LblOpciones"
        Me.LblOpciones.Size = New System.Drawing.Size(28, 25)
        Me.LblOpciones.TabIndex = 470
        Me.LblOpciones.Text = "0"
        Me.LblOpciones.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblOpciones.Visible = False
        '
        'ReporConfM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(338, 151)
        Me.Controls.Add(Me.LblOpciones)
        Me.Controls.Add(Me.BnAcceso)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Label242)
        Me.Controls.Add(Me.Label241)
        Me.Controls.Add(Me.CmbMonedareportes)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "ReporConfM"
        Me.Text = "Opciones de Reporte"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label242 As System.Windows.Forms.Label
    Friend WithEvents Label241 As System.Windows.Forms.Label
    Friend WithEvents CmbMonedareportes As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents BnAcceso As System.Windows.Forms.Button
    Friend WithEvents LblOpciones As System.Windows.Forms.Label
End Class
