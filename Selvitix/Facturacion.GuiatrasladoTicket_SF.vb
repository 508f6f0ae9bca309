' Draws a goods-transfer ticket (not a sale) onto one print page from shared form fields: company
' header, guide number, client and transport details, then item rows read from the Objtt grid, and
' a closing block. The vertical position lives in the shared Cory field, and item progress lives
' in ItemsImpresos and ItemsActuales; the method advances both and resets them to zero after the
' last row. Entries of Plt_Opciones switch sections on or off and set the top and bottom margins.
' Text is cut to AnchoTicket characters, which depends on TipoTicket.
Imports System.Drawing.Printing
Imports DPFP.Verification
Imports System.Text
Imports System.Data.OleDb
Imports TIKAMLib
Imports Fiscal
Imports PrtFiscal_DevPrSeInst
Imports VB = Microsoft.VisualBasic
Partial Public Class Facturacion

    Private Sub GuiatrasladoTicket_SF(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim fuente As String = "Arial"
        Dim FontTit As New Font(fuente, 8, FontStyle.Bold)
        Dim altodeFila As Integer = 15

        Dim AnchoTicket As Short = 40

        ' A TipoTicket of 0 allows 40 characters per line; any other value allows 30.
        If TipoTicket = 0 Then
            AnchoTicket = 40
        Else
            AnchoTicket = 30
        End If

        ' The top margin is Plt_Opciones(17) times 20 units, so an option value of 2 starts
        ' drawing at y = 40.
        Cory = Plt_Opciones(17) * 20

        Dim Msg_Lineas As String
        If Plt_Opciones(3) = 1 Then
            ev.Graphics.DrawString(VB.Left(NombreEmpresa.ToString, AnchoTicket), FontTit, Brushes.Blue, 0, Cory)
            Cory += altodeFila
            ' Each font swap disposes the previous font first, so only one FontTit instance is
            ' alive at a time.
            FontTit.Dispose()
            FontTit = New Font("Arial", 7, FontStyle.Regular)
            ev.Graphics.DrawString(VB.Left(IDpais.ToString & ": " & RifEmpresa.ToString, AnchoTicket), FontTit, Brushes.Black, 0, Cory)
            Cory += altodeFila
            ev.Graphics.DrawString(VB.Left(DirEmpresa.ToString, AnchoTicket), FontTit, Brushes.Black, 0, Cory)
            Cory += altodeFila
            ev.Graphics.DrawString(VB.Left(TelEmpresa.ToString, AnchoTicket), FontTit, Brushes.Black, 0, Cory)
            Cory += altodeFila
        End If
        FontTit.Dispose()
        FontTit = New Font(fuente, 10, FontStyle.Bold)

        If Plt_Opciones(8) = 1 Then
            ev.Graphics.DrawString("Guía de Traslado # " & NGuiaDespacho, FontTit, Brushes.Black, 0, Cory)
            Cory += altodeFila
        End If

        FontTit.Dispose()
        FontTit = New Font(fuente, 8, FontStyle.Regular)
        ev.Graphics.DrawString("Fecha Emisión: " & FechaEmite1.ToString, FontTit, Brushes.Black, 0, Cory)
        Cory += altodeFila
        ev.Graphics.DrawString("Traslado, No Representa venta", FontTit, Brushes.Black, 0, Cory)
        Cory += altodeFila

        ev.Graphics.DrawString("Motivo: ", FontTit, Brushes.Black, 0, Cory)
        Cory += altodeFila
        ev.Graphics.DrawString(VB.Left(NdetallesExtras.ToString & ", " & mensajeNuevo1.ToString, AnchoTicket), FontTit, Brushes.Black, 0, Cory)
        Cory += altodeFila

        ev.Graphics.DrawString(ClienteSTR.ToString, FontTit, Brushes.Black, 0, Cory)
        Cory += altodeFila
        FontTit.Dispose()
        FontTit = New Font(fuente, 8, FontStyle.Bold)
        ev.Graphics.DrawString(VB.Left(Clinti1.ToString, AnchoTicket), FontTit, Brushes.Black, 0, Cory)
        Cory += altodeFila
        FontTit.Dispose()
        FontTit = New Font(fuente, 8, FontStyle.Regular)
        ev.Graphics.DrawString(IDpais.ToString & ": " & Cii1.ToString, FontTit, Brushes.Black, 0, Cory)
        Cory += altodeFila

        ' In VB, comparing a string to Nothing treats Nothing as an empty string, so these
        ' optional lines are skipped when the value is empty.
        If Tili1.ToString <> Nothing Then
            ev.Graphics.DrawString("Telefono: " & Tili1.ToString, FontTit, Brushes.Black, 0, Cory)
            Cory += altodeFila
        End If
        If vendedor1.ToString <> Nothing Then
            ev.Graphics.DrawString(VB.Left("Atención: " & vendedor1.ToString, AnchoTicket), FontTit, Brushes.Black, 0, Cory)
            Cory += altodeFila
        End If

        If Diri1.ToString <> Nothing Then
            ev.Graphics.DrawString(VB.Left(Diri1.ToString, AnchoTicket), FontTit, Brushes.Black, 0, Cory)
            Cory += altodeFila
            ' A long address gets one continuation line. With a width of 40 and 55 characters,
            ' characters 1–40 go on the first line and 41–55 on the second; anything past
            ' character 80 is not printed.
            If Len(Diri1.ToString) > AnchoTicket Then
                ev.Graphics.DrawString(Mid(Diri1.ToString, AnchoTicket + 1, 40), FontTit, Brushes.Black, 0, Cory)
                Cory += altodeFila
            End If
        End If

        If Plt_Opciones(7) = 1 Then
            If Transportes1.ToString <> Nothing Then
                ev.Graphics.DrawString(VB.Left("Transporte: " & Transportes1.ToString, AnchoTicket), FontTit, Brushes.Black, 0, Cory)
                Cory += altodeFila
            End If
        End If
        ' The origin text comes from Det_pago1 and the destination text from FechaVence1.
        ev.Graphics.DrawString(VB.Left("Origen: " & Det_pago1.ToString, AnchoTicket), FontTit, Brushes.Black, 0, Cory)
        Cory += altodeFila

        ev.Graphics.DrawString(VB.Left("Destino: " & FechaVence1.ToString, AnchoTicket), FontTit, Brushes.Black, 0, Cory)
        Cory += altodeFila

        ev.Graphics.DrawString(VB.Left("Cantidad de Items: " & prdes1, AnchoTicket), FontTit, Brushes.Black, 0, Cory)
        Cory += altodeFila

        ' This transport line does not depend on Plt_Opciones(7). With that option on and a value
        ' present, the transport text prints twice.
        ev.Graphics.DrawString(VB.Left("Transporte: " & Transportes1.ToString, AnchoTicket), FontTit, Brushes.Black, 0, Cory)
        Cory += altodeFila

        ev.Graphics.DrawString(VB.Left("Peso Aprox: " & CajasBulticos1.ToString, AnchoTicket), FontTit, Brushes.Black, 0, Cory)
        Cory += altodeFila

        ev.Graphics.DrawString(StrDup(AnchoTicket, "-"), FontTit, Brushes.Black, 0, Cory)
        Cory += altodeFila

        ev.Graphics.DrawString(VB.Left("DETALLE DE PRODUCTOS", AnchoTicket), FontTit, Brushes.Black, 0, Cory)
        Cory += altodeFila
        ev.Graphics.DrawString(StrDup(AnchoTicket, "-"), FontTit, Brushes.Black, 0, Cory)
        Cory += altodeFila

        Dim Casilla_Porciones4, linnx1 As String
        'Detalles

        Do Until ItemsImpresos > MaximoTotal
            ' Column 0 of the current Objtt row follows the word "Cantidad", and column 6 is
            ' appended after it.
            Msg_Lineas = "Cantidad " & Objtt(0, ItemsImpresos).Value & " " & Objtt(6, ItemsImpresos).Value
            ev.Graphics.DrawString(Msg_Lineas, FontTit, Brushes.Black, 0, Cory)
            Cory += altodeFila

            linnx1 = ""
            ' When Plt_Opciones(27) is 1, column 1 is prefixed to the column 2 description.
            ' Otherwise the text starts with a single space.
            If Plt_Opciones(27) = 1 Then
                linnx1 = Objtt(1, ItemsImpresos).Value
            End If
            Casilla_Porciones4 = linnx1 & " " & Objtt(2, ItemsImpresos).Value

            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Casilla_Porciones4, AnchoTicket), FontTit, Brushes.Black, 0, Cory)

            ' A long description wraps onto one extra line of at most AnchoTicket characters. With
            ' a width of 30 and 70 characters, characters 1–30 and 31–60 print and 61–70 are
            ' dropped.
            If Casilla_Porciones4.Length > AnchoTicket Then
                Cory += altodeFila
                ev.Graphics.DrawString(Mid(Casilla_Porciones4, AnchoTicket + 1, AnchoTicket), FontTit, Brushes.Black, 0, Cory)
            End If

            ' The exit condition only tests the item count, so every remaining row is drawn on
            ' this page.
            ItemsImpresos += 1
            ItemsActuales += 1

            Cory += altodeFila
        Loop

        'Caja Total

        If ItemsImpresos >= MaximoTotal Then
            ' The loop ends only once ItemsImpresos exceeds MaximoTotal, so this closing block
            ' runs after it. The count shown is the final ItemsImpresos value; starting from 0,
            ' that is MaximoTotal + 1.
            FontTit.Dispose()
            FontTit = New Font(fuente, 8, FontStyle.Regular)
            If Plt_Opciones(4) = 1 Then
                ' The first total uses Plt_Opciones(24) as its x position; the repeat below the
                ' dashes is drawn at x = 0 in a smaller bold font.
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, FontTit, Brushes.Black, Plt_Opciones(24), Cory)
                Cory += altodeFila
            End If
            ev.Graphics.DrawString(StrDup(AnchoTicket, "-"), FontTit, Brushes.Black, 0, Cory)
            Cory += altodeFila
            If Plt_Opciones(4) = 1 Then
                FontTit.Dispose()
                FontTit = New Font(fuente, 6, FontStyle.Bold)
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, FontTit, Brushes.Black, 0, Cory)
                Cory += altodeFila
                FontTit.Dispose()
                FontTit = New Font(fuente, 8, FontStyle.Regular)
            End If

            ' VB's And evaluates both sides, and the message prints only when option 2 is 1 and
            ' mensajeNuevo1 is non-empty.
            If Plt_Opciones(2) = 1 And mensajeNuevo1.ToString <> Nothing Then
                ev.Graphics.DrawString(VB.Left(mensajeNuevo1.ToString, AnchoTicket), FontTit, Brushes.Black, 0, Cory)
                Cory += altodeFila
            End If
            If MensajeEnFacturayNotas.ToString <> Nothing Then
                ev.Graphics.DrawString(VB.Left(MensajeEnFacturayNotas.ToString, AnchoTicket), FontTit, Brushes.Black, 0, Cory)
                Cory += altodeFila
            End If

            If Plt_Opciones(16) = 1 Then
                ' Any exception while building or drawing the barcode is swallowed, and the ticket
                ' continues without the image.
                Try
                    Cory += altodeFila

                    Dim CodidoWRancho1, CodidoWAlto1, CodidoWIni1 As Short
                    CodidoWRancho1 = 100

                    CodidoWAlto1 = 50
                    CodidoWIni1 = 20

                    ' The image returned by ax.ReturnCodeBarCode128 for PedNum1 is scaled into a
                    ' 100 by 50 box, 20 units right of CorX. Cory then moves past its height.
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + CodidoWIni1, Cory, CodidoWRancho1, CodidoWAlto1)
                    Cory += CodidoWAlto1
                Catch ex As Exception

                End Try
            End If
            Cory += altodeFila

            Using FontSinCredito As New Font("Arial", 10, FontStyle.Regular)
                ev.Graphics.DrawString("¡Sin Derecho a Credito Fiscal!", FontSinCredito, Brushes.Black, 0, Cory)
            End Using
            ' The bottom feed is Plt_Opciones(21) times 20 units. The lone dash below is drawn at
            ' that position, so the printed output extends that far.
            Cory += Val(Plt_Opciones(21)) * 20


            Using FontGuion As New Font(fuente, 8, FontStyle.Regular)
                ev.Graphics.DrawString("-", FontGuion, Brushes.Black, 0, Cory)
            End Using
            ' The shared counters and coordinates are cleared so the next print job starts at the
            ' first item and the top of the page. HasMorePages = False ends the job after this
            ' page.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = 0
            ev.HasMorePages = False
            FontTit.Dispose()
            Exit Sub
        End If
        FontTit.Dispose()

    End Sub

End Class
