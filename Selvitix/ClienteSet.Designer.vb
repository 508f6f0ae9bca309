<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ClienteSet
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
        Me.btnaceptar = New System.Windows.Forms.ToolStripButton()
        Me.btnmoredata = New System.Windows.Forms.ToolStripButton()
        Me.btnexit = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtRif = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtNombre = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtDir = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtTel = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtEmail = New System.Windows.Forms.TextBox()
        Me.lblextradatos = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnaceptar, Me.btnmoredata, Me.btnexit})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'btnaceptar
        '
        Me.btnaceptar.Name = "btnaceptar"
        Me.btnaceptar.Text = "&Aceptar"
        '
        'btnmoredata
        '
        Me.btnmoredata.Name = "btnmoredata"
        Me.btnmoredata.Text = "&Datos extras"
        '
        'btnexit
        '
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Text = "&Salir"
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "RIF / Cédula:"
        Me.Label1.Location = New System.Drawing.Point(12, 30)
        Me.Label1.Size = New System.Drawing.Size(300, 18)
        '
        'TxtRif
        '
        Me.TxtRif.Name = "TxtRif"
        Me.TxtRif.Text = ""
        Me.TxtRif.Location = New System.Drawing.Point(12, 54)
        Me.TxtRif.Size = New System.Drawing.Size(200, 23)
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Nombre o Razón Social:"
        Me.Label2.Location = New System.Drawing.Point(12, 83)
        Me.Label2.Size = New System.Drawing.Size(300, 18)
        '
        'TxtNombre
        '
        Me.TxtNombre.Name = "TxtNombre"
        Me.TxtNombre.Text = ""
        Me.TxtNombre.Location = New System.Drawing.Point(12, 107)
        Me.TxtNombre.Size = New System.Drawing.Size(430, 23)
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Dirección:"
        Me.Label3.Location = New System.Drawing.Point(12, 136)
        Me.Label3.Size = New System.Drawing.Size(300, 18)
        '
        'TxtDir
        '
        Me.TxtDir.Name = "TxtDir"
        Me.TxtDir.Text = ""
        Me.TxtDir.Location = New System.Drawing.Point(12, 160)
        Me.TxtDir.Size = New System.Drawing.Size(430, 23)
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Teléfono:"
        Me.Label4.Location = New System.Drawing.Point(12, 189)
        Me.Label4.Size = New System.Drawing.Size(300, 18)
        '
        'TxtTel
        '
        Me.TxtTel.Name = "TxtTel"
        Me.TxtTel.Text = ""
        Me.TxtTel.Location = New System.Drawing.Point(12, 213)
        Me.TxtTel.Size = New System.Drawing.Size(200, 23)
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Correo:"
        Me.Label5.Location = New System.Drawing.Point(12, 242)
        Me.Label5.Size = New System.Drawing.Size(300, 18)
        '
        'TxtEmail
        '
        Me.TxtEmail.Name = "TxtEmail"
        Me.TxtEmail.Text = ""
        Me.TxtEmail.Location = New System.Drawing.Point(12, 266)
        Me.TxtEmail.Size = New System.Drawing.Size(300, 23)
        '
        'lblextradatos
        '
        Me.lblextradatos.Name = "lblextradatos"
        Me.lblextradatos.Text = ""
        Me.lblextradatos.Location = New System.Drawing.Point(12, 295)
        Me.lblextradatos.Size = New System.Drawing.Size(430, 18)
        '
        'ClienteSet
        '
        Me.ClientSize = New System.Drawing.Size(460, 330)
        Me.Controls.Add(Me.lblextradatos)
        Me.Controls.Add(Me.TxtEmail)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtTel)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtDir)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtNombre)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtRif)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "ClienteSet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Datos del Cliente"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnaceptar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnmoredata As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnexit As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtRif As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtDir As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtTel As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblextradatos As System.Windows.Forms.Label
End Class
