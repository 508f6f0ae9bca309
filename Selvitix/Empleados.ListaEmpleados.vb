' Lists employees in a grid and lets the user open one, and links each checkbox to its numeric
' field. A double-click or Enter on the grid calls laccion1, which loads the employee in row Slrow
' with FindEmploy and switches to the second tab. Slrow is shared state that the KeyUp handler
' updates with the current row index. Each checkbox enables its numeric field, and unchecking it
' disables the field and resets it to 0.
Partial Public Class Empleados
    Inherits System.Windows.Forms.Form

    Private Sub db1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.DoubleClick
        ' An empty grid has no row to read, so the handler stops here.
        If db1.Rows.Count = 0 Then Exit Sub
        laccion1()
    End Sub

    Private Sub db1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyUp
        If db1.Rows.Count = 0 Then Exit Sub
        ' Records the row reached by keyboard navigation so laccion1 opens that row.
        Slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles db1.KeyPress
        ' Chr(13) is the Enter key.
        If e.KeyChar = Chr(13) Then
            If db1.Rows.Count = 0 Then Exit Sub
            laccion1()
        End If
    End Sub
    Private Sub laccion1()
        ' No employee is opened while the save button is enabled or while the status reads
        ' "Preparando Recibo".
        If tlsalvar.Enabled = True Then Exit Sub
        If lblestado.Text = "Preparando Recibo" Then
            Exit Sub
        End If
        ' The value in column 0 of row Slrow is the key passed to FindEmploy.
        FindEmploy(db1.Item(0, Slrow).Value)
        TabControl1.SelectTab(1)
    End Sub

    Private Sub che3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkdiasfer.CheckedChanged
        If chkdiasfer.CheckState = CheckState.Checked Then
            ndiasferi.Enabled = True
        Else
            ndiasferi.Enabled = False
            ' Resetting to 0 means a disabled field leaves no earlier count behind.
            ndiasferi.Value = 0
        End If
    End Sub

    Private Sub che4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkdiasbonoa.CheckedChanged
        If chkdiasbonoa.CheckState = CheckState.Checked Then
            ndiasbonoA.Enabled = True
        Else
            ndiasbonoA.Enabled = False
            ndiasbonoA.Value = 0
        End If
    End Sub

    Private Sub che5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkhorasbonoa.CheckedChanged
        If chkhorasbonoa.CheckState = CheckState.Checked Then
            nhorasbonoA.Enabled = True
        Else
            nhorasbonoA.Enabled = False
            nhorasbonoA.Value = 0
        End If
    End Sub

    Private Sub chk7_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkdiasfalta.CheckedChanged
        If chkdiasfalta.CheckState = CheckState.Checked Then
            ndiasfaltados.Enabled = True
        Else
            ndiasfaltados.Enabled = False
            ndiasfaltados.Value = 0
        End If
    End Sub
    Private Sub chk8_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkhorasfalta.CheckedChanged
        If chkhorasfalta.CheckState = CheckState.Checked Then
            nhorasfaltadas.Enabled = True
        Else
            nhorasfaltadas.Enabled = False
            nhorasfaltadas.Value = 0
        End If
    End Sub

End Class
