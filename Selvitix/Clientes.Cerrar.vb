' Lets the form be closed from its Salir menu item, and blocks any close attempt while cmdsalvar
' is still enabled by warning the user instead.
Imports MySql.Data.MySqlClient
Imports System.Resources
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports com.google.zxing
Imports com.google.zxing.common
Imports com.google.zxing.qrcode
Partial Public Class Clientes
    Inherits System.Windows.Forms.Form


    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        ' Close has already run FormClosing, so Dispose is only reached here when that handler
        ' allowed the close.
        If Me.cmdsalvar.Enabled = False Then
            Me.Dispose()
        End If

    End Sub

    Private Sub Cliente_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        If Me.cmdsalvar.Enabled = False Then
            e.Cancel = False
        Else
            MsgBox("¡No puede cerrar esta ventana hasta Finalizar las modificaciones!", MsgBoxStyle.Critical, "Clientes")
            ' Cancelling keeps the form open, so the Dispose in the menu handler is skipped too.
            e.Cancel = True
        End If


    End Sub


End Class
