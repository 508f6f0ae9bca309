' Sets up the Gastos form: the constructor builds the designer controls, and Dispose releases the
' designer's component container before base disposal.
Imports MySql.Data.MySqlClient
Imports System.Text
Partial Public Class Gastos
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Dim aSumas(3) As Double
    Dim Lastprov As New StringBuilder
    ''' <summary>
    ''' A VB bound of 3 gives four slots, indices 0 to 3.
    ''' </summary>
    Dim LocalIva(3) As Double
    Dim Esther As New Prod_listados

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Skipped when disposing is false or no components exist.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
