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
        'Panel1
        '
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
        Me.Panel1.Controls.Add(Me.txttelef)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.cmbtipomenda)
        Me.Panel1.Controls.Add(Me.txtdir)
        Me.Panel1.Controls.Add(Me.txtconcepto)
        Me.Panel1.AutoScroll = True
        Me.Panel1.Location = New System.Drawing.Point(8, 31)
        Me.Panel1.Size = New System.Drawing.Size(656, 154)
        Me.Panel1.Name = "Panel1"
        '
        'lbli4
        '
        Me.lbli4.Location = New System.Drawing.Point(8, 6)
        Me.lbli4.Size = New System.Drawing.Size(150, 20)
        Me.lbli4.Name = "lbli4"
        '
        'lblb4
        '
        Me.lblb4.Location = New System.Drawing.Point(168, 6)
        Me.lblb4.Size = New System.Drawing.Size(150, 20)
        Me.lblb4.Name = "lblb4"
        '
        'lblb5
        '
        Me.lblb5.Location = New System.Drawing.Point(328, 6)
        Me.lblb5.Size = New System.Drawing.Size(150, 20)
        Me.lblb5.Name = "lblb5"
        '
        'lbli3
        '
        Me.lbli3.Location = New System.Drawing.Point(488, 6)
        Me.lbli3.Size = New System.Drawing.Size(150, 20)
        Me.lbli3.Name = "lbli3"
        '
        'lbli1
        '
        Me.lbli1.Location = New System.Drawing.Point(8, 34)
        Me.lbli1.Size = New System.Drawing.Size(150, 20)
        Me.lbli1.Name = "lbli1"
        '
        'lbli2
        '
        Me.lbli2.Location = New System.Drawing.Point(168, 34)
        Me.lbli2.Size = New System.Drawing.Size(150, 20)
        Me.lbli2.Name = "lbli2"
        '
        'lblex
        '
        Me.lblex.Location = New System.Drawing.Point(328, 34)
        Me.lblex.Size = New System.Drawing.Size(150, 20)
        Me.lblex.Name = "lblex"
        '
        'lblb3
        '
        Me.lblb3.Location = New System.Drawing.Point(488, 34)
        Me.lblb3.Size = New System.Drawing.Size(150, 20)
        Me.lblb3.Name = "lblb3"
        '
        'lblb2
        '
        Me.lblb2.Location = New System.Drawing.Point(8, 62)
        Me.lblb2.Size = New System.Drawing.Size(150, 20)
        Me.lblb2.Name = "lblb2"
        '
        'lblb1
        '
        Me.lblb1.Location = New System.Drawing.Point(168, 62)
        Me.lblb1.Size = New System.Drawing.Size(150, 20)
        Me.lblb1.Name = "lblb1"
        '
        'lblqtyempaque
        '
        Me.lblqtyempaque.Location = New System.Drawing.Point(328, 62)
        Me.lblqtyempaque.Size = New System.Drawing.Size(150, 20)
        Me.lblqtyempaque.Name = "lblqtyempaque"
        '
        'lblsearch
        '
        Me.lblsearch.Location = New System.Drawing.Point(488, 62)
        Me.lblsearch.Size = New System.Drawing.Size(150, 20)
        Me.lblsearch.Name = "lblsearch"
        '
        'lblidproduct
        '
        Me.lblidproduct.Location = New System.Drawing.Point(8, 90)
        Me.lblidproduct.Size = New System.Drawing.Size(150, 20)
        Me.lblidproduct.Name = "lblidproduct"
        '
        'txttelef
        '
        Me.txttelef.Location = New System.Drawing.Point(328, 90)
        Me.txttelef.Size = New System.Drawing.Size(150, 20)
        Me.txttelef.Name = "txttelef"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(168, 90)
        Me.Label24.Size = New System.Drawing.Size(150, 20)
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "Telef:"
        '
        'cmbtipomenda
        '
        Me.cmbtipomenda.Location = New System.Drawing.Point(488, 90)
        Me.cmbtipomenda.Size = New System.Drawing.Size(150, 21)
        Me.cmbtipomenda.Name = "cmbtipomenda"
        '
        'txtdir
        '
        Me.txtdir.Location = New System.Drawing.Point(8, 118)
        Me.txtdir.Size = New System.Drawing.Size(150, 20)
        Me.txtdir.Name = "txtdir"
        '
        'txtconcepto
        '
        Me.txtconcepto.Location = New System.Drawing.Point(168, 118)
        Me.txtconcepto.Size = New System.Drawing.Size(150, 20)
        Me.txtconcepto.Name = "txtconcepto"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.SalirToolStripMenuItem, Me.ExportarAExcelToolStripMenuItem, Me.ToolStripButton6, Me.ToolStripButton4, Me.ToolStripSeparator1, Me.tldevol1, Me.ToolStripSeparator7, Me.tlsave, Me.tlcancel, Me.tledit, Me.ToolStripSeparator4, Me.ToolStripButton5, Me.tlnew})
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Text = "Salir"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.btnlocal)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.Label19)
        Me.Panel3.Controls.Add(Me.txtcosto)
        Me.Panel3.Controls.Add(Me.txtprov)
        Me.Panel3.Controls.Add(Me.txtmail)
        Me.Panel3.Controls.Add(Me.Button10)
        Me.Panel3.Controls.Add(Me.txtrifprov)
        Me.Panel3.Controls.Add(Me.txtidprov)
        Me.Panel3.Controls.Add(Me.db1)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.lblfulltotal)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.cmbsujeto)
        Me.Panel3.Controls.Add(Me.Label30)
        Me.Panel3.Controls.Add(Me.Label31)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.Label32)
        Me.Panel3.Controls.Add(Me.txtreferencia1)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.txtpersoncont)
        Me.Panel3.Controls.Add(Me.Label23)
        Me.Panel3.Controls.Add(Me.cmbtipoorden)
        Me.Panel3.Controls.Add(Me.lble8)
        Me.Panel3.Controls.Add(Me.txte8)
        Me.Panel3.Controls.Add(Me.lble7)
        Me.Panel3.Controls.Add(Me.txte7)
        Me.Panel3.Controls.Add(Me.lble6)
        Me.Panel3.Controls.Add(Me.txte6)
        Me.Panel3.Controls.Add(Me.lble5)
        Me.Panel3.Controls.Add(Me.txte5)
        Me.Panel3.Controls.Add(Me.lble4)
        Me.Panel3.Controls.Add(Me.txte4)
        Me.Panel3.Controls.Add(Me.lble3)
        Me.Panel3.Controls.Add(Me.txte3)
        Me.Panel3.Controls.Add(Me.lble2)
        Me.Panel3.Controls.Add(Me.txte2)
        Me.Panel3.Controls.Add(Me.lble1)
        Me.Panel3.Controls.Add(Me.txte1)
        Me.Panel3.Controls.Add(Me.Label43)
        Me.Panel3.Controls.Add(Me.Label20)
        Me.Panel3.Controls.Add(Me.Label27)
        Me.Panel3.Controls.Add(Me.Label37)
        Me.Panel3.Controls.Add(Me.btnadd)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.lblordennro)
        Me.Panel3.Controls.Add(Me.lbldate)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.txtrp8)
        Me.Panel3.Controls.Add(Me.Label22)
        Me.Panel3.Controls.Add(Me.txtrp7)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.txtrp6)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.txtrp5)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.txtrp4)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.txtrp3)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.txtrp2)
        Me.Panel3.Controls.Add(Me.Label18)
        Me.Panel3.Controls.Add(Me.txtrp1)
        Me.Panel3.Controls.Add(Me.dbplant)
        Me.Panel3.AutoScroll = True
        Me.Panel3.Location = New System.Drawing.Point(8, 191)
        Me.Panel3.Size = New System.Drawing.Size(716, 600)
        Me.Panel3.Name = "Panel3"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 6)
        Me.Label9.Size = New System.Drawing.Size(150, 20)
        Me.Label9.Name = "Label9"
        '
        'btnlocal
        '
        Me.btnlocal.Location = New System.Drawing.Point(168, 6)
        Me.btnlocal.Size = New System.Drawing.Size(150, 26)
        Me.btnlocal.Name = "btnlocal"
        Me.btnlocal.Text = "Local"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(328, 6)
        Me.Label14.Size = New System.Drawing.Size(150, 20)
        Me.Label14.Name = "Label14"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(488, 6)
        Me.Label19.Size = New System.Drawing.Size(150, 20)
        Me.Label19.Name = "Label19"
        '
        'txtcosto
        '
        Me.txtcosto.Location = New System.Drawing.Point(8, 34)
        Me.txtcosto.Size = New System.Drawing.Size(150, 20)
        Me.txtcosto.Name = "txtcosto"
        Me.txtcosto.Text = "0"
        '
        'txtprov
        '
        Me.txtprov.Location = New System.Drawing.Point(168, 34)
        Me.txtprov.Size = New System.Drawing.Size(150, 20)
        Me.txtprov.Name = "txtprov"
        '
        'txtmail
        '
        Me.txtmail.Location = New System.Drawing.Point(328, 34)
        Me.txtmail.Size = New System.Drawing.Size(150, 20)
        Me.txtmail.Name = "txtmail"
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(488, 34)
        Me.Button10.Size = New System.Drawing.Size(150, 26)
        Me.Button10.Name = "Button10"
        Me.Button10.Text = "Button10"
        '
        'txtrifprov
        '
        Me.txtrifprov.Location = New System.Drawing.Point(8, 62)
        Me.txtrifprov.Size = New System.Drawing.Size(150, 20)
        Me.txtrifprov.Name = "txtrifprov"
        '
        'txtidprov
        '
        Me.txtidprov.Location = New System.Drawing.Point(168, 62)
        Me.txtidprov.Size = New System.Drawing.Size(150, 20)
        Me.txtidprov.Name = "txtidprov"
        Me.txtidprov.Text = "0"
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Location = New System.Drawing.Point(8, 90)
        Me.db1.Size = New System.Drawing.Size(700, 200)
        Me.db1.Name = "db1"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 296)
        Me.Label2.Size = New System.Drawing.Size(150, 20)
        Me.Label2.Name = "Label2"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(168, 296)
        Me.Label5.Size = New System.Drawing.Size(150, 20)
        Me.Label5.Name = "Label5"
        '
        'lblfulltotal
        '
        Me.lblfulltotal.Location = New System.Drawing.Point(328, 296)
        Me.lblfulltotal.Size = New System.Drawing.Size(150, 20)
        Me.lblfulltotal.Name = "lblfulltotal"
        Me.lblfulltotal.Text = "0"
        '
        'ExportarAExcelToolStripMenuItem
        '
        Me.ExportarAExcelToolStripMenuItem.Name = "ExportarAExcelToolStripMenuItem"
        Me.ExportarAExcelToolStripMenuItem.Text = "Exportar AExcel"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Text = "ToolStripButton6"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Text = "ToolStripButton4"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'tldevol1
        '
        Me.tldevol1.Name = "tldevol1"
        Me.tldevol1.Text = "Devol"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'tlsave
        '
        Me.tlsave.Name = "tlsave"
        Me.tlsave.Text = "Save"
        '
        'tlcancel
        '
        Me.tlcancel.Name = "tlcancel"
        Me.tlcancel.Text = "Cancel"
        '
        'tledit
        '
        Me.tledit.Name = "tledit"
        Me.tledit.Text = "Edit"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportarAPDFToolStripMenuItem, Me.ExportarComoPaginaWebToolStripMenuItem})
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Text = "ToolStripButton5"
        '
        'ExportarAPDFToolStripMenuItem
        '
        Me.ExportarAPDFToolStripMenuItem.Name = "ExportarAPDFToolStripMenuItem"
        Me.ExportarAPDFToolStripMenuItem.Text = "Exportar APDF"
        '
        'ExportarComoPaginaWebToolStripMenuItem
        '
        Me.ExportarComoPaginaWebToolStripMenuItem.Name = "ExportarComoPaginaWebToolStripMenuItem"
        Me.ExportarComoPaginaWebToolStripMenuItem.Text = "Exportar Como Pagina Web"
        '
        'tlnew
        '
        Me.tlnew.Name = "tlnew"
        Me.tlnew.Text = "New"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator6, Me.t1, Me.t2, Me.t3, Me.t4, Me.ToolStripButton8, Me.ToolStripLabel3, Me.Txtordensita})
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        't1
        '
        Me.t1.Name = "t1"
        Me.t1.Text = "T"
        '
        't2
        '
        Me.t2.Name = "t2"
        Me.t2.Text = "T"
        '
        't3
        '
        Me.t3.Name = "t3"
        Me.t3.Text = "T"
        '
        't4
        '
        Me.t4.Name = "t4"
        Me.t4.Text = "T"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Text = "ToolStripButton8"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(488, 296)
        Me.Label4.Size = New System.Drawing.Size(150, 20)
        Me.Label4.Name = "Label4"
        '
        'cmbsujeto
        '
        Me.cmbsujeto.Location = New System.Drawing.Point(168, 324)
        Me.cmbsujeto.Size = New System.Drawing.Size(150, 21)
        Me.cmbsujeto.Name = "cmbsujeto"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(8, 324)
        Me.Label30.Size = New System.Drawing.Size(150, 20)
        Me.Label30.Name = "Label30"
        Me.Label30.Text = "Sujeto:"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(328, 324)
        Me.Label31.Size = New System.Drawing.Size(150, 20)
        Me.Label31.Name = "Label31"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(488, 324)
        Me.Label7.Size = New System.Drawing.Size(150, 20)
        Me.Label7.Name = "Label7"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 352)
        Me.Label15.Size = New System.Drawing.Size(150, 20)
        Me.Label15.Name = "Label15"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(168, 352)
        Me.Label32.Size = New System.Drawing.Size(150, 20)
        Me.Label32.Name = "Label32"
        '
        'txtreferencia1
        '
        Me.txtreferencia1.Location = New System.Drawing.Point(488, 352)
        Me.txtreferencia1.Size = New System.Drawing.Size(150, 20)
        Me.txtreferencia1.Name = "txtreferencia1"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(328, 352)
        Me.Label16.Size = New System.Drawing.Size(150, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Referencia:"
        '
        'txtpersoncont
        '
        Me.txtpersoncont.Location = New System.Drawing.Point(168, 380)
        Me.txtpersoncont.Size = New System.Drawing.Size(150, 20)
        Me.txtpersoncont.Name = "txtpersoncont"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 380)
        Me.Label23.Size = New System.Drawing.Size(150, 20)
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "Personcont:"
        '
        'cmbtipoorden
        '
        Me.cmbtipoorden.Location = New System.Drawing.Point(328, 380)
        Me.cmbtipoorden.Size = New System.Drawing.Size(150, 21)
        Me.cmbtipoorden.Name = "cmbtipoorden"
        '
        'lble8
        '
        Me.lble8.Location = New System.Drawing.Point(488, 380)
        Me.lble8.Size = New System.Drawing.Size(150, 20)
        Me.lble8.Name = "lble8"
        '
        'txte8
        '
        Me.txte8.Location = New System.Drawing.Point(8, 408)
        Me.txte8.Size = New System.Drawing.Size(150, 20)
        Me.txte8.Name = "txte8"
        '
        'lble7
        '
        Me.lble7.Location = New System.Drawing.Point(168, 408)
        Me.lble7.Size = New System.Drawing.Size(150, 20)
        Me.lble7.Name = "lble7"
        '
        'txte7
        '
        Me.txte7.Location = New System.Drawing.Point(328, 408)
        Me.txte7.Size = New System.Drawing.Size(150, 20)
        Me.txte7.Name = "txte7"
        '
        'lble6
        '
        Me.lble6.Location = New System.Drawing.Point(488, 408)
        Me.lble6.Size = New System.Drawing.Size(150, 20)
        Me.lble6.Name = "lble6"
        '
        'txte6
        '
        Me.txte6.Location = New System.Drawing.Point(8, 436)
        Me.txte6.Size = New System.Drawing.Size(150, 20)
        Me.txte6.Name = "txte6"
        '
        'lble5
        '
        Me.lble5.Location = New System.Drawing.Point(168, 436)
        Me.lble5.Size = New System.Drawing.Size(150, 20)
        Me.lble5.Name = "lble5"
        '
        'txte5
        '
        Me.txte5.Location = New System.Drawing.Point(328, 436)
        Me.txte5.Size = New System.Drawing.Size(150, 20)
        Me.txte5.Name = "txte5"
        '
        'lble4
        '
        Me.lble4.Location = New System.Drawing.Point(488, 436)
        Me.lble4.Size = New System.Drawing.Size(150, 20)
        Me.lble4.Name = "lble4"
        '
        'txte4
        '
        Me.txte4.Location = New System.Drawing.Point(8, 464)
        Me.txte4.Size = New System.Drawing.Size(150, 20)
        Me.txte4.Name = "txte4"
        '
        'lble3
        '
        Me.lble3.Location = New System.Drawing.Point(168, 464)
        Me.lble3.Size = New System.Drawing.Size(150, 20)
        Me.lble3.Name = "lble3"
        '
        'txte3
        '
        Me.txte3.Location = New System.Drawing.Point(328, 464)
        Me.txte3.Size = New System.Drawing.Size(150, 20)
        Me.txte3.Name = "txte3"
        '
        'lble2
        '
        Me.lble2.Location = New System.Drawing.Point(488, 464)
        Me.lble2.Size = New System.Drawing.Size(150, 20)
        Me.lble2.Name = "lble2"
        '
        'txte2
        '
        Me.txte2.Location = New System.Drawing.Point(8, 492)
        Me.txte2.Size = New System.Drawing.Size(150, 20)
        Me.txte2.Name = "txte2"
        '
        'lble1
        '
        Me.lble1.Location = New System.Drawing.Point(168, 492)
        Me.lble1.Size = New System.Drawing.Size(150, 20)
        Me.lble1.Name = "lble1"
        '
        'txte1
        '
        Me.txte1.Location = New System.Drawing.Point(488, 492)
        Me.txte1.Size = New System.Drawing.Size(150, 20)
        Me.txte1.Name = "txte1"
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(328, 492)
        Me.Label43.Size = New System.Drawing.Size(150, 20)
        Me.Label43.Name = "Label43"
        Me.Label43.Text = "E:"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 520)
        Me.Label20.Size = New System.Drawing.Size(150, 20)
        Me.Label20.Name = "Label20"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(168, 520)
        Me.Label27.Size = New System.Drawing.Size(150, 20)
        Me.Label27.Name = "Label27"
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(328, 520)
        Me.Label37.Size = New System.Drawing.Size(150, 20)
        Me.Label37.Name = "Label37"
        '
        'btnadd
        '
        Me.btnadd.Location = New System.Drawing.Point(488, 520)
        Me.btnadd.Size = New System.Drawing.Size(150, 26)
        Me.btnadd.Name = "btnadd"
        Me.btnadd.Text = "Add"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 548)
        Me.Label3.Size = New System.Drawing.Size(150, 20)
        Me.Label3.Name = "Label3"
        '
        'lblordennro
        '
        Me.lblordennro.Location = New System.Drawing.Point(168, 548)
        Me.lblordennro.Size = New System.Drawing.Size(150, 20)
        Me.lblordennro.Name = "lblordennro"
        Me.lblordennro.Text = "0"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Text = "ToolStripLabel3"
        '
        'Txtordensita
        '
        Me.Txtordensita.Name = "Txtordensita"
        Me.Txtordensita.Text = "0"
        '
        'lbldate
        '
        Me.lbldate.Location = New System.Drawing.Point(328, 548)
        Me.lbldate.Size = New System.Drawing.Size(150, 20)
        Me.lbldate.Name = "lbldate"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(488, 548)
        Me.Label1.Size = New System.Drawing.Size(150, 20)
        Me.Label1.Name = "Label1"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 576)
        Me.Label17.Size = New System.Drawing.Size(150, 20)
        Me.Label17.Name = "Label17"
        '
        'txtrp8
        '
        Me.txtrp8.Location = New System.Drawing.Point(328, 576)
        Me.txtrp8.Size = New System.Drawing.Size(150, 20)
        Me.txtrp8.Name = "txtrp8"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(168, 576)
        Me.Label22.Size = New System.Drawing.Size(150, 20)
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "Rp:"
        '
        'txtrp7
        '
        Me.txtrp7.Location = New System.Drawing.Point(8, 604)
        Me.txtrp7.Size = New System.Drawing.Size(150, 20)
        Me.txtrp7.Name = "txtrp7"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(488, 576)
        Me.Label6.Size = New System.Drawing.Size(150, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Rp:"
        '
        'txtrp6
        '
        Me.txtrp6.Location = New System.Drawing.Point(328, 604)
        Me.txtrp6.Size = New System.Drawing.Size(150, 20)
        Me.txtrp6.Name = "txtrp6"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(168, 604)
        Me.Label8.Size = New System.Drawing.Size(150, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Rp:"
        '
        'txtrp5
        '
        Me.txtrp5.Location = New System.Drawing.Point(8, 632)
        Me.txtrp5.Size = New System.Drawing.Size(150, 20)
        Me.txtrp5.Name = "txtrp5"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(488, 604)
        Me.Label11.Size = New System.Drawing.Size(150, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Rp:"
        '
        'txtrp4
        '
        Me.txtrp4.Location = New System.Drawing.Point(328, 632)
        Me.txtrp4.Size = New System.Drawing.Size(150, 20)
        Me.txtrp4.Name = "txtrp4"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(168, 632)
        Me.Label10.Size = New System.Drawing.Size(150, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Rp:"
        '
        'txtrp3
        '
        Me.txtrp3.Location = New System.Drawing.Point(8, 660)
        Me.txtrp3.Size = New System.Drawing.Size(150, 20)
        Me.txtrp3.Name = "txtrp3"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(488, 632)
        Me.Label13.Size = New System.Drawing.Size(150, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Rp:"
        '
        'txtrp2
        '
        Me.txtrp2.Location = New System.Drawing.Point(328, 660)
        Me.txtrp2.Size = New System.Drawing.Size(150, 20)
        Me.txtrp2.Name = "txtrp2"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(168, 660)
        Me.Label18.Size = New System.Drawing.Size(150, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Rp:"
        '
        'txtrp1
        '
        Me.txtrp1.Location = New System.Drawing.Point(488, 660)
        Me.txtrp1.Size = New System.Drawing.Size(150, 20)
        Me.txtrp1.Name = "txtrp1"
        '
        'dbplant
        '
        Me.dbplant.AllowUserToAddRows = False
        Me.dbplant.AllowUserToDeleteRows = False
        Me.dbplant.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbplant.Location = New System.Drawing.Point(8, 688)
        Me.dbplant.Size = New System.Drawing.Size(700, 200)
        Me.dbplant.Name = "dbplant"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(8, 31)
        Me.TabControl1.Size = New System.Drawing.Size(740, 600)
        Me.TabControl1.Name = "TabControl1"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.Panel3)
        Me.TabPage1.Controls.Add(Me.ToolStrip1)
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Size = New System.Drawing.Size(732, 871)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "TabPage1"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.RowCount = 0
        Me.TableLayoutPanel2.AutoScroll = True
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(8, 797)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ToolStrip2)
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Size = New System.Drawing.Size(732, 871)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "TabPage2"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator2, Me.ToolStripSeparator5, Me.tlnewpr, Me.tleditpr, Me.tlcancelpr, Me.tlsavepr, Me.ToolStripSeparator8, Me.tlkillpr, Me.ToolStripSeparator9, Me.tlcmbbox})
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "ToolStripLabel1"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'tlnewpr
        '
        Me.tlnewpr.Name = "tlnewpr"
        Me.tlnewpr.Text = "Newpr"
        '
        'tleditpr
        '
        Me.tleditpr.Name = "tleditpr"
        Me.tleditpr.Text = "Editpr"
        '
        'tlcancelpr
        '
        Me.tlcancelpr.Name = "tlcancelpr"
        Me.tlcancelpr.Text = "Cancelpr"
        '
        'tlsavepr
        '
        Me.tlsavepr.Name = "tlsavepr"
        Me.tlsavepr.Text = "Savepr"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'tlkillpr
        '
        Me.tlkillpr.Name = "tlkillpr"
        Me.tlkillpr.Text = "Killpr"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'tlcmbbox
        '
        Me.tlcmbbox.Name = "tlcmbbox"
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(8, 31)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'OrderServices
        '
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(756, 645)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "OrderServices"
        Me.Text = "Ordenes y Solicitudes de Servicio"

    End Sub

End Class
