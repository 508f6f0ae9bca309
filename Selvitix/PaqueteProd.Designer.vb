<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PaqueteProd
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtbuscar = New System.Windows.Forms.TextBox()
        Me.btnbuscar = New System.Windows.Forms.Button()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.db2 = New System.Windows.Forms.DataGridView()
        Me.btnincluir = New System.Windows.Forms.Button()
        Me.btneditar = New System.Windows.Forms.Button()
        Me.btnsalir = New System.Windows.Forms.Button()
        Me.LblLlamada = New System.Windows.Forms.Label()
        Me.LblFullCant = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Buscar:"
        '
        'txtbuscar
        '
        Me.txtbuscar.Location = New System.Drawing.Point(76, 12)
        Me.txtbuscar.Size = New System.Drawing.Size(380, 22)
        Me.txtbuscar.Name = "txtbuscar"
        '
        'btnbuscar
        '
        Me.btnbuscar.Location = New System.Drawing.Point(468, 10)
        Me.btnbuscar.Size = New System.Drawing.Size(120, 26)
        Me.btnbuscar.Name = "btnbuscar"
        Me.btnbuscar.Text = "Buscar"
        '
        'db1
        '
        Me.db1.Location = New System.Drawing.Point(12, 44)
        Me.db1.Size = New System.Drawing.Size(576, 200)
        Me.db1.Name = "db1"
        Me.db1.AllowUserToAddRows = False
        Me.db1.ReadOnly = True
        Me.db1.MultiSelect = False
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.RowHeadersVisible = False
        Me.db1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.db1.Columns.Add("c0", "Código")
        Me.db1.Columns.Add("c1", "Paquete o Combo")
        Me.db1.Columns.Add("c2", "Precio")
        Me.db1.Columns.Add("c3", "Moneda")
        Me.db1.Columns.Add("c4", "Gastos")
        Me.db1.Columns.Add("c5", "Descuento")
        Me.db1.Columns.Add("c6", "Comprometido")
        Me.db1.Columns(3).Visible = False
        Me.db1.Columns(4).Visible = False
        Me.db1.Columns(5).Visible = False
        Me.db1.Columns(6).Visible = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 250)
        Me.Label2.Size = New System.Drawing.Size(576, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Contenido del paquete:"
        '
        'db2
        '
        Me.db2.Location = New System.Drawing.Point(12, 272)
        Me.db2.Size = New System.Drawing.Size(576, 150)
        Me.db2.Name = "db2"
        Me.db2.AllowUserToAddRows = False
        Me.db2.ReadOnly = True
        Me.db2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db2.RowHeadersVisible = False
        Me.db2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.db2.Columns.Add("c0", "Código")
        Me.db2.Columns.Add("c1", "Descripción")
        Me.db2.Columns.Add("c2", "Cantidad")
        '
        'btnincluir
        '
        Me.btnincluir.Location = New System.Drawing.Point(12, 432)
        Me.btnincluir.Size = New System.Drawing.Size(160, 30)
        Me.btnincluir.Name = "btnincluir"
        Me.btnincluir.Text = "Incluir en la venta"
        '
        'btneditar
        '
        Me.btneditar.Location = New System.Drawing.Point(180, 432)
        Me.btneditar.Size = New System.Drawing.Size(160, 30)
        Me.btneditar.Name = "btneditar"
        Me.btneditar.Text = "Editar componentes"
        '
        'btnsalir
        '
        Me.btnsalir.Location = New System.Drawing.Point(468, 432)
        Me.btnsalir.Size = New System.Drawing.Size(120, 30)
        Me.btnsalir.Name = "btnsalir"
        Me.btnsalir.Text = "Salir"
        '
        'LblLlamada
        '
        Me.LblLlamada.Location = New System.Drawing.Point(350, 440)
        Me.LblLlamada.Size = New System.Drawing.Size(20, 13)
        Me.LblLlamada.Name = "LblLlamada"
        Me.LblLlamada.Text = "0"
        Me.LblLlamada.Visible = False
        '
        'LblFullCant
        '
        Me.LblFullCant.Location = New System.Drawing.Point(380, 440)
        Me.LblFullCant.Size = New System.Drawing.Size(20, 13)
        Me.LblFullCant.Name = "LblFullCant"
        Me.LblFullCant.Text = "0"
        Me.LblFullCant.Visible = False
        '
        'PaqueteProd
        '
        Me.ClientSize = New System.Drawing.Size(600, 474)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtbuscar)
        Me.Controls.Add(Me.btnbuscar)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.db2)
        Me.Controls.Add(Me.btnincluir)
        Me.Controls.Add(Me.btneditar)
        Me.Controls.Add(Me.btnsalir)
        Me.Controls.Add(Me.LblLlamada)
        Me.Controls.Add(Me.LblFullCant)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "PaqueteProd"
        Me.Text = "Paquetes y Combos"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtbuscar As System.Windows.Forms.TextBox
    Friend WithEvents btnbuscar As System.Windows.Forms.Button
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents db2 As System.Windows.Forms.DataGridView
    Friend WithEvents btnincluir As System.Windows.Forms.Button
    Friend WithEvents btneditar As System.Windows.Forms.Button
    Friend WithEvents btnsalir As System.Windows.Forms.Button
    Friend WithEvents LblLlamada As System.Windows.Forms.Label
    Friend WithEvents LblFullCant As System.Windows.Forms.Label
End Class
