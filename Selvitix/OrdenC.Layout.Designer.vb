Partial Class OrdenC
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tlnew = New Global.System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New Global.System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator4 = New Global.System.Windows.Forms.ToolStripSeparator()
        Me.tlsave = New Global.System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New Global.System.Windows.Forms.ToolStripSeparator()
        Me.lblordennro = New Global.System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator6 = New Global.System.Windows.Forms.ToolStripSeparator()
        Me.tldevol1 = New Global.System.Windows.Forms.ToolStripButton()
        Me.tlquitartodo = New Global.System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New Global.System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New Global.System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New Global.System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New Global.System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton8 = New Global.System.Windows.Forms.ToolStripButton()
        Me.Label17 = New Global.System.Windows.Forms.Label()
        Me.txtislr = New Global.System.Windows.Forms.TextBox()
        Me.txtivaret = New Global.System.Windows.Forms.TextBox()
        Me.Label3 = New Global.System.Windows.Forms.Label()
        Me.lbltotalarticulos = New Global.System.Windows.Forms.Label()
        Me.Label1 = New Global.System.Windows.Forms.Label()
        Me.lbliva = New Global.System.Windows.Forms.Label()
        Me.LBLSUBtotal = New Global.System.Windows.Forms.Label()
        Me.lblimpuestos = New Global.System.Windows.Forms.Label()
        Me.Label8 = New Global.System.Windows.Forms.Label()
        Me.Label5 = New Global.System.Windows.Forms.Label()
        Me.lbltotalventa = New Global.System.Windows.Forms.Label()
        Me.Panel2 = New Global.System.Windows.Forms.Panel()
        Me.Panel1 = New Global.System.Windows.Forms.Panel()
        Me.pxiva = New Global.System.Windows.Forms.ComboBox()
        Me.lbldate = New Global.System.Windows.Forms.Label()
        Me.Panel3 = New Global.System.Windows.Forms.Panel()
        Me.Label16 = New Global.System.Windows.Forms.Label()
        Me.txttelef = New Global.System.Windows.Forms.TextBox()
        Me.txtconcepto = New Global.System.Windows.Forms.TextBox()
        Me.txtdir = New Global.System.Windows.Forms.TextBox()
        Me.txtcant = New Global.System.Windows.Forms.TextBox()
        Me.txtdetails = New Global.System.Windows.Forms.TextBox()
        Me.txtcosto = New Global.System.Windows.Forms.TextBox()
        Me.Label12 = New Global.System.Windows.Forms.Label()
        Me.Label11 = New Global.System.Windows.Forms.Label()
        Me.cmbmedio = New Global.System.Windows.Forms.ComboBox()
        Me.txtref = New Global.System.Windows.Forms.TextBox()
        Me.Label9 = New Global.System.Windows.Forms.Label()
        Me.Label15 = New Global.System.Windows.Forms.Label()
        Me.Label7 = New Global.System.Windows.Forms.Label()
        Me.Label14 = New Global.System.Windows.Forms.Label()
        Me.Label19 = New Global.System.Windows.Forms.Label()
        Me.Label4 = New Global.System.Windows.Forms.Label()
        Me.txtprov = New Global.System.Windows.Forms.TextBox()
        Me.txtmail = New Global.System.Windows.Forms.TextBox()
        Me.Button10 = New Global.System.Windows.Forms.Button()
        Me.txtrifprov = New Global.System.Windows.Forms.TextBox()
        Me.txtidprov = New Global.System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1 = New Global.System.Windows.Forms.TableLayoutPanel()
        Me.db1 = New Global.System.Windows.Forms.DataGridView()
        Me.BuscarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpcionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.Txtordensita = New System.Windows.Forms.ToolStripTextBox()
        Me.t3 = New System.Windows.Forms.ToolStripButton()
        Me.tlfind = New System.Windows.Forms.ToolStripButton()
        Me.t2 = New System.Windows.Forms.ToolStripButton()
        Me.t1 = New System.Windows.Forms.ToolStripButton()
        Me.t4 = New System.Windows.Forms.ToolStripButton()
        Me.tledit = New System.Windows.Forms.ToolStripButton()
        Me.Cmbtipoproducto = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Cmbempaque = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.px2 = New System.Windows.Forms.Label()
        Me.txtsearch = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.cmbtipomenda = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblmonelo = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblsearch = New System.Windows.Forms.Label()
        Me.lblqtyempaque = New System.Windows.Forms.Label()
        Me.chkexiste = New System.Windows.Forms.CheckBox()
        Me.tlcancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ExportarAExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarComoPaginaWebToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarAPDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tpl1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblivaretbs = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblislrbs = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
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
        Me.txtobservaciones = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.pnlcash = New System.Windows.Forms.Panel()
        Me.cmbdefine = New System.Windows.Forms.ComboBox()
        Me.Nu1 = New System.Windows.Forms.NumericUpDown()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.pnlcredit = New System.Windows.Forms.Panel()
        Me.nudays = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.CmbUni = New ComboBox()
        Me.TlEditProd = New ToolStripButton()
        '
        'tlnew
        '
        Me.tlnew.Name = "tlnew"
        Me.tlnew.Text = "Nueva"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlnew, Me.ToolStripSeparator4, Me.tlsave, Me.ToolStripSeparator5, Me.lblordennro, Me.ToolStripSeparator6, Me.tldevol1, Me.tlquitartodo, Me.ToolStripSeparator7, Me.ToolStripButton6, Me.ToolStripButton4, Me.ToolStripSeparator8, Me.ToolStripButton8, Me.ToolStripSeparator2, Me.ArchivoToolStripMenuItem, Me.OpcionesToolStripMenuItem})
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'tlsave
        '
        Me.tlsave.Name = "tlsave"
        Me.tlsave.Text = "Guardar"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'lblordennro
        '
        Me.lblordennro.Name = "lblordennro"
        Me.lblordennro.Text = "0"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'tldevol1
        '
        Me.tldevol1.Name = "tldevol1"
        Me.tldevol1.Text = "Quitar línea"
        '
        'tlquitartodo
        '
        Me.tlquitartodo.Name = "tlquitartodo"
        Me.tlquitartodo.Text = "Quitar todo"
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
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Text = "Salir"
        '
        'Label17
        '
        Me.Label17.Name = "Label17"
        Me.Label17.Location = New System.Drawing.Point(580, 562)
        Me.Label17.Size = New System.Drawing.Size(60, 20)
        Me.Label17.Text = "ISLR %"
        '
        'txtislr
        '
        Me.txtislr.Name = "txtislr"
        Me.txtislr.Location = New System.Drawing.Point(644, 560)
        Me.txtislr.Size = New System.Drawing.Size(50, 20)
        Me.txtislr.Text = "0"
        '
        'txtivaret
        '
        Me.txtivaret.Name = "txtivaret"
        Me.txtivaret.Location = New System.Drawing.Point(644, 534)
        Me.txtivaret.Size = New System.Drawing.Size(50, 20)
        Me.txtivaret.Text = "0"
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Location = New System.Drawing.Point(400, 38)
        Me.Label3.Size = New System.Drawing.Size(62, 20)
        Me.Label3.Text = "Impuesto:"
        '
        'lbltotalarticulos
        '
        Me.lbltotalarticulos.Name = "lbltotalarticulos"
        Me.lbltotalarticulos.Location = New System.Drawing.Point(694, 510)
        Me.lbltotalarticulos.Size = New System.Drawing.Size(100, 20)
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Location = New System.Drawing.Point(700, 590)
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        Me.Label1.Text = "Sub Total"
        '
        'lbliva
        '
        Me.lbliva.Name = "lbliva"
        Me.lbliva.Location = New System.Drawing.Point(824, 614)
        Me.lbliva.Size = New System.Drawing.Size(54, 20)
        '
        'LBLSUBtotal
        '
        Me.LBLSUBtotal.Name = "LBLSUBtotal"
        Me.LBLSUBtotal.Location = New System.Drawing.Point(880, 590)
        Me.LBLSUBtotal.Size = New System.Drawing.Size(100, 20)
        Me.LBLSUBtotal.Text = "0"
        '
        'lblimpuestos
        '
        Me.lblimpuestos.Name = "lblimpuestos"
        Me.lblimpuestos.Location = New System.Drawing.Point(880, 614)
        Me.lblimpuestos.Size = New System.Drawing.Size(100, 20)
        Me.lblimpuestos.Text = "0"
        '
        'Label8
        '
        Me.Label8.Name = "Label8"
        Me.Label8.Location = New System.Drawing.Point(700, 614)
        Me.Label8.Size = New System.Drawing.Size(120, 20)
        Me.Label8.Text = "Total IVA"
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Location = New System.Drawing.Point(700, 640)
        Me.Label5.Size = New System.Drawing.Size(120, 20)
        Me.Label5.Text = "Total"
        '
        'lbltotalventa
        '
        Me.lbltotalventa.Name = "lbltotalventa"
        Me.lbltotalventa.Location = New System.Drawing.Point(880, 640)
        Me.lbltotalventa.Size = New System.Drawing.Size(100, 20)
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Location = New System.Drawing.Point(8, 508)
        Me.Panel2.Size = New System.Drawing.Size(560, 126)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.lbldate)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Controls.Add(Me.txtobservaciones)
        Me.Panel2.Controls.Add(Me.lbli4)
        Me.Panel2.Controls.Add(Me.lblb1)
        Me.Panel2.Controls.Add(Me.lblb2)
        Me.Panel2.Controls.Add(Me.lblb3)
        Me.Panel2.Controls.Add(Me.lblb4)
        Me.Panel2.Controls.Add(Me.lblex)
        Me.Panel2.Controls.Add(Me.lblb5)
        Me.Panel2.Controls.Add(Me.lbli1)
        Me.Panel2.Controls.Add(Me.lbli2)
        Me.Panel2.Controls.Add(Me.lbli3)
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Location = New System.Drawing.Point(8, 156)
        Me.Panel1.Size = New System.Drawing.Size(984, 92)
        Me.Panel1.Controls.Add(Me.Label35)
        Me.Panel1.Controls.Add(Me.Cmbtipoproducto)
        Me.Panel1.Controls.Add(Me.chkexiste)
        Me.Panel1.Controls.Add(Me.Label37)
        Me.Panel1.Controls.Add(Me.txtsearch)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.lblsearch)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.px2)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.txtconcepto)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.pxiva)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.txtcant)
        Me.Panel1.Controls.Add(Me.CmbUni)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.Cmbempaque)
        Me.Panel1.Controls.Add(Me.lblqtyempaque)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.txtcosto)
        Me.Panel1.Controls.Add(Me.lblmonelo)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.cmbtipomenda)
        '
        'pxiva
        '
        Me.pxiva.Name = "pxiva"
        Me.pxiva.Location = New System.Drawing.Point(466, 36)
        Me.pxiva.Size = New System.Drawing.Size(110, 21)
        '
        'lbldate
        '
        Me.lbldate.Name = "lbldate"
        Me.lbldate.Location = New System.Drawing.Point(146, 6)
        Me.lbldate.Size = New System.Drawing.Size(90, 20)
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Location = New System.Drawing.Point(8, 58)
        Me.Panel3.Size = New System.Drawing.Size(984, 92)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.Label19)
        Me.Panel3.Controls.Add(Me.txtrifprov)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.txtidprov)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.txtprov)
        Me.Panel3.Controls.Add(Me.Button10)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.txtdir)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.txttelef)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.txtmail)
        '
        'Label16
        '
        Me.Label16.Name = "Label16"
        Me.Label16.Location = New System.Drawing.Point(406, 62)
        Me.Label16.Size = New System.Drawing.Size(60, 20)
        Me.Label16.Text = "Teléfono:"
        '
        'txttelef
        '
        Me.txttelef.Name = "txttelef"
        Me.txttelef.Location = New System.Drawing.Point(470, 60)
        Me.txttelef.Size = New System.Drawing.Size(150, 20)
        '
        'txtconcepto
        '
        Me.txtconcepto.Name = "txtconcepto"
        Me.txtconcepto.Location = New System.Drawing.Point(92, 36)
        Me.txtconcepto.Size = New System.Drawing.Size(300, 20)
        '
        'txtdir
        '
        Me.txtdir.Name = "txtdir"
        Me.txtdir.Location = New System.Drawing.Point(72, 60)
        Me.txtdir.Size = New System.Drawing.Size(326, 20)
        '
        'txtcant
        '
        Me.txtcant.Name = "txtcant"
        Me.txtcant.Location = New System.Drawing.Point(648, 36)
        Me.txtcant.Size = New System.Drawing.Size(70, 20)
        Me.txtcant.Text = "0"
        '
        'txtdetails
        '
        Me.txtdetails.Name = "txtdetails"
        Me.txtdetails.Location = New System.Drawing.Point(56, 32)
        Me.txtdetails.Size = New System.Drawing.Size(288, 20)
        Me.txtdetails.Text = "0"
        '
        'txtcosto
        '
        Me.txtcosto.Name = "txtcosto"
        Me.txtcosto.Location = New System.Drawing.Point(92, 64)
        Me.txtcosto.Size = New System.Drawing.Size(110, 20)
        Me.txtcosto.Text = "0"
        '
        'Label12
        '
        Me.Label12.Name = "Label12"
        Me.Label12.Location = New System.Drawing.Point(8, 66)
        Me.Label12.Size = New System.Drawing.Size(80, 20)
        Me.Label12.Text = "Costo:"
        '
        'Label11
        '
        Me.Label11.Name = "Label11"
        Me.Label11.Location = New System.Drawing.Point(8, 62)
        Me.Label11.Size = New System.Drawing.Size(60, 20)
        Me.Label11.Text = "Dirección:"
        '
        'cmbmedio
        '
        Me.cmbmedio.Name = "cmbmedio"
        Me.cmbmedio.Location = New System.Drawing.Point(56, 4)
        Me.cmbmedio.Size = New System.Drawing.Size(120, 21)
        '
        'txtref
        '
        Me.txtref.Name = "txtref"
        Me.txtref.Location = New System.Drawing.Point(214, 4)
        Me.txtref.Size = New System.Drawing.Size(130, 20)
        '
        'Label9
        '
        Me.Label9.Name = "Label9"
        Me.Label9.Location = New System.Drawing.Point(182, 6)
        Me.Label9.Size = New System.Drawing.Size(30, 20)
        Me.Label9.Text = "Ref:"
        '
        'Label15
        '
        Me.Label15.Name = "Label15"
        Me.Label15.Location = New System.Drawing.Point(628, 62)
        Me.Label15.Size = New System.Drawing.Size(50, 20)
        Me.Label15.Text = "Correo:"
        '
        'Label7
        '
        Me.Label7.Name = "Label7"
        Me.Label7.Location = New System.Drawing.Point(320, 32)
        Me.Label7.Size = New System.Drawing.Size(56, 20)
        Me.Label7.Text = "Nombre:"
        '
        'Label14
        '
        Me.Label14.Name = "Label14"
        Me.Label14.Location = New System.Drawing.Point(196, 32)
        Me.Label14.Size = New System.Drawing.Size(52, 20)
        Me.Label14.Text = "Código:"
        '
        'Label19
        '
        Me.Label19.Name = "Label19"
        Me.Label19.Location = New System.Drawing.Point(8, 32)
        Me.Label19.Size = New System.Drawing.Size(56, 20)
        Me.Label19.Text = "RIF"
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Location = New System.Drawing.Point(8, 4)
        Me.Label4.Size = New System.Drawing.Size(964, 20)
        Me.Label4.Text = "Proveedor"
        '
        'txtprov
        '
        Me.txtprov.Name = "txtprov"
        Me.txtprov.Location = New System.Drawing.Point(380, 30)
        Me.txtprov.Size = New System.Drawing.Size(330, 20)
        '
        'txtmail
        '
        Me.txtmail.Name = "txtmail"
        Me.txtmail.Location = New System.Drawing.Point(682, 60)
        Me.txtmail.Size = New System.Drawing.Size(290, 20)
        '
        'Button10
        '
        Me.Button10.Name = "Button10"
        Me.Button10.Location = New System.Drawing.Point(718, 28)
        Me.Button10.Size = New System.Drawing.Size(130, 24)
        Me.Button10.Text = "Proveedores..."
        '
        'txtrifprov
        '
        Me.txtrifprov.Name = "txtrifprov"
        Me.txtrifprov.Location = New System.Drawing.Point(68, 30)
        Me.txtrifprov.Size = New System.Drawing.Size(120, 20)
        '
        'txtidprov
        '
        Me.txtidprov.Name = "txtidprov"
        Me.txtidprov.Location = New System.Drawing.Point(252, 30)
        Me.txtidprov.Size = New System.Drawing.Size(60, 20)
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoScroll = True
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(8, 252)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(984, 250)
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100))
        Me.TableLayoutPanel1.Controls.Add(Me.db1)
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Size = New System.Drawing.Size(700, 200)
        Me.db1.Name = "db1"
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'BuscarToolStripMenuItem
        '
        Me.BuscarToolStripMenuItem.Name = "BuscarToolStripMenuItem"
        Me.BuscarToolStripMenuItem.Text = "Buscar producto o servicio"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Text = "Salir"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'OpcionesToolStripMenuItem
        '
        Me.OpcionesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BuscarToolStripMenuItem})
        Me.OpcionesToolStripMenuItem.Name = "OpcionesToolStripMenuItem"
        Me.OpcionesToolStripMenuItem.Text = "Opciones"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.Txtordensita, Me.tlfind, Me.t1, Me.t2, Me.t3, Me.t4, Me.tledit, Me.tlcancel, Me.ToolStripSeparator1, Me.ToolStripButton5, Me.TlEditProd})
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'Txtordensita
        '
        Me.Txtordensita.Name = "Txtordensita"
        Me.Txtordensita.Text = "0"
        '
        't3
        '
        Me.t3.Name = "t3"
        Me.t3.Text = "Siguiente"
        '
        'tlfind
        '
        Me.tlfind.Name = "tlfind"
        Me.tlfind.Text = "Buscar Orden"
        '
        't2
        '
        Me.t2.Name = "t2"
        Me.t2.Text = "Anterior"
        '
        't1
        '
        Me.t1.Name = "t1"
        Me.t1.Text = "Primera"
        '
        't4
        '
        Me.t4.Name = "t4"
        Me.t4.Text = "Última"
        '
        'tledit
        '
        Me.tledit.Name = "tledit"
        Me.tledit.Text = "Editar"
        '
        'Cmbtipoproducto
        '
        Me.Cmbtipoproducto.Name = "Cmbtipoproducto"
        Me.Cmbtipoproducto.Location = New System.Drawing.Point(52, 6)
        Me.Cmbtipoproducto.Size = New System.Drawing.Size(100, 21)
        '
        'Label35
        '
        Me.Label35.Name = "Label35"
        Me.Label35.Location = New System.Drawing.Point(8, 8)
        Me.Label35.Size = New System.Drawing.Size(40, 20)
        Me.Label35.Text = "Tipo:"
        '
        'Cmbempaque
        '
        Me.Cmbempaque.Name = "Cmbempaque"
        Me.Cmbempaque.Location = New System.Drawing.Point(884, 36)
        Me.Cmbempaque.Size = New System.Drawing.Size(70, 21)
        '
        'Label21
        '
        Me.Label21.Name = "Label21"
        Me.Label21.Location = New System.Drawing.Point(818, 38)
        Me.Label21.Size = New System.Drawing.Size(62, 20)
        Me.Label21.Text = "Empaque:"
        '
        'Label24
        '
        Me.Label24.Name = "Label24"
        Me.Label24.Location = New System.Drawing.Point(580, 510)
        Me.Label24.Size = New System.Drawing.Size(110, 20)
        Me.Label24.Text = "Total artículos:"
        '
        'Label25
        '
        Me.Label25.Name = "Label25"
        Me.Label25.Location = New System.Drawing.Point(618, 8)
        Me.Label25.Size = New System.Drawing.Size(50, 20)
        Me.Label25.Text = "Código:"
        '
        'Button2
        '
        Me.Button2.Name = "Button2"
        Me.Button2.Location = New System.Drawing.Point(520, 4)
        Me.Button2.Size = New System.Drawing.Size(90, 24)
        Me.Button2.Text = "Buscar..."
        '
        'Label27
        '
        Me.Label27.Name = "Label27"
        Me.Label27.Location = New System.Drawing.Point(786, 8)
        Me.Label27.Size = New System.Drawing.Size(50, 20)
        Me.Label27.Text = "Depto.:"
        '
        'px2
        '
        Me.px2.Name = "px2"
        Me.px2.Location = New System.Drawing.Point(840, 8)
        Me.px2.Size = New System.Drawing.Size(136, 20)
        '
        'txtsearch
        '
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Location = New System.Drawing.Point(364, 6)
        Me.txtsearch.Size = New System.Drawing.Size(150, 20)
        '
        'Label37
        '
        Me.Label37.Name = "Label37"
        Me.Label37.Location = New System.Drawing.Point(310, 8)
        Me.Label37.Size = New System.Drawing.Size(50, 20)
        Me.Label37.Text = "Buscar:"
        '
        'cmbtipomenda
        '
        Me.cmbtipomenda.Name = "cmbtipomenda"
        Me.cmbtipomenda.Location = New System.Drawing.Point(310, 64)
        Me.cmbtipomenda.Size = New System.Drawing.Size(90, 21)
        '
        'Label20
        '
        Me.Label20.Name = "Label20"
        Me.Label20.Location = New System.Drawing.Point(252, 66)
        Me.Label20.Size = New System.Drawing.Size(55, 20)
        Me.Label20.Text = "Moneda:"
        '
        'lblmonelo
        '
        Me.lblmonelo.Name = "lblmonelo"
        Me.lblmonelo.Location = New System.Drawing.Point(206, 66)
        Me.lblmonelo.Size = New System.Drawing.Size(40, 20)
        '
        'Label10
        '
        Me.Label10.Name = "Label10"
        Me.Label10.Location = New System.Drawing.Point(8, 38)
        Me.Label10.Size = New System.Drawing.Size(80, 20)
        Me.Label10.Text = "Descripción:"
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Location = New System.Drawing.Point(880, 510)
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        '
        'lblsearch
        '
        Me.lblsearch.Name = "lblsearch"
        Me.lblsearch.Location = New System.Drawing.Point(672, 8)
        Me.lblsearch.Size = New System.Drawing.Size(110, 20)
        '
        'lblqtyempaque
        '
        Me.lblqtyempaque.Name = "lblqtyempaque"
        Me.lblqtyempaque.Location = New System.Drawing.Point(956, 38)
        Me.lblqtyempaque.Size = New System.Drawing.Size(24, 20)
        Me.lblqtyempaque.Text = "0"
        '
        'chkexiste
        '
        Me.chkexiste.Name = "chkexiste"
        Me.chkexiste.Location = New System.Drawing.Point(162, 6)
        Me.chkexiste.Size = New System.Drawing.Size(140, 20)
        Me.chkexiste.Text = "Producto Existente"
        '
        'tlcancel
        '
        Me.tlcancel.Name = "tlcancel"
        Me.tlcancel.Text = "Cancelar"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "Orden Nro.:"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportarAExcelToolStripMenuItem, Me.ExportarComoPaginaWebToolStripMenuItem, Me.ExportarAPDFToolStripMenuItem})
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Text = "Exportar"
        '
        'ExportarAExcelToolStripMenuItem
        '
        Me.ExportarAExcelToolStripMenuItem.Name = "ExportarAExcelToolStripMenuItem"
        Me.ExportarAExcelToolStripMenuItem.Text = "Exportar a Excel"
        '
        'ExportarComoPaginaWebToolStripMenuItem
        '
        Me.ExportarComoPaginaWebToolStripMenuItem.Name = "ExportarComoPaginaWebToolStripMenuItem"
        Me.ExportarComoPaginaWebToolStripMenuItem.Text = "Exportar Como Pagina Web"
        '
        'ExportarAPDFToolStripMenuItem
        '
        Me.ExportarAPDFToolStripMenuItem.Name = "ExportarAPDFToolStripMenuItem"
        Me.ExportarAPDFToolStripMenuItem.Text = "Exportar a PDF"
        '
        'Label13
        '
        Me.Label13.Name = "Label13"
        Me.Label13.Location = New System.Drawing.Point(584, 38)
        Me.Label13.Size = New System.Drawing.Size(60, 20)
        Me.Label13.Text = "Cantidad:"
        '
        'Label22
        '
        Me.Label22.Name = "Label22"
        Me.Label22.Location = New System.Drawing.Point(580, 536)
        Me.Label22.Size = New System.Drawing.Size(60, 20)
        Me.Label22.Text = "IVA %"
        '
        'Label18
        '
        Me.Label18.Name = "Label18"
        Me.Label18.Location = New System.Drawing.Point(700, 536)
        Me.Label18.Size = New System.Drawing.Size(170, 20)
        Me.Label18.Text = " - T. Ret. IVA"
        '
        'lblivaretbs
        '
        Me.lblivaretbs.Name = "lblivaretbs"
        Me.lblivaretbs.Location = New System.Drawing.Point(880, 536)
        Me.lblivaretbs.Size = New System.Drawing.Size(100, 20)
        '
        'Label26
        '
        Me.Label26.Name = "Label26"
        Me.Label26.Location = New System.Drawing.Point(700, 562)
        Me.Label26.Size = New System.Drawing.Size(170, 20)
        Me.Label26.Text = " - T. Ret. ISLR"
        '
        'lblislrbs
        '
        Me.lblislrbs.Name = "lblislrbs"
        Me.lblislrbs.Location = New System.Drawing.Point(880, 562)
        Me.lblislrbs.Size = New System.Drawing.Size(100, 20)
        '
        'Label23
        '
        Me.Label23.Name = "Label23"
        Me.Label23.Location = New System.Drawing.Point(8, 6)
        Me.Label23.Size = New System.Drawing.Size(130, 20)
        '
        'Label28
        '
        Me.Label28.Name = "Label28"
        Me.Label28.Location = New System.Drawing.Point(368, 6)
        Me.Label28.Size = New System.Drawing.Size(40, 20)
        '
        'Label29
        '
        Me.Label29.Name = "Label29"
        Me.Label29.Location = New System.Drawing.Point(244, 6)
        Me.Label29.Size = New System.Drawing.Size(120, 20)
        Me.Label29.Text = "Líneas procesadas:"
        '
        'lbli4
        '
        Me.lbli4.Name = "lbli4"
        Me.lbli4.Location = New System.Drawing.Point(8, 62)
        Me.lbli4.Size = New System.Drawing.Size(50, 20)
        Me.lbli4.Text = "Bases:"
        '
        'lblb4
        '
        Me.lblb4.Name = "lblb4"
        Me.lblb4.Location = New System.Drawing.Point(344, 62)
        Me.lblb4.Size = New System.Drawing.Size(90, 20)
        '
        'lblb5
        '
        Me.lblb5.Name = "lblb5"
        Me.lblb5.Location = New System.Drawing.Point(8, 90)
        Me.lblb5.Size = New System.Drawing.Size(50, 20)
        Me.lblb5.Text = "IVA:"
        '
        'lbli3
        '
        Me.lbli3.Name = "lbli3"
        Me.lbli3.Location = New System.Drawing.Point(250, 90)
        Me.lbli3.Size = New System.Drawing.Size(90, 20)
        '
        'lbli1
        '
        Me.lbli1.Name = "lbli1"
        Me.lbli1.Location = New System.Drawing.Point(62, 90)
        Me.lbli1.Size = New System.Drawing.Size(90, 20)
        '
        'lbli2
        '
        Me.lbli2.Name = "lbli2"
        Me.lbli2.Location = New System.Drawing.Point(156, 90)
        Me.lbli2.Size = New System.Drawing.Size(90, 20)
        '
        'lblex
        '
        Me.lblex.Name = "lblex"
        Me.lblex.Location = New System.Drawing.Point(438, 62)
        Me.lblex.Size = New System.Drawing.Size(90, 20)
        '
        'lblb3
        '
        Me.lblb3.Name = "lblb3"
        Me.lblb3.Location = New System.Drawing.Point(250, 62)
        Me.lblb3.Size = New System.Drawing.Size(90, 20)
        '
        'lblb2
        '
        Me.lblb2.Name = "lblb2"
        Me.lblb2.Location = New System.Drawing.Point(156, 62)
        Me.lblb2.Size = New System.Drawing.Size(90, 20)
        '
        'lblb1
        '
        Me.lblb1.Name = "lblb1"
        Me.lblb1.Location = New System.Drawing.Point(62, 62)
        Me.lblb1.Size = New System.Drawing.Size(90, 20)
        '
        'txtobservaciones
        '
        Me.txtobservaciones.Name = "txtobservaciones"
        Me.txtobservaciones.Location = New System.Drawing.Point(102, 32)
        Me.txtobservaciones.Size = New System.Drawing.Size(450, 20)
        '
        'Label30
        '
        Me.Label30.Name = "Label30"
        Me.Label30.Location = New System.Drawing.Point(8, 34)
        Me.Label30.Size = New System.Drawing.Size(90, 20)
        Me.Label30.Text = "Observaciones:"
        '
        'pnlcash
        '
        Me.pnlcash.AutoScroll = True
        Me.pnlcash.Name = "pnlcash"
        Me.pnlcash.Location = New System.Drawing.Point(216, 640)
        Me.pnlcash.Size = New System.Drawing.Size(352, 60)
        Me.pnlcash.Controls.Add(Me.Label31)
        Me.pnlcash.Controls.Add(Me.cmbmedio)
        Me.pnlcash.Controls.Add(Me.Label9)
        Me.pnlcash.Controls.Add(Me.txtref)
        Me.pnlcash.Controls.Add(Me.Label32)
        Me.pnlcash.Controls.Add(Me.txtdetails)
        Me.pnlcash.Controls.Add(Me.Nu1)
        '
        'cmbdefine
        '
        Me.cmbdefine.Name = "cmbdefine"
        Me.cmbdefine.Location = New System.Drawing.Point(8, 646)
        Me.cmbdefine.Size = New System.Drawing.Size(200, 21)
        '
        'Nu1
        '
        Me.Nu1.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.Nu1.Location = New System.Drawing.Point(328, 6)
        Me.Nu1.Size = New System.Drawing.Size(150, 20)
        Me.Nu1.Name = "Nu1"
        Me.Nu1.Visible = False
        '
        'Label31
        '
        Me.Label31.Name = "Label31"
        Me.Label31.Location = New System.Drawing.Point(4, 6)
        Me.Label31.Size = New System.Drawing.Size(50, 20)
        Me.Label31.Text = "Medio:"
        '
        'pnlcredit
        '
        Me.pnlcredit.AutoScroll = True
        Me.pnlcredit.Name = "pnlcredit"
        Me.pnlcredit.Location = New System.Drawing.Point(216, 640)
        Me.pnlcredit.Size = New System.Drawing.Size(352, 60)
        Me.pnlcredit.Controls.Add(Me.Label6)
        Me.pnlcredit.Controls.Add(Me.nudays)
        '
        'nudays
        '
        Me.nudays.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nudays.Name = "nudays"
        Me.nudays.Location = New System.Drawing.Point(108, 4)
        Me.nudays.Size = New System.Drawing.Size(80, 20)
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.Location = New System.Drawing.Point(4, 6)
        Me.Label6.Size = New System.Drawing.Size(100, 20)
        Me.Label6.Text = "Días de crédito:"
        '
        'Label32
        '
        Me.Label32.Name = "Label32"
        Me.Label32.Location = New System.Drawing.Point(4, 34)
        Me.Label32.Size = New System.Drawing.Size(50, 20)
        Me.Label32.Text = "Detalles:"
        '
        'CmbUni
        '
        Me.CmbUni.Name = "CmbUni"
        Me.CmbUni.Location = New System.Drawing.Point(722, 36)
        Me.CmbUni.Size = New System.Drawing.Size(90, 21)
        '
        'TlEditProd
        '
        Me.TlEditProd.Name = "TlEditProd"
        Me.TlEditProd.Text = "Editar línea"
        '
        'OrdenC
        '
        Me.AutoScroll = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.ClientSize = New System.Drawing.Size(1000, 710)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.cmbdefine)
        Me.Controls.Add(Me.pnlcash)
        Me.Controls.Add(Me.pnlcredit)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.lbltotalarticulos)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.txtivaret)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.lblivaretbs)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtislr)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.lblislrbs)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LBLSUBtotal)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lbliva)
        Me.Controls.Add(Me.lblimpuestos)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lbltotalventa)
        Me.Name = "OrdenC"
        Me.Text = "Orden de Compra"

    End Sub

End Class
