<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RepCempresas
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
        Me.Date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Date2 = New System.Windows.Forms.DateTimePicker()
        Me.BtnConsultar = New System.Windows.Forms.Button()
        Me.Db1 = New System.Windows.Forms.DataGridView()
        Me.LblTotal = New System.Windows.Forms.Label()
        Me.BtnSalir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Size = New System.Drawing.Size(50, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Desde:"
        '
        'Date1
        '
        Me.Date1.Location = New System.Drawing.Point(65, 12)
        Me.Date1.Size = New System.Drawing.Size(110, 22)
        Me.Date1.Name = "Date1"
        Me.Date1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(190, 14)
        Me.Label2.Size = New System.Drawing.Size(50, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Hasta:"
        '
        'Date2
        '
        Me.Date2.Location = New System.Drawing.Point(243, 12)
        Me.Date2.Size = New System.Drawing.Size(110, 22)
        Me.Date2.Name = "Date2"
        Me.Date2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'BtnConsultar
        '
        Me.BtnConsultar.Location = New System.Drawing.Point(370, 9)
        Me.BtnConsultar.Size = New System.Drawing.Size(120, 28)
        Me.BtnConsultar.Name = "BtnConsultar"
        Me.BtnConsultar.Text = "Consultar"
        '
        'Db1
        '
        Me.Db1.Location = New System.Drawing.Point(12, 44)
        Me.Db1.Size = New System.Drawing.Size(776, 340)
        Me.Db1.Name = "Db1"
        Me.Db1.AllowUserToAddRows = False
        Me.Db1.ReadOnly = True
        Me.Db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Db1.RowHeadersVisible = False
        Me.Db1.Columns.Add("c0", "Empresa")
        Me.Db1.Columns.Add("c1", "Base de Datos")
        Me.Db1.Columns.Add("c2", "Facturas")
        Me.Db1.Columns.Add("c3", "Total Facturas")
        Me.Db1.Columns.Add("c4", "Notas de Débito")
        Me.Db1.Columns.Add("c5", "Notas de Crédito")
        Me.Db1.Columns.Add("c6", "Venta Neta")
        Me.Db1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        '
        'LblTotal
        '
        Me.LblTotal.Location = New System.Drawing.Point(12, 392)
        Me.LblTotal.Size = New System.Drawing.Size(600, 22)
        Me.LblTotal.Name = "LblTotal"
        '
        'BtnSalir
        '
        Me.BtnSalir.Location = New System.Drawing.Point(678, 436)
        Me.BtnSalir.Size = New System.Drawing.Size(110, 30)
        Me.BtnSalir.Name = "BtnSalir"
        Me.BtnSalir.Text = "Salir"
        '
        'RepCempresas
        '
        Me.ClientSize = New System.Drawing.Size(800, 480)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Date1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Date2)
        Me.Controls.Add(Me.BtnConsultar)
        Me.Controls.Add(Me.Db1)
        Me.Controls.Add(Me.LblTotal)
        Me.Controls.Add(Me.BtnSalir)
        Me.Name = "RepCempresas"
        Me.Text = "Reporte de Ventas Consolidado por Empresas"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Date2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents BtnConsultar As System.Windows.Forms.Button
    Friend WithEvents Db1 As System.Windows.Forms.DataGridView
    Friend WithEvents LblTotal As System.Windows.Forms.Label
    Friend WithEvents BtnSalir As System.Windows.Forms.Button
End Class
