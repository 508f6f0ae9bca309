Partial Public Class Traslados
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    ''' <summary>
    ''' 0 means no mode chosen yet.
    ''' </summary>
    Private NtipodeTraslado As Short = 0 '1= Nuevo Traslado 2= Para Consultar traslado '3= Solicitar Traslado
    Private TRLlSinConex As Boolean = False
    Private NTabDonde As Short = 0
    Private NstatodTRaslado As Short = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Limpiar los recursos que se estén usando.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose; a finalizer call (disposing
        ' False) must not touch other managed objects.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
