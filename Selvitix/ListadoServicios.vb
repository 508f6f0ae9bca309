Imports MySql.Data.MySqlClient
Public Class ListadoServicios
    ''' <summary>
    ''' Row index that btnadd_Click falls back to when the grid has no current row. Each search
    ''' resets it to 0, and cell clicks update it.
    ''' </summary>
    Dim Slrow As Integer

    Private Sub ListadoServicios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BuscarServicios("")
        Local_inicia()
        TextBox1.Focus()
    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Only Enter runs the search. Focus moves to the grid only when rows were found, so an
        ' empty result leaves the cursor in the search box.
        If e.KeyChar = Chr(13) Then
            BuscarServicios(TextBox1.Text)
            If db1.RowCount > 0 Then db1.Focus()
        End If
    End Sub

    Friend Function BuscarServicios(ByVal Bfind As String) As Integer
        db1.Rows.Clear()
        Slrow = 0
        ' The grid is already cleared, so a failed connection leaves it empty and returns 0.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return 0
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.Parameters.Clear()
            MyCommand.CommandText = "select scode,sdescribe,sventa1,siva,sdepartamento from servicios where scode like @bfind or sdescribe like @bfind order by sdescribe asc;"
            ' One parameter serves both columns, and the surrounding % signs make it a substring
            ' match. The load call's empty text becomes %%, which lists every service whose code
            ' or description is not null.
            MyCommand.Parameters.AddWithValue("@bfind", "%" & Bfind & "%")
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            For i As Integer = 0 To MyData.Rows.Count - 1
                ' Column 0 holds the code that btnadd_Click reads. The price is passed through
                ' Reemplazardecimales and then My_Formati with DecTot, and siva becomes a tax
                ' name.
                db1.Rows.Add(MyData.Rows(i).Item("scode").ToString, MyData.Rows(i).Item("sdescribe").ToString, My_Formati(Reemplazardecimales(MyData.Rows(i).Item("sventa1").ToString), DecTot, 1), DevTaxNameSTR(Val(MyData.Rows(i).Item("siva").ToString)), MyData.Rows(i).Item("sdepartamento").ToString)
            Next
            CN_Close(CoN)
            Return db1.RowCount
        Catch ex As Exception
            ' Any error returns 0, even though the grid may keep rows added before the failure.
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' lblllamada names the screen that receives the chosen service: its search box takes the code
    ''' and its own service lookup runs.
    ''' </summary>
    Private Sub btnadd_Click(sender As Object, e As EventArgs) Handles btnadd.Click
        If db1.RowCount = 0 Then Exit Sub
        ' The grid's current row wins over Slrow when it exists.
        If Not IsNothing(db1.CurrentRow) Then Slrow = db1.CurrentRow.Index
        Dim Ncod As String = db1.Item(0, Slrow).Value
        Select Case lblllamada.Text
            Case "Ventas"
                ventas.lbltipe1.Text = "Servicios"
                ventas.txtsearch.Text = Ncod
                ventas.BuscaPorinServicios(Ncod)
                ventas.txtcant.Focus()
            Case "Presupuestos"
                Presupuestos.lbltipe1.Text = "Servicios"
                Presupuestos.txtsearch.Text = Ncod
                Presupuestos.BuscarPorServicios(Ncod)
                Presupuestos.txtcant.Focus()
            Case "OrdenC"
                OrdenC.txtsearch.Text = Ncod
                OrdenC.BuscarPorServiciosOC(Ncod)
            Case "Etiquetas"
                Etiquet.txtcode.Text = Ncod
                Etiquet.BuscaEnServicios(Ncod)
            Case "Productos de Servicio"
                iServicios.txtsearch.Text = Ncod
                iServicios.FindServicio(Ncod)
            ' An unknown caller, such as the "General" value set by Main's services menu, leaves
            ' this form open.
            Case Else
                Exit Sub
        End Select
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub db1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles db1.CellClick
        If e.RowIndex >= 0 Then Slrow = e.RowIndex
    End Sub

    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        ' PerformClick raises Click only on an enabled button, so double-click does nothing when
        ' btnadd is disabled.
        btnadd.PerformClick()
    End Sub

    Private Sub tlconfig_Click(sender As Object, e As EventArgs) Handles tlconfig.Click
        ConfBusqueda.Tag = "B3S"
        ConfBusqueda.ShowDialog()
    End Sub

    Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Sub Local_inicia()
        ' Column widths come from a file in RutaLocal that shares the B3S prefix with the tag set
        ' in tlconfig_Click.
        Busqueda.AplicarAnchos(db1, RutaLocal.ToString & "B3S1LI.DAT")
    End Sub
End Class
