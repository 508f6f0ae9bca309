Partial Class PagoProveedores
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.mnuprovee = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TlNewPay = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblIdPay = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.TB1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Dbh1 = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTotalRet = New System.Windows.Forms.Label()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.lblTotalDoc = New System.Windows.Forms.Label()
        Me.lblNroRet = New System.Windows.Forms.Label()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.lblNroDocs = New System.Windows.Forms.Label()
        Me.lblTotPagado = New System.Windows.Forms.Label()
        Me.lbl5 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblIdProvee = New System.Windows.Forms.Label()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.lblDatePay = New System.Windows.Forms.ToolStripLabel()
        Me.lblTotalDocsMain = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlAppReten = New System.Windows.Forms.ToolStripDropDownButton()
        Me.RetencionesDeIVAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RetencionesDeISLRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RetencionesMunicipalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlAddDoc = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.TlAddProveed = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblrifdescribe = New System.Windows.Forms.ToolStripLabel()
        Me.LblRifProvee = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.lblProveedor = New System.Windows.Forms.ToolStripLabel()
        Me.DbPagos = New System.Windows.Forms.DataGridView()
        Me.lbltipodocumento = New System.Windows.Forms.Label()
        Me.lblIdDocumento = New System.Windows.Forms.Label()
        Me.Tlcancel = New System.Windows.Forms.ToolStripButton()
        Me.tbAll = New System.Windows.Forms.TabControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTotalPagosDoc = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.lblTotalPagados = New System.Windows.Forms.Label()
        Me.DbHisPay = New System.Windows.Forms.DataGridView()
        Me.tlStrMain = New System.Windows.Forms.ToolStrip()
        Me.tlwhere = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuHoyHistDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMesHistDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator32 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator33 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlPrint2 = New System.Windows.Forms.ToolStripButton()
        Me.TlExport2 = New System.Windows.Forms.ToolStripButton()
        Me.date2 = New System.Windows.Forms.DateTimePicker()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.RangoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlIncluirPagos = New System.Windows.Forms.ToolStripButton()
        Me.TlCambirTasaDivisa = New System.Windows.Forms.ToolStripButton()
        Me.LblTasaCambioDeuda = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlAplicarPagos = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblTotPagadoDiv = New System.Windows.Forms.Label()
        Me.lblTotalRetDiv = New System.Windows.Forms.Label()
        Me.lblTotalDocDiv = New System.Windows.Forms.Label()
        Me.lblTotalPagadoMain = New System.Windows.Forms.Label()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblBuscando = New System.Windows.Forms.ToolStripLabel()
        Me.lbltotalRemanenteDiv = New System.Windows.Forms.Label()
        Me.lbltotalRemanente = New System.Windows.Forms.Label()
        Me.lbl6 = New System.Windows.Forms.Label()
        Me.btndeletePay = New System.Windows.Forms.ToolStripButton()
        Me.lblTotalTax = New System.Windows.Forms.Label()
        Me.lblTotalPagadosDIV = New System.Windows.Forms.Label()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.lblTotalPagos = New System.Windows.Forms.Label()
        Me.lblTotalRemanenteMain = New System.Windows.Forms.Label()
        Me.LblTotallRetMain = New System.Windows.Forms.Label()
        Me.lblmostrarEstaus = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlBuscar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.LblTotPagoPrevioDiv = New System.Windows.Forms.Label()
        Me.LblTotPagoPrevio = New System.Windows.Forms.Label()
        Me.lblTpp = New System.Windows.Forms.Label()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.TxtRefSearch = New System.Windows.Forms.ToolStripTextBox()
        Me.TlKill = New System.Windows.Forms.ToolStripDropDownButton()
        Me.EliminarElPagoCompletoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminarLasRetencionesAplicadasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminarLosMediosDePagoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblSaldoProveedor = New System.Windows.Forms.Label()
        Me.LblLineaSaldoaFavor = New System.Windows.Forms.Label()
        Me.lblSaldoafavorDIV = New System.Windows.Forms.Label()
        Me.lblSaldoafavor = New System.Windows.Forms.Label()
        Me.lbl7 = New System.Windows.Forms.Label()
        Me.lblSaldoaFavorMain = New System.Windows.Forms.Label()
        '
        'mnuprovee
        '
        Me.mnuprovee.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.mnuprovee.Dock = System.Windows.Forms.DockStyle.Top
        Me.mnuprovee.Name = "mnuprovee"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Text = "Salir"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlNewPay, Me.ToolStripSeparator7, Me.ToolStripLabel1, Me.lblIdPay, Me.ToolStripSeparator3, Me.lblmostrarEstaus, Me.ToolStripSeparator13, Me.ToolStripLabel2, Me.lblDatePay, Me.ToolStripSeparator5, Me.TlPrint, Me.ToolStripSeparator8, Me.ToolStripButton12, Me.ToolStripSeparator12})
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'TlNewPay
        '
        Me.TlNewPay.Name = "TlNewPay"
        Me.TlNewPay.Text = "Nuevo Pago"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "Pago Nro.:"
        '
        'lblIdPay
        '
        Me.lblIdPay.Name = "lblIdPay"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'TlPrint
        '
        Me.TlPrint.Name = "TlPrint"
        Me.TlPrint.Text = "Imprimir"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        '
        'TB1
        '
        Me.TB1.ColumnCount = 4
        Me.TB1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TB1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TB1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TB1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TB1.RowCount = 4
        Me.TB1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TB1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TB1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TB1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TB1.Controls.Add(Me.Dbh1, 0, 0)
        Me.TB1.SetColumnSpan(Me.Dbh1, 4)
        Me.TB1.AutoScroll = True
        Me.TB1.Location = New System.Drawing.Point(8, 31)
        Me.TB1.Size = New System.Drawing.Size(1148, 206)
        Me.TB1.Name = "TB1"
        '
        'Dbh1
        '
        Me.Dbh1.AllowUserToAddRows = False
        Me.Dbh1.AllowUserToDeleteRows = False
        Me.Dbh1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dbh1.Size = New System.Drawing.Size(1136, 196)
        Me.Dbh1.Name = "Dbh1"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 6
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.lbl1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblNroDocs, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lbl2, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblNroRet, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lbl3, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblTotalDoc, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblTotalDocDiv, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lbl4, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblTotalRet, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblTotalRetDiv, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblTpp, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.LblTotPagoPrevio, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.LblTotPagoPrevioDiv, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lbl7, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblSaldoafavor, 4, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblSaldoafavorDIV, 5, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lbl5, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lblTotPagado, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lblTotPagadoDiv, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lbl6, 3, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lbltotalRemanente, 4, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lbltotalRemanenteDiv, 5, 3)
        Me.TableLayoutPanel2.AutoScroll = True
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(8, 445)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1148, 110)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'lblTotalRet
        '
        Me.lblTotalRet.Size = New System.Drawing.Size(150, 20)
        Me.lblTotalRet.Name = "lblTotalRet"
        '
        'lbl4
        '
        Me.lbl4.Size = New System.Drawing.Size(150, 20)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Text = "Total Retenciones"
        '
        'lblTotalDoc
        '
        Me.lblTotalDoc.Size = New System.Drawing.Size(150, 20)
        Me.lblTotalDoc.Name = "lblTotalDoc"
        '
        'lblNroRet
        '
        Me.lblNroRet.Size = New System.Drawing.Size(150, 20)
        Me.lblNroRet.Name = "lblNroRet"
        '
        'lbl3
        '
        Me.lbl3.Size = New System.Drawing.Size(150, 20)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Text = "Total Documentos"
        '
        'lbl2
        '
        Me.lbl2.Size = New System.Drawing.Size(150, 20)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Text = "Retenciones"
        '
        'lbl1
        '
        Me.lbl1.Size = New System.Drawing.Size(150, 20)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Text = "Documentos"
        '
        'lblNroDocs
        '
        Me.lblNroDocs.Size = New System.Drawing.Size(150, 20)
        Me.lblNroDocs.Name = "lblNroDocs"
        '
        'lblTotPagado
        '
        Me.lblTotPagado.Size = New System.Drawing.Size(150, 20)
        Me.lblTotPagado.Name = "lblTotPagado"
        '
        'lbl5
        '
        Me.lbl5.Size = New System.Drawing.Size(150, 20)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Text = "Total Pagos"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.DbPagos)
        Me.Panel1.AutoScroll = True
        Me.Panel1.Location = New System.Drawing.Point(8, 243)
        Me.Panel1.Size = New System.Drawing.Size(1148, 196)
        Me.Panel1.Name = "Panel1"
        '
        'lblIdProvee
        '
        Me.lblIdProvee.Size = New System.Drawing.Size(150, 20)
        Me.lblIdProvee.Name = "lblIdProvee"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Text = "Fecha:"
        '
        'lblDatePay
        '
        Me.lblDatePay.Name = "lblDatePay"
        '
        'lblTotalDocsMain
        '
        Me.lblTotalDocsMain.Size = New System.Drawing.Size(150, 20)
        Me.lblTotalDocsMain.Name = "lblTotalDocsMain"
        Me.lblTotalDocsMain.Text = "0"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlAddDoc, Me.ToolStripSeparator2, Me.TlAppReten, Me.ToolStripSeparator4, Me.TlIncluirPagos, Me.btndeletePay, Me.ToolStripSeparator6, Me.TlCambirTasaDivisa, Me.LblTasaCambioDeuda, Me.ToolStripSeparator9, Me.TlAplicarPagos, Me.ToolStripSeparator10, Me.TlKill, Me.ToolStripSeparator11})
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'TlAppReten
        '
        Me.TlAppReten.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RetencionesDeIVAToolStripMenuItem, Me.RetencionesDeISLRToolStripMenuItem, Me.RetencionesMunicipalesToolStripMenuItem})
        Me.TlAppReten.Name = "TlAppReten"
        Me.TlAppReten.Text = "Aplicar Retenciones"
        '
        'RetencionesDeIVAToolStripMenuItem
        '
        Me.RetencionesDeIVAToolStripMenuItem.Name = "RetencionesDeIVAToolStripMenuItem"
        Me.RetencionesDeIVAToolStripMenuItem.Text = "Retenciones de IVA"
        '
        'RetencionesDeISLRToolStripMenuItem
        '
        Me.RetencionesDeISLRToolStripMenuItem.Name = "RetencionesDeISLRToolStripMenuItem"
        Me.RetencionesDeISLRToolStripMenuItem.Text = "Retenciones de ISLR"
        '
        'RetencionesMunicipalesToolStripMenuItem
        '
        Me.RetencionesMunicipalesToolStripMenuItem.Name = "RetencionesMunicipalesToolStripMenuItem"
        Me.RetencionesMunicipalesToolStripMenuItem.Text = "Retenciones Municipales"
        '
        'TlAddDoc
        '
        Me.TlAddDoc.Name = "TlAddDoc"
        Me.TlAddDoc.Text = "Incluir Documento"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlAddProveed, Me.ToolStripSeparator14, Me.lblrifdescribe, Me.LblRifProvee, Me.ToolStripSeparator15, Me.ToolStripLabel4, Me.lblProveedor, Me.ToolStripSeparator16, Me.Tlcancel, Me.ToolStripSeparator17})
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip3.Name = "ToolStrip3"
        '
        'TlAddProveed
        '
        Me.TlAddProveed.Name = "TlAddProveed"
        Me.TlAddProveed.Text = "Seleccionar Proveedor"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        '
        'lblrifdescribe
        '
        Me.lblrifdescribe.Name = "lblrifdescribe"
        '
        'LblRifProvee
        '
        Me.LblRifProvee.Name = "LblRifProvee"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Text = "Proveedor:"
        '
        'lblProveedor
        '
        Me.lblProveedor.Name = "lblProveedor"
        '
        'DbPagos
        '
        Me.DbPagos.AllowUserToAddRows = False
        Me.DbPagos.AllowUserToDeleteRows = False
        Me.DbPagos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbPagos.Location = New System.Drawing.Point(0, 0)
        Me.DbPagos.Size = New System.Drawing.Size(1136, 190)
        Me.DbPagos.Name = "DbPagos"
        '
        'lbltipodocumento
        '
        Me.lbltipodocumento.Size = New System.Drawing.Size(150, 20)
        Me.lbltipodocumento.Name = "lbltipodocumento"
        '
        'lblIdDocumento
        '
        Me.lblIdDocumento.Size = New System.Drawing.Size(150, 20)
        Me.lblIdDocumento.Name = "lblIdDocumento"
        '
        'Tlcancel
        '
        Me.Tlcancel.Name = "Tlcancel"
        Me.Tlcancel.Text = "Cancelar"
        '
        'tbAll
        '
        Me.tbAll.Controls.Add(Me.TabPage7)
        Me.tbAll.Controls.Add(Me.TabPage5)
        Me.tbAll.Location = New System.Drawing.Point(6, 78)
        Me.tbAll.Size = New System.Drawing.Size(1168, 660)
        Me.tbAll.Name = "tbAll"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.TB1)
        Me.TabPage5.Controls.Add(Me.Panel1)
        Me.TabPage5.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage5.Controls.Add(Me.TableLayoutPanel4)
        Me.TabPage5.Controls.Add(Me.ToolStrip2)
        Me.TabPage5.AutoScroll = True
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Text = "Pago de Documentos"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.RowCount = 0
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 5
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.RowCount = 3
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.Controls.Add(Me.Label23, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.date1, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label24, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.date2, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.DbHisPay, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Label26, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTotalPagosDoc, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label28, 2, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTotalPagados, 3, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTotalPagadosDIV, 4, 2)
        Me.TableLayoutPanel6.SetColumnSpan(Me.DbHisPay, 5)
        Me.TableLayoutPanel6.AutoScroll = True
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(8, 56)
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(1148, 540)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'lblTotalPagosDoc
        '
        Me.lblTotalPagosDoc.Size = New System.Drawing.Size(150, 20)
        Me.lblTotalPagosDoc.Name = "lblTotalPagosDoc"
        '
        'Label26
        '
        Me.Label26.Size = New System.Drawing.Size(150, 20)
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "Nro. de Pagos:"
        '
        'Label28
        '
        Me.Label28.Size = New System.Drawing.Size(150, 20)
        Me.Label28.Name = "Label28"
        Me.Label28.Text = "Total Pagos"
        '
        'lblTotalPagados
        '
        Me.lblTotalPagados.Size = New System.Drawing.Size(150, 20)
        Me.lblTotalPagados.Name = "lblTotalPagados"
        '
        'DbHisPay
        '
        Me.DbHisPay.AllowUserToAddRows = False
        Me.DbHisPay.AllowUserToDeleteRows = False
        Me.DbHisPay.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbHisPay.Size = New System.Drawing.Size(1136, 440)
        Me.DbHisPay.Name = "DbHisPay"
        '
        'tlStrMain
        '
        Me.tlStrMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlwhere, Me.ToolStripSeparator33, Me.TlPrint2, Me.TlExport2, Me.ToolStripSeparator20, Me.lblBuscando, Me.ToolStripSeparator18})
        Me.tlStrMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlStrMain.Name = "tlStrMain"
        '
        'tlwhere
        '
        Me.tlwhere.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHoyHistDoc, Me.mnuMesHistDoc, Me.ToolStripSeparator32, Me.RangoToolStripMenuItem})
        Me.tlwhere.Name = "tlwhere"
        Me.tlwhere.Text = "Hoy"
        '
        'mnuHoyHistDoc
        '
        Me.mnuHoyHistDoc.Name = "mnuHoyHistDoc"
        Me.mnuHoyHistDoc.Text = "Hoy"
        '
        'mnuMesHistDoc
        '
        Me.mnuMesHistDoc.Name = "mnuMesHistDoc"
        Me.mnuMesHistDoc.Text = "Mes Actual"
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        '
        'ToolStripSeparator33
        '
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        '
        'TlPrint2
        '
        Me.TlPrint2.Name = "TlPrint2"
        Me.TlPrint2.Text = "Imprimir"
        '
        'TlExport2
        '
        Me.TlExport2.Name = "TlExport2"
        Me.TlExport2.Text = "Exportar"
        '
        'date2
        '
        Me.date2.Size = New System.Drawing.Size(150, 20)
        Me.date2.Name = "date2"
        Me.date2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'date1
        '
        Me.date1.Size = New System.Drawing.Size(150, 20)
        Me.date1.Name = "date1"
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label23
        '
        Me.Label23.Size = New System.Drawing.Size(150, 20)
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "Desde:"
        '
        'Label24
        '
        Me.Label24.Size = New System.Drawing.Size(150, 20)
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "Hasta:"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.TableLayoutPanel6)
        Me.TabPage7.Controls.Add(Me.ToolStrip4)
        Me.TabPage7.Controls.Add(Me.tlStrMain)
        Me.TabPage7.AutoScroll = True
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Text = "Histórico de Pagos"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.RowCount = 0
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 4
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.RowCount = 3
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.Controls.Add(Me.lblTotalDocsMain, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.LblTotallRetMain, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblTotalPagadoMain, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblTotalPagos, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblTotalRemanenteMain, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblSaldoaFavorMain, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblTotalTax, 2, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblSaldoProveedor, 3, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.LblLineaSaldoaFavor, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblIdProvee, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lbltipodocumento, 2, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblIdDocumento, 3, 2)
        Me.TableLayoutPanel4.Visible = False
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'RangoToolStripMenuItem
        '
        Me.RangoToolStripMenuItem.Name = "RangoToolStripMenuItem"
        Me.RangoToolStripMenuItem.Text = "Rango"
        '
        'TlIncluirPagos
        '
        Me.TlIncluirPagos.Name = "TlIncluirPagos"
        Me.TlIncluirPagos.Text = "Incluir Pagos"
        '
        'TlCambirTasaDivisa
        '
        Me.TlCambirTasaDivisa.Name = "TlCambirTasaDivisa"
        Me.TlCambirTasaDivisa.Text = "Cambiar Tasa Divisa"
        '
        'LblTasaCambioDeuda
        '
        Me.LblTasaCambioDeuda.Name = "LblTasaCambioDeuda"
        Me.LblTasaCambioDeuda.Text = "0"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        '
        'TlAplicarPagos
        '
        Me.TlAplicarPagos.Name = "TlAplicarPagos"
        Me.TlAplicarPagos.Text = "Aplicar Pagos"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        '
        'lblTotPagadoDiv
        '
        Me.lblTotPagadoDiv.Size = New System.Drawing.Size(150, 20)
        Me.lblTotPagadoDiv.Name = "lblTotPagadoDiv"
        '
        'lblTotalRetDiv
        '
        Me.lblTotalRetDiv.Size = New System.Drawing.Size(150, 20)
        Me.lblTotalRetDiv.Name = "lblTotalRetDiv"
        '
        'lblTotalDocDiv
        '
        Me.lblTotalDocDiv.Size = New System.Drawing.Size(150, 20)
        Me.lblTotalDocDiv.Name = "lblTotalDocDiv"
        '
        'lblTotalPagadoMain
        '
        Me.lblTotalPagadoMain.Size = New System.Drawing.Size(150, 20)
        Me.lblTotalPagadoMain.Name = "lblTotalPagadoMain"
        Me.lblTotalPagadoMain.Text = "0"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        '
        'lblBuscando
        '
        Me.lblBuscando.Name = "lblBuscando"
        '
        'lbltotalRemanenteDiv
        '
        Me.lbltotalRemanenteDiv.Size = New System.Drawing.Size(150, 20)
        Me.lbltotalRemanenteDiv.Name = "lbltotalRemanenteDiv"
        '
        'lbltotalRemanente
        '
        Me.lbltotalRemanente.Size = New System.Drawing.Size(150, 20)
        Me.lbltotalRemanente.Name = "lbltotalRemanente"
        '
        'lbl6
        '
        Me.lbl6.Size = New System.Drawing.Size(150, 20)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Text = "Total Pendiente"
        '
        'btndeletePay
        '
        Me.btndeletePay.Name = "btndeletePay"
        Me.btndeletePay.Text = "Remover Medio de Pago"
        '
        'lblTotalTax
        '
        Me.lblTotalTax.Size = New System.Drawing.Size(150, 20)
        Me.lblTotalTax.Name = "lblTotalTax"
        '
        'lblTotalPagadosDIV
        '
        Me.lblTotalPagadosDIV.Size = New System.Drawing.Size(150, 20)
        Me.lblTotalPagadosDIV.Name = "lblTotalPagadosDIV"
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Text = "Salir"
        '
        'lblTotalPagos
        '
        Me.lblTotalPagos.Size = New System.Drawing.Size(150, 20)
        Me.lblTotalPagos.Name = "lblTotalPagos"
        Me.lblTotalPagos.Text = "0"
        '
        'lblTotalRemanenteMain
        '
        Me.lblTotalRemanenteMain.Size = New System.Drawing.Size(150, 20)
        Me.lblTotalRemanenteMain.Name = "lblTotalRemanenteMain"
        Me.lblTotalRemanenteMain.Text = "0"
        '
        'LblTotallRetMain
        '
        Me.LblTotallRetMain.Size = New System.Drawing.Size(150, 20)
        Me.LblTotallRetMain.Name = "LblTotallRetMain"
        Me.LblTotallRetMain.Text = "0"
        '
        'lblmostrarEstaus
        '
        Me.lblmostrarEstaus.Name = "lblmostrarEstaus"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 4
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.RowCount = 0
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'ToolStrip4
        '
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3, Me.TxtRefSearch, Me.ToolStripSeparator19, Me.TlBuscar, Me.ToolStripSeparator21})
        Me.ToolStrip4.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip4.Name = "ToolStrip4"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        '
        'TlBuscar
        '
        Me.TlBuscar.Name = "TlBuscar"
        Me.TlBuscar.Text = "Buscar"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        '
        'LblTotPagoPrevioDiv
        '
        Me.LblTotPagoPrevioDiv.Size = New System.Drawing.Size(150, 20)
        Me.LblTotPagoPrevioDiv.Name = "LblTotPagoPrevioDiv"
        '
        'LblTotPagoPrevio
        '
        Me.LblTotPagoPrevio.Size = New System.Drawing.Size(150, 20)
        Me.LblTotPagoPrevio.Name = "LblTotPagoPrevio"
        '
        'lblTpp
        '
        Me.lblTpp.Size = New System.Drawing.Size(150, 20)
        Me.lblTpp.Name = "lblTpp"
        Me.lblTpp.Text = "Pagos Anteriores"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Text = "Referencia Doc.:"
        '
        'TxtRefSearch
        '
        Me.TxtRefSearch.Name = "TxtRefSearch"
        '
        'TlKill
        '
        Me.TlKill.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EliminarElPagoCompletoToolStripMenuItem, Me.EliminarLasRetencionesAplicadasToolStripMenuItem, Me.EliminarLosMediosDePagoToolStripMenuItem})
        Me.TlKill.Name = "TlKill"
        Me.TlKill.Text = "Eliminar"
        '
        'EliminarElPagoCompletoToolStripMenuItem
        '
        Me.EliminarElPagoCompletoToolStripMenuItem.Name = "EliminarElPagoCompletoToolStripMenuItem"
        Me.EliminarElPagoCompletoToolStripMenuItem.Text = "Eliminar el Pago completo"
        '
        'EliminarLasRetencionesAplicadasToolStripMenuItem
        '
        Me.EliminarLasRetencionesAplicadasToolStripMenuItem.Name = "EliminarLasRetencionesAplicadasToolStripMenuItem"
        Me.EliminarLasRetencionesAplicadasToolStripMenuItem.Text = "Eliminar las Retenciones aplicadas"
        '
        'EliminarLosMediosDePagoToolStripMenuItem
        '
        Me.EliminarLosMediosDePagoToolStripMenuItem.Name = "EliminarLosMediosDePagoToolStripMenuItem"
        Me.EliminarLosMediosDePagoToolStripMenuItem.Text = "Eliminar los Medios de Pago"
        '
        'lblSaldoProveedor
        '
        Me.lblSaldoProveedor.Size = New System.Drawing.Size(150, 20)
        Me.lblSaldoProveedor.Name = "lblSaldoProveedor"
        Me.lblSaldoProveedor.Text = "0"
        '
        'LblLineaSaldoaFavor
        '
        Me.LblLineaSaldoaFavor.Size = New System.Drawing.Size(150, 20)
        Me.LblLineaSaldoaFavor.Name = "LblLineaSaldoaFavor"
        '
        'lblSaldoafavorDIV
        '
        Me.lblSaldoafavorDIV.Size = New System.Drawing.Size(150, 20)
        Me.lblSaldoafavorDIV.Name = "lblSaldoafavorDIV"
        '
        'lblSaldoafavor
        '
        Me.lblSaldoafavor.Size = New System.Drawing.Size(150, 20)
        Me.lblSaldoafavor.Name = "lblSaldoafavor"
        '
        'lbl7
        '
        Me.lbl7.Size = New System.Drawing.Size(150, 20)
        Me.lbl7.Name = "lbl7"
        Me.lbl7.Text = "Total N. Crédito"
        '
        'lblSaldoaFavorMain
        '
        Me.lblSaldoaFavorMain.Size = New System.Drawing.Size(150, 20)
        Me.lblSaldoaFavorMain.Name = "lblSaldoaFavorMain"
        Me.lblSaldoaFavorMain.Text = "0"
        '
        'PagoProveedores
        '
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1180, 744)
        Me.Controls.Add(Me.tbAll)
        Me.Controls.Add(Me.ToolStrip3)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.mnuprovee)
        Me.MainMenuStrip = Me.mnuprovee
        Me.Name = "PagoProveedores"
        Me.Text = "Pago a Proveedores"

    End Sub

End Class
