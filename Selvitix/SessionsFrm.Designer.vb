<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SessionsFrm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SessionsFrm))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtPaswword = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmbOperador = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmbEstation = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BtnStart = New System.Windows.Forms.Button()
        Me.pestion = New System.Windows.Forms.PictureBox()
        Me.poperador = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LblStatus = New System.Windows.Forms.Label()
        Me.psession = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblidsesion = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pestion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.poperador, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.psession, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(120, 60)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(149, 105)
        Me.PictureBox1.TabIndex = 19
        Me.PictureBox1.TabStop = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.DimGray
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(382, 44)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Parametros de Operador"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtPaswword
        '
        Me.TxtPaswword.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.TxtPaswword.Location = New System.Drawing.Point(149, 333)
        Me.TxtPaswword.MaxLength = 20
        Me.TxtPaswword.Name = "TxtPaswword"
        Me.TxtPaswword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtPaswword.Size = New System.Drawing.Size(170, 27)
        Me.TxtPaswword.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(44, 333)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 25)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Contraseña"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CmbOperador
        '
        Me.CmbOperador.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOperador.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.CmbOperador.FormattingEnabled = True
        Me.CmbOperador.Location = New System.Drawing.Point(40, 245)
        Me.CmbOperador.MaxLength = 50
        Me.CmbOperador.Name = "CmbOperador"
        Me.CmbOperador.Size = New System.Drawing.Size(279, 28)
        Me.CmbOperador.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(40, 222)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(279, 25)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Operador"
        '
        'CmbEstation
        '
        Me.CmbEstation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbEstation.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.CmbEstation.FormattingEnabled = True
        Me.CmbEstation.Location = New System.Drawing.Point(40, 191)
        Me.CmbEstation.MaxLength = 50
        Me.CmbEstation.Name = "CmbEstation"
        Me.CmbEstation.Size = New System.Drawing.Size(279, 28)
        Me.CmbEstation.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(40, 168)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(279, 25)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Estación"
        '
        'BtnStart
        '
        Me.BtnStart.Enabled = False
        Me.BtnStart.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.BtnStart.Image = Global.Selvitix.My.Resources.Resources.control_play_blue
        Me.BtnStart.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnStart.Location = New System.Drawing.Point(31, 367)
        Me.BtnStart.Name = "BtnStart"
        Me.BtnStart.Size = New System.Drawing.Size(312, 52)
        Me.BtnStart.TabIndex = 4
        Me.BtnStart.Text = "&Iniciar"
        Me.BtnStart.UseVisualStyleBackColor = True
        '
        'pestion
        '
        Me.pestion.Location = New System.Drawing.Point(325, 191)
        Me.pestion.Name = "pestion"
        Me.pestion.Size = New System.Drawing.Size(27, 27)
        Me.pestion.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pestion.TabIndex = 242
        Me.pestion.TabStop = False
        '
        'poperador
        '
        Me.poperador.Location = New System.Drawing.Point(325, 245)
        Me.poperador.Name = "poperador"
        Me.poperador.Size = New System.Drawing.Size(27, 27)
        Me.poperador.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.poperador.TabIndex = 243
        Me.poperador.TabStop = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(40, 286)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 25)
        Me.Label5.TabIndex = 245
        Me.Label5.Text = "Status"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblStatus
        '
        Me.LblStatus.BackColor = System.Drawing.Color.Transparent
        Me.LblStatus.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LblStatus.ForeColor = System.Drawing.Color.Blue
        Me.LblStatus.Location = New System.Drawing.Point(104, 286)
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.Size = New System.Drawing.Size(215, 25)
        Me.LblStatus.TabIndex = 246
        Me.LblStatus.Text = "No Determinada"
        Me.LblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'psession
        '
        Me.psession.Location = New System.Drawing.Point(325, 284)
        Me.psession.Name = "psession"
        Me.psession.Size = New System.Drawing.Size(27, 27)
        Me.psession.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.psession.TabIndex = 247
        Me.psession.TabStop = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.Label6.Location = New System.Drawing.Point(42, 311)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 11)
        Me.Label6.TabIndex = 248
        Me.Label6.Text = "Id Sesión:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblidsesion
        '
        Me.lblidsesion.BackColor = System.Drawing.Color.Transparent
        Me.lblidsesion.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.lblidsesion.Location = New System.Drawing.Point(104, 311)
        Me.lblidsesion.Name = "lblidsesion"
        Me.lblidsesion.Size = New System.Drawing.Size(58, 11)
        Me.lblidsesion.TabIndex = 249
        Me.lblidsesion.Text = "0"
        '
        'SessionsFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(382, 431)
        Me.Controls.Add(Me.lblidsesion)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.psession)
        Me.Controls.Add(Me.LblStatus)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.poperador)
        Me.Controls.Add(Me.pestion)
        Me.Controls.Add(Me.BtnStart)
        Me.Controls.Add(Me.CmbEstation)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtPaswword)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CmbOperador)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "SessionsFrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Operadores"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pestion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.poperador, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.psession, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtPaswword As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CmbOperador As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbEstation As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BtnStart As System.Windows.Forms.Button
    Friend WithEvents pestion As System.Windows.Forms.PictureBox
    Friend WithEvents poperador As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LblStatus As System.Windows.Forms.Label
    Friend WithEvents psession As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblidsesion As System.Windows.Forms.Label
End Class
