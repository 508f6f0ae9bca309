' Partial definition of a Windows Forms window: its constructor, its disposal logic, and fields
' for a grid, three labels, two print menu items and several counters and flags. These fields keep
' their values for the life of the form instance, so other members of the class can share them.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Math
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Cuenta
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Owned components are released only on an explicit dispose; when disposing is False,
            ' as during finalization, they are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form still releases its own resources even if disposing the
            ' component list throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ImprimirListadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimirListadoCategorizadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DbTemp As System.Windows.Forms.DataGridView
    Friend WithEvents lblsaldoinfClon As System.Windows.Forms.Label
    Friend WithEvents lblpagadoinfClon As System.Windows.Forms.Label
    Friend WithEvents lbldocstotalClon As System.Windows.Forms.Label

    Dim Slrow As Integer
    Dim Page1 As Integer
    Dim Maximototal As Integer
    Dim ItemsImpresos As Integer
    Dim ContenidofueCambiado As Boolean = False

    Dim nidProveeOrCustomer As Integer = 0
    ''' <summary>
    ''' As a Byte this value can only range from 0 through 255.
    ''' </summary>
    Dim nRespuestas As Byte = 0
    Dim nPeriodoSEarch As Byte = 0 '0  DIAS Y 1 EN MESES

End Class
