' Declares part of a designer-generated Windows Forms form: control fields plus four private
' integer fields, with the MySQL client namespace imported.
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class OrdenC
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents pnlcredit As System.Windows.Forms.Panel
    Friend WithEvents nudays As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents CmbUni As ComboBox
    Friend WithEvents TlEditProd As ToolStripButton

    ''' <summary>
    ''' Integer fields start at zero until assigned.
    ''' </summary>
    Private EsMuyNuevo As Integer
    Private slrow As Integer
    Private imaxlejos As Integer
    Private nclaseexport As Integer
End Class
