' Declares the controls and private state of a Windows Forms form: toolstrip items, menu items, a
' grid, a panel of labels, and two date pickers, all as Friend WithEvents fields, plus a few
' Integer and Short fields. Because the control fields are WithEvents, any method of the class can
' subscribe to their events with a Handles clause. The fields also stay bound to those handlers
' when a new control instance is assigned. The numeric fields start at zero, as Visual Basic class
' fields do, until code assigns them. The control fields use fully qualified type names, so they
' do not depend on the Imports above.
Imports System.ComponentModel
Imports System.Net.Mail
Imports MySql.Data.MySqlClient
Imports System.Text
Imports System.Drawing.Drawing2D
Imports PresentationControls
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class invent
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend scope lets other code in the same assembly reach these controls, not only this form.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblTipoReporte As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' Reassigning this WithEvents field detaches handlers from the old grid and attaches them to
    ''' the new one.
    ''' </summary>
    Friend WithEvents DbEstadistics As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' These labels are plain Label fields, so any text shown in them is whatever code assigns at
    ''' run time.
    ''' </summary>
    Friend WithEvents lblutimafecha As System.Windows.Forms.Label
    Friend WithEvents LbltrasladosdesdeSuc As System.Windows.Forms.Label
    Friend WithEvents lblcostocopy As System.Windows.Forms.Label
    Friend WithEvents lblcostoponderado As System.Windows.Forms.Label
    Friend WithEvents lblinventinicial As System.Windows.Forms.Label
    Friend WithEvents lblpromingproduce As System.Windows.Forms.Label
    Friend WithEvents lblcostoinicial As System.Windows.Forms.Label
    Friend WithEvents lblpromcostcomp As System.Windows.Forms.Label
    Friend WithEvents lblprominvinicia As System.Windows.Forms.Label
    Friend WithEvents lblcostcomp As System.Windows.Forms.Label
    Friend WithEvents lblentradas As System.Windows.Forms.Label
    Friend WithEvents lblcantcomp As System.Windows.Forms.Label
    Friend WithEvents lblcostoentradas As System.Windows.Forms.Label
    Friend WithEvents lblcostoingproduce As System.Windows.Forms.Label
    Friend WithEvents lblpromentradas As System.Windows.Forms.Label
    Friend WithEvents lblcantingproduce As System.Windows.Forms.Label
    Friend WithEvents lblsalidas As System.Windows.Forms.Label
    Friend WithEvents lblpromproduce As System.Windows.Forms.Label
    Friend WithEvents lblprosalida As System.Windows.Forms.Label
    Friend WithEvents lblcostoproduce As System.Windows.Forms.Label
    Friend WithEvents lblajustado As System.Windows.Forms.Label
    Friend WithEvents lblcantproduce As System.Windows.Forms.Label
    Friend WithEvents lblcostoajustado As System.Windows.Forms.Label
    Friend WithEvents lblhoyentratotal As System.Windows.Forms.Label
    Friend WithEvents lblproajusta As System.Windows.Forms.Label
    Friend WithEvents lblhoyentra As System.Windows.Forms.Label
    Friend WithEvents lblcostosalidas As System.Windows.Forms.Label
    Friend WithEvents lblcostorealvendido As System.Windows.Forms.Label
    Friend WithEvents LbltrasladosaSuc As System.Windows.Forms.Label
    Friend WithEvents lblhoytotal As System.Windows.Forms.Label
    Friend WithEvents lblhoysale As System.Windows.Forms.Label
    Friend WithEvents TrasladoEntreClientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SoloEntradasYSalidasRealesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' The two pickers are independent controls, and nothing declared here keeps one date before
    ''' the other.
    ''' </summary>
    Friend WithEvents datePeriodoDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents datePeriodoHasta As System.Windows.Forms.DateTimePicker

    ''' <summary>
    ''' A class-level Dim declares a Private field; an Integer ranges from -2,147,483,648 to
    ''' 2,147,483,647 and starts at 0.
    ''' </summary>
    Dim Esnuevo As Integer
    Dim ItemsImpresos As Integer
    Dim maximoTotal As Integer
    Dim page1 As Integer

    Dim slrow As Integer
    ''' <summary>
    ''' Short fields hold only -32,768 to 32,767. With Visual Basic's default overflow checking,
    ''' assigning 40000 to one raises an OverflowException instead of wrapping.
    ''' </summary>
    Dim milote As Short
    Dim micombo As Short
    Dim mitayc As Short

End Class
