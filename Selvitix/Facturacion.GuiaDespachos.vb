' Prints or previews one guide document through System.Drawing.Printing. GuiaDespachos copies the
' caller's header values into class-level buffers and counters, then picks a PrintPage handler and
' a TipoTicket value from the print model name. On a real print it takes a new number from
' AumentarNumbers when none is passed, prints one or more copies, and can give that number back
' through DisminuirNumbers if printing fails. Preview shows the same handler in a
' PrintPreviewDialog and never touches the numbering. All shared state is set in class fields
' before Print or ShowDialog raises the PrintPage event.
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.IO.Ports
Imports System.Math
Imports System.Net.Sockets

Partial Public Class Facturacion
    ''' <summary>
    ''' Returns True once every copy has gone through Print. It returns False when a print error is
    ''' caught, and also after a preview, because that path reaches End Function without a Return
    ''' and a Boolean function then yields its default False.
    ''' </summary>
    Public Function GuiaDespachos(ByVal nrft As String, ByVal ModelodeImpresionDoc As String, ByVal ImpresoraAsignada As String, ByVal Obji As Object, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal Diridesp As String, ByVal tili As String, ByVal ndocvincula As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal Ndetalles As String, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal VeroImprimir As Boolean) As Boolean

        ' The configuration key is the prefix "GD" joined to the model name, so the model "Ticket"
        ' loads "GDTicket" and each model has its own layout settings.
        CargarConfDoc("GD" & ModelodeImpresionDoc)
        ' Val reads the leading number of the option text, so "12" gives 12 and non-numeric text
        ' gives 0.
        MaxItems = Val(Plt_Opciones(20))


        ' These counters and coordinates are class fields that persist between calls, so they are
        ' reset on every call before any page event runs. The starting coordinates are fixed at 0
        ' and 20.
        ItemsImpresos = 0
        ItemsActuales = 0
        CorX = 0
        Cory = 20
        Encabeza1 = True
        Objtt = Obji
        ' Setting Length to 0 empties the shared StringBuilder before Append, so each buffer holds
        ' only this call's value and never text left from an earlier guide.
        Clinti1.Length = 0
        Dim LclinDemo = ""
        ' The prefix is added only when Ltrue is False and LdemoX is anything other than 2. For
        ' example, with Ltrue False, LdemoX 1 and client "cliente", the buffer holds "DEMO
        ' CLIENTE".
        If Not Ltrue And LdemoX <> 2 Then LclinDemo = "DEMO "
        Clinti1.Append(LclinDemo & clinti.ToUpper)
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
        ' Page1 restarts at 1 for every guide, whatever page the previous document ended on.
        PedNum1 = PedNum
        Page1 = 1
        ' Objtt is used late bound, so the object passed in must expose Rows.Count. MaximoTotal is
        ' the last row index: 5 rows give 4, and an empty table gives -1.
        MaximoTotal = Val(Objtt.Rows.Count) - 1
        Dim p1 As New System.Drawing.Printing.PrintDocument
        ' CopiaImpresa becomes True only after a Print call returns without throwing. The Catch
        ' blocks read it to decide whether to give back the reserved number.
        Dim CopiaImpresa As Boolean = False

        ' The model name selects two things. "Ticket" and "Ticket SF 40" set TipoTicket 0, while
        ' "Ticket Mini" and "Ticket SF 30" set 1. The plain "Ticket" models use the _CF handler
        ' and the "SF" models use the _SF handler. Any other name uses GuiaDespacho1.
        Select Case ModelodeImpresionDoc
            Case "Ticket"
                TipoTicket = 0
                If VeroImprimir = False Then
                    Try
                        AddHandler p1.PrintPage, AddressOf GuiaDespachoTicket_CF
                        ' A value of "0" means a new guide, so a number is reserved before
                        ' printing and the configured extra copies apply. Any other value is
                        ' treated as an existing number being reprinted.
                        If nrft = "0" Then
                            NGuiaDespacho = AumentarNumbers("d"c)
                            Localcopias = NroCopiasGuia
                        Else
                            NGuiaDespacho = nrft
                            Localcopias = 0
                        End If
                        ' The loop runs from 0 to Localcopias inclusive, so it prints Localcopias
                        ' + 1 times. With NroCopiasGuia at 2 a new guide prints 3 times, and a
                        ' reprint prints once.
                        For K = 0 To Localcopias
                            ' The printer name is set only when ValPrinter accepts it. Otherwise
                            ' the PrintDocument keeps its default printer, and the job still
                            ' prints.
                            If ValPrinter(ImpresoraAsignada) Then
                                p1.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If
                            p1.DefaultPageSettings.Landscape = False
                            ' StandardPrintController sends the job without the default
                            ' printing-status dialog.
                            p1.PrintController = New StandardPrintController()
                            p1.Print()
                            CopiaImpresa = True
                        Next
                        Return True
                    Catch ex As Exception
                        ' Only new guides give their reserved number back. A reprint keeps the
                        ' number it was called with. The number is returned only if no copy
                        ' printed before the error.
                        If nrft = "0" AndAlso Not CopiaImpresa Then DisminuirNumbers("d"c)
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try

                Else

                    ' The preview path shows the pages without calling AumentarNumbers, so
                    ' NGuiaDespacho keeps whatever value it already holds.
                    Try
                        Dim ps As New PageSettings()
                        Dim pd As New PrintPreviewDialog()
                        ' A new PageSettings replaces the document's defaults before the handler
                        ' is attached. Landscape is then forced off through the dialog's document.
                        p1.DefaultPageSettings = ps
                        AddHandler p1.PrintPage, AddressOf GuiaDespachoTicket_CF
                        pd.Document = p1
                        pd.Document.DefaultPageSettings.Landscape = False
                        pd.ShowDialog()
                        ' Both the dialog and the document are disposed once ShowDialog returns,
                        ' because each preview builds new ones.
                        pd.Dispose()
                        p1.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try

                End If
            ' This case matches "Ticket" in every step except TipoTicket, which is 1 here. The
            ' layout difference therefore comes from that flag inside the shared _CF handler.
            Case "Ticket Mini"
                TipoTicket = 1
                If VeroImprimir = False Then
                    Try
                        AddHandler p1.PrintPage, AddressOf GuiaDespachoTicket_CF
                        If nrft = "0" Then
                            NGuiaDespacho = AumentarNumbers("d"c)
                            Localcopias = NroCopiasGuia
                        Else
                            NGuiaDespacho = nrft
                            Localcopias = 0
                        End If
                        For K = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) Then
                                p1.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If
                            p1.DefaultPageSettings.Landscape = False
                            p1.PrintController = New StandardPrintController()
                            p1.Print()
                            CopiaImpresa = True
                        Next
                        Return True
                    Catch ex As Exception
                        ' The rollback follows the same rule as in the first case: only a new
                        ' guide with no finished copy gives its number back.
                        If nrft = "0" AndAlso Not CopiaImpresa Then DisminuirNumbers("d"c)
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try

                Else

                    Try
                        Dim ps As New PageSettings()
                        Dim pd As New PrintPreviewDialog()
                        p1.DefaultPageSettings = ps
                        AddHandler p1.PrintPage, AddressOf GuiaDespachoTicket_CF
                        pd.Document = p1
                        pd.Document.DefaultPageSettings.Landscape = False
                        pd.ShowDialog()
                        pd.Dispose()
                        p1.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try

                End If
            ' The SF models use GuiaDespachoTicket_SF and set TipoTicket in the same way as the
            ' _CF models: 0 for "Ticket SF 40".
            Case "Ticket SF 40"
                TipoTicket = 0
                If VeroImprimir = False Then
                    Try
                        AddHandler p1.PrintPage, AddressOf GuiaDespachoTicket_SF
                        If nrft = "0" Then
                            NGuiaDespacho = AumentarNumbers("d"c)
                            Localcopias = NroCopiasGuia
                        Else
                            NGuiaDespacho = nrft
                            Localcopias = 0
                        End If
                        For K = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) Then
                                p1.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If
                            p1.DefaultPageSettings.Landscape = False
                            p1.PrintController = New StandardPrintController()
                            p1.Print()
                            CopiaImpresa = True
                        Next
                        Return True
                    Catch ex As Exception
                        If nrft = "0" AndAlso Not CopiaImpresa Then DisminuirNumbers("d"c)
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try

                Else

                    Try
                        Dim ps As New PageSettings()
                        Dim pd As New PrintPreviewDialog()
                        p1.DefaultPageSettings = ps
                        AddHandler p1.PrintPage, AddressOf GuiaDespachoTicket_SF
                        pd.Document = p1
                        pd.Document.DefaultPageSettings.Landscape = False
                        pd.ShowDialog()
                        pd.Dispose()
                        p1.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try

                End If
            ' "Ticket SF 30" pairs the _SF handler with TipoTicket 1.
            Case "Ticket SF 30"
                TipoTicket = 1
                If VeroImprimir = False Then
                    Try
                        AddHandler p1.PrintPage, AddressOf GuiaDespachoTicket_SF
                        If nrft = "0" Then
                            NGuiaDespacho = AumentarNumbers("d"c)
                            Localcopias = NroCopiasGuia
                        Else
                            NGuiaDespacho = nrft
                            Localcopias = 0
                        End If
                        For K = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) Then
                                p1.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If
                            p1.DefaultPageSettings.Landscape = False
                            p1.PrintController = New StandardPrintController()
                            p1.Print()
                            CopiaImpresa = True
                        Next
                        Return True
                    Catch ex As Exception
                        If nrft = "0" AndAlso Not CopiaImpresa Then DisminuirNumbers("d"c)
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try

                Else

                    Try
                        Dim ps As New PageSettings()
                        Dim pd As New PrintPreviewDialog()
                        p1.DefaultPageSettings = ps
                        AddHandler p1.PrintPage, AddressOf GuiaDespachoTicket_SF
                        pd.Document = p1
                        pd.Document.DefaultPageSettings.Landscape = False
                        pd.ShowDialog()
                        pd.Dispose()
                        p1.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try

                End If
            ' TipoTicket is not assigned here, so it keeps the value from the last ticket guide
            ' printed.
            Case Else
                If VeroImprimir = False Then
                    Try
                        AddHandler p1.PrintPage, AddressOf GuiaDespacho1
                        If nrft = "0" Then
                            NGuiaDespacho = AumentarNumbers("d"c)
                            Localcopias = NroCopiasGuia
                        Else
                            NGuiaDespacho = nrft
                            Localcopias = 0
                        End If
                        For K = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) Then
                                p1.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If
                            p1.DefaultPageSettings.Landscape = False
                            p1.PrintController = New StandardPrintController()
                            p1.Print()
                            CopiaImpresa = True
                        Next
                        Return True
                    Catch ex As Exception
                        ' A failure on a later copy keeps the number, because at least one copy
                        ' already used it.
                        If nrft = "0" AndAlso Not CopiaImpresa Then DisminuirNumbers("d"c)
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try

                Else

                    ' Preview for other models attaches GuiaDespacho1, the same handler as the
                    ' print branch above.
                    Try
                        Dim ps As New PageSettings()
                        Dim pd As New PrintPreviewDialog()
                        p1.DefaultPageSettings = ps
                        AddHandler p1.PrintPage, AddressOf GuiaDespacho1
                        pd.Document = p1
                        pd.Document.DefaultPageSettings.Landscape = False
                        pd.ShowDialog()
                        pd.Dispose()
                        p1.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try

                End If

        End Select

    End Function

End Class
