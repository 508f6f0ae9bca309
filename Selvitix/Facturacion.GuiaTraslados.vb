' Prints a numbered document, or shows it in a print preview, from a table of rows plus customer,
' address, date, seller and transport text. GuiaTraslados copies its arguments into shared fields
' and resets the paging counters, then attaches one of three PrintPage handlers chosen by the
' print model, and each Print call makes that handler read those fields. A real print either takes
' a fresh number from the "d" counter or reuses the one passed in. It returns the number of the
' counter to the "d" counter when printing fails before any copy goes out.
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient

Imports System.Text
Imports System.Web.Script.Serialization
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Selvitix.ClasePublica
Imports ZXing
Imports ZXing.Common
Imports ZXing.QrCode

Partial Public Class Facturacion

#Region "DOCUMENTOS INFORMATIVOS SUCEP-002"


    ''' <summary>
    ''' Returns True only when every print pass finishes; preview mode and print failures both
    ''' return False. Pass nrft = "0" to get a new number and the configured extra copies, or pass
    ''' an existing number to reprint once. VeroImprimir True shows a preview and never touches the
    ''' counter.
    ''' </summary>
    Public Function GuiaTraslados(ByVal nrft As String, ByVal ModelodeImpresionDoc As String, ByVal ImpresoraAsignada As String,
                                  ByVal Obji As Object, ByVal clinti As String, ByVal cii As String,
                                  ByVal diri As String, ByVal Diridesp As String, ByVal tili As String,
                                  ByVal ndocvincula As String, ByVal FechaEmite As String, ByVal FechaVence As String,
                                  ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String,
                                  ByVal Ndetalles As String, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal VeroImprimir As Boolean) As Boolean
        ' Loads the layout settings for this model under a "GT" prefix, so "Ticket" looks up
        ' "GTTicket"; the page handlers presumably draw with these settings, so this call comes
        ' first.
        CargarConfDoc("GT" & ModelodeImpresionDoc)
        ' The value in slot 20 of the options caps how many items go on one page; Val turns text
        ' that is empty or not a number into 0.
        MaxItems = Val(Plt_Opciones(20))
        ' Printed and current item counters start at zero, so a new document does not carry on
        ' from where the last one stopped.
        ItemsImpresos = 0
        ItemsActuales = 0
        CorX = 0
        Cory = 20
        ' The flag is set to True so the first page a handler draws includes the heading.
        Encabeza1 = True 'IMPRIMIR ENCABEZADO
        ' Keeps the row source in a shared field, because the PrintPage handlers get only sender
        ' and event arguments and must read the data from here.
        Objtt = Obji
        'activar valores de nota de despacho----
        Clinti1.Length = 0
        ' The marker stays empty unless the demo flags say otherwise, so a licensed install prints
        ' the bare customer name.
        Dim Demo1 As String = ""
        ' "DEMO " is added only when Ltrue is False and LdemoX is not 2; either condition failing
        ' leaves the name unmarked.
        If Ltrue = False And LdemoX <> 2 Then
            Demo1 = "DEMO "
        End If

        ' The customer name is upper-cased after the marker is joined, so a call with "ana" in
        ' demo mode stores "DEMO ANA".
        Clinti1.Append(Demo1 + clinti.ToUpper)
        ' Each buffer is cleared by setting Length to 0 before Append, so text from an earlier
        ' call never runs into this one; the same clear-then-append pair repeats for every field
        ' below.
        Cii1.Length = 0
        Cii1.Append(cii)
        Diri1.Length = 0
        Diri1.Append(diri)
        Diri2.Length = 0
        Diri2.Append(Diridesp)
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
        NdetallesExtras.Length = 0
        NdetallesExtras.Append(Ndetalles)
        Itipocon1.Length = 0
        Itipocon1.Append(ndocvincula)
        ' The order number is an Integer and is assigned directly rather than appended.
        PedNum1 = PedNum

        ' Page numbering starts again at 1 for each call.
        Page1 = 1 'IMPRIMIR ENCABEZADO
        ' Holds the index of the last row, so 5 rows give 4, and an empty table gives -1.
        MaximoTotal = Val(Objtt.Rows.Count) - 1

        ' One PrintDocument serves every copy in the loop, so the handler attached once fires on
        ' each Print call.
        Dim papi As New PrintDocument()
        ' Declared outside the Try so the Catch can still see which copy was in progress when the
        ' error happened.
        Dim ErrH As Integer
        ' The model text picks both the handler and TipoTicket; any text not listed falls to Case
        ' Else and its full-page handler.
        Select Case ModelodeImpresionDoc
            Case "Ticket"
                ' TipoTicket 0 marks the wider ticket in this pair, and "Ticket Mini" sets 1 for
                ' the same handler.
                TipoTicket = 0

                If VeroImprimir = False Then
                    Try
                        AddHandler papi.PrintPage, AddressOf GuiatrasladoTicket_CF

                        ' The text "0" means no number exists yet; any other text is printed as
                        ' given and no new number is taken.
                        If nrft = "0" Then
                            ' Moves the "d" counter forward and keeps the new number for the
                            ' handler to print.
                            NGuiaDespacho = AumentarNumbers("d"c)
                            ' The number of extra copies comes from settings only for new
                            ' documents; a reprint uses 0, so it prints a single copy.
                            Localcopias = NroCopiasTraslado
                        Else
                            NGuiaDespacho = nrft
                            Localcopias = 0
                        End If

                        ' The loop runs from 0 to Localcopias, so it prints Localcopias + 1 times;
                        ' with NroCopiasTraslado = 2 that makes three prints, and ErrH stays 0
                        ' until the first one is done.
                        For ErrH = 0 To Localcopias
                            ' When the named printer does not pass ValPrinter, PrinterName is left
                            ' unchanged and the document goes to whichever printer it already
                            ' points at.
                            If ValPrinter(ImpresoraAsignada) = True Then
                                papi.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If
                            papi.DefaultPageSettings.Landscape = False
                            ' StandardPrintController prints without the standard progress dialog.
                            papi.PrintController = New StandardPrintController()
                            papi.Print()
                        Next

                        ' Reached only after every copy's Print call returns without an exception.
                        Return True

                    Catch ex As Exception
                        ' Only a newly taken number is released, and only while no copy has been
                        ' printed with it.
                        If nrft = "0" AndAlso ErrH = 0 Then
                            DisminuirNumbers("d"c)
                        End If
                        ' ex.ToString shows the full exception, including its stack trace, not
                        ' only the message.
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, vbCritical, "Error de impresora")
                        Return False
                    End Try
                Else   'MOSTRAR PREVIEW
                    Try
                        ' A new PageSettings replaces the document's defaults, so the preview
                        ' ignores ImpresoraAsignada.
                        Dim pagi As New System.Drawing.Printing.PageSettings
                        Dim ppi As New System.Windows.Forms.PrintPreviewDialog
                        papi.DefaultPageSettings = pagi
                        AddHandler papi.PrintPage, AddressOf GuiatrasladoTicket_CF
                        ppi.Document = papi
                        ppi.Document.DefaultPageSettings.Landscape = False
                        ' The dialog is modal, and it raises the same PrintPage handler to render
                        ' each page on screen.
                        ppi.ShowDialog()
                        ppi.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    ' Only the preview path disposes the PrintDocument here.
                    papi.Dispose()
                    ' Leaves the Select and reaches the final Return False, so a preview never
                    ' reports True.
                    Exit Select
                End If
            Case "Ticket Mini"
                ' Same handler as "Ticket", with TipoTicket 1 instead of 0.
                TipoTicket = 1

                If VeroImprimir = False Then
                    Try
                        AddHandler papi.PrintPage, AddressOf GuiatrasladoTicket_CF

                        If nrft = "0" Then
                            NGuiaDespacho = AumentarNumbers("d"c)
                            Localcopias = NroCopiasTraslado
                        Else
                            NGuiaDespacho = nrft
                            Localcopias = 0
                        End If

                        For ErrH = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) = True Then
                                papi.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If
                            papi.DefaultPageSettings.Landscape = False
                            papi.PrintController = New StandardPrintController()
                            papi.Print()
                        Next

                        Return True

                    Catch ex As Exception
                        If nrft = "0" AndAlso ErrH = 0 Then
                            DisminuirNumbers("d"c)
                        End If
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, vbCritical, "Error de impresora")
                        Return False
                    End Try
                Else   'MOSTRAR PREVIEW
                    Try

                        Dim pagi As New System.Drawing.Printing.PageSettings
                        Dim ppi As New System.Windows.Forms.PrintPreviewDialog
                        papi.DefaultPageSettings = pagi
                        AddHandler papi.PrintPage, AddressOf GuiatrasladoTicket_CF
                        ppi.Document = papi
                        ppi.Document.DefaultPageSettings.Landscape = False
                        ppi.ShowDialog()
                        ppi.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    papi.Dispose()
                    Exit Select
                End If
            Case "Ticket SF 40"
                ' The SF models use the separate SF handler; "Ticket SF 40" sets TipoTicket 0 and
                ' "Ticket SF 30" sets 1.
                TipoTicket = 0

                If VeroImprimir = False Then
                    Try
                        ' Everything else in this branch matches the "Ticket" case; only the
                        ' attached handler differs.
                        AddHandler papi.PrintPage, AddressOf GuiatrasladoTicket_SF

                        If nrft = "0" Then
                            NGuiaDespacho = AumentarNumbers("d"c)
                            Localcopias = NroCopiasTraslado
                        Else
                            NGuiaDespacho = nrft
                            Localcopias = 0
                        End If

                        For ErrH = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) = True Then
                                papi.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If
                            papi.DefaultPageSettings.Landscape = False
                            papi.PrintController = New StandardPrintController()
                            papi.Print()
                        Next

                        Return True

                    Catch ex As Exception
                        If nrft = "0" AndAlso ErrH = 0 Then
                            DisminuirNumbers("d"c)
                        End If
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, vbCritical, "Error de impresora")
                        Return False
                    End Try
                Else   'MOSTRAR PREVIEW
                    Try
                        Dim pagi As New System.Drawing.Printing.PageSettings
                        Dim ppi As New System.Windows.Forms.PrintPreviewDialog
                        papi.DefaultPageSettings = pagi
                        AddHandler papi.PrintPage, AddressOf GuiatrasladoTicket_SF
                        ppi.Document = papi
                        ppi.Document.DefaultPageSettings.Landscape = False
                        ppi.ShowDialog()
                        ppi.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    papi.Dispose()
                    Exit Select
                End If
            Case "Ticket SF 30"
                ' Same SF handler as the previous case, but with TipoTicket set to 1.
                TipoTicket = 1

                If VeroImprimir = False Then
                    Try
                        AddHandler papi.PrintPage, AddressOf GuiatrasladoTicket_SF
                        If nrft = "0" Then
                            NGuiaDespacho = AumentarNumbers("d"c)
                            Localcopias = NroCopiasTraslado
                        Else
                            NGuiaDespacho = nrft
                            Localcopias = 0
                        End If

                        For ErrH = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) = True Then
                                papi.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If
                            papi.DefaultPageSettings.Landscape = False
                            papi.PrintController = New StandardPrintController()
                            papi.Print()
                        Next

                        Return True

                    Catch ex As Exception
                        If nrft = "0" AndAlso ErrH = 0 Then
                            DisminuirNumbers("d"c)
                        End If
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, vbCritical, "Error de impresora")
                        Return False
                    End Try
                Else   'MOSTRAR PREVIEW
                    Try
                        Dim pagi As New System.Drawing.Printing.PageSettings
                        Dim ppi As New System.Windows.Forms.PrintPreviewDialog
                        papi.DefaultPageSettings = pagi
                        AddHandler papi.PrintPage, AddressOf GuiatrasladoTicket_SF
                        ppi.Document = papi
                        ppi.Document.DefaultPageSettings.Landscape = False
                        ppi.ShowDialog()
                        ppi.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    papi.Dispose()
                    Exit Select
                End If
            ' This branch does not set TipoTicket, so the field keeps whatever value an earlier
            ' call left.
            Case Else

                If VeroImprimir = False Then
                    Try
                        ' Full-page layout handler used for every model not named above.
                        AddHandler papi.PrintPage, AddressOf Guiatraslado1

                        If nrft = "0" Then
                            NGuiaDespacho = AumentarNumbers("d"c)
                            Localcopias = NroCopiasTraslado
                        Else
                            NGuiaDespacho = nrft
                            Localcopias = 0
                        End If

                        For ErrH = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) = True Then
                                papi.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If
                            papi.DefaultPageSettings.Landscape = False
                            papi.PrintController = New StandardPrintController()
                            papi.Print()
                        Next

                        Return True

                    Catch ex As Exception
                        ' The same release rule applies: a number given by the caller is never
                        ' returned to the counter.
                        If nrft = "0" AndAlso ErrH = 0 Then
                            DisminuirNumbers("d"c)
                        End If
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, vbCritical, "Error de impresora")
                        Return False
                    End Try
                Else   'MOSTRAR PREVIEW
                    Try
                        Dim pagi As New System.Drawing.Printing.PageSettings
                        Dim ppi As New System.Windows.Forms.PrintPreviewDialog
                        papi.DefaultPageSettings = pagi
                        ' The preview uses the same full-page handler as the printed copies, so
                        ' both show one layout.
                        AddHandler papi.PrintPage, AddressOf Guiatraslado1
                        ppi.Document = papi
                        ppi.Document.DefaultPageSettings.Landscape = False
                        ppi.ShowDialog()
                        ppi.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    papi.Dispose()
                    Exit Select
                End If
        End Select
        ' Only preview runs get here, since every print path returns inside its own Try or Catch.
        Return False
    End Function


#End Region

End Class
