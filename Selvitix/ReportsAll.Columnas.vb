Partial Public Class ReportsAll

    ''' <summary>
    ''' Columnas de Lreports.Dbh que suman SumarRepLotes, SumaRepGerencValorizado y
    ''' SumaRepClientesAll: el estatus del lote (4) y los dos totales (5 y 6).
    ''' </summary>
    Private Enum CNLREP
        Estatus = 4
        stot = 5
        stot2 = 6
    End Enum

    ''' <summary>Columnas de Inf_ProductoVendidoenRango: salidas (7) y precio de venta (8).</summary>
    Private Enum CNLREPPSAL
        tqty = 7
        tsel = 8
    End Enum

End Class
