Partial Public Class PagoCtrl
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends to the payment protocol file nfilemon, in the year folder nyear under Data, one line
    ''' per payment slot with an amount: the cash date, the document type, nway, the slot, the
    ''' amount and its detail, separated by tabs. Returns False when the file can't be written.
    ''' </summary>
    Private Function PayProtocoloDetails_saved(ByVal nway As Short, ByVal elset() As Double, ByVal elpar() As String, ByVal nfilemon As String, ByVal NtipoDoc As String, ByVal nyear As String) As Boolean
        Dim carpeta As String = RutaMain.ToString & EmpFolder & "Data\" & nyear
        Dim numArchivo As Integer = FreeFile()
        Try
            IO.Directory.CreateDirectory(carpeta)
            FileOpen(numArchivo, carpeta & nfilemon, OpenMode.Append)
            For i As Integer = 0 To UBound(elset)
                If elset(i) <> 0 Then PrintLine(numArchivo, "{" & Main.LblFecaja.Text & vbTab & NtipoDoc & vbTab & nway & vbTab & i & vbTab & elset(i) & vbTab & elpar(i))
            Next
            FileClose(numArchivo)
            Return True
        Catch ex As Exception
            FileClose(numArchivo)
            Return False
        End Try
    End Function

End Class
