Partial Class compraspro
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.ToolStrip2)
        Me.Panel3.Controls.Add(Me.Label20)
        Me.Panel3.Controls.Add(Me.cmbmoving)
        Me.Panel3.Controls.Add(Me.Label59)
        Me.Panel3.Controls.Add(Me.date1)
        Me.Panel3.Controls.Add(Me.Label72)
        Me.Panel3.Controls.Add(Me.date2)
        Me.Panel3.Controls.Add(Me.Label208)
        Me.Panel3.Controls.Add(Me.cmbcriterio)
        Me.Panel3.Controls.Add(Me.Label217)
        Me.Panel3.Controls.Add(Me.TxtFiltro)
        Me.Panel3.Controls.Add(Me.Button7)
        Me.Panel3.Controls.Add(Me.lbl26)
        Me.Panel3.Controls.Add(Me.Label214)
        Me.Panel3.Controls.Add(Me.Label216)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Name = "Panel3"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlNuevaCompra, Me.ToolStripSeparator6, Me.lblopcione, Me.ToolStripSeparator8, Me.ToolStripDropDownButton1, Me.LbFiltro, Me.ToolStripDropDownButton2, Me.lblContadoCredito, Me.ToolStripSeparator17, Me.btnrevisar, Me.ToolStripButton4, Me.ToolStripSeparator18, Me.ToolStripButton12})
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'TlNuevaCompra
        '
        Me.TlNuevaCompra.Name = "TlNuevaCompra"
        Me.TlNuevaCompra.Text = "Nueva Compra"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'lblopcione
        '
        Me.lblopcione.Name = "lblopcione"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Text = "Imprimir Listado"
        '
        'btnrevisar
        '
        Me.btnrevisar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportarElListadoDeComprasToolStripMenuItem, Me.ExportarTodosLosProductosEnCadaCompraListadaToolStripMenuItem})
        Me.btnrevisar.Name = "btnrevisar"
        Me.btnrevisar.Text = "Exportar"
        '
        'ExportarElListadoDeComprasToolStripMenuItem
        '
        Me.ExportarElListadoDeComprasToolStripMenuItem.Name = "ExportarElListadoDeComprasToolStripMenuItem"
        Me.ExportarElListadoDeComprasToolStripMenuItem.Text = "Exportar El Listado De Compras"
        '
        'ExportarTodosLosProductosEnCadaCompraListadaToolStripMenuItem
        '
        Me.ExportarTodosLosProductosEnCadaCompraListadaToolStripMenuItem.Name = "ExportarTodosLosProductosEnCadaCompraListadaToolStripMenuItem"
        Me.ExportarTodosLosProductosEnCadaCompraListadaToolStripMenuItem.Text = "Exportar Todos Los Productos En Cada Compra Listada"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(6, 34)
        Me.Label20.Size = New System.Drawing.Size(62, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Período"
        '
        'cmbmoving
        '
        Me.cmbmoving.Location = New System.Drawing.Point(70, 31)
        Me.cmbmoving.Size = New System.Drawing.Size(150, 21)
        Me.cmbmoving.Name = "cmbmoving"
        '
        'Label59
        '
        Me.Label59.Location = New System.Drawing.Point(232, 34)
        Me.Label59.Size = New System.Drawing.Size(48, 20)
        Me.Label59.Name = "Label59"
        Me.Label59.Text = "Desde"
        '
        'date1
        '
        Me.date1.Location = New System.Drawing.Point(282, 31)
        Me.date1.Size = New System.Drawing.Size(232, 21)
        Me.date1.Name = "date1"
        '
        'Label72
        '
        Me.Label72.Location = New System.Drawing.Point(524, 34)
        Me.Label72.Size = New System.Drawing.Size(46, 20)
        Me.Label72.Name = "Label72"
        Me.Label72.Text = "Hasta"
        '
        'date2
        '
        Me.date2.Location = New System.Drawing.Point(572, 31)
        Me.date2.Size = New System.Drawing.Size(232, 21)
        Me.date2.Name = "date2"
        '
        'Label208
        '
        Me.Label208.Location = New System.Drawing.Point(6, 64)
        Me.Label208.Size = New System.Drawing.Size(62, 20)
        Me.Label208.Name = "Label208"
        Me.Label208.Text = "Estado"
        '
        'cmbcriterio
        '
        Me.cmbcriterio.Location = New System.Drawing.Point(70, 61)
        Me.cmbcriterio.Size = New System.Drawing.Size(180, 21)
        Me.cmbcriterio.Name = "cmbcriterio"
        '
        'Label217
        '
        Me.Label217.Location = New System.Drawing.Point(262, 64)
        Me.Label217.Size = New System.Drawing.Size(48, 20)
        Me.Label217.Name = "Label217"
        Me.Label217.Text = "Filtro"
        '
        'TxtFiltro
        '
        Me.TxtFiltro.Location = New System.Drawing.Point(312, 61)
        Me.TxtFiltro.Size = New System.Drawing.Size(250, 21)
        Me.TxtFiltro.Name = "TxtFiltro"
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(572, 59)
        Me.Button7.Size = New System.Drawing.Size(100, 26)
        Me.Button7.Name = "Button7"
        Me.Button7.Text = "Buscar"
        '
        'lbl26
        '
        Me.lbl26.Location = New System.Drawing.Point(682, 64)
        Me.lbl26.Size = New System.Drawing.Size(30, 20)
        Me.lbl26.Name = "lbl26"
        Me.lbl26.Text = "0"
        '
        'Label214
        '
        Me.Label214.Location = New System.Drawing.Point(716, 64)
        Me.Label214.Size = New System.Drawing.Size(20, 20)
        Me.Label214.Name = "Label214"
        '
        'Label216
        '
        Me.Label216.Location = New System.Drawing.Point(740, 64)
        Me.Label216.Size = New System.Drawing.Size(20, 20)
        Me.Label216.Name = "Label216"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Compra"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TabC2, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'TabC2
        '
        Me.TabC2.Controls.Add(Me.TabPage4)
        Me.TabC2.Controls.Add(Me.TabPage5)
        Me.TabC2.Controls.Add(Me.TabPage6)
        Me.TabC2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabC2.Name = "TabC2"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel6)
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Text = "Paso 1 (Documento)"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.RowCount = 8
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Panel6, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Panel8, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Panel9, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Panel10, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.Panel4, 0, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.Panel2, 0, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.grpshow1, 0, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.Panel5, 0, 7)
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(796, 1164)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.LblFalta)
        Me.Panel6.Controls.Add(Me.LblPagadoDev)
        Me.Panel6.Controls.Add(Me.lblocreg)
        Me.Panel6.Controls.Add(Me.lblhora)
        Me.Panel6.Controls.Add(Me.lblobservaciones)
        Me.Panel6.Controls.Add(Me.lbltransporte)
        Me.Panel6.Controls.Add(Me.lblobservadoc)
        Me.Panel6.Controls.Add(Me.cmbprotocolo)
        Me.Panel6.Controls.Add(Me.lblislrret)
        Me.Panel6.Controls.Add(Me.lblivaret)
        Me.Panel6.Controls.Add(Me.lblstatusoc)
        Me.Panel6.Controls.Add(Me.dbocitems)
        Me.Panel6.Controls.Add(Me.lblmonedaordenc)
        Me.Panel6.Controls.Add(Me.Label129)
        Me.Panel6.Controls.Add(Me.lblitemsordenc)
        Me.Panel6.Controls.Add(Me.Label165)
        Me.Panel6.Controls.Add(Me.lblfechaordenc)
        Me.Panel6.Controls.Add(Me.Label128)
        Me.Panel6.Controls.Add(Me.btnorden)
        Me.Panel6.Controls.Add(Me.lbldetordenc)
        Me.Panel6.Controls.Add(Me.Label47)
        Me.Panel6.Controls.Add(Me.txtnrordene)
        Me.Panel6.Controls.Add(Me.LinkLabel1)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Name = "Panel6"
        '
        'LblFalta
        '
        Me.LblFalta.Location = New System.Drawing.Point(530, -2)
        Me.LblFalta.Size = New System.Drawing.Size(21, 25)
        Me.LblFalta.Name = "LblFalta"
        '
        'LblPagadoDev
        '
        Me.LblPagadoDev.Location = New System.Drawing.Point(270, -2)
        Me.LblPagadoDev.Size = New System.Drawing.Size(21, 25)
        Me.LblPagadoDev.Name = "LblPagadoDev"
        '
        'lblocreg
        '
        Me.lblocreg.Location = New System.Drawing.Point(484, -2)
        Me.lblocreg.Size = New System.Drawing.Size(21, 25)
        Me.lblocreg.Name = "lblocreg"
        Me.lblocreg.Text = "0"
        '
        'lblhora
        '
        Me.lblhora.Location = New System.Drawing.Point(507, -2)
        Me.lblhora.Size = New System.Drawing.Size(21, 25)
        Me.lblhora.Name = "lblhora"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.LblSaldoFavProveedor)
        Me.Panel8.Controls.Add(Me.Button10)
        Me.Panel8.Controls.Add(Me.txtidprov)
        Me.Panel8.Controls.Add(Me.txtprov)
        Me.Panel8.Controls.Add(Me.Label19)
        Me.Panel8.Controls.Add(Me.txtrifprov)
        Me.Panel8.Controls.Add(Me.Label18)
        Me.Panel8.Controls.Add(Me.txttelef)
        Me.Panel8.Controls.Add(Me.Label24)
        Me.Panel8.Controls.Add(Me.txtdir)
        Me.Panel8.Controls.Add(Me.Label25)
        Me.Panel8.Controls.Add(Me.txtmail)
        Me.Panel8.Controls.Add(Me.LinkLabel2)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Name = "Panel8"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.LinkLabel2.Size = New System.Drawing.Size(150, 17)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Text = "2. Proveedor"
        '
        'LblSaldoFavProveedor
        '
        Me.LblSaldoFavProveedor.Location = New System.Drawing.Point(600, 0)
        Me.LblSaldoFavProveedor.Size = New System.Drawing.Size(186, 17)
        Me.LblSaldoFavProveedor.Name = "LblSaldoFavProveedor"
        Me.LblSaldoFavProveedor.Text = "0"
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(3, 17)
        Me.Button10.Size = New System.Drawing.Size(106, 25)
        Me.Button10.Name = "Button10"
        Me.Button10.Text = "Proveedores..."
        '
        'txtidprov
        '
        Me.txtidprov.Location = New System.Drawing.Point(111, 18)
        Me.txtidprov.Size = New System.Drawing.Size(30, 23)
        Me.txtidprov.Name = "txtidprov"
        '
        'txtprov
        '
        Me.txtprov.Location = New System.Drawing.Point(143, 18)
        Me.txtprov.Size = New System.Drawing.Size(162, 23)
        Me.txtprov.Name = "txtprov"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(309, 21)
        Me.Label19.Size = New System.Drawing.Size(30, 17)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "RIF"
        '
        'txtrifprov
        '
        Me.txtrifprov.Location = New System.Drawing.Point(341, 18)
        Me.txtrifprov.Size = New System.Drawing.Size(86, 23)
        Me.txtrifprov.Name = "txtrifprov"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(431, 21)
        Me.Label18.Size = New System.Drawing.Size(28, 17)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Tel."
        '
        'txttelef
        '
        Me.txttelef.Location = New System.Drawing.Point(461, 18)
        Me.txttelef.Size = New System.Drawing.Size(80, 23)
        Me.txttelef.Name = "txttelef"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(545, 21)
        Me.Label24.Size = New System.Drawing.Size(28, 17)
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "Dir."
        '
        'txtdir
        '
        Me.txtdir.Location = New System.Drawing.Point(575, 18)
        Me.txtdir.Size = New System.Drawing.Size(90, 23)
        Me.txtdir.Name = "txtdir"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(669, 21)
        Me.Label25.Size = New System.Drawing.Size(44, 17)
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "Correo"
        '
        'txtmail
        '
        Me.txtmail.Location = New System.Drawing.Point(715, 18)
        Me.txtmail.Size = New System.Drawing.Size(72, 23)
        Me.txtmail.Name = "txtmail"
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Label14)
        Me.Panel9.Controls.Add(Me.cmbtipodoc)
        Me.Panel9.Controls.Add(Me.Label126)
        Me.Panel9.Controls.Add(Me.cmbambito)
        Me.Panel9.Controls.Add(Me.Label164)
        Me.Panel9.Controls.Add(Me.cmbcondicion)
        Me.Panel9.Controls.Add(Me.Label13)
        Me.Panel9.Controls.Add(Me.txtnumfac)
        Me.Panel9.Controls.Add(Me.Label12)
        Me.Panel9.Controls.Add(Me.txtcontrol)
        Me.Panel9.Controls.Add(Me.Label171)
        Me.Panel9.Controls.Add(Me.txtna)
        Me.Panel9.Controls.Add(Me.Label127)
        Me.Panel9.Controls.Add(Me.txtdateemite)
        Me.Panel9.Controls.Add(Me.Label95)
        Me.Panel9.Controls.Add(Me.txtdatevence)
        Me.Panel9.Controls.Add(Me.Label170)
        Me.Panel9.Controls.Add(Me.txtdateaplica)
        Me.Panel9.Controls.Add(Me.PictureBox3)
        Me.Panel9.Controls.Add(Me.Label172)
        Me.Panel9.Controls.Add(Me.cmbtipomenda)
        Me.Panel9.Controls.Add(Me.Label74)
        Me.Panel9.Controls.Add(Me.txttasacambio)
        Me.Panel9.Controls.Add(Me.Label162)
        Me.Panel9.Controls.Add(Me.Label124)
        Me.Panel9.Controls.Add(Me.cmbDefinitionDeuda)
        Me.Panel9.Controls.Add(Me.Label207)
        Me.Panel9.Controls.Add(Me.txtnvinculotne)
        Me.Panel9.Controls.Add(Me.Label173)
        Me.Panel9.Controls.Add(Me.Label26)
        Me.Panel9.Controls.Add(Me.Label11)
        Me.Panel9.Controls.Add(Me.LinkLabel3)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Name = "Panel9"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.LinkLabel3.Size = New System.Drawing.Size(150, 17)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Text = "3. Documento"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(3, 21)
        Me.Label14.Size = New System.Drawing.Size(116, 17)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Tipo Documento"
        '
        'cmbtipodoc
        '
        Me.cmbtipodoc.Location = New System.Drawing.Point(121, 18)
        Me.cmbtipodoc.Size = New System.Drawing.Size(136, 21)
        Me.cmbtipodoc.Name = "cmbtipodoc"
        Me.cmbtipodoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label126
        '
        Me.Label126.Location = New System.Drawing.Point(263, 21)
        Me.Label126.Size = New System.Drawing.Size(112, 17)
        Me.Label126.Name = "Label126"
        Me.Label126.Text = "Ámbito"
        '
        'cmbambito
        '
        Me.cmbambito.Location = New System.Drawing.Point(377, 18)
        Me.cmbambito.Size = New System.Drawing.Size(136, 21)
        Me.cmbambito.Name = "cmbambito"
        '
        'Label164
        '
        Me.Label164.Location = New System.Drawing.Point(523, 21)
        Me.Label164.Size = New System.Drawing.Size(132, 17)
        Me.Label164.Name = "Label164"
        Me.Label164.Text = "Condición"
        '
        'cmbcondicion
        '
        Me.cmbcondicion.Location = New System.Drawing.Point(657, 18)
        Me.cmbcondicion.Size = New System.Drawing.Size(128, 21)
        Me.cmbcondicion.Name = "cmbcondicion"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(3, 49)
        Me.Label13.Size = New System.Drawing.Size(116, 17)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Factura"
        '
        'txtnumfac
        '
        Me.txtnumfac.Location = New System.Drawing.Point(121, 46)
        Me.txtnumfac.Size = New System.Drawing.Size(136, 23)
        Me.txtnumfac.Name = "txtnumfac"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(263, 49)
        Me.Label12.Size = New System.Drawing.Size(112, 17)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Nro. Control"
        '
        'txtcontrol
        '
        Me.txtcontrol.Location = New System.Drawing.Point(377, 46)
        Me.txtcontrol.Size = New System.Drawing.Size(136, 23)
        Me.txtcontrol.Name = "txtcontrol"
        '
        'Label171
        '
        Me.Label171.Location = New System.Drawing.Point(523, 49)
        Me.Label171.Size = New System.Drawing.Size(132, 17)
        Me.Label171.Name = "Label171"
        Me.Label171.Text = "Doc. Afectado"
        '
        'txtna
        '
        Me.txtna.Location = New System.Drawing.Point(657, 46)
        Me.txtna.Size = New System.Drawing.Size(128, 23)
        Me.txtna.Name = "txtna"
        '
        'Label127
        '
        Me.Label127.Location = New System.Drawing.Point(3, 77)
        Me.Label127.Size = New System.Drawing.Size(116, 17)
        Me.Label127.Name = "Label127"
        Me.Label127.Text = "Fecha de Emisión"
        '
        'txtdateemite
        '
        Me.txtdateemite.Location = New System.Drawing.Point(121, 74)
        Me.txtdateemite.Size = New System.Drawing.Size(136, 23)
        Me.txtdateemite.Name = "txtdateemite"
        Me.txtdateemite.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label95
        '
        Me.Label95.Location = New System.Drawing.Point(263, 77)
        Me.Label95.Size = New System.Drawing.Size(112, 17)
        Me.Label95.Name = "Label95"
        Me.Label95.Text = "Vencimiento"
        '
        'txtdatevence
        '
        Me.txtdatevence.Location = New System.Drawing.Point(377, 74)
        Me.txtdatevence.Size = New System.Drawing.Size(136, 23)
        Me.txtdatevence.Name = "txtdatevence"
        Me.txtdatevence.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label170
        '
        Me.Label170.Location = New System.Drawing.Point(523, 77)
        Me.Label170.Size = New System.Drawing.Size(132, 17)
        Me.Label170.Name = "Label170"
        Me.Label170.Text = "Registro"
        '
        'txtdateaplica
        '
        Me.txtdateaplica.Location = New System.Drawing.Point(657, 74)
        Me.txtdateaplica.Size = New System.Drawing.Size(104, 23)
        Me.txtdateaplica.Name = "txtdateaplica"
        Me.txtdateaplica.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(765, 76)
        Me.PictureBox3.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox3.Name = "PictureBox3"
        '
        'Label172
        '
        Me.Label172.Location = New System.Drawing.Point(3, 105)
        Me.Label172.Size = New System.Drawing.Size(116, 17)
        Me.Label172.Name = "Label172"
        Me.Label172.Text = "Moneda"
        '
        'cmbtipomenda
        '
        Me.cmbtipomenda.Location = New System.Drawing.Point(121, 102)
        Me.cmbtipomenda.Size = New System.Drawing.Size(136, 21)
        Me.cmbtipomenda.Name = "cmbtipomenda"
        '
        'Label74
        '
        Me.Label74.Location = New System.Drawing.Point(263, 105)
        Me.Label74.Size = New System.Drawing.Size(112, 17)
        Me.Label74.Name = "Label74"
        Me.Label74.Text = "Tasa de Cambio"
        '
        'txttasacambio
        '
        Me.txttasacambio.Location = New System.Drawing.Point(377, 102)
        Me.txttasacambio.Size = New System.Drawing.Size(100, 23)
        Me.txttasacambio.Name = "txttasacambio"
        Me.txttasacambio.Text = "0"
        '
        'Label162
        '
        Me.Label162.Location = New System.Drawing.Point(479, 105)
        Me.Label162.Size = New System.Drawing.Size(38, 17)
        Me.Label162.Name = "Label162"
        Me.Label162.Text = "Bs"
        '
        'Label124
        '
        Me.Label124.Location = New System.Drawing.Point(523, 105)
        Me.Label124.Size = New System.Drawing.Size(132, 17)
        Me.Label124.Name = "Label124"
        Me.Label124.Text = "Moneda de Deuda"
        '
        'cmbDefinitionDeuda
        '
        Me.cmbDefinitionDeuda.Location = New System.Drawing.Point(657, 102)
        Me.cmbDefinitionDeuda.Size = New System.Drawing.Size(128, 21)
        Me.cmbDefinitionDeuda.Name = "cmbDefinitionDeuda"
        '
        'Label207
        '
        Me.Label207.Location = New System.Drawing.Point(3, 133)
        Me.Label207.Size = New System.Drawing.Size(256, 17)
        Me.Label207.Name = "Label207"
        Me.Label207.Text = "Vinculado a Nota de Entrega"
        '
        'txtnvinculotne
        '
        Me.txtnvinculotne.Location = New System.Drawing.Point(263, 130)
        Me.txtnvinculotne.Size = New System.Drawing.Size(136, 23)
        Me.txtnvinculotne.Name = "txtnvinculotne"
        '
        'Label173
        '
        Me.Label173.Location = New System.Drawing.Point(409, 133)
        Me.Label173.Size = New System.Drawing.Size(30, 17)
        Me.Label173.Name = "Label173"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(443, 133)
        Me.Label26.Size = New System.Drawing.Size(30, 17)
        Me.Label26.Name = "Label26"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(477, 133)
        Me.Label11.Size = New System.Drawing.Size(30, 17)
        Me.Label11.Name = "Label11"
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Label90)
        Me.Panel10.Controls.Add(Me.txtdesc1)
        Me.Panel10.Controls.Add(Me.txtdesc2)
        Me.Panel10.Controls.Add(Me.txtdesc3)
        Me.Panel10.Controls.Add(Me.Label16)
        Me.Panel10.Controls.Add(Me.txtrec)
        Me.Panel10.Controls.Add(Me.Label21)
        Me.Panel10.Controls.Add(Me.Label22)
        Me.Panel10.Controls.Add(Me.Label188)
        Me.Panel10.Controls.Add(Me.Label189)
        Me.Panel10.Controls.Add(Me.Label9)
        Me.Panel10.Controls.Add(Me.Label187)
        Me.Panel10.Controls.Add(Me.Label144)
        Me.Panel10.Controls.Add(Me.LinkLabel5)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Name = "Panel10"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.LinkLabel5.Size = New System.Drawing.Size(150, 17)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Text = "4. Descuentos y Recargos"
        '
        'Label90
        '
        Me.Label90.Location = New System.Drawing.Point(3, 19)
        Me.Label90.Size = New System.Drawing.Size(248, 17)
        Me.Label90.Name = "Label90"
        Me.Label90.Text = "Descuentos %"
        '
        'txtdesc1
        '
        Me.txtdesc1.Location = New System.Drawing.Point(3, 36)
        Me.txtdesc1.Size = New System.Drawing.Size(80, 23)
        Me.txtdesc1.Name = "txtdesc1"
        Me.txtdesc1.Text = "0"
        '
        'txtdesc2
        '
        Me.txtdesc2.Location = New System.Drawing.Point(87, 36)
        Me.txtdesc2.Size = New System.Drawing.Size(80, 23)
        Me.txtdesc2.Name = "txtdesc2"
        Me.txtdesc2.Text = "0"
        '
        'txtdesc3
        '
        Me.txtdesc3.Location = New System.Drawing.Point(171, 36)
        Me.txtdesc3.Size = New System.Drawing.Size(80, 23)
        Me.txtdesc3.Name = "txtdesc3"
        Me.txtdesc3.Text = "0"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(263, 19)
        Me.Label16.Size = New System.Drawing.Size(100, 17)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Recargo %"
        '
        'txtrec
        '
        Me.txtrec.Location = New System.Drawing.Point(263, 36)
        Me.txtrec.Size = New System.Drawing.Size(80, 23)
        Me.txtrec.Name = "txtrec"
        Me.txtrec.Text = "0"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(380, 39)
        Me.Label21.Size = New System.Drawing.Size(36, 17)
        Me.Label21.Name = "Label21"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(420, 39)
        Me.Label22.Size = New System.Drawing.Size(36, 17)
        Me.Label22.Name = "Label22"
        '
        'Label188
        '
        Me.Label188.Location = New System.Drawing.Point(460, 39)
        Me.Label188.Size = New System.Drawing.Size(36, 17)
        Me.Label188.Name = "Label188"
        '
        'Label189
        '
        Me.Label189.Location = New System.Drawing.Point(500, 39)
        Me.Label189.Size = New System.Drawing.Size(36, 17)
        Me.Label189.Name = "Label189"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(540, 39)
        Me.Label9.Size = New System.Drawing.Size(36, 17)
        Me.Label9.Name = "Label9"
        '
        'Label187
        '
        Me.Label187.Location = New System.Drawing.Point(580, 39)
        Me.Label187.Size = New System.Drawing.Size(36, 17)
        Me.Label187.Name = "Label187"
        '
        'Label144
        '
        Me.Label144.Location = New System.Drawing.Point(620, 39)
        Me.Label144.Size = New System.Drawing.Size(36, 17)
        Me.Label144.Name = "Label144"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label76)
        Me.Panel4.Controls.Add(Me.Label29)
        Me.Panel4.Controls.Add(Me.Label49)
        Me.Panel4.Controls.Add(Me.linklabelbase)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Name = "Panel4"
        '
        'linklabelbase
        '
        Me.linklabelbase.Dock = System.Windows.Forms.DockStyle.Top
        Me.linklabelbase.Size = New System.Drawing.Size(150, 17)
        Me.linklabelbase.Name = "linklabelbase"
        Me.linklabelbase.Text = "5. Descuentos sobre Bases Imponibles"
        '
        'Label76
        '
        Me.Label76.Location = New System.Drawing.Point(3, 20)
        Me.Label76.Size = New System.Drawing.Size(780, 20)
        Me.Label76.Name = "Label76"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(3, 42)
        Me.Label29.Size = New System.Drawing.Size(780, 20)
        Me.Label29.Name = "Label29"
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(3, 62)
        Me.Label49.Size = New System.Drawing.Size(780, 20)
        Me.Label49.Name = "Label49"
        '
        'Column48
        '
        Me.Column48.Name = "Column48"
        Me.Column48.HeaderText = "Column"
        '
        'Column62
        '
        Me.Column62.Name = "Column62"
        Me.Column62.HeaderText = "Column"
        '
        'Column63
        '
        Me.Column63.Name = "Column63"
        Me.Column63.HeaderText = "Column"
        '
        'Column64
        '
        Me.Column64.Name = "Column64"
        Me.Column64.HeaderText = "Column"

    End Sub

End Class
