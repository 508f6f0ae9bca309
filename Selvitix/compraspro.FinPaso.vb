' Validates a purchase's header, moves the form into product entry, and can load purchase-order
' rows into the entry fields one at a time; it also initialises the header lists and handles form
' closing. btnfinpaso1_Click checks supplier, document numbers, exchange rate, import data and
' dates, and turns blank amounts into zero. For a new purchase it also rejects duplicates and
' shows a summary; for an existing one it reloads that purchase. The shared flag siloimporta, set
' during that click, drives SiImportadelotrolado and PrepararImportadelotrolado, which walk
' dbocitems using lblvoypor as the position and lbltermina as the total. LlenarListados sets the
' combo defaults that the click handler later compares against.
Imports System.Data.Odbc
Imports System.Data.Common
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Partial Public Class compraspro
    Inherits System.Windows.Forms.Form

#Region "IMportar"
    ''' <summary>
    ''' Checks run in a fixed order and each failure shows a message and exits, so normalisation,
    ''' duplicate detection and the tab switch run only after every earlier check has passed.
    ''' </summary>
    Private Sub btnfinpaso1_Click(sender As Object, e As EventArgs) Handles btnfinpaso1.Click
        If txtprov.Text = "" Or txtrifprov.Text = "" Then
            MsgBox("¡Debe seleccionar un proveedor!", vbExclamation, "Compras")
            Exit Sub
        End If
        If Val(txtidprov.Text) = 0 Then
            MsgBox("¡Debe seleccionar un proveedor existente!", vbExclamation, "Proveedores")
            Exit Sub
        End If
        If txtnumfac.Text = "" Then
            MsgBox("¡Debe especificar el numero de factura!", vbExclamation, "Compras")
            txtnumfac.Focus()
            Exit Sub
        End If
        If txtcontrol.Text = "" Then
            MsgBox("¡Debe especificar el numero de control!", vbExclamation, "Compras")
            txtcontrol.Focus()
            Exit Sub
        End If

        If TipoDocCompraGastosINT(cmbtipodoc.Text) = 1 And txtna.Text = "" Then
            MsgBox("¡Debe especificar el Numero de factura afectada!", vbExclamation, "Compras")
            txtna.Focus() : Exit Sub
        End If

        ' A non-numeric rate is set to 0 so the CDbl calls below cannot throw; a zero rate then
        ' blocks the step whenever the document currency or the debt currency differs from the
        ' main currency Mone.
        If Not IsNumeric(txttasacambio.Text) Then txttasacambio.Text = 0
        If cmbtipomenda.Text <> Mone.ToString And CDbl(txttasacambio.Text) = 0 Then
            MsgBox("¡Si la moneda del documento es distino a la principal debe definir la tasa de cambio correspondiente!", MsgBoxStyle.Information, "Falta tasa de cambio del valor moneda")
            Exit Sub
        End If
        If cmbDefinitionDeuda.Text <> Mone.ToString _
        And CDbl(txttasacambio.Text) = 0 Then
            MsgBox("¡Si la Moneda de Definición de Deuda es distinta a la moneda principal debe definir el monto de la tasa de cambio correspondiente!", MsgBoxStyle.Information, "Falta tasa de cambio del valor moneda")
            Exit Sub
        End If
        If LoDevConditionINT(cmbcondicion.Text) = 1 Then
            If Val(txtidprov.Text) = 0 Then
                MsgBox("¡Debe seleccionar un proveedor para agregar una compra a credito!", vbExclamation, "Compras")
                Exit Sub
            End If
        End If

        ' Ambit code 1 is the import case; when Label118 is above zero it also requires F.O.B.,
        ' C.I.F., the import form number and the file number.
        If LoDevAmbitoINT(cmbambito.Text) = 1 Then
            If CDbl(Label118.Text) > 0 Then
                If Val(txtfobi.Text) = 0 Then
                    MsgBox("¡Debe especificar el total F.O.B. (Total Productos)!", vbExclamation, "Datos Incompletos")
                    txtfobi.Focus() : Exit Sub
                End If
                If Val(txtvcifi.Text) = 0 Then
                    MsgBox("¡Debe especificar los valores para obtener el Valor C.F.I.!", vbExclamation, "Datos Incompletos")
                    TextBox4.Focus() : Exit Sub
                End If

                If txtPLanillaImport.Text = "" Then
                    MsgBox("¡Debe especificar el Número de Planilla de Importación!", vbExclamation, "Datos Incompletos")
                    txtPLanillaImport.Focus() : Exit Sub
                End If
                If txtExpediente.Text = "" Then
                    MsgBox("¡Debe especificar el Número de Expediente de Importación!", vbExclamation, "Datos Incompletos")
                    txtExpediente.Focus() : Exit Sub

                End If
            End If

        End If


        Dim Fecotizacion As Date
        ' The reference "today" is parsed from Main.LblFecaja, not taken from the system clock, so
        ' emission and application dates are limited to that cash date.
        Fecotizacion = EformatTime(Main.LblFecaja.Text)
        Dim FecAplicacion As Date = txtdateaplica.Value
        Dim Fecemision As Date = txtdateemite.Value
        Dim Fechaposiblevenci As Date
        If EformatTime(txtdateemite.Text) > Fecotizacion Then
            MsgBox("¡La fecha seleccionada es mayor a la actual!", vbExclamation, "Compras")
            txtdateemite.Focus()
            Exit Sub
        End If
        If FecAplicacion > Fecotizacion Then
            MsgBox("¡La fecha de aplicación es mayor a la actual!", vbExclamation, "Compras")
            txtdateaplica.Focus()
            Exit Sub
        End If

        If FecAplicacion > Fecotizacion Then
            MsgBox("¡No puede Registrar una compra con fecha de Aplicación superior a la actual!", vbExclamation, "Fecha de Registro: " & txtdateaplica.Text & " -  Fecha de Hoy: " & Main.LblFecaja.Text)
            txtdateaplica.Focus()
            Exit Sub
        End If
        ' Months are compared as Year*12+Month, so application in January of year Y (12Y+1) is one
        ' month after December of year Y-1 (12Y); an application month earlier than the emission
        ' month needs the user's confirmation.
        If FecAplicacion.Year * 12 + FecAplicacion.Month < Fecemision.Year * 12 + Fecemision.Month Then
            Dim resdates As Short : Dim aclaradatesTXT As String
            MsgBox("¡El Mes (Fecha)de Aplicación de esta compra es menor al mes(Periodo) en curso!", vbExclamation, "Fecha de Registro: " & txtdateaplica.Value & " Fecha de Hoy: " & Main.LblFecaja.Text)
            aclaradatesTXT = "Fecha de Emisión: " & txtdateemite.Value & ",Fecha de Aplicación: " & txtdateaplica.Text & ControlChars.NewLine & "¿Desea Permitir este Cambio? "
            resdates = MsgBox(aclaradatesTXT, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Fecha de Aplicación distinta a Emisión")
            If resdates = MsgBoxResult.No Then
                txtdateaplica.Focus() : Exit Sub

            End If
        End If
        ' A document whose emission date plus 12 months falls before the cash date is rejected as
        ' too old.
        Fechaposiblevenci = DateAdd(DateInterval.Month, 12, Fecemision)
        If Fechaposiblevenci < Fecotizacion Then
            MsgBox("No puede Registrar un documento con fecha mayor a 12 meses del mes actual", MsgBoxStyle.Exclamation, "Documento Vencido por fecha")
            Exit Sub
        End If

        If Not IsNumeric(txtdesc1.Text) Then txtdesc1.Text = 0
        If Not IsNumeric(txtdesc2.Text) Then txtdesc2.Text = 0
        If Not IsNumeric(txtdesc3.Text) Then txtdesc3.Text = 0
        If Not IsNumeric(txtrec.Text) Then txtrec.Text = 0
        If Not IsNumeric(txtdescuentog1.Text) Then txtdescuentog1.Text = 0
        If Not IsNumeric(txtprobase.Text) Then txtprobase.Text = 0
        If Not IsNumeric(txtotr.Text) Then txtotr.Text = 0
        If Not IsNumeric(txtflt.Text) Then txtflt.Text = 0
        If Not IsNumeric(txtfl1.Text) Then txtfl1.Text = 0
        If Not IsNumeric(txtfl2.Text) Then txtfl2.Text = 0
        If Not IsNumeric(Txtigtf.Text) Then Txtigtf.Text = 0
        If Not IsNumeric(txtfletei.Text) Then txtfletei.Text = 0
        If Not IsNumeric(txtnaci.Text) Then txtnaci.Text = 0
        If Not IsNumeric(txtajusti.Text) Then txtajusti.Text = 0
        If Not IsNumeric(txtotri.Text) Then txtotri.Text = 0
        If Not IsNumeric(txtindirec.Text) Then txtindirec.Text = 0
        'saca apostrofe
        txtnumfac.Text = Replace(txtnumfac.Text, "'", "")
        txtnumfac.Text = Replace(txtnumfac.Text, " ", "")
        txtna.Text = Replace(txtna.Text, "'", "")
        txtna.Text = Replace(txtna.Text, " ", "")
        txtcontrol.Text = Replace(txtcontrol.Text, "'", "")
        txtcontrol.Text = Replace(txtcontrol.Text, " ", "")
        ' Totals are recalculated first so that lbltotalr is current; a positive total with a zero
        ' taxable base leaves the costs with no base to be calculated from.
        SumarValorLocal() : sumarImporta()
        If CDbl(lbltotalr.Text) > 0 And CDbl(txtprobase.Text) = 0 Then
            MsgBox("¡Falta el Total de la Base imponible de documento para calcular los costos!", MsgBoxStyle.Exclamation, "Calculos de Costos directos e indirectos")
            txtprobase.Focus() : Exit Sub
        End If

        ' A credit note whose affected document is not found for this supplier can still go ahead
        ' if the user answers Yes.
        If cmbtipodoc.Text = TipoDocCompraGastosSTR(1) Then
            If VerificarSiExisteoNoDoc(Trim(txtna.Text), CInt(Val(txtidprov.Text))) = False Then
                Dim result As Short
                MsgBox("¡No existe el numero de Documento afectado " & txtna.Text & ",del proveedor " & txtprov.Text & "!", vbExclamation, "Documento afectado no encontrado")
                result = MsgBox("¿Desea continuar con la Nota de Crédito de Igual manera?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Procesar Nota de Crédito")
                If result = MsgBoxResult.No Then Exit Sub
            End If
        End If
        ' An empty lblcompran means a new purchase; otherwise the existing purchase number is
        ' passed to AlmacenarDatosCompra and the duplicate check, order status check and summary
        ' are skipped.
        If lblcompran.Text = "" Then
            If VerificarSiExisteoNoCompra(CInt(Val(txtidprov.Text)), Trim(txtnumfac.Text), Trim(txtcontrol.Text)) Then
                MsgBox("¡Ya existe una compra previa con estos mismos datos!", vbExclamation, "Existe una posible dualidad con esta compra")
                Exit Sub
            End If

            Dim Odatos As String : Dim aclaTXT = "Sin " & cmbprotocolo.Text
            ' Order status 1, 3 or 4 offers an item import when the order has rows, status 2
            ' blocks because the order is fully applied, and any other status continues with the
            ' "Sin" label.
            Dim dbIDfrom As Short = LoStatusOrdenCompraINT(lblstatusoc.Text)
            If dbIDfrom = 1 Or dbIDfrom = 3 Or dbIDfrom = 4 Then
                aclaTXT = lbldetordenc.Text & " de fecha " & lblfechaordenc.Text
                If dbocitems.Rows.Count > 0 Then
                    Dim resimporta As Short
                    resimporta = MsgBox("¿Desea Importar los productos desde la " & cmbprotocolo.Text & " " & txtnrordene.Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Importar Items desde Orden de Compra")
                    If resimporta = vbYes Then
                        siloimporta = True
                    End If
                End If
            ElseIf dbIDfrom = 2 Then
                aclaTXT = lbldetordenc.Text & " de fecha " & lblfechaordenc.Text
                MsgBox(cmbprotocolo.Text & " " & aclaTXT & ", Ya fue aplicada en su totalidad", vbExclamation, cmbprotocolo.Text & " aplicada previamente!")
                Exit Sub
            End If
            Odatos = cmbtipodoc.Text & " " & cmbambito.Text & " " & cmbcondicion.Text.ToUpper & ControlChars.NewLine & _
            "proveedor: " & Microsoft.VisualBasic.Left(txtprov.Text.ToUpper, 30) & ControlChars.NewLine & _
            aclaTXT & ControlChars.NewLine & _
            Label13.Text & ": " & txtnumfac.Text & ControlChars.NewLine & _
            "Control #: " & txtcontrol.Text & ControlChars.NewLine & _
            "Fecha de " & Label13.Text & ": " & txtdateemite.Text & ControlChars.NewLine & _
            "Fecha de Vencimiento: " & txtdatevence.Text & ControlChars.NewLine & _
            "Fecha de Registro en Libros: " & txtdateaplica.Text & ControlChars.NewLine & _
            "Moneda de Documento: " & cmbtipomenda.Text
            MsgBox(Odatos, vbInformation, "Datos de la " & Label13.Text)
            LockProdts(False)
            LlamaListas()
        Else
            AlmacenarDatosCompra(CInt(Val(lblcompran.Text)), True)

        End If
        ' Both branches end here: the form goes to tab 1, recalculates the exchange values, starts
        ' any pending import and enables saving.
        TabC2.SelectTab(1)
        DeterminaElCambio()
        Siloca() : Label223.Focus()
        txtsearch.Focus()
        If siloimporta Then SiImportadelotrolado()
        tlsalvar.Enabled = True

    End Sub

    ''' <summary>
    ''' The loop only ever leaves quetomar at 0, so the import always starts with the first order
    ''' row.
    ''' </summary>
    Public Sub SiImportadelotrolado()
        If siloimporta = False Then Exit Sub
        Dim ik As Integer = 0
        Dim egood As Integer = 0 : Dim ebad As Integer = 0
        Dim duplicados As Integer = 0 : Dim quetomar As Integer = 0
        For ik = 0 To dbocitems.Rows.Count - 1
            If ik = 0 Then quetomar = ik
        Next
        ' The total row count is stored in lbltermina, which PrepararImportadelotrolado uses to
        ' report progress and to know when to stop.
        If dbocitems.Rows.Count > 0 Then
            Functionpaneloc(1, True)
            lbltermina.Text = dbocitems.Rows.Count
            PrepararImportadelotrolado(quetomar)
        End If

    End Sub

    ''' <summary>
    ''' Handles one order row at index inid. Rows with column 8 equal to 1 are skipped by recursing
    ''' with the next index. Any other row is loaded into the entry fields and the method returns,
    ''' leaving focus on the cost field.
    ''' </summary>
    Public Sub PrepararImportadelotrolado(ByVal inid As Integer)
        If siloimporta = False Then Exit Sub
        Dim kbad As Integer = 0 : Dim kgood As Integer = 0 : Dim kduplicado As Integer = 0

        lblvoypor.Text = inid
        lbldicepor.Text = inid + 1 & " de " & lbltermina.Text
        ' The import ends once the index reaches the total: with 3 rows, indexes 0 to 2 are
        ' processed and index 3 hides the panel, clears the flag and selects tab 2.
        If Val(lblvoypor.Text) >= Val(lbltermina.Text) Then
            Functionpaneloc(0, False)
            siloimporta = False
            TabC2.SelectTab(2)
        Else
            txtsearch.Text = dbocitems.Item(1, inid).Value
            Dim repPaso = True
            If Val(dbocitems.Item(8, inid).Value) = 1 Then
                If dbocitems.Rows.Count > inid Then
                    inid = inid + 1
                    repPaso = False
                    PrepararImportadelotrolado(inid)
                Else
                    Functionpaneloc(0, False)
                    siloimporta = False
                    repPaso = False
                End If
            End If
            If repPaso Then


                If Buscar_producto_enCompras(txtsearch.Text, 0) Then
                    Dim constost As Double = 0
                    ' The order cost is used only when it is numeric and the document currency
                    ' matches the order currency; otherwise the cost starts at 0 for the user to
                    ' enter.
                    If IsNumeric(dbocitems.Item(5, inid).Value) Then constost = dbocitems.Item(5, inid).Value
                    If cmbtipomenda.Text <> lblmonedaordenc.Text Then constost = 0
                    txtcosto.Text = My_Formati(constost, DecTot, 0)
                    ' Column 0 of the order row supplies the quantity placed in txtexistencia
                    ' before prices are recalculated.
                    txtexistencia.Text = CDbl(dbocitems.Item(0, inid).Value)
                    AplicarFormula()
                    CalculoPreciosVenta()
                    ' Column 12 is set to 1 to mark the order row as loaded.
                    dbocitems.Item(12, inid).Value = 1
                    kgood = kgood + 1
                    txtcosto.Focus()
                Else
                    ' For an unknown code, the row is left unmarked and the import state is
                    ' unchanged.
                    MsgBox("¡No existe el codigo " & dbocitems.Item(1, inid).Value & "!", vbExclamation, "Código no registrado")
                    kbad = kbad + 1

                End If

            Else
                If dbocitems.Rows.Count = 0 Then
                    MsgBox("¡No hay Items sin procesar en el documento, quizas no tiene items o ya fueron procesados en otra compra!", vbExclamation, "Sin Items para Incluir")
                End If


            End If
        End If


    End Sub

    ''' <summary>
    ''' If a purchase was applied and SiPlainTextVP is positive, the product list is regenerated
    ''' before the form is disposed.
    ''' </summary>
    Private Sub compras_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        TipTon = False
        If SiaplicaronUnaCompra And SiPlainTextVP > 0 Then
            Call MakeListProdTXTorXML(SiPlainTextVP)
        End If
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Sets each header combo's default (main currency, Orden de Compra, type 0, Nacional,
    ''' Contado), which btnfinpaso1_Click later checks against.
    ''' </summary>
    Private Sub LlenarListados()
        LocalColumns()
        IniciarPpanel1()
        LockPanelPPal(True)

        cmbtipomenda.Items.Clear()
        cmbtipomenda.Items.Add(Mone.ToString)
        If Monex1.ToString <> "" Then cmbtipomenda.Items.Add(Monex1.ToString)
        If Monex2.ToString <> "" Then cmbtipomenda.Items.Add(Monex2.ToString)
        cmbtipomenda.Text = Mone.ToString
        lblformat.Text = Mone.ToString() : cmbprotocolo.Items.Clear()
        cmbprotocolo.Items.Add("Orden de Compra")
        cmbprotocolo.Items.Add("Recepción previa")
        cmbprotocolo.Text = "Orden de Compra" : cmbtipodoc.Items.Clear()
        ' Types are listed in the order 0, 1, 5, 2, 3, so a combo position is not the type code;
        ' the code maps the text back with TipoDocCompraGastosINT.
        cmbtipodoc.Items.Add(TipoDocCompraGastosSTR(0))
        cmbtipodoc.Items.Add(TipoDocCompraGastosSTR(1))
        cmbtipodoc.Items.Add(TipoDocCompraGastosSTR(5))
        cmbtipodoc.Items.Add(TipoDocCompraGastosSTR(2))
        cmbtipodoc.Items.Add(TipoDocCompraGastosSTR(3))
        cmbtipodoc.Text = TipoDocCompraGastosSTR(0)
        cmbambito.Items.Clear()
        cmbambito.Items.Add("Nacional") : cmbambito.Items.Add("De Importación")
        cmbambito.Text = "Nacional" : cmbcondicion.Items.Clear()
        cmbcondicion.Items.Add("Contado") : cmbcondicion.Items.Add("Crédito")
        cmbcondicion.Text = "Contado"
        cmbDefinitionDeuda.Items.Clear()
        ' The debt currency offers only Mone and Monex1, with its default taken from
        ' DevMonedaSTR(CuentasEnDivisasShort).
        cmbDefinitionDeuda.Items.Add(Mone.ToString)
        If Monex1.ToString <> "" Then cmbDefinitionDeuda.Items.Add(Monex1.ToString)
        cmbDefinitionDeuda.Text = DevMonedaSTR(CuentasEnDivisasShort)
        ' The import tax combo is filled by Dev_Tax_ListAdd and preset to tax 1.
        Dev_Tax_ListAdd(cmbivaImporta1) : cmbivaImporta1.Text = DevTaxNameSTR(1)

    End Sub
#End Region
End Class
