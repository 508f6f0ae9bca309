' Declares one part of a Windows Forms form: the panel, button and label controls it holds as
' WithEvents fields, three private fields, a constructor and a Dispose override. The constructor
' runs InitializeComponent so the form is set up once New returns, and Dispose releases the
' components container before the base form.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports RestSharp

Imports MySql.Data.MySqlClient
Imports merchant.Helper

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PagoCtrl
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, and assigning a new control to a
    ''' field moves that binding to it.
    ''' </summary>
    Friend WithEvents pnlsaldoafav As System.Windows.Forms.Panel
    Friend WithEvents btnsaldo As System.Windows.Forms.Button
    Friend WithEvents lbltotalafavor As System.Windows.Forms.Label
    Friend WithEvents lblutilizado As System.Windows.Forms.Label
    Friend WithEvents pnlretenciones As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnrettax As System.Windows.Forms.Button
    Friend WithEvents lblreteniva As System.Windows.Forms.Label
    Friend WithEvents lblpm1 As System.Windows.Forms.Label
    Friend WithEvents lblpm2 As System.Windows.Forms.Label
    Friend WithEvents lblpm0 As System.Windows.Forms.Label
    Friend WithEvents pnlinternacional As System.Windows.Forms.Panel
    Friend WithEvents btninternacional As System.Windows.Forms.Button
    Friend WithEvents lblinternacional As System.Windows.Forms.Label
    Friend WithEvents lbldet_otrnacional As System.Windows.Forms.Label
    Friend WithEvents lbldet_internacional As System.Windows.Forms.Label
    Friend WithEvents lbldet_pmovil As System.Windows.Forms.Label
    Friend WithEvents lbldet_tdebit As System.Windows.Forms.Label
    Friend WithEvents lbldet_cheques As System.Windows.Forms.Label
    Friend WithEvents lbldet_especial As System.Windows.Forms.Label
    Friend WithEvents lbldet_tcredit As System.Windows.Forms.Label

    Dim sipalivvoscobro As Boolean = False
    ''' <summary>
    ''' Field initializers run before the constructor body, so this instance already exists when
    ''' InitializeComponent runs.
    ''' </summary>
    Dim esther As New Prod_listados
    ''' <summary>
    ''' A Byte holds 0 to 255 and starts at 0.
    ''' </summary>
    Dim SienlaceVpos As Byte

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the container throws.
        Try
            ' When disposing is False, the call comes from finalization, so the managed container
            ' is left alone; it is also skipped when it was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
