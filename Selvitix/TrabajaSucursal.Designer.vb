<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TrabajaSucursal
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
        Me.lbltitulo1 = New System.Windows.Forms.Label()
        Me.pb1 = New System.Windows.Forms.ProgressBar()
        Me.lblinforma = New System.Windows.Forms.Label()
        Me.txtinforma = New System.Windows.Forms.TextBox()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdaccept = New System.Windows.Forms.Button()
        Me.lblaqui = New System.Windows.Forms.Label()
        Me.lblparametros = New System.Windows.Forms.Label()
        Me.lblsentencias = New System.Windows.Forms.Label()
        Me.lblall = New System.Windows.Forms.Label()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbltitulo1
        '
        Me.lbltitulo1.BackColor = System.Drawing.Color.Olive
        Me.lbltitulo1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbltitulo1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitulo1.ForeColor = System.Drawing.Color.White
        Me.lbltitulo1.Location = New System.Drawing.Point(0, 0)
        Me.lbltitulo1.Name = "lbltitulo1"
        Me.lbltitulo1.Size = New System.Drawing.Size(467, 22)
        Me.lbltitulo1.TabIndex = 133
        Me.lbltitulo1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pb1
        '
        Me.pb1.Location = New System.Drawing.Point(12, 251)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(443, 20)
        Me.pb1.TabIndex = 134
        '
        'lblinforma
        '
        Me.lblinforma.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblinforma.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblinforma.Location = New System.Drawing.Point(12, 32)
        Me.lblinforma.Name = "lblinforma"
        Me.lblinforma.Size = New System.Drawing.Size(443, 29)
        Me.lblinforma.TabIndex = 138
        Me.lblinforma.Text = "Entorno"
        Me.lblinforma.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtinforma
        '
        Me.txtinforma.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtinforma.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtinforma.ForeColor = System.Drawing.Color.Maroon
        Me.txtinforma.Location = New System.Drawing.Point(12, 64)
        Me.txtinforma.Multiline = True
        Me.txtinforma.Name = "txtinforma"
        Me.txtinforma.ReadOnly = True
        Me.txtinforma.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtinforma.Size = New System.Drawing.Size(443, 181)
        Me.txtinforma.TabIndex = 139
        Me.txtinforma.Text = "Cynovia"
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6})
        Me.db1.Location = New System.Drawing.Point(270, 159)
        Me.db1.MultiSelect = False
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(185, 86)
        Me.db1.TabIndex = 140
        Me.db1.Visible = False
        '
        'Column6
        '
        Me.Column6.HeaderText = "Descripcion"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 250
        '
        'cmdaccept
        '
        Me.cmdaccept.Enabled = False
        Me.cmdaccept.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdaccept.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdaccept.Image = My.Resources.Resources.accept
        Me.cmdaccept.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdaccept.Location = New System.Drawing.Point(144, 277)
        Me.cmdaccept.Name = "cmdaccept"
        Me.cmdaccept.Size = New System.Drawing.Size(172, 44)
        Me.cmdaccept.TabIndex = 141
        Me.cmdaccept.Text = "Aceptar"
        Me.cmdaccept.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdaccept.UseVisualStyleBackColor = True
        '
        'lblaqui
        '
        Me.lblaqui.AutoSize = True
        Me.lblaqui.Location = New System.Drawing.Point(9, 277)
        Me.lblaqui.Name = "lblaqui"
        Me.lblaqui.Size = New System.Drawing.Size(13, 13)
        Me.lblaqui.TabIndex = 142
        Me.lblaqui.Text = "0"
        Me.lblaqui.Visible = False
        '
        'lblparametros
        '
        Me.lblparametros.AutoSize = True
        Me.lblparametros.Location = New System.Drawing.Point(9, 294)
        Me.lblparametros.Name = "lblparametros"
        Me.lblparametros.Size = New System.Drawing.Size(27, 13)
        Me.lblparametros.TabIndex = 143
        Me.lblparametros.Text = "aqui"
        Me.lblparametros.Visible = False
        '
        'lblsentencias
        '
        Me.lblsentencias.AutoSize = True
        Me.lblsentencias.Location = New System.Drawing.Point(9, 308)
        Me.lblsentencias.Name = "lblsentencias"
        Me.lblsentencias.Size = New System.Drawing.Size(51, 13)
        Me.lblsentencias.TabIndex = 144
        Me.lblsentencias.Text = "sentence"
        Me.lblsentencias.Visible = False
        '
        'lblall
        '
        Me.lblall.AutoSize = True
        Me.lblall.Location = New System.Drawing.Point(61, 277)
        Me.lblall.Name = "lblall"
        Me.lblall.Size = New System.Drawing.Size(13, 13)
        Me.lblall.TabIndex = 145
        Me.lblall.Text = "0"
        Me.lblall.Visible = False
        '
        'TrabajaSucursal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(467, 325)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblall)
        Me.Controls.Add(Me.lblsentencias)
        Me.Controls.Add(Me.lblparametros)
        Me.Controls.Add(Me.lblaqui)
        Me.Controls.Add(Me.cmdaccept)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.txtinforma)
        Me.Controls.Add(Me.lblinforma)
        Me.Controls.Add(Me.pb1)
        Me.Controls.Add(Me.lbltitulo1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "TrabajaSucursal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Entorno Sucursal"
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbltitulo1 As System.Windows.Forms.Label
    Friend WithEvents pb1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblinforma As System.Windows.Forms.Label
    Friend WithEvents txtinforma As System.Windows.Forms.TextBox
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdaccept As System.Windows.Forms.Button
    Friend WithEvents lblaqui As System.Windows.Forms.Label
    Friend WithEvents lblparametros As System.Windows.Forms.Label
    Friend WithEvents lblsentencias As System.Windows.Forms.Label
    Friend WithEvents lblall As System.Windows.Forms.Label
End Class
