Imports MySql.Data.MySqlClient

''' <summary>
''' Productos compuestos (combos): los componentes de un combo y sus cantidades (tabla comboss:
''' ccode1 el combo, ccode2 el componente, cporc1 la cantidad, ccosto su costo unitario en la moneda
''' del combo, cventa1 el subtotal, pdepaid el tipo del componente). Guardar recalcula el costo del
''' combo con sus porcentajes de gastos y descuento. Con op 3 no se muestra: solo recalcula y guarda.
''' </summary>
Public Class frmcombo
    ''' <summary>
    ''' Code of the combo being edited; it keys every comboss read and write and is compared in
    ''' upper case to stop the combo being added to itself.
    ''' </summary>
    Private CodCombo As String = ""
    ''' <summary>
    ''' Gastos and Descuento are percentages of the component total; GuardarCombo adds both to it to
    ''' get pcosto.
    ''' </summary>
    Private Gastos As Double
    Private Descuento As Double
    ''' <summary>
    ''' Currency index passed to DevMonedaSTR; component costs are converted into it and the total
    ''' label names it.
    ''' </summary>
    Private MonedaCombo As Integer

    ''' <summary>
    ''' The four fields are set before CargarComponentes because it and AgregarComponente read
    ''' CodCombo and MonedaCombo. Returns False when the components cannot be read; with op 3 the
    ''' result is whatever GuardarCombo returns.
    ''' </summary>
    Friend Function IniciarlosCombos(ByVal code As String, ByVal describe As String, ByVal op As Integer, ByVal cost1 As Double, ByVal cost2 As Double, ByVal currency As Integer) As Boolean
        CodCombo = code
        Gastos = cost1
        Descuento = cost2
        MonedaCombo = currency
        lblproducto.Text = code & " - " & describe
        txtbuscar.Text = "" : txtcant.Text = ""
        ' Returning here before any save matters: GuardarCombo deletes the stored components and
        ' rewrites them from the grid, so saving after a failed load would erase them.
        If CargarComponentes() = False Then Return False
        If op = 3 Then Return GuardarCombo()
        Return True
    End Function

    ''' <summary>
    ''' Llena la lista con los componentes guardados, cada uno con su costo actual.
    ''' </summary>
    Private Function CargarComponentes() As Boolean
        ' Cleared first so reopening the form for another combo does not stack rows from the
        ' previous one.
        db1.Rows.Clear()
        Dim Filas As New DataTable
        If Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        Try
            Dim Comando As New MySqlCommand("select ccode2, cporc1 from comboss where ccode1=@ccode1 order by ccode2 asc;", CoN)
            Comando.Parameters.AddWithValue("@ccode1", CodCombo)
            Dim Adaptador As New MySqlDataAdapter(Comando)
            Adaptador.Fill(Filas)
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
        CN_Close(CoN)
        ' AgregarComponente reconnects for each row, so this runs after CN_Close. A stored
        ' component whose product no longer exists is dropped silently and disappears from comboss
        ' at the next save.
        For Each Fila As DataRow In Filas.Rows
            AgregarComponente(Fila("ccode2").ToString, CDbl(Reemplazardecimales(Fila("cporc1").ToString)))
        Next
        SumarCombo()
        Return True
    End Function

    ''' <summary>
    ''' Busca el componente en productos y lo agrega a la lista; False si no existe.
    ''' </summary>
    Private Function AgregarComponente(ByVal Ncodigo As String, ByVal Cantidad As Double) As Boolean
        Dim Datos As New DataTable
        If Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        Try
            Dim Comando As New MySqlCommand("select pcode, pdescribe, pdepartamento, pcosto, pmoneydif, pden from productos where pcode=@pcode;", CoN)
            Comando.Parameters.AddWithValue("@pcode", Ncodigo)
            Dim Adaptador As New MySqlDataAdapter(Comando)
            Adaptador.Fill(Datos)
        Catch ex As Exception
        End Try
        CN_Close(CoN)
        ' A failed query is swallowed above and leaves Datos empty, so it is reported the same as
        ' an unknown code.
        If Datos.Rows.Count = 0 Then Return False
        Dim Fila As DataRow = Datos.Rows(0)
        ' El costo del componente pasa de su moneda a la moneda base y de ésta a la del combo.
        Dim Costo As Double = PriceInDifMoneyUPS(CDbl(Reemplazardecimales(Fila("pcosto").ToString)), DevMonedaValorcambioInternaDBL(DevMonedaSTR(Val(Fila("pmoneydif").ToString))))
        Costo = PriceInDifMoneyDownS(Costo, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaCombo)))
        ' Column order matters to the rest of the form: 0 code, 1 description, 2 quantity, 3 unit
        ' cost in the combo currency, 4 formatted subtotal, 5 pden (1 marks a compound product), 6
        ' department.
        db1.Rows.Add(Fila("pcode").ToString, Fila("pdescribe").ToString, Cantidad, Costo, My_Formati(Costo * Cantidad, DecTot, 0), Val(Fila("pden").ToString), Fila("pdepartamento").ToString)
        Return True
    End Function

    Private Function SumarCombo() As Double
        Dim Total As Double = 0
        For i As Integer = 0 To db1.Rows.Count - 1
            ' Sums column 4 as stored rather than recomputing quantity times cost.
            Total += CDbl(db1.Item(4, i).Value)
        Next
        lbltotal.Text = "Costo del combo " & DevMonedaSTR(MonedaCombo) & ": " & My_Formati(Total, DecTot, 1)
        Return Total
    End Function

    ''' <summary>
    ''' Reemplaza los componentes del combo y su costo: pcostoreal la suma de los componentes y
    ''' pcosto esa suma más sus porcentajes de gastos y descuento, como en el inventario.
    ''' </summary>
    Private Function GuardarCombo() As Boolean
        Dim Total As Double = SumarCombo()
        If Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        Try
            ' The component set is replaced, not merged: rows removed from the grid vanish from
            ' comboss and every remaining row is reinserted with today's date and cventa2 as 0.
            Dim Comando As New MySqlCommand("delete from comboss where ccode1=@ccode1;", CoN)
            Comando.Parameters.AddWithValue("@ccode1", CodCombo)
            Comando.ExecuteNonQuery()
            For i As Integer = 0 To db1.Rows.Count - 1
                Comando = New MySqlCommand("insert into comboss(ccode1, ccode2, cdescribe, pdepaid, cdepartamento, ccosto, cventa1, cporc1, cventa2, cfechav) values(@ccode1, @ccode2, @cdescribe, @pdepaid, @cdepartamento, @ccosto, @cventa1, @cporc1, 0, @cfechav);", CoN)
                Comando.Parameters.AddWithValue("@ccode1", CodCombo)
                Comando.Parameters.AddWithValue("@ccode2", db1.Item(0, i).Value)
                Comando.Parameters.AddWithValue("@cdescribe", db1.Item(1, i).Value)
                Comando.Parameters.AddWithValue("@pdepaid", db1.Item(5, i).Value)
                Comando.Parameters.AddWithValue("@cdepartamento", db1.Item(6, i).Value)
                Comando.Parameters.AddWithValue("@ccosto", CDbl(db1.Item(3, i).Value))
                Comando.Parameters.AddWithValue("@cventa1", CDbl(db1.Item(4, i).Value))
                Comando.Parameters.AddWithValue("@cporc1", CDbl(db1.Item(2, i).Value))
                Comando.Parameters.AddWithValue("@cfechav", Today.Date)
                Comando.ExecuteNonQuery()
            Next
            ' Both percentages raise the cost; for Total 200, Gastos 10 and Descuento 5 this gives
            ' 200 + 20 + 10 = 230. pcostoreal keeps the raw 200 and pcosto the formatted 230.
            Dim Costo As Double = Total + (Total * Gastos) / 100 + (Total * Descuento) / 100
            Comando = New MySqlCommand("update productos set pcostoreal=@pcostoreal, pcosto=@pcosto where pcode=@pcode;", CoN)
            Comando.Parameters.AddWithValue("@pcostoreal", Total)
            Comando.Parameters.AddWithValue("@pcosto", My_Formati(Costo, DecTot, 0))
            Comando.Parameters.AddWithValue("@pcode", CodCombo)
            Comando.ExecuteNonQuery()
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox("¡No se pudo guardar el producto compuesto!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Productos Compuestos")
            Return False
        End Try
    End Function

    Private Sub btnsearch_Click(sender As Object, e As EventArgs) Handles btnsearch.Click
        ' Trimmed and upper-cased so the self and duplicate checks ignore case; the upper-case
        ' code is also what the products query receives.
        Dim Ncodigo As String = Trim(txtbuscar.Text).ToUpper
        If Ncodigo = "" Then
            txtbuscar.Focus()
            Exit Sub
        End If
        If Ncodigo = CodCombo.ToUpper Then
            MsgBox("¡Un producto no puede ser componente de sí mismo!", MsgBoxStyle.Exclamation, "Productos Compuestos")
            Exit Sub
        End If
        ' OrElse keeps CDbl from running on text that is not numeric.
        If Not IsNumeric(txtcant.Text) OrElse CDbl(txtcant.Text) <= 0 Then
            MsgBox("¡Indique una cantidad válida!", MsgBoxStyle.Exclamation, "Productos Compuestos")
            txtcant.Focus()
            Exit Sub
        End If
        For i As Integer = 0 To db1.Rows.Count - 1
            If CStr(db1.Item(0, i).Value).ToUpper = Ncodigo Then
                MsgBox("¡El producto " & Ncodigo & " ya está en el combo!", MsgBoxStyle.Exclamation, "Productos Compuestos")
                Exit Sub
            End If
        Next
        If AgregarComponente(Ncodigo, CDbl(txtcant.Text)) = False Then
            MsgBox("¡El Código " & Ncodigo & ", solicitado no existe!", MsgBoxStyle.Exclamation, "Producto No existente")
            Exit Sub
        End If
        ' AgregarComponente appends the row before its type is known, so a compound component is
        ' taken back out of the last row here.
        If Val(db1.Item(5, db1.Rows.Count - 1).Value) = 1 Then
            db1.Rows.RemoveAt(db1.Rows.Count - 1)
            MsgBox("¡No puede agregar un producto compuesto a otro compuesto!", MsgBoxStyle.Exclamation, "Producto Compuesto")
            Exit Sub
        End If
        ' Inputs are cleared only on success, so a rejected code or quantity stays for correction.
        txtbuscar.Text = "" : txtcant.Text = ""
        SumarCombo()
        txtbuscar.Focus()
    End Sub

    Private Sub txtbuscar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtbuscar.KeyPress
        ' Enter moves from the code to the quantity, and Enter in the quantity triggers the
        ' search, so a component can be added from the keyboard.
        If e.KeyChar = Chr(13) Then txtcant.Focus()
    End Sub

    Private Sub txtcant_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcant.KeyPress
        If e.KeyChar = Chr(13) Then btnsearch.PerformClick()
    End Sub

    Private Sub btnquitar_Click(sender As Object, e As EventArgs) Handles btnquitar.Click
        ' Nothing is removed when no row is current; the total is recomputed after a removal.
        If db1.CurrentRow Is Nothing Then Exit Sub
        db1.Rows.Remove(db1.CurrentRow)
        SumarCombo()
    End Sub

    Private Sub btnguardar_Click(sender As Object, e As EventArgs) Handles btnguardar.Click
        ' This empty check covers only the button; op 3 in IniciarlosCombos saves without it.
        If db1.Rows.Count = 0 Then
            MsgBox("¡El combo no tiene componentes!", MsgBoxStyle.Exclamation, "Productos Compuestos")
            Exit Sub
        End If
        If GuardarCombo() Then
            MsgBox("¡Producto compuesto guardado!", MsgBoxStyle.Information, "Productos Compuestos")
            Me.Close()
            invent.FindProduct(CodCombo)
        End If
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class
