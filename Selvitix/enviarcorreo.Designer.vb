<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class enviarcorreo
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnenviar = New System.Windows.Forms.ToolStripButton()
        Me.btnlista = New System.Windows.Forms.ToolStripButton()
        Me.btnadjunto = New System.Windows.Forms.ToolStripButton()
        Me.btnexit = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtrecip = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnenviar, Me.btnlista, Me.btnadjunto, Me.btnexit})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'btnenviar
        '
        Me.btnenviar.Name = "btnenviar"
        Me.btnenviar.Text = "&Enviar"
        '
        'btnlista
        '
        Me.btnlista.Name = "btnlista"
        Me.btnlista.Text = "&Destinatarios"
        '
        'btnadjunto
        '
        Me.btnadjunto.Name = "btnadjunto"
        Me.btnadjunto.Text = "&Adjuntar"
        '
        'btnexit
        '
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Text = "&Salir"
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Para:"
        Me.Label1.Location = New System.Drawing.Point(12, 30)
        Me.Label1.Size = New System.Drawing.Size(300, 18)
        '
        'txtrecip
        '
        Me.txtrecip.Name = "txtrecip"
        Me.txtrecip.Text = ""
        Me.txtrecip.Location = New System.Drawing.Point(12, 54)
        Me.txtrecip.Size = New System.Drawing.Size(530, 23)
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Asunto:"
        Me.Label2.Location = New System.Drawing.Point(12, 83)
        Me.Label2.Size = New System.Drawing.Size(300, 18)
        '
        'TextBox1
        '
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Text = ""
        Me.TextBox1.Location = New System.Drawing.Point(12, 107)
        Me.TextBox1.Size = New System.Drawing.Size(530, 23)
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Adjunto:"
        Me.Label3.Location = New System.Drawing.Point(12, 136)
        Me.Label3.Size = New System.Drawing.Size(300, 18)
        '
        'TextBox2
        '
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Text = ""
        Me.TextBox2.Location = New System.Drawing.Point(12, 160)
        Me.TextBox2.Size = New System.Drawing.Size(530, 23)
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Mensaje:"
        Me.Label4.Location = New System.Drawing.Point(12, 189)
        Me.Label4.Size = New System.Drawing.Size(300, 18)
        '
        'TextBox3
        '
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Text = ""
        Me.TextBox3.Location = New System.Drawing.Point(12, 213)
        Me.TextBox3.Size = New System.Drawing.Size(530, 180)
        Me.TextBox3.Multiline = True
        Me.TextBox3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'enviarcorreo
        '
        Me.ClientSize = New System.Drawing.Size(560, 420)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtrecip)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "enviarcorreo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Enviar Correo"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnenviar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnlista As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnadjunto As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnexit As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtrecip As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
End Class
