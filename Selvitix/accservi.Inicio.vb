' Sets up a form whose exit menu item calls Close, which passes through the closing handler: while
' the shared flag TipTon is True, a warning is shown and closing is cancelled; otherwise the form
' disposes itself. On load it colours the label, places the form at (4,5), and titles three menu
' items with the currency values Mone, Monex1 and Monex2.
Partial Public Class accservi
    Inherits System.Windows.Forms.Form

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub
    Private Sub accservi_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If TipTon = True Then
            MsgBox("¡No puede cerrar, hasta finalizar la operación!", MsgBoxStyle.Exclamation, "Salir de funciones")
            e.Cancel = True
        Else
            e.Cancel = False
            Me.Dispose()
        End If
    End Sub
    Private Sub accservi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.lblacciones.BackColor = MyColorDordaBex
        LocalColumns()
        Me.Location = New Point(4, 5)
        Linkdeacciones("")
        mnudefine1.Text = "Cambiar a Moneda Principal " & Mone.ToString()
        mnudefine2.Text = "Cambiar a Moneda Secundaria " & Monex1.ToString()
        mnudefine3.Text = "Cambiar a Moneda Terciaria " & Monex2.ToString()
    End Sub
End Class
