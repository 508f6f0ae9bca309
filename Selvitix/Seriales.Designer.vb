<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Seriales
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.textbox1 = New System.Windows.Forms.ComboBox()
        Me.lblletras = New System.Windows.Forms.Label()
        Me.lblcode = New System.Windows.Forms.Label()
        Me.lblwho = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbltotalser = New System.Windows.Forms.Label()
        Me.lserial = New System.Windows.Forms.ListView()
        Me.Btnaccetp = New System.Windows.Forms.Button()
        Me.btnsalir = New System.Windows.Forms.Button()
        Me.lblcuantoss = New System.Windows.Forms.Label()
        Me.ct1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RemoverToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoverTodosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnufile = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompararSerialesContraArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportarSerialesDesdeArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pbs1 = New System.Windows.Forms.ProgressBar()
        Me.GroupBox1.SuspendLayout()
        Me.ct1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.textbox1)
        Me.GroupBox1.Controls.Add(Me.lblletras)
        Me.GroupBox1.Controls.Add(Me.lblcode)
        Me.GroupBox1.Controls.Add(Me.lblwho)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(5, 27)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(307, 54)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Escriba el serial aqui:"
        '
        'textbox1
        '
        Me.textbox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textbox1.FormattingEnabled = True
        Me.textbox1.Location = New System.Drawing.Point(7, 19)
        Me.textbox1.Name = "textbox1"
        Me.textbox1.Size = New System.Drawing.Size(252, 25)
        Me.textbox1.Sorted = True
        Me.textbox1.TabIndex = 24
        '
        'lblletras
        '
        Me.lblletras.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblletras.Location = New System.Drawing.Point(261, 19)
        Me.lblletras.Name = "lblletras"
        Me.lblletras.Size = New System.Drawing.Size(37, 23)
        Me.lblletras.TabIndex = 23
        Me.lblletras.Text = "0"
        Me.lblletras.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcode
        '
        Me.lblcode.Location = New System.Drawing.Point(194, 34)
        Me.lblcode.Name = "lblcode"
        Me.lblcode.Size = New System.Drawing.Size(10, 23)
        Me.lblcode.TabIndex = 25
        Me.lblcode.Text = "0"
        Me.lblcode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblcode.Visible = False
        '
        'lblwho
        '
        Me.lblwho.Location = New System.Drawing.Point(210, 34)
        Me.lblwho.Name = "lblwho"
        Me.lblwho.Size = New System.Drawing.Size(10, 23)
        Me.lblwho.TabIndex = 24
        Me.lblwho.Text = "0"
        Me.lblwho.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblwho.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 309)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "/"
        '
        'lbltotalser
        '
        Me.lbltotalser.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalser.Location = New System.Drawing.Point(12, 306)
        Me.lbltotalser.Name = "lbltotalser"
        Me.lbltotalser.Size = New System.Drawing.Size(37, 23)
        Me.lbltotalser.TabIndex = 4
        Me.lbltotalser.Text = "0"
        Me.lbltotalser.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lserial
        '
        Me.lserial.BackColor = System.Drawing.SystemColors.Window
        Me.lserial.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lserial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lserial.Location = New System.Drawing.Point(5, 87)
        Me.lserial.Name = "lserial"
        Me.lserial.Size = New System.Drawing.Size(307, 200)
        Me.lserial.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lserial.TabIndex = 20
        Me.lserial.UseCompatibleStateImageBehavior = False
        Me.lserial.View = System.Windows.Forms.View.List
        '
        'Btnaccetp
        '
        Me.Btnaccetp.Enabled = False
        Me.Btnaccetp.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btnaccetp.Image = Global.Selvitix.My.Resources.Resources.accept
        Me.Btnaccetp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnaccetp.Location = New System.Drawing.Point(193, 293)
        Me.Btnaccetp.Name = "Btnaccetp"
        Me.Btnaccetp.Size = New System.Drawing.Size(119, 42)
        Me.Btnaccetp.TabIndex = 21
        Me.Btnaccetp.Text = "&Aceptar"
        Me.Btnaccetp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btnaccetp.UseVisualStyleBackColor = True
        '
        'btnsalir
        '
        Me.btnsalir.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsalir.Location = New System.Drawing.Point(105, 293)
        Me.btnsalir.Name = "btnsalir"
        Me.btnsalir.Size = New System.Drawing.Size(82, 42)
        Me.btnsalir.TabIndex = 22
        Me.btnsalir.Text = "&Cancelar"
        Me.btnsalir.UseVisualStyleBackColor = True
        '
        'lblcuantoss
        '
        Me.lblcuantoss.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcuantoss.Location = New System.Drawing.Point(62, 306)
        Me.lblcuantoss.Name = "lblcuantoss"
        Me.lblcuantoss.Size = New System.Drawing.Size(37, 23)
        Me.lblcuantoss.TabIndex = 23
        Me.lblcuantoss.Text = "0"
        Me.lblcuantoss.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ct1
        '
        Me.ct1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemoverToolStripMenuItem, Me.RemoverTodosToolStripMenuItem, Me.EditarToolStripMenuItem})
        Me.ct1.Name = "ct1"
        Me.ct1.Size = New System.Drawing.Size(158, 70)
        '
        'RemoverToolStripMenuItem
        '
        Me.RemoverToolStripMenuItem.Name = "RemoverToolStripMenuItem"
        Me.RemoverToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.RemoverToolStripMenuItem.Text = "Remover"
        '
        'RemoverTodosToolStripMenuItem
        '
        Me.RemoverTodosToolStripMenuItem.Name = "RemoverTodosToolStripMenuItem"
        Me.RemoverTodosToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.RemoverTodosToolStripMenuItem.Text = "Remover Todos"
        '
        'EditarToolStripMenuItem
        '
        Me.EditarToolStripMenuItem.Name = "EditarToolStripMenuItem"
        Me.EditarToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.EditarToolStripMenuItem.Text = "Editar"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnufile})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(315, 24)
        Me.MenuStrip1.TabIndex = 24
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnufile
        '
        Me.mnufile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CompararSerialesContraArchivoToolStripMenuItem, Me.ExportarToolStripMenuItem, Me.ImportarSerialesDesdeArchivoToolStripMenuItem, Me.ToolStripSeparator1, Me.SalirToolStripMenuItem})
        Me.mnufile.Name = "mnufile"
        Me.mnufile.Size = New System.Drawing.Size(60, 20)
        Me.mnufile.Text = "Archivo"
        '
        'CompararSerialesContraArchivoToolStripMenuItem
        '
        Me.CompararSerialesContraArchivoToolStripMenuItem.Name = "CompararSerialesContraArchivoToolStripMenuItem"
        Me.CompararSerialesContraArchivoToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.CompararSerialesContraArchivoToolStripMenuItem.Text = "Comparar Seriales con archivo"
        Me.CompararSerialesContraArchivoToolStripMenuItem.Visible = False
        '
        'ExportarToolStripMenuItem
        '
        Me.ExportarToolStripMenuItem.Name = "ExportarToolStripMenuItem"
        Me.ExportarToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.ExportarToolStripMenuItem.Text = "Exportar listado de Seriales"
        Me.ExportarToolStripMenuItem.Visible = False
        '
        'ImportarSerialesDesdeArchivoToolStripMenuItem
        '
        Me.ImportarSerialesDesdeArchivoToolStripMenuItem.Name = "ImportarSerialesDesdeArchivoToolStripMenuItem"
        Me.ImportarSerialesDesdeArchivoToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.ImportarSerialesDesdeArchivoToolStripMenuItem.Text = "Importar Seriales desde archivo"
        Me.ImportarSerialesDesdeArchivoToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(235, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'pbs1
        '
        Me.pbs1.Location = New System.Drawing.Point(6, 87)
        Me.pbs1.Name = "pbs1"
        Me.pbs1.Size = New System.Drawing.Size(306, 17)
        Me.pbs1.TabIndex = 25
        Me.pbs1.Visible = False
        '
        'Seriales
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(315, 338)
        Me.ControlBox = False
        Me.Controls.Add(Me.pbs1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.lblcuantoss)
        Me.Controls.Add(Me.lserial)
        Me.Controls.Add(Me.btnsalir)
        Me.Controls.Add(Me.Btnaccetp)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lbltotalser)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Seriales"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Editar Seriales"
        Me.GroupBox1.ResumeLayout(False)
        Me.ct1.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbltotalser As System.Windows.Forms.Label
    Public WithEvents lserial As System.Windows.Forms.ListView
    Friend WithEvents Btnaccetp As System.Windows.Forms.Button
    Friend WithEvents btnsalir As System.Windows.Forms.Button
    Friend WithEvents lblletras As System.Windows.Forms.Label
    Friend WithEvents lblcuantoss As System.Windows.Forms.Label
    Friend WithEvents lblwho As System.Windows.Forms.Label
    Friend WithEvents textbox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ct1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RemoverToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoverTodosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblcode As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnufile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportarSerialesDesdeArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompararSerialesContraArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pbs1 As System.Windows.Forms.ProgressBar
End Class
