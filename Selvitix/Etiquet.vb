' Declares the controls and the per-form working fields of a Windows Forms window, as one part of
' a partial class whose other parts build the layout and run the logic. Every control field is
' Friend WithEvents, so code anywhere in the assembly can reach it and methods in any part of this
' class can handle its events through Handles clauses. The class-level Dim fields after the
' controls are private state. It holds counters, flags, sizes and a text buffer that keep their
' values between calls on the same form instance. Two Double constants and the barcode drawer sit
' alongside that state.
Imports System.Text
Imports ZXing
Imports System.Drawing.Printing
Imports System.Web.Script.Serialization

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Etiquet
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The WithEvents controls through the end of this list take part in event wiring. Assigning a
    ''' new object to one of these fields detaches its Handles-bound methods from the old object and
    ''' attaches them to the new one.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AgregarClienteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AbrirPedidoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GuardarPedidoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The tab control owns both tab pages. Controls placed on a page are only visible while that
    ''' page is selected.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents lbldress As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtref As System.Windows.Forms.TextBox
    Friend WithEvents txtcode As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtdescribe As System.Windows.Forms.TextBox
    Friend WithEvents txtcant As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtprecio As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lbltotalA As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbcombo As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tlfix As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents list1 As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Grid control. Its rows and selection are read through its own properties, separate from the
    ''' list box and combo boxes above.
    ''' </summary>
    Friend WithEvents Db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblreserva As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblplantilla As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents cmbpre As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents VistaPreviaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtnameotrmone As System.Windows.Forms.TextBox
    Friend WithEvents chkl1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents chkfecha As System.Windows.Forms.CheckBox
    Friend WithEvents chkotrasmonedas As System.Windows.Forms.CheckBox
    Friend WithEvents txtli1 As System.Windows.Forms.ComboBox
    Friend WithEvents chkl2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkiva As System.Windows.Forms.CheckBox
    Friend WithEvents txtli2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbdateformar As System.Windows.Forms.ComboBox
    Friend WithEvents chkl3 As System.Windows.Forms.CheckBox
    Friend WithEvents txtprex As System.Windows.Forms.TextBox
    Friend WithEvents txtli3 As System.Windows.Forms.ComboBox
    Friend WithEvents chkcut As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' NumericUpDown values are Decimal and stay within each control's Minimum and Maximum. Code
    ''' storing them in the Integer or Short fields below needs a conversion.
    ''' </summary>
    Friend WithEvents NuLinea1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nu3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents nu2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TxtEmpresaActual As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PlantillasPredefinidasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LblPrecio5 As System.Windows.Forms.Label
    Friend WithEvents LblPrecio4 As System.Windows.Forms.Label
    Friend WithEvents LblPrecio3 As System.Windows.Forms.Label
    Friend WithEvents LblPrecio2 As System.Windows.Forms.Label
    Friend WithEvents lblpersonlize As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents tlmonec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblubicaplace As System.Windows.Forms.Label

    ''' <summary>
    ''' A class-level Dim is Private, so these fields are visible only within this class's own
    ''' parts, unlike the Friend controls. Each new form starts these Integer counters at 0.
    ''' </summary>
    Dim maxItems As Integer
    Dim ItemsImpresos As Integer
    Dim ItemsActuales As Integer
    Dim maximoTotal As Integer
    Dim PorActual As Integer
    Dim lineamaxima As Integer
    Dim linea As Integer
    ''' <summary>
    ''' Starts as False on every new form and keeps whatever value was last assigned until the form
    ''' is discarded.
    ''' </summary>
    Dim final As Boolean
    ''' <summary>
    ''' Integer defaulting to 0. Zero is also the first valid row index in a grid, so a stored 0
    ''' alone cannot tell "first row" apart from "never set".
    ''' </summary>
    Dim slrow As Integer
    ''' <summary>
    ''' Short holds -32768 to 32767. Assigning a larger value raises an OverflowException.
    ''' </summary>
    Dim UNO As Short
    ''' <summary>
    ''' String field that is Nothing until assigned. Appending to it or comparing it with = treats
    ''' Nothing as an empty string in Visual Basic.
    ''' </summary>
    Dim lprinterZdl As String
    ''' <summary>
    ''' Short values, so any width or height stored here is capped at 32767. Both start at 0.
    ''' </summary>
    Dim sizecodeW As Short
    Dim sizecodeH As Short
    ''' <summary>
    ''' Declared without New, so it stays Nothing until some method constructs a StringBuilder.
    ''' Calling Append or ToString on it before that throws a NullReferenceException.
    ''' </summary>
    Dim evenezuela As StringBuilder
    ''' <summary>
    ''' Const members are implicitly Shared and fixed at compile time. Every instance sees the same
    ''' two Double values, and they cannot be changed at run time.
    ''' </summary>
    Private Const Vcmts As Double = 37.795275591
    Private Const lettersize As Double = 207.87
    ''' <summary>
    ''' Integer fields starting at 0. Assigning a Double to them rounds to the nearest whole number
    ''' (halves go to the even neighbour) rather than truncating.
    ''' </summary>
    Dim Vwidth As Integer
    Dim Vheigh As Integer
    ''' <summary>
    ''' Draws the label's barcode (Code 39, Code 128, EAN-13 or QR) for every print routine.
    ''' </summary>
    Dim ax As New CodigosBarraAll
    ''' <summary>
    ''' Variante de etiqueta: con 3 o 7 no se leen la referencia ni el empaque del producto.
    ''' </summary>
    Dim Feature As Short

End Class
