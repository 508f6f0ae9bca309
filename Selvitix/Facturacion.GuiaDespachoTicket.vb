' Draws a dispatch-guide ticket for a roll printer through two PrintPage-style handlers of the
' partial Facturacion class. One advances by a fixed line height; the other measures each step by
' font height and can span pages. Both read shared class state: company and customer fields, the
' Plt_Opciones settings array, which switches sections on and off and supplies offsets, and the
' grid Objtt, whose rows are printed from index ItemsImpresos through MaximoTotal. Cory and CorX
' hold the pen position, and ItemsImpresos carries the row cursor from one call to the next. Each
' handler zeroes ItemsImpresos, CorX and Cory after drawing the footer, so the next job starts at
' the first grid row.
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports System.Text
Imports VB = Microsoft.VisualBasic
Imports TfhkaNet.IF


Partial Public Class Facturacion

    ''' <summary>
    ''' Single-page variant. It advances Cory by a constant 15 units per line and cuts text to a
    ''' character budget rather than measuring it. It never checks the page bottom, so every
    ''' remaining row lands on one page, and it always ends with HasMorePages set to False.
    ''' </summary>
    Private Sub GuiaDespachoTicket_SF(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim Fnt As String = "Arial"
        Dim fuente As New System.Drawing.Font(Fnt, 8, System.Drawing.FontStyle.Bold)


        ' Fixed vertical step. Every Cory advance below is a multiple of this value, plus 2 extra
        ' units after each item.
        Dim AltoLinea As Integer = 15
        ' Character budget per line. Every VB.Left cut and dash separator uses it: 40 when
        ' TipoTicket is 0, otherwise 30.
        Dim limiteLinea As Short = 40
        If TipoTicket = 0 Then
            limiteLinea = 40  '40 58mm
        Else
            limiteLinea = 30 '30 58mm
        End If

        ' Top margin is Plt_Opciones(17) blank lines of 20 units, so a setting of 2 starts drawing
        ' at 40.
        Cory = Plt_Opciones(17) * 20
        '####################################### ENCABEZADO
        If Plt_Opciones(3) = 1 Then
            ' The company block prints only when Plt_Opciones(3) is 1, and each field is cut to
            ' the character budget.
            ev.Graphics.DrawString(VB.Left(NombreEmpresa.ToString, limiteLinea), fuente, Brushes.Blue, 0, Cory)
            Cory += AltoLinea
            '--tamalo de letra 
            fuente = New System.Drawing.Font("Arial", 7, System.Drawing.FontStyle.Regular)
            ev.Graphics.DrawString(VB.Left(IDpais.ToString & ": " & RifEmpresa.ToString, limiteLinea), fuente, Brushes.Black, 0, Cory)
            Cory += AltoLinea
            '--- Direccion  
            ev.Graphics.DrawString(VB.Left(DirEmpresa.ToString, limiteLinea), fuente, Brushes.Black, 0, Cory)
            Cory += AltoLinea
            '--- Telefono 
            ev.Graphics.DrawString(VB.Left(TelEmpresa.ToString, limiteLinea), fuente, Brushes.Black, 0, Cory)
            Cory += AltoLinea
        End If
        'Tamaño de Letra  
        fuente = New System.Drawing.Font(Fnt, 10, System.Drawing.FontStyle.Bold)
        If Plt_Opciones(8) = 1 Then
            ' Plt_Opciones(8) only hides the title. Cory still advances past this line only when
            ' it is drawn.
            ev.Graphics.DrawString("Guía de Despacho # " & NGuiaDespacho, fuente, Brushes.Black, 0, Cory)
            Cory += AltoLinea
        End If

        'Tamaño de Letra  
        fuente = New System.Drawing.Font(Fnt, 8, System.Drawing.FontStyle.Regular)
        ev.Graphics.DrawString("Fecha Emisión: " & FechaEmite1.ToString, fuente, Brushes.Black, 0, Cory)
        Cory += AltoLinea
        ev.Graphics.DrawString("Corresponde a la Factura " & NFacturaGeneral, fuente, Brushes.Black, 0, Cory)
        Cory += AltoLinea
        ev.Graphics.DrawString("Motivo: ", fuente, Brushes.Black, 0, Cory)
        Cory += AltoLinea
        ' Motive line joins the extra details and the message, and the result is cut to one line.
        ev.Graphics.DrawString(VB.Left(NdetallesExtras.ToString & ", " & mensajeNuevo1.ToString, limiteLinea), fuente, Brushes.Black, 0, Cory)
        Cory += AltoLinea

        '===========================================================================================
        ev.Graphics.DrawString(ClienteSTR.ToString, fuente, Brushes.Black, 0, Cory)
        Cory += AltoLinea

        '####################################### DATOS CLIENTE
        'Tamaño de Letra
        fuente = New System.Drawing.Font(Fnt, 8, System.Drawing.FontStyle.Bold)
        ev.Graphics.DrawString(VB.Left(Clinti1.ToString, limiteLinea), fuente, Brushes.Black, 0, Cory)
        Cory += AltoLinea

        fuente = New System.Drawing.Font(Fnt, 8, System.Drawing.FontStyle.Regular)
        ev.Graphics.DrawString(IDpais.ToString & ": " & Cii1.ToString, fuente, Brushes.Black, 0, Cory)
        Cory += AltoLinea
        ' In VB a string compared with Nothing is compared with the empty string, so this test and
        ' the similar ones below mean "not empty".
        If Tili1.ToString <> Nothing Then
            ev.Graphics.DrawString("Telefono: " & Tili1.ToString, fuente, Brushes.Black, 0, Cory)
            Cory += AltoLinea
        End If

        ''''Tamaño de Letra 
        If vendedor1.ToString <> Nothing Then
            If vendedor1.ToString <> Nothing And Plt_Opciones(5) = 1 Then
                ev.Graphics.DrawString(VB.Left("Vendedor: " & vendedor1.ToString, limiteLinea), fuente, Brushes.Black, 0, Cory)
                Cory += AltoLinea
            End If
        End If

        ' The address gets at most two lines. The first holds limiteLinea characters, and the
        ' second starts right after them.
        If Diri1.ToString <> Nothing Then
            ev.Graphics.DrawString(VB.Left(Diri1.ToString, limiteLinea), fuente, Brushes.Black, 0, Cory)
            Cory += AltoLinea
            If Len(Diri1.ToString) > limiteLinea Then
                ' With a budget of 40, a 70-character address prints characters 1-40 here and
                ' 41-70 on the next line; anything past character 80 is dropped.
                ev.Graphics.DrawString(VB.Mid(Diri1.ToString, limiteLinea + 1, 40), fuente, Brushes.Black, 0, Cory)
                Cory += AltoLinea
            End If
        End If
        '
        If Plt_Opciones(7) = 1 Then
            If Transportes1.ToString <> Nothing Then
                ev.Graphics.DrawString(VB.Left("Transporte: " & Transportes1.ToString, limiteLinea), fuente, Brushes.Black, 0, Cory)
                Cory += AltoLinea
            End If
        End If

        ' Dashes fill exactly one line of the character budget.
        ev.Graphics.DrawString(VB.StrDup(limiteLinea, "-"), fuente, Brushes.Black, 0, Cory)
        Cory += AltoLinea
        '####################################### ENCABEZADO - DETALLES

        '####################################### DETALLES
        ev.Graphics.DrawString(VB.Left("DETALLE DE PRODUCTOS", limiteLinea), fuente, Brushes.Black, 0, Cory)
        Cory += AltoLinea
        ev.Graphics.DrawString(VB.StrDup(limiteLinea, "-"), fuente, Brushes.Black, 0, Cory)
        Cory += AltoLinea
        '#######################################

        Dim CantidadLinea, dLinea1, dLinea2 As String
        Dim anchoLinea As Short

        ' Walks grid rows from the current cursor through MaximoTotal inclusive, with no
        ' page-height check.
        While ItemsImpresos <= MaximoTotal

            CantidadLinea = ""
            ' Column 1 is prepended to the description only when Plt_Opciones(27) is 1; otherwise
            ' the line begins with a space.
            If Plt_Opciones(27) = 1 Then CantidadLinea = Objtt.Item(1, ItemsImpresos).Value

            dLinea1 = CantidadLinea & " " & Objtt.Item(2, ItemsImpresos).Value
            ' Quantity line built from grid columns 0 and 6. It prints above the description.
            dLinea2 = "Cantidad " & Objtt.Item(0, ItemsImpresos).Value & " " & Objtt.Item(6, ItemsImpresos).Value

            ev.Graphics.DrawString(dLinea2, fuente, Brushes.Black, 0, Cory)
            Cory += AltoLinea
            'Si la cadena es mayor de X caracteres 28-14
            anchoLinea = limiteLinea - 14
            ' The description gets limiteLinea minus 14 characters: 26 when the budget is 40, 16
            ' when it is 30.
            ev.Graphics.DrawString(VB.Left(dLinea1, anchoLinea), fuente, Brushes.Black, 0, Cory)
            If dLinea1.Length > anchoLinea Then
                Cory += AltoLinea
                ' The overflow line starts at the next character and is cut to a full line budget.
                ' With 40, a 50-character description prints 26 and then 24 characters.
                ev.Graphics.DrawString(VB.Mid(dLinea1, anchoLinea + 1, limiteLinea), fuente, Brushes.Black, 0, Cory)
            End If
            ''----------------------------------------------------------------------------------------

            ItemsImpresos += 1
            ItemsActuales += 1
            ' Gap after each item. It is applied once even when the description took two lines.
            Cory += (AltoLinea + 2)
        End While
        '############################################## END DETALLES

        If ItemsImpresos >= MaximoTotal Then

            '####################################### CUERPO.PIE
            fuente = New System.Drawing.Font(Fnt, 8, System.Drawing.FontStyle.Regular)

            ' The footer condition is met once the loop has run past MaximoTotal. The count shown
            ' is ItemsImpresos, so a job started at row 0 reports MaximoTotal + 1.
            If Plt_Opciones(4) = 1 Then
                ' Plt_Opciones(24) serves as the x offset for this line and for the fiscal notice
                ' below.
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, fuente, Brushes.Black, Plt_Opciones(24), Cory)
                Cory += AltoLinea
            End If
            'Tamaño de Letra 
            ev.Graphics.DrawString(VB.StrDup(limiteLinea, "-"), fuente, Brushes.Black, 0, Cory)
            Cory += AltoLinea


            ' The message is repeated in the footer only when Plt_Opciones(2) is 1 and the message
            ' is not empty.
            If Plt_Opciones(2) = 1 And mensajeNuevo1.ToString <> Nothing Then
                ev.Graphics.DrawString(VB.Left(mensajeNuevo1.ToString, limiteLinea), fuente, Brushes.Black, 0, Cory)
                Cory += AltoLinea
            End If

            Cory += AltoLinea
            ' Cory is not advanced after this notice. The following block adds a line first if it
            ' draws anything.
            ev.Graphics.DrawString("¡Sin Derecho a Credito Fiscal!", New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular), Brushes.Black, Plt_Opciones(24), Cory)

            If MensajeEnFacturayNotas.ToString <> Nothing Then
                Cory += AltoLinea
                ev.Graphics.DrawString(VB.Left(MensajeEnFacturayNotas.ToString, limiteLinea), fuente, Brushes.Black, 0, Cory)
            End If


            ' Code 128 barcode of the order number. Any exception from building or drawing the
            ' image is swallowed, so the ticket still finishes without it.
            If Plt_Opciones(16) = 1 Then
                Try
                    Cory += AltoLinea

                    Dim imagewidth As Short = 100
                    Dim imagehight As Short = 50

                    ' Fixed left inset of 20 units from CorX.
                    Dim corXBar As Integer = 20
                    '- Codigo de barra
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + corXBar, Cory, imagewidth, imagehight)

                    Cory += imagehight
                Catch ex As Exception

                End Try
            End If
            '*******************************************************************


            Cory += VB.Val(Plt_Opciones(21)) * 20   'Espacios
            ' A single dash is drawn after the trailing blank space, Plt_Opciones(21) lines of 20
            ' units, so that space becomes part of the printed area.
            ev.Graphics.DrawString("-", New System.Drawing.Font(Fnt, 8, System.Drawing.FontStyle.Regular), Brushes.Black, 0, Cory)


            ' The counters are cleared so the next print job begins at grid row 0 and the top of
            ' the page.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = 0
            ev.HasMorePages = False
        End If

    End Sub

    ''' <summary>
    ''' Multi-page variant. Vertical steps come from Font.GetHeight on the printer Graphics. Right
    ''' or centre alignment comes from StringFormat. The item loop stops at the bottom margin and
    ''' asks for another page, and ItemsImpresos carries on from where it stopped, so the header and
    ''' customer block are redrawn on each page.
    ''' </summary>
    Private Sub GuiaDespachoTicket_CF(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim Fnt As String = "Arial"
        Dim fuente As New System.Drawing.Font(Fnt, 8, System.Drawing.FontStyle.Bold)
        ' With Far alignment, text drawn at x = AnchoLinea ends at that x, which right-aligns the
        ' title and date against the ticket width.
        Dim objformato As New StringFormat
        ' NoClip lets centred text overflow its layout rectangle. The separators rely on this
        ' because they are drawn in rectangles only 5 units tall.
        Dim centro2 As New StringFormat(StringFormatFlags.NoClip)
        Dim derechaCentro As New StringFormat(StringFormatFlags.NoClip)
        centro2.Alignment = StringAlignment.Center
        derechaCentro.Alignment = StringAlignment.Near
        objformato.Alignment = StringAlignment.Far


        Cory = Plt_Opciones(17) * 20
        CorX = 0
        ' tsty is the character budget and AnchoLinea is the drawing width: 40 and 280 when
        ' TipoTicket is 0, otherwise 30 and 190.
        Dim tsty As Integer = 40 ''40 80MM -30
        Dim AnchoLinea As Integer = 280 '280MM -190
        If TipoTicket = 0 Then
            AnchoLinea = 280 '280MM -190
            tsty = 40 ''40 80MM -30
        Else
            AnchoLinea = 190 '280MM -190
            tsty = 30 ''40 80MM -30 
        End If

        If Plt_Opciones(3) = 1 Then
            ' The header helper draws the company block and returns the new Cory, which the rest
            ' of the page continues from.
            Cory = TituloReportesTicket_Best(ev, Cory, CorX, tsty, AnchoLinea, VB.Val(Plt_Opciones(44)))
        End If

        '- Nota de credito-

        If mensajeNuevo1.Length > 1 Then
            ' The message is wrapped by DrawString inside a rectangle. Its height comes from a
            ' rough count of tsty-character lines taken from the text length.
            Dim Ccar As Integer = Len(mensajeNuevo1.ToString)
            Dim cant As Integer
            Dim ContarCar, LineasMensaje As Integer
            ' Counts one line each time the counter reaches tsty, plus one at the final index.
            ' With 85 characters and tsty 40, lines are counted at indexes 40, 81 and 85, giving
            ' 3.
            For cant = 0 To Ccar
                If ContarCar = tsty Or cant = mensajeNuevo1.ToString.Length Then
                    LineasMensaje = LineasMensaje + 1
                    ContarCar = 0
                Else
                    ContarCar = ContarCar + 1
                End If
            Next
            ' One spare line is added, so the 85-character example reserves 4 font heights.
            LineasMensaje = LineasMensaje + 1

            fuente = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular)
            Dim rectangleR = New Rectangle(CorX, Cory, AnchoLinea, CInt(LineasMensaje * fuente.GetHeight(ev.Graphics)))
            ev.Graphics.DrawString(mensajeNuevo1.ToString, fuente, Brushes.Black, rectangleR, centro2)
            ' Cory advances by the reserved height, not by the height actually drawn.
            Cory += LineasMensaje * fuente.GetHeight(ev.Graphics)
        End If

        fuente = New System.Drawing.Font(Fnt, 9, System.Drawing.FontStyle.Bold)
        If Plt_Opciones(8) = 1 Then
            ' VB.Left cuts the title to tsty before it is right-aligned. Cory advances below even
            ' when Plt_Opciones(8) hides it.
            ev.Graphics.DrawString(VB.Left("Guía de Despacho # " & NGuiaDespacho, tsty), fuente, Brushes.Black, AnchoLinea, Cory, objformato)
        End If
        ' Each line adds 2 units of leading to the font height.
        Cory += fuente.GetHeight(ev.Graphics) + 2

        fuente = New System.Drawing.Font(Fnt, 8, System.Drawing.FontStyle.Regular)
        ev.Graphics.DrawString(VB.Left("Fecha: " & FechaEmite1.ToString, tsty), fuente, Brushes.Black, AnchoLinea, Cory, objformato)
        Cory += fuente.GetHeight(ev.Graphics) + 2
        ev.Graphics.DrawString("Corresponde a la Factura " & NFacturaGeneral, fuente, Brushes.Black, 0, Cory)
        Cory += fuente.GetHeight() + 1
        ev.Graphics.DrawString("Motivo: ", fuente, Brushes.Black, 0, Cory)
        Cory += fuente.GetHeight(ev.Graphics) + 2
        '----DATOS DEL CLIENTE 
        If Clinti1.ToString <> Nothing Then
            'Tamaño de Letra
            fuente = New System.Drawing.Font(Fnt, 7, System.Drawing.FontStyle.Bold)
            ev.Graphics.DrawString(VB.Left(ClienteSTR.ToString, tsty), fuente, Brushes.Black, 0, Cory)
            Cory += fuente.GetHeight(ev.Graphics) + 2
            fuente = New System.Drawing.Font(Fnt, 8, System.Drawing.FontStyle.Regular)
            ev.Graphics.DrawString(VB.Left(Clinti1.ToString.ToUpper, tsty), fuente, Brushes.Black, 0, Cory)
            Cory += fuente.GetHeight(ev.Graphics) + 2
            'RIF 
            ev.Graphics.DrawString(VB.Left(IDpais.ToString & " " & Cii1.ToString.ToUpper, tsty), fuente, Brushes.Black, 0, Cory)
            Cory += fuente.GetHeight(ev.Graphics) + 2
            If Diri1.ToString <> Nothing Then
                fuente = New System.Drawing.Font(Fnt, 7, System.Drawing.FontStyle.Regular)
                ev.Graphics.DrawString(VB.Left("DIRECCION: " & Diri1.ToString, tsty), fuente, Brushes.Black, 0, Cory)
                Cory += fuente.GetHeight(ev.Graphics) + 2
                ' The "DIRECCION: " prefix uses 11 characters, so the first line holds tsty minus
                ' 11 address characters. With 40, that is 29.
                If Len(Diri1.ToString) > tsty - 11 Then
                    ' Continues at character tsty minus 10, the first character not shown. With 40
                    ' it starts at character 30 and takes up to 40 more.
                    ev.Graphics.DrawString(VB.Mid(Diri1.ToString, tsty - 10, tsty), fuente, Brushes.Black, 0, Cory)
                    Cory += fuente.GetHeight(ev.Graphics)
                End If
            End If
            If Tili1.ToString <> Nothing Then
                fuente = New System.Drawing.Font(Fnt, 8, System.Drawing.FontStyle.Regular)
                ev.Graphics.DrawString(VB.Left("TELEFONO: " & Tili1.ToString, tsty), fuente, Brushes.Black, 0, Cory)
                Cory += fuente.GetHeight(ev.Graphics) + 2
            End If
        End If

        fuente = New System.Drawing.Font(Fnt, 7, System.Drawing.FontStyle.Bold)
        ' When Plt_Opciones(61) is 1, an order-number line is printed, labelled by EtipoDoc: 0
        ' gives "Pedido #", any other value gives "Interno".
        If Plt_Opciones(61) = 1 Then
            If EtipoDoc = 0 Then
                ev.Graphics.DrawString("Pedido # " & PedNum1, fuente, Brushes.Black, 0, Cory)
            Else
                ev.Graphics.DrawString("Interno " & PedNum1, fuente, Brushes.Black, 0, Cory)
            End If
            Cory += fuente.GetHeight(ev.Graphics) + 2
        End If
        fuente = New System.Drawing.Font(Fnt, 8, System.Drawing.FontStyle.Regular)
        If vendedor1.ToString <> Nothing And Plt_Opciones(5) = 1 Then
            ev.Graphics.DrawString(VB.Left("Vendedor: " & vendedor1.ToString, tsty), fuente, Brushes.Black, 0, Cory)
            Cory += fuente.GetHeight(ev.Graphics) + 2
        End If
        '*********fIN CLIENTE ****************************************
        Dim rectX = New Rectangle(0, Cory, AnchoLinea, 5)
        ' Dashes equal in number to tsty, centred across AnchoLinea.
        ev.Graphics.DrawString(VB.StrDup(tsty, "-"), fuente, Brushes.Black, rectX, centro2)
        Cory += fuente.GetHeight(ev.Graphics)

        '####################################### ENCABEZADO - DETALLES
        fuente = New System.Drawing.Font(Fnt, 7, System.Drawing.FontStyle.Bold)
        Dim dLinea0 As String = "Descripción"
        ev.Graphics.DrawString(dLinea0, fuente, Brushes.Black, 0, Cory)
        Cory += fuente.GetHeight(ev.Graphics)

        fuente = New System.Drawing.Font(Fnt, 8, System.Drawing.FontStyle.Regular)
        rectX = New Rectangle(0, Cory, AnchoLinea, 5)
        ev.Graphics.DrawString(VB.StrDup(tsty, "-"), fuente, Brushes.Black, rectX, centro2)
        Cory += fuente.GetHeight(ev.Graphics)
        '####################################### ENCABEZADO - DETALLES

        Do Until ItemsImpresos > MaximoTotal

            Dim dLinea10 As String = ""
            If Plt_Opciones(10) = 1 Then
                ' A lot line is added only when both lot columns, 18 and 19, hold text.
                If CStr(Objtt.Item(18, ItemsImpresos).Value) <> "" And CStr(Objtt.Item(19, ItemsImpresos).Value) <> "" Then
                    dLinea10 = "Lote # " & Objtt.Item(18, ItemsImpresos).Value & "-" & Objtt.Item(19, ItemsImpresos).Value
                End If
            End If

            Dim CantidadLinea, dLinea1 As String
            CantidadLinea = ""
            If Plt_Opciones(27) = 1 Then CantidadLinea = Objtt.Item(1, ItemsImpresos).Value
            dLinea1 = CantidadLinea & " " & Objtt.Item(2, ItemsImpresos).Value

            Dim dLinea2 As String = "Cantidad " & Objtt.Item(0, ItemsImpresos).Value & " " & Objtt.Item(6, ItemsImpresos).Value
            ev.Graphics.DrawString(dLinea2, fuente, Brushes.Black, 0, Cory)
            Cory += fuente.GetHeight(ev.Graphics)
            'Si la cadena es mayor de X caracteres 28-14
            Dim anchoDescripcion As Short = tsty - 14

            ' The first description line is padded with spaces and then cut, so it is always
            ' exactly tsty minus 14 characters: 26 or 16.
            Dim LineaStr As String = VB.Left(dLinea1 & VB.Space(anchoDescripcion), anchoDescripcion)
            ev.Graphics.DrawString(LineaStr, fuente, Brushes.Black, 0, Cory)
            ' As in the single-page variant, the rest of the description goes on one more line of
            ' up to tsty characters.
            If dLinea1.Length > anchoDescripcion Then
                Cory += fuente.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(VB.Mid(dLinea1, anchoDescripcion + 1, tsty), fuente, Brushes.Black, 0, Cory)
            End If

            '- 
            If dLinea10 <> "" Then
                Cory += fuente.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(VB.Left(dLinea10, 90), fuente, Brushes.Black, 0, Cory)
                ' ItemsActuales counts only the items that printed a lot line.
                ItemsActuales += 1
            End If
            ''----------------------------------------------------------------------------------------
            Cory += fuente.GetHeight(ev.Graphics) + 2
            ' The row cursor is advanced before the page check, so the next page resumes at the
            ' following row.
            ItemsImpresos += 1

            ' Stops at the bottom margin even mid-list. ItemsImpresos then still does not exceed
            ' MaximoTotal, and the footer is skipped for this page.
            If Cory >= ev.MarginBounds.Bottom OrElse ItemsImpresos > MaximoTotal Then
                Exit Do
            End If

        Loop
        '####################################### DETALLES

        '############################################## END DETALLES
        If ItemsImpresos > MaximoTotal Then

            '####################################### CUERPO.PIE
            If Plt_Opciones(4) = 1 Then
                'Tamaño de Letra
                '---
                fuente = New System.Drawing.Font(Fnt, 6, System.Drawing.FontStyle.Bold)
                ' The item total uses a 6-point bold font, and the 8-point regular font is
                ' restored afterwards for the steps that measure with it.
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, fuente, Brushes.Black, 0, Cory)
                Cory += fuente.GetHeight(ev.Graphics)
                '---
                fuente = New System.Drawing.Font(Fnt, 8, System.Drawing.FontStyle.Regular)
            End If
            ' Advances one line before the fiscal message and one after it.
            If FisMsgDynamic.ToString <> Nothing Then
                Cory += fuente.GetHeight(ev.Graphics)
                fuente = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Bold)
                ev.Graphics.DrawString(FisMsgDynamic.ToString, fuente, Brushes.Black, 0, Cory)
                Cory += fuente.GetHeight(ev.Graphics)
            End If
            '--------------- MENSAJE PIE  
            Dim Ccar As Integer, cant As Integer
            Dim ContarCar As Integer

            Dim LineasMensaje As Integer
            If MensajeEnFacturayNotas.ToString <> "" Then

                ' Same line estimate as the header message: for example, a 30-character footer
                ' with tsty 40 counts 1 line at the end, plus the spare line, reserving 2.
                Ccar = Len(MensajeEnFacturayNotas.ToString)
                For cant = 0 To Ccar
                    If ContarCar = tsty Or cant = MensajeEnFacturayNotas.ToString.Length Then
                        LineasMensaje = LineasMensaje + 1
                        ContarCar = 0
                    Else
                        ContarCar = ContarCar + 1
                    End If
                Next

                LineasMensaje = LineasMensaje + 1
                fuente = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular)
                Dim rectangleR0 = New Rectangle(CorX, Cory, AnchoLinea, CInt(LineasMensaje * fuente.GetHeight(ev.Graphics)))
                ev.Graphics.DrawString(MensajeEnFacturayNotas.ToString, fuente, Brushes.Black, rectangleR0, centro2)
                Cory += LineasMensaje * fuente.GetHeight(ev.Graphics)
            End If

            '- IMPRIMIR CODIgO DE BARRA DE CODIGO DE PEDIDO
            If Plt_Opciones(16) = 1 Then
                Try
                    Cory += fuente.GetHeight(ev.Graphics)

                    Dim imagewidth As Short = 100
                    Dim imagehight As Short = 50

                    ' Centres the 100-unit barcode: (280 / 2) - 50 = 90 for the wide ticket, and
                    ' (190 / 2) - 50 = 45 for the narrow one.
                    Dim corXBar As Integer = (AnchoLinea / 2) - (imagewidth / 2)
                    '- Codigo de barra
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + corXBar, Cory, imagewidth, imagehight)

                    Cory += imagehight
                Catch ex As Exception

                End Try
            End If
            '*******************************************************************


            Cory += VB.Val(Plt_Opciones(21)) * fuente.GetHeight(ev.Graphics)   'Espacios
            ' Blank feed is Plt_Opciones(21) lines of the current font height, and the dash drawn
            ' after it makes that space part of the printed area.
            ev.Graphics.DrawString("-", fuente, Brushes.Black, 0, Cory)

            ' The cursor is cleared only after the last row has been printed, so a multi-page job
            ' keeps its position until then.
            ItemsImpresos = 0
            CorX = 0
            Cory = 0
            ev.HasMorePages = False
        Else
            ' More rows remain, so the pen returns to the configured top margin. HasMorePages
            ' makes the print system call this handler again, and the header is redrawn before the
            ' loop continues.
            fuente = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular)
            CorX = 0
            Cory = Plt_Opciones(17) * 20
            ev.HasMorePages = True
        End If

    End Sub

End Class
