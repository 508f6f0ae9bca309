<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Lreports
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Lreports))
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Dbh = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblp27 = New System.Windows.Forms.Label()
        Me.lblp26 = New System.Windows.Forms.Label()
        Me.lblp25 = New System.Windows.Forms.Label()
        Me.lblp24 = New System.Windows.Forms.Label()
        Me.lblp23 = New System.Windows.Forms.Label()
        Me.lblp22 = New System.Windows.Forms.Label()
        Me.lblp21 = New System.Windows.Forms.Label()
        Me.lblp19 = New System.Windows.Forms.Label()
        Me.lbl27 = New System.Windows.Forms.Label()
        Me.lbl26 = New System.Windows.Forms.Label()
        Me.lblp18 = New System.Windows.Forms.Label()
        Me.lblp17 = New System.Windows.Forms.Label()
        Me.lbl25 = New System.Windows.Forms.Label()
        Me.lblp20 = New System.Windows.Forms.Label()
        Me.lblp16 = New System.Windows.Forms.Label()
        Me.lbl24 = New System.Windows.Forms.Label()
        Me.lblp15 = New System.Windows.Forms.Label()
        Me.lbl23 = New System.Windows.Forms.Label()
        Me.lblp14 = New System.Windows.Forms.Label()
        Me.lbl22 = New System.Windows.Forms.Label()
        Me.lblp13 = New System.Windows.Forms.Label()
        Me.lbl21 = New System.Windows.Forms.Label()
        Me.lblp12 = New System.Windows.Forms.Label()
        Me.lblp11 = New System.Windows.Forms.Label()
        Me.lbl20 = New System.Windows.Forms.Label()
        Me.lblp10 = New System.Windows.Forms.Label()
        Me.lblp9 = New System.Windows.Forms.Label()
        Me.lblp8 = New System.Windows.Forms.Label()
        Me.lblp7 = New System.Windows.Forms.Label()
        Me.lblp6 = New System.Windows.Forms.Label()
        Me.lblp5 = New System.Windows.Forms.Label()
        Me.lblp4 = New System.Windows.Forms.Label()
        Me.lblp3 = New System.Windows.Forms.Label()
        Me.lblp2 = New System.Windows.Forms.Label()
        Me.lbl9 = New System.Windows.Forms.Label()
        Me.lbl8 = New System.Windows.Forms.Label()
        Me.lbl7 = New System.Windows.Forms.Label()
        Me.lbl6 = New System.Windows.Forms.Label()
        Me.lbl5 = New System.Windows.Forms.Label()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.lbl10 = New System.Windows.Forms.Label()
        Me.lbl11 = New System.Windows.Forms.Label()
        Me.lbl12 = New System.Windows.Forms.Label()
        Me.lbl13 = New System.Windows.Forms.Label()
        Me.lbl14 = New System.Windows.Forms.Label()
        Me.lbl15 = New System.Windows.Forms.Label()
        Me.lbl16 = New System.Windows.Forms.Label()
        Me.lbl17 = New System.Windows.Forms.Label()
        Me.lbl18 = New System.Windows.Forms.Label()
        Me.lblp1 = New System.Windows.Forms.Label()
        Me.lbl19 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.HolePlay = New System.Windows.Forms.DataGridView()
        Me.dbhResult = New System.Windows.Forms.DataGridView()
        Me.lblmor = New System.Windows.Forms.Label()
        Me.lbltitulor = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblMonedaReporte = New System.Windows.Forms.Label()
        Me.LblStilo = New System.Windows.Forms.Label()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ExportarListadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarSimplificadoConSeparadoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.Dbh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.HolePlay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dbhResult, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Dbh, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel1, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 63)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 52.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 99.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(798, 402)
        Me.TableLayoutPanel3.TabIndex = 15
        '
        'Dbh
        '
        Me.Dbh.AllowUserToAddRows = False
        Me.Dbh.AllowUserToDeleteRows = False
        Me.Dbh.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.Dbh.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Dbh.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.Dbh.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dbh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dbh.Location = New System.Drawing.Point(3, 55)
        Me.Dbh.MultiSelect = False
        Me.Dbh.Name = "Dbh"
        Me.Dbh.ReadOnly = True
        Me.Dbh.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dbh.Size = New System.Drawing.Size(792, 245)
        Me.Dbh.TabIndex = 9
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.ColumnCount = 9
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblp27, 8, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblp26, 7, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblp25, 6, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblp24, 5, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblp23, 4, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblp22, 3, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblp21, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblp19, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl27, 8, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl26, 7, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblp18, 8, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblp17, 7, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl25, 6, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblp20, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblp16, 6, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl24, 5, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblp15, 5, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl23, 4, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblp14, 4, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl22, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblp13, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl21, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblp12, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblp11, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl20, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblp10, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblp9, 8, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblp8, 7, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblp7, 6, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblp6, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblp5, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblp4, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblp3, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblp2, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl9, 8, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl8, 7, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl7, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl6, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl5, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl4, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl3, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl10, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl11, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl12, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl13, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl14, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl15, 5, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl16, 6, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl17, 7, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl18, 8, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblp1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl19, 0, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 306)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.81481!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.51852!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.81481!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.51852!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.81481!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.51852!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(792, 93)
        Me.TableLayoutPanel1.TabIndex = 42
        '
        'lblp27
        '
        Me.lblp27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp27.Location = New System.Drawing.Point(707, 73)
        Me.lblp27.Name = "lblp27"
        Me.lblp27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp27.Size = New System.Drawing.Size(82, 20)
        Me.lblp27.TabIndex = 38
        Me.lblp27.Text = "0"
        Me.lblp27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp26
        '
        Me.lblp26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp26.Location = New System.Drawing.Point(619, 73)
        Me.lblp26.Name = "lblp26"
        Me.lblp26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp26.Size = New System.Drawing.Size(82, 20)
        Me.lblp26.TabIndex = 40
        Me.lblp26.Text = "0"
        Me.lblp26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp25
        '
        Me.lblp25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp25.Location = New System.Drawing.Point(531, 73)
        Me.lblp25.Name = "lblp25"
        Me.lblp25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp25.Size = New System.Drawing.Size(82, 20)
        Me.lblp25.TabIndex = 41
        Me.lblp25.Text = "0"
        Me.lblp25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp24
        '
        Me.lblp24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp24.Location = New System.Drawing.Point(443, 73)
        Me.lblp24.Name = "lblp24"
        Me.lblp24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp24.Size = New System.Drawing.Size(82, 20)
        Me.lblp24.TabIndex = 42
        Me.lblp24.Text = "0"
        Me.lblp24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp23
        '
        Me.lblp23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp23.Location = New System.Drawing.Point(355, 73)
        Me.lblp23.Name = "lblp23"
        Me.lblp23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp23.Size = New System.Drawing.Size(82, 20)
        Me.lblp23.TabIndex = 43
        Me.lblp23.Text = "0"
        Me.lblp23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp22
        '
        Me.lblp22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp22.Location = New System.Drawing.Point(267, 73)
        Me.lblp22.Name = "lblp22"
        Me.lblp22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp22.Size = New System.Drawing.Size(82, 20)
        Me.lblp22.TabIndex = 44
        Me.lblp22.Text = "0"
        Me.lblp22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp21
        '
        Me.lblp21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp21.Location = New System.Drawing.Point(179, 73)
        Me.lblp21.Name = "lblp21"
        Me.lblp21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp21.Size = New System.Drawing.Size(82, 20)
        Me.lblp21.TabIndex = 45
        Me.lblp21.Text = "0"
        Me.lblp21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp19
        '
        Me.lblp19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp19.Location = New System.Drawing.Point(3, 73)
        Me.lblp19.Name = "lblp19"
        Me.lblp19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp19.Size = New System.Drawing.Size(82, 20)
        Me.lblp19.TabIndex = 46
        Me.lblp19.Text = "0"
        Me.lblp19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl27
        '
        Me.lbl27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl27.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbl27.Location = New System.Drawing.Point(707, 60)
        Me.lbl27.Name = "lbl27"
        Me.lbl27.Size = New System.Drawing.Size(82, 13)
        Me.lbl27.TabIndex = 44
        Me.lbl27.Text = "Label18"
        Me.lbl27.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl26
        '
        Me.lbl26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl26.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbl26.Location = New System.Drawing.Point(619, 60)
        Me.lbl26.Name = "lbl26"
        Me.lbl26.Size = New System.Drawing.Size(82, 13)
        Me.lbl26.TabIndex = 45
        Me.lbl26.Text = "Label18"
        Me.lbl26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblp18
        '
        Me.lblp18.AutoSize = True
        Me.lblp18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp18.Location = New System.Drawing.Point(707, 43)
        Me.lblp18.Name = "lblp18"
        Me.lblp18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp18.Size = New System.Drawing.Size(82, 17)
        Me.lblp18.TabIndex = 35
        Me.lblp18.Text = "0"
        Me.lblp18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp17
        '
        Me.lblp17.AutoSize = True
        Me.lblp17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp17.Location = New System.Drawing.Point(619, 43)
        Me.lblp17.Name = "lblp17"
        Me.lblp17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp17.Size = New System.Drawing.Size(82, 17)
        Me.lblp17.TabIndex = 34
        Me.lblp17.Text = "0"
        Me.lblp17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl25
        '
        Me.lbl25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl25.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbl25.Location = New System.Drawing.Point(531, 60)
        Me.lbl25.Name = "lbl25"
        Me.lbl25.Size = New System.Drawing.Size(82, 13)
        Me.lbl25.TabIndex = 43
        Me.lbl25.Text = "Label18"
        Me.lbl25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblp20
        '
        Me.lblp20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp20.Location = New System.Drawing.Point(91, 73)
        Me.lblp20.Name = "lblp20"
        Me.lblp20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp20.Size = New System.Drawing.Size(82, 20)
        Me.lblp20.TabIndex = 39
        Me.lblp20.Text = "0"
        Me.lblp20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp16
        '
        Me.lblp16.AutoSize = True
        Me.lblp16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp16.Location = New System.Drawing.Point(531, 43)
        Me.lblp16.Name = "lblp16"
        Me.lblp16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp16.Size = New System.Drawing.Size(82, 17)
        Me.lblp16.TabIndex = 33
        Me.lblp16.Text = "0"
        Me.lblp16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl24
        '
        Me.lbl24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl24.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbl24.Location = New System.Drawing.Point(443, 60)
        Me.lbl24.Name = "lbl24"
        Me.lbl24.Size = New System.Drawing.Size(82, 13)
        Me.lbl24.TabIndex = 42
        Me.lbl24.Text = "Label18"
        Me.lbl24.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblp15
        '
        Me.lblp15.AutoSize = True
        Me.lblp15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp15.Location = New System.Drawing.Point(443, 43)
        Me.lblp15.Name = "lblp15"
        Me.lblp15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp15.Size = New System.Drawing.Size(82, 17)
        Me.lblp15.TabIndex = 32
        Me.lblp15.Text = "0"
        Me.lblp15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl23
        '
        Me.lbl23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl23.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbl23.Location = New System.Drawing.Point(355, 60)
        Me.lbl23.Name = "lbl23"
        Me.lbl23.Size = New System.Drawing.Size(82, 13)
        Me.lbl23.TabIndex = 41
        Me.lbl23.Text = "Label18"
        Me.lbl23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblp14
        '
        Me.lblp14.AutoSize = True
        Me.lblp14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp14.Location = New System.Drawing.Point(355, 43)
        Me.lblp14.Name = "lblp14"
        Me.lblp14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp14.Size = New System.Drawing.Size(82, 17)
        Me.lblp14.TabIndex = 31
        Me.lblp14.Text = "0"
        Me.lblp14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl22
        '
        Me.lbl22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl22.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbl22.Location = New System.Drawing.Point(267, 60)
        Me.lbl22.Name = "lbl22"
        Me.lbl22.Size = New System.Drawing.Size(82, 13)
        Me.lbl22.TabIndex = 40
        Me.lbl22.Text = "Label18"
        Me.lbl22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblp13
        '
        Me.lblp13.AutoSize = True
        Me.lblp13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp13.Location = New System.Drawing.Point(267, 43)
        Me.lblp13.Name = "lblp13"
        Me.lblp13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp13.Size = New System.Drawing.Size(82, 17)
        Me.lblp13.TabIndex = 30
        Me.lblp13.Text = "0"
        Me.lblp13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl21
        '
        Me.lbl21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl21.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbl21.Location = New System.Drawing.Point(179, 60)
        Me.lbl21.Name = "lbl21"
        Me.lbl21.Size = New System.Drawing.Size(82, 13)
        Me.lbl21.TabIndex = 39
        Me.lbl21.Text = "Label18"
        Me.lbl21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblp12
        '
        Me.lblp12.AutoSize = True
        Me.lblp12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp12.Location = New System.Drawing.Point(179, 43)
        Me.lblp12.Name = "lblp12"
        Me.lblp12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp12.Size = New System.Drawing.Size(82, 17)
        Me.lblp12.TabIndex = 29
        Me.lblp12.Text = "0"
        Me.lblp12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp11
        '
        Me.lblp11.AutoSize = True
        Me.lblp11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp11.Location = New System.Drawing.Point(91, 43)
        Me.lblp11.Name = "lblp11"
        Me.lblp11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp11.Size = New System.Drawing.Size(82, 17)
        Me.lblp11.TabIndex = 28
        Me.lblp11.Text = "0"
        Me.lblp11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl20
        '
        Me.lbl20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl20.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbl20.Location = New System.Drawing.Point(91, 60)
        Me.lbl20.Name = "lbl20"
        Me.lbl20.Size = New System.Drawing.Size(82, 13)
        Me.lbl20.TabIndex = 37
        Me.lbl20.Text = "Label18"
        Me.lbl20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblp10
        '
        Me.lblp10.AutoSize = True
        Me.lblp10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp10.Location = New System.Drawing.Point(3, 43)
        Me.lblp10.Name = "lblp10"
        Me.lblp10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp10.Size = New System.Drawing.Size(82, 17)
        Me.lblp10.TabIndex = 27
        Me.lblp10.Text = "0"
        Me.lblp10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp9
        '
        Me.lblp9.AutoSize = True
        Me.lblp9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp9.Location = New System.Drawing.Point(707, 13)
        Me.lblp9.Name = "lblp9"
        Me.lblp9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp9.Size = New System.Drawing.Size(82, 17)
        Me.lblp9.TabIndex = 26
        Me.lblp9.Text = "0"
        Me.lblp9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp8
        '
        Me.lblp8.AutoSize = True
        Me.lblp8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp8.Location = New System.Drawing.Point(619, 13)
        Me.lblp8.Name = "lblp8"
        Me.lblp8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp8.Size = New System.Drawing.Size(82, 17)
        Me.lblp8.TabIndex = 25
        Me.lblp8.Text = "0"
        Me.lblp8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp7
        '
        Me.lblp7.AutoSize = True
        Me.lblp7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp7.Location = New System.Drawing.Point(531, 13)
        Me.lblp7.Name = "lblp7"
        Me.lblp7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp7.Size = New System.Drawing.Size(82, 17)
        Me.lblp7.TabIndex = 24
        Me.lblp7.Text = "0"
        Me.lblp7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp6
        '
        Me.lblp6.AutoSize = True
        Me.lblp6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp6.Location = New System.Drawing.Point(443, 13)
        Me.lblp6.Name = "lblp6"
        Me.lblp6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp6.Size = New System.Drawing.Size(82, 17)
        Me.lblp6.TabIndex = 23
        Me.lblp6.Text = "0"
        Me.lblp6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp5
        '
        Me.lblp5.AutoSize = True
        Me.lblp5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp5.Location = New System.Drawing.Point(355, 13)
        Me.lblp5.Name = "lblp5"
        Me.lblp5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp5.Size = New System.Drawing.Size(82, 17)
        Me.lblp5.TabIndex = 22
        Me.lblp5.Text = "0"
        Me.lblp5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp4
        '
        Me.lblp4.AutoSize = True
        Me.lblp4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp4.Location = New System.Drawing.Point(267, 13)
        Me.lblp4.Name = "lblp4"
        Me.lblp4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp4.Size = New System.Drawing.Size(82, 17)
        Me.lblp4.TabIndex = 21
        Me.lblp4.Text = "0"
        Me.lblp4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp3
        '
        Me.lblp3.AutoSize = True
        Me.lblp3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp3.Location = New System.Drawing.Point(179, 13)
        Me.lblp3.Name = "lblp3"
        Me.lblp3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp3.Size = New System.Drawing.Size(82, 17)
        Me.lblp3.TabIndex = 20
        Me.lblp3.Text = "0"
        Me.lblp3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp2
        '
        Me.lblp2.AutoSize = True
        Me.lblp2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp2.Location = New System.Drawing.Point(91, 13)
        Me.lblp2.Name = "lblp2"
        Me.lblp2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp2.Size = New System.Drawing.Size(82, 17)
        Me.lblp2.TabIndex = 19
        Me.lblp2.Text = "0"
        Me.lblp2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl9
        '
        Me.lbl9.AutoSize = True
        Me.lbl9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl9.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbl9.Location = New System.Drawing.Point(707, 0)
        Me.lbl9.Name = "lbl9"
        Me.lbl9.Size = New System.Drawing.Size(82, 13)
        Me.lbl9.TabIndex = 8
        Me.lbl9.Text = "Label9"
        Me.lbl9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl8
        '
        Me.lbl8.AutoSize = True
        Me.lbl8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl8.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbl8.Location = New System.Drawing.Point(619, 0)
        Me.lbl8.Name = "lbl8"
        Me.lbl8.Size = New System.Drawing.Size(82, 13)
        Me.lbl8.TabIndex = 7
        Me.lbl8.Text = "Label8"
        Me.lbl8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl7
        '
        Me.lbl7.AutoSize = True
        Me.lbl7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl7.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbl7.Location = New System.Drawing.Point(531, 0)
        Me.lbl7.Name = "lbl7"
        Me.lbl7.Size = New System.Drawing.Size(82, 13)
        Me.lbl7.TabIndex = 6
        Me.lbl7.Text = "Label7"
        Me.lbl7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl6
        '
        Me.lbl6.AutoSize = True
        Me.lbl6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl6.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbl6.Location = New System.Drawing.Point(443, 0)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(82, 13)
        Me.lbl6.TabIndex = 5
        Me.lbl6.Text = "Label6"
        Me.lbl6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl5
        '
        Me.lbl5.AutoSize = True
        Me.lbl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl5.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbl5.Location = New System.Drawing.Point(355, 0)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(82, 13)
        Me.lbl5.TabIndex = 4
        Me.lbl5.Text = "Label5"
        Me.lbl5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl4
        '
        Me.lbl4.AutoSize = True
        Me.lbl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl4.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbl4.Location = New System.Drawing.Point(267, 0)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(82, 13)
        Me.lbl4.TabIndex = 3
        Me.lbl4.Text = "Label4"
        Me.lbl4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl3
        '
        Me.lbl3.AutoSize = True
        Me.lbl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl3.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbl3.Location = New System.Drawing.Point(179, 0)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(82, 13)
        Me.lbl3.TabIndex = 2
        Me.lbl3.Text = "Label3"
        Me.lbl3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl2
        '
        Me.lbl2.AutoSize = True
        Me.lbl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl2.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbl2.Location = New System.Drawing.Point(91, 0)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(82, 13)
        Me.lbl2.TabIndex = 1
        Me.lbl2.Text = "Label2"
        Me.lbl2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl1.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbl1.Location = New System.Drawing.Point(3, 0)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(82, 13)
        Me.lbl1.TabIndex = 0
        Me.lbl1.Text = "Label1"
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl10
        '
        Me.lbl10.AutoSize = True
        Me.lbl10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl10.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbl10.Location = New System.Drawing.Point(3, 30)
        Me.lbl10.Name = "lbl10"
        Me.lbl10.Size = New System.Drawing.Size(82, 13)
        Me.lbl10.TabIndex = 9
        Me.lbl10.Text = "Label10"
        Me.lbl10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl11
        '
        Me.lbl11.AutoSize = True
        Me.lbl11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl11.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbl11.Location = New System.Drawing.Point(91, 30)
        Me.lbl11.Name = "lbl11"
        Me.lbl11.Size = New System.Drawing.Size(82, 13)
        Me.lbl11.TabIndex = 10
        Me.lbl11.Text = "Label11"
        Me.lbl11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl12
        '
        Me.lbl12.AutoSize = True
        Me.lbl12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl12.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbl12.Location = New System.Drawing.Point(179, 30)
        Me.lbl12.Name = "lbl12"
        Me.lbl12.Size = New System.Drawing.Size(82, 13)
        Me.lbl12.TabIndex = 11
        Me.lbl12.Text = "Label12"
        Me.lbl12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl13
        '
        Me.lbl13.AutoSize = True
        Me.lbl13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl13.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbl13.Location = New System.Drawing.Point(267, 30)
        Me.lbl13.Name = "lbl13"
        Me.lbl13.Size = New System.Drawing.Size(82, 13)
        Me.lbl13.TabIndex = 12
        Me.lbl13.Text = "Label13"
        Me.lbl13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl14
        '
        Me.lbl14.AutoSize = True
        Me.lbl14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl14.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbl14.Location = New System.Drawing.Point(355, 30)
        Me.lbl14.Name = "lbl14"
        Me.lbl14.Size = New System.Drawing.Size(82, 13)
        Me.lbl14.TabIndex = 13
        Me.lbl14.Text = "Label14"
        Me.lbl14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl15
        '
        Me.lbl15.AutoSize = True
        Me.lbl15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl15.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbl15.Location = New System.Drawing.Point(443, 30)
        Me.lbl15.Name = "lbl15"
        Me.lbl15.Size = New System.Drawing.Size(82, 13)
        Me.lbl15.TabIndex = 14
        Me.lbl15.Text = "Label15"
        Me.lbl15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl16
        '
        Me.lbl16.AutoSize = True
        Me.lbl16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl16.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbl16.Location = New System.Drawing.Point(531, 30)
        Me.lbl16.Name = "lbl16"
        Me.lbl16.Size = New System.Drawing.Size(82, 13)
        Me.lbl16.TabIndex = 15
        Me.lbl16.Text = "Label16"
        Me.lbl16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl17
        '
        Me.lbl17.AutoSize = True
        Me.lbl17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl17.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbl17.Location = New System.Drawing.Point(619, 30)
        Me.lbl17.Name = "lbl17"
        Me.lbl17.Size = New System.Drawing.Size(82, 13)
        Me.lbl17.TabIndex = 16
        Me.lbl17.Text = "Label17"
        Me.lbl17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl18
        '
        Me.lbl18.AutoSize = True
        Me.lbl18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl18.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbl18.Location = New System.Drawing.Point(707, 30)
        Me.lbl18.Name = "lbl18"
        Me.lbl18.Size = New System.Drawing.Size(82, 13)
        Me.lbl18.TabIndex = 17
        Me.lbl18.Text = "Label18"
        Me.lbl18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblp1
        '
        Me.lblp1.AutoSize = True
        Me.lblp1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp1.Location = New System.Drawing.Point(3, 13)
        Me.lblp1.Name = "lblp1"
        Me.lblp1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp1.Size = New System.Drawing.Size(82, 17)
        Me.lblp1.TabIndex = 18
        Me.lblp1.Text = "0"
        Me.lblp1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl19
        '
        Me.lbl19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl19.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbl19.Location = New System.Drawing.Point(3, 60)
        Me.lbl19.Name = "lbl19"
        Me.lbl19.Size = New System.Drawing.Size(82, 13)
        Me.lbl19.TabIndex = 36
        Me.lbl19.Text = "Label18"
        Me.lbl19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.HolePlay)
        Me.Panel1.Controls.Add(Me.dbhResult)
        Me.Panel1.Controls.Add(Me.lblmor)
        Me.Panel1.Controls.Add(Me.lbltitulor)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(792, 46)
        Me.Panel1.TabIndex = 43
        '
        'HolePlay
        '
        Me.HolePlay.AllowUserToAddRows = False
        Me.HolePlay.AllowUserToDeleteRows = False
        Me.HolePlay.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.HolePlay.Location = New System.Drawing.Point(638, 3)
        Me.HolePlay.MultiSelect = False
        Me.HolePlay.Name = "HolePlay"
        Me.HolePlay.ReadOnly = True
        Me.HolePlay.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.HolePlay.Size = New System.Drawing.Size(42, 56)
        Me.HolePlay.TabIndex = 45
        Me.HolePlay.Visible = False
        '
        'dbhResult
        '
        Me.dbhResult.AllowUserToAddRows = False
        Me.dbhResult.AllowUserToDeleteRows = False
        Me.dbhResult.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbhResult.Location = New System.Drawing.Point(686, 3)
        Me.dbhResult.MultiSelect = False
        Me.dbhResult.Name = "dbhResult"
        Me.dbhResult.ReadOnly = True
        Me.dbhResult.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbhResult.Size = New System.Drawing.Size(97, 56)
        Me.dbhResult.TabIndex = 44
        Me.dbhResult.Visible = False
        '
        'lblmor
        '
        Me.lblmor.BackColor = System.Drawing.Color.Transparent
        Me.lblmor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblmor.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblmor.Location = New System.Drawing.Point(57, 23)
        Me.lblmor.Name = "lblmor"
        Me.lblmor.Size = New System.Drawing.Size(735, 23)
        Me.lblmor.TabIndex = 315
        Me.lblmor.Text = "Sin Reporte"
        Me.lblmor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbltitulor
        '
        Me.lbltitulor.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.lbltitulor.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbltitulor.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitulor.ForeColor = System.Drawing.Color.Yellow
        Me.lbltitulor.Location = New System.Drawing.Point(57, 0)
        Me.lbltitulor.Name = "lbltitulor"
        Me.lbltitulor.Size = New System.Drawing.Size(735, 23)
        Me.lbltitulor.TabIndex = 314
        Me.lbltitulor.Text = "Datos de la Empresa"
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox1.Image = My.Resources.Resources.anoderreport
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(57, 46)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 42
        Me.PictureBox1.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton6, Me.ToolStripButton1, Me.ToolStripButton5, Me.ToolStripButton4, Me.ToolStripSeparator2, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(798, 39)
        Me.ToolStrip1.TabIndex = 14
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = My.Resources.Resources.printer_empty
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(89, 36)
        Me.ToolStripButton6.Text = "Imprimir"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.preview
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(103, 36)
        Me.ToolStripButton1.Text = "Vista Previa"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = My.Resources.Resources.email_attach
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(75, 36)
        Me.ToolStripButton4.Text = "Enviar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.door_out
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(65, 36)
        Me.ToolStripButton2.Text = "Salir"
        Me.ToolStripButton2.ToolTipText = "Salir"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(798, 24)
        Me.MenuStrip1.TabIndex = 13
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(747, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "0"
        Me.Label1.Visible = False
        '
        'LblMonedaReporte
        '
        Me.LblMonedaReporte.AutoSize = True
        Me.LblMonedaReporte.Location = New System.Drawing.Point(710, 33)
        Me.LblMonedaReporte.Name = "LblMonedaReporte"
        Me.LblMonedaReporte.Size = New System.Drawing.Size(13, 13)
        Me.LblMonedaReporte.TabIndex = 17
        Me.LblMonedaReporte.Text = "0"
        Me.LblMonedaReporte.Visible = False
        '
        'LblStilo
        '
        Me.LblStilo.AutoSize = True
        Me.LblStilo.Location = New System.Drawing.Point(686, 33)
        Me.LblStilo.Name = "LblStilo"
        Me.LblStilo.Size = New System.Drawing.Size(13, 13)
        Me.LblStilo.TabIndex = 18
        Me.LblStilo.Text = "0"
        Me.LblStilo.Visible = False
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportarListadoToolStripMenuItem, Me.ExportarSimplificadoConSeparadoresToolStripMenuItem})
        Me.ToolStripButton5.Image = My.Resources.Resources.arrow_switch
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(95, 36)
        Me.ToolStripButton5.Text = "Exportar"
        '
        'ExportarListadoToolStripMenuItem
        '
        Me.ExportarListadoToolStripMenuItem.Name = "ExportarListadoToolStripMenuItem"
        Me.ExportarListadoToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.ExportarListadoToolStripMenuItem.Text = "Exportar"
        '
        'ExportarSimplificadoConSeparadoresToolStripMenuItem
        '
        Me.ExportarSimplificadoConSeparadoresToolStripMenuItem.Name = "ExportarSimplificadoConSeparadoresToolStripMenuItem"
        Me.ExportarSimplificadoConSeparadoresToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.ExportarSimplificadoConSeparadoresToolStripMenuItem.Text = "Exportar simplificado"
        '
        'Lreports
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(798, 465)
        Me.Controls.Add(Me.LblStilo)
        Me.Controls.Add(Me.LblMonedaReporte)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Lreports"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Reportes Generales"
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.Dbh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.HolePlay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbhResult, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Dbh As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbl18 As System.Windows.Forms.Label
    Friend WithEvents lbl17 As System.Windows.Forms.Label
    Friend WithEvents lbl16 As System.Windows.Forms.Label
    Friend WithEvents lbl15 As System.Windows.Forms.Label
    Friend WithEvents lbl14 As System.Windows.Forms.Label
    Friend WithEvents lbl13 As System.Windows.Forms.Label
    Friend WithEvents lbl12 As System.Windows.Forms.Label
    Friend WithEvents lbl11 As System.Windows.Forms.Label
    Friend WithEvents lbl10 As System.Windows.Forms.Label
    Friend WithEvents lbl9 As System.Windows.Forms.Label
    Friend WithEvents lbl8 As System.Windows.Forms.Label
    Friend WithEvents lbl7 As System.Windows.Forms.Label
    Friend WithEvents lbl6 As System.Windows.Forms.Label
    Friend WithEvents lbl5 As System.Windows.Forms.Label
    Friend WithEvents lbl4 As System.Windows.Forms.Label
    Friend WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents lblp1 As System.Windows.Forms.Label
    Friend WithEvents lblp18 As System.Windows.Forms.Label
    Friend WithEvents lblp17 As System.Windows.Forms.Label
    Friend WithEvents lblp16 As System.Windows.Forms.Label
    Friend WithEvents lblp15 As System.Windows.Forms.Label
    Friend WithEvents lblp14 As System.Windows.Forms.Label
    Friend WithEvents lblp13 As System.Windows.Forms.Label
    Friend WithEvents lblp12 As System.Windows.Forms.Label
    Friend WithEvents lblp11 As System.Windows.Forms.Label
    Friend WithEvents lblp10 As System.Windows.Forms.Label
    Friend WithEvents lblp9 As System.Windows.Forms.Label
    Friend WithEvents lblp8 As System.Windows.Forms.Label
    Friend WithEvents lblp7 As System.Windows.Forms.Label
    Friend WithEvents lblp6 As System.Windows.Forms.Label
    Friend WithEvents lblp5 As System.Windows.Forms.Label
    Friend WithEvents lblp4 As System.Windows.Forms.Label
    Friend WithEvents lblp3 As System.Windows.Forms.Label
    Friend WithEvents lblp2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents dbhResult As System.Windows.Forms.DataGridView
    Friend WithEvents HolePlay As System.Windows.Forms.DataGridView
    Friend WithEvents lbltitulor As System.Windows.Forms.Label
    Friend WithEvents lblmor As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblp27 As System.Windows.Forms.Label
    Friend WithEvents lblp26 As System.Windows.Forms.Label
    Friend WithEvents lblp25 As System.Windows.Forms.Label
    Friend WithEvents lblp24 As System.Windows.Forms.Label
    Friend WithEvents lblp23 As System.Windows.Forms.Label
    Friend WithEvents lblp22 As System.Windows.Forms.Label
    Friend WithEvents lblp21 As System.Windows.Forms.Label
    Friend WithEvents lblp19 As System.Windows.Forms.Label
    Friend WithEvents lbl27 As System.Windows.Forms.Label
    Friend WithEvents lbl26 As System.Windows.Forms.Label
    Friend WithEvents lbl25 As System.Windows.Forms.Label
    Friend WithEvents lblp20 As System.Windows.Forms.Label
    Friend WithEvents lbl24 As System.Windows.Forms.Label
    Friend WithEvents lbl23 As System.Windows.Forms.Label
    Friend WithEvents lbl22 As System.Windows.Forms.Label
    Friend WithEvents lbl21 As System.Windows.Forms.Label
    Friend WithEvents lbl20 As System.Windows.Forms.Label
    Friend WithEvents lbl19 As System.Windows.Forms.Label
    Friend WithEvents LblMonedaReporte As System.Windows.Forms.Label
    Friend WithEvents LblStilo As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ExportarListadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportarSimplificadoConSeparadoresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
