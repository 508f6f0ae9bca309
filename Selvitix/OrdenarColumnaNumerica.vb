''' <summary>
''' Ordena las filas de un DataGridView por el valor numérico de una columna (Dbh.Sort(New
''' OrdenarColumnaNumerica(SortOrder.Descending, 5))). Un valor que no es número cuenta como 0.
''' </summary>
Public Class OrdenarColumnaNumerica
    Implements System.Collections.IComparer

    Private ReadOnly Orden As SortOrder
    Private ReadOnly Columna As Integer

    Public Sub New(ByVal norden As SortOrder, ByVal ncolumna As Integer)
        Orden = norden
        Columna = ncolumna
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim resultado As Integer = ValorFila(x).CompareTo(ValorFila(y))
        If Orden = SortOrder.Descending Then resultado = -resultado
        Return resultado
    End Function

    Private Function ValorFila(ByVal fila As Object) As Double
        Dim dato As Object = CType(fila, DataGridViewRow).Cells(Columna).Value
        If IsNumeric(dato) Then Return CDbl(dato)
        Return 0
    End Function
End Class
