Partial Class PagoCtrlNew
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.LblPagadoEDIV = New System.Windows.Forms.Label()
        Me.LblFaltaEDIV = New System.Windows.Forms.Label()
        Me.LblPagadoE = New System.Windows.Forms.Label()
        Me.LblFaltaE = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Lbl2 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Tbltop = New System.Windows.Forms.TableLayoutPanel()
        Me.lblpgo = New System.Windows.Forms.Label()
        Me.LblTipo = New System.Windows.Forms.Label()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Btndeletepay = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.LblfinalEDIV = New System.Windows.Forms.Label()
        Me.LblfinalE = New System.Windows.Forms.Label()
        Me.Lbl1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LblPredefinirPagos = New System.Windows.Forms.Label()
        Me.LblFalta = New System.Windows.Forms.Label()
        Me.LblPagado = New System.Windows.Forms.Label()
        Me.lblinternacional = New System.Windows.Forms.Label()
        Me.Lblespecial = New System.Windows.Forms.Label()
        Me.LblFinal = New System.Windows.Forms.Label()
        Me.LblContribuyente = New System.Windows.Forms.Label()
        Me.LblDaysCredit = New System.Windows.Forms.Label()
        Me.LblIdentifica = New System.Windows.Forms.Label()
        Me.LblJuridico = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.LblEmail = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.LblSealsOne = New System.Windows.Forms.Label()
        Me.TxtTelV = New System.Windows.Forms.Label()
        Me.lblfechae = New System.Windows.Forms.Label()
        Me.TxtDirv = New System.Windows.Forms.Label()
        Me.lblconsigna = New System.Windows.Forms.Label()
        Me.lblvendId = New System.Windows.Forms.Label()
        Me.lblfechavence = New System.Windows.Forms.Label()
        Me.lbllimitarprecio = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblultimafecha = New System.Windows.Forms.Label()
        Me.lbltr = New System.Windows.Forms.Label()
        Me.lblafav1 = New System.Windows.Forms.Label()
        Me.lblmensaje = New System.Windows.Forms.Label()
        Me.lblfechabloq = New System.Windows.Forms.Label()
        Me.lblidcl = New System.Windows.Forms.Label()
        Me.lblafav2 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblextradatos = New System.Windows.Forms.Label()
        Me.lblafav3 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblidvende = New System.Windows.Forms.Label()
        Me.lblafavorB = New System.Windows.Forms.Label()
        Me.lbldespacho = New System.Windows.Forms.Label()
        Me.lbldeuda1 = New System.Windows.Forms.Label()
        Me.lblagente = New System.Windows.Forms.Label()
        Me.lbllimite = New System.Windows.Forms.Label()
        Me.lblsiniva = New System.Windows.Forms.Label()
        Me.lblafavorC = New System.Windows.Forms.Label()
        Me.lblafavorA = New System.Windows.Forms.Label()
        Me.lblpayprev = New System.Windows.Forms.Label()
        Me.lbladjuntar = New System.Windows.Forms.Label()
        Me.lblmonedaNTE = New System.Windows.Forms.Label()
        Me.lbldesc1 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.lblsub = New System.Windows.Forms.Label()
        Me.lblrper = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblrecar = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lblpiva = New System.Windows.Forms.Label()
        Me.lbliva = New System.Windows.Forms.Label()
        Me.lblprd = New System.Windows.Forms.Label()
        Me.DbPagos = New System.Windows.Forms.DataGridView()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegresarAVentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.tpl1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblDocObjeto = New System.Windows.Forms.Label()
        Me.LblNrodoc = New System.Windows.Forms.Label()
        Me.LblPagosPrevios = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LblFechaInicio = New System.Windows.Forms.Label()
        Me.LblDeudaInicial = New System.Windows.Forms.Label()
        Me.LblAmbito = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblcodigoclass = New System.Windows.Forms.Label()
        Me.lblfila = New System.Windows.Forms.Label()
        Me.lbllocalid = New System.Windows.Forms.Label()
        Me.LblEntraoSale = New System.Windows.Forms.Label()
        Me.chkrecibo = New System.Windows.Forms.CheckBox()
        Me.LblRegistarenMOneda = New System.Windows.Forms.Label()
        Me.LblTotSaldoAFavor = New System.Windows.Forms.Label()
        Me.LblPedidoE = New System.Windows.Forms.Label()
        Me.LblTipoDoc = New System.Windows.Forms.Label()
        Me.LblNewParametrosX = New System.Windows.Forms.Label()
        Me.lblexplico = New System.Windows.Forms.Label()
        Me.LblOperador = New System.Windows.Forms.Label()
        Me.LblEstation = New System.Windows.Forms.Label()
        Me.LblCondicionarMonedas = New System.Windows.Forms.Label()
        Me.LblCedulaNro = New System.Windows.Forms.Label()
        Me.LblTasaCambio = New System.Windows.Forms.Label()
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 4
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.RowCount = 2
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.Controls.Add(Me.LblPagadoEDIV, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.LblFaltaEDIV, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.LblPagadoE, 2, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.LblFaltaE, 3, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label4, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl2, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Button6, 2, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Button1, 3, 1)
        Me.TableLayoutPanel8.AutoScroll = True
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(8, 31)
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(656, 70)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        '
        'LblPagadoEDIV
        '
        Me.LblPagadoEDIV.Size = New System.Drawing.Size(150, 20)
        Me.LblPagadoEDIV.Name = "LblPagadoEDIV"
        '
        'LblFaltaEDIV
        '
        Me.LblFaltaEDIV.Size = New System.Drawing.Size(150, 20)
        Me.LblFaltaEDIV.Name = "LblFaltaEDIV"
        '
        'LblPagadoE
        '
        Me.LblPagadoE.Size = New System.Drawing.Size(150, 20)
        Me.LblPagadoE.Name = "LblPagadoE"
        '
        'LblFaltaE
        '
        Me.LblFaltaE.Size = New System.Drawing.Size(150, 20)
        Me.LblFaltaE.Name = "LblFaltaE"
        '
        'Label4
        '
        Me.Label4.Size = New System.Drawing.Size(150, 20)
        Me.Label4.Name = "Label4"
        '
        'Lbl2
        '
        Me.Lbl2.Size = New System.Drawing.Size(150, 20)
        Me.Lbl2.Name = "Lbl2"
        '
        'Button6
        '
        Me.Button6.Size = New System.Drawing.Size(150, 26)
        Me.Button6.Name = "Button6"
        Me.Button6.Text = "Regresar"
        '
        'Button1
        '
        Me.Button1.Size = New System.Drawing.Size(150, 26)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "Procesar"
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
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(8, 107)
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'Tbltop
        '
        Me.Tbltop.ColumnCount = 4
        Me.Tbltop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.Tbltop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.Tbltop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.Tbltop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.Tbltop.RowCount = 1
        Me.Tbltop.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Tbltop.Controls.Add(Me.lblpgo, 0, 0)
        Me.Tbltop.Controls.Add(Me.LblTipo, 1, 0)
        Me.Tbltop.AutoScroll = True
        Me.Tbltop.Location = New System.Drawing.Point(8, 173)
        Me.Tbltop.Size = New System.Drawing.Size(656, 60)
        Me.Tbltop.Name = "Tbltop"
        '
        'lblpgo
        '
        Me.lblpgo.Size = New System.Drawing.Size(150, 20)
        Me.lblpgo.Name = "lblpgo"
        '
        'LblTipo
        '
        Me.LblTipo.Size = New System.Drawing.Size(150, 20)
        Me.LblTipo.Name = "LblTipo"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 4
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.Controls.Add(Me.Btndeletepay, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Button7, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.LblfinalEDIV, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.LblfinalE, 3, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Lbl1, 0, 1)
        Me.TableLayoutPanel5.AutoScroll = True
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(8, 239)
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(656, 70)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'Btndeletepay
        '
        Me.Btndeletepay.Size = New System.Drawing.Size(150, 26)
        Me.Btndeletepay.Name = "Btndeletepay"
        Me.Btndeletepay.Text = "Eliminar Pago"
        '
        'Button7
        '
        Me.Button7.Size = New System.Drawing.Size(150, 26)
        Me.Button7.Name = "Button7"
        Me.Button7.Text = "Agregar Pago"
        '
        'LblfinalEDIV
        '
        Me.LblfinalEDIV.Size = New System.Drawing.Size(150, 20)
        Me.LblfinalEDIV.Name = "LblfinalEDIV"
        '
        'LblfinalE
        '
        Me.LblfinalE.Size = New System.Drawing.Size(150, 20)
        Me.LblfinalE.Name = "LblfinalE"
        '
        'Lbl1
        '
        Me.Lbl1.Size = New System.Drawing.Size(150, 20)
        Me.Lbl1.Name = "Lbl1"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LblPredefinirPagos)
        Me.Panel2.Controls.Add(Me.LblFalta)
        Me.Panel2.Controls.Add(Me.LblPagado)
        Me.Panel2.Controls.Add(Me.lblinternacional)
        Me.Panel2.Controls.Add(Me.Lblespecial)
        Me.Panel2.Controls.Add(Me.LblFinal)
        Me.Panel2.Controls.Add(Me.LblContribuyente)
        Me.Panel2.Controls.Add(Me.LblDaysCredit)
        Me.Panel2.Controls.Add(Me.LblIdentifica)
        Me.Panel2.Controls.Add(Me.LblJuridico)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.LblEmail)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.LblSealsOne)
        Me.Panel2.Controls.Add(Me.TxtTelV)
        Me.Panel2.Controls.Add(Me.lblfechae)
        Me.Panel2.Controls.Add(Me.TxtDirv)
        Me.Panel2.Controls.Add(Me.lblconsigna)
        Me.Panel2.Controls.Add(Me.lblvendId)
        Me.Panel2.Controls.Add(Me.lblfechavence)
        Me.Panel2.Controls.Add(Me.lbllimitarprecio)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.lblultimafecha)
        Me.Panel2.Controls.Add(Me.lbltr)
        Me.Panel2.Controls.Add(Me.lblafav1)
        Me.Panel2.Controls.Add(Me.lblmensaje)
        Me.Panel2.Controls.Add(Me.lblfechabloq)
        Me.Panel2.Controls.Add(Me.lblidcl)
        Me.Panel2.Controls.Add(Me.lblafav2)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.lblextradatos)
        Me.Panel2.Controls.Add(Me.lblafav3)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.lblidvende)
        Me.Panel2.Controls.Add(Me.lblafavorB)
        Me.Panel2.Controls.Add(Me.lbldespacho)
        Me.Panel2.Controls.Add(Me.lbldeuda1)
        Me.Panel2.Controls.Add(Me.lblagente)
        Me.Panel2.Controls.Add(Me.lbllimite)
        Me.Panel2.Controls.Add(Me.lblsiniva)
        Me.Panel2.Controls.Add(Me.lblafavorC)
        Me.Panel2.Controls.Add(Me.lblafavorA)
        Me.Panel2.Controls.Add(Me.lblpayprev)
        Me.Panel2.Controls.Add(Me.lbladjuntar)
        Me.Panel2.Controls.Add(Me.lblmonedaNTE)
        Me.Panel2.Controls.Add(Me.lbldesc1)
        Me.Panel2.Controls.Add(Me.Label39)
        Me.Panel2.Controls.Add(Me.lblsub)
        Me.Panel2.Controls.Add(Me.lblrper)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.lblrecar)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Controls.Add(Me.lblpiva)
        Me.Panel2.Controls.Add(Me.lbliva)
        Me.Panel2.Controls.Add(Me.lblprd)
        Me.Panel2.Controls.Add(Me.DbPagos)
        Me.Panel2.AutoScroll = True
        Me.Panel2.Location = New System.Drawing.Point(8, 315)
        Me.Panel2.Size = New System.Drawing.Size(716, 600)
        Me.Panel2.Name = "Panel2"
        '
        'LblPredefinirPagos
        '
        Me.LblPredefinirPagos.Location = New System.Drawing.Point(8, 6)
        Me.LblPredefinirPagos.Size = New System.Drawing.Size(150, 20)
        Me.LblPredefinirPagos.Name = "LblPredefinirPagos"
        '
        'LblFalta
        '
        Me.LblFalta.Location = New System.Drawing.Point(168, 6)
        Me.LblFalta.Size = New System.Drawing.Size(150, 20)
        Me.LblFalta.Name = "LblFalta"
        '
        'LblPagado
        '
        Me.LblPagado.Location = New System.Drawing.Point(328, 6)
        Me.LblPagado.Size = New System.Drawing.Size(150, 20)
        Me.LblPagado.Name = "LblPagado"
        Me.LblPagado.Text = "0"
        '
        'lblinternacional
        '
        Me.lblinternacional.Location = New System.Drawing.Point(488, 6)
        Me.lblinternacional.Size = New System.Drawing.Size(150, 20)
        Me.lblinternacional.Name = "lblinternacional"
        '
        'Lblespecial
        '
        Me.Lblespecial.Location = New System.Drawing.Point(8, 34)
        Me.Lblespecial.Size = New System.Drawing.Size(150, 20)
        Me.Lblespecial.Name = "Lblespecial"
        '
        'LblFinal
        '
        Me.LblFinal.Location = New System.Drawing.Point(168, 34)
        Me.LblFinal.Size = New System.Drawing.Size(150, 20)
        Me.LblFinal.Name = "LblFinal"
        Me.LblFinal.Text = "0"
        '
        'LblContribuyente
        '
        Me.LblContribuyente.Location = New System.Drawing.Point(328, 34)
        Me.LblContribuyente.Size = New System.Drawing.Size(150, 20)
        Me.LblContribuyente.Name = "LblContribuyente"
        '
        'LblDaysCredit
        '
        Me.LblDaysCredit.Location = New System.Drawing.Point(488, 34)
        Me.LblDaysCredit.Size = New System.Drawing.Size(150, 20)
        Me.LblDaysCredit.Name = "LblDaysCredit"
        '
        'LblIdentifica
        '
        Me.LblIdentifica.Location = New System.Drawing.Point(8, 62)
        Me.LblIdentifica.Size = New System.Drawing.Size(150, 20)
        Me.LblIdentifica.Name = "LblIdentifica"
        '
        'LblJuridico
        '
        Me.LblJuridico.Location = New System.Drawing.Point(168, 62)
        Me.LblJuridico.Size = New System.Drawing.Size(150, 20)
        Me.LblJuridico.Name = "LblJuridico"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(328, 62)
        Me.Label11.Size = New System.Drawing.Size(150, 20)
        Me.Label11.Name = "Label11"
        '
        'LblEmail
        '
        Me.LblEmail.Location = New System.Drawing.Point(488, 62)
        Me.LblEmail.Size = New System.Drawing.Size(150, 20)
        Me.LblEmail.Name = "LblEmail"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 90)
        Me.Label10.Size = New System.Drawing.Size(150, 20)
        Me.Label10.Name = "Label10"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(168, 90)
        Me.Label13.Size = New System.Drawing.Size(150, 20)
        Me.Label13.Name = "Label13"
        '
        'LblSealsOne
        '
        Me.LblSealsOne.Location = New System.Drawing.Point(328, 90)
        Me.LblSealsOne.Size = New System.Drawing.Size(150, 20)
        Me.LblSealsOne.Name = "LblSealsOne"
        '
        'TxtTelV
        '
        Me.TxtTelV.Location = New System.Drawing.Point(488, 90)
        Me.TxtTelV.Size = New System.Drawing.Size(150, 20)
        Me.TxtTelV.Name = "TxtTelV"
        '
        'lblfechae
        '
        Me.lblfechae.Location = New System.Drawing.Point(8, 118)
        Me.lblfechae.Size = New System.Drawing.Size(150, 20)
        Me.lblfechae.Name = "lblfechae"
        '
        'TxtDirv
        '
        Me.TxtDirv.Location = New System.Drawing.Point(168, 118)
        Me.TxtDirv.Size = New System.Drawing.Size(150, 20)
        Me.TxtDirv.Name = "TxtDirv"
        '
        'lblconsigna
        '
        Me.lblconsigna.Location = New System.Drawing.Point(328, 118)
        Me.lblconsigna.Size = New System.Drawing.Size(150, 20)
        Me.lblconsigna.Name = "lblconsigna"
        '
        'lblvendId
        '
        Me.lblvendId.Location = New System.Drawing.Point(488, 118)
        Me.lblvendId.Size = New System.Drawing.Size(150, 20)
        Me.lblvendId.Name = "lblvendId"
        '
        'lblfechavence
        '
        Me.lblfechavence.Location = New System.Drawing.Point(8, 146)
        Me.lblfechavence.Size = New System.Drawing.Size(150, 20)
        Me.lblfechavence.Name = "lblfechavence"
        '
        'lbllimitarprecio
        '
        Me.lbllimitarprecio.Location = New System.Drawing.Point(168, 146)
        Me.lbllimitarprecio.Size = New System.Drawing.Size(150, 20)
        Me.lbllimitarprecio.Name = "lbllimitarprecio"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(328, 146)
        Me.Label12.Size = New System.Drawing.Size(150, 20)
        Me.Label12.Name = "Label12"
        '
        'lblultimafecha
        '
        Me.lblultimafecha.Location = New System.Drawing.Point(488, 146)
        Me.lblultimafecha.Size = New System.Drawing.Size(150, 20)
        Me.lblultimafecha.Name = "lblultimafecha"
        '
        'lbltr
        '
        Me.lbltr.Location = New System.Drawing.Point(8, 174)
        Me.lbltr.Size = New System.Drawing.Size(150, 20)
        Me.lbltr.Name = "lbltr"
        '
        'lblafav1
        '
        Me.lblafav1.Location = New System.Drawing.Point(168, 174)
        Me.lblafav1.Size = New System.Drawing.Size(150, 20)
        Me.lblafav1.Name = "lblafav1"
        '
        'lblmensaje
        '
        Me.lblmensaje.Location = New System.Drawing.Point(328, 174)
        Me.lblmensaje.Size = New System.Drawing.Size(150, 20)
        Me.lblmensaje.Name = "lblmensaje"
        '
        'lblfechabloq
        '
        Me.lblfechabloq.Location = New System.Drawing.Point(488, 174)
        Me.lblfechabloq.Size = New System.Drawing.Size(150, 20)
        Me.lblfechabloq.Name = "lblfechabloq"
        '
        'lblidcl
        '
        Me.lblidcl.Location = New System.Drawing.Point(8, 202)
        Me.lblidcl.Size = New System.Drawing.Size(150, 20)
        Me.lblidcl.Name = "lblidcl"
        '
        'lblafav2
        '
        Me.lblafav2.Location = New System.Drawing.Point(168, 202)
        Me.lblafav2.Size = New System.Drawing.Size(150, 20)
        Me.lblafav2.Name = "lblafav2"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(328, 202)
        Me.Label15.Size = New System.Drawing.Size(150, 20)
        Me.Label15.Name = "Label15"
        '
        'lblextradatos
        '
        Me.lblextradatos.Location = New System.Drawing.Point(488, 202)
        Me.lblextradatos.Size = New System.Drawing.Size(150, 20)
        Me.lblextradatos.Name = "lblextradatos"
        '
        'lblafav3
        '
        Me.lblafav3.Location = New System.Drawing.Point(8, 230)
        Me.lblafav3.Size = New System.Drawing.Size(150, 20)
        Me.lblafav3.Name = "lblafav3"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(168, 230)
        Me.Label16.Size = New System.Drawing.Size(150, 20)
        Me.Label16.Name = "Label16"
        '
        'lblidvende
        '
        Me.lblidvende.Location = New System.Drawing.Point(328, 230)
        Me.lblidvende.Size = New System.Drawing.Size(150, 20)
        Me.lblidvende.Name = "lblidvende"
        '
        'lblafavorB
        '
        Me.lblafavorB.Location = New System.Drawing.Point(488, 230)
        Me.lblafavorB.Size = New System.Drawing.Size(150, 20)
        Me.lblafavorB.Name = "lblafavorB"
        '
        'lbldespacho
        '
        Me.lbldespacho.Location = New System.Drawing.Point(8, 258)
        Me.lbldespacho.Size = New System.Drawing.Size(150, 20)
        Me.lbldespacho.Name = "lbldespacho"
        '
        'lbldeuda1
        '
        Me.lbldeuda1.Location = New System.Drawing.Point(168, 258)
        Me.lbldeuda1.Size = New System.Drawing.Size(150, 20)
        Me.lbldeuda1.Name = "lbldeuda1"
        '
        'lblagente
        '
        Me.lblagente.Location = New System.Drawing.Point(328, 258)
        Me.lblagente.Size = New System.Drawing.Size(150, 20)
        Me.lblagente.Name = "lblagente"
        '
        'lbllimite
        '
        Me.lbllimite.Location = New System.Drawing.Point(488, 258)
        Me.lbllimite.Size = New System.Drawing.Size(150, 20)
        Me.lbllimite.Name = "lbllimite"
        '
        'lblsiniva
        '
        Me.lblsiniva.Location = New System.Drawing.Point(8, 286)
        Me.lblsiniva.Size = New System.Drawing.Size(150, 20)
        Me.lblsiniva.Name = "lblsiniva"
        '
        'lblafavorC
        '
        Me.lblafavorC.Location = New System.Drawing.Point(168, 286)
        Me.lblafavorC.Size = New System.Drawing.Size(150, 20)
        Me.lblafavorC.Name = "lblafavorC"
        '
        'lblafavorA
        '
        Me.lblafavorA.Location = New System.Drawing.Point(328, 286)
        Me.lblafavorA.Size = New System.Drawing.Size(150, 20)
        Me.lblafavorA.Name = "lblafavorA"
        '
        'lblpayprev
        '
        Me.lblpayprev.Location = New System.Drawing.Point(488, 286)
        Me.lblpayprev.Size = New System.Drawing.Size(150, 20)
        Me.lblpayprev.Name = "lblpayprev"
        '
        'lbladjuntar
        '
        Me.lbladjuntar.Location = New System.Drawing.Point(8, 314)
        Me.lbladjuntar.Size = New System.Drawing.Size(150, 20)
        Me.lbladjuntar.Name = "lbladjuntar"
        '
        'lblmonedaNTE
        '
        Me.lblmonedaNTE.Location = New System.Drawing.Point(168, 314)
        Me.lblmonedaNTE.Size = New System.Drawing.Size(150, 20)
        Me.lblmonedaNTE.Name = "lblmonedaNTE"
        '
        'lbldesc1
        '
        Me.lbldesc1.Location = New System.Drawing.Point(328, 314)
        Me.lbldesc1.Size = New System.Drawing.Size(150, 20)
        Me.lbldesc1.Name = "lbldesc1"
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(488, 314)
        Me.Label39.Size = New System.Drawing.Size(150, 20)
        Me.Label39.Name = "Label39"
        '
        'lblsub
        '
        Me.lblsub.Location = New System.Drawing.Point(8, 342)
        Me.lblsub.Size = New System.Drawing.Size(150, 20)
        Me.lblsub.Name = "lblsub"
        '
        'lblrper
        '
        Me.lblrper.Location = New System.Drawing.Point(168, 342)
        Me.lblrper.Size = New System.Drawing.Size(150, 20)
        Me.lblrper.Name = "lblrper"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(328, 342)
        Me.Label2.Size = New System.Drawing.Size(150, 20)
        Me.Label2.Name = "Label2"
        '
        'lblrecar
        '
        Me.lblrecar.Location = New System.Drawing.Point(488, 342)
        Me.lblrecar.Size = New System.Drawing.Size(150, 20)
        Me.lblrecar.Name = "lblrecar"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(8, 370)
        Me.Label29.Size = New System.Drawing.Size(150, 20)
        Me.Label29.Name = "Label29"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(168, 370)
        Me.Label30.Size = New System.Drawing.Size(150, 20)
        Me.Label30.Name = "Label30"
        '
        'lblpiva
        '
        Me.lblpiva.Location = New System.Drawing.Point(328, 370)
        Me.lblpiva.Size = New System.Drawing.Size(150, 20)
        Me.lblpiva.Name = "lblpiva"
        '
        'lbliva
        '
        Me.lbliva.Location = New System.Drawing.Point(488, 370)
        Me.lbliva.Size = New System.Drawing.Size(150, 20)
        Me.lbliva.Name = "lbliva"
        '
        'lblprd
        '
        Me.lblprd.Location = New System.Drawing.Point(8, 398)
        Me.lblprd.Size = New System.Drawing.Size(150, 20)
        Me.lblprd.Name = "lblprd"
        '
        'DbPagos
        '
        Me.DbPagos.AllowUserToAddRows = False
        Me.DbPagos.AllowUserToDeleteRows = False
        Me.DbPagos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbPagos.Location = New System.Drawing.Point(8, 426)
        Me.DbPagos.Size = New System.Drawing.Size(700, 200)
        Me.DbPagos.Name = "DbPagos"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'RegresarAVentasToolStripMenuItem
        '
        Me.RegresarAVentasToolStripMenuItem.Name = "RegresarAVentasToolStripMenuItem"
        Me.RegresarAVentasToolStripMenuItem.Text = "Regresar AVentas"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.RegresarAVentasToolStripMenuItem})
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MenuStrip1.Name = "MenuStrip1"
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(8, 921)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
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
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(8, 987)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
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
        Me.TableLayoutPanel4.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.LblDocObjeto, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.LblNrodoc, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.LblPagosPrevios, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label8, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label9, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.LblFechaInicio, 2, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.LblDeudaInicial, 3, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.LblAmbito, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label20, 1, 2)
        Me.TableLayoutPanel4.AutoScroll = True
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(8, 1053)
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(656, 98)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'Label1
        '
        Me.Label1.Size = New System.Drawing.Size(150, 20)
        Me.Label1.Name = "Label1"
        '
        'LblDocObjeto
        '
        Me.LblDocObjeto.Size = New System.Drawing.Size(150, 20)
        Me.LblDocObjeto.Name = "LblDocObjeto"
        '
        'LblNrodoc
        '
        Me.LblNrodoc.Size = New System.Drawing.Size(150, 20)
        Me.LblNrodoc.Name = "LblNrodoc"
        '
        'LblPagosPrevios
        '
        Me.LblPagosPrevios.Size = New System.Drawing.Size(150, 20)
        Me.LblPagosPrevios.Name = "LblPagosPrevios"
        Me.LblPagosPrevios.Text = "0"
        '
        'Label8
        '
        Me.Label8.Size = New System.Drawing.Size(150, 20)
        Me.Label8.Name = "Label8"
        '
        'Label9
        '
        Me.Label9.Size = New System.Drawing.Size(150, 20)
        Me.Label9.Name = "Label9"
        '
        'LblFechaInicio
        '
        Me.LblFechaInicio.Size = New System.Drawing.Size(150, 20)
        Me.LblFechaInicio.Name = "LblFechaInicio"
        '
        'LblDeudaInicial
        '
        Me.LblDeudaInicial.Size = New System.Drawing.Size(150, 20)
        Me.LblDeudaInicial.Name = "LblDeudaInicial"
        Me.LblDeudaInicial.Text = "0"
        '
        'LblAmbito
        '
        Me.LblAmbito.Size = New System.Drawing.Size(150, 20)
        Me.LblAmbito.Name = "LblAmbito"
        '
        'Label20
        '
        Me.Label20.Size = New System.Drawing.Size(150, 20)
        Me.Label20.Name = "Label20"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblcodigoclass)
        Me.Panel1.Controls.Add(Me.lblfila)
        Me.Panel1.Controls.Add(Me.lbllocalid)
        Me.Panel1.Controls.Add(Me.LblEntraoSale)
        Me.Panel1.Controls.Add(Me.chkrecibo)
        Me.Panel1.Controls.Add(Me.LblRegistarenMOneda)
        Me.Panel1.Controls.Add(Me.LblTotSaldoAFavor)
        Me.Panel1.Controls.Add(Me.LblPedidoE)
        Me.Panel1.Controls.Add(Me.LblTipoDoc)
        Me.Panel1.Controls.Add(Me.LblNewParametrosX)
        Me.Panel1.Controls.Add(Me.lblexplico)
        Me.Panel1.Controls.Add(Me.LblOperador)
        Me.Panel1.Controls.Add(Me.LblEstation)
        Me.Panel1.Controls.Add(Me.LblCondicionarMonedas)
        Me.Panel1.Controls.Add(Me.LblCedulaNro)
        Me.Panel1.Controls.Add(Me.LblTasaCambio)
        Me.Panel1.AutoScroll = True
        Me.Panel1.Location = New System.Drawing.Point(8, 1157)
        Me.Panel1.Size = New System.Drawing.Size(656, 126)
        Me.Panel1.Name = "Panel1"
        '
        'lblcodigoclass
        '
        Me.lblcodigoclass.Location = New System.Drawing.Point(8, 6)
        Me.lblcodigoclass.Size = New System.Drawing.Size(150, 20)
        Me.lblcodigoclass.Name = "lblcodigoclass"
        '
        'lblfila
        '
        Me.lblfila.Location = New System.Drawing.Point(168, 6)
        Me.lblfila.Size = New System.Drawing.Size(150, 20)
        Me.lblfila.Name = "lblfila"
        '
        'lbllocalid
        '
        Me.lbllocalid.Location = New System.Drawing.Point(328, 6)
        Me.lbllocalid.Size = New System.Drawing.Size(150, 20)
        Me.lbllocalid.Name = "lbllocalid"
        '
        'LblEntraoSale
        '
        Me.LblEntraoSale.Location = New System.Drawing.Point(488, 6)
        Me.LblEntraoSale.Size = New System.Drawing.Size(150, 20)
        Me.LblEntraoSale.Name = "LblEntraoSale"
        '
        'chkrecibo
        '
        Me.chkrecibo.Location = New System.Drawing.Point(8, 34)
        Me.chkrecibo.Size = New System.Drawing.Size(150, 20)
        Me.chkrecibo.Checked = True
        Me.chkrecibo.Name = "chkrecibo"
        Me.chkrecibo.Text = "Recibo"
        '
        'LblRegistarenMOneda
        '
        Me.LblRegistarenMOneda.Location = New System.Drawing.Point(168, 34)
        Me.LblRegistarenMOneda.Size = New System.Drawing.Size(150, 20)
        Me.LblRegistarenMOneda.Name = "LblRegistarenMOneda"
        '
        'LblTotSaldoAFavor
        '
        Me.LblTotSaldoAFavor.Location = New System.Drawing.Point(328, 34)
        Me.LblTotSaldoAFavor.Size = New System.Drawing.Size(150, 20)
        Me.LblTotSaldoAFavor.Name = "LblTotSaldoAFavor"
        '
        'LblPedidoE
        '
        Me.LblPedidoE.Location = New System.Drawing.Point(488, 34)
        Me.LblPedidoE.Size = New System.Drawing.Size(150, 20)
        Me.LblPedidoE.Name = "LblPedidoE"
        '
        'LblTipoDoc
        '
        Me.LblTipoDoc.Location = New System.Drawing.Point(8, 62)
        Me.LblTipoDoc.Size = New System.Drawing.Size(150, 20)
        Me.LblTipoDoc.Name = "LblTipoDoc"
        '
        'LblNewParametrosX
        '
        Me.LblNewParametrosX.Location = New System.Drawing.Point(168, 62)
        Me.LblNewParametrosX.Size = New System.Drawing.Size(150, 20)
        Me.LblNewParametrosX.Name = "LblNewParametrosX"
        '
        'lblexplico
        '
        Me.lblexplico.Location = New System.Drawing.Point(328, 62)
        Me.lblexplico.Size = New System.Drawing.Size(150, 20)
        Me.lblexplico.Name = "lblexplico"
        '
        'LblOperador
        '
        Me.LblOperador.Location = New System.Drawing.Point(488, 62)
        Me.LblOperador.Size = New System.Drawing.Size(150, 20)
        Me.LblOperador.Name = "LblOperador"
        '
        'LblEstation
        '
        Me.LblEstation.Location = New System.Drawing.Point(8, 90)
        Me.LblEstation.Size = New System.Drawing.Size(150, 20)
        Me.LblEstation.Name = "LblEstation"
        '
        'LblCondicionarMonedas
        '
        Me.LblCondicionarMonedas.Location = New System.Drawing.Point(168, 90)
        Me.LblCondicionarMonedas.Size = New System.Drawing.Size(150, 20)
        Me.LblCondicionarMonedas.Name = "LblCondicionarMonedas"
        '
        'LblCedulaNro
        '
        Me.LblCedulaNro.Location = New System.Drawing.Point(328, 90)
        Me.LblCedulaNro.Size = New System.Drawing.Size(150, 20)
        Me.LblCedulaNro.Name = "LblCedulaNro"
        '
        'LblTasaCambio
        '
        Me.LblTasaCambio.Location = New System.Drawing.Point(488, 90)
        Me.LblTasaCambio.Size = New System.Drawing.Size(150, 20)
        Me.LblTasaCambio.Name = "LblTasaCambio"
        Me.LblTasaCambio.Text = "0"
        '
        'PagoCtrlNew
        '
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(732, 680)
        Me.Controls.Add(Me.TableLayoutPanel8)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.Tbltop)
        Me.Controls.Add(Me.TableLayoutPanel5)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.Controls.Add(Me.Panel1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "PagoCtrlNew"
        Me.Text = "Control de Pagos y Cobros Internos"

    End Sub

End Class
