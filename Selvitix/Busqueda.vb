Imports MySql.Data.MySqlClient
Public Class Busqueda
    ''' <summary>
    ''' Slrow is the grid row that tLadd_Click hands on. Each search resets it to 0 and a cell click
    ''' sets it, but tLadd_Click replaces it with Db1.CurrentRow whenever there is one.
    ''' </summary>
    Dim Slrow As Integer

    Private Sub Busqueda_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Local_inicia()
        TextBox1.Focus()
    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Enter (character 13) runs the search. Focus moves to the grid only when rows came back,
        ' so a second Enter in the grid picks a product.
        If e.KeyChar = Chr(13) Then
            BuscarProductos(TextBox1.Text)
            If Db1.RowCount > 0 Then Db1.Focus()
        End If
    End Sub

    Friend Function BuscarProductos(ByVal Bfind As String) As Integer
        ' The grid is cleared before connecting, so a failed connection or query leaves it empty
        ' and the function returns 0.
        Db1.Rows.Clear()
        Slrow = 0
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return 0
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.Parameters.Clear()
            MyCommand.CommandText = "select pcode,pdescribe,preferencia,pexiste,pventa1,piva,pdepartamento,pmarca,pden from productos where pcode like @bfind or pdescribe like @bfind or preferencia like @bfind order by pdescribe asc;"
            ' The text is wrapped in % on both sides and tested against code, description and
            ' reference. For example, "ab" lists every product whose code, description or
            ' reference contains "ab", and an empty search lists all products.
            MyCommand.Parameters.AddWithValue("@bfind", "%" & Bfind & "%")
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            For i As Integer = 0 To MyData.Rows.Count - 1
                ' This column order fixes the indexes that tLadd_Click reads: 0 code, 1
                ' description, 2 reference, 6 department, 7 brand. The tax code is shown as the
                ' name DevTaxNameSTR returns for it.
                Db1.Rows.Add(MyData.Rows(i).Item("pcode").ToString, MyData.Rows(i).Item("pdescribe").ToString, MyData.Rows(i).Item("preferencia").ToString, Reemplazardecimales(MyData.Rows(i).Item("pexiste").ToString), My_Formati(Reemplazardecimales(MyData.Rows(i).Item("pventa1").ToString), DecTot, 1), DevTaxNameSTR(Val(MyData.Rows(i).Item("piva").ToString)), MyData.Rows(i).Item("pdepartamento").ToString, MyData.Rows(i).Item("pmarca").ToString, MyData.Rows(i).Item("pden").ToString)
            Next
            CN_Close(CoN)
            Return Db1.RowCount
        Catch ex As Exception
            ' The error path also clears the shared command's parameters and closes CoN before
            ' reporting 0 rows.
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' lblllamada names the screen that receives the chosen product: its search box takes the code
    ''' and its own lookup runs, as when the code is typed there.
    ''' </summary>
    Private Sub tLadd_Click(sender As Object, e As EventArgs) Handles tLadd.Click
        ' Double click and Enter in the grid both come here through PerformClick, so this guard
        ' covers them too.
        If Db1.RowCount = 0 Or tLadd.Enabled = False Then Exit Sub
        ' The current row takes priority. The clicked or reset Slrow is used only when the grid
        ' has no current row.
        If Not IsNothing(Db1.CurrentRow) Then Slrow = Db1.CurrentRow.Index
        Dim Ncod As String = Db1.Item(0, Slrow).Value
        ' Ncerrar decides whether the window closes after the hand-off. Only the Balanzas and
        ' Scrip callers keep it open.
        Dim Ncerrar As Boolean = True
        Select Case lblllamada.Text
            Case "Ventas"
                ventas.lbltipe1.Text = "Productos"
                ventas.txtsearch.Text = Ncod
                ventas.BuscaPorProductos(Ncod, 0)
                ventas.txtcant.Focus()
            Case "Presupuestos"
                Presupuestos.lbltipe1.Text = "Productos"
                Presupuestos.txtsearch.Text = Ncod
                Presupuestos.BuscarPorProductos(Ncod, 0)
                Presupuestos.txtcant.Focus()
            Case "OrdenC"
                OrdenC.txtsearch.Text = Ncod
                OrdenC.BuscarPorProductosOC(Ncod)
            Case "Recepcion"
                RecepcInven.txtsearch.Text = Ncod
                RecepcInven.BuscarPorProductosOC(Ncod)
            Case "Compras"
                compraspro.txtsearch.Text = Ncod
                compraspro.Buscar_producto_enCompras(Ncod, 0)
            Case "Ajustes"
                AjustesAll.txtbuscarajuste.Text = Ncod
                AjustesAll.Buscar_ProdAjustes(Ncod)
            Case "Traslados"
                Traslados.TxtBuscartraslado.Text = Ncod
                Traslados.Buscar_ProdTraslados(Ncod)
            Case "Inventario"
                invent.txtsearch.Text = Ncod
                invent.FindProduct(Ncod)
            Case "FormularioProvee"
                FrmProveedor.TxtbuscarProducto.Text = Ncod
                FrmProveedor.FindProductoEspecifico(Ncod)
            Case "Etiquetas"
                Etiquet.txtcode.Text = Ncod
                Etiquet.BuscaEnProductos(Ncod)
            Case "OrdenSer"
                OrderServices.txte1.Text = Ncod
                OrderServices.txte2.Text = Db1.Item(1, Slrow).Value
                OrderServices.txte3.Text = Db1.Item(6, Slrow).Value
                OrderServices.txte4.Text = Db1.Item(7, Slrow).Value
                OrderServices.txte5.Text = Db1.Item(2, Slrow).Value
            Case "hist1"
                Reportes.Yumanyitemp = Ncod
            Case "Balanzas"
                ' Stays open so several products can be listed; the scale screen fills their data.
                BalStreCon.Db1.Rows.Add(Ncod, Db1.Item(1, Slrow).Value)
                Ncerrar = False
            Case "Scrip"
                sripfile.DbScrpit.Rows.Add(Ncod)
                Ncerrar = False
            ' An unrecognised caller name returns without handing anything on and without closing
            ' the window.
            Case Else
                Exit Sub
        End Select
        If Ncerrar Then
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    Private Sub Db1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Db1.CellClick
        ' A header click gives RowIndex -1, which is ignored so Slrow keeps a valid row.
        If e.RowIndex >= 0 Then Slrow = e.RowIndex
    End Sub

    Private Sub Db1_DoubleClick(sender As Object, e As EventArgs) Handles Db1.DoubleClick
        tLadd.PerformClick()
    End Sub

    Private Sub Db1_KeyDown(sender As Object, e As KeyEventArgs) Handles Db1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the grid adds the current row, the same as a double click.
            e.Handled = True
            tLadd.PerformClick()
        End If
    End Sub

    Private Sub tlconfig_Click(sender As Object, e As EventArgs) Handles tlconfig.Click
        ConfBusqueda.Tag = ""
        ' The dialog is modal, and the widths are not reapplied after it closes. Local_inicia runs
        ' only on Load, so new widths show the next time the window opens.
        ConfBusqueda.ShowDialog()
    End Sub

    Private Sub tlexit_Click(sender As Object, e As EventArgs) Handles tlexit.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Sub Local_inicia()
        ' If the width file is missing, the grid keeps its designer widths.
        AplicarAnchos(Db1, RutaLocal.ToString & "B1S1LI.DAT")
    End Sub

    ''' <summary>
    ''' Applies the column widths that ConfBusqueda stores for a list, one ".*width" line per
    ''' column; a width of 0 hides the column.
    ''' </summary>
    Friend Shared Sub AplicarAnchos(ByVal grid As DataGridView, ByVal mystrLOCAL As String)
        If Not My.Computer.FileSystem.FileExists(mystrLOCAL) Then Exit Sub
        Dim Ix As Integer = 0
        Dim instr1 As String
        Try
            ' File number 1 is fixed. Any error while reading or applying lands in the Catch,
            ' which closes the file, and widths set before the error stay applied.
            FileOpen(1, mystrLOCAL, OpenMode.Input)
            While Not EOF(1)
                instr1 = LineInput(1)
                ' Lines without the ".*" prefix do not use up a column, and width lines beyond the
                ' column count are ignored. For example, ".*120" gives the next column width 120,
                ' while ".*0" or ".*x" (Val returns 0) hides it.
                If Microsoft.VisualBasic.Left(instr1, 2) = ".*" And Ix < grid.Columns.Count Then
                    If Val(Mid(instr1, 3)) = 0 Then
                        grid.Columns(Ix).Visible = False
                    Else
                        grid.Columns(Ix).Visible = True
                        grid.Columns(Ix).Width = Val(Mid(instr1, 3))
                    End If
                    Ix += 1
                End If
            End While
            FileClose(1)
        Catch ex As Exception
            FileClose(1)
        End Try
    End Sub
End Class
