' Blocks closing the payment form while the DbPagos grid still has rows; otherwise it lets the
' close go ahead and disposes the form.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Net.NetworkInformation
Partial Public Class PagoCtrlNew
    Inherits System.Windows.Forms.Form

    Private Sub PagoCtrlNew_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If DbPagos.RowCount > 0 Then
            MsgBox("¡No puede cerrar mientras tenga pagos en proceso!", MsgBoxStyle.Exclamation, "Salir del Programa")
            ' Cancelling the event keeps the form and its pending rows open.
            e.Cancel = True
        Else
            e.Cancel = False
            Me.Dispose()
        End If
    End Sub
End Class
