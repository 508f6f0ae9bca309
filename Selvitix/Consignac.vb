' Declares a Windows Forms form whose attribute marks it as generated by the Forms designer. It
' holds labels, tool strip menu items, a tool strip button and a data grid with one text column,
' plus integer and Stock fields that the class's methods share as form state.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Consignac
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so handlers in this class can attach to these controls through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents lto3 As System.Windows.Forms.Label
    Friend WithEvents lblb5 As System.Windows.Forms.Label
    Friend WithEvents lblbs4 As System.Windows.Forms.Label
    Friend WithEvents mnuchangepthersprice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CambiarAPrecio1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CambiarAPrecio2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CambiarAPrecio3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CambiarAPrecio4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Precio5ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SoloActualizarEnSuMismoPrecioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HoyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlKillConsigna As System.Windows.Forms.ToolStripButton
    Friend WithEvents DbError As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' These integers start at zero until assigned, and as instance fields each open form keeps its
    ''' own values.
    ''' </summary>
    Dim Slrow1 As Integer
    Dim Slrow As Integer
    Dim SinResultados1 As Integer 'Para saber si busqueda dio resultados
    Dim N1 As Integer
    ''' <summary>
    ''' Stays Nothing until assigned, so any member reading it must set it first.
    ''' </summary>
    Dim Pro As Stock
End Class
