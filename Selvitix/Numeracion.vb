''' <summary>
''' Holds one numbering record; desde, hasta and correlativo are strings, so callers must parse them
''' to compare.
''' </summary>
Public Class Numeracion
    Public Property titulo As String
    Public Property serie As String
    Public Property tipoDocumento As String
    Public Property prefijo As String
    Public Property desde As String
    Public Property hasta As String
    Public Property correlativo As String
    Public Property estado As String
End Class
