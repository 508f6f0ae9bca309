' Drives a receivables report form: it prints a categorized report page by page from the grid
' DbTemp, picks the currency and filter criterion from toolstrip items, builds a date period from
' a combo of named ranges, and exports the grid Db1 to a file. The print handler runs once per
' page and keeps its place across calls in the fields ItemsImpresos and Page1. It stops when
' ItemsImpresos passes Maximototal. Currency and criterion handlers set ContenidofueCambiado, and
' the currency handlers also run the search at once. The period combo fills Date1 and Date2, and
' Seleccionar rebuilds the caption in LblOpcione whenever either date changes.
Partial Public Class Cuenta
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each call draws one page: a title block, two centered heading lines, the column headers,
    ''' then rows from DbTemp starting at row ItemsImpresos. The text in column 0 of a row selects
    ''' its layout. "*" is a centered section title, "=" and "/" are subtotal and total lines taken
    ''' from columns 5 and 6, "!1" to "!4" form a summary block, and any other value is a plain
    ''' detail row. ItemsImpresos, Page1 and Maximototal must be set before the first page, and
    ''' Maximototal is the index of the last row printed.
    ''' </summary>
    Private Sub Print_RepCxCClienteCategorizado(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim font As New Font("Arial", 12, FontStyle.Bold)
        Dim fontSmall As New Font("Arial", 8, FontStyle.Bold)
        ' Starting 70 units above the top margin lets the title block use part of the upper
        ' margin.
        Dim y As Single = ev.MarginBounds.Top - 70
        Dim x As Single = 20
        Dim formato As New StringFormat
        Dim FormatoCentrado As New StringFormat(StringFormatFlags.NoClip)
        Dim Formatoizquierdo As New StringFormat(StringFormatFlags.NoClip)
        FormatoCentrado.Alignment = StringAlignment.Center
        Formatoizquierdo.Alignment = StringAlignment.Near
        formato.Alignment = StringAlignment.Far
        Dim xs As New Facturacion
        ' TituloReportes is given the current page number Page1 and returns the y below the title
        ' block, and 10 units of spacing are added to it.
        y = xs.TituloReportes(ev, y, x, 0, 0, 0, Page1, 1) + 10

        ' The width MarginBounds.Width + 160 reaches past the right margin, and centered text is
        ' centered across that whole width.
        Dim Recuadro1 As Rectangle = New Rectangle(x, y, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("Reporte Categorizado en " & Lblmoneda.Text, font, Brushes.Blue, Recuadro1, FormatoCentrado)
        y += font.GetHeight(ev.Graphics) + 10
        Recuadro1 = New Rectangle(x, y, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString(LblOpcione.Text, font, Brushes.Blue, Recuadro1, FormatoCentrado)
        y += font.GetHeight(ev.Graphics) + 10

        fontSmall = New Font("Arial", 8, FontStyle.Bold)
        ' The column x positions are 20, 100, 350, 410, 510 and 790 (20+80+250+60+100+280). Column
        ' 6 is right-aligned with formato, so its text ends at x = 790. Column 5 has no header.
        ev.Graphics.DrawString(DbTemp.Columns(0).HeaderText, fontSmall, Brushes.Black, x, y)
        x += 80
        ev.Graphics.DrawString(DbTemp.Columns(1).HeaderText, fontSmall, Brushes.Black, x, y)
        x += 250
        ev.Graphics.DrawString(DbTemp.Columns(2).HeaderText, fontSmall, Brushes.Black, x, y)
        x += 60
        ev.Graphics.DrawString(DbTemp.Columns(3).HeaderText, fontSmall, Brushes.Black, x, y)
        x += 100
        ev.Graphics.DrawString(DbTemp.Columns(4).HeaderText, fontSmall, Brushes.Black, x, y)
        x += 280
        ev.Graphics.DrawString(DbTemp.Columns(6).HeaderText, fontSmall, Brushes.Black, x, y, formato)
        ' The header row advances by the 12-point font height even though the headers are 8-point,
        ' which leaves a gap before the first row.
        y += font.GetHeight(ev.Graphics) + 1
        ' The loop body runs at least once, and rows are read by index ItemsImpresos, so DbTemp
        ' must contain a row at every index up to Maximototal.
        Do
            x = 20
            ' Each row starts again with 8-point regular type, and the previous row's font is
            ' disposed before it is replaced. The font left by a case also sets the row advance at
            ' the end of the loop.
            fontSmall.Dispose()
            fontSmall = New Font("Arial", 8, FontStyle.Regular)
            ' CStr turns an empty (Nothing) cell into an empty string, and that value falls
            ' through to the plain detail layout.
            Select Case CStr(DbTemp.Item(0, ItemsImpresos).Value)
                Case "*"
                    fontSmall.Dispose()
                    fontSmall = New Font("Arial", 12, FontStyle.Bold)
                    Recuadro1 = New Rectangle(x, y, ev.MarginBounds.Width + 160, 20)
                    ev.Graphics.DrawString(DbTemp.Item(1, ItemsImpresos).Value, fontSmall, Brushes.Black, Recuadro1, FormatoCentrado)
                    y += CSng(fontSmall.GetHeight(ev.Graphics))
                Case "="
                    fontSmall.Dispose()
                    fontSmall = New Font("Arial", 9, FontStyle.Bold)
                    ' The four steps repeat the header offsets, so x ends at 510, the column-4
                    ' position, where the label from column 5 is drawn.
                    x += 80
                    x += 250
                    x += 60
                    x += 100
                    ev.Graphics.DrawLine(Pens.Gray, x, y, ev.MarginBounds.Width + 160, y)
                    ev.Graphics.DrawString(DbTemp.Item(5, ItemsImpresos).Value, fontSmall, Brushes.Black, x, y)
                    x += 280
                    ' x is now 790, so the amount from column 6 is right-aligned under the
                    ' column-6 header.
                    ev.Graphics.DrawString(DbTemp.Item(6, ItemsImpresos).Value, fontSmall, Brushes.Black, x, y, formato)
                    y += fontSmall.GetHeight(ev.Graphics) + 1
                    ' x is not reset before this rule, so the lower rule starts at 790 and spans
                    ' only the amount column, while the upper rule started at 510.
                    ev.Graphics.DrawLine(Pens.Gray, x, y, ev.MarginBounds.Width + 160, y)
                Case "/"
                    ' For "/" the top rule is drawn while x is still 20, so it spans the full
                    ' width. The bottom rule is also full width because x is set back to 20 first.
                    ev.Graphics.DrawLine(Pens.Gray, x, y, ev.MarginBounds.Width + 160, y)
                    x += 80
                    x += 250
                    x += 60
                    x += 100
                    fontSmall.Dispose()
                    fontSmall = New Font("Arial", 12, FontStyle.Bold)
                    ev.Graphics.DrawString(DbTemp.Item(5, ItemsImpresos).Value, fontSmall, Brushes.Black, x, y)
                    x += 280
                    ev.Graphics.DrawString(DbTemp.Item(6, ItemsImpresos).Value, fontSmall, Brushes.Black, x, y, formato)
                    y += fontSmall.GetHeight(ev.Graphics) + 1
                    x = 20
                    ev.Graphics.DrawLine(Pens.Gray, x, y, ev.MarginBounds.Width + 160, y)
                ' Draws a bold heading at x = 120 with an extra blank line above it. Its underline
                ' stops at Width + 100, 60 units short of the other rules.
                Case "!1"
                    y += CSng(fontSmall.GetHeight(ev.Graphics)) + 1
                    x += 100
                    fontSmall.Dispose()
                    fontSmall = New Font("Arial", 9, FontStyle.Bold)
                    ev.Graphics.DrawString(DbTemp.Item(1, ItemsImpresos).Value, fontSmall, Brushes.Black, x, y)
                    y += CSng(fontSmall.GetHeight(ev.Graphics)) + 1
                    ev.Graphics.DrawLine(Pens.Gray, x, y, ev.MarginBounds.Width + 100, y)
                ' Places four values right-aligned so they end at x = 270, 420, 570 and 720. "!2"
                ' draws them in bold as the summary header, and "!3" draws them in regular type at
                ' the same positions as the summary data rows.
                Case "!2"
                    x += 100
                    x += 150
                    fontSmall.Dispose()
                    fontSmall = New Font("Arial", 8, FontStyle.Bold)
                    ev.Graphics.DrawString(DbTemp.Item(1, ItemsImpresos).Value, fontSmall, Brushes.Black, x, y, formato)
                    x += 150
                    ev.Graphics.DrawString(DbTemp.Item(2, ItemsImpresos).Value, fontSmall, Brushes.Black, x, y, formato)
                    x += 150
                    ev.Graphics.DrawString(DbTemp.Item(3, ItemsImpresos).Value, fontSmall, Brushes.Black, x, y, formato)
                    x += 150
                    ev.Graphics.DrawString(DbTemp.Item(4, ItemsImpresos).Value, fontSmall, Brushes.Black, x, y, formato)
                    x += 150
                Case "!3"
                    x += 100
                    x += 150
                    fontSmall.Dispose()
                    fontSmall = New Font("Arial", 8, FontStyle.Regular)
                    ev.Graphics.DrawString(DbTemp.Item(1, ItemsImpresos).Value, fontSmall, Brushes.Black, x, y, formato)
                    x += 150
                    ev.Graphics.DrawString(DbTemp.Item(2, ItemsImpresos).Value, fontSmall, Brushes.Black, x, y, formato)
                    x += 150
                    ev.Graphics.DrawString(DbTemp.Item(3, ItemsImpresos).Value, fontSmall, Brushes.Black, x, y, formato)
                    x += 150
                    ev.Graphics.DrawString(DbTemp.Item(4, ItemsImpresos).Value, fontSmall, Brushes.Black, x, y, formato)
                    x += 150
                ' Draws a rule, then one line built as "*", column 1, the currency label, and
                ' column 2.
                Case "!4"
                    y += CSng(fontSmall.GetHeight(ev.Graphics)) + 1
                    x += 100
                    fontSmall.Dispose()
                    fontSmall = New Font("Arial", 8, FontStyle.Regular)
                    ev.Graphics.DrawLine(Pens.Gray, x, y, ev.MarginBounds.Width + 100, y)
                    y += CSng(fontSmall.GetHeight(ev.Graphics)) + 1
                    ev.Graphics.DrawString("*" & DbTemp.Item(1, ItemsImpresos).Value & " " & Lblmoneda.Text & "  " & DbTemp.Item(2, ItemsImpresos).Value, fontSmall, Brushes.Black, x, y)
                    x += 300
                Case Else
                    'Imprimiendo  una linea
                    ev.Graphics.DrawString(DbTemp.Item(0, ItemsImpresos).Value, fontSmall, Brushes.Black, x, y)
                    x += 80
                    ' Column 1 is laid out in a rectangle 250 wide and one line tall, which is the
                    ' gap up to column 2 at x = 350.
                    Recuadro1 = New Rectangle(x, y, 250, fontSmall.GetHeight(ev.Graphics))
                    ev.Graphics.DrawString(DbTemp.Item(1, ItemsImpresos).Value, fontSmall, Brushes.Black, Recuadro1, Formatoizquierdo)
                    x += 250
                    ev.Graphics.DrawString(DbTemp.Item(2, ItemsImpresos).Value, fontSmall, Brushes.Black, x, y)
                    x += 60
                    ev.Graphics.DrawString(DbTemp.Item(3, ItemsImpresos).Value, fontSmall, Brushes.Black, x, y)
                    x += 100
                    ev.Graphics.DrawString(DbTemp.Item(4, ItemsImpresos).Value, fontSmall, Brushes.Black, x, y)
                    x += 280
                    ev.Graphics.DrawString(DbTemp.Item(6, ItemsImpresos).Value, fontSmall, Brushes.Black, x, y, formato)
            End Select
            ' y advances by the height of whatever font the chosen case left. A "*" title row
            ' therefore takes a 12-point line, and a detail row takes an 8-point line.
            ItemsImpresos += 1
            y += CSng(fontSmall.GetHeight(ev.Graphics)) + 1

        Loop While y < ev.MarginBounds.Bottom - 20 AndAlso ItemsImpresos <= Maximototal
        ' Passing Maximototal means every row has been printed. ItemsImpresos and Page1 are reset
        ' so the next print run starts at row 0 on page 1, and a fixed footer is drawn in 6-point
        ' type 20 units below the bottom margin.
        If ItemsImpresos > Maximototal Then
            ItemsImpresos = 0
            x = 0
            y = 20
            Page1 = 1
            y += fontSmall.GetHeight(ev.Graphics)
            fontSmall = New Font("Arial", 7, FontStyle.Regular)
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.com", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, x, ev.MarginBounds.Bottom + 20)
            ev.HasMorePages = False
            ev.HasMorePages = False
        Else
            ' Rows remain, so the page ends with a note giving the count printed so far. Page1 is
            ' raised for the next title, and HasMorePages makes the printing system call this
            ' handler again, resuming at ItemsImpresos.
            x = 20
            y += CSng(fontSmall.GetHeight(ev.Graphics)) + 1
            ev.Graphics.DrawString("Items Impresos " & ItemsImpresos & ",  Continua en la siguiente página ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, x, y)
            y = 20
            Page1 += 1
            ev.HasMorePages = True
        End If
    End Sub
    ''' <summary>
    ''' The toolbar button reuses the exit menu item's handler by raising its click.
    ''' </summary>
    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton12.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub
    Private Sub OcultarColumnasToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OcultarColumnasToolStripMenuItem1.Click
        ' The toolbar's Tag is handed to ConfBusqueda through its own Tag before it is shown
        ' modally.
        ConfBusqueda.Tag = ToolStrip2.Tag
        ConfBusqueda.ShowDialog()
    End Sub
    ''' <summary>
    ''' Each of the three currency items puts its text into Lblmoneda, which the report title and
    ''' the "!4" footnote print. Each also marks the view as changed and reruns the search.
    ''' </summary>
    Private Sub Tlmonea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlmonea.Click
        Lblmoneda.Text = tlmonea.Text
        ContenidofueCambiado = True
        BtnSearch.PerformClick()
    End Sub
    Private Sub Tlmoneb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlmoneb.Click
        Lblmoneda.Text = tlmoneb.Text
        ContenidofueCambiado = True
        BtnSearch.PerformClick()
    End Sub
    Private Sub Tlmonec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlmonec.Click
        Lblmoneda.Text = tlmonec.Text
        ContenidofueCambiado = True
        BtnSearch.PerformClick()
    End Sub
    ''' <summary>
    ''' Labels the three currency items with Mone, Monex1 and Monex2. The second and third items are
    ''' hidden when their name is blank or DevMonedaValorcambioDeCobroDBL returns 0 for them.
    ''' </summary>
    Sub InicioKitMonedas()
        tlmonea.Text = Mone.ToString
        Lblmoneda.Text = Mone.ToString
        tlmoneb.Text = Monex1.ToString
        tlmonec.Text = Monex2.ToString
        If Monex1.ToString = "" Or DevMonedaValorcambioDeCobroDBL(Monex1.ToString) = 0 Then tlmoneb.Visible = False
        If Monex2.ToString = "" Or DevMonedaValorcambioDeCobroDBL(Monex2.ToString) = 0 Then tlmonec.Visible = False
        ' When PvpEnOtraMOneda is false, the selector is disabled and the label stays at Mone.
        ' Otherwise a positive CuentasEnDivisasShort replaces the default label with DevMonedaSTR
        ' of it.
        If Not PvpEnOtraMOneda Then Tlmonsel.Enabled = False
        If Tlmonsel.Enabled Then
            If CuentasEnDivisasShort > 0 Then Lblmoneda.Text = DevMonedaSTR(CuentasEnDivisasShort)
        End If
    End Sub
    ''' <summary>
    ''' "No filtrar" clears the criterion and resets the selected entity id, and the label tag that
    ''' carries it, to 0.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        lblcriterio.Text = "No filtrar"
        LblCriterioFinal.Text = "Todo"
        ContenidofueCambiado = True
        nidProveeOrCustomer = 0
        LblCriterioFinal.Tag = 0
    End Sub
    ''' <summary>
    ''' The due-state and due-date criteria change only the label texts and leave
    ''' nidProveeOrCustomer unchanged.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlvencidos.Click
        lblcriterio.Text = "Documentos Vencidos"
        LblCriterioFinal.Text = "Solo buscar documentos vencidos"
        ContenidofueCambiado = True
    End Sub
    Private Sub PorTipoDeDocumentoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsinvencer.Click
        lblcriterio.Text = "Documentos Vigentes"
        LblCriterioFinal.Text = "Solo buscar documentos vigentes"
        ContenidofueCambiado = True
    End Sub
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlfvence.Click
        lblcriterio.Text = "Fecha Vencimiento"
        LblCriterioFinal.Text = "filtrar por fecha de vencimiento"
        ContenidofueCambiado = True
    End Sub
    ''' <summary>
    ''' The by-entity criteria open a picker through LlamaraX with codes 0 to 3: client, seller,
    ''' group and supplier.
    ''' </summary>
    Private Sub PorEquipoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlcliente.Click
        lblcriterio.Text = "Por Cliente"
        LlamaraX(0)
        ContenidofueCambiado = True
    End Sub
    Private Sub PorVendedorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlvendedor.Click
        lblcriterio.Text = "Por Vendedor"
        LlamaraX(1)
        ContenidofueCambiado = True
    End Sub
    Private Sub PorGrupoDeClientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlgrupo.Click
        lblcriterio.Text = "Por Grupo"
        LlamaraX(2)
        ContenidofueCambiado = True
    End Sub

    Private Sub Tlporproveedor_Click(sender As Object, e As EventArgs) Handles tlporproveedor.Click
        lblcriterio.Text = "Por proveedor"
        LlamaraX(3)
        ContenidofueCambiado = True
    End Sub

    ''' <summary>
    ''' The selection is cleared and LblCriterioFinal.Tag is set to 0 before the modal picker opens.
    ''' After the picker closes, only a value placed in the tag while it was open becomes
    ''' nidProveeOrCustomer.
    ''' </summary>
    Private Sub LlamaraX(ByVal nx As Short)
        LblCriterioFinal.Text = ""
        nidProveeOrCustomer = 0
        LblCriterioFinal.Tag = 0
        Select Case nx
            Case 0 'llama la ventana de clientes
                listaClientes.chkopcion.Text = "Agregar Resultados a Cuentas"
                listaClientes.TextBox1.Focus()
                listaClientes.ShowDialog()
            Case 1
                ' When PrepararListados(21) returns False, the list form is disposed rather than
                ' shown, and the id stays 0.
                If Listasimple.PrepararListados(21) Then
                    Listasimple.ShowDialog()
                Else
                    Listasimple.Dispose()
                    MsgBox("¡No existen Vendedores disponibles!", MsgBoxStyle.Exclamation, "Error de Datos")
                End If
            Case 2
                ' If the form is already open, the method exits early. The criterion text is then
                ' left empty and the id stays 0.
                If FormIsOpenYet("grupos") Then
                    MsgBox("Ya esta abierto el grupo de Clientes", MsgBoxStyle.Exclamation, "Grupo de Clientes abierto")
                    Exit Sub
                Else
                    grupos.Text = "Seleccionar grupo de clientes para cuentas"
                    grupos.ShowDialog()
                End If
            Case 3
                If FormIsOpenYet("proveedor") Then
                    MsgBox("Ya esta abierto el modulo de proveedores", MsgBoxStyle.Exclamation, "Provedores abierto")
                    Exit Sub
                Else
                    proveedor.lblaccion.Text = 8
                    proveedor.ShowDialog()
                End If
        End Select
        ' Val returns 0 for a non-numeric tag, which leaves nidProveeOrCustomer at 0.
        If Val(LblCriterioFinal.Tag) > 0 Then
            nidProveeOrCustomer = Val(LblCriterioFinal.Tag)
        End If
    End Sub

    ''' <summary>
    ''' Fills the period combo with ten choices that Cmbmoving_SelectedIndexChanged and Seleccionar
    ''' match by their exact text. It then builds the caption, which is just the form title while no
    ''' period matches.
    ''' </summary>
    Friend Sub InicioReporte()
        CmbMoving.Items.Clear()
        CmbMoving.Items.Add("HOY")
        CmbMoving.Items.Add("AYER")
        CmbMoving.Items.Add("EL DIA")
        CmbMoving.Items.Add("MES ACTUAL")
        CmbMoving.Items.Add("MES ANTERIOR")
        CmbMoving.Items.Add("MES")
        CmbMoving.Items.Add("AÑO ACTUAL")
        CmbMoving.Items.Add("AÑO ANTERIOR")
        CmbMoving.Items.Add("POR RANGO")
        CmbMoving.Items.Add("COMPLETO")
        Seleccionar()
    End Sub
    ''' <summary>
    ''' Every key except Enter has its character replaced, so typing cannot change the combo text,
    ''' and a period can only be chosen from the list.
    ''' </summary>
    Private Sub Cmbmoving_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CmbMoving.KeyPress
        Select Case e.KeyChar
            Case Chr(Keys.Return)
                Return
        End Select
        e.KeyChar = ""
    End Sub
    ''' <summary>
    ''' Turns the chosen period into a from/to pair based on the date in Main.LblFecaja. Both
    ''' pickers are disabled by default: "EL DIA" and "MES" enable Date1, and "POR RANGO" enables
    ''' both.
    ''' </summary>
    Private Sub Cmbmoving_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbMoving.SelectedIndexChanged
        Date1.Enabled = False
        Date2.Enabled = False
        Dim rdesde As Date, rhasta As Date
        If CmbMoving.Text = "AYER" Then
            rdesde = CDate(DateAdd(DateInterval.Day, -1, CDate(Main.LblFecaja.Text)).ToString)
            rhasta = rdesde
        ElseIf CmbMoving.Text = "EL DIA" Then
            rdesde = CDate((Main.LblFecaja.Text))
            rhasta = CDate(Main.LblFecaja.Text)
            Date1.Enabled = True
            Date1.Focus()
        ElseIf CmbMoving.Text = "MES ACTUAL" Then
            rdesde = Inicio_del_Mes(Main.LblFecaja.Text)
            Dim xs As Date = CDate(Main.LblFecaja.Text)
            ' Rebuilding the date from year, month and day drops any time of day, so the range
            ' runs from the first of the month to the base date.
            rhasta = DateSerial(xs.Year, xs.Month, xs.Day)
        ElseIf CmbMoving.Text = "MES ANTERIOR" Then
            ' Steps back one month, then expands to that whole month. For example, a base date in
            ' March gives the first to the last day of February.
            rdesde = CDate(DateAdd(DateInterval.Month, -1, CDate(Main.LblFecaja.Text)).ToString)
            rdesde = Inicio_del_Mes(rdesde)
            rhasta = Fin_del_Mes(rdesde)
        ElseIf CmbMoving.Text = "MES" Then
            ' "MES" takes the month of whatever Date1 currently holds, not the base date.
            rdesde = Inicio_del_Mes(Date1.Value)
            rhasta = Fin_del_Mes(rdesde)
            Date1.Enabled = True
            Date1.Focus()
        ElseIf CmbMoving.Text = "AÑO ACTUAL" Then
            rdesde = Inicio_del_Año(Main.LblFecaja.Text)
            Dim xs As Date = CDate(Main.LblFecaja.Text)
            rhasta = DateSerial(xs.Year, xs.Month, xs.Day)
        ElseIf CmbMoving.Text = "AÑO ANTERIOR" Then
            rdesde = CDate(DateAdd(DateInterval.Year, -1, CDate(Main.LblFecaja.Text)).ToString)
            rdesde = Inicio_del_Año(rdesde)
            rhasta = Fin_del_Año(rdesde)
        ElseIf CmbMoving.Text = "POR RANGO" Then
            rdesde = CDate(Main.LblFecaja.Text)
            rhasta = CDate(Main.LblFecaja.Text)
            Date1.Enabled = True
            Date2.Enabled = True
            Date1.Focus()
        Else
            ' "HOY", "COMPLETO" and any other text fall here, and both ends become the base date.
            rdesde = CDate(Main.LblFecaja.Text)
            rhasta = CDate(Main.LblFecaja.Text)
        End If
        ' Assigning the pickers can fire their ValueChanged handlers, which each call Seleccionar
        ' before the explicit call below.
        Date1.Value = rdesde
        Date2.Value = rhasta
        Seleccionar()
    End Sub
    ''' <summary>
    ''' Builds the period phrase for the caption and stores it in CmbMoving.Tag. For "EL DIA" and
    ''' "MES" it also forces Date2 to follow Date1, so editing Date1 keeps the range consistent. The
    ''' Date2 change re-enters here through Date2_ValueChanged, but the second pass assigns the same
    ''' value, so it stops.
    ''' </summary>
    Private Sub Seleccionar()
        Dim Fechadedesde As Date = Date1.Value
        ' The form title is saved again on every call, so the caption is always title plus one
        ' phrase and earlier phrases never pile up.
        LblOpcione.Tag = Me.Text
        Dim caq1 As String = ""
        If CmbMoving.Text = "HOY" Then
            caq1 = " De " & CmbMoving.Text & " (" & Date1.Value & ")"
        ElseIf CmbMoving.Text = "AYER" Then
            caq1 = " De " & CmbMoving.Text & " (" & Date1.Value & ")"
        ElseIf CmbMoving.Text = "EL DIA" Then
            caq1 = " De " & CmbMoving.Text & " (" & Date1.Value & ")"
            Date2.Value = (Date1.Value)
        ElseIf CmbMoving.Text = "MES ACTUAL" Then
            ' Dev_Mes receives the month number of Date1, and the year is appended after a dash.
            caq1 = " Del Mes " & Dev_Mes(Val(Fechadedesde.Month)) & " - " & Fechadedesde.Year
        ElseIf CmbMoving.Text = "MES ANTERIOR" Then
            caq1 = " Del Mes " & Dev_Mes(Val(Fechadedesde.Month)) & " - " & Fechadedesde.Year
        ElseIf CmbMoving.Text = "MES" Then
            caq1 = " Del Mes " & Dev_Mes(Val(Fechadedesde.Month)) & " - " & Fechadedesde.Year
            Date2.Value = Fin_del_Mes(Date1.Value)
        ElseIf CmbMoving.Text = "AÑO ACTUAL" Then
            caq1 = " Del Año " & Fechadedesde.Year
        ElseIf CmbMoving.Text = "AÑO ANTERIOR" Then
            caq1 = " Del Año " & Fechadedesde.Year
        ElseIf CmbMoving.Text = "POR RANGO" Then
            ' The range phrase shows both dates in their default string form.
            caq1 = " Por Rango Desde (" & Date1.Value & ") Hasta (" & Date2.Value & ")"
        ElseIf CmbMoving.Text = "COMPLETO" Then
            caq1 = " Todos los Periodos"
        End If
        LblOpcione.Text = LblOpcione.Tag & caq1
        CmbMoving.Tag = caq1
    End Sub
    ''' <summary>
    ''' Enter in Date1 moves to Date2 when a range is editable, and otherwise runs the search
    ''' directly.
    ''' </summary>
    Private Sub Date1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Date1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            If Date2.Enabled Then
                Date2.Focus()
            Else
                BtnSearch.PerformClick()
            End If
        End If
    End Sub
    Private Sub Date2_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Date2.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Enter in Date2 runs the search only while the search button is enabled.
            If BtnSearch.Enabled Then BtnSearch.PerformClick()
        End If
    End Sub
    Private Sub Date2_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Date2.ValueChanged
        Seleccionar()
    End Sub
    Private Sub TlExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlExport.Click
        ' An empty grid is not exported and no dialog is shown.
        If Db1.Rows.Count = 0 Then Exit Sub
        Dim sfd As New Windows.Forms.SaveFileDialog
        sfd.Title = "Exportar Reporte "
        sfd.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        ' Any failure in the dialog or the export is caught and shown in a message.
        Try
            If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' vbTab is passed, and ExportarReporteS turns it into ";" for a .csv name. The
                ' company name and RIF lines are passed as the heading.
                If Not ExportarReporteS(Db1, NombreEmpresa.ToString & vbNewLine & RifEmpresa.ToString, sfd.FileName, "", vbTab, False) Then MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
            End If
        Catch ex As Exception
            ' The exception's message is shown as a critical box, and the form stays open.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Exportar Reporte")
        End Try
    End Sub
    ''' <summary>
    ''' Like Date2, any Date1 change refreshes the caption, which covers days picked for "EL DIA",
    ''' "MES" and "POR RANGO".
    ''' </summary>
    Private Sub Date1_ValueChanged(sender As Object, e As EventArgs) Handles Date1.ValueChanged
        Seleccionar()
    End Sub
End Class
