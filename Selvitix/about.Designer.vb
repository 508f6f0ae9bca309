<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class about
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(about))
        Label4 = New Label()
        lproducto = New Label()
        Label7 = New Label()
        tldesing = New TextBox()
        PictureBox2 = New PictureBox()
        lblversion = New Label()
        lblSeniatAuth = New Label()
        pbAutorizaSEniat = New PictureBox()
        Label1 = New Label()
        CType(PictureBox2, ComponentModel.ISupportInitialize).BeginInit()
        CType(pbAutorizaSEniat, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' Label4
        ' 
        Label4.BackColor = Color.Transparent
        Label4.Font = New Font("Segoe UI", 9F)
        Label4.ForeColor = Color.Black
        Label4.Location = New Point(12, 290)
        Label4.Name = "Label4"
        Label4.Size = New Size(596, 55)
        Label4.TabIndex = 7
        Label4.Text = resources.GetString("Label4.Text")
        ' 
        ' lproducto
        ' 
        lproducto.BackColor = Color.Transparent
        lproducto.Font = New Font("Segoe UI", 12F, FontStyle.Bold)
        lproducto.ForeColor = Color.DimGray
        lproducto.Location = New Point(124, 9)
        lproducto.Name = "lproducto"
        lproducto.Size = New Size(241, 51)
        lproducto.TabIndex = 13
        lproducto.Text = "Nombre Producto"
        lproducto.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' Label7
        ' 
        Label7.BackColor = Color.Transparent
        Label7.Dock = DockStyle.Bottom
        Label7.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(192))
        Label7.Location = New Point(0, 359)
        Label7.Name = "Label7"
        Label7.Size = New Size(620, 26)
        Label7.TabIndex = 14
        Label7.Text = "Todos los Derechos Reservados - Copyright © 2025"
        Label7.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' tldesing
        ' 
        tldesing.BackColor = Color.White
        tldesing.BorderStyle = BorderStyle.None
        tldesing.Font = New Font("Segoe UI", 10F)
        tldesing.ForeColor = Color.Maroon
        tldesing.Location = New Point(9, 106)
        tldesing.Multiline = True
        tldesing.Name = "tldesing"
        tldesing.ReadOnly = True
        tldesing.Size = New Size(367, 170)
        tldesing.TabIndex = 15
        ' 
        ' PictureBox2
        ' 
        PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), Image)
        PictureBox2.BackgroundImageLayout = ImageLayout.Stretch
        PictureBox2.Location = New Point(9, 9)
        PictureBox2.Name = "PictureBox2"
        PictureBox2.Size = New Size(108, 82)
        PictureBox2.TabIndex = 385
        PictureBox2.TabStop = False
        ' 
        ' lblversion
        ' 
        lblversion.BackColor = Color.Transparent
        lblversion.Font = New Font("Segoe UI", 12F, FontStyle.Bold)
        lblversion.ForeColor = Color.Maroon
        lblversion.Location = New Point(126, 54)
        lblversion.Name = "lblversion"
        lblversion.Size = New Size(239, 23)
        lblversion.TabIndex = 386
        lblversion.Text = "Versión 1.0.0"
        lblversion.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' lblSeniatAuth
        ' 
        lblSeniatAuth.BackColor = Color.Transparent
        lblSeniatAuth.Font = New Font("Segoe UI", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblSeniatAuth.ForeColor = Color.Black
        lblSeniatAuth.Location = New Point(396, 224)
        lblSeniatAuth.Name = "lblSeniatAuth"
        lblSeniatAuth.Size = New Size(198, 52)
        lblSeniatAuth.TabIndex = 387
        lblSeniatAuth.Text = "Autorización SENIAT 1216247 - 00000029 DEL 19-03-2025"
        lblSeniatAuth.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' pbAutorizaSEniat
        ' 
        pbAutorizaSEniat.BackgroundImageLayout = ImageLayout.Stretch
        pbAutorizaSEniat.Location = New Point(396, 60)
        pbAutorizaSEniat.Name = "pbAutorizaSEniat"
        pbAutorizaSEniat.Size = New Size(198, 161)
        pbAutorizaSEniat.SizeMode = PictureBoxSizeMode.StretchImage
        pbAutorizaSEniat.TabIndex = 388
        pbAutorizaSEniat.TabStop = False
        ' 
        ' Label1
        ' 
        Label1.BackColor = Color.Transparent
        Label1.Dock = DockStyle.Bottom
        Label1.ForeColor = Color.FromArgb(CByte(192), CByte(64), CByte(0))
        Label1.Location = New Point(0, 336)
        Label1.Name = "Label1"
        Label1.Size = New Size(620, 23)
        Label1.TabIndex = 389
        Label1.Text = "Desarrollado por Sistemas DordaBex, C.A."
        Label1.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' about
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.White
        BackgroundImageLayout = ImageLayout.None
        ClientSize = New Size(620, 385)
        Controls.Add(Label1)
        Controls.Add(pbAutorizaSEniat)
        Controls.Add(lblSeniatAuth)
        Controls.Add(lblversion)
        Controls.Add(PictureBox2)
        Controls.Add(tldesing)
        Controls.Add(Label7)
        Controls.Add(lproducto)
        Controls.Add(Label4)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        Name = "about"
        Text = "Acerca de "
        CType(PictureBox2, ComponentModel.ISupportInitialize).EndInit()
        CType(pbAutorizaSEniat, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub
    Friend WithEvents Label4 As Label
    Friend WithEvents lproducto As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents tldesing As TextBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents lblversion As Label
    Friend WithEvents lblSeniatAuth As Label
    Friend WithEvents pbAutorizaSEniat As PictureBox
    Friend WithEvents Label1 As Label
End Class
