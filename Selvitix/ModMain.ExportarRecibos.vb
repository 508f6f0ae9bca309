' These are shared helpers for a desktop sales program. They look up suppliers and costs in the
' local database, write the visible cells of a DataGridView to a delimited text file, and read a
' product version out of a remote XML file. They also send receipts to one of two printing paths,
' save single values in small text files, show tooltips and help pages, colour grid rows, resize
' images to JPEG, and move combo data from files into a table. Every database helper follows the
' same order: ConectaLe opens CoN, MyCommand gets CoN and its SQL, MyAdapter fills a new MyData,
' and CN_Close releases the connection. The connection, command, adapter, table and VB file number
' 1 are shared module members, so calls that overlap would interfere with each other.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.IO

Partial Module ModMain

    'Inv Fiscales, Combos, High Pyme
    'LiteSqls en Local Host

    Friend Function ObtenerDatosdeProveedores(ByVal Bfind As String, ByVal op As Integer) As String
        ' An empty key returns "" before any connection is opened.
        If Bfind = "" Then Return ""
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return ""
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' The default search is by supplier id. Val turns text that is not a number into 0, so
        ' "abc" searches for sproid=0.
        Dim Cadena1 As String = " where sproid=" & Val(Bfind)
        If op = 0 Then
            Cadena1 = " where sproid=" & Val(Bfind)
        ElseIf op = 2 Then
            ' With op 2 the search is by the scodeint column, also passed through Val.
            Cadena1 = " where scodeint=" & Val(Bfind)
        Else
            ' Any op other than 0 or 2 searches by tax id with dots and hyphens ignored on both
            ' sides. The input "J-12.345.678-9" becomes "J123456789" and is compared with the
            ' stored srif after the same two characters are stripped.
            Bfind = Replace(Trim(Bfind), ".", "") 'RIF SIN GUIONES Y PUNTOS
            Bfind = Replace(Bfind, "-", "") 'RIF SIN GUIONES Y PUNTOS
            Cadena1 = " where replace(replace(srif,'-',''),'.','')=@rif"
        End If
        MyCommand.CommandText = "select sproid,snombre,srif,sdireccion,stelefono,scorreo,ssaldoa,ssaldob,ssaldoc,smontorettax from proveedores" & Cadena1
        MyCommand.Parameters.Clear()
        ' The parameter is added on every path, but only the tax-id filter uses @rif.
        MyCommand.Parameters.AddWithValue("@rif", Bfind)
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            Dim resto As String = ""
            If MyData.Rows.Count > 0 Then
                Dim mt As Double = 0
                ' A retention amount that is not numeric is taken as 0.
                If IsNumeric(MyData.Rows(0).Item("smontorettax").ToString) Then mt = MyData.Rows(0).Item("smontorettax").ToString
                ' The result is ten pipe-separated fields in SELECT order, taken only from the
                ' first row. The three balances and the retention amount are formatted to DecTot
                ' decimals. When no row matches, the result stays "".
                resto = MyData.Rows(0).Item("sproid").ToString & "|" & _
                        MyData.Rows(0).Item("snombre").ToString.ToUpper & "|" & Trim(MyData.Rows(0).Item("srif").ToString.ToUpper) & _
                        "|" & MyData.Rows(0).Item("sdireccion").ToString & "|" & MyData.Rows(0).Item("stelefono").ToString & "|" & MyData.Rows(0).Item("scorreo").ToString & _
                        "|" & My_Formati(Reemplazardecimales(MyData.Rows(0).Item("ssaldoa").ToString()), DecTot, 0) & "|" & My_Formati(Reemplazardecimales(MyData.Rows(0).Item("ssaldob").ToString()), DecTot, 0) & _
                        "|" & My_Formati(Reemplazardecimales(MyData.Rows(0).Item("ssaldoc").ToString()), DecTot, 0) & "|" & My_Formati(mt, DecTot, 0)
            End If
            CN_Close(CoN)
            Return resto
        Catch ex As Exception
            ' Any failure also returns "", so callers cannot tell an error from "not found".
            CN_Close(CoN)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Overwrites nfile as UTF-8 and returns False if anything throws, including a subji that is
    ''' not a DataGridView.
    ''' </summary>
    Friend Function ExportarReporteS(ByVal subji As Object, ByVal titulos As String, ByVal nfile As String, ByVal FinalLine As String, ByVal Separador As String, ByVal NoMostrarCabezeras As Boolean) As Boolean
        '''Guardar en el Disco Duro
        Dim myGrid As DataGridView = DirectCast(subji, DataGridView)
        Try
            If Separador = "" Then Separador = ";"
            ' A .csv extension, in any letter case, forces ";" no matter what Separador was
            ' passed.
            If Right(nfile, 4).ToUpper = ".CSV" Then Separador = ";"
            Using swWriter As New StreamWriter(nfile, False, System.Text.Encoding.UTF8)
                ' Writes the title block only when titulos is not empty. Each WriteLine of a CR LF
                ' pair adds that pair plus its own line end, so each such call leaves two empty
                ' lines.
                If Not (titulos = "") Then
                    swWriter.WriteLine(Chr(34) & NombreEmpresa.ToString & Chr(34))
                    swWriter.WriteLine(RifEmpresa.ToString)
                    swWriter.WriteLine(Chr(13) & Chr(10))
                    swWriter.WriteLine(Chr(34) & titulos & Chr(34))
                    swWriter.WriteLine(Chr(13) & Chr(10))
                End If
                ' The header uses the same visible-column filter as the data rows, so the columns
                ' line up. Every field, the last one included, is followed by the separator.
                If Not NoMostrarCabezeras Then
                    Dim Cabezera As String = ""
                    For d As Integer = 0 To myGrid.Columns.Count - 1
                        If myGrid.Columns(d).Visible = True Then
                            Cabezera = Cabezera & myGrid.Columns(d).HeaderText & Separador
                        End If
                    Next
                    swWriter.WriteLine(Cabezera)
                End If
                ' Rows.Count includes the grid's new-row placeholder when the grid shows one, and
                ' that row is written as empty fields.
                For ss As Integer = 0 To myGrid.Rows.Count - 1
                    Dim Cadena As String = ""
                    For s As Integer = 0 To myGrid.Columns.Count - 1
                        If myGrid.Columns(s).Visible = True Then
                            Try
                                ' A value CStr cannot convert, such as DBNull, becomes an empty
                                ' field instead of stopping the row.
                                Cadena = Cadena & CStr(myGrid(s, ss).Value) & Separador
                            Catch ex As Exception
                                Cadena = Cadena & Separador
                            End Try
                        End If
                    Next
                    swWriter.WriteLine(Cadena)
                Next
                If Not (FinalLine = "") Then swWriter.WriteLine(FinalLine)
            End Using
            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function
    Friend Function VersionProductoDordaBex(ByVal alove As String) As String
        '''buscar version mas reciente
        Const confile As String = "http://www.vendor.example/vistas/productos/sist1.xml"
        ' Reads the latest version from a remote XML file. Any network or parse failure gives "No
        ' Disponible".
        Dim textnet As System.Net.WebRequest = System.Net.WebRequest.Create(confile)

        Dim subontar As New System.Text.StringBuilder
        Try
            Dim OpenPage As System.Net.WebResponse = textnet.GetResponse()
            Dim textSnet As IO.Stream = OpenPage.GetResponseStream()

            Dim Xn1 As New Xml.XmlDocument
            'Cargamos el Reader ...
            Dim Reader As New Xml.XmlTextReader(textSnet)
            ' With no resolver, the reader fetches no external DTD or entity.
            Reader.XmlResolver = Nothing
            Dim Node As String = ""

            While Reader.Read
                Select Case Reader.NodeType

                    ' Each text node is labelled with the name of the element opened most recently
                    ' before it.
                    Case Xml.XmlNodeType.Element : Node = "//" & Reader.Name & vbTab

                    Case Xml.XmlNodeType.Text : subontar.Append(Node & Reader.Value & "//")

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While

            If subontar.Length < 1 Then Return "No Disponible"



            Dim textLines(10) As String
            Dim varData(10) As String
            ' Each text node was stored as "//name<TAB>value//", so splitting on "//" gives
            ' "name<TAB>value" pieces. For example <selvitix>1.2</selvitix> yields "selvitix<TAB>1.2".
            textLines = Split(subontar.ToString, "//")
            Dim ss As String = "No Disponible"

            ' Only pieces 0 to 10 are checked, and the last piece whose first six characters match
            ' alove's wins. Empty pieces fall between records: "//a<TAB>1//" followed by
            ' "//b<TAB>2//" splits into "", "a<TAB>1", "", "b<TAB>2", "". Fewer than eleven
            ' pieces, or a matching piece with no tab, raises an exception that the Catch turns
            ' into "No Disponible".
            For i As Integer = 0 To 10
                If Left(textLines(i), 6) = Left(alove, 6) Then
                    varData = Split(textLines(i), vbTab)
                    ss = varData(1)
                End If
            Next
            Return ss
        Catch ex As Exception
            Return "No Disponible"
        End Try
    End Function
    ''' <summary>
    ''' Checks an e-mail TextBox in order: at least 7 characters, contains "@", no comma. On the
    ''' first failed check it shows a message, focuses the box and returns False.
    ''' </summary>
    Friend Function CheckMail(ByVal OB As Object) As Boolean
        ''Congigurar correo electronico valido
        Dim txt As New TextBox
        txt = DirectCast(OB, TextBox)

        If txt.Text.Length < 7 Then
            MsgBox("¡El correo Electrónico es Obligatorio!", MsgBoxStyle.Exclamation, "Datos Incompletos")
            txt.Focus()
            Return False
        End If
        If InStr(txt.Text, "@") = 0 Then
            MsgBox("¡El correo Electrónico escrito esta Incorrecto!", MsgBoxStyle.Exclamation, "Datos Incompletos")
            txt.Focus()
            Return False
        End If

        If InStr(txt.Text, ",") > 0 Then
            MsgBox("¡El caracter " & Chr(34) & "," & Chr(34) & " No esta permitido, para separar utilice " & Chr(34) & Chr(34) & "!", MsgBoxStyle.Exclamation, "Caracter No Valido")
            txt.Focus()
            Return False
        End If
        txt.Text = Replace(Replace(txt.Text.ToLower.ToLower, " ", ""), "'", "")
        Return True
    End Function

    Friend Function RecibosGenerales(ByVal NroRecibo As Integer, ByVal alldata As Object) As String
        Dim deLaser As Boolean = False
        If ImpReci.ToString = "Selección de Impresoras Instaladas" Then deLaser = False
        If Pfiscal Then deLaser = True
        ' Pfiscal alone picks the path. When it is off, Facturacion.RecibosAll gets tipoRecibo;
        ' when it is on, Fiscales.Set_ReciboAll gets ImpFact. Their return value is passed back
        ' unchanged.
        If Not Pfiscal Then
            Dim Ps As New Facturacion
            Return Ps.RecibosAll(tipoRecibo.ToString, NroRecibo, alldata)
        Else
            Dim Gagnon As New Fiscales
            Return Gagnon.Set_ReciboAll(ImpFact.ToString, NroRecibo, alldata)
        End If
    End Function
    ''' <summary>
    ''' Records in nvaouchers are separated by "|". In each record, the first tab field is split on
    ''' "*", and its fifth item is a file path to print.
    ''' </summary>
    Friend Function ReciboAllPos(ByVal nvaouchers As String) As Boolean
        Dim Mch As New MchSePotocols
        Dim remy As String = ""
        If nvaouchers = "" Then Return False
        Dim tsempsto() As String = Split(nvaouchers, "|")
        Dim cuentaTotales As Integer = 0
        Try
            ' The last piece after the final "|" is skipped, so the input must end with "|".
            ' "a|b|" prints a and b, while a single record with no "|" prints nothing and returns
            ' False.
            Dim Totaldeitems As Integer = UBound(tsempsto) - 1
            For x As Integer = 0 To Totaldeitems
                Dim tsempsto0() As String = Split(tsempsto(x), vbTab)
                remy = tsempsto0(0)
                Dim tsempsto1() As String = Split(remy, "*")
                ' A record with fewer than five "*" items throws, and the whole call returns
                ' False.
                remy = tsempsto1(4)
                Dim NewRecibo As String = Replace(remy, "\\", "\")
                ' One empty path stops the whole call with False, even if earlier receipts were
                ' already sent.
                If NewRecibo = "" Then Return False
                Dim ChrQty As Integer = ChrInStrQty(NewRecibo, ":")
                ' A path with no colon gets one after its first character, so "C\rec\1.txt"
                ' becomes "C:\rec\1.txt".
                If ChrQty = 0 Then NewRecibo = Left(NewRecibo, 1) & ":" & Mid(NewRecibo, 2)
                If Not Pfiscal Then
                    Dim Ps As New Facturacion
                    ' On the non-fiscal path, the integer returned by ReciboPos is added to the
                    ' count.
                    cuentaTotales = cuentaTotales + Ps.ReciboPos(ImpPedi.ToString, NewRecibo)
                Else
                    ' On the fiscal path, each receipt waits 2 seconds first, and only successful
                    ' sends are counted.
                    Threading.Thread.Sleep(2000)
                    Dim Gagnon As New Fiscales
                    Dim ss As Boolean = Gagnon.Set_RecibosPOS(ImpFact.ToString, NewRecibo)
                    If ss Then cuentaTotales = cuentaTotales + 1
                End If
            Next
            ' Succeeds when at least one receipt was counted.
            If cuentaTotales < 1 Then Return False
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Friend Function Save_ListaSAFE_validado(ByVal what_save As String, ByVal ento As String) As Boolean
        Try
            ' Overwrites data\<ento>.cpl under the company folder with one line: a "Ü" marker
            ' followed by the text in lower case. It uses file number 1, so it must not run while
            ' another routine holds that number.
            FileOpen(1, RutaMain.ToString & EmpFolder & "data\" & ento & ".cpl", OpenMode.Output)
            PrintLine(1, "Ü" & what_save.ToLower)
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function
    Friend Function Open_ListaSAFE_validado(ByVal ento As String) As String
        Dim leo As String = ""
        Try
            FileOpen(1, RutaMain.ToString & EmpFolder & "data\" & ento & ".cpl", OpenMode.Input)
            While EOF(1) <> True
                ' Reads every line but keeps only the last one, dropping its first character,
                ' which is the marker. An empty file gives "", and an error gives Nothing.
                leo = Mid(LineInput(1), 2)
            End While
            FileClose(1)
            Return leo
        Catch ex As Exception
            FileClose(1)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Shows a balloon tooltip on the lug control. An als above 0 is the display time in
    ''' milliseconds. Errors are ignored.
    ''' </summary>
    Friend Sub TopText(ByVal msg As String, ByVal lug As Object, Optional ByVal als As Integer = 0)
        Dim sorge As New ToolTip
        Try
            sorge.IsBalloon = True
            sorge.ToolTipIcon = ToolTipIcon.Info
            If als > 0 Then
                sorge.Show(msg, lug, als)
            Else
                sorge.Show(msg, lug)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Friend Sub Showhelp1(ByVal dima As String, Optional ByVal anclaje As String = "")
        ' The "LoNuevo" topic opens the lomasnuevo page only when a network is available. Without
        ' one it does nothing and shows no message.
        If dima = "LoNuevo" Then
            '''Mostrar Pagina de las ultimas modificaciones
            If My.Computer.Network.IsAvailable Then
                Try
                    web1.Text = "Ultimas modificaciones del Producto"
                    web1.EsconderBarra(False)
                    web1.wbro1.Navigate(lomasnuevo)
                    web1.Show()
                Catch ex As Exception
                End Try
            End If
            Exit Sub
        End If
        ' Other topics load Ayuda\<dima>.htm from the program folder. anclaje is added to the end
        ' as-is, so it can carry an in-page anchor such as "#pagos".
        Dim ss1 As String = RutaMain.ToString() & "Ayuda\" & dima & ".htm"
        If My.Computer.FileSystem.FileExists(ss1) Then
            web1.Text = "Ayuda Sistemas DordaBex - Selvitix  Vers. 1.1.35 Tema (" & dima & ")"
            web1.EsconderBarra(False)
            web1.wbro1.Navigate(ss1 & anclaje)
            web1.Show()
            Exit Sub
        End If
        MsgBox("¡No se ha encontrado el Indice de Ayuda!", MsgBoxStyle.Exclamation, "Ayuda Local")
    End Sub
    ''' <summary>
    ''' Rows alternate between colours: row 0 gets cosa1, row 1 white, row 2 cosa1, and so on. An
    ''' exception leaves the rows painted up to that point.
    ''' </summary>
    Friend Sub ColorearInterFilas(ByVal spp As System.Windows.Forms.DataGridView, ByVal cosa1 As Color)
        Dim rest As Integer
        Dim aColor As Boolean
        Try

            Dim I As Integer
            aColor = False
            For rest = 0 To spp.Rows.Count - 1    '//// Pintar filas
                If aColor = False Then
                    For I = 0 To spp.ColumnCount - 1
                        spp(I, rest).Style.BackColor = cosa1
                    Next
                    aColor = True
                Else
                    For I = 0 To spp.ColumnCount - 1
                        spp(I, rest).Style.BackColor = System.Drawing.Color.White
                    Next
                    aColor = False
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' An nfilas outside the grid's rows is silently ignored by the Catch.
    ''' </summary>
    Friend Sub ColorearUnaLinea(ByVal spp As System.Windows.Forms.DataGridView, ByVal nfilas As Integer, ByVal cosa1 As Color)
        Try

            Dim I As Integer
            For I = 0 To spp.ColumnCount - 1
                spp(I, nfilas).Style.BackColor = cosa1
            Next
        Catch ex As Exception

        End Try
    End Sub
    Friend Function CambiarImagePr(ByVal IMGNAME As String, ByVal ancho As Integer, ByVal alto As Integer, ByVal UBICACIONsAVED As String) As Boolean
        If IMGNAME = Nothing Or UBICACIONsAVED = Nothing Then Return False
        ' The source Bitmap is created before the Try, so a missing or unreadable file throws to
        ' the caller.
        Dim imgOriginal As New Bitmap(IMGNAME)
        Dim imgDestino As Bitmap
        Dim graph As Graphics

        Dim nWidth As Integer
        Dim nHeight As Integer
        Dim newX As Integer
        Dim newY As Integer
        Dim newWidth As Integer
        Dim newHeight As Integer

        nWidth = ancho
        nHeight = alto
        imgDestino = New Bitmap(nWidth, nHeight)
        graph = Graphics.FromImage(imgDestino)
        Try

            ' A landscape image is fitted to the width and centred vertically. 800x400 into
            ' 200x200 gives a height of 200*400/800=100 and newY=100-50=50. Portrait and square
            ' images are fitted to the height and centred horizontally.
            If imgOriginal.Width > imgOriginal.Height Then
                newHeight = (ancho * imgOriginal.Height) / imgOriginal.Width
                newWidth = ancho
                newY = nHeight / 2 - newHeight / 2
                newX = 0
            Else
                newHeight = alto
                newWidth = (alto * imgOriginal.Width) / imgOriginal.Height
                newX = nWidth / 2 - newWidth / 2
                newY = 0
            End If

            graph.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            graph.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

            ' The white fill shows in the bands left around the scaled image.
            graph.Clear(Color.White)
            graph.DrawImage(imgOriginal, New Rectangle(newX, newY, newWidth, newHeight), New Rectangle(0, 0, imgOriginal.Width, imgOriginal.Height), GraphicsUnit.Pixel)
            ' Disposing the source releases the lock on its file before Save, so the output can
            ' overwrite the source path.
            imgOriginal.Dispose()
            graph.Dispose()

            Dim MyBitmap As New Bitmap(imgDestino)
            imgDestino.Dispose()
            MyBitmap.Save(UBICACIONsAVED, System.Drawing.Imaging.ImageFormat.Jpeg)
            MyBitmap.Dispose()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' For each product with pden '1' that has a CB&lt;pcode&gt;.lss file, ABuscaComb imports the
    ''' file, and the file is deleted only when the import returns True. Returns True when at least
    ''' one file was migrated.
    ''' </summary>
    Friend Function MigradorCombos() As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim interno As Integer
        MyCommand.CommandText = "select pcode FROM productos where pden='1'"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                For x As Integer = 0 To MyData.Rows.Count - 1
                    If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Data\" & "CB" & MyData.Rows(x).Item("pcode").ToString & ".lss") Then
                        Dim Tra As Boolean = ABuscaComb(MyData.Rows(x).Item("pcode").ToString)
                        If Tra Then
                            If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Data\CB" & MyData.Rows(x).Item("pcode").ToString & ".lss") Then
                                My.Computer.FileSystem.DeleteFile(RutaMain.ToString & EmpFolder & "Data\CB" & MyData.Rows(x).Item("pcode").ToString & ".lss")
                            End If
                            interno = interno + 1
                        End If
                    End If
                Next
            End If
            CN_Close(CoN)
            If interno > 0 Then Return True
            Return False
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Reads a tab-separated combo file. Only lines whose first field is "º" are rows: 1
    ''' percentage, 2 second code, 3 description, 4 cost, 5 sale price, 6 department id, 7
    ''' department name. cventa2 is stored as 0 and cfechaV as today's date.
    ''' </summary>
    Private Function ABuscaComb(ByVal ante As String) As Boolean
        Dim Arcchivo As String = RutaMain.ToString & EmpFolder & "Data\CB" & ante & ".lss"
        Try
            FileOpen(1, Arcchivo, OpenMode.Input)
            Dim totaLinea As Boolean
            Dim cuentaitem As Integer
            While EOF(1) <> True
                Dim Save1(13) As String
                Save1 = Split(LineInput(1), vbTab)
                ' A row line with fewer than eight fields throws. The function then returns False,
                ' and the caller keeps the file.
                If Save1(0) = "º" Then
                    Dim costo As String = ""
                    Dim venta1 As String = ""
                    Dim porc1 As String = ""
                    ' The three numbers are normalized by NumeroSql before going into the SQL
                    ' without quotes. If any of them fails, the row is skipped.
                    If NumeroSql(Save1(4), costo) AndAlso NumeroSql(Save1(5), venta1) AndAlso NumeroSql(Save1(1), porc1) Then
                        totaLinea = CrearVarios("INSERT INTO combosS(cdescribe, ccode1, ccode2, pdepaid, cdepartamento, ccosto, cventa1, cporc1, cventa2, cfechaV) " & _
                                     "VALUES('" & TextoSql(Save1(3)) & "', '" & TextoSql(Replace(ante, "'", "")) & "', '" & TextoSql(Replace(Save1(2), "'", "")) & "', '" & _
                                      Val(Save1(6)) & "', '" & TextoSql(Save1(7)) & "', " & costo & ", " & venta1 & ", " & porc1 & _
                                      ", " & Replace(0, ",", ".") & ",'" & FechaFormatedYMD(Today.Date) & "')", 0)
                    Else
                        totaLinea = False
                    End If
                    If totaLinea Then cuentaitem = cuentaitem + 1
                End If


            End While
            FileClose(1)
            ' The result is True once the whole file is read, even if some inserts failed.
            ' cuentaitem does not affect it.
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function
    Private Function NumeroSql(ByVal valor As String, ByRef texto As String) As Boolean
        Dim n As Double
        ' A comma is turned into a dot before an invariant-culture parse, so " 12,50 " gives
        ' "12.5". "1.234,56" becomes "1.234.56" and fails.
        If Not Double.TryParse(Replace(Trim(valor), ",", "."), System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, n) Then Return False
        texto = n.ToString("R", System.Globalization.CultureInfo.InvariantCulture)
        Return True
    End Function
    Private Function TextoSql(ByVal valor As String) As String
        ' Escapes text for a single-quoted SQL literal. Backslashes are doubled first, then
        ' apostrophes, so "d'or" becomes "d''or" and "a\b" becomes "a\\b".
        Return Replace(Replace(valor, "\", "\\"), "'", "''")
    End Function
    Public Function UpdatePriceCosto(ByVal bfind As String, ByVal deadonde As Integer) As Double
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return 0
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' deadonde 4 reads the cost from servicios by scode. Any other value reads from productos
        ' by pcode.
        If deadonde = 4 Then
            MyCommand.CommandText = "select scosto from servicios where scode =@code"
        Else
            MyCommand.CommandText = "select pcosto from productos where pcode =@code"
        End If
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@code", bfind)


        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            Dim costo As Double
            ' A missing item, a failed connection or an error all give 0.
            If MyData.Rows.Count > 0 Then
                If deadonde = 4 Then
                    costo = Reemplazardecimales(MyData.Rows(0).Item("scosto").ToString)
                Else
                    costo = Reemplazardecimales(MyData.Rows(0).Item("pcosto").ToString)
                End If
            Else
                costo = 0
            End If
            CN_Close(CoN)
            Return costo
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Sets the three taxpayer globals from a code. 0 is a contribuyente only; 3 is a contribuyente
    ''' and a retention agent; 4 and 5 are retention agents only; 1 and 2 are neither. Any other
    ''' code is treated as 0.
    ''' </summary>
    Friend Sub CoContribuy(ByVal lup As Integer)
        If lup = 0 Then
            IsContribuyente = True
            IsAgenteRetIva = False
            MyContribuyentE = 0
        ElseIf lup = 1 Then
            IsContribuyente = False
            IsAgenteRetIva = False
            MyContribuyentE = 1
        ElseIf lup = 2 Then
            IsContribuyente = False
            IsAgenteRetIva = False
            MyContribuyentE = 2
        ElseIf lup = 3 Then
            IsContribuyente = True
            IsAgenteRetIva = True
            MyContribuyentE = 3
        ElseIf lup = 4 Then
            IsContribuyente = False
            IsAgenteRetIva = True
            MyContribuyentE = 4
        ElseIf lup = 5 Then
            IsContribuyente = False
            IsAgenteRetIva = True
            MyContribuyentE = 5
        Else
            IsContribuyente = True
            IsAgenteRetIva = False
            MyContribuyentE = 0
        End If
    End Sub

End Module
