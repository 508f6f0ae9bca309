' Prints three kinds of page for the client shown on the form, and handles its toolbar, menu and
' period-filter events. Imprime_Aviso is a PrintPage handler. It draws the client's header fields
' from the form's text boxes, then lists rows of the dbcontrolintegral grid, using the shared
' counters ItemsImpresos, maximoTotal and page1 to spread the list over several pages.
' ImprimePostal and ImprimeReferencia each draw one fixed page from the client and company fields.
' The toolbar handlers treat cmdsalvar.Enabled as an edit-mode flag: new, modify, delete, search
' and e-mail act only when it is off, and the seller picker acts only when it is on.
Imports MySql.Data.MySqlClient.MySqlConnection
Imports MySql.Data.MySqlClient.MySqlCommand
Imports MySql.Data.MySqlClient.MySqlDataReader
Partial Public Class Clientes
    Inherits System.Windows.Forms.Form

    Private Sub Imprime_Aviso(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        ' printFont is the 12-point bold face used for section titles; printFont2 is replaced
        ' again and again below to switch between bold labels and regular values.
        Dim printFont As New Font("Arial", 12, FontStyle.Bold)
        Dim printFont2 As New Font("Arial", 8, FontStyle.Bold)
        ' Both start 70 units outside the margin rectangle, so with a left margin of 100 the
        ' content begins at x = 30.
        Dim yPos As Single = ev.MarginBounds.Top - 70
        Dim leftMargin As Single = ev.MarginBounds.Left - 70

        Dim strformat1 As New StringFormat
        ' strformat1 right-aligns text so that it ends at the given x; strformat2 centres titles
        ' in their rectangle and lets text run past the rectangle's edges.
        Dim strformat2 As New StringFormat(StringFormatFlags.NoClip)


        strformat2.Alignment = StringAlignment.Center
        strformat1.Alignment = StringAlignment.Far

        Dim pasomama As New Facturacion

        ' TituloReportes draws the page heading and returns a y position, which becomes the new
        ' start plus 10 units of spacing; the current page1 value is passed along with it.
        yPos = pasomama.TituloReportes(ev, yPos, leftMargin, 0, 0, 0, page1, 1) + 10
        ' Cabecera
        Dim rect2 As Rectangle = New Rectangle(leftMargin, yPos, ev.MarginBounds.Width + 160, 20)
        ' rect2 is 160 units wider than the margin width, so the title is centred over that
        ' widened area.
        ev.Graphics.DrawString("AVISO DE COBRO", printFont, Brushes.Blue, rect2, strformat2)
        yPos += printFont.GetHeight(ev.Graphics) + 10
        ' The divider sits 5 units right of where the labels end (+150) and 5 left of where the
        ' values start (+160), and runs 145 units down beside the header rows.
        ev.Graphics.DrawLine(Pens.Gray, leftMargin + 155, yPos, leftMargin + 155, yPos + 145)

        printFont2 = New Font("Arial", 8, FontStyle.Bold)
        ' Every header row follows the same pattern: a bold gray label ending at leftMargin+150,
        ' an upper-cased regular value starting at +160, then yPos moves down one line plus 2.
        ev.Graphics.DrawString("ID Cliente:", printFont2, Brushes.Gray, leftMargin + 150, yPos, strformat1)
        printFont2 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(UCase(lblidcl.Text), printFont2, Brushes.Black, leftMargin + 160, yPos)
        yPos += printFont2.GetHeight(ev.Graphics) + 2


        printFont2 = New Font("Arial", 8, FontStyle.Bold)
        ' The label for the tax id is built from IDpais followed by " Cliente:".
        ev.Graphics.DrawString(IDpais.ToString & " Cliente:", printFont2, Brushes.Gray, leftMargin + 150, yPos, strformat1)
        printFont2 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(UCase(txtrif.Text), printFont2, Brushes.Black, leftMargin + 160, yPos)
        yPos += printFont2.GetHeight(ev.Graphics) + 2


        printFont2 = New Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Nombre del Cliente:", printFont2, Brushes.Gray, leftMargin + 150, yPos, strformat1)
        printFont2 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(UCase(txtnombre.Text), printFont2, Brushes.Black, leftMargin + 160, yPos)
        yPos += printFont2.GetHeight(ev.Graphics) + 2


        printFont2 = New Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Dirección:", printFont2, Brushes.Gray, leftMargin + 150, yPos, strformat1)
        printFont2 = New Font("Arial", 8, FontStyle.Regular)
        ' The address is drawn into a box two lines high, so long text wraps once and anything
        ' past the second line is cut off; yPos moves down two lines to match.
        rect2 = New Rectangle(leftMargin + 160, yPos, ev.MarginBounds.Width - leftMargin, printFont2.GetHeight(ev.Graphics) * 2)
        ev.Graphics.DrawString(UCase(txtdir.Text), printFont2, Brushes.Black, rect2)
        yPos += (printFont2.GetHeight(ev.Graphics) * 2) + 2

        printFont2 = New Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Telefono:", printFont2, Brushes.Gray, leftMargin + 150, yPos, strformat1)
        printFont2 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(UCase(txttel.Text), printFont2, Brushes.Black, leftMargin + 160, yPos)

        yPos += printFont2.GetHeight(ev.Graphics) + 2
        printFont2 = New Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Correo E:", printFont2, Brushes.Gray, leftMargin + 150, yPos, strformat1)
        printFont2 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(UCase(txtemail.Text), printFont2, Brushes.Black, leftMargin + 160, yPos)

        yPos += printFont2.GetHeight(ev.Graphics) + 2
        printFont2 = New Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Grupo de Cliente:", printFont2, Brushes.Gray, leftMargin + 150, yPos, strformat1)
        printFont2 = New Font("Arial", 8, FontStyle.Regular)
        Dim textt As String
        ' An empty group name prints "Sin grupo". Otherwise the id and the name are joined by a
        ' hyphen, so id 3 with name "mayor" prints "3-MAYOR".
        If txtgrupo.Text = "" Then
            textt = "Sin grupo"
        Else
            textt = txtidgrupo.Text & "-" & txtgrupo.Text
        End If

        ev.Graphics.DrawString(UCase(textt), printFont2, Brushes.Black, leftMargin + 160, yPos)

        yPos += printFont2.GetHeight(ev.Graphics) + 2
        printFont2 = New Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Vendedor Asignado:", printFont2, Brushes.Gray, leftMargin + 150, yPos, strformat1)
        printFont2 = New Font("Arial", 8, FontStyle.Regular)
        ' The seller row uses the same rule, printing "No asignado" when no seller name is set.
        If txtvenden.Text = "" Then
            textt = "No asignado"
        Else
            textt = txtidvende.Text & "-" & txtvenden.Text
        End If
        ev.Graphics.DrawString(UCase(textt), printFont2, Brushes.Black, leftMargin + 160, yPos)

        yPos += printFont2.GetHeight(ev.Graphics) + 2
        printFont2 = New Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Responsable:", printFont2, Brushes.Gray, leftMargin + 150, yPos, strformat1)
        printFont2 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(UCase(txtobserva.Text), printFont2, Brushes.Black, leftMargin + 160, yPos)

        yPos += printFont2.GetHeight(ev.Graphics) + 2

        Dim rect3 As Rectangle = New Rectangle(leftMargin, yPos, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("Detalles de Documentos", printFont, Brushes.Blue, rect3, strformat2)
        yPos += printFont.GetHeight(ev.Graphics) + 10

        printFont2 = New Font("Arial", 8, FontStyle.Bold)
        ' Text columns start at fixed offsets 0, 100, 200 and 300 from leftMargin. Amount headers
        ' are right-aligned to end at MarginBounds.Width, +80 and +160, each followed by the
        ' currency text in Mone.
        ev.Graphics.DrawString("Doc.", printFont2, Brushes.Black, leftMargin, yPos)
        ev.Graphics.DrawString("Emitido", printFont2, Brushes.Black, leftMargin + 100, yPos)
        ev.Graphics.DrawString("Vence", printFont2, Brushes.Black, leftMargin + 200, yPos)
        ev.Graphics.DrawString("Tipo", printFont2, Brushes.Black, leftMargin + 300, yPos)

        ev.Graphics.DrawString("Total Doc " & Mone.ToString, printFont2, Brushes.Black, ev.MarginBounds.Width, yPos, strformat1)
        ev.Graphics.DrawString("A favor " & Mone.ToString, printFont2, Brushes.Black, ev.MarginBounds.Width + 80, yPos, strformat1)
        ev.Graphics.DrawString("Pagado " & Mone.ToString, printFont2, Brushes.Black, ev.MarginBounds.Width + 160, yPos, strformat1)

        yPos += printFont2.GetHeight(ev.Graphics) + 5

        ' The loop tests at the bottom, so each page prints at least one row even when yPos is
        ' already past the bottom margin. ItemsImpresos keeps its value between PrintPage calls,
        ' so each page resumes at the row after the last one drawn.
        Do

            ' After the column headers printFont2 is bold; it is switched to the regular face
            ' once, before the first row.
            If printFont2.Style <> FontStyle.Regular Then printFont2.Dispose() : printFont2 = New Font("Arial", 8, FontStyle.Regular)
            ' Cells are read by column index for row ItemsImpresos. Left truncates column 1 to 10
            ' characters, column 2 to 80 and column 3 to 18.
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbcontrolintegral.Item(1, ItemsImpresos).Value, 10), printFont2, Brushes.Black, leftMargin, yPos)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbcontrolintegral.Item(2, ItemsImpresos).Value, 80), printFont2, Brushes.Black, leftMargin + 100, yPos)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbcontrolintegral.Item(3, ItemsImpresos).Value, 18), printFont2, Brushes.Black, leftMargin + 200, yPos)
            ev.Graphics.DrawString(dbcontrolintegral.Item(4, ItemsImpresos).Value, printFont2, Brushes.Black, leftMargin + 300, yPos)

            ' Columns 5 and 6 are formatted with DecTot decimals by My_Formati and right-aligned
            ' to end at Width-50 and Width+50.
            ev.Graphics.DrawString((My_Formati(dbcontrolintegral.Item(5, ItemsImpresos).Value, DecTot, 1)), printFont2, Brushes.Black, ev.MarginBounds.Width - 50, yPos, strformat1)
            ev.Graphics.DrawString((My_Formati(dbcontrolintegral.Item(6, ItemsImpresos).Value, DecTot, 1)), printFont2, Brushes.Black, ev.MarginBounds.Width + 50, yPos, strformat1)

            ' Column 7 is printed only for rows whose column 3 text begins with "*"; every other
            ' row shows 0 in that position.
            If Microsoft.VisualBasic.Left(dbcontrolintegral.Item(3, ItemsImpresos).Value, 1) = "*" Then
                ev.Graphics.DrawString((My_Formati(dbcontrolintegral.Item(7, ItemsImpresos).Value, DecTot, 1)), printFont2, Brushes.Black, ev.MarginBounds.Width + 150, yPos, strformat1)
            Else
                ev.Graphics.DrawString(0, printFont2, Brushes.Black, ev.MarginBounds.Width + 150, yPos, strformat1)
            End If


            ItemsImpresos += 1
            ' Rows are stacked one font height apart, with no extra spacing.
            yPos += printFont2.GetHeight(ev.Graphics)
        Loop Until yPos >= ev.MarginBounds.Bottom Or ItemsImpresos > maximoTotal
        ' On the last page, the total from LblTotalDeuda is right-aligned at Width+150, and the
        ' footer line is drawn 20 units below the bottom margin.
        If ItemsImpresos > maximoTotal Then
            yPos += printFont2.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Aviso de Cobro Total por " & Mone.ToString & "      " & My_Formati(LblTotalDeuda.Text, DecTot, 1), New Font("Arial", 12, FontStyle.Bold), Brushes.Black, ev.MarginBounds.Width + 150, yPos, strformat1)
            yPos += printFont2.GetHeight(ev.Graphics) + 10
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.com", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, leftMargin, ev.MarginBounds.Bottom + 20)
            ' Resetting ItemsImpresos lets the next print run start again at row 0; page1 is not
            ' reset here.
            ItemsImpresos = 0
            printFont2.Dispose()
            printFont.Dispose()
            ev.HasMorePages = False
            Exit Sub
        Else
            ' Rows remain: a continuation note and the same footer are drawn, and page1 is
            ' advanced for the next heading. HasMorePages = True makes the framework raise
            ' PrintPage again, which resumes at ItemsImpresos.
            yPos += printFont2.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", printFont2, Brushes.Black, leftMargin, yPos)
            yPos += printFont2.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.com", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, leftMargin, ev.MarginBounds.Bottom + 20)

            page1 += 1
            printFont2.Dispose()
            printFont.Dispose()
            ev.HasMorePages = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Draws a single-page shipping label with a sender block from the company values and a
    ''' receiver block from the client's text boxes.
    ''' </summary>
    Private Sub ImprimePostal(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)


        Dim printFont As New Font("Arial", 12, FontStyle.Bold)
        Dim printFont2 As New Font("Arial", 8, FontStyle.Bold)
        Dim yPos As Single = ev.MarginBounds.Top - 70
        Dim leftMargin As Single = ev.MarginBounds.Left - 70

        Dim strformat1 As New StringFormat
        Dim strformat2 As New StringFormat(StringFormatFlags.NoClip)

        strformat2.Alignment = StringAlignment.Center
        strformat1.Alignment = StringAlignment.Far

        printFont2 = New Font("Arial", 24, FontStyle.Bold)
        ' These fixed coordinates replace the margin-based values set above, so headings sit at x
        ' = 20 and details at x = 60, whatever the page margins are.
        yPos = 40
        leftMargin = 60

        ev.Graphics.DrawString("ENTREGA / DESPACHO ", printFont2, Brushes.Black, 20, yPos)

        yPos += printFont2.GetHeight(ev.Graphics) + 5


        printFont2 = New Font("Arial", 16, FontStyle.Bold)
        ev.Graphics.DrawString("ENVIA: ", printFont2, Brushes.Black, 20, yPos)

        yPos += printFont2.GetHeight(ev.Graphics) + 5

        printFont2 = New Font("Arial", 12, FontStyle.Regular)
        ev.Graphics.DrawString(NombreEmpresa.ToString & " " & RifEmpresa.ToString, printFont2, Brushes.Black, leftMargin, yPos)
        yPos += printFont2.GetHeight(ev.Graphics) + 2

        ev.Graphics.DrawString("Telefono: " & TelEmpresa.ToString, printFont2, Brushes.Black, 60, yPos)
        yPos += printFont2.GetHeight(ev.Graphics) + 5

        ' The company address wraps inside a box three lines high and as wide as the margin area;
        ' yPos moves down three lines however many are used.
        Dim rect1 As Rectangle = New Rectangle(leftMargin, yPos, ev.MarginBounds.Width, printFont2.GetHeight(ev.Graphics) * 3)
        ev.Graphics.DrawString(DirEmpresa.ToString, printFont2, Brushes.Black, rect1)
        yPos += (printFont2.GetHeight(ev.Graphics) * 3) + 2

        printFont2 = New Font("Arial", 16, FontStyle.Bold)
        ev.Graphics.DrawString("RECIBE: ", printFont2, Brushes.Black, 20, yPos)

        yPos += printFont2.GetHeight(ev.Graphics) + 5

        printFont2 = New Font("Arial", 12, FontStyle.Regular)
        ' The receiver line is the upper-cased client name, a comma, then the tax id as typed.
        Dim NOME As String = txtnombre.Text.ToUpper & ", " & txtrif.Text
        ev.Graphics.DrawString(NOME, printFont2, Brushes.Black, leftMargin, yPos)
        yPos += printFont2.GetHeight(ev.Graphics) + 2

        ev.Graphics.DrawString("Atención:" & txtobserva.Text, printFont2, Brushes.Black, leftMargin, yPos)
        yPos += printFont2.GetHeight(ev.Graphics) + 2

        ev.Graphics.DrawString("Telefono: " & txttel.Text, printFont2, Brushes.Black, leftMargin, yPos)
        yPos += printFont2.GetHeight(ev.Graphics) + 2

        ev.Graphics.DrawString("Correo / Email: " & txtemail.Text, printFont2, Brushes.Black, leftMargin, yPos)
        yPos += printFont2.GetHeight(ev.Graphics) + 5

        ev.Graphics.DrawString("Direción de Entrega / Despacho:", printFont2, Brushes.Black, leftMargin, yPos)
        yPos += printFont2.GetHeight(ev.Graphics) + 2

        ' The delivery address uses the same three-line box; lines beyond the third are cut off,
        ' and the label never asks for a second page.
        rect1 = New Rectangle(leftMargin, yPos, ev.MarginBounds.Width, printFont2.GetHeight(ev.Graphics) * 3)
        ev.Graphics.DrawString(txtdir.Text, printFont2, Brushes.Black, rect1)

        ev.HasMorePages = False

    End Sub

    ''' <summary>
    ''' Draws a one-page commercial reference letter for the current client, dated today and signed
    ''' with the company name and tax id.
    ''' </summary>
    Private Sub ImprimeReferencia(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim printFont As New Font("Arial", 12, FontStyle.Bold)
        Dim printFont2 As New Font("Arial", 8, FontStyle.Bold)
        Dim yPos As Single = ev.MarginBounds.Top - 70
        Dim leftMargin As Single = ev.MarginBounds.Left - 70

        Dim strformat1 As New StringFormat
        Dim strformat2 As New StringFormat(StringFormatFlags.NoClip)
        Dim strformat3 As New StringFormat(StringFormatFlags.NoClip)

        strformat2.Alignment = StringAlignment.Center
        strformat3.Alignment = StringAlignment.Near
        strformat1.Alignment = StringAlignment.Far


        Dim pasomama As New Facturacion

        yPos = pasomama.TituloReportes(ev, yPos, leftMargin, 0, 0, 0, page1, 1) + 10
        ' An extra line height plus 70 units is left below the heading before the date.
        yPos += printFont.GetHeight(ev.Graphics) + 70

        ' Cabecera
        printFont2 = New Font("Arial", 8, FontStyle.Regular)
        ' The backslash escapes the d, so "de" and "del" appear as plain words between the day,
        ' the month name in the current culture and the four-digit year. The date is right-aligned
        ' at Width+160.
        ev.Graphics.DrawString(Date.Now.ToString("dd \de MMMM \del yyyy "), printFont2, Brushes.Black, ev.MarginBounds.Width + 160, yPos, strformat1)

        yPos += printFont.GetHeight(ev.Graphics) + 50
        Dim rect2 As Rectangle = New Rectangle(leftMargin, yPos, ev.MarginBounds.Width + 100, 20)
        ev.Graphics.DrawString("Referencia Comercial", printFont, Brushes.Blue, rect2, strformat2)
        yPos += printFont.GetHeight(ev.Graphics) + 60
        ' The letter body combines name, tax id, address, phone and the start date from txtdesdef.
        ' The seven line breaks leave a gap before the closing sentence.
        Dim texto As String = "        Por medio de la presente, damos referencia de: " & UCase(txtnombre.Text & ", " & txtrif.Text) & ", según dirección: " & txtdir.Text & ", " & "Teléfono: " & txttel.Text & ". Quién ha mantenido una relación comercial con nuestra empresa  desde  la fecha " & txtdesdef.Text & " hasta la presente fecha, durante este periodo ha cumplido cabalmente con las responsabilidades contraídas, por lo que calificamos la relación comercial como: Muy Satisfactoria." & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & "Referencia que se expide a solicitud de la parte a la fecha de su presentación."
        ' The 500-unit box sets the wrap width for the centred body; because strformat2 has
        ' NoClip, lines that go past its height are still drawn.
        Dim rectext As Rectangle = New Rectangle(leftMargin, yPos, ev.MarginBounds.Width + 80, 500)
        ev.Graphics.DrawString(texto, New Font("Arial", 12, FontStyle.Regular), Brushes.Black, rectext, strformat2)

        ' The signature block starts 550 units below the body's top, which is 50 units under the
        ' body box.
        yPos += 550
        Dim recfirma As Rectangle = New Rectangle(leftMargin, yPos, ev.MarginBounds.Width + 80, 40)
        ' A signature rule, the company name and the tax id are centred in a 40-unit box; NoClip
        ' lets the third line show below it.
        ev.Graphics.DrawString("_________________________________________" & vbNewLine & NombreEmpresa.ToString & vbNewLine & RifEmpresa.ToString, New Font("Arial", 10, FontStyle.Regular), Brushes.Black, recfirma, strformat2)
        ev.HasMorePages = False

    End Sub
    ''' <summary>
    ''' Works only outside edit mode. It sets the caption of the list form's option box, then opens
    ''' that form modally unless FormIsOpenYet reports it already open.
    ''' </summary>
    Private Sub BuscarPorListadosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BuscarPorListadosToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub

        listaClientes.chkopcion.Text = "Agregar Resultados a Clientes"
        If FormIsOpenYet("listaClientes") = False Then
            listaClientes.ShowDialog()

        End If

    End Sub

    ''' <summary>
    ''' The seller picker works only while editing. PrepararListados(15) must return True before the
    ''' list is shown; otherwise the list form is disposed and a warning is shown.
    ''' </summary>
    Private Sub btnvende_Click(sender As Object, e As EventArgs) Handles btnvende.Click
        If cmdsalvar.Enabled = False Then Exit Sub
        If Listasimple.PrepararListados(15) = True Then
            Listasimple.ShowDialog()
        Else
            Listasimple.Dispose()
            MsgBox("¡No existen Vendedores disponibles!", MsgBoxStyle.Exclamation, "Error de Datos")
            Exit Sub

        End If
    End Sub

    ''' <summary>
    ''' Starts a new client after a Yes answer. It unlocks the fields, reloads data through
    ''' Mi_cargaClientes(False), refills the price-mode and client-class lists and sets defaults.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        Dim ir As Integer = MsgBox("¿Desea crear un nuevo Cliente?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Clientes")
        If ir = vbNo Then Exit Sub

        Clientes_block(False)
        Mi_cargaClientes(False)
        ListarModosPrice()
        ListarClaseCustomer()
        chkstatus.Checked = True

        ' Amounts start at zero, the client-since date takes the date shown in Main.LblFecaja, and
        ' the last-purchase and credit dates start empty.
        txtlimite.Text = 0
        txtdesdef.Text = Main.LblFecaja.Text
        txtcompraf.Text = ""
        txtfcredito.Text = ""
        txtultimabs.Text = 0
        txtrecordbs.Text = 0
        lblafavor.Text = 0

        ' Enabling cmdsalvar puts the form in edit mode, which blocks the other toolbar actions.
        ' Toacc = 0 marks this edit as a creation.
        cmdsalvar.Enabled = True
        cmdcancel.Enabled = True
        Txtsearch.Enabled = False

        Toacc = 0
        lblinforma.Text = "¡Nuevo Cliente!"
        tab2.SelectTab(0)
        txtrif.Focus()

    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        ' A client must be loaded first: Val of an empty or non-numeric id gives 0, which exits.
        If Val(lblidcl.Text) = 0.0 Then Exit Sub

        Dim ir As Integer = MsgBox("¿Desea Modificar los datos de este Cliente?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Clientes")
        If ir = vbNo Then Exit Sub

        ' Seguro is called with code 5 and a description; the change goes ahead only when HrespA
        ' is True afterwards. Toacc = 1 below marks this edit as a modification.
        Seguro(5, "Modificar datos Básicos Cliente: " & txtnombre.Text & "," & txtrif.Text)
        If HrespA = False Then Exit Sub

        Clientes_block(False)
        ListarModosPrice()
        ListarClaseCustomer()
        cmdsalvar.Enabled = True
        cmdcancel.Enabled = True
        Txtsearch.Enabled = False

        Toacc = 1
        lblinforma.Text = "¡Modificar Cliente!"
        tab2.SelectTab(0)
        txtrif.Focus()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        If cmdsalvar.Enabled = True Then Exit Sub

        If Val(lblidcl.Text) = 0.0 Then Exit Sub
        ' Comparing the label texts with 0 converts them to numbers, so any positive debt, balance
        ' in favour or layaway total blocks the deletion.
        If LblTotalDeuda.Text > 0 Or lblafavor.Text > 0 Or LblDeudaTotalApartados.Text > 0 Then
            MsgBox("¡No Puede Eliminar un Cliente con Deuda o Saldo a Favor!", MsgBoxStyle.Exclamation, "Inconsistencia de Datos")
            Exit Sub
        End If

        tab2.SelectTab(0)
        Dim ir As String = MsgBox("¿Desea Eliminar este Cliente?" & vbNewLine & "#" & lblidcl.Text & ", " & Microsoft.VisualBasic.Left(txtnombre.Text, 30) & "...", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Cliente")
        If ir = vbNo Then Exit Sub

        ' HrespA is cleared first, so only a grant from this Seguro(47) call lets the delete run,
        ' not a value left by an earlier check.
        HrespA = False
        Seguro(47, "Eliminar Cliente " & Microsoft.VisualBasic.Left(txtnombre.Text, 30))
        If HrespA = True Then


            ' CrearVarios runs the DELETE keyed on the numeric client id. On success the client
            ' data are reloaded through Mi_cargaClientes(False).
            If CrearVarios("DELETE FROM clientes where cid ='" & Val(lblidcl.Text) & "'", 0) Then
                MsgBox("¡Cliente Eliminado Satisfactoriamente!", MsgBoxStyle.Information, "Eliminación de clientes")
                Mi_cargaClientes(False)
            Else
                MsgBox("¡Petición no realizada!", MsgBoxStyle.Information, "Error al Eliminar")
            End If
        End If

    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        ' Delegates to the menu item, so both entry points share its edit-mode and already-open
        ' checks.
        BuscarPorListadosToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Needs a loaded client outside edit mode. It pre-fills the e-mail dialog's subject and
    ''' greeting from client and company data; the recipient is filled only when the client has an
    ''' e-mail address.
    ''' </summary>
    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If Val(lblidcl.Text) = 0.0 Then Exit Sub

        tab2.SelectTab(0)
        If txtemail.Text <> "" Then
            enviarcorreo.txtrecip.Text = txtemail.Text
        End If
        enviarcorreo.TextBox1.Text = "Notificación desde " & NombreEmpresa.ToString
        enviarcorreo.TextBox2.Text = ""
        enviarcorreo.TextBox3.Text = "Apreciado Cliente  " & txtnombre.Text & " " & txtrif.Text & vbNewLine & NombreEmpresa.ToString & vbNewLine & RifEmpresa.ToString & vbNewLine & TelEmpresa.ToString & vbNewLine

        enviarcorreo.txtrecip.Focus()
        enviarcorreo.ShowDialog()

    End Sub

    Private Sub cmbmoving_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbmoving.KeyPress
        ' Only Enter (13) passes; any other key is replaced by Chr(0), which discards it, so the
        ' period can change only by picking a list entry.
        Select Case Asc(e.KeyChar)
            Case 13
            Case Else
                e.KeyChar = Chr(0)
        End Select
    End Sub

    Private Sub cmbmoving_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbmoving.SelectedIndexChanged
        ' Empty text counts as HOY and is written back. Dates come from Main.LblFecaja through
        ' CDate, so that label must hold a date that the current culture can parse.
        If cmbmoving.Text = "" Or cmbmoving.Text = "HOY" Then
            cmbmoving.Text = "HOY"
            date1.Text = Main.LblFecaja.Text
            date2.Text = date1.Text

        ElseIf cmbmoving.Text = "AYER" Then
            ' AYER sets both fields to one day before the shown date.
            date1.Text = (DateAdd(DateInterval.Day, -1, CDate(Main.LblFecaja.Text))).ToString
            date2.Text = date1.Text

        ElseIf cmbmoving.Text = "MES ACTUAL" Then
            ' MES ACTUAL sets both fields to the shown date itself.
            date1.Text = Main.LblFecaja.Text
            date2.Text = date1.Text

        ElseIf cmbmoving.Text = "MES ANTERIOR" Then
            ' DateAdd by month keeps the day where it can and otherwise uses the last day of the
            ' month, so the 31st of a month that follows a 30-day month becomes the 30th.
            date1.Text = (DateAdd(DateInterval.Month, -1, CDate(Main.LblFecaja.Text))).ToString
            date2.Text = date1.Text
        End If
    End Sub

    ''' <summary>
    ''' The handler does not test Checked, so it runs on both checking and unchecking. It sets
    ''' preset-period mode: the date fields are locked, and the combo is enabled and set to HOY.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        date1.Enabled = False
        date2.Enabled = False
        cmbmoving.Enabled = True
        CmdConsult.Enabled = True
        cmbmoving.Text = "HOY"

    End Sub

    ''' <summary>
    ''' Custom-range mode: the two date fields become editable, the combo is disabled and shows "POR
    ''' RANGO", and the query button stays enabled.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        date1.Enabled = True
        date2.Enabled = True
        cmbmoving.Enabled = False
        CmdConsult.Enabled = True
        cmbmoving.Text = "POR RANGO"


    End Sub

End Class
