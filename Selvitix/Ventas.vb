' Declares part of the ventas Windows Forms form: field defaults for its state, a constructor that
' builds the designer controls, and disposal of the components container.
Imports System.Data.OleDb
Imports System.Web.Script.Serialization
Partial Public Class ventas
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Private EditandoPrecioN As Boolean = False
    Dim MonedaAlgoritmo As Byte = 0
    Dim Pro As New Stock
    Private ComoBuscoAqui As Short = 0
    Private MultiplesVendedores As Boolean = False
    Private NedKey As Boolean = False
    Private NoClear As Boolean = False
    Private PrecioiPseudo As Short = 0
    ''' <summary>
    ''' CantPseudo starts at 1, while the other numeric fields here start at 0.
    ''' </summary>
    Private CantPseudo As Double = 1

    Private NmoverHastaNewPedido As Boolean = False

    Private NlimiteItems As Integer = 0
    Private NlimiteconLotes As Boolean = False
    Friend ntqtyPiezas As Double = 0
    Private iTempNthirds As Integer = 0
    Private arrastrando As Boolean = False

    ''' <summary>
    ''' InitializeComponent runs first so the designer-created controls exist before the form is
    ''' used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components may be Nothing, so it is checked before its Dispose call.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Form disposal runs in every case, including when disposing is False.
        MyBase.Dispose(disposing)
    End Sub

End Class
