<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SaldoaFavAll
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SaldoaFavAll))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtc1 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblafavor = New System.Windows.Forms.Label()
        Me.lblafavor1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtc2 = New System.Windows.Forms.TextBox()
        Me.lblafavor2 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtc3 = New System.Windows.Forms.TextBox()
        Me.lbltotalsaldos = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblutilizado = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = Global.Selvitix.My.Resources.Resources.accept
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(12, 266)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(281, 44)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "&Aceptar"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Maroon
        Me.Label35.Location = New System.Drawing.Point(12, 36)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(87, 56)
        Me.Label35.TabIndex = 38
        Me.Label35.Text = "Bs."
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtc1
        '
        Me.txtc1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtc1.Location = New System.Drawing.Point(105, 63)
        Me.txtc1.MaxLength = 15
        Me.txtc1.Name = "txtc1"
        Me.txtc1.Size = New System.Drawing.Size(188, 29)
        Me.txtc1.TabIndex = 1
        Me.txtc1.Text = "0"
        Me.txtc1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Olive
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(0, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(305, 25)
        Me.Label14.TabIndex = 36
        Me.Label14.Text = "Ingrese el monto "
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblafavor
        '
        Me.lblafavor.BackColor = System.Drawing.Color.Silver
        Me.lblafavor.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lblafavor.ForeColor = System.Drawing.Color.White
        Me.lblafavor.Location = New System.Drawing.Point(105, 36)
        Me.lblafavor.Name = "lblafavor"
        Me.lblafavor.Size = New System.Drawing.Size(188, 26)
        Me.lblafavor.TabIndex = 178
        Me.lblafavor.Text = "0"
        Me.lblafavor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblafavor1
        '
        Me.lblafavor1.BackColor = System.Drawing.Color.Silver
        Me.lblafavor1.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lblafavor1.ForeColor = System.Drawing.Color.White
        Me.lblafavor1.Location = New System.Drawing.Point(105, 95)
        Me.lblafavor1.Name = "lblafavor1"
        Me.lblafavor1.Size = New System.Drawing.Size(188, 26)
        Me.lblafavor1.TabIndex = 191
        Me.lblafavor1.Text = "0"
        Me.lblafavor1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Maroon
        Me.Label4.Location = New System.Drawing.Point(12, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 56)
        Me.Label4.TabIndex = 190
        Me.Label4.Text = "Bs."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtc2
        '
        Me.txtc2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtc2.Location = New System.Drawing.Point(105, 122)
        Me.txtc2.MaxLength = 15
        Me.txtc2.Name = "txtc2"
        Me.txtc2.Size = New System.Drawing.Size(188, 29)
        Me.txtc2.TabIndex = 2
        Me.txtc2.Text = "0"
        Me.txtc2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblafavor2
        '
        Me.lblafavor2.BackColor = System.Drawing.Color.Silver
        Me.lblafavor2.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lblafavor2.ForeColor = System.Drawing.Color.White
        Me.lblafavor2.Location = New System.Drawing.Point(105, 154)
        Me.lblafavor2.Name = "lblafavor2"
        Me.lblafavor2.Size = New System.Drawing.Size(188, 26)
        Me.lblafavor2.TabIndex = 194
        Me.lblafavor2.Text = "0"
        Me.lblafavor2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Maroon
        Me.Label2.Location = New System.Drawing.Point(12, 154)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 56)
        Me.Label2.TabIndex = 193
        Me.Label2.Text = "Bs."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtc3
        '
        Me.txtc3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtc3.Location = New System.Drawing.Point(105, 181)
        Me.txtc3.MaxLength = 15
        Me.txtc3.Name = "txtc3"
        Me.txtc3.Size = New System.Drawing.Size(188, 29)
        Me.txtc3.TabIndex = 3
        Me.txtc3.Text = "0"
        Me.txtc3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbltotalsaldos
        '
        Me.lbltotalsaldos.AutoSize = True
        Me.lbltotalsaldos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalsaldos.ForeColor = System.Drawing.Color.DarkGray
        Me.lbltotalsaldos.Location = New System.Drawing.Point(117, 216)
        Me.lbltotalsaldos.Name = "lbltotalsaldos"
        Me.lbltotalsaldos.Size = New System.Drawing.Size(15, 17)
        Me.lbltotalsaldos.TabIndex = 195
        Me.lbltotalsaldos.Text = "0"
        Me.lbltotalsaldos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(9, 213)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(102, 25)
        Me.Label13.TabIndex = 196
        Me.Label13.Text = "Total A Favor"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblutilizado
        '
        Me.lblutilizado.AutoSize = True
        Me.lblutilizado.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblutilizado.ForeColor = System.Drawing.Color.Maroon
        Me.lblutilizado.Location = New System.Drawing.Point(117, 241)
        Me.lblutilizado.Name = "lblutilizado"
        Me.lblutilizado.Size = New System.Drawing.Size(15, 17)
        Me.lblutilizado.TabIndex = 197
        Me.lblutilizado.Text = "0"
        Me.lblutilizado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(9, 238)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 25)
        Me.Label6.TabIndex = 198
        Me.Label6.Text = "Total Utilizado"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SaldoaFavAll
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(305, 320)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblutilizado)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lbltotalsaldos)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.lblafavor2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtc3)
        Me.Controls.Add(Me.lblafavor1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtc2)
        Me.Controls.Add(Me.lblafavor)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.txtc1)
        Me.Controls.Add(Me.Label14)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SaldoaFavAll"
        Me.Text = "Saldos a Favor"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtc1 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblafavor As System.Windows.Forms.Label
    Friend WithEvents lblafavor1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtc2 As System.Windows.Forms.TextBox
    Friend WithEvents lblafavor2 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtc3 As System.Windows.Forms.TextBox
    Friend WithEvents lbltotalsaldos As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblutilizado As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
