' Prints a credit or debit note. NCDMake copies the values it receives into class-level fields of
' Facturacion and builds a one-line summary of the payment amounts. It then chooses a PrintPage
' handler from the print-model name and prints one or more copies through a single PrintDocument.
' All of that state is in place before the first Print call. When the caller passes "0" as the
' number, a new one is reserved with ModMain.AumentarNumbers("b"c), and it is handed back with
' ModMain.DisminuirNumbers("b"c) if printing fails before any copy is out; any other number is
' used as given. The result is True once every copy has printed, and False when reservation,
' custom-configuration loading or printing fails, or when the model name matches no case.
Imports Selvitix.Esther
Imports MySql.Data.MySqlClient
Imports MySql.Data.Types
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports ZXing
Imports System.Web.Script.Serialization
Imports System.Math
Imports System.Array

Partial Public Class Facturacion
#Region "Credito y debito"

    ''' <summary>
    ''' Array preconditions come from the fixed indexes in the body: MontosPagados needs at least 11
    ''' entries, BasesImpo at least 6, BasesImpoThrids at least 5, and TaxAmount and TaxAmountThirds
    ''' at least 3. A shorter array throws IndexOutOfRangeException before any Try block, so no
    ''' number is reserved and the exception reaches the caller. Obji must expose Rows.Count.
    ''' </summary>
    Public Function NCDMake(nrft As String, ModelodeImpresionDoc As String, ImpresoraAsignada As String, det_Pago As String, Nserie As String, Obji As Object, SubTotal As Double, MontoTotalPropio As Double, MontoTotalThirds As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, diri As String, tili As String, icorreo As String, codigoCliente As Integer, clintiTerceros As String, ciiTerceros As String, itipocon As String, iTipoPer As String, iIdentifica As String, FechaEmite As String, FechaVence As String, vendedor As String, Transporte As String, CajasBul As String, DataImport As String, MontosPagados As Double(), MontosPagadosDet As String(), Mipago As Double, mensajeNuevo As String, PedNum As Integer, BasesImpo As Double(), TaxAmount As Double(), BasesImpoThrids As Double(), TaxAmountThirds As Double(), MoneD As String, MoneTCambio As Double, retencionIva As Double, retencionislr As Double, uuid As String, NdocAfectado As String, Fechafecta As String, motivo As String, NroCtrlDev As String, Lahora As String, NmontoIGTF As Double, CUFE As String, VeroImprimir As Boolean) As Boolean

        'nrft => numero de factura recibido por 
        EtipoDoc = 1

        ' The configuration key is "LE" followed by the model name, so "Forma Libre Carta" loads
        ' "LEForma Libre Carta". The custom model further down opens its extra configuration under
        ' the same key.
        CargarConfDoc("LE" & ModelodeImpresionDoc)
        ' Val reads only the leading numeric part of option 20: "25" gives 25, "25 items" also
        ' gives 25, and "" or "abc" gives 0.
        MaxItems = Val(Plt_Opciones(20))
        ' Both item counters start at zero once per call. They are not reset between copies inside
        ' the print loop below.
        ItemsImpresos = 0
        ItemsActuales = 0

        ' The coordinates are reset to X 0 and Y 20 on every call, so a previous document cannot
        ' leave them elsewhere.
        CorX = 0
        Cory = 20

        ' Encabeza1 is set to True at the start of each call, before any page is printed.
        Encabeza1 = True

        ' Objtt keeps the object passed as Obji, and MaximoTotal is derived from its Rows further
        ' down.
        CodigoClienteNro = codigoCliente
        Objtt = Obji

        ' Each text value follows the same pattern: the shared StringBuilder is truncated to zero
        ' length and then the new value is appended, so no text from the previous note survives.
        ' Appending a Nothing string adds nothing, which leaves the builder empty.
        Det_pago1.Length = 0
        Det_pago1.Append(det_Pago)

        Clinti1.Length = 0
        ' Holds the prefix for the receptor name. It stays empty unless the condition below sets
        ' it to "DEMO ".
        Dim LimpresoReceptor As String = ""
        ' Both conditions must hold. With Ltrue False and LdemoX 1, the name "cliente x" is stored
        ' as "DEMO CLIENTE X". With LdemoX 2, or with Ltrue True, it is stored as "CLIENTE X".
        If ModMain.Ltrue = False And ModMain.LdemoX <> 2 Then
            LimpresoReceptor = "DEMO "
        End If
        ' Only the receptor name is upper-cased; every other text is stored exactly as received.
        ' ToUpper is called on clinti directly, so clinti must not be Nothing.
        Clinti1.Append(LimpresoReceptor & clinti.ToUpper())

        Cii1.Length = 0
        Cii1.Append(cii)

        Diri1.Length = 0
        Diri1.Append(diri)

        Tili1.Length = 0
        Tili1.Append(tili)

        ' Issue, due and affected dates arrive as text and are stored unparsed. No format or range
        ' is checked here.
        FechaEmite1.Length = 0
        FechaEmite1.Append(FechaEmite)

        FechaVence1.Length = 0
        FechaVence1.Append(FechaVence)

        FechaAfecta1.Length = 0
        FechaAfecta1.Append(Fechafecta)

        vendedor1.Length = 0
        vendedor1.Append(vendedor)

        Transportes1.Length = 0
        Transportes1.Append(Transporte)

        CajasBulticos1.Length = 0
        CajasBulticos1.Append(CajasBul)

        Icorreo1.Length = 0
        Icorreo1.Append(icorreo)

        Itipocon1.Length = 0
        Itipocon1.Append(itipocon)

        ' The affected document number is kept next to its date so both are set before printing.
        NdocAfectado1.Length = 0
        NdocAfectado1.Append(NdocAfectado)

        ' The exchange rate is kept as a number in LocalVmoneda1 rather than in a text builder.
        LocalVmoneda1 = MoneTCambio

        Lahora1.Length = 0
        Lahora1.Append(Lahora)

        ' Clear empties these builders just as Length = 0 does above.
        DatosImportacion.Clear()
        DatosImportacion.Append(DataImport)

        NserieLocal.Clear()
        NserieLocal.Append(Nserie)

        ' The payment arrays and the IGTF amount are kept in fields. The summary built next reads
        ' them through these fields, not through the parameters.
        IValorPagoMontos = MontosPagados
        IValorPagoDetalles = MontosPagadosDet
        LocalTaxIGTF = NmontoIGTF

        Cuufe1 = CUFE

        'Montos_Generales
        MontosPagos1.Length = 0
        ' MontosPagos1 is emptied just before this. Each slot whose amount is above zero appends
        ' "<category text> <Mone> <amount>/ ", and slots with zero or negative amounts add
        ' nothing. The slot-to-category pairs are 0→1, 1→2, 2→3, 3→4, 4→10, 5→6, 6→5, 7→7, 9→4 and
        ' 10→10. For example, slot 0 = 20 and slot 2 = 5.5 give "<text 1> <Mone> 20/ <text 3>
        ' <Mone> 5.5/ ". The amount text comes from implicit Double conversion, so it follows the
        ' current culture's decimal separator.
        If IValorPagoMontos(0) > 0 Then MontosPagos1.Append(Esther.DevCategoriaMedioPagoSTR(1) & " " & ModMain.Mone.ToString() & " " & IValorPagoMontos(0) & "/ ")

        ' From this slot on, each positive amount also reads MontosPagadosDet at the same index.
        ' Its Length is taken, so that entry must not be Nothing whenever the amount is positive.
        If IValorPagoMontos(1) > 0 Then
            MontosPagos1.Append(Esther.DevCategoriaMedioPagoSTR(2) & " " & ModMain.Mone.ToString() & " " & IValorPagoMontos(1) & "/ ")

            Dim Refpagos As String = " "
            ' A detail of 0 or 1 character leaves " ", and a longer one becomes " (text)"; for
            ' example "A1" gives " (A1)". Refpagos is declared inside the If block, so it exists
            ' only within it.
            If IValorPagoDetalles(1).Length > 1 Then Refpagos = " (" & IValorPagoDetalles(1) & ")"
        End If
        ' Slot 2 is labelled with category 3, and it keeps the order in the text: pieces appear in
        ' slot order, not in category order.
        If IValorPagoMontos(2) > 0 Then
            MontosPagos1.Append(Esther.DevCategoriaMedioPagoSTR(3) & " " & ModMain.Mone.ToString() & " " & IValorPagoMontos(2) & "/ ")

            Dim Refpagos As String = " "
            If IValorPagoDetalles(2).Length > 1 Then Refpagos = " (" & IValorPagoDetalles(2) & ")"
        End If
        ' Slot 3 uses category 4, which slot 9 also uses further down. Both pieces can then carry
        ' the same label.
        If IValorPagoMontos(3) > 0 Then
            MontosPagos1.Append(Esther.DevCategoriaMedioPagoSTR(4) & " " & ModMain.Mone.ToString() & " " & IValorPagoMontos(3) & "/ ")

            Dim Refpagos As String = " "
            If IValorPagoDetalles(3).Length > 1 Then Refpagos = " (" & IValorPagoDetalles(3) & ")"
        End If

        ' Slot 4 is labelled with category 10, the same category that slot 10 uses.
        If IValorPagoMontos(4) > 0 Then
            MontosPagos1.Append(Esther.DevCategoriaMedioPagoSTR(10) & " " & ModMain.Mone.ToString() & " " & IValorPagoMontos(4) & "/ ")

            Dim Refpagos As String = " "
            If IValorPagoDetalles(4).Length > 1 Then Refpagos = " (" & IValorPagoDetalles(4) & ")"
        End If
        ' Slots 5 and 6 are labelled with categories 6 and 5 respectively, crossing their indexes.
        If IValorPagoMontos(5) > 0 Then
            MontosPagos1.Append(Esther.DevCategoriaMedioPagoSTR(6) & " " & ModMain.Mone.ToString() & " " & IValorPagoMontos(5) & "/ ")

            Dim Refpagos As String = " "
            If IValorPagoDetalles(5).Length > 1 Then Refpagos = " (" & IValorPagoDetalles(5) & ")"
        End If
        If IValorPagoMontos(6) > 0 Then
            MontosPagos1.Append(Esther.DevCategoriaMedioPagoSTR(5) & " " & ModMain.Mone.ToString() & " " & IValorPagoMontos(6) & "/ ")

            Dim Refpagos As String = " "
            If IValorPagoDetalles(6).Length > 1 Then Refpagos = " (" & IValorPagoDetalles(6) & ")"
        End If
        ' Slot 7 is the last consecutive slot; the branches that follow handle slots 9 and 10, and
        ' slot 8 is not part of the summary.
        If IValorPagoMontos(7) > 0 Then
            MontosPagos1.Append(Esther.DevCategoriaMedioPagoSTR(7) & " " & ModMain.Mone.ToString() & " " & IValorPagoMontos(7) & "/ ")

            Dim Refpagos As String = " "
            If IValorPagoDetalles(7).Length > 1 Then Refpagos = " (" & IValorPagoDetalles(7) & ")"
        End If


        ' Slot 9 appends after slot 7 and reuses category 4.
        If IValorPagoMontos(9) > 0 Then
            MontosPagos1.Append(Esther.DevCategoriaMedioPagoSTR(4) & " " & ModMain.Mone.ToString() & " " & IValorPagoMontos(9) & "/ ")

            Dim Refpagos As String = " "
            If IValorPagoDetalles(9).Length > 1 Then Refpagos = " (" & IValorPagoDetalles(9) & ")"
        End If
        ' Slot 10 closes the summary, so its piece, when present, is always the last in
        ' MontosPagos1.
        If IValorPagoMontos(10) > 0 Then
            MontosPagos1.Append(Esther.DevCategoriaMedioPagoSTR(10) & " " & ModMain.Mone.ToString() & " " & IValorPagoMontos(10) & "/ ")

            Dim Refpagos As String = " "
            If IValorPagoDetalles(10).Length > 1 Then Refpagos = " (" & IValorPagoDetalles(10) & ")"
        End If

        ' The free message and the currency text are reset and refilled like the other builders.
        mensajeNuevo1.Length = 0
        mensajeNuevo1.Append(mensajeNuevo)

        ' MoneD goes to MonedaSe, while the payment summary above uses ModMain.Mone.
        MonedaSe.Length = 0
        MonedaSe.Append(MoneD)

        ' Totals are stored as received. The own total and the third-party total are kept in
        ' separate fields, and nothing here sums or rounds them.
        montoSub = SubTotal
        MontoApagar1 = MontoTotalPropio
        MontoApagaraTerceros = MontoTotalThirds
        prdes1 = prdes
        Tot_Desc1 = Tot_Desc
        prRec1 = prRec
        Tot_Recargo1 = Tot_Recargo
        Mipago1 = Mipago

        ' The taxable bases are taken by position. Slots 0 to 3 go to B1–B4, slot 4 to Be and slot
        ' 5 to GastReemb. Entries beyond slot 5 are ignored.
        B1 = BasesImpo(0)
        B2 = BasesImpo(1)
        B3 = BasesImpo(2)
        B4 = BasesImpo(3)
        Be = BasesImpo(4)
        GastReemb = BasesImpo(5)

        ' Only the first three tax amounts are read; further entries are ignored.
        I1 = TaxAmount(0)
        I2 = TaxAmount(1)
        I3 = TaxAmount(2)

        ' The third-party name and identifier use the same clear-then-append pattern as the
        ' receptor fields.
        clintiTercerosSTR.Clear()
        clintiTercerosSTR.Append(clintiTerceros)

        ciiTercerosStr.Clear()
        ciiTercerosStr.Append(ciiTerceros)

        ' Third-party bases read five slots, 0 to 4. Unlike the own bases, there is no sixth slot.
        B1t = BasesImpoThrids(0)
        B2t = BasesImpoThrids(1)
        B3t = BasesImpoThrids(2)
        B4t = BasesImpoThrids(3)
        Bet = BasesImpoThrids(4)

        ' Three third-party tax amounts are read, matching the own tax amounts.
        I1t = TaxAmountThirds(0)
        I2t = TaxAmountThirds(1)
        I3t = TaxAmountThirds(2)

        ' The withholdings, payment condition and order number are copied as received.
        RetIva = retencionIva
        RetIslr = retencionislr
        Cond_pago1 = Cond_pago
        PedNum1 = PedNum

        ' MaximoTotal is the index of the last row: 5 rows give 4, and an empty table gives -1.
        MaximoTotal = Objtt.Rows.Count - 1


        ' A new PrintDocument is made on each call, and one handler is added to it once. Each
        ' Print call therefore reaches only that handler. Adding it inside the copy loop, or on a
        ' reused document, would stack handlers.
        Dim Llenarlo As PrintDocument = New PrintDocument
        ' Counts the copies whose Print call returned without an exception. Only the Catch blocks
        ' read it.
        Dim CopiasImpresas As Integer = 0


        ' Portrait is the default for every model. Only "Forma Libre Horizontal Doble" switches to
        ' landscape.
        Llenarlo.DefaultPageSettings.Landscape = False
        ' The model name is matched exactly. Each case picks a handler and then runs the same
        ' numbering-and-print sequence. A name that matches no case reaches End Function with no
        ' result assigned, so the call returns False with no number reserved and nothing printed.
        Select Case ModelodeImpresionDoc
            Case "Forma Libre Ticket A"
                ' TipoTicket is 2 for this model and for the 40-character ticket models. It is 3
                ' for "Ticket B" and the 30-character ones. The Forma Libre cases do not set it,
                ' so it keeps whatever value it already had.
                TipoTicket = 2

                Try
                    ' Country code 170 selects the _CO handler. Every other value, including 32
                    ' and 862, selects _VE.
                    If ModMain.MyCodeCountry = 32 Then
                        AddHandler Llenarlo.PrintPage, AddressOf Me.FlegalTicket_VE
                    ElseIf ModMain.MyCodeCountry = 170 Then
                        AddHandler Llenarlo.PrintPage, AddressOf Me.FlegalTicket_CO
                    ElseIf ModMain.MyCodeCountry = 862 Then
                        AddHandler Llenarlo.PrintPage, AddressOf Me.FlegalTicket_VE
                    Else
                        AddHandler Llenarlo.PrintPage, AddressOf Me.FlegalTicket_VE
                    End If

                    ' Only the literal text "0" asks for a new number. Any other text, including
                    ' an empty string, is taken as the note's number.
                    If nrft = "0" Then
                        'Condicion para auto incrementos y no repeticion de Solicitudes de guardado
                        ModMain.NCreditoGeneral = ModMain.AumentarNumbers("b"c)

                        ' A zero from AumentarNumbers counts as a failed reservation. The method
                        ' returns False before printing, and the Catch rollback is not reached on
                        ' this path.
                        If ModMain.NCreditoGeneral = 0 Then
                            NCDMake = False
                            Exit Function
                        End If
                        ' New numbers use the Ncopias1 copy count, while numbers supplied by the
                        ' caller use NcopiasRemote.
                        Localcopias = ModMain.Ncopias1
                    Else
                        'Condicion para Guardado basado en el GUID tomado de la base de datos
                        ModMain.NCreditoGeneral = nrft

                        ' On this path the Catch never rolls back, because its test requires nrft
                        ' = "0".
                        Localcopias = ModMain.NcopiasRemote ' Se asigna a la variable constante el numero de copias configurado
                    End If
                    '------------------------------------------
                    For i = 0 To Localcopias
                        ' The loop runs Localcopias + 1 times: 0 prints one copy and 2 prints
                        ' three. A negative value prints nothing and still returns True.
                        ' ValPrinter is checked on each pass; when it fails, the document keeps
                        ' the default printer of a new PrintDocument.
                        If ValPrinter(ImpresoraAsignada) = True Then
                            Llenarlo.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If

                        ' StandardPrintController prints without the progress dialog that
                        ' PrintDocument shows by default.
                        Llenarlo.PrintController = New StandardPrintController

                        ' Print runs synchronously and raises PrintPage until the handler reports
                        ' no more pages. An exception from the handler or the printer surfaces
                        ' here and goes to the Catch.
                        Llenarlo.Print() 'Impresion de Facutura 
                        ' The count rises only after Print has returned, so a copy that fails
                        ' partway is not counted.
                        CopiasImpresas += 1
                    Next

                    ' Reached only after every copy has printed.
                    Return True

                Catch ex As Exception
                    ' The rollback runs only when no copy has printed yet; once a copy is out,
                    ' its number stays used.
                    If nrft = "0" And CopiasImpresas = 0 Then
                        ModMain.DisminuirNumbers("b"c)
                    End If
                    ' The message shows the full exception text, including its stack trace.
                    ' Execution waits for the user to close it, then the method returns False.
                    MsgBox("No se puede imprimir, Error: " & ex.ToString(), MsgBoxStyle.Critical, "Error de impresora")
                    Return False

                End Try

            Case "Forma Libre Ticket B"
                ' Same sequence as "Forma Libre Ticket A", with the same country-to-handler
                ' choice. The only difference is TipoTicket 3.
                TipoTicket = 3

                Try
                    If ModMain.MyCodeCountry = 32 Then
                        AddHandler Llenarlo.PrintPage, AddressOf Me.FlegalTicket_VE
                    ElseIf ModMain.MyCodeCountry = 170 Then
                        AddHandler Llenarlo.PrintPage, AddressOf Me.FlegalTicket_CO
                    ElseIf ModMain.MyCodeCountry = 862 Then
                        AddHandler Llenarlo.PrintPage, AddressOf Me.FlegalTicket_VE
                    Else
                        AddHandler Llenarlo.PrintPage, AddressOf Me.FlegalTicket_VE
                    End If

                    If nrft = "0" Then
                        'Condicion para auto incrementos y no repeticion de Solicitudes de guardado
                        ModMain.NCreditoGeneral = ModMain.AumentarNumbers("b"c)

                        ' Assigning False to NCDMake and then calling Exit Function returns False,
                        ' the same as Return False.
                        If ModMain.NCreditoGeneral = 0 Then
                            NCDMake = False
                            Exit Function
                        End If
                        Localcopias = ModMain.Ncopias1
                    Else
                        'Condicion para Guardado basado en el GUID tomado de la base de datos
                        ModMain.NCreditoGeneral = nrft

                        ' As in the other cases, a caller-supplied number takes its copy count
                        ' from NcopiasRemote.
                        Localcopias = ModMain.NcopiasRemote ' Se asigna a la variable constante el numero de copias configurado
                    End If
                    '------------------------------------------
                    For i = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) = True Then
                            Llenarlo.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If

                        Llenarlo.PrintController = New StandardPrintController

                        ' Every pass reuses the same PrintDocument and its single handler, so
                        ' copies differ only in what the shared fields hold when each pass starts.
                        Llenarlo.Print() 'Impresion de Facutura 
                        CopiasImpresas += 1
                    Next

                    Return True

                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then
                        ModMain.DisminuirNumbers("b"c)
                    End If
                    ' The user sees the same error dialog for every model, whichever handler
                    ' failed.
                    MsgBox("No se puede imprimir, Error: " & ex.ToString(), MsgBoxStyle.Critical, "Error de impresora")
                    Return False

                End Try

            Case "Ticket Extendido SF 40 Car"
                ' The 40-character extended ticket uses the _SF_ handlers with TipoTicket 2.
                TipoTicket = 2

                Try
                    If ModMain.MyCodeCountry = 32 Then
                        ' The country mapping matches the Forma Libre Ticket cases, but it points
                        ' to FlegalTicket_SF_VE and FlegalTicket_SF_CO.
                        AddHandler Llenarlo.PrintPage, AddressOf Me.FlegalTicket_SF_VE
                    ElseIf ModMain.MyCodeCountry = 170 Then
                        AddHandler Llenarlo.PrintPage, AddressOf Me.FlegalTicket_SF_CO
                    ElseIf ModMain.MyCodeCountry = 862 Then
                        AddHandler Llenarlo.PrintPage, AddressOf Me.FlegalTicket_SF_VE
                    Else
                        AddHandler Llenarlo.PrintPage, AddressOf Me.FlegalTicket_SF_VE
                    End If

                    If nrft = "0" Then
                        'Condicion para auto incrementos y no repeticion de Solicitudes de guardado
                        ModMain.NCreditoGeneral = ModMain.AumentarNumbers("b"c)

                        If ModMain.NCreditoGeneral = 0 Then
                            NCDMake = False
                            Exit Function
                        End If
                        Localcopias = ModMain.Ncopias1
                    Else
                        'Condicion para Guardado basado en el GUID tomado de la base de datos
                        ModMain.NCreditoGeneral = nrft

                        Localcopias = ModMain.NcopiasRemote ' Se asigna a la variable constante el numero de copias configurado
                    End If
                    '------------------------------------------
                    For i = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) = True Then
                            Llenarlo.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If

                        Llenarlo.PrintController = New StandardPrintController

                        Llenarlo.Print() 'Impresion de Facutura 
                        ' Copies are counted the same way here, so the rollback rule of the Catch
                        ' applies unchanged.
                        CopiasImpresas += 1
                    Next

                    Return True

                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then
                        ModMain.DisminuirNumbers("b"c)
                    End If
                    MsgBox("No se puede imprimir, Error: " & ex.ToString(), MsgBoxStyle.Critical, "Error de impresora")
                    Return False

                End Try
            Case "Ticket Extendido SF 30 Car"
                ' The 30-character extended ticket uses the same _SF_ handlers as the 40-character
                ' one, but sets TipoTicket to 3.
                TipoTicket = 3

                Try
                    If ModMain.MyCodeCountry = 32 Then
                        AddHandler Llenarlo.PrintPage, AddressOf Me.FlegalTicket_SF_VE
                    ElseIf ModMain.MyCodeCountry = 170 Then
                        AddHandler Llenarlo.PrintPage, AddressOf Me.FlegalTicket_SF_CO
                    ElseIf ModMain.MyCodeCountry = 862 Then
                        AddHandler Llenarlo.PrintPage, AddressOf Me.FlegalTicket_SF_VE
                    Else
                        AddHandler Llenarlo.PrintPage, AddressOf Me.FlegalTicket_SF_VE
                    End If

                    If nrft = "0" Then
                        'Condicion para auto incrementos y no repeticion de Solicitudes de guardado
                        ModMain.NCreditoGeneral = ModMain.AumentarNumbers("b"c)

                        If ModMain.NCreditoGeneral = 0 Then
                            NCDMake = False
                            Exit Function
                        End If
                        Localcopias = ModMain.Ncopias1
                    Else
                        'Condicion para Guardado basado en el GUID tomado de la base de datos
                        ModMain.NCreditoGeneral = nrft

                        Localcopias = ModMain.NcopiasRemote ' Se asigna a la variable constante el numero de copias configurado
                    End If
                    '------------------------------------------
                    For i = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) = True Then
                            Llenarlo.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If

                        Llenarlo.PrintController = New StandardPrintController

                        Llenarlo.Print() 'Impresion de Facutura 
                        CopiasImpresas += 1
                    Next

                    Return True

                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then
                        ModMain.DisminuirNumbers("b"c)
                    End If
                    MsgBox("No se puede imprimir, Error: " & ex.ToString(), MsgBoxStyle.Critical, "Error de impresora")
                    Return False

                End Try

            Case "Ticket Doble SF 40 Car"
                ' The double tickets use the FlegalTicketDoble_SF_ handlers, with TipoTicket 2 for
                ' 40 characters.
                TipoTicket = 2

                Try
                    If ModMain.MyCodeCountry = 32 Then
                        ' Code 170 again selects the _CO variant; every other code selects _VE.
                        AddHandler Llenarlo.PrintPage, AddressOf Me.FlegalTicketDoble_SF_VE
                    ElseIf ModMain.MyCodeCountry = 170 Then
                        AddHandler Llenarlo.PrintPage, AddressOf Me.FlegalTicketDoble_SF_CO
                    ElseIf ModMain.MyCodeCountry = 862 Then
                        AddHandler Llenarlo.PrintPage, AddressOf Me.FlegalTicketDoble_SF_VE
                    Else
                        AddHandler Llenarlo.PrintPage, AddressOf Me.FlegalTicketDoble_SF_VE
                    End If

                    If nrft = "0" Then
                        'Condicion para auto incrementos y no repeticion de Solicitudes de guardado
                        ModMain.NCreditoGeneral = ModMain.AumentarNumbers("b"c)

                        If ModMain.NCreditoGeneral = 0 Then
                            NCDMake = False
                            Exit Function
                        End If
                        Localcopias = ModMain.Ncopias1
                    Else
                        'Condicion para Guardado basado en el GUID tomado de la base de datos
                        ModMain.NCreditoGeneral = nrft

                        Localcopias = ModMain.NcopiasRemote ' Se asigna a la variable constante el numero de copias configurado
                    End If
                    '------------------------------------------
                    For i = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) = True Then
                            Llenarlo.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If

                        Llenarlo.PrintController = New StandardPrintController

                        Llenarlo.Print() 'Impresion de Facutura 
                        CopiasImpresas += 1
                    Next

                    Return True

                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then
                        ModMain.DisminuirNumbers("b"c)
                    End If
                    MsgBox("No se puede imprimir, Error: " & ex.ToString(), MsgBoxStyle.Critical, "Error de impresora")
                    Return False

                End Try
            Case "Ticket Doble SF 30 Car"
                ' The 30-character double ticket differs from the 40-character one only in
                ' TipoTicket 3.
                TipoTicket = 3

                Try
                    If ModMain.MyCodeCountry = 32 Then
                        AddHandler Llenarlo.PrintPage, AddressOf Me.FlegalTicketDoble_SF_VE
                    ElseIf ModMain.MyCodeCountry = 170 Then
                        AddHandler Llenarlo.PrintPage, AddressOf Me.FlegalTicketDoble_SF_CO
                    ElseIf ModMain.MyCodeCountry = 862 Then
                        AddHandler Llenarlo.PrintPage, AddressOf Me.FlegalTicketDoble_SF_VE
                    Else
                        AddHandler Llenarlo.PrintPage, AddressOf Me.FlegalTicketDoble_SF_VE
                    End If

                    If nrft = "0" Then
                        'Condicion para auto incrementos y no repeticion de Solicitudes de guardado
                        ModMain.NCreditoGeneral = ModMain.AumentarNumbers("b"c)

                        If ModMain.NCreditoGeneral = 0 Then
                            NCDMake = False
                            Exit Function
                        End If
                        Localcopias = ModMain.Ncopias1
                    Else
                        'Condicion para Guardado basado en el GUID tomado de la base de datos
                        ModMain.NCreditoGeneral = nrft

                        Localcopias = ModMain.NcopiasRemote ' Se asigna a la variable constante el numero de copias configurado
                    End If
                    '------------------------------------------
                    For i = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) = True Then
                            Llenarlo.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If

                        Llenarlo.PrintController = New StandardPrintController

                        Llenarlo.Print() 'Impresion de Facutura 
                        CopiasImpresas += 1
                    Next

                    Return True

                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then
                        ModMain.DisminuirNumbers("b"c)
                    End If
                    MsgBox("No se puede imprimir, Error: " & ex.ToString(), MsgBoxStyle.Critical, "Error de impresora")
                    Return False

                End Try
            ' From here on, the Forma Libre models attach one handler with no country choice. They
            ' do not set TipoTicket.
            Case "Forma Libre Carta"

                Try
                    ' Flegal is attached for the letter-size model, keeping the portrait default
                    ' set before the Select.
                    AddHandler Llenarlo.PrintPage, AddressOf Flegal

                    If nrft = "0" Then
                        'Condicion para auto incrementos y no repeticion de Solicitudes de guardado
                        ModMain.NCreditoGeneral = ModMain.AumentarNumbers("b"c)

                        If ModMain.NCreditoGeneral = 0 Then
                            NCDMake = False
                            Exit Function
                        End If
                        Localcopias = ModMain.Ncopias1
                    Else
                        'Condicion para Guardado basado en el GUID tomado de la base de datos
                        ModMain.NCreditoGeneral = nrft

                        Localcopias = ModMain.NcopiasRemote ' Se asigna a la variable constante el numero de copias configurado
                    End If
                    '------------------------------------------
                    For i = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) = True Then
                            Llenarlo.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If

                        Llenarlo.PrintController = New StandardPrintController

                        Llenarlo.Print() 'Impresion de Facutura 
                        CopiasImpresas += 1
                    Next

                    Return True

                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then
                        ModMain.DisminuirNumbers("b"c)
                    End If
                    MsgBox("No se puede imprimir, Error: " & ex.ToString(), MsgBoxStyle.Critical, "Error de impresora")
                    Return False

                End Try
            Case "Forma Libre Reducida"

                Try
                    ' The reduced model uses Flegal2. Numbering and copies follow the same rules
                    ' as every other case.
                    AddHandler Llenarlo.PrintPage, AddressOf Flegal2

                    If nrft = "0" Then
                        'Condicion para auto incrementos y no repeticion de Solicitudes de guardado
                        ModMain.NCreditoGeneral = ModMain.AumentarNumbers("b"c)

                        If ModMain.NCreditoGeneral = 0 Then
                            NCDMake = False
                            Exit Function
                        End If
                        Localcopias = ModMain.Ncopias1
                    Else
                        'Condicion para Guardado basado en el GUID tomado de la base de datos
                        ModMain.NCreditoGeneral = nrft

                        Localcopias = ModMain.NcopiasRemote ' Se asigna a la variable constante el numero de copias configurado
                    End If
                    '------------------------------------------
                    For i = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) = True Then
                            Llenarlo.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If

                        Llenarlo.PrintController = New StandardPrintController

                        Llenarlo.Print() 'Impresion de Facutura 
                        CopiasImpresas += 1
                    Next

                    Return True

                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then
                        ModMain.DisminuirNumbers("b"c)
                    End If
                    MsgBox("No se puede imprimir, Error: " & ex.ToString(), MsgBoxStyle.Critical, "Error de impresora")
                    Return False

                End Try

            Case "Forma Libre Reducida Vertical Doble"

                Try
                    ' This model shares FlegalHorizontalDoble with "Forma Libre Horizontal Doble"
                    ' but stays portrait. The orientation is the only difference between the two.
                    AddHandler Llenarlo.PrintPage, AddressOf FlegalHorizontalDoble

                    If nrft = "0" Then
                        'Condicion para auto incrementos y no repeticion de Solicitudes de guardado
                        ModMain.NCreditoGeneral = ModMain.AumentarNumbers("b"c)

                        If ModMain.NCreditoGeneral = 0 Then
                            NCDMake = False
                            Exit Function
                        End If
                        Localcopias = ModMain.Ncopias1
                    Else
                        'Condicion para Guardado basado en el GUID tomado de la base de datos
                        ModMain.NCreditoGeneral = nrft

                        Localcopias = ModMain.NcopiasRemote ' Se asigna a la variable constante el numero de copias configurado
                    End If
                    '------------------------------------------
                    For i = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) = True Then
                            Llenarlo.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If

                        Llenarlo.PrintController = New StandardPrintController

                        Llenarlo.Print() 'Impresion de Facutura 
                        CopiasImpresas += 1
                    Next

                    Return True

                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then
                        ModMain.DisminuirNumbers("b"c)
                    End If
                    MsgBox("No se puede imprimir, Error: " & ex.ToString(), MsgBoxStyle.Critical, "Error de impresora")
                    Return False

                End Try

            Case "Forma Libre Horizontal Doble"

                Try
                    AddHandler Llenarlo.PrintPage, AddressOf FlegalHorizontalDoble
                    ' Landscape is set once, before numbering and printing, so it applies to every
                    ' copy.
                    Llenarlo.DefaultPageSettings.Landscape = True

                    If nrft = "0" Then
                        'Condicion para auto incrementos y no repeticion de Solicitudes de guardado
                        ModMain.NCreditoGeneral = ModMain.AumentarNumbers("b"c)

                        If ModMain.NCreditoGeneral = 0 Then
                            NCDMake = False
                            Exit Function
                        End If
                        Localcopias = ModMain.Ncopias1
                    Else
                        'Condicion para Guardado basado en el GUID tomado de la base de datos
                        ModMain.NCreditoGeneral = nrft

                        Localcopias = ModMain.NcopiasRemote ' Se asigna a la variable constante el numero de copias configurado
                    End If
                    '------------------------------------------
                    For i = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) = True Then
                            Llenarlo.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If

                        Llenarlo.PrintController = New StandardPrintController

                        Llenarlo.Print() 'Impresion de Facutura 
                        CopiasImpresas += 1
                    Next

                    Return True

                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then
                        ModMain.DisminuirNumbers("b"c)
                    End If
                    MsgBox("No se puede imprimir, Error: " & ex.ToString(), MsgBoxStyle.Critical, "Error de impresora")
                    Return False

                End Try

            Case "Forma Libre Sencilla"

                Try
                    ' Each "Forma Libre Sencilla" variant attaches its own handler. Sencilla, 1,
                    ' 2, 3, 4 and 5 map to Flegal_Sencilla through Flegal_Sencilla5.
                    AddHandler Llenarlo.PrintPage, AddressOf Flegal_Sencilla

                    If nrft = "0" Then
                        'Condicion para auto incrementos y no repeticion de Solicitudes de guardado
                        ModMain.NCreditoGeneral = ModMain.AumentarNumbers("b"c)

                        If ModMain.NCreditoGeneral = 0 Then
                            NCDMake = False
                            Exit Function
                        End If
                        Localcopias = ModMain.Ncopias1
                    Else
                        'Condicion para Guardado basado en el GUID tomado de la base de datos
                        ModMain.NCreditoGeneral = nrft

                        Localcopias = ModMain.NcopiasRemote ' Se asigna a la variable constante el numero de copias configurado
                    End If
                    '------------------------------------------
                    For i = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) = True Then
                            Llenarlo.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If

                        Llenarlo.PrintController = New StandardPrintController

                        Llenarlo.Print() 'Impresion de Facutura 
                        ' As in each case, a failure on a later copy leaves the count above zero,
                        ' so the reserved number is kept.
                        CopiasImpresas += 1
                    Next

                    Return True

                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then
                        ModMain.DisminuirNumbers("b"c)
                    End If
                    MsgBox("No se puede imprimir, Error: " & ex.ToString(), MsgBoxStyle.Critical, "Error de impresora")
                    Return False

                End Try

            Case "Forma Libre Sencilla 1"

                Try
                    ' Variant 1 goes to Flegal_Sencilla1. Apart from the handler, the sequence is
                    ' the same as the plain Sencilla case.
                    AddHandler Llenarlo.PrintPage, AddressOf Flegal_Sencilla1

                    If nrft = "0" Then
                        'Condicion para auto incrementos y no repeticion de Solicitudes de guardado
                        ModMain.NCreditoGeneral = ModMain.AumentarNumbers("b"c)

                        If ModMain.NCreditoGeneral = 0 Then
                            NCDMake = False
                            Exit Function
                        End If
                        Localcopias = ModMain.Ncopias1
                    Else
                        'Condicion para Guardado basado en el GUID tomado de la base de datos
                        ModMain.NCreditoGeneral = nrft

                        Localcopias = ModMain.NcopiasRemote ' Se asigna a la variable constante el numero de copias configurado
                    End If
                    '------------------------------------------
                    For i = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) = True Then
                            Llenarlo.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If

                        Llenarlo.PrintController = New StandardPrintController

                        Llenarlo.Print() 'Impresion de Facutura 
                        CopiasImpresas += 1
                    Next

                    Return True

                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then
                        ModMain.DisminuirNumbers("b"c)
                    End If
                    MsgBox("No se puede imprimir, Error: " & ex.ToString(), MsgBoxStyle.Critical, "Error de impresora")
                    Return False

                End Try

            Case "Forma Libre Sencilla 2"

                Try
                    ' Variant 2 goes to Flegal_Sencilla2.
                    AddHandler Llenarlo.PrintPage, AddressOf Flegal_Sencilla2

                    If nrft = "0" Then
                        'Condicion para auto incrementos y no repeticion de Solicitudes de guardado
                        ModMain.NCreditoGeneral = ModMain.AumentarNumbers("b"c)

                        If ModMain.NCreditoGeneral = 0 Then
                            NCDMake = False
                            Exit Function
                        End If
                        Localcopias = ModMain.Ncopias1
                    Else
                        'Condicion para Guardado basado en el GUID tomado de la base de datos
                        ModMain.NCreditoGeneral = nrft

                        Localcopias = ModMain.NcopiasRemote ' Se asigna a la variable constante el numero de copias configurado
                    End If
                    '------------------------------------------
                    For i = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) = True Then
                            Llenarlo.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If

                        Llenarlo.PrintController = New StandardPrintController

                        Llenarlo.Print() 'Impresion de Facutura 
                        CopiasImpresas += 1
                    Next

                    Return True

                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then
                        ModMain.DisminuirNumbers("b"c)
                    End If
                    MsgBox("No se puede imprimir, Error: " & ex.ToString(), MsgBoxStyle.Critical, "Error de impresora")
                    Return False

                End Try

            Case "Forma Libre Sencilla 3"

                Try
                    ' Variant 3 goes to Flegal_Sencilla3.
                    AddHandler Llenarlo.PrintPage, AddressOf Flegal_Sencilla3

                    If nrft = "0" Then
                        'Condicion para auto incrementos y no repeticion de Solicitudes de guardado
                        ModMain.NCreditoGeneral = ModMain.AumentarNumbers("b"c)

                        If ModMain.NCreditoGeneral = 0 Then
                            NCDMake = False
                            Exit Function
                        End If
                        Localcopias = ModMain.Ncopias1
                    Else
                        'Condicion para Guardado basado en el GUID tomado de la base de datos
                        ModMain.NCreditoGeneral = nrft

                        Localcopias = ModMain.NcopiasRemote ' Se asigna a la variable constante el numero de copias configurado
                    End If
                    '------------------------------------------
                    For i = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) = True Then
                            Llenarlo.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If

                        Llenarlo.PrintController = New StandardPrintController

                        Llenarlo.Print() 'Impresion de Facutura 
                        CopiasImpresas += 1
                    Next

                    Return True

                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then
                        ModMain.DisminuirNumbers("b"c)
                    End If
                    MsgBox("No se puede imprimir, Error: " & ex.ToString(), MsgBoxStyle.Critical, "Error de impresora")
                    Return False

                End Try

            Case "Forma Libre Sencilla 4"

                Try
                    ' Variant 4 goes to Flegal_Sencilla4.
                    AddHandler Llenarlo.PrintPage, AddressOf Flegal_Sencilla4

                    If nrft = "0" Then
                        'Condicion para auto incrementos y no repeticion de Solicitudes de guardado
                        ModMain.NCreditoGeneral = ModMain.AumentarNumbers("b"c)

                        If ModMain.NCreditoGeneral = 0 Then
                            NCDMake = False
                            Exit Function
                        End If
                        Localcopias = ModMain.Ncopias1
                    Else
                        'Condicion para Guardado basado en el GUID tomado de la base de datos
                        ModMain.NCreditoGeneral = nrft

                        Localcopias = ModMain.NcopiasRemote ' Se asigna a la variable constante el numero de copias configurado
                    End If
                    '------------------------------------------
                    For i = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) = True Then
                            Llenarlo.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If

                        Llenarlo.PrintController = New StandardPrintController

                        Llenarlo.Print() 'Impresion de Facutura 
                        CopiasImpresas += 1
                    Next

                    Return True

                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then
                        ModMain.DisminuirNumbers("b"c)
                    End If
                    MsgBox("No se puede imprimir, Error: " & ex.ToString(), MsgBoxStyle.Critical, "Error de impresora")
                    Return False

                End Try

            Case "Forma Libre Sencilla 5"

                Try
                    ' Variant 5 goes to Flegal_Sencilla5.
                    AddHandler Llenarlo.PrintPage, AddressOf Flegal_Sencilla5

                    If nrft = "0" Then
                        'Condicion para auto incrementos y no repeticion de Solicitudes de guardado
                        ModMain.NCreditoGeneral = ModMain.AumentarNumbers("b"c)

                        If ModMain.NCreditoGeneral = 0 Then
                            NCDMake = False
                            Exit Function
                        End If
                        Localcopias = ModMain.Ncopias1
                    Else
                        'Condicion para Guardado basado en el GUID tomado de la base de datos
                        ModMain.NCreditoGeneral = nrft

                        Localcopias = ModMain.NcopiasRemote ' Se asigna a la variable constante el numero de copias configurado
                    End If
                    '------------------------------------------
                    For i = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) = True Then
                            Llenarlo.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If

                        Llenarlo.PrintController = New StandardPrintController

                        Llenarlo.Print() 'Impresion de Facutura 
                        CopiasImpresas += 1
                    Next

                    Return True

                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then
                        ModMain.DisminuirNumbers("b"c)
                    End If
                    MsgBox("No se puede imprimir, Error: " & ex.ToString(), MsgBoxStyle.Critical, "Error de impresora")
                    Return False

                End Try
            Case "Forma Libre Estilo 1"

                Try
                    ' "Forma Libre Estilo 1" uses Flegal_Estilo1 with the shared numbering and
                    ' copy logic.
                    AddHandler Llenarlo.PrintPage, AddressOf Flegal_Estilo1

                    If nrft = "0" Then
                        'Condicion para auto incrementos y no repeticion de Solicitudes de guardado
                        ModMain.NCreditoGeneral = ModMain.AumentarNumbers("b"c)

                        If ModMain.NCreditoGeneral = 0 Then
                            NCDMake = False
                            Exit Function
                        End If
                        Localcopias = ModMain.Ncopias1
                    Else
                        'Condicion para Guardado basado en el GUID tomado de la base de datos
                        ModMain.NCreditoGeneral = nrft

                        Localcopias = ModMain.NcopiasRemote ' Se asigna a la variable constante el numero de copias configurado
                    End If
                    '------------------------------------------
                    For i = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) = True Then
                            Llenarlo.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If

                        Llenarlo.PrintController = New StandardPrintController

                        Llenarlo.Print() 'Impresion de Facutura 
                        CopiasImpresas += 1
                    Next

                    Return True

                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then
                        ModMain.DisminuirNumbers("b"c)
                    End If
                    MsgBox("No se puede imprimir, Error: " & ex.ToString(), MsgBoxStyle.Critical, "Error de impresora")
                    Return False

                End Try
            Case "Forma Libre Estilo 2"

                Try
                    ' "Forma Libre Estilo 2" uses Flegal_Estilo2.
                    AddHandler Llenarlo.PrintPage, AddressOf Flegal_Estilo2

                    If nrft = "0" Then
                        'Condicion para auto incrementos y no repeticion de Solicitudes de guardado
                        ModMain.NCreditoGeneral = ModMain.AumentarNumbers("b"c)

                        If ModMain.NCreditoGeneral = 0 Then
                            NCDMake = False
                            Exit Function
                        End If
                        Localcopias = ModMain.Ncopias1
                    Else
                        'Condicion para Guardado basado en el GUID tomado de la base de datos
                        ModMain.NCreditoGeneral = nrft

                        Localcopias = ModMain.NcopiasRemote ' Se asigna a la variable constante el numero de copias configurado
                    End If
                    '------------------------------------------
                    For i = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) = True Then
                            Llenarlo.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If

                        Llenarlo.PrintController = New StandardPrintController

                        Llenarlo.Print() 'Impresion de Facutura 
                        CopiasImpresas += 1
                    Next

                    Return True

                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then
                        ModMain.DisminuirNumbers("b"c)
                    End If
                    MsgBox("No se puede imprimir, Error: " & ex.ToString(), MsgBoxStyle.Critical, "Error de impresora")
                    Return False

                End Try

            Case "Forma Libre Custom"

                ' The custom model must first open its extra configuration under the same "LE" key
                ' used above. If that fails, False is returned before the Try, so no number is
                ' reserved and no rollback is needed.
                If AbrirLocalConfCustom("LE" & ModelodeImpresionDoc) = False Then
                    Return False
                End If

                Try
                    ' Flegal_EstiloCustom is attached only after the custom configuration has
                    ' opened successfully.
                    AddHandler Llenarlo.PrintPage, AddressOf Flegal_EstiloCustom

                    If nrft = "0" Then
                        'Condicion para auto incrementos y no repeticion de Solicitudes de guardado
                        ModMain.NCreditoGeneral = ModMain.AumentarNumbers("b"c)

                        ' As in every case, reservation happens only after the handler is
                        ' attached. A failure here therefore leaves nothing printed.
                        If ModMain.NCreditoGeneral = 0 Then
                            NCDMake = False
                            Exit Function
                        End If
                        Localcopias = ModMain.Ncopias1
                    Else
                        'Condicion para Guardado basado en el GUID tomado de la base de datos
                        ModMain.NCreditoGeneral = nrft

                        Localcopias = ModMain.NcopiasRemote ' Se asigna a la variable constante el numero de copias configurado
                    End If
                    '------------------------------------------
                    For i = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) = True Then
                            Llenarlo.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If

                        Llenarlo.PrintController = New StandardPrintController

                        ' The last case prints its copies like the others. Its failure path below
                        ' is the same Catch: rollback only for a new number with no copy out, then
                        ' the error dialog and a False result.
                        Llenarlo.Print() 'Impresion de Facutura 
                        CopiasImpresas += 1
                    Next

                    Return True

                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then
                        ModMain.DisminuirNumbers("b"c)
                    End If
                    ' The dialog and the False result mirror the other cases. For this model, a
                    ' False can therefore come from the configuration check, the reservation or
                    ' printing.
                    MsgBox("No se puede imprimir, Error: " & ex.ToString(), MsgBoxStyle.Critical, "Error de impresora")
                    Return False

                End Try


        End Select
    End Function

#End Region


End Class
