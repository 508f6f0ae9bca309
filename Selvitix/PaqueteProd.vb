Imports MySql.Data.MySqlClient

''' <summary>
''' Paquetes y combos: los productos compuestos (pden 1) y sus componentes de comboss (ccode1 el
''' combo, ccode2 el componente, cporc1 su cantidad). LblLlamada 0 es el módulo del menú principal:
''' los componentes se editan con frmcombo. LblLlamada 1 es la venta: el paquete escogido entra en
''' ventas con la cantidad que QuantRemove deja en LblFullCant.
''' </summary>
Public Class PaqueteProd

    Private Sub PaqueteProd_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only one action button is shown, chosen by LblLlamada: 1 shows Incluir for the sale and
        ' 0 shows Editar. Any other value hides both.
        btnincluir.Visible = (Val(LblLlamada.Text) = 1)
        btneditar.Visible = (Val(LblLlamada.Text) = 0)
        ' An empty filter becomes the pattern "%%", so the first load lists every product with
        ' pden=1.
        CargarPaquetes("")
    End Sub

    Private Sub PaqueteProd_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Llena db1 con los productos compuestos cuyo código o descripción contienen bfind.
    ''' </summary>
    Private Sub CargarPaquetes(ByVal bfind As String)
        ' Both grids are cleared before connecting, so a failed connection or query leaves them
        ' empty rather than showing an earlier search.
        db1.Rows.Clear()
        db2.Rows.Clear()
        Dim Filas As New DataTable
        If Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Try
            Dim Comando As New MySqlCommand("select pcode, pdescribe, pventa1, pmoneydif, pgastos, pdesc1, pcomprometido from productos where pden=1 and (pcode like @bfind or pdescribe like @bfind) order by pdescribe asc;", CoN)
            ' One value fills both LIKE conditions, and any % or _ typed by the user keeps its
            ' LIKE meaning. Example: "cafe" becomes "%cafe%" and matches a code or a description
            ' that contains it.
            Comando.Parameters.AddWithValue("@bfind", "%" & bfind & "%")
            Dim Adaptador As New MySqlDataAdapter(Comando)
            Adaptador.Fill(Filas)
        Catch ex As Exception
            CN_Close(CoN)
            ' Unlike CargarComponentes, a failed package query is reported to the user before
            ' leaving with empty grids.
            MsgBox("¡No se pudo leer la lista de paquetes!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Paquetes y Combos")
            Exit Sub
        End Try
        CN_Close(CoN)
        For Each Fila As DataRow In Filas.Rows
            ' btneditar reads these columns by index: 0 code, 1 description, 2 display price with
            ' currency name, 3 currency code, 4 pgastos, 5 pdesc1, 6 pcomprometido. Column 2 is
            ' only text, and the numeric values live in the later columns.
            db1.Rows.Add(Fila("pcode").ToString, Fila("pdescribe").ToString, DevMonedaSTR(Val(Fila("pmoneydif").ToString)) & " " & My_Formati(CDbl(Reemplazardecimales(Fila("pventa1").ToString)), DecTot, 1),
                         Val(Fila("pmoneydif").ToString), Reemplazardecimales(Fila("pgastos").ToString), Reemplazardecimales(Fila("pdesc1").ToString), Reemplazardecimales(Fila("pcomprometido").ToString))
        Next
        ' Loads the first package's components at once, so db2 matches the row the grid selects by
        ' default.
        If db1.Rows.Count > 0 Then CargarComponentes(CStr(db1.Item(0, 0).Value))
    End Sub

    ''' <summary>
    ''' Llena db2 con los componentes del paquete y la cantidad de cada uno.
    ''' </summary>
    Private Sub CargarComponentes(ByVal Ncombo As String)
        db2.Rows.Clear()
        Dim Filas As New DataTable
        If Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        ' If this query fails, the catch leaves the table empty, so db2 stays blank and no message
        ' is shown.
        Try
            Dim Comando As New MySqlCommand("select ccode2, cdescribe, cporc1 from comboss where ccode1=@ccode1 order by ccode2 asc;", CoN)
            Comando.Parameters.AddWithValue("@ccode1", Ncombo)
            Dim Adaptador As New MySqlDataAdapter(Comando)
            Adaptador.Fill(Filas)
        Catch ex As Exception
        End Try
        CN_Close(CoN)
        For Each Fila As DataRow In Filas.Rows
            db2.Rows.Add(Fila("ccode2").ToString, Fila("cdescribe").ToString, Reemplazardecimales(Fila("cporc1").ToString))
        Next
    End Sub

    Private Sub db1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles db1.CellClick
        ' Clicks on the column header give RowIndex -1 and are ignored.
        If e.RowIndex < 0 Then Exit Sub
        CargarComponentes(CStr(db1.Item(0, e.RowIndex).Value))
    End Sub

    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        ' A double-click reuses whichever action button is visible, so the same checks run as for
        ' a button click.
        If btnincluir.Visible Then btnincluir.PerformClick() Else btneditar.PerformClick()
    End Sub

    Private Sub btnbuscar_Click(sender As Object, e As EventArgs) Handles btnbuscar.Click
        CargarPaquetes(Trim(txtbuscar.Text))
    End Sub

    Private Sub txtbuscar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtbuscar.KeyPress
        If e.KeyChar = Chr(13) Then btnbuscar.PerformClick()
    End Sub

    ''' <summary>
    ''' Pide cuántos paquetes incluir y los agrega a la venta por la búsqueda de ventas, como un
    ''' código escrito allí.
    ''' </summary>
    Private Sub btnincluir_Click(sender As Object, e As EventArgs) Handles btnincluir.Click
        If db1.CurrentRow Is Nothing Then Exit Sub
        Dim Ncod As String = CStr(db1.Item(0, db1.CurrentRow.Index).Value)
        ' Zeroed before the dialog, so closing QuantRemove without setting a quantity leaves 0 and
        ' the check below stops the inclusion.
        LblFullCant.Text = 0
        QuantRemove.Text = "Incluir Cantidades x Paquete"
        QuantRemove.lbltipouni.Text = "UNI"
        QuantRemove.lblmax.Text = 1000
        QuantRemove.txtcant.Text = 1
        QuantRemove.ShowDialog()
        If Val(LblFullCant.Text) <= 0 Then Exit Sub
        ventas.lbltipe1.Text = "Productos"
        ventas.txtsearch.Text = Ncod
        ventas.BuscaPorProductos(Ncod, 0)
        ' Only ventas.lblfind decides success: empty text after the search counts as the code not
        ' being found.
        If ventas.lblfind.Text = "" Then
            MsgBox("¡El paquete " & Ncod & " no se pudo incluir en la venta!", MsgBoxStyle.Exclamation, "Paquetes y Combos")
            Exit Sub
        End If
        ' The confirmed quantity is written after the search and before ProMaked(True). This
        ' dialog closes only after the package has been passed to the sale.
        ventas.txtcant.Text = CDbl(LblFullCant.Text)
        ventas.ProMaked(True)
        Me.Close()
    End Sub

    Private Sub btneditar_Click(sender As Object, e As EventArgs) Handles btneditar.Click
        If db1.CurrentRow Is Nothing Then Exit Sub
        Dim i As Integer = db1.CurrentRow.Index
        Dim Ncod As String = CStr(db1.Item(0, i).Value)
        ' A package with any committed units (pcomprometido above zero) cannot have its components
        ' edited.
        If CDbl(db1.Item(6, i).Value) > 0 Then
            MsgBox("¡El producto " & Ncod & ", Tiene articulos comprometidos actualmente!", MsgBoxStyle.Critical, "Producto comprometido")
            Exit Sub
        End If
        ' The description, pgastos, pdesc1 and currency code come from the grid columns. A False
        ' return stops here, so frmcombo is shown only after it was set up.
        If frmcombo.IniciarlosCombos(Ncod, CStr(db1.Item(1, i).Value), 0, CDbl(db1.Item(4, i).Value), CDbl(db1.Item(5, i).Value), CInt(db1.Item(3, i).Value)) = False Then Exit Sub
        frmcombo.ShowDialog()
        ' Reads the components from comboss again, so db2 reflects whatever frmcombo changed.
        CargarComponentes(Ncod)
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class
