Partial Public Class PlantilladoSmart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The section being edited, for the move and mark menus: 0 headers, 1 items, 2 final.
    ''' </summary>
    Private Sub TabPage1_Enter(sender As Object, e As EventArgs) Handles TabPage1.Enter
        ndondeestoyHoy = 0
    End Sub

    Private Sub TabPage2_Enter(sender As Object, e As EventArgs) Handles TabPage2.Enter
        ndondeestoyHoy = 1
    End Sub

    Private Sub TabPage3_Enter(sender As Object, e As EventArgs) Handles TabPage3.Enter
        ndondeestoyHoy = 2
    End Sub

    Private Sub MarcarTodosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarcarTodosToolStripMenuItem.Click, DesmarcarTodosToolStripMenuItem.Click
        Dim Paneles() As Panel = {PHeaders, PItems, Pfinal}
        For Each control As Control In Paneles(ndondeestoyHoy).Controls
            If TypeOf control Is CheckBox Then CType(control, CheckBox).Checked = (sender Is MarcarTodosToolStripMenuItem)
        Next
    End Sub

    Private Sub NuDiditosNUmberDoc_ValueChanged(sender As Object, e As EventArgs) Handles nuDiditosNUmberDoc.ValueChanged
        ProcesosInternos()
    End Sub

End Class
