''' <summary>
''' Holds a document's number, status code and description, UUID and error messages; errors stays
''' Nothing until assigned.
''' </summary>
Public Class DocumentoDian
    Public Property number As String
    Public Property statusCode As Integer
    Public Property statusDescription As String
    Public Property uuid As String
    Public Property errors As List(Of String)
End Class
