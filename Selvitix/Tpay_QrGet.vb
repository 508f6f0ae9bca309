''' <summary>
''' Fills a payment-QR form from its caller's data and closes it on request. PrepararEspacio must
''' run before the form is shown, since it sets every label and decodes the Base64 QR text into the
''' picture box.
''' </summary>
Public Class Tpay_QrGet
    Friend Sub PrepararEspacio(ByVal nvcedla As String, ByVal elqr As String, ByVal vmonto As Double, ByVal bancoName As String, ByVal nPhone As String)
        lblAmount.Text = My_Formati(vmonto, DecTot, 1)
        lblRif.Text = nvcedla
        Label1.Text = IDpais.ToString()
        lblBank.Text = bancoName
        lblPhone.Text = nPhone
        ' A failed decode returns Nothing, which leaves the picture box empty instead of raising
        ' an error.
        PbQr.Image = ImgBase64ToImage(elqr)
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Me.Close()
        MyBase.Dispose()
    End Sub

    Private Sub mnuisok_Click(sender As System.Object, e As System.EventArgs) Handles mnuisok.Click
        ' The menu item reuses the button's close-and-dispose path.
        Button1.PerformClick()
    End Sub

    Private Function ImgBase64ToImage(ByVal base64String As String) As Image
        'data:image/png;base64,
        base64String = base64String.Replace("data:image/png;base64,", "")
        Try
            Dim imageBytes As Byte() = Convert.FromBase64String(base64String)
            Using ms = New IO.MemoryStream(imageBytes, 0, imageBytes.Length)
                Using image As Image = Image.FromStream(ms, True)
                    ' Copying into a new Bitmap keeps the image valid after the stream and source
                    ' image are disposed.
                    Return New Bitmap(image)
                End Using
            End Using
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    Private Sub Tpay_QrGet_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
