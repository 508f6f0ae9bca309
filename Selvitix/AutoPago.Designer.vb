<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AutoPago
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AutoPago))
        Me.tbautopay = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Db1 = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblComantario = New System.Windows.Forms.Label()
        Me.LblCliente = New System.Windows.Forms.Label()
        Me.TlNUmPad = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.lbladd = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegresarAVentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LblReferencia = New System.Windows.Forms.Label()
        Me.LblEmail = New System.Windows.Forms.Label()
        Me.LblCedulaCliente = New System.Windows.Forms.Label()
        Me.lblFaltaTotal = New System.Windows.Forms.Label()
        Me.LblPedido = New System.Windows.Forms.Label()
        Me.LblSaldoFavor = New System.Windows.Forms.Label()
        Me.lblparametro = New System.Windows.Forms.Label()
        Me.lblaction = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LblIdCl = New System.Windows.Forms.Label()
        Me.LblEmailCL = New System.Windows.Forms.Label()
        Me.LblTelCL = New System.Windows.Forms.Label()
        Me.LblDirCL = New System.Windows.Forms.Label()
        Me.LblRifCL = New System.Windows.Forms.Label()
        Me.tbautopay.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TlNUmPad.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbautopay
        '
        Me.tbautopay.ColumnCount = 1
        Me.tbautopay.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbautopay.Controls.Add(Me.TableLayoutPanel5, 0, 3)
        Me.tbautopay.Controls.Add(Me.TableLayoutPanel4, 0, 2)
        Me.tbautopay.Controls.Add(Me.TableLayoutPanel1, 0, 1)
        Me.tbautopay.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.tbautopay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbautopay.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.tbautopay.Location = New System.Drawing.Point(0, 24)
        Me.tbautopay.Name = "tbautopay"
        Me.tbautopay.RowCount = 4
        Me.tbautopay.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbautopay.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tbautopay.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tbautopay.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tbautopay.Size = New System.Drawing.Size(1097, 596)
        Me.tbautopay.TabIndex = 14
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 579)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(129, 14)
        Me.TableLayoutPanel5.TabIndex = 12
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 559)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(129, 14)
        Me.TableLayoutPanel4.TabIndex = 11
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Db1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 533)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 99.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1091, 20)
        Me.TableLayoutPanel1.TabIndex = 9
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(129, 85)
        Me.TableLayoutPanel3.TabIndex = 11
        '
        'Db1
        '
        Me.Db1.AllowUserToAddRows = False
        Me.Db1.AllowUserToDeleteRows = False
        Me.Db1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.Db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Db1.Location = New System.Drawing.Point(3, 102)
        Me.Db1.MultiSelect = False
        Me.Db1.Name = "Db1"
        Me.Db1.ReadOnly = True
        Me.Db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Db1.Size = New System.Drawing.Size(1085, 1)
        Me.Db1.TabIndex = 8
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 694.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.lblComantario, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.LblCliente, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.TlNUmPad, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lbladd, 1, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 6
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 343.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 43.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1091, 524)
        Me.TableLayoutPanel2.TabIndex = 10
        '
        'lblComantario
        '
        Me.lblComantario.BackColor = System.Drawing.Color.LightGray
        Me.lblComantario.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblComantario.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblComantario.ForeColor = System.Drawing.Color.Navy
        Me.lblComantario.Location = New System.Drawing.Point(201, 464)
        Me.lblComantario.Name = "lblComantario"
        Me.lblComantario.Size = New System.Drawing.Size(688, 37)
        Me.lblComantario.TabIndex = 293
        Me.lblComantario.Text = "Luego, Pulse Buscar..."
        Me.lblComantario.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblCliente
        '
        Me.LblCliente.BackColor = System.Drawing.Color.LightGray
        Me.LblCliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblCliente.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Bold)
        Me.LblCliente.ForeColor = System.Drawing.Color.Navy
        Me.LblCliente.Location = New System.Drawing.Point(201, 421)
        Me.LblCliente.Name = "LblCliente"
        Me.LblCliente.Size = New System.Drawing.Size(688, 43)
        Me.LblCliente.TabIndex = 292
        Me.LblCliente.Text = "Cliente .... XXXXXX"
        Me.LblCliente.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TlNUmPad
        '
        Me.TlNUmPad.ColumnCount = 3
        Me.TlNUmPad.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 116.0!))
        Me.TlNUmPad.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TlNUmPad.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 232.0!))
        Me.TlNUmPad.Controls.Add(Me.TableLayoutPanel6, 2, 0)
        Me.TlNUmPad.Controls.Add(Me.TableLayoutPanel7, 0, 0)
        Me.TlNUmPad.Controls.Add(Me.TableLayoutPanel9, 1, 0)
        Me.TlNUmPad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TlNUmPad.Location = New System.Drawing.Point(201, 81)
        Me.TlNUmPad.Name = "TlNUmPad"
        Me.TlNUmPad.RowCount = 1
        Me.TlNUmPad.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TlNUmPad.Size = New System.Drawing.Size(688, 337)
        Me.TlNUmPad.TabIndex = 3
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel6.Controls.Add(Me.Button18, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Button17, 0, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(459, 3)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 2
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 26.23377!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 73.76624!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(226, 331)
        Me.TableLayoutPanel6.TabIndex = 2
        '
        'Button18
        '
        Me.Button18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button18.Font = New System.Drawing.Font("Segoe UI", 25.0!, System.Drawing.FontStyle.Bold)
        Me.Button18.Image = My.Resources.Resources.buscar
        Me.Button18.Location = New System.Drawing.Point(3, 89)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(220, 239)
        Me.Button18.TabIndex = 5
        Me.Button18.Text = "Buscar"
        Me.Button18.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button18.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button17.Font = New System.Drawing.Font("Segoe UI", 25.0!, System.Drawing.FontStyle.Bold)
        Me.Button17.Location = New System.Drawing.Point(3, 3)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(220, 80)
        Me.Button17.TabIndex = 4
        Me.Button17.Text = "Borrar"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 1
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.Button16, 0, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.Button4, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Button3, 0, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.Button1, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Button2, 0, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 5
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(110, 331)
        Me.TableLayoutPanel7.TabIndex = 16
        '
        'Button16
        '
        Me.Button16.Font = New System.Drawing.Font("Segoe UI", 25.0!, System.Drawing.FontStyle.Bold)
        Me.Button16.Location = New System.Drawing.Point(3, 201)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(104, 60)
        Me.Button16.TabIndex = 17
        Me.Button16.Text = "J"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Segoe UI", 25.0!, System.Drawing.FontStyle.Bold)
        Me.Button4.Location = New System.Drawing.Point(3, 135)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(104, 60)
        Me.Button4.TabIndex = 16
        Me.Button4.Text = "P"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button3.Font = New System.Drawing.Font("Segoe UI", 25.0!, System.Drawing.FontStyle.Bold)
        Me.Button3.Location = New System.Drawing.Point(3, 267)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(104, 61)
        Me.Button3.TabIndex = 6
        Me.Button3.Text = "G"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 25.0!, System.Drawing.FontStyle.Bold)
        Me.Button1.Location = New System.Drawing.Point(3, 69)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(104, 60)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "E"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button2.Font = New System.Drawing.Font("Segoe UI", 25.0!, System.Drawing.FontStyle.Bold)
        Me.Button2.Location = New System.Drawing.Point(3, 3)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(104, 60)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "V"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 3
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.Button14, 0, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.Button13, 2, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.Button12, 1, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.Button11, 0, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.Button10, 2, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Button9, 1, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Button8, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Button7, 2, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Button6, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Button5, 0, 0)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(119, 3)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 4
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(334, 331)
        Me.TableLayoutPanel9.TabIndex = 1
        '
        'Button14
        '
        Me.TableLayoutPanel9.SetColumnSpan(Me.Button14, 3)
        Me.Button14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button14.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.Location = New System.Drawing.Point(3, 249)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(328, 79)
        Me.Button14.TabIndex = 12
        Me.Button14.Text = "0"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button13.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.Location = New System.Drawing.Point(225, 167)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(106, 76)
        Me.Button13.TabIndex = 11
        Me.Button13.Text = "3"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button12.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.Location = New System.Drawing.Point(114, 167)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(105, 76)
        Me.Button12.TabIndex = 10
        Me.Button12.Text = "2"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button11.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.Location = New System.Drawing.Point(3, 167)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(105, 76)
        Me.Button11.TabIndex = 9
        Me.Button11.Text = "1"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button10.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Location = New System.Drawing.Point(225, 85)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(106, 76)
        Me.Button10.TabIndex = 8
        Me.Button10.Text = "6"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button9.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(114, 85)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(105, 76)
        Me.Button9.TabIndex = 7
        Me.Button9.Text = "5"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button8.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(3, 85)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(105, 76)
        Me.Button8.TabIndex = 6
        Me.Button8.Text = "4"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button7.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(225, 3)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(106, 76)
        Me.Button7.TabIndex = 5
        Me.Button7.Text = "9"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button6.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(114, 3)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(105, 76)
        Me.Button6.TabIndex = 4
        Me.Button6.Text = "8"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button5.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(3, 3)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(105, 76)
        Me.Button5.TabIndex = 3
        Me.Button5.Text = "7"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'lbladd
        '
        Me.lbladd.BackColor = System.Drawing.Color.LightGray
        Me.lbladd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbladd.Font = New System.Drawing.Font("Segoe UI", 25.0!, System.Drawing.FontStyle.Bold)
        Me.lbladd.ForeColor = System.Drawing.Color.Navy
        Me.lbladd.Location = New System.Drawing.Point(201, 23)
        Me.lbladd.Name = "lbladd"
        Me.lbladd.Size = New System.Drawing.Size(688, 55)
        Me.lbladd.TabIndex = 291
        Me.lbladd.Text = "Digite su Número de Identificación"
        Me.lbladd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1097, 24)
        Me.MenuStrip1.TabIndex = 13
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
        Me.RegresarAVentasToolStripMenuItem.Size = New System.Drawing.Size(96, 22)
        Me.RegresarAVentasToolStripMenuItem.Text = "Salir"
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
        Me.Panel1.TabIndex = 15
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
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LblIdCl)
        Me.Panel2.Controls.Add(Me.LblEmailCL)
        Me.Panel2.Controls.Add(Me.LblTelCL)
        Me.Panel2.Controls.Add(Me.LblDirCL)
        Me.Panel2.Controls.Add(Me.LblRifCL)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(165, 42)
        Me.Panel2.TabIndex = 18
        Me.Panel2.Visible = False
        '
        'LblIdCl
        '
        Me.LblIdCl.BackColor = System.Drawing.Color.Yellow
        Me.LblIdCl.Location = New System.Drawing.Point(93, 10)
        Me.LblIdCl.Name = "LblIdCl"
        Me.LblIdCl.Size = New System.Drawing.Size(21, 17)
        Me.LblIdCl.TabIndex = 177
        '
        'LblEmailCL
        '
        Me.LblEmailCL.BackColor = System.Drawing.Color.Yellow
        Me.LblEmailCL.Location = New System.Drawing.Point(66, 10)
        Me.LblEmailCL.Name = "LblEmailCL"
        Me.LblEmailCL.Size = New System.Drawing.Size(21, 17)
        Me.LblEmailCL.TabIndex = 176
        '
        'LblTelCL
        '
        Me.LblTelCL.BackColor = System.Drawing.Color.Yellow
        Me.LblTelCL.Location = New System.Drawing.Point(120, 10)
        Me.LblTelCL.Name = "LblTelCL"
        Me.LblTelCL.Size = New System.Drawing.Size(21, 17)
        Me.LblTelCL.TabIndex = 175
        '
        'LblDirCL
        '
        Me.LblDirCL.BackColor = System.Drawing.Color.Yellow
        Me.LblDirCL.Location = New System.Drawing.Point(39, 9)
        Me.LblDirCL.Name = "LblDirCL"
        Me.LblDirCL.Size = New System.Drawing.Size(21, 17)
        Me.LblDirCL.TabIndex = 174
        '
        'LblRifCL
        '
        Me.LblRifCL.BackColor = System.Drawing.Color.Yellow
        Me.LblRifCL.Location = New System.Drawing.Point(12, 7)
        Me.LblRifCL.Name = "LblRifCL"
        Me.LblRifCL.Size = New System.Drawing.Size(21, 17)
        Me.LblRifCL.TabIndex = 173
        '
        'AutoPago
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1097, 620)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.tbautopay)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AutoPago"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AutoPago"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.tbautopay.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TlNUmPad.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tbautopay As TableLayoutPanel
    Friend WithEvents Db1 As DataGridView
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RegresarAVentasToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Panel1 As Panel
    Friend WithEvents LblReferencia As Label
    Friend WithEvents LblEmail As Label
    Friend WithEvents LblCedulaCliente As Label
    Friend WithEvents lblFaltaTotal As Label
    Friend WithEvents LblPedido As Label
    Friend WithEvents LblSaldoFavor As Label
    Friend WithEvents lblparametro As Label
    Friend WithEvents lblaction As Label
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents TlNUmPad As TableLayoutPanel
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents Button18 As Button
    Friend WithEvents Button17 As Button
    Friend WithEvents TableLayoutPanel9 As TableLayoutPanel
    Friend WithEvents Button14 As Button
    Friend WithEvents Button13 As Button
    Friend WithEvents Button12 As Button
    Friend WithEvents Button11 As Button
    Friend WithEvents Button10 As Button
    Friend WithEvents Button9 As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents Button7 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents lbladd As Label
    Friend WithEvents TableLayoutPanel7 As TableLayoutPanel
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button16 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents LblCliente As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents LblIdCl As Label
    Friend WithEvents LblEmailCL As Label
    Friend WithEvents LblTelCL As Label
    Friend WithEvents LblDirCL As Label
    Friend WithEvents LblRifCL As Label
    Friend WithEvents lblComantario As Label
End Class
