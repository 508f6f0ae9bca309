<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Expinvent
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton14 = New System.Windows.Forms.ToolStripButton()
        Me.listresult = New System.Windows.Forms.ListBox()
        Me.listinicia = New System.Windows.Forms.ListBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.cmbexist = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbcosto = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbventa = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rbhor = New System.Windows.Forms.RadioButton()
        Me.rbver = New System.Windows.Forms.RadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ftnu = New System.Windows.Forms.NumericUpDown()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lblresultado = New System.Windows.Forms.Label()
        Me.cmborden = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rbasc = New System.Windows.Forms.RadioButton()
        Me.rbdesc = New System.Windows.Forms.RadioButton()
        Me.TLNUEVO = New System.Windows.Forms.ToolStripDropDownButton()
        Me.PersonalizadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblinformar = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlprint = New System.Windows.Forms.ToolStripButton()
        Me.BásicoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BásicoConReferenciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BásicoClasificadoPorDepartamentosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListaDePreciosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListaDePreciosConImagenesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModoCompletoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlexport = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ArchivoDeExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchivoDeTextoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormatoPDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbcampofiltra = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtfiltrar = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New TableLayoutPanel()
        Me.TableLayoutPanel5 = New TableLayoutPanel()
        Me.Panel5 = New Panel()
        Me.TableLayoutPanel4 = New TableLayoutPanel()
        Me.Panel3 = New Panel()
        Me.Panel4 = New Panel()
        Me.Label16 = New Label()
        Me.cmbmoneda = New ComboBox()
        Me.Label15 = New Label()
        Me.cmbtipoeixte = New ComboBox()
        Me.MenuStrip1 = New MenuStrip()
        Me.ArchivoToolStripMenuItem = New ToolStripMenuItem()
        Me.RestaurarPlamtillaToolStripMenuItem = New ToolStripMenuItem()
        Me.ToolStripSeparator3 = New ToolStripSeparator()
        Me.SalirToolStripMenuItem = New ToolStripMenuItem()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton14, Me.ToolStripSeparator6, Me.ToolStripButton1, Me.ToolStripSeparator1, Me.TLNUEVO, Me.tlprint, Me.BásicoToolStripMenuItem, Me.BásicoConReferenciaToolStripMenuItem, Me.BásicoClasificadoPorDepartamentosToolStripMenuItem, Me.ListaDePreciosToolStripMenuItem, Me.ListaDePreciosConImagenesToolStripMenuItem, Me.ModoCompletoToolStripMenuItem, Me.tlexport, Me.ToolStripSeparator2})
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ToolStripButton14
        '
        Me.ToolStripButton14.Name = "ToolStripButton14"
        Me.ToolStripButton14.Text = "ToolStripButton14"
        '
        'listresult
        '
        Me.listresult.Location = New System.Drawing.Point(8, 31)
        Me.listresult.Size = New System.Drawing.Size(400, 100)
        Me.listresult.Name = "listresult"
        '
        'listinicia
        '
        Me.listinicia.Location = New System.Drawing.Point(8, 137)
        Me.listinicia.Size = New System.Drawing.Size(400, 100)
        Me.listinicia.Name = "listinicia"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(8, 243)
        Me.Button2.Size = New System.Drawing.Size(150, 26)
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Button2"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(168, 243)
        Me.Button1.Size = New System.Drawing.Size(150, 26)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "Button1"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(328, 243)
        Me.Button5.Size = New System.Drawing.Size(150, 26)
        Me.Button5.Name = "Button5"
        Me.Button5.Text = "Button5"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(488, 243)
        Me.Button6.Size = New System.Drawing.Size(150, 26)
        Me.Button6.Name = "Button6"
        Me.Button6.Text = "Button6"
        '
        'cmbexist
        '
        Me.cmbexist.Location = New System.Drawing.Point(168, 271)
        Me.cmbexist.Size = New System.Drawing.Size(150, 21)
        Me.cmbexist.Name = "cmbexist"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 271)
        Me.Label1.Size = New System.Drawing.Size(150, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Exist:"
        '
        'cmbcosto
        '
        Me.cmbcosto.Location = New System.Drawing.Point(488, 271)
        Me.cmbcosto.Size = New System.Drawing.Size(150, 21)
        Me.cmbcosto.Name = "cmbcosto"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(328, 271)
        Me.Label2.Size = New System.Drawing.Size(150, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Costo:"
        '
        'cmbventa
        '
        Me.cmbventa.Location = New System.Drawing.Point(168, 299)
        Me.cmbventa.Size = New System.Drawing.Size(150, 21)
        Me.cmbventa.Name = "cmbventa"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 299)
        Me.Label3.Size = New System.Drawing.Size(150, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Venta:"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'db1
        '
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6})
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Location = New System.Drawing.Point(8, 327)
        Me.db1.Size = New System.Drawing.Size(700, 200)
        Me.db1.Name = "db1"
        '
        'Column6
        '
        Me.Column6.Name = "Column6"
        Me.Column6.HeaderText = "Column"
        '
        'rbhor
        '
        Me.rbhor.Location = New System.Drawing.Point(8, 533)
        Me.rbhor.Size = New System.Drawing.Size(150, 20)
        Me.rbhor.Name = "rbhor"
        Me.rbhor.Text = "Hor"
        '
        'rbver
        '
        Me.rbver.Location = New System.Drawing.Point(168, 533)
        Me.rbver.Size = New System.Drawing.Size(150, 20)
        Me.rbver.Name = "rbver"
        Me.rbver.Text = "Ver"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(328, 533)
        Me.Label12.Size = New System.Drawing.Size(150, 20)
        Me.Label12.Name = "Label12"
        '
        'ftnu
        '
        Me.ftnu.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.ftnu.Location = New System.Drawing.Point(488, 533)
        Me.ftnu.Size = New System.Drawing.Size(150, 20)
        Me.ftnu.Name = "ftnu"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Location = New System.Drawing.Point(8, 31)
        Me.Panel1.Size = New System.Drawing.Size(656, 60)
        Me.Panel1.Name = "Panel1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "ToolStripButton1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.RowCount = 0
        Me.TableLayoutPanel1.AutoScroll = True
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(8, 97)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(8, 561)
        Me.TabControl1.Size = New System.Drawing.Size(680, 600)
        Me.TabControl1.Name = "TabControl1"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ToolStrip1)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Size = New System.Drawing.Size(672, 580)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "TabPage1"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 163)
        Me.Label6.Size = New System.Drawing.Size(150, 20)
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(168, 163)
        Me.Label5.Size = New System.Drawing.Size(150, 20)
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(328, 163)
        Me.Label4.Size = New System.Drawing.Size(150, 20)
        Me.Label4.Name = "Label4"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.lblresultado)
        Me.TabPage2.Controls.Add(Me.cmborden)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel5)
        Me.TabPage2.Controls.Add(Me.Panel5)
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel4)
        Me.TabPage2.Controls.Add(Me.Panel3)
        Me.TabPage2.Controls.Add(Me.Panel4)
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Size = New System.Drawing.Size(672, 580)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "TabPage2"
        '
        'lblresultado
        '
        Me.lblresultado.Location = New System.Drawing.Point(8, 6)
        Me.lblresultado.Size = New System.Drawing.Size(150, 20)
        Me.lblresultado.Name = "lblresultado"
        '
        'cmborden
        '
        Me.cmborden.Location = New System.Drawing.Point(328, 6)
        Me.cmborden.Size = New System.Drawing.Size(150, 21)
        Me.cmborden.Name = "cmborden"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(168, 6)
        Me.Label8.Size = New System.Drawing.Size(150, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Orden:"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rbasc)
        Me.Panel2.Controls.Add(Me.rbdesc)
        Me.Panel2.Controls.Add(Me.lblinformar)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.AutoScroll = True
        Me.Panel2.Location = New System.Drawing.Point(8, 34)
        Me.Panel2.Size = New System.Drawing.Size(656, 60)
        Me.Panel2.Name = "Panel2"
        '
        'rbasc
        '
        Me.rbasc.Location = New System.Drawing.Point(8, 6)
        Me.rbasc.Size = New System.Drawing.Size(150, 20)
        Me.rbasc.Name = "rbasc"
        Me.rbasc.Text = "Asc"
        '
        'rbdesc
        '
        Me.rbdesc.Location = New System.Drawing.Point(168, 6)
        Me.rbdesc.Size = New System.Drawing.Size(150, 20)
        Me.rbdesc.Name = "rbdesc"
        Me.rbdesc.Text = "Desc"
        '
        'TLNUEVO
        '
        Me.TLNUEVO.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PersonalizadoToolStripMenuItem})
        Me.TLNUEVO.Name = "TLNUEVO"
        Me.TLNUEVO.Text = "NUEVO"
        '
        'PersonalizadoToolStripMenuItem
        '
        Me.PersonalizadoToolStripMenuItem.Name = "PersonalizadoToolStripMenuItem"
        Me.PersonalizadoToolStripMenuItem.Text = "Personalizado"
        '
        'lblinformar
        '
        Me.lblinformar.Location = New System.Drawing.Point(328, 6)
        Me.lblinformar.Size = New System.Drawing.Size(150, 20)
        Me.lblinformar.Name = "lblinformar"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(488, 6)
        Me.Label7.Size = New System.Drawing.Size(150, 20)
        Me.Label7.Name = "Label7"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbcampofiltra, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label13, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtfiltrar, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label14, 1, 1)
        Me.TableLayoutPanel2.AutoScroll = True
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(8, 100)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(656, 70)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'tlprint
        '
        Me.tlprint.Name = "tlprint"
        Me.tlprint.Text = "Print"
        '
        'BásicoToolStripMenuItem
        '
        Me.BásicoToolStripMenuItem.Name = "BásicoToolStripMenuItem"
        Me.BásicoToolStripMenuItem.Text = "Básico"
        '
        'BásicoConReferenciaToolStripMenuItem
        '
        Me.BásicoConReferenciaToolStripMenuItem.Name = "BásicoConReferenciaToolStripMenuItem"
        Me.BásicoConReferenciaToolStripMenuItem.Text = "Básico Con Referencia"
        '
        'BásicoClasificadoPorDepartamentosToolStripMenuItem
        '
        Me.BásicoClasificadoPorDepartamentosToolStripMenuItem.Name = "BásicoClasificadoPorDepartamentosToolStripMenuItem"
        Me.BásicoClasificadoPorDepartamentosToolStripMenuItem.Text = "Básico Clasificado Por Departamentos"
        '
        'ListaDePreciosToolStripMenuItem
        '
        Me.ListaDePreciosToolStripMenuItem.Name = "ListaDePreciosToolStripMenuItem"
        Me.ListaDePreciosToolStripMenuItem.Text = "Lista De Precios"
        '
        'ListaDePreciosConImagenesToolStripMenuItem
        '
        Me.ListaDePreciosConImagenesToolStripMenuItem.Name = "ListaDePreciosConImagenesToolStripMenuItem"
        Me.ListaDePreciosConImagenesToolStripMenuItem.Text = "Lista De Precios Con Imagenes"
        '
        'ModoCompletoToolStripMenuItem
        '
        Me.ModoCompletoToolStripMenuItem.Name = "ModoCompletoToolStripMenuItem"
        Me.ModoCompletoToolStripMenuItem.Text = "Modo Completo"
        '
        'tlexport
        '
        Me.tlexport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoDeExcelToolStripMenuItem, Me.ArchivoDeTextoToolStripMenuItem, Me.FormatoPDFToolStripMenuItem})
        Me.tlexport.Name = "tlexport"
        Me.tlexport.Text = "Export"
        '
        'ArchivoDeExcelToolStripMenuItem
        '
        Me.ArchivoDeExcelToolStripMenuItem.Name = "ArchivoDeExcelToolStripMenuItem"
        Me.ArchivoDeExcelToolStripMenuItem.Text = "Archivo De Excel"
        '
        'ArchivoDeTextoToolStripMenuItem
        '
        Me.ArchivoDeTextoToolStripMenuItem.Name = "ArchivoDeTextoToolStripMenuItem"
        Me.ArchivoDeTextoToolStripMenuItem.Text = "Archivo De Texto"
        '
        'FormatoPDFToolStripMenuItem
        '
        Me.FormatoPDFToolStripMenuItem.Name = "FormatoPDFToolStripMenuItem"
        Me.FormatoPDFToolStripMenuItem.Text = "Formato PDF"
        '
        'Label9
        '
        Me.Label9.Size = New System.Drawing.Size(150, 20)
        Me.Label9.Name = "Label9"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'Label11
        '
        Me.Label11.Size = New System.Drawing.Size(150, 20)
        Me.Label11.Name = "Label11"
        '
        'Label10
        '
        Me.Label10.Size = New System.Drawing.Size(150, 20)
        Me.Label10.Name = "Label10"
        '
        'cmbcampofiltra
        '
        Me.cmbcampofiltra.Size = New System.Drawing.Size(150, 21)
        Me.cmbcampofiltra.Name = "cmbcampofiltra"
        '
        'Label13
        '
        Me.Label13.Size = New System.Drawing.Size(150, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Campofiltra:"
        '
        'txtfiltrar
        '
        Me.txtfiltrar.Size = New System.Drawing.Size(150, 20)
        Me.txtfiltrar.Name = "txtfiltrar"
        '
        'Label14
        '
        Me.Label14.Size = New System.Drawing.Size(150, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Filtrar:"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.RowCount = 0
        Me.TableLayoutPanel3.AutoScroll = True
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(8, 176)
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 4
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.RowCount = 0
        Me.TableLayoutPanel5.AutoScroll = True
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(8, 242)
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'Panel5
        '
        Me.Panel5.AutoScroll = True
        Me.Panel5.Location = New System.Drawing.Point(8, 308)
        Me.Panel5.Size = New System.Drawing.Size(656, 60)
        Me.Panel5.Name = "Panel5"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 4
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.RowCount = 0
        Me.TableLayoutPanel4.AutoScroll = True
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(8, 374)
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.Location = New System.Drawing.Point(8, 440)
        Me.Panel3.Size = New System.Drawing.Size(656, 60)
        Me.Panel3.Name = "Panel3"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label16)
        Me.Panel4.Controls.Add(Me.cmbmoneda)
        Me.Panel4.Controls.Add(Me.Label15)
        Me.Panel4.Controls.Add(Me.cmbtipoeixte)
        Me.Panel4.AutoScroll = True
        Me.Panel4.Location = New System.Drawing.Point(8, 506)
        Me.Panel4.Size = New System.Drawing.Size(656, 60)
        Me.Panel4.Name = "Panel4"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 6)
        Me.Label16.Size = New System.Drawing.Size(150, 20)
        Me.Label16.Name = "Label16"
        '
        'cmbmoneda
        '
        Me.cmbmoneda.Location = New System.Drawing.Point(328, 6)
        Me.cmbmoneda.Size = New System.Drawing.Size(150, 21)
        Me.cmbmoneda.Name = "cmbmoneda"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(168, 6)
        Me.Label15.Size = New System.Drawing.Size(150, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Moneda:"
        '
        'cmbtipoeixte
        '
        Me.cmbtipoeixte.Location = New System.Drawing.Point(488, 6)
        Me.cmbtipoeixte.Size = New System.Drawing.Size(150, 21)
        Me.cmbtipoeixte.Name = "cmbtipoeixte"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.RestaurarPlamtillaToolStripMenuItem, Me.ToolStripSeparator3, Me.SalirToolStripMenuItem})
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'RestaurarPlamtillaToolStripMenuItem
        '
        Me.RestaurarPlamtillaToolStripMenuItem.Name = "RestaurarPlamtillaToolStripMenuItem"
        Me.RestaurarPlamtillaToolStripMenuItem.Text = "Restaurar Plamtilla"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Text = "Salir"
        '
        'Expinvent
        '
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(716, 680)
        Me.Controls.Add(Me.listresult)
        Me.Controls.Add(Me.listinicia)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.cmbexist)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbcosto)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbventa)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.rbhor)
        Me.Controls.Add(Me.rbver)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.ftnu)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Expinvent"
        Me.Text = "Expinvent"

    End Sub

End Class
