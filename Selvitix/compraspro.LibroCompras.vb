' Handles three jobs on the purchases form: exporting the product lines of every listed purchase,
' applying the purchase being edited, and small input and tooltip handlers. Applying runs in this
' order: confirmation, optional authorization, inventory application, writing totals and the
' purchase-ledger entry (AplicaLibroCompras), saving, creating the supplier debt, opening supplier
' payments, and finally resetting the form. Permission checks share HrespA, which is read after
' each Seguro call. Amounts are read from the text of form labels with CDbl, so a non-numeric
' label makes the conversion throw.
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports MySql.Data.MySqlClient

Partial Public Class compraspro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds an in-memory grid with one row per product line. The lines come from the .dat file of
    ''' every purchase listed in Dbcompra. A purchase whose file is missing or fails to read is
    ''' counted in I, and any such count blocks the export.
    ''' </summary>
    Private Sub ExportarTodosLosProductosEnCadaCompraListadaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarTodosLosProductosEnCadaCompraListadaToolStripMenuItem.Click
        If Dbcompra.RowCount < 1 Then Exit Sub
        ' The export continues only if HrespA is True after Seguro returns; clearing it first
        ' keeps an earlier True from carrying over.
        HrespA = False
        Seguro(15, "")
        If Not HrespA Then Exit Sub

        Dim Fin As System.Windows.Forms.DataGridView
        Fin = New System.Windows.Forms.DataGridView
        If Fin.ColumnCount > 1 Then Exit Sub
        Fin.Columns.Clear()
        ' The header order here must match the argument order of Fin.Rows.Add in the loop below,
        ' one value per column.
        Fin.Columns.Add(0, "Departamento")
        Fin.Columns.Add(1, "Fecha Aplicación")
        Fin.Columns.Add(2, "Tipo Documento")
        Fin.Columns.Add(3, "Cantidad")
        Fin.Columns.Add(4, "Codigo")
        Fin.Columns.Add(5, "Detalle")
        Fin.Columns.Add(6, "Desc %")
        Fin.Columns.Add(7, IVApais.ToString & " Compra")
        Fin.Columns.Add(8, "Costo " & Mone.ToString)
        Fin.Columns.Add(9, "Sub Total " & Mone.ToString)
        Fin.Columns.Add(10, "Costo Full " & Mone.ToString)
        Fin.Columns.Add(11, "Fecha")
        Fin.Columns.Add(12, "Documento")
        Fin.Columns.Add(13, "Proveedor")
        Fin.Columns.Add(14, "Unid. Derivadas")
        Fin.Columns.Add(15, "Tasa Cambio " & Mone.ToString)
        Fin.Columns.Add(16, "S. Total Otra Moneda")
        Fin.Columns.Add(17, "% Costo Ind")
        Fin.Columns.Add(18, "% Costo Dir")
        Fin.Rows.Clear()
        Dim X, I As Integer, SaveTo As SaveFileDialog
        For X = 0 To Dbcompra.RowCount - 1

            ' The file name is column 5 of the purchase row, upper-cased, inside the company's
            ' Servicios folder.
            Dim Del As String = RutaMain.ToString & EmpFolder & "Servicios\" & Dbcompra.Item(5, X).Value.ToString.ToUpper & ".dat"
            If My.Computer.FileSystem.FileExists(Del) = True Then
                Try
                    ' File number 1 is fixed; the Finally block closes it even when a line fails
                    ' to parse.
                    FileOpen(1, Del, OpenMode.Input)
                    Dim b() As String
                    Dim ARG1 As String
                    Do While EOF(1) = False
                        ' The 35 trailing tabs make Split return enough elements for the high
                        ' indexes read below. For example, a line of 8 fields gives 43 elements,
                        ' so b(42) exists; a shorter line throws and is counted by the Catch.
                        ARG1 = LineInput(1) & StrDup(35, vbTab)
                        ReDim b(56)
                        b = Split(ARG1, vbTab)
                        Dim f(56) As String
                        ' Lines starting with "*" already use the full layout and are copied index
                        ' for index. Other lines use a shorter layout, which is remapped into the
                        ' same positions so the row below reads a single layout; f(8) is forced to
                        ' 0 for them.
                        If b(0) = "*" Then
                            Dim J As Integer
                            For J = 0 To UBound(f) - 1
                                f(J) = b(J)
                            Next
                        Else
                            f(0) = "*"
                            f(1) = b(0)
                            f(2) = b(1)
                            f(3) = b(2)
                            f(22) = b(3)
                            f(23) = b(4)
                            f(4) = b(5)
                            f(5) = b(6)
                            f(6) = b(7)
                            f(8) = 0
                            f(35) = b(27)
                            f(42) = b(42)
                        End If
                        ' Mixes file fields with cells of the purchase row. For example, column 21
                        ' of Dbcompra fills "Fecha Aplicación" and column 3 fills "Documento".
                        Fin.Rows.Add(f(42), Dbcompra.Item(21, X).Value, Dbcompra.Item(14, X).Value, f(1), f(2), f(3), f(22), f(23), f(4), f(5), f(6), Dbcompra.Item(0, X).Value, Dbcompra.Item(3, X).Value, Dbcompra.Item(1, X).Value.ToString.ToUpper, f(35), Dbcompra.Item(17, X).Value, f(8), Dbcompra.Item(19, X).Value, Dbcompra.Item(20, X).Value)
                    Loop
                Catch ex As Exception
                    ' Rows added before the failing line stay in Fin, but the purchase still
                    ' counts as one missing support, which blocks the export.
                    I += 1
                Finally
                    FileClose(1)
                End Try
            Else
                I += 1
            End If
        Next
        If Fin.Rows.Count = 0 Then Exit Sub
        ' Any missing or failed support file cancels the whole export and reports how many
        ' purchases were affected.
        If Not I = 0 Then
            MsgBox("¡No se pudo encontrar toda la información relacionada con las compras!" & vbNewLine & "Faltaron " & I & " Soportes de Documentos", vbExclamation, "Error de Soporte de Archivos")
        Else
            SaveTo = New System.Windows.Forms.SaveFileDialog
            SaveTo.Title = "Exportar Productos en Listado Historico"
            ' Whichever extension the user picks, ExportarReporteS is called with a tab separator.
            ' The report title carries the period chosen in cmbmoving.
            SaveTo.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
            Try
                If SaveTo.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If ExportarReporteS(Fin,
                                        "Productos Incluidos en Historico de Compras (" & cmbmoving.Text & ")",
                                         SaveTo.FileName, "", vbTab, False) = True Then MsgBox("¡Reporte Exportado Satisfactoriamente!", vbInformation + vbOKOnly, "Reporte Satisfactorio") Else MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, SaveTo.Title)
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Returns True only when the purchase was applied and the form was reset. Declining the
    ''' confirmation, failing authorization or a failed APlicarTe all return False. ncomoes 0
    ''' applies the purchase fully; any other value marks it as partially applied.
    ''' </summary>
    Friend Function AplicarEstaCompraAqui(ncomoes As Short) As Boolean
        Dim Cmoone As Byte = DevMonedaID(cmbtipomenda.Text)
        'DOCUMENTO DE IMPORTACIÓN
        Dim ifAmOK As Short = LoDevAmbitoINT(cmbambito.Text)
        ' Scope 1 is the combined import document, so the summary shows both the national invoice
        ' total and the import total.
        If ifAmOK = 1 Then
            MsgBox("Items en documento;  " & CStr(DbProductos.Rows.Count) & vbNewLine &
                   "* Documento de Importación Combinado *" & vbNewLine &
                    "Total Factura Nacional: " & Mone.ToString & " " & Label81.Text & vbNewLine &
                    "Total compras de Importación: " & Mone.ToString & " " & lblgt1.Text &
                   vbNewLine & "¡Si aplica esta compra no podrá Modificarla posteriormente!",
             vbOKOnly + vbInformation, "Resumen de Compra Final")
        Else
            MsgBox("Items en documento:  " & CStr(DbProductos.Rows.Count) & vbNewLine &
                  "Total Documento: " & Mone.ToString & " " & lbltotalcompra.Text &
                  vbNewLine & "¡Si aplica esta compra no podrá Modificarla posteriormente!",
                  vbOKOnly + vbInformation, "Resumen de Compra Final")

        End If


        Dim blnresp As Boolean
        Dim msg As String
        msg = "¿Seguro que desea Aplicar esta compra sobre el Inventario?"

        ' Status written to Buy_conforma: 1 when fully applied, 2 when partial, and 3 when partial
        ' while PreAplicado is set.
        Dim sglAu As Short = 1
        Dim sglNOk As Short
        sglNOk = MsgBox(msg, vbQuestion + vbYesNo, "Aplicar Compra")


        If sglNOk = vbNo Then
            'si se devuelve y se corrige
        Else
            ' The extra authorization runs only when ClaveAplicarCompra is on. HrespA is not
            ' cleared here, so the result depends on Seguro setting it.
            If ClaveAplicarCompra = True Then
                Seguro(112, "Aplicar compra " & txtnumfac.Text & " " & txtprov.Text)
                If Not HrespA Then
                    MsgBox("¡No autorizado para Aplicar compras de productos!", vbExclamation + vbOKOnly, "Usuario no autorizado")
                    Return False
                End If
            End If

            ' Only a full application calls APlicarTe and disables the apply button; if APlicarTe
            ' fails, nothing is saved.
            If ncomoes = 0 Then
                Dim resp = APlicarTe()
                If Not resp = True Then
                    blnresp = False
                    Exit Function

                End If
                tlaplicar.Enabled = False
                lblestaaplicada.Text = "Aplicada"

            Else
                sglAu = 2
                If PreAplicado = True Then sglAu = 3
                lblestaaplicada.Text = "Aplicada parcialmente"
            End If
            Dim sglMdeObliga As Double = CDbl(lbltotalfinal.Text)
            Dim sglAPagar As Double = CDbl(lbltotalfinal.Text)
            Dim sglAbono As Double = CDbl(lblpagadodeuda.Text)
            ' A missing or zero exchange rate is replaced with the collection rate of the currency
            ' for foreign-currency accounts before the divisions below.
            If Not IsNumeric(txttasacambio.Text) Then txttasacambio.Text = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(CuentasEnDivisasShort))
            If CDbl(txttasacambio.Text) = 0 Then txttasacambio.Text = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(CuentasEnDivisasShort))

            ' Currency ID 0 keeps the amounts as they are. Any other currency divides them by the
            ' rate and rounds them to DecTot decimals; for example, a total of 3650 at a rate of
            ' 36.5 becomes 100.
            If Not Cmoone = 0 Then
                sglAPagar = My_Formati(sglMdeObliga / CDbl(txttasacambio.Text), DecTot)
                sglAbono = My_Formati(sglAbono / CDbl(txttasacambio.Text), DecTot)
            End If
            ' The end-of-process task runs only for partial applications, and it runs before the
            ' ledger and the saves.
            If ncomoes = 1 Then AplicarTareaAlFinalizar()
            AplicaLibroCompras(TipoDocCompraGastosINT(cmbtipodoc.Text), sglAu)
            GuardaOrdenCompraAqui()
            GuardaCompraDatos(lblcompran.Text)

            ' The debt is created or edited only when the lookup returns at least a debt code and
            ' a currency. The success message appears only when the purchase condition resolves to
            ' 1.
            Dim Tx() As Integer = DevIDCreditoSupplierAndMoneda(Val(txtidprov.Text), Val(lblcompran.Text))
            If Tx.Length > 1 Then
                Dim cod As Integer = Tx(0)
                Dim Cmo As Byte = CByte(Tx(1))
                Dim ClseDoc As Byte = ConvertTipoDocForDeuda(TipoDocCompraGastosINT(cmbtipodoc.Text))
                Dim Solduns As Byte = 1
                If Not Inst_CrearEditarDeudaSupplierxDocs(cod,
                                        Solduns,
                                        Val(txtidprov.Text),
                                        0, ClseDoc,
                                        txtnumfac.Text,
                                        txtdateemite.Text,
                                        txtdatevence.Text,
                                        Cmoone,
                                        sglAPagar,
                                        sglAbono, CDbl(txttasacambio.Text), 0,
                                        Val(lblcompran.Text),
                                        "", GetIdNombreCaja(EstacionDiarioTurno), UsuarioEnMemoriaTemporal, 0, "Compra Doc Nro." & txtnumfac.Text & " x " & LblTotItems.Text & " Items") Then

                Else
                    Dim condtx As Integer = LoDevConditionINT(cmbcondicion.Text)
                    If condtx = 1 Then MsgBox("¡Nueva Deuda por Pagar Creada satisfactoriamente!", vbInformation + vbOKOnly, "Cuentas por pagar en proceso")
                End If
            End If


            ' The supplier payment form is opened modally only when it is not already open. It
            ' receives the supplier, the purchase number, the condition and the cash-register
            ' date.
            If FormIsOpenYet("PagoProveedores") = False Then
                Dim strCase As Byte = 1
                Dim MaXU As Byte = 1
                Dim Condx As Integer = LoDevConditionINT(cmbcondicion.Text)
                PagoProveedores.PrepararEntorno(MaXU, Val(txtidprov.Text), Val(lblcompran.Text), strCase, CByte(Condx), Main.LblFecaja.Text)
                PagoProveedores.ShowDialog()
            End If
            ' Returns the form to its idle state and reloads the purchase list for the current
            ' month, so the applied purchase appears with its new status.
            LIMPIAR_tODOS(True, True)
            TabControl1.SelectTab(0)
            LockPanelPPal(True)
            LockProdts(True)
            cmbivacompra.Text = ""
            cmbtipomenda.Text = Mone.ToString
            Button10.Enabled = False
            sumarexis()
            tlaplicar.Enabled = False
            tlsalvar.Enabled = False
            tlnueva.Enabled = True
            tlkill.Enabled = False
            tledit.Enabled = False
            Indedicion = False
            tlcancel.Enabled = False
            TipTon = False
            siloimporta = False
            Functionpaneloc(0, False)
            cmbmoving.Text = "MES ACTUAL"
            CargarCompras(CStr(date1.Value), CStr(date2.Value), cmbmoving.Text, Val(lbl26.Text), False)
            lblcompran.Text = ""
            LimpiarAbajo()
            txtlote.Text = ""
            datelote.Value = Main.LblFecaja.Text
            cmbpricelote.Text = "No Especificar"
            lblpreciolote.Text = 0
            lbltalla.Text = 0
            lblcolor.Text = 0
            lblcostofullMain.Text = 0
            lblCostoOtrMoney.Text = 0
            txtcosto.Text = ""
            sumarexis()
            txtsearch.Clear()
            blnresp = True
        End If
        Return blnresp
    End Function
    ''' <summary>
    ''' Writes the applied totals to lista_compras. For document types 0 and 1 it also replaces the
    ''' purchase-ledger entry in lbcompras.
    ''' </summary>
    Sub AplicaLibroCompras(ntipodoc As Short, Nsatusaplic As Byte)

        Dim NDocLegalX As Boolean
        If ntipodoc = 0 Or ntipodoc = 1 Then NDocLegalX = True


        Dim NDoclgal As Boolean = False
        Dim TtDoc As Double = CDbl(lbltotalcompra.Text)
        Dim Exento As Double = 0.0
        Dim NExenCaja As Double = CDbl(lblex.Text)
        Dim b1 As Double = CDbl(lbl1.Text)
        Dim b2 As Double = CDbl(lbl2.Text)
        Dim b3 As Double = CDbl(lbl3.Text)
        Dim b4 As Double = CDbl(lbl4.Text)
        Dim Iva1 As Double = CDbl(lbli1.Text)
        Dim Iva2 As Double = CDbl(lbli2.Text)
        Dim Iva3 As Double = CDbl(lbli3.Text)

        Dim Baseinafecta As Double = 0
        Dim IvaInafecto As Double = 0
        Dim salvarIDCaja As Short = 0
        Dim sdoc As String = txtnumfac.Text
        Dim tdoc As String = ""

        Dim EsRelacionada As Boolean = False
        Dim Tx As Short = 0
        Dim CData As String = ""
        Dim MontoGtf As Double = CDbl(lbl5.Text)
        Dim MontoIGTF As Double = CDbl(Txtigtf.Text)
        Dim Monedadoc As String = ""
        Dim Strcad As Boolean
        ' For import documents the document total is zeroed and the exempt amount is the import
        ' base (kept in lblbaseimporta.Tag) plus the import VAT. With no import VAT, the exempt
        ' box takes the grand total and no taxed base is recorded. Otherwise, the taxed base and
        ' VAT come from TextBox4 and TextBox5, and the import base and VAT are recorded as
        ' non-affected. Rates 2 and 3 are always cleared.
        If LoDevAmbitoINT(cmbambito.Text) = 1 Then
            'iva de la importacion
            TtDoc = 0
            Dim Ivadef As Double = CDbl(txtivadeimp.Text)
            Exento = CDbl(lblbaseimporta.Tag) + Ivadef 'siempre
            If Ivadef = 0 Then
                NExenCaja = CDbl(lbltotalgravemnes.Tag)
                b1 = 0
                Iva1 = 0
            Else
                NExenCaja = 0
                b1 = CDbl(TextBox4.Text)
                Iva1 = CDbl(TextBox5.Text)
                Baseinafecta = CDbl(lblbaseimporta.Tag)
                IvaInafecto = Ivadef

            End If
            b2 = 0
            Iva2 = 0
            b3 = 0
            Iva3 = 0
        End If
        ' Type 0 keeps the invoice number in sdoc. Type 1 (notes) moves the number into tdoc,
        ' takes CData from txtna and sets Monedadoc to "-". That prefix turns each amount passed
        ' to the ledger into a negative string, for example 1500 into "-1500".
        If ntipodoc = 0 Then
            NDoclgal = True
        ElseIf ntipodoc = 1 Then 'notas
            NDoclgal = True
            sdoc = ""
            tdoc = txtnumfac.Text
            Tx = 1
            CData = txtna.Text
            Monedadoc = "-"
        End If
        ' The update is built by concatenation. Every amount goes through PrepararMontosDBLparaDB,
        ' and the status and user are written along with the totals.
        Strcad = CrearVarios("UPDATE lista_compras SET Buy_total=" & PrepararMontosDBLparaDB(CDbl(lbltotalfinal.Text)) &
                             ",Buy_desc5=" & PrepararMontosDBLparaDB(CDbl(txtdescuentog1.Text)) &
                             ",Buy_desc6=" & PrepararMontosDBLparaDB(CDbl(txtdescuentog2.Text)) &
                             ",Buy_desc7=" & PrepararMontosDBLparaDB(CDbl(txtdescuentog3.Text)) &
                             ",Buy_desc8=" & PrepararMontosDBLparaDB(CDbl(txtdescuentog4.Text)) &
                             ",Buy_desc9=" & PrepararMontosDBLparaDB(CDbl(txtdescuentogex.Text)) &
                             ",buy_otrsaldoajustado=0" &
                            ",buy_tasacambio=" & PrepararMontosDBLparaDB(CDbl(txttasacambio.Text)) &
                            ",buy_define=" & DevMonedaID(cmbDefinitionDeuda.Text) &
                            ",Buy_usuario='" & UsuarioEnMemoriaTemporal & "',buy_equipo ='" & YoSoy & "'" &
                            ",Buy_status=0,Buy_conforma=" & Nsatusaplic &
                            ",buyb1=" & PrepararMontosDBLparaDB(CStr(b1)) &
                            ",buyb2=" & PrepararMontosDBLparaDB(CStr(b2)) &
                            ",buyb3=" & PrepararMontosDBLparaDB(CStr(b3)) &
                            ",buyb4=" & PrepararMontosDBLparaDB(CStr(b4)) &
                            ",buybex=" & PrepararMontosDBLparaDB(CStr(NExenCaja)) &
                            ",buyiva1=" & PrepararMontosDBLparaDB(CStr(Iva1)) &
                            ",buyiva2=" & PrepararMontosDBLparaDB(CStr(Iva2)) &
                            ",buyiva3=" & PrepararMontosDBLparaDB(CStr(Iva3)) &
                            " where buy_codigo=" & Val(lblcompran.Text), 0)

        If NDoclgal = True Then

            ' If the document is already in the ledger, its rows are deleted by purchase number
            ' before the insert, so applying the purchase again does not duplicate the entry.
            Dim BadminLibroCompras As Boolean = BuscarDocumentoEnLibrodeCompras(lblcompran.Text, txtdateemite.Text, txtnumfac.Text, txtrifprov.Text) 'True encontrado

            If BadminLibroCompras = True Then
                'editar aqui
                Strcad = CrearVarios("delete from lbcompras where lbref=" & Val(lblcompran.Text), 1)
            End If

            ' The three rates from ModMain are passed next to the bases and VAT amounts. The
            ' Monedadoc prefix applies only to the string amounts, not to the import or IGTF
            ' amounts.
            If Inst_Add_LibroCompras(lblcompran.Text, CStr(txtdateemite.Value), txtdateaplica.Text, txtrifprov.Text, txtprov.Text.ToUpper,
                         sdoc,
                         tdoc, txtcontrol.Text, Tx, 0,
                         CData, Monedadoc & TtDoc, Monedadoc & Exento, Monedadoc & NExenCaja, Monedadoc & b1, Monedadoc & Iva1, Monedadoc & b2, Monedadoc & Iva2, Monedadoc & b3, Monedadoc & Iva3, ModMain.Iva1, ModMain.Iva2, ModMain.Iva3, Baseinafecta, IvaInafecto, 0, MontoGtf, MontoIGTF, "", "", salvarIDCaja,
                         txtPLanillaImport.Text, txtExpediente.Text) Then EsRelacionada = True


        End If


    End Sub

    ''' <summary>
    ''' The highlight is changed only while the control is enabled, so disabled fields keep their
    ''' look.
    ''' </summary>
    Private Sub Txtsearch_LostFocus(sender As Object, e As EventArgs) Handles txtsearch.LostFocus
        If txtsearch.Enabled = True Then txtsearch.BackColor = SystemColors.Window
    End Sub

    Private Sub Txtsearch_GotFocus(sender As Object, e As EventArgs) Handles txtsearch.GotFocus
        If txtsearch.Enabled = True Then txtsearch.BackColor = Color.LightGreen
    End Sub

    ''' <summary>
    ''' Applies the same focus highlighting to the unit selector.
    ''' </summary>
    Private Sub cmbunidas_LostFocus(sender As Object, e As EventArgs) Handles cmbunidas.LostFocus
        If cmbunidas.Enabled = True Then cmbunidas.BackColor = SystemColors.Window
    End Sub

    Private Sub cmbunidas_GotFocus(sender As Object, e As EventArgs) Handles cmbunidas.GotFocus
        If cmbunidas.Enabled = True Then cmbunidas.BackColor = Color.LightGreen
    End Sub
    ''' <summary>
    ''' Selects the whole lot text on entry so typing replaces it, but only while the field is
    ''' editable.
    ''' </summary>
    Private Sub Txtlote_GotFocus(sender As Object, e As EventArgs) Handles txtlote.GotFocus
        If txtlote.ReadOnly = False Then
            If txtlote.Text <> "" Then
                txtlote.SelectionStart = 0
                txtlote.SelectionLength = txtlote.Text.Length

            End If
            txtlote.BackColor = Color.LightGreen
        End If
    End Sub

    Private Sub Txtlote_LostFocus(sender As Object, e As EventArgs) Handles txtlote.LostFocus
        If txtlote.ReadOnly = False Then txtlote.BackColor = SystemColors.Window
    End Sub

    ''' <summary>
    ''' Each hover sets the text, title and icon of the shared tpl1, so the title shown for every
    ''' control follows the last picture hovered.
    ''' </summary>
    Private Sub PictureBox2_MouseHover(sender As Object, e As EventArgs) Handles PictureBox2.MouseHover
        Dim Mon3 As String
        Mon3 = "Monto Base o SubTotal antes de los impuestos sobre el cual se" & vbNewLine &
         "realizarán los Cálculos de Flete y otros conceptos aplicables" & vbNewLine &
        "que alteren el costo unitario de los productos." & vbNewLine &
         vbNewLine & "Logica de Aplicación: Consiste en distribuir los cargos" & vbNewLine &
        "indirectos sobre el costo del Producto." & vbNewLine & vbNewLine &
         "Formula Aplicada: Cargo Indirecto / Monto Base=factor de " & vbNewLine &
        "Distribución."

        tpl1.SetToolTip(PictureBox2, Mon3)
        tpl1.ToolTipTitle = "Monto de Prorrateo"
        tpl1.ToolTipIcon = ToolTipIcon.Info

    End Sub

    Private Sub PictureBox3_MouseHover(sender As Object, e As EventArgs) Handles PictureBox3.MouseHover
        Dim Mon3 As String
        Mon3 = "Indica la fecha de aplicación del Documento en el libro de Compras"

        tpl1.SetToolTip(PictureBox3, Mon3)
        tpl1.ToolTipTitle = "Fecha de Registro"
        tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub

    Private Sub PictureBox4_MouseHover(sender As Object, e As EventArgs) Handles PictureBox4.MouseHover
        Dim Mon3 As String
        Mon3 = "Es el porcentaje que afecta el costo full de los productos como resultado" & vbNewLine &
            "de la suma y prorrateo de todos los gastos operativos de la empresa." & vbNewLine &
            "Ejemplo: empleados+condominio+alquiler+electricidad+agua+etc." + vbNewLine +
             "esto genera un valor porcentual. Ejemplo 15%,afectando el costo full del" & vbNewLine &
            "producto."
        tpl1.SetToolTip(PictureBox4, Mon3)
        tpl1.ToolTipTitle = "Costos Indirectos"
        tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub

    Private Sub PictureBox5_MouseHover(sender As Object, e As EventArgs) Handles PictureBox5.MouseHover
        Dim Mon3 As String
        Mon3 = "Es el porcentaje que afecta DIRECTAMENTE el costo full de los productos" & vbNewLine &
            "como resultado de los gastos vinculados al documento y prorrateados sobre" & vbNewLine &
            "los costos o gastos que afectan directamente el documento. " & vbNewLine &
            "Ejemplo: Gastos de Flete,Transporte y manejo,la suma de estos gastos" & vbNewLine &
            "genera un valor porcentual que afecta el costo full del producto." & vbNewLine & vbNewLine &
            "Incluidos: Gastos,recargos o fletes incluidos en el documento." & vbNewLine & vbNewLine &
             "No Incluidos: Gastos,recargos o fletes incluidos en otro Documento."
        tpl1.SetToolTip(PictureBox5, Mon3)
        tpl1.ToolTipTitle = "Costos Directos - Recargos"
        tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub

    ''' <summary>
    ''' Enter goes to the exchange rate when it is editable and otherwise skips to the invoice
    ''' number.
    ''' </summary>
    Private Sub cmbtipomenda_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbtipomenda.KeyPress
        If e.KeyChar = vbCr Then
            If txttasacambio.Enabled = True Then
                txttasacambio.Focus()
            Else
                txtnumfac.Focus()
            End If

        End If

    End Sub

    Private Sub cmbtipomenda_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbtipomenda.SelectedIndexChanged
        ' Only a change made by the user reloads the rate, so setting the currency from code, as
        ' in the reset after applying, keeps the current rate.
        If cmbtipomenda.Focused = False Then Exit Sub
        txttasacambio.Text = DevMonedaValorcambioInternaDBL(cmbtipomenda.Text)
        DeterminaElCambio()

    End Sub
    ''' <summary>
    ''' Mirrors the chosen currency and rate into the summary labels. A non-numeric rate is first
    ''' set to 0 so that the CDbl below cannot throw.
    ''' </summary>
    Private Sub DeterminaElCambio()


        If Not IsNumeric(txttasacambio.Text) Then txttasacambio.Text = 0

        Label159.Text = "Valor de tasa de Compra"

        If Not IsNumeric(txttasacambio.Text) Then txttasacambio.Text = 0
        Label158.Text = cmbtipomenda.Text
        lbltscambio.Text = CDbl(txttasacambio.Text)

        lblclonmoeda.Text = Label158.Text
        lblformat.Text = Label158.Text
        lbltcambio.Text = lbltscambio.Text

    End Sub
    ''' <summary>
    ''' Cambiadecimales maps either separator key to the one the program uses. After that, only
    ''' digits, separators, Backspace and Enter are accepted, and other keys are dropped as
    ''' NullChar. Enter moves to the first discount.
    ''' </summary>
    Private Sub Txttasacambio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txttasacambio.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))

        Select Case e.KeyChar
            Case ControlChars.Back, ControlChars.Cr, ",", "."

            Case "0" To "9"

            Case Else
                e.KeyChar = ControlChars.NullChar
        End Select
        If e.KeyChar = vbCr Then txtdesc1.Focus()
    End Sub
End Class
