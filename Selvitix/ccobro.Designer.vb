<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ccobro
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
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.lblestado = New System.Windows.Forms.Label()
        Me.btnaplicar = New System.Windows.Forms.Button()
        Me.btnsalir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Fecha de cobro:"
        '
        'date1
        '
        Me.date1.Location = New System.Drawing.Point(125, 12)
        Me.date1.Size = New System.Drawing.Size(140, 22)
        Me.date1.Name = "date1"
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'lblestado
        '
        Me.lblestado.Location = New System.Drawing.Point(12, 50)
        Me.lblestado.Size = New System.Drawing.Size(356, 20)
        Me.lblestado.Name = "lblestado"
        Me.lblestado.Text = "Estado: Sin pago registrado"
        '
        'btnaplicar
        '
        Me.btnaplicar.Location = New System.Drawing.Point(12, 104)
        Me.btnaplicar.Size = New System.Drawing.Size(120, 30)
        Me.btnaplicar.Name = "btnaplicar"
        Me.btnaplicar.Text = "Crear control"
        '
        'btnsalir
        '
        Me.btnsalir.Location = New System.Drawing.Point(248, 104)
        Me.btnsalir.Size = New System.Drawing.Size(120, 30)
        Me.btnsalir.Name = "btnsalir"
        Me.btnsalir.Text = "Salir"
        '
        'ccobro
        '
        Me.ClientSize = New System.Drawing.Size(380, 150)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.date1)
        Me.Controls.Add(Me.lblestado)
        Me.Controls.Add(Me.btnaplicar)
        Me.Controls.Add(Me.btnsalir)
        Me.Name = "ccobro"
        Me.Text = "Control de cobro"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblestado As System.Windows.Forms.Label
    Friend WithEvents btnaplicar As System.Windows.Forms.Button
    Friend WithEvents btnsalir As System.Windows.Forms.Button
End Class
