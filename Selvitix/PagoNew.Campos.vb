' Part of a Windows Forms form class: it declares per-instance fields with their starting values,
' builds the designer controls in the constructor, and frees the component container on disposal.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Partial Public Class PagoNew
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Dim NotificarVenta As Boolean = False
    Dim Nlimit As Integer = 0

    Private ReadOnly Esther As New Prod_listados

    Private Sipalivvoscobro As Boolean = False
    Private LaTipoMone As Integer = 0
    Private Sieditar As Boolean = False
    Friend AlertadePagoPrevio As Byte = 0
    Private deContadoOaCRedito As Boolean = False
    Private slrow As Integer = 0
    ''' <summary>
    ''' Fifteen Double slots, indexes 0 to 14, all starting at zero.
    ''' </summary>
    Private ElValorMontosDBL() As Double = New Double(14) {}
    ''' <summary>
    ''' Sixteen empty strings, indexes 0 to 15, one more slot than the Double array above.
    ''' </summary>
    Private ElValorPagoDetallesSTR() As String = {"", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""}
    Private BloqueoClienteCambiar As Boolean = False
    Private MetValCredit As Boolean = False
    Private siAplicaIGTFenpagos As Boolean = False
    Private MOntoAplicanteIGTF As Double = 0
    Private MetodoFacturaUNooDos As Byte = 0
    ''' <summary>
    ''' With no As clause, this field is typed Object and holds a boxed False.
    ''' </summary>
    Private PlugDoneExit = False 'para asegurar que me salga completamente del pago

    ''' <summary>
    ''' InitializeComponent builds the designer controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The components container can be Nothing, and it is released only on an explicit
            ' Dispose, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally, so the base form is still disposed if releasing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
