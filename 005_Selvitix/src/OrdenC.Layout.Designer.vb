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
        Me.tlnew.Text = "New"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlnew, Me.ToolStripSeparator4, Me.tlsave, Me.ToolStripSeparator5, Me.lblordennro, Me.ToolStripSeparator6, Me.tldevol1, Me.tlquitartodo, Me.ToolStripSeparator7, Me.ToolStripButton6, Me.ToolStripButton4, Me.ToolStripSeparator8, Me.ToolStripButton8, Me.BuscarToolStripMenuItem, Me.SalirToolStripMenuItem, Me.ToolStripSeparator2, Me.ArchivoToolStripMenuItem, Me.OpcionesToolStripMenuItem})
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
        Me.tlsave.Text = "Save"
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
        Me.tldevol1.Text = "Devol"
        '
        'tlquitartodo
        '
        Me.tlquitartodo.Name = "tlquitartodo"
        Me.tlquitartodo.Text = "Quitartodo"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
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
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Text = "ToolStripButton8"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 56)
        Me.Label17.Size = New System.Drawing.Size(150, 20)
        Me.Label17.Name = "Label17"
        '
        'txtislr
        '
        Me.txtislr.Location = New System.Drawing.Point(168, 56)
        Me.txtislr.Size = New System.Drawing.Size(150, 20)
        Me.txtislr.Name = "txtislr"
        Me.txtislr.Text = "0"
        '
        'txtivaret
        '
        Me.txtivaret.Location = New System.Drawing.Point(488, 56)
        Me.txtivaret.Size = New System.Drawing.Size(150, 20)
        Me.txtivaret.Name = "txtivaret"
        Me.txtivaret.Text = "0"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(328, 56)
        Me.Label3.Size = New System.Drawing.Size(150, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Ivaret:"
        '
        'lbltotalarticulos
        '
        Me.lbltotalarticulos.Location = New System.Drawing.Point(8, 84)
        Me.lbltotalarticulos.Size = New System.Drawing.Size(150, 20)
        Me.lbltotalarticulos.Name = "lbltotalarticulos"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(168, 84)
        Me.Label1.Size = New System.Drawing.Size(150, 20)
        Me.Label1.Name = "Label1"
        '
        'lbliva
        '
        Me.lbliva.Location = New System.Drawing.Point(328, 84)
        Me.lbliva.Size = New System.Drawing.Size(150, 20)
        Me.lbliva.Name = "lbliva"
        '
        'LBLSUBtotal
        '
        Me.LBLSUBtotal.Location = New System.Drawing.Point(488, 84)
        Me.LBLSUBtotal.Size = New System.Drawing.Size(150, 20)
        Me.LBLSUBtotal.Name = "LBLSUBtotal"
        Me.LBLSUBtotal.Text = "0"
        '
        'lblimpuestos
        '
        Me.lblimpuestos.Location = New System.Drawing.Point(8, 112)
        Me.lblimpuestos.Size = New System.Drawing.Size(150, 20)
        Me.lblimpuestos.Name = "lblimpuestos"
        Me.lblimpuestos.Text = "0"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(168, 112)
        Me.Label8.Size = New System.Drawing.Size(150, 20)
        Me.Label8.Name = "Label8"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(328, 112)
        Me.Label5.Size = New System.Drawing.Size(150, 20)
        Me.Label5.Name = "Label5"
        '
        'lbltotalventa
        '
        Me.lbltotalventa.Location = New System.Drawing.Point(488, 112)
        Me.lbltotalventa.Size = New System.Drawing.Size(150, 20)
        Me.lbltotalventa.Name = "lbltotalventa"
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Location = New System.Drawing.Point(8, 140)
        Me.Panel2.Size = New System.Drawing.Size(656, 60)
        Me.Panel2.Name = "Panel2"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.pxiva)
        Me.Panel1.Controls.Add(Me.lbldate)
        Me.Panel1.AutoScroll = True
        Me.Panel1.Location = New System.Drawing.Point(8, 206)
        Me.Panel1.Size = New System.Drawing.Size(656, 60)
        Me.Panel1.Name = "Panel1"
        '
        'pxiva
        '
        Me.pxiva.Location = New System.Drawing.Point(8, 6)
        Me.pxiva.Size = New System.Drawing.Size(150, 21)
        Me.pxiva.Name = "pxiva"
        '
        'lbldate
        '
        Me.lbldate.Location = New System.Drawing.Point(168, 6)
        Me.lbldate.Size = New System.Drawing.Size(150, 20)
        Me.lbldate.Name = "lbldate"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.txttelef)
        Me.Panel3.Controls.Add(Me.txtconcepto)
        Me.Panel3.Controls.Add(Me.txtdir)
        Me.Panel3.Controls.Add(Me.txtcant)
        Me.Panel3.Controls.Add(Me.txtdetails)
        Me.Panel3.Controls.Add(Me.txtcosto)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.cmbmedio)
        Me.Panel3.Controls.Add(Me.txtref)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.Label19)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.txtprov)
        Me.Panel3.Controls.Add(Me.txtmail)
        Me.Panel3.Controls.Add(Me.Button10)
        Me.Panel3.Controls.Add(Me.txtrifprov)
        Me.Panel3.Controls.Add(Me.txtidprov)
        Me.Panel3.AutoScroll = True
        Me.Panel3.Location = New System.Drawing.Point(8, 272)
        Me.Panel3.Size = New System.Drawing.Size(656, 182)
        Me.Panel3.Name = "Panel3"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 6)
        Me.Label16.Size = New System.Drawing.Size(150, 20)
        Me.Label16.Name = "Label16"
        '
        'txttelef
        '
        Me.txttelef.Location = New System.Drawing.Point(168, 6)
        Me.txttelef.Size = New System.Drawing.Size(150, 20)
        Me.txttelef.Name = "txttelef"
        '
        'txtconcepto
        '
        Me.txtconcepto.Location = New System.Drawing.Point(328, 6)
        Me.txtconcepto.Size = New System.Drawing.Size(150, 20)
        Me.txtconcepto.Name = "txtconcepto"
        '
        'txtdir
        '
        Me.txtdir.Location = New System.Drawing.Point(488, 6)
        Me.txtdir.Size = New System.Drawing.Size(150, 20)
        Me.txtdir.Name = "txtdir"
        '
        'txtcant
        '
        Me.txtcant.Location = New System.Drawing.Point(8, 34)
        Me.txtcant.Size = New System.Drawing.Size(150, 20)
        Me.txtcant.Name = "txtcant"
        Me.txtcant.Text = "0"
        '
        'txtdetails
        '
        Me.txtdetails.Location = New System.Drawing.Point(168, 34)
        Me.txtdetails.Size = New System.Drawing.Size(150, 20)
        Me.txtdetails.Name = "txtdetails"
        Me.txtdetails.Text = "0"
        '
        'txtcosto
        '
        Me.txtcosto.Location = New System.Drawing.Point(488, 34)
        Me.txtcosto.Size = New System.Drawing.Size(150, 20)
        Me.txtcosto.Name = "txtcosto"
        Me.txtcosto.Text = "0"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(328, 34)
        Me.Label12.Size = New System.Drawing.Size(150, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Costo:"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 62)
        Me.Label11.Size = New System.Drawing.Size(150, 20)
        Me.Label11.Name = "Label11"
        '
        'cmbmedio
        '
        Me.cmbmedio.Location = New System.Drawing.Point(168, 62)
        Me.cmbmedio.Size = New System.Drawing.Size(150, 21)
        Me.cmbmedio.Name = "cmbmedio"
        '
        'txtref
        '
        Me.txtref.Location = New System.Drawing.Point(488, 62)
        Me.txtref.Size = New System.Drawing.Size(150, 20)
        Me.txtref.Name = "txtref"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(328, 62)
        Me.Label9.Size = New System.Drawing.Size(150, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Ref:"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 90)
        Me.Label15.Size = New System.Drawing.Size(150, 20)
        Me.Label15.Name = "Label15"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(168, 90)
        Me.Label7.Size = New System.Drawing.Size(150, 20)
        Me.Label7.Name = "Label7"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(328, 90)
        Me.Label14.Size = New System.Drawing.Size(150, 20)
        Me.Label14.Name = "Label14"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(488, 90)
        Me.Label19.Size = New System.Drawing.Size(150, 20)
        Me.Label19.Name = "Label19"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 118)
        Me.Label4.Size = New System.Drawing.Size(150, 20)
        Me.Label4.Name = "Label4"
        '
        'txtprov
        '
        Me.txtprov.Location = New System.Drawing.Point(168, 118)
        Me.txtprov.Size = New System.Drawing.Size(150, 20)
        Me.txtprov.Name = "txtprov"
        '
        'txtmail
        '
        Me.txtmail.Location = New System.Drawing.Point(328, 118)
        Me.txtmail.Size = New System.Drawing.Size(150, 20)
        Me.txtmail.Name = "txtmail"
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(488, 118)
        Me.Button10.Size = New System.Drawing.Size(150, 26)
        Me.Button10.Name = "Button10"
        Me.Button10.Text = "Button10"
        '
        'txtrifprov
        '
        Me.txtrifprov.Location = New System.Drawing.Point(8, 146)
        Me.txtrifprov.Size = New System.Drawing.Size(150, 20)
        Me.txtrifprov.Name = "txtrifprov"
        '
        'txtidprov
        '
        Me.txtidprov.Location = New System.Drawing.Point(168, 146)
        Me.txtidprov.Size = New System.Drawing.Size(150, 20)
        Me.txtidprov.Name = "txtidprov"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.RowCount = 11
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.db1, 0, 0)
        Me.TableLayoutPanel1.SetColumnSpan(Me.db1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Cmbtipoproducto, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label35, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Cmbempaque, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label21, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label24, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label25, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button2, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label27, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.px2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtsearch, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label37, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbtipomenda, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label20, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblmonelo, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblsearch, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblqtyempaque, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.chkexiste, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label13, 3, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label22, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label18, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lblivaretbs, 2, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label26, 3, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lblislrbs, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label23, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label28, 2, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label29, 3, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.lbli4, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.lblb4, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.lblb5, 2, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.lbli3, 3, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.lbli1, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.lbli2, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.lblex, 2, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.lblb3, 3, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.lblb2, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.lblb1, 1, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.txtobservaciones, 3, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.Label30, 2, 10)
        Me.TableLayoutPanel1.AutoScroll = True
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(8, 460)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(716, 500)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Size = New System.Drawing.Size(700, 200)
        Me.db1.Name = "db1"
        '
        'BuscarToolStripMenuItem
        '
        Me.BuscarToolStripMenuItem.Name = "BuscarToolStripMenuItem"
        Me.BuscarToolStripMenuItem.Text = "Buscar"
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
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'OpcionesToolStripMenuItem
        '
        Me.OpcionesToolStripMenuItem.Name = "OpcionesToolStripMenuItem"
        Me.OpcionesToolStripMenuItem.Text = "Opciones"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Txtordensita, Me.t3, Me.tlfind, Me.t2, Me.t1, Me.t4, Me.tledit, Me.tlcancel, Me.ToolStripLabel1, Me.ToolStripSeparator1, Me.ToolStripButton5, Me.TlEditProd})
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
        Me.t3.Text = "T"
        '
        'tlfind
        '
        Me.tlfind.Name = "tlfind"
        Me.tlfind.Text = "Find"
        '
        't2
        '
        Me.t2.Name = "t2"
        Me.t2.Text = "T"
        '
        't1
        '
        Me.t1.Name = "t1"
        Me.t1.Text = "T"
        '
        't4
        '
        Me.t4.Name = "t4"
        Me.t4.Text = "T"
        '
        'tledit
        '
        Me.tledit.Name = "tledit"
        Me.tledit.Text = "Edit"
        '
        'Cmbtipoproducto
        '
        Me.Cmbtipoproducto.Size = New System.Drawing.Size(150, 21)
        Me.Cmbtipoproducto.Name = "Cmbtipoproducto"
        '
        'Label35
        '
        Me.Label35.Size = New System.Drawing.Size(150, 20)
        Me.Label35.Name = "Label35"
        Me.Label35.Text = "Tipoproducto:"
        '
        'Cmbempaque
        '
        Me.Cmbempaque.Size = New System.Drawing.Size(150, 21)
        Me.Cmbempaque.Name = "Cmbempaque"
        '
        'Label21
        '
        Me.Label21.Size = New System.Drawing.Size(150, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Empaque:"
        '
        'Label24
        '
        Me.Label24.Size = New System.Drawing.Size(150, 20)
        Me.Label24.Name = "Label24"
        '
        'Label25
        '
        Me.Label25.Size = New System.Drawing.Size(150, 20)
        Me.Label25.Name = "Label25"
        '
        'Button2
        '
        Me.Button2.Size = New System.Drawing.Size(150, 26)
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Button2"
        '
        'Label27
        '
        Me.Label27.Size = New System.Drawing.Size(150, 20)
        Me.Label27.Name = "Label27"
        '
        'px2
        '
        Me.px2.Size = New System.Drawing.Size(150, 20)
        Me.px2.Name = "px2"
        '
        'txtsearch
        '
        Me.txtsearch.Size = New System.Drawing.Size(150, 20)
        Me.txtsearch.Name = "txtsearch"
        '
        'Label37
        '
        Me.Label37.Size = New System.Drawing.Size(150, 20)
        Me.Label37.Name = "Label37"
        Me.Label37.Text = "Search:"
        '
        'cmbtipomenda
        '
        Me.cmbtipomenda.Size = New System.Drawing.Size(150, 21)
        Me.cmbtipomenda.Name = "cmbtipomenda"
        '
        'Label20
        '
        Me.Label20.Size = New System.Drawing.Size(150, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Tipomenda:"
        '
        'lblmonelo
        '
        Me.lblmonelo.Size = New System.Drawing.Size(150, 20)
        Me.lblmonelo.Name = "lblmonelo"
        '
        'Label10
        '
        Me.Label10.Size = New System.Drawing.Size(150, 20)
        Me.Label10.Name = "Label10"
        '
        'Label2
        '
        Me.Label2.Size = New System.Drawing.Size(150, 20)
        Me.Label2.Name = "Label2"
        '
        'lblsearch
        '
        Me.lblsearch.Size = New System.Drawing.Size(150, 20)
        Me.lblsearch.Name = "lblsearch"
        '
        'lblqtyempaque
        '
        Me.lblqtyempaque.Size = New System.Drawing.Size(150, 20)
        Me.lblqtyempaque.Name = "lblqtyempaque"
        Me.lblqtyempaque.Text = "0"
        '
        'chkexiste
        '
        Me.chkexiste.Size = New System.Drawing.Size(150, 20)
        Me.chkexiste.Name = "chkexiste"
        Me.chkexiste.Text = "Existe"
        '
        'tlcancel
        '
        Me.tlcancel.Name = "tlcancel"
        Me.tlcancel.Text = "Cancel"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "ToolStripLabel1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportarAExcelToolStripMenuItem, Me.ExportarComoPaginaWebToolStripMenuItem, Me.ExportarAPDFToolStripMenuItem})
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Text = "ToolStripButton5"
        '
        'ExportarAExcelToolStripMenuItem
        '
        Me.ExportarAExcelToolStripMenuItem.Name = "ExportarAExcelToolStripMenuItem"
        Me.ExportarAExcelToolStripMenuItem.Text = "Exportar AExcel"
        '
        'ExportarComoPaginaWebToolStripMenuItem
        '
        Me.ExportarComoPaginaWebToolStripMenuItem.Name = "ExportarComoPaginaWebToolStripMenuItem"
        Me.ExportarComoPaginaWebToolStripMenuItem.Text = "Exportar Como Pagina Web"
        '
        'ExportarAPDFToolStripMenuItem
        '
        Me.ExportarAPDFToolStripMenuItem.Name = "ExportarAPDFToolStripMenuItem"
        Me.ExportarAPDFToolStripMenuItem.Text = "Exportar APDF"
        '
        'Label13
        '
        Me.Label13.Size = New System.Drawing.Size(150, 20)
        Me.Label13.Name = "Label13"
        '
        'Label22
        '
        Me.Label22.Size = New System.Drawing.Size(150, 20)
        Me.Label22.Name = "Label22"
        '
        'Label18
        '
        Me.Label18.Size = New System.Drawing.Size(150, 20)
        Me.Label18.Name = "Label18"
        '
        'lblivaretbs
        '
        Me.lblivaretbs.Size = New System.Drawing.Size(150, 20)
        Me.lblivaretbs.Name = "lblivaretbs"
        '
        'Label26
        '
        Me.Label26.Size = New System.Drawing.Size(150, 20)
        Me.Label26.Name = "Label26"
        '
        'lblislrbs
        '
        Me.lblislrbs.Size = New System.Drawing.Size(150, 20)
        Me.lblislrbs.Name = "lblislrbs"
        '
        'Label23
        '
        Me.Label23.Size = New System.Drawing.Size(150, 20)
        Me.Label23.Name = "Label23"
        '
        'Label28
        '
        Me.Label28.Size = New System.Drawing.Size(150, 20)
        Me.Label28.Name = "Label28"
        '
        'Label29
        '
        Me.Label29.Size = New System.Drawing.Size(150, 20)
        Me.Label29.Name = "Label29"
        '
        'lbli4
        '
        Me.lbli4.Size = New System.Drawing.Size(150, 20)
        Me.lbli4.Name = "lbli4"
        '
        'lblb4
        '
        Me.lblb4.Size = New System.Drawing.Size(150, 20)
        Me.lblb4.Name = "lblb4"
        '
        'lblb5
        '
        Me.lblb5.Size = New System.Drawing.Size(150, 20)
        Me.lblb5.Name = "lblb5"
        '
        'lbli3
        '
        Me.lbli3.Size = New System.Drawing.Size(150, 20)
        Me.lbli3.Name = "lbli3"
        '
        'lbli1
        '
        Me.lbli1.Size = New System.Drawing.Size(150, 20)
        Me.lbli1.Name = "lbli1"
        '
        'lbli2
        '
        Me.lbli2.Size = New System.Drawing.Size(150, 20)
        Me.lbli2.Name = "lbli2"
        '
        'lblex
        '
        Me.lblex.Size = New System.Drawing.Size(150, 20)
        Me.lblex.Name = "lblex"
        '
        'lblb3
        '
        Me.lblb3.Size = New System.Drawing.Size(150, 20)
        Me.lblb3.Name = "lblb3"
        '
        'lblb2
        '
        Me.lblb2.Size = New System.Drawing.Size(150, 20)
        Me.lblb2.Name = "lblb2"
        '
        'lblb1
        '
        Me.lblb1.Size = New System.Drawing.Size(150, 20)
        Me.lblb1.Name = "lblb1"
        '
        'txtobservaciones
        '
        Me.txtobservaciones.Size = New System.Drawing.Size(150, 20)
        Me.txtobservaciones.Name = "txtobservaciones"
        '
        'Label30
        '
        Me.Label30.Size = New System.Drawing.Size(150, 20)
        Me.Label30.Name = "Label30"
        Me.Label30.Text = "Observaciones:"
        '
        'pnlcash
        '
        Me.pnlcash.Controls.Add(Me.cmbdefine)
        Me.pnlcash.Controls.Add(Me.Nu1)
        Me.pnlcash.Controls.Add(Me.Label31)
        Me.pnlcash.AutoScroll = True
        Me.pnlcash.Location = New System.Drawing.Point(8, 966)
        Me.pnlcash.Size = New System.Drawing.Size(656, 60)
        Me.pnlcash.Name = "pnlcash"
        '
        'cmbdefine
        '
        Me.cmbdefine.Location = New System.Drawing.Point(8, 6)
        Me.cmbdefine.Size = New System.Drawing.Size(150, 21)
        Me.cmbdefine.Name = "cmbdefine"
        '
        'Nu1
        '
        Me.Nu1.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.Nu1.Location = New System.Drawing.Point(328, 6)
        Me.Nu1.Size = New System.Drawing.Size(150, 20)
        Me.Nu1.Name = "Nu1"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(168, 6)
        Me.Label31.Size = New System.Drawing.Size(150, 20)
        Me.Label31.Name = "Label31"
        Me.Label31.Text = "Nu:"
        '
        'pnlcredit
        '
        Me.pnlcredit.Controls.Add(Me.nudays)
        Me.pnlcredit.Controls.Add(Me.Label6)
        Me.pnlcredit.Controls.Add(Me.Label32)
        Me.pnlcredit.Controls.Add(Me.CmbUni)
        Me.pnlcredit.AutoScroll = True
        Me.pnlcredit.Location = New System.Drawing.Point(8, 1032)
        Me.pnlcredit.Size = New System.Drawing.Size(656, 60)
        Me.pnlcredit.Name = "pnlcredit"
        '
        'nudays
        '
        Me.nudays.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nudays.Location = New System.Drawing.Point(168, 6)
        Me.nudays.Size = New System.Drawing.Size(150, 20)
        Me.nudays.Name = "nudays"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 6)
        Me.Label6.Size = New System.Drawing.Size(150, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Nudays:"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(328, 6)
        Me.Label32.Size = New System.Drawing.Size(150, 20)
        Me.Label32.Name = "Label32"
        '
        'CmbUni
        '
        Me.CmbUni.Location = New System.Drawing.Point(488, 6)
        Me.CmbUni.Size = New System.Drawing.Size(150, 21)
        Me.CmbUni.Name = "CmbUni"
        '
        'TlEditProd
        '
        Me.TlEditProd.Name = "TlEditProd"
        Me.TlEditProd.Text = "Edit Prod"
        '
        'OrdenC
        '
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(732, 680)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtislr)
        Me.Controls.Add(Me.txtivaret)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lbltotalarticulos)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbliva)
        Me.Controls.Add(Me.LBLSUBtotal)
        Me.Controls.Add(Me.lblimpuestos)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lbltotalventa)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.pnlcash)
        Me.Controls.Add(Me.pnlcredit)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "OrdenC"
        Me.Text = "Orden de Compra"

    End Sub

End Class
