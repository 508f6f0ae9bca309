<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class checkpaid
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtc1 = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblcosita = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Olive
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(0, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(305, 25)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "Ingrese el monto en bs."
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtc1
        '
        Me.txtc1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtc1.Location = New System.Drawing.Point(112, 37)
        Me.txtc1.MaxLength = 20
        Me.txtc1.Name = "txtc1"
        Me.txtc1.Size = New System.Drawing.Size(181, 29)
        Me.txtc1.TabIndex = 30
        Me.txtc1.Text = "0"
        Me.txtc1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(12, 37)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(94, 29)
        Me.Label35.TabIndex = 32
        Me.Label35.Text = "Cambio"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = Global.Selvitix.My.Resources.Resources.accept
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(12, 101)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(281, 44)
        Me.Button1.TabIndex = 34
        Me.Button1.Text = "&Aceptar"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lblcosita
        '
        Me.lblcosita.BackColor = System.Drawing.Color.Transparent
        Me.lblcosita.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcosita.ForeColor = System.Drawing.Color.Maroon
        Me.lblcosita.Location = New System.Drawing.Point(12, 69)
        Me.lblcosita.Name = "lblcosita"
        Me.lblcosita.Size = New System.Drawing.Size(281, 29)
        Me.lblcosita.TabIndex = 35
        Me.lblcosita.Text = "0"
        Me.lblcosita.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'checkpaid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(305, 147)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblcosita)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.txtc1)
        Me.Controls.Add(Me.Label14)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "checkpaid"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Paid"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label14 As Label
    Friend WithEvents txtc1 As TextBox
    Friend WithEvents Label35 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents lblcosita As Label
End Class
