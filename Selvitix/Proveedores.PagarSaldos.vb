' Code-behind for the supplier form that covers four jobs: paying the supplier's pending
' documents, raising or lowering the supplier's credit balance in the local currency or either of
' two foreign ones, opening the purchase analysis screen, and listing tax withholdings from MySQL.
' Handlers run only after shared guards pass: a supplier is loaded, the form is not in edit mode
' (TlSave disabled) and, where required, operators are on shift. Payment collects the checked
' DbFact rows into a delimited string for PagoProveedores. Balance changes go to the shared income
' and expense document builders. CargarProtocols picks its table and grid layout from the text in
' lblWhat, which the three withholding menu items set.
Imports MySql.Data.MySqlClient

Partial Public Class proveedor
    Inherits System.Windows.Forms.Form

#Region "Pagos a proveedor"
    ''' <summary>
    ''' Hands the checked pending documents to the payment dialog once every guard passes, then
    ''' refreshes the form after the dialog closes.
    ''' </summary>
    Private Sub Tlpagar_Click(sender As Object, e As EventArgs) Handles tlpagar.Click
        If Val(lblIdProveedor.Text) = 0 Then Return
        If Val(lblsele.Text) = 0 Then
            MsgBox("¡No se ha seleccionado ningun Registro!", MsgBoxStyle.Exclamation, "Sin selección activa")
            Return
        End If
        ' Branch installations may pay only when CheckRutaMainInSucursales approves, so the check
        ' applies only when Soy_Sucursal is set.
        If Soy_Sucursal Then
            If Not CheckRutaMainInSucursales() Then
                MsgBox("¡Función deshabilitada en sucursales!", MsgBoxStyle.Critical, "Función Deshabilitada en Sucursales")
                Return
            End If
        End If
        If Val(lblsele.Text) = 0 Then MsgBox("¡No se ha seleccionado ningun Registro!", MsgBoxStyle.Exclamation, "Sin selección activa") : Return
        If Not VerificarOperadoresEnTurno() Then Return
        ' An enabled save button means the supplier record is being edited, so paying is blocked
        ' until the edit is saved or dropped.
        If TlSave.Enabled Then Return
        ' PagoProveedores is one shared form instance, so a second caller must not reconfigure it
        ' while it is already open.
        If FormIsOpenYet("PagoProveedores") Then
            MsgBox("El Módulo de pago a proveedores se encuentra abierto desde otra función",
                    MsgBoxStyle.Exclamation, "Módulo abierto desde otra función")
            Return
        End If

        Dim MenDop As Double = 0
        Dim MdebD As Double = 0
        Dim MdebD1 As Double = 0
        Dim MonD As String = ""
        Dim MidDoc As String = ""
        Dim Datostr As String = ""

        'ARMAR CADENA DEL PAGO
        Dim i As Integer
        Dim NroFact As Int32
        Dim TipoDoc As Byte
        For i = 0 To DbFact.Rows.Count - 1
            ' Column 0 holds the selection checkbox; only checked rows join the payment string,
            ' and each adds its type from column 18 and its number from column 12.
            If CBool(DbFact(0, i).Value) = True Then
                TipoDoc = CByte(Val(DbFact(18, i).Value))
                NroFact = CInt(Val(DbFact(12, i).Value))
                ' Each entry is type~number followed by a pipe, so checked rows of type 1 number
                ' 105 and type 2 number 7 give "1~105|2~7|", trailing pipe included.
                Datostr += CStr(TipoDoc) & "~" & CStr(NroFact) & "|"
            End If
        Next

        Dim MyOpcPag As Byte = 0, MyTipoDoc As Byte = 3
        ' PrepararEntorno must run before ShowDialog so the modal form opens already loaded with
        ' this supplier and its document list.
        PagoProveedores.PrepararEntorno(MyTipoDoc, CInt(Val(lblIdProveedor.Text)), 0, MyOpcPag, 0, Datostr)
        PagoProveedores.ShowDialog()
        ' ShowDialog blocks until payment ends; the pay button is then disabled and the refresh
        ' reloads the pending documents so any paid ones drop off.
        tlpagar.Enabled = False
        TlActualizar.PerformClick()
    End Sub

    Private Sub FacturasPagadasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FacturasPagadasToolStripMenuItem.Click
        ' Each of these three menu items only changes the caption that names the history filter
        ' and empties dbhistoricpay, leaving the grid blank until it is loaded again.
        LblInforma.Text = "Documentos Pagados"
        dbhistoricpay.Rows.Clear()
    End Sub

    Private Sub DocumentosPendientesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DocumentosPendientesToolStripMenuItem.Click
        LblInforma.Text = "Documentos Pendientes"
        dbhistoricpay.Rows.Clear()
    End Sub

    Private Sub TodosLosDocumentosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TodosLosDocumentosToolStripMenuItem.Click
        LblInforma.Text = "Todos los Documentos"
        dbhistoricpay.Rows.Clear()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        ' With no pending rows there is nothing to print or export, so both buttons return at
        ' once.
        If DbFact.Rows.Count = 0 Then Return
        imprimirtodos(1, True)
    End Sub

    Private Sub ToolStripButton11_Click(sender As Object, e As EventArgs) Handles ToolStripButton11.Click
        If DbFact.Rows.Count = 0 Then Return
        Dim savefile As New SaveFileDialog()
        savefile.Title = "Exportar Documentos por Pagar "
        savefile.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"

        Try
            ' The error message shows only when the user confirms a file and ExportarReporteS
            ' reports failure; cancelling the dialog does nothing, and any exception is caught
            ' below.
            If savefile.ShowDialog() = DialogResult.OK AndAlso Not ExportarReporteS(DbFact, "Exportar Documentos por Pagar ", savefile.FileName, "", vbTab, False) Then MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, savefile.Title)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error al exportar")
        End Try
    End Sub


#End Region

#Region "Saldos a favor de proveedor"
    Private Sub TlincluirSaldoEnmoneda_Click(sender As Object, e As EventArgs) Handles tlincluirSaldoEnmoneda.Click
        ' The six buttons differ only in the currency slot they pass: 0 is the base currency Mone,
        ' 1 is Monex1 and 2 is Monex2.
        AumentarSaldoAqui(0)
    End Sub

    Private Sub TlincluirSaldoEnmoneda1_Click(sender As Object, e As EventArgs) Handles tlincluirSaldoEnmoneda1.Click
        AumentarSaldoAqui(1)
    End Sub
    Private Sub TlincluirSaldoEnmoneda2_Click(sender As Object, e As EventArgs) Handles tlincluirSaldoEnmoneda2.Click
        AumentarSaldoAqui(2)
    End Sub
    Private Sub TldisminuirSaldoEnmoneda_Click(sender As Object, e As EventArgs) Handles tldisminuirSaldoEnmoneda.Click
        DisminuirSaldoAqui(0)
    End Sub
    Private Sub TldisminuirSaldoEnmoneda1_Click(sender As Object, e As EventArgs) Handles tldisminuirSaldoEnmoneda1.Click
        DisminuirSaldoAqui(1)
    End Sub

    Private Sub TldisminuirSaldoEnmoneda2_Click(sender As Object, e As EventArgs) Handles tldisminuirSaldoEnmoneda2.Click
        DisminuirSaldoAqui(2)
    End Sub

    ''' <summary>
    ''' Books an expense document that adds the supplier's displayed credit balance for the chosen
    ''' currency slot, after a Yes/No confirmation.
    ''' </summary>
    Private Sub AumentarSaldoAqui(nop As Short)
        If TlSave.Enabled Then Return
        If Val(lblIdProveedor.Text) = 0 Then Return
        ' The amount is read from the balance labels rather than typed, so a non-numeric lblafavor
        ' stops the method before any conversion.
        If Not IsNumeric(lblafavor.Text) Then Return
        If Not VerificarOperadoresEnTurno() Then Return

        Dim msg As String
        msg = MsgBox("¿Confirme que desea Aumentar Saldo a Favor del PROVEEDOR)?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Saldo a Favor Proveedores")
        ' MsgBox returns MsgBoxResult.No, numerically 7, when the user answers No; the enum
        ' reaches msg as its number, so CDbl gives 7 and the method cancels.
        If CDbl(msg) = 7 Then Return

        Dim MyMonx As String
        Dim Monto As Double
        '+++MONEDAS EXTRANJERAS PAG Y COBRO ++++++++++=
        If nop = 1 Then
            MyMonx = Monex1.ToString
            ' Foreign-currency balances are passed through PriceInDifMoneyUPS with that currency's
            ' collection exchange rate before booking; the base balance is used as shown.
            Monto = PriceInDifMoneyUPS(CDbl(lblafavor1.Text), DevMonedaValorcambioDeCobroDBL(MyMonx))
        ElseIf nop = 2 Then
            MyMonx = Monex2.ToString
            Monto = PriceInDifMoneyUPS(CDbl(lblafavor2.Text), DevMonedaValorcambioDeCobroDBL(MyMonx))
        Else
            MyMonx = Mone.ToString
            Monto = CDbl(lblafavor.Text)
        End If

        ' The document is dated with the cash date shown on Main and stamped with the supplier id
        ' and tax id, the currency id, the operator and station on shift, and the collection rate
        ' of the currency returned by DevMonedaSTR(1).
        PrepararDocsEgresosNew(0, 3, 1, 0, "Ingreso de Saldo a Proveedor", "", "",
               Main.LblFecaja.Text, 0,
               Monto, 0, 0, 0, False,
               CInt(Val(lblIdProveedor.Text)), txtrif.Text,
               CShort(DevMonedaID(MyMonx)), OperadorDiariodeTurno, EstacionDiarioTurno, DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(1)), False)

    End Sub

    ''' <summary>
    ''' Books an income document that refunds the supplier's credit balance in the chosen currency
    ''' slot; unlike raising it, no confirmation is asked.
    ''' </summary>
    Private Sub DisminuirSaldoAqui(nop As Short)
        If TlSave.Enabled Then Return
        If Val(lblIdProveedor.Text) = 0 Then Return
        If Not IsNumeric(lblafavor.Text) Then Return
        If Not VerificarOperadoresEnTurno() Then Return

        Dim mymonex As String
        Dim part2 As Double
        '+++MONEDAS EXTRANJERAS PAG Y COBRO ++++++++++=
        If nop = 1 Then
            ' A zero balance in the chosen currency stops with a message naming that currency, so
            ' no document with a zero amount is built.
            If CDbl(lblafavor1.Text) = 0 Then
                MsgBox("¡No hay Saldo a Favor en esta Moneda " & Monex1.ToString & "!", MsgBoxStyle.Exclamation, "No hay Saldo a favor") : Return
            Else
                mymonex = Monex1.ToString
                ' As when raising, the foreign balance is converted with its collection rate,
                ' while slot 0 uses the base label unchanged.
                part2 = PriceInDifMoneyUPS(CDbl(lblafavor1.Text), DevMonedaValorcambioDeCobroDBL(mymonex))
            End If
        ElseIf nop = 2 Then
            If CDbl(lblafavor2.Text) = 0 Then
                MsgBox("¡No hay Saldo a Favor en esta Moneda " & Monex2.ToString & "!", MsgBoxStyle.Exclamation, "No hay Saldo a favor") : Return
            Else
                mymonex = Monex2.ToString
                part2 = PriceInDifMoneyUPS(CDbl(lblafavor2.Text), DevMonedaValorcambioDeCobroDBL(mymonex))
            End If
        Else
            If CDbl(lblafavor.Text) = 0 Then
                MsgBox("¡No hay Saldo a Favor en esta Moneda " & Mone.ToString & "!", MsgBoxStyle.Exclamation, "No hay Saldo a favor") : Return
            Else
                mymonex = Mone.ToString
                part2 = CDbl(lblafavor.Text)
            End If
        End If

        'INSERTAR EN DOCUMENTOS COBRADOS
        PrepararDocsIngresosNew(6, 1, part2, "Reintegro de Saldo a Proveedor", "", "",
                   Main.LblFecaja.Text, 0,
                      part2, 0, 0, 0, False,
                   CInt(Val(lblIdProveedor.Text)), txtrif.Text,
                   CByte(DevMonedaID(mymonex)), OperadorDiariodeTurno, EstacionDiarioTurno, DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(1)), False)
    End Sub

#End Region

#Region "Aqui se van a registrar las compras entrantes de proveedores "
    ''' <summary>
    ''' Loads ComprasAnalist with this supplier's data and shows it as a modeless MDI child of Main,
    ''' so both forms stay usable together.
    ''' </summary>
    Private Sub Tlanalizarcompras_Click(sender As Object, e As EventArgs) Handles Tlanalizarcompras.Click
        If TlSave.Enabled Then Return
        If lblIdProveedor.Text = "" Then Return
        ' Passing through Val and CStr normalises the id text, so "0012" is sent as "12".
        ComprasAnalist.LblIdProveedor.Text = CStr(Val(lblIdProveedor.Text))
        ComprasAnalist.LblAccion.Text = CInt(1)
        ComprasAnalist.Lblnameprovee.Text = txtproveedor.Text
        ' Each frequency is shown as text with " días" appended while its raw numeric value is
        ' kept in Tag, so the number can be read back without parsing the label.
        ComprasAnalist.Lblfrecdesp.Text = CStr(NuDespFrec.Value) + " días"
        ComprasAnalist.Lblfrecdesp.Tag = NuDespFrec.Value
        ComprasAnalist.LblFrecVisit.Text = CStr(NuVisifrec.Value) + " días"
        ComprasAnalist.LblFrecVisit.Tag = NuVisifrec.Value
        ComprasAnalist.MdiParent = Main
        ComprasAnalist.Show()
    End Sub
#End Region

    Private Sub PictureBox2_MouseHover(sender As Object, e As EventArgs) Handles PictureBox2.MouseHover
        Dim myMsg As String = "Código interno para organización e identificación del proveedor"
        ' The tooltip text and title are set again on every hover of the picture box rather than
        ' once when the form loads.
        tpl1.SetToolTip(PictureBox2, myMsg)
        tpl1.ToolTipTitle = "Código de Uso interno"
        tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub


    ''' <summary>
    ''' Limits txtmaxaretener to digits, the decimal separators, Backspace and Enter, and Enter
    ''' moves focus on to txtimport.
    ''' </summary>
    Private Sub Txtmaxaretener_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtmaxaretener.KeyPress
        ' A typed point or comma first goes through Cambiadecimales, so the separator stored is
        ' the one that function returns, not necessarily the key pressed.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case ".", ",", ChrW(Keys.Enter), ChrW(Keys.Back), "1", "2", "3", "4", "5", "6", "7", "8", "9", "0"
            Case Else
                ' Keys outside the allowed list fall to Case Else, which overwrites the typed
                ' character so it does not reach the text box.
                e.KeyChar = ""
        End Select
        If e.KeyChar = Chr(Keys.Enter) Then txtimport.Focus()
    End Sub

    Private Sub PorCobrarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PorCobrarToolStripMenuItem.Click
        ' The supplier id comes from Val of the label, so an empty label yields 0; the second
        ' argument is 0 for this item and 1 for the Cobrados item.
        Buscar_deudas(CInt(Val(lblIdProveedor.Text)), 0)
    End Sub

    Private Sub CobradosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CobradosToolStripMenuItem.Click
        Buscar_deudas(CInt(Val(lblIdProveedor.Text)), 1)
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        ' These three items only set lblWhat, which CargarProtocols reads to pick a table: "IVA"
        ' and "ISLR" have their own branches, and any other text, "MCP" included, takes the
        ' municipal branch.
        lblWhat.Text = "IVA"
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        lblWhat.Text = "ISLR"
    End Sub

    Private Sub RetencionesMunicipalesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RetencionesMunicipalesToolStripMenuItem.Click
        lblWhat.Text = "MCP"
    End Sub

    Private Sub TlConsultReten_Click(sender As Object, e As EventArgs) Handles TlConsultReten.Click
        ' The withholding search uses txtrif as the tax-id filter and the two date pickers as the
        ' range.
        If lblIdProveedor.Text = "0" Then Return
        If TlSave.Enabled Then Return
        CargarProtocols(DateRet1.Text, DateRet2.Text, cmbmovingReten.Text, txtrif.Text)
    End Sub

    ''' <summary>
    ''' Fills dbhistoric with the withholding records for one tax id between two dates, using the
    ''' table and columns chosen by lblWhat, and returns True only when at least one row was loaded.
    ''' </summary>
    Friend Function CargarProtocols(fecha1 As String, fecha2 As String, MyOpcion1 As String, MyCriterio1 As String) As Boolean
        CargarProtocols = False
        Dim saR3, saL3 As Date
        saR3 = CDate(fecha1)
        saL3 = CDate(fecha2)
        ' Both limits are rewritten zero-padded as year/month/day, so day 7 of month 3 becomes
        ' .../03/07, giving strings that compare correctly in the SQL BETWEEN range.
        Dim MyFrom2 As String = Format(saR3.Year, "0000") & "/" & Format(saR3.Month, "00") & "/" & Format(saR3.Day, "00")
        Dim MyUntil2 As String = Format(saL3.Year, "0000") & "/" & Format(saL3.Month, "00") & "/" & Format(saL3.Day, "00")

        ' On a failed connection it returns False before touching the shared command, adapter or
        ' data table.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' MyCommand, MyAdapter, MyData and CoN are shared objects, so parameters are cleared both
        ' before adding @rif and after the query, leaving nothing behind for the next caller.
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@rif", MyCriterio1)

        '********************IVA*****************************'
        If lblWhat.Text = "IVA" Then
            ' ColumnasHsoric builds the grid columns for the layout chosen here, and the Rows.Add
            ' argument order below must follow that column order exactly or values land in the
            ' wrong columns.
            ColumnasHsoric(0)
            Dim MiCriterio01 As String = "pifecha='" & FechaFormatedYMD(fecha1) & "'"
            MiCriterio01 = " pifecha BETWEEN '" & MyFrom2 & "' and '" & MyUntil2 & "'"
            MyCommand.CommandText =
                "select pirecibo, piperiodo, pifecha, pitipoper, pitipdoc, pirif, piname, pindoc, pinctrl, pinafec, pitotaltodo, piexento, pitotbase, pipralicu, pitotiva, piprreten, pitotret, pinexp, pifecharet, pivinc, piempty from pivva where pirif=@rif and " & MiCriterio01 &
                " Order By pifecha Desc;"

            Try
                MyAdapter.SelectCommand = MyCommand
                ' Fill runs inside the Try, so a database error shows a message and returns False
                ' instead of escaping to the click handler.
                MyAdapter.Fill(MyData)
                ' The grid is emptied only after the query succeeds, so a failed query leaves the
                ' earlier results on screen.
                dbhistoric.Rows.Clear()
                If MyData.Rows.Count > 0 Then
                    Dim i As Int32
                    For i = 0 To MyData.Rows.Count - 1
                        dbhistoric.Rows.Add(MyData.Rows(i).Item("pirecibo").ToString, MyData.Rows(i).Item("piperiodo").ToString,
                                           FechaFormatedCustomFromYMD(MyData.Rows(i).Item("pifecha").ToString),
                                           MyData.Rows(i).Item("pitipoper").ToString,
                                           MyData.Rows(i).Item("pitipdoc").ToString,
                                           MyData.Rows(i).Item("pirif").ToString, MyData.Rows(i).Item("pindoc").ToString,
                                           MyData.Rows(i).Item("pinctrl").ToString,
                                           MyData.Rows(i).Item("pinafec").ToString,
                                           Format(CDbl(Reemplazardecimales(MyData.Rows(i).Item("pitotaltodo").ToString)), "0.00"),
                                              Format(CDbl(Reemplazardecimales(MyData.Rows(i).Item("piexento").ToString)), "0.00"),
                                              Format(
                                                  CDbl(Reemplazardecimales(MyData.Rows(i).Item("pitotbase").ToString)),
                                                  "0.00"),
                                                  Format(CDbl(Reemplazardecimales(MyData.Rows(i).Item("pipralicu").ToString)), "0.00"),
                                              Format(CDbl(Reemplazardecimales(MyData.Rows(i).Item("pitotiva").ToString)),
                                                     "0.00"),
                                              Format(CDbl(Reemplazardecimales(MyData.Rows(i).Item("piprreten").ToString)),
                                                     "0.00"),
                                              Format(
                                                  CDbl(Reemplazardecimales(MyData.Rows(i).Item("pitotret").ToString)),
                                                  "0.00"), RifEmpresa.ToString,
                                              MyData.Rows(i).Item("pinexp").ToString,
                                              FechaFormatedCustomFromYMD(MyData.Rows(i).Item("pifecharet").ToString),
                                              MyData.Rows(i).Item("pivinc").ToString, MyData.Rows(i).Item("piname").ToString,
                                              Val(MyData.Rows(i).Item("piempty").ToString))
                    Next
                    Grid_Autoscrolling(dbhistoric)
                    ColorearInterFilas(dbhistoric, Color.LightCoral)
                    ' Rows come back newest date first, but this sort on column 0 sets the final
                    ' order shown; column 0 holds the receipt number here, while in the ISLR
                    ' branch it holds the period.
                    dbhistoric.Sort(dbhistoric.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
                    CargarProtocols = True
                End If
            Catch ex As Exception
                CargarProtocols = False
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Error al cargar retenciones")
            End Try
            '********************ISLR*****************************'
        ElseIf lblWhat.Text = "ISLR" Then
            ' The ISLR layout begins with the period, tax id and name and carries the receipt
            ' number further along, so the column-0 sort orders by period.
            ColumnasHsoric(1)
            Dim MiCriterio01 As String = "pefecha='" & FechaFormatedYMD(fecha1) & "'"
            MiCriterio01 = " pefecha BETWEEN '" & MyFrom2 & "' and '" & MyUntil2 & "'"
            MyCommand.CommandText =
                "select perecibo, peperiodo, pefecha, perif, pename, pendoc, penctrl, pecode, peconcepto, petotope, peprreten, petotret, peesite, peresiden, pejurid, pefechret, pestatus, pevinc, pensujeto, peabonado, peempty from peislr where perif=@rif and " & MiCriterio01 &
                " Order By pefecha Desc;"

            Try
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)
                dbhistoric.Rows.Clear()
                If MyData.Rows.Count > 0 Then
                    Dim i As Int32
                    For i = 0 To MyData.Rows.Count - 1
                        ' CDbl reads these ISLR amounts straight from the database text, without
                        ' the Reemplazardecimales step the IVA branch uses.
                        dbhistoric.Rows.Add(MyData.Rows(i).Item("peperiodo").ToString,
                                           MyData.Rows(i).Item("perif").ToString,
                                           MyData.Rows(i).Item("pename").ToString, FechaFormatedCustomFromYMD(MyData.Rows(i).Item("pefecha").ToString), MyData.Rows(i).Item("pendoc").ToString,
                                           MyData.Rows(i).Item("penctrl").ToString, MyData.Rows(i).Item("pecode").ToString,
                                           MyData.Rows(i).Item("peconcepto").ToString,
                                              My_Formati(CDbl(MyData.Rows(i).Item("petotope").ToString), DecTot, 1),
                                          My_Formati(CDbl(MyData.Rows(i).Item("peprreten").ToString), DecTot, 1),
                                              My_Formati(
                                                  CDbl(MyData.Rows(i).Item("petotret").ToString), DecTot, 1),
                                                  RifEmpresa.ToString, MyData.Rows(i).Item("peesite").ToString,
                                              MyData.Rows(i).Item("peresiden").ToString,
                                              MyData.Rows(i).Item("pejurid").ToString,
                                              FechaFormatedCustomFromYMD(MyData.Rows(i).Item("pefechret").ToString),
                                              MyData.Rows(i).Item("perecibo").ToString,
                                              MyData.Rows(i).Item("pestatus").ToString,
                                          MyData.Rows(i).Item("pevinc").ToString,
                                          My_Formati(CDbl(MyData.Rows(i).Item("pensujeto").ToString), DecTot, 1),
                                           My_Formati(CDbl(MyData.Rows(i).Item("peabonado").ToString), DecTot, 1),
                                           MyData.Rows(i).Item("peempty").ToString)
                    Next
                    Grid_Autoscrolling(dbhistoric)
                    ColorearInterFilas(dbhistoric, Color.LightCoral)
                    dbhistoric.Sort(dbhistoric.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
                    CargarProtocols = True
                End If
            Catch ex As Exception
                CargarProtocols = False
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Error al cargar retenciones")
            End Try
        Else
            '********************MCpal******************************
            ColumnasHsoric(2)
            Dim MiCriterio01 As String = "pefecha='" & FechaFormatedYMD(fecha1) & "'"
            MiCriterio01 = " pefecha BETWEEN '" & MyFrom2 & "' and '" & MyUntil2 & "'"
            ' The municipal query selects every column and reads twelve of them by name, so
            ' renaming one of those columns in retmcpal breaks this loader.
            MyCommand.CommandText = "select * from retmcpal where perif=@rif and " & MiCriterio01 & " Order By pefecha Desc"
            Try
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)
                dbhistoric.Rows.Clear()
                If MyData.Rows.Count > 0 Then
                    Dim i As Int32
                    For i = 0 To MyData.Rows.Count - 1
                        dbhistoric.Rows.Add(MyData.Rows(i).Item("perecibo").ToString,
                                           MyData.Rows(i).Item("perif").ToString,
                                           MyData.Rows(i).Item("pename").ToString, FechaFormatedCustomFromYMD(MyData.Rows(i).Item("pefecha").ToString), MyData.Rows(i).Item("pendoc").ToString,
                                           MyData.Rows(i).Item("penctrl").ToString,
                                           MyData.Rows(i).Item("peconcepto").ToString,
                                              FechaFormatedCustomFromYMD(MyData.Rows(i).Item("pefechret").ToString),
                                          My_Formati(CDbl(MyData.Rows(i).Item("petotret").ToString), DecTot, 1),
                                           My_Formati(CDbl(MyData.Rows(i).Item("pensujeto").ToString), DecTot, 1),
                                           My_Formati(CDbl(MyData.Rows(i).Item("petotope").ToString), DecTot, 1),
                                           My_Formati(CDbl(MyData.Rows(i).Item("peprreten").ToString), DecTot, 1))
                    Next
                    Grid_Autoscrolling(dbhistoric)
                    ' Municipal rows alternate in light gray where the IVA and ISLR listings use
                    ' light coral.
                    ColorearInterFilas(dbhistoric, Color.LightGray)
                    dbhistoric.Sort(dbhistoric.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
                    CargarProtocols = True
                End If
            Catch ex As Exception
                CargarProtocols = False
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Error al cargar retenciones")
            End Try
        End If
        ' The connection is closed on every path that got past ConectaLe, because each branch
        ' catches its own exception instead of rethrowing.
        CN_Close(CoN)
        MyCommand.Parameters.Clear()
    End Function

End Class
