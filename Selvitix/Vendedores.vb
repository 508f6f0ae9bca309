Imports MySql.Data.MySqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Vendedores
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes these controls reachable from any code in the same assembly, not only from this
    ''' form. WithEvents lets methods bind to their events with Handles clauses. If a different
    ''' control is assigned to one of these fields, those Handles bindings move off the old control
    ''' and onto the new one.
    ''' </summary>
    Friend WithEvents LblTotalLastComi As System.Windows.Forms.Label
    Friend WithEvents LblFechaLastCom As System.Windows.Forms.Label
    Friend WithEvents TodasLasVentasDelMesActualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TodosLosProductosEnElMesActualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LblNombreVende As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtComiCalculo As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents Tlvendedores As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip4 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tlprint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents CmbOrigen As System.Windows.Forms.ComboBox
    Friend WithEvents LblorigenAnsw As System.Windows.Forms.Label
    Friend WithEvents LblFilstroAnsw As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents CmbFiltros As System.Windows.Forms.ComboBox
    Friend WithEvents LblOpcione As System.Windows.Forms.Label
    Friend WithEvents tlmonsel As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tlmonea As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlmoneb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlmonec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblmoneda As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BtnConsulta As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' A ProgressBar throws ArgumentOutOfRangeException when Value is set below Minimum or above
    ''' Maximum, so any code that advances Pb1 has to keep its Value within those bounds.
    ''' </summary>
    Friend WithEvents Pb1 As System.Windows.Forms.ProgressBar
    Friend WithEvents TlPagar As System.Windows.Forms.ToolStripButton
    Friend WithEvents LblLastMOnto As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Both grids are declared WithEvents like the other controls, so their events, such as cell
    ''' clicks, can be handled through Handles clauses on this form.
    ''' </summary>
    Friend WithEvents DbHist As System.Windows.Forms.DataGridView
    Friend WithEvents DbClonar As System.Windows.Forms.DataGridView
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LblNroUltimoRecibo As System.Windows.Forms.Label

    ''' <summary>
    ''' A class-level Dim is Private to this class. These Integer fields start at 0 and keep their
    ''' values for the life of the form instance. Any count that must begin again for a new run has
    ''' to be reset before that run.
    ''' </summary>
    Dim Isnuevo As Integer
    Dim Slrow As Integer
    Dim Slrow1 As Integer
    ''' <summary>
    ''' Integer arithmetic is overflow-checked by default too, so a count or total that goes past
    ''' 2,147,483,647 raises OverflowException instead of turning negative.
    ''' </summary>
    Dim ItemsImpresos As Integer
    Dim MaximoTotal As Integer
    Dim Page1 As Integer

    ''' <summary>
    ''' Byte holds only 0 to 255. With Visual Basic's default overflow checking, going past 255
    ''' throws OverflowException instead of wrapping to 0.
    ''' </summary>
    Dim NdonpageEstoy As Byte


End Class
