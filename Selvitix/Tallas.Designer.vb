<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tallas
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
        Me.lblproducto = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbtalla = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbcolor = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbubica = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtcant = New System.Windows.Forms.TextBox()
        Me.btnagregar = New System.Windows.Forms.Button()
        Me.lbltotal = New System.Windows.Forms.Label()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.btnquitar = New System.Windows.Forms.Button()
        Me.btnsalir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblproducto
        '
        Me.lblproducto.Location = New System.Drawing.Point(12, 12)
        Me.lblproducto.Size = New System.Drawing.Size(536, 20)
        Me.lblproducto.Name = "lblproducto"
        Me.lblproducto.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 44)
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Talla:"
        '
        'cmbtalla
        '
        Me.cmbtalla.Location = New System.Drawing.Point(75, 42)
        Me.cmbtalla.Size = New System.Drawing.Size(110, 22)
        Me.cmbtalla.Name = "cmbtalla"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(195, 44)
        Me.Label2.Size = New System.Drawing.Size(50, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Color:"
        '
        'cmbcolor
        '
        Me.cmbcolor.Location = New System.Drawing.Point(245, 42)
        Me.cmbcolor.Size = New System.Drawing.Size(150, 22)
        Me.cmbcolor.Name = "cmbcolor"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 74)
        Me.Label3.Size = New System.Drawing.Size(70, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Ubicación:"
        '
        'cmbubica
        '
        Me.cmbubica.Location = New System.Drawing.Point(85, 72)
        Me.cmbubica.Size = New System.Drawing.Size(150, 22)
        Me.cmbubica.Name = "cmbubica"
        Me.cmbubica.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(245, 74)
        Me.Label4.Size = New System.Drawing.Size(65, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Cantidad:"
        '
        'txtcant
        '
        Me.txtcant.Location = New System.Drawing.Point(315, 72)
        Me.txtcant.Size = New System.Drawing.Size(80, 22)
        Me.txtcant.Name = "txtcant"
        '
        'btnagregar
        '
        Me.btnagregar.Location = New System.Drawing.Point(410, 70)
        Me.btnagregar.Size = New System.Drawing.Size(138, 26)
        Me.btnagregar.Name = "btnagregar"
        Me.btnagregar.Text = "Agregar"
        '
        'lbltotal
        '
        Me.lbltotal.Location = New System.Drawing.Point(12, 104)
        Me.lbltotal.Size = New System.Drawing.Size(536, 20)
        Me.lbltotal.Name = "lbltotal"
        '
        'db1
        '
        Me.db1.Location = New System.Drawing.Point(12, 128)
        Me.db1.Size = New System.Drawing.Size(536, 256)
        Me.db1.Name = "db1"
        Me.db1.AllowUserToAddRows = False
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.RowHeadersVisible = False
        Me.db1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.db1.Columns.Add("c0", "Talla")
        Me.db1.Columns.Add("c1", "Color")
        Me.db1.Columns.Add("c2", "Ubicación")
        Me.db1.Columns.Add("c3", "Existencia")
        Me.db1.Columns.Add("c4", "IdTalla")
        Me.db1.Columns.Add("c5", "IdColor")
        Me.db1.Columns.Add("c6", "IdUbica")
        Me.db1.Columns(4).Visible = False
        Me.db1.Columns(5).Visible = False
        Me.db1.Columns(6).Visible = False
        '
        'btnquitar
        '
        Me.btnquitar.Location = New System.Drawing.Point(12, 396)
        Me.btnquitar.Size = New System.Drawing.Size(120, 30)
        Me.btnquitar.Name = "btnquitar"
        Me.btnquitar.Text = "Quitar"
        '
        'btnsalir
        '
        Me.btnsalir.Location = New System.Drawing.Point(428, 396)
        Me.btnsalir.Size = New System.Drawing.Size(120, 30)
        Me.btnsalir.Name = "btnsalir"
        Me.btnsalir.Text = "Salir"
        '
        'Tallas
        '
        Me.ClientSize = New System.Drawing.Size(560, 440)
        Me.Controls.Add(Me.lblproducto)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbtalla)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbcolor)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbubica)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtcant)
        Me.Controls.Add(Me.btnagregar)
        Me.Controls.Add(Me.lbltotal)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.btnquitar)
        Me.Controls.Add(Me.btnsalir)
        Me.Name = "Tallas"
        Me.Text = "Tallas y Colores"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblproducto As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbtalla As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbcolor As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbubica As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtcant As System.Windows.Forms.TextBox
    Friend WithEvents btnagregar As System.Windows.Forms.Button
    Friend WithEvents lbltotal As System.Windows.Forms.Label
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnquitar As System.Windows.Forms.Button
    Friend WithEvents btnsalir As System.Windows.Forms.Button
End Class
