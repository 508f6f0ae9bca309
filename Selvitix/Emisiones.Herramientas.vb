' Toolbar and menu handlers for a form that shows one loaded sales document and acts on it:
' credit-note adjustment, file export, reprint, serial sheets, dispatch guides, PDF/XML download,
' email, status query and a totals tooltip. Most handlers run the same guards first. They stop on
' an empty item grid db1, a customer label reading "ANULADO", rows in Db2 (a return in progress)
' or a document type in ltipo that the action does not allow. The form's labels hold the shared
' state: document number, order, control number, totals and client data are read from label text
' and passed to other forms and helpers such as NotaAjust, Facturacion, FctDigital and
' enviarcorreo. When UsingDigInvoice is set, the PDF, email and status actions go through
' FctDigital instead of the local PDF export.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Color
Imports System.Drawing.Printing
Partial Public Class Emisiones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the adjustment-note dialog for an invoice. The guards run in order: empty grid, voided
    ''' document, the MyCodeCountry 862 and MostrarReconvertido period lock, an already exhausted
    ''' note total, a pending return, and any type other than FCT. Only then are the item rows
    ''' scanned to choose the tax the note may use.
    ''' </summary>
    Private Sub tlncadjust_Click(sender As Object, e As EventArgs) Handles tlncadjust.Click

        If db1.Rows.Count = 0 Then Exit Sub
        Dim xcount As Integer
        Dim xc, xg, xr, xa, xa1 As Integer
        If lblcliente.Text.ToUpper = "ANULADO" Then
            MsgBox("¡El documento está anulado!", MsgBoxStyle.Exclamation, "Documento Anulado previamente")
            Exit Sub
        End If
        If MyCodeCountry = 862 And MostrarReconvertido Then
            MsgBox("¡El documento actual no puede ser modificado ya que pertenece al periodo antes de la reconversión!", MsgBoxStyle.Exclamation, "Reconversión monetaria del 01 de Octubre del 2021")
            Exit Sub
        End If

        ' CDbl on the label text throws if a total label is empty or not numeric. Equality also
        ' blocks, so with a sale total of 100 and notes totalling 100 no further note can be
        ' opened.
        If CDbl(LblTotalNota.Text) >= CDbl(lblTotalVenta.Text) Then
            MsgBox("¡Se ha superado el total máximo de la venta!", MsgBoxStyle.Exclamation, "Nota de Credito")
            Exit Sub
        End If

        If Db2.Rows.Count > 0 Then
            MsgBox("¡El documento actual presenta una devolución en proceso!", MsgBoxStyle.Exclamation, "Devolución aplicada o en proceso")
            Exit Sub
        End If

        ' The Then branch is empty on purpose. Only FCT documents continue, and every other type
        ' leaves silently.
        If ltipo.Text = "FCT" Then

        Else
            Exit Sub
        End If

        ' The note tab is selected and its totals are re-summed before NotaAjust is reset with
        ' nuevo. The dialog is therefore already reset even if a later check aborts.
        Me.TabControl1.SelectTab(1)
        AutosumaNotaCredito()
        NotaAjust.nuevo()

        'valores sumados ,iva,nombre,porcentaje
        Dim xvieja As Integer = 0
        ' One pass over the items collects two things. Column 25 holds the tax rate stored on the
        ' row; rows whose rate DevTaxNowValorSTR reports as "IVANOREG" are counted in xvieja.
        ' Column 5 holds the tax name, counted per category: index 1 in xg, 2 in xr, 3 in xa, 4 in
        ' xa1 and 0 in xc. A row whose name matches none of the five is not counted.
        With db1
            For x As Integer = 0 To db1.Rows.Count - 1
                Dim xvn As String = DevTaxNowValorSTR(CDbl(.Item(25, x).Value))
                If xvn = "IVANOREG" Then
                    xvieja = xvieja + 1
                End If
                If .Item(5, x).Value = DevTaxNameSTR(1) Then
                    xg = xg + 1
                ElseIf .Item(5, x).Value = DevTaxNameSTR(2) Then
                    xr = xr + 1
                ElseIf .Item(5, x).Value = DevTaxNameSTR(3) Then
                    xa = xa + 1
                ElseIf .Item(5, x).Value = DevTaxNameSTR(4) Then
                    xa1 = xa1 + 1
                ElseIf .Item(5, x).Value = DevTaxNameSTR(0) Then
                    xc = xc + 1
                End If
            Next
        End With

        ' A single row flagged with an unregistered rate blocks the whole adjustment, and the
        ' message reports how many rows were flagged.
        If xvieja > 0 Then
            MsgBox("¡Existe un valor de " + IVApais.ToString + " incorrecto en " & xvieja & " Items !", MsgBoxStyle.Exclamation, IVApais.ToString + " Incorrecto")
            Exit Sub
        End If
        ' The combo is filled with the tax list and locked. It is unlocked below only when the tax
        ' cannot be fixed automatically.
        Dev_Tax_ListAdd(NotaAjust.cmbiva)
        NotaAjust.cmbiva.Enabled = False

        ' A non-contributor always gets the tax at index 0. A contributor gets a preset tax only
        ' when every counted row falls in one category; for example, 4 rows at index 2 and none
        ' elsewhere presets index 2. A mix such as 3 rows at index 1 and 2 at index 3, or no
        ' matching rows at all, leaves the combo enabled so the user picks.
        If IsContribuyente = False Then
            NotaAjust.cmbiva.Text = DevTaxNameSTR(0)
        Else
            If xg > 0 And xr = 0 And xa = 0 And xa1 = 0 And xc = 0 Then
                NotaAjust.cmbiva.Text = DevTaxNameSTR(1)
            ElseIf xg = 0 And xr > 0 And xa = 0 And xa1 = 0 And xc = 0 Then
                NotaAjust.cmbiva.Text = DevTaxNameSTR(2)
            ElseIf xg = 0 And xr = 0 And xa > 0 And xa1 = 0 And xc = 0 Then
                NotaAjust.cmbiva.Text = DevTaxNameSTR(3)
            ElseIf xg = 0 And xr = 0 And xa = 0 And xa1 > 0 And xc = 0 Then
                NotaAjust.cmbiva.Text = DevTaxNameSTR(4)
            ElseIf xg = 0 And xr = 0 And xa = 0 And xa1 = 0 And xc > 0 Then
                NotaAjust.cmbiva.Text = DevTaxNameSTR(0)
            Else
                NotaAjust.cmbiva.Enabled = True
            End If
        End If


        ' Parameters are prepared from the payment condition label before the dialog is filled and
        ' shown.
        PrepararParametrosDevol(lcondicion.Text)

        ' The dialog receives the document number, the order, the sale total and the notes total
        ' already applied, so it can work against the same limit checked above.
        NotaAjust.lfact.Text = ldoc.Text

        NotaAjust.lblpedido.Text = lblpedido.Text
        NotaAjust.Label5.Text = lblTotalVenta.Text
        NotaAjust.Label8.Text = LblTotalNota.Text

        ' ShowDialog blocks until the note dialog closes. After it closes, payment controls are
        ' re-enabled, and payments are reloaded for the order in LblPedidoE and re-summed so the
        ' form shows the payment state after the dialog. Val turns a non-numeric order label into
        ' 0.
        NotaAjust.ShowDialog()

        HabilitarMediosPago()

        CargarPagos(Val(LblPedidoE.Text), DevTipoDocumentoSoloPagosByte(ltipo.Text))
        SumaPagos()


    End Sub

    ''' <summary>
    ''' Delegates to the exit menu item so closing behaves the same from both places.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Exports the document files to a folder the user picks. Only FCT and NCD documents qualify,
    ''' and the export is skipped while a return is pending.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles tlexport.Click

        If db1.Rows.Count = 0 Or Db2.Rows.Count > 0 Then Exit Sub

        If ltipo.Text = "FCT" Or ltipo.Text = "NCD" Then

            Dim selectcaond As New FolderBrowserDialog
            selectcaond.Reset()
            selectcaond.RootFolder = System.Environment.SpecialFolder.MyComputer
            selectcaond.ShowDialog()
            ' When the browser is cancelled, SelectedPath is empty, and in VB an empty string
            ' compares equal to Nothing, so the handler exits.
            If selectcaond.SelectedPath = Nothing Then Exit Sub
            Dim selectcarpetaexportar As String = selectcaond.SelectedPath
            Dim selectCarpFinal As String

            If selectcarpetaexportar = Nothing Then
            ElseIf Strings.Right(selectcarpetaexportar, 1) = "\" Then
                selectCarpFinal = selectcarpetaexportar
            Else
                selectCarpFinal = selectcarpetaexportar + "\"
            End If

            Dim nhecho As Int16

            If selectCarpFinal <> Nothing Then
                If ExportarFacturita(selectCarpFinal, ltipo.Text) Then
                    nhecho = nhecho + 1
                End If
            End If

            ' The success message appears only when ExportarFacturita returns True; a failed
            ' export gives no message here.
            If nhecho > 0 Then
                MsgBox("¡Exportado Satisfactoriamente en la Carpeta especificada!", MsgBoxStyle.Information, "Exportado Satisfactoriamente")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Reprints the current document by order number and type. It refuses voided documents, an
    ''' empty grid and documents with a pending return.
    ''' </summary>
    Private Sub ReimprimeDocumentoActualToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReimprimeDocumentoActualToolStripMenuItem.Click
        If lblcliente.Text.ToUpper = "ANULADO" Then
            MsgBox("¡El documento está anulado!", MsgBoxStyle.Exclamation, "Documento Anulado")
            Exit Sub
        End If
        If db1.Rows.Count = 0 Or Db2.Rows.Count > 0 Then Exit Sub
        ReimprimirDoc(lblpedido.Text, ltipo.Text)

    End Sub

    ''' <summary>
    ''' Prints the serial-number sheet for the items. It is refused for voided documents and credit
    ''' notes and needs CheckSeriales to find serials in db1. The client data passed comes straight
    ''' from the form labels.
    ''' </summary>
    Private Sub HojaDeSerialesToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles HojaDeSerialesToolStripMenuItem1.Click

        If lblcliente.Text.ToUpper = "ANULADO" Then
            MsgBox("¡El documento está anulado!", MsgBoxStyle.Exclamation, "Documento Anulado")
            Exit Sub
        End If

        If ltipo.Text = "NCD" Then
            MsgBox("¡Función No permitida para Notas de Credito!", MsgBoxStyle.Exclamation, "Orden de entrega")
            Exit Sub
        End If

        If db1.Rows.Count = 0 Then Exit Sub

        If CheckSeriales(db1) = False Then
            MsgBox("¡No hay seriales en el documento!", MsgBoxStyle.Exclamation, "Error al facturar")
            Exit Sub
        End If

        Dim newDoc As New Facturacion

        newDoc.HojadeSeriales(ldoc.Text, ImpOrde.ToString, tipoOrde.ToString, db1, lblcliente.Text, lblrif.Text,
                                          lbldir.Text, lbltel.Text, lfecha.Text, 0)

    End Sub

    ''' <summary>
    ''' Prints a dispatch guide for the document. It is refused for voided documents, credit notes
    ''' (NCD) and debit notes (NDB), for an empty grid and for a pending return.
    ''' </summary>
    Private Sub OrdenDeEntregaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles OrdenDeEntregaToolStripMenuItem1.Click

        If lblcliente.Text.ToUpper = "ANULADO" Then
            MsgBox("¡El documento está anulado!", MsgBoxStyle.Exclamation, "Documento Anulado")
            Exit Sub
        End If

        If ltipo.Text = "NCD" Then
            MsgBox("¡Función No permitida para Notas de Credito!", MsgBoxStyle.Exclamation, "Orden de entrega")
            Exit Sub
        End If
        If ltipo.Text = "NDB" Then
            MsgBox("¡Función No permitida para Notas de Debito!", MsgBoxStyle.Exclamation, "Orden de entrega")
            Exit Sub
        End If
        If db1.Rows.Count = 0 Or Db2.Rows.Count > 0 Then Exit Sub

        Dim resdispa1 As Short = MsgBox("¿Desea utilizar el ultimo numero de Guía de Despacho?" & vbCrLf & _
                                           "¡Pulse Si, Para Usarlo!" & vbCrLf & _
                                           "¡Pulse No, Crear un Nuevo Numero!", MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                                           "Imprimir Guía de Despacho")

        Dim xllevon As Integer
        ' Yes passes the last guide number in NGuiaDespacho. No passes 0, the option the prompt
        ' labels as creating a new number.
        If resdispa1 = vbYes Then
            xllevon = NGuiaDespacho
        Else
            xllevon = 0
        End If

        Dim newDoc As New Facturacion
        ' The address label is passed for two parameters, and the order number goes through Val,
        ' so non-numeric text becomes 0.
        newDoc.GuiaDespachos(xllevon, tipoguia.ToString, ImpGuia.ToString, db1, lblcliente.Text, lblrif.Text, _
                             lbldir.Text, lbldir.Text, lbltel.Text, ldoc.Text, lfecha.Text, lvence.Text, _
                              lblvendedor.Text, lbltransporte.Text, lblbultos.Text, "", lblmensaje.Text, Val(lblpedido.Text), False)


    End Sub

    ''' <summary>
    ''' Produces a PDF of the document. With digital invoicing the file is downloaded from the
    ''' provider and the handler returns. Otherwise PDFExport creates it locally (third argument
    ''' False), and the confirmation appears only when that call returns True.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles tlpdf.Click
        If db1.Rows.Count = 0 Then Exit Sub
        If lblcliente.Text.ToUpper = "ANULADO" Then
            MsgBox("¡El documento está anulado!", MsgBoxStyle.Exclamation, "Documento Anulado")
            Exit Sub
        End If
        If UsingDigInvoice Then
            PDFDownLoad(ldoc.Text, ltipo.Text)
            Exit Sub
        End If

        If PDFExport(lblpedido.Text, ltipo.Text, False) Then
            MsgBox("Documento PDF Satisfactorio en la Ruta especificada", MsgBoxStyle.Information, "Documento " & ltipo.Text & " " & ldoc.Text & "Satisfactorio")
        End If

    End Sub

    ''' <summary>
    ''' Looks up a client and fills the client labels, returning True on success. The search text is
    ''' trimmed and its dots and dashes are removed, so " 12.345-6 " is searched as "123456". An
    ''' empty input returns False without a lookup.
    ''' </summary>
    Friend Function PagosClienteAqui(ByVal bfind As String, ByVal op As Integer) As Boolean
        'bfind As String = Datos a buscar
        'opcadena  1 = cedula /2 = rif /3 = nombre /0 = todos
        If bfind = "" Then
            Return False
        End If

        Dim cadena As String

        bfind = Replace(Trim(bfind), ".", "")
        bfind = Replace(bfind, "-", "")

        cadena = ObtenerDatosdeClientes(bfind, op)

        Try
            If cadena <> "" Then

                lblextradatos.Text = ""
                ' The lookup returns one pipe-delimited record, and the existing comment lists its
                ' first fields. Fields 6 to 8 are not used here, and field 23 fills the extra-data
                ' label. A record with fewer than 24 fields throws at that index and the catch
                ' returns False, but the labels assigned before it keep their new values.
                Dim resulcadena() As String = Split(cadena, "|")

                '0	IdClientes
                '1	Nombre
                '2	Rif
                '3	Dirección
                '4	Teléfonos
                '5	Email
                '6	Código tarifa asignada al cliente
                '7	nombre de la tarifa
                '8	%Margen de utilidad de la tarifa
                '9	Jurídico/Natural
                '10     Identificador de cliente
                '11     Contribuyente
                lblidcliente.Text = Val(resulcadena(0))
                lblcliente.Text = resulcadena(1)
                lblrif.Text = resulcadena(2)
                lbldir.Text = resulcadena(3)
                lbltel.Text = resulcadena(4)
                lblemail.Text = resulcadena(5)
                ' Fields 9 to 11 are numeric codes converted to display text by the Dev...STR
                ' helpers. Val makes a non-numeric code 0.
                lbljuridica.Text = DevJuridicoSTR(Val(resulcadena(9)))
                lblidentifica.Text = DevIdentificaSTR(Val(resulcadena(10)))
                lblcontribuye.Text = DevContribuyeSTR(Val(resulcadena(11)))
                lblextradatos.Text = resulcadena(23)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Shows the name and RIF of the third party whose id is in lblidterceros. Both labels are
    ''' cleared first, so an id of 0, a non-numeric id, an empty lookup result or any exception
    ''' leaves them blank.
    ''' </summary>
    Public Sub TodoFctToThrid()
        LblNombreTerceros.Text = ""
        LblRifTerceros.Text = ""
        If Val(lblidterceros.Text) = 0 Then
            Exit Sub
        End If

        Dim cadena As String

        Try
            cadena = ObtenerDatosdeClientes(Val(lblidterceros.Text), 0)

            If cadena = "" Then
                Return
            End If

            Dim resulcadena() As String = Split(cadena, "|")

            LblNombreTerceros.Text = resulcadena(1)
            LblRifTerceros.Text = resulcadena(2)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Downloads the digital-invoice PDF to a path chosen in a save dialog and returns True only
    ''' when the provider call succeeds. Exit Function on an empty grid or empty document number
    ''' returns the default False. The document number, type and control number are read from the
    ''' form labels. Cancelling the dialog or any exception returns False.
    ''' </summary>
    Friend Function PDFDownLoad(ByVal ndoc As String, ByVal eltipo As String) As Boolean


        If db1.Rows.Count = 0 Then
            Exit Function
        End If

        Dim RutadeArchivo As String = ""
        'extension pdf o xml en el frmgrid pdf
        If ldoc.Text = "" Then Exit Function
        Dim saveDialog As New SaveFileDialog
        saveDialog.Title = "Descargar Documento en PDF"
        saveDialog.Filter = "Archivo PDF(*.pdf) |*.pdf"
        Try
            If saveDialog.ShowDialog() = DialogResult.OK Then
                RutadeArchivo = saveDialog.FileName
            Else
                Return False
            End If

            Dim TodoCorrecto As Boolean
            Dim app As New FctDigital
            TodoCorrecto = app.Descargar_Documento(ImpFact.ToString, RutadeArchivo, "", ltipo.Text, lctrl.Text, ldoc.Text, "pdf")

            If TodoCorrecto Then
                MsgBox("Documento PDF Descargado Satisfactoriamente en la Ruta (" & RutadeArchivo & ")", MsgBoxStyle.Information, "Documento " & ldoc.Text & " Satisfactorio")
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Works the same way as PDFDownLoad but requests the "xml" format from Descargar_Documento.
    ''' </summary>
    Friend Function XMLDownLoad(ByVal ndoc As String, ByVal eltipo As String) As Boolean

        If db1.Rows.Count = 0 Then
            Exit Function
        End If

        Dim RutadeArchivo As String = ""
        'extension pdf o xml en el frmgrid pdf
        If ldoc.Text = "" Then Exit Function
        Dim saveDialog As New SaveFileDialog
        saveDialog.Title = "Descargar Documento en XML"
        saveDialog.Filter = "Archivo PDF(*.xml) |*.xml"
        Try
            If saveDialog.ShowDialog() = DialogResult.OK Then
                RutadeArchivo = saveDialog.FileName
            Else
                Return False
            End If

            Dim TodoCorrecto As Boolean
            Dim app As New FctDigital
            TodoCorrecto = app.Descargar_Documento(ImpFact.ToString, RutadeArchivo, "", ltipo.Text, lctrl.Text, ldoc.Text, "xml")

            If TodoCorrecto Then
                MsgBox("Documento XML Descargado Satisfactoriamente en la Ruta (" & RutadeArchivo & ")", MsgBoxStyle.Information, "Documento " & ldoc.Text & " Satisfactorio")
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' The XML download exists only with digital invoicing; without it the user gets a
    ''' not-available message.
    ''' </summary>
    Private Sub Tlxml_Click(sender As Object, e As EventArgs) Handles tlxml.Click
        If db1.Rows.Count = 0 Then Exit Sub
        If lblcliente.Text.ToUpper = "ANULADO" Then
            MsgBox("¡El documento ya está anulado!", MsgBoxStyle.Exclamation, "Documento Anulado previamente")
            Exit Sub
        End If
        If UsingDigInvoice = False Then
            MsgBox("¡Proceso No Disponible!", MsgBoxStyle.Exclamation, "No Disponible")
            Exit Sub
        End If
        XMLDownLoad(ldoc.Text, ltipo.Text)

    End Sub

    ''' <summary>
    ''' Emails the document to the client address in lblemail, which must not be empty. With digital
    ''' invoicing the provider sends it and reports success or failure. Otherwise PDFExport with
    ''' True writes the file locally, and the email form opens only if the file exists.
    ''' </summary>
    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        If db1.Rows.Count = 0 Then Exit Sub
        If lblcliente.Text.ToUpper = "ANULADO" Then
            MsgBox("¡El documento ya está anulado!", MsgBoxStyle.Exclamation, "Documento Anulado previamente")
            Exit Sub
        End If
        If lblemail.Text = "" Then
            MsgBox("¡El Cliente no tiene un correo definido!", MsgBoxStyle.Exclamation, "Sin Correo especificado")
            Exit Sub
        End If

        If UsingDigInvoice Then
            Dim app As New FctDigital
            If app.EnvairDocumentoDigEmail(ImpFact.ToString, ltipo.Text, ldoc.Text, lctrl.Text, lblemail.Text, "") Then
                MsgBox("Documento enviado Satisfactoriamente", MsgBoxStyle.Information, "Procesado satisfactoriamente")
            Else
                MsgBox("Imposible enviar este archivo", MsgBoxStyle.Exclamation, "Error al procesar el envío")
            End If
            Exit Sub
        End If

        Dim exportar As Boolean = PDFExport(lblpedido.Text, ltipo.Text, True)
        If exportar = True Then
            ' The expected file name joins RutaLocal, type and order: with RutaLocal "C:\Tmp\",
            ' type FCT and order 125 it is "C:\Tmp\FCT125.pdf". That path fills the attachment
            ' box, and the other boxes get a subject and a body with the company name, RIF and
            ' phone.
            If My.Computer.FileSystem.FileExists(RutaLocal.ToString & ltipo.Text & lblpedido.Text & ".pdf") Then
                enviarcorreo.TextBox1.Text = NombreEmpresa.ToString & "Le ha enviado el Documento " & ltipo.Text & " " & ldoc.Text & " "
                enviarcorreo.TextBox2.Text = RutaLocal.ToString & ltipo.Text & lblpedido.Text & ".pdf"
                enviarcorreo.TextBox3.Text = NombreEmpresa.ToString & "Le ha enviado el Documento " & ltipo.Text & " " & ldoc.Text & " " & vbCrLf & _
                RifEmpresa.ToString & vbCrLf & TelEmpresa.ToString & vbCrLf
                enviarcorreo.txtrecip.Focus()
                enviarcorreo.ShowDialog()
            Else
                MsgBox("Imposible enviar este archivo", MsgBoxStyle.Exclamation, "No Encontrado")
            End If
        Else
            MsgBox("¡Imposible enviar el documento!", MsgBoxStyle.Exclamation, "Enviar Documento")
        End If
    End Sub

    ''' <summary>
    ''' Queries the document status from the digital-invoice provider. Without digital invoicing
    ''' nothing is queried and a message says so.
    ''' </summary>
    Private Sub ToolStripButton1_Click_1(sender As Object, e As EventArgs) Handles tlstatus.Click
        If db1.Rows.Count = 0 Then Exit Sub
        If lblcliente.Text.ToUpper = "ANULADO" Then
            MsgBox("¡El documento ya está anulado!", MsgBoxStyle.Exclamation, "Documento Anulado previamente")
            Exit Sub
        End If
        If UsingDigInvoice Then
            Dim app As New FctDigital
            app.EstadoDocumento(ImpFact.ToString, ldoc.Text, ltipo.Text)
            Exit Sub
        End If
        MsgBox("¡Proceso no definido en este momento!", MsgBoxStyle.Exclamation, "No procesado")
    End Sub


    ''' <summary>
    ''' Rebuilds the totals tooltip each time the pointer hovers. Each line is added only when its
    ''' amount is positive (via Val), so zero tax bands and a zero IGTF base are left out. Amounts
    ''' are formatted with DecTot decimals.
    ''' </summary>
    Private Sub LinkLabel1_MouseHover(sender As Object, e As EventArgs) Handles LinkLabel1.MouseHover
        Dim ss As New System.Text.StringBuilder
        If Val(lbltotalarticulos.Text) > 0 Then ss.Append("Total Articulos en documento " & My_Formati(CDbl(lbltotalarticulos.Text), DecTot, 0) & vbCrLf)
        If Val(lbltotalarticulos.Text) > 0 Then ss.Append("Total Renglones " & lblrenglon.Text & vbCrLf)
        ss.Append("Descuentos por Productos (" & lbldespro.Text & ") " & Mone.ToString & " " & My_Formati(CDbl(lbldesprotot.Text), DecTot, 0) & vbCrLf)
        ss.Append("Sub Total " & Mone.ToString & " " & My_Formati(CDbl(LBLSUBtotal.Text), DecTot, 0) & vbCrLf)
        ' With prices in a second currency, the subtotal is converted with PriceInDifMoneyDownS
        ' using the exchange rate in lbltasacambio1. A non-numeric rate makes CDbl throw.
        If PvpEnOtraMOneda Then ss.Append("Sub Total en " & Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(CDbl(LBLSUBtotal.Text), CDbl(lbltasacambio1.Text)), DecTot, 1) & vbCrLf)

        ' Each of the three rate bands shows its base and its tax, with the rate padded to two
        ' digits by Format, so a rate of 8 shows as "08". The fourth tax category shows only a
        ' total.
        If Val(lblb1.Text) > 0 Then ss.Append("Base imp. a " & Format(Iva1, "00") & " % " & Mone.ToString & " " & My_Formati(CDbl(lblb1.Text), DecTot, 0) & vbCrLf)
        If Val(lblb1.Text) > 0 Then ss.Append(IVApais.ToString & "  " & Format(Iva1, "00") & " % " & Mone.ToString & " " & My_Formati(CDbl(lbli1.Text), DecTot, 1) & vbCrLf)

        If Val(lblb2.Text) > 0 Then ss.Append("Base imp. a " & Format(Iva2, "00") & " % " & Mone.ToString & " " & My_Formati(CDbl(lblb2.Text), DecTot, 1) & vbCrLf)
        If Val(lblb2.Text) > 0 Then ss.Append(IVApais.ToString & "  " & Format(Iva2, "00") & " % " & Mone.ToString & " " & My_Formati(CDbl(lbli2.Text), DecTot, 1) & vbCrLf)

        If Val(lblb3.Text) > 0 Then ss.Append("Base imp. a " & Format(Iva3, "00") & " % " & Mone.ToString & " " & My_Formati(CDbl(lblb3.Text), DecTot, 1) & vbCrLf)
        If Val(lblb3.Text) > 0 Then ss.Append(IVApais.ToString & "  " & Format(Iva3, "00") & " % " & Mone.ToString & " " & My_Formati(CDbl(lbli3.Text), DecTot, 1) & vbCrLf)

        If Val(lblb4.Text) > 0 Then ss.Append("Total " & DevTaxNameSTR(4) & " % " & Mone.ToString & " " & My_Formati(CDbl(lblb4.Text), DecTot, 1) & vbCrLf)

        If Val(lblex.Text) > 0 Then ss.Append("Exento      " & Mone.ToString & " " & My_Formati(CDbl(lblex.Text), DecTot, 0) & vbCrLf)

        If Val(lbligtf.Text) > 0 Then ss.Append("B.i IGTF 3% " & Mone.ToString & " " & My_Formati(CDbl(lbligtf.Text), DecTot, 0) & vbCrLf)
        ' The IGTF amount is computed from the base label by DevCalculoTotalIGTF, not read from a
        ' label.
        If Val(lbligtf.Text) > 0 Then ss.Append("IGTF " & Mone.ToString & " " & My_Formati(DevCalculoTotalIGTF(CDbl(lbligtf.Text)), DecTot, 1) & vbCrLf)

        ss.Append("Total en " & Mone.ToString & " " & lblTotalVenta.Text & vbCrLf)
        If PvpEnOtraMOneda Then ss.Append("Total en " & Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(CDbl(lblTotalVenta.Text), CDbl(lbltasacambio1.Text)), DecTot, 1) & vbCrLf)
        ' When the billing currency label differs from the base currency, it is shown. If it is
        ' Monex1, the total stored in lblhidemone is shown as well.
        If lblmoneda.Text <> Mone.ToString Then
            ss.Append("Moneda Para Facturar " & lblmoneda.Text & vbCrLf)
            If lblmoneda.Text = Monex1.ToString Then ss.Append("Total en " & lblmoneda.Text & "  " & lblhidemone.Text & vbCrLf)
        End If

        tpl1.SetToolTip(LinkLabel1, ss.ToString)
        tpl1.ToolTipTitle = "Detalle de Totales y Monedas"
        tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub


End Class
