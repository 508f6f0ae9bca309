' Adds sale lines to the ventas form. Each add first makes sure an order number exists through
' VerificaryCreaPedidos. It then works out the net unit price and subtotal, saves the line with
' ModMain.AddItemInPedido, mirrors it into grid db1 through AddItemInRows, and refreshes totals,
' logs and customer displays. BuscarporGenericoF10 fills the form labels for a generic service and
' hands off to quantity entry, while AddItem reads product data from those same labels.
' ComprobarCodigo and VerificarRestriccionSimple scan db1 by code and by column 13, which holds
' the lot-type value each add writes.
Imports MySql.Data.MySqlClient
Imports System.Web.Script.Serialization

Imports itextsharp.text
Imports itextsharp.text.pdf

Imports DPFP
Imports DPFP.Capture
Imports DPFP.Processing
Imports DPFP.Verification

Imports TfhkaNet

Imports System.Drawing.Printing

Imports PrtFiscal_DevPrSeInst.DevPrSeInst


Imports DTPDFiscalCOM

Partial Public Class ventas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' RETORNA TRUE SI PUEDE INGRESARSE EL PRODUCTO A LA TABLA
    ''' </summary>
    Public Function ComprobarCodigo(ByVal ecod As String, ByVal etipol As Short) As Boolean
        ' Returns True for an empty code. Otherwise every row is scanned, matching column 1 (code)
        ' and the Val of column 13, which AddItemInRows fills from nsenalCCE: ntipolote for
        ' products and 5 for services. Any match gives False. Example: with a row "A1" whose
        ' column 13 is 2, ("A1", 2) returns False and ("A1", 0) returns True.
        Dim existe As Boolean
        existe = False
        If ecod = ("") Then
            Return True
        Else
            Dim I As Integer
            For I = 0 To db1.Rows.Count - 1
                If db1.Item(1, I).Value = ecod And Val(db1.Item(13, I).Value) = etipol Then
                    existe = True
                End If
            Next
            If (existe = True) Then
                Return False
            End If
            Return True
        End If
    End Function


    ''' <summary>
    ''' LA FUNCION CARGARA POR DEFECTO EL CODIGO DE SERVICIO CON UN PRODUCTO GENERICO
    ''' </summary>
    Friend Sub BuscarporGenericoF10(ByVal de As Short)

        'aplica solo si el campo lblfind esta libre
        If lblfind.Text <> Nothing Then

            ' A located product is shown by a non-empty lblfind, so switching to the generic
            ' service here would overwrite its labels; the method stops before touching anything.
            MsgBox("¡No puede cambiar de tipo de datos mientras tenga un producto ubicado!", MsgBoxStyle.Information, "Alternar Tipos")
            Return

        End If

        ' AddItem takes its ntipolote branch from lbltipe1 and reads code, description, department
        ' and unit from these labels, so this whole block prepares the generic service line.
        lbltipe1.Text = "Servicios"

        txtsearch.Text = "SERVICIO" 'solo para efectos de otorgar algun valor al tipo
        LBLCODE.Text = "SERVICIO"
        lblfind.Text = "PRODUCTOS VARIOS"

        lbldepartament.Text = "Servicios"

        lbltipounidad.Text = ModMain.DevUniMedidaStr(0)
        lblgarantia.Text = ("")


        ' The second tax name is used only for contributors when de is nonzero; in every other
        ' case index 0 is used.
        If ModMain.IsContribuyente = True Then
            If de = 0 Then
                lblivatipo.Text = ModMain.DevTaxNameSTR(0)
            Else
                lblivatipo.Text = ModMain.DevTaxNameSTR(1)
            End If
        Else
            lblivatipo.Text = ModMain.DevTaxNameSTR(0)
        End If



        lbltipe1.Text = "Servicios"
        lblexiste.Text = 1000
        lblextrax.Text = ""
        lblcostos.Text = 0
        lblfind8.Text = 0
        lblfind9.Text = 0
        lblseriales.Text = 0

        ' The price box is emptied before the modal dialog, so any value AddItem later reads with
        ' CDbl(txtprecio.Text) comes from after this point.
        txtprecio.Items.Clear()
        txtprecio.Text = ""

        pricegeneric.Text = "Producto " & lblivatipo.Text

        pricegeneric.ShowDialog()

        ' AddItem applies tier prices only when IPrecio2 or IPrecio3 is above 0 and lblfind8 or
        ' lblfind9 is above 1, so zeroing both sets keeps the generic service at the single
        ' entered price.
        IPrecio2 = 0.0
        IPrecio3 = 0.0
        IPrecio4 = 0.0

        lblmsellerint.Text = 0
        lblotracambia.Text = 0

        If Not IsNumeric(lblcom_prod.Text) Then
            lblcom_prod.Text = 0
        End If
        If Not IsNumeric(lbldcto_prod.Text) Then
            lbldcto_prod.Text = 0
        End If
        txtsearch.Tag = txtsearch.Text

        Timer1.Enabled = True


        ' With quantity entry enabled the user types the quantity; otherwise the quantity is fixed
        ' at 1 and EmularQuanty carries on as if it had been entered.
        If txtcant.Enabled = True Then
            txtcant.Focus()
        Else
            txtcant.Text = 1
            EmularQuanty()
        End If
    End Sub

#Region "AddEnter y AddQuanty"

    ''' <summary>
    ''' A nonzero lblpedido returns True at once. Otherwise an idle order from
    ''' BuscarEnPedidosOciosos is reused and its header updated with the current customer, seller
    ''' and total. Failing that, a new number is drawn and a header created. Add_EServicio and
    ''' AddItem both stop when this returns False.
    ''' </summary>
    Public Function VerificaryCreaPedidos() As Boolean
        VerificaryCreaPedidos = False
        If (Val(lblpedido.Text) = 0) Then

            ' Val turns an empty or non-numeric result into 0, which sends control to the
            ' new-number branch.
            lblpedido.Text = ModMain.BuscarEnPedidosOciosos()
            If Val(lblpedido.Text) > 0 Then
                ' When the update returns False the result stays False, but lblpedido already
                ' holds the reused number, so the next call takes the early True branch.
                If ModMain.ActualizarPedidosTodos(Val(lblpedido.Text), 1, Main.LblFecaja.Text, Lbltotalventa.Text, ModMain.YoSoy.ToUpper, Val(lblidcl.Text), TxtRif.Text, LblNcliente.Text, TxtDirv.Text, TxtTelV.Text, lblmensaje.Text, Val(lblvendId.Text), lbldpor.Text, lblprr.Text, "", "", lblmoneda.Text, "", "", "", "", "", 0) = True Then
                    VerificaryCreaPedidos = True
                End If
            Else
                'si no existe hay que obtener el numero de pedido del correlativo...
                lblpedido.Text = ModMain.AumentarNumbers("i"c) 'asignara el id de factura ACTUAL
                ' A zero from AumentarNumbers means no number was obtained; returning here keeps
                ' any header from being written with number 0.
                If Val(lblpedido.Text) = 0 Then
                    Return False
                End If

                'aqui hay que volver a buscar el pedido para asegurar que no se duplique el pedido....
                Me.Refresh()
                ' If the drawn number already has an index, one more number is drawn. If that one
                ' exists too, only a message is shown and the header is still created with it.
                If ModMain.CheckIndicePedido(Val(lblpedido.Text)) = True Then

                    lblpedido.Text = ModMain.AumentarNumbers("i"c) 'asignara el id de factura ACTUAL
                    If Val(lblpedido.Text) = 0 Then
                        Return False
                    End If

                    If ModMain.CheckIndicePedido(Val(lblpedido.Text)) = True Then
                        MsgBox("¡Error grave al crear Pedido (" & lblpedido.Text & ")! ", MsgBoxStyle.Exclamation, "Aparecen como ya Creados los pedidos")
                    End If
                End If

                'crear el encabezado de prefactura
                If ModMain.CrearelIndicedePedidos(Val(lblpedido.Text), Trim(Main.LblFecaja.Text), Lbltotalventa.Text, ModMain.YoSoy, 1, Val(lblidcl.Text), LblNcliente.Text.ToUpper(), TxtRif.Text, TxtDirv.Text, TxtTelV.Text, lblmensaje.Text, Val(lblvendId.Text), lbldpor.Text, lblprr.Text, "", "", "", "", "", "", "", "", 0) = True Then
                    ' The function's result is whatever CrearelIndicedePedidos reports for the new
                    ' header.
                    VerificaryCreaPedidos = True
                Else
                    MsgBox("¡Error grave al crear Pedido (" & lblpedido.Text & ")! ", MsgBoxStyle.Exclamation, "Error desconocido")
                    VerificaryCreaPedidos = False
                End If

            End If
            ' The trace is written for both the reuse and the new-number paths, including when the
            ' result is False.
            ModMain.TrazasLogs("Inicio de Nuevo pedido de Ventas" & "|" & "Pedido: " & lblpedido.Text & "|" & "Proceso de preparación de Nuevo Pedido")
            Return VerificaryCreaPedidos
        Else
            Return True
        End If
    End Function

    ''AddEnter

    Friend Sub Add_EServicio(ByVal describe As String, ByVal cant1 As Double, ByVal lbscpre As Double, ByVal Loiva As String,
                             ByVal TipoMedida As String, ByVal logarantia As String, ByVal ecomis As Double, ByVal edcto As Double)

        ' The order header must exist before a line can be saved; on failure neither the database
        ' nor the grid gets a row.
        If VerificaryCreaPedidos() = False Then
            MsgBox("¡Error tratando de obtener el numero de pedido!", MsgBoxStyle.Information, "Imposible obtener numero de pedido")
            Exit Sub
        End If

        ' Rate for the given tax name; it feeds the gross-to-net division below and the
        ' re-grossing of the foreign price.
        Dim IVAcalculo As Double = ModMain.DevTaxNowValorDbl(Loiva)

        'anulacion en cascada de los demas pvps
        IPrecio2 = 0
        IPrecio3 = 0
        IPrecio4 = 0


        Dim X2 As Double
        Dim lbscprecioOtraMoneda, x2SubTotalOtraMoneda As Double

        Dim dbscpre As Double
        dbscpre = lbscpre
        If ModMain.YesIva Then
            ' Val always reads a period as the decimal point, so the separator is removed and this
            ' builds 1.16 from a rate of 16 whatever the regional separator: "16.00" and "16,00"
            ' both give "1.1600". A gross price of 116 becomes a net 100, and a
            ' rate of 8 gives 1.08. Rates must stay below 100 for this to hold.
            dbscpre = ModMain.My_Formati(dbscpre / Val("1." & Replace(Replace(Format(IVAcalculo, "00.00"), ",", ""), ".", "")), DecTot, 0)
        End If

        ' Subtotal is net unit times quantity, rounded to DecTot. Example: a gross 116 at 16%
        ' gives 100 net, and 3 units give 300.
        X2 = ModMain.My_Formati(dbscpre * cant1, DecTot, 0)

        Dim costos As Double = ModMain.My_Formati(0.0, DecTot, 0)



        ' The 5 is passed as nsenalCCE, so service rows carry 5 in grid column 13 where
        ' ComprobarCodigo looks. It takes the same AddItemInPedido position that AddItem uses for
        ' ntipolote. multiseller goes into the grid's nlote column.
        Dim multiseller As String = ""
        Dim ldevmultiseller As Integer = 5

        ' Foreign-currency values default to the local net figures, so they are still filled when
        ' PvpEnOtraMOneda is off.
        lbscprecioOtraMoneda = dbscpre : x2SubTotalOtraMoneda = X2

        ' The net price is converted with the collection rate of Monex1, and tax is multiplied
        ' back in with the same factor. The foreign unit price is therefore gross while dbscpre
        ' stays net. Example: a net 100 with a factor of 1.16 gives 116 before conversion effects.
        If ModMain.PvpEnOtraMOneda = True Then
            'implementa calculos de cambios de moneda al precio del articulo

            lbscprecioOtraMoneda = ModMain.PriceInDifMoneyDownS(lbscprecioOtraMoneda, ModMain.DevMonedaValorcambioDeCobroDBL(ModMain.Monex1.ToString))
            If YesIva Then
                lbscprecioOtraMoneda = ModMain.My_Formati(CDbl(lbscprecioOtraMoneda) * Val("1." & Replace(Replace(Format(IVAcalculo, "00.00"), ",", ""), ".", "")), DecTot, 0)
            End If

            x2SubTotalOtraMoneda = ModMain.My_Formati(CDbl(lbscprecioOtraMoneda) * cant1, DecTot, 0)

        End If

        ' The same signature goes to the saved line and to the grid's nidcodeunico column, tying
        ' the two records together.
        Dim itemsig As String = ModMain.ItemCodeSignatureUnique()

        ' The description is cut to 200 characters and the guarantee to 70 for saving. A failed
        ' save only reports an incident; the grid row below is still added.
        If ModMain.AddItemInPedido(Val(lblpedido.Text), Trim(Main.LblFecaja.Text), cant1, "SERVICIO", Microsoft.VisualBasic.Left(describe, 200), dbscpre, X2, Loiva, TipoMedida, Strings.Left(logarantia, 70), "SERVICIOS",
                    "", "", "", "", costos, edcto, ecomis, lblidcl.Text, CStr(Val(lblvendId.Text)), ModMain.YoSoy, 0, 0, ldevmultiseller, "", lblmultiseller.Text, Val(lblubica.Text), Val(0),
                    Val(0), "", 0.0, lblutcode.Text, "", 0.0, CShort(0), "", 0, Val(lblFacturacaTercerosPro.Text), itemsig, 0.0) = False Then
            ReportarInicidencia()
        End If

        ' The grid receives the full, untruncated description and price and subtotal formatted to
        ' DecTot.
        AddItemInRows(cant1, "SERVICIO", describe, ModMain.My_Formati(dbscpre, DecTot, 1), ModMain.My_Formati(X2, DecTot, 1), Loiva, TipoMedida, logarantia, "SERVICIO",
                     "", "", costos, 0, ldevmultiseller, "", Val(lblubica.Text), edcto, ecomis, multiseller, CStr(0), 0, 0, "", 1.0, "", 0.0, 0, Val(lblFacturacaTercerosPro.Text), "", "", 0.0, 0.0, 0, "", ModMain.My_Formati(lbscprecioOtraMoneda, DecTot, 1), ModMain.My_Formati(x2SubTotalOtraMoneda, DecTot, 1), 0, itemsig, 0.0)

        TrazasLogs("Inclusión de Item de Servicio" & "|" & "Pedido: " & lblpedido.Text & "|" & CStr(cant1) & " x " & LBLCODE.Text & " " & describe & " x " & ModMain.My_Formati(dbscpre, DecTot, 1))
        ' AutosumaFac must run after the row is added, because the LCD and the customer display
        ' both read Lbltotalventa, which it recalculates.
        AutosumaFac()
        ModMain.DisplayLCD("Total a Pagar ", ModMain.Mone.ToString & " " & Lbltotalventa.Text)
        ModMain.EscribeInVisorPublicity(True, LblNcliente.Text, Lbltotalventa.Text, lbltotalarticulos.Text)

    End Sub


    ''' <summary>
    ''' Values are placed positionally into db1 columns, so the argument order must match the grid's
    ''' column order. Index 0 is quantity, 1 is code and 13 is nsenalCCE, the ones the lookup
    ''' methods read.
    ''' </summary>
    Public Sub AddItemInRows(ByVal nqtycant As Double, ByVal ncodido As String, ByVal ndescribe As String, ByVal npreciox As Double, ByVal nsubtotal As Double, ByVal niva As String, ByVal nTipoMedida As String, ByVal ngarantia As String, ByVal ndeparament As String,
                             ByVal nOtros As String, ByVal nseriales As String,
ByVal ncostounitairo As Double, ByVal nobligaSeriral As Integer, ByVal nsenalCCE As Integer, ByVal nvenceLote As String, ByVal nubica As Integer, ByVal ndctosxuni As Double, ByVal ncomis As Double, ByVal nlote As String, ByVal nfechaLote As String, ByVal ntalla As Integer, ByVal ncolor As Integer, ByVal npresentacionEmpaque As String, ByVal nqyempaque As Double, ByVal utCode As String,
ByVal ValorTax As Double, ByVal idmultiselling As Integer, ByVal naterceros As Integer, ByVal nreferencia As String, ByVal nsubdeprta As String, ByVal ndevuelto As Double, ByVal nlitros As Double, ByVal ngrados As Integer, ByVal nespecie As String, ByVal nPrecioDiviUni As Double, ByVal NprecioDiviTotal As Double, ByVal nmonedapartaconsigna As Integer, ByVal nidcodeunico As String, ByVal nqtypiezas As Double)

        Dim DecimalesUnidad As Short
        ' The unit type decides how many decimals the quantity cell shows.
        DecimalesUnidad = ModMain.DevFormatoUnidadINT(nTipoMedida)

        Dim Desccomp As String = ""
        ' The DEMO prefix goes only into the grid text; callers have already passed the unprefixed
        ' description to AddItemInPedido.
        If ModMain.Ltrue = False And ModMain.LdemoX <> 2 Then
            Desccomp = ("DEMO ")
        End If
        ' Quantity is formatted with the unit's decimals, and the price, subtotal and
        ' foreign-currency amounts with DecTot.
        db1.Rows.Add(ModMain.My_Formati(nqtycant, DecimalesUnidad, 0), ncodido, Desccomp & ndescribe, ModMain.My_Formati(npreciox, DecTot, 1), My_Formati(nsubtotal, DecTot, 1), niva, nTipoMedida, ngarantia, ndeparament,
                          nOtros, nseriales,
                          ncostounitairo, nobligaSeriral, nsenalCCE, nvenceLote, nubica, ndctosxuni, ncomis, nlote, nfechaLote, ntalla, ncolor, npresentacionEmpaque, nqyempaque, utCode,
     ValorTax, idmultiselling, naterceros, nreferencia, nsubdeprta, ndevuelto, nlitros, ngrados, nespecie, ModMain.My_Formati(nPrecioDiviUni, DecTot, 1), ModMain.My_Formati(NprecioDiviTotal, DecTot, 1), nmonedapartaconsigna, nidcodeunico, nqtypiezas)


    End Sub


    ''' <summary>
    ''' Sums the numeric quantities in column 0 of rows matching code and column 13, skipping
    ''' non-numeric cells. An empty code returns False, which is 0. The Integer return rounds the
    ''' sum: 1.5 and 2 give 3.5, which becomes 4.
    ''' </summary>
    Public Function VerificarRestriccionSimple(ByVal bfind As String, ByVal etipo As Short) As Integer
        Dim I As Short
        Dim lcant As Double
        If bfind = ("") Then
            Return False
        Else
            For I = 0 To db1.Rows.Count - 1
                If db1.Item(1, I).Value = bfind And Val(db1.Item(13, I).Value) = etipo Then
                    If IsNumeric(db1.Item(0, I).Value) Then
                        lcant = lcant + CDbl(db1.Item(0, I).Value)
                    End If
                End If
            Next
            Return lcant
        End If
    End Function


    ''' <summary>
    ''' The customer data comes back pipe-delimited; field 1 fills the third party's name and field
    ''' 2 its tax number.
    ''' </summary>
    Public Sub BUscarClienteThird()
        If Val(lblidterceros.Text) > 0 Then
            Dim Dato_Separado() As String
            Dato_Separado = Split(ModMain.ObtenerDatosdeClientes(CStr(Val(lblidterceros.Text)), 0), "|")
            If Dato_Separado.Length > 0 Then
                LblRifTerceros.Text = Dato_Separado(2)
                lblNombreTerceros.Text = Dato_Separado(1)
                Return
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads the located product from the form labels. It picks tier, currency and tax-adjusted
    ''' prices, saves the line and adds the grid row, then resets the entry controls unless NoClear
    ''' is set.
    ''' </summary>
    Private Sub AddItem(ByVal Cuantos As Double)
        Dim ntipolote As Short = 0 'indica si el producto tiene lote o cualquier otro atributo

        Dim IVAcalculo As Double

        If VerificaryCreaPedidos() = False Then
            MsgBox("¡Error tratando de obtener el numero de pedido!", MsgBoxStyle.Information, "Imposible obtener numero de pedido")
            Exit Sub
        End If


        ' REVISAR SI ALGO LE PASO ALA VARIABLE iTempNthirds Y SI ES DISTINTO DE lblidterceros Y esta facturado acumulativo
        ' en ese caso automaticamente se busca al tercero y se asigna los datos en pantalla siempre y cuando no sea 


        'asignacion automatica al tercero.. solo en caso de no haberca sido previamente definido
        If iTempNthirds > 0 Then

            ' The check runs after VerificaryCreaPedidos, so refusing here leaves the order header
            ' in place but adds no line. A different third party already on the order blocks the
            ' add.
            If Val(lblFacturacaTercerosPro.Text) > 0 Then
                'la operacion solo es posible cuando no hay ningun otro personal SINO HAY UN USUARIO REALLY LIMPIO, NO dejarlo avanzar
                If iTempNthirds <> Val(lblidterceros.Text) Then
                    MsgBox("¡No se puede implementar la Facturación a Terceros, ya está definido un tercero previamente!", MsgBoxStyle.Information, "Hay un tercero distinto al solicitado")
                    Exit Sub
                Else
                    lblFacturacaTercerosPro.Text = 1
                End If
            Else
                lblFacturacaTercerosPro.Text = 1
            End If
            'aca asignari el idtercerost y buscar tambien sn el rif
            lblidterceros.Text = iTempNthirds
            'AÑADIR EL RIF SEGUN EL ID
            If lblNombreTerceros.Text = "" Then
                ' ejecutaran un scrip debido al id
                BUscarClienteThird()
            End If
            ' Both branches set the third-party flag to 1; the panel is then shown with the
            ' assigned id and, when the name was empty, the fetched data.
            PnlTerceros.Visible = True
        End If
        ' HASTA ACA LA VERIFICACION EN FACTURACION ACUMULATIVA

        If lbltipe1.Text = "Productos" Then
            ' Products with lblden 0 give 0 and lblden 1 gives 2; Services give 1. Any other
            ' lblden or lbltipe1 value keeps 0. The value ends up in grid column 13.
            If Val(lblden.Text) = 0 Then
                ntipolote = 0
            ElseIf Val(lblden.Text) = 1 Then
                ntipolote = 2
                'aqui deja pasar hasta $verificarlote y no pide la seleccion de series
            End If
        ElseIf lbltipe1.Text = ("Servicios") Then
            ntipolote = 1
            'en cada caso debe permitir buscar nuevos codigos de barra sin incluir los dos anteriores, en este caso
            'hay que avanzar hasta la seleccion de lotes
        End If

        'valor por defecto del iva
        IVAcalculo = ModMain.DevTaxNowValorDbl(lblivatipo.Text)

        'esto lo aplique 18-05-2013
        Dim usomultiempaque As Boolean = False
        Dim cantfactoramiento As Double = 1

        ' A non-numeric pack quantity is set to "1" so the CDbl below cannot fail on it.
        If Not IsNumeric(lblqtyempaque.Text) Then
            lblqtyempaque.Text = "1"
        End If

        If cantfactoramiento = 0 Then
            cantfactoramiento = 1
        End If

        ' A multi-pack sale applies only when the pack quantity is above 1 and the chosen pack
        ' differs from the base unit. Example: 12 with "CAJA" against unit "UND" gives a factor of
        ' 12.
        If CDbl(lblqtyempaque.Text) > 1 Then
            If cmbempaque.Text <> lbltipounidad.Text Then
                cantfactoramiento = CDbl(lblqtyempaque.Text)
                usomultiempaque = True
            End If
        End If

        Dim usarlimitpvp As Boolean = False

        ' A customer-specific price limit applies only with a selected customer and
        ' lbllimitarprecio above 0. Either this or a multi-pack skips the tier prices below.
        If Val(lblidcl.Text) > 0 And Val(lbllimitarprecio.Text) > 0 Then
            usarlimitpvp = True
        End If
        ' txtprecio must hold numeric text here, since CDbl raises on anything else.
        Dim nprice As Double = CDbl(txtprecio.Text)
        Dim N1, N2 As Double
        Dim Dcatorcepre As Double = ModMain.My_Formati(nprice, DecTot, 0)

        If usomultiempaque = False And usarlimitpvp = False Then

            ' IPrecio3 is checked second, so it wins when both thresholds are met. Example:
            ' thresholds 6 and 12 give IPrecio3 for 12 units, IPrecio2 for 8 units and the base
            ' price for 5 units.
            If IPrecio2 > 0 And lblfind8.Text > 1 And Cuantos >= lblfind8.Text Then
                Dcatorcepre = ModMain.My_Formati(IPrecio2, DecTot, 0)
            End If
            If IPrecio3 > 0 And lblfind9.Text > 1 And Cuantos >= lblfind9.Text Then
                Dcatorcepre = ModMain.My_Formati(IPrecio3, DecTot, 0)
            End If


        End If

        ' Conversion for the item's currency happens before tax is removed, so the saved price
        ' ends up net and in local currency.
        If MonedaAlgoritmo > 0 Then
            Dim lvalorcambiar As Double = ModMain.DevMonedaValorcambioDeCobroDBL(ModMain.DevMonedaSTR(MonedaAlgoritmo))

            'implementa calculos de cambios de moneda al precio del articulo
            Dcatorcepre = ModMain.PriceInDifMoneyUPS(Dcatorcepre, lvalorcambiar)
        End If

        ' Same gross-to-net division as the service path. It runs after the tier choice and
        ' currency conversion, so it applies to whichever price was selected.
        If ModMain.YesIva Then
            Dcatorcepre = ModMain.My_Formati(Dcatorcepre / Val("1." & Replace(Replace(Format(IVAcalculo, "00.00"), ",", ""), ".", "")), DecTot, 0)
        End If

        ' Example: a converted gross price of 116 at 16% becomes 100, and 3 units give N1 = 300.
        N1 = ModMain.My_Formati(Dcatorcepre * Cuantos, DecTot, 0)


        ' Unit cost comes from lblcostos rounded to DecTot; it is saved and placed in the grid's
        ' cost column.
        N2 = ModMain.My_Formati(lblcostos.Text, DecTot, 0)

        If Not IsNumeric(lblcom_prod.Text) Then
            lblcom_prod.Text = 0
        End If

        If Not IsNumeric(lbldcto_prod.Text) Then
            lbldcto_prod.Text = 0
        End If

        ' Dcatorce is the commission and Dcatorce2 the discount. Both calls pass the discount
        ' before the commission, matching the service path's edcto, ecomis order.
        Dim Dcatorce As Double = CDbl(lblcom_prod.Text)
        Dim Dcatorce2 As Double = CDbl(lbldcto_prod.Text)

        Dim empaque As String = ""
        ' The pack suffix reads, for example, " (CAJA x 12 UND)" and is appended to the
        ' description.
        If usomultiempaque = True Then

            cantfactoramiento = lblqtyempaque.Text
            empaque = " (" & cmbempaque.Text & " x " & cantfactoramiento & " " & lbltipounidad.Text & ")"

        End If

        'Rutina para la Talla TALLA
        Dim tallax As String = ("")
        Dim colorx As String = ("")

        ' Size and color lookups sit in Try blocks, so a failed lookup drops only the suffix.
        ' Color names are cut to 10 characters.
        If Val(lbllatalla.Text) > 0 Then
            Try
                tallax = " Talla (" & ModMain.DevTallaName(Val(lbllatalla.Text)) & ")"
            Catch ex As Exception
                tallax = ""
            End Try
        End If
        'si existe color lo buscara uy anotara si es que se manejan COLORES

        If Val(lblelcolor.Text) > 0 Then
            Try
                colorx = " Color (" & Microsoft.VisualBasic.Left(ModMain.DevColorName(Val(lblelcolor.Text)), 10) & ")"
            Catch ex As Exception
                colorx = ""
            End Try
        End If


        ' The combined text is cut to 200 characters, so on long names the pack, size or color
        ' suffixes may be lost.
        Dim mlblfind As String = Strings.Left((lblfind.Text & empaque & tallax & colorx), 200)

        '-----------------------------------
        ' ASIGNACIONES ESPECIALES CON VARIABLES PARA LA ADICION DE PRODUCTOS

        If Not IsNumeric(lbllitros.Text) Then lbllitros.Text = 0
        ' Liters and degrees are forced to numeric so the CDbl and Val calls in both saves cannot
        ' fail on them.
        If Not IsNumeric(lblgrados.Text) Then lblgrados.Text = 0

        '------------------------'AGREGANDO CAMBOS EN LOS CAMPOS DE VENTAS

        ntqtyPiezas = 0


        ' ntqtyPiezas is zeroed just before, so when this dialog is skipped (service lines, or
        ' ExigeQtyPiezas off) no value from an earlier item is reused.
        If ExigeQtyPiezas = True And ntipolote <> 1 Then
            NpiezasGeti(lblfind.Text)
        End If

        Dim itemsig As String = ModMain.ItemCodeSignatureUnique()

        'la llamdora a la captura de cantidad de piezas solo aplica en la rutina addquanty y quanty2
        If ModMain.AddItemInPedido(Val(lblpedido.Text), Trim(Main.LblFecaja.Text), Cuantos, LBLCODE.Text.ToUpper, mlblfind, Dcatorcepre, N1, lblivatipo.Text, lbltipounidad.Text, Strings.Left(lblgarantia.Text, 70), Strings.Left(lbldepartament.Text, 70), Strings.Left(lblsubdep.Text, 70), lblref.Text, lblextrax.Text, "",
                            N2, Dcatorce2, Dcatorce, CStr(Val(lblidcl.Text)), CStr(Val(lblvendId.Text)), ModMain.YoSoy, 0, Val(lblseriales.Text), ntipolote, Trim(lblnlote.Text), Trim(lblfechalote.Text), Val(lblubica.Text),
                            Val(lbllatalla.Text), Val(lblelcolor.Text), cmbempaque.Text, cantfactoramiento, lblutcode.Text, lblmultiseller.Text, CDbl(lbllitros.Text), Val(lblgrados.Text), lblespecie.Text, 0, Val(lblFacturacaTercerosPro.Text), itemsig, ntqtyPiezas) = False Then
            ' A failed save shows a message and reports an incident, but the grid row is still
            ' added below.
            MsgBox("Error al registrar producto en Pedido, Informe a su gerente acerca de este error", MsgBoxStyle.Exclamation, "Error al generar Pedido")
            ReportarInicidencia()
        End If


        ' Same foreign-currency derivation as in Add_EServicio: convert the net price, re-add tax,
        ' then multiply by quantity.
        Dim lbscprecioOtraMoneda, x2SubTotalOtraMoneda As Double  'aceptara todos los decimales sin ajustes, se debe ajustar en la presentacion
        'PVP EN OTRA MONEDA CAMBIO EL CALCULO DEL PVP DE LA SIGUIENTE FORMA
        lbscprecioOtraMoneda = Dcatorcepre : x2SubTotalOtraMoneda = N1
        If ModMain.PvpEnOtraMOneda = True Then
            'implementa calculos de cambios de moneda al precio del articulo
            lbscprecioOtraMoneda = ModMain.PriceInDifMoneyDownS(lbscprecioOtraMoneda, ModMain.DevMonedaValorcambioDeCobroDBL(ModMain.Monex1.ToString))
            If YesIva Then
                lbscprecioOtraMoneda = ModMain.My_Formati(CDbl(lbscprecioOtraMoneda) * Val("1." & Replace(Replace(Format(IVAcalculo, "00.00"), ",", ""), ".", "")), DecTot, 0)
            End If
            x2SubTotalOtraMoneda = ModMain.My_Formati(CDbl(lbscprecioOtraMoneda) * Cuantos, DecTot, 0)
        End If
        ' CInt(lblseriales.Text) needs numeric text; BuscarporGenericoF10 sets it to 0 for
        ' services.
        AddItemInRows(Cuantos, LBLCODE.Text, mlblfind, ModMain.My_Formati(Dcatorcepre, DecTot, 1), ModMain.My_Formati(N1, DecTot, 1), lblivatipo.Text, lbltipounidad.Text, lblgarantia.Text, lbldepartament.Text,
                      lblextrax.Text, "", N2, CInt(lblseriales.Text), ntipolote, "", Val(lblubica.Text), Dcatorce2, Dcatorce, Trim(lblnlote.Text), Trim(lblfechalote.Text), Val(lbllatalla.Text), Val(lblelcolor.Text), cmbempaque.Text, cantfactoramiento, lblutcode.Text, 0.0, Val(lblmultiseller.Text), Val(lblFacturacaTercerosPro.Text),
                      lblref.Text, lblsubdep.Text, 0.0, CDbl(lbllitros.Text), Val(lblgrados.Text), lblespecie.Text, ModMain.My_Formati(lbscprecioOtraMoneda, DecTot, 1), ModMain.My_Formati(x2SubTotalOtraMoneda, DecTot, 1), 0, itemsig, ntqtyPiezas)

        TrazasLogs("Inclusión de Item Producto" & "|" & "Pedido: " & lblpedido.Text & "|" & CStr(Cuantos) & " x " & LBLCODE.Text & " " & mlblfind & " x " & ModMain.My_Formati(Dcatorcepre, DecTot, 1))
        ' Totals are recalculated before the LCD and the customer display read Lbltotalventa and
        ' lbltotalarticulos.
        AutosumaFac()
        ModMain.DisplayLCD("> " & CStr(Cuantos) & "x" & CStr(Dcatorcepre) & " C/U", "Total: " & Lbltotalventa.Text)
        ModMain.EscribeInVisorPublicity(True, LblNcliente.Text, Lbltotalventa.Text, lbltotalarticulos.Text)
        ' Unless NoClear is set, the controls are reset. The next entry type comes from the
        ' predefinirPrServicio menu check, and quantity entry is re-enabled when EscogerCantidad
        ' is checked.
        If NoClear = False Then
            LimpiarCtrls()
            txtsearch.Text = ("")
            txtcant.Text = ("")
            If EscogerCantidadToolStripMenuItem.CheckState = CheckState.Checked Then
                txtcant.Enabled = True
            End If
            If predefinirPrServicio.CheckState = CheckState.Checked Then
                lbltipe1.Text = ("Servicios")
            Else
                lbltipe1.Text = ("Productos")
            End If
            Grid_Autoscrolling(db1)
            txtsearch.Focus()
        End If

    End Sub

    ''' <summary>
    ''' ShowDialog is modal, so AddItem waits here until the pieces form closes before passing
    ''' ntqtyPiezas to the save.
    ''' </summary>
    Private Sub NpiezasGeti(ByVal nproducto As String)
        QtyPiezas.LocalINicia(0, nproducto)
        QtyPiezas.ShowDialog()
    End Sub
#End Region



End Class
