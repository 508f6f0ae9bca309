' Holds part of the Pagos form: private state fields, a constructor that builds the designer
' controls, and a Dispose override that releases the designer's component container before the
' base form cleans up.
Imports System.Data.SqlClient
Imports iTextSharp

Partial Friend Class Pagos
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim NotificarVenta As Boolean = False
    Dim Nlimit As Integer = 0
    Private ReadOnly Esther As New Prod_listados
    Private Sipalivvoscobro As Boolean = False
    Dim LaTipoMone As Integer = 0
    Dim Sieditar As Boolean = False
    Friend AlertadePagoPrevio As Byte = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer created none, so the check avoids a null
        ' call.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs whether disposing is true or false.
        MyBase.Dispose(disposing)
    End Sub

End Class
