''' <summary>
''' Offers the year of Main's date label and the nine years before it, newest first, preselecting
''' the current one. Button1 stores the chosen year in invent.NDatosRecibo and then closes the form.
''' </summary>
Public Class PeriodoYear

    Private Sub PeriodoChangeSet_Load(sender As Object, e As EventArgs) Handles Me.Load
        Cmbperiodos.Items.Clear()
        Dim q As Integer
        Dim myFecha As DateTime
        myFecha = CDate(Main.LblFecaja.Text)

        Dim myfyear As Int32 = myFecha.Year
        For q = 1 To 10
            Cmbperiodos.Items.Add(myfyear)
            myfyear -= 1
        Next

        Me.Cmbperiodos.Text = myFecha.Year
        lblelperiodo1.Text = Me.Cmbperiodos.Text

    End Sub

    Private Sub Cmbperiodos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cmbperiodos.SelectedIndexChanged
        lblelperiodo1.Text = Me.Cmbperiodos.Text
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        invent.NDatosRecibo = lblelperiodo1.Text
        Me.Close() : Me.Dispose()
    End Sub
End Class
