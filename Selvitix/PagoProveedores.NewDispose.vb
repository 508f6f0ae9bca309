' Declares the form's state flags, builds its controls on construction, and releases designer
' components before the base form is disposed.
Imports MySql.Data.MySqlClient
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports System.ComponentModel

Partial Public Class PagoProveedores
    Inherits System.Windows.Forms.Form

    Private Esther As New Prod_listados

    Dim NewpgoInProceso As Boolean = False
    Dim BloqueoporDocDatos As Boolean = False
    Dim nCondicionPay As Byte = 1

    Private AquiHUboUnaNcdConvertida As Boolean = False
    Private isResizing As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is disposed even if releasing components throws.
        Try
            ' Managed components are released only on explicit disposal, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms

End Class
