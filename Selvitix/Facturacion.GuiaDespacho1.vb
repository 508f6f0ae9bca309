' Prints one page of a dispatch guide and is meant to run as a PrintPage handler, once per page.
' Each call draws the shared header through TituloFactura, then the customer, address and
' transport block, then item rows from the Objtt grid. Class fields carry the state from page to
' page: Cory and CorX hold the drawing position, ItemsImpresos is the next grid row to print,
' ItemsActuales counts rows used on this page, and Page1 is the page counter. The footer is drawn
' only once the last item is printed, and that call also resets the counters for the next print
' job.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing

Partial Public Class Facturacion


    Private Sub GuiaDespacho1(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim Fsize, formatocampo As Font
        Dim SF, FF As New StringFormat
        Dim interlineado, InterLineado2, NdetallesAjuste As Integer
        ' Line spacing is the configured font size plus a fixed gap, so larger fonts get
        ' proportionally taller rows.
        interlineado = Plt_Opciones(47) + 8
        InterLineado2 = Plt_Opciones(48) + 7

        Fsize = New Font("Arial", 8, FontStyle.Bold)
        FF.Alignment = StringAlignment.Near
        FF.FormatFlags = StringFormatFlags.NoClip
        SF.Alignment = StringAlignment.Far
        ' Start the page lower by 20 units for each step in option 17; CorX sits 70 to the left of
        ' the printer margin.
        Cory = Plt_Opciones(17) * 20
        CorX = ev.MarginBounds.Left - 70

        ' TituloFactura draws the header block and returns the Y position just below it, where
        ' this page continues drawing.
        Cory = TituloFactura(ev, Plt_Opciones(3), Cory, CorX, Val(Plt_Opciones(9)), Val(Plt_Opciones(40)), Val(Plt_Opciones(41)), Val(Plt_Opciones(44)))
        ' Remember the top of the customer block; the optional frame drawn later uses it as its
        ' top edge.
        NdetallesAjuste = Cory + 2

        Cory += interlineado + 5

        ' SF has Far alignment, so the title is right-aligned so that it ends at the x position in
        ' option 23. The Y advance below happens even when the title is hidden.
        If Plt_Opciones(8) = 1 Then ev.Graphics.DrawString("Guía de Despacho # " & NGuiaDespacho, New Font("Arial", 12, FontStyle.Bold), Brushes.Black, Val(Plt_Opciones(23)), Cory, SF)
        Cory += interlineado + 5
        If Itipocon1.ToString <> "" Then
            ev.Graphics.DrawString("Fecha Emisión: " & FechaEmite1.ToString & ",    Correspondiente al Documento # " & Itipocon1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Val(Plt_Opciones(23)), Cory, SF)
        Else
            ev.Graphics.DrawString("Fecha Emisión: " & FechaEmite1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Val(Plt_Opciones(23)), Cory, SF)
        End If
        Cory += interlineado
        ev.Graphics.DrawString("Motivo: ", New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Val(Plt_Opciones(22)), Cory)
        ev.Graphics.DrawString(NdetallesExtras.ToString & ", " & mensajeNuevo1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Val(Plt_Opciones(22)) + 60, Cory)
        Cory += interlineado

        ev.Graphics.DrawString(ClienteSTR.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Val(Plt_Opciones(22)), Cory) ' dep
        ev.Graphics.DrawString(Clinti1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Val(Plt_Opciones(22)) + 90, Cory) ' dep

        Cory += interlineado
        ev.Graphics.DrawString(IDpais.ToString & ": ", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Val(Plt_Opciones(22)), Cory) ' ced
        ev.Graphics.DrawString(Cii1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Val(Plt_Opciones(22)) + 90, Cory)


        ' In VB, comparing a string with <> Nothing treats Nothing as an empty string, so a blank
        ' phone number skips both labels.
        If Tili1.ToString <> Nothing Then
            ev.Graphics.DrawString("Telefono:", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Val(Plt_Opciones(22)) + 250, Cory) ' tel
            ev.Graphics.DrawString(Tili1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Val(Plt_Opciones(22)) + 330, Cory)
        End If

        If vendedor1.ToString <> Nothing Then
            If vendedor1.ToString <> Nothing And Plt_Opciones(5) = 1 Then
                ev.Graphics.DrawString("Vendedor:", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Val(Plt_Opciones(22)) + 520, Cory) ' ven
                ev.Graphics.DrawString(vendedor1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Val(Plt_Opciones(22)) + 590, Cory) ' ven
            End If
        End If

        Cory += interlineado
        ev.Graphics.DrawString("Dirección:", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Val(Plt_Opciones(22)), Cory) ' dir
        ' The address box runs from the value column to the right edge in option 23 and is two
        ' font sizes tall. FF sets NoClip, so text that does not fit is still drawn past the box.
        Dim rect1 As New Rectangle(Val(Plt_Opciones(22)) + 90, Cory, Val(Plt_Opciones(23)) - Val(Plt_Opciones(22) + 90), Val(Plt_Opciones(47)) * 2)
        ev.Graphics.DrawString(Diri1.ToString, New Font("Arial", Plt_Opciones(47)), Brushes.Black, rect1, FF)

        ' Skip three font heights so a wrapped address line does not overlap the dispatch address.
        Cory += Val(Plt_Opciones(47)) * 3

        ev.Graphics.DrawString("Despacho:", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Val(Plt_Opciones(22)), Cory) ' dir
        Dim rect2 As New Rectangle(Val(Plt_Opciones(22)) + 90, Cory, Val(Plt_Opciones(23)) - Val(Plt_Opciones(22) + 90), Val(Plt_Opciones(47)) * 2)
        ev.Graphics.DrawString(Diri2.ToString, New Font("Arial", Plt_Opciones(47)), Brushes.Black, rect2, FF)

        Cory += Val(Plt_Opciones(47))
        Dim Transportador As Boolean = False
        If Plt_Opciones(7) = 1 Then
            Cory += interlineado
            ' The carrier name is cut to 50 characters so it stays on one line.
            If Transportes1.ToString <> Nothing Then
                ev.Graphics.DrawString("Transporte: ", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Val(Plt_Opciones(22)), Cory) ' tr
                ev.Graphics.DrawString(Strings.Left(Transportes1.ToString, 50), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Val(Plt_Opciones(22)) + 130, Cory)
                Transportador = True
            End If
        End If

        Cory += 20
        ' The optional frame spans from just below the header to the current Y. It is 140 wider
        ' than the margin area because CorX starts 70 left of the margin.
        If Plt_Opciones(58) = 1 Then ev.Graphics.DrawRectangle(Pens.Black, CorX - 2, NdetallesAjuste, ev.MarginBounds.Width + 140, Cory - NdetallesAjuste)
        Cory += 18 * Plt_Opciones(18)
        ev.Graphics.DrawString("Cantidad", New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Val(Plt_Opciones(33)), Cory, SF)
        If Plt_Opciones(27) = 1 Then ev.Graphics.DrawString("Código", New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Val(Plt_Opciones(34)), Cory)
        ev.Graphics.DrawString("Descripción", New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Val(Plt_Opciones(35)), Cory)
        If Plt_Opciones(29) = 1 Then ev.Graphics.DrawString(GarantiaCampo.ToString, New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Val(Plt_Opciones(36)), Cory) ' GarantiaCampo
        Cory += 20
        Dim sizeDes As String = ""
        formatocampo = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)
        ' ItemsActuales limits the rows on this page to MaxItems, while ItemsImpresos indexes
        ' Objtt across pages. The check on MaximoTotal treats it as the last index to print: with
        ' a value of 4, rows 0 through 4 print.
        Do Until ItemsActuales >= MaxItems
            If ItemsImpresos > MaximoTotal Then
                Exit Do
            End If
            ' A quantity of zero or less prints an empty quantity cell, but the code and
            ' description of that row still print.
            If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                sizeDes = ""
                If Plt_Opciones(49) = 1 Then
                    sizeDes = "  " & Objtt(6, ItemsImpresos).Value
                    ' When column 23 is greater than 1, column 22 replaces column 6 as the text
                    ' after the quantity.
                    If Val(Objtt(23, ItemsImpresos).Value) > 1 Then sizeDes = "  " & Objtt(22, ItemsImpresos).Value
                End If

                ev.Graphics.DrawString(Objtt(0, ItemsImpresos).Value & sizeDes, formatocampo, Brushes.Black, Val(Plt_Opciones(33)), Cory, SF) ' 0 cantidad
            End If

            If Plt_Opciones(27) = 1 Then ev.Graphics.DrawString(Strings.Left(Objtt(1, ItemsImpresos).Value, 15), formatocampo, Brushes.Black, Val(Plt_Opciones(34)), Cory) ' Serial

            Dim descLote As String = ""
            ' A lot number is added only when both lot columns are filled.
            If CStr(Objtt(18, ItemsImpresos).Value) <> "" And CStr(Objtt(19, ItemsImpresos).Value) <> "" Then
                descLote = " Lote # " & Objtt(18, ItemsImpresos).Value & "-" & Objtt(19, ItemsImpresos).Value
            End If

            Dim descripcion As String = Objtt(2, ItemsImpresos).Value & descLote

            ' The first description line is cut to the length set in option 42, and "total" or
            ' "TOTAL" is changed to "t*tal" or "T*TAL".
            ev.Graphics.DrawString(Strings.Left(descripcion.Replace("total", "t*tal").Replace("TOTAL", "T*TAL"), Plt_Opciones(42)), formatocampo, Brushes.Black, Val(Plt_Opciones(35)), Cory) ' Descripcion
            ' A long description takes a second row, which also uses up one of this page's
            ' MaxItems rows. For example, with a limit of 40 and 95 characters, characters 1-40 go
            ' on row one, 41-80 go on row two, and 81-95 are dropped. The guarantee text is then
            ' drawn on the second row.
            If Len(descripcion) > Plt_Opciones(42) Then ItemsActuales += 1 : Cory += 15 : ev.Graphics.DrawString(Mid(descripcion, Val(Plt_Opciones(42)) + 1, Plt_Opciones(42)), formatocampo, Brushes.Black, Val(Plt_Opciones(35)), Cory) ' Descripcion
            If Plt_Opciones(29) = 1 Then ev.Graphics.DrawString(Objtt(7, ItemsImpresos).Value, formatocampo, Brushes.Black, Val(Plt_Opciones(36)), Cory) ' 7 GarantiaCampo

            ItemsActuales += 1
            ItemsImpresos += 1
            Cory += 15

        Loop


        ' Reaching this branch means every item has been printed, so the page gets the footer
        ' instead of a continuation note.
        If ItemsImpresos > MaximoTotal Then
            ' Unused rows are added back to Y so the footer sits at the same height as on a full
            ' page. For example, with MaxItems 20 and 12 rows used, 8 × 15 = 120 is added.
            Cory += Math.Max(0, MaxItems - ItemsActuales) * 15
            NdetallesAjuste = Cory - 1

            If Plt_Opciones(4) = 1 Then ev.Graphics.DrawString("Total Items " & ItemsImpresos, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Val(Plt_Opciones(24)), Cory) ' Total items factura
            If MyCodeCountry = 862 Then Plt_Opciones(55) = 0
            ' The signature line uses a 7-point font and leaves a double line gap above it.
            If Plt_Opciones(57) = 1 Then Cory += interlineado * 2 : formatocampo = New Font("Arial", 7, FontStyle.Regular) : ev.Graphics.DrawString("Responsable: _____________________________________________", formatocampo, Brushes.Black, Val(Plt_Opciones(24)), Cory)
            If Plt_Opciones(2) = 1 And mensajeNuevo1.ToString <> Nothing Then
                Cory += 15
                ev.Graphics.DrawString(mensajeNuevo1.ToString, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Val(Plt_Opciones(24)), Cory) ' ----------------------TEXTOS DE PROMOCION-----
            End If
            If MensajeGuiaDespacho.ToString <> Nothing Then
                Cory += 15
                ev.Graphics.DrawString(MensajeGuiaDespacho.ToString, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Val(Plt_Opciones(24)), Cory)
            End If

            Cory += 20
            ev.Graphics.DrawString("¡Sin Derecho a Credito Fiscal!", New Font("Arial", 10, FontStyle.Regular), Brushes.Black, Val(Plt_Opciones(24)), Cory)

            If Plt_Opciones(16) = 1 Then

                Try

                    Cory += 20
                    Dim Anchobar As Int16 = 100
                    Dim alturabar As Int16 = 50
                    ' This centres a 100-wide barcode in the printable width plus 60. For example,
                    ' a width of 600 gives 330 − 50 = 280, measured from CorX.
                    Dim centromin As Integer = ((ev.MarginBounds.Width + 60) / 2) - (Anchobar / 2)
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(CStr(PedNum1), False), CorX + centromin, Cory, Anchobar, alturabar)
                Catch ex As Exception

                End Try

            End If

            Cory += Val(Plt_Opciones(21)) * 20
            ' Resetting the counters and the page number lets the next print of this document
            ' start again at the first grid row.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = 20
            Page1 = 1
            ' Setting this to False ends the print job after this page.
            ev.HasMorePages = False
        Else
            If Plt_Opciones(4) = 1 Then
                Cory += 20
                ev.Graphics.DrawString("Items Impresos " & ItemsImpresos & ",  Continua en la siguiente página ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Val(Plt_Opciones(24)), Cory)
            End If
            ' Only the per-page row count is reset here; ItemsImpresos is kept so the next call
            ' continues from the first row not yet printed.
            ItemsActuales = 0
            Cory = 20
            Page1 += 1
            ' Setting this to True makes the PrintDocument raise PrintPage again, so this method
            ' runs once more for the next page.
            ev.HasMorePages = True

        End If
    End Sub


End Class
