Imports MySql.Data.MySqlClient
Imports iTextSharp.text.pdf

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Traslados
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declares the grids, tabs, tool strips, labels and combo box of the Traslados form, plus
    ''' three private integer fields. Every control field is Friend and WithEvents, so code anywhere
    ''' in the same assembly can reach it, and any method with a matching Handles clause is attached
    ''' to whatever instance the field currently holds. Assigning a different control to one of
    ''' these fields detaches those handlers from the old instance and attaches them to the new one.
    ''' Nothing in this declaration creates a control, so each field holds Nothing until it is
    ''' assigned, and reading a member through it before then throws a NullReferenceException.
    ''' </summary>
    Friend WithEvents Dbprepara As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Despite its name, ToolStripButton14 is typed ToolStripDropDownButton, which does not derive
    ''' from ToolStripButton, so a cast to ToolStripButton fails at run time.
    ''' </summary>
    Friend WithEvents ToolStripButton14 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ExportarListadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportarListadoYContenidoDeCadaAjusteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabTraslado As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents LblCostostrasladar As System.Windows.Forms.Label
    Friend WithEvents LblCantidades As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' DbResultadoTR is a second DataGridView, separate from Dbprepara, and each grid keeps its own
    ''' rows and columns, so filling one leaves the other unchanged.
    ''' </summary>
    Friend WithEvents DbResultadoTR As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label157 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents LblNroTrasladoOK As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' ImgResultadoTR is a clickable ToolStripButton rather than an image control, so it raises
    ''' Click events that a Handles clause can receive, and it can still show an Image through its
    ''' ToolStripItem properties.
    ''' </summary>
    Friend WithEvents ImgResultadoTR As System.Windows.Forms.ToolStripButton
    Friend WithEvents LblResultadoTR As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' cmdnewtr is a drop-down button, so handlers usually go on the menu items it opens rather
    ''' than on its own Click event.
    ''' </summary>
    Friend WithEvents cmdnewtr As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TrasladoLocalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrasladoASucursalesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimirListadoDeProductosTrasladosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' ToolStripButton1 is also a ToolStripDropDownButton, not a ToolStripButton, so the same cast
    ''' rule as ToolStripButton14 applies.
    ''' </summary>
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents EnLineaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SinConexiónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LblModoSuc As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tltest As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' LblMore is a ToolStripLabel while LblMore1 is a Label, so they belong to different
    ''' collections and one cannot stand in for the other by type.
    ''' </summary>
    Friend WithEvents LblMore As System.Windows.Forms.ToolStripLabel
    Friend WithEvents LblMore1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    ''' <summary>
    ''' cmborigena is the only ComboBox declared here, so any selection-change handling on this form
    ''' goes through this one field.
    ''' </summary>
    Friend WithEvents cmborigena As System.Windows.Forms.ComboBox
    Friend WithEvents lblpexiste As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip5 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnagrega As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Tledit1, tlkill1 and tlkill2 are plain ToolStripButton fields like btnagrega, and each
    ''' raises its own Click event independently of the others.
    ''' </summary>
    Friend WithEvents Tledit1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlkill1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlkill2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblactivo As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblexlocal As System.Windows.Forms.Label
    ''' <summary>
    ''' The lblex1 to lblex10 labels are ten separate fields rather than an array, so code that
    ''' updates them in order must name each one or look them up by name in a Controls collection.
    ''' </summary>
    Friend WithEvents lblex10 As System.Windows.Forms.Label
    Friend WithEvents lblex9 As System.Windows.Forms.Label
    Friend WithEvents lblex8 As System.Windows.Forms.Label
    Friend WithEvents lblex7 As System.Windows.Forms.Label
    Friend WithEvents lblex6 As System.Windows.Forms.Label
    Friend WithEvents lblex5 As System.Windows.Forms.Label
    Friend WithEvents lblex4 As System.Windows.Forms.Label
    Friend WithEvents lblex3 As System.Windows.Forms.Label
    Friend WithEvents lblex2 As System.Windows.Forms.Label
    Friend WithEvents lblex1 As System.Windows.Forms.Label
    Friend WithEvents tlseriales As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LblItems As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LblItemsTR As System.Windows.Forms.Label
    Friend WithEvents LblCostosTR As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LblQuantyTR As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label

    ''' <summary>
    ''' These Integer fields start at 0 until assigned, so a 0 read before the first assignment
    ''' cannot be told apart from a 0 that was stored on purpose.
    ''' </summary>
    Private Slrow1 As Integer  'Esta data primera 
    ''' <summary>
    ''' Because Slrow2 is Private, only code inside the Traslados class can read or set it, unlike
    ''' the Friend control fields above.
    ''' </summary>
    Private Slrow2 As Integer  'Esta data segunda 
    Private Slrow3 As Integer  'Esta data tercera
End Class
