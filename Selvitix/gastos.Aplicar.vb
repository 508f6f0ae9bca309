' Saves an expense document entered on the Gastos form when the apply button is pressed. Checks
' run first, in order: document fields for the chosen document type, supplier, currency and rate,
' dates, expense account and description. After two message boxes the record is inserted into or
' updated in lista_gastos, depending on Crear. When the fiscal box is checked, the document also
' goes to the purchase book through Inst_Add_LibroCompras. When supplier debt applies, an existing
' debt found for the supplier and reference is updated and PagoProveedores opens modally. The form
' is then reset and the expense list reloaded.
Imports MySql.Data.MySqlClient
Imports System.Math
Partial Public Class Gastos
    Inherits System.Windows.Forms.Form

    Private Sub btnaplica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaplica.Click
        ' The label text is converted to a number for this comparison, so a zero total leaves
        ' without any message and nothing is saved.
        If lbltotalGasto.Text = 0 Then Exit Sub


        If txtprov.Text = "" Or txtrifprov.Text = "" Then
            MsgBox("¡Debe seleccionar un proveedor!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Gastos")
            Exit Sub
        ElseIf txtrifprov.Text = "" Then
            MsgBox("¡Debe escribir el " & IDpais.ToString & " del Proveedor!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "datos incompletos")
            txtrifprov.Focus()
            Exit Sub
        End If
        PreparaTipoDoc()
        Dim IdMoneda As Byte = ModMain.DevMonedaID(cmbtipomenda.Text)
        ' The document type code chooses the checks: 0 invoice, 1 credit note, 4 debit note, 2
        ' receipt, and any other code falls to the last branch. Single quotes are removed, the
        ' text is trimmed and the result is written back into the boxes, so the later checks, the
        ' summary box and the SQL all use the cleaned values.
        If TipoDocCompraGastosINT(cmbtipodoc.Text) = 0 Then '(0 = Factura)
            txtnumfac.Text = Trim(Replace(txtnumfac.Text, "'", ""))
            txtcontrol.Text = Trim(Replace(txtcontrol.Text, "'", ""))
            If txtnumfac.Text = "" Then
                MsgBox("¡Debe especificar el numero de factura!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Gastos")
                txtnumfac.Focus()
                Exit Sub
            End If
            If txtcontrol.Text = "" Then
                MsgBox("¡Debe especificar el numero de control!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Gastos")
                txtcontrol.Focus()
                Exit Sub
            End If
            If cmbcaracteristicas.Text = "" Then
                MsgBox("¡Debe seleccionar las caracteristicas de la Factura!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "datos incompletos")
                Exit Sub
            End If
        ElseIf TipoDocCompraGastosINT(cmbtipodoc.Text) = 1 Then  '(1=Nota de Credito)
            txtnumfac.Text = Trim(Replace(txtnumfac.Text, "'", ""))
            If txtnumfac.Text = "" Then
                MsgBox("¡Falta el Numero de Nota de Credito (0)!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "datos incompletos")
                txtnumfac.Focus()
                Exit Sub
            End If
            txtcontrol.Text = Trim(Replace(txtcontrol.Text, "'", ""))
            If txtcontrol.Text = "" Then
                MsgBox("¡Falta el Numero de Control (00-00000)!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "datos incompletos")
                txtcontrol.Focus()
                Exit Sub
            End If
            txtna.Text = Trim(Replace(txtna.Text, "'", ""))
            If txtna.Text = "" Then
                MsgBox("¡Falta el Numero Factura afectada (0)!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "datos incompletos")
                txtna.Focus()
                Exit Sub
            End If
            If cmbcaracteristicas.Text = "" Then
                MsgBox("¡Debe seleccionar las caracteristicas de la Factura!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "datos incompletos")
                Exit Sub
            End If
            ' A credit note needs an affected document for this supplier, found either among
            ' purchases or among expenses. If neither holds it, the user is warned but may still
            ' continue.
            If cmbtipodoc.Text = TipoDocCompraGastosSTR(1) Then
                If Not VerificarSiExisteoNoDocCompra(Trim(txtna.Text), Val(txtidprov.Text)) And Not VerificarSiExisteoNoDocGasto(Trim(txtna.Text), Val(txtidprov.Text)) Then
                    MsgBox("¡No existe el numero de Documento afectado " & txtna.Text & ", del proveedor " & txtprov.Text & "!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Documento afectado no encontrado")
                    ' MsgBox returns a MsgBoxResult, which is kept as Int16 and compared with
                    ' MsgBoxResult.No.
                    Dim regre As Int16 = MsgBox("¿Desea continuar con la Nota de Crédito de Igual manera?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Procesar Nota de Crédito")
                    If regre = MsgBoxResult.No Then Exit Sub
                End If
            End If
        ElseIf TipoDocCompraGastosINT(cmbtipodoc.Text) = 4 Then  '(4= NOta de Débito)
            txtnumfac.Text = Trim(Replace(txtnumfac.Text, "'", ""))
            If txtnumfac.Text = "" Then
                MsgBox("¡Falta el Numero de Nota de Débito (0)!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "datos incompletos")
                txtnumfac.Focus()
                Exit Sub
            End If
            txtcontrol.Text = Trim(Replace(txtcontrol.Text, "'", ""))
            If txtcontrol.Text = "" Then
                MsgBox("¡Falta el Numero de Control (00-00000)!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "datos incompletos")
                txtcontrol.Focus()
                Exit Sub
            End If
            txtna.Text = Trim(Replace(txtna.Text, "'", ""))
            If txtna.Text = "" Then
                MsgBox("¡Falta el Numero Factura afectada (0)!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "datos incompletos")
                txtna.Focus()
                Exit Sub
            End If
            If cmbcaracteristicas.Text = "" Then
                MsgBox("¡Debe seleccionar las caracteristicas de la Factura!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "datos incompletos")
                Exit Sub
            End If
        ElseIf TipoDocCompraGastosINT(cmbtipodoc.Text) = 2 Then  '(2=Recibo)
            txtnumfac.Text = Trim(Replace(txtnumfac.Text, "'", ""))
            If txtnumfac.Text = "" Then
                ' With ChkSinNroDoc checked, an empty number becomes "0" for now, and the
                ' generated reference number replaces it further down before saving.
                If ChkSinNroDoc.Checked = False Then
                    MsgBox("¡Falta el Numero de Recibo (0)!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "datos incompletos")
                    txtnumfac.Focus()
                    Exit Sub
                Else
                    txtnumfac.Text = "0"
                End If
            End If
            ' Receipts are forced out of the fiscal book, so EntradaControl stays False and no
            ' purchase book entry is made for them.
            chkentra.CheckState = CheckState.Unchecked
        Else
            txtnumfac.Text = Trim(Replace(txtnumfac.Text, "'", ""))
            If txtnumfac.Text = "" Then
                If ChkSinNroDoc.Checked = False Then
                    MsgBox("¡Falta el Numero de Documento (0)!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "datos incompletos")
                    txtnumfac.Focus()
                    txtnumfac.Focus()
                    Exit Sub
                Else
                    txtnumfac.Text = "0"
                End If
            End If
            chkentra.CheckState = CheckState.Unchecked
        End If

        ' A non-numeric rate becomes 0 so the next check can catch a foreign currency document
        ' that has no exchange rate.
        If Not IsNumeric(txttasacambio.Text) Then txttasacambio.Text = 0
        If cmbtipomenda.Text <> Mone.ToString And CDbl(txttasacambio.Text) = 0 Then
            MsgBox("¡Si la moneda del documento es distino a la principal debe definir la tasa de cambio correspondiente!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Falta tasa de cambio del valor moneda")
            Exit Sub
        End If
        ' Only condition code 1 requires a supplier id; Val of an empty id box gives 0, which is
        ' rejected.
        If Not LoDevConditionINT(cmbcondicion.Text) = 1 Then
        Else
            If Val(txtidprov.Text) = 0 Then
                MsgBox("¡Debe seleccionar un proveedor para agregar una compra a credito!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Gastos")
                Exit Sub
            End If
        End If
        ' The cash date shown on the main form serves as today for all the date limits below.
        Dim DateCaja As Date = ModMain.EformatTime(Main.LblFecaja.Text)
        Dim DateAplica As Date = ModMain.EformatTime(txtdateaplica.Text)
        Dim FechaEmisionDocumento As Date = ModMain.EformatTime(txtdateemite.Text)
        If ModMain.EformatTime(txtdateemite.Text) > DateCaja Then
            MsgBox("¡La fecha seleccionada es mayor a la actual!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Gastos")
            txtdateemite.Focus()
            Exit Sub
        ElseIf DateAplica > DateCaja Then
            MsgBox("¡La fecha de aplicación es mayor a la actual!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Gastos")
            txtdateaplica.Focus()
            Exit Sub
        ElseIf DateAplica > DateCaja Then
            MsgBox("¡No puede Registrar una compra con fecha de Aplicación superior a la actual!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Fecha de Registro: " & txtdateaplica.Text & " -  Fecha de Hoy: " & Main.LblFecaja.Text)
            txtdateaplica.Focus()
            Exit Sub
        End If
        ' Months are compared within the same year, and any earlier year also asks. For example, emission in
        ' month 5 and application in month 4 of the same year ask for confirmation.
        If DateAplica.Year < FechaEmisionDocumento.Year Or (DateAplica.Month < FechaEmisionDocumento.Month And DateAplica.Year = FechaEmisionDocumento.Year) Then
            MsgBox("¡El Mes (Fecha)de Aplicación de esta compra es menor al mes(Periodo) en curso!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Fecha de Registro: " & txtdateaplica.Value & " Fecha de Hoy: " & Main.LblFecaja.Text)
            Dim regreso As Int16 = MsgBox("Fecha de Emisión: " & txtdateemite.Value & ",Fecha de Aplicación: " & txtdateaplica.Text & vbCrLf & "¿Desea Permitir este Cambio? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Fecha de Aplicación distinta a Emisión")
            If regreso = MsgBoxResult.No Then
                txtdateaplica.Focus()
                Exit Sub
            End If
        End If
        ' The placeholder entry of the expense combo counts as no account chosen.
        If cmbgastos.Text = "" Or cmbgastos.Text = "¡Personalizar la Cuenta!" Then
            MsgBox("Descripción de Gasto No Valido", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Tipo de Gasto / Servicio")
            cmbgastos.Focus()
            Exit Sub
        End If
        If txtdescribo.Text = "" Then
            MsgBox("Especifique una Descipción Breve del Gasto", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Especifique Detalle de Gasto / Servicio")
            txtdescribo.Focus()
            Exit Sub
        End If
        Dim CondicionPrincipal As String = LoDevConditionSTR(0)
        ' The combo text is mapped to its code and back, so CondicionPrincipal holds the standard
        ' text for that condition.
        CondicionPrincipal = LoDevConditionSTR(LoDevConditionINT(cmbcondicion.Text))
        Dim AumentarDeudaProveedor As Boolean = True
        ' CondicionPrincipal was taken before this line, so the summary box shows the condition as
        ' chosen, while the SQL below reads cmbcondicion.Text and saves the forced cash condition.
        If TipoDocCompraGastosINT(cmbtipodoc.Text) = 1 Then  'si es nota de crédito la forma de pago es 0 contado ya que no se requiere de pago o genera deuda al encontrarse relacionada
            cmbcondicion.Text = LoDevConditionSTR(0)
        Else
            If CondicionPrincipal = LoDevConditionSTR(0) Then
            End If
        End If
        If chkentra.CheckState = CheckState.Unchecked And LoDevConditionINT(0) = 0 Then
            AumentarDeudaProveedor = False
        End If

        ' Summary for the user to review; the supplier name is cut to 30 characters here only, and
        ' Label6.Text is appended at the end.
        MsgBox("Proveedor: " & Strings.Left(txtprov.Text.ToUpper, 30) & vbCrLf & cmbcaracteristicas.Text & " " & txtnumfac.Text & vbCrLf & "Control # " & txtcontrol.Text & vbCrLf & "Condición: " & CondicionPrincipal & vbCrLf & "Fecha de Documento: " & txtdateemite.Text & vbCrLf & "Fecha de Vencimiento: " & txtdatevence.Text & vbCrLf & "Fecha de Aplicación: " & txtdateaplica.Text & vbCrLf & Label6.Text, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Datos del Documento")
        ' Last chance to cancel; answering No returns before anything is written to the database.
        Dim dcd As Int16 = MsgBox("¿Seguro que desea Guardar y Aplicar esta compra de Gastos?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Gastos y Servicios")
        If dcd = MsgBoxResult.No Then Exit Sub
        Dim NumeroEditar As Integer = 0
        Dim EntradaControl As Boolean = False
        ' TotBs stays in the main currency and is used for gbtotal and the purchase book; the two
        ' adjusted values may be converted below and feed gotrsaldoajustado and the supplier debt.
        Dim TotBs As Double = lbltotalGasto.Text
        Dim TotBsAju As Double = lbltotalGasto.Text
        Dim TotTrSaldoAjustado As Double = lblpagadodeuda.Text
        ' A rate that is still missing or zero falls back to the rate for the currency of
        ' CuentasEnDivisasShort. After the check above, a zero rate can reach this point only for
        ' a document in the main currency.
        If Not IsNumeric(txttasacambio.Text) Then txttasacambio.Text = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(CuentasEnDivisasShort))
        If txttasacambio.Text = 0 Then
            txttasacambio.Text = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(CuentasEnDivisasShort))
        End If
        ' For a document currency other than id 0, amounts are divided by the rate and formatted
        ' with DecTot decimals. For example, a total of 1000 at rate 40 gives 25.
        If IdMoneda > 0 Then
            TotBsAju = My_Formati(TotBsAju / CDbl(txttasacambio.Text), DecTot, 0)
            TotTrSaldoAjustado = My_Formati(TotTrSaldoAjustado / CDbl(txttasacambio.Text), DecTot, 0)
        End If
        ' Document type code converted for the debt record, used only in
        ' Inst_CrearEditarDeudaSupplierxDocs.
        Dim IdTipoDocumento As Byte = ConvertTipoDocForDeuda(TipoDocCompraGastosINT(cmbtipodoc.Text))
        ' Crear = 0 inserts a new expense; any other value updates the one whose reference is
        ' shown in LblCompran.
        If Crear = 0 Then
            ' A document counts as a duplicate when supplier id, document number and control
            ' number all match an existing expense.
            If VerificarSiExisteoNoGasto(Val(txtidprov.Text), txtnumfac.Text, txtcontrol.Text) Then
                MsgBox("¡Ya existe una compra con estos mismos datos!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Existe una posible dualidad con esta compra")
                Exit Sub
            End If
            ' The new reference ties the records together: it is gref here, and the link key for
            ' the purchase book, the supplier debt and the payment form below.
            NumeroEditar = AumentarNumbers("f"c)
            LblCompran.Text = NumeroEditar
            ' Documents without a number take the reference number itself, replacing the "0" set
            ' during the checks.
            If ChkSinNroDoc.Checked = True Then txtnumfac.Text = NumeroEditar
            ' Each value must match its column by position. Note that gdescribe takes the
            ' description box and gstatus the expense account text, gtipo takes the condition
            ' code, gfiscal the fiscal checkbox state (0 or 1), gnota the document type and gintro
            ' the characteristics code. Text is cut to 140, 22, 70 and 15 characters, quotes are
            ' removed and then escaped, and dots are removed from the tax id. The fourth base, tax
            ' and rate slots are written as 0, and so are gpagado and gdefine.
            If CrearVarios("INSERT INTO lista_gastos(gref,gfecha,gfechaa,gnumerof,gncontrol,gnafect,gidprov,gprovnombre,gprovrif," &
                           "gfechavence,gdescribe,gstatus,gb1,gb2,gb3,gb4,gbex,gbiva1,gbiva2,gbiva3,gbiva4,gvaliv1,gvaliv2,gvaliv3," &
                           "gvaliv4,gbtotal,gotrsaldoajustado,gtipo,gfiscal,gnota,gusuario,gequipo,gintro,gtasacambio,gpagado,gmoneda," &
                           "g_flete2,gdefine,gpercibido,gigtf,bpagoscode) VALUES(" & NumeroEditar & ",'" & ModMain.FechaFormatedYMD(txtdateemite.Text) &
                           "','" & ModMain.FechaFormatedYMD(txtdateaplica.Text) & "','" & MySqlHelper.EscapeString(txtnumfac.Text) & "','" & MySqlHelper.EscapeString(txtcontrol.Text) & "','" & MySqlHelper.EscapeString(txtna.Text) &
                           "'," & Val(txtidprov.Text) & ",'" & MySqlHelper.EscapeString(Strings.Left(Replace(txtprov.Text.ToUpper, "'", ""), 140)) & "','" &
                           MySqlHelper.EscapeString(Strings.Left(Replace(Replace(txtrifprov.Text, ".", ""), "'", ""), 22)) & "','" & ModMain.FechaFormatedYMD(txtdatevence.Text) & "','" & MySqlHelper.EscapeString(Strings.Left(Replace(txtdescribo.Text, "'", ""), 70)) & "','" & MySqlHelper.EscapeString(Strings.Left(Replace(cmbgastos.Text, "'", ""), 15)) & "'," &
                           PrepararMontosDBLparaDB(CDbl(txtbase1.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtbase2.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtbase3.Text)) & "," & 0 & "," & PrepararMontosDBLparaDB(CDbl(txtexento.Text)) & "," &
                           PrepararMontosDBLparaDB(CDbl(lbli1.Text)) & "," & PrepararMontosDBLparaDB(CDbl(lbli2.Text)) & "," & PrepararMontosDBLparaDB(CDbl(lbli3.Text)) & "," & 0 & "," &
                           PrepararMontosDBLparaDB(LocalIva(0)) & "," & PrepararMontosDBLparaDB(LocalIva(1)) & "," & PrepararMontosDBLparaDB(LocalIva(2)) & ",0," & PrepararMontosDBLparaDB(TotBs) & "," & PrepararMontosDBLparaDB(TotBsAju) & "," &
                           LoDevConditionINT(cmbcondicion.Text) & "," & chkentra.CheckState & ",'" & ModMain.TipoDocCompraGastosINT(cmbtipodoc.Text) & "','" & MySqlHelper.EscapeString(ModMain.UsuarioEnMemoriaTemporal) & "','" & MySqlHelper.EscapeString(ModMain.YoSoy) & "'," &
                           DevolverCaracteristicasINT(cmbcaracteristicas.Text) & "," & PrepararMontosDBLparaDB(CDbl(txttasacambio.Text)) & "," & PrepararMontosDBLparaDB(0) & "," & ModMain.DevMonedaID(cmbtipomenda.Text) & "," & Val(chknodeducible.CheckState) & ",0," & PrepararMontosDBLparaDB(CDbl(txtpercibido.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtigtf.Text)) & "," & Val(LblPedidoE.Text) & ")", 0) = True Then
                ' The purchase book step runs only after a successful save with the fiscal box
                ' checked.
                If chkentra.CheckState = CheckState.Checked Then
                    EntradaControl = True
                End If
            Else
                MsgBox("¡Imposible almacenar este gasto,por favor verifique los datos!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Gastos y Servicios")
                Exit Sub
            End If
        Else
            ' Editing keeps the reference already assigned, so the purchase book and debt links
            ' stay on the same number.
            NumeroEditar = Val(LblCompran.Text)
            If ChkSinNroDoc.Checked = True Then txtnumfac.Text = NumeroEditar
            ' Rewrites the same fields as the insert for the row whose gref matches, leaving gref
            ' and gpagado untouched.
            If CrearVarios("UPDATE lista_gastos set gfecha='" & ModMain.FechaFormatedYMD(txtdateemite.Text) & "',gfechaa='" & ModMain.FechaFormatedYMD(txtdateaplica.Text) & "',gnumerof='" & MySqlHelper.EscapeString(txtnumfac.Text) & "',gncontrol='" & MySqlHelper.EscapeString(txtcontrol.Text) & "',gnafect='" & MySqlHelper.EscapeString(txtna.Text) & "',gidprov=" & Val(txtidprov.Text) &
                           ",gprovnombre='" & MySqlHelper.EscapeString(Strings.Left(Replace(txtprov.Text.ToUpper, "'", ""), 140)) & "',gprovrif='" & MySqlHelper.EscapeString(Strings.Left(Replace(Replace(txtrifprov.Text, ".", ""), "'", ""), 22)) & "',gfechavence='" & ModMain.FechaFormatedYMD(txtdatevence.Text) & "'," &
                           "gdescribe='" & MySqlHelper.EscapeString(Strings.Left(Replace(txtdescribo.Text, "'", ""), 70)) & "',gstatus='" & MySqlHelper.EscapeString(Strings.Left(Replace(cmbgastos.Text, "'", ""), 15)) & "',gb1=" & PrepararMontosDBLparaDB(CDbl(txtbase1.Text)) & "," &
                           "gb2=" & Replace(CDbl(txtbase2.Text), ",", ".") & ",gb3=" & PrepararMontosDBLparaDB(CDbl(txtbase3.Text)) & ",gb4=" & PrepararMontosDBLparaDB(0) & ",gbex=" & PrepararMontosDBLparaDB(CDbl(txtexento.Text)) & ",gbiva1=" & PrepararMontosDBLparaDB(CDbl(lbli1.Text)) & ",gbiva2=" & PrepararMontosDBLparaDB(CDbl(lbli2.Text)) & ",gbiva3=" & PrepararMontosDBLparaDB(CDbl(lbli3.Text)) & "," &
                           "gbiva4=" & 0 & ",gvaliv1=" & PrepararMontosDBLparaDB(LocalIva(0)) & ",gvaliv2=" & PrepararMontosDBLparaDB(LocalIva(1)) & ",gvaliv3=" & PrepararMontosDBLparaDB(LocalIva(2)) & ",gvaliv4=0,gbtotal=" & PrepararMontosDBLparaDB(TotBs) & ",gotrsaldoajustado=" & PrepararMontosDBLparaDB(TotBsAju) & ",gtipo=" & LoDevConditionINT(cmbcondicion.Text) & ",gintro=" & DevolverCaracteristicasINT(cmbcaracteristicas.Text) & ",gfiscal=" & Val(chkentra.CheckState) & ",gusuario='" & MySqlHelper.EscapeString(UsuarioEnMemoriaTemporal) & "',gequipo='" & MySqlHelper.EscapeString(YoSoy) & "',gnota=" & ModMain.TipoDocCompraGastosINT(cmbtipodoc.Text) &
                           ",gtasacambio=" & PrepararMontosDBLparaDB(CDbl(txttasacambio.Text)) & ",gmoneda=" & ModMain.DevMonedaID(cmbtipomenda.Text) & ",g_flete2=" & Val(chknodeducible.CheckState) & ",gdefine=0,gpercibido=" & PrepararMontosDBLparaDB(CDbl(txtpercibido.Text)) & ",gigtf=" & PrepararMontosDBLparaDB(CDbl(txtigtf.Text)) & ",bpagoscode=" & Val(LblPedidoE.Text) & " where gref='" & NumeroEditar & "'", 0) = True Then
                ' Removes purchase book rows for this reference before one is added again below.
                ' This runs even when the fiscal box is now unchecked, so unchecking it removes
                ' the document from the book.
                CrearVarios("delete from lbcompras where lbref=" & NumeroEditar, 1)
                If chkentra.CheckState = CheckState.Checked Then
                    EntradaControl = True
                End If
            Else
                MsgBox("¡Imposible Modificar este Gasto,por favor verifique los datos!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Gastos y Servicios")
                Exit Sub
            End If
        End If
        If EntradaControl Then
            ' Chooses the book fields by document type: an invoice puts its own number in NFAfe; a
            ' credit or debit note puts the affected document in NCAfe and its own number in
            ' NDAfe.
            Dim TipoNotaAfectada As Integer = 0 'Factura (essta es la unica que se esta usando aqui para este libro de compras)
            Dim NFAfe As String
            Dim NCAfe As String
            Dim NDAfe As String
            Dim SigPositivo As String

            If cmbtipodoc.Text = TipoDocCompraGastosSTR(1) Then
                TipoNotaAfectada = 1 'Nota de Credito
                NFAfe = ""
                NCAfe = txtna.Text
                NDAfe = txtnumfac.Text
                ' The sign is joined to each amount as text, so a credit note of 1160 is passed as
                ' "-1160" and subtracts in the book.
                SigPositivo = "-"
            ElseIf cmbtipodoc.Text = TipoDocCompraGastosSTR(4) Then
                TipoNotaAfectada = 4 'Nota de Débito
                NFAfe = ""
                NCAfe = txtna.Text
                NDAfe = txtnumfac.Text
                SigPositivo = ""
            Else
                TipoNotaAfectada = 0 'Factura
                NFAfe = txtnumfac.Text
                NCAfe = ""
                NDAfe = ""
                SigPositivo = ""
            End If
            Dim CreadoEnLibros As Boolean = False
            ' Amounts go in the main currency (TotBs, not the converted total). The tax rates and
            ' the perceived and IGTF labels are passed without the sign.
            If ModMain.Inst_Add_LibroCompras(NumeroEditar, txtdateemite.Value, txtdateaplica.Text, txtrifprov.Text, txtprov.Text.ToUpper, NFAfe, NDAfe, txtcontrol.Text, TipoNotaAfectada, 0, NCAfe, SigPositivo & TotBs, SigPositivo & 0,
                      SigPositivo & CDbl(lblpcostoexento.Text), SigPositivo & CDbl(lblpcosto1.Text), SigPositivo & CDbl(lbli1.Text), SigPositivo & CDbl(lblpcosto2.Text), SigPositivo & CDbl(lbli2.Text), SigPositivo & CDbl(lblpcosto3.Text), SigPositivo & CDbl(lbli3.Text), LocalIva(0), LocalIva(1), LocalIva(2), 0, 0, 0,
                                             lblpcostopercibido.Text, lblpigtf.Text, "", "", 1, "", "") Then
                ' The success message appears only when the book call returns True; on False
                ' nothing is shown and the flow still goes on to the debt step.
                MsgBox("¡Reporte de Gastos Modificado y Aplicado satisfactoriamente!" & vbCrLf & "(Aplicado al Libro de Compras)", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Compras y Gastos")
                CreadoEnLibros = True
            End If
            If CreadoEnLibros = True And cmbtipodoc.Text = TipoDocCompraGastosSTR(1) Then
            End If
        Else
            ' Reached when the fiscal box was unchecked, which always includes receipts and other
            ' non-fiscal types.
            MsgBox("¡Reporte de Gastos Modificado y Aplicado satisfactoriamente!" & vbCrLf & "(No ingresa al Libro de Compras)", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Compras y Gastos")
        End If

        'CREAR LA DEUDA de la compra de GASTOS
        If AumentarDeudaProveedor Then
            ' The lookup returns the credit id at index 0 and its currency at index 1. With fewer
            ' than two elements no debt call is made.
            Dim IdDeudaExistente() As Integer = ModMain.DevIDCreditoSupplierAndMoneda(Val(txtidprov.Text), NumeroEditar)
            If IdDeudaExistente.Length > 1 Then
                Dim IdCredito As Integer = IdDeudaExistente(0)
                Dim IdMonedaCred As Byte = IdDeudaExistente(1)
                ' Despite the variable name, this passes the form's currency id to the debt
                ' record.
                Dim statusCred As Byte = ModMain.DevMonedaID(cmbtipomenda.Text)
                Dim WhatUSer As Byte = 2 'modificado
                ' The debt is written with the converted totals and the rate, so its amounts
                ' follow the document currency and not TotBs.
                If ModMain.Inst_CrearEditarDeudaSupplierxDocs(IdCredito, WhatUSer, Val(txtidprov.Text), 0, IdTipoDocumento, txtnumfac.Text, txtdateemite.Text,
                                                              txtdatevence.Text, statusCred, TotBsAju, TotTrSaldoAjustado, txttasacambio.Text, 0, NumeroEditar, "", ModMain.GetIdNombreCaja(EstacionDiarioTurno), UsuarioEnMemoriaTemporal, 0, txtdescribo.Text) Then
                    ' The confirmation is shown only for condition code 1.
                    If LoDevConditionINT(cmbcondicion.Text) = 1 Then
                        MsgBox("¡Nueva Deuda por Pagar Creada satisfactoriamente!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Cuentas por pagar en proceso")
                    End If

                End If
            End If
            ' The payment form is opened only when it is not already open. It receives the
            ' supplier, the reference, module 2 and the condition, and ShowDialog blocks, so the
            ' reset below waits until it is closed.
            If Not ModMain.FormIsOpenYet("PagoProveedores") Then
                Dim QModulo As Byte = 2 'PROVEEDORES
                Dim fromform As Byte = 1
                PagoProveedores.PrepararEntorno(fromform, Val(txtidprov.Text), NumeroEditar, QModulo, LoDevConditionINT(cmbcondicion.Text), Main.LblFecaja.Text)
                PagoProveedores.ShowDialog()
            End If

        End If

        ' The StringBuilder is emptied and refilled with supplier name, tax id and id joined by
        ' "ƒ", so it holds only the supplier of the last saved document.
        Lastprov.Length = 0
        Lastprov.Append(txtprov.Text & "ƒ" & txtrifprov.Text & "ƒ" & txtidprov.Text)
        ' The form returns to a new document state: fields cleared, edit and delete tools
        ' disabled, and the document type, characteristics and condition combos set to their
        ' defaults.
        LIMPIAR_tODOS()
        btnaplica.Enabled = False
        btnfin.Enabled = False
        LblCompran.Text = ""
        LockAll(False)
        cmbtipodoc.Text = TipoDocCompraGastosSTR(0)
        cmbcaracteristicas.Text = "Forma Libre"
        cmbcondicion.Text = "Contado"
        tledit.Enabled = False
        tlkill.Enabled = False
        TlSeePayWay.Enabled = False
        ' The expense list is reloaded for the date range and filter shown, so the saved or edited
        ' document appears in it.
        CargarGastos(date1.Text, date2.Text, cmbmoving.Text)
        Exit Sub
    End Sub

End Class
