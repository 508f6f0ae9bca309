''' <summary>
''' Plain data holder for one product's code, description, output quantity, cost and sale prices,
''' department codes, brand or classification, unit and type.
''' </summary>
Public Class NProductoSeal
    Property NCodigo As String
    Property NDescripcion As String
    Property NTotalSalidas As Double
    Property NPreciocosto As Decimal
    Property NPrecioVenta As Decimal
    Property NDepartament As Integer
    Property NsubDepartament As Integer
    Property NmarcaoClasif As String
    Property Nmedida As String
    Property NtipoProducto As String

End Class
