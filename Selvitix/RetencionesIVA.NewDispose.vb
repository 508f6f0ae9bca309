' Part of a Windows Forms form that holds per-form document total fields starting at zero, builds
' its controls in the constructor, and frees designer components on disposal.
Imports TfhkaNet.IF.VE
Imports System.Security.Cryptography
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Data.SqlClient
Imports ZXing
Imports System.Web
Imports MySql.Data.MySqlClient


Partial Public Class RetencionesIVA
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Dim contar As Integer = 1
    Dim nvalroioiro As String = ""
    Dim TotalGlobalDoc As Double = 0
    Dim TotalExentoDoc As Double = 0
    Dim TotalPercibidoDoc As Double = 0
    Dim TotalBaseImpDoc As Double = 0
    Dim TotalTaxDoc As Double = 0
    Dim TotalRetenidoDoc As Double = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are freed only on an explicit Dispose call, not from the finalizer, and
            ' only when the designer created the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Being in Finally, base form cleanup still runs if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
