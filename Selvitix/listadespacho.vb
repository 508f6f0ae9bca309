' Builds a dispatch list that groups sales documents (invoices and delivery notes) and sums their
' products. Typing an order number and pressing Enter runs FindPedido to fill the header labels.
' The add button then runs Yesadd, which reads the document's lines through
' Inf_EncontrarItemsinDoc into a scratch grid and merges them by code into Dbproductos, adding one
' row to Dbdocus. Suma_TotalProds recomputes the totals and converts document amounts into the
' currency shown in Lblmoneda. Lists are saved to and reloaded from tab-delimited text files named
' ld<number>.pp1, and can be printed or exported. A zero in lblnumdespacho marks an unsaved list,
' cmdsalvar.Enabled marks edit mode, and the integer fields carry printing and selection state
' between event handlers.
Imports MySql.Data.MySqlClient
Imports System.Runtime.InteropServices
Imports System.Math

Public Class listadespacho
    ''' <summary>
    ''' ItemsImpresos, maximoTotal and Page1 hold pagination state across PrintPage calls: the menu
    ''' handlers set them before printing and the two page handlers advance them. slrow is the
    ''' Dbdocus row last picked in Hacer, and Btndevol1_Click reads it.
    ''' </summary>
    Dim Esnuevo, ItemsImpresos, maximoTotal, Page1, slrow As Integer
    ''' <summary>
    ''' Set by the currency buttons. VerificarConten recomputes only while it is True, and the print
    ''' menus reset it afterwards.
    ''' </summary>
    Dim ContenidofueCambiado As Boolean = False

    ''' <summary>
    ''' Other methods read both grids by column position. In Dbdocus, column 1 is the order id, 2 is
    ''' "type-number", 6 is the shown total, 10 is the exchange rate and 11 is the total in the base
    ''' currency. In Dbproductos, column 0 is the quantity and 1 is the code. Reordering these Add
    ''' calls would break Yesadd, Suma_TotalProds, GuardarDespacho and printing.
    ''' </summary>
    Private Sub Listadespacho_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblnlote.BackColor = MyColorDordaBex
        TxtDespacho.Text = 0
        Dbdocus.Columns.Clear()
        Dbdocus.Columns.Add(0, "Fecha")
        Dbdocus.Columns.Add(1, "Pedido")
        Dbdocus.Columns.Add(2, "Documento")
        Dbdocus.Columns.Add(3, "Razon Social")
        Dbdocus.Columns.Add(4, IDpais.ToString)
        Dbdocus.Columns.Add(5, "Condición")
        Dbdocus.Columns.Add(6, "Total Pedido")
        Dbdocus.Columns.Add(7, "Vendedores")
        Dbdocus.Columns.Add(8, "Dirección")
        Dbdocus.Columns.Add(9, "Teléfono")
        Dbdocus.Columns.Add(10, "Tasa de Cambio " & Mone.ToString)
        Dbdocus.Columns.Add(11, "Total Pedido Original")
        Dbdocus.Columns.Add(12, "Moneda")
        Dbdocus.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbdocus.Columns(3).Width = 200
        ' The hidden rate and original-total columns are the source from which Suma_TotalProds
        ' rebuilds column 6 each time the currency changes.
        Dbdocus.Columns(10).Visible = False
        Dbdocus.Columns(11).Visible = False
        Dbproductos.Columns.Clear()
        Dbproductos.Columns.Add(0, "Cantidad")
        Dbproductos.Columns.Add(1, "Codigo")
        Dbproductos.Columns.Add(2, "Descripción")
        Dbproductos.Columns.Add(3, "Departamento")
        Dbproductos.Columns.Add(4, "Tipo")
        Dbproductos.Columns.Add(5, "Empaque")
        Dbproductos.Columns.Add(6, "Cant x Empaque")
        Dbproductos.Columns(2).Width = 300
        Label10.Text = "Total despachos " & Lblmoneda.Text
        ' The currency controls are set up before the last list is opened, so a currency stored in
        ' that file can override the default before totals are computed.
        InicioKitMonedas()
        Mostrardespacho()
    End Sub
    ''' <summary>
    ''' Each of the three currency buttons copies its own caption into Lblmoneda, flags the change
    ''' and reconverts every document total into that currency.
    ''' </summary>
    Private Sub Tlmonea_Click(sender As System.Object, e As System.EventArgs) Handles tlmonea.Click
        Lblmoneda.Text = tlmonea.Text
        ContenidofueCambiado = True
        VerificarConten()
    End Sub
    Private Sub Tlmoneb_Click(sender As System.Object, e As System.EventArgs) Handles tlmoneb.Click
        Lblmoneda.Text = tlmoneb.Text
        ContenidofueCambiado = True
        VerificarConten()
    End Sub
    Private Sub Tlmonec_Click(sender As System.Object, e As System.EventArgs) Handles tlmonec.Click
        Lblmoneda.Text = tlmonec.Text
        ContenidofueCambiado = True
        VerificarConten()
    End Sub
    ''' <summary>
    ''' The first button and the label take the base currency. The second and third buttons are
    ''' hidden when their currency name is blank or its collection rate lookup returns 0. Because Or
    ''' does not short-circuit, the rate lookup runs even for a blank name.
    ''' </summary>
    Public Sub InicioKitMonedas()
        tlmonea.Text = Mone.ToString
        Lblmoneda.Text = Mone.ToString
        tlmoneb.Text = Monex1.ToString
        tlmonec.Text = Monex2.ToString
        If Monex1.ToString = "" Or DevMonedaValorcambioDeCobroDBL(Monex1.ToString) = 0 Then
            tlmoneb.Visible = False
        End If
        If Monex2.ToString = "" Or DevMonedaValorcambioDeCobroDBL(Monex2.ToString) = 0 Then
            tlmonec.Visible = False
        End If
        ' When PvpEnOtraMOneda is False, the currency selector is disabled and amounts stay in the
        ' base currency.
        If PvpEnOtraMOneda = False Then
            Tlmonsel.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Recalculates totals only after a currency change, so print and export paths can call it
    ''' without redoing work.
    ''' </summary>
    Public Sub VerificarConten()
        If ContenidofueCambiado Then
            Suma_TotalProds()
        End If
    End Sub
    Public Sub LockAll(ByVal truep As Boolean)
    End Sub
    ''' <summary>
    ''' Adding is allowed only in edit mode, with an order already found (lblpedido not 0) and a
    ''' document number shown. The duplicate check uses the order id in Dbdocus column 1. After a
    ''' successful add, the lookup fields are cleared and the add button stays disabled until the
    ''' next lookup succeeds.
    ''' </summary>
    Private Sub Btnagree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnagree.Click
        If cmdsalvar.Enabled = False Then Exit Sub
        If Val(lblpedido.Text) = 0 Then Exit Sub
        If txtfactura.Text = "" Then
            MsgBox("¡No hay ningún documento Seleccionado!", MsgBoxStyle.Exclamation, "Sin documento seleccionado")
        Else
            If ComprobarCodigO(lblpedido.Text, Dbdocus) Then
                MsgBox("¡Ya está agregado este pedido " & lblpedido.Text & "en el Listado!", MsgBoxStyle.Exclamation, "Pedido Existente")
            Else
                If Yesadd(lblpedido.Text, txtfecha.Text) Then
                    Call LocalClear()
                    btnagree.Enabled = False
                    TxtpedidoNro.Focus()
                Else
                    MsgBox("¡No se pudo procesar el Pedido Solicitado!", MsgBoxStyle.Exclamation, "Error al Procesar")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Scans every row of column 1 of the given grid and returns True if any cell equals cod. It
    ''' does not stop at the first match, and an empty grid gives False.
    ''' </summary>
    Function ComprobarCodigO(ByVal cod As String, ByVal subji As Object) As Boolean
        Dim subJ As DataGridView = subji
        Dim i, r As Integer
        Dim L As Boolean = False
        r = subJ.Rows.Count - 1
        For i = 0 To r
            If subJ.Item(1, i).Value = cod Then
                L = True
            End If
        Next
        Return L
    End Function
    ''' <summary>
    ''' Merges one document into the list. The document's lines go into a throwaway grid, and each
    ''' line either adds a new product row or raises the quantity of the row with the same code. The
    ''' Dbdocus row is added only when the lookup returned at least one line, and the return value
    ''' tells Btnagree_Click whether to clear the form.
    ''' </summary>
    Private Function Yesadd(ByVal iped As Integer, ByVal ifecha As String) As Boolean
        Dim i, r, u, elid As Integer
        Dim tbl As New DataGridView
        Dim elcodi, Nameinv, empaque As String

        i = 0
        ' Creates 17 scratch columns (c0..c16), enough for the 14 cells that
        ' Inf_EncontrarItemsinDoc adds per line. Turning off the new-row placeholder keeps
        ' RowCount equal to the number of data rows.
        Do Until i > 16
            tbl.Columns.Add(i, "c" & i)
            i += 1
        Loop
        tbl.AllowUserToAddRows = False
        If Inf_EncontrarItemsinDoc(iped, txtntipo.Text, ifecha, tbl) Then
            elcodi = ""
            r = tbl.RowCount - 1
            i = 0
            u = 0
            Do Until i > r
                ' EncuentraResultado returns the matching Dbproductos row index as text, or "x"
                ' when the code is not yet listed.
                elcodi = EncuentraResultado(tbl.Item(1, i).Value, 1, 0, "", 0)
                If elcodi = "x" Then
                    ' Column 8 of the scratch grid holds the department id, which is turned into a
                    ' name here. Column 6 holds the unit name and column 12 the packaging.
                    Nameinv = DevolverDepartayMarcaSTR(0, Val(tbl.Item(8, i).Value))
                    empaque = tbl.Item(13, i).Value
                    ' A blank or non-numeric quantity per pack is stored as "1".
                    If Not IsNumeric(empaque) Then empaque = "1"
                    Dbproductos.Rows.Add(tbl.Item(0, i).Value, tbl.Item(1, i).Value, tbl.Item(2, i).Value, Nameinv, tbl.Item(6, i).Value, tbl.Item(12, i).Value, empaque)
                    u += 1
                Else
                    elid = Val(elcodi)
                    ' Example: if the code already has 5 units and this document brings 3, the row
                    ' becomes 8.
                    Dbproductos.Item(0, elid).Value += CDbl(tbl.Item(0, i).Value)
                    u += 1
                End If
                i += 1
            Loop
            If u > 0 Then
                ' The same lbltotal value goes into both column 6 and column 11, so the
                ' base-currency amount is kept while column 6 may be converted. Column 2 joins
                ' type and number, for example "FCT-123", and Btndevol1_Click splits it on "-" to
                ' recover the type.
                Dbdocus.Rows.Add(txtfecha.Text, lblpedido.Text, txtntipo.Text & "-" & txtfactura.Text, txtcliente.Text, lblrif.Text, lblcondicion.Text, lbltotal.Text, lblvende.Text, lbldir.Text, lbltelefono.Text, LblTasaCambio.Text, lbltotal.Text, Mone.ToString)
                Call Suma_TotalProds()
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Reverses Yesadd for one document. The document's lines are read again using the type nante,
    ''' and each matching product row is reduced by that line's quantity. A row is removed when the
    ''' reduction would bring it to zero or below. Codes not found in Dbproductos are skipped and do
    ''' not count. It returns True only if at least one line matched, and only then does the caller
    ''' drop the Dbdocus row.
    ''' </summary>
    Private Function YesRemove(ByVal iped As Integer, ByVal ifecha As String, ByVal nante As String) As Boolean
        Dim i, r, u, elid As Integer
        Dim tbl As New DataGridView
        Dim elcodi As String = ""
        i = 0
        Do Until i > 14
            tbl.Columns.Add(i, "c" & i)
            i += 1
        Loop
        tbl.AllowUserToAddRows = False
        ' The scratch grid here has 15 columns, which still covers the 14 cells the lookup writes
        ' per line.
        If Inf_EncontrarItemsinDoc(iped, nante, ifecha, tbl) Then
            elcodi = ""
            r = tbl.RowCount - 1
            i = 0
            u = 0
            Do Until i > r
                ' The lookup runs again for every line, so row indexes that shift after a RemoveAt
                ' do not break later lines.
                elcodi = EncuentraResultado(tbl.Item(1, i).Value, 1, 0, "", 0)
                If elcodi <> "x" Then
                    elid = Val(elcodi)
                    ' Example: a row with 8 units and a line of 3 leaves 5. A row with 3 units and
                    ' a line of 3 or more is removed.
                    If CDbl(Dbproductos.Item(0, elid).Value) <= CDbl(tbl.Item(0, i).Value) Then
                        If Dbproductos.Rows.Count > 1 Then
                            Dbproductos.Rows.RemoveAt(elid)
                        Else
                            Dbproductos.Rows.Clear()
                        End If
                    Else
                        Dbproductos.Item(0, elid).Value -= CDbl(tbl.Item(0, i).Value)
                    End If
                    u += 1
                End If
                i += 1
            Loop
            If u > 0 Then
                Suma_TotalProds()
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Compares icomp case-insensitively with column ubicafield of each Dbproductos row and returns
    ''' the first matching index as a string. For example, "ab1" matching "AB1" in row 2 gives "2".
    ''' It returns "x" on no match or an empty grid.
    ''' </summary>
    Function EncuentraResultado(ByVal icomp As String, ByVal ubicafield As Integer, ByVal ifirst As Short, ByVal icomp1 As String, ByVal ubicafield1 As Integer) As String
        If Dbproductos.Rows.Count = 0 Then Return "x"
        Dim r, u As Integer
        Dim e As String
        Dim l As Boolean
        e = "x"
        r = Dbproductos.RowCount - 1
        u = 0
        Do Until u > r
            l = UCase(icomp) = UCase(Dbproductos.Item(ubicafield, u).Value)
            If l = True Then
                e = u
                Exit Do
            End If
            u += 1
        Loop
        Return e
    End Function
    ''' <summary>
    ''' Fills Obju with one row per line of the sales document matching order, date and type.
    ''' Returns True only if at least one line was added. Any exception makes the whole document read
    ''' as not found; an empty dv_qtyemp is passed on as it is, and Yesadd stores it as 1.
    ''' </summary>
    Private Function Inf_EncontrarItemsinDoc(ByVal Nfile As String, ByVal Ante As String, ByVal Ndate As String, ByVal Obju As Object) As Boolean
        Dim Consulta As String
        ' Opens the shared connection. If it cannot be opened, the document reads as having no
        ' lines.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If
        Dim Juxp As DataGridView = Obju
        Dim i, r, DX As Integer
        ' The document type text is turned into the value compared against dv_freenow in the
        ' query.
        Dim tiposolini As Integer = DevTipoDocumentoSoloPagosByte(Ante)
        ' A fresh table keeps rows from an earlier query out of the result. Parameters are cleared
        ' first because the same command object is reused by FindPedido.
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from docventas where dv_idpedido=@idpedido and dv_dateseals=@fecha and dv_freenow=@tipo;"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@idpedido", Nfile)
        ' The date shown on screen is in a custom format, so it is converted back to
        ' year-month-day before it is compared with dv_dateseals.
        MyCommand.Parameters.AddWithValue("@fecha", FechaFormatedYMD(Ndate))
        MyCommand.Parameters.AddWithValue("@tipo", tiposolini)
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            Consulta = ""
            i = 0
            DX = 0
            If MyData.Rows.Count > 0 Then
                Dim CantR, PriceUnitR, TotalLiner, tasaiva As Double
                Dim Dv_taxid, Dv_medida, iddepartaX As Integer
                Consulta = ""
                r = (MyData.Rows.Count) - 1
                For i = 0 To r
                    ' vs has 15 slots, but only 14 (0..13) are passed to the grid, and slots 7, 9
                    ' and 10 stay empty. These positions are the ones Yesadd reads: 0 quantity, 1
                    ' code, 2 details, 6 unit, 8 department id, 12 packaging, 13 quantity per
                    ' pack.
                    Dim vs(14) As String
                    CantR = Reemplazardecimales(MyData.Rows(i).Item("dv_qty").ToString)
                    vs(0) = CantR
                    vs(1) = MyData.Rows(i).Item("dv_code").ToString
                    vs(2) = MyData.Rows(i).Item("dv_details").ToString
                    PriceUnitR = Reemplazardecimales(MyData.Rows(i).Item("dv_priceunit").ToString)
                    ''''Totales
                    TotalLiner = My_Formati(PriceUnitR * CantR, DecTot, 0)
                    vs(3) = My_Formati(PriceUnitR, DecTot, 1)
                    vs(4) = My_Formati(TotalLiner, DecTot, 1)
                    Dv_taxid = Val(MyData.Rows(i).Item("dv_taxid").ToString)
                    Dv_medida = Val(MyData.Rows(i).Item("dv_medida").ToString)
                    iddepartaX = Val(MyData.Rows(i).Item("dv_iddeparta").ToString)
                    vs(5) = DevTaxNameSTR(Dv_taxid)
                    ' The rate from the current tax table is used unless the stored line has a
                    ' numeric dv_taxvalue, which then takes priority.
                    tasaiva = DevTaxNowValorDbl(vs(5))
                    If IsNumeric(Reemplazardecimales(MyData.Rows(i).Item("dv_taxvalue").ToString)) Then tasaiva = Reemplazardecimales(MyData.Rows(i).Item("dv_taxvalue").ToString)
                    vs(6) = DevUniMedidaStr(Dv_medida)
                    vs(8) = iddepartaX
                    Dim Costo As Double = Reemplazardecimales(MyData.Rows(i).Item("dv_costo").ToString)
                    vs(11) = My_Formati(Costo, DecTot, 1)
                    vs(12) = MyData.Rows(i).Item("dv_empaque").ToString
                    vs(13) = MyData.Rows(i).Item("dv_qtyemp").ToString
                    'GANANCIAS
                    Dim CalG As Double = 0
                    CalG = My_Formati(((vs(4) * Format(tasaiva, "00.00") / 100)), DecTot, 0)
                    Juxp.Rows.Add(vs(0), vs(1), vs(2), My_Formati(vs(3), DecTot, 1), My_Formati(vs(4), DecTot, 1), vs(5), vs(6), vs(7), vs(8), vs(9), vs(10), My_Formati(vs(11), DecTot, 1), vs(12), vs(13))
                    DX += 1
                Next
            End If
            CN_Close(CoN)
            ' DX counts added lines, so a query that returns no rows gives False.
            If DX > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Recomputes the totals in two passes. The first pass sums the product quantities into
    ''' Lbltotalprod. The second pass rebuilds every document's shown amount in the selected
    ''' currency and adds those amounts into LblTotalDespachos. It also refreshes the document and
    ''' item counts.
    ''' </summary>
    Private Sub Suma_TotalProds()
        Dim i, r As Integer
        Dim TotalesT(3) As Double
        Dim BasePR, CantPR, CantV As Double
        r = Dbproductos.Rows.Count - 1
        i = 0
        ' Non-numeric quantities count as 0, and column 6 is rewritten as a number in place. For
        ' example, quantities 5, 3 and a blank give a product total of 8.
        Do Until i > r
            BasePR = 0
            If IsNumeric(Dbproductos.Item(0, i).Value) = True Then
                BasePR = CDbl(Dbproductos.Item(0, i).Value)
            End If
            CantPR = 0
            If IsNumeric(Dbproductos.Item(6, i).Value) = True Then
                Dbproductos.Item(6, i).Value = CDbl(Dbproductos.Item(6, i).Value)
            End If
            If CantPR = 0 Then CantPR = 1
            CantV = BasePR * CantPR
            TotalesT(0) += CantV
            i += 1
        Loop
        Lbltotalprod.Text = My_Formati(TotalesT(0), DecTot, 1)
        Dim u, Mfuse As Double
        r = Dbdocus.Rows.Count - 1
        i = 0
        Do Until i > r
            ''moneda
            If IsNumeric(Dbdocus.Item(11, i).Value) = False Then Dbdocus.Item(11, i).Value = Dbdocus.Item(6, i).Value
            If IsNumeric(Dbdocus.Item(10, i).Value) = False Then Dbdocus.Item(10, i).Value = 0
            Mfuse = Dbdocus.Item(11, i).Value
            ' In the base currency, the shown amount is simply the original one, reformatted.
            If Lblmoneda.Text = Mone.ToString Then
                Dbdocus.Item(6, i).Value = My_Formati(Mfuse, DecTot, 1)
            Else
                ''obtener valor de cambio
                u = Dbdocus.Item(10, i).Value
                ' A stored rate of 0 falls back to the current internal rate for the selected
                ' currency. If that is also 0 or less, column 6 keeps its previous value. Example:
                ' an original of 1000 at a rate of 40 shows 25.
                If u = 0 Then u = DevMonedaValorcambioInternaDBL(Lblmoneda.Text)
                If u > 0 Then
                    Dbdocus.Item(6, i).Value = My_Formati(Mfuse / u, DecTot, 1)
                End If
            End If
            If IsNumeric(Dbdocus.Item(6, i).Value) Then
                TotalesT(1) += CDbl(Dbdocus.Item(6, i).Value)
            End If
            i += 1
        Loop
        Label10.Text = "Total despachos " & Lblmoneda.Text
        LblTotalDespachos.Text = My_Formati(TotalesT(1), DecTot, 1)
        LblTotaldocs.Text = Dbdocus.RowCount
        ' The item count is the number of product rows, formatted with DecTot decimals like the
        ' other totals.
        LblRubros.Text = My_Formati(Dbproductos.RowCount, DecTot, 1)
    End Sub
    ''' <summary>
    ''' Empties the looked-up document fields. Setting lblpedido to 0 makes Btnagree_Click ignore
    ''' clicks until FindPedido succeeds again.
    ''' </summary>
    Private Sub LocalClear()
        lblpedido.Text = 0
        TxtpedidoNro.Text = ""
        txtfactura.Text = ""
        txtntipo.Text = ""
        txtfecha.Text = ""
        txtcliente.Text = ""
        lblrif.Text = ""
        lbldir.Text = ""
        lbltelefono.Text = ""
        lblvende.Text = ""
        lblcondicion.Text = ""
        lbltotal.Text = ""
        LblTasaCambio.Text = ""
    End Sub
    ''' <summary>
    ''' Clears the dispatch header and both grids, but leaves the totals labels alone.
    ''' </summary>
    Private Sub Clearall()
        cmbdestino.Text = ""
        cmbtransporte.Text = ""
        cmbacargo.Text = ""
        Dbdocus.Rows.Clear()
        Dbproductos.Rows.Clear()
    End Sub
    ''' <summary>
    ''' Turns the header inputs and the order-number box on or off together.
    ''' </summary>
    Private Sub Enabledo(ByVal truep As Boolean)
        cmbdestino.Enabled = truep
        cmbtransporte.Enabled = truep
        cmbacargo.Enabled = truep
        TxtpedidoNro.Enabled = truep
    End Sub
    ''' <summary>
    ''' If the current list has rows and was never saved, answering Yes cancels the reset so the
    ''' user can save first, and No discards it. Afterwards the form is in edit mode with a zero
    ''' dispatch number, so the next save takes a new number.
    ''' </summary>
    Private Sub btnnuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnuevo.Click
        Dim Respdx As Short
        If Dbdocus.Rows.Count > 0 And lblnumdespacho.Text = 0 Then
            Respdx = MsgBox("¿Desea Almacenar los Cambios del Listado Actual?", vbQuestion + vbYesNo, "Listado sin Almacenar")
            If Respdx = vbYes Then Exit Sub
        End If
        Enabledo(True)
        cmbdestino.Focus()
        Call Clearall()
        Call LocalClear()
        cmdsalvar.Enabled = True
        lblnumdespacho.Text = 0
    End Sub
    ''' <summary>
    ''' Looks up a non-void invoice or delivery note by order id (PorPedido False) or by document
    ''' number (PorPedido True), and copies the first matching row into the header labels.
    ''' LocalClear runs before the fill, so a failed search leaves the fields empty rather than
    ''' stale. It returns True only when a row was found.
    ''' </summary>
    Private Function FindPedido(ByVal ndoc As String, ByVal PorPedido As Boolean) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If
        Dim elqfind As String
        Dim condfc As Boolean
        MyData = New DataTable
        MyCommand.Connection = CoN
        elqfind = "fpedid"
        ' The searched column comes from this fixed choice, while the value itself is passed as a
        ' parameter.
        If PorPedido = True Then elqfind = "fnumero"
        ' In SQL, AND binds tighter than OR, so this reads as (match AND type FCT AND not void) OR
        ' (match AND type NTE AND not void).
        MyCommand.CommandText = "select fpedid, fnumero, fdate, ftipo, fclienteid, fclienten, fclienterif, fclientedir, fclientetele, ftotal, fidvende, fvende, fcondicion,fameri from ventas where " & elqfind & "=@ndoc and ftipo ='FCT' and fclienten<>'Anulado' or " & elqfind & "=@ndoc and ftipo ='NTE' and fclienten<>'Anulado';"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@ndoc", ndoc)
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            Call LocalClear()
            If MyData.Rows.Count > 0 Then
                lblpedido.Text = MyData.Rows(0).Item("fpedid").ToString
                txtfactura.Text = MyData.Rows(0).Item("fnumero").ToString
                txtfecha.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("fdate").ToString)
                txtntipo.Text = MyData.Rows(0).Item("ftipo").ToString
                txtcliente.Text = MyData.Rows(0).Item("fclienten").ToString
                lblrif.Text = MyData.Rows(0).Item("fclienterif").ToString
                lbldir.Text = MyData.Rows(0).Item("fclientedir").ToString
                lbltelefono.Text = MyData.Rows(0).Item("fclientetele").ToString
                lblvende.Text = MyData.Rows(0).Item("fvende").ToString
                lblcondicion.Text = MyData.Rows(0).Item("fcondicion").ToString
                ' A non-numeric ftotal throws here, and the catch shows the message and returns
                ' False. An empty fameri is kept, and Suma_TotalProds reads it as rate 0.
                lbltotal.Text = CDbl(MyData.Rows(0).Item("ftotal").ToString)
                LblTasaCambio.Text = MyData.Rows(0).Item("fameri").ToString
                condfc = True
            End If
            CN_Close(CoN)
            Return condfc
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error al buscar Pedido ")
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Keeps only digits (48-57), Backspace (8) and Enter (13). Setting KeyChar to Chr(0) drops any
    ''' other key. On Enter, the add button is disabled, numbers below 1 are ignored, and the order
    ''' is looked up by order id. The add button comes back only when the lookup succeeds.
    ''' </summary>
    Private Sub TxtpedidoNro_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtpedidoNro.KeyPress
        Dim Key As Char = e.KeyChar
        If (Key < Chr(48) OrElse Key > Chr(57)) AndAlso Key <> Chr(8) AndAlso Key <> Chr(13) Then
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            btnagree.Enabled = False
            If Val(TxtpedidoNro.Text) < 1 Then Exit Sub
            If FindPedido(TxtpedidoNro.Text, False) Then
                btnagree.Enabled = True
                btnagree.Focus()
            End If
        End If
    End Sub
    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub
    ''' <summary>
    ''' Writes the list to ld&lt;number&gt;.pp1, replacing any file with that number. A chups value
    ''' of 0 takes a new number from AumentarNumbers first. The format is one "*" header line with
    ''' number^destination^responsible^transport^currency, one "{" line per document and one "}"
    ''' line per product, and AbrirDespacho relies on these prefixes.
    ''' </summary>
    Private Function GuardarDespacho(ByVal chups As Integer) As Boolean
        Dim Patxp As String
        Patxp = RutaMain.ToString & EmpFolder & "Clientes\Despachos\"
        If My.Computer.FileSystem.DirectoryExists(Patxp) = False Then My.Computer.FileSystem.CreateDirectory(Patxp)
        Try
            If chups = 0 Then
                lblnumdespacho.Text = AumentarNumbers("o"c)
            End If
            ' File number 1 is also used by AbrirDespacho, and the Finally block closes it even
            ' after an error.
            FileOpen(1, Patxp & "ld" & lblnumdespacho.Text & ".pp1", OpenMode.Output)
            PrintLine(1, "*" & lblnumdespacho.Text & "^" & cmbdestino.Text & "^" & cmbacargo.Text & "^" & cmbtransporte.Text & "^" & Lblmoneda.Text)
            Dim i, r As Integer
            r = Dbdocus.Rows.Count - 1
            i = 0
            Do Until i > r
                ' Columns 0..11 are written tab-separated with a trailing tab. Column 12
                ' (currency) is not written, so it comes back empty on reload.
                PrintLine(1, "{" & Dbdocus.Item(0, i).Value & Chr(9) & Dbdocus.Item(1, i).Value & Chr(9) & Dbdocus.Item(2, i).Value & Chr(9) & Dbdocus.Item(3, i).Value & Chr(9) & _
                          Dbdocus.Item(4, i).Value & Chr(9) & Dbdocus.Item(5, i).Value & Chr(9) & Dbdocus.Item(6, i).Value & Chr(9) & Dbdocus.Item(7, i).Value & Chr(9) & _
                          Dbdocus.Item(8, i).Value & Chr(9) & Dbdocus.Item(9, i).Value & Chr(9) & Dbdocus.Item(10, i).Value & Chr(9) & Dbdocus.Item(11, i).Value & Chr(9) & "")
                i += 1
            Loop
            r = Dbproductos.Rows.Count - 1
            i = 0
            Do Until i > r
                ' Only product columns 0..4 are written, so Empaque and Cant x Empaque are empty
                ' after a reload.
                PrintLine(1, "}" & Dbproductos.Item(0, i).Value & Chr(9) & Dbproductos.Item(1, i).Value & Chr(9) & Dbproductos.Item(2, i).Value & Chr(9) & Dbproductos.Item(3, i).Value & Chr(9) & Dbproductos.Item(4, i).Value & Chr(9) & "")
                i += 1
            Loop
            FileClose(1)
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Errores_locales(Err.Number, ex.Message, "Guardando Despacho")
            Return False
        Finally
            FileClose(1)
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds both grids from a saved file, dispatching on each line's first character. It
    ''' returns False when the file does not exist, leaving the form unchanged, or when reading
    ''' fails. Totals are recomputed at the end, using the currency stored in the file if there is
    ''' one.
    ''' </summary>
    Private Function AbrirDespacho(ByVal enfile As String) As Boolean
        Dim MFile, Patxp As String
        Patxp = RutaMain.ToString & EmpFolder & "Clientes\Despachos\"
        MFile = Patxp & "ld" & enfile & ".pp1"
        If My.Computer.FileSystem.FileExists(MFile) = False Then Return False
        Try
            FileOpen(1, Patxp & "ld" & enfile & ".pp1", OpenMode.Input)
            Dbdocus.Rows.Clear()
            Dbproductos.Rows.Clear()
            While Not EOF(1)
                Dim Gcom As String
                Dim Adup(20) As String
                Gcom = LineInput(1)
                If Strings.Left(Gcom, 1) = "*" Then
                    ' A "^" is appended so a header with only four fields still yields an empty
                    ' Adup(4). The number taken from the header is replaced at the end by enfile.
                    Adup = Split(Mid(Gcom & "^", 2), "^")
                    lblnumdespacho.Text = Mid(Adup(0), 2)
                    cmbdestino.Text = Adup(1)
                    cmbacargo.Text = Adup(2)
                    cmbtransporte.Text = Adup(3)
                    If Adup(4) <> "" Then Lblmoneda.Text = Adup(4)
                ElseIf Strings.Left(Gcom, 1) = "{" Then
                    ' Four extra tabs pad the split. A saved line has 13 parts, which becomes 17,
                    ' so Adup(12) exists and is empty, and shorter lines still reach index 11.
                    Adup = Split(Mid(Gcom & Chr(9) & Chr(9) & Chr(9) & Chr(9), 2), Chr(9))
                    ' A missing original total takes the shown total, and a missing rate becomes
                    ' 0. Non-numeric totals load as 0.
                    If Adup(11) = "" Then Adup(11) = Adup(6)
                    If Adup(10) = "" Then Adup(10) = 0
                    Dim TotL, jmo As Double
                    TotL = 0
                    jmo = 0
                    If IsNumeric(Adup(6)) Then TotL = CDbl(Adup(6))
                    If IsNumeric(Adup(11)) Then jmo = CDbl(Adup(11))
                    Dbdocus.Rows.Add(Mid(Adup(0), 1), Adup(1), Adup(2), Adup(3), Adup(4), Adup(5),
                                     My_Formati(TotL, DecTot, 1), Adup(7), Adup(8), Adup(9), Adup(10), My_Formati(jmo, DecTot, 1), Adup(12))
                ElseIf Strings.Left(Gcom, 1) = "}" Then
                    Adup = Split(Mid(Gcom, 2), Chr(9))
                    Dim Codexd As String = Adup(1)
                    ' When Ltrue is False and LdemoX is not 2, the code cell shows a fixed notice
                    ' instead of the stored code.
                    If Ltrue = False And Not LdemoX = 2 Then
                        Codexd = "Debe activar el Producto Demo Sistemas DordaBex - Selvitix "
                    End If
                    Dbproductos.Rows.Add(Mid(Adup(0), 1), Codexd, Adup(2), Adup(3), Adup(4))
                End If
            End While
            Call Suma_TotalProds()
            lblnumdespacho.Text = enfile
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function
    ''' <summary>
    ''' A nonzero number overwrites that dispatch's file, while 0 makes GuardarDespacho take a new
    ''' number. Because tlEdit sets the number to 0, an edited list is saved under a new number.
    ''' </summary>
    Private Sub cmdsalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsalvar.Click
        If GuardarDespacho(Val(lblnumdespacho.Text)) Then
            MsgBox("Lista de Despacho Almacenada Satisfactoriamente", MsgBoxStyle.Information, "Despacho " & lblnumdespacho.Text)
        End If
    End Sub
    Private Sub T2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t2.Click
        Call Buscapedidospornumer(1)
    End Sub
    ''' <summary>
    ''' Moves between saved lists. elo 0 goes to 1, elo 1 goes to the previous number and elo 2 to
    ''' the next, both falling back to the current number when the neighbour file is missing. elo 3
    ''' goes to the last sequence number. Example: at 5 with no ld4.pp1, the form stays on 5. A
    ''' number that has no file clears and locks the form.
    ''' </summary>
    Private Function Buscapedidospornumer(ByVal elo As Short) As Integer
        Dim Depa As Integer
        Dim MFile As String = RutaMain.ToString & EmpFolder & "Clientes\Despachos\ld"
        If elo = 0 Then
            Depa = 1
        ElseIf elo = 1 Then
            ' Going back from 0 or an empty box does nothing.
            If Val(TxtDespacho.Text) < 1 Then Exit Function
            Depa = Val(TxtDespacho.Text) - 1
            If Not My.Computer.FileSystem.FileExists(MFile & Depa & ".pp1") Then Depa = Val(TxtDespacho.Text)
        ElseIf elo = 2 Then
            Depa = Val(TxtDespacho.Text) + 1
            If Not My.Computer.FileSystem.FileExists(MFile & Depa & ".pp1") Then Depa = Val(TxtDespacho.Text)
        ElseIf elo = 3 Then
            Depa = Val(LoadSecuencial_Numbers("o"c))
        End If
        TxtDespacho.Text = Val(Depa)
        ' A zero number leaves the form as it is.
        If TxtDespacho.Text = 0 Then
        ElseIf My.Computer.FileSystem.FileExists(MFile & Depa & ".pp1") Then
            If AbrirDespacho(Val(TxtDespacho.Text)) Then
                Me.Text = "Listado de Despacho Existente # " & TxtDespacho.Text
            End If
        Else
            lblnumdespacho.Text = 0
            TxtDespacho.Text = 0
            Me.Text = "Listado de Despacho"
            Call Clearall()
            Call Enabledo(False)
        End If
    End Function
    ''' <summary>
    ''' Runs on load to show the most recent dispatch, creating the folder if needed, and opens that
    ''' list when its file exists.
    ''' </summary>
    Public Sub Mostrardespacho()
        Dim Patxp As String = RutaMain.ToString & EmpFolder & "Clientes\Despachos\"
        TxtDespacho.Text = Val(LoadSecuencial_Numbers("o"c))
        If My.Computer.FileSystem.DirectoryExists(Patxp) = False Then My.Computer.FileSystem.CreateDirectory(Patxp)
        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Clientes\Despachos\ld" & TxtDespacho.Text & ".pp1") Then
            If AbrirDespacho(Val(TxtDespacho.Text)) Then
                Me.Text = "Listado de Despacho Existente # " & TxtDespacho.Text
            End If
        End If
    End Sub
    ''' <summary>
    ''' Uses the same digit-only filter as the order box. Enter opens the typed dispatch, and a
    ''' number with no file leaves the form as it was.
    ''' </summary>
    Private Sub TxtDespacho_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDespacho.KeyPress
        Dim Key As Char = e.KeyChar
        If (Key < Chr(48) OrElse Key > Chr(57)) AndAlso Key <> Chr(8) AndAlso Key <> Chr(13) Then
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            If Val(TxtDespacho.Text) = 0 Then Exit Sub
            If AbrirDespacho(Val(TxtDespacho.Text)) Then
                Me.Text = "Listado de Despacho Existente # " & TxtDespacho.Text
                cmbdestino.Focus()
            End If
        End If
    End Sub
    Private Sub T3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t3.Click
        Call Buscapedidospornumer(2)
    End Sub
    ''' <summary>
    ''' una 0 prints the product list in portrait and una 1 prints the document list in landscape.
    ''' Each call attaches its handler to a new PrintDocument, so handlers do not pile up across
    ''' prints. StandardPrintController prints without the page-progress dialog.
    ''' </summary>
    Private Sub ImprimirOrdenes(ByVal una As Short) 'NOTA DE DESPACHO
        Try
            Dim pd As New Drawing.Printing.PrintDocument
            Dim ps As New Drawing.Printing.PageSettings
            Dim PPV As New PrintPreviewDialog
            Dim PrintDialog1 As New System.Windows.Forms.PrintDialog
            PrintDialog1.UseEXDialog = True
            pd.DefaultPageSettings = ps
            PrintDialog1.Document = pd
            Dim dlgResult As DialogResult = PrintDialog1.ShowDialog()
            If dlgResult = DialogResult.OK Then
                If una = 0 Then
                    pd.DefaultPageSettings.Landscape = False
                    AddHandler pd.PrintPage, AddressOf Imprime_Detalle
                ElseIf una = 1 Then
                    pd.DefaultPageSettings.Landscape = True
                    AddHandler pd.PrintPage, AddressOf Imprime_DetalleDocs
                End If
                pd.PrintController = New Drawing.Printing.StandardPrintController
                pd.Print()
            End If
        Catch ex As Exception
            MsgBox("Ha ocurrido un error al imprimir", MsgBoxStyle.Critical, "Error de impresora")
        End Try
    End Sub
    ''' <summary>
    ''' PrintDocument calls this once per page. ItemsImpresos is the next product row to draw,
    ''' maximoTotal is the last index, and Page1 is the page number sent to the report title. Every
    ''' page repeats the header block before the rows. The last page adds totals and resets
    ''' ItemsImpresos to 0 so a later print starts from the top.
    ''' </summary>
    Private Sub Imprime_Detalle(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim Fuente1 As New Font("Arial", 12, FontStyle.Bold)
        Dim Fuente2 As New Font("Arial", 8, FontStyle.Bold)
        Dim AlturaInicial As Single = ev.MarginBounds.Top - 70
        Dim ColumnaInicial As Single = 20
        Dim SF As New StringFormat()
        Dim SF_Centrado As New StringFormat(StringFormatFlags.NoClip)
        Dim SF_Izquierda As New StringFormat(StringFormatFlags.NoClip)
        SF_Centrado.Alignment = StringAlignment.Center
        SF_Izquierda.Alignment = StringAlignment.Near
        SF.Alignment = StringAlignment.Far
        Dim c As New Facturacion
        ' TituloReportes draws the common report title and returns the Y position to continue
        ' from.
        AlturaInicial = c.TituloReportes(ev, AlturaInicial, ColumnaInicial, 0, 0, 0, Page1, 1) + 10
        Dim Loca_rect As New System.Drawing.Rectangle(ColumnaInicial, AlturaInicial, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("Listado de Productos a Despachar # " & lblnumdespacho.Text, Fuente1, Brushes.Blue, Loca_rect, SF_Centrado)
        AlturaInicial += Fuente1.GetHeight(ev.Graphics) + 10
        ev.Graphics.DrawLine(Pens.Gray, ColumnaInicial + 105, AlturaInicial, ColumnaInicial + 105, AlturaInicial + 65)
        Fuente2 = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString("Responsable", Fuente2, Brushes.Gray, ColumnaInicial + 100, AlturaInicial, SF)
        Fuente2 = New Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString(cmbacargo.Text.ToUpper, Fuente2, Brushes.Black, ColumnaInicial + 110, AlturaInicial)
        AlturaInicial += Fuente2.GetHeight(ev.Graphics) + 2

        Fuente2 = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString("Documentos", Fuente2, Brushes.Gray, ColumnaInicial + 100, AlturaInicial, SF)
        Fuente2 = New Font("Arial", 10, FontStyle.Regular)
        ' The document range shows column 2 of the first and last Dbdocus rows, for example
        ' "FCT-10" to "NTE-25".
        ev.Graphics.DrawString(LblTotaldocs.Text & " Facturas Desde(" & Dbdocus.Item(2, 0).Value & ") Hasta (" & Dbdocus.Item(2, Dbdocus.Rows.Count - 1).Value & ")", Fuente2, Brushes.Black, ColumnaInicial + 110, AlturaInicial)
        AlturaInicial += Fuente2.GetHeight(ev.Graphics) + 2

        Fuente2 = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString("Transporte", Fuente2, Brushes.Gray, ColumnaInicial + 100, AlturaInicial, SF)
        ev.Graphics.DrawString(UCase(cmbtransporte.Text), Fuente2, Brushes.Black, ColumnaInicial + 110, AlturaInicial)
        AlturaInicial += Fuente2.GetHeight(ev.Graphics) + 2

        Fuente2 = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString("Destino", Fuente2, Brushes.Gray, ColumnaInicial + 100, AlturaInicial, SF)
        Dim Loca_rectX As New System.Drawing.Rectangle(ColumnaInicial + 110, AlturaInicial, ev.MarginBounds.Width + 60, Fuente2.GetHeight(ev.Graphics) * 3)
        Fuente2 = New Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString(cmbdestino.Text.ToUpper, Fuente2, Brushes.Black, Loca_rectX, SF_Izquierda)
        AlturaInicial += Fuente2.GetHeight(ev.Graphics) * 3.1

        ' DETALLAR LOS PRODUCTOS'
        If Dbproductos.RowCount > 0 Then
            ColumnaInicial = 100
            Fuente2 = New Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString("Cantidad", Fuente2, Brushes.Black, ColumnaInicial, AlturaInicial, SF)
            ColumnaInicial += 20
            ev.Graphics.DrawString("Codigo", Fuente2, Brushes.Black, ColumnaInicial, AlturaInicial)
            ColumnaInicial += 100
            ev.Graphics.DrawString("Productos/Descripcion", Fuente2, Brushes.Black, ColumnaInicial, AlturaInicial)
            ColumnaInicial += 400
            ev.Graphics.DrawString("Departamento", Fuente2, Brushes.Black, ColumnaInicial, AlturaInicial)
            ColumnaInicial += 120
            ev.Graphics.DrawString("Tipo", Fuente2, Brushes.Black, ColumnaInicial, AlturaInicial)
            AlturaInicial += Fuente2.GetHeight(ev.Graphics) + 2
            ' Do...Loop While draws at least one row per page. It stops at the bottom margin or
            ' after row maximoTotal. Example: with 50 rows, maximoTotal is 49 and printing ends
            ' once ItemsImpresos reaches 50.
            Do
                ColumnaInicial = 100
                Fuente2 = New Font("Arial", 10, FontStyle.Regular)
                ev.Graphics.DrawString(Dbproductos.Item(0, ItemsImpresos).Value, Fuente2, Brushes.Black, ColumnaInicial, AlturaInicial, SF)
                ColumnaInicial += 20
                ev.Graphics.DrawString(Strings.Left(Dbproductos.Item(1, ItemsImpresos).Value, 20), Fuente2, Brushes.Black, ColumnaInicial, AlturaInicial)
                ColumnaInicial += 100
                Dim Loca_rectdd As New System.Drawing.Rectangle(ColumnaInicial, AlturaInicial, 400, Fuente2.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(Dbproductos.Item(2, ItemsImpresos).Value, Fuente2, Brushes.Black, Loca_rectdd, SF_Izquierda)
                ColumnaInicial += 400
                Dim Loca_rectdd1 As New System.Drawing.Rectangle(ColumnaInicial, AlturaInicial, 100, Fuente2.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(Dbproductos.Item(3, ItemsImpresos).Value, Fuente2, Brushes.Black, Loca_rectdd1, SF_Izquierda)
                ColumnaInicial += 120
                ev.Graphics.DrawString(Dbproductos.Item(4, ItemsImpresos).Value, Fuente2, Brushes.Black, ColumnaInicial, AlturaInicial)
                ItemsImpresos += 1
                AlturaInicial += Fuente2.GetHeight(ev.Graphics)
            Loop While AlturaInicial < ev.MarginBounds.Bottom AndAlso ItemsImpresos <= maximoTotal
        End If
        'Final del detalle de productos
        ColumnaInicial = 20

        ' Once every row is drawn, the final page gets the totals and HasMorePages stays False.
        ' Otherwise the page number advances and HasMorePages True makes PrintDocument call this
        ' handler again.
        If ItemsImpresos > maximoTotal Then
            AlturaInicial += Fuente2.GetHeight(ev.Graphics) + 5
            Fuente2 = New Font("Arial", 10, FontStyle.Regular)
            ev.Graphics.DrawString("Total Productos " & Lbltotalprod.Text & "      / Total Rubros " & LblRubros.Text, Font, Brushes.Black, ColumnaInicial, AlturaInicial)
            AlturaInicial += Fuente2.GetHeight(ev.Graphics) + 10
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, ColumnaInicial, ev.MarginBounds.Bottom + 20)
            ItemsImpresos = 0
            ev.HasMorePages = False
        Else
            AlturaInicial += Fuente2.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", Fuente2, Brushes.Black, ColumnaInicial, AlturaInicial)
            AlturaInicial += Fuente2.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, ColumnaInicial, ev.MarginBounds.Bottom + 20)
            Page1 += 1
            ev.HasMorePages = True
        End If
    End Sub
#Region "Dfinicion del Informe en (documentos)" 'Referencia Parcial
    ''' <summary>
    ''' Prints the document list with the same per-page state as Imprime_Detalle, using
    ''' ItemsImpresos as the next Dbdocus row. Each row shows date, client, document, amount in the
    ''' selected currency, address, phone, seller and condition, followed by three empty boxes for
    ''' the receiver's name, ID number and amount received.
    ''' </summary>
    Private Sub Imprime_DetalleDocs(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim Fuente1 As New Font("Arial", 12, FontStyle.Bold)
        Dim Fuente2 As New Font("Arial", 8, FontStyle.Bold)
        Dim AlturaInicial As Single = ev.MarginBounds.Top - 70
        Dim ColumnaInicial As Single = 20
        Dim SF As New StringFormat()
        Dim SF_Centrado As New StringFormat(StringFormatFlags.NoClip)
        Dim SF_Izquierda As New StringFormat(StringFormatFlags.NoClip)
        SF_Centrado.Alignment = StringAlignment.Center
        SF_Izquierda.Alignment = StringAlignment.Near
        SF.Alignment = StringAlignment.Far
        Dim c As New Facturacion
        AlturaInicial = c.TituloReportes(ev, AlturaInicial, ColumnaInicial, 0, 0, 0, Page1, 1) + 10
        Dim Loca_rect As New System.Drawing.Rectangle(ColumnaInicial, AlturaInicial, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("Listado de Despachos (Documentos) # " & lblnumdespacho.Text, Fuente1, Brushes.Blue, Loca_rect, SF_Centrado)
        AlturaInicial += Fuente1.GetHeight(ev.Graphics) + 10

        ColumnaInicial = 20
        Fuente2 = New Font("Arial", 7, FontStyle.Bold)
        ev.Graphics.DrawRectangle(Pens.Gray, ColumnaInicial, AlturaInicial - 2, ColumnaInicial + 500, 15)
        ev.Graphics.DrawString("DATOS DE LOS DESPACHOS", Fuente2, Brushes.Black, ColumnaInicial + 30, AlturaInicial)
        ev.Graphics.DrawRectangle(Pens.Gray, ColumnaInicial + 520, AlturaInicial - 2, ColumnaInicial + 780, 15)
        ev.Graphics.DrawString("RECIBIDO POR", Fuente2, Brushes.Black, ColumnaInicial + 550, AlturaInicial)
        AlturaInicial += Fuente2.GetHeight(ev.Graphics) + 5

        ev.Graphics.DrawString("Fecha", Fuente2, Brushes.Black, ColumnaInicial, AlturaInicial)
        ColumnaInicial += 60
        ev.Graphics.DrawString("Cliente", Fuente2, Brushes.Black, ColumnaInicial, AlturaInicial)
        ColumnaInicial += 120
        ev.Graphics.DrawString("Documento", Fuente2, Brushes.Black, ColumnaInicial, AlturaInicial)
        ColumnaInicial += 180
        ev.Graphics.DrawString("Monto " & Lblmoneda.Text, Fuente2, Brushes.Black, ColumnaInicial, AlturaInicial, SF)
        ColumnaInicial += 10
        ev.Graphics.DrawString("Dirección - Contacto", Fuente2, Brushes.Black, ColumnaInicial, AlturaInicial)
        ColumnaInicial += 150
        ev.Graphics.DrawString("Teléfonos", Fuente2, Brushes.Black, ColumnaInicial, AlturaInicial)
        ColumnaInicial += 100
        ev.Graphics.DrawString("Vendedor", Fuente2, Brushes.Black, ColumnaInicial, AlturaInicial)
        ColumnaInicial += 60
        ev.Graphics.DrawString("Condición", Fuente2, Brushes.Black, ColumnaInicial, AlturaInicial)
        ColumnaInicial += 60
        ev.Graphics.DrawString("Nombre y Apellido", Fuente2, Brushes.Black, ColumnaInicial, AlturaInicial)
        ColumnaInicial += 200
        ev.Graphics.DrawString("Cédula Nro.", Fuente2, Brushes.Black, ColumnaInicial, AlturaInicial)
        ColumnaInicial += 100
        ev.Graphics.DrawString("Monto Recibido", Fuente2, Brushes.Black, ColumnaInicial, AlturaInicial)
        AlturaInicial += Fuente2.GetHeight(ev.Graphics) + 2

        Do
            ColumnaInicial = 20
            Fuente2 = New Font("Arial", 7, FontStyle.Regular)
            ev.Graphics.DrawString(Dbdocus.Item(0, ItemsImpresos).Value, Fuente2, Brushes.Black, ColumnaInicial, AlturaInicial)
            ColumnaInicial += 60
            Dim Loca_rectdd As New System.Drawing.Rectangle(ColumnaInicial, AlturaInicial, 120, Fuente2.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(Dbdocus.Item(3, ItemsImpresos).Value, Fuente2, Brushes.Black, Loca_rectdd, SF_Izquierda)
            ColumnaInicial += 120
            ev.Graphics.DrawString(Dbdocus.Item(2, ItemsImpresos).Value, Fuente2, Brushes.Black, ColumnaInicial, AlturaInicial)
            ColumnaInicial += 180
            ' Column 6 already holds the amount converted by Suma_TotalProds, and it is
            ' right-aligned against this X position.
            ev.Graphics.DrawString(Dbdocus.Item(6, ItemsImpresos).Value, Fuente2, Brushes.Black, ColumnaInicial, AlturaInicial, SF)
            ColumnaInicial += 10
            Fuente2 = New Font("Arial", 6, FontStyle.Regular)
            Dim Loca_rectddX As New System.Drawing.Rectangle(ColumnaInicial, AlturaInicial, 150, Fuente2.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(Dbdocus.Item(8, ItemsImpresos).Value, Fuente2, Brushes.Black, Loca_rectddX, SF_Izquierda)
            ColumnaInicial += 150
            Dim Loca_rectdd1 As New System.Drawing.Rectangle(ColumnaInicial, AlturaInicial, 100, Fuente2.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(Dbdocus.Item(9, ItemsImpresos).Value, Fuente2, Brushes.Black, Loca_rectdd1, SF_Izquierda)
            ColumnaInicial += 100
            Dim Loca_rectdd2 As New System.Drawing.Rectangle(ColumnaInicial, AlturaInicial, 60, Fuente2.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(Dbdocus.Item(7, ItemsImpresos).Value, Fuente2, Brushes.Black, Loca_rectdd2, SF_Izquierda)
            ColumnaInicial += 60
            Dim Loca_rectdd5 As New System.Drawing.Rectangle(ColumnaInicial, AlturaInicial, 60, Fuente2.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(Dbdocus.Item(5, ItemsImpresos).Value, Fuente2, Brushes.Black, Loca_rectdd5, SF_Izquierda)
            ColumnaInicial += 60
            ev.Graphics.DrawRectangle(Pens.Gray, ColumnaInicial, AlturaInicial, ColumnaInicial + 200, Fuente2.GetHeight(ev.Graphics) * 2)
            ColumnaInicial += 200
            ev.Graphics.DrawRectangle(Pens.Gray, ColumnaInicial, AlturaInicial, ColumnaInicial + 100, Fuente2.GetHeight(ev.Graphics) * 2)
            ColumnaInicial += 100
            ev.Graphics.DrawRectangle(Pens.Gray, ColumnaInicial, AlturaInicial, ColumnaInicial + 80, Fuente2.GetHeight(ev.Graphics) * 2)
            ItemsImpresos += 1
            ' Each row is twice the font height, leaving room to write in the receiver boxes.
            AlturaInicial += Fuente2.GetHeight(ev.Graphics) * 2
        Loop While AlturaInicial < ev.MarginBounds.Bottom AndAlso ItemsImpresos <= maximoTotal
        AlturaInicial += Fuente2.GetHeight(ev.Graphics) + 10
        ColumnaInicial = 20
        ' The final page adds boxes for product total, item count and amount, then the transport
        ' and signature lines. Earlier pages end with a continuation note and ask for another
        ' page.
        If ItemsImpresos > maximoTotal Then
            ColumnaInicial = 80
            Fuente2 = New Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawRectangle(Pens.Gray, ColumnaInicial, AlturaInicial - 2, 200, 15)
            ev.Graphics.DrawString("Total Productos " & Lbltotalprod.Text, Font, Brushes.Black, ColumnaInicial, AlturaInicial)
            ColumnaInicial += 220
            ev.Graphics.DrawRectangle(Pens.Gray, ColumnaInicial, AlturaInicial - 2, 200, 15)
            ev.Graphics.DrawString("Total Rubros " & LblRubros.Text, Font, Brushes.Black, ColumnaInicial, AlturaInicial)
            ColumnaInicial += 220
            ev.Graphics.DrawRectangle(Pens.Gray, ColumnaInicial, AlturaInicial - 2, 200, 15)
            ev.Graphics.DrawString("Total Monto " & Lblmoneda.Text & "  " & LblTotalDespachos.Text, Font, Brushes.Black, ColumnaInicial, AlturaInicial)
            ColumnaInicial = 80
            Fuente2 = New Font("Arial", 8, FontStyle.Regular)
            AlturaInicial += Fuente2.GetHeight(ev.Graphics) * 2
            AlturaInicial += Fuente2.GetHeight(ev.Graphics) * 2
            ev.Graphics.DrawString("Transporte " & cmbtransporte.Text, Font, Brushes.Black, ColumnaInicial, AlturaInicial)
            ColumnaInicial += 300
            ev.Graphics.DrawString("Encargado  ___________________", Font, Brushes.Black, ColumnaInicial, AlturaInicial)
            ColumnaInicial += 220
            ev.Graphics.DrawString("Autorizado  ___________________", Font, Brushes.Black, ColumnaInicial, AlturaInicial)
            AlturaInicial += Fuente2.GetHeight(ev.Graphics) + 10
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, ColumnaInicial, ev.MarginBounds.Bottom + 20)
            ItemsImpresos = 0
            ev.HasMorePages = False
        Else
            AlturaInicial += Fuente2.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", Fuente2, Brushes.Black, ColumnaInicial, AlturaInicial)
            AlturaInicial += Fuente2.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, ColumnaInicial, ev.MarginBounds.Bottom + 20)
            Page1 += 1
            ev.HasMorePages = True
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Enter moves focus from destination to transport, then to responsible, then to the
    ''' order-number box.
    ''' </summary>
    Private Sub cmbdestino_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbdestino.KeyPress
        If e.KeyChar = Chr(13) Then cmbtransporte.Focus()
    End Sub
    Private Sub cmbtransporte_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbtransporte.KeyPress
        If e.KeyChar = Chr(13) Then cmbacargo.Focus()
    End Sub
    Private Sub cmbacargo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbacargo.KeyPress
        If e.KeyChar = Chr(13) Then TxtpedidoNro.Focus()
    End Sub
    ''' <summary>
    ''' Clicking or keying in the document grid records the selected row through Hacer.
    ''' </summary>
    Private Sub dbdocus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dbdocus.Click
        Call Hacer()
    End Sub
    ''' <summary>
    ''' btnexit reaches this same path through PerformClick.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Printing needs product rows and a saved number. Totals are refreshed first so a currency
    ''' change shows on paper. maximoTotal is the last row index, and printing starts at row 0 on
    ''' page 1.
    ''' </summary>
    Private Sub ListadoDeProductosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoDeProductosToolStripMenuItem.Click
        If Dbproductos.Rows.Count = 0 Then Exit Sub
        Call VerificarConten()
        If Val(lblnumdespacho.Text) = 0 Then
            MsgBox("¡Debe Guardar el Despacho antes de ejecutar esta Operación!", MsgBoxStyle.Exclamation, "Despacho sin almacenar")
            Exit Sub
        Else
            Page1 = 1
            ItemsImpresos = 0
            maximoTotal = Dbproductos.Rows.Count - 1
            Call ImprimirOrdenes(0)
            ContenidofueCambiado = False
        End If
    End Sub
    ''' <summary>
    ''' Same preparation as the product print, but over the document rows, using the landscape
    ''' layout.
    ''' </summary>
    Private Sub ListadoDePedidosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoDePedidosToolStripMenuItem.Click
        If Dbdocus.Rows.Count = 0 Then Exit Sub
        Call VerificarConten()
        If Val(lblnumdespacho.Text) = 0 Then
            MsgBox("¡Debe Guardar el Despacho antes de ejecutar esta Operación!", MsgBoxStyle.Exclamation, "Despacho sin almacenar")
            Exit Sub
        Else
            Page1 = 1
            ItemsImpresos = 0
            maximoTotal = Dbdocus.Rows.Count - 1
            Call ImprimirOrdenes(1)
            ContenidofueCambiado = False
        End If
    End Sub
    ''' <summary>
    ''' Exports Dbproductos to the chosen file, tab-separated, with a title naming the destination
    ''' and dispatch number and a totals line at the end. It requires a saved list.
    ''' </summary>
    Private Sub ProdToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProdToolStripMenuItem.Click
        If Dbproductos.Rows.Count = 0 Then Exit Sub
        If Val(lblnumdespacho.Text) = 0 Then
            MsgBox("¡Debe Guardar el Despacho antes de ejecutar esta Operación!", MsgBoxStyle.Exclamation, "Despacho sin almacenar")
            Exit Sub
        Else
            ContenidofueCambiado = False
            Call VerificarConten()
            ContenidofueCambiado = False
            Dim h As New SaveFileDialog
            h.Title = "Exportar Lista de Despacho"
            h.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
            Try
                If h.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If ExportarReporteS(Dbproductos, "Lista de Despacho (" & cmbdestino.Text & ") " & lblnumdespacho.Text, h.FileName, vbCrLf & "TOTALES " & vbTab & Lbltotalprod.Text, vbTab, False) Then
                        MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                    Else
                        MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "No Encontrado")
                    End If
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Exports Dbdocus the same way, with the converted dispatch total on the totals line.
    ''' </summary>
    Private Sub ListaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListaToolStripMenuItem.Click
        If Dbdocus.Rows.Count = 0 Then Exit Sub
        If Val(lblnumdespacho.Text) = 0 Then
            MsgBox("¡Debe Guardar el Despacho antes de ejecutar esta Operación!", MsgBoxStyle.Exclamation, "Despacho sin almacenar")
            Exit Sub
        Else
            ContenidofueCambiado = False
            Call VerificarConten()
            ContenidofueCambiado = False
            Dim h As New SaveFileDialog
            h.Title = "Exportar Lista Documentos de Despacho"
            h.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
            Try
                If h.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If ExportarReporteS(Dbdocus, "Lista de Documentos de Despacho (" & cmbdestino.Text & ") " & lblnumdespacho.Text, h.FileName, vbCrLf & "TOTALES " & vbTab & LblTotalDespachos.Text, vbTab, False) Then
                        MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                    Else
                        MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "No Encontrado")
                    End If
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub
    Private Sub TxtpedidoNro_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtpedidoNro.TextChanged

    End Sub
    ''' <summary>
    ''' Reopens a saved list for editing. It does nothing for an unsaved list or one already in edit
    ''' mode. The number is reset to 0, so the next save writes a new file and leaves the old one in
    ''' place.
    ''' </summary>
    Private Sub tlEdit_Click(sender As System.Object, e As System.EventArgs) Handles tlEdit.Click
        If lblnumdespacho.Text = 0 Then Exit Sub
        If cmdsalvar.Enabled = True Then Exit Sub
        Enabledo(True)
        cmbdestino.Focus()
        tlEdit.Enabled = False
        cmdsalvar.Enabled = True
        lblnumdespacho.Text = 0
    End Sub
    ''' <summary>
    ''' Locks only the header inputs and the order box, while the save button keeps its state.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton3.Click
        Enabledo(False)
    End Sub
    Private Sub Dbdocus_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Dbdocus.KeyUp
        Call Hacer()
    End Sub
    Private Sub Hacer()
        If Dbdocus.Rows.Count = 0 Then Exit Sub
        ' In view mode (save disabled) selecting a row offers editing, and in edit mode it enables
        ' removing the selected document.
        slrow = Dbdocus.CurrentRow.Index
        If cmdsalvar.Enabled = False Then
            tlEdit.Enabled = True
        Else
            btndevol1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Removes the document picked in Hacer, in edit mode only. With several rows, the lines are
    ''' subtracted through YesRemove using the type prefix of column 2, for example "NTE-45" gives
    ''' "NTE", and the row goes away only if that succeeds. With a single row, both grids are
    ''' cleared without querying and the totals are reset. The button is then disabled until another
    ''' row is selected.
    ''' </summary>
    Private Sub Btndevol1_Click(sender As System.Object, e As System.EventArgs) Handles btndevol1.Click
        If Dbdocus.Rows.Count = 0 Then Exit Sub
        If cmdsalvar.Enabled = False Then Exit Sub
        If Val(Dbdocus.Item(1, slrow).Value) = 0 Then Exit Sub
        If Dbdocus.Item(2, slrow).Value = "" Then
            MsgBox("¡No hay ningún documento Seleccionado!", MsgBoxStyle.Exclamation, "Sin documento seleccionado")
            Exit Sub
        End If
        If Dbdocus.Rows.Count > 1 Then
            If YesRemove(Dbdocus.Item(1, slrow).Value, Dbdocus.Item(0, slrow).Value, Split(Dbdocus.Item(2, slrow).Value, "-")(0)) Then
                Dbdocus.Rows.RemoveAt(slrow)
            End If
        Else
            Dbdocus.Rows.Clear()
            Dbproductos.Rows.Clear()
            Call Suma_TotalProds()
        End If
        btndevol1.Enabled = False
    End Sub
End Class
