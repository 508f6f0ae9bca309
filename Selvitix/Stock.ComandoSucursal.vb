Imports MySql.Data.MySqlClient

Partial Public Class Stock
    ''' <summary>
    ''' Comando sobre CoNsus (base de datos de la sucursal), como MyCommand lo es sobre CoN.
    ''' </summary>
    Private MyCommandsUS As New MySqlCommand
End Class
