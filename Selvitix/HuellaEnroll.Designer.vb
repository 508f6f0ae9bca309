<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HuellaEnroll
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HuellaEnroll))
        Me.PicHuella = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblAccion = New System.Windows.Forms.Label()
        Me.tlSalvar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblID = New System.Windows.Forms.Label()
        CType(Me.PicHuella, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicHuella
        '
        Me.PicHuella.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicHuella.Location = New System.Drawing.Point(100, 44)
        Me.PicHuella.Name = "PicHuella"
        Me.PicHuella.Size = New System.Drawing.Size(218, 217)
        Me.PicHuella.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicHuella.TabIndex = 2
        Me.PicHuella.TabStop = False
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Maroon
        Me.Label2.Location = New System.Drawing.Point(0, 345)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(419, 51)
        Me.Label2.TabIndex = 93
        Me.Label2.Text = "Para iniciar el proceso de captuar de huella debe  colocar el dedo centrado en el " &
    "dispositivo, este proceso se repetirá 4 Veces"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblAccion
        '
        Me.LblAccion.AutoSize = True
        Me.LblAccion.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAccion.Location = New System.Drawing.Point(79, 44)
        Me.LblAccion.Name = "LblAccion"
        Me.LblAccion.Size = New System.Drawing.Size(15, 17)
        Me.LblAccion.TabIndex = 94
        Me.LblAccion.Text = "0"
        Me.LblAccion.Visible = False
        '
        'tlSalvar
        '
        Me.tlSalvar.Enabled = False
        Me.tlSalvar.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlSalvar.Image = Global.Selvitix.My.Resources.Resources.disk
        Me.tlSalvar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tlSalvar.Location = New System.Drawing.Point(69, 298)
        Me.tlSalvar.Name = "tlSalvar"
        Me.tlSalvar.Size = New System.Drawing.Size(269, 44)
        Me.tlSalvar.TabIndex = 95
        Me.tlSalvar.Text = "Almacenar Captura"
        Me.tlSalvar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(0, 264)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(419, 31)
        Me.Label1.TabIndex = 96
        Me.Label1.Text = "Iniciando procesos de Lector"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(171, 32)
        Me.Label3.TabIndex = 97
        Me.Label3.Text = "Huella ID"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblID
        '
        Me.LblID.AutoSize = True
        Me.LblID.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblID.ForeColor = System.Drawing.Color.Maroon
        Me.LblID.Location = New System.Drawing.Point(189, 17)
        Me.LblID.Name = "LblID"
        Me.LblID.Size = New System.Drawing.Size(15, 17)
        Me.LblID.TabIndex = 98
        Me.LblID.Text = "0"
        '
        'HuellaEnroll
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(419, 396)
        Me.Controls.Add(Me.LblID)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tlSalvar)
        Me.Controls.Add(Me.LblAccion)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PicHuella)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "HuellaEnroll"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro de Huellas"
        CType(Me.PicHuella, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PicHuella As PictureBox
    Friend WithEvents Label2 As Label
    Friend WithEvents LblAccion As Label
    Friend WithEvents tlSalvar As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents LblID As Label
End Class
