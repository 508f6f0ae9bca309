' Drives a template-settings form whose PreDoc method renders a sample document of whatever kind
' lbltipo names. It fills a temporary grid with t3.Value numbered test rows and hands fixed
' placeholder customer, date and total values to the matching Facturacion method, passing porwhre
' through unchanged. PreparaEntornoPlantilla should run first: it sets lbltipo, which both PreDoc
' and DevolverAl branch on, and opens the local configuration keyed by DevolverAl's two-letter
' prefix plus the upper-cased model. The logo-position combo and lblcomnderio hold one setting in
' two forms, text and number, kept in step by NalineaLogoSTR and NalineaLogoINT.
Partial Public Class Plantillado
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds throwaway sample data and calls one document maker chosen by the exact text of
    ''' lbltipo; Cuadricula only sets isCuadricula on the new Facturacion, while porwhre is
    ''' forwarded as each maker's last argument.
    ''' </summary>
    Friend Sub PreDoc(ByVal porwhre As Boolean, Optional ByVal Cuadricula As Boolean = False)
        ' The grid is never placed on the form; it only carries rows to the maker and is disposed
        ' at the end of the method.
        Dim Ledgrid2 As New DataGridView
        ELocal_inicia(Ledgrid2)
        ' With a count of 0 the For loop below runs zero times, so the maker receives an empty
        ' grid.
        Dim tnum As Integer = Convert.ToInt32(t3.Value)
        ' Row i gets code "E-i", description "Prueba de producto i" and prices written with a
        ' comma decimal, for example "100,15", so they match the comma format used elsewhere in
        ' the file.
        For i As Integer = 1 To tnum
            Ledgrid2.Rows.Add( _
            1, "E-" & i, "Prueba de producto " & i, "100,15", "100,15", DevTaxNameSTR(1), DevUniMedidaStr(0) _
            , "Sin Garantia", "Dep " & i, "", "", 0, 0, 0, "", 0, 10, 0, 2)
        Next
        Dim midocument As New Facturacion
        midocument.isCuadricula = Cuadricula
        ' VB array bounds are upper indexes, so t0 holds 6 zeros, t1 3, t2 5, t4 3 and t5 13.
        Dim t0(5) As Double
        Dim t1(2) As Double
        Dim t2(4) As Double
        Dim t4(2) As Double
        Dim t5(12) As Double
        ' Thirteen empty strings, the same length as t5, are passed next to it in the invoice
        ' calls.
        Dim t6() As String = {"", "", "", "", "", "", "", "", "", "", "", "", ""}
        ' Each comparison is an exact, case-sensitive string match; a type that matches no branch
        ' renders nothing and only disposes the grid.
        If lbltipo.Text = "Factura" Then
            midocument.FCTMake("123", setup.cmfacturaaqui.Text, setup.txtimpresorafact.Text, _
                          "Sin pagos", "", Ledgrid2, 1000, 1200, 0, 0, 0, 0, 0, True, "Nombre del cliente", "Rif de empresa", "Dirección", "Telefono", "correo", 95, "", "", "", "", "", Main.LblFecaja.Text, Main.LblFecaja.Text, "1. Luis Gomez", "Cliente Retira", "06", _
                          "", t5, t6, 1300, "Gracias de verdad por escogernos", 0, t0, t1, t2, t4, Mone.ToString, 0, 0, 0, "", "", PrepararFormatoTimeFree(Main.lblhora.Text), 0, "", 15, porwhre)
        ElseIf lbltipo.Text = "Factura Remota" Then
            ' Same call as the local invoice except for the remote model and printer settings.
            midocument.FCTMake("123", setup.cmbremotafact.Text, setup.txtImpresoraRemota.Text, _
                          "Sin pagos", "", Ledgrid2, 1000, 1200, 0, 0, 0, 0, 0, True, "Nombre del cliente", "Rif de empresa", "Dirección", "Telefono", "correo", 95, "", "", "", "", "", Main.LblFecaja.Text, Main.LblFecaja.Text, "1. Luis Gomez", "Cliente Retira", "06", _
                          "", t5, t6, 1300, "Gracias de verdad por escogernos", 0, t0, t1, t2, t4, Mone.ToString, 0, 0, 0, "", "", PrepararFormatoTimeFree(Main.lblhora.Text), 0, "", 15, porwhre)
        ElseIf lbltipo.Text = "Orden de Entrega" Then
            midocument.NTEMake("123", setup.cmborden.Text, setup.txtimpresoraorden.Text, _
                              "Sin pagos", "", Ledgrid2, 1000, 1200, 0, 0, 0, 0, False, "Nombre del cliente", "Rif de empresa", "Dirección", "Telefono", Main.LblFecaja.Text, Main.LblFecaja.Text, "1. Luis Gomez", "Cliente Retira", "06", _
                              "PRUEBA", 1300, "Gracias de verdad por escogernos", 0, Mone.ToString, PrepararFormatoTimeFree(Main.lblhora.Text), 0, porwhre)
        ElseIf lbltipo.Text = "Presupuestos" Then
            ' Quotes use their own 21-column layout, so the columns are rebuilt here; the integer
            ' passed first becomes the column name, for example "0", and the second is the header.
            Ledgrid2.Columns.Clear()
            Ledgrid2.Columns.Add(0, "Cantidad")
            Ledgrid2.Columns.Add(1, "Código")
            Ledgrid2.Columns.Add(2, "Producto")
            Ledgrid2.Columns.Add(3, "Precio Main")
            Ledgrid2.Columns.Add(4, "Precio ")
            Ledgrid2.Columns.Add(5, "Sub Total ")
            Ledgrid2.Columns.Add(6, "Impuesto") ' impuesto debe Almacenar la cadena de caracteres .
            Ledgrid2.Columns.Add(7, "Medida")
            Ledgrid2.Columns.Add(8, "CCE")
            Ledgrid2.Columns.Add(9, "Pres")
            Ledgrid2.Columns.Add(10, "Qty")
            Ledgrid2.Columns.Add(11, "Garantía")
            Ledgrid2.Columns.Add(12, "Talla")
            Ledgrid2.Columns.Add(13, "Color")
            Ledgrid2.Columns.Add(14, "Lote")
            Ledgrid2.Columns.Add(15, "F.Lote")
            Ledgrid2.Columns.Add(16, "Dcto Uni")
            Ledgrid2.Columns.Add(17, "UbicaExist")
            Ledgrid2.Columns.Add(18, "Empty")
            Ledgrid2.Columns.Add(19, "Empty")
            Ledgrid2.Columns.Add(20, "Empty")
            Dim tnumPresu As Integer = Convert.ToInt32(t3.Value)
            For i As Integer = 1 To tnumPresu
                ' Each row supplies exactly 21 values, one per column added above, with quantity
                ' first and the code second.
                Ledgrid2.Rows.Add( _
                1, "E-" & i, "Prueba de producto " & i, "100,15" _
                , "100,15", "100,15", DevTaxNameSTR(1), DevUniMedidaStr(0), "0" _
                , "", 1, "Sin Garantia", 0, 0, "", "", 0, "Dep " & i, "", "", "")
            Next
            midocument.PresupuestoMake("1", setup.CmbpresuModelo.Text _
                                       , "", "", _
                                       Ledgrid2, "91,74", "100", 0, 0, 0, 0, False, NombreEmpresa.ToString.ToUpper, "Rif del clliente", _
                                       "Dirección", "0212-xxx.xx.xx", Main.LblFecaja.Text, Main.LblFecaja.Text, "", "", "", 0, "", 0, _
                                        "91,74", 0, 0, 0, 0, "8,26", 0, 0, Mone.ToString, 0, 0, 0, 0, porwhre)
        ElseIf lbltipo.Text = "Pedidos" Then
            midocument.PedidosTodos(setup.cmbpedido.Text, setup.txtimpresorapedi.Text, "Pedido", Ledgrid2, 1000, 1000, 0, 0, 0, 0, True, "Nombre del cliente", "Rif de empresa", "Dirección", "Telefono", Main.LblFecaja.Text, Main.LblFecaja.Text, "1. Luis Gomez", "Cliente Retira", "06", 1300, "Gracias de verdad por escogernos", 0, "1100,91", 0, 0, 0, 0, "99.09", 0, 0, 0, porwhre)
        ElseIf lbltipo.Text = "Guía de Despacho" Then
            midocument.GuiaDespachos("123", setup.cmbguiadespacho.Text, setup.txtimpresoraguia.Text, Ledgrid2, "Nombre del cliente", "Rif de empresa", "Dirección", "Despachar en x dirección", "Telefono", "", Main.LblFecaja.Text, Main.LblFecaja.Text, "1. Luis Gomez", "Cliente Retira", "06", "", "Gracias de verdad por escogernos", 7, porwhre)
        ElseIf lbltipo.Text = "Guía de Traslado" Then
            ' Transfer guides put the code first and quantity third, so the rows built for the
            ' shared layout are dropped and rebuilt in that order.
            Ledgrid2.Rows.Clear()
            Dim tnumTraslado As Integer = Convert.ToInt32(t3.Value)
            For i As Integer = 1 To tnumTraslado
                Ledgrid2.Rows.Add( _
                "E-" & i, "Prueba de producto " & i, 1, "100,15", "100,15", "100,15", DevTaxNameSTR(1), DevUniMedidaStr(0) _
                , "Sin Garantia", "", "", "", "", 0, 0, "", 0, 10, 0, 2)
            Next
            midocument.GuiaTraslados("123", setup.cmbguiatraslado.Text, setup.txtimpresoratraslado.Text, Ledgrid2, "Nombre del cliente", "Rif de empresa", "Dirección", "Despachar en x dirección", "Telefono", "", Main.LblFecaja.Text, Main.LblFecaja.Text, "1. Luis Gomez", "Cliente Retira", "06", "", "Gracias de verdad por escogernos", 0, porwhre)
        ElseIf lbltipo.Text = "Corte de Cuenta" Then
            Dim esfiscal As Boolean = False
            If MyCodeCountry = 862 Then esfiscal = True
        ElseIf lbltipo.Text = "Orden de Servicio" Then
            midocument.OrdendeServicio("123", setup.CmbOrdenesServicio.Text, setup.TxtPrinterOrdenservicio.Text, "Mario Salas", "123456", "pedro perez", "miranda", "0212121", "proveedor@correo.example", "Cliente contacto", "123456", "tipo de servicio", "nplantolla", "ncompid", Ledgrid2, 1000, Mone.ToString, Main.LblFecaja.Text, porwhre)
        ElseIf lbltipo.Text = "Orden de Compra" Then
            Ledgrid2.Rows.Clear()
            ' Val reads the leading number from the value's text and CInt rounds it, so this count
            ' is converted differently from the other branches.
            Dim tnumCompra As Integer = CInt(Val(t3.Value))
            For i As Integer = 1 To tnumCompra
                ' Iva1 fills both the fourth and the eleventh cell of each purchase-order row.
                Ledgrid2.Rows.Add("1", "ECOD" & i, "Prueba de producto " & i, Iva1 _
                , "Caja", "100,15", "200,15", 0, 0, 1, Iva1, 0, 0, 0)
            Next
            midocument.OrdendeCompra("123", setup.CmbOrdenCompra.Text, "", Ledgrid2, 2000, 2800, 0, 0, 0, 0, _
            False, "Sistemas DordaBex", "123456", "Caracas, Venezuel", "0212121", Main.LblFecaja.Text, Main.LblFecaja.Text, "correo@ejemplo.example", _
             "", "", "", 2800, "Importante en Orden de compra", 123, 2000, 0, 0, 0, 0, 800, 0, 0, Mone.ToString, DevMonedaValorcambioDeCobroDBL(Monex1.ToString), 100, 150, "", porwhre)
        End If
        ' Runs after every branch, including when no branch matched.
        Ledgrid2.Dispose()
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        PreDoc(False)
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        ' The MsgBoxResult is stored as Int16 and compared with vbNo; any answer other than No
        ' goes on to load the defaults.
        Dim UserQuiere As Int16 = MsgBox("¿Desea cargar los valores por defecto e ignorar esta configuración?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Plantilla por Defecto")
        If UserQuiere = vbNo Then Exit Sub
        Dim scant As String = "LE"
        ' The "LE" set above is always overwritten, since DevolverAl has its own "LE" fallback.
        scant = DevolverAl(lbltipo.Text)
        CargarLocalConfDefault(scant)
    End Sub

    ''' <summary>
    ''' Maps a document-type label to the two-letter prefix of its configuration key; both invoice
    ''' kinds share "LE", and any unrecognised label also yields "LE".
    ''' </summary>
    Private Function DevolverAl(ByVal eltipo As String) As String
        Dim instruccio As String = "LE"
        If eltipo = "Factura" Then
            instruccio = "LE"
        ElseIf eltipo = "Factura Remota" Then
            instruccio = "LE"
        ElseIf eltipo = "Orden de Entrega" Then
            instruccio = "OE"
        ElseIf eltipo = "Presupuestos" Then
            instruccio = "PR"
        ElseIf eltipo = "Pedidos" Then
            instruccio = "PE"
        ElseIf eltipo = "Guía de Despacho" Then
            instruccio = "GD"
        ElseIf eltipo = "Guía de Traslado" Then
            instruccio = "GT"
        ElseIf eltipo = "Orden de Servicio" Then
            instruccio = "OS"
        ElseIf eltipo = "Corte de Cuenta" Then
            instruccio = "PF"
        ElseIf eltipo = "Orden de Compra" Then
            instruccio = "OC"
        End If
        Return instruccio
    End Function

    Private Sub plantilla_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label30.BackColor = MyColorDordaBex
        'Cargar combo
        cmblogoubica.Items.Clear()
        ' Items are added in the order 1, 0, 2, 3, 4, so the two header-aligned choices come first
        ' in the list.
        cmblogoubica.Items.Add(NalineaLogoSTR(1))
        cmblogoubica.Items.Add(NalineaLogoSTR(0))
        cmblogoubica.Items.Add(NalineaLogoSTR(2))
        cmblogoubica.Items.Add(NalineaLogoSTR(3))
        cmblogoubica.Items.Add(NalineaLogoSTR(4))
        ' Val of empty or non-numeric text gives 0, and any number other than 1 to 4 selects
        ' "Derecha - Alineado al Encabezado".
        cmblogoubica.Text = NalineaLogoSTR(Val(lblcomnderio.Text))
    End Sub


    Public Sub PreparaEntornoPlantilla(ByVal Ntipo As String, ByVal Elento As String)
        ' Set before DevolverAl reads it, and it later chooses the PreDoc branch.
        lbltipo.Text = Ntipo
        Dim scant As String = DevolverAl(lbltipo.Text)
        ' Example: type "Presupuestos" with model "a1" opens the key "PRA1"; lblmodel keeps the
        ' original case.
        AbrirLocalConfDoc(scant & Elento.ToUpper)
        lblmodel.Text = Elento
    End Sub

    ''' <summary>
    ''' Inverse of NalineaLogoINT; every value other than 1 to 4, including 0, maps to the
    ''' right-aligned header text.
    ''' </summary>
    Private Function NalineaLogoSTR(ByVal Nlu As Integer) As String
        If Nlu = 1 Then
            Return "Izquierda - Alineado al Encabezado"
        ElseIf Nlu = 2 Then
            Return "Izquierda - Sobre el Encabezado"
        ElseIf Nlu = 3 Then
            Return "Centro - Sobre el Encabezado"
        ElseIf Nlu = 4 Then
            Return "Derecha - Sobre el Encabezado"
        Else
            Return "Derecha - Alineado al Encabezado"
        End If
    End Function
    ''' <summary>
    ''' Unrecognised text returns 0, which NalineaLogoSTR turns back into the right-aligned header
    ''' text, so the round trip stays consistent.
    ''' </summary>
    Private Function NalineaLogoINT(ByVal Nlu As String) As Integer
        If Nlu = "Izquierda - Alineado al Encabezado" Then
            Return 1
        ElseIf Nlu = "Izquierda - Sobre el Encabezado" Then
            Return 2
        ElseIf Nlu = "Centro - Sobre el Encabezado" Then
            Return 3
        ElseIf Nlu = "Derecha - Sobre el Encabezado" Then
            Return 4
        Else
            Return 0
        End If
    End Function


    Private Sub cmblogoubica_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmblogoubica.SelectedIndexChanged
        ' Only changes made while the combo has focus are written back, so setting its Text during
        ' Load does not overwrite lblcomnderio.
        If Not cmblogoubica.Focused = True Then Exit Sub
        lblcomnderio.Text = NalineaLogoINT(cmblogoubica.Text)
    End Sub
End Class
