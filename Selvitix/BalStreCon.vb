' Declares the fields of a partial Windows Forms class that carries the designer attribute. It
' holds the form's tool-strip buttons, drop-down buttons, menu items, separators, a combo box and
' labels. It also keeps three private state fields that the form's other partial code can read and
' change. The designer attribute marks the class for the Visual Studio designer, and the Partial
' keyword lets other parts of the class supply its initialization and event handlers.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.ComponentModel
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class BalStreCon
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container for components that are not controls; as an uninitialized field it holds Nothing
    ''' until code assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods in this class attach to these objects' events through Handles
    ''' clauses; assigning a new object to such a field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents ListadoSimpeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadoDePLUDetalladosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbdecimal As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlkillbalanzas As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tleditbal As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlnewbalanza As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlcancelsave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ListadoConTodosLosProductosEnUNIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadoConTodosLosProductosEnKGYUNIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UltimaPlantillaDeProductosEnviadosABalanzasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlmonsel As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tlmonea As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlmoneb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlmonec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblmoneda As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LblProfile As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents PerfilDeDatos1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PerfilDeDatos2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PerfilDeDatos3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TodosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PorDepartamentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PorSubDepartamentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TodosToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PorDepartamentoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProSubDepartamentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlprintplanilla As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents XToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X16224ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Dim at class level is Private, so these three fields are visible only inside this class
    ''' across its partial files; Slrow starts at 0.
    ''' </summary>
    Dim Slrow As Integer
    ''' <summary>
    ''' Starts as False until code in the class sets it.
    ''' </summary>
    Dim NtipoPlant As Boolean
    ''' <summary>
    ''' Created once for each form instance; VB runs this initializer after the base Form
    ''' constructor and before the rest of the constructor body, so Nf is never Nothing when that
    ''' body starts.
    ''' </summary>
    Dim Nf As New Balanzas_all
End Class
