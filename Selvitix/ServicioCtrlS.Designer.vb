<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ServicioCtrlS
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
        Me.btnexit = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtCant = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtPrecio = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmbTax = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtDescribe = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnaceptar, Me.btnexit})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'btnaceptar
        '
        Me.btnaceptar.Name = "btnaceptar"
        Me.btnaceptar.Text = "&Aceptar"
        '
        'btnexit
        '
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Text = "&Salir"
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Cantidad:"
        Me.Label1.Location = New System.Drawing.Point(12, 30)
        Me.Label1.Size = New System.Drawing.Size(300, 18)
        '
        'TxtCant
        '
        Me.TxtCant.Name = "TxtCant"
        Me.TxtCant.Text = ""
        Me.TxtCant.Location = New System.Drawing.Point(12, 54)
        Me.TxtCant.Size = New System.Drawing.Size(120, 23)
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Precio:"
        Me.Label2.Location = New System.Drawing.Point(12, 83)
        Me.Label2.Size = New System.Drawing.Size(300, 18)
        '
        'TxtPrecio
        '
        Me.TxtPrecio.Name = "TxtPrecio"
        Me.TxtPrecio.Text = ""
        Me.TxtPrecio.Location = New System.Drawing.Point(12, 107)
        Me.TxtPrecio.Size = New System.Drawing.Size(160, 23)
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Impuesto:"
        Me.Label3.Location = New System.Drawing.Point(12, 136)
        Me.Label3.Size = New System.Drawing.Size(300, 18)
        '
        'CmbTax
        '
        Me.CmbTax.Name = "CmbTax"
        Me.CmbTax.Location = New System.Drawing.Point(12, 160)
        Me.CmbTax.Size = New System.Drawing.Size(160, 23)
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Descripción:"
        Me.Label4.Location = New System.Drawing.Point(12, 189)
        Me.Label4.Size = New System.Drawing.Size(300, 18)
        '
        'TxtDescribe
        '
        Me.TxtDescribe.Name = "TxtDescribe"
        Me.TxtDescribe.Text = ""
        Me.TxtDescribe.Location = New System.Drawing.Point(12, 213)
        Me.TxtDescribe.Size = New System.Drawing.Size(430, 23)
        Me.TxtDescribe.MaxLength = 200
        '
        'ServicioCtrlS
        '
        Me.ClientSize = New System.Drawing.Size(460, 300)
        Me.Controls.Add(Me.TxtDescribe)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CmbTax)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtPrecio)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtCant)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "ServicioCtrlS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Servicio"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnaceptar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnexit As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtCant As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtPrecio As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CmbTax As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtDescribe As System.Windows.Forms.TextBox
End Class
