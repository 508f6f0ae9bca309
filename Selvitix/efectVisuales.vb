''' <summary>
''' Loads an image file into a PictureBox and tints an image by painting a translucent coloured
''' stroke across it. The two methods share no state, and on failure each clears its result instead
''' of throwing: the box's image is set to Nothing, or the function returns Nothing.
''' </summary>
Public Class efectVisuales
    Friend Sub MostrarImagenRuta(ByVal pbpic As PictureBox, ByVal nrutatal As String, ByVal nfile1 As String)
        Try
            '***** TRABAJAR CON EL PUNTERO A LA IMAGEN
            Dim fs As System.IO.FileStream
            fs = New System.IO.FileStream(nrutatal + nfile1, IO.FileMode.Open, IO.FileAccess.Read)
            Try
                Using tmpImg As System.Drawing.Image = System.Drawing.Image.FromStream(fs)
                    ' Copying into a new Bitmap lets the stream and the temporary image be
                    ' released without invalidating the displayed picture.
                    pbpic.Image = New System.Drawing.Bitmap(tmpImg)
                End Using
                fs.Close()
                fs.Dispose()
            Catch ex As Exception
                fs.Close()
                fs.Dispose()
                pbpic.Image = Nothing
            End Try
        Catch ex As Exception
            pbpic.Image = Nothing
        End Try
    End Sub

    Friend Function Lighter(ByVal imgLight As System.Drawing.Image, ByVal level As Integer, ByVal nRed As Integer, ByVal nGreen As Integer, ByVal nBlue As Integer) As Image
        Dim gr As Graphics = Nothing
        Dim scale As Integer

        Try
            gr = Drawing.Graphics.FromImage(imgLight)
            ' Level becomes alpha: 50 gives 0 (invisible) and 101 gives 255. Values below 50 or
            ' above 101 fall outside 0–255, so FromArgb throws and the catch returns Nothing.
            scale = (level - 50) * 5
            Dim temp_pen As Pen
            ' A pen twice the image width, drawn along the diagonal, covers the whole image.
            temp_pen = New Pen(Color.FromArgb(scale, nRed, nGreen, nBlue), imgLight.Width * 2)

            gr.DrawLine(temp_pen, -1, -1, imgLight.Width, imgLight.Height)
            temp_pen.Dispose()
            gr.Save()
            gr.Dispose()

            ' The input image itself is drawn on and returned.
            Lighter = imgLight
        Catch ex As Exception
            If gr IsNot Nothing Then gr.Dispose()
            Lighter = Nothing
        End Try
    End Function


End Class
