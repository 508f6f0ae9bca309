<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmcombo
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
        Me.txtbuscar = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtcant = New System.Windows.Forms.TextBox()
        Me.btnsearch = New System.Windows.Forms.Button()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.lbltotal = New System.Windows.Forms.Label()
        Me.btnquitar = New System.Windows.Forms.Button()
        Me.btnguardar = New System.Windows.Forms.Button()
        Me.btnsalir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblproducto
        '
        Me.lblproducto.Location = New System.Drawing.Point(12, 12)
        Me.lblproducto.Size = New System.Drawing.Size(576, 20)
        Me.lblproducto.Name = "lblproducto"
        Me.lblproducto.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 44)
        Me.Label1.Size = New System.Drawing.Size(55, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Código:"
        '
        'txtbuscar
        '
        Me.txtbuscar.Location = New System.Drawing.Point(70, 42)
        Me.txtbuscar.Size = New System.Drawing.Size(150, 22)
        Me.txtbuscar.Name = "txtbuscar"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(232, 44)
        Me.Label2.Size = New System.Drawing.Size(65, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Cantidad:"
        '
        'txtcant
        '
        Me.txtcant.Location = New System.Drawing.Point(300, 42)
        Me.txtcant.Size = New System.Drawing.Size(80, 22)
        Me.txtcant.Name = "txtcant"
        '
        'btnsearch
        '
        Me.btnsearch.Location = New System.Drawing.Point(392, 40)
        Me.btnsearch.Size = New System.Drawing.Size(120, 26)
        Me.btnsearch.Name = "btnsearch"
        Me.btnsearch.Text = "Agregar"
        '
        'db1
        '
        Me.db1.Location = New System.Drawing.Point(12, 74)
        Me.db1.Size = New System.Drawing.Size(576, 280)
        Me.db1.Name = "db1"
        Me.db1.AllowUserToAddRows = False
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.RowHeadersVisible = False
        Me.db1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.db1.Columns.Add("c0", "Código")
        Me.db1.Columns.Add("c1", "Descripción")
        Me.db1.Columns.Add("c2", "Cantidad")
        Me.db1.Columns.Add("c3", "Costo")
        Me.db1.Columns.Add("c4", "Total")
        Me.db1.Columns.Add("c5", "Tipo")
        Me.db1.Columns.Add("c6", "Departamento")
        Me.db1.Columns(5).Visible = False
        Me.db1.Columns(6).Visible = False
        '
        'lbltotal
        '
        Me.lbltotal.Location = New System.Drawing.Point(12, 362)
        Me.lbltotal.Size = New System.Drawing.Size(576, 20)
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
        Me.btnsalir.Location = New System.Drawing.Point(468, 396)
        Me.btnsalir.Size = New System.Drawing.Size(120, 30)
        Me.btnsalir.Name = "btnsalir"
        Me.btnsalir.Text = "Salir"
        '
        'frmcombo
        '
        Me.ClientSize = New System.Drawing.Size(600, 440)
        Me.Controls.Add(Me.lblproducto)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtbuscar)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtcant)
        Me.Controls.Add(Me.btnsearch)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.lbltotal)
        Me.Controls.Add(Me.btnquitar)
        Me.Controls.Add(Me.btnguardar)
        Me.Controls.Add(Me.btnsalir)
        Me.Name = "frmcombo"
        Me.Text = "Productos Compuestos"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblproducto As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtbuscar As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtcant As System.Windows.Forms.TextBox
    Friend WithEvents btnsearch As System.Windows.Forms.Button
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents lbltotal As System.Windows.Forms.Label
    Friend WithEvents btnquitar As System.Windows.Forms.Button
    Friend WithEvents btnguardar As System.Windows.Forms.Button
    Friend WithEvents btnsalir As System.Windows.Forms.Button
End Class
