Imports MySql.Data.MySqlClient
Imports com.google.zxing
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AutoPagoPedido
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' BtnFacturar is declared WithEvents, so a method with a Handles BtnFacturar.Click clause is
    ''' attached to whatever Button the field holds. Assigning a different Button to the field moves
    ''' those handlers to the new instance and detaches them from the old one.
    ''' </summary>
    Friend WithEvents BtnFacturar As System.Windows.Forms.Button
    ''' <summary>
    ''' TblCustomers is a TableLayoutPanel, so the child controls placed in it get their position
    ''' and size from its row and column styles, not from their own Location.
    ''' </summary>
    Friend WithEvents TblCustomers As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblComantario As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' Friend access makes these controls reachable from any code in the same assembly, not only
    ''' from this form, so other forms can change them directly.
    ''' </summary>
    Friend WithEvents TlNUmPad As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BtnBUscar As System.Windows.Forms.Button
    Friend WithEvents BtnDelete As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BtnJ As System.Windows.Forms.Button
    Friend WithEvents BtnP As System.Windows.Forms.Button
    Friend WithEvents BtnG As System.Windows.Forms.Button
    Friend WithEvents BtnE As System.Windows.Forms.Button
    Friend WithEvents BtnV As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' The digit buttons are separate fields. A handler shared by all of them must list each one in
    ''' its Handles clause, and the field for seven is named nbtn7, not btn7.
    ''' </summary>
    Friend WithEvents btn0 As System.Windows.Forms.Button
    Friend WithEvents btn3 As System.Windows.Forms.Button
    Friend WithEvents btn2 As System.Windows.Forms.Button
    Friend WithEvents btn1 As System.Windows.Forms.Button
    Friend WithEvents btn6 As System.Windows.Forms.Button
    Friend WithEvents btn5 As System.Windows.Forms.Button
    Friend WithEvents btn4 As System.Windows.Forms.Button
    Friend WithEvents btn9 As System.Windows.Forms.Button
    Friend WithEvents btn8 As System.Windows.Forms.Button
    Friend WithEvents nbtn7 As System.Windows.Forms.Button
    Friend WithEvents lbladd As System.Windows.Forms.Label
    ''' <summary>
    ''' Pb1 and pbsublime are PictureBox controls. Each shows whatever Image is assigned to it, and
    ''' an empty one draws only its background.
    ''' </summary>
    Friend WithEvents Pb1 As System.Windows.Forms.PictureBox
    Friend WithEvents pbsublime As System.Windows.Forms.PictureBox
    Friend WithEvents lblruta As System.Windows.Forms.Label
    Friend WithEvents lblOopciones As System.Windows.Forms.Label
    Friend WithEvents lblDesign As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel18 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblCodeSelect As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel19 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' A Label holds only a String in Text, so a number shown here must be parsed before it is used
    ''' in a sum. Parsing follows the current culture: with a comma decimal separator, "12,50" reads
    ''' as 12.5, but with a point separator the same text gives a different value or fails.
    ''' </summary>
    Friend WithEvents lblPayfinalDiv As System.Windows.Forms.Label
    Friend WithEvents lblPayFinal As System.Windows.Forms.Label
    Friend WithEvents lblManda As System.Windows.Forms.Label
    ''' <summary>
    ''' db1 is a DataGridView. Column6 is a DataGridViewTextBoxColumn, so its cells are edited as
    ''' plain text and any number read from them must be converted first.
    ''' </summary>
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbltipe1 As System.Windows.Forms.Label
    Friend WithEvents lblDefineQty As System.Windows.Forms.Label
    Friend WithEvents lblGarantia As System.Windows.Forms.Label
    Friend WithEvents lbldepartament As System.Windows.Forms.Label
    Friend WithEvents lblsubdep As System.Windows.Forms.Label
    Friend WithEvents lblextrax As System.Windows.Forms.Label
    Friend WithEvents lblubica As System.Windows.Forms.Label
    Friend WithEvents lblexiste As System.Windows.Forms.Label
    Friend WithEvents lblseriales As System.Windows.Forms.Label
    Friend WithEvents lblden As System.Windows.Forms.Label
    Friend WithEvents lblfind8 As System.Windows.Forms.Label
    Friend WithEvents lblfind9 As System.Windows.Forms.Label
    Friend WithEvents lblotracambia As System.Windows.Forms.Label
    Friend WithEvents lblcostos As System.Windows.Forms.Label
    ''' <summary>
    ''' txtprecio is a Label, so the shopper cannot edit the price shown in it.
    ''' </summary>
    Friend WithEvents txtprecio As System.Windows.Forms.Label
    Friend WithEvents lblqtyempaque As System.Windows.Forms.Label
    Friend WithEvents lblutcode As System.Windows.Forms.Label
    ''' <summary>
    ''' cmbEmpaque is a Label, not a ComboBox. It has no item list or selection to read.
    ''' </summary>
    Friend WithEvents cmbEmpaque As System.Windows.Forms.Label
    Friend WithEvents lblcom_prod As System.Windows.Forms.Label
    Friend WithEvents lblcolores As System.Windows.Forms.Label
    Friend WithEvents lblelcolor As System.Windows.Forms.Label
    Friend WithEvents lbllatalla As System.Windows.Forms.Label
    Friend WithEvents lblfechalote As System.Windows.Forms.Label
    Friend WithEvents lblnlote As System.Windows.Forms.Label
    Friend WithEvents lbltallas As System.Windows.Forms.Label
    Friend WithEvents lbllote As System.Windows.Forms.Label
    Friend WithEvents lblLimitarPrecio As System.Windows.Forms.Label
    Friend WithEvents lblPedido As System.Windows.Forms.Label
    ''' <summary>
    ''' lblTotalVenta, lblSubTotal and the other amount labels below are Labels, so any figure they
    ''' show is held as text, with the same parsing rule as above.
    ''' </summary>
    Friend WithEvents lblTotalVenta As System.Windows.Forms.Label
    Friend WithEvents lblIgtf As System.Windows.Forms.Label
    Friend WithEvents lblb4 As System.Windows.Forms.Label
    Friend WithEvents lbli3 As System.Windows.Forms.Label
    Friend WithEvents lbli1 As System.Windows.Forms.Label
    Friend WithEvents lbli2 As System.Windows.Forms.Label
    Friend WithEvents lblex As System.Windows.Forms.Label
    Friend WithEvents lblb3 As System.Windows.Forms.Label
    Friend WithEvents lblb2 As System.Windows.Forms.Label
    Friend WithEvents lblb1 As System.Windows.Forms.Label
    Friend WithEvents lblSubTotal As System.Windows.Forms.Label
    ''' <summary>
    ''' TlMenos, tlMas and TlAdd are Buttons. While a Button is disabled its Click handlers do not
    ''' run.
    ''' </summary>
    Friend WithEvents TlMenos As System.Windows.Forms.Button
    Friend WithEvents tlMas As System.Windows.Forms.Button
    Friend WithEvents TlAdd As System.Windows.Forms.Button
    Friend WithEvents TableAllP As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel16 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblCustomer As System.Windows.Forms.Label
    Friend WithEvents lblDescartar As System.Windows.Forms.Label
    Friend WithEvents lblPagar As System.Windows.Forms.Label
    Friend WithEvents lblBusqueda As System.Windows.Forms.Label
    Friend WithEvents lblCountIn As System.Windows.Forms.Label
    ''' <summary>
    ''' TblPagos is a TableLayoutPanel, so hiding it also hides every control placed in its cells.
    ''' </summary>
    Friend WithEvents TblPagos As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LblPagadoE As System.Windows.Forms.Label
    Friend WithEvents LblFaltaE As System.Windows.Forms.Label
    Friend WithEvents LblPagadoEDIV As System.Windows.Forms.Label
    Friend WithEvents LblFaltaEDIV As System.Windows.Forms.Label
    Friend WithEvents BtnAddMedios As System.Windows.Forms.Button
    ''' <summary>
    ''' DbPagos is a second grid, separate from db1. Rows added to one do not appear in the other.
    ''' </summary>
    Friend WithEvents DbPagos As System.Windows.Forms.DataGridView
    Friend WithEvents LblPagadoDev As System.Windows.Forms.Label
    Friend WithEvents LblFalta As System.Windows.Forms.Label
    Friend WithEvents lblpgo As System.Windows.Forms.Label
    ''' <summary>
    ''' Plock is a Panel. Setting its Visible or Enabled to False affects every control placed
    ''' inside it, because child controls follow their container.
    ''' </summary>
    Friend WithEvents Plock As System.Windows.Forms.Panel
    Friend WithEvents lbllinka As System.Windows.Forms.Label
    Friend WithEvents LblContribuyente As System.Windows.Forms.Label
    Friend WithEvents LblIdentifica As System.Windows.Forms.Label
    Friend WithEvents LblJuridico As System.Windows.Forms.Label
    Friend WithEvents lblCliente As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnCrearNUevo As System.Windows.Forms.Button
    Friend WithEvents lblResoluc As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblTasaCool As System.Windows.Forms.Label
    Friend WithEvents lblporser As System.Windows.Forms.Label
    Friend WithEvents Lblprd As System.Windows.Forms.Label
    Friend WithEvents lblBuscaFacil As System.Windows.Forms.Label

    ''' <summary>
    ''' The five price fields are Doubles that start at 0.0. Double is binary floating point, so
    ''' amounts such as 0.1 are not stored exactly: 0.1 + 0.2 gives 0.30000000000000004, not 0.3. A
    ''' total compared with = can therefore miss by a tiny fraction where Decimal would match.
    ''' </summary>
    Dim IPrecio1 As Double
    Dim IPrecio2 As Double
    Dim IPrecio3 As Double
    Dim IPrecio4 As Double
    Dim IPrecio5 As Double

    ''' <summary>
    ''' isEdit starts as False, so edit mode is off until it is set.
    ''' </summary>
    Dim isEdit As Boolean
    ''' <summary>
    ''' This is a Byte like MonedaAlgoritmo, so it is limited to 0 to 255 and starts at 0.
    ''' </summary>
    Dim MetodoFacturaUNooDos As Byte

    ''' <summary>
    ''' Both counters start at 0 before anything is stored in them.
    ''' </summary>
    Dim ficha1 As Integer
    ''' <summary>
    ''' fichaMaxItems is an Integer, which holds values up to 2,147,483,647. Visual Basic checks
    ''' integer overflow by default, so adding past that limit throws OverflowException rather than
    ''' wrapping to a negative number.
    ''' </summary>
    Dim fichaMaxItems As Integer

End Class
