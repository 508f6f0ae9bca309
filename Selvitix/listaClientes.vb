Imports MySql.Data.MySqlClient
''' <summary>
''' Customer search screen: the chosen row's id, name, rif or phone is handed to whichever screen
''' chkopcion names.
''' </summary>
Public Class listaClientes
    ''' <summary>
    ''' Row index that btnadd reads. Each search resets it to 0, and a cell click updates it. btnadd
    ''' prefers the grid's CurrentRow when there is one.
    ''' </summary>
    Dim Slrow As Integer

    Private Sub listaClientes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox1.Focus()
    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Enter (Chr(13)) runs the search. Focus moves to the grid only when rows came back, so
        ' the user can pick one with the keyboard.
        If e.KeyChar = Chr(13) Then
            BuscarClientes(TextBox1.Text)
            If db1.RowCount > 0 Then db1.Focus()
        End If
    End Sub

    Friend Function BuscarClientes(ByVal Bfind As String) As Integer
        ' The grid and Slrow are cleared before connecting, so a failed connection leaves an empty
        ' grid and returns 0.
        db1.Rows.Clear()
        Slrow = 0
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return 0
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            ' MyCommand is shared across the program, so parameters are cleared before adding
            ' @bfind and again after the fill.
            MyCommand.Parameters.Clear()
            MyCommand.CommandText = "select cid,cnombre,crif,ctelefono,cdireccion from clientes where cnombre like @bfind or crif like @bfind order by cnombre asc;"
            ' The % on both sides matches the text anywhere in the name or the rif. For example,
            ' "ana" finds "SUSANA".
            MyCommand.Parameters.AddWithValue("@bfind", "%" & Bfind & "%")
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            For i As Integer = 0 To MyData.Rows.Count - 1
                ' Column order here (0 id, 1 name, 2 rif, 3 phone, 4 address) is the one btnadd
                ' reads by index.
                db1.Rows.Add(MyData.Rows(i).Item("cid").ToString, MyData.Rows(i).Item("cnombre").ToString, MyData.Rows(i).Item("crif").ToString, MyData.Rows(i).Item("ctelefono").ToString, MyData.Rows(i).Item("cdireccion").ToString)
            Next
            CN_Close(CoN)
            Return db1.RowCount
        Catch ex As Exception
            ' An error partway through the loop still returns 0, even if some rows were already
            ' added to the grid.
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' chkopcion's text names the screen that receives the chosen customer; with the box unchecked,
    ''' or from the plain listing, nothing is handed on. Columns: 0 id, 1 name, 2 rif, 3 phone.
    ''' </summary>
    Private Sub btnadd_Click(sender As Object, e As EventArgs) Handles btnadd.Click
        If db1.RowCount = 0 Or chkopcion.Checked = False Then Exit Sub
        ' CurrentRow wins over the index saved by a cell click. Slrow is only the fallback when no
        ' row is current.
        If Not IsNothing(db1.CurrentRow) Then Slrow = db1.CurrentRow.Index
        Dim Nid As String = db1.Item(0, Slrow).Value
        Dim Nnombre As String = db1.Item(1, Slrow).Value
        Dim Nrif As String = db1.Item(2, Slrow).Value
        Select Case chkopcion.Text
            Case "Agregar Resultados a Clientes"
                Clientes.FindCliente(Nid, 0)
            Case "Agregar Resultados a Consignaciones"
                ' The search blanks the header of a customer with no consignment yet, so the customer is set after it.
                Consignac.FindConsignacPorIDcliente(Val(Nid))
                Consignac.lblidcliente.Text = Nid
                Consignac.lblrifcliente.Text = Nrif
                Consignac.lblcliente.Text = Nnombre
            Case "Agregar Resultados a Cuentas"
                Cuenta.LblCriterioFinal.Text = Nnombre
                ' Tag receives the numeric id via Val, while Text shows the name.
                Cuenta.LblCriterioFinal.Tag = Val(Nid)
            Case "Agregar Resultados a Expedientes"
                ExpedientImportation.FindCliente(Nid, 0)
            Case "Agregar Resultados a Terceros"
                FctTercerosAdd.LocalCliente(Nid, 0)
            Case "Agregar Resultados a Ordenes de Servicio"
                OrderServices.LocalCliente(Nrif)
            Case "Agregar Resultados a Presupuestos"
                Presupuestos.LocalCliente(Nid, 0)
            Case "Agregar Resultados a Reportes H"
                ' Rif and name travel as one string split by "|".
                Reportes.Yumanyitemp = Nrif & "|" & Nnombre
            Case "Agregar Resultados a rventasnew"
                RventasNew.TxtCriterio.Text = Nrif
            Case "Agregar Resultados a SMS"
                ' SMS takes the phone from column 3 and leaves this form open, so several
                ' customers can be added in one visit.
                SmsProfile.AddClienteparaSMS(Nnombre, db1.Item(3, Slrow).Value)
                Exit Sub
            Case "Agregar Resultados a iServicios"
                iServicios.lblidTerceros.Text = Nid
            ' Unrecognised text keeps the form open and hands nothing on.
            Case Else
                Exit Sub
        End Select
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub db1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles db1.CellClick
        ' Header clicks arrive with RowIndex -1 and are ignored, so Slrow stays on a real row.
        If e.RowIndex >= 0 Then Slrow = e.RowIndex
    End Sub

    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        ' A double click goes through btnadd, so the same empty-grid and checkbox checks apply.
        btnadd.PerformClick()
    End Sub

    Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
