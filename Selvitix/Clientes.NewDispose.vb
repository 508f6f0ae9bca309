Imports MySql.Data.MySqlClient

Partial Public Class Clientes
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Dim MultiplesVendedores As Boolean = False
    Dim Esther As New Prod_listados
    Dim ContenidofueCambiado As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only free the components on an explicit Dispose; from the finalizer they may already be
        ' gone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case so the form itself is released.
        MyBase.Dispose(disposing)
    End Sub

End Class
