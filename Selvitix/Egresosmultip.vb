' Partial form class that declares the form's working state fields, builds its controls in the
' constructor and releases its designer components on disposal.
Imports System.Data.OleDb
Imports System.Drawing.Imaging
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Egresosmultip
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' VB array bounds are inclusive, so this is 25 rows by 4 columns.
    ''' </summary>
    Dim SgenerisValues(,) As String = New String(24, 3) {}
    Dim Esther As Prod_listados = New Prod_listados
    Dim Quemuestro As Short = 0
    Dim MaintasaA As Double = 0
    Dim Slrow As Integer = 0
    Dim Sicajachica As Boolean = True
    Dim Sicajanormal As Boolean = True
    Dim Sivaloresacumulados As Boolean = True
    Dim Siretenciones As Boolean = True
    Dim Sibancos As Boolean = True
    Dim Sinodeterminado As Boolean = True
    Dim SiPagoMovil As Boolean = True
    ''' <summary>
    ''' Upper bound 25 gives 26 slots (0 to 25); DetalleSaldos below likewise has 8.
    ''' </summary>
    Dim saldoschange(25) As Double
    Dim DetalleSaldos(7) As String
    Private EspecificCaja As String = ""
    Private UbicacioneX As String = ""
    Private Superlock As Boolean
    Private SienlaceVpos As Byte

    ''' <summary>
    ''' InitializeComponent must run first so the controls exist before any other code touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            ' When disposing is False, managed components are left alone and only the base cleanup
            ' runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
