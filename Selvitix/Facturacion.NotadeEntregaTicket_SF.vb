' Draws a delivery-note ticket onto one print page. It prints a header with company data, the note
' number, dates, payment terms, customer, seller and address lines, then a block for each row of
' the Objtt grid, and finally a footer with an item count, an optional barcode and a closing text.
' The vertical position lives in the shared Cory field, which grows by a fixed step after each
' printed row. Each text line is clipped to a width that depends on TipoTicket. Plt_Opciones flags
' switch sections on or off, and the footer resets the shared counters for the next print job.
Imports MySql.Data.MySqlClient

Partial Public Class Facturacion
    ' Impresion
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
    ''' <summary>
    ''' PrintPage handler. Before printing starts, ItemsImpresos must hold the first grid row to
    ''' print and MaximoTotal the last one, because both are read and updated here.
    ''' </summary>
    Private Sub NotadeEntrega_PRT_Ticket_SF(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
#Enable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
        Dim fontName As String = "Arial"
        Dim printFont As System.Drawing.Font = New System.Drawing.Font(fontName, 8, System.Drawing.FontStyle.Bold)
        Dim AumentoCor As Integer = 15
        Dim Total_Caracteres As Int16 = 40
        ' Sets the clip width for every Left call and separator line: 40 characters when
        ' TipoTicket is 0, otherwise 30.
        If TipoTicket = 0 Then Total_Caracteres = 40 Else Total_Caracteres = 30
        ' The top margin is counted in rows, so a value of 3 in Plt_Opciones(17) starts printing
        ' at 45.
        Cory = (Plt_Opciones(17) * AumentoCor)
        ' Encabezado
        If Plt_Opciones(3) = 1 Then 'Imprecion del Encabezado
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(NombreEmpresa.ToString, Total_Caracteres), printFont, System.Drawing.Brushes.Blue, 0, Cory)
            ' Each font is disposed before it is replaced, and this pattern repeats throughout so
            ' that only one font is held at a time.
            Cory += AumentoCor : printFont.Dispose() : printFont = New System.Drawing.Font("Arial", 7, System.Drawing.FontStyle.Regular)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(IDpais.ToString + ": " + RifEmpresa.ToString, Total_Caracteres), printFont, System.Drawing.Brushes.Black, 0, Cory)
            Cory += AumentoCor
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(DirEmpresa.ToString, Total_Caracteres), printFont, System.Drawing.Brushes.Black, 0, Cory)
            Cory += AumentoCor
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(TelEmpresa.ToString, Total_Caracteres), printFont, System.Drawing.Brushes.Black, 0, Cory)
            Cory += AumentoCor
        End If
        printFont.Dispose() : printFont = New System.Drawing.Font(fontName, 10, System.Drawing.FontStyle.Bold)
        If Plt_Opciones(8) = 1 Then
            ev.Graphics.DrawString("Orden de Entrega # " + NNotadeEntrega, printFont, System.Drawing.Brushes.Black, 0, Cory)
            Cory += AumentoCor
        End If
        printFont.Dispose() : printFont = New System.Drawing.Font(fontName, 8, System.Drawing.FontStyle.Regular)
        ev.Graphics.DrawString("Fecha Emisión: " + FechaEmite1.ToString, printFont, System.Drawing.Brushes.Black, 0, Cory)
        Cory += AumentoCor
        'Condicones de Pago
        If Cond_pago1 = True Then ev.Graphics.DrawString(Microsoft.VisualBasic.Left("CREDITO - Vence: " + FechaVence1.ToString, Total_Caracteres), printFont, System.Drawing.Brushes.Black, 0, Cory) Else ev.Graphics.DrawString(Microsoft.VisualBasic.Left("CONTADO", Total_Caracteres), printFont, System.Drawing.Brushes.Black, 0, Cory)
        ' Advances two steps, which leaves a blank row after the payment-terms line.
        Cory += AumentoCor * 2
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(NdetallesExtras.ToString + ", " + mensajeNuevo1.ToString, Total_Caracteres), printFont, System.Drawing.Brushes.Black, 0, Cory)
        Cory += AumentoCor
        ev.Graphics.DrawString(ClienteSTR.ToString, printFont, System.Drawing.Brushes.Black, 0, Cory) '> Cliente Nombre
        Cory += AumentoCor
        printFont.Dispose() : printFont = New System.Drawing.Font(fontName, 8, System.Drawing.FontStyle.Bold)
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Clinti1.ToString, Total_Caracteres), printFont, System.Drawing.Brushes.Black, 0, Cory)
        Cory += AumentoCor
        printFont.Dispose() : printFont = New System.Drawing.Font(fontName, 8, System.Drawing.FontStyle.Regular)
        ev.Graphics.DrawString(IDpais.ToString + ": " + Cii1.ToString, printFont, System.Drawing.Brushes.Black, 0, Cory)
        Cory += AumentoCor
        ' In a one-line If, the statement after the colon also belongs to Then, so Cory only
        ' advances when the phone line is actually drawn.
        If Tili1.ToString <> Nothing Then ev.Graphics.DrawString("Telefono: " + Tili1.ToString, printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += AumentoCor
        If vendedor1.ToString <> Nothing Then
            ' On credit the seller is always printed as "Atención". On cash the seller appears as
            ' "Vendedor" only when Plt_Opciones(5) is 1.
            If Cond_pago1 = True Then ' Es Credito
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Atención: " + vendedor1.ToString, Total_Caracteres), printFont, System.Drawing.Brushes.Black, 0, Cory)
                Cory += AumentoCor
            Else
                If vendedor1.ToString <> Nothing And Plt_Opciones(5) = 1 Then
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Vendedor: " + vendedor1.ToString, Total_Caracteres), printFont, System.Drawing.Brushes.Black, 0, Cory)
                    Cory += AumentoCor
                End If
            End If
        End If
        If OperadorDiariodeTurno <> Nothing Then ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Operador: " + OperadorDiariodeTurno, Total_Caracteres), printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += AumentoCor
        printFont.Dispose() : printFont = New System.Drawing.Font(fontName, 7, System.Drawing.FontStyle.Bold)
        ev.Graphics.DrawString("Hora: " + Lahora1.ToString, printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += AumentoCor
        printFont.Dispose() : printFont = New System.Drawing.Font(fontName, 7, System.Drawing.FontStyle.Bold)
        If Plt_Opciones(61) = 1 Then
            If EtipoDoc = 0 Then
                ev.Graphics.DrawString("Pedido # " & PedNum1, printFont, System.Drawing.Brushes.Black, 0, Cory)
            Else
                ev.Graphics.DrawString("Interno " & PedNum1, printFont, System.Drawing.Brushes.Black, 0, Cory)
            End If
            Cory += AumentoCor
        End If
        If Diri1.ToString <> Nothing Then
            printFont.Dispose() : printFont = New System.Drawing.Font(fontName, 7, System.Drawing.FontStyle.Bold)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Dirección:", Total_Caracteres), printFont, System.Drawing.Brushes.Black, 0, Cory)
            Cory += AumentoCor
            printFont.Dispose() : printFont = New System.Drawing.Font(fontName, 8, System.Drawing.FontStyle.Regular)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Diri1.ToString, Total_Caracteres), printFont, System.Drawing.Brushes.Black, 0, Cory)
            Cory += AumentoCor
            ' Long addresses wrap to one extra row of up to 40 characters. For example, a
            ' 75-character address on a 30-wide ticket prints characters 1–30, then 31–70, and
            ' drops the rest.
            If Len(Diri1.ToString) > Total_Caracteres Then
                ev.Graphics.DrawString(Mid(Diri1.ToString, Total_Caracteres + 1, 40), printFont, System.Drawing.Brushes.Black, 0, Cory)
                Cory += AumentoCor
            End If
        End If
        If Plt_Opciones(7) = 1 Then
            If Transportes1.ToString <> Nothing Then ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Transporte: " + Transportes1.ToString, Total_Caracteres), printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += AumentoCor
        End If
        ' This step uses the real font height plus 2 instead of the fixed step.
        ev.Graphics.DrawString(StrDup(Total_Caracteres, "-"), printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += printFont.GetHeight(ev.Graphics) + 2
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("DETALLE DE PRODUCTOS", Total_Caracteres), printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += AumentoCor
        ev.Graphics.DrawString(StrDup(Total_Caracteres, "-"), printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += AumentoCor
        ' Detalles
        Dim arriba, abajo, Fmostrador As String
        ' The loop prints rows ItemsImpresos through MaximoTotal inclusive. Starting at 0 with
        ' MaximoTotal 4, it prints five rows and leaves ItemsImpresos at 5.
        While Not ItemsImpresos > MaximoTotal
            abajo = ""
            If Plt_Opciones(10) = 1 Then ' Serial # 1
                ' The lot line is built only when both lot columns 18 and 19 hold text.
                If CStr(Objtt(18, ItemsImpresos).Value) <> "" And CStr(Objtt(19, ItemsImpresos).Value) <> "" Then
                    abajo = "Lote # " & Objtt(18, ItemsImpresos).Value & "-" & Objtt(19, ItemsImpresos).Value
                End If
            End If
            Fmostrador = "" : If Plt_Opciones(27) = 1 Then Fmostrador = Objtt(1, ItemsImpresos).Value & " " '> Codigo Producto Formateado
            arriba = Fmostrador & Objtt(2, ItemsImpresos).Value 'Nombre del Producto
            If Plt_Opciones(26) = 1 Then
                Dim CoTco As String
                ' Builds a quantity, unit and price line. The price in column 3 is converted by
                ' LTmonedaCH and formatted with DecTot decimals. When Plt_Opciones(30) is 0, the
                ' next line replaces it with the quantity and unit only.
                CoTco = " " & Objtt(0, ItemsImpresos).Value & " " & Objtt(6, ItemsImpresos).Value & " X  " & MonedaSe.ToString & " " & My_Formati(LTmonedaCH(LocalVmoneda1, CDbl(Objtt(3, ItemsImpresos).Value), MonedaSe.ToString), DecTot, 1)
                If Plt_Opciones(30) = 0 Then CoTco = "Cantidad " & Objtt(0, ItemsImpresos).Value & " " & Objtt(6, ItemsImpresos).Value
                ev.Graphics.DrawString(CoTco, printFont, System.Drawing.Brushes.Black, 0, Cory)
                Cory += AumentoCor
            End If
            Dim intLength As Int16 = Total_Caracteres
            Dim arr1, ab1, Cigvstr, TipoIva As String, tamanno As Double
            Cigvstr = ""
            TipoIva = ""
            If Plt_Opciones(32) = 1 Then
                ' The tax mark is computed only for rows with a positive quantity: " G" when the
                ' tax value for the column 5 code is positive, otherwise " E".
                If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                    tamanno = DevTaxNowValorDbl(Objtt(5, ItemsImpresos).Value)
                    TipoIva = " E" : If tamanno > 0 Then TipoIva = " G"
                End If
            End If
            arr1 = "" : ab1 = "" '> Descripcion del Producto
            If Cigvstr = "" Then
                ' The description is split into at most two rows of intLength characters. For
                ' example, a 70-character name on a 30-wide ticket prints characters 1–30 and
                ' 31–60.
                arr1 = Microsoft.VisualBasic.Left(arriba, intLength)
                If arriba.Length > intLength Then ab1 = Microsoft.VisualBasic.Mid(arriba, intLength + 1, intLength)
            Else
                If arriba.Length > intLength Then
                    arr1 = Microsoft.VisualBasic.Left(arriba, Total_Caracteres)
                    ab1 = Microsoft.VisualBasic.Mid(arriba & Space(Total_Caracteres), (Total_Caracteres + 1), intLength) + Cigvstr
                Else
                    arr1 = Microsoft.VisualBasic.Left(arriba & Space(intLength), intLength) + Cigvstr
                End If
            End If
            If arr1 <> "" Then ev.Graphics.DrawString(arr1, printFont, System.Drawing.Brushes.Black, 0, Cory)
            ' The second description row, the lot row and the discount and serial rows each
            ' advance Cory before drawing, so each one lands below the row before it.
            If ab1 <> "" Then Cory += AumentoCor : ev.Graphics.DrawString(ab1, printFont, System.Drawing.Brushes.Black, 0, Cory)
            ' ItemsActuales counts only the rows that printed a lot line.
            If abajo <> "" Then Cory += AumentoCor : ev.Graphics.DrawString(Microsoft.VisualBasic.Left(abajo, Total_Caracteres), printFont, System.Drawing.Brushes.Black, 0, Cory) : ItemsActuales += 1
            If IsNumeric(Objtt(16, ItemsImpresos).Value) Then 'Valor del Descuento Anterior
                If Plt_Opciones(50) = 1 And CDbl(Objtt(16, ItemsImpresos).Value) > 0 Then
                    ' The discount is shown only when Plt_Opciones(50) is 1 and the value is
                    ' positive, formatted "00.00", so 5.5 prints as "05.50".
                    Cory += AumentoCor : ev.Graphics.DrawString(Microsoft.VisualBasic.Left("** Descuento ** " + Format(CDbl(Objtt(16, ItemsImpresos).Value), "00.00"), Total_Caracteres), printFont, System.Drawing.Brushes.Black, 0, Cory)
                End If
            End If
            ' Serial numbers print only when Serfact and PREPARAsERIAL are both False. Each "#" in
            ' column 10 becomes two spaces, and the text wraps to at most one extra row.
            If Serfact = False And PREPARAsERIAL = False Then
                If Trim(Objtt(10, ItemsImpresos).Value) <> Nothing Then
                    Cory += AumentoCor : Dim Serial As String : Serial = "S/N: " & Replace(Objtt(10, ItemsImpresos).Value, "#", "  ")
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Serial, Total_Caracteres), printFont, System.Drawing.Brushes.Black, 0, Cory)
                    If Serial.Length > Total_Caracteres Then
                        Cory += AumentoCor : ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(Serial, Total_Caracteres + 1, Total_Caracteres), printFont, System.Drawing.Brushes.Black, 0, Cory)
                    End If
                End If
            End If
            ' Each item block ends with a one-step advance, which separates it from the next row.
            ItemsImpresos += 1 : Cory += AumentoCor
        End While

        ' The loop above exits only once ItemsImpresos exceeds MaximoTotal, so this test holds
        ' whenever it is reached.
        If Not ItemsImpresos < MaximoTotal Then
            printFont.Dispose() : printFont = New System.Drawing.Font(fontName, 7, System.Drawing.FontStyle.Bold)
            ' The count shown is ItemsImpresos after the loop, which is MaximoTotal + 1 when
            ' printing started at row 0.
            If Plt_Opciones(4) = 1 Then ev.Graphics.DrawString("Total Items " & ItemsImpresos, printFont, System.Drawing.Brushes.Black, CorX, Cory) : Cory += AumentoCor
            printFont.Dispose() : printFont = New System.Drawing.Font(fontName, 8, System.Drawing.FontStyle.Regular)
            ev.Graphics.DrawString(StrDup(Total_Caracteres, "-"), printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += AumentoCor
            '> NOTAS
            If MyCodeCountry = 862 Then Plt_Opciones(55) = 0
            ' The notes themselves are not drawn here. These steps only reserve blank rows, one
            ' more each when mensajeNuevo1 or MensajeEnFacturayNotas has text.
            If mensajeNuevo1.ToString <> Nothing Then Cory += AumentoCor
            Cory += AumentoCor
            If MensajeEnFacturayNotas.ToString <> Nothing Then Cory += AumentoCor
            If Plt_Opciones(16) = 1 Then
                Try
                    Cory += AumentoCor
                    Dim BCWidth As Int16 = 100
                    Dim BCHeight As Int16 = 50
                    Dim recto As Rectangle = ev.MarginBounds
                    ' Centers a 100-wide barcode on the margin width plus 60. For example, with a
                    ' width of 200 the offset is 130 - 50 = 80.
                    Dim FilX As Integer = ((recto.Width + 60) / 2) - (BCWidth / 2)
                    ' The image is disposed right after drawing. If the barcode cannot be built or
                    ' drawn, the empty Catch skips it along with its height advance, and printing
                    ' continues.
                    Using bcImg As System.Drawing.Image = ax.ReturnCodeBarCode128(PedNum1, False)
                        ev.Graphics.DrawImage(bcImg, CorX + FilX, Cory, BCWidth, BCHeight)
                    End Using
                    Cory += BCHeight
                Catch ex As Exception
                End Try
            End If
            Cory += AumentoCor
            printFont.Dispose() : printFont = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular)
            ' The closing text's x position comes from Plt_Opciones(24). The space fed after it is
            ' Plt_Opciones(21) times 20 units.
            ev.Graphics.DrawString("¡Sin Derecho a Credito Fiscal!", printFont, System.Drawing.Brushes.Black, Plt_Opciones(24), Cory) : Cory += Val(Plt_Opciones(21)) * 20
            printFont.Dispose() : printFont = New System.Drawing.Font(fontName, 8, System.Drawing.FontStyle.Regular)
            ev.Graphics.DrawString("-", printFont, System.Drawing.Brushes.Black, 0, Cory)
            ' Resetting the shared counters and coordinates lets the next print job start at the
            ' first row and the top of the page.
            ItemsImpresos = 0 'Limpiamos
            ItemsActuales = 0
            CorX = 0
            Cory = 0
            ' Only this branch sets HasMorePages, so every row is printed on this single page.
            ev.HasMorePages = False
        End If
        ' Disposes the last font created, whichever branch ran.
        printFont.Dispose()
    End Sub

End Class
