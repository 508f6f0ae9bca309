Partial Public Class TiendaVirtualForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Paths are fixed once at creation and joined without adding separators, so later changes to
    ''' ModMain values are not picked up.
    ''' </summary>
    Private ReadOnly Rutaprofilemain As String = ModMain.RutaMain.ToString & ModMain.EmpFolder & "Servicios\vtsmainweb.inf"
    Private ReadOnly RutaprofilemainSet As String = ModMain.RutaMain.ToString & ModMain.EmpFolder & "Servicios\vtsmainwebSet.inf"

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally runs base Dispose even if disposing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms

End Class
