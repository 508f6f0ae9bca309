<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SucursalesMain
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
        Me.lblopcione = New System.Windows.Forms.Label()
        Me.lbldiga = New System.Windows.Forms.Label()
        Me.Db1 = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtNombre = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtIp = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtBase = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtRuta = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtObserva = New System.Windows.Forms.TextBox()
        Me.BtnNuevo = New System.Windows.Forms.Button()
        Me.BtnGuardar = New System.Windows.Forms.Button()
        Me.BtnEliminar = New System.Windows.Forms.Button()
        Me.BtnConectar = New System.Windows.Forms.Button()
        Me.BtnSalir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblopcione
        '
        Me.lblopcione.Location = New System.Drawing.Point(12, 8)
        Me.lblopcione.Size = New System.Drawing.Size(730, 24)
        Me.lblopcione.Name = "lblopcione"
        Me.lblopcione.Text = "Sucursales"
        Me.lblopcione.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold)
        '
        'lbldiga
        '
        Me.lbldiga.Location = New System.Drawing.Point(12, 32)
        Me.lbldiga.Size = New System.Drawing.Size(730, 20)
        Me.lbldiga.Name = "lbldiga"
        Me.lbldiga.Text = "Haga doble click sobre una Sucursal para conectarse"
        '
        'Db1
        '
        Me.Db1.Location = New System.Drawing.Point(12, 56)
        Me.Db1.Size = New System.Drawing.Size(736, 250)
        Me.Db1.Name = "Db1"
        Me.Db1.AllowUserToAddRows = False
        Me.Db1.ReadOnly = True
        Me.Db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 318)
        Me.Label1.Size = New System.Drawing.Size(90, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Nombre:"
        '
        'TxtNombre
        '
        Me.TxtNombre.Location = New System.Drawing.Point(105, 315)
        Me.TxtNombre.Size = New System.Drawing.Size(250, 23)
        Me.TxtNombre.Name = "TxtNombre"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(370, 318)
        Me.Label2.Size = New System.Drawing.Size(90, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Dirección IP:"
        '
        'TxtIp
        '
        Me.TxtIp.Location = New System.Drawing.Point(465, 315)
        Me.TxtIp.Size = New System.Drawing.Size(180, 23)
        Me.TxtIp.Name = "TxtIp"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 348)
        Me.Label3.Size = New System.Drawing.Size(90, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Base de Datos:"
        '
        'TxtBase
        '
        Me.TxtBase.Location = New System.Drawing.Point(105, 345)
        Me.TxtBase.Size = New System.Drawing.Size(250, 23)
        Me.TxtBase.Name = "TxtBase"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(370, 348)
        Me.Label4.Size = New System.Drawing.Size(90, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Ruta de Datos:"
        '
        'TxtRuta
        '
        Me.TxtRuta.Location = New System.Drawing.Point(465, 345)
        Me.TxtRuta.Size = New System.Drawing.Size(280, 23)
        Me.TxtRuta.Name = "TxtRuta"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 378)
        Me.Label5.Size = New System.Drawing.Size(90, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Observaciones:"
        '
        'TxtObserva
        '
        Me.TxtObserva.Location = New System.Drawing.Point(105, 375)
        Me.TxtObserva.Size = New System.Drawing.Size(640, 23)
        Me.TxtObserva.Name = "TxtObserva"
        '
        'BtnNuevo
        '
        Me.BtnNuevo.Location = New System.Drawing.Point(105, 410)
        Me.BtnNuevo.Size = New System.Drawing.Size(90, 28)
        Me.BtnNuevo.Name = "BtnNuevo"
        Me.BtnNuevo.Text = "Nuevo"
        '
        'BtnGuardar
        '
        Me.BtnGuardar.Location = New System.Drawing.Point(200, 410)
        Me.BtnGuardar.Size = New System.Drawing.Size(90, 28)
        Me.BtnGuardar.Name = "BtnGuardar"
        Me.BtnGuardar.Text = "Guardar"
        '
        'BtnEliminar
        '
        Me.BtnEliminar.Location = New System.Drawing.Point(295, 410)
        Me.BtnEliminar.Size = New System.Drawing.Size(90, 28)
        Me.BtnEliminar.Name = "BtnEliminar"
        Me.BtnEliminar.Text = "Eliminar"
        '
        'BtnConectar
        '
        Me.BtnConectar.Location = New System.Drawing.Point(390, 410)
        Me.BtnConectar.Size = New System.Drawing.Size(90, 28)
        Me.BtnConectar.Name = "BtnConectar"
        Me.BtnConectar.Text = "Conectar"
        '
        'BtnSalir
        '
        Me.BtnSalir.Location = New System.Drawing.Point(655, 410)
        Me.BtnSalir.Size = New System.Drawing.Size(90, 28)
        Me.BtnSalir.Name = "BtnSalir"
        Me.BtnSalir.Text = "Salir"
        '
        'SucursalesMain
        '
        Me.ClientSize = New System.Drawing.Size(760, 470)
        Me.Controls.Add(Me.BtnSalir)
        Me.Controls.Add(Me.BtnConectar)
        Me.Controls.Add(Me.BtnEliminar)
        Me.Controls.Add(Me.BtnGuardar)
        Me.Controls.Add(Me.BtnNuevo)
        Me.Controls.Add(Me.TxtObserva)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtRuta)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtBase)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtIp)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtNombre)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Db1)
        Me.Controls.Add(Me.lbldiga)
        Me.Controls.Add(Me.lblopcione)
        Me.Name = "SucursalesMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sucursales"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lblopcione As System.Windows.Forms.Label
    Friend WithEvents lbldiga As System.Windows.Forms.Label
    Friend WithEvents Db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtIp As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtBase As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtRuta As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtObserva As System.Windows.Forms.TextBox
    Friend WithEvents BtnNuevo As System.Windows.Forms.Button
    Friend WithEvents BtnGuardar As System.Windows.Forms.Button
    Friend WithEvents BtnEliminar As System.Windows.Forms.Button
    Friend WithEvents BtnConectar As System.Windows.Forms.Button
    Friend WithEvents BtnSalir As System.Windows.Forms.Button
End Class
