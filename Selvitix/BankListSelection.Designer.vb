<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BankListSelection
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
        Me.cmdaccept = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CmbBankReceive = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'cmdaccept
        '
        Me.cmdaccept.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.cmdaccept.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdaccept.Image = My.Resources.Resources.accept
        Me.cmdaccept.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdaccept.Location = New System.Drawing.Point(0, 90)
        Me.cmdaccept.Name = "cmdaccept"
        Me.cmdaccept.Size = New System.Drawing.Size(301, 48)
        Me.cmdaccept.TabIndex = 2
        Me.cmdaccept.Text = "Aceptar"
        Me.cmdaccept.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdaccept.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Gray
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.ForeColor = System.Drawing.Color.Gold
        Me.Label9.Location = New System.Drawing.Point(12, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(279, 44)
        Me.Label9.TabIndex = 157
        Me.Label9.Text = "Banco Receptor"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbBankReceive
        '
        Me.CmbBankReceive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBankReceive.Enabled = False
        Me.CmbBankReceive.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.CmbBankReceive.FormattingEnabled = True
        Me.CmbBankReceive.Location = New System.Drawing.Point(12, 56)
        Me.CmbBankReceive.MaxLength = 30
        Me.CmbBankReceive.Name = "CmbBankReceive"
        Me.CmbBankReceive.Size = New System.Drawing.Size(279, 29)
        Me.CmbBankReceive.TabIndex = 1
        '
        'BankListSelection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(301, 138)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdaccept)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.CmbBankReceive)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "BankListSelection"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BankListSelection"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmdaccept As Button
    Friend WithEvents Label9 As Label
    Friend WithEvents CmbBankReceive As ComboBox
End Class
