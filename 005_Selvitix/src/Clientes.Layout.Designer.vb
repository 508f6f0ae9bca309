Partial Class Clientes
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.dbg1 = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.lf4 = New System.Windows.Forms.Label()
        Me.lf1 = New System.Windows.Forms.Label()
        Me.lf2 = New System.Windows.Forms.Label()
        Me.lf3 = New System.Windows.Forms.Label()
        Me.lg1 = New System.Windows.Forms.Label()
        Me.lg3 = New System.Windows.Forms.Label()
        Me.lg2 = New System.Windows.Forms.Label()
        Me.lg5 = New System.Windows.Forms.Label()
        Me.lg4 = New System.Windows.Forms.Label()
        Me.lf5 = New System.Windows.Forms.Label()
        Me.tlupdate = New System.Windows.Forms.ToolStripButton()
        Me.ActualizarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.dbcontrolintegral = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdcancel = New System.Windows.Forms.ToolStripButton()
        Me.chkagente = New System.Windows.Forms.CheckBox()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdsalvar = New System.Windows.Forms.ToolStripButton()
        Me.txtdesdef = New System.Windows.Forms.Label()
        Me.txtcompraf = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtultimabs = New System.Windows.Forms.Label()
        Me.txtrecordbs = New System.Windows.Forms.Label()
        Me.txtfcredito = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblpagadoaparta = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lblabonoaparta = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblfechaaparta = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.Tlpagar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.tlabonarAparte = New System.Windows.Forms.ToolStripButton()
        Me.tlremoverItem = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.Db2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TlNuevoApartado = New System.Windows.Forms.ToolStripButton()
        Me.TlDesabonar = New System.Windows.Forms.ToolStripButton()
        Me.tlprintaqui = New System.Windows.Forms.ToolStripButton()
        Me.lblhidemone = New System.Windows.Forms.Label()
        Me.lbltotalCtaApartados = New System.Windows.Forms.Label()
        Me.lbli1 = New System.Windows.Forms.Label()
        Me.lblex = New System.Windows.Forms.Label()
        Me.lblb3 = New System.Windows.Forms.Label()
        Me.lblb2 = New System.Windows.Forms.Label()
        Me.lblb1 = New System.Windows.Forms.Label()
        Me.lbliva = New System.Windows.Forms.Label()
        Me.lbldpor = New System.Windows.Forms.Label()
        Me.lblprr = New System.Windows.Forms.Label()
        Me.LBLSUBtotal = New System.Windows.Forms.Label()
        Me.lblrecarga = New System.Windows.Forms.Label()
        Me.lbltotcosto = New System.Windows.Forms.Label()
        Me.lblrenglon = New System.Windows.Forms.Label()
        Me.Lbldesc = New System.Windows.Forms.Label()
        Me.lblimpuestos = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.lblrefaparta = New System.Windows.Forms.Label()
        Me.lblfechaparatainicial = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.lblidvende = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.lblvende1 = New System.Windows.Forms.Label()
        Me.lbldespro = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblcomprabloq = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lbldespachos = New System.Windows.Forms.Label()
        Me.linksucur = New System.Windows.Forms.LinkLabel()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.Dbpagohis = New System.Windows.Forms.DataGridView()
        Me.TlExporthis = New System.Windows.Forms.ToolStripButton()
        Me.cmbpriceaplica = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.txtddn = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtestado = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtcity = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Cmbclass = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtgrupo = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.lbldateinactive = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.lblb4 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.lblfechaconsigna = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbjuridica = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.lblidcl = New System.Windows.Forms.Label()
        Me.cmbidentifica = New System.Windows.Forms.ComboBox()
        Me.txtrif = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.cmbcontribuye = New System.Windows.Forms.ComboBox()
        Me.lblsaldoinf = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.lblpagadoinf = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.lbldocstotal = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.chkvencidas = New System.Windows.Forms.CheckBox()
        Me.btnmoredata = New System.Windows.Forms.Button()
        Me.lblextradatos = New System.Windows.Forms.Label()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblsele = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblafavor = New System.Windows.Forms.Label()
        Me.lblafavor2 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.lblafavor1 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.tlaumentarsaldo = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tlincluirSaldoEnmoneda = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlincluirSaldoEnmoneda1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlincluirSaldoEnmoneda2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tldisminuyesaldo = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tldisminuirSaldoEnmoneda = New System.Windows.Forms.ToolStripMenuItem()
        Me.tldisminuirSaldoEnmoneda1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tldisminuirSaldoEnmoneda2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.lbladonde = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TodosLosPagosVinculadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlanularpago = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.DatosDelClienteActualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AvisoDeCobroParaClienteActualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirDatosParaEnvioYoDespachoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReferenciaComercialToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnucusall = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucuscondeudas = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucusconsaldoa = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucusdeudaysaldoa = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.TxtMenbresia = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.BuscarPorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RifToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MembresiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LblSecretKey = New System.Windows.Forms.Label()
        Me.TxtConsignaciones = New System.Windows.Forms.Label()
        Me.LblDeudaTotalApartados = New System.Windows.Forms.Label()
        Me.LblTotalDeuda = New System.Windows.Forms.Label()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.Lblopcione = New System.Windows.Forms.ToolStripLabel()
        Me.CmdConsult = New System.Windows.Forms.ToolStripButton()
        Me.Tlmonsel = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tlmonea = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmoneb = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmonec = New System.Windows.Forms.ToolStripMenuItem()
        Me.LblMoneda = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuStrip1 = New MenuStrip()
        Me.ArchivoToolStripMenuItem = New ToolStripMenuItem()
        Me.ToolStripSeparator1 = New ToolStripSeparator()
        Me.SalirToolStripMenuItem = New ToolStripMenuItem()
        Me.txtnombre = New TextBox()
        Me.Txtsearch = New TextBox()
        Me.Label3 = New Label()
        Me.Label18 = New Label()
        Me.txtdir = New TextBox()
        Me.Label2 = New Label()
        Me.txttel = New TextBox()
        Me.Label4 = New Label()
        Me.txtemail = New TextBox()
        Me.Label5 = New Label()
        Me.txtobserva = New TextBox()
        Me.Label6 = New Label()
        Me.chkvendei = New CheckBox()
        Me.Label8 = New Label()
        Me.txtidvende = New TextBox()
        Me.txtlimite = New TextBox()
        Me.Label7 = New Label()
        Me.chkstatus = New CheckBox()
        Me.Label10 = New Label()
        Me.Label14 = New Label()
        Me.Label13 = New Label()
        Me.StatusStrip1 = New StatusStrip()
        Me.ToolStripProgressBar1 = New ToolStripProgressBar()
        Me.txtvenden = New TextBox()
        Me.btnvende = New Button()
        Me.lblinforma = New Label()
        Me.DbFact = New DataGridView()
        Me.btngrupo = New Button()
        Me.Label16 = New Label()
        Me.txtidgrupo = New TextBox()
        Me.ToolTip1 = New ToolTip(Me.components)
        Me.BuscarPorListadosToolStripMenuItem = New ToolStripMenuItem()
        Me.ToolStrip1 = New ToolStrip()
        Me.ToolStripButton1 = New ToolStripButton()
        Me.ToolStripButton2 = New ToolStripButton()
        Me.ToolStripButton3 = New ToolStripButton()
        Me.ToolStripButton4 = New ToolStripButton()
        Me.TableLayoutPanel2 = New TableLayoutPanel()
        Me.ToolStripButton7 = New ToolStripButton()
        Me.tlndb = New ToolStripButton()
        Me.ToolStripSeparator2 = New ToolStripSeparator()
        Me.ToolStripSeparator3 = New ToolStripSeparator()
        Me.Label15 = New Label()
        Me.tab2 = New TabControl()
        Me.TabPage3 = New TabPage()
        Me.TabPage4 = New TabPage()
        Me.TableLayoutPanel1 = New TableLayoutPanel()
        Me.Panel1 = New Panel()
        Me.Panel2 = New Panel()
        Me.Label17 = New Label()
        Me.TableLayoutPanel3 = New TableLayoutPanel()
        Me.Panel3 = New Panel()
        Me.cmbmoving = New ComboBox()
        Me.RadioButton2 = New RadioButton()
        Me.RadioButton1 = New RadioButton()
        Me.Label20 = New Label()
        Me.Label19 = New Label()
        Me.date2 = New DateTimePicker()
        Me.ToolStripSeparator23 = New ToolStripSeparator()
        Me.CmdExport = New ToolStripButton()
        Me.TLImprimir = New ToolStripButton()
        Me.ToolStripSeparator21 = New ToolStripSeparator()
        Me.Lblmonedafct = New Label()
        Me.MesActualToolStripMenuItem = New ToolStripMenuItem()
        Me.MesAnteriorToolStripMenuItem = New ToolStripMenuItem()
        Me.SemestreActualToolStripMenuItem = New ToolStripMenuItem()
        Me.AñoActualToolStripMenuItem = New ToolStripMenuItem()
        Me.tlseepayway = New ToolStripButton()
        Me.HoyToolStripMenuItem = New ToolStripMenuItem()
        Me.EstaSemanaToolStripMenuItem = New ToolStripMenuItem()
        Me.Label21 = New Label()
        Me.lblMOnedaApartado = New Label()
        Me.FuncionesAvanzadasToolStripMenuItem = New ToolStripMenuItem()
        Me.AjustarCuentasPorCobrarSegúnMonedaDefinidaToolStripMenuItem = New ToolStripMenuItem()
        Me.PermitirEditarDeudasManualmenteToolStripMenuItem = New ToolStripMenuItem()
        Me.TlAjustDeuda = New ToolStripButton()
        Me.TlSeeDocumentos = New ToolStripButton()
        Me.TableLayoutPanel11 = New TableLayoutPanel()
        Me.TableLayoutPanel5 = New TableLayoutPanel()
        Me.TabPage2 = New TabPage()
        Me.Panel9 = New Panel()
        Me.TableLayoutPanel12 = New TableLayoutPanel()
        Me.Label50 = New Label()
        Me.Label55 = New Label()
        Me.LblTotalDeudaApartN = New Label()
        Me.LblTsaldoApartadoN = New Label()
        Me.Label62 = New Label()
        Me.LblPagadoApartN = New Label()
        Me.TableLayoutPanel13 = New TableLayoutPanel()
        Me.LblI3 = New Label()
        Me.Lbli2 = New Label()
        Me.lblTotalarticulos = New Label()
        Me.lbldocstotalClon = New Label()
        Me.lblpagadoinfClon = New Label()
        Me.lblsaldoinfClon = New Label()
        Me.LblTotalDeudaApartNClon = New Label()
        Me.LblPagadoApartNClon = New Label()
        Me.LblTsaldoApartadoNClon = New Label()
        Me.TlFiniquitar = New ToolStripDropDownButton()
        Me.FacturarToolStripMenuItem = New ToolStripMenuItem()
        Me.NotaDeEntregaToolStripMenuItem = New ToolStripMenuItem()
        Me.TlRedefineApartado = New ToolStripButton()
        Me.lblmonedaNTE = New Label()
        Me.TlCambirTasaDivisa = New ToolStripButton()
        Me.LblTasaCambioDeuda = New ToolStripLabel()
        Me.TlPrintHis = New ToolStripButton()
        Me.ToolStripSeparator13 = New ToolStripSeparator()
        Me.RestaurarLasCuentasPorCobrarAlOriginalDeLosDocumentosToolStripMenuItem = New ToolStripMenuItem()
        Me.lblClonCliente = New Label()
        Me.ToolStripDropDownButton2 = New ToolStripDropDownButton()
        Me.PorCobrarToolStripMenuItem = New ToolStripMenuItem()
        Me.CobradosToolStripMenuItem = New ToolStripMenuItem()
        Me.lblTitulDoc = New Label()
        '
        'date1
        '
        Me.date1.Location = New System.Drawing.Point(8, 81)
        Me.date1.Size = New System.Drawing.Size(150, 20)
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date1.Name = "date1"
        '
        'dbg1
        '
        Me.dbg1.AllowUserToAddRows = False
        Me.dbg1.AllowUserToDeleteRows = False
        Me.dbg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbg1.Location = New System.Drawing.Point(8, 107)
        Me.dbg1.Size = New System.Drawing.Size(700, 150)
        Me.dbg1.Name = "dbg1"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 4
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.RowCount = 8
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.Controls.Add(Me.lf4, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lf1, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lf2, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lf3, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lg1, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lg3, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lg2, 2, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lg5, 3, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lg4, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lf5, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.dbcontrolintegral, 0, 3)
        Me.TableLayoutPanel4.SetColumnSpan(Me.dbcontrolintegral, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.chkagente, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.txtdesdef, 1, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.txtcompraf, 2, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.Label22, 3, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.txtultimabs, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.txtrecordbs, 1, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.txtfcredito, 2, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.Label11, 3, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.Label23, 0, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.lblpagadoaparta, 1, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.Label27, 2, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.lblabonoaparta, 3, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.Label25, 0, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.lblfechaaparta, 1, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.Label26, 2, 7)
        Me.TableLayoutPanel4.AutoScroll = True
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(8, 6)
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(716, 416)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'lf4
        '
        Me.lf4.Size = New System.Drawing.Size(150, 20)
        Me.lf4.Name = "lf4"
        '
        'lf1
        '
        Me.lf1.Size = New System.Drawing.Size(150, 20)
        Me.lf1.Name = "lf1"
        '
        'lf2
        '
        Me.lf2.Size = New System.Drawing.Size(150, 20)
        Me.lf2.Name = "lf2"
        '
        'lf3
        '
        Me.lf3.Size = New System.Drawing.Size(150, 20)
        Me.lf3.Name = "lf3"
        '
        'lg1
        '
        Me.lg1.Size = New System.Drawing.Size(150, 20)
        Me.lg1.Name = "lg1"
        Me.lg1.Text = "0"
        '
        'lg3
        '
        Me.lg3.Size = New System.Drawing.Size(150, 20)
        Me.lg3.Name = "lg3"
        Me.lg3.Text = "0"
        '
        'lg2
        '
        Me.lg2.Size = New System.Drawing.Size(150, 20)
        Me.lg2.Name = "lg2"
        Me.lg2.Text = "0"
        '
        'lg5
        '
        Me.lg5.Size = New System.Drawing.Size(150, 20)
        Me.lg5.Name = "lg5"
        Me.lg5.Text = "0"
        '
        'lg4
        '
        Me.lg4.Size = New System.Drawing.Size(150, 20)
        Me.lg4.Name = "lg4"
        Me.lg4.Text = "0"
        '
        'lf5
        '
        Me.lf5.Size = New System.Drawing.Size(150, 20)
        Me.lf5.Name = "lf5"
        '
        'tlupdate
        '
        Me.tlupdate.Name = "tlupdate"
        Me.tlupdate.Text = "Update"
        '
        'ActualizarToolStripMenuItem
        '
        Me.ActualizarToolStripMenuItem.Name = "ActualizarToolStripMenuItem"
        Me.ActualizarToolStripMenuItem.Text = "Actualizar"
        '
        'dbcontrolintegral
        '
        Me.dbcontrolintegral.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn21, Me.DataGridViewTextBoxColumn22, Me.DataGridViewTextBoxColumn23, Me.DataGridViewTextBoxColumn24, Me.DataGridViewTextBoxColumn25, Me.DataGridViewTextBoxColumn26, Me.DataGridViewTextBoxColumn27, Me.DataGridViewTextBoxColumn28})
        Me.dbcontrolintegral.AllowUserToAddRows = False
        Me.dbcontrolintegral.AllowUserToDeleteRows = False
        Me.dbcontrolintegral.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbcontrolintegral.Size = New System.Drawing.Size(700, 200)
        Me.dbcontrolintegral.Name = "dbcontrolintegral"
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.HeaderText = "Data Grid View Text Box Column"
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.HeaderText = "Data Grid View Text Box Column"
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.HeaderText = "Data Grid View Text Box Column"
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.HeaderText = "Data Grid View Text Box Column"
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.HeaderText = "Data Grid View Text Box Column"
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.HeaderText = "Data Grid View Text Box Column"
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.HeaderText = "Data Grid View Text Box Column"
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.HeaderText = "Data Grid View Text Box Column"
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.HeaderText = "Data Grid View Text Box Column"
        '
        'cmdcancel
        '
        Me.cmdcancel.Enabled = False
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Text = "Cancel"
        '
        'chkagente
        '
        Me.chkagente.Size = New System.Drawing.Size(150, 20)
        Me.chkagente.Name = "chkagente"
        Me.chkagente.Text = "Agente"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'cmdsalvar
        '
        Me.cmdsalvar.Enabled = False
        Me.cmdsalvar.Name = "cmdsalvar"
        Me.cmdsalvar.Text = "Salvar"
        '
        'txtdesdef
        '
        Me.txtdesdef.Size = New System.Drawing.Size(150, 20)
        Me.txtdesdef.Name = "txtdesdef"
        '
        'txtcompraf
        '
        Me.txtcompraf.Size = New System.Drawing.Size(150, 20)
        Me.txtcompraf.Name = "txtcompraf"
        '
        'Label22
        '
        Me.Label22.Size = New System.Drawing.Size(150, 20)
        Me.Label22.Name = "Label22"
        '
        'txtultimabs
        '
        Me.txtultimabs.Size = New System.Drawing.Size(150, 20)
        Me.txtultimabs.Name = "txtultimabs"
        Me.txtultimabs.Text = "0"
        '
        'txtrecordbs
        '
        Me.txtrecordbs.Size = New System.Drawing.Size(150, 20)
        Me.txtrecordbs.Name = "txtrecordbs"
        Me.txtrecordbs.Text = "0"
        '
        'txtfcredito
        '
        Me.txtfcredito.Size = New System.Drawing.Size(150, 20)
        Me.txtfcredito.Name = "txtfcredito"
        '
        'Label11
        '
        Me.Label11.Size = New System.Drawing.Size(150, 20)
        Me.Label11.Name = "Label11"
        '
        'Label23
        '
        Me.Label23.Size = New System.Drawing.Size(150, 20)
        Me.Label23.Name = "Label23"
        '
        'lblpagadoaparta
        '
        Me.lblpagadoaparta.Size = New System.Drawing.Size(150, 20)
        Me.lblpagadoaparta.Name = "lblpagadoaparta"
        Me.lblpagadoaparta.Text = "0"
        '
        'Label27
        '
        Me.Label27.Size = New System.Drawing.Size(150, 20)
        Me.Label27.Name = "Label27"
        '
        'lblabonoaparta
        '
        Me.lblabonoaparta.Size = New System.Drawing.Size(150, 20)
        Me.lblabonoaparta.Name = "lblabonoaparta"
        Me.lblabonoaparta.Text = "0"
        '
        'Label25
        '
        Me.Label25.Size = New System.Drawing.Size(150, 20)
        Me.Label25.Name = "Label25"
        '
        'lblfechaaparta
        '
        Me.lblfechaaparta.Size = New System.Drawing.Size(150, 20)
        Me.lblfechaaparta.Name = "lblfechaaparta"
        '
        'Label26
        '
        Me.Label26.Size = New System.Drawing.Size(150, 20)
        Me.Label26.Name = "Label26"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.TableLayoutPanel4)
        Me.TabPage5.AutoScroll = True
        Me.TabPage5.Size = New System.Drawing.Size(732, 1289)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Text = "Control Integral"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Label113)
        Me.TabPage6.Controls.Add(Me.TableLayoutPanel10)
        Me.TabPage6.Controls.Add(Me.ToolStrip5)
        Me.TabPage6.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage6.AutoScroll = True
        Me.TabPage6.Size = New System.Drawing.Size(732, 1289)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Text = "Datos del Cliente"
        '
        'Label113
        '
        Me.Label113.Location = New System.Drawing.Point(8, 565)
        Me.Label113.Size = New System.Drawing.Size(150, 20)
        Me.Label113.Name = "Label113"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlupdate, Me.ActualizarToolStripMenuItem, Me.cmdcancel, Me.ToolStripSeparator4, Me.cmdsalvar, Me.Tlpagar, Me.ToolStripSeparator9})
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'Tlpagar
        '
        Me.Tlpagar.Name = "Tlpagar"
        Me.Tlpagar.Text = "Pagar"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 4
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.RowCount = 9
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.Controls.Add(Me.Db2, 0, 0)
        Me.TableLayoutPanel6.SetColumnSpan(Me.Db2, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.lblhidemone, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.lbltotalCtaApartados, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.lbli1, 2, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.lblex, 3, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.lblb3, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lblb2, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lblb1, 2, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lbliva, 3, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lbldpor, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.lblprr, 1, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.LBLSUBtotal, 2, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.lblrecarga, 3, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.lbltotcosto, 0, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.lblrenglon, 1, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.Lbldesc, 2, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.lblimpuestos, 3, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.Label36, 0, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.lblrefaparta, 1, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.lblfechaparatainicial, 2, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.Label38, 3, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.lblidvende, 0, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.Label37, 1, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.lblvende1, 2, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.lbldespro, 3, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.Label12, 0, 7)
        Me.TableLayoutPanel6.Controls.Add(Me.lblcomprabloq, 1, 7)
        Me.TableLayoutPanel6.Controls.Add(Me.Label40, 2, 7)
        Me.TableLayoutPanel6.Controls.Add(Me.Label31, 3, 7)
        Me.TableLayoutPanel6.Controls.Add(Me.lbldespachos, 0, 8)
        Me.TableLayoutPanel6.Controls.Add(Me.linksucur, 1, 8)
        Me.TableLayoutPanel6.AutoScroll = True
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(8, 31)
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(716, 444)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlabonarAparte, Me.tlremoverItem, Me.ToolStripSeparator6, Me.TlNuevoApartado, Me.TlDesabonar, Me.tlprintaqui})
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip3.Name = "ToolStrip3"
        '
        'tlabonarAparte
        '
        Me.tlabonarAparte.Name = "tlabonarAparte"
        Me.tlabonarAparte.Text = "Abonar Aparte"
        '
        'tlremoverItem
        '
        Me.tlremoverItem.Name = "tlremoverItem"
        Me.tlremoverItem.Text = "Remover Item"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'Db2
        '
        Me.Db2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.Db2.AllowUserToAddRows = False
        Me.Db2.AllowUserToDeleteRows = False
        Me.Db2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Db2.Size = New System.Drawing.Size(700, 200)
        Me.Db2.Name = "Db2"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Data Grid View Text Box Column"
        '
        'TlNuevoApartado
        '
        Me.TlNuevoApartado.Name = "TlNuevoApartado"
        Me.TlNuevoApartado.Text = "Nuevo Apartado"
        '
        'TlDesabonar
        '
        Me.TlDesabonar.Name = "TlDesabonar"
        Me.TlDesabonar.Text = "Desabonar"
        '
        'tlprintaqui
        '
        Me.tlprintaqui.Name = "tlprintaqui"
        Me.tlprintaqui.Text = "Printaqui"
        '
        'lblhidemone
        '
        Me.lblhidemone.Size = New System.Drawing.Size(150, 20)
        Me.lblhidemone.Name = "lblhidemone"
        '
        'lbltotalCtaApartados
        '
        Me.lbltotalCtaApartados.Size = New System.Drawing.Size(150, 20)
        Me.lbltotalCtaApartados.Name = "lbltotalCtaApartados"
        '
        'lbli1
        '
        Me.lbli1.Size = New System.Drawing.Size(150, 20)
        Me.lbli1.Name = "lbli1"
        Me.lbli1.Text = "0"
        '
        'lblex
        '
        Me.lblex.Size = New System.Drawing.Size(150, 20)
        Me.lblex.Name = "lblex"
        Me.lblex.Text = "0"
        '
        'lblb3
        '
        Me.lblb3.Size = New System.Drawing.Size(150, 20)
        Me.lblb3.Name = "lblb3"
        Me.lblb3.Text = "0"
        '
        'lblb2
        '
        Me.lblb2.Size = New System.Drawing.Size(150, 20)
        Me.lblb2.Name = "lblb2"
        Me.lblb2.Text = "0"
        '
        'lblb1
        '
        Me.lblb1.Size = New System.Drawing.Size(150, 20)
        Me.lblb1.Name = "lblb1"
        Me.lblb1.Text = "0"
        '
        'lbliva
        '
        Me.lbliva.Size = New System.Drawing.Size(150, 20)
        Me.lbliva.Name = "lbliva"
        '
        'lbldpor
        '
        Me.lbldpor.Size = New System.Drawing.Size(150, 20)
        Me.lbldpor.Name = "lbldpor"
        Me.lbldpor.Text = "0"
        '
        'lblprr
        '
        Me.lblprr.Size = New System.Drawing.Size(150, 20)
        Me.lblprr.Name = "lblprr"
        Me.lblprr.Text = "0"
        '
        'LBLSUBtotal
        '
        Me.LBLSUBtotal.Size = New System.Drawing.Size(150, 20)
        Me.LBLSUBtotal.Name = "LBLSUBtotal"
        '
        'lblrecarga
        '
        Me.lblrecarga.Size = New System.Drawing.Size(150, 20)
        Me.lblrecarga.Name = "lblrecarga"
        '
        'lbltotcosto
        '
        Me.lbltotcosto.Size = New System.Drawing.Size(150, 20)
        Me.lbltotcosto.Name = "lbltotcosto"
        '
        'lblrenglon
        '
        Me.lblrenglon.Size = New System.Drawing.Size(150, 20)
        Me.lblrenglon.Name = "lblrenglon"
        '
        'Lbldesc
        '
        Me.Lbldesc.Size = New System.Drawing.Size(150, 20)
        Me.Lbldesc.Name = "Lbldesc"
        '
        'lblimpuestos
        '
        Me.lblimpuestos.Size = New System.Drawing.Size(150, 20)
        Me.lblimpuestos.Name = "lblimpuestos"
        '
        'Label36
        '
        Me.Label36.Size = New System.Drawing.Size(150, 20)
        Me.Label36.Name = "Label36"
        '
        'lblrefaparta
        '
        Me.lblrefaparta.Size = New System.Drawing.Size(150, 20)
        Me.lblrefaparta.Name = "lblrefaparta"
        Me.lblrefaparta.Text = "0"
        '
        'lblfechaparatainicial
        '
        Me.lblfechaparatainicial.Size = New System.Drawing.Size(150, 20)
        Me.lblfechaparatainicial.Name = "lblfechaparatainicial"
        '
        'Label38
        '
        Me.Label38.Size = New System.Drawing.Size(150, 20)
        Me.Label38.Name = "Label38"
        '
        'lblidvende
        '
        Me.lblidvende.Size = New System.Drawing.Size(150, 20)
        Me.lblidvende.Name = "lblidvende"
        '
        'Label37
        '
        Me.Label37.Size = New System.Drawing.Size(150, 20)
        Me.Label37.Name = "Label37"
        '
        'lblvende1
        '
        Me.lblvende1.Size = New System.Drawing.Size(150, 20)
        Me.lblvende1.Name = "lblvende1"
        '
        'lbldespro
        '
        Me.lbldespro.Size = New System.Drawing.Size(150, 20)
        Me.lbldespro.Name = "lbldespro"
        '
        'Label12
        '
        Me.Label12.Size = New System.Drawing.Size(150, 20)
        Me.Label12.Name = "Label12"
        '
        'lblcomprabloq
        '
        Me.lblcomprabloq.Size = New System.Drawing.Size(150, 20)
        Me.lblcomprabloq.Name = "lblcomprabloq"
        '
        'Label40
        '
        Me.Label40.Size = New System.Drawing.Size(150, 20)
        Me.Label40.Name = "Label40"
        '
        'Label31
        '
        Me.Label31.Size = New System.Drawing.Size(150, 20)
        Me.Label31.Name = "Label31"
        '
        'lbldespachos
        '
        Me.lbldespachos.Size = New System.Drawing.Size(150, 20)
        Me.lbldespachos.Name = "lbldespachos"
        '
        'linksucur
        '
        Me.linksucur.Size = New System.Drawing.Size(150, 20)
        Me.linksucur.Name = "linksucur"
        Me.linksucur.Text = "Sucur"
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 4
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel10.RowCount = 19
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.txtrif, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label3, 2, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Txtsearch, 3, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label18, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.txtnombre, 1, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Label58, 2, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.lblidcl, 3, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.txtdir, 1, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.Label4, 2, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.txttel, 3, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.Label5, 0, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.txtemail, 1, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.Label6, 2, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.txtobserva, 3, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.Label42, 0, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.txtcity, 1, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.Label43, 2, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.txtestado, 3, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.Label44, 0, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.txtddn, 1, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.Label60, 2, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.cmbjuridica, 3, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.Label49, 0, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.cmbidentifica, 1, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.Label52, 2, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.cmbcontribuye, 3, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.Label41, 0, 7)
        Me.TableLayoutPanel10.Controls.Add(Me.cmbpriceaplica, 1, 7)
        Me.TableLayoutPanel10.Controls.Add(Me.Label45, 2, 7)
        Me.TableLayoutPanel10.Controls.Add(Me.Cmbclass, 3, 7)
        Me.TableLayoutPanel10.Controls.Add(Me.Label7, 0, 8)
        Me.TableLayoutPanel10.Controls.Add(Me.txtlimite, 1, 8)
        Me.TableLayoutPanel10.Controls.Add(Me.chkstatus, 2, 8)
        Me.TableLayoutPanel10.Controls.Add(Me.lbldateinactive, 3, 8)
        Me.TableLayoutPanel10.Controls.Add(Me.Label47, 0, 9)
        Me.TableLayoutPanel10.Controls.Add(Me.txtgrupo, 1, 9)
        Me.TableLayoutPanel10.Controls.Add(Me.btngrupo, 2, 9)
        Me.TableLayoutPanel10.Controls.Add(Me.txtidgrupo, 3, 9)
        Me.TableLayoutPanel10.Controls.Add(Me.chkvendei, 0, 10)
        Me.TableLayoutPanel10.Controls.Add(Me.txtidvende, 1, 10)
        Me.TableLayoutPanel10.Controls.Add(Me.btnvende, 2, 10)
        Me.TableLayoutPanel10.Controls.Add(Me.txtvenden, 3, 10)
        Me.TableLayoutPanel10.Controls.Add(Me.Label46, 0, 11)
        Me.TableLayoutPanel10.Controls.Add(Me.TxtMenbresia, 1, 11)
        Me.TableLayoutPanel10.Controls.Add(Me.Label57, 2, 11)
        Me.TableLayoutPanel10.Controls.Add(Me.TxtConsignaciones, 3, 11)
        Me.TableLayoutPanel10.Controls.Add(Me.Label59, 0, 12)
        Me.TableLayoutPanel10.Controls.Add(Me.lblfechaconsigna, 1, 12)
        Me.TableLayoutPanel10.Controls.Add(Me.Label8, 2, 12)
        Me.TableLayoutPanel10.Controls.Add(Me.LblTotalDeuda, 3, 12)
        Me.TableLayoutPanel10.Controls.Add(Me.Label48, 0, 13)
        Me.TableLayoutPanel10.Controls.Add(Me.lbldocstotal, 1, 13)
        Me.TableLayoutPanel10.Controls.Add(Me.Label51, 2, 13)
        Me.TableLayoutPanel10.Controls.Add(Me.lblpagadoinf, 3, 13)
        Me.TableLayoutPanel10.Controls.Add(Me.Label53, 0, 14)
        Me.TableLayoutPanel10.Controls.Add(Me.lblsaldoinf, 1, 14)
        Me.TableLayoutPanel10.Controls.Add(Me.chkvencidas, 2, 14)
        Me.TableLayoutPanel10.Controls.Add(Me.btnmoredata, 3, 14)
        Me.TableLayoutPanel10.Controls.Add(Me.Label63, 0, 15)
        Me.TableLayoutPanel10.Controls.Add(Me.lblafavor1, 1, 15)
        Me.TableLayoutPanel10.Controls.Add(Me.Label65, 2, 15)
        Me.TableLayoutPanel10.Controls.Add(Me.lblafavor2, 3, 15)
        Me.TableLayoutPanel10.Controls.Add(Me.Label9, 0, 16)
        Me.TableLayoutPanel10.Controls.Add(Me.lblafavor, 1, 16)
        Me.TableLayoutPanel10.Controls.Add(Me.LblSecretKey, 2, 16)
        Me.TableLayoutPanel10.Controls.Add(Me.LblDeudaTotalApartados, 3, 16)
        Me.TableLayoutPanel10.Controls.Add(Me.Label13, 0, 17)
        Me.TableLayoutPanel10.Controls.Add(Me.Label14, 1, 17)
        Me.TableLayoutPanel10.Controls.Add(Me.Label16, 2, 17)
        Me.TableLayoutPanel10.Controls.Add(Me.lblb4, 3, 17)
        Me.TableLayoutPanel10.Controls.Add(Me.lblextradatos, 0, 18)
        Me.TableLayoutPanel10.Controls.Add(Me.lblinforma, 1, 18)
        Me.TableLayoutPanel10.Controls.Add(Me.Label10, 2, 18)
        Me.TableLayoutPanel10.AutoScroll = True
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(8, 31)
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(716, 500)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'ToolStrip4
        '
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator7, Me.TlExporthis, Me.ToolStripSeparator11, Me.ToolStripSeparator12, Me.ToolStripButton12, Me.ToolStripLabel1, Me.lblsele, Me.ToolStripSeparator14, Me.ToolStripSeparator15, Me.ToolStripSeparator16, Me.ToolStripSeparator18, Me.ToolStripSeparator17, Me.ToolStripSeparator19, Me.tlaumentarsaldo, Me.tldisminuyesaldo, Me.lbladonde, Me.ToolStripButton10, Me.tlanularpago, Me.ToolStripSeparator8, Me.ToolStripButton6, Me.ToolStripDropDownButton1, Me.BuscarPorToolStripMenuItem, Me.RifToolStripMenuItem, Me.IDToolStripMenuItem, Me.MembresiaToolStripMenuItem})
        Me.ToolStrip4.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip4.Name = "ToolStrip4"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'Dbpagohis
        '
        Me.Dbpagohis.AllowUserToAddRows = False
        Me.Dbpagohis.AllowUserToDeleteRows = False
        Me.Dbpagohis.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dbpagohis.Location = New System.Drawing.Point(8, 237)
        Me.Dbpagohis.Size = New System.Drawing.Size(700, 120)
        Me.Dbpagohis.Name = "Dbpagohis"
        '
        'TlExporthis
        '
        Me.TlExporthis.Name = "TlExporthis"
        Me.TlExporthis.Text = "Exporthis"
        '
        'cmbpriceaplica
        '
        Me.cmbpriceaplica.Size = New System.Drawing.Size(150, 21)
        Me.cmbpriceaplica.Name = "cmbpriceaplica"
        '
        'Label41
        '
        Me.Label41.Size = New System.Drawing.Size(150, 20)
        Me.Label41.Name = "Label41"
        Me.Label41.Text = "Precio que aplica:"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Text = "ToolStripButton12"
        '
        'txtddn
        '
        Me.txtddn.Size = New System.Drawing.Size(150, 20)
        Me.txtddn.Name = "txtddn"
        '
        'Label44
        '
        Me.Label44.Size = New System.Drawing.Size(150, 20)
        Me.Label44.Name = "Label44"
        Me.Label44.Text = "Código de área:"
        '
        'txtestado
        '
        Me.txtestado.Size = New System.Drawing.Size(150, 20)
        Me.txtestado.Name = "txtestado"
        '
        'Label43
        '
        Me.Label43.Size = New System.Drawing.Size(150, 20)
        Me.Label43.Name = "Label43"
        Me.Label43.Text = "Estado:"
        '
        'txtcity
        '
        Me.txtcity.Size = New System.Drawing.Size(150, 20)
        Me.txtcity.Name = "txtcity"
        '
        'Label42
        '
        Me.Label42.Size = New System.Drawing.Size(150, 20)
        Me.Label42.Name = "Label42"
        Me.Label42.Text = "Ciudad:"
        '
        'Cmbclass
        '
        Me.Cmbclass.Size = New System.Drawing.Size(150, 21)
        Me.Cmbclass.Name = "Cmbclass"
        '
        'Label45
        '
        Me.Label45.Size = New System.Drawing.Size(150, 20)
        Me.Label45.Name = "Label45"
        Me.Label45.Text = "Clase:"
        '
        'txtgrupo
        '
        Me.txtgrupo.Size = New System.Drawing.Size(150, 20)
        Me.txtgrupo.Name = "txtgrupo"
        '
        'Label47
        '
        Me.Label47.Size = New System.Drawing.Size(150, 20)
        Me.Label47.Name = "Label47"
        Me.Label47.Text = "Grupo o zona:"
        '
        'Label49
        '
        Me.Label49.Size = New System.Drawing.Size(150, 20)
        Me.Label49.Name = "Label49"
        Me.Label49.Text = "Identificación:"
        '
        'lbldateinactive
        '
        Me.lbldateinactive.Size = New System.Drawing.Size(150, 20)
        Me.lbldateinactive.Name = "lbldateinactive"
        '
        'Label52
        '
        Me.Label52.Size = New System.Drawing.Size(150, 20)
        Me.Label52.Name = "Label52"
        Me.Label52.Text = "Contribuyente:"
        '
        'lblb4
        '
        Me.lblb4.Size = New System.Drawing.Size(150, 20)
        Me.lblb4.Name = "lblb4"
        Me.lblb4.Text = "0"
        '
        'Label57
        '
        Me.Label57.Size = New System.Drawing.Size(150, 20)
        Me.Label57.Name = "Label57"
        '
        'lblfechaconsigna
        '
        Me.lblfechaconsigna.Size = New System.Drawing.Size(150, 20)
        Me.lblfechaconsigna.Name = "lblfechaconsigna"
        '
        'Label59
        '
        Me.Label59.Size = New System.Drawing.Size(150, 20)
        Me.Label59.Name = "Label59"
        Me.Label59.Text = "Última consignación:"
        '
        'Label9
        '
        Me.Label9.Size = New System.Drawing.Size(150, 20)
        Me.Label9.Name = "Label9"
        '
        'cmbjuridica
        '
        Me.cmbjuridica.Size = New System.Drawing.Size(150, 21)
        Me.cmbjuridica.Name = "cmbjuridica"
        '
        'Label1
        '
        Me.Label1.Size = New System.Drawing.Size(150, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "RIF:"
        '
        'Label58
        '
        Me.Label58.Size = New System.Drawing.Size(150, 20)
        Me.Label58.Name = "Label58"
        Me.Label58.Text = "ID Cliente:"
        '
        'lblidcl
        '
        Me.lblidcl.Size = New System.Drawing.Size(150, 20)
        Me.lblidcl.Name = "lblidcl"
        '
        'cmbidentifica
        '
        Me.cmbidentifica.Size = New System.Drawing.Size(150, 21)
        Me.cmbidentifica.Name = "cmbidentifica"
        '
        'txtrif
        '
        Me.txtrif.Size = New System.Drawing.Size(150, 20)
        Me.txtrif.Name = "txtrif"
        '
        'Label60
        '
        Me.Label60.Size = New System.Drawing.Size(150, 20)
        Me.Label60.Name = "Label60"
        Me.Label60.Text = "Persona:"
        '
        'cmbcontribuye
        '
        Me.cmbcontribuye.Size = New System.Drawing.Size(150, 21)
        Me.cmbcontribuye.Name = "cmbcontribuye"
        '
        'lblsaldoinf
        '
        Me.lblsaldoinf.Size = New System.Drawing.Size(150, 20)
        Me.lblsaldoinf.Name = "lblsaldoinf"
        Me.lblsaldoinf.Text = "0"
        '
        'Label53
        '
        Me.Label53.Size = New System.Drawing.Size(150, 20)
        Me.Label53.Name = "Label53"
        '
        'lblpagadoinf
        '
        Me.lblpagadoinf.Size = New System.Drawing.Size(150, 20)
        Me.lblpagadoinf.Name = "lblpagadoinf"
        Me.lblpagadoinf.Text = "0"
        '
        'Label51
        '
        Me.Label51.Size = New System.Drawing.Size(150, 20)
        Me.Label51.Name = "Label51"
        '
        'lbldocstotal
        '
        Me.lbldocstotal.Size = New System.Drawing.Size(150, 20)
        Me.lbldocstotal.Name = "lbldocstotal"
        Me.lbldocstotal.Text = "0"
        '
        'Label48
        '
        Me.Label48.Size = New System.Drawing.Size(150, 20)
        Me.Label48.Name = "Label48"
        '
        'chkvencidas
        '
        Me.chkvencidas.Size = New System.Drawing.Size(150, 20)
        Me.chkvencidas.Name = "chkvencidas"
        Me.chkvencidas.Text = "Vencidas"
        '
        'btnmoredata
        '
        Me.btnmoredata.Size = New System.Drawing.Size(150, 26)
        Me.btnmoredata.Name = "btnmoredata"
        Me.btnmoredata.Text = "Más datos"
        '
        'lblextradatos
        '
        Me.lblextradatos.Size = New System.Drawing.Size(150, 20)
        Me.lblextradatos.Name = "lblextradatos"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "ToolStripLabel1"
        '
        'lblsele
        '
        Me.lblsele.Name = "lblsele"
        Me.lblsele.Text = "0"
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
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        '
        'lblafavor
        '
        Me.lblafavor.Size = New System.Drawing.Size(150, 20)
        Me.lblafavor.Name = "lblafavor"
        Me.lblafavor.Text = "0"
        '
        'lblafavor2
        '
        Me.lblafavor2.Size = New System.Drawing.Size(150, 20)
        Me.lblafavor2.Name = "lblafavor2"
        Me.lblafavor2.Text = "0"
        '
        'Label65
        '
        Me.Label65.Size = New System.Drawing.Size(150, 20)
        Me.Label65.Name = "Label65"
        '
        'lblafavor1
        '
        Me.lblafavor1.Size = New System.Drawing.Size(150, 20)
        Me.lblafavor1.Name = "lblafavor1"
        Me.lblafavor1.Text = "0"
        '
        'Label63
        '
        Me.Label63.Size = New System.Drawing.Size(150, 20)
        Me.Label63.Name = "Label63"
        '
        'tlaumentarsaldo
        '
        Me.tlaumentarsaldo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlincluirSaldoEnmoneda, Me.tlincluirSaldoEnmoneda1, Me.tlincluirSaldoEnmoneda2})
        Me.tlaumentarsaldo.Name = "tlaumentarsaldo"
        Me.tlaumentarsaldo.Text = "Aumentarsaldo"
        '
        'tlincluirSaldoEnmoneda
        '
        Me.tlincluirSaldoEnmoneda.Name = "tlincluirSaldoEnmoneda"
        Me.tlincluirSaldoEnmoneda.Text = "Incluir Saldo Enmoneda"
        '
        'tlincluirSaldoEnmoneda1
        '
        Me.tlincluirSaldoEnmoneda1.Name = "tlincluirSaldoEnmoneda1"
        Me.tlincluirSaldoEnmoneda1.Text = "Incluir Saldo Enmoneda"
        '
        'tlincluirSaldoEnmoneda2
        '
        Me.tlincluirSaldoEnmoneda2.Name = "tlincluirSaldoEnmoneda2"
        Me.tlincluirSaldoEnmoneda2.Text = "Incluir Saldo Enmoneda"
        '
        'tldisminuyesaldo
        '
        Me.tldisminuyesaldo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tldisminuirSaldoEnmoneda, Me.tldisminuirSaldoEnmoneda1, Me.tldisminuirSaldoEnmoneda2})
        Me.tldisminuyesaldo.Name = "tldisminuyesaldo"
        Me.tldisminuyesaldo.Text = "Disminuyesaldo"
        '
        'tldisminuirSaldoEnmoneda
        '
        Me.tldisminuirSaldoEnmoneda.Name = "tldisminuirSaldoEnmoneda"
        Me.tldisminuirSaldoEnmoneda.Text = "Disminuir Saldo Enmoneda"
        '
        'tldisminuirSaldoEnmoneda1
        '
        Me.tldisminuirSaldoEnmoneda1.Name = "tldisminuirSaldoEnmoneda1"
        Me.tldisminuirSaldoEnmoneda1.Text = "Disminuir Saldo Enmoneda"
        '
        'tldisminuirSaldoEnmoneda2
        '
        Me.tldisminuirSaldoEnmoneda2.Name = "tldisminuirSaldoEnmoneda2"
        Me.tldisminuirSaldoEnmoneda2.Text = "Disminuir Saldo Enmoneda"
        '
        'lbladonde
        '
        Me.lbladonde.Name = "lbladonde"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TodosLosPagosVinculadosToolStripMenuItem})
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Text = "ToolStripButton10"
        '
        'TodosLosPagosVinculadosToolStripMenuItem
        '
        Me.TodosLosPagosVinculadosToolStripMenuItem.Name = "TodosLosPagosVinculadosToolStripMenuItem"
        Me.TodosLosPagosVinculadosToolStripMenuItem.Text = "Todos Los Pagos Vinculados"
        '
        'tlanularpago
        '
        Me.tlanularpago.Name = "tlanularpago"
        Me.tlanularpago.Text = "Anularpago"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DatosDelClienteActualToolStripMenuItem, Me.AvisoDeCobroParaClienteActualToolStripMenuItem, Me.ImprimirDatosParaEnvioYoDespachoToolStripMenuItem, Me.ReferenciaComercialToolStripMenuItem1})
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Text = "ToolStripButton6"
        '
        'DatosDelClienteActualToolStripMenuItem
        '
        Me.DatosDelClienteActualToolStripMenuItem.Name = "DatosDelClienteActualToolStripMenuItem"
        Me.DatosDelClienteActualToolStripMenuItem.Text = "Datos Del Cliente Actual"
        '
        'AvisoDeCobroParaClienteActualToolStripMenuItem
        '
        Me.AvisoDeCobroParaClienteActualToolStripMenuItem.Name = "AvisoDeCobroParaClienteActualToolStripMenuItem"
        Me.AvisoDeCobroParaClienteActualToolStripMenuItem.Text = "Aviso De Cobro Para Cliente Actual"
        '
        'ImprimirDatosParaEnvioYoDespachoToolStripMenuItem
        '
        Me.ImprimirDatosParaEnvioYoDespachoToolStripMenuItem.Name = "ImprimirDatosParaEnvioYoDespachoToolStripMenuItem"
        Me.ImprimirDatosParaEnvioYoDespachoToolStripMenuItem.Text = "Imprimir Datos Para Envio Yo Despacho"
        '
        'ReferenciaComercialToolStripMenuItem1
        '
        Me.ReferenciaComercialToolStripMenuItem1.Name = "ReferenciaComercialToolStripMenuItem1"
        Me.ReferenciaComercialToolStripMenuItem1.Text = "Referencia Comercial"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnucusall, Me.mnucuscondeudas, Me.mnucusconsaldoa, Me.mnucusdeudaysaldoa, Me.ToolStripSeparator20, Me.ToolStripSeparator10})
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Text = "ToolStripDropDownButton1"
        '
        'mnucusall
        '
        Me.mnucusall.Name = "mnucusall"
        Me.mnucusall.Text = "Cusall"
        '
        'mnucuscondeudas
        '
        Me.mnucuscondeudas.Name = "mnucuscondeudas"
        Me.mnucuscondeudas.Text = "Cuscondeudas"
        '
        'mnucusconsaldoa
        '
        Me.mnucusconsaldoa.Name = "mnucusconsaldoa"
        Me.mnucusconsaldoa.Text = "Cusconsaldoa"
        '
        'mnucusdeudaysaldoa
        '
        Me.mnucusdeudaysaldoa.Name = "mnucusdeudaysaldoa"
        Me.mnucusdeudaysaldoa.Text = "Cusdeudaysaldoa"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        '
        'TxtMenbresia
        '
        Me.TxtMenbresia.Size = New System.Drawing.Size(150, 20)
        Me.TxtMenbresia.Name = "TxtMenbresia"
        Me.TxtMenbresia.Text = "0"
        '
        'Label46
        '
        Me.Label46.Size = New System.Drawing.Size(150, 20)
        Me.Label46.Name = "Label46"
        Me.Label46.Text = "Membresía:"
        '
        'BuscarPorToolStripMenuItem
        '
        Me.BuscarPorToolStripMenuItem.Name = "BuscarPorToolStripMenuItem"
        Me.BuscarPorToolStripMenuItem.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.BuscarPorToolStripMenuItem.Text = "Buscar Por"
        '
        'RifToolStripMenuItem
        '
        Me.RifToolStripMenuItem.Name = "RifToolStripMenuItem"
        Me.RifToolStripMenuItem.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.RifToolStripMenuItem.Text = "Rif"
        '
        'IDToolStripMenuItem
        '
        Me.IDToolStripMenuItem.Name = "IDToolStripMenuItem"
        Me.IDToolStripMenuItem.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.IDToolStripMenuItem.Text = "ID"
        '
        'MembresiaToolStripMenuItem
        '
        Me.MembresiaToolStripMenuItem.Name = "MembresiaToolStripMenuItem"
        Me.MembresiaToolStripMenuItem.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.MembresiaToolStripMenuItem.Text = "Membresia"
        '
        'LblSecretKey
        '
        Me.LblSecretKey.Size = New System.Drawing.Size(150, 20)
        Me.LblSecretKey.Name = "LblSecretKey"
        '
        'TxtConsignaciones
        '
        Me.TxtConsignaciones.Size = New System.Drawing.Size(150, 20)
        Me.TxtConsignaciones.Name = "TxtConsignaciones"
        Me.TxtConsignaciones.Text = "0"
        '
        'LblDeudaTotalApartados
        '
        Me.LblDeudaTotalApartados.Size = New System.Drawing.Size(150, 20)
        Me.LblDeudaTotalApartados.Name = "LblDeudaTotalApartados"
        Me.LblDeudaTotalApartados.Text = "0"
        '
        'LblTotalDeuda
        '
        Me.LblTotalDeuda.Size = New System.Drawing.Size(150, 20)
        Me.LblTotalDeuda.Name = "LblTotalDeuda"
        Me.LblTotalDeuda.Text = "0"
        '
        'ToolStrip5
        '
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Lblopcione, Me.CmdConsult, Me.Tlmonsel, Me.LblMoneda, Me.ToolStripSeparator5})
        Me.ToolStrip5.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip5.Name = "ToolStrip5"
        '
        'Lblopcione
        '
        Me.Lblopcione.Name = "Lblopcione"
        '
        'CmdConsult
        '
        Me.CmdConsult.Name = "CmdConsult"
        Me.CmdConsult.Text = "Consult"
        '
        'Tlmonsel
        '
        Me.Tlmonsel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlmonea, Me.tlmoneb, Me.tlmonec})
        Me.Tlmonsel.Name = "Tlmonsel"
        Me.Tlmonsel.Text = "Monsel"
        '
        'tlmonea
        '
        Me.tlmonea.Name = "tlmonea"
        Me.tlmonea.Text = "Monea"
        '
        'tlmoneb
        '
        Me.tlmoneb.Name = "tlmoneb"
        Me.tlmoneb.Text = "Moneb"
        '
        'tlmonec
        '
        Me.tlmonec.Name = "tlmonec"
        Me.tlmonec.Text = "Monec"
        '
        'LblMoneda
        '
        Me.LblMoneda.Name = "LblMoneda"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.ToolStripSeparator1, Me.SalirToolStripMenuItem})
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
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
        'txtnombre
        '
        Me.txtnombre.Size = New System.Drawing.Size(150, 20)
        Me.txtnombre.Name = "txtnombre"
        '
        'Txtsearch
        '
        Me.Txtsearch.Size = New System.Drawing.Size(150, 20)
        Me.Txtsearch.Name = "Txtsearch"
        '
        'Label3
        '
        Me.Label3.Size = New System.Drawing.Size(150, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Buscar:"
        '
        'Label18
        '
        Me.Label18.Size = New System.Drawing.Size(150, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Nombre:"
        '
        'txtdir
        '
        Me.txtdir.Size = New System.Drawing.Size(150, 20)
        Me.txtdir.Name = "txtdir"
        '
        'Label2
        '
        Me.Label2.Size = New System.Drawing.Size(150, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Dirección:"
        '
        'txttel
        '
        Me.txttel.Size = New System.Drawing.Size(150, 20)
        Me.txttel.Name = "txttel"
        '
        'Label4
        '
        Me.Label4.Size = New System.Drawing.Size(150, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Teléfono:"
        '
        'txtemail
        '
        Me.txtemail.Size = New System.Drawing.Size(150, 20)
        Me.txtemail.Name = "txtemail"
        '
        'Label5
        '
        Me.Label5.Size = New System.Drawing.Size(150, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Correo:"
        '
        'txtobserva
        '
        Me.txtobserva.Size = New System.Drawing.Size(150, 20)
        Me.txtobserva.Name = "txtobserva"
        '
        'Label6
        '
        Me.Label6.Size = New System.Drawing.Size(150, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Observaciones:"
        '
        'chkvendei
        '
        Me.chkvendei.Size = New System.Drawing.Size(150, 20)
        Me.chkvendei.Name = "chkvendei"
        Me.chkvendei.Text = "Vendedor fijo"
        '
        'Label8
        '
        Me.Label8.Size = New System.Drawing.Size(150, 20)
        Me.Label8.Name = "Label8"
        '
        'txtidvende
        '
        Me.txtidvende.Size = New System.Drawing.Size(150, 20)
        Me.txtidvende.Name = "txtidvende"
        '
        'txtlimite
        '
        Me.txtlimite.Size = New System.Drawing.Size(150, 20)
        Me.txtlimite.Name = "txtlimite"
        Me.txtlimite.Text = "0"
        '
        'Label7
        '
        Me.Label7.Size = New System.Drawing.Size(150, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Límite de crédito:"
        '
        'chkstatus
        '
        Me.chkstatus.Size = New System.Drawing.Size(150, 20)
        Me.chkstatus.Name = "chkstatus"
        Me.chkstatus.Text = "Activo"
        '
        'Label10
        '
        Me.Label10.Size = New System.Drawing.Size(150, 20)
        Me.Label10.Name = "Label10"
        '
        'Label14
        '
        Me.Label14.Size = New System.Drawing.Size(150, 20)
        Me.Label14.Name = "Label14"
        '
        'Label13
        '
        Me.Label13.Size = New System.Drawing.Size(150, 20)
        Me.Label13.Name = "Label13"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBar1, Me.BuscarPorListadosToolStripMenuItem})
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        '
        'txtvenden
        '
        Me.txtvenden.Size = New System.Drawing.Size(150, 20)
        Me.txtvenden.Name = "txtvenden"
        '
        'btnvende
        '
        Me.btnvende.Size = New System.Drawing.Size(150, 26)
        Me.btnvende.Name = "btnvende"
        Me.btnvende.Text = "Vendedor..."
        '
        'lblinforma
        '
        Me.lblinforma.Size = New System.Drawing.Size(150, 20)
        Me.lblinforma.Name = "lblinforma"
        '
        'DbFact
        '
        Me.DbFact.AllowUserToAddRows = False
        Me.DbFact.AllowUserToDeleteRows = False
        Me.DbFact.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbFact.Location = New System.Drawing.Point(8, 31)
        Me.DbFact.Size = New System.Drawing.Size(700, 200)
        Me.DbFact.Name = "DbFact"
        '
        'btngrupo
        '
        Me.btngrupo.Size = New System.Drawing.Size(150, 26)
        Me.btngrupo.Name = "btngrupo"
        Me.btngrupo.Text = "Grupo..."
        '
        'Label16
        '
        Me.Label16.Size = New System.Drawing.Size(150, 20)
        Me.Label16.Name = "Label16"
        '
        'txtidgrupo
        '
        Me.txtidgrupo.Size = New System.Drawing.Size(150, 20)
        Me.txtidgrupo.Name = "txtidgrupo"
        '
        'BuscarPorListadosToolStripMenuItem
        '
        Me.BuscarPorListadosToolStripMenuItem.Name = "BuscarPorListadosToolStripMenuItem"
        Me.BuscarPorListadosToolStripMenuItem.Text = "Buscar Por Listados"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripButton7, Me.tlndb, Me.ToolStripSeparator2, Me.ToolStripSeparator3, Me.ToolStripSeparator23, Me.CmdExport, Me.TLImprimir, Me.ToolStripSeparator21, Me.MesActualToolStripMenuItem, Me.MesAnteriorToolStripMenuItem, Me.SemestreActualToolStripMenuItem, Me.AñoActualToolStripMenuItem, Me.tlseepayway, Me.HoyToolStripMenuItem, Me.EstaSemanaToolStripMenuItem, Me.FuncionesAvanzadasToolStripMenuItem, Me.AjustarCuentasPorCobrarSegúnMonedaDefinidaToolStripMenuItem, Me.PermitirEditarDeudasManualmenteToolStripMenuItem, Me.TlAjustDeuda, Me.TlSeeDocumentos, Me.TlFiniquitar, Me.TlRedefineApartado, Me.TlCambirTasaDivisa, Me.LblTasaCambioDeuda, Me.TlPrintHis, Me.ToolStripSeparator13, Me.RestaurarLasCuentasPorCobrarAlOriginalDeLosDocumentosToolStripMenuItem, Me.ToolStripDropDownButton2})
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "Nuevo"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Text = "Modificar"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Text = "Eliminar"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Text = "Buscar"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.Label15, 0, 0)
        Me.TableLayoutPanel2.AutoScroll = True
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(8, 537)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Text = "Correo"
        '
        'tlndb
        '
        Me.tlndb.Name = "tlndb"
        Me.tlndb.Text = "Ndb"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'Label15
        '
        Me.Label15.Size = New System.Drawing.Size(150, 20)
        Me.Label15.Name = "Label15"
        '
        'tab2
        '
        Me.tab2.Controls.Add(Me.TabPage6)
        Me.tab2.Controls.Add(Me.TabPage2)
        Me.tab2.Controls.Add(Me.TabPage3)
        Me.tab2.Controls.Add(Me.TabPage4)
        Me.tab2.Controls.Add(Me.TabPage5)
        Me.tab2.Location = New System.Drawing.Point(8, 263)
        Me.tab2.Size = New System.Drawing.Size(740, 600)
        Me.tab2.Name = "tab2"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel6)
        Me.TabPage3.Controls.Add(Me.ToolStrip3)
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.Size = New System.Drawing.Size(732, 1289)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "Apartados"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage4.Controls.Add(Me.Panel1)
        Me.TabPage4.Controls.Add(Me.Panel2)
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage4.Controls.Add(Me.Panel3)
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel11)
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel5)
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.Size = New System.Drawing.Size(732, 1289)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Text = "Movimientos"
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(8, 6)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Location = New System.Drawing.Point(8, 72)
        Me.Panel1.Size = New System.Drawing.Size(656, 60)
        Me.Panel1.Name = "Panel1"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.AutoScroll = True
        Me.Panel2.Location = New System.Drawing.Point(8, 138)
        Me.Panel2.Size = New System.Drawing.Size(656, 60)
        Me.Panel2.Name = "Panel2"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 6)
        Me.Label17.Size = New System.Drawing.Size(150, 20)
        Me.Label17.Name = "Label17"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.RowCount = 0
        Me.TableLayoutPanel3.AutoScroll = True
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(8, 204)
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.cmbmoving)
        Me.Panel3.Controls.Add(Me.RadioButton2)
        Me.Panel3.Controls.Add(Me.RadioButton1)
        Me.Panel3.Controls.Add(Me.Label20)
        Me.Panel3.Controls.Add(Me.Label19)
        Me.Panel3.Controls.Add(Me.date2)
        Me.Panel3.Controls.Add(Me.Lblmonedafct)
        Me.Panel3.Controls.Add(Me.Label21)
        Me.Panel3.Controls.Add(Me.lblMOnedaApartado)
        Me.Panel3.AutoScroll = True
        Me.Panel3.Location = New System.Drawing.Point(8, 270)
        Me.Panel3.Size = New System.Drawing.Size(656, 98)
        Me.Panel3.Name = "Panel3"
        '
        'cmbmoving
        '
        Me.cmbmoving.Location = New System.Drawing.Point(8, 6)
        Me.cmbmoving.Size = New System.Drawing.Size(150, 21)
        Me.cmbmoving.Name = "cmbmoving"
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(168, 6)
        Me.RadioButton2.Size = New System.Drawing.Size(150, 20)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Text = "RadioButton2"
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(328, 6)
        Me.RadioButton1.Size = New System.Drawing.Size(150, 20)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Text = "RadioButton1"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(488, 6)
        Me.Label20.Size = New System.Drawing.Size(150, 20)
        Me.Label20.Name = "Label20"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 34)
        Me.Label19.Size = New System.Drawing.Size(150, 20)
        Me.Label19.Name = "Label19"
        '
        'date2
        '
        Me.date2.Location = New System.Drawing.Point(168, 34)
        Me.date2.Size = New System.Drawing.Size(150, 20)
        Me.date2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date2.Name = "date2"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        '
        'CmdExport
        '
        Me.CmdExport.Name = "CmdExport"
        Me.CmdExport.Text = "Export"
        '
        'TLImprimir
        '
        Me.TLImprimir.Name = "TLImprimir"
        Me.TLImprimir.Text = "Imprimir"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        '
        'Lblmonedafct
        '
        Me.Lblmonedafct.Location = New System.Drawing.Point(328, 34)
        Me.Lblmonedafct.Size = New System.Drawing.Size(150, 20)
        Me.Lblmonedafct.Name = "Lblmonedafct"
        '
        'MesActualToolStripMenuItem
        '
        Me.MesActualToolStripMenuItem.Name = "MesActualToolStripMenuItem"
        Me.MesActualToolStripMenuItem.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.MesActualToolStripMenuItem.Text = "Mes Actual"
        '
        'MesAnteriorToolStripMenuItem
        '
        Me.MesAnteriorToolStripMenuItem.Name = "MesAnteriorToolStripMenuItem"
        Me.MesAnteriorToolStripMenuItem.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.MesAnteriorToolStripMenuItem.Text = "Mes Anterior"
        '
        'SemestreActualToolStripMenuItem
        '
        Me.SemestreActualToolStripMenuItem.Name = "SemestreActualToolStripMenuItem"
        Me.SemestreActualToolStripMenuItem.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.SemestreActualToolStripMenuItem.Text = "Semestre Actual"
        '
        'AñoActualToolStripMenuItem
        '
        Me.AñoActualToolStripMenuItem.Name = "AñoActualToolStripMenuItem"
        Me.AñoActualToolStripMenuItem.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.AñoActualToolStripMenuItem.Text = "Año Actual"
        '
        'tlseepayway
        '
        Me.tlseepayway.Name = "tlseepayway"
        Me.tlseepayway.Text = "Seepayway"
        '
        'HoyToolStripMenuItem
        '
        Me.HoyToolStripMenuItem.Name = "HoyToolStripMenuItem"
        Me.HoyToolStripMenuItem.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.HoyToolStripMenuItem.Text = "Hoy"
        '
        'EstaSemanaToolStripMenuItem
        '
        Me.EstaSemanaToolStripMenuItem.Name = "EstaSemanaToolStripMenuItem"
        Me.EstaSemanaToolStripMenuItem.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.EstaSemanaToolStripMenuItem.Text = "Esta Semana"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(488, 34)
        Me.Label21.Size = New System.Drawing.Size(150, 20)
        Me.Label21.Name = "Label21"
        '
        'lblMOnedaApartado
        '
        Me.lblMOnedaApartado.Location = New System.Drawing.Point(8, 62)
        Me.lblMOnedaApartado.Size = New System.Drawing.Size(150, 20)
        Me.lblMOnedaApartado.Name = "lblMOnedaApartado"
        '
        'FuncionesAvanzadasToolStripMenuItem
        '
        Me.FuncionesAvanzadasToolStripMenuItem.Name = "FuncionesAvanzadasToolStripMenuItem"
        Me.FuncionesAvanzadasToolStripMenuItem.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.FuncionesAvanzadasToolStripMenuItem.Text = "Funciones Avanzadas"
        '
        'AjustarCuentasPorCobrarSegúnMonedaDefinidaToolStripMenuItem
        '
        Me.AjustarCuentasPorCobrarSegúnMonedaDefinidaToolStripMenuItem.Name = "AjustarCuentasPorCobrarSegúnMonedaDefinidaToolStripMenuItem"
        Me.AjustarCuentasPorCobrarSegúnMonedaDefinidaToolStripMenuItem.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.AjustarCuentasPorCobrarSegúnMonedaDefinidaToolStripMenuItem.Text = "Ajustar Cuentas Por Cobrar Según Moneda Definida"
        '
        'PermitirEditarDeudasManualmenteToolStripMenuItem
        '
        Me.PermitirEditarDeudasManualmenteToolStripMenuItem.Name = "PermitirEditarDeudasManualmenteToolStripMenuItem"
        Me.PermitirEditarDeudasManualmenteToolStripMenuItem.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.PermitirEditarDeudasManualmenteToolStripMenuItem.Text = "Permitir Editar Deudas Manualmente"
        '
        'TlAjustDeuda
        '
        Me.TlAjustDeuda.Name = "TlAjustDeuda"
        Me.TlAjustDeuda.Text = "Ajust Deuda"
        '
        'TlSeeDocumentos
        '
        Me.TlSeeDocumentos.Name = "TlSeeDocumentos"
        Me.TlSeeDocumentos.Text = "See Documentos"
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.ColumnCount = 4
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel11.RowCount = 0
        Me.TableLayoutPanel11.AutoScroll = True
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(8, 374)
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 4
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.RowCount = 0
        Me.TableLayoutPanel5.AutoScroll = True
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(8, 440)
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.DbFact)
        Me.TabPage2.Controls.Add(Me.Dbpagohis)
        Me.TabPage2.Controls.Add(Me.ToolStrip4)
        Me.TabPage2.Controls.Add(Me.Panel9)
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel12)
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel13)
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Size = New System.Drawing.Size(732, 1289)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Cuentas por Cobrar"
        '
        'Panel9
        '
        Me.Panel9.AutoScroll = True
        Me.Panel9.Location = New System.Drawing.Point(8, 363)
        Me.Panel9.Size = New System.Drawing.Size(656, 60)
        Me.Panel9.Name = "Panel9"
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.ColumnCount = 4
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel12.RowCount = 2
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel12.Controls.Add(Me.Label50, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Label55, 1, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.LblTotalDeudaApartN, 2, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.LblTsaldoApartadoN, 3, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Label62, 0, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.LblPagadoApartN, 1, 1)
        Me.TableLayoutPanel12.AutoScroll = True
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(8, 429)
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(656, 70)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        '
        'Label50
        '
        Me.Label50.Size = New System.Drawing.Size(150, 20)
        Me.Label50.Name = "Label50"
        '
        'Label55
        '
        Me.Label55.Size = New System.Drawing.Size(150, 20)
        Me.Label55.Name = "Label55"
        '
        'LblTotalDeudaApartN
        '
        Me.LblTotalDeudaApartN.Size = New System.Drawing.Size(150, 20)
        Me.LblTotalDeudaApartN.Name = "LblTotalDeudaApartN"
        '
        'LblTsaldoApartadoN
        '
        Me.LblTsaldoApartadoN.Size = New System.Drawing.Size(150, 20)
        Me.LblTsaldoApartadoN.Name = "LblTsaldoApartadoN"
        Me.LblTsaldoApartadoN.Text = "0"
        '
        'Label62
        '
        Me.Label62.Size = New System.Drawing.Size(150, 20)
        Me.Label62.Name = "Label62"
        '
        'LblPagadoApartN
        '
        Me.LblPagadoApartN.Size = New System.Drawing.Size(150, 20)
        Me.LblPagadoApartN.Name = "LblPagadoApartN"
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.ColumnCount = 4
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel13.RowCount = 3
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel13.Controls.Add(Me.LblI3, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.Lbli2, 1, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.lblTotalarticulos, 2, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.lbldocstotalClon, 3, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.lblpagadoinfClon, 0, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.lblsaldoinfClon, 1, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.LblTotalDeudaApartNClon, 2, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.LblPagadoApartNClon, 3, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.LblTsaldoApartadoNClon, 0, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.lblmonedaNTE, 1, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.lblClonCliente, 2, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.lblTitulDoc, 3, 2)
        Me.TableLayoutPanel13.AutoScroll = True
        Me.TableLayoutPanel13.Location = New System.Drawing.Point(8, 505)
        Me.TableLayoutPanel13.Size = New System.Drawing.Size(656, 98)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        '
        'LblI3
        '
        Me.LblI3.Size = New System.Drawing.Size(150, 20)
        Me.LblI3.Name = "LblI3"
        Me.LblI3.Text = "0"
        '
        'Lbli2
        '
        Me.Lbli2.Size = New System.Drawing.Size(150, 20)
        Me.Lbli2.Name = "Lbli2"
        Me.Lbli2.Text = "0"
        '
        'lblTotalarticulos
        '
        Me.lblTotalarticulos.Size = New System.Drawing.Size(150, 20)
        Me.lblTotalarticulos.Name = "lblTotalarticulos"
        '
        'lbldocstotalClon
        '
        Me.lbldocstotalClon.Size = New System.Drawing.Size(150, 20)
        Me.lbldocstotalClon.Name = "lbldocstotalClon"
        '
        'lblpagadoinfClon
        '
        Me.lblpagadoinfClon.Size = New System.Drawing.Size(150, 20)
        Me.lblpagadoinfClon.Name = "lblpagadoinfClon"
        '
        'lblsaldoinfClon
        '
        Me.lblsaldoinfClon.Size = New System.Drawing.Size(150, 20)
        Me.lblsaldoinfClon.Name = "lblsaldoinfClon"
        '
        'LblTotalDeudaApartNClon
        '
        Me.LblTotalDeudaApartNClon.Size = New System.Drawing.Size(150, 20)
        Me.LblTotalDeudaApartNClon.Name = "LblTotalDeudaApartNClon"
        '
        'LblPagadoApartNClon
        '
        Me.LblPagadoApartNClon.Size = New System.Drawing.Size(150, 20)
        Me.LblPagadoApartNClon.Name = "LblPagadoApartNClon"
        '
        'LblTsaldoApartadoNClon
        '
        Me.LblTsaldoApartadoNClon.Size = New System.Drawing.Size(150, 20)
        Me.LblTsaldoApartadoNClon.Name = "LblTsaldoApartadoNClon"
        '
        'TlFiniquitar
        '
        Me.TlFiniquitar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FacturarToolStripMenuItem, Me.NotaDeEntregaToolStripMenuItem})
        Me.TlFiniquitar.Name = "TlFiniquitar"
        Me.TlFiniquitar.Text = "Finiquitar"
        '
        'FacturarToolStripMenuItem
        '
        Me.FacturarToolStripMenuItem.Name = "FacturarToolStripMenuItem"
        Me.FacturarToolStripMenuItem.Text = "Facturar"
        '
        'NotaDeEntregaToolStripMenuItem
        '
        Me.NotaDeEntregaToolStripMenuItem.Name = "NotaDeEntregaToolStripMenuItem"
        Me.NotaDeEntregaToolStripMenuItem.Text = "Nota De Entrega"
        '
        'TlRedefineApartado
        '
        Me.TlRedefineApartado.Name = "TlRedefineApartado"
        Me.TlRedefineApartado.Text = "Redefine Apartado"
        '
        'lblmonedaNTE
        '
        Me.lblmonedaNTE.Size = New System.Drawing.Size(150, 20)
        Me.lblmonedaNTE.Name = "lblmonedaNTE"
        '
        'TlCambirTasaDivisa
        '
        Me.TlCambirTasaDivisa.Name = "TlCambirTasaDivisa"
        Me.TlCambirTasaDivisa.Text = "Cambir Tasa Divisa"
        '
        'LblTasaCambioDeuda
        '
        Me.LblTasaCambioDeuda.Name = "LblTasaCambioDeuda"
        Me.LblTasaCambioDeuda.Text = "0"
        '
        'TlPrintHis
        '
        Me.TlPrintHis.Name = "TlPrintHis"
        Me.TlPrintHis.Text = "Print His"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        '
        'RestaurarLasCuentasPorCobrarAlOriginalDeLosDocumentosToolStripMenuItem
        '
        Me.RestaurarLasCuentasPorCobrarAlOriginalDeLosDocumentosToolStripMenuItem.Name = "RestaurarLasCuentasPorCobrarAlOriginalDeLosDocumentosToolStripMenuItem"
        Me.RestaurarLasCuentasPorCobrarAlOriginalDeLosDocumentosToolStripMenuItem.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.RestaurarLasCuentasPorCobrarAlOriginalDeLosDocumentosToolStripMenuItem.Text = "Restaurar Las Cuentas Por Cobrar Al Original De Los Documentos"
        '
        'lblClonCliente
        '
        Me.lblClonCliente.Size = New System.Drawing.Size(150, 20)
        Me.lblClonCliente.Name = "lblClonCliente"
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PorCobrarToolStripMenuItem, Me.CobradosToolStripMenuItem})
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Text = "ToolStripDropDownButton2"
        '
        'PorCobrarToolStripMenuItem
        '
        Me.PorCobrarToolStripMenuItem.Name = "PorCobrarToolStripMenuItem"
        Me.PorCobrarToolStripMenuItem.Text = "Por Cobrar"
        '
        'CobradosToolStripMenuItem
        '
        Me.CobradosToolStripMenuItem.Name = "CobradosToolStripMenuItem"
        Me.CobradosToolStripMenuItem.Text = "Cobrados"
        '
        'lblTitulDoc
        '
        Me.lblTitulDoc.Size = New System.Drawing.Size(150, 20)
        Me.lblTitulDoc.Name = "lblTitulDoc"
        '
        'Clientes
        '
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(756, 890)
        Me.Controls.Add(Me.date1)
        Me.Controls.Add(Me.dbg1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.tab2)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Clientes"
        Me.Text = "Ficha de Clientes"

    End Sub

End Class
