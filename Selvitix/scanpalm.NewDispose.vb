Partial Public Class scanpalm
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    ''' <summary>
    ''' Built when the form is constructed, so ModMain.RutaMain and EmpFolder must be set first. The
    ''' parts are joined with no separator added.
    ''' </summary>
    Private TempRuta As String = ModMain.RutaMain.ToString + ModMain.EmpFolder + "Servicios\DTColect\"
    Private EllugarUbica As Int16 = 0
    Private EllugarGeti As Int16 = 0
    Private inpross As Boolean = False
    Private dondememeti As Integer = 0
    Private slrow As Integer = 0
    Private itishistoric As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose call, not from the finalizer.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
