''' <summary>
''' Groups four string properties into one value type, copied whenever assigned or passed.
''' </summary>
Public Structure DatosItemsLocal

    Public Property Codigo As String
    Public Property Titulo As String
    Public Property Depart As String
    Public Property RutaImagen As String

End Structure
