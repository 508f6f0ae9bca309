<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class muebles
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
        Me.lblllamada = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtBuscar = New System.Windows.Forms.TextBox()
        Me.Db1 = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtdescribe = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtdepart = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtidmarca = New System.Windows.Forms.TextBox()
        Me.txtmarca = New System.Windows.Forms.TextBox()
        Me.cmdmarca = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtcolor = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtidprov = New System.Windows.Forms.TextBox()
        Me.txtprovee = New System.Windows.Forms.TextBox()
        Me.cmdprovee = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtcosto = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtubica = New System.Windows.Forms.TextBox()
        Me.BtnNuevo = New System.Windows.Forms.Button()
        Me.BtnGuardar = New System.Windows.Forms.Button()
        Me.BtnEliminar = New System.Windows.Forms.Button()
        Me.BtnSalir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblllamada
        '
        Me.lblllamada.Location = New System.Drawing.Point(12, 8)
        Me.lblllamada.Size = New System.Drawing.Size(200, 20)
        Me.lblllamada.Name = "lblllamada"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(420, 10)
        Me.Label9.Size = New System.Drawing.Size(60, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Buscar:"
        '
        'TxtBuscar
        '
        Me.TxtBuscar.Location = New System.Drawing.Point(480, 8)
        Me.TxtBuscar.Size = New System.Drawing.Size(268, 22)
        Me.TxtBuscar.Name = "TxtBuscar"
        '
        'Db1
        '
        Me.Db1.Location = New System.Drawing.Point(12, 36)
        Me.Db1.Size = New System.Drawing.Size(736, 230)
        Me.Db1.Name = "Db1"
        Me.Db1.AllowUserToAddRows = False
        Me.Db1.ReadOnly = True
        Me.Db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Db1.RowHeadersVisible = False
        Me.Db1.Columns.Add("c0", "Nro. ID")
        Me.Db1.Columns.Add("c1", "Descripción")
        Me.Db1.Columns.Add("c2", "Departamento")
        Me.Db1.Columns.Add("c3", "Marca")
        Me.Db1.Columns.Add("c4", "Color")
        Me.Db1.Columns.Add("c5", "Proveedor")
        Me.Db1.Columns.Add("c6", "Costo")
        Me.Db1.Columns.Add("c7", "Ubicación")
        Me.Db1.Columns.Add("c8", "IdMarca")
        Me.Db1.Columns.Add("c9", "IdProv")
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
        Me.Label2.Text = "Departamento:"
        '
        'txtdepart
        '
        Me.txtdepart.Location = New System.Drawing.Point(120, 306)
        Me.txtdepart.Size = New System.Drawing.Size(300, 22)
        Me.txtdepart.Name = "txtdepart"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 336)
        Me.Label3.Size = New System.Drawing.Size(100, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Marca:"
        '
        'txtidmarca
        '
        Me.txtidmarca.Location = New System.Drawing.Point(120, 334)
        Me.txtidmarca.Size = New System.Drawing.Size(50, 22)
        Me.txtidmarca.Name = "txtidmarca"
        '
        'txtmarca
        '
        Me.txtmarca.Location = New System.Drawing.Point(175, 334)
        Me.txtmarca.Size = New System.Drawing.Size(245, 22)
        Me.txtmarca.Name = "txtmarca"
        '
        'cmdmarca
        '
        Me.cmdmarca.Location = New System.Drawing.Point(425, 333)
        Me.cmdmarca.Size = New System.Drawing.Size(30, 24)
        Me.cmdmarca.Name = "cmdmarca"
        Me.cmdmarca.Text = "..."
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 364)
        Me.Label4.Size = New System.Drawing.Size(100, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Color:"
        '
        'txtcolor
        '
        Me.txtcolor.Location = New System.Drawing.Point(120, 362)
        Me.txtcolor.Size = New System.Drawing.Size(300, 22)
        Me.txtcolor.Name = "txtcolor"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 392)
        Me.Label5.Size = New System.Drawing.Size(100, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Proveedor:"
        '
        'txtidprov
        '
        Me.txtidprov.Location = New System.Drawing.Point(120, 390)
        Me.txtidprov.Size = New System.Drawing.Size(50, 22)
        Me.txtidprov.Name = "txtidprov"
        '
        'txtprovee
        '
        Me.txtprovee.Location = New System.Drawing.Point(175, 390)
        Me.txtprovee.Size = New System.Drawing.Size(245, 22)
        Me.txtprovee.Name = "txtprovee"
        '
        'cmdprovee
        '
        Me.cmdprovee.Location = New System.Drawing.Point(425, 389)
        Me.cmdprovee.Size = New System.Drawing.Size(30, 24)
        Me.cmdprovee.Name = "cmdprovee"
        Me.cmdprovee.Text = "..."
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 420)
        Me.Label6.Size = New System.Drawing.Size(100, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Costo:"
        '
        'txtcosto
        '
        Me.txtcosto.Location = New System.Drawing.Point(120, 418)
        Me.txtcosto.Size = New System.Drawing.Size(120, 22)
        Me.txtcosto.Name = "txtcosto"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 448)
        Me.Label7.Size = New System.Drawing.Size(100, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Ubicación:"
        '
        'txtubica
        '
        Me.txtubica.Location = New System.Drawing.Point(120, 446)
        Me.txtubica.Size = New System.Drawing.Size(300, 22)
        Me.txtubica.Name = "txtubica"
        '
        'BtnNuevo
        '
        Me.BtnNuevo.Location = New System.Drawing.Point(12, 480)
        Me.BtnNuevo.Size = New System.Drawing.Size(110, 30)
        Me.BtnNuevo.Name = "BtnNuevo"
        Me.BtnNuevo.Text = "Nuevo"
        '
        'BtnGuardar
        '
        Me.BtnGuardar.Location = New System.Drawing.Point(130, 480)
        Me.BtnGuardar.Size = New System.Drawing.Size(110, 30)
        Me.BtnGuardar.Name = "BtnGuardar"
        Me.BtnGuardar.Text = "Guardar"
        '
        'BtnEliminar
        '
        Me.BtnEliminar.Location = New System.Drawing.Point(248, 480)
        Me.BtnEliminar.Size = New System.Drawing.Size(110, 30)
        Me.BtnEliminar.Name = "BtnEliminar"
        Me.BtnEliminar.Text = "Eliminar"
        '
        'BtnSalir
        '
        Me.BtnSalir.Location = New System.Drawing.Point(638, 480)
        Me.BtnSalir.Size = New System.Drawing.Size(110, 30)
        Me.BtnSalir.Name = "BtnSalir"
        Me.BtnSalir.Text = "Salir"
        '
        'muebles
        '
        Me.ClientSize = New System.Drawing.Size(760, 520)
        Me.Controls.Add(Me.lblllamada)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtBuscar)
        Me.Controls.Add(Me.Db1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtdescribe)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtdepart)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtidmarca)
        Me.Controls.Add(Me.txtmarca)
        Me.Controls.Add(Me.cmdmarca)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtcolor)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtidprov)
        Me.Controls.Add(Me.txtprovee)
        Me.Controls.Add(Me.cmdprovee)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtcosto)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtubica)
        Me.Controls.Add(Me.BtnNuevo)
        Me.Controls.Add(Me.BtnGuardar)
        Me.Controls.Add(Me.BtnEliminar)
        Me.Controls.Add(Me.BtnSalir)
        Me.Name = "muebles"
        Me.Text = "Inventario de Equipos y Mobiliario"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblllamada As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtBuscar As System.Windows.Forms.TextBox
    Friend WithEvents Db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtdescribe As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtdepart As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtidmarca As System.Windows.Forms.TextBox
    Friend WithEvents txtmarca As System.Windows.Forms.TextBox
    Friend WithEvents cmdmarca As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtcolor As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtidprov As System.Windows.Forms.TextBox
    Friend WithEvents txtprovee As System.Windows.Forms.TextBox
    Friend WithEvents cmdprovee As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtcosto As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtubica As System.Windows.Forms.TextBox
    Friend WithEvents BtnNuevo As System.Windows.Forms.Button
    Friend WithEvents BtnGuardar As System.Windows.Forms.Button
    Friend WithEvents BtnEliminar As System.Windows.Forms.Button
    Friend WithEvents BtnSalir As System.Windows.Forms.Button
End Class
