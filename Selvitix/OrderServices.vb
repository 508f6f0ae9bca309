' Declares part of a Windows Forms form: the toolbar buttons, separators, combo box and table
' layout panel the designer manages, plus private integer fields.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class OrderServices
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls' events, and assigning a new control
    ''' to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents tlcancelpr As ToolStripButton
    Friend WithEvents tlsavepr As ToolStripButton
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents tlkillpr As ToolStripButton
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents tlcmbbox As ToolStripComboBox
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel

    ''' <summary>
    ''' Like the integers below, this starts at zero until code assigns it.
    ''' </summary>
    Private EsMuyNuevo As Integer
    Private slrow, imaxlejos, nclaseexport, siotronuevo As Integer
End Class
