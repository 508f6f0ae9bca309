Imports MySql.Data.MySqlClient

Partial Public Class Facturacion


    ''' <summary>
    ''' PrintPage handler for the user-designed fiscal layout. Each field is looked up in
    ''' ConfiguracionGuardada by control name. Its statusCheck decides whether it prints, and its
    ''' LocationX/Y and SizeWidth/Height place it. Labels are drawn at a point; values are drawn
    ''' into a rectangle so they can wrap.
    ''' </summary>
    Private Sub Flegal_EstiloCustom(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        ' Font family used by every Font built below. It changes only once, to Courier New when
        ' the generic-letter option is ticked. Every later rebuild reads it, so that switch
        ' reaches the header, item and totals sections alike.
        Dim Fuente As String = "Arial"
        ' fuente8 is the one working font for the whole page, whatever its name says. Each field
        ' block replaces it just before drawing, so its size and style at any point are those of
        ' the last block that ran. A new field added without its own rebuild would inherit the
        ' previous field's style.
        Dim fuente8 As New Font(Fuente, 8, FontStyle.Bold)
        ' NoClip lets value text run past its saved rectangle instead of being cut off.
        Dim Formato1 As New StringFormat(StringFormatFlags.NoClip) With {
            .Alignment = StringAlignment.Near
        }
        ' Far alignment right-justifies numbers within their saved cell width.
        Dim Formato4 As New StringFormat With {
            .Alignment = StringAlignment.Far
        }
        ' Shared cell rectangle for value fields. Each value block builds a new one from the saved
        ' position and size right before drawing, so nothing carries over from the previous field.
        Dim rect As Rectangle
        ' Holds the settings entry most recently fetched from ConfiguracionGuardada. Blocks read
        ' statusCheck to decide whether to print, Texto for numeric or text settings, and
        ' LocationX, LocationY, SizeWidth and SizeHeight for placement. It is reassigned before
        ' every use.
        Dim oCajasBult As CheckBoxData
        ' All saved positions are offsets from a point 70 units up and left of the printer
        ' margins. Every header field adds its LocationY to Cory, so moving this origin shifts the
        ' whole layout.
        Cory = ev.MarginBounds.Top - 70
        ' Cory and CorX are not declared in this handler, so they keep their values between
        ' PrintPage calls. Header fields draw at their saved LocationX directly and add only Cory
        ' vertically. CorX is used only by the calibration grid and the optional border.
        CorX = ev.MarginBounds.Left - 70
        ' Keeps the header's starting Y for the optional border, before the title or grid moves
        ' Cory.
        Dim InicioY As Integer = Cory

        ' Calibration grid, drawn under the layout. Lines are 25 units apart and each is labelled
        ' with its coordinate, so a user can read off the LocationX and LocationY values to save.
        ' The inner loop only draws on the first pass. Each outer pass moves Cory down 25,
        ' whatever the loop counter is.
        If isCuadricula Then
            Dim fuente12 As New Font(Fuente, 12, FontStyle.Bold)
            ' Grid labels use a 6-point regular font. The header settings below replace fuente8
            ' again.
            fuente8 = New Font(Fuente, 6, FontStyle.Regular)
            Dim Linea As Integer
            Dim PresentPage As Boolean = False
            ' The grid starts on the layout origin row, so its coordinate labels match the offsets
            ' that fields add to Cory. Example: a top margin of 100 gives a LineaInicial of 30.
            Dim LineaInicial As Integer = ev.MarginBounds.Top - 70
            Dim MaximoAlto = ev.MarginBounds.Bottom + 140
            For Linea = LineaInicial To MaximoAlto

                If Linea = LineaInicial Then
                    Dim postIterT As Integer
                    ' CorX moves 25 before each vertical line, so the first line sits 25 units
                    ' right of the origin and none is drawn at the origin itself. Every vertical
                    ' line is labelled on the origin row, because Cory has not moved yet on this
                    ' first pass.
                    For postIterT = (ev.MarginBounds.Left - 70) To (ev.MarginBounds.Width + 140)
                        CorX += 25
                        ' Stops vertical lines at MarginBounds.Width + 140, the same right edge
                        ' the horizontal lines use.
                        If Not CorX > ev.MarginBounds.Width + 140 Then
                            ' The integer CorX is converted to text for the label, so each
                            ' vertical line shows its own X coordinate at its top end.
                            ev.Graphics.DrawString(CorX, fuente8, Brushes.Black, CorX, Cory)
                            ev.Graphics.DrawLine(Pens.LightCoral, CorX, ev.MarginBounds.Top - 70, CorX, ev.MarginBounds.Bottom + 140)
                        End If
                    Next
                    ' Returns CorX to the left origin so the horizontal-line labels drawn next all
                    ' sit in the left column, not beside the last vertical line.
                    CorX = (ev.MarginBounds.Left - 70)
                End If

                ' The label is drawn at the new Cory, so each horizontal line carries its own Y
                ' value at its left end. Example: with Cory starting at 30, the first labelled
                ' line reads 55 and the next 80.
                Cory += 25
                ev.Graphics.DrawString(Cory, fuente8, Brushes.Black, CorX, Cory)
                ' Horizontal lines run from the left origin to MarginBounds.Width + 140. That
                ' coordinate is based on the margin width rather than the right margin, and it
                ' matches the limit used for vertical lines.
                ev.Graphics.DrawLine(Pens.LightBlue, (ev.MarginBounds.Left - 70), Cory, (ev.MarginBounds.Width + 140), Cory)

            Next
            ' The grid loops move Cory and CorX. This puts them back at the layout origin; without
            ' it every field would print offset.
            Cory = ev.MarginBounds.Top - 70
            CorX = (ev.MarginBounds.Left - 70)
        End If

        ' Header font size in points. Every header label and value rebuilds fuente8 at UnaSize, so
        ' this one setting controls the whole header block. Item rows and totals read their own
        ' sizes later.
        Dim cmp As String = "nuEncabezadoSize"
        Dim UnaSize As Integer = 8
        ' IsNumeric guards the parse so a blank or non-numeric size keeps the 8-point default.
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            ' The size is whole points. The saved text is parsed as an Integer only after
            ' IsNumeric accepts it.
            If IsNumeric(oCajasBult.Texto) Then UnaSize = Integer.Parse(oCajasBult.Texto)
        End If

        ' The generic-letter setting is read after the header size because its Courier New font is
        ' built at UnaSize right away.
        cmp = "chkGnericWord"
        Dim LetraGenerica As Boolean = False
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            ' A ticked generic-letter option switches to one regular Courier New font. Every later
            ' "If Not LetraGenerica" rebuild is then skipped, so labels and values share this
            ' single style and size.
            If oCajasBult.statusCheck Then
                Fuente = "Courier New"
                LetraGenerica = True
                fuente8 = New Font(Fuente, UnaSize, FontStyle.Regular)
            End If
        End If

        ' Recuadros controls two things: the rectangle around the header area and the boxes around
        ' the item column headings. Item rows themselves are never boxed.
        cmp = "chkrecuadros"
        Dim Recuadros As Boolean = False
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            Recuadros = oCajasBult.statusCheck
        End If

        ' Stays empty unless a prefix is enabled and its text is non-empty, so by default the
        ' document number prints bare.
        Dim preFijoPreimpreso As String = ""
        cmp = "chkprefijo"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            ' The prefix is applied only when chkprefijo is both saved and ticked. A saved but
            ' unticked entry leaves the prefix empty.
            If oCajasBult.statusCheck Then
                ' Precondition: when chkprefijo is saved ticked, txtprefijo must also be saved.
                ' This lookup does not check ContainsKey.
                cmp = "txtprefijo"
                oCajasBult = ConfiguracionGuardada(cmp)
                ' A ticked prefix with empty saved text leaves preFijoPreimpreso empty, so the
                ' number prints with no prefix rather than a blank.
                If oCajasBult.Texto <> "" Then preFijoPreimpreso = oCajasBult.Texto
            End If
        End If

        ' Every branch below overwrites this value. Credit notes use type 1, debit notes type 2,
        ' anything else is treated as an invoice.
        Dim TituloFs As String = String.Concat(DocSTR.ToString(), " ")
        ' Starts as the invoice number. The branches below choose among three separate counters
        ' according to the document type.
        Dim Nfactura = NFacturaGeneral
        ' EtipoDoc picks the title and the counter here. The same value later decides whether a
        ' payment term or an affected-document reference is printed.
        If EtipoDoc = 1 Then
            TituloFs = "Nota de Crédito:"
            Nfactura = NCreditoGeneral

        ElseIf EtipoDoc = 2 Then
            TituloFs = "Nota de Débito:"
            Nfactura = NDebitogeneral
        Else
            ' For invoices the title is DocSTR followed by a colon, the same colon style as the
            ' two note titles.
            TituloFs = String.Concat(DocSTR.ToString(), ":")
            Nfactura = NFacturaGeneral
        End If
        ' ndoc is read before padding and padded together with Nfactura. The padding must stay
        ' ahead of the condition text below, which embeds ndoc.
        Dim ndoc = NdocAfectado1.ToString
        Dim AgreguraLefPag As String = ""


        ' Padding needs two settings: chkDigitosNumberDoc ticked, and nuDiditosNUmberDoc saved
        ' with numeric text. If either is missing, both numbers stay exactly as stored.
        cmp = "chkDigitosNumberDoc"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                cmp = "nuDiditosNUmberDoc"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If IsNumeric(oCajasBult.Texto) Then
                        ' The digit count is parsed as a Short. The same count applies to the main
                        ' number and to the affected-document number.
                        Dim nEnterksp As Short = Short.Parse(oCajasBult.Texto)
                        If nEnterksp > 0 Then
                            ' Zero-pads the document number to nEnterksp digits through Val, so
                            ' any non-numeric text is lost. Example: width 8 turns "1234" into
                            ' "00001234". A width of 0 or less leaves both numbers unchanged, and
                            ' an empty affected-document number is never padded.
                            Dim vlStr = Format(Val(Nfactura), StrDup(nEnterksp, "0"))
                            Nfactura = vlStr
                            If ndoc <> "" Then
                                vlStr = Format(Val(ndoc), StrDup(nEnterksp, "0"))
                                ndoc = vlStr
                            End If
                        End If
                    End If
                End If
            End If
        End If

        cmp = "chkTituloPrincipal"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                ' The title is drawn bold at the header size, unless generic-letter mode has fixed
                ' a single style.
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Bold)
                ' TituloFactura's return value replaces Cory, so every later field's saved
                ' LocationY is measured from whatever it returns. The title must therefore be
                ' handled before all other header fields.
                Cory = TituloFactura(ev, 1, oCajasBult.LocationX, oCajasBult.LocationY + Cory, 0, oCajasBult.SizeHeight - 100, oCajasBult.SizeWidth - 100, 1)
            End If
        End If

        ' Header fields come in pairs: a label entry and a matching "Show" entry for the value.
        ' Each has its own tick and position, so either half can print without the other.
        cmp = "ChkSerie"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Bold)
                ' Labels are drawn at a single point with no rectangle. They never wrap, and they
                ' run right for as long as their text is.
                ev.Graphics.DrawString("Serie:", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
            End If
        End If
        cmp = "ChkSerieShow"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                ' A value rectangle takes its top from LocationY + Cory, as labels do, and its
                ' size from the saved SizeWidth and SizeHeight. With Formato1 the text wraps at
                ' the width but is not clipped at the height.
                rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Regular)
                ' Series value, printed beside the "Serie:" label from its own entry.
                ev.Graphics.DrawString(NserieLocal.ToString, fuente8, Brushes.Black, rect, Formato1)
            End If
        End If


        cmp = "chkOrdenCompra"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Bold)
                ev.Graphics.DrawString("Vinculado a Orden de Compra:", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
            End If
        End If
        cmp = "chkOrdenCompraShow"
        Dim ordenCompra As String = ""
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Regular)
                ev.Graphics.DrawString(ordenCompra, fuente8, Brushes.Black, rect, Formato1)
            End If
        End If

        ' Issue-date pair: bold label "Fecha:" and a regular value cell holding FechaEmite1.
        cmp = "chkFechaEmite"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Bold)
                ev.Graphics.DrawString("Fecha:", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
            End If
        End If
        cmp = "chkFechaEmiteShow"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Regular)
                ev.Graphics.DrawString(FechaEmite1.ToString, fuente8, Brushes.Black, rect, Formato1)
            End If
        End If
        Dim NControl As String = ""
        ' Document-number pair. The label block also builds the control-number suffix that the
        ' value block appends, so the label block must run first.
        cmp = "ChkNroDoc"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                ' NControl is built inside the label block. If ChkNroDoc is missing or unticked,
                ' the number printed by ChkNroDocShow has no control-number suffix, even with
                ' UsingDigInvoice set.
                If UsingDigInvoice And NControlft <> "" Then
                    NControl = String.Concat("  Nro. Control: ", NControlft)
                End If
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Bold)
                ' Prints the type-dependent title chosen above, such as "Nota de Crédito:", as the
                ' label for the document number.
                ev.Graphics.DrawString(TituloFs, fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
            End If
        End If
        cmp = "ChkNroDocShow"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Regular)
                ' Final printed number = prefix + number (zero-padded if configured) + control
                ' suffix. Example: prefix "A-", number "00001234", control "00-5" prints
                ' "A-00001234  Nro. Control: 00-5".
                ev.Graphics.DrawString(String.Concat(preFijoPreimpreso, Nfactura, NControl), fuente8, Brushes.Black, rect, Formato1)
            End If
        End If

        ' Order-number pair: label "Pedido Nro:" and a value cell holding PedNum1.
        cmp = "ChkNroPedido"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Bold)
                ev.Graphics.DrawString("Pedido Nro:", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
            End If
        End If
        cmp = "ChkNroPedidoShow"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Regular)
                ' PedNum1 is also the text encoded in the barcode printed with the totals, so the
                ' order number and the barcode carry the same value.
                ev.Graphics.DrawString(PedNum1, fuente8, Brushes.Black, rect, Formato1)
            End If
        End If

        ' Defaults for an invoice paid in cash: term "CONTADO" and no due-date text.
        Dim condpago = "CONTADO"
        Dim condVence = ""
        ' Only invoices (EtipoDoc 0) show a payment term. Credit sale adds the due date. Credit
        ' and debit notes print an empty term and a reference to the affected document and its
        ' date instead.
        If EtipoDoc = 0 Then 'Solo factura
            If Cond_pago1 Then
                condpago = "CREDITO"
                condVence = String.Concat("Vence: ", FechaVence1.ToString)
            End If
        Else
            condpago = ""
            ' Example: for a credit note whose ndoc was padded to "00000567", the detail reads
            ' "Vinculada a la ", then DocSTR, then " 00000567, de Fecha: " and the affected date.
            ' Because ndoc is padded earlier, the reference uses the same digit count as the main
            ' number.
            condVence = String.Concat("Vinculada a la ", DocSTR.ToString, " ", ndoc, ", de Fecha: ", FechaAfecta1.ToString)
        End If

        ' Payment-term pair. The value cell and the separate detail cell print the texts prepared
        ' just above.
        cmp = "chkCondicion"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Bold)
                ev.Graphics.DrawString("Condición de Pago:", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
            End If
        End If
        cmp = "chkCondicionShow"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Regular)
                ' Prints the term chosen above. For credit and debit notes this is empty.
                ev.Graphics.DrawString(condpago, fuente8, Brushes.Black, rect, Formato1)
            End If
        End If

        ' The detail cell has no label entry of its own.
        cmp = "chkDetallesCondicionShow"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Regular)
                ' The detail cell holds the due date for credit invoices or the affected-document
                ' reference for notes. For cash invoices it prints an empty string.
                ev.Graphics.DrawString(condVence, fuente8, Brushes.Black, rect, Formato1)
            End If
        End If

        ' Tax-ID pair. The label text comes from IDpais, so it follows that setting instead of a
        ' fixed caption.
        cmp = "chkRif"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Bold)
                ev.Graphics.DrawString(IDpais.ToString, fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
            End If
        End If
        cmp = "chkRifShow"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Regular)
                ev.Graphics.DrawString(Cii1.ToString, fuente8, Brushes.Black, rect, Formato1)
            End If
        End If

        ' Customer pair. Like the tax-ID label, the caption comes from ClienteSTR instead of fixed
        ' text.
        cmp = "chkCliente"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Bold)
                ev.Graphics.DrawString(ClienteSTR.ToString, fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
            End If
        End If
        cmp = "chkClienteShow"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Regular)
                ev.Graphics.DrawString(Clinti1.ToString, fuente8, Brushes.Black, rect, Formato1)
            End If
        End If

        ' The company-code caption defaults to "Código Empresa" and is replaced by
        ' txtCodeEmterprise's text when that text is saved non-empty. The entry's tick state is
        ' never consulted.
        Dim CodeEmpresa As String = "Código Empresa"
        cmp = "txtCodeEmterprise"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.Texto <> "" Then CodeEmpresa = oCajasBult.Texto
        End If

        cmp = "chkCodeEmpresa"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Bold)
                ev.Graphics.DrawString(CodeEmpresa, fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
            End If
        End If

        cmp = "chkCodeEmpresaShow"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Regular)
                ' The value is CodigoEmpresaX, whichever caption was chosen above.
                ev.Graphics.DrawString(CodigoEmpresaX, fuente8, Brushes.Black, rect, Formato1)
            End If
        End If

        ' Same pattern as the company code: default caption "Código Cliente", replaced by
        ' txtCodeCustomer's non-empty text regardless of its tick.
        Dim CodeCustomer As String = "Código Cliente"
        cmp = "txtCodeCustomer"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.Texto <> "" Then CodeCustomer = oCajasBult.Texto
        End If

        cmp = "chkCodeCustomer"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Bold)
                ev.Graphics.DrawString(CodeCustomer, fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
            End If
        End If

        cmp = "chkCodeCustomerShow"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Regular)
                ev.Graphics.DrawString(CodigoClienteNro, fuente8, Brushes.Black, rect, Formato1)
            End If
        End If


        ' Address pair. A long address wraps at the cell width, and through NoClip any extra lines
        ' show below the saved height.
        cmp = "chkDir"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Bold)
                ev.Graphics.DrawString("Dirección:", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
            End If
        End If
        cmp = "chkDirShow"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Regular)
                ev.Graphics.DrawString(Diri1.ToString, fuente8, Brushes.Black, rect, Formato1)
            End If
        End If

        cmp = "chkTelel"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Bold)
                ev.Graphics.DrawString("Teléfono:", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
            End If
        End If
        cmp = "chkTelefShow"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Regular)
                ev.Graphics.DrawString(Tili1.ToString, fuente8, Brushes.Black, rect, Formato1)
            End If
        End If

        cmp = "chkEmail"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Bold)
                ev.Graphics.DrawString("Email:", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
            End If
        End If
        cmp = "chkEmailShow"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Regular)
                ev.Graphics.DrawString(Icorreo1.ToString, fuente8, Brushes.Black, rect, Formato1)
            End If
        End If


        ' Salesperson pair: label "Vendedor:" and a value cell holding vendedor1.
        cmp = "chkVendedores"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Bold)
                ev.Graphics.DrawString("Vendedor:", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
            End If
        End If
        cmp = "chkVendedoresShow"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Regular)
                ev.Graphics.DrawString(vendedor1.ToString, fuente8, Brushes.Black, rect, Formato1)
            End If
        End If


        ' Customs data arrives as one "|"-separated string. The fallback of bare separators keeps
        ' an empty value splittable into enough empty fields. Field use: 0 file number, 1 printed
        ' as guide number, 2 and 7 sender, 3 transport, 4 arrival date, 5 port, 9 contents, 11
        ' packages, 13 weight, 16 CIF value.
        If MOdAduana <> 0 Then
            ' The fallback holds 18 separators, which Split turns into 19 empty fields. The length
            ' test below therefore passes, and every customs value prints as empty text.
            Dim strImport As String = "||||||||||||||||||"
            If DatosImportacion.ToString <> "" Then strImport = DatosImportacion.ToString()
            ' Split keeps empty entries, so consecutive separators still count as fields and
            ' positions stay fixed even when some are blank.
            Dim arrayvars = Split(strImport, "|")
            ' At least 18 fields are needed. A shorter string skips the whole customs section and
            ' leaves Transportes1 and CajasBulticos1 unchanged.
            If arrayvars.Length > 17 Then
                Dim Contenido = arrayvars(9)
                Dim ValorCif = arrayvars(16)
                Dim PesoTotal As String = arrayvars(13)
                ' The sender joins fields 2 and 7 with " - ". Example: "Alfa" and "Norte" give
                ' "Alfa - Norte"; two empty fields still print " - ".
                Dim Remitente As String = String.Concat(arrayvars(2), " - ", arrayvars(7))
                Dim Puerto = arrayvars(5)
                Dim FechaArribo = arrayvars(4)
                Dim Pedimento = arrayvars(1)
                Dim PlanillaImportacion As String = arrayvars(0)
                ' These shared values are overwritten here and read by the Bultos and Transporte
                ' fields printed later, which run whether or not customs mode is on. This block
                ' must stay ahead of them.
                Transportes1.Clear()
                Transportes1.Append(arrayvars(3))
                ' The package count likewise becomes exactly field 11.
                CajasBulticos1.Clear()
                CajasBulticos1.Append(arrayvars(11))

                ' Every customs label and value pair below follows the header pattern. All of them
                ' appear only in customs mode with a complete field list.
                cmp = "chkContenido"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Bold)
                        ev.Graphics.DrawString("Contenido Embarque:", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                    End If
                End If
                cmp = "chkContenidoShow"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                        If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Regular)
                        ev.Graphics.DrawString(Contenido, fuente8, Brushes.Black, rect, Formato1)
                    End If
                End If

                cmp = "chkPesoTotal"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Bold)
                        ev.Graphics.DrawString("Peso en KG:", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                    End If
                End If
                cmp = "chkPesoTotalShow"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                        If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Regular)
                        ev.Graphics.DrawString(PesoTotal, fuente8, Brushes.Black, rect, Formato1)
                    End If
                End If
                cmp = "chkGuia"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Bold)
                        ev.Graphics.DrawString("Guía Nro:", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                    End If
                End If
                cmp = "chkGuiaShow"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                        If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Regular)
                        ' The guide-number value prints field 1, held in Pedimento.
                        ev.Graphics.DrawString(Pedimento, fuente8, Brushes.Black, rect, Formato1)
                    End If
                End If
                cmp = "chkPlanillaImport"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Bold)
                        ev.Graphics.DrawString("Expediente Importación Nro:", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                    End If
                End If

                cmp = "chkPlanillaImportShow"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                        If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Regular)
                        ' The import-file value prints field 0.
                        ev.Graphics.DrawString(PlanillaImportacion, fuente8, Brushes.Black, rect, Formato1)
                    End If
                End If
                cmp = "chkValorCif"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Bold)
                        ev.Graphics.DrawString("Valor CIF:", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                    End If
                End If
                cmp = "chkValorCifShow"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                        If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Regular)
                        ev.Graphics.DrawString(ValorCif, fuente8, Brushes.Black, rect, Formato1)
                    End If
                End If

                cmp = "chkremite"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Bold)
                        ev.Graphics.DrawString("Remitente:", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                    End If
                End If
                cmp = "chkremiteShow"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                        If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Regular)
                        ev.Graphics.DrawString(Remitente, fuente8, Brushes.Black, rect, Formato1)
                    End If
                End If

                cmp = "chkPuertoArribed"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Bold)
                        ev.Graphics.DrawString("Puerto:", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                    End If
                End If
                cmp = "chkPuertoArribedShow"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                        If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Regular)
                        ev.Graphics.DrawString(Puerto, fuente8, Brushes.Black, rect, Formato1)
                    End If
                End If

                cmp = "chkFechaArribed"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Bold)
                        ev.Graphics.DrawString("Fecha llegada:", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                    End If
                End If
                cmp = "chkFechaArribedShow"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                        If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Regular)
                        ev.Graphics.DrawString(FechaArribo, fuente8, Brushes.Black, rect, Formato1)
                    End If
                End If

            End If
        End If

        ' The package and transport pairs print in every mode. Outside customs mode they show
        ' whatever CajasBulticos1 and Transportes1 already held.
        cmp = "ChkBultos"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Bold)
                ev.Graphics.DrawString("Bultos:", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
            End If
        End If
        cmp = "ChkBultosShow"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Regular)
                ev.Graphics.DrawString(CajasBulticos1.ToString, fuente8, Brushes.Black, rect, Formato1)
            End If
        End If

        cmp = "ChkTransporte"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Bold)
                ev.Graphics.DrawString("Transporte:", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
            End If
        End If
        cmp = "chkTransporteShow"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If oCajasBult.statusCheck Then
                rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                If Not LetraGenerica Then fuente8 = New Font(Fuente, UnaSize, FontStyle.Regular)
                ev.Graphics.DrawString(Transportes1.ToString, fuente8, Brushes.Black, rect, Formato1)
            End If
        End If

        ' Offset from Cory to the first item row. It is zero when no item-start entry is saved.
        Dim PosyY = 0
        cmp = "chkInicioItems"
        ' Only LocationY of chkInicioItems is used, and its tick state is ignored. It sets where
        ' items start below the header origin. When it is absent, items start at Cory itself.
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            PosyY = oCajasBult.LocationY
        End If

        ' The border spans from the header's starting Y down to just above the items. It is drawn
        ' before Cory moves, and it uses InicioY rather than Cory.
        If Recuadros Then ev.Graphics.DrawRectangle(Pens.Black, CorX, InicioY, ev.MarginBounds.Width + 140, PosyY - 5)

        ' Example: Cory at 180 after the title, plus a saved item start of 250, puts the column
        ' headings, or the first row if there are no headings, at 430.
        Cory += PosyY

        ' MaxItems is a shared field and is loaded only while it is 0, so the setting is read once
        ' and then kept across pages. If nuItemsMaximos is never saved it stays 0, and the loop
        ' below then prints a single row per page.
        If MaxItems = 0 Then
            ' Number of printed lines allowed per page, not the number of rows.
            cmp = "nuItemsMaximos"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If IsNumeric(oCajasBult.Texto) Then MaxItems = Integer.Parse(oCajasBult.Texto)
            End If
        End If

        cmp = "nuItemLetra"
        ' Item font size in points, default 8. It sets the heading and row fonts and therefore the
        ' row height measured from them.
        Dim LetraGralItem As Integer = 8
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            If IsNumeric(oCajasBult.Texto) Then LetraGralItem = Integer.Parse(oCajasBult.Texto)
        End If
        ' In generic-letter mode the item size replaces the header size here, because the item
        ' code below never rebuilds the font in that mode.
        If LetraGenerica Then fuente8 = New Font(Fuente, LetraGralItem, FontStyle.Regular)

        cmp = "chklotes"
        ' When ticked, rows with both lot columns filled get an extra lot line.
        Dim chklotes As Boolean = False
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            chklotes = oCajasBult.statusCheck
        End If

        cmp = "chkTituloItems"
        ' Controls the single row of column headings drawn above the items on each page.
        Dim TituloItems As Boolean = False
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            TituloItems = oCajasBult.statusCheck
        End If

        ' When ticked, the quantity cell shows a unit text after the number.
        Dim UniCaja As Boolean = False
        cmp = "chktipouni"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            UniCaja = oCajasBult.statusCheck
        End If

        ' When ticked, a description may take several lines. Otherwise every row is one line tall,
        ' and long names run on through NoClip.
        Dim DescAmplia As Boolean = False
        cmp = "ChkDescribeAmplia"
        If ConfiguracionGuardada.ContainsKey(cmp) Then
            oCajasBult = ConfiguracionGuardada(cmp)
            DescAmplia = oCajasBult.statusCheck
        End If

        ' The heading height is measured from fuente8 as it stands now, before the bold item font
        ' is built. It uses the parameterless GetHeight, not the printer graphics used for item
        ' rows.
        Dim Altoren As Single = fuente8.GetHeight()
        If TituloItems Then
            ' Column headings are bold at the item size.
            If Not LetraGenerica Then fuente8 = New Font(Fuente, LetraGralItem, FontStyle.Bold)

            cmp = "chkCantidadItem"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    ' Item columns use only LocationX and SizeWidth from their saved entries.
                    ' Their top is the running Cory and their height is the line height, so a
                    ' column's saved LocationY and SizeHeight have no effect.
                    rect = New Rectangle(oCajasBult.LocationX, Cory, oCajasBult.SizeWidth, Altoren)
                    ' Numeric headings use Formato4 so they right-align with the numbers beneath
                    ' them. Text headings use Formato1.
                    ev.Graphics.DrawString("Cantidad", fuente8, Brushes.Black, rect, Formato4)
                    ' Heading boxes are drawn one unit outside each cell so the border lines do
                    ' not overlap the text.
                    If Recuadros Then ev.Graphics.DrawRectangle(Pens.Black, oCajasBult.LocationX - 1, Cory - 1, oCajasBult.SizeWidth + 1, Altoren + 1)
                End If
            End If
            cmp = "chkCodigoItem"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    rect = New Rectangle(oCajasBult.LocationX, Cory, oCajasBult.SizeWidth, Altoren)
                    ev.Graphics.DrawString("Código", fuente8, Brushes.Black, rect, Formato1)
                    If Recuadros Then ev.Graphics.DrawRectangle(Pens.Black, oCajasBult.LocationX - 1, Cory - 1, oCajasBult.SizeWidth + 1, Altoren + 1)
                End If
            End If
            cmp = "chkDescribeItem"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    rect = New Rectangle(oCajasBult.LocationX, Cory, oCajasBult.SizeWidth, Altoren)
                    ev.Graphics.DrawString("Descripción", fuente8, Brushes.Black, rect, Formato1)
                    If Recuadros Then ev.Graphics.DrawRectangle(Pens.Black, oCajasBult.LocationX - 1, Cory - 1, oCajasBult.SizeWidth + 1, Altoren + 1)
                End If
            End If
            cmp = "chkGarantItem"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    rect = New Rectangle(oCajasBult.LocationX, Cory, oCajasBult.SizeWidth, Altoren)
                    ' The warranty heading text comes from GarantiaCampo.
                    ev.Graphics.DrawString(GarantiaCampo.ToString, fuente8, Brushes.Black, rect, Formato1)
                    If Recuadros Then ev.Graphics.DrawRectangle(Pens.Black, oCajasBult.LocationX - 1, Cory - 1, oCajasBult.SizeWidth + 1, Altoren + 1)
                End If
            End If

            cmp = "chkPriceUnitItem"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    rect = New Rectangle(oCajasBult.LocationX, Cory, oCajasBult.SizeWidth, Altoren)
                    ' Money headings append MonedaSe so each column names the currency its values
                    ' are shown in.
                    ev.Graphics.DrawString(String.Concat("Precio ", MonedaSe.ToString), fuente8, Brushes.Black, rect, Formato4)
                    If Recuadros Then ev.Graphics.DrawRectangle(Pens.Black, oCajasBult.LocationX - 1, Cory - 1, oCajasBult.SizeWidth + 1, Altoren + 1)
                End If
            End If
            cmp = "chkDescPriceAjustItem"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    rect = New Rectangle(oCajasBult.LocationX, Cory, oCajasBult.SizeWidth, Altoren)
                    ' Heading over the discount cell, which shows the percentage and the net unit
                    ' price.
                    ev.Graphics.DrawString("Dcto y Ajuste", fuente8, Brushes.Black, rect, Formato4)
                    If Recuadros Then ev.Graphics.DrawRectangle(Pens.Black, oCajasBult.LocationX - 1, Cory - 1, oCajasBult.SizeWidth + 1, Altoren + 1)
                End If
            End If
            cmp = "chkSubTotalItem"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    rect = New Rectangle(oCajasBult.LocationX, Cory, oCajasBult.SizeWidth, Altoren)
                    ev.Graphics.DrawString(String.Concat("Sub Total ", MonedaSe.ToString), fuente8, Brushes.Black, rect, Formato4)
                    If Recuadros Then ev.Graphics.DrawRectangle(Pens.Black, oCajasBult.LocationX - 1, Cory - 1, oCajasBult.SizeWidth + 1, Altoren + 1)
                End If
            End If
            cmp = "chkTaxItem"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    rect = New Rectangle(oCajasBult.LocationX, Cory, oCajasBult.SizeWidth, Altoren)
                    ' The tax heading is the tax name held in IVApais.
                    ev.Graphics.DrawString(String.Concat(IVApais.ToString), fuente8, Brushes.Black, rect, Formato4)
                    If Recuadros Then ev.Graphics.DrawRectangle(Pens.Black, oCajasBult.LocationX - 1, Cory - 1, oCajasBult.SizeWidth + 1, Altoren + 1)
                End If
            End If
            cmp = "chkPiezasItem"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    rect = New Rectangle(oCajasBult.LocationX, Cory, oCajasBult.SizeWidth, Altoren)
                    ev.Graphics.DrawString(String.Concat("Nro. Piezas"), fuente8, Brushes.Black, rect, Formato4)
                    If Recuadros Then ev.Graphics.DrawRectangle(Pens.Black, oCajasBult.LocationX - 1, Cory - 1, oCajasBult.SizeWidth + 1, Altoren + 1)
                End If
            End If
            ' The extra 2 units keep item rows from touching the heading boxes.
            Cory += (Altoren + 2)
        End If
        ' Item rows use the regular style at the item size. Headings were bold.
        If Not LetraGenerica Then fuente8 = New Font(Fuente, LetraGralItem, FontStyle.Regular)
        ' From here the line height is measured against the printer graphics, so it is in the same
        ' units as Cory.
        Altoren = fuente8.GetHeight(ev.Graphics)

        ' ItemsActuales counts printed lines on this page, not rows. Each row adds one, plus one
        ' for a lot line and one for a serial line. Example: with MaxItems 20, a row with both lot
        ' and serial lines uses 3 of the 20 slots. ItemsImpresos is the row index into Objtt and
        ' keeps its value across pages.
        While ItemsActuales < MaxItems OrElse ItemsActuales = 0
            ' Stops once the row index passes MaximoTotal, even when the page still has free
            ' slots. That is the last-page case tested after the loop.
            If ItemsImpresos > MaximoTotal Then
                Exit While
            End If

            ' Marker placed before a row's name when it is a third-party line. Empty otherwise.
            Dim chechedtercero As String = ""

            ' When MontoApagaraTerceros is zero or less, column 27 is not read at all and no row
            ' is marked.
            If MontoApagaraTerceros > 0 Then
                ' The "(**) " marker appears only while the document has a third-party amount, and
                ' only on rows whose column 27 equals 1. It pairs with the "(**)" legend printed
                ' among the totals.
                If Val(Objtt(27, ItemsImpresos).Value) = 1 Then chechedtercero = "(**) "
            End If
            ' Set only for rows with a positive quantity. The code column tests it, so free-text
            ' rows print no code.
            Dim itemtoPrint As Boolean = False
            ' Rows with a quantity of zero or less get no quantity or code cell, and no price,
            ' discount, subtotal or tax. Their description, warranty, pieces, lot and serial lines
            ' are still printed, so such rows can carry free text. CDbl throws if column 0 is not
            ' numeric.
            If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then

                ' Unit suffix for the quantity cell. Empty unless the unit option is on.
                Dim CaracPiezaunica As String = ""
                If UniCaja Then
                    ' Appends column 6's unit, or column 22's unit when column 23 is greater than
                    ' 1.
                    CaracPiezaunica = "  " & Objtt(6, ItemsImpresos).Value
                    If Val(Objtt(23, ItemsImpresos).Value) > 1 Then
                        CaracPiezaunica = "  " & Objtt(22, ItemsImpresos).Value
                    End If
                End If

                itemtoPrint = True
                cmp = "chkCantidadItem"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        rect = New Rectangle(oCajasBult.LocationX, Cory, oCajasBult.SizeWidth, Altoren)
                        ' Example: quantity 3 with column 6 holding "caja" prints "3  caja",
                        ' right-aligned in the quantity cell.
                        ev.Graphics.DrawString(Objtt(0, ItemsImpresos).Value & CaracPiezaunica, fuente8, Brushes.Black, rect, Formato4)
                    End If
                End If
            End If

            cmp = "chkCodigoItem"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                ' The code column prints only for rows that passed the quantity test, because
                ' itemtoPrint stays False for the others.
                If oCajasBult.statusCheck And itemtoPrint Then
                    rect = New Rectangle(oCajasBult.LocationX, Cory, oCajasBult.SizeWidth, Altoren)
                    ' Codes longer than 15 characters are cut to 15. Shorter codes print whole.
                    ev.Graphics.DrawString(Strings.Left(CStr(Objtt(1, ItemsImpresos).Value), 15), fuente8, Brushes.Black, rect, Formato1)
                End If
            End If

            ' Empty unless lots are enabled and both lot columns are filled, so the extra lot line
            ' is skipped in every other case.
            Dim ReferenciasLote = ""
            If chklotes Then
                ' A lot line appears only when both lot columns 18 and 19 are filled. Example:
                ' "L5" and "2024" give "Lot # L5-2024".
                If CStr(Objtt(18, ItemsImpresos).Value) <> "" And CStr(Objtt(19, ItemsImpresos).Value) <> "" Then
                    ReferenciasLote = "Lote # " & Objtt(18, ItemsImpresos).Value & "-" & Objtt(19, ItemsImpresos).Value
                End If
            End If

            Dim LeyendaDema = ""
            ' The demo legend is added to every item name unless Ltrue is set or LdemoX equals 2.
            If Not Ltrue And LdemoX <> 2 Then
                LeyendaDema = "VERSIÓN DEMOSTRATIVA "
            End If
            ' The third-party marker and the demo legend are added in front of the name before
            ' measuring, so the wrap estimate includes them.
            Dim NombrerProd As String = chechedtercero & LeyendaDema & Objtt(2, ItemsImpresos).Value

            ' Case-sensitive replacement of exactly "total" and "TOTAL" inside product names.
            ' Mixed case such as "Total" is left as is. Example: "SUBTOTAL KIT" becomes "SUBT*TAL
            ' KIT".
            NombrerProd = NombrerProd.Replace("total", "t*tal").Replace("TOTAL", "T*TAL")
            Dim ItemCaracte = StrDup(Plt_Opciones(42), "E")
            cmp = "chkDescribeItem"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    ' Measures the whole name on one line with no width limit, so the width can
                    ' exceed the column and drive the line estimate.
                    Dim LetHaR = ev.Graphics.MeasureString(NombrerProd, fuente8)
                    ' One line unless wide descriptions are enabled.
                    Dim dosYsuport As Integer = 1
                    If DescAmplia Then
                        ' Estimates how many wrapped lines the description needs: measured text
                        ' width divided by the column width. Any fraction rounds up. Example:
                        ' 260 / 100 = 2.6 and 240 / 100 = 2.4 both give 3 lines. Any result below
                        ' 1 is forced to 1.
                        dosYsuport = CInt(Math.Ceiling(LetHaR.Width / oCajasBult.SizeWidth))
                        If dosYsuport < 1 Then dosYsuport = 1
                    End If
                    ' From here until the reset after the row, Altoren is the wrapped description
                    ' height. Warranty, price, discount, subtotal, tax and pieces cells drawn
                    ' later in this row use it, and so does the Cory advance. Quantity and code
                    ' were already drawn with a single-line height.
                    Altoren = dosYsuport * fuente8.GetHeight(ev.Graphics)
                    ' The description rectangle is as tall as the estimated line count, so the
                    ' wrapped text fits in the space the row will take.
                    rect = New Rectangle(oCajasBult.LocationX, Cory, oCajasBult.SizeWidth, Altoren)
                    ev.Graphics.DrawString(NombrerProd, fuente8, Brushes.Black, rect, Formato1)
                End If
            End If

            cmp = "chkGarantItem"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    rect = New Rectangle(oCajasBult.LocationX, Cory, oCajasBult.SizeWidth, Altoren)
                    ' Warranty text from column 7, drawn at the row height in effect, which is the
                    ' wrapped height when the description wrapped.
                    ev.Graphics.DrawString(CStr(Objtt(7, ItemsImpresos).Value), fuente8, Brushes.Black, rect, Formato1)
                End If
            End If
            ' The same quantity test as for the quantity cell. Zero-quantity rows skip every money
            ' column.
            If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                ' Unit price from column 3.
                Dim ValorUnit As Double = Objtt(3, ItemsImpresos).Value

                cmp = "chkPriceUnitItem"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        rect = New Rectangle(oCajasBult.LocationX, Cory, oCajasBult.SizeWidth, Altoren)
                        ' The unit price goes through LTmonedaCH with LocalVmoneda1 and the
                        ' currency text, then is formatted to DecTot decimals, so it appears in
                        ' the same currency as the totals.
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, ValorUnit, MonedaSe.ToString), DecTot, 1), fuente8, Brushes.Black, rect, Formato4)
                    End If
                End If

                ' Net unit price. It equals ValorUnit unless a discount applies.
                Dim Montorenglon As Double = ValorUnit
                ' Without a positive discount in column 16, the subtotal drawn below is column 4
                ' exactly as stored, not recomputed from price and quantity.
                Dim TotalItemAcalculo As Double = Objtt(4, ItemsImpresos).Value

                ' A blank or non-numeric discount column skips the whole discount step, and so
                ' does a value of zero or less.
                If IsNumeric(Objtt(16, ItemsImpresos).Value) Then
                    If CDbl(Objtt(16, ItemsImpresos).Value) > 0 Then 'Descuento
                        Dim DescuentoItem As Double = Objtt(16, ItemsImpresos).Value
                        ' Discount handling. Column 16 holds a percentage. The reduced unit price
                        ' and the new line total replace column 4's stored total. Example: unit
                        ' 100, 15% gives 15 off, net 85, and quantity 3 gives 255. The form with 0
                        ' as the last argument feeds further arithmetic; the form with 1 is only
                        ' drawn.
                        Dim Mondevo As Double = My_Formati(ValorUnit * DescuentoItem / 100, DecTot, 0)
                        Montorenglon = My_Formati(ValorUnit - Mondevo, DecTot, 0)
                        ' Discount cell text: the percentage, "%", three spaces, then the
                        ' converted net unit price.
                        Dim ctlodesc As String = String.Concat(My_Formati(Objtt(16, ItemsImpresos).Value, DecTot, 1), "%   ", My_Formati(LTmonedaCH(LocalVmoneda1, Montorenglon, MonedaSe.ToString), DecTot, 1))
                        ' The line total is the rounded net price times the column 0 quantity,
                        ' rounded again to DecTot places. Example: net 85 times 3 gives 255.
                        TotalItemAcalculo = My_Formati(Montorenglon * CDbl(Objtt(0, ItemsImpresos).Value), DecTot, 0)

                        cmp = "chkDescPriceAjustItem"
                        If ConfiguracionGuardada.ContainsKey(cmp) Then
                            oCajasBult = ConfiguracionGuardada(cmp)
                            If oCajasBult.statusCheck Then
                                rect = New Rectangle(oCajasBult.LocationX, Cory, oCajasBult.SizeWidth, Altoren)
                                ev.Graphics.DrawString(ctlodesc, fuente8, Brushes.Black, rect, Formato4)
                            End If
                        End If
                    End If
                End If
                ' Placed after the discount block so it prints TotalItemAcalculo as recalculated
                ' from the discounted unit price when a discount applies.
                cmp = "chkSubTotalItem"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        rect = New Rectangle(oCajasBult.LocationX, Cory, oCajasBult.SizeWidth, Altoren)
                        ' The subtotal is converted and formatted the same way as the unit price.
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, TotalItemAcalculo, MonedaSe.ToString), DecTot, 1), fuente8, Brushes.Black, rect, Formato4)
                    End If
                End If
            End If

            If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                ' A tax value of zero or less prints "(E)" instead of a number.
                Dim EstoTax As Double = DevTaxNowValorDbl(Objtt(5, ItemsImpresos).Value)
                Dim TextDisy As String = "(E)"
                If EstoTax > 0 Then
                    ' A positive tax value is formatted to DecTot places. Otherwise the "(E)"
                    ' default stays.
                    TextDisy = My_Formati(EstoTax, DecTot, 0)
                End If

                cmp = "chkTaxItem"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        rect = New Rectangle(oCajasBult.LocationX, Cory, oCajasBult.SizeWidth, Altoren)
                        ev.Graphics.DrawString(TextDisy, fuente8, Brushes.Black, rect, Formato4)
                    End If
                End If
            End If

            ' Pieces print whenever column 38 is positive, even on zero-quantity rows.
            If CDbl(Objtt(38, ItemsImpresos).Value) > 0 Then
                cmp = "chkPiezasItem"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        rect = New Rectangle(oCajasBult.LocationX, Cory, oCajasBult.SizeWidth, Altoren)
                        ev.Graphics.DrawString(CStr(Objtt(38, ItemsImpresos).Value), fuente8, Brushes.Black, rect, Formato4)
                    End If
                End If
            End If

            ' The lot line is drawn whenever the chkDescribeItem entry exists, whether or not it
            ' is ticked. It takes its position from that column, uses one of the page's MaxItems
            ' slots and advances Cory.
            If ReferenciasLote <> "" Then
                cmp = "chkDescribeItem"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    rect = New Rectangle(oCajasBult.LocationX, Cory, oCajasBult.SizeWidth, Altoren)
                    ev.Graphics.DrawString(ReferenciasLote, fuente8, Brushes.Black, rect, Formato1)
                    ' The lot line takes one MaxItems slot. It is drawn and advanced with the
                    ' current Altoren, which is the wrapped description height when the
                    ' description took several lines.
                    ItemsActuales += 1
                    Cory += Altoren
                End If
            End If
            ' Serial numbers print as an extra line only when neither Serfact nor PREPARAsERIAL is
            ' set and column 10 is not blank. Each "#" in the stored serials becomes two spaces.
            ' Example: "A1#B2" prints as "S/N: A1  B2".
            If Not Serfact And Not PREPARAsERIAL Then
                ' Trim makes a column holding only spaces count as empty, so no serial line is
                ' printed for it.
                Dim devileS = Trim(Objtt(10, ItemsImpresos).Value)
                If devileS <> "" Then
                    cmp = "chkDescribeItem"
                    If ConfiguracionGuardada.ContainsKey(cmp) Then
                        oCajasBult = ConfiguracionGuardada(cmp)
                        ' The "#" replacement works on the untrimmed column value.
                        Dim LetraDeSerial = String.Concat("S/N: ", Replace(Objtt(10, ItemsImpresos).Value, "#", "  "))
                        rect = New Rectangle(oCajasBult.LocationX, Cory, oCajasBult.SizeWidth, Altoren)
                        ev.Graphics.DrawString(LetraDeSerial, fuente8, Brushes.Black, rect, Formato1)
                        ' Like the lot line, the serial line takes a MaxItems slot and moves Cory
                        ' by the current row height.
                        ItemsActuales += 1
                        Cory += Altoren
                    End If
                End If
            End If

            ' Advances past the row by Altoren, which is the wrapped description height when
            ' DescAmplia applied.
            Cory += Altoren

            ' Restores single-line height so a tall wrapped description does not carry over to the
            ' next row.
            Altoren = fuente8.GetHeight(ev.Graphics)

            ' Advancing the row index before the page-capacity check means the next pass, or the
            ' next page, starts at the following row.
            ItemsImpresos += 1
            ' Counts the row's main line. Lot and serial lines were counted when they were drawn.
            ItemsActuales += 1

        End While
        ' Reaching this point with ItemsImpresos past MaximoTotal means every row has been
        ' printed, so this page also carries the totals block and ends the job. Otherwise the Else
        ' branch asks for another page, and the next call continues from the row held in
        ' ItemsImpresos.
        If ItemsImpresos > MaximoTotal Then
            ' Pushes the totals block down by the line slots this page did not use, so totals land
            ' where a full page of items would have ended. Example: MaxItems 20, 12 lines used,
            ' line height 13 gives 8 × 13 = 104 added to Cory.
            Cory += ((Math.Max(0, MaxItems - ItemsActuales)) * fuente8.GetHeight(ev.Graphics))

            ' Size for the detail texts in the totals area, default 7 points.
            Dim TextoLetr = 7
            cmp = "nuLetrasDetalles"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If IsNumeric(oCajasBult.Texto) Then TextoLetr = Integer.Parse(oCajasBult.Texto)
            End If
            ' In generic-letter mode the detail size applies now, because no block below rebuilds
            ' the font in that mode until the subtotal section.
            If LetraGenerica Then fuente8 = New Font(Fuente, TextoLetr, FontStyle.Regular)

            ' Size for the subtotal, discount, surcharge, tax, third-party and IGTF lines, default
            ' 8.
            Dim Letrasubtot = 8
            cmp = "nuLetrasSubTotal"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If IsNumeric(oCajasBult.Texto) Then Letrasubtot = Integer.Parse(oCajasBult.Texto)
            End If

            ' Size for the final total label and value, default 8.
            Dim LetrasTOalreall = 8
            cmp = "nuLetrasTotalaPagar"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If IsNumeric(oCajasBult.Texto) Then LetrasTOalreall = Integer.Parse(oCajasBult.Texto)
            End If

            ' Totals entries follow the header pattern: labels bold and values regular, here at
            ' the detail size.
            cmp = "chkItems"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, TextoLetr, FontStyle.Bold)
                    ' Totals fields are placed at their saved LocationY plus the padded Cory.
                    ' Their position on the last page therefore depends on where the item area was
                    ' made to end.
                    ev.Graphics.DrawString("Total Items:", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                End If
            End If
            cmp = "chkItemsShow"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, TextoLetr, FontStyle.Regular)
                    ' ItemsImpresos is now one past the last row index, which is the row count
                    ' when indexing starts at 0. Example: MaximoTotal 4 leaves ItemsImpresos at 5,
                    ' so 5 prints. Zero-quantity rows are counted too.
                    ev.Graphics.DrawString(ItemsImpresos, fuente8, Brushes.Black, rect, Formato1)
                End If
            End If
            cmp = "chkPiezas"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, TextoLetr, FontStyle.Bold)
                    ev.Graphics.DrawString("Total Piezas:", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                End If
            End If
            cmp = "chkPiezasShow"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, TextoLetr, FontStyle.Regular)
                    ' Total pieces come from nqtyTotaReallPiezas, not from summing column 38 here.
                    ev.Graphics.DrawString(nqtyTotaReallPiezas, fuente8, Brushes.Black, rect, Formato1)
                End If
            End If

            ' The payment, barcode, signature and legend entries have no label entry; each is a
            ' single box.
            cmp = "chkMediosShow"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, TextoLetr, FontStyle.Regular)
                    ' Payment breakdown, after the prefix "Pagado en: ".
                    ev.Graphics.DrawString(String.Concat("Pagado en: ", MontosPagos1.ToString), fuente8, Brushes.Black, rect, Formato1)
                End If
            End If
            ' PONER IMAGEN DE CODEBAR
            cmp = "chkCodigoBarraShow"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    Try
                        ' Any exception from building or drawing the barcode image is swallowed.
                        ' That area stays blank and the rest of the page still prints.
                        ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(CStr(PedNum1), False), oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                    Catch ex As Exception
                    End Try
                End If
            End If

            cmp = "chkLineafirmaShow"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, TextoLetr, FontStyle.Regular)
                    ' A fixed signature line with no data in it.
                    ev.Graphics.DrawString("Responsable: _____________________________________________", fuente8, Brushes.Black, rect, Formato1)
                End If
            End If

            cmp = "chkLeyendaMonedaShow"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, TextoLetr, FontStyle.Regular)
                    ' The exchange-rate note comes from ColetillaTasaCambio, called with
                    ' MontoApagar1, B1, I1, Be and LocalTaxIGTF.
                    ev.Graphics.DrawString(ColetillaTasaCambio(MontoApagar1, B1, I1, Be, LocalTaxIGTF), fuente8, Brushes.Black, rect, Formato1)
                End If
            End If
            cmp = "chkTotalLetrasShow"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, TextoLetr, FontStyle.Regular)
                    ' The amount in words goes through the same currency conversion as the printed
                    ' total, so the words match the figure shown.
                    ev.Graphics.DrawString(String.Concat("Son ", MonedaSe.ToString, " ", Num2Text(My_Formati(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString), DecTot, 0))), fuente8, Brushes.Black, rect, Formato1)
                End If
            End If
            ' The third-party legend and its customer and ID details print only when the document
            ' carries a third-party amount.
            If MontoApagaraTerceros > 0 Then
                cmp = "chkLeyendaTerceShow"
                Dim TextoLeyend = "(**)  Venta por cuenta de Terceros"
                ' The legend has three lines joined by vbCrLf: the "(**)" caption, then the third
                ' party's name and tax ID with their captions, then a fixed legal sentence. Lines
                ' wider than the saved width wrap.
                Dim vLegaltax = String.Concat(TextoLeyend, vbCrLf, ClienteSTR.ToString, ": ", clintiTercerosSTR.ToString, " - ", IDpais.ToString, ": ", ciiTercerosStr.ToString, vbCrLf, "Este documento se emite de conformidad con lo dispuesto en el artículo 10 de la Ley de IVA.")
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                        If Not LetraGenerica Then fuente8 = New Font(Fuente, TextoLetr, FontStyle.Regular)
                        ev.Graphics.DrawString(vLegaltax, fuente8, Brushes.Black, rect, Formato1)
                    End If
                End If
            End If

            cmp = "ChkObservacionesShow"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, TextoLetr, FontStyle.Regular)
                    ' Free-text observations from mensajeNuevo1.
                    ev.Graphics.DrawString(mensajeNuevo1.ToString, fuente8, Brushes.Black, rect, Formato1)
                End If
            End If
            cmp = "chkMsgextraOrdinaryShow"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, TextoLetr, FontStyle.Regular)
                    ' Additional message text from FisMsgDynamic.
                    ev.Graphics.DrawString(FisMsgDynamic.ToString(), fuente8, Brushes.Black, rect, Formato1)
                End If
            End If

            ' Each withholding line appears only when its amount is positive.
            If RetIva > 0 Then
                cmp = "ChkRetTax"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                        If Not LetraGenerica Then fuente8 = New Font(Fuente, TextoLetr, FontStyle.Regular)
                        ' Example: with IVApais "IVA", the line reads "Retención IVA ", then Mone,
                        ' three spaces and the amount to DecTot places.
                        ev.Graphics.DrawString(String.Concat("Retención ",
                                                             IVApais.ToString, " ",
                                                             Mone.ToString, "   ",
                                                             My_Formati(RetIva, DecTot, 1)), fuente8, Brushes.Black, rect, Formato1)
                    End If
                End If
            End If
            If RetIslr > 0 Then
                cmp = "ChkRetISLR"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                        If Not LetraGenerica Then fuente8 = New Font(Fuente, TextoLetr, FontStyle.Regular)
                        ' Same layout as the tax withholding line, with the fixed name "ISLR".
                        ev.Graphics.DrawString(String.Concat("Retención ISLR ",
                                                             Mone.ToString, "   ",
                                                             My_Formati(RetIslr, DecTot, 1)), fuente8, Brushes.Black, rect, Formato1)
                    End If
                End If
            End If
            ' In generic-letter mode the subtotal size applies from here to the end of the totals.
            If LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Regular)

            ' From here on, labels are bold and values regular at the subtotal size.
            cmp = "chkSubTotal"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Bold)
                    ev.Graphics.DrawString("Sub Total", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                End If
            End If
            cmp = "chkSubTotalShow"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Regular)
                    ' Subtotal and surcharge always show two decimals through "#,##0.00". Most
                    ' other amounts use DecTot places.
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, montoSub, MonedaSe.ToString), "#,##0.00"), fuente8, Brushes.Black, rect, Formato4)
                End If
            End If

            'Descuentos
            cmp = "chkDcto"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Bold)
                    ev.Graphics.DrawString("Descuentos", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                End If
            End If
            cmp = "chkDctoPOrcent"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Bold)
                    ' The discount percentage label is prdes1 followed by " % ".
                    ev.Graphics.DrawString(prdes1 & " % ", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                End If
            End If
            cmp = "chkDctoShow"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Regular)
                    ' The total discount prints to DecTot decimals, unlike the subtotal's fixed
                    ' two.
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString), DecTot, 1), fuente8, Brushes.Black, rect, Formato4)
                End If
            End If
            cmp = "chkRecargo"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Bold)
                    ev.Graphics.DrawString("Recargos", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                End If
            End If
            cmp = "chkRecargoPorcent"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Bold)
                    ' Surcharge percentage from prRec1.
                    ev.Graphics.DrawString(prRec1 & " % ", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                End If
            End If
            cmp = "ChkRecargoShow"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Regular)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString), "#,##0.00"), fuente8, Brushes.Black, rect, Formato4)
                End If
            End If

            cmp = "chkExento"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Bold)
                    ev.Graphics.DrawString("Total Exento", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                End If
            End If
            cmp = "chkExentoShow"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Regular)
                    ' Exempt total from Be.
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Be, MonedaSe.ToString), DecTot, 1), fuente8, Brushes.Black, rect, Formato4)
                End If
            End If

            cmp = "chkGastosReemb"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Bold)
                    ev.Graphics.DrawString("Gastos Reembolsables", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                End If
            End If
            cmp = "chkGastosReembShow"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Regular)
                    ' Reimbursable expenses from GastReemb.
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, GastReemb, MonedaSe.ToString), DecTot, 1), fuente8, Brushes.Black, rect, Formato4)
                End If
            End If

            ' The first tax base row prints always. Rows 2 and 3 print only when their base is
            ' positive, and row 4 prints unconditionally.
            cmp = "chkBaseImp1"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Bold)
                    ' The base amount is part of the label itself, drawn at a point. The tax
                    ' amount goes in its own right-aligned cell.
                    ev.Graphics.DrawString("T. Base Imp. " & My_Formati(LTmonedaCH(LocalVmoneda1, B1, MonedaSe.ToString), DecTot, 1), fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                End If
            End If
            cmp = "chkBaseImpPorcent1"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Bold)
                    ' Rate label from Iva1, followed by " %".
                    ev.Graphics.DrawString(Iva1 & " %", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                End If
            End If
            cmp = "chkImpuestoShow1"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I1, MonedaSe.ToString), DecTot, 1), fuente8, Brushes.Black, rect, Formato4)
                End If
            End If
            ' Rows 2 and 3 use B2, I2 and Iva2, then B3, I3 and Iva3, in the same three-entry
            ' pattern as the first rate.
            If B2 > 0 Then
                cmp = "chkBaseImp2"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Bold)
                        ev.Graphics.DrawString("T. Base Imp. " & My_Formati(LTmonedaCH(LocalVmoneda1, B2, MonedaSe.ToString), DecTot, 1), fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                    End If
                End If
                cmp = "chkBaseImpPorcent2"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Bold)
                        ev.Graphics.DrawString(Iva2 & " %", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                    End If
                End If
                cmp = "chkImpuestoShow2"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                        If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Regular)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I2, MonedaSe.ToString), DecTot, 1), fuente8, Brushes.Black, rect, Formato4)
                    End If
                End If
            End If
            If B3 > 0 Then
                cmp = "chkBaseImp3"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Bold)
                        ev.Graphics.DrawString("T. Base Imp. " & My_Formati(LTmonedaCH(LocalVmoneda1, B3, MonedaSe.ToString), DecTot, 1), fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                    End If
                End If
                cmp = "chkBaseImpPorcent3"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Bold)
                        ev.Graphics.DrawString(Iva3 & " %", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                    End If
                End If
                cmp = "chkImpuestoShow3"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                        If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Regular)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I3, MonedaSe.ToString), DecTot, 1), fuente8, Brushes.Black, rect, Formato4)
                    End If
                End If
            End If

            cmp = "chkBaseImp4"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Bold)
                    ' The fourth row's label is DevTaxNameSTR(4) rather than a base-and-rate text.
                    ev.Graphics.DrawString(DevTaxNameSTR(4), fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                End If
            End If
            cmp = "chkImpuestoPercShow"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Regular)
                    ' This cell prints the amount B4, converted and formatted.
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B4, MonedaSe.ToString), DecTot, 1), fuente8, Brushes.Black, rect, Formato4)
                End If
            End If

            ' The third-party totals use the "t" values. Each rate row is gated by the general
            ' base for that rate (B1 to B4), not by the third-party base.
            If MontoApagaraTerceros > 0 Then
                cmp = "chkExentoT"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Bold)
                        ev.Graphics.DrawString("Total Exento", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                    End If
                End If
                cmp = "ChkExentoTShow"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                        If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Regular)
                        ' Third-party exempt total from Bet.
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Bet, MonedaSe.ToString), DecTot, 1), fuente8, Brushes.Black, rect, Formato4)
                    End If
                End If
                If B1 > 0 Then
                    cmp = "chkBi1T"
                    If ConfiguracionGuardada.ContainsKey(cmp) Then
                        oCajasBult = ConfiguracionGuardada(cmp)
                        If oCajasBult.statusCheck Then
                            If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Bold)
                            ' Third-party rows print the "t" base B1t together with the general
                            ' rate Iva1 and the tax I1t.
                            ev.Graphics.DrawString("T. Base Imp. " & My_Formati(LTmonedaCH(LocalVmoneda1, B1t, MonedaSe.ToString), DecTot, 1), fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                        End If
                    End If
                    cmp = "chkBiPorcentT1"
                    If ConfiguracionGuardada.ContainsKey(cmp) Then
                        oCajasBult = ConfiguracionGuardada(cmp)
                        If oCajasBult.statusCheck Then
                            If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Bold)
                            ev.Graphics.DrawString(Iva1 & " %", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                        End If
                    End If
                    cmp = "chkImpuestoShowT1"
                    If ConfiguracionGuardada.ContainsKey(cmp) Then
                        oCajasBult = ConfiguracionGuardada(cmp)
                        If oCajasBult.statusCheck Then
                            rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                            If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Regular)
                            ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I1t, MonedaSe.ToString), DecTot, 1), fuente8, Brushes.Black, rect, Formato4)
                        End If
                    End If
                End If
                If B2 > 0 Then
                    cmp = "chkBi2T"
                    If ConfiguracionGuardada.ContainsKey(cmp) Then
                        oCajasBult = ConfiguracionGuardada(cmp)
                        If oCajasBult.statusCheck Then
                            If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Bold)
                            ev.Graphics.DrawString("T. Base Imp. " & My_Formati(LTmonedaCH(LocalVmoneda1, B2t, MonedaSe.ToString), DecTot, 1), fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                        End If
                    End If
                    cmp = "chkBiPorcentT2"
                    If ConfiguracionGuardada.ContainsKey(cmp) Then
                        oCajasBult = ConfiguracionGuardada(cmp)
                        If oCajasBult.statusCheck Then
                            If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Bold)
                            ev.Graphics.DrawString(Iva2 & " %", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                        End If
                    End If
                    cmp = "chkImpuestoShowT2"
                    If ConfiguracionGuardada.ContainsKey(cmp) Then
                        oCajasBult = ConfiguracionGuardada(cmp)
                        If oCajasBult.statusCheck Then
                            rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                            If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Regular)
                            ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I2t, MonedaSe.ToString), DecTot, 1), fuente8, Brushes.Black, rect, Formato4)
                        End If
                    End If
                End If
                If B3 > 0 Then
                    cmp = "chkBi3T"
                    If ConfiguracionGuardada.ContainsKey(cmp) Then
                        oCajasBult = ConfiguracionGuardada(cmp)
                        If oCajasBult.statusCheck Then
                            If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Bold)
                            ev.Graphics.DrawString("T. Base Imp. " & My_Formati(LTmonedaCH(LocalVmoneda1, B3t, MonedaSe.ToString), DecTot, 1), fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                        End If
                    End If
                    cmp = "chkBiPorcentT3"
                    If ConfiguracionGuardada.ContainsKey(cmp) Then
                        oCajasBult = ConfiguracionGuardada(cmp)
                        If oCajasBult.statusCheck Then
                            If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Bold)
                            ev.Graphics.DrawString(Iva3 & " %", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                        End If
                    End If
                    cmp = "chkImpuestoShowT3"
                    If ConfiguracionGuardada.ContainsKey(cmp) Then
                        oCajasBult = ConfiguracionGuardada(cmp)
                        If oCajasBult.statusCheck Then
                            rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                            If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Regular)
                            ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I3t, MonedaSe.ToString), DecTot, 1), fuente8, Brushes.Black, rect, Formato4)
                        End If
                    End If
                End If

                If B4 > 0 Then
                    cmp = "chkBi4T"
                    If ConfiguracionGuardada.ContainsKey(cmp) Then
                        oCajasBult = ConfiguracionGuardada(cmp)
                        If oCajasBult.statusCheck Then
                            If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Bold)
                            ' The fourth third-party row prints DevTaxNameSTR(4) as its label and
                            ' B4t as its amount.
                            ev.Graphics.DrawString(DevTaxNameSTR(4), fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                        End If
                    End If
                    cmp = "chkImpuestoShowT4"
                    If ConfiguracionGuardada.ContainsKey(cmp) Then
                        oCajasBult = ConfiguracionGuardada(cmp)
                        If oCajasBult.statusCheck Then
                            rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                            If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Regular)
                            ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B4t, MonedaSe.ToString), DecTot, 1), fuente8, Brushes.Black, rect, Formato1)
                        End If
                    End If
                End If


                cmp = "chkTotalT"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Bold)
                        ' Third-party total label, followed by the currency.
                        ev.Graphics.DrawString("TOTAL " & MonedaSe.ToString, fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                    End If
                End If
                cmp = "chkTotalTShow"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                        If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Regular)
                        ' The third-party total is MontoApagaraTerceros with a fixed two decimals.
                        ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, MontoApagaraTerceros, MonedaSe.ToString), "#,##0.00"), fuente8, Brushes.Black, rect, Formato4)
                    End If
                End If
            End If

            ' Operation-total label, followed by the currency.
            cmp = "chkOperacionesTotal"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Bold)
                    ev.Graphics.DrawString("TOTAL Operación " & MonedaSe.ToString, fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                End If
            End If
            cmp = "chkOperacionesTotalShow"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Regular)
                    ' The operation total excludes IGTF. Example: MontoApagar1 1030 with an IGTF
                    ' of 30 prints 1000.
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, MontoApagar1 - DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString), DecTot, 1), fuente8, Brushes.Black, rect, Formato4)
                End If
            End If
            ' Only the IGTF base label depends on the country code and agent flag. The percentage
            ' label and the IGTF amount below print whenever their boxes are ticked.
            If MyCodeCountry = 862 And IsAgenteRetIva Then
                cmp = "chkIgtf"
                If ConfiguracionGuardada.ContainsKey(cmp) Then
                    oCajasBult = ConfiguracionGuardada(cmp)
                    If oCajasBult.statusCheck Then
                        If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Bold)
                        ' The IGTF label includes LocalTaxIGTF converted to the display currency.
                        ev.Graphics.DrawString("IGTF Percibido Sobre " & My_Formati(LTmonedaCH(LocalVmoneda1, LocalTaxIGTF, MonedaSe.ToString), DecTot, 1), fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                    End If
                End If
            End If
            cmp = "chkIgetfporcent"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Bold)
                    ' The percentage label is the fixed text "3%". It is not computed from any
                    ' amount.
                    ev.Graphics.DrawString("3%", fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                End If
            End If

            cmp = "chkIgtfShow"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, Letrasubtot, FontStyle.Regular)
                    ' The IGTF amount comes from DevCalculoTotalIGTF with LocalTaxIGTF, the same
                    ' call that removes it from the operation total.
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString), DecTot, 1), fuente8, Brushes.Black, rect, Formato4)
                End If
            End If
            cmp = "chkTotalaPagar"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    ' The grand total uses its own size for both label and value. In
                    ' generic-letter mode no rebuild happens, so it stays at the subtotal size.
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, LetrasTOalreall, FontStyle.Bold)
                    ev.Graphics.DrawString("TOTAL A Pagar " & MonedaSe.ToString, fuente8, Brushes.Black, oCajasBult.LocationX, (oCajasBult.LocationY + Cory))
                End If
            End If
            cmp = "chkTotalaPagarShow"
            If ConfiguracionGuardada.ContainsKey(cmp) Then
                oCajasBult = ConfiguracionGuardada(cmp)
                If oCajasBult.statusCheck Then
                    rect = New Rectangle(oCajasBult.LocationX, (oCajasBult.LocationY + Cory), oCajasBult.SizeWidth, oCajasBult.SizeHeight)
                    If Not LetraGenerica Then fuente8 = New Font(Fuente, LetrasTOalreall, FontStyle.Bold)
                    ' The grand-total value is bold like its label, at the grand-total size.
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString), DecTot, 1), fuente8, Brushes.Black, rect, Formato4)
                End If
            End If

            ' Returns every shared counter and coordinate to its starting value after the last
            ' page, so a later print of this document starts again at row 0.
            Cory = ev.MarginBounds.Top - 70
            CorX = ev.MarginBounds.Left - 70
            ItemsImpresos = 0
            ItemsActuales = 0
            ' No further pages: the totals close the document.
            ev.HasMorePages = False
        Else
            ' Only the per-page line count is reset. ItemsImpresos keeps the next row to print, so
            ' the following PrintPage call resumes there. Cory is set again from MarginBounds at
            ' the top of the handler anyway.
            ItemsActuales = 0
            Cory = 0
            ' More rows remain. The print system calls this handler again, and it resumes from
            ' ItemsImpresos.
            ev.HasMorePages = True
        End If

    End Sub
End Class
