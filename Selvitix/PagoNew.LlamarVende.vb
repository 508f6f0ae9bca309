' Loads sellers from the vendedores table into the combo box, using the shared connection, command
' and adapter and closing the connection on both success and failure. The button raises the menu
' item's click, so both run FacturarLegal(0).
Partial Public Class PagoNew
    Inherits System.Windows.Forms.Form

    Private Sub Llamarvende()
        ' If the connection fails, the method returns silently and the combo box keeps its old
        ' items.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return
        End If

        ' Cargar vendedores
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "Select vidvende, vnombre from vendedores"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            ' Items are cleared before the row count is checked, so an empty table leaves the
            ' combo box empty rather than stale.
            cmbvende.Items.Clear()
            If MyData.Rows.Count > 0 Then
                cmbvende.Items.Clear()
                For i = 0 To MyData.Rows.Count - 1
                    ' Each row becomes one string joining id and name with a hyphen, so id 3 with
                    ' name "Norte" gives "3-Norte".
                    cmbvende.Items.Add(MyData.Rows(i).Item("vidvende").ToString & "-" & MyData.Rows(i).Item("vnombre").ToString)
                Next
            End If
            CN_Close(CoN)
        Catch ex As Exception
            ' The error is shown to the user, and the connection still closes.
            CN_Close(CoN)
            MsgBox("No se pudieron cargar los vendedores: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        FacturarToolStripMenuItem.PerformClick()
    End Sub

    Private Sub FacturarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FacturarToolStripMenuItem.Click
        FacturarLegal(0)
    End Sub

End Class
