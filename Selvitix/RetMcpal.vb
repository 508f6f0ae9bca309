''' <summary>
''' Retenciones Municipales recibidas: la pantalla de RetIslr con rr_tiporet 'MCPAL'.
''' </summary>
Public Class RetMcpal
    Inherits RetIslr

    Public Sub New()
        MyBase.New()
        TipoRet = "MCPAL"
    End Sub
End Class
