<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CostosFijos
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
        Me.Db1 = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtDescribe = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtMonto = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmbMoneda = New System.Windows.Forms.ComboBox()
        Me.LblTotal = New System.Windows.Forms.Label()
        Me.BtnGuardar = New System.Windows.Forms.Button()
        Me.BtnEliminar = New System.Windows.Forms.Button()
        Me.BtnSalir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Db1
        '
        Me.Db1.Location = New System.Drawing.Point(12, 12)
        Me.Db1.Size = New System.Drawing.Size(536, 260)
        Me.Db1.Name = "Db1"
        Me.Db1.AllowUserToAddRows = False
        Me.Db1.ReadOnly = True
        Me.Db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Db1.RowHeadersVisible = False
        Me.Db1.Columns.Add("c0", "Descripción")
        Me.Db1.Columns.Add("c1", "Monto")
        Me.Db1.Columns.Add("c2", "Moneda")
        Me.Db1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 284)
        Me.Label1.Size = New System.Drawing.Size(90, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Descripción:"
        '
        'TxtDescribe
        '
        Me.TxtDescribe.Location = New System.Drawing.Point(110, 282)
        Me.TxtDescribe.Size = New System.Drawing.Size(260, 22)
        Me.TxtDescribe.Name = "TxtDescribe"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 312)
        Me.Label2.Size = New System.Drawing.Size(90, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Monto:"
        '
        'TxtMonto
        '
        Me.TxtMonto.Location = New System.Drawing.Point(110, 310)
        Me.TxtMonto.Size = New System.Drawing.Size(120, 22)
        Me.TxtMonto.Name = "TxtMonto"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(240, 312)
        Me.Label3.Size = New System.Drawing.Size(60, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Moneda:"
        '
        'CmbMoneda
        '
        Me.CmbMoneda.Location = New System.Drawing.Point(300, 310)
        Me.CmbMoneda.Size = New System.Drawing.Size(70, 22)
        Me.CmbMoneda.Name = "CmbMoneda"
        Me.CmbMoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'LblTotal
        '
        Me.LblTotal.Location = New System.Drawing.Point(12, 342)
        Me.LblTotal.Size = New System.Drawing.Size(536, 20)
        Me.LblTotal.Name = "LblTotal"
        '
        'BtnGuardar
        '
        Me.BtnGuardar.Location = New System.Drawing.Point(12, 380)
        Me.BtnGuardar.Size = New System.Drawing.Size(110, 30)
        Me.BtnGuardar.Name = "BtnGuardar"
        Me.BtnGuardar.Text = "Guardar"
        '
        'BtnEliminar
        '
        Me.BtnEliminar.Location = New System.Drawing.Point(130, 380)
        Me.BtnEliminar.Size = New System.Drawing.Size(110, 30)
        Me.BtnEliminar.Name = "BtnEliminar"
        Me.BtnEliminar.Text = "Eliminar"
        '
        'BtnSalir
        '
        Me.BtnSalir.Location = New System.Drawing.Point(438, 380)
        Me.BtnSalir.Size = New System.Drawing.Size(110, 30)
        Me.BtnSalir.Name = "BtnSalir"
        Me.BtnSalir.Text = "Salir"
        '
        'CostosFijos
        '
        Me.ClientSize = New System.Drawing.Size(560, 430)
        Me.Controls.Add(Me.Db1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtDescribe)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtMonto)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CmbMoneda)
        Me.Controls.Add(Me.LblTotal)
        Me.Controls.Add(Me.BtnGuardar)
        Me.Controls.Add(Me.BtnEliminar)
        Me.Controls.Add(Me.BtnSalir)
        Me.Name = "CostosFijos"
        Me.Text = "Costos Fijos"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtDescribe As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtMonto As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CmbMoneda As System.Windows.Forms.ComboBox
    Friend WithEvents LblTotal As System.Windows.Forms.Label
    Friend WithEvents BtnGuardar As System.Windows.Forms.Button
    Friend WithEvents BtnEliminar As System.Windows.Forms.Button
    Friend WithEvents BtnSalir As System.Windows.Forms.Button
End Class
