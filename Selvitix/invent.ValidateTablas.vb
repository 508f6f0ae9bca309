Partial Public Class invent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Crea la tabla de movimientos inproducts cuando falta.
    ''' </summary>
    Private Sub ValidateTablas()
        MakeTableDataBaseAll("inproducts")
    End Sub

End Class
