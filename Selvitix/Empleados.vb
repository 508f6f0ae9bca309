' Declares part of a Windows Forms form class: designer-tagged control fields (labels, check
' boxes, numeric up-down boxes, a button, menu items and a separator) and a few form-level integer
' counters. The MySql imports bring the MySQL client types into scope for every part of this file.
Imports MySql.Data
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Empleados
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class bind to these controls' events through Handles
    ''' clauses, and Friend exposes each control to other code in the same assembly.
    ''' </summary>
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents lbltotdiasbonoB As System.Windows.Forms.Label
    Friend WithEvents chkdiasbonob As System.Windows.Forms.CheckBox
    Friend WithEvents ndiasbonoB As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbltotvalor1 As System.Windows.Forms.Label
    Friend WithEvents lbltotvalor2 As System.Windows.Forms.Label
    Friend WithEvents lbltotvalor9 As System.Windows.Forms.Label
    Friend WithEvents lbltotvalor3 As System.Windows.Forms.Label
    Friend WithEvents lbltotvalor8 As System.Windows.Forms.Label
    Friend WithEvents lbltotvalor7 As System.Windows.Forms.Label
    Friend WithEvents lbltotvalor6 As System.Windows.Forms.Label
    Friend WithEvents lbltotvalor5 As System.Windows.Forms.Label
    Friend WithEvents lbltotvalor4 As System.Windows.Forms.Label
    Friend WithEvents btnimprimirrecibo As System.Windows.Forms.Button
    Friend WithEvents lbltdeduc As System.Windows.Forms.Label
    Friend WithEvents lbltcargos As System.Windows.Forms.Label
    Friend WithEvents ImprimirListaDeEmpeadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportarListaDeEmpleadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents chkhorasadicnoche As System.Windows.Forms.CheckBox
    Friend WithEvents nhorasextrasadnoche As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbltothorasadicnoche As System.Windows.Forms.Label
    Friend WithEvents numax4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label

#Region "Variables Globales"
    'Integer
    Dim nuevo As Int16
    ''' <summary>
    ''' Int16 holds values from -32768 to 32767, and a class-level Dim is Private, so these fields
    ''' are visible only inside the form.
    ''' </summary>
    Dim nuevosueldo As Int16

    'ROW
    Dim Slrow As Integer
    Dim slrow1 As Integer
    Dim Slrow2 As Integer
    Dim slrow3 As Integer
    'Contadores
    Dim ItemsImpresos As Integer
    ''' <summary>
    ''' These counters live on the form instance rather than inside a method, so their values
    ''' persist between event handler calls until code resets them.
    ''' </summary>
    Dim MaximoTotal As Integer
    Dim page1 As Integer

#End Region

End Class
