''' <summary>
''' Holds a code and a message as two plain text properties.
''' </summary>
Class ResponseMerchantTfHka
    Public Property code As String
    Public Property message As String

End Class
