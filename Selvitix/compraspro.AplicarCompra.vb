' Applies a purchase document held in the DbProductos grid to the database, one row at a time. For
' an ordinary purchase each row first rewrites the product's supplier, tax, costs and five price
' and percentage pairs in the productos table, then, unless PreAplicado is set, brings the stock
' in through Stock, registers lots, saves a label line and logs the inventory change. When the
' document type maps to code 1, the row is handled as a credit note instead: the product table is
' left untouched, stock moves the opposite way and lots are removed. Column 56 of each row records
' the outcome ("OK" or "NO") and is what lets a repeated call skip rows whose stock has already
' moved.
Imports MySql.Data.MySqlClient
Partial Public Class compraspro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when no row failed. A failed update or stock movement returns False after
    ''' a warning, and any exception returns False after showing the error.
    ''' </summary>
    Public Function APlicarTe() As Boolean
        Try
            ' Accumulates failures across every row and is never reset inside the loop, so one
            ' failed row makes the whole result False.
            Dim ContouError As Integer
            Dim Cstk As New Stock
            Dim i As Integer
            Dim ivap As Double
            ' The maximum is the row count, but Value is set to the zero-based index, so the bar
            ' stops one step short of full before being reset to 0.
            pb1.Maximum = DbProductos.Rows.Count
            For i = 0 To DbProductos.Rows.Count - 1
                ' Reset for each row so the previous row's tax value never carries over.
                ivap = 0
                If LoDevAmbitoINT(cmbambito.Text) = 1 Or IsContribuyente = False Then
                    'inc iva y apl iva
                    ivap = DevTaxNowValorDbl(DbProductos.Item(23, i).Value)
                Else
                    'solo aplica iva
                    ivap = 0
                End If
                ' ob stays True for an ordinary purchase; document type code 1 switches the row to
                ' the credit-note branch below.
                Dim ob As Boolean = True
                If TipoDocCompraGastosINT(cmbtipodoc.Text) = 1 Then
                    ob = False
                End If
                If ob = True Then
                    'compras con documento
                    'aqui se aplica la compra
                    If DbProductos.Item(33, i).Value = "" Then
                        'ERROR SIN IVA
                        DbProductos.Item(33, i).Value = DevTaxNameSTR(1)
                    End If
                    ' Extra costs are the label amount plus the row's tax value. For example, if
                    ' lblpr1 reads 5 and the tax lookup returned 13, pgas is 18; when ivap is 0 it
                    ' is just the label amount.
                    Dim pgas As Double = CDbl(lblpr1.Text) + ivap
                    Dim pdes As Double = CDbl(lblpr2.Text)
                    ' The real cost is derived from columns 7, 22 and 35 and saved as pcostoreal,
                    ' while pcosto takes column 9 as it stands.
                    Dim pcosreal As Double = CalcularCostoReal(CDbl(DbProductos.Item(7, i).Value), CDbl(DbProductos.Item(22, i).Value), CDbl(DbProductos.Item(35, i).Value))

                    ' This update runs even when PreAplicado is set, so costs and prices are
                    ' refreshed without moving stock again. ptasac takes the internal exchange
                    ' rate of the currency whose id is in lblmonedasem. If the update fails, the
                    ' row counts as an error and its stock is not touched.
                    If CrearVarios("UPDATE productos SET pproid='" & Val(txtidprov.Text) & "',pproveedor='" & MySqlHelper.EscapeString(txtprov.Text) & "',piva=" & DevTaxNameINT(DbProductos.Item(33, i).Value) & ",pcosto=" & PrepararMontosDBLparaDB(CDbl(DbProductos.Item(9, i).Value)) & ",pcostoreal=" & PrepararMontosDBLparaDB(pcosreal) & ",pgastos=" & PrepararMontosDBLparaDB(pgas) & ",pdesc1=" & PrepararMontosDBLparaDB(pdes) & ",pventa1=" & PrepararMontosDBLparaDB(CDbl(DbProductos.Item(10, i).Value)) & ",pporc1=" & PrepararMontosDBLparaDB(CDbl(DbProductos.Item(11, i).Value)) & ",pventa2=" & PrepararMontosDBLparaDB(CDbl(DbProductos.Item(12, i).Value)) & ",pporc2=" & PrepararMontosDBLparaDB(CDbl(DbProductos.Item(13, i).Value)) & ",pventa3=" & PrepararMontosDBLparaDB(CDbl(DbProductos.Item(14, i).Value)) & ",pporc3=" & PrepararMontosDBLparaDB(CDbl(DbProductos.Item(15, i).Value)) & ",pventa4=" & PrepararMontosDBLparaDB(CDbl(DbProductos.Item(16, i).Value)) & ",pporc4=" & PrepararMontosDBLparaDB(CDbl(DbProductos.Item(17, i).Value)) & ",pventa5=" & PrepararMontosDBLparaDB(CDbl(DbProductos.Item(18, i).Value)) & ",pporc5=" & PrepararMontosDBLparaDB(CDbl(DbProductos.Item(19, i).Value)) & ",ptasac=" & PrepararMontosDBLparaDB(DevMonedaValorcambioInternaDBL(DevMonedaSTR(Val(lblmonedasem.Text)))) & " WHERE pcode='" & MySqlHelper.EscapeString(DbProductos.Item(2, i).Value & "") & "';", 0) = True Then
                        ' With PreAplicado set, purchase rows get only the product update above:
                        ' no stock movement, label or inventory log.
                        If PreAplicado = False Then
                            ' Rows already marked "OK" are skipped, so a retry after a partial
                            ' failure only moves stock for rows still pending.
                            If DbProductos.Item(56, i).Value <> "OK" Then
                                ' Direction 0 brings stock in; the credit-note branch passes 1.
                                ' The description keeps only the first 40 characters of the
                                ' supplier name.
                                If Cstk.Set_IncluirExcluirExistProducts(DbProductos.Item(2, i).Value, CDbl(DbProductos.Item(1, i).Value), CDbl(DbProductos.Item(35, i).Value), CDbl(DbProductos.Item(6, i).Value), CDbl(DbProductos.Item(28, i).Value), CDbl(DbProductos.Item(29, i).Value), CDbl(DbProductos.Item(30, i).Value), CDbl(DbProductos.Item(31, i).Value), CDbl(DbProductos.Item(48, i).Value), CDbl(DbProductos.Item(49, i).Value), CDbl(DbProductos.Item(50, i).Value), CDbl(DbProductos.Item(51, i).Value), CDbl(DbProductos.Item(52, i).Value), CDbl(DbProductos.Item(53, i).Value), CDbl(DbProductos.Item(54, i).Value), "Compra a: " & Microsoft.VisualBasic.Left(txtprov.Text, 40), txtnumfac.Text, 0, Val(lblcompran.Text)) = True Then

                                    ' The line is marked "OK" as soon as the stock movement
                                    ' succeeds, so a later step that throws does not leave it
                                    ' pending and a retry never repeats the movement.
                                    DbProductos.Item(56, i).Value = "OK"
                                    'cfg lotes
                                    System.Threading.Thread.Sleep(50)
                                    ' A lot is registered only when both column 37 and column 38
                                    ' are filled; if either is empty, the stock still moves but no
                                    ' lot is recorded.
                                    If DbProductos.Item(37, i).Value <> "" And DbProductos.Item(38, i).Value <> "" Then
                                        'agrega lotes
                                        Cstk.Set_AddIrrlevantLotes(DbProductos.Item(2, i).Value, DbProductos.Item(37, i).Value, DbProductos.Item(38, i).Value, CDbl(DbProductos.Item(35, i).Value), CDbl(DbProductos.Item(41, i).Value), CDbl(DbProductos.Item(28, i).Value), CDbl(DbProductos.Item(29, i).Value), CDbl(DbProductos.Item(30, i).Value), CDbl(DbProductos.Item(31, i).Value), CDbl(DbProductos.Item(48, i).Value), CDbl(DbProductos.Item(49, i).Value), CDbl(DbProductos.Item(50, i).Value), CDbl(DbProductos.Item(51, i).Value), CDbl(DbProductos.Item(52, i).Value), CDbl(DbProductos.Item(53, i).Value), CDbl(DbProductos.Item(54, i).Value))
                                        System.Threading.Thread.Sleep(50)
                                    End If
                                    'saca precio nuevo
                                    Dim prnuevo2 As Double
                                    ' The label price starts from column 10 and is converted when
                                    ' the row's currency in column 20 differs from Mone.
                                    prnuevo2 = CDbl(DbProductos.Item(10, i).Value)
                                    If DbProductos.Item(20, i).Value <> Mone.ToString Then prnuevo2 = PriceInDifMoneyUPS(prnuevo2, DevMonedaValorcambioInternaDBL(DbProductos.Item(20, i).Value))

                                    ' Saves a tab-separated line: code, description, new price,
                                    ' quantity (column 1 times column 35), a reference built from
                                    ' supplier id, invoice number and date, the date, and the tax
                                    ' name. The title ends with the emission date with slashes
                                    ' removed, cut to four characters.
                                    EtiquetaGuarda(Main.LblFecaja.Text, DbProductos.Item(2, i).Value & vbTab & DbProductos.Item(3, i).Value & vbTab & prnuevo2 & vbTab & DbProductos.Item(1, i).Value * CDbl(DbProductos.Item(35, i).Value) & vbTab & "REF: *" & Val(txtidprov.Text) & "-" & txtnumfac.Text & "-" & txtdateemite.Text & "*" & vbTab & txtdateemite.Text & vbTab & DbProductos.Item(33, i).Value, "Compra " & txtidprov.Text & " " & txtnumfac.Text & " " & Microsoft.VisualBasic.Left(Replace(txtdateemite.Text, "/", "", 1, -1, CompareMethod.Binary), 4))

                                    ' Logs movement type 0 with quantity column 1 × column 35; for
                                    ' example, 3 units with a factor of 12 log 36.
                                    InformaAlModificarInventario(Main.LblFecaja.Text, 0, DbProductos.Item(2, i).Value, DbProductos.Item(3, i).Value, CDbl(DbProductos.Item(1, i).Value) * CDbl(DbProductos.Item(35, i).Value), CDbl(DbProductos.Item(10, i).Value), CDbl(DbProductos.Item(6, i).Value), Main.LblFecaja.Text, PrepararFormatoTimeFree(Main.lblhora.Text), "Compra Factura " & txtnumfac.Text & " " & Microsoft.VisualBasic.Left(txtprov.Text, 20), UsuarioEnMemoriaTemporal, YoSoy, False, DevMonedaID(DbProductos.Item(20, i).Value))

                                Else
                                    ' "NO" leaves the row pending, so the next call tries its
                                    ' stock movement again.
                                    DbProductos.Item(56, i).Value = "NO"
                                    ContouError += 1
                                End If
                            End If
                        End If
                    Else
                        ContouError += 1
                    End If
                Else
                    ' Credit-note rows skip the product update entirely, so with PreAplicado set
                    ' nothing happens to them.
                    If PreAplicado = False Then
                        If DbProductos.Item(56, i).Value <> "OK" Then
                            If Cstk.Set_IncluirExcluirExistProducts(DbProductos.Item(2, i).Value, CDbl(DbProductos.Item(1, i).Value), CDbl(DbProductos.Item(35, i).Value), CDbl(DbProductos.Item(6, i).Value), CDbl(DbProductos.Item(28, i).Value), CDbl(DbProductos.Item(29, i).Value), CDbl(DbProductos.Item(30, i).Value), CDbl(DbProductos.Item(31, i).Value), CDbl(DbProductos.Item(48, i).Value), CDbl(DbProductos.Item(49, i).Value), CDbl(DbProductos.Item(50, i).Value), CDbl(DbProductos.Item(51, i).Value), CDbl(DbProductos.Item(52, i).Value), CDbl(DbProductos.Item(53, i).Value), CDbl(DbProductos.Item(54, i).Value), "Nota de Credito: " & Microsoft.VisualBasic.Left(txtprov.Text, 40), txtnumfac.Text, 1, Val(lblcompran.Text)) = True Then
                                ' Marked "OK" before the lots are removed, so a later failure
                                ' cannot make a retry take the stock out twice.
                                DbProductos.Item(56, i).Value = "OK"
                                'aqui se aplica la compra
                                'pcode, ext1=lotnum, ext1gf = fechvencim
                                If DbProductos.Item(37, i).Value <> "" And DbProductos.Item(38, i).Value <> "" Then
                                    'elimina lotes
                                    Cstk.Set_RemoveIrrlevantLotes(DbProductos.Item(2, i).Value, DbProductos.Item(37, i).Value, DbProductos.Item(38, i).Value, CDbl(DbProductos.Item(35, i).Value), CDbl(DbProductos.Item(41, i).Value), CDbl(DbProductos.Item(28, i).Value), CDbl(DbProductos.Item(29, i).Value), CDbl(DbProductos.Item(30, i).Value), CDbl(DbProductos.Item(31, i).Value), CDbl(DbProductos.Item(48, i).Value), CDbl(DbProductos.Item(49, i).Value), CDbl(DbProductos.Item(50, i).Value), CDbl(DbProductos.Item(51, i).Value), CDbl(DbProductos.Item(52, i).Value), CDbl(DbProductos.Item(53, i).Value), CDbl(DbProductos.Item(54, i).Value))
                                End If

                                If DbProductos.Item(39, i).Value <> "" And DbProductos.Item(40, i).Value <> "" Then
                                End If

                                ' Credit notes are logged as movement type 2, with the same
                                ' quantity formula as purchases.
                                InformaAlModificarInventario(Main.LblFecaja.Text, 2, DbProductos.Item(2, i).Value, DbProductos.Item(3, i).Value, CDbl(DbProductos.Item(1, i).Value) * CDbl(DbProductos.Item(35, i).Value), CDbl(DbProductos.Item(10, i).Value), CDbl(DbProductos.Item(6, i).Value), Main.LblFecaja.Text, PrepararFormatoTimeFree(Main.lblhora.Text), "Compra Nota de Crédito # " & txtnumfac.Text & " " & Microsoft.VisualBasic.Left(txtprov.Text, 20), UsuarioEnMemoriaTemporal, YoSoy, False, DevMonedaID(DbProductos.Item(20, i).Value))
                            Else
                                'error
                                ContouError += 1
                                DbProductos.Item(56, i).Value = "NO"
                            End If
                        End If
                    End If
                End If
                pb1.Value = i
                Threading.Thread.Sleep(100)
                ' GuardaCompraDatos runs after every row, not once at the end, so an exception
                ' part-way through still leaves the rows handled so far saved.
                GuardaCompraDatos(lblcompran.Text)
            Next
            Dim rtnst As Boolean = False
            ' The warning tells the user that a retry includes only pending rows, which depends on
            ' the column 56 marks.
            If ContouError > 0 Then
                MsgBox("¡Surgieron " & ContouError & " errores al incluir los productos de la compra, por favor verifique la integridad de la misma e intente de nuevo, solo se incluiran los productos pendientes", vbExclamation, "Errores al aplicar la compra")
                ' The form-level flag mirrors the return value and is set only on this path; the
                ' exception path leaves it unchanged.
                SiaplicaronUnaCompra = False
            Else
                SiaplicaronUnaCompra = True
                rtnst = True
            End If
            pb1.Value = 0
            Return rtnst
        Catch ex As Exception
            ' An exception stops the remaining rows. Rows already marked "OK" keep that mark, so a
            ' retry resumes from the pending ones.
            MsgBox(Err.Number & " " & ex.Message)
            pb1.Value = 0
            Return False
        End Try
    End Function
End Class
