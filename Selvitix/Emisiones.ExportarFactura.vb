' Exports the displayed sales document to a tab-separated text file with an .xls extension, and
' starts the void and return flows on the emissions form. ExportarFacturita reads the form's
' labels and hands them to ExportFactura, which writes the header, lines and totals through file
' number 1. The void handler runs a chain of guards before PrepararAnulacionPrimero switches the
' form into void mode. The full and single-line return handlers add lines through AgregaraNota,
' then recompute totals and payments. DevDeudaPagoYMasCliente queries a customer's debt through
' the shared MySQL connection objects.
Imports MySql.Data.MySqlClient

Partial Public Class Emisiones
    Inherits System.Windows.Forms.Form

    Friend Function ExportarFacturita(ByVal nfile As String, ByVal ndoc As String) As Boolean
        Try
            Dim cfp As Boolean
            ' Any condition other than "Contado" (case-insensitive) counts as credit, so "contado"
            ' gives False and "Crédito" gives True.
            If UCase(lcondicion.Text) = UCase("Contado") Then cfp = False Else cfp = True
            ' ndoc becomes the document type, which picks the title and file prefix, and ldoc.Text
            ' becomes the number. Numeric labels go into Double parameters, so a non-numeric label
            ' or pedido text throws here and the Catch returns False.
            If ExportFactura(ndoc, ldoc.Text, nfile, "", db1, LBLSUBtotal.Text, lblTotalVenta.Text, lblPorcenDescGlogalFCT.Text, lbldesc.Text, lblprr.Text, lblrecarga.Text, cfp, lblcliente.Text, lblrif.Text, lbldir.Text, lbltel.Text, lfecha.Text, lvence.Text, lblvendedor.Text, lbltransporte.Text, lblpedido.Text, lafec.Text, ldateafec.Text, 0, lblmensaje.Text, CInt(lblpedido.Text), lblb1.Text, lblb2.Text, lblb3.Text, lblex.Text, lbli1.Text, lbli2.Text, lbli3.Text, lblmoneda.Text) = True Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds the output name as nfile &amp; etipo &amp; " " &amp; nrft &amp; ".xls", so nfile
    ''' "out\", etipo "FCT" and nrft "00123" give "out\FCT 00123.xls". Obji is expected to hold the
    ''' detail DataGridView.
    ''' </summary>
    Function ExportFactura(ByVal etipo As String, ByVal nrft As String, ByVal nfile As String, ByVal det_Pago As String, ByVal Obji As Object,
    ByVal SubTotal As Double, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean,
    ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String,
    ByVal Nrodocafect As String, ByVal Fechafect As String, ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer,
    ByVal b1a As Double, ByVal b2a As Double, ByVal b3a As Double, ByVal bea As Double, ByVal i1a As Double, ByVal i2a As Double,
    ByVal i3a As Double, ByVal MoneD As String, Optional ByVal VeroImprimir As Boolean = False) As Boolean
        Dim D1 As DataGridView
        ' The cast sits outside the Try, so a non-grid object raises to the caller instead of
        ' returning False; ExportarFacturita's own Try catches it.
        D1 = Obji
        Try
            ' File number 1 is fixed and Output mode overwrites an existing file, so both exit
            ' paths must close it before another export can reuse the number.
            FileOpen(1, nfile & etipo & " " & nrft & ".xls", OpenMode.Output)

            PrintLine(1, NombreEmpresa.ToString())
            PrintLine(1, IDpais.ToString & ": " & RifEmpresa.ToString())
            PrintLine(1, DirEmpresa.ToString())
            PrintLine(1, TelEmpresa.ToString())
            PrintLine(1, "")


            Dim Trad As String = "Factura "
            ' An unrecognised type keeps the default "Factura " title.
            Select Case etipo
                Case "FCT"
                    Trad = "Factura "
                Case "NCD"
                    Trad = "Nota de Credito "
                Case "NDB"
                    Trad = "Nota de Débito "
                Case "NTE"
                    Trad = "Nota de Entrega "
            End Select

            PrintLine(1, Trad & vbTab & nrft)
            PrintLine(1, "Fecha: " & vbTab & FechaEmite)

            ' Credit and debit notes print the invoice they affect; every other type prints the
            ' payment condition and due date instead.
            If etipo = "NCD" Or etipo = "NDB" Then
                PrintLine(1, Trad & "Vinculada a la Factura " & Nrodocafect & ", de Fecha: " & Fechafect)
            Else
                If Cond_pago = True Then
                    PrintLine(1, "Condición de Pago: CREDITO" & ",   " & "Vence: " & FechaVence)
                Else
                    PrintLine(1, "Condición de Pago: CONTADO" & ",   " & "Vence: " & FechaVence)
                End If
            End If

            PrintLine(1, "Cliente" & vbTab & clinti)
            PrintLine(1, IDpais.ToString & vbTab & cii)
            PrintLine(1, "Teléfono:" & vbTab & tili)
            ' The salesperson name is cut to its first 25 characters.
            PrintLine(1, "Vendedor:" & vbTab & Microsoft.VisualBasic.Left(vendedor, 25))
            PrintLine(1, "Dirección:" & vbTab & diri)
            PrintLine(1, "Transporte #: " & vbTab & Transporte)

            PrintLine(1, "")
            PrintLine(1, "Cantidad" & vbTab & "Código" & vbTab & "Descripción" & vbTab & "Garantía" & vbTab & "Precio " & MoneD & vbTab & "Sub Total " & MoneD & vbTab & IVApais.ToString)

            ' Grid columns are read as 0 quantity, 1 code, 2 description, 7 warranty, 3 price and
            ' 4 line subtotal, matching the header order above.
            For i = 0 To D1.RowCount - 1
                Dim TA As String
                ' Column 5 holds a tax name; it is matched against the three configured tax names
                ' to print the rate, and anything unmatched is marked "(E)" as exempt.
                If D1.Item(5, i).Value = DevTaxNameSTR(1) Then
                    TA = Iva1
                ElseIf D1.Item(5, i).Value = DevTaxNameSTR(2) Then
                    TA = Iva2
                ElseIf D1.Item(5, i).Value = DevTaxNameSTR(3) Then
                    TA = Iva3
                Else
                    TA = "(E)"
                End If

                ' Each price is converted with LTmonedaCH using the form's exchange-rate label and
                ' MoneD before formatting, so 1234.5 prints as "1,234.50" under a culture with
                ' comma grouping.
                PrintLine(1, D1.Item(0, i).Value & vbTab & D1.Item(1, i).Value & vbTab & D1.Item(2, i).Value & vbTab & D1.Item(7, i).Value & vbTab & Format(LTmonedaCH(lblvtasaCambioX.Text, D1.Item(3, i).Value, MoneD), "#,##0.00") & vbTab & Format(LTmonedaCH(lblvtasaCambioX.Text, D1.Item(4, i).Value, MoneD), "#,##0.00") & vbTab & TA)
            Next

            PrintLine(1, "")

            ' The totals block converts every amount the same way as the lines; each of the three
            ' tax brackets prints its taxable base followed by its tax.
            PrintLine(1, "SUB TOTAL " & vbTab & Format(LTmonedaCH(lblvtasaCambioX.Text, SubTotal, MoneD), "#,##0.00"))
            PrintLine(1, "DESCUENTOS " & prdes & " % " & vbTab & Format(LTmonedaCH(lblvtasaCambioX.Text, Tot_Desc, MoneD), "#,##0.00"))
            PrintLine(1, "RECARGOS " & prRec & " % " & vbTab & Format(LTmonedaCH(lblvtasaCambioX.Text, Tot_Recargo, MoneD), "#,##0.00"))
            PrintLine(1, "TOTAL EXENTO " & vbTab & Format(LTmonedaCH(lblvtasaCambioX.Text, bea, MoneD), "#,##0.00"))
            PrintLine(1, "Base Imponible " & Iva1 & vbTab & Format(LTmonedaCH(lblvtasaCambioX.Text, b1a, MoneD), "#,##0.00"))
            PrintLine(1, IVApais.ToString & " " & Iva1 & vbTab & Format(LTmonedaCH(lblvtasaCambioX.Text, i1a, MoneD), "#,##0.00"))
            PrintLine(1, "Base Imponible " & Iva2 & vbTab & Format(LTmonedaCH(lblvtasaCambioX.Text, b2a, MoneD), "#,##0.00"))
            PrintLine(1, IVApais.ToString & " " & Iva2 & vbTab & Format(LTmonedaCH(lblvtasaCambioX.Text, i2a, MoneD), "#,##0.00"))
            PrintLine(1, "Base Imponible " & Iva3 & vbTab & Format(LTmonedaCH(lblvtasaCambioX.Text, b3a, MoneD), "#,##0.00"))
            PrintLine(1, IVApais.ToString & " " & Iva3 & vbTab & Format(LTmonedaCH(lblvtasaCambioX.Text, i3a, MoneD), "#,##0.00"))
            PrintLine(1, "TOTAL " & MoneD & vbTab & Format(LTmonedaCH(lblvtasaCambioX.Text, MontoApagar, MoneD), "#,##0.00"))

            ' The amount in words is produced from the converted total, so it agrees with the
            ' TOTAL line.
            PrintLine(1, "Son " & MoneD & " " & Num2Text(LTmonedaCH(lblvtasaCambioX.Text, MontoApagar, MoneD)))
            FileClose(1)
            Return True
        Catch ex As Exception
            ' Closing here releases file number 1 after a write error.
            FileClose(1)
            Return False
        End Try
    End Function

    Private Sub AnularDocumentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnularDocumentoToolStripMenuItem.Click

        ' Guards run in order: operator on shift, already voided, already processed,
        ' pre-reconversion period, document type, and returns already applied.
        If VerificarOperadoresEnTurno() = False Then Exit Sub

        If lblcliente.Text.ToUpper = "ANULADO" Then
            MsgBox("¡El documento ya está anulado!", MsgBoxStyle.Exclamation, "Documento Anulado previamente")
            Exit Sub
        End If

        ' The first 19 characters of the phone label's Tag mark a document that was already
        ' invoiced from this one.
        If Microsoft.VisualBasic.Left(lbltel.Tag, 19) = "DOCUMENTO PROCESADO" Then
            MsgBox("¡El documento ya fue Facturado, No se puede anular!", MsgBoxStyle.Exclamation, "Documento Procesado")
            Exit Sub
        End If

        ' Country code 862 combined with the reconverted view blocks changes to documents from
        ' before the monetary reconversion.
        If MyCodeCountry = 862 And MostrarReconvertido = True Then
            MsgBox("¡El documento actual no puede ser modificado ya que pertenece al periodo antes de la reconversión!", MsgBoxStyle.Exclamation, "Reconversión monetaria del 01 de Octubre del 2021")
            Exit Sub
        End If

        Dim legal As Boolean = False
        If ltipo.Text = "FCT" Or ltipo.Text = "NDB" Or ltipo.Text = "NCD" Or ltipo.Text = "NTE" Then legal = True
        If legal = False Then
            MsgBox("¡No válido para este documento!", MsgBoxStyle.Exclamation, "Imposible anular")
            Exit Sub
        End If

        ' When the returned quantity equals the document's total articles, everything has been
        ' returned and nothing remains to void.
        If CDbl(lblqtydevuelto.Text) = CDbl(lbltotalarticulos1.Text) Then
            MsgBox("¡Este documento presenta una Devolución aplicada o en proceso!", MsgBoxStyle.Exclamation, "Documento con Devolución o Ajuste aplicado")
            Exit Sub
        End If
        MsgBox("¡La anulación solo afecta los datos del sistema, no los equipos fiscales, Si anula este documento No podrá Revertirse!", MsgBoxStyle.Critical, "Anular Documento N. " & ldoc.Text)

        If ltipo.Text = "NCD" Then MsgBox("¡Anular una nota de Crédito no afecta los productos, ni la factura original ya que esta fue afectada con este documento!", MsgBoxStyle.Exclamation, "Aclaratoria Importante")

        ' After Legaliza, the user must confirm and pass the Seguro check (permission 59); Seguro
        ' reports its result through HrespA.
        If Legaliza() = False Then Exit Sub
        Dim Preg As Short = MsgBox("¿Confirme la Anulación del Documento (" & ltipo.Text & ") " & ldoc.Text & " en el Sistema?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Anular Documento Nro. " & ldoc.Text)
        If Preg = vbNo Then Exit Sub

        Seguro(59, "Anular Documento (" & ltipo.Text & ") " & ldoc.Text & " " & lblcliente.Text)
        If HrespA = False Then Exit Sub

        ' Nothing is written to the database here; voiding continues through the form's apply
        ' button once the note is prepared.
        PrepararAnulacionPrimero()


    End Sub

    ''' <summary>
    ''' Loads every line into the note, recomputes totals, moves to the second tab and relabels it
    ''' for voiding. It then disables both grids and the full-return and adjustment buttons so the
    ''' void's contents cannot be edited.
    ''' </summary>
    Public Sub PrepararAnulacionPrimero()

        AgregaraNota(0, 0, True)
        AutosumaEmisiones()
        TabControl1.SelectTab(1)
        ' Val keeps only the leading number, so "00125" becomes "125".
        LblPedidoE.Text = CStr(Val(lblpedido.Text))
        btnAplicar.Text = "Procesar Anulación"
        Label11.Text = "Total Anulación por  Documento"

        TabPage2.Text = "Anulaciones - Detalles"
        TabPage4.Text = "Medios de Devolución por Anulación"

        SumaPagos()
        tlallncd.Enabled = False
        tlncadjust.Enabled = False
        db1.Enabled = False
        Db2.Enabled = False

    End Sub

    ''' <summary>
    ''' Covers the form with the Plock panel and disables the menus, tabs and toolbar while true;
    ''' false restores them. Refresh repaints at once instead of waiting for the message loop.
    ''' </summary>
    Private Sub BloquearPantalla(ByVal truep As Boolean)

        If truep = True Then
            ' The wait message is set only when locking; unlocking leaves the old text on the
            ' hidden panel.
            lbllinka.Text = "Espere mientras se Imprime la Nota de Crédito"

            Plock.Dock = DockStyle.Fill
            MenuStrip1.Enabled = False
            TabControl1.Enabled = False
            ToolStrip1.Enabled = False

        Else
            Plock.Dock = DockStyle.None
            MenuStrip1.Enabled = True
            TabControl1.Enabled = True
            ToolStrip1.Enabled = True
        End If
        Plock.Visible = truep
        Refresh()
    End Sub

    ''' <summary>
    ''' Returns "debt|paid|currency code". It gives "0|0|0" for id 0, a failed connection, no
    ''' matching row or any query error. It uses the shared MyData, MyCommand, MyAdapter and CoN
    ''' objects.
    ''' </summary>
    Private Function DevDeudaPagoYMasCliente(ByVal bfind As Integer) As String
        If bfind = 0 Then
            Return "0|0|0"
        End If

        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return "0|0|0"
        End If
        Dim datosA0 As String = "0|0|0"
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select ltotaldeuda,ltotalpagado,lmonedeuda from deudacustomerlist where lyo=" & bfind
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                ' Val reads the currency code as a number; a non-numeric value becomes 0 and skips
                ' conversion.
                Dim MyCodeMonedaDeuda As Byte = Val(MyData.Rows(0)("lmonedeuda").ToString)
                Dim totaldeuda As Double = 0
                Dim totalpagado As Double = 0
                If IsNumeric(MyData.Rows(0)("ltotaldeuda").ToString) = True Then totaldeuda = CDbl(MyData.Rows(0)("ltotaldeuda").ToString)
                If IsNumeric(MyData.Rows(0)("ltotalpagado").ToString) = True Then totalpagado = CDbl(MyData.Rows(0)("ltotalpagado").ToString)
                ' Amounts are converted at the collection rate only when the debt has a currency
                ' code and foreign-currency accounts are enabled.
                If MyCodeMonedaDeuda > 0 Then
                    Dim Tasita = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
                    If CuentasEnDivisasShort > 0 Then
                        'como la moneda de cobro es diferente a la de simbolo '$'
                        totaldeuda = PriceInDifMoneyUPS(totaldeuda, Tasita)
                        totalpagado = PriceInDifMoneyUPS(totalpagado, Tasita)
                    End If
                End If

                ' Debt 150.5, paid 100 and currency 1 give "150.5|100|1"; the decimal separator
                ' follows the current culture.
                datosA0 = totaldeuda & "|" & totalpagado & "|" & MyCodeMonedaDeuda
            End If

            CN_Close(CoN)
            Return datosA0

        Catch ex As Exception
            CN_Close(CoN)
            Return "0|0|0"
        End Try
    End Function

    ''' <summary>
    ''' A full return is refused once any quantity has been returned, because the document has
    ''' already been partly altered.
    ''' </summary>
    Private Sub button2_Click(sender As Object, e As EventArgs) Handles tlallncd.Click
        If Legaliza() = False Then Exit Sub
        If lblcliente.Text.ToUpper = "ANULADO" Then
            MsgBox("¡El documento está anulado!", MsgBoxStyle.Exclamation, "Documento Anulado previamente")
            Exit Sub
        End If

        If CDbl(lblqtydevuelto.Text) = CDbl(lbltotalarticulos1.Text) Then
            MsgBox("¡Este documento presenta una Devolución aplicada o en proceso!", MsgBoxStyle.Exclamation, "Documento con Devolución o Ajuste aplicado")
            Exit Sub
        ElseIf CDbl(lblqtydevuelto.Text) > 0 Then
            MsgBox("¡Este documento presenta una Devolución parcial aplicada o en proceso!", MsgBoxStyle.Exclamation, "Documento con Devolución o Ajuste aplicado")
            MsgBox("¡No puede aplicar una devolución completa, considerando que ya fue alterada parcialmente!", MsgBoxStyle.Exclamation, "Documento con Devolución o Ajuste aplicado")
            Exit Sub
        End If

        ' Returns quietly when the detail grid is empty, and only invoices (FCT) load all lines
        ' and their payments.
        If db1.Rows.Count = 0 Then Exit Sub

        If ltipo.Text = "FCT" Then
            AgregaraNota(0, 0, True)
            AutosumaEmisiones()
            TabControl1.SelectTab(1)

            CargarPagos(CInt(Val(LblPedidoE.Text)), DevTipoDocumentoSoloPagosByte(ltipo.Text))
            SumaPagos()
        End If


    End Sub

    ''' <summary>
    ''' Returns part or all of the selected row Slrow1. Column 30 holds the quantity already placed
    ''' in the note, so 5 sold with 2 added leaves 3 to return.
    ''' </summary>
    Private Sub btndevol_Click(sender As Object, e As EventArgs) Handles btndevol.Click
        If lblcliente.Text.ToUpper = "ANULADO" Then
            MsgBox("¡El documento está anulado!", MsgBoxStyle.Exclamation, "Documento Anulado")
            Exit Sub
        End If

        If Not IsNumeric(db1.Item(0, Slrow1).Value) Then Exit Sub
        ' A blank or non-numeric column 30 is written back as 0 so later reads see a number.
        If Not IsNumeric(db1.Item(30, Slrow1).Value) Then db1.Item(30, Slrow1).Value = 0
        Dim cantidadayaagregada As Double = CDbl(db1.Item(30, Slrow1).Value)
        Dim cantregresa As Double = CDbl(db1.Item(0, Slrow1).Value)
        cantregresa -= cantidadayaagregada
        Dim F1 As Double
        If cantregresa = 0 Then
            MsgBox("¡El documento actual no tiene existencias disponibles para devolver, ya que presenta una devolución aplicada o en proceso!", MsgBoxStyle.Exclamation, "Devolución aplicada o en proceso")
        ElseIf cantregresa = 1 And db1.Item(6, Slrow1).Value = DevUniMedidaStr(0) Then
            F1 = 1
            AgregaraNota(Slrow1, F1, False)
            AutosumaEmisiones()
            CargarPagos(CInt(Val(LblPedidoE.Text)), DevTipoDocumentoSoloPagosByte(ltipo.Text))
            SumaPagos()
        Else
            empaque.myWay(1)
            empaque.txtexistencia.Text = 1

            If cantregresa < 1 Then empaque.txtexistencia.Text = cantregresa
            ' The dialog receives the row index through its Tag.
            empaque.txtexistencia.Tag = Slrow1
            empaque.Text = "Devolver"
            empaque.ShowDialog()
        End If

    End Sub

End Class
