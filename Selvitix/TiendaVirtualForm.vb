Imports MySql.Data.MySqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TiendaVirtualForm
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each Friend WithEvents field below holds Nothing until a control is assigned to it, and
    ''' reading a member before then throws a NullReferenceException. In VB, assigning a new object
    ''' to a WithEvents field moves any Handles-bound handlers from the old object to the new one.
    ''' Friend access lets any code in the same assembly read or replace these controls.
    ''' </summary>
    Friend WithEvents txtobserva As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    ''' <summary>
    ''' A TabPage is shown only after it is added to a TabControl's TabPages collection, and
    ''' removing it from that collection hides it without disposing it.
    ''' </summary>
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents txtd0 As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents txtd1 As System.Windows.Forms.TextBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents txtd2 As System.Windows.Forms.TextBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    ''' <summary>
    ''' ToolStripButton raises Click, so a Handles tlcancel.Click clause binds only while this field
    ''' keeps its WithEvents modifier.
    ''' </summary>
    Friend WithEvents tlcancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlexample As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' TextBox Text is never Nothing, so code reading it sees an empty string when the user has
    ''' typed nothing.
    ''' </summary>
    Friend WithEvents txtsqlcosas As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    ''' <summary>
    ''' With no selection, a ComboBox reports SelectedIndex -1 and SelectedItem Nothing, so code
    ''' that reads cmbtipodeprecio has to handle that state.
    ''' </summary>
    Friend WithEvents cmbtipodeprecio As System.Windows.Forms.ComboBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents tlreplicar As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblsql4 As System.Windows.Forms.Label
    Friend WithEvents lblsql3 As System.Windows.Forms.Label
    Friend WithEvents lblsql2 As System.Windows.Forms.Label
    Friend WithEvents lblsql1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Assigning a new Image to a PictureBox does not dispose the previous image, so the caller
    ''' owns disposing any image it replaces.
    ''' </summary>
    Friend WithEvents pbmain As System.Windows.Forms.PictureBox
    Friend WithEvents lblstatusweb As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    ''' <summary>
    ''' LinkLabel raises LinkClicked with the clicked Link in its event arguments, which lets one
    ''' handler tell several link areas apart.
    ''' </summary>
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents pict4 As System.Windows.Forms.PictureBox
    Friend WithEvents lblstatusdeparta As System.Windows.Forms.Label
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents pict2 As System.Windows.Forms.PictureBox
    Friend WithEvents lblstatusprod As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents pict3 As System.Windows.Forms.PictureBox
    Friend WithEvents lblstatuspedidos As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtum As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents txtref As System.Windows.Forms.TextBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents txtgarantia As System.Windows.Forms.TextBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    ''' <summary>
    ''' Like the other ToolStripButton fields, this one only takes part in events while it is
    ''' assigned and its ToolStrip is shown on the form.
    ''' </summary>
    Friend WithEvents tlkillall As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents txtclasifica As System.Windows.Forms.TextBox
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents txtsubdepart As System.Windows.Forms.TextBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents txtmarca As System.Windows.Forms.TextBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents txtextras As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel6 As System.Windows.Forms.LinkLabel
    Friend WithEvents cmbmonedainweb As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    ''' <summary>
    ''' A TabControl with no pages reports SelectedIndex -1 and SelectedTab Nothing.
    ''' </summary>
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents Label114 As System.Windows.Forms.Label
    ''' <summary>
    ''' Txtprecio4.Text is a String, so any numeric use needs parsing, and parsing an empty or
    ''' non-numeric Text with Decimal.Parse throws where Decimal.TryParse returns False.
    ''' </summary>
    Friend WithEvents Txtprecio4 As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents TxtVendedorPedido As System.Windows.Forms.TextBox
    Friend WithEvents Label116 As System.Windows.Forms.Label

End Class
