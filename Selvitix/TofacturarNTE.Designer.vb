<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TofacturarNTE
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
        Me.lblfecha = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblmoneda = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblcondicion = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbltotal = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtTasa = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbltasaactual = New System.Windows.Forms.Label()
        Me.DbPagos = New System.Windows.Forms.DataGridView()
        Me.btnaceptar = New System.Windows.Forms.Button()
        Me.btncancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Fecha:"
        Me.Label1.Location = New System.Drawing.Point(12, 10)
        Me.Label1.Size = New System.Drawing.Size(120, 18)
        '
        'lblfecha
        '
        Me.lblfecha.Name = "lblfecha"
        Me.lblfecha.Text = ""
        Me.lblfecha.Location = New System.Drawing.Point(135, 10)
        Me.lblfecha.Size = New System.Drawing.Size(110, 18)
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Moneda:"
        Me.Label2.Location = New System.Drawing.Point(250, 10)
        Me.Label2.Size = New System.Drawing.Size(80, 18)
        '
        'lblmoneda
        '
        Me.lblmoneda.Name = "lblmoneda"
        Me.lblmoneda.Text = ""
        Me.lblmoneda.Location = New System.Drawing.Point(330, 10)
        Me.lblmoneda.Size = New System.Drawing.Size(110, 18)
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Condición:"
        Me.Label3.Location = New System.Drawing.Point(12, 34)
        Me.Label3.Size = New System.Drawing.Size(120, 18)
        '
        'lblcondicion
        '
        Me.lblcondicion.Name = "lblcondicion"
        Me.lblcondicion.Text = ""
        Me.lblcondicion.Location = New System.Drawing.Point(135, 34)
        Me.lblcondicion.Size = New System.Drawing.Size(110, 18)
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Total:"
        Me.Label4.Location = New System.Drawing.Point(250, 34)
        Me.Label4.Size = New System.Drawing.Size(80, 18)
        '
        'lbltotal
        '
        Me.lbltotal.Name = "lbltotal"
        Me.lbltotal.Text = "0"
        Me.lbltotal.Location = New System.Drawing.Point(330, 34)
        Me.lbltotal.Size = New System.Drawing.Size(110, 18)
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Tasa de cambio:"
        Me.Label5.Location = New System.Drawing.Point(12, 62)
        Me.Label5.Size = New System.Drawing.Size(120, 18)
        '
        'TxtTasa
        '
        Me.TxtTasa.Name = "TxtTasa"
        Me.TxtTasa.MaxLength = 15
        Me.TxtTasa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtTasa.Location = New System.Drawing.Point(135, 60)
        Me.TxtTasa.Size = New System.Drawing.Size(110, 23)
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Tasa actual:"
        Me.Label6.Location = New System.Drawing.Point(250, 62)
        Me.Label6.Size = New System.Drawing.Size(80, 18)
        '
        'lbltasaactual
        '
        Me.lbltasaactual.Name = "lbltasaactual"
        Me.lbltasaactual.Text = "0"
        Me.lbltasaactual.Location = New System.Drawing.Point(330, 62)
        Me.lbltasaactual.Size = New System.Drawing.Size(110, 18)
        '
        'DbPagos
        '
        Me.DbPagos.Name = "DbPagos"
        Me.DbPagos.AllowUserToAddRows = False
        Me.DbPagos.AllowUserToDeleteRows = False
        Me.DbPagos.ReadOnly = True
        Me.DbPagos.ColumnCount = 4
        Me.DbPagos.Columns(0).HeaderText = "Medio"
        Me.DbPagos.Columns(1).HeaderText = "Moneda"
        Me.DbPagos.Columns(2).HeaderText = "Monto"
        Me.DbPagos.Columns(3).HeaderText = "Referencia"
        Me.DbPagos.Location = New System.Drawing.Point(12, 92)
        Me.DbPagos.Size = New System.Drawing.Size(436, 180)
        '
        'btnaceptar
        '
        Me.btnaceptar.Name = "btnaceptar"
        Me.btnaceptar.Text = "&Facturar"
        Me.btnaceptar.Location = New System.Drawing.Point(186, 284)
        Me.btnaceptar.Size = New System.Drawing.Size(125, 34)
        '
        'btncancelar
        '
        Me.btncancelar.Name = "btncancelar"
        Me.btncancelar.Text = "&Cancelar"
        Me.btncancelar.Location = New System.Drawing.Point(323, 284)
        Me.btncancelar.Size = New System.Drawing.Size(125, 34)
        '
        'TofacturarNTE
        '
        Me.ClientSize = New System.Drawing.Size(460, 330)
        Me.Controls.Add(Me.btncancelar)
        Me.Controls.Add(Me.btnaceptar)
        Me.Controls.Add(Me.DbPagos)
        Me.Controls.Add(Me.lbltasaactual)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtTasa)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lbltotal)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblcondicion)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblmoneda)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblfecha)
        Me.Controls.Add(Me.Label1)
        Me.CancelButton = Me.btncancelar
        Me.Name = "TofacturarNTE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Facturar Nota de Entrega"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblfecha As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblmoneda As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblcondicion As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lbltotal As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtTasa As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lbltasaactual As System.Windows.Forms.Label
    Friend WithEvents DbPagos As System.Windows.Forms.DataGridView
    Friend WithEvents btnaceptar As System.Windows.Forms.Button
    Friend WithEvents btncancelar As System.Windows.Forms.Button
End Class
