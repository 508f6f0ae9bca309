' Pays the outstanding customer documents checked in the grid, and prints customer account
' reports. Tlpagar_Click adds up the checked DbFact rows and packs them into a delimited string.
' It converts the amounts to the account currency when needed and passes everything to
' PrepararDocsIngresosNew before reloading the form. ImprimirOrdenes shows a print dialog and
' attaches a page handler chosen by a numeric code. Imprime_Detalle is the handler for code 0; it
' spreads a customer statement over several pages using the form-level counters ItemsImpresos and
' page1, which keep their values between PrintPage calls.
Imports System.Drawing.Printing

Partial Public Class Clientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each guard exits early, in this order: a nonzero selection count, branch permission,
    ''' operators on turn, and cmdsalvar being disabled. Only after all of them pass does the method
    ''' disable Tlpagar and scan the grid.
    ''' </summary>
    Private Sub Tlpagar_Click(sender As Object, e As EventArgs) Handles Tlpagar.Click
        ' Val returns 0 for empty or non-numeric label text, so a blank lblsele also counts as no
        ' selection.
        If Val(lblsele.Text) = 0 Then
            MsgBox("¡No se ha seleccionado ningun Registro!", vbExclamation + vbOKOnly, "Sin selección activa")
            Exit Sub
        End If

        ' On a branch, payment goes ahead only when CheckRutaMainInSucursales returns True.
        If Soy_Sucursal Then
            If Not CheckRutaMainInSucursales() Then
                MsgBox("¡Función deshabilitada en sucursales!", vbOKOnly + vbCritical, "Función Deshabilitada en Sucursales")
                Exit Sub
            End If
        End If

        If Val(lblsele.Text) = 0 Then
            MsgBox("¡No se ha seleccionado ningun Registro!", vbExclamation + vbOKOnly, "Sin selección activa")
            Exit Sub
        End If

        If VerificarOperadoresEnTurno() = False Then Exit Sub

        ' Returns without any message while cmdsalvar is enabled.
        If cmdsalvar.Enabled Then Exit Sub

        Dim V_Tbs As Double = 0 'total de calculos contabilizados
        Dim V_PagoTbs As Double = 0 'total de pago realizado
        Dim V_OperacionPendTBs As Double = 0 'total de operacion pendiente
        Dim DocNumber As String = ""
        Dim DocToPay As Integer
        Dim BDCurrency As Byte
        Dim DocFecha As String = ""
        Tlpagar.Enabled = False
        Dim CadenaToPay As String = ""


        ' Column 0 holds the check state, and only checked rows contribute. DocNumber and DocFecha
        ' end up holding the last checked row's values, which the single-document description uses
        ' later.
        For DocToPay = 0 To DbFact.Rows.Count - 1
            If DbFact.Item(0, DocToPay).Value Then
                ' TSNC and ReferenciaTot stay 0 here and are written as the last two fields of
                ' each record.
                Dim TSNC As Byte = 0
                Dim ReferenciaTot As Double = 0

                DocNumber = DbFact.Item(2, DocToPay).Value
                DocFecha = DbFact.Item(3, DocToPay).Value

                Dim CurrentTotal As Double = DbFact.Item(9, DocToPay).Value
                Dim CurrentTasaCambio As Double = DbFact.Item(16, DocToPay).Value
                ' The document's currency comes from column 17 through DevMonedaID and is compared
                ' below with the account currency.
                BDCurrency = DevMonedaID(DbFact.Item(17, DocToPay).Value) 'obtienes el valor de la moneda en que ha sido facturado el documento
                ' The three totals take the raw grid values from columns 9, 8 and 6 with no
                ' per-row conversion. They are converted together after the loop, and only when
                ' CuentasEnDivisasShort is above 0.
                V_Tbs += CurrentTotal
                V_PagoTbs += DbFact.Item(8, DocToPay).Value
                V_OperacionPendTBs += CDbl(DbFact.Item(6, DocToPay).Value)

                ' Only CurrentTotal, the amount written into the record string, is converted per
                ' row. A nonzero account currency uses PriceInDifMoneyUPS with the form's debt
                ' rate. Otherwise PriceInDifMoneyDownS uses the row's own rate from column 16, or
                ' the form's rate when that rate is 0.
                If CuentasEnDivisasShort <> BDCurrency Then 'no son iguales se corrije el calculo mediante la tasa de cambio
                    If CuentasEnDivisasShort > 0 Then
                        CurrentTotal = PriceInDifMoneyUPS(CurrentTotal, LblTasaCambioDeuda.Text)
                    Else
                        If CurrentTasaCambio = 0 Then CurrentTasaCambio = LblTasaCambioDeuda.Text
                        CurrentTotal = PriceInDifMoneyDownS(CurrentTotal, CurrentTasaCambio)
                    End If
                End If

                ' Fields are separated by "|*|" and each record ends with "~". The field order is:
                ' column 15 as a number, converted total, currency id, rate, document number,
                ' date, ReferenciaTot, TSNC. For example, a checked row with column 15 = 12, total
                ' 150, currency 1 and rate 36.5 begins "12|*|150|*|1|*|36.5|*|".
                CadenaToPay &= CStr(Val(DbFact.Item(15, DocToPay).Value)) & "|*|" & CStr(CurrentTotal) & "|*|" & CStr(BDCurrency) & "|*|" & CurrentTasaCambio _
                & "|*|" & DocNumber & "|*|" & DocFecha & "|*|" & ReferenciaTot & "|*|" & TSNC & "~"
            End If
        Next

        ' The form's debt rate is read with CDbl, which throws on non-numeric text. A rate of 0
        ' falls back to the collection rate of Monex1. All three totals are then converted with
        ' that single rate.
        If CuentasEnDivisasShort > 0 Then
            Dim CurrentTasa = CDbl(LblTasaCambioDeuda.Text)
            If CurrentTasa = 0 Then CurrentTasa = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
            V_Tbs = PriceInDifMoneyUPS(V_Tbs, CurrentTasa)
            V_PagoTbs = PriceInDifMoneyUPS(V_PagoTbs, CurrentTasa)
            V_OperacionPendTBs = PriceInDifMoneyUPS(V_OperacionPendTBs, CurrentTasa)
        End If

        ' Nothing is left to pay when the paid total is at least the pending total. For example,
        ' paid 100 against pending 100 shows the message and exits.
        If V_PagoTbs >= V_OperacionPendTBs Then
            MsgBox("¡Los Documentos seleccionados no tienen deuda pendiente!", vbExclamation + vbOKOnly, "Sin deuda pendiente")
            Exit Sub
        End If

        ' The description uses the selection count from lblsele. When exactly one document is
        ' selected, it names that document's number and date instead.
        Dim FacturaX As String = "Pago Combinado de (" & Val(lblsele.Text) & ") Documentos"
        If Val(lblsele.Text) = 1 Then
            FacturaX = "Pago de Documento # " & DocNumber & " de fecha " & DocFecha
        End If

        ' Hands over the totals, the record string, the last document's number and date, and the
        ' three credit balances from lblafavor, lblafavor1 and lblafavor2 (each converted with
        ' CDbl). It also passes the customer id, txtrif, the currency id of Mone, the operator and
        ' station on turn, and the debt rate.
        PrepararDocsIngresosNew(0, Val(lblsele.Text), V_Tbs, FacturaX, CadenaToPay, DocNumber, DocFecha, V_PagoTbs, V_OperacionPendTBs, CDbl(lblafavor.Text), CDbl(lblafavor1.Text), CDbl(lblafavor2.Text), True, CInt(Val(lblidcl.Text)), txtrif.Text, CByte(DevMonedaID(Mone.ToString)), OperadorDiariodeTurno, EstacionDiarioTurno, LblTasaCambioDeuda.Text, False)

        Tlpagar.Enabled = False
        ' Reloads the form's data through that menu item's Click handler.
        ActualizarToolStripMenuItem.PerformClick()

    End Sub

    ''' <summary>
    ''' una picks the PrintPage handler: 0 Imprime_Detalle, 1 Imprime_Aviso, 2
    ''' ImprimeDetallesHistoricos, 3 ImprimePostal, 4 ImprimeReferencia, 5 Imprime_DetalleApartados.
    ''' Any other value attaches no handler before Print is called.
    ''' </summary>
    Private Sub ImprimirOrdenes(una As Short)
        Try
            Dim Ticket As New PrintDocument()
            Dim config As New System.Drawing.Printing.PageSettings()

            Dim velocidad As New PrintPreviewDialog
            Dim dialog As PrintDialog = New PrintDialog()
            dialog.UseEXDialog = True
            Ticket.DefaultPageSettings = config
            dialog.Document = Ticket

            ' Nothing is printed unless the user confirms the dialog with OK.
            Dim choices As DialogResult = dialog.ShowDialog

            If choices = System.Windows.Forms.DialogResult.OK Then
                If una = 0 Then
                    AddHandler Ticket.PrintPage, AddressOf Me.Imprime_Detalle
                ElseIf una = 1 Then
                    AddHandler Ticket.PrintPage, AddressOf Me.Imprime_Aviso
                ElseIf una = 2 Then
                    AddHandler Ticket.PrintPage, AddressOf Me.ImprimeDetallesHistoricos
                ElseIf una = 3 Then
                    AddHandler Ticket.PrintPage, AddressOf Me.ImprimePostal
                ElseIf una = 4 Then
                    AddHandler Ticket.PrintPage, AddressOf Me.ImprimeReferencia
                ElseIf una = 5 Then
                    AddHandler Ticket.PrintPage, AddressOf Me.Imprime_DetalleApartados
                End If
                ' StandardPrintController sends the pages to the printer without the status dialog
                ' that the default controller shows.
                Ticket.PrintController = New System.Drawing.Printing.StandardPrintController()
                Ticket.Print()
            End If
        Catch ex As Exception
            ' Print raises PrintPage synchronously, so any exception from the dialog or from a
            ' page handler ends up here as a single generic message.
            MsgBox("Ha ocurrido un error al imprimir", vbCritical + vbOKOnly, "Error de impresora")
        End Try
    End Sub

    ''' <summary>
    ''' Only i = 0 produces output: a report of Dbpagohis columns 0 to 6 with blank titles, decimals
    ''' only in column 3, landscape-or-normal left at False, and GlobalPrintValueAddition at its
    ''' Integer default of 0. iNorma is passed through unchanged.
    ''' </summary>
    Sub ImprimirTodos(ByVal i As Short, iNorma As Boolean)
        Dim Orientacio_Normal_byDefault As Boolean = False
        'Declaraciones de impresiones
        Dim ColumsTitlePrint() As String
        Dim ImprimirLogo As Boolean = True
        Dim ColumsPrint() As Integer
        Dim ColumsLocate() As Integer
        Dim ColumsStyle() As Integer
        Dim GlobalPrintValueAddition As Integer
        Dim DecimalPrint() As Integer
        Dim DistanceItem() As Integer

        Dim MadeReportPrinted = New OpcionPrint

        If i = 0 Then
            ColumsPrint = {0, 1, 2, 3, 4, 5, 6}
            ColumsTitlePrint = {"", "", "", "", "", "", ""}
            ColumsStyle = {60, 100, 100, 100, 200, 80, 80}
            ColumsLocate = {0, 60, 100, 100, 100, 200, 80}
            DecimalPrint = {0, 0, 0, 1, 0, 0, 0}
            DistanceItem = {60, 100, 100, 100, 200, 80, 800}

            ' RowCount - 1 is passed as the last row index to print.
            MadeReportPrinted.MadeReportPrinted(iNorma, Dbpagohis, Dbpagohis.RowCount - 1, "Cobros realizados", "", 6, 7, Orientacio_Normal_byDefault, ColumsPrint, ColumsStyle, ColumsLocate, DecimalPrint, ColumsTitlePrint, DistanceItem, GlobalPrintValueAddition, ImprimirLogo)

        End If

    End Sub

    ''' <summary>
    ''' Runs once per printed page. Every page redraws the title and the customer block, then
    ''' continues the dbcontrolintegral rows from ItemsImpresos. Because ItemsImpresos and page1
    ''' live on the form, they carry progress from one page to the next. The last page resets
    ''' ItemsImpresos to 0, but page1 is not reset here.
    ''' </summary>
    Private Sub Imprime_Detalle(sender As Object, ev As PrintPageEventArgs)
        Dim font As New System.Drawing.Font("Arial", 12, FontStyle.Bold)
        Dim font2 As New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        Dim Y As Single
        Dim X As Single
        Dim z As New System.Drawing.StringFormat
        Dim x2 As New System.Drawing.StringFormat(StringFormatFlags.NoClip)
        x2.Alignment = StringAlignment.Center
        z.Alignment = StringAlignment.Far

        ' The drawing origin is moved 70 units above and to the left of the margin bounds.
        Y = ev.MarginBounds.Top - 70 'Ubica donde Inicia hoja en la parte Y 
        X = ev.MarginBounds.Left - 70 'Ubica donde Inicia hoja en la parte X

        ' TituloReportes draws the report heading, using page1 as the page number, and returns the
        ' Y where drawing continues. The code adds a 10-unit gap below it.
        Dim fact As New Facturacion
        'Mandamos a Imprimir el titulo del reporte 
        Y = fact.TituloReportes(ev, Y, X, 0, 0, 0, page1, 1) + 10
        'Imprimimos Titulos Cuadro... 
        Dim bord As New System.Drawing.Rectangle(X, Y, ev.MarginBounds.Width + 155, 20)

        ' x2 centres the heading within the bord rectangle.
        ev.Graphics.DrawString("ESTADO DE CUENTA DEL CLIENTE", font, Brushes.Blue, bord, x2)
        Y += font.GetHeight(ev.Graphics) + 10

        ' A gray vertical rule at X+155, 210 units tall, separates the labels from the values.
        ' Labels are right-aligned to end at X+150 and values start at X+160.
        ev.Graphics.DrawLine(Pens.Gray, X + 155, Y, X + 155, Y + 210)
        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ' Because z uses Far alignment, the point X+150 marks the right edge of each label rather
        ' than its start.
        ev.Graphics.DrawString("ID Cliente:", font2, Brushes.Gray, X + 150, Y, z)
        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(UCase(lblidcl.Text), font2, Brushes.Black, X + 160, Y)
        Y += font2.GetHeight(ev.Graphics) + 2

        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ' The label prefix comes from IDpais, so the tax-id caption follows the configured
        ' country.
        ev.Graphics.DrawString(IDpais.ToString & " Cliente:", font2, Brushes.Gray, X + 150, Y, z)
        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(UCase(txtrif.Text), font2, Brushes.Black, X + 160, Y)
        Y += font2.GetHeight(ev.Graphics) + 2

        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Nombre del Cliente:", font2, Brushes.Gray, X + 150, Y, z)
        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(UCase(txtnombre.Text), font2, Brushes.Black, X + 160, Y)
        Y += font2.GetHeight(ev.Graphics) + 2

        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Dirección:", font2, Brushes.Gray, X + 150, Y, z)
        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ' The address wraps inside a rectangle two lines high. Y then advances by two line heights
        ' whatever the address length.
        Dim Rect1 As New Rectangle(X + 160, Y, ev.MarginBounds.Width - X, font2.GetHeight(ev.Graphics) * 2)
        ev.Graphics.DrawString(UCase(txtdir.Text), font2, Brushes.Black, Rect1)
        Y += (font2.GetHeight(ev.Graphics) * 2) + 2

        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Telefono:", font2, Brushes.Gray, X + 150, Y, z)
        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(UCase(txttel.Text), font2, Brushes.Black, X + 160, Y)
        Y += font2.GetHeight(ev.Graphics) + 2

        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Correo E:", font2, Brushes.Gray, X + 150, Y, z)
        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(UCase(txtemail.Text), font2, Brushes.Black, X + 160, Y)
        Y += font2.GetHeight(ev.Graphics) + 2

        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Grupo de Cliente:", font2, Brushes.Gray, X + 150, Y, z)
        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        Dim GroupName As String
        ' An empty group name prints "Sin grupo"; otherwise the line shows id-name.
        If txtgrupo.Text = "" Then
            GroupName = "Sin grupo"
        Else : GroupName = txtidgrupo.Text & "-" & txtgrupo.Text
        End If

        ev.Graphics.DrawString(UCase(GroupName), New System.Drawing.Font("Arial", 8, FontStyle.Bold), Brushes.Black, X + 160, Y)
        Y += font2.GetHeight(ev.Graphics) + 2

        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Vendedor Asignado:", font2, Brushes.Gray, X + 150, Y, z)
        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ' GroupName is reused for the salesperson line, with "No asignado" when txtvenden is
        ' empty.
        If txtvenden.Text = "" Then
            GroupName = "No asignado"
        Else : GroupName = txtidvende.Text & "-" & txtvenden.Text
        End If

        ev.Graphics.DrawString(UCase(GroupName), font2, Brushes.Black, X + 160, Y)
        Y += font2.GetHeight(ev.Graphics) + 2

        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Responsable:", font2, Brushes.Gray, X + 150, Y, z)
        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(UCase(txtobserva.Text), font2, Brushes.Black, X + 160, Y)
        Y += font2.GetHeight(ev.Graphics) + 2

        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Limite de crédito " & Mone.ToString, font2, Brushes.Gray, X + 150, Y, z)
        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)

        ' Amounts go through My_Formati with the DecTot decimal count.
        ev.Graphics.DrawString(My_Formati(txtlimite.Text, DecTot, 1), font2, Brushes.Black, X + 160, Y)
        Y += font2.GetHeight(ev.Graphics) + 2

        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Total comprado " & Mone.ToString, font2, Brushes.Gray, X + 150, Y, z)
        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(My_Formati(txtrecordbs.Text, DecTot, 1), font2, Brushes.Black, X + 160, Y)
        Y += font2.GetHeight(ev.Graphics) + 2

        ' Each credit balance line appears only when its value is above 0, and Y advances only for
        ' lines that are drawn. CDbl on non-numeric label text throws, and that exception reaches
        ' the Try in ImprimirOrdenes.
        If CDbl(lblafavor.Text) > 0 Then
            font2 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
            ev.Graphics.DrawString("Total a favor en " & Mone.ToString, font2, Brushes.Gray, X + 150, Y, z)
            font2 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
            ev.Graphics.DrawString(My_Formati(lblafavor.Text, DecTot, 1), font2, Brushes.Black, X + 160, Y)
            Y += font2.GetHeight(ev.Graphics) + 2
        End If

        If CDbl(lblafavor1.Text) > 0 Then
            font2 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
            ev.Graphics.DrawString("Total a favor en " & Monex1.ToString, font2, Brushes.Gray, X + 150, Y, z)
            font2 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
            ev.Graphics.DrawString(My_Formati(lblafavor1.Text, DecTot, 1), font2, Brushes.Black, X + 160, Y)
            Y += font2.GetHeight(ev.Graphics) + 2
        End If

        If CDbl(lblafavor2.Text) > 0 Then
            font2 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
            ev.Graphics.DrawString("Total a favor en " & Monex2.ToString, font2, Brushes.Gray, X + 150, Y, z)
            font2 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
            ev.Graphics.DrawString(My_Formati(lblafavor2.Text, DecTot, 1), font2, Brushes.Black, X + 160, Y)
            Y += font2.GetHeight(ev.Graphics) + 2
        End If

        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Total documentos pendientes", font2, Brushes.Gray, X + 150, Y, z)
        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ' Counts every DbFact row, checked or not.
        ev.Graphics.DrawString(DbFact.RowCount, font2, Brushes.Black, X + 160, Y)

        Y += font2.GetHeight(ev.Graphics) + 5
        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Total Deuda pendiente", font2, Brushes.Gray, X + 150, Y, z)
        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ' The debt is prefixed with the currency string for CuentasEnDivisasShort.
        ev.Graphics.DrawString(DevMonedaSTR(CuentasEnDivisasShort) & " " & My_Formati(CDbl(LblTotalDeuda.Text), DecTot, 1), font2, Brushes.Black, X + 160, Y)

        Y += font2.GetHeight(ev.Graphics) + 5
        Dim Bordes As New System.Drawing.Rectangle(X, Y, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("Detalles de Documentos", font, Brushes.Blue, Bordes, x2)
        Y += font.GetHeight(ev.Graphics) + 10

        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Doc.", font2, Brushes.Black, X, Y)
        ev.Graphics.DrawString("Emitido", font2, Brushes.Black, X + 100, Y)
        ev.Graphics.DrawString("Vence", font2, Brushes.Black, X + 200, Y)
        ev.Graphics.DrawString("Tipo", font2, Brushes.Black, X + 300, Y)
        ' The amount columns are placed relative to MarginBounds.Width rather than X, and
        ' right-aligned through z.
        ev.Graphics.DrawString("Total Doc " & Mone.ToString, font2, Brushes.Black, ev.MarginBounds.Width - 50, Y, z)
        ev.Graphics.DrawString("A favor " & Mone.ToString, font2, Brushes.Black, ev.MarginBounds.Width + 50, Y, z)
        ev.Graphics.DrawString("Pagado " & Mone.ToString, font2, Brushes.Black, ev.MarginBounds.Width + 150, Y, z)

        Y += font2.GetHeight(ev.Graphics) + 5
        ' An empty dbcontrolintegral skips the row loop entirely. Otherwise rows are drawn
        ' starting at ItemsImpresos, which may be past rows printed on earlier pages.
        If dbcontrolintegral.RowCount > 0 Then
            Do While True
                font2 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
                ' Document, issue date and due date are cut to 10, 80 and 18 characters so they
                ' stay within their columns.
                ev.Graphics.DrawString(Strings.Left(dbcontrolintegral.Item(1, ItemsImpresos).Value, 10), font2, Brushes.Black, X, Y)
                ev.Graphics.DrawString(Strings.Left(dbcontrolintegral.Item(2, ItemsImpresos).Value, 80), font2, Brushes.Black, X + 100, Y)
                ev.Graphics.DrawString(Strings.Left(dbcontrolintegral.Item(3, ItemsImpresos).Value, 18), font2, Brushes.Black, X + 200, Y)
                ev.Graphics.DrawString(dbcontrolintegral.Item(4, ItemsImpresos).Value, font2, Brushes.Black, X + 300, Y)
                ev.Graphics.DrawString(My_Formati(dbcontrolintegral.Item(5, ItemsImpresos).Value, DecTot, 1), font2, Brushes.Black, ev.MarginBounds.Width - 50, Y, z)
                ev.Graphics.DrawString(My_Formati(dbcontrolintegral.Item(6, ItemsImpresos).Value, DecTot, 1), font2, Brushes.Black, ev.MarginBounds.Width + 50, Y, z)

                ' When column 3 starts with "*", column 7 is formatted directly. Otherwise column
                ' 7 is formatted only if IsNumeric accepts it, and "0" is printed in its place if
                ' not.
                If Strings.Left(dbcontrolintegral.Item(3, ItemsImpresos).Value, 1) = "*" Then
                    ev.Graphics.DrawString(My_Formati(dbcontrolintegral.Item(7, ItemsImpresos).Value, DecTot, 1), font2, Brushes.Black, ev.MarginBounds.Width + 150, Y, z)
                Else
                    If IsNumeric(dbcontrolintegral.Item(7, ItemsImpresos).Value) Then
                        ev.Graphics.DrawString(My_Formati(dbcontrolintegral.Item(7, ItemsImpresos).Value, DecTot, 1), font2, Brushes.Black, ev.MarginBounds.Width + 150, Y, z)
                        Else : ev.Graphics.DrawString(CStr(0), font2, Brushes.Black, ev.MarginBounds.Width + 150, Y, z)
                    End If
                End If

                ItemsImpresos += 1
                Y += font2.GetHeight(ev.Graphics)
                ' The page ends when Y reaches the bottom margin or when ItemsImpresos passes
                ' maximoTotal. Or evaluates both conditions.
                If Y >= ev.MarginBounds.Bottom Or ItemsImpresos > maximoTotal Then
                    Exit Do
                End If
            Loop
        End If

        ' ItemsImpresos past maximoTotal marks the last page, which prints the debt total and
        ' footer and stops the job. Any other outcome prints a continuation note and sets
        ' HasMorePages, so PrintDocument calls this handler again for the next page.
        If ItemsImpresos > maximoTotal Then
            Y += font2.GetHeight(ev.Graphics) + 5
            ev.Graphics.DrawString("Total Deuda " & DevMonedaSTR(CuentasEnDivisasShort) & "  " & My_Formati(CDbl(LblTotalDeuda.Text), DecTot, 1), New System.Drawing.Font("Arial", 12, FontStyle.Bold), Brushes.Black, ev.MarginBounds.Width + 150, Y, z)
            Y += font2.GetHeight(ev.Graphics) + 10

            ' The footer is drawn 20 units below the bottom margin, outside the area the rows use.
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", New System.Drawing.Font("Arial", 6, FontStyle.Regular), Brushes.Black, X, ev.MarginBounds.Bottom + 20)
            ' Resetting ItemsImpresos lets the next print job start from the first row.
            ItemsImpresos = 0 'limpia la variable para una nueva impresion
            ev.HasMorePages = False

        Else
            Y += font2.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", font2, Brushes.Black, X, Y)
            Y += font2.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", New System.Drawing.Font("Arial", 6, FontStyle.Regular), Brushes.Black, X, ev.MarginBounds.Bottom + 20)
            ' page1 is what TituloReportes receives as the page number on the next call.
            page1 += 1 'incrementa la variable para que reporte el numero de pagina
            ev.HasMorePages = True
        End If
    End Sub

End Class
