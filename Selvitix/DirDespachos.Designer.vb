<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DirDespachos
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TlNew = New System.Windows.Forms.ToolStripButton()
        Me.TlEdit = New System.Windows.Forms.ToolStripButton()
        Me.TlKill = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.TxtAddDir = New System.Windows.Forms.ToolStripTextBox()
        Me.TlAdd = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlExit = New System.Windows.Forms.ToolStripButton()
        Me.Db1 = New System.Windows.Forms.DataGridView()
        Me.LblDespacho = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlNew, Me.TlEdit, Me.TlKill, Me.ToolStripSeparator20, Me.TxtAddDir, Me.TlAdd, Me.ToolStripSeparator12, Me.ToolStripSeparator11, Me.TlExit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(707, 39)
        Me.ToolStrip1.TabIndex = 138
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TlNew
        '
        Me.TlNew.Enabled = False
        Me.TlNew.Image = Global.Selvitix.My.Resources.Resources.page_white
        Me.TlNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlNew.Name = "TlNew"
        Me.TlNew.Size = New System.Drawing.Size(36, 36)
        Me.TlNew.ToolTipText = "Nueva Dirección de Despacho"
        '
        'TlEdit
        '
        Me.TlEdit.Enabled = False
        Me.TlEdit.Image = Global.Selvitix.My.Resources.Resources.style_edit
        Me.TlEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlEdit.Name = "TlEdit"
        Me.TlEdit.Size = New System.Drawing.Size(36, 36)
        Me.TlEdit.ToolTipText = "Modificar Dirección de despacho"
        '
        'TlKill
        '
        Me.TlKill.Enabled = False
        Me.TlKill.Image = Global.Selvitix.My.Resources.Resources.cross
        Me.TlKill.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlKill.Name = "TlKill"
        Me.TlKill.Size = New System.Drawing.Size(36, 36)
        Me.TlKill.ToolTipText = "Eliminar Dirección de despacho"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(6, 39)
        '
        'TxtAddDir
        '
        Me.TxtAddDir.Enabled = False
        Me.TxtAddDir.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TxtAddDir.Name = "TxtAddDir"
        Me.TxtAddDir.Size = New System.Drawing.Size(400, 39)
        '
        'TlAdd
        '
        Me.TlAdd.Enabled = False
        Me.TlAdd.Image = Global.Selvitix.My.Resources.Resources.add
        Me.TlAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlAdd.Name = "TlAdd"
        Me.TlAdd.Size = New System.Drawing.Size(36, 36)
        Me.TlAdd.ToolTipText = "Eliminar Dirección de despacho"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 39)
        '
        'TlExit
        '
        Me.TlExit.Image = Global.Selvitix.My.Resources.Resources.door_out
        Me.TlExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlExit.Name = "TlExit"
        Me.TlExit.Size = New System.Drawing.Size(65, 36)
        Me.TlExit.Text = "Salir"
        Me.TlExit.ToolTipText = "Cerrar esta Ventana"
        '
        'Db1
        '
        Me.Db1.AllowUserToAddRows = False
        Me.Db1.AllowUserToDeleteRows = False
        Me.Db1.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.Db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Db1.Location = New System.Drawing.Point(0, 39)
        Me.Db1.Name = "Db1"
        Me.Db1.ReadOnly = True
        Me.Db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Db1.Size = New System.Drawing.Size(707, 305)
        Me.Db1.TabIndex = 139
        '
        'LblDespacho
        '
        Me.LblDespacho.BackColor = System.Drawing.Color.Red
        Me.LblDespacho.Location = New System.Drawing.Point(12, 52)
        Me.LblDespacho.Name = "LblDespacho"
        Me.LblDespacho.Size = New System.Drawing.Size(49, 27)
        Me.LblDespacho.TabIndex = 140
        Me.LblDespacho.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 344)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(707, 19)
        Me.Panel1.TabIndex = 141
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(707, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Emptesdadd"
        '
        'DirDespachos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(707, 363)
        Me.Controls.Add(Me.Db1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.LblDespacho)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "DirDespachos"
        Me.Text = "Direcciones de Despacho"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TlNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlKill As System.Windows.Forms.ToolStripButton
    Friend WithEvents TxtAddDir As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents TlAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents Db1 As System.Windows.Forms.DataGridView
    Friend WithEvents LblDespacho As System.Windows.Forms.Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
End Class
