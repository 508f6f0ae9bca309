''' <summary>
''' Runs a raffle animation over the rows of RventasNew.Db1: a timer steps a yellow highlight
''' through the rows, and the stop button halts it and marks a winner in green. The row count is
''' read from lbltotalfilas when the form loads. The timer and the stop handler share currentIndex,
''' so each can clear the highlight the other left.
''' </summary>
Public Class SorteoLocal

    Private currentIndex As Integer = 0
    Private totalRows As Integer
    Private random As New Random()


    Private Sub SorteoLocal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Val returns 0 for text that does not start with a number, so the label must hold the
        ' grid's row count.
        totalRows = Val(lbltotalfilas.Text) ' Ajusta esto según tu número de filas.
        currentIndex = 0
    End Sub

    Private Sub btnIniciarSorteo_Click(sender As Object, e As EventArgs) Handles btnIniciarSorteo.Click
        TimerSorteo.Interval = 1 ' Velocidad de la animación
        TimerSorteo.Enabled = True
        btnIniciarSorteo.Enabled = False
        btnIDetenerSorteo.Enabled = True
        PictureBox1.Image = My.Resources.eloadgif
        Label2.Text = "Preparando...."
        Label1.Text = "Evaluando registros"

    End Sub

    Private Sub TimerSorteo_Tick(sender As Object, e As EventArgs) Handles TimerSorteo.Tick

        If (currentIndex > 0) Then RventasNew.Db1.Rows(currentIndex - 1).DefaultCellStyle.BackColor = Color.White
        ' At index 0 the previous highlight sits on the last row, so with 5 rows the step from 4
        ' to 0 must clear row 4.
        If (currentIndex = 0 And totalRows > 0) Then RventasNew.Db1.Rows(totalRows - 1).DefaultCellStyle.BackColor = Color.White
        ' Wraps to 0 after the last row: with 5 rows, index 4 becomes (4+1) Mod 5 = 0.
        currentIndex = (currentIndex + 1) Mod totalRows ' Avanza secuencialmente
        RventasNew.Db1.Rows(currentIndex).DefaultCellStyle.BackColor = Color.Yellow
        ' Mostrar el numero de nombreapellido - filaindex con espacios a la izquierda
        Try

            ' A cell whose Value is Nothing throws on ToString, and the Catch then shows a generic
            ' message instead of the row text.
            Dim originalText As String = ":) " + RventasNew.Db1.Rows(currentIndex).Cells(3).Value.ToString() + "-" + RventasNew.Db1.Rows(currentIndex).Cells(5).Value.ToString().PadLeft(10) + "..."
            Label2.Text = originalText
            Me.Refresh()
        Catch ex As Exception
            Label2.Text = "Evaluando Registros..."
        End Try


    End Sub

    Private Sub btnIDetenerSorteo_Click(sender As Object, e As EventArgs) Handles btnIDetenerSorteo.Click

        btnIDetenerSorteo.Enabled = False
        Dim randomDe As Integer = random.Next(50, 800) ' Suspense aleatorio
        TimerSorteo.Enabled = False
        btnIniciarSorteo.Enabled = True
        Label2.Text = "¡Y el Ganador del Sorteo es ....!"
        Label1.Text = "Registro Ganador"
        PictureBox1.Image = My.Resources.gandor
        ' Repainting here makes the announcement visible before Sleep blocks the UI thread for 50
        ' to 799 ms.
        Me.Refresh()
        Threading.Thread.Sleep(randomDe) ' Suspende brevemente para dar efecto
        ' The winner is drawn anew from 0 to totalRows - 1 and does not depend on where the
        ' highlight stopped.
        Dim finalIndex As Integer = random.Next(0, totalRows) ' Ganador aleatorio
        RventasNew.Db1.Rows(currentIndex).DefaultCellStyle.BackColor = Color.White
        RventasNew.Db1.Rows(finalIndex).DefaultCellStyle.BackColor = Color.Green

        Dim originalText As String = RventasNew.Db1.Rows(finalIndex).Cells(1).Value.ToString() + "-" + RventasNew.Db1.Rows(finalIndex).Cells(3).Value.ToString() + "-" + RventasNew.Db1.Rows(finalIndex).Cells(5).Value.ToString().PadLeft(10)
        Label2.Text = "¡" + originalText + "!"


    End Sub
    Private Sub SorteoLocal_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        MyBase.Dispose()
    End Sub
End Class
