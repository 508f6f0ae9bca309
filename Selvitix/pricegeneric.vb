''' <summary>
''' Small price-entry form: typing filters keys, and Enter copies a non-negative numeric price into
''' ventas.txtprecio and closes.
''' </summary>
Public Class pricegeneric

    Private Sub TXTprecio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXTPRECIO.KeyPress        'Se aplica validar los carcateres que se ean permitidos  
        If e.KeyChar = "." Or e.KeyChar = "," Then
            ' Either separator is replaced by whatever character Cambiadecimales returns.
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        If e.KeyChar = Chr(Keys.Escape) Then
            Me.Close()
            Me.Dispose()
        End If
        Select Case e.KeyChar
            Case "0"c To "9"c, Chr(8), Chr(Keys.Enter), ",", "."
            Case Else
                ' Disallowed keys become Chr(0), so they never reach the text box.
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(Keys.Enter) Then
            ' Invalid or negative text is reset to 0, and the form stays open.
            If Not IsNumeric(TXTPRECIO.Text) Then
                TXTPRECIO.Text = 0
            ElseIf CDbl(TXTPRECIO.Text) < 0 Then
                TXTPRECIO.Text = 0
            Else
                'toma el valor 
                ventas.txtprecio.Text = TXTPRECIO.Text
                Me.Close()
                Me.Dispose()
            End If
        End If
    End Sub

    Private Sub pricegeneric_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TXTPRECIO.Focus()
        Label1.Text = Mone.ToString
    End Sub
End Class
