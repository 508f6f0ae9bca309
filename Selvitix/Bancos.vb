' Declares part of a designer-generated Windows Forms window: toolbar items and a label declared
' WithEvents so handlers in the partial class can attach with Handles, plus private fields holding
' form state.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Bancos
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlexit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblAction As System.Windows.Forms.Label

    Private Slrow As Integer
    Private Slrow1 As Integer
    Private ToCrear As Integer
    Private Isedit As Integer
    ''' <summary>
    ''' Declared without bounds, so the array is Nothing until code assigns or ReDims it.
    ''' </summary>
    Private MisDatos() As String
    Private Filtrandof As Boolean
    ''' <summary>
    ''' A Byte holds only 0 to 255, so assigning a value outside that range raises an
    ''' OverflowException.
    ''' </summary>
    Private dondeEstoy As Byte
End Class
