' Prints or previews a non-fiscal delivery note from a DataGridView of items and the totals,
' customer and date values passed in. NTEMake copies every argument into class-level fields,
' because the PrintPage handler it attaches has no other way to receive them. The model name picks
' that handler and TipoTicket: the "Ticket" and "Ticket Mini" models use
' NotadeEntrega_PRT_Ticket_CF, the two "Ticket SF" models use NotadeEntrega_PRT_Ticket_SF, and any
' other name uses NotadeEntrega_prt1. On printing, a new note number is taken when nrft is "0" and
' given back if no copy was printed, while preview never takes one.
Option Strict Off
Option Explicit On
Imports Selvitix.ModMain
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Text

Partial Public Class Facturacion


    ' RUTINA PARA LA NOTAS DE ENTREGA NO FISCALES )
    Public Function NTEMake(ByVal nrft As String, ByVal ModelodeImpresionDoc As String, ByVal ImpresoraAsignada As String,
                            ByVal det_Pago As String, ByVal Nserie As String,
                            ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoApagar As Double, ByVal prdes As Double,
                            ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double,
                            ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String,
                            ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String,
                            ByVal Transporte As String, ByVal CajasBul As String, ByVal Ndetalles As String, ByVal Mipago As Double,
                            ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal MoneD As String, ByVal Lahora As String,
                            ByVal MoneTCambio As Double, ByVal VeroImprimir As Boolean) As Boolean

        ' The configuration key is the model name with an "OE" prefix, so "Ticket" loads
        ' "OETicket". It runs before the fields below are set and before any handler is attached.
        CargarConfDoc("OE" & ModelodeImpresionDoc)

        ' Val returns 0 when Plt_Opciones(20) holds text that does not start with a number, so
        ' MaxItems is then 0.
        MaxItems = Val(Plt_Opciones(20))
        ' These counters, the cursor position and the header flag are class fields, not locals, so
        ' they are reset on each call and values from an earlier note do not carry into this one.
        ItemsImpresos = 0
        ItemsActuales = 0
        CorX = 0
        Cory = 20

        Encabeza1 = True

        ' CType throws InvalidCastException when Obji is not a DataGridView. If Obji is Nothing,
        ' Objtt is Nothing and the Rows access below fails outside any Try.
        Objtt = CType(Obji, DataGridView)


        ' Setting Length to 0 empties the shared StringBuilder before the new text is appended.
        ' Without it, text from an earlier call would remain in front of this note's values.
        Det_pago1.Length = 0
        Det_pago1.Append(det_Pago)


        Clinti1.Length = 0
        Dim Demo1 As String = ""
        ' When Ltrue is False and LdemoX is anything but 2, the customer name gets a "DEMO "
        ' prefix.
        If Ltrue = False And LdemoX <> 2 Then
            Demo1 = "DEMO "
        End If
        ' Only the name is upper-cased and the prefix is added before it, so "abc" becomes "DEMO
        ' ABC" in demo mode and "ABC" otherwise.
        Clinti1.Append(Demo1 & clinti.ToUpper)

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
        'hora
        Lahora1.Length = 0
        Lahora1.Append(Lahora)

        vendedor1.Length = 0
        vendedor1.Append(vendedor)
        Transportes1.Length = 0
        Transportes1.Append(Transporte)
        CajasBulticos1.Length = 0
        CajasBulticos1.Append(CajasBul)

        mensajeNuevo1.Length = 0
        mensajeNuevo1.Append(mensajeNuevo)
        MonedaSe.Length = 0
        MonedaSe.Append(MoneD)
        NdetallesExtras.Length = 0
        NdetallesExtras.Append(Ndetalles)

        NserieLocal.Clear()
        NserieLocal.Append(Nserie)
        ' The exchange rate and the amounts below are stored as given. NTEMake does no arithmetic
        ' on them, so any conversion or rounding is left to the print handlers.
        LocalVmoneda1 = MoneTCambio

        montoSub = SubTotal
        MontoApagar1 = MontoApagar
        prdes1 = prdes
        Tot_Desc1 = Tot_Desc
        prRec1 = prRec
        Tot_Recargo1 = Tot_Recargo
        Mipago1 = Mipago
        Cond_pago1 = Cond_pago
        PedNum1 = PedNum

        ' Page numbering restarts at 1 for each note.
        Page1 = 1

        ' This is the index of the last grid row, so a grid with 5 rows gives 4 and an empty grid
        ' gives -1. Val is applied to a number that is already an Integer, so it has no effect
        ' here.
        MaximoTotal = Val(Objtt.Rows.Count) - 1
        Dim VGprintDoc As New PrintDocument
        ' CopiaImpresa becomes True only after a Print call returns. The Catch blocks use it to
        ' decide whether a newly taken number must be given back.
        Dim CopiaImpresa As Boolean = False

        ' The five branches differ only in TipoTicket and the handler they attach. A change to the
        ' numbering or copy logic has to be made in every branch.
        Select Case ModelodeImpresionDoc
            Case "Ticket"
                ' TipoTicket is a shared field that the handler reads. "Ticket" and "Ticket SF 40"
                ' set it to 0, while "Ticket Mini" and "Ticket SF 30" set it to 1.
                TipoTicket = 0
                If VeroImprimir = False Then
                    Try


                        ' The handler is attached once, before the loop, so every copy printed by
                        ' the same PrintDocument renders through it.
                        AddHandler VGprintDoc.PrintPage, AddressOf NotadeEntrega_PRT_Ticket_CF
                        If nrft = "0" Then
                            ' The number is taken before the first Print. A failure before any copy
                            ' is printed lands in Catch and gives it back.
                            NNotadeEntrega = AumentarNumbers("q"c)
                            ' A new note prints Ncopias2 + 1 times, because the loop runs from 0
                            ' to Localcopias. A reprint with a given number prints exactly once.
                            Localcopias = Ncopias2
                        Else
                            ' A reprint reuses the number given by the caller and takes none. The
                            ' Catch below therefore never gives a number back in this case.
                            NNotadeEntrega = nrft
                            Localcopias = 0
                        End If
                        ' For example, Ncopias2 = 2 gives three Print calls, all carrying the same
                        ' NNotadeEntrega.
                        For numcop As Integer = 0 To Localcopias
                            ' The printer name is changed only when ValPrinter accepts it.
                            ' Otherwise the document prints to whatever printer it already has.
                            If ValPrinter(ImpresoraAsignada) Then
                                VGprintDoc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If
                            VGprintDoc.DefaultPageSettings.Landscape = False
                            ' StandardPrintController prints without showing the default progress
                            ' dialog.
                            VGprintDoc.PrintController = New StandardPrintController
                            VGprintDoc.Print()
                            CopiaImpresa = True
                        Next

                        ' True is returned only after every copy has printed without an exception.
                        Return True
                    Catch exc As Exception
                        ' The number is given back only when this call took it and no copy was
                        ' printed. A reprint never took one.
                        If nrft = "0" And Not CopiaImpresa Then
                            ' If the second or a later copy fails, CopiaImpresa is already True
                            ' and the number stays taken, since an earlier copy already carries
                            ' it.
                            Call DisminuirNumbers("q"c)
                        End If
                        ' The full exc.ToString, including the stack trace, is shown, and False
                        ' tells the caller that printing did not finish.
                        MsgBox("No se puede imprimir, Error: " & exc.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try
                        ' The preview takes no number and does not set NNotadeEntrega, so the
                        ' handler sees whatever value that field last held.
                        Dim VGPreSettings1 As New PageSettings
                        Dim VGpreview1 As New PrintPreviewDialog


                        ' A new PageSettings replaces the defaults, and ImpresoraAsignada is never
                        ' applied in preview. The rendered page can therefore follow the default
                        ' printer's settings rather than the assigned one's.
                        VGprintDoc.DefaultPageSettings = VGPreSettings1
                        AddHandler VGprintDoc.PrintPage, AddressOf NotadeEntrega_PRT_Ticket_CF

                        VGpreview1.Document = VGprintDoc
                        VGpreview1.Document.DefaultPageSettings.Landscape = False
                        ' ShowDialog blocks until the user closes the preview. The preview path
                        ' has no Return, so the function then reaches its end and returns False,
                        ' the default for a Boolean.
                        VGpreview1.ShowDialog()
                        VGpreview1.Dispose()
                        VGprintDoc.Dispose()

                    Catch exc As Exception
                        ' Only exc.Message is shown here, and no number is given back, since none
                        ' was taken.
                        MessageBox.Show(exc.Message)
                    End Try
                End If
            Case "Ticket Mini"
                ' Same flow as "Ticket", but TipoTicket is 1.
                TipoTicket = 1
                If VeroImprimir = False Then
                    Try


                        AddHandler VGprintDoc.PrintPage, AddressOf NotadeEntrega_PRT_Ticket_CF
                        If nrft = "0" Then
                            NNotadeEntrega = AumentarNumbers("q"c)
                            Localcopias = Ncopias2
                        Else
                            NNotadeEntrega = nrft
                            Localcopias = 0
                        End If
                        For numcop As Integer = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) Then
                                VGprintDoc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If
                            VGprintDoc.DefaultPageSettings.Landscape = False
                            VGprintDoc.PrintController = New StandardPrintController
                            VGprintDoc.Print()
                            CopiaImpresa = True
                        Next

                        Return True
                    Catch exc As Exception
                        If nrft = "0" And Not CopiaImpresa Then
                            Call DisminuirNumbers("q"c)
                        End If
                        MsgBox("No se puede imprimir, Error: " & exc.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try
                        Dim VGPreSettings1 As New PageSettings
                        Dim VGpreview1 As New PrintPreviewDialog


                        VGprintDoc.DefaultPageSettings = VGPreSettings1
                        AddHandler VGprintDoc.PrintPage, AddressOf NotadeEntrega_PRT_Ticket_CF

                        VGpreview1.Document = VGprintDoc
                        VGpreview1.Document.DefaultPageSettings.Landscape = False
                        VGpreview1.ShowDialog()
                        VGpreview1.Dispose()
                        VGprintDoc.Dispose()

                    Catch exc As Exception
                        MessageBox.Show(exc.Message)
                    End Try
                End If
            ' Uses the SF handler with TipoTicket 0. The numbering, copy count and preview steps
            ' match the "Ticket" branch.
            Case "Ticket SF 40"
                TipoTicket = 0
                If VeroImprimir = False Then
                    Try


                        AddHandler VGprintDoc.PrintPage, AddressOf NotadeEntrega_PRT_Ticket_SF
                        If nrft = "0" Then
                            NNotadeEntrega = AumentarNumbers("q"c)
                            Localcopias = Ncopias2
                        Else
                            NNotadeEntrega = nrft
                            Localcopias = 0
                        End If
                        For numcop As Integer = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) Then
                                VGprintDoc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If
                            VGprintDoc.DefaultPageSettings.Landscape = False
                            VGprintDoc.PrintController = New StandardPrintController
                            VGprintDoc.Print()
                            CopiaImpresa = True
                        Next

                        Return True
                    Catch exc As Exception
                        If nrft = "0" And Not CopiaImpresa Then
                            Call DisminuirNumbers("q"c)
                        End If
                        MsgBox("No se puede imprimir, Error: " & exc.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try
                        Dim VGPreSettings1 As New PageSettings
                        Dim VGpreview1 As New PrintPreviewDialog


                        VGprintDoc.DefaultPageSettings = VGPreSettings1
                        AddHandler VGprintDoc.PrintPage, AddressOf NotadeEntrega_PRT_Ticket_SF

                        VGpreview1.Document = VGprintDoc
                        VGpreview1.Document.DefaultPageSettings.Landscape = False
                        VGpreview1.ShowDialog()
                        VGpreview1.Dispose()
                        VGprintDoc.Dispose()

                    Catch exc As Exception
                        MessageBox.Show(exc.Message)
                    End Try
                End If
            ' Uses the SF handler with TipoTicket 1.
            Case "Ticket SF 30"
                TipoTicket = 1
                If VeroImprimir = False Then
                    Try


                        AddHandler VGprintDoc.PrintPage, AddressOf NotadeEntrega_PRT_Ticket_SF
                        If nrft = "0" Then
                            NNotadeEntrega = AumentarNumbers("q"c)
                            Localcopias = Ncopias2
                        Else
                            NNotadeEntrega = nrft
                            Localcopias = 0
                        End If
                        For numcop As Integer = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) Then
                                VGprintDoc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If
                            VGprintDoc.DefaultPageSettings.Landscape = False
                            VGprintDoc.PrintController = New StandardPrintController
                            VGprintDoc.Print()
                            CopiaImpresa = True
                        Next

                        Return True
                    Catch exc As Exception
                        If nrft = "0" And Not CopiaImpresa Then
                            Call DisminuirNumbers("q"c)
                        End If
                        MsgBox("No se puede imprimir, Error: " & exc.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try
                        Dim VGPreSettings1 As New PageSettings
                        Dim VGpreview1 As New PrintPreviewDialog


                        VGprintDoc.DefaultPageSettings = VGPreSettings1
                        AddHandler VGprintDoc.PrintPage, AddressOf NotadeEntrega_PRT_Ticket_SF

                        VGpreview1.Document = VGprintDoc
                        VGpreview1.Document.DefaultPageSettings.Landscape = False
                        VGpreview1.ShowDialog()
                        VGpreview1.Dispose()
                        VGprintDoc.Dispose()

                    Catch exc As Exception
                        MessageBox.Show(exc.Message)
                    End Try
                End If
            ' Any other model name, including one with different letter case such as "ticket",
            ' falls here. Here TipoTicket is not assigned, so it keeps the value from the last
            ' call that set it.
            Case Else
                If VeroImprimir = False Then
                    Try


                        ' NotadeEntrega_prt1 is the handler for every model name not listed above.
                        AddHandler VGprintDoc.PrintPage, AddressOf NotadeEntrega_prt1
                        If nrft = "0" Then
                            NNotadeEntrega = AumentarNumbers("q"c)
                            Localcopias = Ncopias2
                        Else
                            NNotadeEntrega = nrft
                            Localcopias = 0
                        End If
                        For numcop As Integer = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) Then
                                VGprintDoc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If
                            VGprintDoc.DefaultPageSettings.Landscape = False
                            VGprintDoc.PrintController = New StandardPrintController
                            VGprintDoc.Print()
                            CopiaImpresa = True
                        Next

                        Return True
                    Catch exc As Exception
                        If nrft = "0" And Not CopiaImpresa Then
                            ' The same give-back rule applies here: only a number taken by this
                            ' call is given back, and only when no copy was printed.
                            Call DisminuirNumbers("q"c)
                        End If
                        MsgBox("No se puede imprimir, Error: " & exc.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try
                        Dim VGPreSettings1 As New PageSettings
                        Dim VGpreview1 As New PrintPreviewDialog


                        VGprintDoc.DefaultPageSettings = VGPreSettings1
                        AddHandler VGprintDoc.PrintPage, AddressOf NotadeEntrega_prt1

                        VGpreview1.Document = VGprintDoc
                        VGpreview1.Document.DefaultPageSettings.Landscape = False
                        VGpreview1.ShowDialog()
                        VGpreview1.Dispose()
                        ' The document and the dialog are disposed only on the preview path, and
                        ' only when ShowDialog returns without an exception.
                        VGprintDoc.Dispose()

                    Catch exc As Exception
                        MessageBox.Show(exc.Message)
                    End Try
                End If
        End Select

    End Function


End Class
