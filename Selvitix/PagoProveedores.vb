' Holds the designer-generated field half of a Windows Forms window for supplier payments. It
' declares a main tool strip with a date-range drop-down and print, export and payment buttons,
' and a second tool strip with a reference search box and a delete drop-down. It also declares two
' date pickers, table layout panels and many total labels. Every control field is declared Friend
' WithEvents, so handler methods elsewhere in this partial class can bind to its events with
' Handles clauses. The plain fields at the end are Integer and Single values that keep state on
' the form instance between calls.
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PagoProveedores
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A Handles clause binds to a WithEvents field by name, so renaming any of these fields breaks
    ''' every handler clause that names it.
    ''' </summary>
    Friend WithEvents tlStrMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tlwhere As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuHoyHistDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMesHistDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator32 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator33 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlPrint2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlExport2 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The order of these declarations has no effect on layout or tab order, which Windows Forms
    ''' takes from control properties and from each container's Controls collection.
    ''' </summary>
    Friend WithEvents date2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A TableLayoutPanel arranges its child controls in rows and columns, and each row can be
    ''' sized absolutely, automatically or as a percentage of the panel's height.
    ''' </summary>
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RangoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlIncluirPagos As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlCambirTasaDivisa As System.Windows.Forms.ToolStripButton
    Friend WithEvents LblTasaCambioDeuda As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlAplicarPagos As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblTotPagadoDiv As System.Windows.Forms.Label
    Friend WithEvents lblTotalRetDiv As System.Windows.Forms.Label
    Friend WithEvents lblTotalDocDiv As System.Windows.Forms.Label
    Friend WithEvents lblTotalPagadoMain As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblBuscando As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lbltotalRemanenteDiv As System.Windows.Forms.Label
    Friend WithEvents lbltotalRemanente As System.Windows.Forms.Label
    Friend WithEvents lbl6 As System.Windows.Forms.Label
    Friend WithEvents btndeletePay As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblTotalTax As System.Windows.Forms.Label
    Friend WithEvents lblTotalPagadosDIV As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblTotalPagos As System.Windows.Forms.Label
    Friend WithEvents lblTotalRemanenteMain As System.Windows.Forms.Label
    Friend WithEvents LblTotallRetMain As System.Windows.Forms.Label
    Friend WithEvents lblmostrarEstaus As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStrip4 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LblTotPagoPrevioDiv As System.Windows.Forms.Label
    Friend WithEvents LblTotPagoPrevio As System.Windows.Forms.Label
    Friend WithEvents lblTpp As System.Windows.Forms.Label
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TxtRefSearch As System.Windows.Forms.ToolStripTextBox
    ''' <summary>
    ''' As a ToolStripDropDownButton, TlKill opens its drop-down when clicked, and the work is done
    ''' in the Click events of the menu items placed in that drop-down.
    ''' </summary>
    Friend WithEvents TlKill As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents EliminarElPagoCompletoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminarLasRetencionesAplicadasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminarLosMediosDePagoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblSaldoProveedor As System.Windows.Forms.Label
    Friend WithEvents LblLineaSaldoaFavor As System.Windows.Forms.Label
    Friend WithEvents lblSaldoafavorDIV As System.Windows.Forms.Label
    Friend WithEvents lblSaldoafavor As System.Windows.Forms.Label
    Friend WithEvents lbl7 As System.Windows.Forms.Label
    Friend WithEvents lblSaldoaFavorMain As System.Windows.Forms.Label

    '--DocPagos
    Dim slrow As Integer
    ''' <summary>
    ''' slrow, slrow2 and slrow3 are form-level Integers, so each one starts at 0 and holds whatever
    ''' value code last gave it for as long as the form instance lives.
    ''' </summary>
    Dim slrow2 As Integer
    Dim slrow3 As Integer
    ''' <summary>
    ''' These three counters also live on the form instance rather than inside a method, so a
    ''' process spread over several calls keeps its running values, and running it again begins from
    ''' the old values unless they are reset.
    ''' </summary>
    Dim ItemsImpresos As Integer
    Dim MaximoTotal As Integer
    Dim Page1 As Integer

    'Ajuste 30-04-12
    ''' <summary>
    ''' Integer field that starts at 0 and keeps its last value between handler calls. A sequence
    ''' that relies on it must set it before reading it.
    ''' </summary>
    Private lastY As Integer
    ''' <summary>
    ''' Because these are Single, a stored percentage can hold a fraction, for example 33.5 rather
    ''' than being rounded to 33 or 34; both start at 0 until code assigns them.
    ''' </summary>
    Private secondRowInitialPercent As Single
    Private thirdRowInitialPercent As Single
End Class
