''' <summary>
''' Shows a progress dialog for building a report. Call PreparaEntornoBar first, then ProgresoBar,
''' and Terminar last, since it disposes the form.
''' </summary>
Public Class ReportPreparing

    Friend Sub PreparaEntornoBar(ByVal Nocu As Integer, Ninforme As String)
        pb1.Value = 0
        Me.pb1.Maximum = Nocu
        LblCaption.Text = Ninforme
    End Sub
    Friend Sub ProgresoBar(ByVal Nocu As Integer)
        ' The value must stay between 0 and the Maximum set in PreparaEntornoBar, or the progress
        ' bar throws.
        pb1.Value = Nocu
        Me.Refresh()
    End Sub

    Friend Sub Terminar()
        pb1.Value = pb1.Maximum
        Me.Refresh()
        Me.Close()
        Me.Dispose()
    End Sub


    Private Sub ReportPreparing_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Refresh()
    End Sub
End Class
