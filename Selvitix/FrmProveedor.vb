''' <summary>
''' Builds a purchase order for one supplier in the grid Db1. A tax id typed into TxtRifProveedor is
''' looked up by FindProvee, then FindProductosFromdistribuidor loads that supplier's products with
''' converted cost and summed stock, and single products are added or re-edited through the entry
''' panel (FindProductoEspecifico, Promake, EditarItem). Every change to the rows ends in
''' SumarListado, which refreshes the unit and money totals and locks the currency choice while rows
''' exist. Column widths are read from a small text file under RutaLocal, and on closing the list is
''' written to an encrypted file that AbrirDatosLista reads back on the next load. Printing runs
''' from ImprimirOrdenes into Imprime_Detalle, which pages through the grid using the fields
''' ItemsImpresos, ItemsActuales, MaximoTotal, Ninicdencias and CapnIndi, so the three print menu
''' handlers set those fields before each job.
''' </summary>
Public Class FrmProveedor
    ''' <summary>
    ''' Index of the grid row last selected, set by db1_Click and db1_KeyUp; EditarItem reads this
    ''' row, not Db1.CurrentRow.
    ''' </summary>
    Private Slrow As Integer
    ''' <summary>
    ''' Set to 1 by each print menu handler and passed to Facturacion.TituloReportes when the page
    ''' header is drawn.
    ''' </summary>
    Private Page1 As Integer
    ''' <summary>
    ''' Index of the next grid row to print. It carries over between pages of one job and is reset
    ''' to 0 only when the last page ends, which is why the menu handlers do not reset it
    ''' themselves.
    ''' </summary>
    Private ItemsImpresos As Integer
    ''' <summary>
    ''' Rows drawn on the current page. A page is full when this reaches MargenSuperior, and it is
    ''' reset to 0 before each new page.
    ''' </summary>
    Private ItemsActuales As Integer
    ''' <summary>
    ''' Last grid row index to print (row count minus 1). The order loop stops once ItemsImpresos
    ''' passes it.
    ''' </summary>
    Private MaximoTotal As Integer
    ''' <summary>
    ''' Print mode: 0 prints the order pages only, 1 prints the order pages and then an incidence
    ''' sheet, 2 prints only the incidence sheet. Imprime_Detalle changes 1 to 2 when it moves from
    ''' the order footer to the incidence page.
    ''' </summary>
    Private Ninicdencias As Int16 = 0
    ''' <summary>
    ''' True while the page being drawn is the incidence sheet; it changes the title, adds the
    ''' incidence table and selects the incidence footer.
    ''' </summary>
    Private CapnIndi As Boolean = False

    ''' <summary>
    ''' Order matters here. Lblmoneda is set first because FindProductosFromdistribuidor uses it in
    ''' the column 2 header. The call with id 0 only builds the eight empty columns and returns
    ''' before touching the database. Local_inicia then indexes those columns, and AbrirDatosLista
    ''' adds saved rows into them.
    ''' </summary>
    Private Sub FrmProveedor_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Lblmoneda.Text = Mone.ToString
        FindProductosFromdistribuidor(0)
        ' The label shows the text of IDpais followed by " a Buscar".
        Label7.Text = IDpais.ToString & " a Buscar"

        tlmonea.Text = Mone.ToString
        tlmoneb.Text = Monex1.ToString
        tlmonec.Text = Monex2.ToString
        LblIdProveedor.Text = 0
        ' VB's Or does not short-circuit, so DevMonedaValorcambioDeCobroDBL is called even when
        ' the currency name is empty. The button is hidden when either the name is empty or the
        ' returned value is 0.
        If Monex1.ToString = "" Or DevMonedaValorcambioDeCobroDBL(Monex1.ToString) = 0 Then tlmoneb.Visible = False
        If Monex2.ToString = "" Or DevMonedaValorcambioDeCobroDBL(Monex2.ToString) = 0 Then tlmonec.Visible = False
        Me.Location = New Point(2, 4)
        ' Needs the columns created above, since the width file is applied by column index.
        Local_inicia()

        ' SumarListado also sets tlmonsel.Enabled, from the row count.
        If PvpEnOtraMOneda = False Then tlmonsel.Enabled = False

        ' Restores the list saved when the form was last closed; its Boolean result is ignored
        ' here.
        AbrirDatosLista()

    End Sub

    Private Sub cmdnewtr_Click(sender As System.Object, e As System.EventArgs) Handles cmdnewtr.Click
        ' Clears supplier, entry panel and grid, then puts the cursor back in the tax id box for a
        ' new supplier.
        LimpiarTodo()
        TxtRifProveedor.Focus()
    End Sub

    Private Sub TxtRifProveedor_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtRifProveedor.KeyPress
        ' Only Enter triggers a lookup. FindProvee clears the form before querying, so a tax id
        ' that is not found leaves everything empty, and products load only when a positive id
        ' came back.
        If e.KeyChar = ChrW(Keys.Enter) Then
            If TxtRifProveedor.Text <> "" Then
                If FindProvee(TxtRifProveedor.Text) = True Then
                    If Val(LblIdProveedor.Text) > 0 Then
                        FindProductosFromdistribuidor(Val(LblIdProveedor.Text))
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub Tlmonea_Click(sender As System.Object, e As System.EventArgs) Handles tlmonea.Click
        ' These three buttons change only the currency label. The cost header and existing rows
        ' pick up the new currency only when FindProductosFromdistribuidor rebuilds the columns,
        ' and SumarListado disables the selector while rows exist.
        Lblmoneda.Text = tlmonea.Text
    End Sub

    Private Sub Tlmoneb_Click(sender As System.Object, e As System.EventArgs) Handles tlmoneb.Click
        Lblmoneda.Text = tlmoneb.Text
    End Sub

    Private Sub Tlmonec_Click(sender As System.Object, e As System.EventArgs) Handles tlmonec.Click
        Lblmoneda.Text = tlmonec.Text
    End Sub
    ''' <summary>
    ''' Resetting LblIdProveedor to 0 also blocks the print handlers, which exit when that id is 0.
    ''' SumarListado runs last so the totals show zero and the currency selector is re-enabled.
    ''' </summary>
    Public Sub LimpiarTodo()
        LblIdProveedor.Text = 0
        TxtRifProveedor.Text = ""
        LblProveedorName.Text = ""
        TxtbuscarProducto.Text = ""
        ClearDataProdc()
        Db1.Rows.Clear()
        SumarListado()

    End Sub

    ''' <summary>
    ''' Returns True only when a supplier row matches. An empty argument leaves through Exit
    ''' Function, which returns the Boolean default False without connecting, and a failed
    ''' connection also returns False.
    ''' </summary>
    Public Function FindProvee(ByVal Bfind As String) As Boolean

        ' The lookup must not run on empty input; the caller's entry panel is left untouched in
        ' that case.
        If Bfind = "" Then Exit Function

        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN

        ' Clearing happens before the query, so every call after this point, hit or miss, wipes
        ' the grid and the entry panel.
        LimpiarTodo()

        ' Dashes are stripped from the stored srif but not from the argument. For example, a
        ' stored "J-123" is found by "J123" but not by "J-123", which is why AbrirDatosLista
        ' removes dashes before calling. Backslashes are doubled and single quotes doubled before
        ' the value goes into the SQL text.
        MyCommand.CommandText = "select srif,sproid,snombre from proveedores where replace(srif,'-','')='" & Replace(Replace(Bfind, "\", "\\"), "'", "''") & "'"
        MyAdapter.SelectCommand = MyCommand

        Try
            MyAdapter.Fill(MyData)
            Dim Buscaen As Boolean = False
            If MyData.Rows.Count > 0 Then
                LblIdProveedor.Text = MyData.Rows(0)("sproid").ToString
                LblProveedorName.Text = MyData.Rows(0)("snombre").ToString
                ' On a hit, the box is overwritten with the stored form of the tax id, including
                ' any dashes.
                TxtRifProveedor.Text = MyData.Rows(0)("srif").ToString
                Buscaen = True
            End If
            ' The connection is closed on the success path and in the Catch block alike, so each
            ' exit leaves CoN closed.
            CN_Close(CoN)

            Return Buscaen

        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Opens the supplier module modally with lblaccion set to 3, unless FormIsOpenYet reports that
    ''' it is already open.
    ''' </summary>
    Private Sub CmdListProvee_Click(sender As System.Object, e As System.EventArgs) Handles CmdListProvee.Click
        If FormIsOpenYet("proveedor") Then
            MsgBox("Ya esta abierto el modulo de proveedores", MsgBoxStyle.Exclamation, "Provedores abierto")
            Exit Sub
        End If
        proveedor.lblaccion.Text = 3
        proveedor.ShowDialog()
    End Sub

    ''' <summary>
    ''' Writes one line per grid column in the form ".*" followed by the width; hidden columns are
    ''' written as width 0, which Local_inicia reads back as hidden. File number 1 is shared with
    ''' the other file routines, so it is closed on both paths.
    ''' </summary>
    Private Sub Local_Cierra()
        Try
            Dim mystrLOCAL As String = RutaLocal.ToString & "fptc19LI.DAT"
            FileOpen(1, mystrLOCAL, OpenMode.Output)
            Dim CadenaAuxiliar As String = mystrLOCAL
            Dim z As Integer
            For z = 0 To Db1.Columns.Count - 1 Step 1
                Dim miancho As Integer = Val(Db1.Columns(z).Width)
                If Db1.Columns(z).Visible = False Then miancho = 0
                PrintLine(1, ".*" & miancho)
            Next
            FileClose(1)

        Catch ex As Exception
            FileClose(1)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the width file into one slot per line, in column order. A ".*" line or a bare number
    ''' gives a width, and a line starting "#|" still uses up a slot. Each grid column is then shown
    ''' with its width, or hidden when its value is 0 or unset.
    ''' </summary>
    Sub Local_inicia()

        Dim mystrLOCAL As String = RutaLocal.ToString & "fptc19LI.DAT"
        ' With no file, the designer widths are kept.
        If Not My.Computer.FileSystem.FileExists(mystrLOCAL) Then Exit Sub
        Try
            Dim Lemcolu As Integer = Db1.Columns.Count
            ' The array has one slot more than the column count. A file with more lines than that
            ' throws an index error, and the Catch block falls back to Prepararlas.
            Dim DatoLeidoArchivo(0 To Lemcolu) As String
            Dim instr1 As String
            Dim cadarreglo As Integer
            Dim miancho As Integer
            FileOpen(1, mystrLOCAL, OpenMode.Input)
            While Not EOF(1)
                instr1 = LineInput(1)
                If Microsoft.VisualBasic.Left(instr1, 2) = ".*" Then
                    DatoLeidoArchivo(cadarreglo) = Val(Microsoft.VisualBasic.Mid(instr1, 3))

                ElseIf Microsoft.VisualBasic.Left(instr1, 2) = "#|" Then
                    miancho = Val(Microsoft.VisualBasic.Mid(instr1, 3, 1))
                Else
                    DatoLeidoArchivo(cadarreglo) = Val(instr1)
                End If
                cadarreglo = cadarreglo + 1
            End While

            Dim Ix, CuantcolumnasNO As Integer

            Ix = 0
            CuantcolumnasNO = 0
            ' After the For loop, Ix equals Columns.Count. So if every column was hidden, for
            ' example 8 columns all read as 0, then CuantcolumnasNO is 8, equals Ix, and
            ' Prepararlas shows them all again instead of leaving an empty grid.
            For Ix = 0 To Db1.Columns.Count - 1 Step 1
                If Val(DatoLeidoArchivo(Ix)) = 0 Then
                    Db1.Columns(Ix).Visible = False
                    CuantcolumnasNO = CuantcolumnasNO + 1
                Else
                    Db1.Columns(Ix).Visible = True
                    Db1.Columns(Ix).Width = Val(DatoLeidoArchivo(Ix))
                End If
            Next
            FileClose(1)
            If CuantcolumnasNO = Ix Then
                Prepararlas()
            End If
        Catch ex As Exception
            ' Any read or parse failure resets the columns to visible, width 100, before the file
            ' is closed.
            Prepararlas()
            FileClose(1)
        End Try

    End Sub

    ''' <summary>
    ''' Fallback layout: every column visible at width 100. Any exception is ignored.
    ''' </summary>
    Sub Prepararlas()
        Try
            Dim Ix As Integer

            For Ix = 0 To Db1.Columns.Count - 1 Step 1
                Db1.Columns(Ix).Width = 100
                Db1.Columns(Ix).Visible = True
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OcultarColumnasToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles OcultarColumnasToolStripMenuItem1.Click
        ' Opens ConfBusqueda modally with its Tag set to "fptc".
        ConfBusqueda.Tag = "fptc"
        ConfBusqueda.ShowDialog()
    End Sub

    Private Sub BtnListProducts_Click(sender As System.Object, e As System.EventArgs) Handles BtnListProducts.Click
        ' Reuses the product search handler, so the same checks apply.
        BuscarPr.PerformClick()
    End Sub

    Private Sub BuscarPr_Click(sender As System.Object, e As System.EventArgs) Handles BuscarPr.Click

        ' The search is refused when SiNoF4ventas is False or when FormIsOpenYet reports the
        ' Busqueda form already open.
        If SiNoF4ventas = False Then
            MsgBox("¡Función No Disponible o Bloqueda!", MsgBoxStyle.Exclamation, "Configuración del Programa")
            Exit Sub
        End If

        If FormIsOpenYet("Busqueda") Then
            MsgBox("Ya esta abierto el modulo de Busqueda de productos", MsgBoxStyle.Exclamation, "Proceso incorrecto")
            Exit Sub
        End If

        ' Busqueda is told the caller is "FormularioProvee" and is shown non-modally as an MDI
        ' child of Main, so this form stays usable while it is open.
        Busqueda.lblllamada.Text = "FormularioProvee"

        Busqueda.tLadd.Enabled = True
        Busqueda.MdiParent = Main
        Busqueda.TextBox1.Focus()
        Busqueda.Show()

    End Sub
    ''' <summary>
    ''' Empties the entry panel. An empty LblCode is the state Promake refuses to add, and the tax
    ''' label goes back to DevTaxNameSTR(0).
    ''' </summary>
    Public Sub ClearDataProdc()
        LblCode.Text = ""
        Lblproducto.Text = ""
        LblIvaTipo.Text = DevTaxNameSTR(0)
        LblExistenciaLocal.Text = 0
        LblExisTDepo.Text = 0
        LblTotalExiste.Text = 0
        LblMoneydif.Text = 0
        TxtCosto.Text = ""
        Txtcant.Text = ""
    End Sub
    ''' <summary>
    ''' Looks up one product by exact code and fills the entry panel from it. Returns True only when
    ''' a row was found. A conversion error, such as an empty deposit field, shows the error text
    ''' and returns False.
    ''' </summary>
    Friend Function FindProductoEspecifico(ByVal Bfind As String) As Boolean


        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN

        MyCommand.CommandText = "select pcode,pdescribe,pcosto,pmedida,pmedempaque, piva, pexiste, pdeposito1,pdeposito2,pdeposito3,pdeposito4,pdeposito5,pdeposito6,pdeposito7,pdeposito8,pdeposito9,pdeposito10,pden,pmoneydif,ptasac FROM productos where pcode='" & Replace(Replace(Bfind, "\", "\\"), "'", "''") & "'"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim IncluyeRegistr As Boolean = False
            ' The panel is cleared before the result is known, so a code that is not found leaves
            ' it empty.
            ClearDataProdc()
            If MyData.Rows.Count > 0 Then
                LblCode.Text = MyData.Rows(0)("pcode").ToString
                Lblproducto.Text = MyData.Rows(0)("pdescribe").ToString
                LblIvaTipo.Text = DevTaxNameSTR(Val(MyData.Rows(0)("piva").ToString))

                Dim LAlmacenDISP As Double = MyData.Rows(0)("pexiste").ToString
                ' Stock in the ten deposits is summed separately from pexiste. For example,
                ' pexiste 5 with pdeposito1 = 2, pdeposito2 = 3 and the rest 0 gives depots 5 and
                ' total 10. CDbl on a non-numeric field throws into the Catch block.
                Dim DEpotDisp As Double = CDbl(MyData.Rows(0)("pdeposito1").ToString) + CDbl(MyData.Rows(0)("pdeposito2").ToString) + CDbl(MyData.Rows(0)("pdeposito3").ToString) + CDbl(MyData.Rows(0)("pdeposito4").ToString) + CDbl(MyData.Rows(0)("pdeposito5").ToString) + CDbl(MyData.Rows(0)("pdeposito6").ToString) + CDbl(MyData.Rows(0)("pdeposito7").ToString) + CDbl(MyData.Rows(0)("pdeposito8").ToString) + CDbl(MyData.Rows(0)("pdeposito9").ToString) + CDbl(MyData.Rows(0)("pdeposito10").ToString)
                Dim Totalexis As Double = LAlmacenDISP + DEpotDisp

                ' The number format follows the current text of LblTipoUnidad through
                ' DevFormatoUnidadINT.
                LblExistenciaLocal.Text = My_Formati(LAlmacenDISP, DevFormatoUnidadINT(LblTipoUnidad.Text), 1)
                LblExisTDepo.Text = My_Formati(DEpotDisp, DevFormatoUnidadINT(LblTipoUnidad.Text), 1)
                LblTotalExiste.Text = My_Formati(Totalexis, DevFormatoUnidadINT(LblTipoUnidad.Text), 1)

                Dim CosteoEnDifMoney As Double = 0
                ' LblMoneydif keeps the product's currency index. The exchange value for that
                ' currency comes from DevMonedaValorcambioInternaDBL.
                LblMoneydif.Text = Val(MyData.Rows(0)("pmoneydif").ToString)
                Dim MonedaValor As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(Val(LblMoneydif.Text)))

                Dim TasaCambPersonalProduct As Double = 0
                If IsNumeric(MyData.Rows(0)("ptasac").ToString) = True Then
                    TasaCambPersonalProduct = MyData.Rows(0)("ptasac").ToString
                End If
                ' A positive per-product rate in ptasac replaces the currency rate only when
                ' SiTasaCambioxprod is on; a non-numeric ptasac counts as 0 and is ignored.
                If SiTasaCambioxprod = True And TasaCambPersonalProduct > 0 Then MonedaValor = TasaCambPersonalProduct
                If IsNumeric(MyData.Rows(0)("pcosto").ToString) = True Then
                    CosteoEnDifMoney = MyData.Rows(0)("pcosto").ToString
                End If
                ' A non-numeric pcosto counts as 0 before conversion. The converted cost goes into
                ' TxtCosto unformatted, unlike the grid, where it passes through My_Formati.
                CosteoEnDifMoney = PriceInDifMoneyUPS(CosteoEnDifMoney, MonedaValor)
                TxtCosto.Text = CosteoEnDifMoney

                IncluyeRegistr = True

            End If

            CN_Close(CoN)

            Return IncluyeRegistr

        Catch ex As Exception
            MsgBox("Existe un error en la Nomenclatura de este producto" _
               & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "Error al encontrar este producto")
            CN_Close(CoN)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Rebuilds the grid from scratch with eight columns (code, description, cost, local stock,
    ''' deposit stock, total stock, suggested, to order), then, for a non-zero id, adds one row per
    ''' product whose pproid matches, ordered by description. With id 0 it stops after the empty
    ''' columns, which is how the Load handler uses it.
    ''' </summary>
    Friend Function FindProductosFromdistribuidor(ByVal IdProveed As Integer) As Boolean

        Db1.Columns.Clear()
        Db1.Rows.Clear()
        Db1.Columns.Clear()
        Db1.Columns.Add(0, "Codigo")
        Db1.Columns.Add(1, "Descripción")
        ' The cost header names the currency currently in Lblmoneda, so set that label before
        ' calling.
        Db1.Columns.Add(2, "Precio Costo s/" & IVApais.ToString & " " & Lblmoneda.Text)
        Db1.Columns.Add(3, "Ext. Local")
        Db1.Columns.Add(4, "Ext. Depositos ")
        Db1.Columns.Add(5, "Total Existencias")
        Db1.Columns.Add(6, "Cantidad Sugerida")
        Db1.Columns.Add(7, "Cant. a Pedir")
        SumarListado()
        ' SumarListado has already run on the empty grid, so the totals read zero and the currency
        ' selector is enabled.
        If IdProveed = 0 Then Return False
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN

        ' The id is an Integer, concatenated straight into the SQL text.
        MyCommand.CommandText = "select pcode,pdescribe,pcosto,pmedida,pexiste,pdeposito1,pdeposito2,pdeposito3,pdeposito4,pdeposito5,pdeposito6,pdeposito7,pdeposito8,pdeposito9,pdeposito10,pden,pmoneydif,ptasac FROM productos where pproid=" & IdProveed & " Order by pdescribe"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim IncluyeRegistr As Boolean = False
            ClearDataProdc()
            If MyData.Rows.Count > 0 Then

                Dim mycont As Integer
                For mycont = 0 To MyData.Rows.Count - 1 Step 1
                    Dim parrafos(8) As String
                    Dim LAlmacenDISP As Double = MyData.Rows(mycont)("pexiste").ToString
                    ' Same stock rule as FindProductoEspecifico: local stock plus the sum of the
                    ' ten deposits.
                    Dim DEpotDisp As Double = CDbl(MyData.Rows(mycont)("pdeposito1").ToString) + CDbl(MyData.Rows(mycont)("pdeposito2").ToString) + CDbl(MyData.Rows(mycont)("pdeposito3").ToString) + CDbl(MyData.Rows(mycont)("pdeposito4").ToString) + CDbl(MyData.Rows(mycont)("pdeposito5").ToString) + CDbl(MyData.Rows(mycont)("pdeposito6").ToString) + CDbl(MyData.Rows(mycont)("pdeposito7").ToString) + CDbl(MyData.Rows(mycont)("pdeposito8").ToString) + CDbl(MyData.Rows(mycont)("pdeposito9").ToString) + CDbl(MyData.Rows(mycont)("pdeposito10").ToString)
                    Dim Totalexis As Double = LAlmacenDISP + DEpotDisp

                    parrafos(0) = MyData.Rows(mycont)("pcode").ToString
                    parrafos(1) = MyData.Rows(mycont)("pdescribe").ToString

                    Dim CosteoEnDifMoney As Double = 0
                    Dim MonedaSelect As Integer = Val(MyData.Rows(mycont)("pmoneydif").ToString)

                    Dim MonedaValor As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaSelect))
                    Dim TasaCambPersonalProduct As Double = 0
                    If IsNumeric(MyData.Rows(mycont)("ptasac").ToString) = True Then
                        TasaCambPersonalProduct = MyData.Rows(mycont)("ptasac").ToString
                    End If
                    ' The per-product rate override follows the same rule as in
                    ' FindProductoEspecifico.
                    If SiTasaCambioxprod = True And TasaCambPersonalProduct > 0 Then MonedaValor = TasaCambPersonalProduct
                    If IsNumeric(MyData.Rows(mycont)("pcosto").ToString) = True Then
                        CosteoEnDifMoney = MyData.Rows(mycont)("pcosto").ToString
                    End If
                    CosteoEnDifMoney = PriceInDifMoneyUPS(CosteoEnDifMoney, MonedaValor)

                    parrafos(2) = My_Formati(CosteoEnDifMoney, DevFormatoUnidadINT(LblTipoUnidad.Text), 1)
                    parrafos(3) = My_Formati(LAlmacenDISP, DevFormatoUnidadINT(LblTipoUnidad.Text), 1)
                    parrafos(4) = My_Formati(DEpotDisp, DevFormatoUnidadINT(LblTipoUnidad.Text), 1)
                    parrafos(5) = My_Formati(Totalexis, DevFormatoUnidadINT(LblTipoUnidad.Text), 1)
                    ' Loaded rows leave the suggested and to-order columns blank, so they add
                    ' nothing to the totals until column 7 is filled in.
                    parrafos(6) = ""
                    parrafos(7) = ""

                    Db1.Rows.Add(parrafos)

                    ' Totals are recomputed after each added row, not just once at the end.
                    SumarListado()

                Next

            End If

            CN_Close(CoN)

            Return IncluyeRegistr

        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Sums the grid's column 7 as units and column 7 times column 2 as money. Cells that IsNumeric
    ''' rejects count as 0. For example, rows with cost 2.5 and quantity 4, and cost 10 and quantity
    ''' 1, give 5 units and 20. The units label uses 3 decimals and the money label uses DecTot.
    ''' </summary>
    Public Sub SumarListado()
        Dim mycont As Integer
        Dim Totaliza(2) As Double
        For mycont = 0 To Db1.Rows.Count - 1 Step 1
            Dim Cantidad As Double = 0
            Dim Costo As Double = 0
            If IsNumeric(Db1(7, mycont).Value) Then Cantidad = Db1(7, mycont).Value
            If IsNumeric(Db1(2, mycont).Value) Then Costo = Db1(2, mycont).Value

            Totaliza(0) += Cantidad
            Totaliza(1) += Cantidad * Costo
        Next
        lblc1.Text = My_Formati(Totaliza(0), 3, 1)
        lbltc1.Text = My_Formati(Totaliza(1), DecTot, 1)
        ' The currency selector is enabled only while the grid is empty, so the cost currency
        ' cannot change under rows already costed.
        If Db1.RowCount > 0 Then
            tlmonsel.Enabled = False
        Else
            tlmonsel.Enabled = True
        End If

    End Sub

    Private Sub Txtcant_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Txtcant.KeyPress

        ' For the unit type returned by DevUniMedidaStr(0), only digits, Backspace and Enter pass.
        ' Other unit types also accept a decimal mark, with "." or "," first passed through
        ' Cambiadecimales. Rejected keys are replaced with an empty character, so nothing reaches
        ' the box.
        If LblTipoUnidad.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case "0"c To "9"c, ChrW(Keys.Back), ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = ""
            End Select
        Else
            'Si se presiona la tecla "." o ","
            If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            Select Case e.KeyChar
                'Si se presiona un caracter numérico o la tecla borrar,
                ' la coma, el punto o el Enter
                Case "0"c To "9"c, ChrW(Keys.Back), ",", ".", ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = ""
            End Select
        End If
        ' Enter adds the panel's product to the list.
        If e.KeyChar = ChrW(Keys.Enter) Then
            Promake()
        End If

    End Sub
    ''' <summary>
    ''' Adds the product in the entry panel as a new grid row. It needs a loaded product code, and a
    ''' numeric quantity and cost both greater than 0; a failed check moves focus to the box at
    ''' fault and adds nothing.
    ''' </summary>
    Sub Promake()
        If LblCode.Text = "" Then
            MsgBox("¡No hay ningún producto seleccionado!", MsgBoxStyle.Exclamation, "Inlcuir producto a listado")
            Exit Sub
        End If
        If Not IsNumeric(Txtcant.Text) Then
            Txtcant.Focus()
            Exit Sub
        End If
        ' The text is compared with 0 through implicit numeric conversion, which is valid only
        ' because IsNumeric passed just above.
        If Txtcant.Text <= 0 Then
            Txtcant.Focus()
            Exit Sub
        End If
        If Not IsNumeric(TxtCosto.Text) Then
            TxtCosto.Focus()
            Exit Sub
        End If
        If TxtCosto.Text <= 0 Then
            TxtCosto.Focus()
            Exit Sub
        End If

        Dim parrafos(8) As String
        parrafos(0) = LblCode.Text
        parrafos(1) = Lblproducto.Text
        parrafos(2) = TxtCosto.Text
        parrafos(3) = LblExistenciaLocal.Text
        parrafos(4) = LblExisTDepo.Text
        parrafos(5) = LblTotalExiste.Text
        ' The typed quantity goes into column 6 and column 7 stays blank. EditarItem reads column
        ' 6 back, while SumarListado totals column 7.
        parrafos(6) = Txtcant.Text
        parrafos(7) = ""
        Db1.Rows.Add(parrafos)
        SumarListado()
        ' After adding, the panel is cleared and focus returns to the product search box for the
        ' next code.
        ClearDataProdc()
        TxtbuscarProducto.Clear()
        TxtbuscarProducto.Focus()


    End Sub
    Private Sub TxtbuscarProducto_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtbuscarProducto.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then 'eNTER
            ' Product lookup requires a supplier to have been found first, shown by a non-empty
            ' name. The lookup is by code alone, without the supplier filter used by
            ' FindProductosFromdistribuidor.
            If LblProveedorName.Text = "" Then
                Exit Sub
            End If

            If TxtbuscarProducto.Text = "" Then
                Exit Sub
            End If
            If FindProductoEspecifico(TxtbuscarProducto.Text) = True Then
                Txtcant.Focus()
            End If
        End If
    End Sub
    Private Sub TxtCosto_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCosto.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then 'eNTER
            ' Enter in the cost box moves on to quantity; the row is added only from the quantity
            ' box.
            Txtcant.Focus()
        End If
    End Sub
    Private Sub db1_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles Db1.RowsRemoved
        ' Keeps the totals in step when rows disappear, for example when the user deletes a row or
        ' EditarItem removes one.
        SumarListado()
    End Sub
    Private Sub db1_Click(sender As System.Object, e As System.EventArgs) Handles Db1.Click
        ' The guard avoids reading CurrentRow on an empty grid.
        If Db1.Rows.Count = 0 Then Exit Sub
        Slrow = Db1.CurrentRow.Index
    End Sub

    Private Sub db1_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Db1.KeyUp
        If Db1.Rows.Count = 0 Then Exit Sub
        Slrow = Db1.CurrentRow.Index
    End Sub
    Private Sub Db1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Db1.CellEndEdit
        If Db1.Rows.Count = 0 Then Exit Sub

        ' Runs after each in-grid edit, so quantities typed into column 7 update the totals.
        SumarListado()
    End Sub
    Private Sub db1_DoubleClick(sender As System.Object, e As System.EventArgs) Handles Db1.DoubleClick
        ' An empty grid has no row to edit.
        If Db1.RowCount = 0 Then Exit Sub
        EditarItem()

    End Sub

    ''' <summary>
    ''' Moves the selected row back into the entry panel for changes. The product is reloaded from
    ''' the database to refresh its stock, then the row's own cost and column 6 quantity are
    ''' restored, and the row is removed so Promake adds it again at the end. If the code is no
    ''' longer found, the row stays where it is.
    ''' </summary>
    Sub EditarItem()
        Dim myestmplid As String = Db1.Item(0, Slrow).Value
        If FindProductoEspecifico(myestmplid) = False Then
            Exit Sub
        End If
        TxtbuscarProducto.Text = myestmplid
        ' A cost typed in for this row wins over the freshly converted database cost.
        If Db1.Item(2, Slrow).Value <> TxtCosto.Text Then TxtCosto.Text = Db1.Item(2, Slrow).Value
        Txtcant.Text = Db1.Item(6, Slrow).Value
        ' Slrow still points at the removed index afterwards, until the next click or key-up
        ' updates it.
        Db1.Rows.RemoveAt(Slrow)
        SumarListado()
        Txtcant.Focus()
    End Sub
    ''' <summary>
    ''' Sets up a new PrintDocument for each call, so Imprime_Detalle is attached only once per job.
    ''' With Una = 0, Inorma True shows the printer dialog and prints, and False shows a preview;
    ''' other Una values do nothing. Any exception shows a single error message.
    ''' </summary>
    Private Sub ImprimirOrdenes(ByVal Una As Int16, ByVal Inorma As Boolean)
        Try

            ' Permite la impresión por varias impresoras el PrintDocument (debe 
            ' agregarse este elemento al formulario) tomará su configuración y 
            ' se enviará a imprimir
            Dim pd As New System.Drawing.Printing.PrintDocument
            Dim ps As New System.Drawing.Printing.PageSettings
            Dim vPrintPreview As New PrintPreviewDialog
            Dim vPrintDialog As New PrintDialog

            vPrintDialog.UseEXDialog = True
            pd.DefaultPageSettings = ps
            vPrintDialog.Document = pd

            If Una = 0 Then 'Por defecto muestra vista previa (0) y impresión (1).
                If Inorma = True Then
                    Dim DialogResult As DialogResult = vPrintDialog.ShowDialog()

                    If DialogResult = DialogResult.OK Then
                        AddHandler pd.PrintPage, AddressOf Imprime_Detalle
                        ' StandardPrintController sends the pages without the default
                        ' printing-progress window.
                        pd.PrintController = New Printing.StandardPrintController

                        pd.Print()

                    End If
                Else
                    AddHandler pd.PrintPage, AddressOf Imprime_Detalle
                    vPrintPreview.Document = pd

                    vPrintPreview.ShowDialog()
                End If

            End If

        Catch ex As Exception
            MsgBox("Ha ocurrido un error al imprimir", MsgBoxStyle.Critical, "Error de impresora")
        End Try
    End Sub

    ''' <summary>
    ''' PrintPage handler, called once per page. It draws the report header and title, the supplier,
    ''' vendor and date boxes, then either order rows (52 per page) or, on the incidence sheet, 102
    ''' blank numbered incidence lines. The last page of each part gets its footer. Progress between
    ''' pages is kept in the form fields, not in locals.
    ''' </summary>
    Private Sub Imprime_Detalle(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim Font1 As Font = New Font("Arial", 12, FontStyle.Bold)
        Dim Font2 As Font = New Font("Arial", 8, FontStyle.Bold)
        Dim font3 As Font = New Font("Arial", 6, FontStyle.Regular)
        Dim fontcolum As Font = New Font("Arial", 7, FontStyle.Regular)
        Dim point1 As New PointF(0, 0)
        point1.Y = ev.MarginBounds.Top - 70
        point1.X = ev.MarginBounds.Left - 70

        Dim pFormat As New StringFormat
        Dim pFormat2 As New StringFormat(System.Drawing.StringFormatFlags.NoClip)
        Dim pFormat3 As New StringFormat(System.Drawing.StringFormatFlags.NoClip)
        pFormat2.Alignment = StringAlignment.Center
        pFormat3.Alignment = StringAlignment.Near
        pFormat.Alignment = StringAlignment.Far
        ' Rows per page. It becomes 102 when the page is drawn in incidence-only mode.
        Dim MargenSuperior As Integer = 52
        ' Aqui imprimiendo una cadena rectangular
        Dim MyFactura As New Facturacion
        ' TituloReportes draws the shared report header and returns the Y position below it; 10
        ' points of space are added.
        point1.Y = MyFactura.TituloReportes(ev, point1.Y, point1.X, 0, 0, 0, Page1, 1) + 10

        Dim recDetalle As New Rectangle(point1.X, point1.Y, ev.MarginBounds.Width + 155, 20)
        Dim Titulo As String = "Formulario de Pedido a Proveedor"
        ' Incidence pages share this handler and differ only by CapnIndi.
        If CapnIndi = True Then Titulo = "Formulario de Cambios e Inicidencias a Proveedor"
        ev.Graphics.DrawString(Titulo, Font1, Brushes.Blue, recDetalle, pFormat2)
        point1.Y += Font1.GetHeight(ev.Graphics) + 10

        ev.Graphics.DrawString("Proveedor", font3, Brushes.DarkGray, point1.X, point1.Y)
        Dim Pasoconten As Integer = point1.Y + font3.GetHeight(ev.Graphics) + 1
        Dim wdent As Integer = 500
        Dim RecClie1 As New Rectangle(point1.X, Pasoconten, wdent, 15)
        ev.Graphics.DrawString(LblProveedorName.Text & " " & TxtRifProveedor.Text, fontcolum, Brushes.Black, RecClie1, pFormat2)
        ev.Graphics.DrawRectangle(Pens.Gray, point1.X - 2, Pasoconten, wdent, 15)

        point1.X += wdent + 5
        wdent = 170
        ev.Graphics.DrawString("Vendedor", font3, Brushes.DarkGray, point1.X, point1.Y)
        RecClie1 = New Rectangle(point1.X, Pasoconten, wdent, 15)
        ' The vendor box, and the date box below it, are drawn with empty text.
        ev.Graphics.DrawString("", fontcolum, Brushes.Black, RecClie1, pFormat2)
        ev.Graphics.DrawRectangle(Pens.Gray, point1.X - 2, Pasoconten, wdent, 15)


        point1.X += wdent + 5
        wdent = 95
        ev.Graphics.DrawString("Fecha:", font3, Brushes.DarkGray, point1.X, point1.Y)
        RecClie1 = New Rectangle(point1.X, Pasoconten, wdent, 15)
        ev.Graphics.DrawString("", Font2, Brushes.Black, RecClie1, pFormat2)
        ev.Graphics.DrawRectangle(Pens.Gray, point1.X - 2, Pasoconten, wdent, 15)

        If Ninicdencias = 2 Then MargenSuperior = 102

        ''''''IMPRIME  DETALLES
        If Ninicdencias <> 2 Then

            point1.Y += 35
            point1.X = ev.MarginBounds.Left - 70
            Dim CoLuminaX As Integer = point1.X
            Font2 = New Font("Arial", 8, FontStyle.Bold)
            ' Caption and frame spanning the two stock columns.
            ev.Graphics.DrawString("Inventario", Font2, Brushes.Black, point1.X + 600, point1.Y - 4, pFormat)
            ev.Graphics.DrawRectangle(Pens.Gray, point1.X + 510, point1.Y - 5, 120, (Font2.GetHeight(ev.Graphics) + 1) * 2)


            Font2 = New Font("Arial", 7, FontStyle.Bold)
            point1.Y += Font2.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Item", Font2, Brushes.Black, point1.X, point1.Y)

            point1.X += 30
            ev.Graphics.DrawString("Código", Font2, Brushes.Black, point1.X, point1.Y)
            point1.X += 80
            ev.Graphics.DrawString("Descripción SKU", Font2, Brushes.Black, point1.X, point1.Y)

            point1.X += 400

            ' Headers drawn with pFormat are right-aligned, so X is the column's right edge. Here
            ' X is Left-70 plus 30, 80 and 400, and the cost box in each row spans the 100 points
            ' to its left.
            ev.Graphics.DrawString("Precio Costo S/" & IVApais.ToString, Font2, Brushes.Black, point1.X, point1.Y, pFormat)
            point1.X += 60
            Font2 = New Font("Arial", 5, FontStyle.Bold)
            ev.Graphics.DrawString("Ext. Local", Font2, Brushes.Black, point1.X, point1.Y, pFormat)
            point1.X += 60
            ev.Graphics.DrawString("Ext. Depos.", Font2, Brushes.Black, point1.X, point1.Y, pFormat)
            point1.X += 70
            ev.Graphics.DrawString("Sugerido", Font2, Brushes.Black, point1.X, point1.Y, pFormat)
            point1.X += 70
            ev.Graphics.DrawString("A Pedir", Font2, Brushes.Black, point1.X, point1.Y, pFormat)
            Font2 = New Font("Arial", 7, FontStyle.Bold)

            wdent = 775
            ev.Graphics.DrawRectangle(Pens.Gray, CoLuminaX - 2, point1.Y - 2, wdent, Font2.GetHeight(ev.Graphics) + 2)
            point1.Y += Font2.GetHeight(ev.Graphics) + 4

            Dim alturdescrip As Int16 = Font2.GetHeight(ev.Graphics) + 1

            Font2 = New Font("Arial", 5, FontStyle.Regular)
            ' Rows stop when the page holds MargenSuperior rows or the last row is printed. For
            ' example, with 60 rows, page one prints rows 0 to 51 and ends with ItemsImpresos at
            ' 52; page two prints rows 52 to 59 and stops when ItemsImpresos reaches 60.
            While ItemsActuales <> MargenSuperior
                If ItemsImpresos > MaximoTotal Then Exit While
                point1.X = ev.MarginBounds.Left - 70
                'Item
                ev.Graphics.DrawString(ItemsImpresos + 1, Font2, Brushes.Black, point1.X, point1.Y)
                ev.Graphics.DrawRectangle(Pens.Gray, point1.X - 1, point1.Y - 2, 30, alturdescrip)
                point1.X += 30
                'Código
                ev.Graphics.DrawString(Db1.Item(0, ItemsImpresos).Value, Font2, Brushes.Black, point1.X, point1.Y)
                ev.Graphics.DrawRectangle(Pens.Gray, point1.X - 1, point1.Y - 2, 80, alturdescrip)
                point1.X += 80
                'Descripción
                RecClie1 = New Rectangle(point1.X, point1.Y, 300, alturdescrip)
                ev.Graphics.DrawString(Db1.Item(1, ItemsImpresos).Value, Font2, Brushes.Black, RecClie1, pFormat3)
                ev.Graphics.DrawRectangle(Pens.Gray, point1.X - 1, point1.Y - 2, 300, alturdescrip)

                point1.X += 400
                'Precio de costo

                ev.Graphics.DrawString(Db1.Item(2, ItemsImpresos).Value, Font2, Brushes.Black, point1.X, point1.Y, pFormat)
                ev.Graphics.DrawRectangle(Pens.Gray, point1.X - 100, point1.Y - 2, 100, alturdescrip)
                point1.X += 60

                ev.Graphics.DrawString(Db1.Item(3, ItemsImpresos).Value, Font2, Brushes.Black, point1.X, point1.Y, pFormat)
                ev.Graphics.DrawRectangle(Pens.Gray, point1.X - 60, point1.Y - 2, 60, alturdescrip)

                point1.X += 60

                ev.Graphics.DrawString(Db1.Item(4, ItemsImpresos).Value, Font2, Brushes.Black, point1.X, point1.Y, pFormat)
                ev.Graphics.DrawRectangle(Pens.Gray, point1.X - 60, point1.Y - 2, 60, alturdescrip)

                point1.X += 70
                'Sugerido

                ev.Graphics.DrawString(Db1.Item(6, ItemsImpresos).Value, Font2, Brushes.Black, point1.X, point1.Y, pFormat)
                ev.Graphics.DrawRectangle(Pens.Gray, point1.X - 70, point1.Y - 2, 70, alturdescrip)
                point1.X += 70
                'A pedir

                ev.Graphics.DrawString(Db1.Item(7, ItemsImpresos).Value, Font2, Brushes.Black, point1.X, point1.Y, pFormat)
                ev.Graphics.DrawRectangle(Pens.Gray, point1.X - 70, point1.Y - 2, 70, alturdescrip)

                ' Both counters advance together; only ItemsActuales is reset at a page break.
                ItemsImpresos += 1
                ItemsActuales += 1
                point1.Y += alturdescrip
            End While

        End If

        Dim ContinuaAhora As Boolean = False
        If CapnIndi = True Then
            '''IMPRIME  DETALLES Insidencias
            point1.Y += 35
            point1.X = ev.MarginBounds.Left - 70
            Dim CoLuminaX As Integer = point1.X
            Font2 = New Font("Arial", 7, FontStyle.Bold)

            Dim alturdescrip As Int16 = Font2.GetHeight(ev.Graphics) + 1

            ev.Graphics.DrawString("Item", Font2, Brushes.Black, point1.X, point1.Y)

            point1.X += 30
            ev.Graphics.DrawString("Descripción SKU", Font2, Brushes.Black, point1.X, point1.Y)
            point1.X += 400

            ev.Graphics.DrawString("Cantidades", Font2, Brushes.Black, point1.X, point1.Y, pFormat)

            point1.X += 20
            ev.Graphics.DrawString("Motivo", Font2, Brushes.Black, point1.X, point1.Y)

            Font2 = New Font("Arial", 7, FontStyle.Bold)

            wdent = 775
            ev.Graphics.DrawRectangle(Pens.Gray, CoLuminaX - 2, point1.Y - 2, wdent, Font2.GetHeight(ev.Graphics) + 2)
            point1.Y += Font2.GetHeight(ev.Graphics) + 4
            ' The incidence table numbers its own lines from 1, so the order counters are reset
            ' here.
            ItemsActuales = 0
            ItemsImpresos = 0
            ' Lines are blank, for filling in; with MargenSuperior at 102, the loop ends when
            ' ItemsActuales reaches 102.
            While ItemsActuales <> MargenSuperior
                If ItemsImpresos > MargenSuperior Then Exit While
                point1.X = ev.MarginBounds.Left - 70
                'Item
                ev.Graphics.DrawString(ItemsImpresos + 1, Font2, Brushes.Black, point1.X, point1.Y)
                ev.Graphics.DrawRectangle(Pens.Gray, point1.X - 1, point1.Y - 2, 30, alturdescrip)
                point1.X += 30
                'Descripción
                RecClie1 = New Rectangle(point1.X, point1.Y, 400, alturdescrip)
                ev.Graphics.DrawString("", Font2, Brushes.Black, RecClie1, pFormat3)
                ev.Graphics.DrawRectangle(Pens.Gray, point1.X, point1.Y - 2, 400, alturdescrip)
                point1.X += 400
                'Cantidades
                ev.Graphics.DrawString("", Font2, Brushes.Black, point1.X, point1.Y, pFormat)
                ev.Graphics.DrawRectangle(Pens.Gray, point1.X - 70, point1.Y - 2, 70, alturdescrip)
                'Motivo
                point1.X += 20

                ev.Graphics.DrawString("", Font2, Brushes.Black, point1.X, point1.Y)
                ev.Graphics.DrawRectangle(Pens.Gray, point1.X - 20, point1.Y - 2, 342, alturdescrip)
                ItemsImpresos += 1
                ItemsActuales += 1
                point1.Y += alturdescrip
            End While

        End If

        Font2 = New Font("Arial", 7, FontStyle.Bold)
        ' The footer is drawn once every row is out, or on the incidence sheet. With 60 rows
        ' MaximoTotal is 59 and ItemsImpresos ends at 60. Otherwise the Else branch prints the
        ' continuation note and asks for another page.
        If ItemsImpresos > MaximoTotal Or CapnIndi = True Then
            Dim alturdescrip As Integer = Font2.GetHeight(ev.Graphics) + 1
            ' Pushes the footer down by the unused row slots, so it sits at the same height
            ' whether the page is full or not. For example, 8 rows on a 52-row page skip 44 row
            ' heights.
            point1.Y += (MargenSuperior - ItemsActuales) * alturdescrip
            ' Incidence footer: pickup and refund tick boxes, then the job ends with all counters
            ' reset.
            If CapnIndi = True Then

                point1.X = ev.MarginBounds.Left - 70
                point1.Y += 40
                wdent = 150
                point1.X += 170
                Font2 = New Font("Arial", 7, FontStyle.Bold)
                ev.Graphics.DrawString("Retira", Font2, Brushes.Black, point1.X, point1.Y)
                point1.X += 320
                ev.Graphics.DrawString("Reintegro", Font2, Brushes.Black, point1.X, point1.Y)
                point1.Y += (Font2.GetHeight(ev.Graphics) * 2)

                point1.X = ev.MarginBounds.Left - 70
                point1.X += 200
                Dim MitadY As Int32 = point1.Y
                Font2 = New Font("Arial", 6, FontStyle.Regular)

                ev.Graphics.DrawRectangle(Pens.Gray, point1.X - 30, MitadY, 30, Font2.GetHeight(ev.Graphics) + 1)
                ev.Graphics.DrawString("Camión/transporte", Font2, Brushes.Black, point1.X - 30, MitadY, pFormat)
                MitadY += (Font2.GetHeight(ev.Graphics) * 2)

                ev.Graphics.DrawRectangle(Pens.Gray, point1.X - 30, MitadY, 30, Font2.GetHeight(ev.Graphics) + 1)
                ev.Graphics.DrawString("Vendedor", Font2, Brushes.Black, point1.X - 30, MitadY, pFormat)
                MitadY += (Font2.GetHeight(ev.Graphics) * 2)
                point1.X += 340
                MitadY = point1.Y

                Font2 = New Font("Arial", 6, FontStyle.Regular)
                ev.Graphics.DrawRectangle(Pens.Gray, point1.X - 30, MitadY, 30, Font2.GetHeight(ev.Graphics) + 1)
                ev.Graphics.DrawString("Nota de Crédito", Font2, Brushes.Black, point1.X - 30, MitadY, pFormat)
                MitadY += (Font2.GetHeight(ev.Graphics) * 2)

                ev.Graphics.DrawRectangle(Pens.Gray, point1.X - 30, MitadY, 30, Font2.GetHeight(ev.Graphics) + 1)
                ev.Graphics.DrawString("Cambio por Cambio", Font2, Brushes.Black, point1.X - 30, MitadY, pFormat)
                MitadY += (Font2.GetHeight(ev.Graphics) * 2)

                ev.Graphics.DrawRectangle(Pens.Gray, point1.X - 30, MitadY, 30, Font2.GetHeight(ev.Graphics) + 1)
                ev.Graphics.DrawString("Descontar en factura", Font2, Brushes.Black, point1.X - 30, MitadY, pFormat)

                MitadY += (Font2.GetHeight(ev.Graphics) * 2)

                ''''''''''''''Ultimas validaciones
                ItemsImpresos = 0
                ItemsActuales = 0
                point1.X = 0
                point1.Y = 20
                ev.HasMorePages = False
            Else

                Dim Reimp As Boolean = False
                ' In mode 1 the order footer is followed by an incidence page.
                If Ninicdencias > 0 Then Reimp = True

                ' Order footer: internal-use block with payment, IGTF, credit days, insert and
                ' incidence choices, then lines for notes and signatures.
                If Ninicdencias <> 2 Then
                    point1.X = ev.MarginBounds.Left - 70
                    wdent = 770
                    point1.X += 5
                    ev.Graphics.DrawRectangle(Pens.Gray, point1.X - 2, point1.Y, wdent, 13)

                    Font2 = New Font("Arial", 6, FontStyle.Bold)
                    ev.Graphics.DrawString("*** Para ser llenado Internamente", Font2, Brushes.Black, point1.X + 20, point1.Y)
                    point1.Y += (Font2.GetHeight(ev.Graphics) * 2)
                    point1.X += 5

                    wdent = 150
                    Font2 = New Font("Arial", 7, FontStyle.Bold)
                    ev.Graphics.DrawString("Metodos de Pago", Font2, Brushes.Black, point1.X + 10, point1.Y)
                    ev.Graphics.DrawRectangle(Pens.Gray, point1.X, point1.Y - 2, wdent, alturdescrip * 7)
                    point1.X += 160
                    ev.Graphics.DrawString("Genera IGTF", Font2, Brushes.Black, point1.X + 10, point1.Y)
                    ev.Graphics.DrawRectangle(Pens.Gray, point1.X, point1.Y - 2, wdent, alturdescrip * 7)
                    point1.X += 160
                    ev.Graphics.DrawString("Días de Crédito", Font2, Brushes.Black, point1.X + 4, point1.Y)
                    ev.Graphics.DrawRectangle(Pens.Gray, point1.X, point1.Y - 2, wdent, alturdescrip * 7)
                    point1.X += 160
                    ev.Graphics.DrawString("Encarte", Font2, Brushes.Black, point1.X + 6, point1.Y)
                    ev.Graphics.DrawRectangle(Pens.Gray, point1.X, point1.Y - 2, wdent, alturdescrip * 7)
                    point1.X += 160
                    wdent = 120
                    ev.Graphics.DrawString("Cambios/Incidencias", Font2, Brushes.Black, point1.X + 6, point1.Y)
                    ev.Graphics.DrawRectangle(Pens.Gray, point1.X, point1.Y - 2, wdent, alturdescrip * 7)

                    point1.Y += (Font2.GetHeight(ev.Graphics) * 2)

                    point1.X = ev.MarginBounds.Left - 70
                    point1.X += 140
                    Dim MitadY As Int32 = point1.Y
                    Font2 = New Font("Arial", 6, FontStyle.Regular)

                    ev.Graphics.DrawRectangle(Pens.Gray, point1.X - 30, MitadY, 30, Font2.GetHeight(ev.Graphics) + 1)
                    ev.Graphics.DrawString("Mixto", Font2, Brushes.Black, point1.X - 30, MitadY, pFormat)
                    MitadY += (Font2.GetHeight(ev.Graphics) * 2)

                    ev.Graphics.DrawRectangle(Pens.Gray, point1.X - 30, MitadY, 30, Font2.GetHeight(ev.Graphics) + 1)
                    ev.Graphics.DrawString("Otras Monedas", Font2, Brushes.Black, point1.X - 30, MitadY, pFormat)
                    MitadY += (Font2.GetHeight(ev.Graphics) * 2)

                    ev.Graphics.DrawRectangle(Pens.Gray, point1.X - 30, MitadY, 30, Font2.GetHeight(ev.Graphics) + 1)
                    ev.Graphics.DrawString(Mone.ToString, Font2, Brushes.Black, point1.X - 30, MitadY, pFormat)
                    MitadY += (Font2.GetHeight(ev.Graphics) * 2)

                    point1.X += 140
                    MitadY = point1.Y

                    Font2 = New Font("Arial", 5, FontStyle.Regular)

                    ev.Graphics.DrawRectangle(Pens.Gray, point1.X - 30, MitadY, 30, Font2.GetHeight(ev.Graphics) + 1)
                    ev.Graphics.DrawString("Si", Font2, Brushes.Black, point1.X - 30, MitadY, pFormat)
                    MitadY += (Font2.GetHeight(ev.Graphics) * 2)

                    ev.Graphics.DrawRectangle(Pens.Gray, point1.X - 30, MitadY, 30, Font2.GetHeight(ev.Graphics) + 1)
                    ev.Graphics.DrawString("No", Font2, Brushes.Black, point1.X - 30, MitadY, pFormat)
                    MitadY += (Font2.GetHeight(ev.Graphics) * 2)

                    point1.X += 140
                    MitadY = point1.Y

                    Font2 = New Font("Arial", 5, FontStyle.Regular)

                    ev.Graphics.DrawRectangle(Pens.Gray, point1.X - 30, MitadY, 30, Font2.GetHeight(ev.Graphics) + 1)
                    ev.Graphics.DrawString("Días", Font2, Brushes.Black, point1.X - 30, MitadY, pFormat)
                    MitadY += (Font2.GetHeight(ev.Graphics) * 2)

                    point1.X += 140
                    MitadY = point1.Y

                    Font2 = New Font("Arial", 5, FontStyle.Regular)

                    ev.Graphics.DrawRectangle(Pens.Gray, point1.X - 30, MitadY, 30, Font2.GetHeight(ev.Graphics) + 1)
                    ev.Graphics.DrawString("Si", Font2, Brushes.Black, point1.X - 30, MitadY, pFormat)
                    MitadY += (Font2.GetHeight(ev.Graphics) * 2)

                    ev.Graphics.DrawRectangle(Pens.Gray, point1.X - 30, MitadY, 30, Font2.GetHeight(ev.Graphics) + 1)
                    ev.Graphics.DrawString("No", Font2, Brushes.Black, point1.X - 30, MitadY, pFormat)
                    MitadY += (Font2.GetHeight(ev.Graphics) * 2)

                    point1.X += 140
                    MitadY = point1.Y

                    Font2 = New Font("Arial", 5, FontStyle.Regular)

                    ev.Graphics.DrawRectangle(Pens.Gray, point1.X - 30, MitadY, 30, Font2.GetHeight(ev.Graphics) + 1)
                    ev.Graphics.DrawString("Si", Font2, Brushes.Black, point1.X - 30, MitadY, pFormat)
                    MitadY += (Font2.GetHeight(ev.Graphics) * 2)

                    ev.Graphics.DrawRectangle(Pens.Gray, point1.X - 30, MitadY, 30, Font2.GetHeight(ev.Graphics) + 1)
                    ev.Graphics.DrawString("No", Font2, Brushes.Black, point1.X - 30, MitadY, pFormat)
                    MitadY += (Font2.GetHeight(ev.Graphics) * 2)

                    'FIRMS
                    point1.X = ev.MarginBounds.Left - 70
                    point1.X += 15
                    point1.Y = (MitadY + 40)

                    MitadY = point1.Y
                    Dim DOWNLinea As Int32 = (point1.X + 400)
                    Font2 = New Font("Arial", 5, FontStyle.Regular)
                    ev.Graphics.DrawString("DESCUENTOS/PROMOCIONES", Font2, Brushes.Black, point1.X, MitadY)
                    ev.Graphics.DrawString("OTROS", Font2, Brushes.Black, DOWNLinea, MitadY)

                    MitadY += (Font2.GetHeight(ev.Graphics) * 2)
                    ev.Graphics.DrawLine(Pens.Blue, point1.X, MitadY, point1.X + 300, MitadY)
                    ev.Graphics.DrawLine(Pens.Blue, DOWNLinea, MitadY, DOWNLinea + 350, MitadY)
                    MitadY += (Font2.GetHeight(ev.Graphics) + 2)

                    ev.Graphics.DrawLine(Pens.Blue, point1.X, MitadY, point1.X + 300, MitadY)
                    ev.Graphics.DrawLine(Pens.Blue, DOWNLinea, MitadY, DOWNLinea + 350, MitadY)

                    point1.X = ev.MarginBounds.Left - 70
                    point1.X += 50
                    MitadY += (Font2.GetHeight(ev.Graphics) * 3)

                    ev.Graphics.DrawLine(Pens.Gray, point1.X + 50, MitadY, point1.X + 150, MitadY)
                    ev.Graphics.DrawLine(Pens.Gray, DOWNLinea + 100, MitadY, DOWNLinea + 200, MitadY)

                    MitadY += Font2.GetHeight(ev.Graphics)
                    ev.Graphics.DrawString("Firmas por Empresa", Font2, Brushes.Black, point1.X + 80, MitadY)
                    ev.Graphics.DrawString("Firma distribuidor", Font2, Brushes.Black, DOWNLinea + 100, MitadY)

                End If

                ' Switching to mode 2 makes the next call of this handler draw the incidence sheet
                ' as the next page of the same job.
                If Reimp = True Then
                    Ninicdencias = 2
                    CapnIndi = True
                    ev.HasMorePages = True
                Else
                    point1.Y += 20
                    ' Last page of an order-only job: counters go back to 0 so the next print, or
                    ' a print from the preview, starts at row 0.
                    ItemsImpresos = 0
                    ItemsActuales = 0
                    point1.X = 0
                    point1.Y = 20

                    ev.HasMorePages = False

                End If
            End If
        Else
            ' The note reports how many rows are already out; the next page picks up at
            ' ItemsImpresos.
            ev.Graphics.DrawString("Items Impresos " & ItemsImpresos & ",  Continua en la siguiente página ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, 30, point1.Y)
            ItemsActuales = 0
            point1.Y = 20
            ev.HasMorePages = True
        End If
    End Sub

    Private Sub ToolStripButton3_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton3.Click
        ' Export needs at least one row. ExportarReporteS receives the grid, a title, the chosen
        ' path, the supplier name with tax id, a tab separator whichever filter is picked, and
        ' True. Any exception is ignored.
        If Db1.Rows.Count = 0 Then Exit Sub
        Dim DialogoS As New SaveFileDialog
        DialogoS.Title = "Exportar Pedidos a proveedor"
        DialogoS.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If DialogoS.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If ExportarReporteS(Db1, "Exportar Pedidos a proveedor", DialogoS.FileName, LblProveedorName.Text & " - " & TxtRifProveedor.Text, Chr(9), True) = True Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ImprimirListaDePedidosToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImprimirListaDePedidosToolStripMenuItem.Click
        ' Order-only print; it needs rows and a found supplier id.
        If Db1.Rows.Count = 0 Then Exit Sub
        If Val(LblIdProveedor.Text) = 0 Then Exit Sub

        Page1 = 1

        MaximoTotal = Val(Db1.Rows.Count - 1)
        Ninicdencias = 0
        CapnIndi = False
        ImprimirOrdenes(0, True)

    End Sub

    Private Sub ImprimirListaDePedidosConHojaDeIncidenciaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImprimirListaDePedidosConHojaDeIncidenciaToolStripMenuItem.Click
        ' Order print followed by the incidence sheet (mode 1).
        If Db1.Rows.Count = 0 Then Exit Sub
        If Val(LblIdProveedor.Text) = 0 Then Exit Sub

        Page1 = 1

        MaximoTotal = Val(Db1.Rows.Count - 1)
        Ninicdencias = 1
        CapnIndi = False
        ImprimirOrdenes(0, True)

    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' Incidence sheet only (mode 2, CapnIndi set from the first page).
        If Db1.Rows.Count = 0 Then Exit Sub
        If Val(LblIdProveedor.Text) = 0 Then Exit Sub
        Page1 = 1

        MaximoTotal = Val(Db1.Rows.Count - 1)

        Ninicdencias = 2
        CapnIndi = True
        ImprimirOrdenes(0, True)

    End Sub

    Private Sub FrmProveedor_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' A non-empty list is saved for the next session. An empty list deletes the saved file, so
        ' AbrirDatosLista finds nothing next time.
        If Db1.Rows.Count > 0 Then
            GuardarDatosLista()
        Else
            Dim strFile As String = RutaLocal.ToString & EmpFolder & "Cuentas\Sprovstaff1.dat"
            If My.Computer.FileSystem.FileExists(strFile) Then
                My.Computer.FileSystem.DeleteFile(strFile)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the save file: one header line marked "Ø" holding the supplier id, tax id and
    ''' currency, then one line marked "ƒ" per grid row. Each line's payload is passed through
    ''' EncryptStr with the same key AbrirDatosLista uses to read it back.
    ''' </summary>
    Private Sub GuardarDatosLista()
        Dim strFile As String = RutaLocal.ToString & EmpFolder & "Cuentas\Sprovstaff1.dat"
        Try
            FileOpen(1, strFile, OpenMode.Output)
            PrintLine(1, "Ø" & EncryptStr(LblIdProveedor.Text & "|" & TxtRifProveedor.Text & "|" & Lblmoneda.Text & "||||", "1234"))

            Dim indix As Int32
            For indix = 0 To Db1.Rows.Count - 1 Step 1
                Dim indiy As Int32
                Dim dato As New System.Text.StringBuilder
                dato.Length = 0
                For indiy = 0 To Db1.Columns.Count - 1 Step 1
                    ' Each cell is followed by "|", so 8 columns give 8 values and a trailing
                    ' separator; a cell with no value is written as empty text.
                    dato.Append(Db1.Item(indiy, indix).Value & "|")
                Next
                PrintLine(1, "ƒ" & EncryptStr(dato.ToString, "1234"))
            Next
            FileClose(1)
        Catch ex As Exception
            FileClose(1)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the save file back. The header line restores the supplier and currency, and each row
    ''' line is split on "|" and added to the grid. Returns True only when at least one row ended up
    ''' in the grid.
    ''' </summary>
    Private Function AbrirDatosLista() As Boolean
        Dim strFile As String = RutaLocal.ToString & EmpFolder & "Cuentas\Sprovstaff1.dat"
        If Not My.Computer.FileSystem.FileExists(strFile) Then Return False
        Try
            Dim Arreglodatos As String()
            Dim datoentrada As String
            Dim DatoLeidoArchivo As String = ""
            FileOpen(1, strFile, OpenMode.Input)
            While Not EOF(1)
                datoentrada = LineInput(1)
                If Microsoft.VisualBasic.Left(datoentrada, 1) = "Ø" Then
                    Arreglodatos = Split(UnEncryptStr(Mid(datoentrada, 2), "1234"), "|")
                    LblIdProveedor.Text = Arreglodatos(0)
                    TxtRifProveedor.Text = Arreglodatos(1)
                    Lblmoneda.Text = Arreglodatos(2)
                    ' A header without a currency falls back to the default currency Mone.
                    If Lblmoneda.Text = "" Then Lblmoneda.Text = Mone.ToString
                    Db1.Columns(2).HeaderText = "Precio Costo s/" & IVApais.ToString & " " & Lblmoneda.Text
                    If TxtRifProveedor.Text <> "" Then
                        ' Dashes are removed to match FindProvee's dash-free comparison.
                        ' FindProvee clears the grid, so the header line has to come before the
                        ' row lines. If the supplier is not found, the id and tax id end up
                        ' cleared while the saved rows still load.
                        FindProvee(Replace(TxtRifProveedor.Text, "-", ""))
                    End If

                ElseIf Microsoft.VisualBasic.Left(datoentrada, 1) = "ƒ" Then
                    Arreglodatos = Split(UnEncryptStr(Mid(datoentrada, 2), "1234"), "|")
                    Db1.Rows.Add(Arreglodatos)
                End If
            End While
            FileClose(1)
            ' Totals and the currency selector are refreshed once, after all rows are in.
            SumarListado()
            If Db1.Rows.Count > 0 Then
                Return True
            End If
            Return False
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        ' Asks for confirmation through Seguro; a False HrespA cancels.
        If Db1.Rows.Count = 0 Then Exit Sub
        Seguro(10, "Recomendaciones en compras desde formulario de proveedor")
        If HrespA = False Then Exit Sub

        ' Passes the supplier and fixed delivery and visit intervals (3 and 7 days, with the
        ' numbers kept in Tag) to ComprasAnalist, which opens modally with LblAccion 2.
        ComprasAnalist.LblIdProveedor.Text = Val(LblIdProveedor.Text)
        If FormIsOpenYet("ComprasAnalist") Then
            MsgBox("Ya esta abierto el modulo de analisis de compras", MsgBoxStyle.Exclamation, "Proceso incorrecto")
            Exit Sub
        End If
        ComprasAnalist.LblAccion.Text = 2
        ComprasAnalist.Lblnameprovee.Text = LblProveedorName.Text
        ComprasAnalist.Lblfrecdesp.Text = 3 & " días"
        ComprasAnalist.Lblfrecdesp.Tag = 3
        ComprasAnalist.LblFrecVisit.Text = 7 & " días"
        ComprasAnalist.LblFrecVisit.Tag = 7

        ComprasAnalist.ShowDialog()
        ' Totals are recomputed once the modal analysis form returns.
        SumarListado()

    End Sub
End Class
