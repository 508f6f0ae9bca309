' Declares the controls of the Produce Windows Forms window (a group of labels and a tab control
' with three pages) and three class-level integer fields.
Imports System.Data.OleDb
Imports Selvitix.ClsPrincipal
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Produce
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods in this class handle these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents lblotr1 As Label
    Friend WithEvents lblmoneyprod As Label
    Friend WithEvents lbltallais As Label
    Friend WithEvents lblcoloris As Label
    Friend WithEvents lblloteis As Label
    Friend WithEvents TabControl2 As TabControl
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents TabPage6 As TabPage
    Friend WithEvents TabPage7 As TabPage
    Friend WithEvents Label21 As Label
    Friend WithEvents Label25 As Label

    ''' <summary>
    ''' Dim at class level makes each a private field that starts at zero and keeps its value for as
    ''' long as the form instance lives.
    ''' </summary>
    Dim crear, slrow, slrow1 As Integer

End Class
