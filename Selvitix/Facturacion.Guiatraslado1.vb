' Prints one page of a transfer guide, a delivery document that the page itself says is not a
' sale, as a PrintPage handler. It draws the header through TituloFactura, then the customer and
' transport block, the column titles, and item rows read from the grid Objtt. It ends with either
' the closing footer or a note that the list continues. The counters ItemsImpresos, ItemsActuales,
' Page1, Cory and CorX live outside the method and carry over between page calls, so each new page
' resumes at the next unprinted item. Plt_Opciones entries serve as flags compared to 1, as X
' positions and as font sizes.
#Region "Imports"
Imports System
Imports System.Drawing
Imports System.Text
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports System.Drawing.Drawing2D
Imports System.Security.Cryptography
Imports DTPDFiscalCOM
Imports merchant
Imports zxing
Imports zxing.common
#End Region

Partial Public Class Facturacion

#Region "Variables"
#Disable Warning BC42105 ' La función no devuelve el valor de todas las rutas de acceso de código
#End Region

#Region "Impresion Venta"

#Region "Impresion Guia de Traslado"
    Private Sub Guiatraslado1(sender As Object, ev As PrintPageEventArgs)
        Dim sf As New StringFormat
        ' Row step is the header font size plus 8, so a size of 9 gives 17-pixel rows.
        Dim intFilas As Integer = Plt_Opciones(47) + 8
        Dim Altfa1 As Int32 = Plt_Opciones(48) + 7
        Dim nFont As Font = New Font("Arial", 8, FontStyle.Bold)
        Dim strFormat As New StringFormat(StringFormatFlags.NoClip)
        Dim PuntoX1 As Integer = 45
        strFormat.Alignment = StringAlignment.Near
        sf.Alignment = StringAlignment.Far

        ''SE Carga el Titulo de la Factura
        Cory = Plt_Opciones(17) * 20
        ' Each page recomputes the left edge from the margin, so resetting CorX at the end does
        ' not affect later pages.
        CorX = ev.MarginBounds.Left - 70
        ' TituloFactura draws the header and returns the Y position below it, and the rest of the
        ' page is laid out from there.
        Cory = TituloFactura(ev, Plt_Opciones(3), Cory, CorX, Val(Plt_Opciones(9)), Val(Plt_Opciones(40)), Val(Plt_Opciones(41)), Val(Plt_Opciones(44)))
        ' Remembers the top of the customer block so the optional frame at the end of the block
        ' can span from here to the block's bottom.
        Dim CorySt As Integer = Cory + 2
        Cory += intFilas + 5
        ' With the far-aligned format sf, Plt_Opciones(23) is the right edge the text ends at, not
        ' where it starts.
        If Plt_Opciones(8) = 1 Then
            ev.Graphics.DrawString("Guía de Traslado # " & NGuiaDespacho, New System.Drawing.Font("Arial", 12, FontStyle.Bold), Brushes.Black, Plt_Opciones(23), Cory, sf)
        End If
        Cory += intFilas + 5
        ev.Graphics.DrawString("Fecha Emisión: " & FechaEmite1.ToString & ",    Traslado, No Representa ninguna venta", New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(23), Cory, sf)
        Cory += intFilas
        ev.Graphics.DrawString("Motivo: ", New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22), Cory)
        ev.Graphics.DrawString(NdetallesExtras.ToString & ", " & mensajeNuevo1.ToString, New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 60, Cory)

        Cory += intFilas
        ev.Graphics.DrawString(ClienteSTR.ToString, New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22), Cory)
        ev.Graphics.DrawString(Clinti1.ToString, New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 90, Cory)

        Cory += intFilas
        ev.Graphics.DrawString(IDpais.ToString & ": ", New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22), Cory)
        ev.Graphics.DrawString(Cii1.ToString, New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 90, Cory)
        ' In Visual Basic, comparing a string with Nothing treats Nothing as an empty string, so
        ' this tests for a non-empty value.
        If Tili1.ToString <> Nothing Then
            ev.Graphics.DrawString("Telefono:", New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 250, Cory)
            ev.Graphics.DrawString(Tili1.ToString, New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 330, Cory)
        End If
        If vendedor1.ToString <> Nothing Then
            ev.Graphics.DrawString("Atención: ", New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 510, Cory)
            ev.Graphics.DrawString(vendedor1.ToString, New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 580, Cory)

        End If

        Cory += intFilas
        ev.Graphics.DrawString("Dirección:", New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22), Cory)
        ' The address box runs from the value column to the right edge and is two font sizes tall,
        ' so long addresses wrap onto a second line; two rows are reserved below it.
        Dim Rect As New Rectangle(Plt_Opciones(22) + 90, Cory, Val(Plt_Opciones(23)) - Val(Plt_Opciones(22) + 90), Val(Plt_Opciones(47)) * 2)
        ev.Graphics.DrawString(Diri1.ToString, New System.Drawing.Font("Arial", Plt_Opciones(47)), Brushes.Black, Rect, strFormat)

        Cory += (intFilas) * 2

        ' Set only when the optional transport line was drawn, so the extra row below is added
        ' only in that case.
        Dim BolEsta As Boolean = False
        ''Guia de Traslado 
        If Plt_Opciones(7) = 1 Then
            Cory += intFilas
            If Transportes1.ToString <> Nothing Then
                ev.Graphics.DrawString("Transporte: ", New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22), Cory)
                ev.Graphics.DrawString(Strings.Left(Transportes1.ToString, 50), New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 130, Cory)
                BolEsta = True
            End If
        End If
        If BolEsta Then Cory += intFilas
        ev.Graphics.DrawString("Origen:", New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22), Cory)
        ev.Graphics.DrawString(Det_pago1.ToString, New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 80, Cory)

        ev.Graphics.DrawString("Destino: ", New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 300, Cory)
        ev.Graphics.DrawString(FechaVence1.ToString, New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 380, Cory)

        'En Guia de traslado cambia el Dias de credito por el sguiente texto: Cantidad de Items:  y Items 
        Cory += intFilas
        ev.Graphics.DrawString("Cantidad de Items: ", New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 300, Cory)
        ev.Graphics.DrawString(prdes1, New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 450, Cory)

        Cory += 20

        ev.Graphics.DrawString("Transporte: ", New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22), Cory)
        ev.Graphics.DrawString(Transportes1.ToString, New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 100, Cory)

        ev.Graphics.DrawString("Peso Aprox: ", New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 350, Cory)
        ev.Graphics.DrawString(CajasBulticos1.ToString, New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 450, Cory)

        Cory += 20
        If Plt_Opciones(58) = 1 Then
            ' The frame starts 2 pixels left of the header's X and is 140 pixels wider than the
            ' margin width, enclosing everything from CorySt down to the current Y.
            ev.Graphics.DrawRectangle(Pens.Black, CorX - 2, CorySt, ev.MarginBounds.Width + 140, Cory - CorySt)
        End If

        ' Leaves a gap of 18 pixels per unit of Plt_Opciones(18) before the column titles.
        Cory += 18 * Plt_Opciones(18)
        ''Imprime los Titulos de Las columnas de la Factura 
        ev.Graphics.DrawString("Cantidad", New System.Drawing.Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(33), Cory, sf)
        If Plt_Opciones(27) = 1 Then
            ev.Graphics.DrawString("Código", New System.Drawing.Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(34), Cory)
        End If
        ev.Graphics.DrawString("Descripción", New System.Drawing.Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(35), Cory)
        If Plt_Opciones(30) = 1 Then
            ev.Graphics.DrawString("Costo UNI " & MonedaSe.ToString, New System.Drawing.Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(37), Cory, sf)
        End If
        If Plt_Opciones(31) = 1 Then
            ev.Graphics.DrawString("Costo Total " & MonedaSe.ToString, New System.Drawing.Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(38), Cory, sf)
        End If
        Cory += 20
        ' Item rows use the detail font size in Plt_Opciones(48), not the header size.
        nFont = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)
        ''Imprime las Lineas Detalles de la Factura 
        Do While ItemsActuales < MaxItems
            'Se pregunta si los Items Impresos son los Ultimos a Imprimir
            If ItemsImpresos > MaximoTotal Then
                ' MaximoTotal is the last grid row index to print, so the loop stops once
                ' ItemsImpresos has gone past it; otherwise it stops when the page's MaxItems
                ' lines are used.
                Exit Do
            End If
            ' Grid columns used: 0 code, 1 description, 2 quantity, 4 unit cost, 5 total, and 12
            ' and 13 for the two lot parts.
            ev.Graphics.DrawString(Objtt.Item(2, ItemsImpresos).Value, nFont, Brushes.Black, Plt_Opciones(33), Cory, sf)
            'Se imprime  Codigo del Producto
            If Plt_Opciones(27) = 1 Then
                ev.Graphics.DrawString(Strings.Left(Objtt.Item(0, ItemsImpresos).Value, 15), nFont, Brushes.Black, Plt_Opciones(34), Cory)
            End If
            Dim deta1 As String = ""
            ' The lot suffix is added only when both lot cells are non-blank, giving text such as
            ' " Lote # A1-05".
            If Trim$(Objtt.Item(12, ItemsImpresos).Value) <> "" And Trim$(Objtt.Item(13, ItemsImpresos).Value) <> "" Then
                deta1 = " Lote # " & Objtt.Item(12, ItemsImpresos).Value & "-" & Objtt.Item(13, ItemsImpresos).Value
            End If
            Dim Prdes As String = Objtt.Item(1, ItemsImpresos).Value & deta1
            'Se impriem Descripcion del Producto
            ev.Graphics.DrawString(Strings.Left(Prdes.Replace("total", "t*tal").Replace("TOTAL", "T*TAL"), Plt_Opciones(42)), nFont, Brushes.Black, Plt_Opciones(35), Cory)

            ' A description longer than the limit takes a second line. With a limit of 40 and 55
            ' characters, characters 1 to 40 print here and 41 to 55 print 15 pixels lower. That
            ' item uses two of the page's lines, and the costs print on the second line.
            If Len(Prdes) > Plt_Opciones(42) Then
                ItemsActuales += 1
                Cory += 15
                'Se impriem Descripcion del Producto
                ev.Graphics.DrawString(Mid(Prdes, Plt_Opciones(42) + 1, Plt_Opciones(42)), nFont, Brushes.Black, Plt_Opciones(35), Cory)
            End If
            ''Costos de los Productos 
            'Costo Unitario
            If Plt_Opciones(30) = 1 Then
                ev.Graphics.DrawString(Format$(CDbl(Objtt.Item(4, ItemsImpresos).Value), "#,##0.00"), nFont, Brushes.Black, Plt_Opciones(37), Cory, sf)
            End If
            'Costo Total
            Dim TotalPro As Double = 0
            ' A non-numeric total cell prints as 0.00 instead of raising a conversion error.
            If IsNumeric(Objtt.Item(5, ItemsImpresos).Value) Then TotalPro = Objtt.Item(5, ItemsImpresos).Value
            If Plt_Opciones(31) = 1 Then
                ev.Graphics.DrawString(Format$(TotalPro, "#,##0.00"), nFont, Brushes.Black, Plt_Opciones(38), Cory, sf)
            End If
            ItemsActuales += 1
            ItemsImpresos += 1
            ' Every item advances 15 pixels and one page line, in addition to any wrap line above.
            Cory += 15

        Loop

        ''*****************************************************************************************************
        If ItemsImpresos > MaximoTotal Then
            ' Adds 15 pixels for each unused line so the footer sits at the same height on a short
            ' last page. For example, MaxItems 20 with 12 used adds 120.
            Cory += Math.Max(0, MaxItems - ItemsActuales) * 15
            Dim Cyl As Integer = Cory - 1
            If Plt_Opciones(4) = 1 Then
                ' Here ItemsImpresos equals MaximoTotal + 1, the count of printed items when rows
                ' are numbered from zero.
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, New System.Drawing.Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory)
            End If

            If Plt_Opciones(57) = 1 Then
                Cory += intFilas * 2

                nFont = New Font("Arial", 7, FontStyle.Regular)

                ev.Graphics.DrawString("Responsable: _____________________________________________", nFont, Brushes.Black, Plt_Opciones(24), Cory)
            End If
            If Plt_Opciones(2) = 1 And mensajeNuevo1.ToString <> Nothing Then
                Cory += 15
                ev.Graphics.DrawString(mensajeNuevo1.ToString, New System.Drawing.Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory)
            End If

            'Poner Mensaje Perzonalizado

            If MensajeGuiaDespacho.ToString <> Nothing Then
                Cory += 15
                ev.Graphics.DrawString(MensajeGuiaDespacho.ToString, New System.Drawing.Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(24), Cory)
            End If

            'Poner en la factura Sin Credito Fiscal

            Cory += 20
            ev.Graphics.DrawString("¡Sin Derecho a Credito Fiscal!", New System.Drawing.Font("Arial", 10, FontStyle.Regular), Brushes.Black, Plt_Opciones(24), Cory)

            ''***************************codigo de Barras********************
            If Plt_Opciones(16) = 1 Then
                ' Any error while building or drawing the barcode is ignored, so the page still
                ' completes without it.
                Try
                    Cory += intFilas
                    Dim w As Int16 = 100
                    Dim h As Int16 = 50
                    ' The 100-pixel-wide image spans x to x + w, so its center lands at
                    ' MarginBounds.Width + 60 to the right of CorX.
                    Dim x As Int32 = ev.MarginBounds.Width + 60 - w / 2
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(CStr(PedNum1), False), CorX + x, Cory, w, h)
                    Cory += h
                Catch ex As Exception
                End Try
            End If

            '*******************************************************
            ''OrdenFinal dela Factura 
            Cory += Val(Plt_Opciones(21)) * 20
            ' Resetting all counters lets the next print run start again from the first grid row
            ' on page 1.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = 20
            Page1 = 1
            ev.HasMorePages = False
        Else
            If Plt_Opciones(4) = 1 Then
                Cory += 20
                ev.Graphics.DrawString("Items Impresos " & ItemsImpresos & ",  Continua en la siguiente página ", New System.Drawing.Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory)
            End If
            ' Only the per-page line count is reset. ItemsImpresos keeps its value so the next
            ' PrintPage call resumes at the first unprinted row, and HasMorePages makes the print
            ' system request that page.
            ItemsActuales = 0
            Cory = 20

            Page1 += 1
            ev.HasMorePages = True
        End If

#Enable Warning BC42105 ' La función no devuelve el valor de todas las rutas de acceso de código

    End Sub

#End Region

#End Region
End Class
