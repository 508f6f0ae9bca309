Imports MySql.Data.MySqlClient
Public Class FindSerial
    Private Sub FindSerial_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Serials cover every document listed, so they are searched at once.
        If lblestado.Text = "Todos" Then btnbuscar.PerformClick()
    End Sub

    ''' <summary>
    ''' Pressing Enter in the search box runs the same search as the button.
    ''' </summary>
    Private Sub Txtpedidito_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txtpedidito.KeyPress
        If e.KeyChar = Chr(13) Then btnbuscar.PerformClick()
    End Sub

    ''' <summary>
    ''' Looks through the items of the documents listed in RventasNew (column 2 holds the order
    ''' number): lblquien "Seriales" lists every item with serials, "Productos" the items of the
    ''' code in Txtpedidito, "Lotes" the items of that lot.
    ''' </summary>
    Private Sub btnbuscar_Click(sender As Object, e As EventArgs) Handles btnbuscar.Click
        ' Filter appended to the item query. "@bfind" is always sent as a parameter, but only the
        ' Productos and Lotes filters use it.
        Dim Xwhere As String
        If lblquien.Text = "Seriales" Then
            Xwhere = " and dv_seriales<>''"
        ElseIf lblquien.Text = "Productos" Then
            Xwhere = " and dv_code=@bfind"
        Else
            Xwhere = " and dv_lotes=@bfind"
        End If
        ' Only "Especifico" mode requires a value. In other modes an empty value still goes
        ' through, so Productos or Lotes would match only items whose code or lot equals "".
        If lblestado.Text = "Especifico" And Trim(Txtpedidito.Text) = "" Then
            MsgBox("¡Indique el dato a buscar!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Txtpedidito.Focus()
            Exit Sub
        End If
        ' The grid is cleared before connecting. A failed connection therefore exits with an empty
        ' grid, no message and the cursor unchanged.
        db1.Rows.Clear()
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Runs one query per listed document. Val turns the column 2 text into the order id,
            ' for example "1205" into 1205; text that is not numeric gives 0.
            For i As Integer = 0 To RventasNew.Db1.Rows.Count - 1
                ' A new table and cleared parameters on each pass keep rows and parameter names
                ' from carrying over between documents.
                MyData = New DataTable
                MyCommand.Connection = CoN
                MyCommand.Parameters.Clear()
                MyCommand.CommandText = "select dv_code,dv_details,dv_qty,dv_seriales,dv_lotes from docventas where dv_idpedido=@idpedido" & Xwhere & ";"
                MyCommand.Parameters.AddWithValue("@idpedido", Val(RventasNew.Db1.Item(2, i).Value))
                MyCommand.Parameters.AddWithValue("@bfind", Trim(Txtpedidito.Text))
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)
                For r As Integer = 0 To MyData.Rows.Count - 1
                    ' Each item row is prefixed with columns 0, 1, 3 and 5 of its document row.
                    ' The quantity goes through Reemplazardecimales.
                    db1.Rows.Add(RventasNew.Db1.Item(0, i).Value, RventasNew.Db1.Item(1, i).Value, RventasNew.Db1.Item(3, i).Value, RventasNew.Db1.Item(5, i).Value, MyData.Rows(r).Item("dv_code").ToString, MyData.Rows(r).Item("dv_details").ToString, Reemplazardecimales(MyData.Rows(r).Item("dv_qty").ToString), MyData.Rows(r).Item("dv_seriales").ToString, MyData.Rows(r).Item("dv_lotes").ToString)
                Next
            Next
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
        Catch ex As Exception
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
        End Try
        Me.Cursor = Cursors.Default
        If db1.RowCount = 0 Then MsgBox("¡No se encontraron resultados!", MsgBoxStyle.Information, Me.Text)
    End Sub

    Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
