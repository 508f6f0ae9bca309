' Declares the controls of a Windows Forms form (labels, a date picker, tabs, layout panels, a
' tool strip, text boxes and a data grid) and a few private working fields. Each control field is
' declared WithEvents, so handlers can bind to it through Handles clauses, and assigning a new
' control to the field moves those bindings to it.
Imports System.Data.OleDb
Imports System.Math
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RetencionesISLR
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend access lets any code in the same assembly reach these controls, not only this form.
    ''' </summary>
    Friend WithEvents lblUtvalue As ToolStripLabel
    Friend WithEvents Label36 As Label
    Friend WithEvents lblRefDoc As Label
    Friend WithEvents TlAnular As ToolStripButton
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents txtDateEmiteDoc As DateTimePicker
    Friend WithEvents lbltelef As Label
    Friend WithEvents Label43 As Label
    Friend WithEvents lblComprobanteNro As Label
    Friend WithEvents lblControlDig As Label
    Friend WithEvents Pt1 As TableLayoutPanel
    Friend WithEvents Label44 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents TxtTotalDocumento As TextBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents lblVinculoMain As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents lblperio1 As Label
    Friend WithEvents Pn1 As TableLayoutPanel
    Friend WithEvents TabControl2 As TabControl
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents TableLayoutPanel9 As TableLayoutPanel
    Friend WithEvents Label45 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents lblTotalRetenidoAll As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents lblTotalDocumentosAll As Label
    Friend WithEvents ToolStrip5 As ToolStrip
    Friend WithEvents TlRevisar As ToolStripButton
    Friend WithEvents ToolStripSeparator13 As ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents Label5 As Label
    Friend WithEvents TableLayoutPanel8 As TableLayoutPanel
    ''' <summary>
    ''' Holds Nothing until a grid instance is assigned to it.
    ''' </summary>
    Friend WithEvents DbDocsVinc As DataGridView
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents lblv6p As Label
    Friend WithEvents lblv6 As Label
    Friend WithEvents lblv5p As Label
    Friend WithEvents lblv4p As Label
    Friend WithEvents lblv3p As Label
    Friend WithEvents lblv2p As Label
    Friend WithEvents lblv1p As Label
    Friend WithEvents lblv5 As Label
    Friend WithEvents lblv4 As Label
    Friend WithEvents lblv3 As Label
    Friend WithEvents lblv2 As Label
    Friend WithEvents lblv1 As Label
    Friend WithEvents txtExpediente As TextBox

    ''' <summary>
    ''' Dim at class level makes these fields Private, and the single As clause gives all three the
    ''' Integer type, each starting at 0.
    ''' </summary>
    Dim slrow, slrow1, slrow2 As Integer
    Dim contar As Integer
    ''' <summary>
    ''' Starts as False until code sets it.
    ''' </summary>
    Dim Mofica_aqui As Boolean
    ''' <summary>
    ''' Starts as Nothing, not as an empty string, so code reading it must allow for Nothing.
    ''' </summary>
    Dim nvalroioiro As String

    ''' <summary>
    ''' Int16 holds only -32768 to 32767 and starts at 0; assigning a larger value raises an
    ''' OverflowException.
    ''' </summary>
    Dim Nnuevo As Int16
End Class
