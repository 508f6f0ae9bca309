Partial Class compraspro
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        '
        Me.txtdesc3.Location = New System.Drawing.Point(8, 90)
        Me.txtdesc3.Size = New System.Drawing.Size(150, 20)
        Me.txtdesc3.Name = "txtdesc3"
        Me.txtdesc3.Text = "0"
        '
        'txtdesc1
        '
        Me.txtdesc1.Location = New System.Drawing.Point(168, 90)
        Me.txtdesc1.Size = New System.Drawing.Size(150, 20)
        Me.txtdesc1.Name = "txtdesc1"
        Me.txtdesc1.Text = "0"
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Label124)
        Me.Panel9.Controls.Add(Me.Label207)
        Me.Panel9.Controls.Add(Me.txtnvinculotne)
        Me.Panel9.Controls.Add(Me.txtdateaplica)
        Me.Panel9.Controls.Add(Me.Label162)
        Me.Panel9.Controls.Add(Me.Label173)
        Me.Panel9.Controls.Add(Me.Label172)
        Me.Panel9.Controls.Add(Me.Label14)
        Me.Panel9.Controls.Add(Me.txttasacambio)
        Me.Panel9.Controls.Add(Me.Label74)
        Me.Panel9.Controls.Add(Me.Label26)
        Me.Panel9.Controls.Add(Me.cmbtipomenda)
        Me.Panel9.Controls.Add(Me.Label13)
        Me.Panel9.Controls.Add(Me.txtna)
        Me.Panel9.Controls.Add(Me.Label171)
        Me.Panel9.Controls.Add(Me.txtnumfac)
        Me.Panel9.Controls.Add(Me.PictureBox3)
        Me.Panel9.Controls.Add(Me.txtcontrol)
        Me.Panel9.Controls.Add(Me.Label12)
        Me.Panel9.Controls.Add(Me.Label11)
        Me.Panel9.Controls.Add(Me.Label95)
        Me.Panel9.Controls.Add(Me.Label170)
        Me.Panel9.Controls.Add(Me.Label164)
        Me.Panel9.Controls.Add(Me.txtdatevence)
        Me.Panel9.Controls.Add(Me.cmbcondicion)
        Me.Panel9.Controls.Add(Me.txtdateemite)
        Me.Panel9.Controls.Add(Me.Label127)
        Me.Panel9.Controls.Add(Me.cmbambito)
        Me.Panel9.Controls.Add(Me.Label126)
        Me.Panel9.Controls.Add(Me.cmbtipodoc)
        Me.Panel9.Controls.Add(Me.LinkLabel3)
        Me.Panel9.AutoScroll = True
        Me.Panel9.Location = New System.Drawing.Point(8, 641)
        Me.Panel9.Size = New System.Drawing.Size(656, 238)
        Me.Panel9.Name = "Panel9"
        '
        'Label124
        '
        Me.Label124.Location = New System.Drawing.Point(8, 6)
        Me.Label124.Size = New System.Drawing.Size(150, 20)
        Me.Label124.Name = "Label124"
        '
        'Label207
        '
        Me.Label207.Location = New System.Drawing.Point(168, 6)
        Me.Label207.Size = New System.Drawing.Size(150, 20)
        Me.Label207.Name = "Label207"
        '
        'txtnvinculotne
        '
        Me.txtnvinculotne.Location = New System.Drawing.Point(328, 6)
        Me.txtnvinculotne.Size = New System.Drawing.Size(150, 20)
        Me.txtnvinculotne.Name = "txtnvinculotne"
        '
        'txtdateaplica
        '
        Me.txtdateaplica.Location = New System.Drawing.Point(8, 34)
        Me.txtdateaplica.Size = New System.Drawing.Size(150, 20)
        Me.txtdateaplica.Name = "txtdateaplica"
        Me.txtdateaplica.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label162
        '
        Me.Label162.Location = New System.Drawing.Point(488, 6)
        Me.Label162.Size = New System.Drawing.Size(150, 20)
        Me.Label162.Name = "Label162"
        Me.Label162.Text = "Bs"
        '
        'Label173
        '
        Me.Label173.Location = New System.Drawing.Point(168, 34)
        Me.Label173.Size = New System.Drawing.Size(150, 20)
        Me.Label173.Name = "Label173"
        '
        'Label172
        '
        Me.Label172.Location = New System.Drawing.Point(328, 34)
        Me.Label172.Size = New System.Drawing.Size(150, 20)
        Me.Label172.Name = "Label172"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(488, 34)
        Me.Label14.Size = New System.Drawing.Size(150, 20)
        Me.Label14.Name = "Label14"
        '
        'txttasacambio
        '
        Me.txttasacambio.Location = New System.Drawing.Point(168, 62)
        Me.txttasacambio.Size = New System.Drawing.Size(150, 20)
        Me.txttasacambio.Name = "txttasacambio"
        Me.txttasacambio.Text = "0"
        '
        'Label74
        '
        Me.Label74.Location = New System.Drawing.Point(8, 62)
        Me.Label74.Size = New System.Drawing.Size(150, 20)
        Me.Label74.Name = "Label74"
        Me.Label74.Text = "Tasa de Cambio"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(328, 62)
        Me.Label26.Size = New System.Drawing.Size(150, 20)
        Me.Label26.Name = "Label26"
        '
        'cmbtipomenda
        '
        Me.cmbtipomenda.Location = New System.Drawing.Point(8, 90)
        Me.cmbtipomenda.Size = New System.Drawing.Size(150, 21)
        Me.cmbtipomenda.Name = "cmbtipomenda"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(488, 62)
        Me.Label13.Size = New System.Drawing.Size(150, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Factura"
        '
        'txtna
        '
        Me.txtna.Location = New System.Drawing.Point(328, 90)
        Me.txtna.Size = New System.Drawing.Size(150, 20)
        Me.txtna.Name = "txtna"
        '
        'Label171
        '
        Me.Label171.Location = New System.Drawing.Point(168, 90)
        Me.Label171.Size = New System.Drawing.Size(150, 20)
        Me.Label171.Name = "Label171"
        Me.Label171.Text = "Doc. Afectado"
        '
        'txtnumfac
        '
        Me.txtnumfac.Location = New System.Drawing.Point(488, 90)
        Me.txtnumfac.Size = New System.Drawing.Size(150, 20)
        Me.txtnumfac.Name = "txtnumfac"
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(8, 118)
        Me.PictureBox3.Size = New System.Drawing.Size(150, 60)
        Me.PictureBox3.Name = "PictureBox3"
        '
        'txtcontrol
        '
        Me.txtcontrol.Location = New System.Drawing.Point(328, 118)
        Me.txtcontrol.Size = New System.Drawing.Size(150, 20)
        Me.txtcontrol.Name = "txtcontrol"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(168, 118)
        Me.Label12.Size = New System.Drawing.Size(150, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Nro. Control"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(488, 118)
        Me.Label11.Size = New System.Drawing.Size(150, 20)
        Me.Label11.Name = "Label11"
        '
        'Label95
        '
        Me.Label95.Location = New System.Drawing.Point(8, 146)
        Me.Label95.Size = New System.Drawing.Size(150, 20)
        Me.Label95.Name = "Label95"
        '
        'Label170
        '
        Me.Label170.Location = New System.Drawing.Point(168, 146)
        Me.Label170.Size = New System.Drawing.Size(150, 20)
        Me.Label170.Name = "Label170"
        '
        'Label164
        '
        Me.Label164.Location = New System.Drawing.Point(328, 146)
        Me.Label164.Size = New System.Drawing.Size(150, 20)
        Me.Label164.Name = "Label164"
        '
        'txtdatevence
        '
        Me.txtdatevence.Location = New System.Drawing.Point(488, 146)
        Me.txtdatevence.Size = New System.Drawing.Size(150, 20)
        Me.txtdatevence.Name = "txtdatevence"
        Me.txtdatevence.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'cmbcondicion
        '
        Me.cmbcondicion.Location = New System.Drawing.Point(8, 174)
        Me.cmbcondicion.Size = New System.Drawing.Size(150, 21)
        Me.cmbcondicion.Name = "cmbcondicion"
        '
        'txtdateemite
        '
        Me.txtdateemite.Location = New System.Drawing.Point(328, 174)
        Me.txtdateemite.Size = New System.Drawing.Size(150, 20)
        Me.txtdateemite.Name = "txtdateemite"
        Me.txtdateemite.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label127
        '
        Me.Label127.Location = New System.Drawing.Point(168, 174)
        Me.Label127.Size = New System.Drawing.Size(150, 20)
        Me.Label127.Name = "Label127"
        Me.Label127.Text = "Fecha de Emisión"
        '
        'cmbambito
        '
        Me.cmbambito.Location = New System.Drawing.Point(8, 202)
        Me.cmbambito.Size = New System.Drawing.Size(150, 21)
        Me.cmbambito.Name = "cmbambito"
        '
        'Label126
        '
        Me.Label126.Location = New System.Drawing.Point(488, 174)
        Me.Label126.Size = New System.Drawing.Size(150, 20)
        Me.Label126.Name = "Label126"
        Me.Label126.Text = "Ámbito"
        '
        'cmbtipodoc
        '
        Me.cmbtipodoc.Location = New System.Drawing.Point(168, 202)
        Me.cmbtipodoc.Size = New System.Drawing.Size(150, 21)
        Me.cmbtipodoc.Name = "cmbtipodoc"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.Location = New System.Drawing.Point(328, 202)
        Me.LinkLabel3.Size = New System.Drawing.Size(150, 20)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Text = "3. Documento"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.txttelef)
        Me.Panel8.Controls.Add(Me.txtdir)
        Me.Panel8.Controls.Add(Me.txtmail)
        Me.Panel8.Controls.Add(Me.LinkLabel2)
        Me.Panel8.Controls.Add(Me.txtprov)
        Me.Panel8.Controls.Add(Me.txtrifprov)
        Me.Panel8.Controls.Add(Me.Button10)
        Me.Panel8.Controls.Add(Me.Label18)
        Me.Panel8.Controls.Add(Me.txtidprov)
        Me.Panel8.Controls.Add(Me.Label19)
        Me.Panel8.AutoScroll = True
        Me.Panel8.Location = New System.Drawing.Point(8, 885)
        Me.Panel8.Size = New System.Drawing.Size(656, 98)
        Me.Panel8.Name = "Panel8"
        '
        'txttelef
        '
        Me.txttelef.Location = New System.Drawing.Point(8, 6)
        Me.txttelef.Size = New System.Drawing.Size(150, 20)
        Me.txttelef.Name = "txttelef"
        '
        'txtdir
        '
        Me.txtdir.Location = New System.Drawing.Point(168, 6)
        Me.txtdir.Size = New System.Drawing.Size(150, 20)
        Me.txtdir.Name = "txtdir"
        '
        'txtmail
        '
        Me.txtmail.Location = New System.Drawing.Point(328, 6)
        Me.txtmail.Size = New System.Drawing.Size(150, 20)
        Me.txtmail.Name = "txtmail"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.Location = New System.Drawing.Point(488, 6)
        Me.LinkLabel2.Size = New System.Drawing.Size(150, 20)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Text = "2. Proveedor"
        '
        'txtprov
        '
        Me.txtprov.Location = New System.Drawing.Point(8, 34)
        Me.txtprov.Size = New System.Drawing.Size(150, 20)
        Me.txtprov.Name = "txtprov"
        '
        'txtrifprov
        '
        Me.txtrifprov.Location = New System.Drawing.Point(168, 34)
        Me.txtrifprov.Size = New System.Drawing.Size(150, 20)
        Me.txtrifprov.Name = "txtrifprov"
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(328, 34)
        Me.Button10.Size = New System.Drawing.Size(150, 26)
        Me.Button10.Name = "Button10"
        Me.Button10.Text = "Proveedores..."
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(488, 34)
        Me.Label18.Size = New System.Drawing.Size(150, 20)
        Me.Label18.Name = "Label18"
        '
        'txtidprov
        '
        Me.txtidprov.Location = New System.Drawing.Point(168, 62)
        Me.txtidprov.Size = New System.Drawing.Size(150, 20)
        Me.txtidprov.Name = "txtidprov"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 62)
        Me.Label19.Size = New System.Drawing.Size(150, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "RIF"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.lblocreg)
        Me.Panel6.Controls.Add(Me.lblhora)
        Me.Panel6.AutoScroll = True
        Me.Panel6.Location = New System.Drawing.Point(8, 989)
        Me.Panel6.Size = New System.Drawing.Size(656, 60)
        Me.Panel6.Name = "Panel6"
        '
        'lblocreg
        '
        Me.lblocreg.Location = New System.Drawing.Point(8, 6)
        Me.lblocreg.Size = New System.Drawing.Size(150, 20)
        Me.lblocreg.Name = "lblocreg"
        Me.lblocreg.Text = "0"
        '
        'lblhora
        '
        Me.lblhora.Location = New System.Drawing.Point(168, 6)
        Me.lblhora.Size = New System.Drawing.Size(150, 20)
        Me.lblhora.Name = "lblhora"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label209)
        Me.GroupBox1.Controls.Add(Me.PictureBox7)
        Me.GroupBox1.Controls.Add(Me.Label211)
        Me.GroupBox1.Controls.Add(Me.Txtigtf)
        Me.GroupBox1.Controls.Add(Me.TextBox3)
        Me.GroupBox1.Controls.Add(Me.TextBox6)
        Me.GroupBox1.Controls.Add(Me.Label215)
        Me.GroupBox1.Controls.Add(Me.Label217)
        Me.GroupBox1.Controls.Add(Me.Label216)
        Me.GroupBox1.Controls.Add(Me.Label214)
        Me.GroupBox1.Controls.Add(Me.TxtFiltro)
        Me.GroupBox1.Controls.Add(Me.LblPagadoDev)
        Me.GroupBox1.Controls.Add(Me.LblFalta)
        Me.GroupBox1.Controls.Add(Me.LblSaldoFavProveedor)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Text = "Otros Impuestos"
        '
        'Label217
        '
        Me.Label217.Name = "Label217"
        '
        'Label216
        '
        Me.Label216.Name = "Label216"
        '
        'Label214
        '
        Me.Label214.Name = "Label214"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.MostrarSoloProductosComprometidosToolStripMenuItem, Me.MostrarSoloProductosPorVencerseOVencidosToolStripMenuItem, Me.ToolStripMenuItem6})
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Text = "Filtrar"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "Sin Filtrar"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Text = "Por Proveedor"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Text = "Por Documento"
        '
        'MostrarSoloProductosComprometidosToolStripMenuItem
        '
        Me.MostrarSoloProductosComprometidosToolStripMenuItem.Name = "MostrarSoloProductosComprometidosToolStripMenuItem"
        Me.MostrarSoloProductosComprometidosToolStripMenuItem.Text = "Por Control"
        '
        'MostrarSoloProductosPorVencerseOVencidosToolStripMenuItem
        '
        Me.MostrarSoloProductosPorVencerseOVencidosToolStripMenuItem.Name = "MostrarSoloProductosPorVencerseOVencidosToolStripMenuItem"
        Me.MostrarSoloProductosPorVencerseOVencidosToolStripMenuItem.Text = "Por Duplicidad"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Text = "Por Referencia"
        '
        'LbFiltro
        '
        Me.LbFiltro.Name = "LbFiltro"
        Me.LbFiltro.Text = "Sin Filtrar"
        '
        'TxtFiltro
        '
        Me.TxtFiltro.Name = "TxtFiltro"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        '
        'LblPagadoDev
        '
        Me.LblPagadoDev.Name = "LblPagadoDev"
        '
        'LblFalta
        '
        Me.LblFalta.Name = "LblFalta"
        '
        'LblSaldoFavProveedor
        '
        Me.LblSaldoFavProveedor.Name = "LblSaldoFavProveedor"
        Me.LblSaldoFavProveedor.Text = "0"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Location = New System.Drawing.Point(8, 1055)
        Me.Panel1.Size = New System.Drawing.Size(656, 60)
        Me.Panel1.Name = "Panel1"
        '
        'Panel13
        '
        Me.Panel13.AutoScroll = True
        Me.Panel13.Name = "Panel13"
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 4
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel10.RowCount = 0
        Me.TableLayoutPanel10.AutoScroll = True
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.ColumnCount = 4
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel13.RowCount = 0
        Me.TableLayoutPanel13.AutoScroll = True
        Me.TableLayoutPanel13.Location = New System.Drawing.Point(8, 1121)
        Me.TableLayoutPanel13.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.ColumnCount = 4
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel12.RowCount = 0
        Me.TableLayoutPanel12.AutoScroll = True
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(8, 1187)
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.ColumnCount = 4
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel14.RowCount = 1
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel14.Controls.Add(Me.Label223, 0, 0)
        Me.TableLayoutPanel14.AutoScroll = True
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(8, 1253)
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        '
        'Label223
        '
        Me.Label223.Size = New System.Drawing.Size(150, 20)
        Me.Label223.Name = "Label223"
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 4
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel15.RowCount = 0
        Me.TableLayoutPanel15.AutoScroll = True
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(8, 1319)
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        '
        'TableLayoutPanel17
        '
        Me.TableLayoutPanel17.ColumnCount = 4
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel17.RowCount = 0
        Me.TableLayoutPanel17.AutoScroll = True
        Me.TableLayoutPanel17.Location = New System.Drawing.Point(8, 1385)
        Me.TableLayoutPanel17.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        '
        'TableLayoutPanel18
        '
        Me.TableLayoutPanel18.ColumnCount = 4
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel18.RowCount = 0
        Me.TableLayoutPanel18.AutoScroll = True
        Me.TableLayoutPanel18.Name = "TableLayoutPanel18"
        '
        'TableLayoutPanel23
        '
        Me.TableLayoutPanel23.ColumnCount = 4
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel23.RowCount = 1
        Me.TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel23.Controls.Add(Me.Label243, 0, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.Label239, 1, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.Label240, 2, 0)
        Me.TableLayoutPanel23.AutoScroll = True
        Me.TableLayoutPanel23.Location = New System.Drawing.Point(8, 1451)
        Me.TableLayoutPanel23.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel23.Name = "TableLayoutPanel23"
        '
        'Label243
        '
        Me.Label243.Size = New System.Drawing.Size(150, 20)
        Me.Label243.Name = "Label243"
        '
        'Label239
        '
        Me.Label239.Size = New System.Drawing.Size(150, 20)
        Me.Label239.Name = "Label239"
        '
        'Label240
        '
        Me.Label240.Size = New System.Drawing.Size(150, 20)
        Me.Label240.Name = "Label240"
        '
        'TableLayoutPanel19
        '
        Me.TableLayoutPanel19.ColumnCount = 4
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel19.RowCount = 1
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel19.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.lblref, 1, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.Label97, 2, 0)
        Me.TableLayoutPanel19.AutoScroll = True
        Me.TableLayoutPanel19.Location = New System.Drawing.Point(8, 1517)
        Me.TableLayoutPanel19.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        '
        'Label8
        '
        Me.Label8.Size = New System.Drawing.Size(150, 20)
        Me.Label8.Name = "Label8"
        '
        'lblref
        '
        Me.lblref.Size = New System.Drawing.Size(150, 20)
        Me.lblref.Name = "lblref"
        '
        'Label97
        '
        Me.Label97.Size = New System.Drawing.Size(150, 20)
        Me.Label97.Name = "Label97"
        '
        'Label148
        '
        Me.Label148.Name = "Label148"
        '
        'TableLayoutPanel34
        '
        Me.TableLayoutPanel34.ColumnCount = 4
        Me.TableLayoutPanel34.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel34.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel34.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel34.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel34.RowCount = 1
        Me.TableLayoutPanel34.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel34.Controls.Add(Me.txttipo, 0, 0)
        Me.TableLayoutPanel34.AutoScroll = True
        Me.TableLayoutPanel34.Location = New System.Drawing.Point(8, 1583)
        Me.TableLayoutPanel34.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel34.Name = "TableLayoutPanel34"
        '
        'txttipo
        '
        Me.txttipo.Size = New System.Drawing.Size(150, 20)
        Me.txttipo.Name = "txttipo"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Text = "Salir"
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContadoToolStripMenuItem, Me.CréditoToolStripMenuItem, Me.TodasToolStripMenuItem})
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Text = "Condición"
        '
        'ContadoToolStripMenuItem
        '
        Me.ContadoToolStripMenuItem.Name = "ContadoToolStripMenuItem"
        Me.ContadoToolStripMenuItem.Text = "Contado"
        '
        'CréditoToolStripMenuItem
        '
        Me.CréditoToolStripMenuItem.Name = "CréditoToolStripMenuItem"
        Me.CréditoToolStripMenuItem.Text = "Crédito"
        '
        'TodasToolStripMenuItem
        '
        Me.TodasToolStripMenuItem.Name = "TodasToolStripMenuItem"
        Me.TodasToolStripMenuItem.Text = "Todas"
        '
        'lblContadoCredito
        '
        Me.lblContadoCredito.Name = "lblContadoCredito"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label76)
        Me.Panel4.Controls.Add(Me.Label29)
        Me.Panel4.Controls.Add(Me.Label49)
        Me.Panel4.Controls.Add(Me.linklabelbase)
        Me.Panel4.Controls.Add(Me.cmbDefinitionDeuda)
        Me.Panel4.AutoScroll = True
        Me.Panel4.Location = New System.Drawing.Point(8, 1649)
        Me.Panel4.Size = New System.Drawing.Size(656, 70)
        Me.Panel4.Name = "Panel4"
        '
        'Label76
        '
        Me.Label76.Location = New System.Drawing.Point(8, 6)
        Me.Label76.Size = New System.Drawing.Size(150, 20)
        Me.Label76.Name = "Label76"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(168, 6)
        Me.Label29.Size = New System.Drawing.Size(150, 20)
        Me.Label29.Name = "Label29"
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(328, 6)
        Me.Label49.Size = New System.Drawing.Size(150, 20)
        Me.Label49.Name = "Label49"
        '
        'linklabelbase
        '
        Me.linklabelbase.Location = New System.Drawing.Point(488, 6)
        Me.linklabelbase.Size = New System.Drawing.Size(150, 20)
        Me.linklabelbase.Name = "linklabelbase"
        Me.linklabelbase.Text = "Descuentos sobre Bases Imponibles"
        '
        'cmbDefinitionDeuda
        '
        Me.cmbDefinitionDeuda.Location = New System.Drawing.Point(8, 34)
        Me.cmbDefinitionDeuda.Size = New System.Drawing.Size(150, 21)
        Me.cmbDefinitionDeuda.Name = "cmbDefinitionDeuda"

    End Sub

End Class
