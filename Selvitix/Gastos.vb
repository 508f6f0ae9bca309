' Declares part of the Gastos Windows Forms form: grid text columns, layout panels, labels, a text
' box, a check box and a tool strip button, plus four integer fields of form state. Each control
' field is Friend WithEvents, so methods of the class can attach to its events with Handles
' clauses, and any code in the same assembly can reach it.
Imports MySql.Data.MySqlClient
Imports System.Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Gastos
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these columns are WithEvents, assigning a new object to one of these fields moves
    ''' its Handles-bound event handlers from the old column to the new one.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtdescribo As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TlTotales As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblSaldoFavProveedor As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LblClonInformation As System.Windows.Forms.Label
    Friend WithEvents lbltotalGasto As System.Windows.Forms.Label
    Friend WithEvents ChkSinNroDoc As CheckBox
    Friend WithEvents TlSeePayWay As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' Dim at class level makes these fields Private. Each one starts at 0 until code assigns it,
    ''' so a stored 0 looks the same as a value that was never set.
    ''' </summary>
    Dim Slrow As Integer
    Dim Slrow1 As Integer
    Dim Slrow3 As Integer
    Dim Crear As Integer
    ' CAMBIOS EN IVA
End Class
