<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TdeudaAjuste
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.LblTituloMOnto = New System.Windows.Forms.Label()
        Me.TxtMonto = New System.Windows.Forms.TextBox()
        Me.LblMoneda = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LblTituloDeuda = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtMontoB = New System.Windows.Forms.TextBox()
        Me.ToolHead = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.Panel1.SuspendLayout()
        Me.ToolHead.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Button1.Image = Global.Selvitix.My.Resources.Resources.accept
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(0, 186)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(292, 52)
        Me.Button1.TabIndex = 306
        Me.Button1.Text = "&Registrar"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'LblTituloMOnto
        '
        Me.LblTituloMOnto.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LblTituloMOnto.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTituloMOnto.Location = New System.Drawing.Point(3, 0)
        Me.LblTituloMOnto.Name = "LblTituloMOnto"
        Me.LblTituloMOnto.Size = New System.Drawing.Size(280, 29)
        Me.LblTituloMOnto.TabIndex = 38
        Me.LblTituloMOnto.Text = "Total Deuda"
        Me.LblTituloMOnto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtMonto
        '
        Me.TxtMonto.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TxtMonto.Location = New System.Drawing.Point(91, 32)
        Me.TxtMonto.MaxLength = 20
        Me.TxtMonto.Name = "TxtMonto"
        Me.TxtMonto.Size = New System.Drawing.Size(192, 32)
        Me.TxtMonto.TabIndex = 1
        '
        'LblMoneda
        '
        Me.LblMoneda.BackColor = System.Drawing.Color.DimGray
        Me.LblMoneda.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMoneda.ForeColor = System.Drawing.Color.White
        Me.LblMoneda.Location = New System.Drawing.Point(7, 32)
        Me.LblMoneda.Name = "LblMoneda"
        Me.LblMoneda.Size = New System.Drawing.Size(81, 32)
        Me.LblMoneda.TabIndex = 42
        Me.LblMoneda.Text = "Bs."
        Me.LblMoneda.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LblTituloDeuda)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.TxtMontoB)
        Me.Panel1.Controls.Add(Me.LblTituloMOnto)
        Me.Panel1.Controls.Add(Me.LblMoneda)
        Me.Panel1.Controls.Add(Me.TxtMonto)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 39)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(292, 147)
        Me.Panel1.TabIndex = 0
        '
        'LblTituloDeuda
        '
        Me.LblTituloDeuda.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LblTituloDeuda.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTituloDeuda.Location = New System.Drawing.Point(3, 67)
        Me.LblTituloDeuda.Name = "LblTituloDeuda"
        Me.LblTituloDeuda.Size = New System.Drawing.Size(280, 29)
        Me.LblTituloDeuda.TabIndex = 44
        Me.LblTituloDeuda.Text = "Total Pagado"
        Me.LblTituloDeuda.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.DimGray
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(7, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 32)
        Me.Label2.TabIndex = 45
        Me.Label2.Text = "Bs."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtMontoB
        '
        Me.TxtMontoB.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TxtMontoB.Location = New System.Drawing.Point(91, 99)
        Me.TxtMontoB.MaxLength = 20
        Me.TxtMontoB.Name = "TxtMontoB"
        Me.TxtMontoB.Size = New System.Drawing.Size(192, 32)
        Me.TxtMontoB.TabIndex = 43
        '
        'ToolHead
        '
        Me.ToolHead.BackColor = System.Drawing.Color.SlateGray
        Me.ToolHead.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolHead.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolHead.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolHead.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator2, Me.ToolStripLabel1})
        Me.ToolHead.Location = New System.Drawing.Point(0, 0)
        Me.ToolHead.Name = "ToolHead"
        Me.ToolHead.Size = New System.Drawing.Size(292, 39)
        Me.ToolHead.TabIndex = 308
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = Global.Selvitix.My.Resources.Resources.keyboard
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.ToolTipText = "Modificar Tasa de Cambio"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(207, 36)
        Me.ToolStripLabel1.Text = "Ingrese los datos requeridos"
        '
        'TdeudaAjuste
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 238)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ToolHead)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "TdeudaAjuste"
        Me.Text = "TdeudaAjuste"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolHead.ResumeLayout(False)
        Me.ToolHead.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents LblTituloMOnto As System.Windows.Forms.Label
    Friend WithEvents TxtMonto As System.Windows.Forms.TextBox
    Friend WithEvents LblMoneda As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolHead As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents LblTituloDeuda As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtMontoB As System.Windows.Forms.TextBox
End Class
