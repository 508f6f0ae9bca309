<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Produceformula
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
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtnombre = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtcodfinal = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtqtyfinal = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbtiempo = New System.Windows.Forms.ComboBox()
        Me.lblidformula = New System.Windows.Forms.Label()
        Me.lblaccion = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtcodigo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtcant = New System.Windows.Forms.TextBox()
        Me.btnagregar = New System.Windows.Forms.Button()
        Me.db2 = New System.Windows.Forms.DataGridView()
        Me.btnnuevo = New System.Windows.Forms.Button()
        Me.btnguardar = New System.Windows.Forms.Button()
        Me.btneliminar = New System.Windows.Forms.Button()
        Me.btnquitar = New System.Windows.Forms.Button()
        Me.btnseleccionar = New System.Windows.Forms.Button()
        Me.btnsalir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'db1
        '
        Me.db1.Location = New System.Drawing.Point(12, 12)
        Me.db1.Size = New System.Drawing.Size(300, 400)
        Me.db1.Name = "db1"
        Me.db1.AllowUserToAddRows = False
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.RowHeadersVisible = False
        Me.db1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.db1.Columns.Add("c0", "ID")
        Me.db1.Columns.Add("c1", "Fórmula")
        Me.db1.Columns.Add("c2", "Producto final")
        Me.db1.Columns.Add("c3", "Cantidad")
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(324, 14)
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Nombre:"
        '
        'txtnombre
        '
        Me.txtnombre.Location = New System.Drawing.Point(440, 12)
        Me.txtnombre.Size = New System.Drawing.Size(308, 22)
        Me.txtnombre.Name = "txtnombre"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(324, 42)
        Me.Label2.Size = New System.Drawing.Size(110, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Producto final:"
        '
        'txtcodfinal
        '
        Me.txtcodfinal.Location = New System.Drawing.Point(440, 40)
        Me.txtcodfinal.Size = New System.Drawing.Size(120, 22)
        Me.txtcodfinal.Name = "txtcodfinal"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(570, 42)
        Me.Label3.Size = New System.Drawing.Size(70, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Cantidad:"
        '
        'txtqtyfinal
        '
        Me.txtqtyfinal.Location = New System.Drawing.Point(648, 40)
        Me.txtqtyfinal.Size = New System.Drawing.Size(100, 22)
        Me.txtqtyfinal.Name = "txtqtyfinal"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(324, 70)
        Me.Label4.Size = New System.Drawing.Size(110, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Tiempo estimado:"
        '
        'cmbtiempo
        '
        Me.cmbtiempo.Location = New System.Drawing.Point(440, 68)
        Me.cmbtiempo.Size = New System.Drawing.Size(120, 22)
        Me.cmbtiempo.Name = "cmbtiempo"
        Me.cmbtiempo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblidformula
        '
        Me.lblidformula.Location = New System.Drawing.Point(570, 70)
        Me.lblidformula.Size = New System.Drawing.Size(60, 20)
        Me.lblidformula.Name = "lblidformula"
        Me.lblidformula.Text = "0"
        Me.lblidformula.Visible = False
        '
        'lblaccion
        '
        Me.lblaccion.Location = New System.Drawing.Point(640, 70)
        Me.lblaccion.Size = New System.Drawing.Size(100, 20)
        Me.lblaccion.Name = "lblaccion"
        Me.lblaccion.Visible = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(324, 100)
        Me.Label5.Size = New System.Drawing.Size(60, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Material:"
        '
        'txtcodigo
        '
        Me.txtcodigo.Location = New System.Drawing.Point(388, 98)
        Me.txtcodigo.Size = New System.Drawing.Size(120, 22)
        Me.txtcodigo.Name = "txtcodigo"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(516, 100)
        Me.Label6.Size = New System.Drawing.Size(65, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Cantidad:"
        '
        'txtcant
        '
        Me.txtcant.Location = New System.Drawing.Point(584, 98)
        Me.txtcant.Size = New System.Drawing.Size(70, 22)
        Me.txtcant.Name = "txtcant"
        '
        'btnagregar
        '
        Me.btnagregar.Location = New System.Drawing.Point(662, 96)
        Me.btnagregar.Size = New System.Drawing.Size(86, 26)
        Me.btnagregar.Name = "btnagregar"
        Me.btnagregar.Text = "Agregar"
        '
        'db2
        '
        Me.db2.Location = New System.Drawing.Point(324, 128)
        Me.db2.Size = New System.Drawing.Size(424, 284)
        Me.db2.Name = "db2"
        Me.db2.AllowUserToAddRows = False
        Me.db2.ReadOnly = True
        Me.db2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db2.RowHeadersVisible = False
        Me.db2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.db2.Columns.Add("c0", "Código")
        Me.db2.Columns.Add("c1", "Material")
        Me.db2.Columns.Add("c2", "Cantidad")
        Me.db2.Columns.Add("c3", "Medida")
        Me.db2.Columns.Add("c4", "Tipo")
        Me.db2.Columns.Add("c5", "Check")
        Me.db2.Columns(3).Visible = False
        Me.db2.Columns(4).Visible = False
        Me.db2.Columns(5).Visible = False
        '
        'btnnuevo
        '
        Me.btnnuevo.Location = New System.Drawing.Point(12, 426)
        Me.btnnuevo.Size = New System.Drawing.Size(100, 30)
        Me.btnnuevo.Name = "btnnuevo"
        Me.btnnuevo.Text = "Nueva"
        '
        'btnguardar
        '
        Me.btnguardar.Location = New System.Drawing.Point(118, 426)
        Me.btnguardar.Size = New System.Drawing.Size(100, 30)
        Me.btnguardar.Name = "btnguardar"
        Me.btnguardar.Text = "Guardar"
        '
        'btneliminar
        '
        Me.btneliminar.Location = New System.Drawing.Point(224, 426)
        Me.btneliminar.Size = New System.Drawing.Size(100, 30)
        Me.btneliminar.Name = "btneliminar"
        Me.btneliminar.Text = "Eliminar"
        '
        'btnquitar
        '
        Me.btnquitar.Location = New System.Drawing.Point(330, 426)
        Me.btnquitar.Size = New System.Drawing.Size(110, 30)
        Me.btnquitar.Name = "btnquitar"
        Me.btnquitar.Text = "Quitar material"
        '
        'btnseleccionar
        '
        Me.btnseleccionar.Location = New System.Drawing.Point(530, 426)
        Me.btnseleccionar.Size = New System.Drawing.Size(110, 30)
        Me.btnseleccionar.Name = "btnseleccionar"
        Me.btnseleccionar.Text = "Seleccionar"
        '
        'btnsalir
        '
        Me.btnsalir.Location = New System.Drawing.Point(648, 426)
        Me.btnsalir.Size = New System.Drawing.Size(100, 30)
        Me.btnsalir.Name = "btnsalir"
        Me.btnsalir.Text = "Salir"
        '
        'Produceformula
        '
        Me.ClientSize = New System.Drawing.Size(760, 470)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtnombre)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtcodfinal)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtqtyfinal)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbtiempo)
        Me.Controls.Add(Me.lblidformula)
        Me.Controls.Add(Me.lblaccion)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtcodigo)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtcant)
        Me.Controls.Add(Me.btnagregar)
        Me.Controls.Add(Me.db2)
        Me.Controls.Add(Me.btnnuevo)
        Me.Controls.Add(Me.btnguardar)
        Me.Controls.Add(Me.btneliminar)
        Me.Controls.Add(Me.btnquitar)
        Me.Controls.Add(Me.btnseleccionar)
        Me.Controls.Add(Me.btnsalir)
        Me.Name = "Produceformula"
        Me.Text = "Fórmulas de Producción"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtnombre As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtcodfinal As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtqtyfinal As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbtiempo As System.Windows.Forms.ComboBox
    Friend WithEvents lblidformula As System.Windows.Forms.Label
    Friend WithEvents lblaccion As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtcodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtcant As System.Windows.Forms.TextBox
    Friend WithEvents btnagregar As System.Windows.Forms.Button
    Friend WithEvents db2 As System.Windows.Forms.DataGridView
    Friend WithEvents btnnuevo As System.Windows.Forms.Button
    Friend WithEvents btnguardar As System.Windows.Forms.Button
    Friend WithEvents btneliminar As System.Windows.Forms.Button
    Friend WithEvents btnquitar As System.Windows.Forms.Button
    Friend WithEvents btnseleccionar As System.Windows.Forms.Button
    Friend WithEvents btnsalir As System.Windows.Forms.Button
End Class
