<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MediosPagosAdd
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegresarAVentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Db1 = New System.Windows.Forms.DataGridView()
        Me.Btnexit = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LblReferencia = New System.Windows.Forms.Label()
        Me.LblEmail = New System.Windows.Forms.Label()
        Me.LblCedulaCliente = New System.Windows.Forms.Label()
        Me.lblFaltaTotal = New System.Windows.Forms.Label()
        Me.LblPedido = New System.Windows.Forms.Label()
        Me.LblSaldoFavor = New System.Windows.Forms.Label()
        Me.lblparametro = New System.Windows.Forms.Label()
        Me.lblaction = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(636, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RegresarAVentasToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(22, 20)
        Me.ArchivoToolStripMenuItem.Text = "."
        '
        'RegresarAVentasToolStripMenuItem
        '
        Me.RegresarAVentasToolStripMenuItem.Name = "RegresarAVentasToolStripMenuItem"
        Me.RegresarAVentasToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.RegresarAVentasToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.RegresarAVentasToolStripMenuItem.Text = "Regresar a ventas"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Db1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Btnexit, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 24)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(636, 566)
        Me.TableLayoutPanel3.TabIndex = 3
        '
        'Db1
        '
        Me.Db1.AllowUserToAddRows = False
        Me.Db1.AllowUserToDeleteRows = False
        Me.Db1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.Db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Db1.Location = New System.Drawing.Point(3, 3)
        Me.Db1.MultiSelect = False
        Me.Db1.Name = "Db1"
        Me.Db1.ReadOnly = True
        Me.Db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Db1.Size = New System.Drawing.Size(630, 515)
        Me.Db1.TabIndex = 8
        '
        'Btnexit
        '
        Me.Btnexit.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Btnexit.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btnexit.Image = My.Resources.Resources.door_out
        Me.Btnexit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnexit.Location = New System.Drawing.Point(3, 524)
        Me.Btnexit.Name = "Btnexit"
        Me.Btnexit.Size = New System.Drawing.Size(630, 39)
        Me.Btnexit.TabIndex = 28
        Me.Btnexit.Text = "Salir (F8)"
        Me.Btnexit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btnexit.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LblReferencia)
        Me.Panel1.Controls.Add(Me.LblEmail)
        Me.Panel1.Controls.Add(Me.LblCedulaCliente)
        Me.Panel1.Controls.Add(Me.lblFaltaTotal)
        Me.Panel1.Controls.Add(Me.LblPedido)
        Me.Panel1.Controls.Add(Me.LblSaldoFavor)
        Me.Panel1.Controls.Add(Me.lblparametro)
        Me.Panel1.Controls.Add(Me.lblaction)
        Me.Panel1.Location = New System.Drawing.Point(318, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(184, 16)
        Me.Panel1.TabIndex = 12
        Me.Panel1.Visible = False
        '
        'LblReferencia
        '
        Me.LblReferencia.BackColor = System.Drawing.Color.Gainsboro
        Me.LblReferencia.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LblReferencia.ForeColor = System.Drawing.Color.Maroon
        Me.LblReferencia.Location = New System.Drawing.Point(49, 6)
        Me.LblReferencia.Name = "LblReferencia"
        Me.LblReferencia.Size = New System.Drawing.Size(10, 10)
        Me.LblReferencia.TabIndex = 552
        Me.LblReferencia.Text = "0"
        Me.LblReferencia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblEmail
        '
        Me.LblEmail.BackColor = System.Drawing.Color.Gainsboro
        Me.LblEmail.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LblEmail.ForeColor = System.Drawing.Color.Maroon
        Me.LblEmail.Location = New System.Drawing.Point(129, 5)
        Me.LblEmail.Name = "LblEmail"
        Me.LblEmail.Size = New System.Drawing.Size(10, 10)
        Me.LblEmail.TabIndex = 551
        Me.LblEmail.Text = "0"
        Me.LblEmail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCedulaCliente
        '
        Me.LblCedulaCliente.BackColor = System.Drawing.Color.Gainsboro
        Me.LblCedulaCliente.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LblCedulaCliente.ForeColor = System.Drawing.Color.Maroon
        Me.LblCedulaCliente.Location = New System.Drawing.Point(113, 5)
        Me.LblCedulaCliente.Name = "LblCedulaCliente"
        Me.LblCedulaCliente.Size = New System.Drawing.Size(10, 10)
        Me.LblCedulaCliente.TabIndex = 550
        Me.LblCedulaCliente.Text = "0"
        Me.LblCedulaCliente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFaltaTotal
        '
        Me.lblFaltaTotal.BackColor = System.Drawing.Color.Gainsboro
        Me.lblFaltaTotal.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblFaltaTotal.ForeColor = System.Drawing.Color.Maroon
        Me.lblFaltaTotal.Location = New System.Drawing.Point(97, 4)
        Me.lblFaltaTotal.Name = "lblFaltaTotal"
        Me.lblFaltaTotal.Size = New System.Drawing.Size(10, 10)
        Me.lblFaltaTotal.TabIndex = 549
        Me.lblFaltaTotal.Text = "0"
        Me.lblFaltaTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPedido
        '
        Me.LblPedido.BackColor = System.Drawing.Color.Gainsboro
        Me.LblPedido.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LblPedido.ForeColor = System.Drawing.Color.Maroon
        Me.LblPedido.Location = New System.Drawing.Point(81, 5)
        Me.LblPedido.Name = "LblPedido"
        Me.LblPedido.Size = New System.Drawing.Size(10, 10)
        Me.LblPedido.TabIndex = 548
        Me.LblPedido.Text = "0"
        Me.LblPedido.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblSaldoFavor
        '
        Me.LblSaldoFavor.BackColor = System.Drawing.Color.Gainsboro
        Me.LblSaldoFavor.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LblSaldoFavor.ForeColor = System.Drawing.Color.Maroon
        Me.LblSaldoFavor.Location = New System.Drawing.Point(65, 4)
        Me.LblSaldoFavor.Name = "LblSaldoFavor"
        Me.LblSaldoFavor.Size = New System.Drawing.Size(10, 10)
        Me.LblSaldoFavor.TabIndex = 547
        Me.LblSaldoFavor.Text = "0"
        Me.LblSaldoFavor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblparametro
        '
        Me.lblparametro.AutoSize = True
        Me.lblparametro.Font = New System.Drawing.Font("Segoe UI", 10.25!, System.Drawing.FontStyle.Bold)
        Me.lblparametro.Location = New System.Drawing.Point(26, 0)
        Me.lblparametro.Name = "lblparametro"
        Me.lblparametro.Size = New System.Drawing.Size(17, 19)
        Me.lblparametro.TabIndex = 1
        Me.lblparametro.Text = "0"
        Me.lblparametro.Visible = False
        '
        'lblaction
        '
        Me.lblaction.AutoSize = True
        Me.lblaction.Font = New System.Drawing.Font("Segoe UI", 10.25!, System.Drawing.FontStyle.Bold)
        Me.lblaction.Location = New System.Drawing.Point(3, 0)
        Me.lblaction.Name = "lblaction"
        Me.lblaction.Size = New System.Drawing.Size(17, 19)
        Me.lblaction.TabIndex = 0
        Me.lblaction.Text = "0"
        Me.lblaction.Visible = False
        '
        'MediosPagosAdd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(636, 590)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MinimumSize = New System.Drawing.Size(651, 619)
        Me.Name = "MediosPagosAdd"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Metodos de pagos disponibles"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RegresarAVentasToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents Db1 As DataGridView
    Friend WithEvents Btnexit As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents LblReferencia As Label
    Friend WithEvents LblEmail As Label
    Friend WithEvents LblCedulaCliente As Label
    Friend WithEvents lblFaltaTotal As Label
    Friend WithEvents LblPedido As Label
    Friend WithEvents LblSaldoFavor As Label
    Friend WithEvents lblparametro As Label
    Friend WithEvents lblaction As Label
End Class
