' Prints a debit-type document with System.Drawing.Printing. The single function copies its many
' arguments into class-level fields and StringBuilders, picks a PrintPage handler from the layout
' name, then either takes a new document number or uses the one given, and prints one or more
' copies. PrintPage gives a handler only the sender and the event arguments, so the fields written
' here are how this call's data reaches the page code, and every one of them is set before Print
' is called. When the function took the number itself and no copy printed, it hands the number
' back through DisminuirNumbers. Print failures show a message box and return False, but errors
' raised before a Try block reach the caller.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.IO
Imports System.Web.Script.Serialization
Imports MySql.Data.Types
Imports MySql.Data.MySqlClient
Imports System.Net.WebRequestMethods
Imports File = System.IO.File
Imports System.Reflection.Emit
Imports System.Web

Partial Public Class Facturacion

    ''' <summary>
    ''' Returns True once every copy has gone through Print. Returns False when the counter yields
    ''' zero, when the custom layout cannot be opened, when printing throws, or when the layout name
    ''' matches no Case. The arrays are indexed directly, so MontosPagados needs at least 11
    ''' elements, BasesImpo 6, BasesImpoThrids 5, and TaxAmount and TaxAmountThirds 3 each.
    ''' MontosPagadosDet needs a non-null entry at every slot whose amount is positive. A short or
    ''' null array throws outside any Try, so the caller gets the exception before a number is
    ''' taken.
    ''' </summary>
    Function NDBMake(ByVal nrft As String, ByVal ModelodeImpresionDoc As String, ByVal ImpresoraAsignada As String,
                             ByVal det_Pago As String,
                            ByVal Nserie As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoTotalPropio As Double, ByVal MontoTotalThirds As Double,
                             ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double,
                             ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String,
                             ByVal cii As String, ByVal diri As String, ByVal tili As String,
                             ByVal icorreo As String, ByVal codigoCliente As Integer, ByVal clintiTerceros As String, ByVal ciiTerceros As String,
                             ByVal itipocon As String, ByVal iTipoPer As String, ByVal iIdentifica As String, ByVal FechaEmite As String,
                             ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String,
                             ByVal CajasBul As String, ByVal DataImport As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String,
                             ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer,
                             ByVal BasesImpo() As Double, ByVal TaxAmount() As Double, ByVal BasesImpoThrids() As Double, ByVal TaxAmountThirds() As Double,
                             ByVal MoneD As String, ByVal MoneTCambio As Double, ByVal retencionIva As Double, ByVal retencionislr As Double, ByVal uuid As String, ByVal NdocAfectado As String, ByVal Fechafecta As String, ByVal motivo As String,
                             ByVal NroCtrlDev As String, ByVal Lahora As String, ByVal NmontoIGTF As Double, ByVal CUFE As String, ByVal VeroImprimir As Boolean) As Boolean


        ' Assigned first on every call, before configuration loads, so everything reached from the
        ' calls below already sees the value 2 for this run.
        EtipoDoc = 2

        ' The configuration key is the layout name with "LE" in front, so "Forma Libre Carta"
        ' loads "LEForma Libre Carta". The custom layout case passes the same prefixed key to
        ' AbrirLocalConfCustom.
        CargarConfDoc("LE" & ModelodeImpresionDoc)

        ' Read after CargarConfDoc, so it reflects the options that call leaves behind. Val takes
        ' the leading number of the text: "12" and "12 lineas" both give 12, and empty or
        ' non-numeric text gives 0. CInt then rounds any fraction to the nearest integer, with
        ' halves going to the even value.
        MaxItems = CInt(Val(Plt_Opciones(20)))
        ' Both item counters restart at zero for each document, because they are class fields and
        ' would otherwise carry counts over from the previous print job.
        ItemsImpresos = 0
        ItemsActuales = 0

        ' The starting coordinates (0 and 20) and Encabeza1 are reset per call for the same
        ' reason: a reprint or a second document must not inherit the position or flag left by the
        ' last one.
        CorX = 0
        Cory = 20
        Encabeza1 = True
        CodigoClienteNro = codigoCliente

        ' The caller's table object is kept in a field so its rows stay reachable after control
        ' passes to the print system. Its Rows collection is read below to compute MaximoTotal.
        Objtt = Obji

        ' Each StringBuilder field is emptied by setting Length to 0 before appending. The
        ' builders live on the class, so Append would otherwise add the new text after the
        ' previous document's text. Appending a null string leaves the builder empty rather than
        ' failing.
        Det_pago1.Length = 0
        Det_pago1.Append(det_Pago)

        Clinti1.Length = 0

        ' The customer name is upper-cased. Unless Ltrue is True or LdemoX equals 2, "DEMO " goes
        ' in front, so "cliente uno" becomes "DEMO CLIENTE UNO". clinti must not be Nothing, since
        ' ToUpper is called on it directly. With Or, both conditions are evaluated, but neither
        ' has side effects.
        If Ltrue = True Or LdemoX = 2 Then
            Clinti1.Append(clinti.ToUpper())
        Else
            Clinti1.Append("DEMO " & clinti.ToUpper())
        End If

        Cii1.Length = 0
        Cii1.Append(cii)
        Diri1.Length = 0
        Diri1.Append(diri)
        Tili1.Length = 0
        Tili1.Append(tili)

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

        NdocAfectado1.Length = 0
        NdocAfectado1.Append(NdocAfectado)

        ' MoneTCambio is stored unchanged as a Double, with no rounding or check for zero.
        LocalVmoneda1 = MoneTCambio
        Lahora1.Length = 0
        Lahora1.Append(Lahora)

        ' These two builders are emptied with Clear(), which has the same effect as setting Length
        ' to 0 in the blocks above.
        DatosImportacion.Clear()
        DatosImportacion.Append(DataImport)
        NserieLocal.Clear()
        NserieLocal.Append(Nserie)

        ' Arrays are reference types, so these fields share the caller's arrays rather than
        ' copies. Anything the caller changes in them before printing finishes is what gets read.
        IValorPagoMontos = MontosPagados
        IValorPagoDetalles = MontosPagadosDet
        LocalTaxIGTF = NmontoIGTF

        Cuufe1 = CUFE


        ' The payment summary takes only positive amounts, so zero or negative entries add
        ' nothing, and all-zero payments leave MontosPagos1 empty. Each entry is the label that
        ' DevCategoriaMedioPagoSTR returns for the mapped category, the text of Mone, the amount
        ' in the current culture's default Double format, and a "/ " separator. For example, 150.5
        ' at slot 0 appends the category-1 label, the Mone text and "150.5/ ".
        MontosPagos1.Length = 0
        If IValorPagoMontos(0) > 0 Then MontosPagos1.Append(DevCategoriaMedioPagoSTR(1) & " " & Mone.ToString & " " & IValorPagoMontos(0) & "/ ")
        ' Slot 1 maps to category 2. The detail at the same slot is read only when the amount is
        ' positive, and it must then not be Nothing because its Length is taken. Valor becomes the
        ' detail in parentheses only when the detail is longer than one character; otherwise it
        ' stays a single space.
        If IValorPagoMontos(1) > 0 Then
            MontosPagos1.Append(DevCategoriaMedioPagoSTR(2) & " " & Mone.ToString & " " & IValorPagoMontos(1) & "/ ")
            Dim Valor As String = " "
            If IValorPagoDetalles(1).Length > 1 Then Valor = " (" & IValorPagoDetalles(1) & ")"

        End If

        ' Slot 2 maps to category 3, with the same positive-amount and detail rules as slot 1.
        If IValorPagoMontos(2) > 0 Then
            MontosPagos1.Append(DevCategoriaMedioPagoSTR(3) & " " & Mone.ToString & " " & IValorPagoMontos(2) & "/ ")
            Dim Valor As String = " "
            If IValorPagoDetalles(2).Length > 1 Then Valor = " (" & IValorPagoDetalles(2) & ")"
        End If

        ' Slot 3 maps to category 4. Slot 9 further down also uses category 4, so positive amounts
        ' in both slots give two entries with the same label.
        If IValorPagoMontos(3) > 0 Then
            MontosPagos1.Append(DevCategoriaMedioPagoSTR(4) & " " & Mone.ToString & " " & IValorPagoMontos(3) & "/ ")
            Dim Valor As String = " "
            If IValorPagoDetalles(3).Length > 1 Then Valor = " (" & IValorPagoDetalles(3) & ")"
        End If

        ' Slot 4 maps to category 10, the same label that slot 10 uses below.
        If IValorPagoMontos(4) > 0 Then
            MontosPagos1.Append(DevCategoriaMedioPagoSTR(10) & " " & Mone.ToString & " " & IValorPagoMontos(4) & "/ ")
            Dim Valor As String = " "
            If IValorPagoDetalles(4).Length > 1 Then Valor = " (" & IValorPagoDetalles(4) & ")"
        End If

        ' Slots 5 and 6 cross over: slot 5 maps to category 6 and slot 6 to category 5. The
        ' summary therefore follows slot order, not category order.
        If IValorPagoMontos(5) > 0 Then
            MontosPagos1.Append(DevCategoriaMedioPagoSTR(6) & " " & Mone.ToString & " " & IValorPagoMontos(5) & "/ ")
            Dim Valor As String = " "
            If IValorPagoDetalles(5).Length > 1 Then Valor = " (" & IValorPagoDetalles(5) & ")"
        End If

        If IValorPagoMontos(6) > 0 Then
            MontosPagos1.Append(DevCategoriaMedioPagoSTR(5) & " " & Mone.ToString & " " & IValorPagoMontos(6) & "/ ")
            Dim Valor As String = " "
            If IValorPagoDetalles(6).Length > 1 Then Valor = " (" & IValorPagoDetalles(6) & ")"
        End If

        ' Slot 7 maps to category 7. After it the appends continue at slot 9, so the summary order
        ' is slots 0 through 7, then 9 and 10.
        If IValorPagoMontos(7) > 0 Then
            MontosPagos1.Append(DevCategoriaMedioPagoSTR(7) & " " & Mone.ToString & " " & IValorPagoMontos(7) & "/ ")
            Dim Valor As String = " "
            If IValorPagoDetalles(7).Length > 1 Then Valor = " (" & IValorPagoDetalles(7) & ")"
        End If



        ' Slot 9 reuses category 4, as noted at slot 3, and follows the same detail rule.
        If IValorPagoMontos(9) > 0 Then
            MontosPagos1.Append(DevCategoriaMedioPagoSTR(4) & " " & Mone.ToString & " " & IValorPagoMontos(9) & "/ ")
            Dim Valor As String = " "
            If IValorPagoDetalles(9).Length > 1 Then Valor = " (" & IValorPagoDetalles(9) & ")"
        End If


        ' Slot 10 is the highest index read, which is why MontosPagados must hold at least 11
        ' elements.
        If IValorPagoMontos(10) > 0 Then
            MontosPagos1.Append(DevCategoriaMedioPagoSTR(10) & " " & Mone.ToString & " " & IValorPagoMontos(10) & "/ ")
            Dim Valor As String = " "
            If IValorPagoDetalles(10).Length > 1 Then Valor = " (" & IValorPagoDetalles(10) & ")"
        End If


        mensajeNuevo1.Length = 0
        mensajeNuevo1.Append(mensajeNuevo)

        MonedaSe.Length = 0
        MonedaSe.Append(MoneD)

        ' The scalar amounts are copied without rounding or validation, so a negative or NaN value
        ' reaches the fields exactly as passed.
        montoSub = SubTotal
        MontoApagar1 = MontoTotalPropio
        MontoApagaraTerceros = MontoTotalThirds
        prdes1 = prdes
        Tot_Desc1 = Tot_Desc
        prRec1 = prRec

        Tot_Recargo1 = Tot_Recargo
        Mipago1 = Mipago
        ' BasesImpo elements 0 through 5 go to six fields in order, with element 5 going to
        ' GastReemb. Elements past index 5 are not read.
        B1 = BasesImpo(0)
        B2 = BasesImpo(1)
        B3 = BasesImpo(2)
        B4 = BasesImpo(3)
        Be = BasesImpo(4)
        GastReemb = BasesImpo(5)

        ' Only the first three TaxAmount elements are copied, so a fourth or later element has no
        ' field.
        I1 = TaxAmount(0)
        I2 = TaxAmount(1)
        I3 = TaxAmount(2)

        ' The third-party name and identifier are stored as given, without the upper-casing or
        ' "DEMO " prefix applied to the main customer name.
        clintiTercerosSTR.Clear()
        clintiTercerosSTR.Append(clintiTerceros)
        ciiTercerosStr.Clear()
        ciiTercerosStr.Append(ciiTerceros)

        ' The third-party arrays follow the same order as BasesImpo and TaxAmount but without a
        ' sixth base: five elements are read from BasesImpoThrids and three from TaxAmountThirds.
        B1t = BasesImpoThrids(0)
        B2t = BasesImpoThrids(1)
        B3t = BasesImpoThrids(2)
        B4t = BasesImpoThrids(3)
        Bet = BasesImpoThrids(4)

        I1t = TaxAmountThirds(0)
        I2t = TaxAmountThirds(1)
        I3t = TaxAmountThirds(2)


        RetIva = retencionIva
        RetIslr = retencionislr

        Cond_pago1 = Cond_pago
        PedNum1 = PedNum
        ' MaximoTotal is the last row index: a table with 5 rows gives 4, and an empty table gives
        ' -1. Objtt is accessed late-bound, so an object without Rows.Count, or Nothing, throws
        ' here, before any handler is attached or number taken.
        MaximoTotal = Objtt.Rows.Count - 1
        ' Each call creates a new PrintDocument. Each case's AddHandler therefore attaches to this
        ' instance only, and one call's handler is never raised by another call's Print.
        Dim x As New PrintDocument
        ' Counts completed Print calls. Each Catch uses it to decide whether a newly taken number
        ' goes back to the counter.
        Dim CopiasImpresas As Integer = 0
        ' Portrait is the starting orientation for every layout. Only the "Forma Libre Horizontal
        ' Doble" case switches to landscape, and it does so before printing.
        x.DefaultPageSettings.Landscape = False

        ' The layout name must equal one of the Case strings. Each matching case attaches its
        ' handler, settles the number and copy count, and prints inside a Try, so any failure
        ' while printing is caught there.
        Select Case ModelodeImpresionDoc
            Case "Forma Libre Ticket A"
                ' TipoTicket is 4 for this layout and both 40-character layouts, and 5 for layout
                ' B and both 30-character layouts. It is set before Print, so the value is already
                ' in place when PrintPage is raised.
                TipoTicket = 4
                Try
                    ' MyCodeCountry 170 alone selects the _CO handler. 32, 862 and every other
                    ' value attach the _VE handler, so the first and third branches act the same
                    ' as the Else branch.
                    If MyCodeCountry = 32 Then
                        AddHandler x.PrintPage, AddressOf FlegalTicket_VE
                    ElseIf MyCodeCountry = 170 Then
                        AddHandler x.PrintPage, AddressOf FlegalTicket_CO
                    ElseIf MyCodeCountry = 862 Then
                        AddHandler x.PrintPage, AddressOf FlegalTicket_VE

                    Else
                        AddHandler x.PrintPage, AddressOf FlegalTicket_VE
                    End If

                    ' nrft "0" means this call takes a new number from the counter and Ncopias1
                    ' sets the copy count. Any other text is used as the number as given, with
                    ' NcopiasRemote setting the copies. The comparison is exact, so "00" or " 0"
                    ' counts as a given number.
                    If nrft = "0" Then
                        'seecogenera NLETICKET
                        NDebitogeneral = AumentarNumbers("c"c)
                        ' A zero from AumentarNumbers ends the call with False before anything is
                        ' printed. Text that CDbl cannot convert throws instead and lands in the
                        ' Catch with no copies printed, so the counter is decremented there.
                        If CDbl(NDebitogeneral) = 0 Then
                            Return False
                        End If

                        Localcopias = Ncopias1
                    Else
                        NDebitogeneral = nrft
                        Localcopias = NcopiasRemote
                    End If

                    ' The loop runs Localcopias + 1 times because both bounds are inclusive: 0
                    ' gives one print, 2 gives three, and a negative value gives none but still
                    ' returns True. The printer name is set only when ValPrinter accepts it;
                    ' otherwise the document keeps its default printer. StandardPrintController
                    ' prints without the progress dialog that Windows Forms shows by default.
                    For i As Integer = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) Then x.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        x.PrintController = New StandardPrintController()
                        ' Print blocks until the job is spooled. It raises PrintPage once per
                        ' page, calling the handler attached above, until the handler leaves
                        ' HasMorePages False.
                        x.Print()
                        ' The count rises only after Print returns. A failure partway through the
                        ' second copy therefore leaves it at 1, and the taken number is kept.
                        CopiasImpresas += 1
                    Next
                    ' True means every copy went through Print without an exception being raised.
                    Return True


                Catch ex As Exception
                    ' The counter is only rolled back when this call took the number and no copy
                    ' bearing it has printed. A number passed in through nrft belongs to the caller.
                    If nrft = "0" And CopiasImpresas = 0 Then DisminuirNumbers("c"c)
                    ' ex.ToString includes the exception type and stack trace, not only the
                    ' message. The function returns False instead of rethrowing, so the caller
                    ' learns of the failure only from the result.
                    MsgBox("No se puede imprimir, Error: " & ex.ToString, vbCritical, "Error de impresora")
                    Return False
                End Try

            ' Layout B uses the same handlers and numbering flow as layout A; only TipoTicket
            ' differs, 5 instead of 4.
            Case "Forma Libre Ticket B"
                TipoTicket = 5
                Try
                    If MyCodeCountry = 32 Then
                        AddHandler x.PrintPage, AddressOf FlegalTicket_VE
                    ElseIf MyCodeCountry = 170 Then
                        AddHandler x.PrintPage, AddressOf FlegalTicket_CO
                    ElseIf MyCodeCountry = 862 Then
                        AddHandler x.PrintPage, AddressOf FlegalTicket_VE

                    Else
                        AddHandler x.PrintPage, AddressOf FlegalTicket_VE
                    End If

                    If nrft = "0" Then
                        'seecogenera NLETICKET
                        NDebitogeneral = AumentarNumbers("c"c)
                        If CDbl(NDebitogeneral) = 0 Then
                            Return False
                        End If

                        Localcopias = Ncopias1
                    Else
                        NDebitogeneral = nrft
                        Localcopias = NcopiasRemote
                    End If
                    For i As Integer = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) Then x.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        x.PrintController = New StandardPrintController()
                        x.Print()
                        CopiasImpresas += 1
                    Next
                    Return True

                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then DisminuirNumbers("c"c)
                    MsgBox("No se puede imprimir, Error: " & ex.ToString, vbCritical, "Error de impresora")
                    Return False
                End Try

            ' The "SF" layouts attach the FlegalTicket_SF handlers. Country selection is
            ' unchanged, with 170 alone choosing _CO.
            Case "Ticket Extendido SF 40 Car"
                TipoTicket = 4
                Try
                    If MyCodeCountry = 32 Then
                        AddHandler x.PrintPage, AddressOf FlegalTicket_SF_VE
                    ElseIf MyCodeCountry = 170 Then
                        AddHandler x.PrintPage, AddressOf FlegalTicket_SF_CO
                    ElseIf MyCodeCountry = 862 Then
                        AddHandler x.PrintPage, AddressOf FlegalTicket_SF_VE
                    Else
                        AddHandler x.PrintPage, AddressOf FlegalTicket_SF_VE
                    End If

                    If nrft = "0" Then
                        'seecogenera NLETICKET
                        NDebitogeneral = AumentarNumbers("c"c)
                        If CDbl(NDebitogeneral) = 0 Then
                            Return False
                        End If

                        Localcopias = Ncopias1
                    Else
                        NDebitogeneral = nrft
                        Localcopias = NcopiasRemote
                    End If

                    For i As Integer = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) Then x.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        x.PrintController = New StandardPrintController()
                        x.Print()
                        CopiasImpresas += 1

                    Next
                    Return True
                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then DisminuirNumbers("c"c)
                    MsgBox("No se puede imprimir, Error: " & ex.ToString, vbCritical, "Error de impresora")
                    Return False
                End Try

            ' Same handlers as the 40-character layout above; TipoTicket is 5 here instead of 4.
            Case "Ticket Extendido SF 30 Car"
                TipoTicket = 5
                Try
                    If MyCodeCountry = 32 Then
                        AddHandler x.PrintPage, AddressOf FlegalTicket_SF_VE
                    ElseIf MyCodeCountry = 170 Then
                        AddHandler x.PrintPage, AddressOf FlegalTicket_SF_CO
                    ElseIf MyCodeCountry = 862 Then
                        AddHandler x.PrintPage, AddressOf FlegalTicket_SF_VE
                    Else
                        AddHandler x.PrintPage, AddressOf FlegalTicket_SF_VE
                    End If

                    If nrft = "0" Then
                        'seecogenera NLETICKET
                        NDebitogeneral = AumentarNumbers("c"c)
                        If CDbl(NDebitogeneral) = 0 Then
                            Return False
                        End If
                        Localcopias = Ncopias1
                    Else
                        NDebitogeneral = nrft
                        Localcopias = NcopiasRemote
                    End If
                    For i As Integer = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) Then x.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        x.PrintController = New StandardPrintController()
                        x.Print()
                        CopiasImpresas += 1
                    Next
                    Return True
                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then DisminuirNumbers("c"c)
                    MsgBox("No se puede imprimir, Error: " & ex.ToString, vbCritical, "Error de impresora")
                    Return False
                End Try

            ' The double layouts attach the FlegalTicketDoble_SF handlers, again with TipoTicket 4
            ' for 40 characters and 5 for 30.
            Case "Ticket Doble SF 40 Car"
                TipoTicket = 4
                Try
                    If MyCodeCountry = 32 Then
                        AddHandler x.PrintPage, AddressOf FlegalTicketDoble_SF_VE
                    ElseIf MyCodeCountry = 170 Then
                        AddHandler x.PrintPage, AddressOf FlegalTicketDoble_SF_CO
                    ElseIf MyCodeCountry = 862 Then
                        AddHandler x.PrintPage, AddressOf FlegalTicketDoble_SF_VE
                    Else
                        AddHandler x.PrintPage, AddressOf FlegalTicketDoble_SF_VE
                    End If

                    If nrft = "0" Then
                        'seecogenera NLETICKET
                        NDebitogeneral = AumentarNumbers("c"c)
                        If CDbl(NDebitogeneral) = 0 Then
                            Return False
                        End If

                        Localcopias = Ncopias1
                    Else
                        NDebitogeneral = nrft
                        Localcopias = NcopiasRemote
                    End If
                    For i As Integer = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) Then x.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        x.PrintController = New StandardPrintController()
                        x.Print()
                        CopiasImpresas += 1
                    Next
                    Return True
                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then DisminuirNumbers("c"c)
                    MsgBox("No se puede imprimir, Error: " & ex.ToString, vbCritical, "Error de impresora")
                    Return False
                End Try

            ' Mirrors the 40-character double layout except for TipoTicket 5.
            Case "Ticket Doble SF 30 Car"
                TipoTicket = 5
                Try
                    If MyCodeCountry = 32 Then
                        AddHandler x.PrintPage, AddressOf FlegalTicketDoble_SF_VE
                    ElseIf MyCodeCountry = 170 Then
                        AddHandler x.PrintPage, AddressOf FlegalTicketDoble_SF_CO
                    ElseIf MyCodeCountry = 862 Then
                        AddHandler x.PrintPage, AddressOf FlegalTicketDoble_SF_VE
                    Else
                        AddHandler x.PrintPage, AddressOf FlegalTicketDoble_SF_VE
                    End If

                    If nrft = "0" Then
                        'seecogenera NLETICKET
                        NDebitogeneral = AumentarNumbers("c"c)
                        If CDbl(NDebitogeneral) = 0 Then
                            Return False
                        End If

                        Localcopias = Ncopias1
                    Else
                        NDebitogeneral = nrft
                        Localcopias = NcopiasRemote
                    End If
                    For i As Integer = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) Then x.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        x.PrintController = New StandardPrintController()
                        x.Print()
                        CopiasImpresas += 1
                    Next
                    Return True
                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then DisminuirNumbers("c"c)
                    MsgBox("No se puede imprimir, Error: " & ex.ToString, vbCritical, "Error de impresora")
                    Return False
                End Try

            ' From here on each layout attaches one handler regardless of MyCodeCountry and does
            ' not set TipoTicket, so TipoTicket keeps whatever value the last ticket layout
            ' printed in this class left in it.
            Case "Forma Libre Carta"
                Try
                    AddHandler x.PrintPage, AddressOf Flegal


                    If nrft = "0" Then
                        'seecogenera NLETICKET
                        NDebitogeneral = AumentarNumbers("c"c)
                        If CDbl(NDebitogeneral) = 0 Then
                            Return False
                        End If

                        Localcopias = Ncopias1
                    Else
                        NDebitogeneral = nrft
                        Localcopias = NcopiasRemote
                    End If
                    For i As Integer = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) Then x.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        x.PrintController = New StandardPrintController()
                        x.Print()
                        CopiasImpresas += 1
                    Next
                    Return True
                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then DisminuirNumbers("c"c)
                    MsgBox("No se puede imprimir, Error: " & ex.ToString, vbCritical, "Error de impresora")
                    Return False
                End Try

            ' Same number and copy flow as the letter layout, with Flegal2 drawing the pages.
            Case "Forma Libre Reducida"
                Try

                    AddHandler x.PrintPage, AddressOf Flegal2


                    If nrft = "0" Then
                        'seecogenera NLETICKET
                        NDebitogeneral = AumentarNumbers("c"c)
                        If CDbl(NDebitogeneral) = 0 Then
                            Return False
                        End If

                        Localcopias = Ncopias1
                    Else
                        NDebitogeneral = nrft
                        Localcopias = NcopiasRemote
                    End If
                    For i As Integer = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) Then x.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        x.PrintController = New StandardPrintController()
                        x.Print()
                        CopiasImpresas += 1
                    Next
                    Return True
                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then DisminuirNumbers("c"c)
                    MsgBox("No se puede imprimir, Error: " & ex.ToString, vbCritical, "Error de impresora")
                    Return False
                End Try

            ' This layout uses FlegalHorizontalDoble in portrait. The next Case attaches the same
            ' handler but turns on landscape.
            Case "Forma Libre Reducida Vertical Doble"
                Try

                    AddHandler x.PrintPage, AddressOf FlegalHorizontalDoble
                    If nrft = "0" Then
                        'seecogenera NLETICKET
                        NDebitogeneral = AumentarNumbers("c"c)
                        If CDbl(NDebitogeneral) = 0 Then
                            Return False
                        End If

                        Localcopias = Ncopias1
                    Else
                        NDebitogeneral = nrft
                        Localcopias = NcopiasRemote
                    End If
                    For i As Integer = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) Then x.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        x.PrintController = New StandardPrintController()
                        x.Print()
                        CopiasImpresas += 1
                    Next
                    Return True
                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then DisminuirNumbers("c"c)
                    MsgBox("No se puede imprimir, Error: " & ex.ToString, vbCritical, "Error de impresora")
                    Return False
                End Try

            Case "Forma Libre Horizontal Doble"
                Try
                    AddHandler x.PrintPage, AddressOf FlegalHorizontalDoble
                    ' Set on DefaultPageSettings before Print, so every page of every copy in this
                    ' call is landscape.
                    x.DefaultPageSettings.Landscape = True
                    If nrft = "0" Then
                        'seecogenera NLETICKET
                        NDebitogeneral = AumentarNumbers("c"c)
                        If CDbl(NDebitogeneral) = 0 Then
                            Return False
                        End If

                        Localcopias = Ncopias1
                    Else
                        NDebitogeneral = nrft
                        Localcopias = NcopiasRemote
                    End If
                    For i As Integer = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) Then x.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        x.PrintController = New StandardPrintController()
                        x.Print()
                        CopiasImpresas += 1
                    Next
                    Return True
                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then DisminuirNumbers("c"c)
                    MsgBox("No se puede imprimir, Error: " & ex.ToString, vbCritical, "Error de impresora")
                    Return False
                End Try

            ' The Sencilla variants each attach their own handler. Numbering, copy count and
            ' rollback are the same as in the other cases.
            Case "Forma Libre Sencilla"
                Try

                    AddHandler x.PrintPage, AddressOf Flegal_Sencilla

                    If nrft = "0" Then
                        'seecogenera NLETICKET
                        NDebitogeneral = AumentarNumbers("c"c)
                        If CDbl(NDebitogeneral) = 0 Then
                            Return False
                        End If

                        Localcopias = Ncopias1
                    Else
                        NDebitogeneral = nrft
                        Localcopias = NcopiasRemote
                    End If
                    For i As Integer = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) Then x.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        x.PrintController = New StandardPrintController()
                        x.Print()
                        CopiasImpresas += 1
                    Next
                    Return True
                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then DisminuirNumbers("c"c)
                    MsgBox("No se puede imprimir, Error: " & ex.ToString, vbCritical, "Error de impresora")
                    Return False
                End Try

            Case "Forma Libre Sencilla 1"
                Try

                    AddHandler x.PrintPage, AddressOf Flegal_Sencilla1

                    If nrft = "0" Then
                        'seecogenera NLETICKET
                        NDebitogeneral = AumentarNumbers("c"c)
                        If CDbl(NDebitogeneral) = 0 Then
                            Return False
                        End If

                        Localcopias = Ncopias1
                    Else
                        NDebitogeneral = nrft
                        Localcopias = NcopiasRemote
                    End If
                    For i As Integer = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) Then x.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        x.PrintController = New StandardPrintController()
                        x.Print()
                        CopiasImpresas += 1
                    Next
                    Return True
                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then DisminuirNumbers("c"c)
                    MsgBox("No se puede imprimir, Error: " & ex.ToString, vbCritical, "Error de impresora")
                    Return False
                End Try

            Case "Forma Libre Sencilla 2"
                Try

                    AddHandler x.PrintPage, AddressOf Flegal_Sencilla2

                    If nrft = "0" Then
                        'seecogenera NLETICKET
                        NDebitogeneral = AumentarNumbers("c"c)
                        If CDbl(NDebitogeneral) = 0 Then
                            Return False
                        End If

                        Localcopias = Ncopias1
                    Else
                        NDebitogeneral = nrft
                        Localcopias = NcopiasRemote
                    End If
                    For i As Integer = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) Then x.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        x.PrintController = New StandardPrintController()
                        x.Print()
                        CopiasImpresas += 1
                    Next
                    Return True
                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then DisminuirNumbers("c"c)
                    MsgBox("No se puede imprimir, Error: " & ex.ToString, vbCritical, "Error de impresora")
                    Return False
                End Try

            Case "Forma Libre Sencilla 3"
                Try
                    AddHandler x.PrintPage, AddressOf Flegal_Sencilla3
                    If nrft = "0" Then
                        'seecogenera NLETICKET
                        NDebitogeneral = AumentarNumbers("c"c)
                        If CDbl(NDebitogeneral) = 0 Then
                            Return False
                        End If

                        Localcopias = Ncopias1
                    Else
                        NDebitogeneral = nrft
                        Localcopias = NcopiasRemote
                    End If
                    For i As Integer = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) Then x.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        x.PrintController = New StandardPrintController()
                        x.Print()
                        CopiasImpresas += 1
                    Next
                    Return True
                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then DisminuirNumbers("c"c)
                    MsgBox("No se puede imprimir, Error: " & ex.ToString, vbCritical, "Error de impresora")
                    Return False
                End Try

            Case "Forma Libre Sencilla 4"
                Try
                    AddHandler x.PrintPage, AddressOf Flegal_Sencilla4
                    If nrft = "0" Then
                        'seecogenera NLETICKET
                        NDebitogeneral = AumentarNumbers("c"c)
                        If CDbl(NDebitogeneral) = 0 Then
                            Return False
                        End If

                        Localcopias = Ncopias1
                    Else
                        NDebitogeneral = nrft
                        Localcopias = NcopiasRemote
                    End If
                    For i As Integer = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) Then x.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        x.PrintController = New StandardPrintController()
                        x.Print()
                        CopiasImpresas += 1
                    Next
                    Return True
                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then DisminuirNumbers("c"c)
                    MsgBox("No se puede imprimir, Error: " & ex.ToString, vbCritical, "Error de impresora")
                    Return False
                End Try

            Case "Forma Libre Sencilla 5"
                Try
                    AddHandler x.PrintPage, AddressOf Flegal_Sencilla5
                    If nrft = "0" Then
                        'seecogenera NLETICKET
                        NDebitogeneral = AumentarNumbers("c"c)
                        If CDbl(NDebitogeneral) = 0 Then
                            Return False
                        End If

                        Localcopias = Ncopias1
                    Else
                        NDebitogeneral = nrft
                        Localcopias = NcopiasRemote
                    End If
                    For i As Integer = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) Then x.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        x.PrintController = New StandardPrintController()
                        x.Print()
                        CopiasImpresas += 1
                    Next
                    Return True
                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then DisminuirNumbers("c"c)
                    MsgBox("No se puede imprimir, Error: " & ex.ToString, vbCritical, "Error de impresora")
                    Return False
                End Try

            ' The Estilo variants follow the same pattern, differing only in the handler attached.
            Case "Forma Libre Estilo 1"
                Try

                    AddHandler x.PrintPage, AddressOf Flegal_Estilo1
                    If nrft = "0" Then
                        'seecogenera NLETICKET
                        NDebitogeneral = AumentarNumbers("c"c)
                        If CDbl(NDebitogeneral) = 0 Then
                            Return False
                        End If

                        Localcopias = Ncopias1
                    Else
                        NDebitogeneral = nrft
                        Localcopias = NcopiasRemote
                    End If
                    For i As Integer = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) Then x.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        x.PrintController = New StandardPrintController()
                        x.Print()
                        CopiasImpresas += 1
                    Next
                    Return True
                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then DisminuirNumbers("c"c)
                    MsgBox("No se puede imprimir, Error: " & ex.ToString, vbCritical, "Error de impresora")
                    Return False
                End Try

            Case "Forma Libre Estilo 2"
                Try
                    AddHandler x.PrintPage, AddressOf Flegal_Estilo2
                    If nrft = "0" Then
                        'seecogenera NLETICKET
                        NDebitogeneral = AumentarNumbers("c"c)
                        If CDbl(NDebitogeneral) = 0 Then
                            Return False
                        End If

                        Localcopias = Ncopias1
                    Else
                        NDebitogeneral = nrft
                        Localcopias = NcopiasRemote
                    End If
                    For i As Integer = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) Then x.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        x.PrintController = New StandardPrintController()
                        x.Print()
                        CopiasImpresas += 1
                    Next
                    Return True
                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then DisminuirNumbers("c"c)
                    MsgBox("No se puede imprimir, Error: " & ex.ToString, vbCritical, "Error de impresora")
                    Return False
                End Try

            Case "Forma Libre Custom"

                ' The custom settings are opened with the same "LE" key passed to CargarConfDoc.
                ' This runs outside the Try and before any number is taken, so a False result here
                ' needs no counter rollback.
                If Not AbrirLocalConfCustom("LE" & ModelodeImpresionDoc) Then Return False 'importamos el documento

                Try
                    AddHandler x.PrintPage, AddressOf Flegal_EstiloCustom
                    If nrft = "0" Then
                        'seecogenera NLETICKET
                        NDebitogeneral = AumentarNumbers("c"c)
                        If CDbl(NDebitogeneral) = 0 Then
                            Return False
                        End If

                        Localcopias = Ncopias1
                    Else
                        NDebitogeneral = nrft
                        Localcopias = NcopiasRemote
                    End If
                    For i As Integer = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) Then x.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        x.PrintController = New StandardPrintController()
                        x.Print()
                        CopiasImpresas += 1
                    Next
                    Return True
                Catch ex As Exception
                    If nrft = "0" And CopiasImpresas = 0 Then DisminuirNumbers("c"c)
                    MsgBox("No se puede imprimir, Error: " & ex.ToString, vbCritical, "Error de impresora")
                    Return False
                End Try

            ' A layout name matching no Case falls through here without taking a number or
            ' printing. The function then reaches End Function with no Return, so it yields the
            ' default False.
            Case Else
        End Select

    End Function

End Class
