Imports MySql.Data.MySqlClient
Imports System.Data.OleDb

Partial Public Class Vendedores
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Private VirtualGrid As New DataGridView
    Private VirtualGridBackup As New DataGridView

    Dim FiltrarPorVendedor As Boolean = False

    ''' <summary>
    ''' Upper bound 20 gives 21 slots, indexes 0 through 20.
    ''' </summary>
    Dim NmainPrint(20) As String

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, not during finalization, and the
        ' field may be Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
