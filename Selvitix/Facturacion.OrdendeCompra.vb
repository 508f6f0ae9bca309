' Prints or previews a purchase order. The caller's values are copied into class-level fields, and
' a PrintDocument's PrintPage event is handed to a drawing handler that reads them. OrdendeCompra
' loads the layout settings named "OC" plus the model, resets the paging counters and fills the
' text buffers and amounts. The model name picks the handler: OrdendeCompra_leg for "Estandar", or
' OrdendeCompraTicket_legal for either ticket model, with TipoTicket telling them apart.
' VeroImprimir chooses between a print dialog and an on-screen preview. All state must be set
' before Print or ShowDialog runs, because the handlers read it while pages are drawn.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Drawing
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Text

Partial Public Class Facturacion

#Region "Documentos OC"


    '        IMPRESION DE ORDEN DE COMPRA 
    Public Function OrdendeCompra(ByVal nrft As String, ByVal ModelodeImpresionDoc As String, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal emailprov As String, ByVal MedioPagoA As String, ByVal Nrefpago As String, ByVal DetalleExtrapago As String, ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal b1a As Double, ByVal b2a As Double, ByVal b3a As Double, ByVal b4a As Double, ByVal bea As Double, ByVal i1a As Double, ByVal i2a As Double, ByVal i3a As Double, ByVal MoneD As String, ByVal MoneTCambio As Double, ByVal retencionIva As Double, ByVal retencionislr As Double, ByVal nobservaciones As String, ByVal VeroImprimir As Boolean) As Boolean

        ' Loads the layout for this document type, e.g. "OCTicket" when the model is "Ticket". It
        ' comes first so that values it sets, such as Plt_Opciones, are current when MaxItems is
        ' read below.
        CargarConfDoc("OC" + ModelodeImpresionDoc)
        ' The handler uses these counters and the starting coordinates to resume across pages.
        ' Resetting them stops a second order from continuing where the previous one stopped.
        ItemsImpresos = 0
        ItemsActuales = 0
        CorX = 0
        Cory = 20
        Encabeza1 = True
        ' Val turns non-numeric option text into 0, so a bad setting gives MaxItems = 0 rather
        ' than an error.
        MaxItems = (Val(Plt_Opciones(20)))
        Me.Objtt = Obji
        ' Each buffer is emptied through Length = 0 before appending. Otherwise text left from the
        ' previous order would stay in front of the new value.
        Det_pago1.Length = 0
        Det_pago1.Append(det_Pago)
        Clinti1.Length = 0
        Dim letrasdemo As String = ""
        ' Unless ltrue is True or LdemoX equals 2, the supplier name gets a "DEMO " prefix. For
        ' example, "acme" prints as "DEMO ACME".
        If ltrue = False And LdemoX <> 2 Then
            letrasdemo = "DEMO "
        End If
        Clinti1.Append(letrasdemo & clinti.ToUpper)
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
        vendedor1.Append(emailprov)
        Transportes1.Length = 0
        Transportes1.Append(MedioPagoA)
        CajasBulticos1.Length = 0
        CajasBulticos1.Append(Nrefpago)
        mensajeNuevo1.Length = 0
        mensajeNuevo1.Append(mensajeNuevo)
        NdetallesExtras.Length = 0
        NdetallesExtras.Append(DetalleExtrapago)
        LocalVmoneda1 = MoneTCambio
        montoSub = SubTotal
        MontoApagar1 = MontoApagar
        prdes1 = prdes
        Tot_Desc1 = Tot_Desc
        prRec1 = prRec
        Tot_Recargo1 = Tot_Recargo
        RetIva = retencionIva
        RetIslr = retencionislr
        Mipago1 = Mipago
        MonedaSe.Length = 0
        MonedaSe.Append(MoneD)
        B1 = b1a
        B2 = b2a
        B3 = b3a
        B4 = b4a
        Be = bea
        I1 = i1a
        I2 = i2a
        I3 = i3a
        Cond_pago1 = Cond_pago
        PedNum1 = nrft
        Page1 = 1
        ' Obji is late-bound, so it must expose Rows at run time. MaximoTotal is the last row
        ' index; an empty table gives -1.
        MaximoTotal = (Me.Objtt.Rows.Count - 1)

        CuponDesco.Length = 0
        CuponDesco.Append(nobservaciones)

        ' pd and pvDialog are created once for every branch and are disposed in the Finally block,
        ' whichever path returns.
        Dim pd As New System.Drawing.Printing.PrintDocument
        Dim pSize As New PageSettings

        Dim pvDialog As New PrintPreviewDialog

        Try
        ' A model name matching none of the cases prints nothing, yet the function still returns
        ' True.
        Select Case ModelodeImpresionDoc
            Case "Estandar"
                If VeroImprimir = False Then
                    Try
                        Dim PrintDiag As New PrintDialog
                        PrintDiag.UseEXDialog = True
                        pd.DefaultPageSettings = pSize
                        PrintDiag.Document = pd

                        ' The result is read before the dialog is disposed. The chosen printer
                        ' settings remain on pd through PrintDiag.Document.
                        Dim result As DialogResult = PrintDiag.ShowDialog()
                        PrintDiag.Dispose()

                        If result = DialogResult.OK Then
                            ' The handler is attached only after OK. On Cancel no page event fires
                            ' and the function returns True.
                            AddHandler pd.PrintPage, AddressOf OrdendeCompra_leg
                            pd.DefaultPageSettings.Landscape = False
                            ' StandardPrintController prints without the page-progress window that
                            ' the default controller shows.
                            pd.PrintController = New StandardPrintController

                            pd.Print()
                        End If
                    Catch ex As Exception
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        ' False is returned only when printing raises an exception. The Finally
                        ' block still disposes pd and pvDialog.
                        Return False
                    End Try
                Else
                    Try
                        pd.DefaultPageSettings.Landscape = False
                        ' Assigning pSize replaces the settings changed on the line above. The
                        ' portrait setting is therefore applied again through pvDialog.Document,
                        ' which is the same pd.
                        pd.DefaultPageSettings = pSize
                        AddHandler pd.PrintPage, AddressOf OrdendeCompra_leg
                        pvDialog.Document = pd
                        pvDialog.Document.DefaultPageSettings.Landscape = False
                        pvDialog.ShowDialog()
                    Catch exec As Exception
                        ' A preview error is only shown to the user. Execution then falls through
                        ' to Return True.
                        MessageBox.Show(exec.Message)
                    End Try


                End If

            Case "Ticket"
                ' Both ticket models share one handler, and TipoTicket is how that handler picks
                ' its layout: 0 here, 1 for "Ticket Mini".
                TipoTicket = 0
                If VeroImprimir = False Then
                    Try
                        Dim PrintDiag As New PrintDialog
                        PrintDiag.UseEXDialog = True
                        pd.DefaultPageSettings = pSize
                        PrintDiag.Document = pd

                        Dim result As DialogResult = PrintDiag.ShowDialog()
                        PrintDiag.Dispose()

                        If result = DialogResult.OK Then
                            AddHandler pd.PrintPage, AddressOf OrdendeCompraTicket_legal
                            pd.DefaultPageSettings.Landscape = False
                            pd.PrintController = New StandardPrintController

                            pd.Print()
                        End If
                    Catch ex As Exception
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try
                        pd.DefaultPageSettings.Landscape = False
                        pd.DefaultPageSettings = pSize
                        AddHandler pd.PrintPage, AddressOf OrdendeCompraTicket_legal
                        pvDialog.Document = pd
                        pvDialog.Document.DefaultPageSettings.Landscape = False
                        pvDialog.ShowDialog()

                    Catch exec As Exception
                        MessageBox.Show(exec.Message)
                    End Try


                End If

            Case "Ticket Mini"
                ' Same flow as "Ticket", but with TipoTicket = 1 so that the shared handler uses
                ' the mini layout.
                TipoTicket = 1
                If VeroImprimir = False Then
                    Try
                        Dim PrintDiag As New PrintDialog
                        PrintDiag.UseEXDialog = True
                        pd.DefaultPageSettings = pSize
                        PrintDiag.Document = pd

                        Dim result As DialogResult = PrintDiag.ShowDialog()
                        PrintDiag.Dispose()

                        If result = DialogResult.OK Then
                            AddHandler pd.PrintPage, AddressOf OrdendeCompraTicket_legal
                            pd.DefaultPageSettings.Landscape = False
                            pd.PrintController = New StandardPrintController

                            pd.Print()
                        End If
                    Catch ex As Exception
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try
                        pd.DefaultPageSettings.Landscape = False
                        pd.DefaultPageSettings = pSize
                        AddHandler pd.PrintPage, AddressOf OrdendeCompraTicket_legal

                        pvDialog.Document = pd
                        pvDialog.Document.DefaultPageSettings.Landscape = False
                        pvDialog.ShowDialog()

                    Catch exec As Exception
                        MessageBox.Show(exec.Message)
                    End Try
                End If

        End Select
        Finally
            pvDialog.Dispose()
            pd.Dispose()
        End Try

        ' True means no print exception occurred. It does not confirm that a page was printed,
        ' because a cancelled dialog and an unknown model also reach this line.
        Return True
    End Function

#End Region

End Class
