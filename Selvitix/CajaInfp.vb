Imports MySql.Data.MySqlClient
Imports System.Math
Imports System.IO.Ports
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CajaInfp

    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents on these Friend fields lets any part of this partial class attach handlers with
    ''' Handles clauses, and reassigning a field moves those handlers to the new instance. Despite
    ''' its name, this field holds a ToolStripDropDownButton, so clicking it opens a drop-down list
    ''' instead of acting as a plain button.
    ''' </summary>
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ImpresionNormalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImpresiónMinimaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EquipoFiscalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LblJ3 As System.Windows.Forms.Label
    Friend WithEvents LblJ2 As System.Windows.Forms.Label
    Friend WithEvents LblJ1 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tlstart As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlpausa As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlend As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Like ToolStripButton2, this is a drop-down button rather than a ToolStripButton, so it shows
    ''' a list of menu items instead of firing a single action.
    ''' </summary>
    Friend WithEvents tllock As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents DesbloquearMesasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DesbloquearBarrasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DesbloquearDeliveryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblidsesion As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents LblStatusSession As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    ''' <summary>
    ''' TlNew, like tlstart, tlpausa and tlend, is a plain ToolStripButton, so it acts on a single
    ''' Click.
    ''' </summary>
    Friend WithEvents TlNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DesbloquearQuickSaleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These are ToolStripComboBox items, not ComboBox controls. Code reaching the underlying
    ''' control or its events goes through their ComboBox property.
    ''' </summary>
    Friend WithEvents CmbEstation As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents CmbOperador As System.Windows.Forms.ToolStripComboBox
    ''' <summary>
    ''' Being a ToolStripLabel, this lives in a ToolStrip's Items collection, not in the form's
    ''' Controls collection, so searches through Controls will not reach it.
    ''' </summary>
    Friend WithEvents lblSessonActive As System.Windows.Forms.ToolStripLabel

    ''' <summary>
    ''' Class-level Dim and Private both declare private fields. All of these Integer fields start
    ''' at 0 on each new form instance until code assigns them.
    ''' </summary>
    Private cory, corx As Integer
    ''' <summary>
    ''' In VB, one As clause after several names gives each of them that type, so both maxItems and
    ''' ItemsImpresos are Integer.
    ''' </summary>
    Dim maxItems, ItemsImpresos As Integer
    ''' <summary>
    ''' Being Integer, this holds whole numbers only, so a fractional amount must be converted
    ''' before it is stored, and CInt rounds halves to the nearest even number.
    ''' </summary>
    Dim maximoTotal As Integer

End Class
