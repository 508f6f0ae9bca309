Namespace InternosInst
    ''' <summary>
    ''' This installation's own records: whether the program folder may be written (where the
    ''' program is installed, only an administrator may), and the licence records an activation
    ''' leaves on this machine, one file per kind in Center\ ("0" the activation, "1" the 30-day
    ''' demo), each a marker character followed by a Correo-encrypted line.
    ''' </summary>
    Public Class VlocinfNK

        Friend Function CheckRutaWrite() As Boolean
            Try
                Dim prueba As String = RutaLocal.ToString & "Center\rw.tmp"
                FileOpen(9, prueba, OpenMode.Output)
                PrintLine(9, Today.Date)
                FileClose(9)
                Kill(prueba)
                Return True
            Catch ex As Exception
                FileClose(9)
                Return False
            End Try
        End Function

        Private Function RutaPerfil(ByVal ntipo As String) As String
            Return RutaLocal.ToString & "Center\Perfil" & ntipo & ".dat"
        End Function

        ''' <summary>
        ''' Returns the decrypted licence record of kind ntipo, or "" when this machine has none.
        ''' </summary>
        Friend Function Read_ProfileInst(ByVal erif As String, ByVal ecountry As Short, ByVal ntipo As String, ByVal nversion As Integer, ByVal nsub As Integer) As String
            Dim mp As String = RutaPerfil(ntipo)
            If My.Computer.FileSystem.FileExists(mp) = False Then Return ""
            Dim miname As String = ""
            Try
                FileOpen(9, mp, OpenMode.Input)
                While EOF(9) = False
                    miname = Mid(LineInput(9), 2)
                End While
                FileClose(9)
            Catch ex As Exception
                FileClose(9)
                Return ""
            End Try
            Dim kbos As New Correo
            Return kbos.DesEncriptarCadena(miname)
        End Function

        ''' <summary>
        ''' Deletes the licence record of kind ntipo; "1" when there was one.
        ''' </summary>
        Friend Function Kim_ProfileAfter(ByVal ntipo As String, ByVal nversion As Integer, ByVal nsub As Integer) As String
            Dim mp As String = RutaPerfil(ntipo)
            If My.Computer.FileSystem.FileExists(mp) = False Then Return "0"
            Try
                Kill(mp)
                Return "1"
            Catch ex As Exception
                Return "0"
            End Try
        End Function

    End Class
End Namespace
