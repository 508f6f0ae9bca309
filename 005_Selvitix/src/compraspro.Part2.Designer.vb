Partial Class compraspro
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.txtsearch)
        Me.TabPage1.Controls.Add(Me.date1)
        Me.TabPage1.Controls.Add(Me.TabC2)
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Size = New System.Drawing.Size(732, 648)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Compra"
        '
        'btnagregaprod
        '
        Me.btnagregaprod.Name = "btnagregaprod"
        Me.btnagregaprod.Text = "Agregar Producto"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(8, 6)
        Me.Button2.Size = New System.Drawing.Size(150, 26)
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Buscar..."
        '
        'txtsearch
        '
        Me.txtsearch.Location = New System.Drawing.Point(168, 6)
        Me.txtsearch.Size = New System.Drawing.Size(150, 20)
        Me.txtsearch.Name = "txtsearch"
        '
        'date1
        '
        Me.date1.Location = New System.Drawing.Point(328, 6)
        Me.date1.Size = New System.Drawing.Size(150, 20)
        Me.date1.Name = "date1"
        '
        'TabC2
        '
        Me.TabC2.Controls.Add(Me.TabPage4)
        Me.TabC2.Controls.Add(Me.TabPage5)
        Me.TabC2.Controls.Add(Me.TabPage6)
        Me.TabC2.Location = New System.Drawing.Point(8, 34)
        Me.TabC2.Size = New System.Drawing.Size(680, 600)
        Me.TabC2.Name = "TabC2"
        Me.TabC2.Size = New System.Drawing.Size(827, 431)
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.chkdirectos)
        Me.TabPage4.Controls.Add(Me.chkindirectos)
        Me.TabPage4.Controls.Add(Me.chkdesll)
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage4.Controls.Add(Me.ToolStrip2)
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel6)
        Me.TabPage4.Controls.Add(Me.Panel10)
        Me.TabPage4.Controls.Add(Me.Panel9)
        Me.TabPage4.Controls.Add(Me.Panel8)
        Me.TabPage4.Controls.Add(Me.Panel6)
        Me.TabPage4.Controls.Add(Me.Panel1)
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel13)
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel12)
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel14)
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel15)
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel17)
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel23)
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel19)
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel34)
        Me.TabPage4.Controls.Add(Me.Panel4)
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.Size = New System.Drawing.Size(672, 1733)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Text = "Paso 1 (Documento)"
        '
        'chkdirectos
        '
        Me.chkdirectos.Location = New System.Drawing.Point(8, 31)
        Me.chkdirectos.Size = New System.Drawing.Size(150, 20)
        Me.chkdirectos.Name = "chkdirectos"
        Me.chkdirectos.Text = "Directos %"
        '
        'chkindirectos
        '
        Me.chkindirectos.Location = New System.Drawing.Point(168, 31)
        Me.chkindirectos.Size = New System.Drawing.Size(150, 20)
        Me.chkindirectos.Name = "chkindirectos"
        Me.chkindirectos.Text = "Indirectos %"
        '
        'chkdesll
        '
        Me.chkdesll.Location = New System.Drawing.Point(328, 31)
        Me.chkdesll.Size = New System.Drawing.Size(150, 20)
        Me.chkdesll.Name = "chkdesll"
        Me.chkdesll.Text = "Descuentos"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lbl26)
        Me.Panel3.Controls.Add(Me.Button7)
        Me.Panel3.AutoScroll = True
        Me.Panel3.Size = New System.Drawing.Size(656, 60)
        Me.Panel3.Name = "Panel3"
        '
        'lbl26
        '
        Me.lbl26.Location = New System.Drawing.Point(8, 6)
        Me.lbl26.Size = New System.Drawing.Size(150, 20)
        Me.lbl26.Name = "lbl26"
        Me.lbl26.Text = "0"
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(168, 6)
        Me.Button7.Size = New System.Drawing.Size(150, 26)
        Me.Button7.Name = "Button7"
        Me.Button7.Text = "Buscar"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.RowCount = 13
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
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.Label20, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label59, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label72, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.date2, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.chktipoprod, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.chktyc, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.chklote, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbmoving, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Chkcolores, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblmonedasem, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label33, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label60, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lbloldcode, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label30, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtdescribe, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtmide, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtotroscostos, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblqtyempaque, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblivapventa, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label44, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label43, 3, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lblconquemon, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label73, 2, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.chktasses, 3, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lblconquecosto, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label157, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label51, 2, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label24, 3, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.lblclonmoeda, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.lbltscambio, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Label25, 2, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Label23, 3, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.LinkLabel6, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.lblvoypor, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.lbltermina, 2, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.lbldicepor, 3, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.LinkLabel8, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.lblpaneloc, 1, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.lblsubdeparta, 2, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.lbldeparta, 3, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.lbldesd, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.lbldesc, 1, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.lbldesb, 2, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.lbldesa, 3, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.lblmtpledcto, 0, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.Label208, 1, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbcriterio, 2, 12)
        Me.TableLayoutPanel1.AutoScroll = True
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(8, 59)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(656, 378)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label20
        '
        Me.Label20.Size = New System.Drawing.Size(150, 20)
        Me.Label20.Name = "Label20"
        '
        'Label59
        '
        Me.Label59.Size = New System.Drawing.Size(150, 20)
        Me.Label59.Name = "Label59"
        '
        'Label72
        '
        Me.Label72.Size = New System.Drawing.Size(150, 20)
        Me.Label72.Name = "Label72"
        '
        'date2
        '
        Me.date2.Size = New System.Drawing.Size(150, 20)
        Me.date2.Name = "date2"
        '
        'chktipoprod
        '
        Me.chktipoprod.Size = New System.Drawing.Size(150, 20)
        Me.chktipoprod.Name = "chktipoprod"
        Me.chktipoprod.Text = "Tipo de Producto"
        '
        'Label3
        '
        Me.Label3.Size = New System.Drawing.Size(150, 20)
        Me.Label3.Name = "Label3"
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
        '
        'chktyc
        '
        Me.chktyc.Size = New System.Drawing.Size(150, 20)
        Me.chktyc.Name = "chktyc"
        Me.chktyc.Text = "Tallas"
        '
        'chklote
        '
        Me.chklote.Size = New System.Drawing.Size(150, 20)
        Me.chklote.Name = "chklote"
        Me.chklote.Text = "Lote"
        '
        'cmbmoving
        '
        Me.cmbmoving.Size = New System.Drawing.Size(150, 21)
        Me.cmbmoving.Name = "cmbmoving"
        '
        'Chkcolores
        '
        Me.Chkcolores.Size = New System.Drawing.Size(150, 20)
        Me.Chkcolores.Name = "Chkcolores"
        Me.Chkcolores.Text = "Colores"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlNuevaCompra, Me.ToolStripSeparator6, Me.ToolStripSeparator8, Me.lblopcione, Me.ToolStripButton4, Me.btnrevisar, Me.ToolStripDropDownButton1, Me.LbFiltro, Me.ToolStripSeparator17, Me.ToolStripSeparator18, Me.ToolStripButton12, Me.ToolStripDropDownButton2, Me.lblContadoCredito})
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
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'lblopcione
        '
        Me.lblopcione.Name = "lblopcione"
        '
        'lblmonedasem
        '
        Me.lblmonedasem.Size = New System.Drawing.Size(150, 20)
        Me.lblmonedasem.Name = "lblmonedasem"
        Me.lblmonedasem.Text = "0"
        '
        'Label33
        '
        Me.Label33.Size = New System.Drawing.Size(150, 20)
        Me.Label33.Name = "Label33"
        '
        'Label60
        '
        Me.Label60.Size = New System.Drawing.Size(150, 20)
        Me.Label60.Name = "Label60"
        '
        'Label10
        '
        Me.Label10.Size = New System.Drawing.Size(150, 20)
        Me.Label10.Name = "Label10"
        '
        'lbloldcode
        '
        Me.lbloldcode.Size = New System.Drawing.Size(150, 20)
        Me.lbloldcode.Name = "lbloldcode"
        '
        'Label30
        '
        Me.Label30.Size = New System.Drawing.Size(150, 20)
        Me.Label30.Name = "Label30"
        '
        'txtdescribe
        '
        Me.txtdescribe.Size = New System.Drawing.Size(150, 20)
        Me.txtdescribe.Name = "txtdescribe"
        '
        'txtmide
        '
        Me.txtmide.Size = New System.Drawing.Size(150, 20)
        Me.txtmide.Name = "txtmide"
        '
        'Label4
        '
        Me.Label4.Size = New System.Drawing.Size(150, 20)
        Me.Label4.Name = "Label4"
        '
        'txtotroscostos
        '
        Me.txtotroscostos.Size = New System.Drawing.Size(150, 20)
        Me.txtotroscostos.Name = "txtotroscostos"
        Me.txtotroscostos.Text = "0"
        '
        'lblqtyempaque
        '
        Me.lblqtyempaque.Size = New System.Drawing.Size(150, 20)
        Me.lblqtyempaque.Name = "lblqtyempaque"
        Me.lblqtyempaque.Text = "0"
        '
        'lblivapventa
        '
        Me.lblivapventa.Size = New System.Drawing.Size(150, 20)
        Me.lblivapventa.Name = "lblivapventa"
        '
        'Label44
        '
        Me.Label44.Size = New System.Drawing.Size(150, 20)
        Me.Label44.Name = "Label44"
        '
        'Label43
        '
        Me.Label43.Size = New System.Drawing.Size(150, 20)
        Me.Label43.Name = "Label43"
        '
        'Label6
        '
        Me.Label6.Size = New System.Drawing.Size(150, 20)
        Me.Label6.Name = "Label6"
        '
        'lblconquemon
        '
        Me.lblconquemon.Size = New System.Drawing.Size(150, 20)
        Me.lblconquemon.Name = "lblconquemon"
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
        'Label73
        '
        Me.Label73.Size = New System.Drawing.Size(150, 20)
        Me.Label73.Name = "Label73"
        '
        'chktasses
        '
        Me.chktasses.Size = New System.Drawing.Size(150, 20)
        Me.chktasses.Name = "chktasses"
        Me.chktasses.Text = "Impuesto al Costo"
        '
        'lblconquecosto
        '
        Me.lblconquecosto.Size = New System.Drawing.Size(150, 20)
        Me.lblconquecosto.Name = "lblconquecosto"
        '
        'Label157
        '
        Me.Label157.Size = New System.Drawing.Size(150, 20)
        Me.Label157.Name = "Label157"
        '
        'Label51
        '
        Me.Label51.Size = New System.Drawing.Size(150, 20)
        Me.Label51.Name = "Label51"
        '
        'Label24
        '
        Me.Label24.Size = New System.Drawing.Size(150, 20)
        Me.Label24.Name = "Label24"
        '
        'lblclonmoeda
        '
        Me.lblclonmoeda.Size = New System.Drawing.Size(150, 20)
        Me.lblclonmoeda.Name = "lblclonmoeda"
        '
        'lbltscambio
        '
        Me.lbltscambio.Size = New System.Drawing.Size(150, 20)
        Me.lbltscambio.Name = "lbltscambio"
        Me.lbltscambio.Text = "0"
        '
        'Label25
        '
        Me.Label25.Size = New System.Drawing.Size(150, 20)
        Me.Label25.Name = "Label25"
        '
        'Label23
        '
        Me.Label23.Size = New System.Drawing.Size(150, 20)
        Me.Label23.Name = "Label23"
        '
        'LinkLabel6
        '
        Me.LinkLabel6.Size = New System.Drawing.Size(150, 20)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Text = "Omitir este Item"
        '
        'lblvoypor
        '
        Me.lblvoypor.Size = New System.Drawing.Size(150, 20)
        Me.lblvoypor.Name = "lblvoypor"
        '
        'lbltermina
        '
        Me.lbltermina.Size = New System.Drawing.Size(150, 20)
        Me.lbltermina.Name = "lbltermina"
        '
        'lbldicepor
        '
        Me.lbldicepor.Size = New System.Drawing.Size(150, 20)
        Me.lbldicepor.Name = "lbldicepor"
        '
        'LinkLabel8
        '
        Me.LinkLabel8.Size = New System.Drawing.Size(150, 20)
        Me.LinkLabel8.Name = "LinkLabel8"
        Me.LinkLabel8.Text = "Orden de Compra"
        '
        'lblpaneloc
        '
        Me.lblpaneloc.Size = New System.Drawing.Size(150, 20)
        Me.lblpaneloc.Name = "lblpaneloc"
        '
        'lblsubdeparta
        '
        Me.lblsubdeparta.Size = New System.Drawing.Size(150, 20)
        Me.lblsubdeparta.Name = "lblsubdeparta"
        '
        'lbldeparta
        '
        Me.lbldeparta.Size = New System.Drawing.Size(150, 20)
        Me.lbldeparta.Name = "lbldeparta"
        '
        'lbldesd
        '
        Me.lbldesd.Size = New System.Drawing.Size(150, 20)
        Me.lbldesd.Name = "lbldesd"
        Me.lbldesd.Text = "0"
        '
        'lbldesc
        '
        Me.lbldesc.Size = New System.Drawing.Size(150, 20)
        Me.lbldesc.Name = "lbldesc"
        Me.lbldesc.Text = "0"
        '
        'lbldesb
        '
        Me.lbldesb.Size = New System.Drawing.Size(150, 20)
        Me.lbldesb.Name = "lbldesb"
        Me.lbldesb.Text = "0"
        '
        'lbldesa
        '
        Me.lbldesa.Size = New System.Drawing.Size(150, 20)
        Me.lbldesa.Name = "lbldesa"
        Me.lbldesa.Text = "0"
        '
        'lblmtpledcto
        '
        Me.lblmtpledcto.Size = New System.Drawing.Size(150, 20)
        Me.lblmtpledcto.Name = "lblmtpledcto"
        '
        'txtdeposito10
        '
        Me.txtdeposito10.Name = "txtdeposito10"
        Me.txtdeposito10.Text = "0"
        '
        'Label38
        '
        Me.Label38.Name = "Label38"
        Me.Label38.Text = "Deposito:"
        '
        'txtdeposito9
        '
        Me.txtdeposito9.Name = "txtdeposito9"
        Me.txtdeposito9.Text = "0"
        '
        'Label39
        '
        Me.Label39.Name = "Label39"
        Me.Label39.Text = "Deposito:"
        '
        'Label57
        '
        Me.Label57.Name = "Label57"
        '
        'txtdeposito6
        '
        Me.txtdeposito6.Name = "txtdeposito6"
        Me.txtdeposito6.Text = "0"
        '
        'Label198
        '
        Me.Label198.Name = "Label198"
        Me.Label198.Text = "Deposito:"
        '
        'txtdeposito7
        '
        Me.txtdeposito7.Name = "txtdeposito7"
        Me.txtdeposito7.Text = "0"
        '
        'txtdeposito8
        '
        Me.txtdeposito8.Name = "txtdeposito8"
        Me.txtdeposito8.Text = "0"
        '
        'Label200
        '
        Me.Label200.Name = "Label200"
        Me.Label200.Text = "Deposito:"
        '
        'txtdeposito5
        '
        Me.txtdeposito5.Name = "txtdeposito5"
        Me.txtdeposito5.Text = "0"
        '
        'Label201
        '
        Me.Label201.Name = "Label201"
        Me.Label201.Text = "Deposito:"
        '
        'txtdeposito4
        '
        Me.txtdeposito4.Name = "txtdeposito4"
        Me.txtdeposito4.Text = "0"
        '
        'txtdeposito2
        '
        Me.txtdeposito2.Name = "txtdeposito2"
        Me.txtdeposito2.Text = "0"
        '
        'txtdeposito3
        '
        Me.txtdeposito3.Name = "txtdeposito3"
        Me.txtdeposito3.Text = "0"
        '
        'Label208
        '
        Me.Label208.Size = New System.Drawing.Size(150, 20)
        Me.Label208.Name = "Label208"
        '
        'cmbcriterio
        '
        Me.cmbcriterio.Size = New System.Drawing.Size(150, 21)
        Me.cmbcriterio.Name = "cmbcriterio"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 4
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.RowCount = 8
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel6.AutoScroll = True
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(8, 443)
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Label21)
        Me.Panel10.Controls.Add(Me.Label22)
        Me.Panel10.Controls.Add(Me.Label188)
        Me.Panel10.Controls.Add(Me.Label189)
        Me.Panel10.Controls.Add(Me.Label9)
        Me.Panel10.Controls.Add(Me.Label187)
        Me.Panel10.Controls.Add(Me.Label144)
        Me.Panel10.Controls.Add(Me.LinkLabel5)
        Me.Panel10.Controls.Add(Me.txtdesc2)
        Me.Panel10.Controls.Add(Me.Label90)
        Me.Panel10.Controls.Add(Me.txtrec)
        Me.Panel10.Controls.Add(Me.Label16)
        Me.Panel10.Controls.Add(Me.txtdesc3)
        Me.Panel10.Controls.Add(Me.txtdesc1)
        Me.Panel10.AutoScroll = True
        Me.Panel10.Location = New System.Drawing.Point(8, 509)
        Me.Panel10.Size = New System.Drawing.Size(656, 126)
        Me.Panel10.Name = "Panel10"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 6)
        Me.Label21.Size = New System.Drawing.Size(150, 20)
        Me.Label21.Name = "Label21"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(168, 6)
        Me.Label22.Size = New System.Drawing.Size(150, 20)
        Me.Label22.Name = "Label22"
        '
        'Label188
        '
        Me.Label188.Location = New System.Drawing.Point(328, 6)
        Me.Label188.Size = New System.Drawing.Size(150, 20)
        Me.Label188.Name = "Label188"
        '
        'Label189
        '
        Me.Label189.Location = New System.Drawing.Point(488, 6)
        Me.Label189.Size = New System.Drawing.Size(150, 20)
        Me.Label189.Name = "Label189"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 34)
        Me.Label9.Size = New System.Drawing.Size(150, 20)
        Me.Label9.Name = "Label9"
        '
        'Label187
        '
        Me.Label187.Location = New System.Drawing.Point(168, 34)
        Me.Label187.Size = New System.Drawing.Size(150, 20)
        Me.Label187.Name = "Label187"
        '
        'Label144
        '
        Me.Label144.Location = New System.Drawing.Point(328, 34)
        Me.Label144.Size = New System.Drawing.Size(150, 20)
        Me.Label144.Name = "Label144"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.Location = New System.Drawing.Point(488, 34)
        Me.LinkLabel5.Size = New System.Drawing.Size(150, 20)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Text = "4. Descuentos y Recargos"
        '
        'txtdesc2
        '
        Me.txtdesc2.Location = New System.Drawing.Point(168, 62)
        Me.txtdesc2.Size = New System.Drawing.Size(150, 20)
        Me.txtdesc2.Name = "txtdesc2"
        Me.txtdesc2.Text = "0"
        '
        'Label90
        '
        Me.Label90.Location = New System.Drawing.Point(8, 62)
        Me.Label90.Size = New System.Drawing.Size(150, 20)
        Me.Label90.Name = "Label90"
        Me.Label90.Text = "Descuentos %"
        '
        'txtrec
        '
        Me.txtrec.Location = New System.Drawing.Point(488, 62)
        Me.txtrec.Size = New System.Drawing.Size(150, 20)
        Me.txtrec.Name = "txtrec"
        Me.txtrec.Text = "0"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(328, 62)
        Me.Label16.Size = New System.Drawing.Size(150, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Recargo %"
        '
        'txtdesc3

    End Sub

End Class
