Imports System.Math
Imports MySql.Data.MySqlClient
Imports MySql.Data.Common
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Emisiones
	Inherits System.Windows.Forms.Form

	'Requerido por el Diseñador de Windows Forms
	Private components As System.ComponentModel.IContainer

	Friend WithEvents lblE1T As Label
	Friend WithEvents lblE2T As Label
	Friend WithEvents lblaexT As Label
	Friend WithEvents lbla3T As Label
	Friend WithEvents lbla2T As Label
	Friend WithEvents lbla1T As Label
	Friend WithEvents lblTotalVentaTerceros As Label
	Friend WithEvents LblNombreTerceros As Label
	Friend WithEvents LblRifTerceros As Label
	Friend WithEvents lblidterceros As Label
	Friend WithEvents lblQtyPiezas As Label
	Friend WithEvents tlpdf As ToolStripButton
	Friend WithEvents tlxml As ToolStripButton
	Friend WithEvents lblGastosReemb As Label
	Friend WithEvents lblGastosReembA As Label

	''' <summary>
	''' Class-level Dim fields are Private and start at 0. Zero is also a valid DataGridView row
	''' index, so an unset value cannot be told apart from the first row.
	''' </summary>
	Dim Slrow1 As Integer
	Dim Slrow2 As Integer
	Dim Slrow3 As Integer
	''' <summary>
	''' Starts as False until assigned.
	''' </summary>
	Dim MultiplesVendedores As Boolean
	''' <summary>
	''' The payment-medium lists (categories of the refund's payments).
	''' </summary>
	Dim Esther As New Prod_listados
	''' <summary>
	''' Starts at 0 until assigned, so 0 is what a read sees if nothing has been stored.
	''' </summary>
	Dim MotivoNota As Integer
	''' <summary>
	''' Starts as False, so any display that depends on this flag stays off until it is set.
	''' </summary>
	Dim MostrarReconvertido As Boolean
	''' <summary>
	''' The payment slots of the document (as AutoPagoPedido sizes them). Double is binary floating
	''' point, so sums can carry tiny errors; round amounts before comparing or displaying them.
	''' </summary>
	Dim ElValorMontosDBL(14) As Double
	''' <summary>
	''' The detail text of each payment slot.
	''' </summary>
	Dim ElValorPagoDetallesSTR(14) As String
	''' <summary>
	''' A Byte holds only 0 to 255 and starts at 0. Under VB's default overflow checking, assigning
	''' a value outside that range, such as 256 or -1, throws OverflowException.
	''' </summary>
	Dim MetodoFacturaUNooDos As Byte
End Class
