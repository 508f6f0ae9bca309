' Declares part of a Windows Forms form: a label, a toolbar button and a grid, plus integer and
' Boolean fields that stay with each form instance.
Imports Selvitix.BusinessCliProErzep
Imports System.ComponentModel
Imports Selvitix.ModuloCliente
Imports Selvitix.Garbenor
Imports MySql.Data.MySqlClient
Imports System.Math
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RetencionesIVA
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods in other parts of this partial class handle these controls' events
    ''' through Handles clauses.
    ''' </summary>
    Friend WithEvents lblTotalDoc As System.Windows.Forms.Label
    Friend WithEvents TlAnular As System.Windows.Forms.ToolStripButton
    Friend WithEvents dbprint As System.Windows.Forms.DataGridView

    Dim slrow As Integer
    Dim slrow1 As Integer
    Dim slrow2 As Integer
    Dim Mofica_aqui As Boolean
End Class
