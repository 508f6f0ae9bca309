' Closes this form from either a toolbar button or the Salir menu item.
Partial Public Class PagoProveedores
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripButton12_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton12.Click
        ' Routes the button through the menu item's handler, so both controls share one closing
        ' path.
        Me.SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub SalirToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub

End Class
