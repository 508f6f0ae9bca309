' Builds the form through its designer setup and, on disposal, releases designer components before
' letting the base form finish.
Imports DFiscalCOM

Partial Public Class Presupuestos
    Inherits Form

    Dim Pro As New Stock
    Dim PrecioiPseudo As Short = 0
    Dim CantPseudo As Double = 1

    Public Sub New()
        InitializeComponent()
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            ' Sitting in Finally, the base dispose still runs if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
