' Declares more control fields and private working state for the partial ventas form, which
' derives from the Windows Forms Form class. The controls sit in WithEvents fields, so any method
' with a Handles clause on one of them is wired to whichever control instance that field currently
' references. The private fields hold five Double values, an Integer and two Point values, each at
' its type default until assigned.
#Region "Imports"


Imports MySql.Data.MySqlClient
Imports System.Math
Imports System.Web
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Drawing.Printing
Imports System.Web.Script.Serialization

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ventas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Typed as a TextBox despite its Lbl prefix, so code using it works with TextBox members and
    ''' events rather than Label ones.
    ''' </summary>
    Friend WithEvents LblNcliente As System.Windows.Forms.TextBox
    Friend WithEvents IniciarPruebasDeRobotToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlPaqueteCombo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditarPrecioManualmenteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuConsult1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuConsult2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuConsult3 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' As with every WithEvents field here, assigning a new control detaches Handles-bound methods
    ''' from the old instance and attaches them to the new one; assigning Nothing leaves them
    ''' attached to no control.
    ''' </summary>
    Friend WithEvents TlQrctrlf6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FacturaciónATercerosImplementarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblidterceros As System.Windows.Forms.Label
    Friend WithEvents lblNombreTerceros As System.Windows.Forms.Label
    Friend WithEvents LblRifTerceros As System.Windows.Forms.Label
    Friend WithEvents lblFacturacaTercerosPro As System.Windows.Forms.Label
    Friend WithEvents PnlTerceros As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblb4T As System.Windows.Forms.Label
    Friend WithEvents lbli3T As System.Windows.Forms.Label
    Friend WithEvents lbli1T As System.Windows.Forms.Label
    Friend WithEvents lbli2T As System.Windows.Forms.Label
    Friend WithEvents lblexT As System.Windows.Forms.Label
    Friend WithEvents lblb3T As System.Windows.Forms.Label
    Friend WithEvents lblb2T As System.Windows.Forms.Label
    Friend WithEvents lblB1T As System.Windows.Forms.Label
    Friend WithEvents lblTotalTerceros As System.Windows.Forms.Label
    Friend WithEvents lblQtyPiezas As System.Windows.Forms.Label
    Friend WithEvents TlExpedientIMport As System.Windows.Forms.ToolStripButton
    Friend WithEvents IncluirDatosDeImportaciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblExpedienteIMport As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnubuscardeparta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblGastosReemb As System.Windows.Forms.Label


#Region "Variables"

    ''' <summary>
    ''' Double fields start at 0, so reading any of these five before assignment yields 0 rather
    ''' than an absent value.
    ''' </summary>
    Private IPrecio1 As Double
    Private IPrecio2 As Double
    Private IPrecio3 As Double
    Private IPrecio4 As Double
    Private IPrecio5 As Double
    Private Slrow As Integer

    ''' <summary>
    ''' Point is a structure, so these fields hold copies: both are (0,0) until assigned, and later
    ''' moving a control does not change a value already stored here.
    ''' </summary>
    Private posicionInicialRaton As System.Drawing.Point    ' Posición inicial del ratón
    Private posicionInicialLabel As System.Drawing.Point    ' Posición inicial del label

#End Region


End Class
