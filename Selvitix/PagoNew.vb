' Holds the control fields of a Windows Forms form class marked as designer-generated, plus one
' byte of form state. Each control is declared WithEvents, so event handlers in the class can
' attach to it through Handles clauses. A field stays Nothing until a control instance is assigned
' to it.
Imports System.Array
Imports System.IO.Ports
Imports System.Threading
Imports System.Web.Script.Serialization
Imports DTPDFiscalCom


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PagoNew
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Unlike the other controls, this text box is Public rather than Friend, so code outside the
    ''' assembly can also read or set it directly.
    ''' </summary>
    Public WithEvents LblNcliente As System.Windows.Forms.TextBox
    Friend WithEvents BtnAfavorCliente As System.Windows.Forms.Button
    Friend WithEvents OpcionesDeBusquedaDeClienteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PorRIFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PorMembresíaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tbltitle As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblIdMembresia As System.Windows.Forms.Label
    Friend WithEvents LblLineaSaldoaFavor As System.Windows.Forms.Label
    ''' <summary>
    ''' Typed as a ToolStrip rather than a panel control, so it lays out ToolStrip items such as
    ''' ToolStripLabel and ToolStripButton entries, not ordinary controls.
    ''' </summary>
    Friend WithEvents PnlIGTF As System.Windows.Forms.ToolStrip
    Friend WithEvents LblIgtfMUestra As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents IGTFSobreElMontoTotalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SobrePagoDeterminadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents piIgtf As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbltotigtf As System.Windows.Forms.ToolStripLabel
    Friend WithEvents FacturarPorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MetodoPrincipalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MetodoSecundarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TxtRif As System.Windows.Forms.TextBox
    Friend WithEvents LblNombreTerceros As System.Windows.Forms.Label
    Friend WithEvents LblRifTerceros As System.Windows.Forms.Label

    'Sistema de Pagos

    Dim SienlaceVpos As Byte

End Class
