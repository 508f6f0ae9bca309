' Forwards a toolbar button click on this form to SalirToolStripMenuItem.
Imports MySql.Data.MySqlClient

Partial Public Class accservi
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripButton8_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton8.Click
        ' PerformClick raises the menu item's Click event, so its handlers run as if the user had
        ' chosen it.
        SalirToolStripMenuItem.PerformClick()
    End Sub
    Private Sub Txtfilt1_Click(sender As System.Object, e As System.EventArgs) Handles txtfilt1.Click

    End Sub

End Class
