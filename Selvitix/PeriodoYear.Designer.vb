<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PeriodoYear
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Cmbperiodos = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblelperiodo1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Cmbperiodos
        '
        Me.Cmbperiodos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmbperiodos.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmbperiodos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Cmbperiodos.FormattingEnabled = True
        Me.Cmbperiodos.Location = New System.Drawing.Point(111, 9)
        Me.Cmbperiodos.Name = "Cmbperiodos"
        Me.Cmbperiodos.Size = New System.Drawing.Size(153, 29)
        Me.Cmbperiodos.TabIndex = 228
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Button1.Image = Global.Selvitix.My.Resources.Resources.accept
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(0, 104)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(278, 58)
        Me.Button1.TabIndex = 227
        Me.Button1.Text = "Aceptar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lblelperiodo1
        '
        Me.lblelperiodo1.BackColor = System.Drawing.Color.DarkGray
        Me.lblelperiodo1.Font = New System.Drawing.Font("Segoe UI", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblelperiodo1.ForeColor = System.Drawing.Color.White
        Me.lblelperiodo1.Location = New System.Drawing.Point(9, 41)
        Me.lblelperiodo1.Name = "lblelperiodo1"
        Me.lblelperiodo1.Size = New System.Drawing.Size(255, 53)
        Me.lblelperiodo1.TabIndex = 226
        Me.lblelperiodo1.Text = "2024"
        Me.lblelperiodo1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 21)
        Me.Label1.TabIndex = 229
        Me.Label1.Text = "Seleccionar"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PeriodoYear
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(278, 162)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Cmbperiodos)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblelperiodo1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "PeriodoYear"
        Me.Text = "Selección de Año"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Cmbperiodos As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblelperiodo1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
