Partial Public Class FctDig_emisionCo
    ''' <summary>
    ''' Respuesta JSON del servicio de emisión (AdministraResultadoX): estado, mensaje y el documento
    ''' con su código, descripción, número, uuid (CUFE) y errores.
    ''' </summary>
    Public Class RespuestaDian
        Public Property status As String
        Public Property message As String
        Public Property document As DocumentoDian
    End Class

    Public Class DocumentoDian
        Public Property statusCode As String
        Public Property statusDescription As String
        Public Property number As String
        Public Property uuid As String
        Public Property errors As List(Of String)
    End Class
End Class
