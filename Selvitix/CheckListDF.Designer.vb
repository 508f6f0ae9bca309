<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CheckListDF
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CheckListDF))
        Me.mnuprovee = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTitulDoc = New System.Windows.Forms.Label()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.TlNew = New System.Windows.Forms.ToolStripButton()
        Me.lblCountry = New System.Windows.Forms.ToolStripLabel()
        Me.TlEdit = New System.Windows.Forms.ToolStripButton()
        Me.TlKill = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlCancel = New System.Windows.Forms.ToolStripButton()
        Me.TlSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.lblDocumentos = New System.Windows.Forms.Label()
        Me.lblVencidos = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.lblAtiempo = New System.Windows.Forms.Label()
        Me.DbFact = New System.Windows.Forms.DataGridView()
        Me.tbp1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TxtEnte = New System.Windows.Forms.TextBox()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.txtReferencia = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TlAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmbAnualMensual = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.date2 = New System.Windows.Forms.DateTimePicker()
        Me.mnuprovee.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        CType(Me.DbFact, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbp1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuprovee
        '
        Me.mnuprovee.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.mnuprovee.Location = New System.Drawing.Point(0, 0)
        Me.mnuprovee.Name = "mnuprovee"
        Me.mnuprovee.Size = New System.Drawing.Size(781, 24)
        Me.mnuprovee.TabIndex = 1
        Me.mnuprovee.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(112, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.lblTitulDoc, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.ToolStrip3, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel7, 0, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.DbFact, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.tbp1, 0, 2)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(0, 24)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 5
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 62.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(781, 443)
        Me.TableLayoutPanel5.TabIndex = 42
        '
        'lblTitulDoc
        '
        Me.lblTitulDoc.BackColor = System.Drawing.Color.DimGray
        Me.lblTitulDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitulDoc.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitulDoc.ForeColor = System.Drawing.Color.White
        Me.lblTitulDoc.Location = New System.Drawing.Point(3, 41)
        Me.lblTitulDoc.Name = "lblTitulDoc"
        Me.lblTitulDoc.Size = New System.Drawing.Size(775, 27)
        Me.lblTitulDoc.TabIndex = 107
        Me.lblTitulDoc.Text = "Listado de Deberes Formales"
        Me.lblTitulDoc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip3
        '
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlNew, Me.lblCountry, Me.TlEdit, Me.TlKill, Me.ToolStripSeparator18, Me.TlCancel, Me.TlSave, Me.ToolStripSeparator19, Me.ToolStripSeparator20, Me.ToolStripButton4, Me.ToolStripButton11, Me.ToolStripButton6})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(781, 41)
        Me.ToolStrip3.TabIndex = 1
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'TlNew
        '
        Me.TlNew.Image = Global.Selvitix.My.Resources.Resources.page_white
        Me.TlNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlNew.Name = "TlNew"
        Me.TlNew.Size = New System.Drawing.Size(36, 38)
        Me.TlNew.ToolTipText = "Nueva Responsabilidad"
        '
        'lblCountry
        '
        Me.lblCountry.AutoSize = False
        Me.lblCountry.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Size = New System.Drawing.Size(300, 38)
        Me.lblCountry.Text = "Venezuela"
        '
        'TlEdit
        '
        Me.TlEdit.Enabled = False
        Me.TlEdit.Image = Global.Selvitix.My.Resources.Resources.style_edit
        Me.TlEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlEdit.Name = "TlEdit"
        Me.TlEdit.Size = New System.Drawing.Size(36, 38)
        Me.TlEdit.ToolTipText = "Modificar Responsabilidad"
        '
        'TlKill
        '
        Me.TlKill.Enabled = False
        Me.TlKill.Image = Global.Selvitix.My.Resources.Resources.delete1
        Me.TlKill.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlKill.Name = "TlKill"
        Me.TlKill.Size = New System.Drawing.Size(36, 38)
        Me.TlKill.ToolTipText = "Remover Responsabilidad"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(6, 41)
        '
        'TlCancel
        '
        Me.TlCancel.Enabled = False
        Me.TlCancel.Image = Global.Selvitix.My.Resources.Resources.diskcancel
        Me.TlCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlCancel.Name = "TlCancel"
        Me.TlCancel.Size = New System.Drawing.Size(89, 38)
        Me.TlCancel.Text = "&Cancelar"
        Me.TlCancel.ToolTipText = "Cancelar acciones"
        '
        'TlSave
        '
        Me.TlSave.Enabled = False
        Me.TlSave.Image = Global.Selvitix.My.Resources.Resources.disk
        Me.TlSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlSave.Name = "TlSave"
        Me.TlSave.Size = New System.Drawing.Size(85, 38)
        Me.TlSave.Text = "&Guardar"
        Me.TlSave.ToolTipText = "Guardar datos"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(6, 41)
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(6, 41)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = Global.Selvitix.My.Resources.Resources.printer_empty
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(36, 38)
        Me.ToolStripButton4.ToolTipText = "Imprimir"
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.Image = Global.Selvitix.My.Resources.Resources.arrow_switch
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(36, 38)
        Me.ToolStripButton11.ToolTipText = "Exportar"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = Global.Selvitix.My.Resources.Resources.door_out
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(36, 38)
        Me.ToolStripButton6.ToolTipText = "Salir"
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 3
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel7.Controls.Add(Me.Label48, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label53, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.lblDocumentos, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.lblVencidos, 2, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Label51, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.lblAtiempo, 1, 1)
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(3, 384)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 2
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(775, 56)
        Me.TableLayoutPanel7.TabIndex = 44
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.Gainsboro
        Me.Label48.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label48.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label48.Location = New System.Drawing.Point(3, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(252, 28)
        Me.Label48.TabIndex = 58
        Me.Label48.Text = "Total Responsabilidades"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.Gainsboro
        Me.Label53.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label53.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label53.Location = New System.Drawing.Point(519, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(253, 28)
        Me.Label53.TabIndex = 106
        Me.Label53.Text = "Vencidas"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDocumentos
        '
        Me.lblDocumentos.BackColor = System.Drawing.Color.Gray
        Me.lblDocumentos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDocumentos.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblDocumentos.ForeColor = System.Drawing.Color.Gold
        Me.lblDocumentos.Location = New System.Drawing.Point(3, 28)
        Me.lblDocumentos.Name = "lblDocumentos"
        Me.lblDocumentos.Size = New System.Drawing.Size(252, 28)
        Me.lblDocumentos.TabIndex = 103
        Me.lblDocumentos.Text = "0"
        Me.lblDocumentos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVencidos
        '
        Me.lblVencidos.BackColor = System.Drawing.Color.Gray
        Me.lblVencidos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblVencidos.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblVencidos.ForeColor = System.Drawing.Color.Gold
        Me.lblVencidos.Location = New System.Drawing.Point(519, 28)
        Me.lblVencidos.Name = "lblVencidos"
        Me.lblVencidos.Size = New System.Drawing.Size(253, 28)
        Me.lblVencidos.TabIndex = 107
        Me.lblVencidos.Text = "0"
        Me.lblVencidos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.Gainsboro
        Me.Label51.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label51.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label51.Location = New System.Drawing.Point(261, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(252, 28)
        Me.Label51.TabIndex = 104
        Me.Label51.Text = "A tiempo"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAtiempo
        '
        Me.lblAtiempo.BackColor = System.Drawing.Color.Gray
        Me.lblAtiempo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAtiempo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblAtiempo.ForeColor = System.Drawing.Color.Gold
        Me.lblAtiempo.Location = New System.Drawing.Point(261, 28)
        Me.lblAtiempo.Name = "lblAtiempo"
        Me.lblAtiempo.Size = New System.Drawing.Size(252, 28)
        Me.lblAtiempo.TabIndex = 105
        Me.lblAtiempo.Text = "0"
        Me.lblAtiempo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DbFact
        '
        Me.DbFact.AllowUserToAddRows = False
        Me.DbFact.AllowUserToDeleteRows = False
        Me.DbFact.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DbFact.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DbFact.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DbFact.DefaultCellStyle = DataGridViewCellStyle2
        Me.DbFact.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DbFact.Location = New System.Drawing.Point(3, 141)
        Me.DbFact.MultiSelect = False
        Me.DbFact.Name = "DbFact"
        Me.DbFact.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DbFact.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DbFact.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbFact.Size = New System.Drawing.Size(775, 237)
        Me.DbFact.TabIndex = 12
        '
        'tbp1
        '
        Me.tbp1.ColumnCount = 7
        Me.tbp1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 58.0!))
        Me.tbp1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.tbp1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        Me.tbp1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 121.0!))
        Me.tbp1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        Me.tbp1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 155.0!))
        Me.tbp1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbp1.Controls.Add(Me.TxtEnte, 5, 1)
        Me.tbp1.Controls.Add(Me.date1, 2, 0)
        Me.tbp1.Controls.Add(Me.txtReferencia, 1, 1)
        Me.tbp1.Controls.Add(Me.ToolStrip1, 6, 0)
        Me.tbp1.Controls.Add(Me.cmbAnualMensual, 5, 0)
        Me.tbp1.Controls.Add(Me.Label2, 1, 0)
        Me.tbp1.Controls.Add(Me.Label1, 0, 0)
        Me.tbp1.Controls.Add(Me.Label3, 3, 0)
        Me.tbp1.Controls.Add(Me.date2, 4, 0)
        Me.tbp1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbp1.Location = New System.Drawing.Point(3, 71)
        Me.tbp1.Name = "tbp1"
        Me.tbp1.RowCount = 2
        Me.tbp1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tbp1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tbp1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tbp1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tbp1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tbp1.Size = New System.Drawing.Size(775, 64)
        Me.tbp1.TabIndex = 108
        '
        'TxtEnte
        '
        Me.TxtEnte.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtEnte.Enabled = False
        Me.TxtEnte.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.TxtEnte.Location = New System.Drawing.Point(560, 35)
        Me.TxtEnte.MaxLength = 30
        Me.TxtEnte.Name = "TxtEnte"
        Me.TxtEnte.Size = New System.Drawing.Size(149, 27)
        Me.TxtEnte.TabIndex = 11
        '
        'date1
        '
        Me.date1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.date1.Enabled = False
        Me.date1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date1.Location = New System.Drawing.Point(181, 3)
        Me.date1.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(123, 29)
        Me.date1.TabIndex = 7
        '
        'txtReferencia
        '
        Me.tbp1.SetColumnSpan(Me.txtReferencia, 4)
        Me.txtReferencia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtReferencia.Enabled = False
        Me.txtReferencia.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtReferencia.Location = New System.Drawing.Point(61, 35)
        Me.txtReferencia.MaxLength = 120
        Me.txtReferencia.Name = "txtReferencia"
        Me.txtReferencia.Size = New System.Drawing.Size(493, 27)
        Me.txtReferencia.TabIndex = 10
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlAdd})
        Me.ToolStrip1.Location = New System.Drawing.Point(712, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.tbp1.SetRowSpan(Me.ToolStrip1, 2)
        Me.ToolStrip1.Size = New System.Drawing.Size(63, 64)
        Me.ToolStrip1.TabIndex = 12
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TlAdd
        '
        Me.TlAdd.Enabled = False
        Me.TlAdd.Image = Global.Selvitix.My.Resources.Resources.add
        Me.TlAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlAdd.Name = "TlAdd"
        Me.TlAdd.Size = New System.Drawing.Size(36, 61)
        Me.TlAdd.ToolTipText = "Incluir en Listado"
        '
        'cmbAnualMensual
        '
        Me.cmbAnualMensual.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbAnualMensual.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAnualMensual.Enabled = False
        Me.cmbAnualMensual.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAnualMensual.FormattingEnabled = True
        Me.cmbAnualMensual.Location = New System.Drawing.Point(560, 3)
        Me.cmbAnualMensual.MaxLength = 70
        Me.cmbAnualMensual.Name = "cmbAnualMensual"
        Me.cmbAnualMensual.Size = New System.Drawing.Size(149, 25)
        Me.cmbAnualMensual.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Gainsboro
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label2.Location = New System.Drawing.Point(61, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(114, 32)
        Me.Label2.TabIndex = 62
        Me.Label2.Text = "Fecha Actualización"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Gainsboro
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.tbp1.SetRowSpan(Me.Label1, 2)
        Me.Label1.Size = New System.Drawing.Size(52, 64)
        Me.Label1.TabIndex = 59
        Me.Label1.Text = "Acción"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Gainsboro
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label3.Location = New System.Drawing.Point(310, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(115, 32)
        Me.Label3.TabIndex = 63
        Me.Label3.Text = "Fecha Venciemiento"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'date2
        '
        Me.date2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.date2.Enabled = False
        Me.date2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.date2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date2.Location = New System.Drawing.Point(431, 3)
        Me.date2.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date2.Name = "date2"
        Me.date2.Size = New System.Drawing.Size(123, 29)
        Me.date2.TabIndex = 8
        '
        'CheckListDF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(781, 467)
        Me.Controls.Add(Me.TableLayoutPanel5)
        Me.Controls.Add(Me.mnuprovee)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CheckListDF"
        Me.Text = "Check List de Verificación de Deberes Formales"
        Me.mnuprovee.ResumeLayout(False)
        Me.mnuprovee.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        CType(Me.DbFact, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbp1.ResumeLayout(False)
        Me.tbp1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuprovee As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DbFact As System.Windows.Forms.DataGridView
    Friend WithEvents lblTitulDoc As System.Windows.Forms.Label
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents lblCountry As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents lblDocumentos As System.Windows.Forms.Label
    Friend WithEvents lblVencidos As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents lblAtiempo As System.Windows.Forms.Label
    Friend WithEvents TlSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbp1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents date2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbAnualMensual As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TlAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtReferencia As System.Windows.Forms.TextBox
    Friend WithEvents TxtEnte As System.Windows.Forms.TextBox
    Friend WithEvents TlKill As System.Windows.Forms.ToolStripButton
End Class
