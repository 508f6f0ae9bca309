''' <summary>
''' Plain data holder of two strings and two integers, all mutable auto-properties, with no
''' validation or behavior.
''' </summary>
Public Class StaInf
    Public Property cmd As String
    Public Property code As Integer
    Public Property dataS As String
    Public Property dataD As Integer
End Class
