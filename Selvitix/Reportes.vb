' Holds the designer-side declarations of a report form: its toolbar buttons, menu items, panels
' and labels as event-bound fields, plus a few private state fields. The constructor builds the
' controls, and the Dispose override releases the form's component container before disposing the
' base form.
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports System.Data.OleDb
Imports PrtFiscal_DevPrSeInst
Imports System.Math
Imports System.String
Imports ZXing
Imports System.Web.HttpUtility

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Reportes
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, and assigning a new control to a
    ''' field moves those handlers to it.
    ''' </summary>
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbltitulo As System.Windows.Forms.Label
    Friend WithEvents tlexportar As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents VToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VistaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IconosPequeñosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlrestar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbldondel As System.Windows.Forms.Label

    Private Slrow As Integer
    Private Istodaymismo As Boolean = False
    ''' <summary>
    ''' Field initializers run before the rest of the constructor, so this object exists before
    ''' InitializeComponent is called.
    ''' </summary>
    Private Aloma As New ReportsAll
    Friend Yumanyitemp As String = ""
    Private DondeRespondo As Byte = 0 '0='no selecciono ninguno 
    '1=se selecciono en grid normal, 3= en grid de agrupacion/columna/fila

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The components container may be Nothing, and disposing is False on the finalizer
            ' path, where managed objects must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Being in Finally, this base cleanup still runs if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
