''' <summary>
''' Publicidad por Pantalla: muestra al azar las imágenes de la carpeta de publicidad, cada una
''' el tiempo configurado. La carpeta y el tiempo se guardan en PubX1.DAT (línea 3 el tiempo, en
''' pasos de 2 segundos, y línea 4 la carpeta), el archivo que lee también PriceConsulter.
''' </summary>
Public Class Publicidad
    ''' <summary>
    ''' A timer shows a randomly chosen picture from a folder at each tick, with the folder and the
    ''' interval read from a settings file on load or taken from the text boxes after saving. Load
    ''' sets defaults, overrides them from the file, then calls Iniciar, which rebuilds the image
    ''' list, sets the interval, shows a picture at once and restarts the timer. Saving writes the
    ''' file and calls Iniciar again, so new settings apply without reopening the form. Closing
    ''' stops the timer.
    ''' </summary>
    Private WithEvents Timer1 As New Timer
    Private Imagenes As New List(Of String)
    Private Azar As New Random
    Private enn As New efectVisuales

    Private Sub Publicidad_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TxtRuta.Text = RutaMain.ToString & "Pub\"
        TxtTiempo.Text = "5"
        If My.Computer.FileSystem.FileExists(RutaMain.ToString & "PubX1.DAT") Then
            Dim Lineas() As String = IO.File.ReadAllLines(RutaMain.ToString & "PubX1.DAT")
            ' A third line that is not numeric, or an empty fourth line, leaves the defaults in
            ' place.
            If Lineas.Length > 2 AndAlso IsNumeric(Lineas(2)) Then TxtTiempo.Text = Lineas(2)
            If Lineas.Length > 3 AndAlso Lineas(3) <> "" Then TxtRuta.Text = Lineas(3)
        End If
        Iniciar()
    End Sub

    Private Sub Iniciar()
        Timer1.Stop()
        Imagenes.Clear()
        Try
            ' Any failure while creating or listing the folder is swallowed, leaving the list
            ' empty so the tick falls back to the logo.
            If Not My.Computer.FileSystem.DirectoryExists(TxtRuta.Text) Then My.Computer.FileSystem.CreateDirectory(TxtRuta.Text)
            For Each Archivo As String In My.Computer.FileSystem.GetFiles(TxtRuta.Text, FileIO.SearchOption.SearchTopLevelOnly, "*.jpeg", "*.jpg", "*.png", "*.gif", "*.bmp")
                Imagenes.Add(Archivo)
            Next
        Catch ex As Exception
        End Try
        LblInfo.Text = Imagenes.Count & " imágenes en " & TxtRuta.Text & "  (doble click: pantalla completa / configurar)"
        ' "5" gives 10000 ms, while "0", negative or non-numeric text becomes 1 and gives 2000 ms.
        Timer1.Interval = Math.Max(1, CInt(Val(TxtTiempo.Text))) * 2000
        ' Calling the handler directly shows a picture now instead of after one full interval.
        Timer1_Tick(Nothing, Nothing)
        Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Sin imágenes se muestra el logo de la empresa.
        If Imagenes.Count = 0 Then
            PictureBox1.Image = Main.pblogomain.Image
            Exit Sub
        End If
        ' Next(Count) returns 0 to Count-1, so the same picture can come up twice in a row.
        Dim Archivo As String = Imagenes(Azar.Next(Imagenes.Count))
        enn.MostrarImagenRuta(PictureBox1, IO.Path.GetDirectoryName(Archivo) & IO.Path.DirectorySeparatorChar, IO.Path.GetFileName(Archivo))
    End Sub

    Private Sub BtnGuardar_Click(sender As Object, e As EventArgs) Handles BtnGuardar.Click
        If Not IsNumeric(TxtTiempo.Text) OrElse Val(TxtTiempo.Text) < 1 Then
            MsgBox("¡Escriba un tiempo válido!", MsgBoxStyle.Exclamation, "Publicidad")
            Exit Sub
        End If
        Try
            ' The time is stored as an integer, so "7.9" is written as "8".
            IO.File.WriteAllLines(RutaMain.ToString & "PubX1.DAT", New String() {"Publicidad", "1", CInt(Val(TxtTiempo.Text)).ToString, TxtRuta.Text})
        Catch ex As Exception
            MsgBox("¡No se pudo guardar la configuración!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Publicidad")
        End Try
        Iniciar()
    End Sub

    Private Sub PictureBox1_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox1.DoubleClick
        If Me.FormBorderStyle = FormBorderStyle.None Then
            Me.FormBorderStyle = FormBorderStyle.Sizable
            Me.WindowState = FormWindowState.Normal
            PictureBox1.Dock = DockStyle.None
        Else
            Me.FormBorderStyle = FormBorderStyle.None
            Me.WindowState = FormWindowState.Maximized
            PictureBox1.Dock = DockStyle.Fill
        End If
    End Sub

    Private Sub Publicidad_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub Publicidad_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Timer1.Stop()
    End Sub
End Class
