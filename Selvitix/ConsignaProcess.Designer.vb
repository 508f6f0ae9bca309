<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConsignaProcess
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
        Me.lbldir = New System.Windows.Forms.Label()
        Me.lblp1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btndespacha = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblrif = New System.Windows.Forms.Label()
        Me.lblidcliente = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbldespachos = New System.Windows.Forms.Label()
        Me.lbldirdespacha = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnprocesa = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.lblnro = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkvincula = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbltipodevenTa = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lbldir
        '
        Me.lbldir.BackColor = System.Drawing.Color.Gainsboro
        Me.lbldir.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldir.ForeColor = System.Drawing.Color.Maroon
        Me.lbldir.Location = New System.Drawing.Point(130, 81)
        Me.lbldir.Name = "lbldir"
        Me.lbldir.Size = New System.Drawing.Size(551, 66)
        Me.lbldir.TabIndex = 429
        Me.lbldir.Text = "Valor Local"
        Me.lbldir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblp1
        '
        Me.lblp1.BackColor = System.Drawing.Color.Gainsboro
        Me.lblp1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp1.ForeColor = System.Drawing.Color.Maroon
        Me.lblp1.Location = New System.Drawing.Point(130, 31)
        Me.lblp1.Name = "lblp1"
        Me.lblp1.Size = New System.Drawing.Size(551, 24)
        Me.lblp1.TabIndex = 427
        Me.lblp1.Text = "Valor Local"
        Me.lblp1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Gray
        Me.Label8.Location = New System.Drawing.Point(4, 35)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 17)
        Me.Label8.TabIndex = 424
        Me.Label8.Text = "Cliente"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Gray
        Me.Label9.Location = New System.Drawing.Point(3, 60)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 17)
        Me.Label9.TabIndex = 425
        Me.Label9.Text = "Rif"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Gray
        Me.Label10.Location = New System.Drawing.Point(4, 106)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 17)
        Me.Label10.TabIndex = 426
        Me.Label10.Text = "Dirección Fiscal"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btndespacha
        '
        Me.btndespacha.Enabled = False
        Me.btndespacha.Location = New System.Drawing.Point(131, 150)
        Me.btndespacha.Name = "btndespacha"
        Me.btndespacha.Size = New System.Drawing.Size(39, 66)
        Me.btndespacha.TabIndex = 430
        Me.btndespacha.Text = "..."
        Me.btndespacha.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(4, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 17)
        Me.Label1.TabIndex = 425
        Me.Label1.Text = "Rif"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrif
        '
        Me.lblrif.BackColor = System.Drawing.Color.Gainsboro
        Me.lblrif.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrif.ForeColor = System.Drawing.Color.Maroon
        Me.lblrif.Location = New System.Drawing.Point(130, 56)
        Me.lblrif.Name = "lblrif"
        Me.lblrif.Size = New System.Drawing.Size(181, 24)
        Me.lblrif.TabIndex = 428
        Me.lblrif.Text = "Valor Local"
        Me.lblrif.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblidcliente
        '
        Me.lblidcliente.BackColor = System.Drawing.Color.Gainsboro
        Me.lblidcliente.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidcliente.ForeColor = System.Drawing.Color.Maroon
        Me.lblidcliente.Location = New System.Drawing.Point(368, 56)
        Me.lblidcliente.Name = "lblidcliente"
        Me.lblidcliente.Size = New System.Drawing.Size(86, 24)
        Me.lblidcliente.TabIndex = 432
        Me.lblidcliente.Text = "0"
        Me.lblidcliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(317, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 17)
        Me.Label4.TabIndex = 431
        Me.Label4.Text = "ID"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbldespachos
        '
        Me.lbldespachos.BackColor = System.Drawing.Color.Gainsboro
        Me.lbldespachos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldespachos.ForeColor = System.Drawing.Color.Maroon
        Me.lbldespachos.Location = New System.Drawing.Point(532, 60)
        Me.lbldespachos.Name = "lbldespachos"
        Me.lbldespachos.Size = New System.Drawing.Size(68, 24)
        Me.lbldespachos.TabIndex = 433
        Me.lbldespachos.Text = "lbldespahca"
        Me.lbldespachos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbldespachos.Visible = False
        '
        'lbldirdespacha
        '
        Me.lbldirdespacha.BackColor = System.Drawing.Color.Gainsboro
        Me.lbldirdespacha.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldirdespacha.ForeColor = System.Drawing.Color.Maroon
        Me.lbldirdespacha.Location = New System.Drawing.Point(173, 150)
        Me.lbldirdespacha.Name = "lbldirdespacha"
        Me.lbldirdespacha.Size = New System.Drawing.Size(508, 66)
        Me.lbldirdespacha.TabIndex = 435
        Me.lbldirdespacha.Text = "Valor Local"
        Me.lbldirdespacha.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Gray
        Me.Label3.Location = New System.Drawing.Point(4, 175)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 17)
        Me.Label3.TabIndex = 434
        Me.Label3.Text = "Despachar en"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnprocesa
        '
        Me.btnprocesa.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnprocesa.ForeColor = System.Drawing.Color.Black
        Me.btnprocesa.Image = My.Resources.Resources.accept
        Me.btnprocesa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnprocesa.Location = New System.Drawing.Point(333, 264)
        Me.btnprocesa.Name = "btnprocesa"
        Me.btnprocesa.Size = New System.Drawing.Size(348, 39)
        Me.btnprocesa.TabIndex = 436
        Me.btnprocesa.Text = "Procesar Consignación"
        Me.btnprocesa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnprocesa.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Button2.Image = My.Resources.Resources.door_out
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(133, 264)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(194, 39)
        Me.Button2.TabIndex = 437
        Me.Button2.Text = "Volver a Ventas"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = True
        '
        'lblnro
        '
        Me.lblnro.BackColor = System.Drawing.Color.Gainsboro
        Me.lblnro.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnro.ForeColor = System.Drawing.Color.Maroon
        Me.lblnro.Location = New System.Drawing.Point(173, 221)
        Me.lblnro.Name = "lblnro"
        Me.lblnro.Size = New System.Drawing.Size(94, 24)
        Me.lblnro.TabIndex = 439
        Me.lblnro.Text = "0"
        Me.lblnro.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(5, 223)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(151, 20)
        Me.Label5.TabIndex = 438
        Me.Label5.Text = "Consignación Nro."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkvincula
        '
        Me.chkvincula.AutoSize = True
        Me.chkvincula.Checked = True
        Me.chkvincula.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkvincula.Location = New System.Drawing.Point(273, 226)
        Me.chkvincula.Name = "chkvincula"
        Me.chkvincula.Size = New System.Drawing.Size(163, 17)
        Me.chkvincula.TabIndex = 440
        Me.chkvincula.Text = "Vincular a esta Consignación"
        Me.chkvincula.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label6.ForeColor = System.Drawing.Color.Maroon
        Me.Label6.Location = New System.Drawing.Point(442, 221)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(239, 35)
        Me.Label6.TabIndex = 441
        Me.Label6.Text = "En caso contrario se crea una nueva consignación al mismo Cliente"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbltipodevenTa
        '
        Me.lbltipodevenTa.BackColor = System.Drawing.Color.Gray
        Me.lbltipodevenTa.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbltipodevenTa.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbltipodevenTa.ForeColor = System.Drawing.Color.Yellow
        Me.lbltipodevenTa.Location = New System.Drawing.Point(0, 0)
        Me.lbltipodevenTa.Name = "lbltipodevenTa"
        Me.lbltipodevenTa.Size = New System.Drawing.Size(693, 19)
        Me.lbltipodevenTa.TabIndex = 442
        Me.lbltipodevenTa.Text = "Venta de Contado"
        Me.lbltipodevenTa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ConsignaProcess
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(693, 317)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbltipodevenTa)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.chkvincula)
        Me.Controls.Add(Me.lblnro)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnprocesa)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.lbldirdespacha)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lbldespachos)
        Me.Controls.Add(Me.lblidcliente)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btndespacha)
        Me.Controls.Add(Me.lbldir)
        Me.Controls.Add(Me.lblrif)
        Me.Controls.Add(Me.lblp1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "ConsignaProcess"
        Me.Text = "Procesar Consignación"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbldir As System.Windows.Forms.Label
    Friend WithEvents lblp1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btndespacha As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblrif As System.Windows.Forms.Label
    Friend WithEvents lblidcliente As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lbldespachos As System.Windows.Forms.Label
    Friend WithEvents lbldirdespacha As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnprocesa As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents lblnro As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkvincula As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lbltipodevenTa As Label
End Class
