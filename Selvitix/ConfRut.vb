''' <summary>
''' Writes the company block of Center\eLoad.ini that LeerInicio reads: "[EMP]", then the
''' "#KEY=value" lines in the fixed order NAME … PDFRE, then "[/EMP]". The database user and
''' passwords are stored through Correo.EncriptarCadena. With the title "Agregar Nueva Base" the
''' block is added to the file as a further company; otherwise the file is written anew with this
''' block as the preferred one. The file is then read back, so the start goes on with it.
''' </summary>
Public Class ConfRut

    Private Sub ConfRut_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtserver.Text = Ser_localHost
        txtuser.Text = UserDordaBexRoot
        txtmysql.Text = RutaMysqlS.ToString
        If Me.Text = "Agregar Nueva Base" Then Exit Sub
        txtnombre.Text = Fantasia.ToString
        txtdbase.Text = DBGlobal
        txtruta.Text = RutaMain.ToString
        txtbackup.Text = RutaBackup.ToString
        ' With no file yet the data folders default to the program folder.
        If txtruta.Text = "" Then txtruta.Text = RutaLocal.ToString & "Datos\"
        If txtbackup.Text = "" Then txtbackup.Text = RutaLocal.ToString & "Respaldos\"
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If txtnombre.Text = "" Or txtserver.Text = "" Or txtdbase.Text = "" Or txtruta.Text = "" Then
            MsgBox("¡Faltan datos de la Empresa, del Servidor o de la Ruta!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        Dim cripto As New Correo
        Dim archivoIni As String = RutaLocal.ToString & Tnfileinfo
        Dim Agregar As Boolean = (Me.Text = "Agregar Nueva Base")
        Try
            If Not My.Computer.FileSystem.DirectoryExists(RutaLocal.ToString & "Center\") Then My.Computer.FileSystem.CreateDirectory(RutaLocal.ToString & "Center\")
            If Not My.Computer.FileSystem.DirectoryExists(txtruta.Text) Then My.Computer.FileSystem.CreateDirectory(txtruta.Text)
            FileOpen(1, archivoIni, IIf(Agregar, OpenMode.Append, OpenMode.Output))
            PrintLine(1, "[EMP]")
            PrintLine(1, "#NAME=" & txtnombre.Text)
            PrintLine(1, "#TYPE=0")
            PrintLine(1, "#SERVER=" & txtserver.Text)
            PrintLine(1, "#DBASE=" & txtdbase.Text)
            PrintLine(1, "#PASSDB=")
            PrintLine(1, "#PATH1=" & txtruta.Text)
            PrintLine(1, "#PATH2=" & txtbackup.Text)
            PrintLine(1, "#PATH3=" & txtmysql.Text)
            PrintLine(1, "#PREF=" & IIf(Agregar, "0", "1"))
            PrintLine(1, "#PATH4=")
            PrintLine(1, "#PATH5=")
            PrintLine(1, "#PATH6=")
            PrintLine(1, "#TASK=0")
            PrintLine(1, "#UDBMN=" & cripto.EncriptarCadena(txtuser.Text))
            PrintLine(1, "#PSDBM=" & cripto.EncriptarCadena(txtpass.Text))
            PrintLine(1, "#PDFRE=")
            PrintLine(1, "[/EMP]")
            FileClose(1)
        Catch ex As Exception
            FileClose(1)
            MsgBox("¡No se pudo guardar el archivo de configuración!" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Error")
            Exit Sub
        End Try
        LeerInicio()
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close() : Me.Dispose()
    End Sub

End Class
