Partial Class OrderServices
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbli4 = New System.Windows.Forms.Label()
        Me.lblb4 = New System.Windows.Forms.Label()
        Me.lblb5 = New System.Windows.Forms.Label()
        Me.lbli3 = New System.Windows.Forms.Label()
        Me.lbli1 = New System.Windows.Forms.Label()
        Me.lbli2 = New System.Windows.Forms.Label()
        Me.lblex = New System.Windows.Forms.Label()
        Me.lblb3 = New System.Windows.Forms.Label()
        Me.lblb2 = New System.Windows.Forms.Label()
        Me.lblb1 = New System.Windows.Forms.Label()
        Me.lblqtyempaque = New System.Windows.Forms.Label()
        Me.lblsearch = New System.Windows.Forms.Label()
        Me.lblidproduct = New System.Windows.Forms.Label()
        Me.txttelef = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cmbtipomenda = New System.Windows.Forms.ComboBox()
        Me.txtdir = New System.Windows.Forms.TextBox()
        Me.txtconcepto = New System.Windows.Forms.TextBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnlocal = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtcosto = New System.Windows.Forms.TextBox()
        Me.txtprov = New System.Windows.Forms.TextBox()
        Me.txtmail = New System.Windows.Forms.TextBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.txtrifprov = New System.Windows.Forms.TextBox()
        Me.txtidprov = New System.Windows.Forms.TextBox()
        Me.tpl1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblfulltotal = New System.Windows.Forms.Label()
        Me.ExportarAExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tldevol1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlsave = New System.Windows.Forms.ToolStripButton()
        Me.tlcancel = New System.Windows.Forms.ToolStripButton()
        Me.tledit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ExportarAPDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarComoPaginaWebToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlnew = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.t1 = New System.Windows.Forms.ToolStripButton()
        Me.t2 = New System.Windows.Forms.ToolStripButton()
        Me.t3 = New System.Windows.Forms.ToolStripButton()
        Me.t4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbsujeto = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtreferencia1 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtpersoncont = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cmbtipoorden = New System.Windows.Forms.ComboBox()
        Me.lble8 = New System.Windows.Forms.Label()
        Me.txte8 = New System.Windows.Forms.TextBox()
        Me.lble7 = New System.Windows.Forms.Label()
        Me.txte7 = New System.Windows.Forms.TextBox()
        Me.lble6 = New System.Windows.Forms.Label()
        Me.txte6 = New System.Windows.Forms.TextBox()
        Me.lble5 = New System.Windows.Forms.Label()
        Me.txte5 = New System.Windows.Forms.TextBox()
        Me.lble4 = New System.Windows.Forms.Label()
        Me.txte4 = New System.Windows.Forms.TextBox()
        Me.lble3 = New System.Windows.Forms.Label()
        Me.txte3 = New System.Windows.Forms.TextBox()
        Me.lble2 = New System.Windows.Forms.Label()
        Me.txte2 = New System.Windows.Forms.TextBox()
        Me.lble1 = New System.Windows.Forms.Label()
        Me.txte1 = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.btnadd = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblordennro = New System.Windows.Forms.Label()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.Txtordensita = New System.Windows.Forms.ToolStripTextBox()
        Me.lbldate = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtrp8 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtrp7 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtrp6 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtrp5 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtrp4 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtrp3 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtrp2 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtrp1 = New System.Windows.Forms.TextBox()
        Me.dbplant = New System.Windows.Forms.DataGridView()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlnewpr = New System.Windows.Forms.ToolStripButton()
        Me.tleditpr = New System.Windows.Forms.ToolStripButton()
        Me.tlcancelpr = New ToolStripButton()
        Me.tlsavepr = New ToolStripButton()
        Me.ToolStripSeparator8 = New ToolStripSeparator()
        Me.tlkillpr = New ToolStripButton()
        Me.ToolStripSeparator9 = New ToolStripSeparator()
        Me.tlcmbbox = New ToolStripComboBox()
        Me.TableLayoutPanel1 = New TableLayoutPanel()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.tlnew, Me.tledit, Me.tlsave, Me.tlcancel, Me.ToolStripSeparator4, Me.tldevol1, Me.ToolStripSeparator7, Me.ToolStripButton6, Me.ToolStripButton4, Me.ToolStripSeparator1, Me.ToolStripButton5})
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalirToolStripMenuItem})
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Text = "Salir"
        '
        'tlnew
        '
        Me.tlnew.Name = "tlnew"
        Me.tlnew.Text = "Nueva"
        '
        'tledit
        '
        Me.tledit.Name = "tledit"
        Me.tledit.Text = "Editar"
        '
        'tlsave
        '
        Me.tlsave.Name = "tlsave"
        Me.tlsave.Text = "Guardar"
        Me.tlsave.Enabled = False
        '
        'tlcancel
        '
        Me.tlcancel.Name = "tlcancel"
        Me.tlcancel.Text = "Cancelar"
        Me.tlcancel.Enabled = False
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'tldevol1
        '
        Me.tldevol1.Name = "tldevol1"
        Me.tldevol1.Text = "Quitar línea"
        Me.tldevol1.Enabled = False
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Text = "Imprimir"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Text = "Enviar por correo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Text = "Exportar"
        Me.ToolStripButton5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportarAExcelToolStripMenuItem, Me.ExportarAPDFToolStripMenuItem, Me.ExportarComoPaginaWebToolStripMenuItem})
        '
        'ExportarAExcelToolStripMenuItem
        '
        Me.ExportarAExcelToolStripMenuItem.Name = "ExportarAExcelToolStripMenuItem"
        Me.ExportarAExcelToolStripMenuItem.Text = "Exportar a Excel"
        '
        'ExportarAPDFToolStripMenuItem
        '
        Me.ExportarAPDFToolStripMenuItem.Name = "ExportarAPDFToolStripMenuItem"
        Me.ExportarAPDFToolStripMenuItem.Text = "Exportar a PDF"
        '
        'ExportarComoPaginaWebToolStripMenuItem
        '
        Me.ExportarComoPaginaWebToolStripMenuItem.Name = "ExportarComoPaginaWebToolStripMenuItem"
        Me.ExportarComoPaginaWebToolStripMenuItem.Text = "Exportar como Página Web"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Location = New System.Drawing.Point(4, 28)
        Me.TabControl1.Size = New System.Drawing.Size(972, 658)
        '
        'TabPage1
        '
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Orden de Servicio"
        Me.TabPage1.Controls.Add(Me.Panel3)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.ToolStrip1)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3, Me.Txtordensita, Me.ToolStripSeparator6, Me.t1, Me.t2, Me.t3, Me.t4, Me.ToolStripButton8})
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Top
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Text = "Orden Nro."
        '
        'Txtordensita
        '
        Me.Txtordensita.Name = "Txtordensita"
        Me.Txtordensita.Size = New System.Drawing.Size(60, 25)
        Me.Txtordensita.Text = "0"
        Me.Txtordensita.TextBox.MinimumSize = New System.Drawing.Size(60, 0)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        't1
        '
        Me.t1.Name = "t1"
        Me.t1.Text = "Primera"
        '
        't2
        '
        Me.t2.Name = "t2"
        Me.t2.Text = "Anterior"
        '
        't3
        '
        Me.t3.Name = "t3"
        Me.t3.Text = "Siguiente"
        '
        't4
        '
        Me.t4.Name = "t4"
        Me.t4.Text = "Última"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Text = "Salir"
        Me.ToolStripButton8.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        '
        'Panel1
        '
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Location = New System.Drawing.Point(4, 28)
        Me.Panel1.Size = New System.Drawing.Size(956, 106)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.cmbsujeto)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.txtrifprov)
        Me.Panel1.Controls.Add(Me.Button10)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.txtidprov)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.lblordennro)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lbldate)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.txtprov)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.txtdir)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.txttelef)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Controls.Add(Me.txtmail)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.txtpersoncont)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.txtreferencia1)
        Me.Panel1.Controls.Add(Me.lbli4)
        Me.Panel1.Controls.Add(Me.lblb4)
        Me.Panel1.Controls.Add(Me.lblb5)
        Me.Panel1.Controls.Add(Me.lbli3)
        Me.Panel1.Controls.Add(Me.lbli1)
        Me.Panel1.Controls.Add(Me.lbli2)
        Me.Panel1.Controls.Add(Me.lblex)
        Me.Panel1.Controls.Add(Me.lblb3)
        Me.Panel1.Controls.Add(Me.lblb2)
        Me.Panel1.Controls.Add(Me.lblb1)
        Me.Panel1.Controls.Add(Me.lblqtyempaque)
        Me.Panel1.Controls.Add(Me.lblsearch)
        Me.Panel1.Controls.Add(Me.lblidproduct)
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Location = New System.Drawing.Point(4, 4)
        Me.Label4.Size = New System.Drawing.Size(400, 18)
        Me.Label4.Text = "Datos del Cliente o Proveedor"
        '
        'Label30
        '
        Me.Label30.Name = "Label30"
        Me.Label30.Location = New System.Drawing.Point(4, 29)
        Me.Label30.Size = New System.Drawing.Size(62, 20)
        Me.Label30.Text = "Sujeto:"
        '
        'cmbsujeto
        '
        Me.cmbsujeto.Name = "cmbsujeto"
        Me.cmbsujeto.Location = New System.Drawing.Point(68, 26)
        Me.cmbsujeto.Size = New System.Drawing.Size(110, 21)
        '
        'Label19
        '
        Me.Label19.Name = "Label19"
        Me.Label19.Location = New System.Drawing.Point(186, 29)
        Me.Label19.Size = New System.Drawing.Size(40, 20)
        '
        'txtrifprov
        '
        Me.txtrifprov.Name = "txtrifprov"
        Me.txtrifprov.Location = New System.Drawing.Point(228, 26)
        Me.txtrifprov.Size = New System.Drawing.Size(120, 20)
        '
        'Button10
        '
        Me.Button10.Name = "Button10"
        Me.Button10.Location = New System.Drawing.Point(352, 25)
        Me.Button10.Size = New System.Drawing.Size(70, 23)
        Me.Button10.Text = "Buscar"
        '
        'Label14
        '
        Me.Label14.Name = "Label14"
        Me.Label14.Location = New System.Drawing.Point(430, 29)
        Me.Label14.Size = New System.Drawing.Size(50, 20)
        Me.Label14.Text = "Código:"
        '
        'txtidprov
        '
        Me.txtidprov.Name = "txtidprov"
        Me.txtidprov.Location = New System.Drawing.Point(482, 26)
        Me.txtidprov.Size = New System.Drawing.Size(60, 20)
        Me.txtidprov.Text = "0"
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Location = New System.Drawing.Point(556, 29)
        Me.Label3.Size = New System.Drawing.Size(70, 20)
        Me.Label3.Text = "Orden Nro.:"
        '
        'lblordennro
        '
        Me.lblordennro.Name = "lblordennro"
        Me.lblordennro.Location = New System.Drawing.Point(628, 29)
        Me.lblordennro.Size = New System.Drawing.Size(80, 20)
        Me.lblordennro.Text = "0"
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Location = New System.Drawing.Point(716, 29)
        Me.Label1.Size = New System.Drawing.Size(45, 20)
        Me.Label1.Text = "Fecha:"
        '
        'lbldate
        '
        Me.lbldate.Name = "lbldate"
        Me.lbldate.Location = New System.Drawing.Point(764, 29)
        Me.lbldate.Size = New System.Drawing.Size(110, 20)
        '
        'Label7
        '
        Me.Label7.Name = "Label7"
        Me.Label7.Location = New System.Drawing.Point(4, 55)
        Me.Label7.Size = New System.Drawing.Size(62, 20)
        Me.Label7.Text = "Nombre:"
        '
        'txtprov
        '
        Me.txtprov.Name = "txtprov"
        Me.txtprov.Location = New System.Drawing.Point(68, 52)
        Me.txtprov.Size = New System.Drawing.Size(354, 20)
        '
        'Label15
        '
        Me.Label15.Name = "Label15"
        Me.Label15.Location = New System.Drawing.Point(430, 55)
        Me.Label15.Size = New System.Drawing.Size(62, 20)
        Me.Label15.Text = "Dirección:"
        '
        'txtdir
        '
        Me.txtdir.Name = "txtdir"
        Me.txtdir.Location = New System.Drawing.Point(494, 52)
        Me.txtdir.Size = New System.Drawing.Size(454, 20)
        '
        'Label24
        '
        Me.Label24.Name = "Label24"
        Me.Label24.Location = New System.Drawing.Point(4, 81)
        Me.Label24.Size = New System.Drawing.Size(62, 20)
        Me.Label24.Text = "Teléfono:"
        '
        'txttelef
        '
        Me.txttelef.Name = "txttelef"
        Me.txttelef.Location = New System.Drawing.Point(68, 78)
        Me.txttelef.Size = New System.Drawing.Size(140, 20)
        '
        'Label32
        '
        Me.Label32.Name = "Label32"
        Me.Label32.Location = New System.Drawing.Point(216, 81)
        Me.Label32.Size = New System.Drawing.Size(50, 20)
        Me.Label32.Text = "Correo:"
        '
        'txtmail
        '
        Me.txtmail.Name = "txtmail"
        Me.txtmail.Location = New System.Drawing.Point(268, 78)
        Me.txtmail.Size = New System.Drawing.Size(154, 20)
        '
        'Label23
        '
        Me.Label23.Name = "Label23"
        Me.Label23.Location = New System.Drawing.Point(430, 81)
        Me.Label23.Size = New System.Drawing.Size(120, 20)
        Me.Label23.Text = "Persona de Contacto:"
        '
        'txtpersoncont
        '
        Me.txtpersoncont.Name = "txtpersoncont"
        Me.txtpersoncont.Location = New System.Drawing.Point(552, 78)
        Me.txtpersoncont.Size = New System.Drawing.Size(150, 20)
        '
        'Label16
        '
        Me.Label16.Name = "Label16"
        Me.Label16.Location = New System.Drawing.Point(710, 81)
        Me.Label16.Size = New System.Drawing.Size(70, 20)
        Me.Label16.Text = "Referencia:"
        '
        'txtreferencia1
        '
        Me.txtreferencia1.Name = "txtreferencia1"
        Me.txtreferencia1.Location = New System.Drawing.Point(782, 78)
        Me.txtreferencia1.Size = New System.Drawing.Size(166, 20)
        '
        'lbli4
        '
        Me.lbli4.Name = "lbli4"
        Me.lbli4.Visible = False
        '
        'lblb4
        '
        Me.lblb4.Name = "lblb4"
        Me.lblb4.Visible = False
        '
        'lblb5
        '
        Me.lblb5.Name = "lblb5"
        Me.lblb5.Visible = False
        '
        'lbli3
        '
        Me.lbli3.Name = "lbli3"
        Me.lbli3.Visible = False
        '
        'lbli1
        '
        Me.lbli1.Name = "lbli1"
        Me.lbli1.Visible = False
        '
        'lbli2
        '
        Me.lbli2.Name = "lbli2"
        Me.lbli2.Visible = False
        '
        'lblex
        '
        Me.lblex.Name = "lblex"
        Me.lblex.Visible = False
        '
        'lblb3
        '
        Me.lblb3.Name = "lblb3"
        Me.lblb3.Visible = False
        '
        'lblb2
        '
        Me.lblb2.Name = "lblb2"
        Me.lblb2.Visible = False
        '
        'lblb1
        '
        Me.lblb1.Name = "lblb1"
        Me.lblb1.Visible = False
        '
        'lblqtyempaque
        '
        Me.lblqtyempaque.Name = "lblqtyempaque"
        Me.lblqtyempaque.Visible = False
        '
        'lblsearch
        '
        Me.lblsearch.Name = "lblsearch"
        Me.lblsearch.Visible = False
        '
        'lblidproduct
        '
        Me.lblidproduct.Name = "lblidproduct"
        Me.lblidproduct.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Location = New System.Drawing.Point(4, 136)
        Me.Panel3.Size = New System.Drawing.Size(956, 470)
        Me.Panel3.Controls.Add(Me.Label43)
        Me.Panel3.Controls.Add(Me.Label31)
        Me.Panel3.Controls.Add(Me.cmbtipoorden)
        Me.Panel3.Controls.Add(Me.btnlocal)
        Me.Panel3.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel3.Controls.Add(Me.Label37)
        Me.Panel3.Controls.Add(Me.Label20)
        Me.Panel3.Controls.Add(Me.txtconcepto)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.cmbtipomenda)
        Me.Panel3.Controls.Add(Me.Label27)
        Me.Panel3.Controls.Add(Me.txtcosto)
        Me.Panel3.Controls.Add(Me.btnadd)
        Me.Panel3.Controls.Add(Me.db1)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.lblfulltotal)
        Me.Panel3.Controls.Add(Me.Label2)
        '
        'Label43
        '
        Me.Label43.Name = "Label43"
        Me.Label43.Location = New System.Drawing.Point(4, 4)
        Me.Label43.Size = New System.Drawing.Size(400, 18)
        Me.Label43.Text = "Detalles de la Orden"
        '
        'Label31
        '
        Me.Label31.Name = "Label31"
        Me.Label31.Location = New System.Drawing.Point(4, 27)
        Me.Label31.Size = New System.Drawing.Size(90, 20)
        Me.Label31.Text = "Tipo de Orden:"
        '
        'cmbtipoorden
        '
        Me.cmbtipoorden.Name = "cmbtipoorden"
        Me.cmbtipoorden.Location = New System.Drawing.Point(96, 24)
        Me.cmbtipoorden.Size = New System.Drawing.Size(220, 21)
        '
        'btnlocal
        '
        Me.btnlocal.Name = "btnlocal"
        Me.btnlocal.Location = New System.Drawing.Point(324, 23)
        Me.btnlocal.Size = New System.Drawing.Size(110, 23)
        Me.btnlocal.Text = "Buscar Objeto"
        '
        'Label37
        '
        Me.Label37.Name = "Label37"
        Me.Label37.Location = New System.Drawing.Point(4, 164)
        Me.Label37.Size = New System.Drawing.Size(400, 18)
        Me.Label37.Text = "Descripciones y Observaciones"
        '
        'Label20
        '
        Me.Label20.Name = "Label20"
        Me.Label20.Location = New System.Drawing.Point(4, 189)
        Me.Label20.Size = New System.Drawing.Size(72, 20)
        Me.Label20.Text = "Descripción:"
        '
        'txtconcepto
        '
        Me.txtconcepto.Name = "txtconcepto"
        Me.txtconcepto.Location = New System.Drawing.Point(78, 186)
        Me.txtconcepto.Size = New System.Drawing.Size(400, 20)
        '
        'Label9
        '
        Me.Label9.Name = "Label9"
        Me.Label9.Location = New System.Drawing.Point(486, 189)
        Me.Label9.Size = New System.Drawing.Size(50, 20)
        Me.Label9.Text = "Moneda:"
        '
        'cmbtipomenda
        '
        Me.cmbtipomenda.Name = "cmbtipomenda"
        Me.cmbtipomenda.Location = New System.Drawing.Point(538, 186)
        Me.cmbtipomenda.Size = New System.Drawing.Size(80, 21)
        '
        'Label27
        '
        Me.Label27.Name = "Label27"
        Me.Label27.Location = New System.Drawing.Point(622, 189)
        Me.Label27.Size = New System.Drawing.Size(100, 20)
        Me.Label27.Text = "Costo Estimado:"
        '
        'txtcosto
        '
        Me.txtcosto.Name = "txtcosto"
        Me.txtcosto.Location = New System.Drawing.Point(724, 186)
        Me.txtcosto.Size = New System.Drawing.Size(104, 20)
        Me.txtcosto.Text = "0"
        '
        'btnadd
        '
        Me.btnadd.Name = "btnadd"
        Me.btnadd.Location = New System.Drawing.Point(836, 185)
        Me.btnadd.Size = New System.Drawing.Size(112, 23)
        Me.btnadd.Text = "Agregar"
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Location = New System.Drawing.Point(700, 447)
        Me.Label5.Size = New System.Drawing.Size(60, 20)
        Me.Label5.Text = "Total"
        '
        'lblfulltotal
        '
        Me.lblfulltotal.Name = "lblfulltotal"
        Me.lblfulltotal.Location = New System.Drawing.Point(762, 447)
        Me.lblfulltotal.Size = New System.Drawing.Size(120, 20)
        Me.lblfulltotal.Text = "0"
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Location = New System.Drawing.Point(886, 447)
        Me.Label2.Size = New System.Drawing.Size(62, 20)
        Me.lblfulltotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(4, 50)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(944, 108)
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 352))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 352))
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27))
        Me.TableLayoutPanel2.Controls.Add(Me.lble1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txte1, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lble2, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txte2, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lble3, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txte3, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lble4, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txte4, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lble5, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txte5, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lble6, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txte6, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lble7, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txte7, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lble8, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txte8, 3, 3)
        '
        'lble1
        '
        Me.lble1.Name = "lble1"
        Me.lble1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lble1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txte1
        '
        Me.txte1.Name = "txte1"
        Me.txte1.Size = New System.Drawing.Size(344, 20)
        '
        'lble2
        '
        Me.lble2.Name = "lble2"
        Me.lble2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lble2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txte2
        '
        Me.txte2.Name = "txte2"
        Me.txte2.Size = New System.Drawing.Size(344, 20)
        '
        'lble3
        '
        Me.lble3.Name = "lble3"
        Me.lble3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lble3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txte3
        '
        Me.txte3.Name = "txte3"
        Me.txte3.Size = New System.Drawing.Size(344, 20)
        '
        'lble4
        '
        Me.lble4.Name = "lble4"
        Me.lble4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lble4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txte4
        '
        Me.txte4.Name = "txte4"
        Me.txte4.Size = New System.Drawing.Size(344, 20)
        '
        'lble5
        '
        Me.lble5.Name = "lble5"
        Me.lble5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lble5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txte5
        '
        Me.txte5.Name = "txte5"
        Me.txte5.Size = New System.Drawing.Size(344, 20)
        '
        'lble6
        '
        Me.lble6.Name = "lble6"
        Me.lble6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lble6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txte6
        '
        Me.txte6.Name = "txte6"
        Me.txte6.Size = New System.Drawing.Size(344, 20)
        '
        'lble7
        '
        Me.lble7.Name = "lble7"
        Me.lble7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lble7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txte7
        '
        Me.txte7.Name = "txte7"
        Me.txte7.Size = New System.Drawing.Size(344, 20)
        '
        'lble8
        '
        Me.lble8.Name = "lble8"
        Me.lble8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lble8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txte8
        '
        Me.txte8.Name = "txte8"
        Me.txte8.Size = New System.Drawing.Size(344, 20)
        '
        'db1
        '
        Me.db1.Name = "db1"
        Me.db1.Location = New System.Drawing.Point(4, 214)
        Me.db1.Size = New System.Drawing.Size(944, 226)
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        '
        'TabPage2
        '
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Plantillas"
        Me.TabPage2.Controls.Add(Me.dbplant)
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage2.Controls.Add(Me.ToolStrip2)
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.tlcmbbox, Me.ToolStripSeparator2, Me.tlnewpr, Me.tleditpr, Me.ToolStripSeparator5, Me.tlsavepr, Me.tlcancelpr, Me.ToolStripSeparator8, Me.tlkillpr, Me.ToolStripSeparator9})
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Top
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "Plantilla:"
        '
        'tlcmbbox
        '
        Me.tlcmbbox.Name = "tlcmbbox"
        Me.tlcmbbox.Size = New System.Drawing.Size(200, 25)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'tlnewpr
        '
        Me.tlnewpr.Name = "tlnewpr"
        Me.tlnewpr.Text = "Nueva Plantilla"
        '
        'tleditpr
        '
        Me.tleditpr.Name = "tleditpr"
        Me.tleditpr.Text = "Editar Plantilla"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'tlsavepr
        '
        Me.tlsavepr.Name = "tlsavepr"
        Me.tlsavepr.Text = "Guardar Plantilla"
        Me.tlsavepr.Enabled = False
        '
        'tlcancelpr
        '
        Me.tlcancelpr.Name = "tlcancelpr"
        Me.tlcancelpr.Text = "Cancelar"
        Me.tlcancelpr.Enabled = False
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'tlkillpr
        '
        Me.tlkillpr.Name = "tlkillpr"
        Me.tlkillpr.Text = "Eliminar Plantilla"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(4, 30)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(944, 108)
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 382))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 382))
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27))
        Me.TableLayoutPanel1.Controls.Add(Me.Label18, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtrp1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label13, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtrp2, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtrp3, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label11, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtrp4, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtrp5, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtrp6, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label22, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtrp7, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label17, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtrp8, 3, 3)
        '
        'Label18
        '
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Campo 1:"
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtrp1
        '
        Me.txtrp1.Name = "txtrp1"
        Me.txtrp1.Size = New System.Drawing.Size(374, 20)
        Me.txtrp1.ReadOnly = True
        '
        'Label13
        '
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Campo 2:"
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtrp2
        '
        Me.txtrp2.Name = "txtrp2"
        Me.txtrp2.Size = New System.Drawing.Size(374, 20)
        Me.txtrp2.ReadOnly = True
        '
        'Label10
        '
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Campo 3:"
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtrp3
        '
        Me.txtrp3.Name = "txtrp3"
        Me.txtrp3.Size = New System.Drawing.Size(374, 20)
        Me.txtrp3.ReadOnly = True
        '
        'Label11
        '
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Campo 4:"
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtrp4
        '
        Me.txtrp4.Name = "txtrp4"
        Me.txtrp4.Size = New System.Drawing.Size(374, 20)
        Me.txtrp4.ReadOnly = True
        '
        'Label8
        '
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Campo 5:"
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtrp5
        '
        Me.txtrp5.Name = "txtrp5"
        Me.txtrp5.Size = New System.Drawing.Size(374, 20)
        Me.txtrp5.ReadOnly = True
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Campo 6:"
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtrp6
        '
        Me.txtrp6.Name = "txtrp6"
        Me.txtrp6.Size = New System.Drawing.Size(374, 20)
        Me.txtrp6.ReadOnly = True
        '
        'Label22
        '
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "Campo 7:"
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtrp7
        '
        Me.txtrp7.Name = "txtrp7"
        Me.txtrp7.Size = New System.Drawing.Size(374, 20)
        Me.txtrp7.ReadOnly = True
        '
        'Label17
        '
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Campo 8:"
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtrp8
        '
        Me.txtrp8.Name = "txtrp8"
        Me.txtrp8.Size = New System.Drawing.Size(374, 20)
        Me.txtrp8.ReadOnly = True
        '
        'dbplant
        '
        Me.dbplant.Name = "dbplant"
        Me.dbplant.Location = New System.Drawing.Point(4, 144)
        Me.dbplant.Size = New System.Drawing.Size(944, 460)
        Me.dbplant.AllowUserToAddRows = False
        Me.dbplant.AllowUserToDeleteRows = False
        Me.dbplant.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        '
        'OrderServices
        '
        Me.ClientSize = New System.Drawing.Size(980, 690)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "OrderServices"
        Me.Text = "Ordenes y Solicitudes de Servicio"

    End Sub

End Class
