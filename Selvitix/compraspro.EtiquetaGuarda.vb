Partial Public Class compraspro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Agrega una línea (campos separados por tabulador, como el listado de Etiquet) al listado de
    ''' etiquetas ngrupo.prc de Servicios\cde, que Etiquet muestra y abre.
    ''' </summary>
    Private Sub EtiquetaGuarda(nfecha As String, nlinea As String, ngrupo As String)
        Dim ruta As String = RutaMain.ToString + EmpFolder + "Servicios\cde\"
        Try
            If My.Computer.FileSystem.DirectoryExists(ruta) = False Then My.Computer.FileSystem.CreateDirectory(ruta)
            FileOpen(1, ruta + ngrupo + ".prc", OpenMode.Append)
            PrintLine(1, nlinea)
            FileClose(1)
        Catch ex As Exception
            FileClose(1)
        End Try
    End Sub

End Class
