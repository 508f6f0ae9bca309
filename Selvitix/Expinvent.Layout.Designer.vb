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
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RestaurarPlamtillaToolStripMenuItem, Me.ToolStripSeparator3, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'RestaurarPlamtillaToolStripMenuItem
        '
        Me.RestaurarPlamtillaToolStripMenuItem.Name = "RestaurarPlamtillaToolStripMenuItem"
        Me.RestaurarPlamtillaToolStripMenuItem.Text = "Restaurar plantilla"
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
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TLNUEVO, Me.ToolStripSeparator6, Me.ToolStripButton1, Me.ToolStripSeparator1, Me.tlprint, Me.tlexport, Me.ToolStripSeparator2, Me.ToolStripButton14})
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'TLNUEVO
        '
        Me.TLNUEVO.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PersonalizadoToolStripMenuItem, Me.BásicoToolStripMenuItem, Me.BásicoConReferenciaToolStripMenuItem, Me.BásicoClasificadoPorDepartamentosToolStripMenuItem, Me.ListaDePreciosToolStripMenuItem, Me.ListaDePreciosConImagenesToolStripMenuItem, Me.ModoCompletoToolStripMenuItem})
        Me.TLNUEVO.Name = "TLNUEVO"
        Me.TLNUEVO.Text = "Modo de Preparación"
        '
        'PersonalizadoToolStripMenuItem
        '
        Me.PersonalizadoToolStripMenuItem.Name = "PersonalizadoToolStripMenuItem"
        Me.PersonalizadoToolStripMenuItem.Text = "Personalizado"
        '
        'BásicoToolStripMenuItem
        '
        Me.BásicoToolStripMenuItem.Name = "BásicoToolStripMenuItem"
        Me.BásicoToolStripMenuItem.Text = "Básico"
        '
        'BásicoConReferenciaToolStripMenuItem
        '
        Me.BásicoConReferenciaToolStripMenuItem.Name = "BásicoConReferenciaToolStripMenuItem"
        Me.BásicoConReferenciaToolStripMenuItem.Text = "Básico con referencia"
        '
        'BásicoClasificadoPorDepartamentosToolStripMenuItem
        '
        Me.BásicoClasificadoPorDepartamentosToolStripMenuItem.Name = "BásicoClasificadoPorDepartamentosToolStripMenuItem"
        Me.BásicoClasificadoPorDepartamentosToolStripMenuItem.Text = "Básico clasificado por departamentos"
        '
        'ListaDePreciosToolStripMenuItem
        '
        Me.ListaDePreciosToolStripMenuItem.Name = "ListaDePreciosToolStripMenuItem"
        Me.ListaDePreciosToolStripMenuItem.Text = "Lista de precios"
        '
        'ListaDePreciosConImagenesToolStripMenuItem
        '
        Me.ListaDePreciosConImagenesToolStripMenuItem.Name = "ListaDePreciosConImagenesToolStripMenuItem"
        Me.ListaDePreciosConImagenesToolStripMenuItem.Text = "Lista de precios con imágenes"
        '
        'ModoCompletoToolStripMenuItem
        '
        Me.ModoCompletoToolStripMenuItem.Name = "ModoCompletoToolStripMenuItem"
        Me.ModoCompletoToolStripMenuItem.Text = "Modo completo"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "Preparar reporte"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'tlprint
        '
        Me.tlprint.Name = "tlprint"
        Me.tlprint.Text = "Imprimir"
        '
        'tlexport
        '
        Me.tlexport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoDeExcelToolStripMenuItem, Me.ArchivoDeTextoToolStripMenuItem, Me.FormatoPDFToolStripMenuItem})
        Me.tlexport.Name = "tlexport"
        Me.tlexport.Text = "Exportar"
        '
        'ArchivoDeExcelToolStripMenuItem
        '
        Me.ArchivoDeExcelToolStripMenuItem.Name = "ArchivoDeExcelToolStripMenuItem"
        Me.ArchivoDeExcelToolStripMenuItem.Text = "Archivo de Excel"
        '
        'ArchivoDeTextoToolStripMenuItem
        '
        Me.ArchivoDeTextoToolStripMenuItem.Name = "ArchivoDeTextoToolStripMenuItem"
        Me.ArchivoDeTextoToolStripMenuItem.Text = "Archivo de texto"
        '
        'FormatoPDFToolStripMenuItem
        '
        Me.FormatoPDFToolStripMenuItem.Name = "FormatoPDFToolStripMenuItem"
        Me.FormatoPDFToolStripMenuItem.Text = "Formato PDF"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ToolStripButton14
        '
        Me.ToolStripButton14.Name = "ToolStripButton14"
        Me.ToolStripButton14.Text = "Salir"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage1.Controls.Add(Me.Panel4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Campos del listado"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(6, 6)
        Me.Label9.Size = New System.Drawing.Size(936, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Elija un modo de preparación, los campos del listado y sus opciones"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.listinicia)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.Button6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.listresult)
        Me.Panel1.Location = New System.Drawing.Point(6, 32)
        Me.Panel1.Size = New System.Drawing.Size(590, 420)
        Me.Panel1.Name = "Panel1"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Size = New System.Drawing.Size(230, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Campos disponibles:"
        '
        'listinicia
        '
        Me.listinicia.Location = New System.Drawing.Point(0, 20)
        Me.listinicia.Size = New System.Drawing.Size(230, 394)
        Me.listinicia.Name = "listinicia"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(240, 100)
        Me.Button1.Size = New System.Drawing.Size(110, 28)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "Agregar >"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(240, 134)
        Me.Button2.Size = New System.Drawing.Size(110, 28)
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "< Quitar"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(240, 190)
        Me.Button5.Size = New System.Drawing.Size(110, 28)
        Me.Button5.Name = "Button5"
        Me.Button5.Text = "Subir"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(240, 224)
        Me.Button6.Size = New System.Drawing.Size(110, 28)
        Me.Button6.Name = "Button6"
        Me.Button6.Text = "Bajar"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(360, 0)
        Me.Label5.Size = New System.Drawing.Size(230, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Campos del listado:"
        '
        'listresult
        '
        Me.listresult.Location = New System.Drawing.Point(360, 20)
        Me.listresult.Size = New System.Drawing.Size(230, 394)
        Me.listresult.Name = "listresult"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 458)
        Me.Label4.Size = New System.Drawing.Size(590, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Doble clic en un campo disponible para agregarlo al listado"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 210.0!))
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbexist, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbcosto, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbventa, 1, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(606, 52)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(340, 84)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label1
        '
        Me.Label1.Size = New System.Drawing.Size(124, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Existencia:"
        '
        'cmbexist
        '
        Me.cmbexist.Size = New System.Drawing.Size(200, 21)
        Me.cmbexist.Name = "cmbexist"
        '
        'Label2
        '
        Me.Label2.Size = New System.Drawing.Size(124, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Costo:"
        '
        'cmbcosto
        '
        Me.cmbcosto.Size = New System.Drawing.Size(200, 21)
        Me.cmbcosto.Name = "cmbcosto"
        '
        'Label3
        '
        Me.Label3.Size = New System.Drawing.Size(124, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Precio de venta:"
        '
        'cmbventa
        '
        Me.cmbventa.Size = New System.Drawing.Size(200, 21)
        Me.cmbventa.Name = "cmbventa"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label16)
        Me.Panel4.Controls.Add(Me.cmbtipoeixte)
        Me.Panel4.Controls.Add(Me.Label15)
        Me.Panel4.Controls.Add(Me.cmbmoneda)
        Me.Panel4.Location = New System.Drawing.Point(606, 138)
        Me.Panel4.Size = New System.Drawing.Size(340, 60)
        Me.Panel4.Name = "Panel4"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(3, 4)
        Me.Label16.Size = New System.Drawing.Size(124, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Tipo de existencia:"
        '
        'cmbtipoeixte
        '
        Me.cmbtipoeixte.Location = New System.Drawing.Point(133, 0)
        Me.cmbtipoeixte.Size = New System.Drawing.Size(200, 21)
        Me.cmbtipoeixte.Name = "cmbtipoeixte"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(3, 32)
        Me.Label15.Size = New System.Drawing.Size(124, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Moneda:"
        '
        'cmbmoneda
        '
        Me.cmbmoneda.Location = New System.Drawing.Point(133, 28)
        Me.cmbmoneda.Size = New System.Drawing.Size(200, 21)
        Me.cmbmoneda.Name = "cmbmoneda"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel5)
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel4)
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage2.Controls.Add(Me.Panel3)
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel5)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Resultado"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.lblresultado)
        Me.Panel5.Controls.Add(Me.Label7)
        Me.Panel5.Controls.Add(Me.lblinformar)
        Me.Panel5.Location = New System.Drawing.Point(6, 6)
        Me.Panel5.Size = New System.Drawing.Size(936, 24)
        Me.Panel5.Name = "Panel5"
        '
        'lblresultado
        '
        Me.lblresultado.Location = New System.Drawing.Point(0, 0)
        Me.lblresultado.Size = New System.Drawing.Size(600, 22)
        Me.lblresultado.Name = "lblresultado"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(610, 3)
        Me.Label7.Size = New System.Drawing.Size(80, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Resultado:"
        '
        'lblinformar
        '
        Me.lblinformar.Location = New System.Drawing.Point(692, 3)
        Me.lblinformar.Size = New System.Drawing.Size(240, 20)
        Me.lblinformar.Name = "lblinformar"
        Me.lblinformar.Text = "Sin Resultados"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 206.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 220.0!))
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.cmborden, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel2, 2, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(6, 36)
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(506, 28)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'Label8
        '
        Me.Label8.Size = New System.Drawing.Size(74, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Ordenar:"
        '
        'cmborden
        '
        Me.cmborden.Size = New System.Drawing.Size(200, 21)
        Me.cmborden.Name = "cmborden"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rbasc)
        Me.Panel2.Controls.Add(Me.rbdesc)
        Me.Panel2.Size = New System.Drawing.Size(214, 22)
        Me.Panel2.Name = "Panel2"
        '
        'rbasc
        '
        Me.rbasc.Location = New System.Drawing.Point(0, 0)
        Me.rbasc.Size = New System.Drawing.Size(100, 20)
        Me.rbasc.Name = "rbasc"
        Me.rbasc.Text = "Ascendente"
        '
        'rbdesc
        '
        Me.rbdesc.Location = New System.Drawing.Point(104, 0)
        Me.rbdesc.Size = New System.Drawing.Size(108, 20)
        Me.rbdesc.Name = "rbdesc"
        Me.rbdesc.Text = "Descendente"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 5
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 56.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 156.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label13, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbcampofiltra, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label14, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtfiltrar, 4, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(520, 36)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(422, 28)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'Label11
        '
        Me.Label11.Size = New System.Drawing.Size(46, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Filtro"
        '
        'Label13
        '
        Me.Label13.Size = New System.Drawing.Size(52, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Campo:"
        '
        'cmbcampofiltra
        '
        Me.cmbcampofiltra.Size = New System.Drawing.Size(150, 21)
        Me.cmbcampofiltra.Name = "cmbcampofiltra"
        '
        'Label14
        '
        Me.Label14.Size = New System.Drawing.Size(46, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Valor:"
        '
        'txtfiltrar
        '
        Me.txtfiltrar.Size = New System.Drawing.Size(104, 20)
        Me.txtfiltrar.Name = "txtfiltrar"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.db1)
        Me.Panel3.Location = New System.Drawing.Point(6, 70)
        Me.Panel3.Size = New System.Drawing.Size(936, 420)
        Me.Panel3.Name = "Panel3"
        '
        'db1
        '
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6})
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.Name = "db1"
        '
        'Column6
        '
        Me.Column6.Name = "Column6"
        Me.Column6.HeaderText = "Campos del listado"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 5
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label10, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.rbhor, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.rbver, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label12, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ftnu, 4, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(6, 496)
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(500, 28)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'Label10
        '
        Me.Label10.Size = New System.Drawing.Size(86, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Orientación:"
        '
        'rbhor
        '
        Me.rbhor.Size = New System.Drawing.Size(96, 20)
        Me.rbhor.Name = "rbhor"
        Me.rbhor.Text = "Horizontal"
        '
        'rbver
        '
        Me.rbver.Size = New System.Drawing.Size(96, 20)
        Me.rbver.Name = "rbver"
        Me.rbver.Text = "Vertical"
        '
        'Label12
        '
        Me.Label12.Size = New System.Drawing.Size(116, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Tamaño de letra:"
        '
        'ftnu
        '
        Me.ftnu.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.ftnu.Size = New System.Drawing.Size(80, 20)
        Me.ftnu.Name = "ftnu"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.RowCount = 0
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(512, 496)
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(0, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'Expinvent
        '
        Me.ClientSize = New System.Drawing.Size(960, 620)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Expinvent"
        Me.Text = "Imprimir o Exportar Inventario"

    End Sub

End Class
