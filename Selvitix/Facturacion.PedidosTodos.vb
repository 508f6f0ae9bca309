' Prints or previews a sales order, choosing the page handler from the document model name. The
' caller's customer data, amounts and item table are copied into class-level fields and
' StringBuilders, and the layout settings are loaded under the key "PE" plus the model. PrintPage
' handlers receive only the sender and the event args, so these fields are their only source of
' order data. The method must therefore fill them before Print or ShowDialog raises the event. The
' Boolean result reports whether printing or the preview ran without an exception for a recognised
' model.
Imports System.Drawing.Printing
Imports System.Text
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
Partial Public Class Facturacion


    ''' <summary>
    ''' Returns True unless the model name is not one of the five handled cases or printing or the
    ''' preview throws. No order data goes through printDoc itself; everything is staged in fields
    ''' first.
    ''' </summary>
    Public Function PedidosTodos(ByVal ModelodeImpresionDoc As String, ByVal ImpresoraAsignada As String, ByVal NombreConcepto As String, ByVal Obji As Object, _
                                 ByVal SubTotal As Double, _
                                    ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, _
                                    ByVal prRec As Double, ByVal Tot_Recargo As Double, _
                                    ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, _
                                    ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, _
                                    ByVal CajasBul As String, ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, _
                                    ByVal b1a As Double, ByVal b2a As Double, ByVal b3a As Double, _
                                ByVal b4a As Double, ByVal bea As Double, ByVal i1a As Double, ByVal i2a As Double, ByVal i3a As Double, ByVal Monedal As Short, ByVal VeroImprimir As Boolean) As Boolean

        Dim printDoc As New PrintDocument
        ' The configuration key joins the prefix to the model name, so "Ticket" loads "PETicket"
        ' and "Carta I" loads "PECarta I".
        CargarConfDoc("PE" & ModelodeImpresionDoc)

        ' Val reads leading digits and yields 0 for a non-numeric option, so "12x" gives 12 and
        ' "abc" gives 0.
        MaxItems = Val(Plt_Opciones(20))
        ' These counters and coordinates are fields that outlive the call. Resetting them here
        ' means a second print does not resume from where the previous job stopped.
        ItemsImpresos = 0
        ItemsActuales = 0
        CorX = 0
        Cory = 20
        Encabeza1 = True
        Objtt = Obji
        ' Setting Length to 0 empties the reused StringBuilder, so the previous order's text does
        ' not remain before the new value is appended.
        Det_pago1.Length = 0
        Det_pago1.Append(NombreConcepto)

        Clinti1.Length = 0
        Dim Dtip As String = ""
        ' The prefix is added only when Ltrue is False and LdemoX is not 2. For example, Ltrue
        ' False with LdemoX 1 turns "acme" into "DEMO ACME".
        If Ltrue = False And Not (LdemoX = 2) Then
            Dtip = "DEMO "
        End If

        ' Only the caller's client name is upper-cased; the prefix is already in capitals.
        Clinti1.Append(Dtip + clinti.ToUpper)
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
        vendedor1.Length = 0
        vendedor1.Append(vendedor)
        Transportes1.Length = 0
        Transportes1.Append(Transporte)
        CajasBulticos1.Length = 0
        CajasBulticos1.Append(CajasBul)
        mensajeNuevo1.Length = 0
        mensajeNuevo1.Append(mensajeNuevo)
        montoSub = SubTotal
        MontoApagar1 = MontoApagar
        prdes1 = prdes
        Tot_Desc1 = Tot_Desc
        prRec1 = prRec
        Tot_Recargo1 = Tot_Recargo
        Mipago1 = Mipago
        MonedaSe.Length = 0
        ' The currency code is first turned into its name, and the exchange value is then looked
        ' up by that name. This lookup must come after the append.
        MonedaSe.Append(DevMonedaSTR(Monedal))
        LocalVmoneda1 = DevMonedaValorcambioInternaDBL(MonedaSe.ToString)
        B1 = b1a
        B2 = b2a
        B3 = b3a
        B4 = b4a
        Be = bea
        I1 = i1a
        I2 = i2a
        I3 = i3a
        Cond_pago1 = Cond_pago
        PedNum1 = PedNum
        Page1 = 1

        ' This is the last zero-based row index: 5 rows give 4 and an empty table gives -1. Obji
        ' is late-bound as Object, and a Nothing or row-less object fails here, outside every Try.
        MaximoTotal = (Objtt.Rows.Count - 1)
        Dim vRetorno As Boolean = True
        ' Each case repeats one pattern. Without preview, it prints directly to the assigned
        ' printer. With preview, it opens a preview dialog.
        Select Case ModelodeImpresionDoc
            Case "Ticket"
                ' TipoTicket picks the variant inside the shared handler: "Ticket" and "Ticket SF
                ' 40" use 0, while "Ticket Mini" and "Ticket SF 30" use 1.
                TipoTicket = 0
                If VeroImprimir = False Then
                    Try
                        ' The handler must be attached before Print, because Print raises
                        ' PrintPage during the call.
                        AddHandler printDoc.PrintPage, AddressOf PedidoTicket
                        ' When ValPrinter returns False, the printer name is left unchanged and
                        ' the job goes to the default printer.
                        If ValPrinter(ImpresoraAsignada) Then
                            printDoc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        printDoc.DefaultPageSettings.Landscape = False
                        ' StandardPrintController prints without the progress dialog that the
                        ' default controller displays.
                        printDoc.PrintController = New StandardPrintController()
                        printDoc.Print()
                    Catch ex As Exception
                        ' Direct-print failures show the full exception text in a critical message
                        ' box, while preview failures below show only the message.
                        MsgBox("No se puede imprimir " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        vRetorno = False
                    End Try
                Else
                    Try
                        ' The preview takes a fresh PageSettings, so the assigned printer name is
                        ' not applied in this branch.
                        Dim pagesetup As New PageSettings
                        Dim vistaprevia As New PrintPreviewDialog()
                        printDoc.DefaultPageSettings = pagesetup
                        AddHandler printDoc.PrintPage, AddressOf PedidoTicket
                        vistaprevia.Document = (printDoc)
                        vistaprevia.Document.DefaultPageSettings.Landscape = False
                        ' ShowDialog blocks until the user closes the preview, and the dialog is
                        ' disposed only after that.
                        vistaprevia.ShowDialog()
                        vistaprevia.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                        vRetorno = False
                    End Try
                End If

            Case "Ticket Mini"
                TipoTicket = 1
                If VeroImprimir = False Then
                    Try
                        AddHandler printDoc.PrintPage, AddressOf PedidoTicket
                        If ValPrinter(ImpresoraAsignada) Then
                            printDoc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        printDoc.DefaultPageSettings.Landscape = False
                        printDoc.PrintController = New StandardPrintController()
                        printDoc.Print()
                    Catch ex As Exception
                        MsgBox("No se puede imprimir " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        vRetorno = False
                    End Try
                Else
                    Try
                        Dim pagesetup As New PageSettings
                        Dim vistaprevia As New PrintPreviewDialog()
                        printDoc.DefaultPageSettings = pagesetup
                        AddHandler printDoc.PrintPage, AddressOf PedidoTicket
                        vistaprevia.Document = (printDoc)
                        vistaprevia.Document.DefaultPageSettings.Landscape = False
                        vistaprevia.ShowDialog()
                        vistaprevia.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                        vRetorno = False
                    End Try
                End If

            Case "Ticket SF 40"
                TipoTicket = 0
                If VeroImprimir = False Then
                    Try
                        ' The "Ticket SF" variants use PedidoTicketSF instead of PedidoTicket,
                        ' with the same printing pattern.
                        AddHandler printDoc.PrintPage, AddressOf PedidoTicketSF
                        If ValPrinter(ImpresoraAsignada) Then
                            printDoc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        printDoc.DefaultPageSettings.Landscape = False
                        printDoc.PrintController = New StandardPrintController()
                        printDoc.Print()
                    Catch ex As Exception
                        MsgBox("No se puede imprimir " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        vRetorno = False
                    End Try
                Else
                    Try
                        Dim pagesetup As New PageSettings
                        Dim vistaprevia As New PrintPreviewDialog()
                        printDoc.DefaultPageSettings = pagesetup
                        AddHandler printDoc.PrintPage, AddressOf PedidoTicketSF
                        vistaprevia.Document = (printDoc)
                        vistaprevia.Document.DefaultPageSettings.Landscape = False
                        vistaprevia.ShowDialog()
                        vistaprevia.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                        vRetorno = False
                    End Try
                End If

            Case "Ticket SF 30"
                TipoTicket = 1
                If VeroImprimir = False Then
                    Try
                        AddHandler printDoc.PrintPage, AddressOf PedidoTicketSF
                        If ValPrinter(ImpresoraAsignada) Then
                            printDoc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        printDoc.DefaultPageSettings.Landscape = False
                        printDoc.PrintController = New StandardPrintController()
                        printDoc.Print()
                    Catch ex As Exception
                        MsgBox("No se puede imprimir " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        vRetorno = False
                    End Try
                Else
                    Try
                        Dim pagesetup As New PageSettings
                        Dim vistaprevia As New PrintPreviewDialog()
                        printDoc.DefaultPageSettings = pagesetup
                        AddHandler printDoc.PrintPage, AddressOf PedidoTicketSF
                        vistaprevia.Document = (printDoc)
                        vistaprevia.Document.DefaultPageSettings.Landscape = False
                        vistaprevia.ShowDialog()
                        vistaprevia.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                        vRetorno = False
                    End Try
                End If
            ' "Carta I" does not assign TipoTicket, so that field keeps whatever value it had
            ' before this call.
            Case "Carta I"
                If VeroImprimir = False Then
                    Try
                        AddHandler printDoc.PrintPage, AddressOf PedidoCarta
                        If ValPrinter(ImpresoraAsignada) Then
                            printDoc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        printDoc.DefaultPageSettings.Landscape = False
                        printDoc.PrintController = New StandardPrintController()
                        printDoc.Print()
                    Catch ex As Exception
                        MsgBox("No se puede imprimir " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        vRetorno = False
                    End Try
                Else
                    Try
                        Dim pagesetup As New PageSettings
                        Dim vistaprevia As New PrintPreviewDialog()
                        printDoc.DefaultPageSettings = pagesetup
                        AddHandler printDoc.PrintPage, AddressOf PedidoCarta
                        vistaprevia.Document = (printDoc)
                        vistaprevia.Document.DefaultPageSettings.Landscape = False
                        vistaprevia.ShowDialog()
                        vistaprevia.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                        vRetorno = False
                    End Try
                End If
            Case Else
                ' An unrecognised model returns False without printing, although the fields and
                ' configuration have already been updated above.
                vRetorno = False
        End Select
        ' True here means no exception was caught. It does not confirm that the user printed from
        ' the preview.
        Return vRetorno
    End Function

End Class
