''' <summary>
''' Navigates the wbro1 browser to the address typed in Tlt1, either when Tlgo is clicked or when
''' Enter is pressed there, offers print and close commands, and lets other code hide or show the
''' address bar controls together through EsconderBarra.
''' </summary>
Public Class web1

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tlgo.Click
        ' Comparing with Nothing treats an empty box as Nothing, so empty text never navigates.
        If Tlt1.Text <> Nothing Then
            wbro1.Navigate(Tlt1.Text)
        End If
    End Sub

    Private Sub Tlt1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Tlt1.KeyPress
        ' Chr(13) is the Enter key.
        If e.KeyChar = Chr(13) And Tlt1.Text <> Nothing Then
            wbro1.Navigate(Tlt1.Text)
        End If
    End Sub

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ImprimirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripMenuItem.Click
        wbro1.ShowPrintDialog()
    End Sub

    Private Sub web1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(10, 10)

    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' Reuses the menu handler so both exits close the same way.
        SalirToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Passing True shows the address controls, False hides them.
    ''' </summary>
    Friend Sub EsconderBarra(ByVal truep)
        Tlt1.Visible = truep
        Tlgo.Visible = truep
        ToolStripLabel1.Visible = truep
    End Sub
End Class
