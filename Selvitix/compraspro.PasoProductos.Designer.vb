Partial Class compraspro
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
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
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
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
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 1
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.RowCount = 5
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.TableLayoutPanel13, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.TableLayoutPanel12, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.TableLayoutPanel14, 0, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.TableLayoutPanel15, 0, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.Panel1, 0, 4)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.ColumnCount = 6
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel13.RowCount = 1
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel13.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.txtsearch, 1, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.Button2, 2, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.Label30, 3, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.lblref, 4, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.Label33, 5, 0)
        Me.TableLayoutPanel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Código"
        '
        'txtsearch
        '
        Me.txtsearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtsearch.Name = "txtsearch"
        '
        'Button2
        '
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Buscar..."
        '
        'Label30
        '
        Me.Label30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label30.Name = "Label30"
        Me.Label30.Text = "Referencia"
        '
        'lblref
        '
        Me.lblref.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblref.Name = "lblref"
        '
        'Label33
        '
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label33.Name = "Label33"
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.ColumnCount = 3
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel12.RowCount = 1
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel12.Controls.Add(Me.Label60, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.txtdescribe, 1, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Label223, 2, 0)
        Me.TableLayoutPanel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        '
        'Label60
        '
        Me.Label60.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label60.Name = "Label60"
        Me.Label60.Text = "Descripción"
        '
        'txtdescribe
        '
        Me.txtdescribe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdescribe.Name = "txtdescribe"
        '
        'Label223
        '
        Me.Label223.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label223.Name = "Label223"
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.ColumnCount = 7
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.RowCount = 1
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.Controls.Add(Me.Label44, 0, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.lblivapventa, 1, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.Label4, 2, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.txtmide, 3, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.Label43, 4, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.lblqtyempaque, 5, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.Label3, 6, 0)
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        '
        'Label44
        '
        Me.Label44.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label44.Name = "Label44"
        '
        'lblivapventa
        '
        Me.lblivapventa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblivapventa.Name = "lblivapventa"
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Unidad"
        '
        'txtmide
        '
        Me.txtmide.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtmide.Name = "txtmide"
        '
        'Label43
        '
        Me.Label43.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label43.Name = "Label43"
        Me.Label43.Text = "Unid. Empaque"
        '
        'lblqtyempaque
        '
        Me.lblqtyempaque.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblqtyempaque.Name = "lblqtyempaque"
        Me.lblqtyempaque.Text = "0"
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Name = "Label3"
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 2
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel15.RowCount = 1
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.Controls.Add(Me.TableLayoutPanel34, 0, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.TableLayoutPanel17, 1, 0)
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        '
        'TableLayoutPanel34
        '
        Me.TableLayoutPanel34.ColumnCount = 2
        Me.TableLayoutPanel34.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel34.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel34.RowCount = 1
        Me.TableLayoutPanel34.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel34.Controls.Add(Me.Label10, 0, 0)
        Me.TableLayoutPanel34.Controls.Add(Me.txtotroscostos, 1, 0)
        Me.TableLayoutPanel34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel34.Name = "TableLayoutPanel34"
        '
        'Label10
        '
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Otros Costos"
        '
        'txtotroscostos
        '
        Me.txtotroscostos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtotroscostos.Name = "txtotroscostos"
        Me.txtotroscostos.Text = "0"
        '
        'TableLayoutPanel17
        '
        Me.TableLayoutPanel17.ColumnCount = 3
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel17.RowCount = 1
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel17.Controls.Add(Me.LinkLabel6, 0, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.lbldicepor, 1, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.Label23, 2, 0)
        Me.TableLayoutPanel17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        '
        'LinkLabel6
        '
        Me.LinkLabel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Text = "Omitir este Item"
        '
        'lbldicepor
        '
        Me.lbldicepor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldicepor.Name = "lbldicepor"
        '
        'Label23
        '
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label23.Name = "Label23"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkdirectos)
        Me.Panel1.Controls.Add(Me.chkindirectos)
        Me.Panel1.Controls.Add(Me.chkdesll)
        Me.Panel1.Controls.Add(Me.chktasses)
        Me.Panel1.Controls.Add(Me.lblmtpledcto)
        Me.Panel1.Controls.Add(Me.Label157)
        Me.Panel1.Controls.Add(Me.Label97)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Name = "Panel1"
        '
        'chkdirectos
        '
        Me.chkdirectos.Location = New System.Drawing.Point(3, 3)
        Me.chkdirectos.Size = New System.Drawing.Size(150, 20)
        Me.chkdirectos.Name = "chkdirectos"
        Me.chkdirectos.Text = "Directos %"
        '
        'chkindirectos
        '
        Me.chkindirectos.Location = New System.Drawing.Point(157, 3)
        Me.chkindirectos.Size = New System.Drawing.Size(150, 20)
        Me.chkindirectos.Name = "chkindirectos"
        Me.chkindirectos.Text = "Indirectos %"
        '
        'chkdesll
        '
        Me.chkdesll.Location = New System.Drawing.Point(311, 3)
        Me.chkdesll.Size = New System.Drawing.Size(120, 20)
        Me.chkdesll.Name = "chkdesll"
        Me.chkdesll.Text = "Descuentos"
        '
        'chktasses
        '
        Me.chktasses.Location = New System.Drawing.Point(435, 3)
        Me.chktasses.Size = New System.Drawing.Size(170, 20)
        Me.chktasses.Name = "chktasses"
        Me.chktasses.Text = "Impuesto al Costo"
        '
        'lblmtpledcto
        '
        Me.lblmtpledcto.Location = New System.Drawing.Point(3, 28)
        Me.lblmtpledcto.Size = New System.Drawing.Size(300, 20)
        Me.lblmtpledcto.Name = "lblmtpledcto"
        '
        'Label157
        '
        Me.Label157.Location = New System.Drawing.Point(311, 28)
        Me.Label157.Size = New System.Drawing.Size(120, 20)
        Me.Label157.Name = "Label157"
        '
        'Label97
        '
        Me.Label97.Location = New System.Drawing.Point(435, 28)
        Me.Label97.Size = New System.Drawing.Size(120, 20)
        Me.Label97.Name = "Label97"
        '
        'TableLayoutPanel18
        '
        Me.TableLayoutPanel18.ColumnCount = 1
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel18.RowCount = 5
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel18.Controls.Add(Me.Label243, 0, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.TableLayoutPanel19, 0, 1)
        Me.TableLayoutPanel18.Controls.Add(Me.TableLayoutPanel23, 0, 2)
        Me.TableLayoutPanel18.Controls.Add(Me.TableLayoutPanel21, 0, 3)
        Me.TableLayoutPanel18.Controls.Add(Me.TableLayoutPanel16, 0, 4)
        Me.TableLayoutPanel18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel18.Name = "TableLayoutPanel18"
        '
        'Label243
        '
        Me.Label243.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label243.Name = "Label243"
        Me.Label243.Text = "Costos"
        '
        'TableLayoutPanel19
        '
        Me.TableLayoutPanel19.ColumnCount = 6
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel19.RowCount = 1
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel19.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.lblclonmoeda, 1, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.Label51, 2, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.lbltscambio, 3, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.Label73, 4, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.lblconquecosto, 5, 0)
        Me.TableLayoutPanel19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        '
        'Label8
        '
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Moneda"
        '
        'lblclonmoeda
        '
        Me.lblclonmoeda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblclonmoeda.Name = "lblclonmoeda"
        '
        'Label51
        '
        Me.Label51.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label51.Name = "Label51"
        Me.Label51.Text = "Tasa de Cambio"
        '
        'lbltscambio
        '
        Me.lbltscambio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltscambio.Name = "lbltscambio"
        Me.lbltscambio.Text = "0"
        '
        'Label73
        '
        Me.Label73.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label73.Name = "Label73"
        '
        'lblconquecosto
        '
        Me.lblconquecosto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblconquecosto.Name = "lblconquecosto"
        '
        'TableLayoutPanel23
        '
        Me.TableLayoutPanel23.ColumnCount = 8
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 138.0!))
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 96.0!))
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 53.0!))
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 78.0!))
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 83.0!))
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel23.RowCount = 1
        Me.TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel23.Controls.Add(Me.Label242, 0, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.cmbunidas, 1, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.Label239, 2, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.btndescascade, 3, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.Label32, 4, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.Label240, 5, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.cmbivacompra, 6, 0)
        Me.TableLayoutPanel23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel23.Name = "TableLayoutPanel23"
        '
        'Label240
        '
        Me.Label240.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label240.Name = "Label240"
        '
        'Label239
        '
        Me.Label239.Name = "Label239"
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.chktipoprod)
        Me.Panel13.Controls.Add(Me.chktyc)
        Me.Panel13.Controls.Add(Me.Chkcolores)
        Me.Panel13.Controls.Add(Me.chklote)
        Me.Panel13.Controls.Add(Me.LinkLabel8)
        Me.Panel13.Controls.Add(Me.txttipo)
        Me.Panel13.Controls.Add(Me.lbloldcode)
        Me.Panel13.Controls.Add(Me.lblpaneloc)
        Me.Panel13.Controls.Add(Me.lblsubdeparta)
        Me.Panel13.Controls.Add(Me.lbldeparta)
        Me.Panel13.Controls.Add(Me.lblmonedasem)
        Me.Panel13.Controls.Add(Me.lbltermina)
        Me.Panel13.Controls.Add(Me.lblvoypor)
        Me.Panel13.Controls.Add(Me.lbldesa)
        Me.Panel13.Controls.Add(Me.lbldesb)
        Me.Panel13.Controls.Add(Me.lbldesc)
        Me.Panel13.Controls.Add(Me.lbldesd)
        Me.Panel13.Controls.Add(Me.lblconquemon)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel13.Name = "Panel13"
        '
        'chktipoprod
        '
        Me.chktipoprod.Location = New System.Drawing.Point(3, 0)
        Me.chktipoprod.Size = New System.Drawing.Size(130, 19)
        Me.chktipoprod.Name = "chktipoprod"
        Me.chktipoprod.Text = "Tipo de Producto"
        '
        'chktyc
        '
        Me.chktyc.Location = New System.Drawing.Point(135, 0)
        Me.chktyc.Size = New System.Drawing.Size(66, 19)
        Me.chktyc.Name = "chktyc"
        Me.chktyc.Text = "Tallas"
        '
        'Chkcolores
        '
        Me.Chkcolores.Location = New System.Drawing.Point(203, 0)
        Me.Chkcolores.Size = New System.Drawing.Size(76, 19)
        Me.Chkcolores.Name = "Chkcolores"
        Me.Chkcolores.Text = "Colores"
        '
        'chklote
        '
        Me.chklote.Location = New System.Drawing.Point(281, 0)
        Me.chklote.Size = New System.Drawing.Size(56, 19)
        Me.chklote.Name = "chklote"
        Me.chklote.Text = "Lote"
        '
        'LinkLabel8
        '
        Me.LinkLabel8.Location = New System.Drawing.Point(339, 0)
        Me.LinkLabel8.Size = New System.Drawing.Size(110, 19)
        Me.LinkLabel8.Name = "LinkLabel8"
        Me.LinkLabel8.Text = "Orden de Compra"
        '
        'txttipo
        '
        Me.txttipo.Location = New System.Drawing.Point(451, 0)
        Me.txttipo.Size = New System.Drawing.Size(25, 19)
        Me.txttipo.Name = "txttipo"
        '
        'lbloldcode
        '
        Me.lbloldcode.Location = New System.Drawing.Point(477, 0)
        Me.lbloldcode.Size = New System.Drawing.Size(25, 19)
        Me.lbloldcode.Name = "lbloldcode"
        '
        'lblpaneloc
        '
        Me.lblpaneloc.Location = New System.Drawing.Point(503, 0)
        Me.lblpaneloc.Size = New System.Drawing.Size(25, 19)
        Me.lblpaneloc.Name = "lblpaneloc"
        '
        'lblsubdeparta
        '
        Me.lblsubdeparta.Location = New System.Drawing.Point(529, 0)
        Me.lblsubdeparta.Size = New System.Drawing.Size(25, 19)
        Me.lblsubdeparta.Name = "lblsubdeparta"
        '
        'lbldeparta
        '
        Me.lbldeparta.Location = New System.Drawing.Point(555, 0)
        Me.lbldeparta.Size = New System.Drawing.Size(25, 19)
        Me.lbldeparta.Name = "lbldeparta"
        '
        'lblmonedasem
        '
        Me.lblmonedasem.Location = New System.Drawing.Point(581, 0)
        Me.lblmonedasem.Size = New System.Drawing.Size(25, 19)
        Me.lblmonedasem.Name = "lblmonedasem"
        Me.lblmonedasem.Text = "0"
        '
        'lbltermina
        '
        Me.lbltermina.Location = New System.Drawing.Point(607, 0)
        Me.lbltermina.Size = New System.Drawing.Size(25, 19)
        Me.lbltermina.Name = "lbltermina"
        '
        'lblvoypor
        '
        Me.lblvoypor.Location = New System.Drawing.Point(633, 0)
        Me.lblvoypor.Size = New System.Drawing.Size(25, 19)
        Me.lblvoypor.Name = "lblvoypor"
        '
        'lbldesa
        '
        Me.lbldesa.Location = New System.Drawing.Point(659, 0)
        Me.lbldesa.Size = New System.Drawing.Size(25, 19)
        Me.lbldesa.Name = "lbldesa"
        Me.lbldesa.Text = "0"
        '
        'lbldesb
        '
        Me.lbldesb.Location = New System.Drawing.Point(685, 0)
        Me.lbldesb.Size = New System.Drawing.Size(25, 19)
        Me.lbldesb.Name = "lbldesb"
        Me.lbldesb.Text = "0"
        '
        'lbldesc
        '
        Me.lbldesc.Location = New System.Drawing.Point(711, 0)
        Me.lbldesc.Size = New System.Drawing.Size(25, 19)
        Me.lbldesc.Name = "lbldesc"
        Me.lbldesc.Text = "0"
        '
        'lbldesd
        '
        Me.lbldesd.Location = New System.Drawing.Point(737, 0)
        Me.lbldesd.Size = New System.Drawing.Size(25, 19)
        Me.lbldesd.Name = "lbldesd"
        Me.lbldesd.Text = "0"
        '
        'lblconquemon
        '
        Me.lblconquemon.Location = New System.Drawing.Point(763, 0)
        Me.lblconquemon.Size = New System.Drawing.Size(25, 19)
        Me.lblconquemon.Name = "lblconquemon"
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
        'txtdeposito4
        '
        Me.txtdeposito4.Name = "txtdeposito4"
        Me.txtdeposito4.Text = "0"
        '
        'txtdeposito5
        '
        Me.txtdeposito5.Name = "txtdeposito5"
        Me.txtdeposito5.Text = "0"
        '
        'txtdeposito6
        '
        Me.txtdeposito6.Name = "txtdeposito6"
        Me.txtdeposito6.Text = "0"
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
        'txtdeposito9
        '
        Me.txtdeposito9.Name = "txtdeposito9"
        Me.txtdeposito9.Text = "0"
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
        'Label39
        '
        Me.Label39.Name = "Label39"
        Me.Label39.Text = "Deposito:"
        '
        'Label198
        '
        Me.Label198.Name = "Label198"
        Me.Label198.Text = "Deposito:"
        '
        'Label200
        '
        Me.Label200.Name = "Label200"
        Me.Label200.Text = "Deposito:"
        '
        'Label201
        '
        Me.Label201.Name = "Label201"
        Me.Label201.Text = "Deposito:"
        '
        'Label57
        '
        Me.Label57.Name = "Label57"
        '
        'Label148
        '
        Me.Label148.Name = "Label148"
        '
        'btnagregaprod
        '
        Me.btnagregaprod.Name = "btnagregaprod"
        Me.btnagregaprod.Text = "Agregar Producto"

    End Sub

End Class
