' Holds this form partial class's state: selected row positions, price and quantity values,
' payment amount slots and a document type. It also has the constructor and a Dispose override
' that releases the component container before the base form cleans up.
Imports MySql.Data.MySqlClient
Imports TfhkaNet
Imports Selvitix.clases
Imports System.Drawing.Printing
Partial Public Class AutoPagoPedido
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Private slrowPed As Integer = 0
    Private SlRowSEarch As Integer = 0
    Private SlRowPays As Integer = 0
    Private ReadOnly Esther As New Prod_listados
    Dim CostoContornos As Double = 0
    Private MonedaAlgoritmo As Byte = 0
    Dim PrecioiPseudo As Short = 0
    Dim CantPseudo As Double = 1
    Dim Pro As New Stock
    Private ComoBuscoAqui As Short = 0
    Dim NoClear As Boolean = False
    Dim sizeItemsGrid As Short = 50

    'esto es para Mostrar los montos cancelados
    Dim ElValorMontosDBL(14) As Double
    Dim ElValorPagoDetallesSTR() As String = {"", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""}
    Dim TipoDoci As String = "FCT"

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes MyBase.Dispose run even if disposing the components throws, so the base
        ' form's cleanup is never skipped.
        Try
            ' Owned components are released only on an explicit Dispose call, not during
            ' finalization, where disposing is False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
