Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.ComponentModel
Imports Microsoft.VisualBasic.FileIO.FileSystem 'para mover archivo
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.FileIO
Imports System.Web.Script.Serialization

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class scanpalm
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents lblrescnt As ToolStripLabel
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator13 As ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As ToolStripLabel
    Friend WithEvents lbltotalres1 As ToolStripLabel
    Friend WithEvents lblresultar As ToolStripLabel
    Friend WithEvents db1 As DataGridView
    Friend WithEvents db2 As DataGridView
    Friend WithEvents dbresult As DataGridView
    Friend WithEvents lbltexisrest As ToolStripLabel
    Friend WithEvents ToolStripLabel2 As ToolStripLabel
    Friend WithEvents ToolStripButton4 As ToolStripButton
    Friend WithEvents lblnfilet As Label
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents dbhistorico As DataGridView
    Friend WithEvents TableLayoutPanel7 As TableLayoutPanel
    Friend WithEvents ToolStrip3 As ToolStrip
    Friend WithEvents ToolStripLabel4 As ToolStripLabel
    Friend WithEvents lblnamehist As ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents tlmostrarhis As ToolStripButton
    Friend WithEvents EliminarLosArchivosDeRecolectaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator

    ''' <summary>
    ''' These fields are per form instance, not Shared, so each open copy of the screen keeps its
    ''' own state. Integer and Short fields start at 0, Boolean at False and TempRuta at Nothing. A
    ''' value of 0 therefore cannot by itself show that a coordinate, index or count was never set.
    ''' </summary>
    Private cory As Integer 'coordenada del item
    Private corx As Integer
    Private itemsActuales As Integer 'sirve para calcular cuantos itemsdevo meter por tienda
    Private maxItems As Integer 'maximo indice del listbox, equivalente a total de registros
    Private ItemsImpresos As Integer 'numero de items ya impresos
    Private maximoTotal As Integer 'guarda el numero de items a mandar a imprimir ya sea de la pistoleada o de la tienda
End Class
