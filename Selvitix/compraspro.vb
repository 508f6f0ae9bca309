' Declares the controls and per-instance state of a Windows Forms form that is split across
' partial class files. The Friend WithEvents fields hold layout panels, labels, text boxes such as
' txtcosto and txtExpediente, toolbar items including a drop-down with Contado, Crédito and Todas
' entries, and the cmbDefinitionDeuda combo box. The private fields after them hold an array of
' doubles, two integer indexes, a Prod_listados reference and a set of Boolean flags, all shared
' by any code of the class that reads them.
Imports System.Math
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Drawing.Color
Imports MySql.Data.MySqlClient
Imports Selvitix.globales
Imports System.Drawing.Drawing2D
Imports iTextSharp.text
Imports iTextSharp.text.pdf
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class compraspro
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class attach to these controls' events through Handles
    ''' clauses, and assigning a new control to one of these fields moves those handlers to the new
    ''' instance.
    ''' </summary>
    Friend WithEvents TableLayoutPanel34 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel39 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label159 As System.Windows.Forms.Label
    Friend WithEvents txtcosto As System.Windows.Forms.TextBox
    Friend WithEvents MnuQuitarTaxCosto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents lblcostob As System.Windows.Forms.Label
    Friend WithEvents lblmoneoficial As System.Windows.Forms.Label
    Friend WithEvents Label123 As System.Windows.Forms.Label
    ''' <summary>
    ''' txttipo is a Label, not a TextBox, so it only displays text and takes no user input.
    ''' </summary>
    Friend WithEvents txttipo As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label134 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDropDownButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ContadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CréditoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TodasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblContadoCredito As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents linklabelbase As System.Windows.Forms.LinkLabel
    Friend WithEvents txtPLanillaImport As System.Windows.Forms.TextBox
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents txtExpediente As System.Windows.Forms.TextBox
    Friend WithEvents Label141 As System.Windows.Forms.Label
    Friend WithEvents TlSeePayWay As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbDefinitionDeuda As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' A class-level Dim makes these fields Private, and SUMASt stays Nothing until an array is
    ''' assigned or ReDim sizes it, so indexing it before then throws.
    ''' </summary>
    Dim SUMASt() As Double
    Dim slrow As Integer
    Dim slrow1 As Integer
    ''' <summary>
    ''' Each Boolean flag starts as False on every new form instance until the class sets it.
    ''' </summary>
    Private PrEdit As Boolean
    Private edondition As Boolean
    ''' <summary>
    ''' esther is Nothing until a Prod_listados instance is assigned to it.
    ''' </summary>
    Private esther As Prod_listados
    Private siloimporta As Boolean
    Private KeepLock As Boolean
    Private Indedicion As Boolean
    Private LimitarEdit As Boolean
    Private inAnonimusMode As Boolean
    Private PreAplicado As Boolean
    Private SiaplicaronUnaCompra As Boolean
    Private ExpePreciomenor As Boolean
    Private alertarFalla As Boolean
End Class
