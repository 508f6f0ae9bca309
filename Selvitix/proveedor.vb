' Declares a Windows Forms form class, split with the Partial keyword, and marked with the
' designer-generated attribute. It holds the form's toolbars, drop-down menus, buttons, labels,
' date pickers and layout panels as Friend WithEvents fields, along with private Integer fields
' for per-instance state. WithEvents lets handlers in the same class bind to these controls'
' events through Handles clauses.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class proveedor
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Because the field is WithEvents, assigning a different control to it moves any Handles-bound
    ''' handlers onto the new instance. Friend makes it reachable from any code in the same
    ''' assembly.
    ''' </summary>
    Friend WithEvents ToolStrip4 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripDropDownButton3 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblWhat As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlConsultReten As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlPrintReten As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlExportReten As System.Windows.Forms.ToolStripButton
    Friend WithEvents LblInforma As System.Windows.Forms.ToolStripLabel
    Friend WithEvents RetencionesMunicipalesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ltas As System.Windows.Forms.ToolStripLabel
    Friend WithEvents LblTasaCambioDeuda As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlSeeDocumentos As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlBeforPays As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStrip5 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents date2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents tlwhere As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuHoyHistDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMesHistDoc As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The short type name ToolStripMenuItem compiles only because System.Windows.Forms is imported
    ''' at project level, since this file has no Imports.
    ''' </summary>
    Friend WithEvents RangoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TLPagosAnte2 As ToolStripButton
    Friend WithEvents TlDetalles2 As ToolStripButton

    ''' <summary>
    ''' Dim at class level declares Private instance fields. Each Integer starts at 0 for every new
    ''' form and keeps its value between event calls until code reassigns it.
    ''' </summary>
    Dim ItemsImpresos As Integer
    Dim maximoTotal As Integer
    Dim page1 As Integer
    Dim Pcrea As Integer
    Dim slrow As Integer
    Dim slrow1 As Integer
    Dim slrow2 As Integer

    ''' <summary>
    ''' Like the fields above, these four are private, per-instance, and start at 0.
    ''' </summary>
    Dim selinicio As Integer
    Dim selfin As Integer
    Dim seldonde As Integer
    Dim selmax As Integer
End Class
