Imports MySql.Data.MySqlClient
Imports System.Text

Partial Public Class iServicios
    Inherits System.Windows.Forms.Form


    Dim imprimedoc As New Printing.PrintDocument
    Dim dbtemp As New DataGridView
    Dim imagenfile As New StringBuilder

    Private ultimocosto As Double = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer added none, and it is skipped when called
        ' from the finalizer.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base form disposal runs last, after the owned components.
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms

End Class
