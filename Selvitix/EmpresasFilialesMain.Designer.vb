<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmpresasFilialesMain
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
        Me.lblcambioprocess = New System.Windows.Forms.Label()
        Me.LblParametros = New System.Windows.Forms.Label()
        Me.LblSentencias1 = New System.Windows.Forms.Label()
        Me.LblSentencias2 = New System.Windows.Forms.Label()
        Me.Db1 = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtNombre = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtIp = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtBase = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtObserva = New System.Windows.Forms.TextBox()
        Me.BtnNuevo = New System.Windows.Forms.Button()
        Me.BtnGuardar = New System.Windows.Forms.Button()
        Me.BtnEliminar = New System.Windows.Forms.Button()
        Me.BtnAplicar = New System.Windows.Forms.Button()
        Me.TxtInforma = New System.Windows.Forms.TextBox()
        Me.BtnSalir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblcambioprocess
        '
        Me.lblcambioprocess.Location = New System.Drawing.Point(12, 8)
        Me.lblcambioprocess.Size = New System.Drawing.Size(480, 22)
        Me.lblcambioprocess.Name = "lblcambioprocess"
        Me.lblcambioprocess.Text = "Ningún cambio por implementar"
        '
        'LblParametros
        '
        Me.LblParametros.Location = New System.Drawing.Point(500, 8)
        Me.LblParametros.Size = New System.Drawing.Size(248, 22)
        Me.LblParametros.Name = "LblParametros"
        '
        'LblSentencias1
        '
        Me.LblSentencias1.Location = New System.Drawing.Point(12, 30)
        Me.LblSentencias1.Size = New System.Drawing.Size(10, 10)
        Me.LblSentencias1.Name = "LblSentencias1"
        Me.LblSentencias1.Visible = False
        '
        'LblSentencias2
        '
        Me.LblSentencias2.Location = New System.Drawing.Point(24, 30)
        Me.LblSentencias2.Size = New System.Drawing.Size(10, 10)
        Me.LblSentencias2.Name = "LblSentencias2"
        Me.LblSentencias2.Visible = False
        '
        'Db1
        '
        Me.Db1.Location = New System.Drawing.Point(12, 44)
        Me.Db1.Size = New System.Drawing.Size(736, 200)
        Me.Db1.Name = "Db1"
        Me.Db1.AllowUserToAddRows = False
        Me.Db1.ReadOnly = True
        Me.Db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Db1.RowHeadersVisible = False
        Me.Db1.Columns.Add("c0", "Nro.")
        Me.Db1.Columns.Add("c1", "Nombre Filial")
        Me.Db1.Columns.Add("c2", "Dirección IP")
        Me.Db1.Columns.Add("c3", "Base de Datos")
        Me.Db1.Columns.Add("c4", "Observaciones")
        Me.Db1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 256)
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Nombre:"
        '
        'TxtNombre
        '
        Me.TxtNombre.Location = New System.Drawing.Point(115, 254)
        Me.TxtNombre.Size = New System.Drawing.Size(260, 22)
        Me.TxtNombre.Name = "TxtNombre"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(390, 256)
        Me.Label2.Size = New System.Drawing.Size(90, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Dirección IP:"
        '
        'TxtIp
        '
        Me.TxtIp.Location = New System.Drawing.Point(485, 254)
        Me.TxtIp.Size = New System.Drawing.Size(160, 22)
        Me.TxtIp.Name = "TxtIp"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 284)
        Me.Label3.Size = New System.Drawing.Size(100, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Base de Datos:"
        '
        'TxtBase
        '
        Me.TxtBase.Location = New System.Drawing.Point(115, 282)
        Me.TxtBase.Size = New System.Drawing.Size(260, 22)
        Me.TxtBase.Name = "TxtBase"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(390, 284)
        Me.Label4.Size = New System.Drawing.Size(90, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Observaciones:"
        '
        'TxtObserva
        '
        Me.TxtObserva.Location = New System.Drawing.Point(485, 282)
        Me.TxtObserva.Size = New System.Drawing.Size(263, 22)
        Me.TxtObserva.Name = "TxtObserva"
        '
        'BtnNuevo
        '
        Me.BtnNuevo.Location = New System.Drawing.Point(12, 314)
        Me.BtnNuevo.Size = New System.Drawing.Size(110, 30)
        Me.BtnNuevo.Name = "BtnNuevo"
        Me.BtnNuevo.Text = "Nuevo"
        '
        'BtnGuardar
        '
        Me.BtnGuardar.Location = New System.Drawing.Point(130, 314)
        Me.BtnGuardar.Size = New System.Drawing.Size(110, 30)
        Me.BtnGuardar.Name = "BtnGuardar"
        Me.BtnGuardar.Text = "Guardar"
        '
        'BtnEliminar
        '
        Me.BtnEliminar.Location = New System.Drawing.Point(248, 314)
        Me.BtnEliminar.Size = New System.Drawing.Size(110, 30)
        Me.BtnEliminar.Name = "BtnEliminar"
        Me.BtnEliminar.Text = "Eliminar"
        '
        'BtnAplicar
        '
        Me.BtnAplicar.Location = New System.Drawing.Point(366, 314)
        Me.BtnAplicar.Size = New System.Drawing.Size(160, 30)
        Me.BtnAplicar.Name = "BtnAplicar"
        Me.BtnAplicar.Text = "Aplicar en Filiales"
        '
        'TxtInforma
        '
        Me.TxtInforma.Location = New System.Drawing.Point(12, 352)
        Me.TxtInforma.Size = New System.Drawing.Size(736, 160)
        Me.TxtInforma.Name = "TxtInforma"
        Me.TxtInforma.Multiline = True
        Me.TxtInforma.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'BtnSalir
        '
        Me.BtnSalir.Location = New System.Drawing.Point(638, 520)
        Me.BtnSalir.Size = New System.Drawing.Size(110, 30)
        Me.BtnSalir.Name = "BtnSalir"
        Me.BtnSalir.Text = "Salir"
        '
        'EmpresasFilialesMain
        '
        Me.ClientSize = New System.Drawing.Size(760, 560)
        Me.Controls.Add(Me.lblcambioprocess)
        Me.Controls.Add(Me.LblParametros)
        Me.Controls.Add(Me.LblSentencias1)
        Me.Controls.Add(Me.LblSentencias2)
        Me.Controls.Add(Me.Db1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtNombre)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtIp)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtBase)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtObserva)
        Me.Controls.Add(Me.BtnNuevo)
        Me.Controls.Add(Me.BtnGuardar)
        Me.Controls.Add(Me.BtnEliminar)
        Me.Controls.Add(Me.BtnAplicar)
        Me.Controls.Add(Me.TxtInforma)
        Me.Controls.Add(Me.BtnSalir)
        Me.Name = "EmpresasFilialesMain"
        Me.Text = "Empresas Filiales"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblcambioprocess As System.Windows.Forms.Label
    Friend WithEvents LblParametros As System.Windows.Forms.Label
    Friend WithEvents LblSentencias1 As System.Windows.Forms.Label
    Friend WithEvents LblSentencias2 As System.Windows.Forms.Label
    Friend WithEvents Db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtIp As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtBase As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtObserva As System.Windows.Forms.TextBox
    Friend WithEvents BtnNuevo As System.Windows.Forms.Button
    Friend WithEvents BtnGuardar As System.Windows.Forms.Button
    Friend WithEvents BtnEliminar As System.Windows.Forms.Button
    Friend WithEvents BtnAplicar As System.Windows.Forms.Button
    Friend WithEvents TxtInforma As System.Windows.Forms.TextBox
    Friend WithEvents BtnSalir As System.Windows.Forms.Button
End Class
