<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tpay_GetDatosCard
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
        Me.components = New System.ComponentModel.Container()
        Me.cmdaccept = New System.Windows.Forms.Button()
        Me.cmbcta = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Txtmonto = New System.Windows.Forms.TextBox()
        Me.txtcedula = New System.Windows.Forms.TextBox()
        Me.lblaprueba = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Lblshow = New System.Windows.Forms.Label()
        Me.PbImage = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtRef = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Pb1 = New System.Windows.Forms.ProgressBar()
        Me.TmrTimeOut = New System.Windows.Forms.Timer(Me.components)
        Me.lbltipocompleta = New System.Windows.Forms.Label()
        Me.LblLafecha = New System.Windows.Forms.Label()
        CType(Me.PbImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdaccept
        '
        Me.cmdaccept.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.cmdaccept.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdaccept.Image = My.Resources.Resources.accept
        Me.cmdaccept.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdaccept.Location = New System.Drawing.Point(0, 278)
        Me.cmdaccept.Name = "cmdaccept"
        Me.cmdaccept.Size = New System.Drawing.Size(601, 48)
        Me.cmdaccept.TabIndex = 4
        Me.cmdaccept.Text = "Aceptar"
        Me.cmdaccept.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdaccept.UseVisualStyleBackColor = True
        '
        'cmbcta
        '
        Me.cmbcta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcta.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbcta.FormattingEnabled = True
        Me.cmbcta.Location = New System.Drawing.Point(137, 26)
        Me.cmbcta.MaxLength = 30
        Me.cmbcta.Name = "cmbcta"
        Me.cmbcta.Size = New System.Drawing.Size(154, 25)
        Me.cmbcta.TabIndex = 2
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.DimGray
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Gold
        Me.Label35.Location = New System.Drawing.Point(3, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(131, 25)
        Me.Label35.TabIndex = 130
        Me.Label35.Text = "Cédula"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Olive
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(0, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(601, 18)
        Me.Label17.TabIndex = 132
        Me.Label17.Text = "Detalles Cuenta/Tarjeta"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Txtmonto
        '
        Me.Txtmonto.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtmonto.Location = New System.Drawing.Point(137, 52)
        Me.Txtmonto.MaxLength = 12
        Me.Txtmonto.Name = "Txtmonto"
        Me.Txtmonto.Size = New System.Drawing.Size(154, 25)
        Me.Txtmonto.TabIndex = 3
        Me.Txtmonto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtcedula
        '
        Me.txtcedula.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcedula.Location = New System.Drawing.Point(137, 0)
        Me.txtcedula.MaxLength = 12
        Me.txtcedula.Name = "txtcedula"
        Me.txtcedula.Size = New System.Drawing.Size(154, 25)
        Me.txtcedula.TabIndex = 1
        Me.txtcedula.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblaprueba
        '
        Me.lblaprueba.BackColor = System.Drawing.Color.DimGray
        Me.lblaprueba.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblaprueba.ForeColor = System.Drawing.Color.Gold
        Me.lblaprueba.Location = New System.Drawing.Point(3, 26)
        Me.lblaprueba.Name = "lblaprueba"
        Me.lblaprueba.Size = New System.Drawing.Size(131, 25)
        Me.lblaprueba.TabIndex = 138
        Me.lblaprueba.Text = "Tipo Cuenta"
        Me.lblaprueba.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.DimGray
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gold
        Me.Label4.Location = New System.Drawing.Point(3, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(131, 25)
        Me.Label4.TabIndex = 137
        Me.Label4.Text = " Bs."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lblshow
        '
        Me.Lblshow.BackColor = System.Drawing.Color.DimGray
        Me.Lblshow.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lblshow.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Lblshow.ForeColor = System.Drawing.Color.Orange
        Me.Lblshow.Location = New System.Drawing.Point(0, 0)
        Me.Lblshow.Name = "Lblshow"
        Me.Lblshow.Size = New System.Drawing.Size(291, 38)
        Me.Lblshow.TabIndex = 130
        Me.Lblshow.Text = "Siga instrucciones en el PinPad"
        Me.Lblshow.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PbImage
        '
        Me.PbImage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PbImage.Image = My.Resources.Resources.imgmegasoft
        Me.PbImage.Location = New System.Drawing.Point(0, 38)
        Me.PbImage.Name = "PbImage"
        Me.PbImage.Size = New System.Drawing.Size(291, 218)
        Me.PbImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PbImage.TabIndex = 131
        Me.PbImage.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.TxtRef)
        Me.Panel1.Controls.Add(Me.lblaprueba)
        Me.Panel1.Controls.Add(Me.Label35)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.cmbcta)
        Me.Panel1.Controls.Add(Me.Txtmonto)
        Me.Panel1.Controls.Add(Me.txtcedula)
        Me.Panel1.Location = New System.Drawing.Point(1, 20)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(295, 104)
        Me.Panel1.TabIndex = 140
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.DimGray
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Gold
        Me.Label1.Location = New System.Drawing.Point(3, 78)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(131, 25)
        Me.Label1.TabIndex = 140
        Me.Label1.Text = "Referencia #"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtRef
        '
        Me.TxtRef.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRef.Location = New System.Drawing.Point(137, 79)
        Me.TxtRef.MaxLength = 12
        Me.TxtRef.Name = "TxtRef"
        Me.TxtRef.Size = New System.Drawing.Size(154, 25)
        Me.TxtRef.TabIndex = 139
        Me.TxtRef.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Pb1)
        Me.Panel2.Controls.Add(Me.PbImage)
        Me.Panel2.Controls.Add(Me.Lblshow)
        Me.Panel2.Location = New System.Drawing.Point(306, 21)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(291, 256)
        Me.Panel2.TabIndex = 141
        '
        'Pb1
        '
        Me.Pb1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Pb1.Location = New System.Drawing.Point(0, 250)
        Me.Pb1.Name = "Pb1"
        Me.Pb1.Size = New System.Drawing.Size(291, 6)
        Me.Pb1.TabIndex = 132
        '
        'TmrTimeOut
        '
        Me.TmrTimeOut.Interval = 200
        '
        'lbltipocompleta
        '
        Me.lbltipocompleta.AutoSize = True
        Me.lbltipocompleta.BackColor = System.Drawing.Color.DarkGray
        Me.lbltipocompleta.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltipocompleta.ForeColor = System.Drawing.Color.Gold
        Me.lbltipocompleta.Location = New System.Drawing.Point(4, 127)
        Me.lbltipocompleta.Name = "lbltipocompleta"
        Me.lbltipocompleta.Size = New System.Drawing.Size(18, 20)
        Me.lbltipocompleta.TabIndex = 142
        Me.lbltipocompleta.Text = "0"
        Me.lbltipocompleta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltipocompleta.Visible = False
        '
        'LblLafecha
        '
        Me.LblLafecha.AutoSize = True
        Me.LblLafecha.BackColor = System.Drawing.Color.DarkGray
        Me.LblLafecha.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLafecha.ForeColor = System.Drawing.Color.Gold
        Me.LblLafecha.Location = New System.Drawing.Point(28, 127)
        Me.LblLafecha.Name = "LblLafecha"
        Me.LblLafecha.Size = New System.Drawing.Size(18, 20)
        Me.LblLafecha.TabIndex = 143
        Me.LblLafecha.Text = "0"
        Me.LblLafecha.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblLafecha.Visible = False
        '
        'Tpay_GetDatosCard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(601, 326)
        Me.ControlBox = False
        Me.Controls.Add(Me.LblLafecha)
        Me.Controls.Add(Me.lbltipocompleta)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmdaccept)
        Me.Controls.Add(Me.Label17)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Tpay_GetDatosCard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Datos requeridos"
        CType(Me.PbImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdaccept As System.Windows.Forms.Button
    Friend WithEvents cmbcta As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Txtmonto As System.Windows.Forms.TextBox
    Friend WithEvents txtcedula As System.Windows.Forms.TextBox
    Friend WithEvents lblaprueba As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Lblshow As System.Windows.Forms.Label
    Friend WithEvents PbImage As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtRef As System.Windows.Forms.TextBox
    Friend WithEvents TmrTimeOut As System.Windows.Forms.Timer
    Friend WithEvents Pb1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lbltipocompleta As System.Windows.Forms.Label
    Friend WithEvents LblLafecha As System.Windows.Forms.Label
End Class
