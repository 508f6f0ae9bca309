<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FileCompras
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
        Me.txtarchivo = New System.Windows.Forms.TextBox()
        Me.btnbuscar = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.lblresultado = New System.Windows.Forms.Label()
        Me.btnincluir = New System.Windows.Forms.Button()
        Me.btnsalir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Archivo:"
        '
        'txtarchivo
        '
        Me.txtarchivo.Location = New System.Drawing.Point(75, 12)
        Me.txtarchivo.Size = New System.Drawing.Size(345, 22)
        Me.txtarchivo.Name = "txtarchivo"
        Me.txtarchivo.ReadOnly = True
        '
        'btnbuscar
        '
        Me.btnbuscar.Location = New System.Drawing.Point(428, 10)
        Me.btnbuscar.Size = New System.Drawing.Size(120, 26)
        Me.btnbuscar.Name = "btnbuscar"
        Me.btnbuscar.Text = "Buscar..."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Size = New System.Drawing.Size(536, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Una línea por producto: código;cantidad;costo"
        '
        'db1
        '
        Me.db1.Location = New System.Drawing.Point(12, 66)
        Me.db1.Size = New System.Drawing.Size(536, 270)
        Me.db1.Name = "db1"
        Me.db1.AllowUserToAddRows = False
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.RowHeadersVisible = False
        Me.db1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.db1.Columns.Add("c0", "Código")
        Me.db1.Columns.Add("c1", "Cantidad")
        Me.db1.Columns.Add("c2", "Costo")
        Me.db1.Columns.Add("c3", "Estado")
        '
        'lblresultado
        '
        Me.lblresultado.Location = New System.Drawing.Point(12, 342)
        Me.lblresultado.Size = New System.Drawing.Size(536, 20)
        Me.lblresultado.Name = "lblresultado"
        '
        'btnincluir
        '
        Me.btnincluir.Location = New System.Drawing.Point(12, 376)
        Me.btnincluir.Size = New System.Drawing.Size(150, 30)
        Me.btnincluir.Name = "btnincluir"
        Me.btnincluir.Text = "Incluir en la compra"
        '
        'btnsalir
        '
        Me.btnsalir.Location = New System.Drawing.Point(428, 376)
        Me.btnsalir.Size = New System.Drawing.Size(120, 30)
        Me.btnsalir.Name = "btnsalir"
        Me.btnsalir.Text = "Salir"
        '
        'FileCompras
        '
        Me.ClientSize = New System.Drawing.Size(560, 420)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtarchivo)
        Me.Controls.Add(Me.btnbuscar)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.lblresultado)
        Me.Controls.Add(Me.btnincluir)
        Me.Controls.Add(Me.btnsalir)
        Me.Name = "FileCompras"
        Me.Text = "Incluir productos mediante archivo"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtarchivo As System.Windows.Forms.TextBox
    Friend WithEvents btnbuscar As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents lblresultado As System.Windows.Forms.Label
    Friend WithEvents btnincluir As System.Windows.Forms.Button
    Friend WithEvents btnsalir As System.Windows.Forms.Button
End Class
