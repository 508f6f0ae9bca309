Imports MySql.Data.MySqlClient

''' <summary>
''' Fórmulas de producción: cada fórmula (formula_list) da una cantidad de un producto final con
''' sus materiales (formula_prd). flnombre guarda "nombre|código del producto final"; fltime el
''' código de tiempo estimado que lee Produce. Con lblaccion "Inicio" se editan; con "ProcesosIN"
''' se elige una para la producción.
''' </summary>
Public Class Produceformula

    ' La ventana se vuelve a mostrar (Show o ShowDialog) sin cargarse de nuevo, así que se prepara
    ' cada vez que se hace visible, según lblaccion.
    Private Sub Produceformula_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' VisibleChanged also fires when the window hides, so preparing only on becoming visible
        ' keeps a closing form from being cleared and requeried.
        If Not Me.Visible Then Exit Sub
        ' The list is cleared before refilling so repeated showings don't stack duplicate entries;
        ' the item position plus one is the fltime code saved, e.g. "10 días" at index 2 is stored
        ' as 3.
        cmbtiempo.Items.Clear()
        cmbtiempo.Items.AddRange(New Object() {"Mismo día", "3 días", "10 días", "30 días", "40 días"})
        ' Only the ProcesosIN mode hands a formula back to Produce, so the select button exists
        ' only there.
        btnseleccionar.Visible = (lblaccion.Text = "ProcesosIN")
        Limpiar()
        ListarFormulas()
    End Sub

    Private Sub Limpiar()
        ' An id of 0 marks an unsaved formula: btnguardar allocates a new id for it, while
        ' btneliminar and btnseleccionar refuse it.
        lblidformula.Text = 0
        txtnombre.Text = "" : txtcodfinal.Text = "" : txtqtyfinal.Text = ""
        txtcodigo.Text = "" : txtcant.Text = ""
        ' Index 0 is valid only because VisibleChanged fills the five items before the first call
        ' here.
        cmbtiempo.SelectedIndex = 0
        db2.Rows.Clear()
    End Sub

    Private Function LeerTabla(ByVal Sentencia As String, ByVal Valor As Object) As DataTable
        Dim Tabla As New DataTable
        If Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return Tabla
        Try
            Dim Comando As New MySqlCommand(Sentencia, CoN)
            Comando.Parameters.AddWithValue("@valor", Valor)
            Dim Adaptador As New MySqlDataAdapter(Comando)
            Adaptador.Fill(Tabla)
        Catch ex As Exception
        End Try
        ' The empty Catch lets execution reach this close even when the query throws.
        CN_Close(CoN)
        Return Tabla
    End Function

    Private Sub ListarFormulas()
        db1.Rows.Clear()
        For Each Fila As DataRow In LeerTabla("select flid, flnombre, flfinalqty from formula_list order by flid asc;", 0).Rows
            ' Appending "|" guarantees at least two parts even without a separator, e.g. "PAN"
            ' becomes {"PAN",""} and "PAN|P01" becomes {"PAN","P01",""}.
            Dim Partes As String() = Split(Fila("flnombre").ToString & "|", "|")
            db1.Rows.Add(Fila("flid").ToString, Partes(0), Partes(1), Reemplazardecimales(Fila("flfinalqty").ToString))
        Next
    End Sub

    Private Sub MostrarFormula(ByVal nid As Integer)
        Dim Tabla As DataTable = LeerTabla("select * from formula_list where flid=@valor;", nid)
        ' An id that is not found leaves the current screen untouched instead of clearing it.
        If Tabla.Rows.Count = 0 Then Exit Sub
        ' Limpiar empties the old materials and resets the id to 0, which is why the id is written
        ' back just below.
        Limpiar()
        Dim Partes As String() = Split(Tabla.Rows(0)("flnombre").ToString & "|", "|")
        lblidformula.Text = nid
        txtnombre.Text = Partes(0)
        txtcodfinal.Text = Partes(1)
        txtqtyfinal.Text = Reemplazardecimales(Tabla.Rows(0)("flfinalqty").ToString)
        Dim ntiempo As Integer = Val(Tabla.Rows(0)("fltime").ToString)
        ' Codes outside 1 to the item count keep the "Mismo día" index set by Limpiar, e.g. fltime
        ' 3 selects "10 días" but 0 or 9 selects "Mismo día".
        If ntiempo >= 1 And ntiempo <= cmbtiempo.Items.Count Then cmbtiempo.SelectedIndex = ntiempo - 1
        For Each Fila As DataRow In LeerTabla("select * from formula_prd where fpidlist=@valor order by fpproducto asc;", nid).Rows
            ' The db2 columns are code, description, quantity, unit, type (0 product, 1 service)
            ' and check; btnagregar writes and btnguardar reads them by these same positions.
            db2.Rows.Add(Fila("fpcode").ToString, Fila("fpproducto").ToString, CDbl(Reemplazardecimales(Fila("fpqty").ToString)), Val(Fila("fpunidad").ToString), Val(Fila("fptipoprod").ToString), Val(Fila("fpcheck").ToString))
        Next
    End Sub

    Private Sub db1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles db1.CellClick
        If e.RowIndex < 0 Then Exit Sub
        ' Column 0 of db1 holds flid.
        MostrarFormula(Val(db1.Item(0, e.RowIndex).Value))
    End Sub

    Private Sub db1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles db1.CellDoubleClick
        If e.RowIndex >= 0 And lblaccion.Text = "ProcesosIN" Then btnseleccionar.PerformClick()
    End Sub

    ''' <summary>
    ''' Un material es un producto (tipo 0; fpcheck su tipo de producto, 1 si es combo) o un servicio
    ''' (tipo 1; fpcheck 4, su costo sale de la lista de servicios).
    ''' </summary>
    Private Sub btnagregar_Click(sender As Object, e As EventArgs) Handles btnagregar.Click
        Dim Ncodigo As String = Trim(txtcodigo.Text).ToUpper
        If Ncodigo = "" Then Exit Sub
        ' OrElse short-circuits, so CDbl never runs on non-numeric text.
        If Not IsNumeric(txtcant.Text) OrElse CDbl(txtcant.Text) <= 0 Then
            MsgBox("¡Indique una cantidad válida!", MsgBoxStyle.Exclamation, "Fórmulas")
            txtcant.Focus()
            Exit Sub
        End If
        If Ncodigo = Trim(txtcodfinal.Text).ToUpper Then
            MsgBox("¡El producto final no puede ser material de su propia fórmula!", MsgBoxStyle.Exclamation, "Fórmulas")
            Exit Sub
        End If
        ' Products are searched first, so a code present in both productos and servicios is added
        ' as a product. The same code can be added twice, giving two rows and two formula_prd
        ' inserts.
        Dim Tabla As DataTable = LeerTabla("select pdescribe, pmedida, pden from productos where pcode=@valor;", Ncodigo)
        If Tabla.Rows.Count > 0 Then
            db2.Rows.Add(Ncodigo, Tabla.Rows(0)("pdescribe").ToString, CDbl(txtcant.Text), DevUniMedidaInt(Tabla.Rows(0)("pmedida").ToString), 0, Val(Tabla.Rows(0)("pden").ToString))
        Else
            Tabla = LeerTabla("select sdescribe from servicios where scode=@valor;", Ncodigo)
            If Tabla.Rows.Count = 0 Then
                MsgBox("¡El Código " & Ncodigo & ", solicitado no existe!", MsgBoxStyle.Exclamation, "Producto No existente")
                Exit Sub
            End If
            db2.Rows.Add(Ncodigo, Tabla.Rows(0)("sdescribe").ToString, CDbl(txtcant.Text), 0, 1, 4)
        End If
        txtcodigo.Text = "" : txtcant.Text = ""
        txtcodigo.Focus()
    End Sub

    Private Sub txtcant_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcant.KeyPress
        ' Enter in the quantity box adds the material.
        If e.KeyChar = Chr(13) Then btnagregar.PerformClick()
    End Sub

    Private Sub btnquitar_Click(sender As Object, e As EventArgs) Handles btnquitar.Click
        If db2.CurrentRow IsNot Nothing Then db2.Rows.Remove(db2.CurrentRow)
    End Sub

    Private Sub btnnuevo_Click(sender As Object, e As EventArgs) Handles btnnuevo.Click
        Limpiar()
        txtnombre.Focus()
    End Sub

    Private Sub btnguardar_Click(sender As Object, e As EventArgs) Handles btnguardar.Click
        If Trim(txtnombre.Text) = "" Then
            MsgBox("¡Escriba el nombre de la fórmula!", MsgBoxStyle.Exclamation, "Fórmulas")
            txtnombre.Focus()
            Exit Sub
        End If
        ' The final product must exist in productos; a service code is rejected here.
        If LeerTabla("select pcode from productos where pcode=@valor;", Trim(txtcodfinal.Text).ToUpper).Rows.Count = 0 Then
            MsgBox("¡El producto final " & txtcodfinal.Text & " no existe!", MsgBoxStyle.Exclamation, "Fórmulas")
            txtcodfinal.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtqtyfinal.Text) OrElse CDbl(txtqtyfinal.Text) <= 0 Then
            MsgBox("¡Indique la cantidad que produce la fórmula!", MsgBoxStyle.Exclamation, "Fórmulas")
            txtqtyfinal.Focus()
            Exit Sub
        End If
        If db2.Rows.Count = 0 Then
            MsgBox("¡La fórmula no tiene materiales!", MsgBoxStyle.Exclamation, "Fórmulas")
            Exit Sub
        End If
        ' A failed connection leaves the form as it is with no message.
        If Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Try
            Dim nid As Integer = Val(lblidformula.Text)
            Dim Comando As New MySqlCommand("", CoN)
            If nid = 0 Then
                ' A new id is the highest plus one, e.g. ids 1, 2, 5 give 6 and an empty table
                ' gives 1.
                Comando.CommandText = "select ifnull(max(flid),0)+1 from formula_list;"
                nid = Val(Convert.ToString(Comando.ExecuteScalar()))
            End If
            ' Saving always deletes then inserts, so an existing formula has its header and every
            ' material replaced; for a new id the deletes match nothing.
            Comando.CommandText = "delete from formula_list where flid=@flid; delete from formula_prd where fpidlist=@flid;" &
                " insert into formula_list(flid, flnombre, fltime, flfinalqty) values(@flid, @flnombre, @fltime, @flfinalqty);"
            Comando.Parameters.AddWithValue("@flid", nid)
            ' Any "|" is removed from the name so the split on load finds the product code after
            ' the first separator.
            Comando.Parameters.AddWithValue("@flnombre", Replace(Trim(txtnombre.Text).ToUpper, "|", "") & "|" & Trim(txtcodfinal.Text).ToUpper)
            Comando.Parameters.AddWithValue("@fltime", cmbtiempo.SelectedIndex + 1)
            Comando.Parameters.AddWithValue("@flfinalqty", CDbl(txtqtyfinal.Text))
            Comando.ExecuteNonQuery()
            ' Each material gets a fresh command because the first one already holds its own
            ' parameter names.
            For i As Integer = 0 To db2.Rows.Count - 1
                Comando = New MySqlCommand("insert into formula_prd(fpidlist, fpcode, fpproducto, fpqty, fpunidad, fptipoprod, fpcheck) values(@fpidlist, @fpcode, @fpproducto, @fpqty, @fpunidad, @fptipoprod, @fpcheck);", CoN)
                Comando.Parameters.AddWithValue("@fpidlist", nid)
                Comando.Parameters.AddWithValue("@fpcode", db2.Item(0, i).Value)
                Comando.Parameters.AddWithValue("@fpproducto", db2.Item(1, i).Value)
                Comando.Parameters.AddWithValue("@fpqty", CDbl(db2.Item(2, i).Value))
                Comando.Parameters.AddWithValue("@fpunidad", db2.Item(3, i).Value)
                Comando.Parameters.AddWithValue("@fptipoprod", db2.Item(4, i).Value)
                Comando.Parameters.AddWithValue("@fpcheck", db2.Item(5, i).Value)
                Comando.ExecuteNonQuery()
            Next
            CN_Close(CoN)
            ' Keeping the id means a second save overwrites this formula instead of creating
            ' another.
            lblidformula.Text = nid
            MsgBox("¡Fórmula " & nid & " guardada!", MsgBoxStyle.Information, "Fórmulas")
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox("¡No se pudo guardar la fórmula!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Fórmulas")
        End Try
        ' The list is reloaded even after a failed save.
        ListarFormulas()
    End Sub

    Private Sub btneliminar_Click(sender As Object, e As EventArgs) Handles btneliminar.Click
        Dim nid As Integer = Val(lblidformula.Text)
        If nid = 0 Then Exit Sub
        If MsgBox("¿Desea eliminar la fórmula " & txtnombre.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Fórmulas") = MsgBoxResult.No Then Exit Sub
        If Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Try
            ' Header and materials go in one command; errors are swallowed and the form is cleared
            ' and relisted either way.
            Dim Comando As New MySqlCommand("delete from formula_list where flid=@flid; delete from formula_prd where fpidlist=@flid;", CoN)
            Comando.Parameters.AddWithValue("@flid", nid)
            Comando.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        CN_Close(CoN)
        Limpiar()
        ListarFormulas()
    End Sub

    ''' <summary>
    ''' Pasa a Produce la fórmula elegida: su id y su producto final.
    ''' </summary>
    Private Sub btnseleccionar_Click(sender As Object, e As EventArgs) Handles btnseleccionar.Click
        ' A formula must be loaded, with both an id and a final product code, before it can be
        ' passed on.
        If Val(lblidformula.Text) = 0 Or Trim(txtcodfinal.Text) = "" Then
            MsgBox("¡Seleccione una fórmula!", MsgBoxStyle.Exclamation, "Fórmulas")
            Exit Sub
        End If
        Produce.lblidreceta.Text = Val(lblidformula.Text)
        Produce.lblcodprodfinal.Text = Trim(txtcodfinal.Text).ToUpper
        ' The labels are set before GetNameReceta runs with the same id.
        Produce.GetNameReceta(Val(lblidformula.Text))
        Me.Close()
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class
