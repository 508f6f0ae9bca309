Imports MySql.Data.MySqlClient

Partial Public Class BalStreCon
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lee los accesos directos del perfil (código y nombre separados por tabulador).
    ''' </summary>
    Private Sub OpenHotKey(Nperfil As Short)
        Dbhotkey.Columns.Clear()
        Dbhotkey.Columns.Add(0, "Código")
        Dbhotkey.Columns.Add(1, "Descripción")
        Dbhotkey.Columns.Item(1).Width = 300
        ' Removing a shortcut stays disabled until a shortcut row is selected again through
        ' Seleccionar(3).
        tlremove1.Enabled = False
        Dim ruta As String = RutaMain.ToString + EmpFolder + "Servicios/BalHotKey" + CStr(Nperfil) + ".cfg"
        ' With no file for this profile, the method stops after rebuilding the columns and reads
        ' nothing.
        If Not My.Computer.FileSystem.FileExists(ruta) Then Exit Sub
        Try
            ' File number 1 is also used by every other load and save method here, so each path
            ' closes it before returning.
            FileOpen(1, ruta, OpenMode.Input)
            Do Until EOF(1)
                ' A tab is added before splitting so a line with only a code still yields two
                ' elements. For example, "120" becomes {"120",""}, and "120<tab>Pera" becomes
                ' {"120","Pera",""}.
                Dim ReadData() As String = Split(LineInput(1) & vbTab, vbTab)
                ' Lines with an empty code are skipped.
                If ReadData(0) <> "" Then Dbhotkey.Rows.Add(ReadData(0), ReadData(1))
            Loop
            FileClose(1)
        Catch ex As Exception
            FileClose(1)
        End Try
    End Sub

    ''' <summary>
    ''' Escribe el listado de accesos directos del perfil, una línea por fila.
    ''' </summary>
    Private Function SaveHotKey(Nperfil As Short) As Boolean
        ' This is the same path OpenHotKey reads. Output mode overwrites the file, and an empty
        ' grid leaves it empty.
        Dim ruta As String = RutaMain.ToString + EmpFolder + "Servicios/BalHotKey" + CStr(Nperfil) + ".cfg"
        Try
            FileOpen(1, ruta, OpenMode.Output)
            For r = 0 To Dbhotkey.Rows.Count - 1
                ' Each line is the code, a tab and the description, which is the format OpenHotKey
                ' splits.
                PrintLine(1, Dbhotkey.Item(0, r).Value & vbTab & Dbhotkey.Item(1, r).Value)
            Next
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prepara las columnas del listado de PLU y carga la última plantilla enviada (la que escribe
    ''' GuardarPlantilla). True solo si la plantilla existe y se leyó.
    ''' </summary>
    Private Function OpenPlantilla(Nperfil As Short) As Boolean
        ' Columns are rebuilt even when no template exists, so callers always get the eight-column
        ' layout that Tlupateplu fills by position.
        Db1.Columns.Clear()
        Db1.Rows.Clear()
        Db1.Columns.Add(0, "Código")
        Db1.Columns.Add(1, "Descripción")
        Db1.Columns.Add(2, "Medida")
        Db1.Columns.Add(3, "Impuesto")
        Db1.Columns.Add(4, "Precio " + lblmoneda.Text)
        Db1.Columns.Add(5, "Departamento")
        Db1.Columns.Add(6, "Sub Departamento")
        Db1.Columns.Add(7, "PLU")
        Db1.Columns.Item(1).Width = 250
        Dim ruta As String = RutaMain.ToString + EmpFolder + "Servicios\ibalNous134" + CStr(Nperfil) + ".dat"
        If Not My.Computer.FileSystem.FileExists(ruta) Then Return False
        Try
            FileOpen(1, ruta, OpenMode.Input)
            Do Until EOF(1)
                Dim Linea As String = LineInput(1)
                ' This drops the "ƒ" that GuardarPlantilla puts at the start of each line.
                If Linea.StartsWith("ƒ") Then Linea = Linea.Substring(1)
                ' Eight tabs are added so a short line still gives at least eight fields. For
                ' example, "100<tab>Queso" gives ReadData(0)="100", ReadData(1)="Queso", and
                ' ReadData(2) to ReadData(7) empty.
                Dim ReadData() As String = Split(Linea & StrDup(8, vbTab), vbTab)
                If ReadData(0) <> "" Then Db1.Rows.Add(ReadData(0), ReadData(1), ReadData(2), ReadData(3), ReadData(4), ReadData(5), ReadData(6), ReadData(7))
            Loop
            FileClose(1)
            Sumarproductos()
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Datos del producto para las columnas 1 a 6 del listado: descripción|medida|impuesto|precio|
    ''' departamento|sub departamento, con el precio 1 en la moneda mostrada. "" si no existe.
    ''' </summary>
    Private Function Get_datos_bycode(ncode As String) As String
        ' Each call opens and closes the shared connection, so a refresh over N rows makes N
        ' connections.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return ""
        Try
            Dim resto As String = ""
            Using Comand As New MySqlCommand("select pdescribe, pmedida, piva, pventa1, pdepartamento, psublinea from productos where pcode=@pcode", CoN)
                Comand.Parameters.AddWithValue("@pcode", ncode)
                Using reader As MySqlDataReader = Comand.ExecuteReader()
                    ' Only the first matching product is read. If there is no match, resto stays
                    ' "", which Tlupateplu treats as a deleted product.
                    If reader.Read Then
                        Dim precio As Double = reader.GetDouble("pventa1")
                        ' The price is converted only when the currency shown differs from Mone,
                        ' using the exchange value of the shown currency.
                        If lblmoneda.Text <> Mone.ToString Then precio = PriceInDifMoneyDownS(precio, DevMonedaValorcambioDeCobroDBL(lblmoneda.Text))
                        resto = reader("pdescribe").ToString & "|" & reader("pmedida").ToString & "|" & reader("piva").ToString & "|" &
                            My_Formati(precio, DecTot) & "|" & reader("pdepartamento").ToString & "|" & reader("psublinea").ToString
                    End If
                End Using
            End Using
            ' The connection is closed on both the success path and the error path.
            CN_Close(CoN)
            Return resto
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Llena el listado de PLU con los productos de la medida dada ("" = KG y UNI), de todo el
    ''' inventario (ntipo 0), de un departamento (1) o de un sub departamento (2), y toma sus datos
    ''' con tlupateplu. El departamento se escoge en Departamentos (lblllamada 7 lo deja en Label6.Tag).
    ''' </summary>
    Private Sub TraerProductosBal(nmedida As String, ntipo As Short)
        ' An empty measure selects both KG and UNI. Any other value filters on the @medida
        ' parameter.
        Dim Filtro As String = If(nmedida = "", "pmedida in ('KG','UNI')", "pmedida=@medida")
        If ntipo > 0 Then
            ' The tag is cleared before the dialog, so closing it without a choice gives Val("") =
            ' 0 and the method exits.
            Label6.Tag = ""
            Departamentos.lblllamada.Text = 7
            ' The dialog receives 0 for ntipo 1 and 1 for ntipo 2.
            Departamentos.IniciaLocal(ntipo - 1)
            Departamentos.ShowDialog()
            ' When no department is chosen, the method returns before the connection opens or Db1
            ' changes.
            If Val(Label6.Tag) = 0 Then Exit Sub
            Filtro &= If(ntipo = 1, " and pdepaid=@id", " and plinid=@id")
        End If
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Dim Codigos As New List(Of String)
        Try
            Using Comand As New MySqlCommand("select pcode from productos where " & Filtro & " order by pcode", CoN)
                ' Both parameters are added whatever the filter is, so the same command serves
                ' every ntipo.
                Comand.Parameters.AddWithValue("@medida", nmedida)
                Comand.Parameters.AddWithValue("@id", Val(Label6.Tag))
                Using reader As MySqlDataReader = Comand.ExecuteReader()
                    While reader.Read
                        Codigos.Add(reader("pcode").ToString)
                    End While
                End Using
            End Using
        Catch ex As Exception
        End Try
        ' Query errors are swallowed above, so the grid below is replaced even when Codigos is
        ' empty or partial. The connection is closed here because each Get_datos_bycode call opens
        ' its own.
        CN_Close(CoN)
        Db1.Rows.Clear()
        For Each Codigo As String In Codigos
            ' Only the code column is filled here; Tlupateplu fills columns 1 to 7.
            Db1.Rows.Add(Codigo)
        Next
        tlupateplu.PerformClick()
        Sumarproductos()
    End Sub

    Private Sub ListadoConTodosLosProductosEnKGYUNIToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadoConTodosLosProductosEnKGYUNIToolStripMenuItem.Click
        TraerProductosBal("", 0)
    End Sub

    Private Sub TodosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TodosToolStripMenuItem.Click
        TraerProductosBal("KG", 0)
    End Sub

    Private Sub PorDepartamentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PorDepartamentoToolStripMenuItem.Click
        TraerProductosBal("KG", 1)
    End Sub

    Private Sub PorSubDepartamentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PorSubDepartamentoToolStripMenuItem.Click
        TraerProductosBal("KG", 2)
    End Sub

    Private Sub TodosToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles TodosToolStripMenuItem1.Click
        TraerProductosBal("UNI", 0)
    End Sub

    Private Sub PorDepartamentoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PorDepartamentoToolStripMenuItem1.Click
        TraerProductosBal("UNI", 1)
    End Sub

    Private Sub ProSubDepartamentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProSubDepartamentoToolStripMenuItem.Click
        TraerProductosBal("UNI", 2)
    End Sub

    Private Sub UltimaPlantillaDeProductosEnviadosABalanzasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UltimaPlantillaDeProductosEnviadosABalanzasToolStripMenuItem.Click
        ' OpenPlantilla clears Db1 first, so rows not yet saved are replaced by the stored
        ' template.
        OpenPlantilla(Val(LblProfile.Tag))
    End Sub

    ''' <summary>
    ''' Guarda el listado del perfil actual, como al cerrar, y abre el del perfil escogido.
    ''' </summary>
    Private Sub CambiarPerfil(Nperfil As Short)
        ' The current list is saved before the tag changes, so it goes to the old profile's file.
        If Db1.Rows.Count > 1 Then GuardarPlantilla(Val(LblProfile.Tag))
        LblProfile.Text = "Perfil " & Nperfil
        ' RecargarAll reads the profile number from Tag, so the tag must be set before that call.
        LblProfile.Tag = Nperfil
        RecargarAll()
        Sumarproductos()
    End Sub

    Private Sub PerfilDeDatos1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PerfilDeDatos1ToolStripMenuItem.Click
        CambiarPerfil(1)
    End Sub

    Private Sub PerfilDeDatos2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PerfilDeDatos2ToolStripMenuItem.Click
        CambiarPerfil(2)
    End Sub

    Private Sub PerfilDeDatos3ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PerfilDeDatos3ToolStripMenuItem.Click
        CambiarPerfil(3)
    End Sub

    ''' <summary>
    ''' Los precios del listado pasan a la moneda escogida (Get_datos_bycode los convierte).
    ''' </summary>
    Private Sub Tlmone_Click(sender As Object, e As EventArgs) Handles tlmonea.Click, tlmoneb.Click, tlmonec.Click
        lblmoneda.Text = CType(sender, ToolStripItem).Text
        ' Refreshing fetches every row again, so prices and the price header use the new currency.
        tlupateplu.PerformClick()
    End Sub

    ''' <summary>
    ''' Imprime la plantilla del teclado de la balanza: 14 columnas por 8 filas (112 teclas) o por 16
    ''' (224, NtipoPlant), con el código y la descripción de cada acceso directo en su tecla, en orden.
    ''' </summary>
    Private Sub ImprimirPlantilla(Ntipo As Boolean)
        If Dbhotkey.RowCount = 0 Then
            MsgBox("¡No existen Accesos directos para imprimir!", MsgBoxStyle.Exclamation, "Imprimir Plantilla")
            Exit Sub
        End If
        ' PrintPlantilla reads NtipoPlant, so it must be set before Print raises PrintPage.
        NtipoPlant = Ntipo
        Dim printDialog1 As New PrintDialog()
        Dim printDocument1 As New System.Drawing.Printing.PrintDocument()
        printDialog1.UseEXDialog = True
        printDialog1.Document = printDocument1
        printDocument1.DefaultPageSettings.Landscape = True
        If printDialog1.ShowDialog() = DialogResult.OK Then
            ' The handler is attached only after OK, and each call uses a new PrintDocument, so
            ' handlers never pile up on one document.
            AddHandler printDocument1.PrintPage, AddressOf PrintPlantilla
            ' StandardPrintController prints without the default status dialog.
            printDocument1.PrintController = New System.Drawing.Printing.StandardPrintController
            printDocument1.Print()
        End If
    End Sub

    Private Sub PrintPlantilla(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim Filas As Integer = If(NtipoPlant, 16, 8)
        ' The margin area is split into a 14 by Filas grid. For example, a width of 1000 and a
        ' height of 750 with 8 rows gives keys about 71.4 by 93.75.
        Dim Ancho As Single = ev.MarginBounds.Width / 14
        Dim Alto As Single = ev.MarginBounds.Height / Filas
        Dim Letra As New Font("Arial", 6, FontStyle.Regular)
        Dim Centro As New StringFormat(StringFormatFlags.NoClip)
        Centro.Alignment = StringAlignment.Center
        Centro.LineAlignment = StringAlignment.Center
        For Tecla As Integer = 0 To 14 * Filas - 1
            ' Key indexes run across each row: column is Tecla Mod 14 and row is Tecla \ 14. For
            ' example, key 15 lands in column 1 of row 1.
            Dim Celda As New RectangleF(ev.MarginBounds.Left + (Tecla Mod 14) * Ancho, ev.MarginBounds.Top + (Tecla \ 14) * Alto, Ancho, Alto)
            ev.Graphics.DrawRectangle(Pens.Black, Celda.X, Celda.Y, Celda.Width, Celda.Height)
            ' Keys past the last shortcut are drawn as empty boxes.
            If Tecla < Dbhotkey.RowCount Then ev.Graphics.DrawString(Dbhotkey.Item(0, Tecla).Value & vbCrLf & Dbhotkey.Item(1, Tecla).Value, Letra, Brushes.Black, Celda, Centro)
        Next
        ' Only one page is printed, so shortcuts beyond 14 × Filas are not printed.
        ev.HasMorePages = False
    End Sub

    Private Sub XToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles XToolStripMenuItem.Click
        ' False prints 8 rows (112 keys), and True prints 16 rows (224 keys).
        ImprimirPlantilla(False)
    End Sub

    Private Sub X16224ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles X16224ToolStripMenuItem.Click
        ImprimirPlantilla(True)
    End Sub

End Class
