<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AvancedDB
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
        Me.LblBase = New System.Windows.Forms.Label()
        Me.Db1 = New System.Windows.Forms.DataGridView()
        Me.BtnTodas = New System.Windows.Forms.Button()
        Me.BtnVerificar = New System.Windows.Forms.Button()
        Me.BtnReparar = New System.Windows.Forms.Button()
        Me.BtnOptimizar = New System.Windows.Forms.Button()
        Me.DbResultado = New System.Windows.Forms.DataGridView()
        Me.BtnSalir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblBase
        '
        Me.LblBase.Location = New System.Drawing.Point(12, 10)
        Me.LblBase.Size = New System.Drawing.Size(736, 22)
        Me.LblBase.Name = "LblBase"
        '
        'Db1
        '
        Me.Db1.Location = New System.Drawing.Point(12, 36)
        Me.Db1.Size = New System.Drawing.Size(340, 450)
        Me.Db1.Name = "Db1"
        Me.Db1.AllowUserToAddRows = False
        Me.Db1.ReadOnly = True
        Me.Db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Db1.RowHeadersVisible = False
        Me.Db1.Columns.Add("c0", "Tabla")
        Me.Db1.Columns.Add("c1", "Registros")
        Me.Db1.Columns.Add("c2", "KB")
        Me.Db1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        '
        'BtnTodas
        '
        Me.BtnTodas.Location = New System.Drawing.Point(12, 494)
        Me.BtnTodas.Size = New System.Drawing.Size(110, 30)
        Me.BtnTodas.Name = "BtnTodas"
        Me.BtnTodas.Text = "Todas"
        '
        'BtnVerificar
        '
        Me.BtnVerificar.Location = New System.Drawing.Point(364, 36)
        Me.BtnVerificar.Size = New System.Drawing.Size(120, 30)
        Me.BtnVerificar.Name = "BtnVerificar"
        Me.BtnVerificar.Text = "Verificar"
        '
        'BtnReparar
        '
        Me.BtnReparar.Location = New System.Drawing.Point(492, 36)
        Me.BtnReparar.Size = New System.Drawing.Size(120, 30)
        Me.BtnReparar.Name = "BtnReparar"
        Me.BtnReparar.Text = "Reparar"
        '
        'BtnOptimizar
        '
        Me.BtnOptimizar.Location = New System.Drawing.Point(620, 36)
        Me.BtnOptimizar.Size = New System.Drawing.Size(120, 30)
        Me.BtnOptimizar.Name = "BtnOptimizar"
        Me.BtnOptimizar.Text = "Optimizar"
        '
        'DbResultado
        '
        Me.DbResultado.Location = New System.Drawing.Point(364, 74)
        Me.DbResultado.Size = New System.Drawing.Size(384, 412)
        Me.DbResultado.Name = "DbResultado"
        Me.DbResultado.AllowUserToAddRows = False
        Me.DbResultado.ReadOnly = True
        Me.DbResultado.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbResultado.RowHeadersVisible = False
        Me.DbResultado.Columns.Add("c0", "Tabla")
        Me.DbResultado.Columns.Add("c1", "Operación")
        Me.DbResultado.Columns.Add("c2", "Tipo")
        Me.DbResultado.Columns.Add("c3", "Mensaje")
        Me.DbResultado.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        '
        'BtnSalir
        '
        Me.BtnSalir.Location = New System.Drawing.Point(638, 494)
        Me.BtnSalir.Size = New System.Drawing.Size(110, 30)
        Me.BtnSalir.Name = "BtnSalir"
        Me.BtnSalir.Text = "Salir"
        '
        'AvancedDB
        '
        Me.ClientSize = New System.Drawing.Size(760, 540)
        Me.Controls.Add(Me.LblBase)
        Me.Controls.Add(Me.Db1)
        Me.Controls.Add(Me.BtnTodas)
        Me.Controls.Add(Me.BtnVerificar)
        Me.Controls.Add(Me.BtnReparar)
        Me.Controls.Add(Me.BtnOptimizar)
        Me.Controls.Add(Me.DbResultado)
        Me.Controls.Add(Me.BtnSalir)
        Me.Name = "AvancedDB"
        Me.Text = "Funciones Avanzadas de Base de Datos"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents LblBase As System.Windows.Forms.Label
    Friend WithEvents Db1 As System.Windows.Forms.DataGridView
    Friend WithEvents BtnTodas As System.Windows.Forms.Button
    Friend WithEvents BtnVerificar As System.Windows.Forms.Button
    Friend WithEvents BtnReparar As System.Windows.Forms.Button
    Friend WithEvents BtnOptimizar As System.Windows.Forms.Button
    Friend WithEvents DbResultado As System.Windows.Forms.DataGridView
    Friend WithEvents BtnSalir As System.Windows.Forms.Button
End Class
