' Declares the controls of the AjustesAll form and a few form-level fields, as one part of this
' partial class. Labels, a grid, two grid text columns, and two drop-down buttons with menu items
' are held as Friend WithEvents fields, so handler methods in the class can bind to them with
' Handles clauses. The Imports bring SqlClient and iTextSharp PDF types into scope for code in
' this file.
Imports System.Data.SqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AjustesAll
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents means that assigning a new control to one of these fields detaches the
    ''' Handles-bound handlers from the old control and attaches them to the new one; Friend makes
    ''' each field reachable from any code in the same assembly.
    ''' </summary>
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lbltentradas As System.Windows.Forms.Label
    Friend WithEvents lbltsalidas As System.Windows.Forms.Label
    Friend WithEvents lbltottalentradas As System.Windows.Forms.Label
    Friend WithEvents lbltotalsalidas As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lbllote As System.Windows.Forms.Label
    Friend WithEvents lbltotaltyc As System.Windows.Forms.Label
    Friend WithEvents lbltotallote As System.Windows.Forms.Label
    Friend WithEvents lblyavantantos As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton14 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ExportarListadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportarListadoYContenidoDeCadaAjusteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblex10 As System.Windows.Forms.Label
    Friend WithEvents lblex9 As System.Windows.Forms.Label
    Friend WithEvents lblex8 As System.Windows.Forms.Label
    Friend WithEvents lblex7 As System.Windows.Forms.Label
    Friend WithEvents lblex6 As System.Windows.Forms.Label
    Friend WithEvents lblex5 As System.Windows.Forms.Label
    Friend WithEvents lblexlocal As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents dbprepara As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LbltotalsalidasX As System.Windows.Forms.Label
    Friend WithEvents Lbltotalentradasx As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents tlimportar As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents MedianteListadoDeProductosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MedianteCódigoQRDeBalanzaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblPorcentualAjusteHecho As System.Windows.Forms.Label

#Region "Definiciones necesarias"
    ''' <summary>
    ''' Dim at class level declares Private instance fields; the Integer and Boolean ones start at 0
    ''' and False for each new form and keep their values for the life of that form instance.
    ''' </summary>
    Dim slrow1 As Integer
    Dim slrow2 As Integer
    Dim ItemsImpresos As Integer
    Dim maximoTotal As Integer
    Dim page1 As Integer
    Dim LOCAL_SUB As Boolean

    Dim informarviejaversion As Boolean

    ''' <summary>
    ''' Starts at 0.0 for each new form instance.
    ''' </summary>
    Dim yavantantos As Double
#End Region
End Class
