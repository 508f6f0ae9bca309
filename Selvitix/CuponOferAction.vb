Imports MySql.Data.MySqlClient
''' <summary>
''' Nothing here holds state between clicks: each press of btnaplicar reconnects, reads the coupon
''' and closes the connection again.
''' </summary>
Public Class CuponOferAction
    ''' <summary>
    ''' Applies the discount of a coupon made in CuponOferta to the sale being paid: the code must
    ''' exist and the register date fall between its dates; a single-use coupon (ppclass 0) that
    ''' was already used is refused. Its percentage goes where FrmDesc puts a global discount.
    ''' </summary>
    Private Sub btnaplicar_Click(sender As Object, e As EventArgs) Handles btnaplicar.Click
        ' A blank code just returns focus to the box. A failed connection on the next line ends
        ' just as quietly, with no message.
        If Trim(TxtCupon.Text) = "" Then TxtCupon.Focus() : Exit Sub
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
        Dim Nporcentaje As Double = 0
        Dim Nid As Integer = 0
        ' Mensaje starts as the not-found text and is replaced only by the expired or used-up
        ' cases. It is shown whenever Nid is still 0 after the query.
        Dim Mensaje As String = "¡El cupón " & TxtCupon.Text & " no existe!"
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.Parameters.Clear()
            MyCommand.CommandText = "select ppid,ppcount,ppclass,ppmount,pdateini,pdateend from promoting where ppcod=@ppcod;"
            MyCommand.Parameters.AddWithValue("@ppcod", Trim(TxtCupon.Text))
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            If MyData.Rows.Count > 0 Then
                ' The label text is converted to Date implicitly. Both bounds are inclusive, so a
                ' coupon whose pdateini equals the register date is accepted.
                Dim dfec As Date = Main.LblFecaja.Text
                If dfec < CDate(MyData.Rows(0).Item("pdateini")) Or dfec > CDate(MyData.Rows(0).Item("pdateend")) Then
                    Mensaje = "¡El cupón " & TxtCupon.Text & " está vencido!"
                ElseIf Val(MyData.Rows(0).Item("ppclass").ToString) = 0 And Val(MyData.Rows(0).Item("ppcount").ToString) > 0 Then
                    Mensaje = "¡El cupón " & TxtCupon.Text & " ya fue utilizado!"
                Else
                    Nid = Val(MyData.Rows(0).Item("ppid").ToString)
                    Nporcentaje = CDbl(Reemplazardecimales(MyData.Rows(0).Item("ppmount").ToString))
                End If
            End If
            ' Nid above 0 is the success flag. ppcount is raised on every accepted coupon,
            ' whatever its class, before any form shows the discount.
            If Nid > 0 Then
                MyCommand.CommandText = "update promoting set ppcount=ppcount+1 where ppid=@ppid;"
                MyCommand.Parameters.AddWithValue("@ppid", Nid)
                MyCommand.ExecuteNonQuery()
                MyCommand.Parameters.Clear()
            End If
            CN_Close(CoN)
        Catch ex As Exception
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
            ' Any exception, including one from the update, clears Nid, so the message shown is
            ' whatever Mensaje held at that point.
            Nid = 0
        End Try
        If Nid = 0 Then
            MsgBox(Mensaje, MsgBoxStyle.Exclamation, "Cupones de Descuentos")
            TxtCupon.Focus()
            Exit Sub
        End If
        ventas.lbldpor.Text = Nporcentaje
        ventas.AutosumaFac()
        ' PagoNew is checked first, so if both payment forms are open only PagoNew receives the
        ' percentage.
        If FormIsOpenYet("PagoNew") Then
            PagoNew.lblprd.Text = Nporcentaje
            PagoNew.SumaPagos()
        ElseIf FormIsOpenYet("Pagos") Then
            Pagos.lblprd.Text = Nporcentaje
            Pagos.SumaPagos()
        End If
        MsgBox("¡Cupón aplicado: " & Nporcentaje & "% de descuento!", MsgBoxStyle.Information, "Cupones de Descuentos")
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub TxtCupon_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtCupon.KeyPress
        ' Enter follows the same path as clicking the button.
        If e.KeyChar = Chr(13) Then btnaplicar.PerformClick()
    End Sub

    Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
