<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelfdataColect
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
        Me.cmbubica = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtcodigo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtcant = New System.Windows.Forms.TextBox()
        Me.btnagregar = New System.Windows.Forms.Button()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.lbltotal = New System.Windows.Forms.Label()
        Me.btnquitar = New System.Windows.Forms.Button()
        Me.btnguardar = New System.Windows.Forms.Button()
        Me.btnsalir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Size = New System.Drawing.Size(70, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Ubicación:"
        '
        'cmbubica
        '
        Me.cmbubica.Location = New System.Drawing.Point(85, 12)
        Me.cmbubica.Size = New System.Drawing.Size(150, 22)
        Me.cmbubica.Name = "cmbubica"
        Me.cmbubica.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 44)
        Me.Label2.Size = New System.Drawing.Size(55, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Código:"
        '
        'txtcodigo
        '
        Me.txtcodigo.Location = New System.Drawing.Point(70, 42)
        Me.txtcodigo.Size = New System.Drawing.Size(150, 22)
        Me.txtcodigo.Name = "txtcodigo"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(232, 44)
        Me.Label3.Size = New System.Drawing.Size(65, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Cantidad:"
        '
        'txtcant
        '
        Me.txtcant.Location = New System.Drawing.Point(300, 42)
        Me.txtcant.Size = New System.Drawing.Size(80, 22)
        Me.txtcant.Name = "txtcant"
        '
        'btnagregar
        '
        Me.btnagregar.Location = New System.Drawing.Point(392, 40)
        Me.btnagregar.Size = New System.Drawing.Size(120, 26)
        Me.btnagregar.Name = "btnagregar"
        Me.btnagregar.Text = "Agregar"
        '
        'db1
        '
        Me.db1.Location = New System.Drawing.Point(12, 74)
        Me.db1.Size = New System.Drawing.Size(536, 280)
        Me.db1.Name = "db1"
        Me.db1.AllowUserToAddRows = False
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.RowHeadersVisible = False
        Me.db1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.db1.Columns.Add("c0", "Código")
        Me.db1.Columns.Add("c1", "Producto")
        Me.db1.Columns.Add("c2", "Recolectado")
        Me.db1.Columns.Add("c3", "ID Dep.")
        Me.db1.Columns.Add("c4", "ID S-Dep.")
        '
        'lbltotal
        '
        Me.lbltotal.Location = New System.Drawing.Point(12, 362)
        Me.lbltotal.Size = New System.Drawing.Size(536, 20)
        Me.lbltotal.Name = "lbltotal"
        '
        'btnquitar
        '
        Me.btnquitar.Location = New System.Drawing.Point(12, 396)
        Me.btnquitar.Size = New System.Drawing.Size(120, 30)
        Me.btnquitar.Name = "btnquitar"
        Me.btnquitar.Text = "Quitar"
        '
        'btnguardar
        '
        Me.btnguardar.Location = New System.Drawing.Point(140, 396)
        Me.btnguardar.Size = New System.Drawing.Size(120, 30)
        Me.btnguardar.Name = "btnguardar"
        Me.btnguardar.Text = "Guardar"
        '
        'btnsalir
        '
        Me.btnsalir.Location = New System.Drawing.Point(428, 396)
        Me.btnsalir.Size = New System.Drawing.Size(120, 30)
        Me.btnsalir.Name = "btnsalir"
        Me.btnsalir.Text = "Salir"
        '
        'SelfdataColect
        '
        Me.ClientSize = New System.Drawing.Size(560, 440)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbubica)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtcodigo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtcant)
        Me.Controls.Add(Me.btnagregar)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.lbltotal)
        Me.Controls.Add(Me.btnquitar)
        Me.Controls.Add(Me.btnguardar)
        Me.Controls.Add(Me.btnsalir)
        Me.Name = "SelfdataColect"
        Me.Text = "Terminal de Recolección"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbubica As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtcodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtcant As System.Windows.Forms.TextBox
    Friend WithEvents btnagregar As System.Windows.Forms.Button
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents lbltotal As System.Windows.Forms.Label
    Friend WithEvents btnquitar As System.Windows.Forms.Button
    Friend WithEvents btnguardar As System.Windows.Forms.Button
    Friend WithEvents btnsalir As System.Windows.Forms.Button
End Class
