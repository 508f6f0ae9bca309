' Declares the controls and form-level state of a Windows Forms window that edits a customer-style
' record: text boxes, check boxes, a data grid, tabs, toolbars, menus and many labels. Every
' control field is declared WithEvents, so handlers written with Handles clauses attach to
' whichever instance the field holds, and assigning a new instance moves those handlers to it. The
' class is Partial and inherits Form, so these fields are shared with every other part of the same
' class. The eight integers, the string and the flag at the end are plain private fields with the
' language's default values until something assigns them.
Imports MySql.Data.MySqlClient
Imports System.Data.DataTable
Imports System.Math
Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Clientes
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents on a field means the event wiring follows the field: assigning a new control to
    ''' it unhooks the old one's Handles methods and hooks the new one's.
    ''' </summary>
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents SalirToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents txtnombre As TextBox
    Friend WithEvents Txtsearch As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents txtdir As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txttel As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtemail As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtobserva As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents chkvendei As CheckBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txtidvende As TextBox
    Friend WithEvents txtlimite As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents chkstatus As CheckBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripProgressBar1 As ToolStripProgressBar
    Friend WithEvents txtvenden As TextBox
    Friend WithEvents btnvende As Button
    Friend WithEvents lblinforma As Label
    ''' <summary>
    ''' This grid is the only DataGridView declared here, so any tabular display on the form goes
    ''' through it.
    ''' </summary>
    Friend WithEvents DbFact As DataGridView
    Friend WithEvents btngrupo As Button
    Friend WithEvents Label16 As Label
    Friend WithEvents txtidgrupo As TextBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents BuscarPorListadosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents ToolStripButton2 As ToolStripButton
    Friend WithEvents ToolStripButton3 As ToolStripButton
    Friend WithEvents ToolStripButton4 As ToolStripButton
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents ToolStripButton7 As ToolStripButton
    Friend WithEvents tlndb As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents Label15 As Label
    ''' <summary>
    ''' One TabControl holds the three declared TabPage fields.
    ''' </summary>
    Friend WithEvents tab2 As TabControl
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label17 As Label
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents cmbmoving As ComboBox
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents Label20 As Label
    Friend WithEvents Label19 As Label
    ''' <summary>
    ''' Only one DateTimePicker is declared, alongside the combo box and two radio buttons in the
    ''' same group of fields.
    ''' </summary>
    Friend WithEvents date2 As DateTimePicker
    Friend WithEvents ToolStripSeparator23 As ToolStripSeparator
    Friend WithEvents CmdExport As ToolStripButton
    Friend WithEvents TLImprimir As ToolStripButton
    Friend WithEvents ToolStripSeparator21 As ToolStripSeparator
    Friend WithEvents Lblmonedafct As Label
    Friend WithEvents MesActualToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MesAnteriorToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SemestreActualToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AñoActualToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tlseepayway As ToolStripButton
    Friend WithEvents HoyToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EstaSemanaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label21 As Label
    Friend WithEvents lblMOnedaApartado As Label
    Friend WithEvents FuncionesAvanzadasToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AjustarCuentasPorCobrarSegúnMonedaDefinidaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PermitirEditarDeudasManualmenteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TlAjustDeuda As ToolStripButton
    Friend WithEvents TlSeeDocumentos As ToolStripButton
    Friend WithEvents TableLayoutPanel11 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents Panel9 As Panel
    Friend WithEvents TableLayoutPanel12 As TableLayoutPanel
    Friend WithEvents Label50 As Label
    Friend WithEvents Label55 As Label
    ''' <summary>
    ''' Several totals labels have a second field whose name ends in Clon, so each shown value has
    ''' two separate Label objects that must be set independently.
    ''' </summary>
    Friend WithEvents LblTotalDeudaApartN As Label
    Friend WithEvents LblTsaldoApartadoN As Label
    Friend WithEvents Label62 As Label
    Friend WithEvents LblPagadoApartN As Label
    Friend WithEvents TableLayoutPanel13 As TableLayoutPanel
    Friend WithEvents LblI3 As Label
    Friend WithEvents Lbli2 As Label
    Friend WithEvents lblTotalarticulos As Label
    Friend WithEvents lbldocstotalClon As Label
    Friend WithEvents lblpagadoinfClon As Label
    Friend WithEvents lblsaldoinfClon As Label
    Friend WithEvents LblTotalDeudaApartNClon As Label
    Friend WithEvents LblPagadoApartNClon As Label
    Friend WithEvents LblTsaldoApartadoNClon As Label
    ''' <summary>
    ''' A drop-down button whose items are the two menu items declared right after it.
    ''' </summary>
    Friend WithEvents TlFiniquitar As ToolStripDropDownButton
    Friend WithEvents FacturarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NotaDeEntregaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TlRedefineApartado As ToolStripButton
    Friend WithEvents lblmonedaNTE As Label
    Friend WithEvents TlCambirTasaDivisa As ToolStripButton
    ''' <summary>
    ''' This is a ToolStripLabel rather than a Label, so it sits inside a ToolStrip and is not
    ''' placed on a panel.
    ''' </summary>
    Friend WithEvents LblTasaCambioDeuda As ToolStripLabel
    Friend WithEvents TlPrintHis As ToolStripButton
    Friend WithEvents ToolStripSeparator13 As ToolStripSeparator
    Friend WithEvents RestaurarLasCuentasPorCobrarAlOriginalDeLosDocumentosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents lblClonCliente As Label
    Friend WithEvents ToolStripDropDownButton2 As ToolStripDropDownButton
    Friend WithEvents PorCobrarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CobradosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents lblTitulDoc As Label

    ''' <summary>
    ''' The single As Integer applies to all eight names, so every one of them, Esnuevo included, is
    ''' an Integer starting at 0 rather than a Boolean.
    ''' </summary>
    Dim Esnuevo, ItemsImpresos, maximoTotal, page1, Toacc, slrow, slrow1, slrow2 As Integer
    ''' <summary>
    ''' Holds Nothing until assigned, so code reading it before assignment must allow for that.
    ''' </summary>
    Dim ListadoUno As String
    ''' <summary>
    ''' A Boolean field starts False.
    ''' </summary>
    Dim modiavanced As Boolean
    'VARIABLE CORRESPONDIENTE A VER SI EL CONTENIDO FUE CAMBIADO O NO
End Class
