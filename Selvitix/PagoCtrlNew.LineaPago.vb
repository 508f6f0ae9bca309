Partial Public Class PagoCtrlNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Líneas de pago para el recibo, como EmiteRecibos.LineaPagoStandar: medio, moneda, monto,
    ''' referencia, categoría, tasa y detalle de DbPagos, separados por "|" y cada registro (la
    ''' cabecera incluida) terminado en " -!>".
    ''' </summary>
    Function LineaPagoStandar() As String
        Dim linpag As String = DbPagos.Columns(1).HeaderText & "|" & DbPagos.Columns(2).HeaderText & "|" & DbPagos.Columns(3).HeaderText & "|" & DbPagos.Columns(5).HeaderText & "|" & DbPagos.Columns(9).HeaderText & "|" & DbPagos.Columns(10).HeaderText & "|" & DbPagos.Columns(20).HeaderText & " -!>"
        For i As Integer = 0 To DbPagos.RowCount - 1
            linpag = linpag & DbPagos.Item(1, i).Value & "|" & DbPagos.Item(2, i).Value & "|" & DbPagos.Item(3, i).Value & "|" & DbPagos.Item(5, i).Value & "|" & DbPagos.Item(9, i).Value & "|" & DbPagos.Item(10, i).Value & "|" & DbPagos.Item(20, i).Value & " -!>"
        Next
        Return linpag
    End Function
End Class
