<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InsumosInv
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
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtBuscar = New System.Windows.Forms.TextBox()
        Me.Db1 = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtdescribe = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtunidad = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtcantidad = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtcosto = New System.Windows.Forms.TextBox()
        Me.CmbMoneda = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtmovimiento = New System.Windows.Forms.TextBox()
        Me.BtnEntrada = New System.Windows.Forms.Button()
        Me.BtnSalida = New System.Windows.Forms.Button()
        Me.BtnNuevo = New System.Windows.Forms.Button()
        Me.BtnGuardar = New System.Windows.Forms.Button()
        Me.BtnEliminar = New System.Windows.Forms.Button()
        Me.BtnSalir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(360, 10)
        Me.Label9.Size = New System.Drawing.Size(60, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Buscar:"
        '
        'TxtBuscar
        '
        Me.TxtBuscar.Location = New System.Drawing.Point(420, 8)
        Me.TxtBuscar.Size = New System.Drawing.Size(268, 22)
        Me.TxtBuscar.Name = "TxtBuscar"
        '
        'Db1
        '
        Me.Db1.Location = New System.Drawing.Point(12, 36)
        Me.Db1.Size = New System.Drawing.Size(676, 230)
        Me.Db1.Name = "Db1"
        Me.Db1.AllowUserToAddRows = False
        Me.Db1.ReadOnly = True
        Me.Db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Db1.RowHeadersVisible = False
        Me.Db1.Columns.Add("c0", "Nro. ID")
        Me.Db1.Columns.Add("c1", "Descripción")
        Me.Db1.Columns.Add("c2", "Unidad")
        Me.Db1.Columns.Add("c3", "Existencia")
        Me.Db1.Columns.Add("c4", "Costo")
        Me.Db1.Columns.Add("c5", "Moneda")
        Me.Db1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 280)
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Descripción:"
        '
        'txtdescribe
        '
        Me.txtdescribe.Location = New System.Drawing.Point(120, 278)
        Me.txtdescribe.Size = New System.Drawing.Size(300, 22)
        Me.txtdescribe.Name = "txtdescribe"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 308)
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Unidad:"
        '
        'txtunidad
        '
        Me.txtunidad.Location = New System.Drawing.Point(120, 306)
        Me.txtunidad.Size = New System.Drawing.Size(80, 22)
        Me.txtunidad.Name = "txtunidad"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 336)
        Me.Label3.Size = New System.Drawing.Size(100, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Existencia:"
        '
        'txtcantidad
        '
        Me.txtcantidad.Location = New System.Drawing.Point(120, 334)
        Me.txtcantidad.Size = New System.Drawing.Size(120, 22)
        Me.txtcantidad.Name = "txtcantidad"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 364)
        Me.Label4.Size = New System.Drawing.Size(100, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Costo:"
        '
        'txtcosto
        '
        Me.txtcosto.Location = New System.Drawing.Point(120, 362)
        Me.txtcosto.Size = New System.Drawing.Size(120, 22)
        Me.txtcosto.Name = "txtcosto"
        '
        'CmbMoneda
        '
        Me.CmbMoneda.Location = New System.Drawing.Point(250, 362)
        Me.CmbMoneda.Size = New System.Drawing.Size(70, 22)
        Me.CmbMoneda.Name = "CmbMoneda"
        Me.CmbMoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(440, 280)
        Me.Label5.Size = New System.Drawing.Size(100, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Cantidad:"
        '
        'txtmovimiento
        '
        Me.txtmovimiento.Location = New System.Drawing.Point(540, 278)
        Me.txtmovimiento.Size = New System.Drawing.Size(100, 22)
        Me.txtmovimiento.Name = "txtmovimiento"
        '
        'BtnEntrada
        '
        Me.BtnEntrada.Location = New System.Drawing.Point(440, 306)
        Me.BtnEntrada.Size = New System.Drawing.Size(100, 28)
        Me.BtnEntrada.Name = "BtnEntrada"
        Me.BtnEntrada.Text = "Entrada"
        '
        'BtnSalida
        '
        Me.BtnSalida.Location = New System.Drawing.Point(545, 306)
        Me.BtnSalida.Size = New System.Drawing.Size(100, 28)
        Me.BtnSalida.Name = "BtnSalida"
        Me.BtnSalida.Text = "Salida"
        '
        'BtnNuevo
        '
        Me.BtnNuevo.Location = New System.Drawing.Point(12, 420)
        Me.BtnNuevo.Size = New System.Drawing.Size(110, 30)
        Me.BtnNuevo.Name = "BtnNuevo"
        Me.BtnNuevo.Text = "Nuevo"
        '
        'BtnGuardar
        '
        Me.BtnGuardar.Location = New System.Drawing.Point(130, 420)
        Me.BtnGuardar.Size = New System.Drawing.Size(110, 30)
        Me.BtnGuardar.Name = "BtnGuardar"
        Me.BtnGuardar.Text = "Guardar"
        '
        'BtnEliminar
        '
        Me.BtnEliminar.Location = New System.Drawing.Point(248, 420)
        Me.BtnEliminar.Size = New System.Drawing.Size(110, 30)
        Me.BtnEliminar.Name = "BtnEliminar"
        Me.BtnEliminar.Text = "Eliminar"
        '
        'BtnSalir
        '
        Me.BtnSalir.Location = New System.Drawing.Point(578, 420)
        Me.BtnSalir.Size = New System.Drawing.Size(110, 30)
        Me.BtnSalir.Name = "BtnSalir"
        Me.BtnSalir.Text = "Salir"
        '
        'InsumosInv
        '
        Me.ClientSize = New System.Drawing.Size(700, 470)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtBuscar)
        Me.Controls.Add(Me.Db1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtdescribe)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtunidad)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtcantidad)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtcosto)
        Me.Controls.Add(Me.CmbMoneda)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtmovimiento)
        Me.Controls.Add(Me.BtnEntrada)
        Me.Controls.Add(Me.BtnSalida)
        Me.Controls.Add(Me.BtnNuevo)
        Me.Controls.Add(Me.BtnGuardar)
        Me.Controls.Add(Me.BtnEliminar)
        Me.Controls.Add(Me.BtnSalir)
        Me.Name = "InsumosInv"
        Me.Text = "Inventario de Insumos"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtBuscar As System.Windows.Forms.TextBox
    Friend WithEvents Db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtdescribe As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtunidad As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtcantidad As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtcosto As System.Windows.Forms.TextBox
    Friend WithEvents CmbMoneda As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtmovimiento As System.Windows.Forms.TextBox
    Friend WithEvents BtnEntrada As System.Windows.Forms.Button
    Friend WithEvents BtnSalida As System.Windows.Forms.Button
    Friend WithEvents BtnNuevo As System.Windows.Forms.Button
    Friend WithEvents BtnGuardar As System.Windows.Forms.Button
    Friend WithEvents BtnEliminar As System.Windows.Forms.Button
    Friend WithEvents BtnSalir As System.Windows.Forms.Button
End Class
