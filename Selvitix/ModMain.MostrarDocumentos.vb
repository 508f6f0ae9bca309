' Loads a saved sales document from MySQL into the Emisiones form and a saved receipt into the
' EmiteRecibos form, and also marks an order as in use and scrolls a grid to its last row.
' MostrarMyDocumento reads the header row from ventas, fills the form labels and closes the
' connection. It then calls AbrirVentaNews with the order id, document type, displayed date and
' exchange rate, which reads the matching docventas lines into Emisiones.db1; AutosumaEmisiones
' runs only if lines were added. Every query function reuses the module-level CoN, MyCommand,
' MyAdapter and MyData, so calls must run one after another, each opening with ConectaLe and
' closing with CN_Close.
Imports System.Drawing.Printing
Imports System.Text
Imports MySql.Data.MySqlClient


Partial Module ModMain

    '-Configuracion del Servidor

    Friend Function AbrirVentaNews(ByVal Npedido As Integer, ByVal Ante As String, ByVal Ndate As String, ByVal Ntasa As Double) As Boolean

        ' When ConectaLe fails the function returns False before any form table is cleared.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If

        ' Ante is the text type code chosen in MostrarMyDocumento, such as "FCT" or "NCD";
        ' DevTipoDocumentoSoloPagosByte turns it into the number that is compared with dv_freenow.
        Dim Tipo As Integer = DevTipoDocumentoSoloPagosByte(Ante)

        ' MyData and MyCommand are shared, so a fresh table and cleared parameters keep rows and
        ' parameters from an earlier query out of this one.
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()
        MyCommand.CommandText = "select * from docventas where dv_idpedido=" & Npedido & " and dv_freenow=" & Tipo & " and dv_dateseals=@dvfecha"
        ' The date arrives in display form and FechaFormatedYMD turns it into the year-month-day
        ' form that is compared with dv_dateseals.
        MyCommand.Parameters.AddWithValue("@dvfecha", FechaFormatedYMD(Ndate))
        MyAdapter.SelectCommand = MyCommand


        Try
            ELocal_inicia(Emisiones.db1)
            ' Both form tables are emptied so the grid shows only this document's lines; Db2 is
            ' cleared but nothing here fills it.
            Emisiones.db1.Rows.Clear()
            Emisiones.Db2.Rows.Clear()
            ' Fill runs inside the Try, so a failed query goes to the Catch, which closes the
            ' connection and returns False.
            MyAdapter.Fill(MyData)

            Dim YaPedido As String = ""
            Dim Grabo As Boolean = False

            If MyData.Rows.Count > 0 Then 'Si encontro datos

                For i = 0 To MyData.Rows.Count - 1 Step 1

                    ' Rows.Add with an array assigns values by position, so each index here must
                    ' match the column order of Emisiones.db1.
                    Dim cert(38) As String  '-Indices del 0 al 38 = 39 elementos   


                    ' The quantity is kept as a Double for the totals below, while cert(0)
                    ' receives its text form.
                    Dim kDouble As Double = Reemplazardecimales(MyData.Rows(i).Item("dv_qty").ToString)
                    cert(0) = kDouble

                    cert(1) = MyData.Rows(i).Item("dv_code").ToString

                    cert(2) = MyData.Rows(i).Item("dv_details").ToString

                    Dim DXU As Double = Reemplazardecimales(MyData.Rows(i).Item("dv_priceunit").ToString)

                    ' The line total is quantity times unit price, rounded to DecTot decimals; for
                    ' example 3 × 2.5 gives 7.5. This value is reused for cert(35) when no
                    ' currency conversion applies.
                    Dim TOT1 As Double = (My_Formati(DXU * kDouble, DecTot, 0))

                    cert(3) = My_Formati(DXU, DecTot, 1) '-PrecioUnit
                    cert(4) = My_Formati(TOT1, DecTot, 1) '-PrecioTotal


                    ' Val returns 0 for empty or non-numeric text, so a missing tax, unit or
                    ' department id becomes 0 instead of raising an error.
                    Dim piva As Integer = Val(MyData.Rows(i).Item("dv_taxid").ToString)
                    Dim unimedida As Integer = Val(MyData.Rows(i).Item("dv_medida").ToString)
                    Dim ideparta As Integer = Val(MyData.Rows(i).Item("dv_iddeparta").ToString)

                    ' cert(5) holds the tax name, and the price conversion further down reads it
                    ' back to look up the tax rate, so this index must keep the name.
                    cert(5) = DevTaxNameSTR(piva)
                    cert(6) = DevUniMedidaStr(unimedida)

                    cert(7) = MyData.Rows(i).Item("dv_garantia").ToString

                    cert(8) = ideparta

                    cert(9) = MyData.Rows(i).Item("dv_extras").ToString

                    cert(10) = MyData.Rows(i).Item("dv_seriales").ToString

                    Dim Costos As Double = Reemplazardecimales(MyData.Rows(i).Item("dv_costo").ToString)

                    cert(11) = My_Formati(Costos, DecTot, 1)

                    cert(12) = Val(MyData.Rows(i).Item("dv_obliga").ToString) 'dv_obliga
                    cert(13) = Val(MyData.Rows(i).Item("dv_cce").ToString) 'dv_cce

                    cert(14) = FechaFormatedCustomFromYMD(MyData.Rows(i).Item("dv_vencelote").ToString) '-Fecha del Lote

                    cert(15) = Val(MyData.Rows(i).Item("dv_ubica").ToString) 'dv_ubica

                    cert(16) = Reemplazardecimales(MyData.Rows(i).Item("dv_dctos").ToString)
                    cert(17) = Reemplazardecimales(MyData.Rows(i).Item("dv_comision").ToString)
                    cert(18) = MyData.Rows(i).Item("dv_lotes").ToString
                    cert(19) = FechaFormatedCustomFromYMD(MyData.Rows(i).Item("dv_fechalote").ToString)
                    cert(20) = Val(MyData.Rows(i).Item("dv_talla").ToString)
                    cert(21) = Val(MyData.Rows(i).Item("dv_color").ToString)
                    cert(22) = MyData.Rows(i).Item("dv_empaque").ToString
                    cert(23) = Reemplazardecimales(MyData.Rows(i).Item("dv_qtyemp").ToString)
                    cert(24) = MyData.Rows(i).Item("dv_utcode").ToString
                    cert(25) = Reemplazardecimales(MyData.Rows(i).Item("dv_taxvalue").ToString)
                    cert(26) = Val(MyData.Rows(i).Item("dv_msellers").ToString)
                    cert(27) = Reemplazardecimales(MyData.Rows(i).Item("dv_thirds").ToString)
                    cert(28) = MyData.Rows(i).Item("dv_ref").ToString

                    Dim iddeppro As Integer = Val(MyData.Rows(i).Item("dv_idsupdep").ToString)
                    cert(29) = iddeppro

                    ' Unlike Val, CDbl raises an error on empty or non-numeric text, which sends
                    ' the whole load to the Catch and returns False.
                    cert(30) = CDbl(MyData.Rows(i).Item("dv_devueltos").ToString)
                    cert(31) = Reemplazardecimales(MyData.Rows(i).Item("dv_litros").ToString)
                    cert(32) = Val(MyData.Rows(i).Item("dv_grados").ToString)
                    cert(33) = MyData.Rows(i).Item("dv_especie").ToString

                    ' By default the second price pair, cert(34) and cert(35), repeats the base
                    ' prices, and it is recomputed only when PvpEnOtraMOneda is set.
                    Dim PrecioUnit33 As Double = DXU
                    Dim Precios33 As Double = TOT1


                    If PvpEnOtraMOneda = True Then
                        ' Ntasa is the exchange rate taken from lblvtasaCambioX by
                        ' MostrarMyDocumento.
                        PrecioUnit33 = PriceInDifMoneyDownS(PrecioUnit33, Ntasa) 'ModMain

                        If YesIva = True Then 'ModMain
                            ' The tax value is turned into a multiplier by text. With a tax value
                            ' of 16, Format gives "16.00" (or "16,00"), the dot or comma is removed,
                            ' and Val("1.1600") gives 1.16. A value of 8 becomes "08.00", which gives
                            ' 1.08.
                            PrecioUnit33 = My_Formati(PrecioUnit33 * Val("1." & Replace(Replace(Format(DevTaxNowValorDbl(cert(5)), "00.00"), ",", ""), ".", "")), DecTot, 0)
                        End If

                        ' The total is rebuilt from the converted unit price, for example 10 × 3
                        ' gives 30, so it follows any rounding of the unit price.
                        Precios33 = PrecioUnit33 * kDouble
                    End If

                    cert(34) = My_Formati(PrecioUnit33, DecTot, 1) '-PrecioUnit
                    cert(35) = My_Formati(Precios33, DecTot, 1) '-PrecioTotal

                    cert(36) = 0

                    Dim qtyPiezasKkk As Double = 0

                    ' The IsNumeric check makes an empty or non-numeric piece count become 0
                    ' instead of making CDbl fail.
                    If IsNumeric(MyData.Rows(i).Item("dv_qtypiezas").ToString) = True Then
                        qtyPiezasKkk = CDbl(MyData.Rows(i).Item("dv_qtypiezas").ToString)
                    End If

                    cert(37) = ""
                    cert(38) = CStr(qtyPiezasKkk)

                    Emisiones.db1.Rows.Add(cert)

                    ' Grabo turns True only after at least one line is added, and the caller uses
                    ' it to decide whether to run AutosumaEmisiones.
                    Grabo = True


                Next

            End If

            ' The connection is closed on both the success and the failure path, so the next
            ' ConectaLe starts from a closed CoN.
            CN_Close(CoN)

            Return Grabo

        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try

    End Function


    Public Function MarcarPedidoEnUso(ByVal lpedido As Integer) As Boolean


        ' The machine name is upper-cased and cut to 70 characters, then backslashes and single
        ' quotes are doubled so the value stays inside the quoted MySQL literal. The function
        ' returns whatever CrearVarios reports.
        If CrearVarios("UPDATE listadopedidos SET jstatus=1,jequipo='" & Replace(Replace(Left(YoSoy.ToUpper, 70), "\", "\\"), "'", "''") & "' where jid=" & lpedido & "", 0) = True Then

            Return True

        Else

            Return False

        End If

    End Function

    'Muestra el ultimo renglon del datagrid
    Friend Sub Grid_Autoscrolling(ByVal dataPull As Object)

        ' Any exception is swallowed, including the cast error when dataPull is not a
        ' DataGridView.
        Try
            Dim dg As DataGridView
            'Recuperamos el elemento enviado, y lo convertimos a DataGrid
            dg = CType(dataPull, DataGridView)

            ' An empty grid exits early, because Rows(Count - 1) would be Rows(-1).
            If dg.RowCount = 0 Then
                Exit Sub
            End If

            dg.ClearSelection()
            ' Making a cell in the last row current makes the grid scroll that row into view;
            ' clearing the selection before and after keeps the row from staying highlighted.
            dg.CurrentCell = dg.Rows(dg.Rows.Count - 1).Cells(0)
            dg.ClearSelection()

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Builds a filter from the optional order id and document number (each skipped when empty or
    ''' "0"), the required type and an optional date, shows the first matching header, then loads
    ''' its lines. NuevoFormato is stored in LblNuevoFormato.
    ''' </summary>
    Friend Function MostrarMyDocumento(ByVal npedido As String, ByVal ndoc As String, ByVal eltipo As String, ByVal FechaSearch As String, ByVal PorPedido As Boolean, ByVal NuevoFormato As Byte) As Boolean

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()

        'Cuando seleccionamos un PEDIDO desde la izquierda, lo mas probable es que haya MAS de 1 documento asociado a el.

        Dim SelWhere As String = ""

        If npedido.Length > 0 Then
            If npedido <> "0" Then
                SelWhere = "fpedid =@fpedid"
                MyCommand.Parameters.AddWithValue("@fpedid", npedido)
            End If
        End If

        If ndoc.Length > 0 Then
            If ndoc <> "0" Then
                ' A length above 6 means the order condition ("fpedid =@fpedid", 15 characters) is
                ' already present, so " and " is placed before the number condition only in that
                ' case.
                If SelWhere.Length > 6 Then
                    SelWhere = SelWhere & " and fnumero =@fnumero"
                Else
                    SelWhere = "fnumero =@fnumero"
                End If
                MyCommand.Parameters.AddWithValue("@fnumero", ndoc)

            End If
        End If

        ' The type condition is appended in every case.
        SelWhere = SelWhere & " and ftipo =@ftipo"
        MyCommand.Parameters.AddWithValue("@ftipo", eltipo)

        Dim FechaDestino As String = ""

        'Busca tambien por fecha si se indico una
        If FechaSearch <> "" Then
            ' An empty FechaSearch adds no date condition.
            FechaDestino = " and fdate=@fdate"
            MyCommand.Parameters.AddWithValue("@fdate", FechaFormatedYMD(FechaSearch))
        End If


        MyCommand.CommandText = "select * from ventas where " & SelWhere & FechaDestino & ""

        MyAdapter.SelectCommand = MyCommand

        Try
            MyAdapter.Fill(MyData)
            Dim PedidoDoc As String = ""
            Dim Grabo As Boolean = False

            Dim TipoD As String = "FCT"


            ' Only row 0 fills the header labels; any further rows that match are not shown.
            If MyData.Rows.Count > 0 Then

                Emisiones.lfecha.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("fdate").ToString)
                Emisiones.lvence.Text = MyData.Rows(0).Item("fvencimiento").ToString
                Emisiones.lhora.Text = MyData.Rows(0).Item("fhora").ToString()
                Emisiones.lequipo.Text = MyData.Rows(0).Item("fequipo").ToString()
                Emisiones.ltipo.Text = MyData.Rows(0).Item("ftipo").ToString()
                Emisiones.lblpedido.Text = MyData.Rows(0).Item("fpedid").ToString()
                PedidoDoc = MyData.Rows(0).Item("fpedid").ToString()
                Emisiones.ldoc.Text = MyData.Rows(0).Item("fnumero").ToString()
                Emisiones.lcondicion.Text = MyData.Rows(0).Item("fcondicion").ToString()
                Emisiones.lusuario.Text = MyData.Rows(0).Item("fuser").ToString()
                Emisiones.lblidcliente.Text = MyData.Rows(0).Item("fclienteid").ToString()
                Emisiones.lblcliente.Text = MyData.Rows(0).Item("fclienten").ToString()
                Emisiones.lctrl.Text = MyData.Rows(0).Item("fnfact2").ToString()
                Emisiones.lserial.Text = MyData.Rows(0).Item("ffctcontrol").ToString()
                Emisiones.lblrif.Text = MyData.Rows(0).Item("fclienterif").ToString()
                Emisiones.lbldir.Text = MyData.Rows(0).Item("fclientedir").ToString()
                Emisiones.lbltel.Text = MyData.Rows(0).Item("fclientetele").ToString()
                Emisiones.lbltel.Tag = Emisiones.lbltel.Text
                Emisiones.lblidvende.Text = Val(MyData.Rows(0).Item("fidvende").ToString)
                Emisiones.lblvendedor.Text = MyData.Rows(0).Item("fvende").ToString
                Emisiones.lblmensaje.Text = MyData.Rows(0).Item("fmensaje").ToString()
                Emisiones.lbltransporte.Text = MyData.Rows(0).Item("ftransporte").ToString()
                Emisiones.lblbultos.Text = MyData.Rows(0).Item("fcajas").ToString()

                Emisiones.lblprr.Text = CDbl(MyData.Rows(0).Item("fprec").ToString())
                Emisiones.lblPorcenDescGlogalFCT.Text = CDbl(MyData.Rows(0).Item("fpdesc").ToString)
                Emisiones.lbligtf.Text = CDbl(MyData.Rows(0).Item("fespec").ToString())

                Emisiones.lbleuuid.Text = MyData.Rows(0).Item("fuuid").ToString
                Emisiones.lblcheckpos.Text = Val(MyData.Rows(0).Item("fcheckpos").ToString)

                Emisiones.lblidterceros.Text = Val(MyData.Rows(0).Item("idnamethirds").ToString)

                Emisiones.lblmoneda.Text = MyData.Rows(0).Item("fmoneda").ToString() '-Si se grabo con moneda Vacio, es porque no se selecciono moneda

                Emisiones.lbltasacambio1.Text = MyData.Rows(0).Item("fameri").ToString() '-Tasa de Cambio

                ' A document saved with an empty currency falls back to Mone for display.
                If MyData.Rows(0).Item("fmoneda").ToString = "" Then Emisiones.lblmoneda.Text = Mone.ToString

                If IsNumeric(Emisiones.lbltasacambio1.Text) = False Then
                    Emisiones.lbltasacambio1.Text = CStr(0)
                End If

                ' For Monex1 the rate text is copied as stored, while other currencies pass
                ' through CDbl; the IsNumeric check just above keeps that CDbl from failing.
                If Emisiones.lblmoneda.Text = Monex1.ToString Then
                    Emisiones.lblvtasaCambioX.Text = Emisiones.lbltasacambio1.Text
                Else
                    Emisiones.lblvtasaCambioX.Text = CDbl(Emisiones.lbltasacambio1.Text)
                End If

                If IsNumeric(Emisiones.lblvtasaCambioX.Text) = False Then
                    Emisiones.lblvtasaCambioX.Text = CStr(0)
                End If

                ' TipoD starts as "FCT", so a type other than these four still loads its lines as
                ' "FCT" and leaves the tab and reference labels as they were. Credit, debit and
                ' delivery notes show fvencimiento and fnafec as the referenced date and number.
                If MyData.Rows(0).Item("ftipo").ToString = "FCT" Then
                    Emisiones.TabPage1.Text = "Detalles de Factura"

                    Emisiones.lafec.Text = ""
                    Emisiones.ldateafec.Text = ""
                    TipoD = "FCT"
                ElseIf MyData.Rows(0).Item("ftipo").ToString = "NCD" Then
                    Emisiones.TabPage1.Text = "Detalles de Nota de Credito"
                    Emisiones.ldateafec.Text = MyData.Rows(0).Item("fvencimiento").ToString
                    Emisiones.lafec.Text = MyData.Rows(0).Item("fnafec").ToString
                    TipoD = "NCD"
                ElseIf MyData.Rows(0).Item("ftipo").ToString = "NDB" Then
                    Emisiones.TabPage1.Text = "Detalles de Nota de Debito"
                    Emisiones.ldateafec.Text = MyData.Rows(0).Item("fvencimiento").ToString
                    Emisiones.lafec.Text = MyData.Rows(0).Item("fnafec").ToString
                    TipoD = "NDB"
                ElseIf MyData.Rows(0).Item("ftipo").ToString = "NTE" Then
                    Emisiones.TabPage1.Text = "Detalles de Nota de Entrega"
                    Emisiones.ldateafec.Text = MyData.Rows(0).Item("fvencimiento").ToString
                    Emisiones.lafec.Text = MyData.Rows(0).Item("fnafec").ToString
                    TipoD = "NTE"
                End If

                Emisiones.LblNuevoFormato.Text = CStr(NuevoFormato)

                Grabo = True

            End If

            ' The connection is closed before AbrirVentaNews, because that function opens the same
            ' shared CoN again through ConectaLe.
            CN_Close(CoN)

            'Aqui debemos agregar el detalle de la venta
            If Grabo = True Then
                ' PedidoDoc text becomes the Integer order id, and the displayed date lfecha.Text
                ' is converted back to year-month-day inside AbrirVentaNews.
                Dim Llego As Boolean = AbrirVentaNews(PedidoDoc, TipoD, Emisiones.lfecha.Text, CDbl(Emisiones.lblvtasaCambioX.Text))

                If Llego = True Then
                    Emisiones.AutosumaEmisiones()
                End If

            End If

            ' The result reports only whether a header was found; a header with no lines still
            ' returns True.
            MostrarMyDocumento = Grabo

        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Fills the receipt labels of EmiteRecibos from the ventas row that matches the order id and
    ''' type exactly, and returns whether one was found.
    ''' </summary>
    Friend Function MostrarReciboHistorico(ByVal npedido As String, ByVal ndoc As String, ByVal eltipo As String, ByVal NuevoFormato As Byte) As Boolean

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()

        Dim SelWhere As String = "fpedid=@fpedid and ftipo=@ftipo"
        MyCommand.Parameters.AddWithValue("@fpedid", npedido)
        MyCommand.Parameters.AddWithValue("@ftipo", eltipo)

        MyCommand.CommandText = "select * from ventas where " & SelWhere & ""
        MyAdapter.SelectCommand = MyCommand

        Try
            MyAdapter.Fill(MyData)
            Dim PedidoDoc As String = ""
            Dim Grabo As Boolean = False
            Dim TipoD As String = ""
            If MyData.Rows.Count > 0 Then

                TipoD = MyData.Rows(0).Item("ftipo").ToString

                EmiteRecibos.Lbltiporecibo.Text = TipoD

                PedidoDoc = MyData.Rows(0).Item("fpedid").ToString

                EmiteRecibos.lblPedidoInterno.Text = PedidoDoc
                EmiteRecibos.LblFechaEmite.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("fdate").ToString)
                EmiteRecibos.LblHora.Text = MyData.Rows(0).Item("fhora").ToString()
                EmiteRecibos.LblEquipo.Text = MyData.Rows(0).Item("fequipo").ToString()
                EmiteRecibos.LblUsuario.Text = MyData.Rows(0).Item("fuser").ToString()

                ' The message is kept in the concept label's Tag, not in its text.
                EmiteRecibos.lblconcepto.Tag = MyData.Rows(0).Item("fmensaje").ToString

                EmiteRecibos.LblRifCliente.Text = MyData.Rows(0).Item("fclienterif").ToString()
                EmiteRecibos.LblNClientes.Text = MyData.Rows(0).Item("fclienten").ToString()
                EmiteRecibos.LblNroDoc.Text = MyData.Rows(0).Item("fnumero").ToString()
                EmiteRecibos.LblIdCliente.Text = Val(MyData.Rows(0).Item("fclienteid").ToString)

                ' The stored total is shown as an absolute value, so a stored -150 displays as
                ' 150.
                Dim LotoCantidad As Double = CDbl(MyData.Rows(0).Item("ftotal").ToString)

                EmiteRecibos.LblTotalRecibo.Text = My_Formati(Math.Abs(LotoCantidad), DecTot, 1) '-Total de la Factura
                EmiteRecibos.LblMoneda.Text = MyData.Rows(0).Item("fmoneda").ToString '-tipo de Moneda
                EmiteRecibos.LblTasaCambio.Text = MyData.Rows(0).Item("fameri").ToString() '-Tasa de Cambio

                ' As with documents, an empty currency is shown as Mone.
                If EmiteRecibos.LblMoneda.Text = "" Then EmiteRecibos.LblMoneda.Text = Mone.ToString

                If IsNumeric(EmiteRecibos.LblTasaCambio.Text) = False Then
                    EmiteRecibos.LblTasaCambio.Text = CStr(0)
                End If

                ' The rate is reformatted to DecTot decimals after the check above has made sure
                ' it is numeric, for example "0" when the stored value was not a number.
                EmiteRecibos.LblTasaCambio.Text = My_Formati(CDbl(EmiteRecibos.LblTasaCambio.Text), DecTot, 1)


                Grabo = True

            End If

            CN_Close(CoN)

            MostrarReciboHistorico = Grabo

        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try

    End Function


End Module
