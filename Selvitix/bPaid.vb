''' <summary>
''' Exports data from the local database to semicolon-separated text files for customers, sales and
''' stock, and keeps the six settings those files carry. ExportarFiles asks for a file name and
''' calls Customers_file, Sell_Out_file or Stock_file. Each one queries through the shared
''' MyCommand, MyAdapter, MyData and CoN, cleans every value with iReemplace, cuts it to a field
''' width and writes one line per record to file number 1. Sell_Out_file first runs PrepareSell,
''' which merges the day's sold lines into the hidden VirtualGrid through repeated calls to
''' My_ProductosVendidosEnRango, then calls it once more to copy the totals into dbpaid. ACONF loads
''' the settings from Gpaid_con.dat on load, Gsave writes them, and the export buttons do nothing
''' while the settings are being edited.
''' </summary>
Public Class bPaid
    ''' <summary>
    ''' Hidden accumulator grid. PrepareSell clears its rows and My_ProductosVendidosEnRango fills
    ''' it, one row per matched product key. Sell_Out_file reads it and the final call of
    ''' My_ProductosVendidosEnRango copies it to dbpaid, so it must be filled before either of them
    ''' runs.
    ''' </summary>
    Private VirtualGrid As New DataGridView
    Private Func As Object

    ''' <summary>
    ''' Uppercases first, so only the uppercase accented letters need mapping. It then drops the
    ''' punctuation marks and maps Á É Í Ó Ú Ñ to plain letters, so "Peña, C.A." becomes "PENA CA".
    ''' Decimal and thousands separators are removed as well, so a number such as "12.50" is written
    ''' as "1250".
    ''' </summary>
    Private Function iReemplace(ByVal idato As String) As String
        Dim sTemp As String = Replace(idato.ToUpper, ",", "")
        sTemp = Replace(sTemp, ".", "")
        sTemp = Replace(sTemp, ",", "")
        sTemp = Replace(sTemp, ";", "")
        sTemp = Replace(sTemp, "´", "")
        sTemp = Replace(sTemp, "'", "")
        sTemp = Replace(sTemp, "-", "")
        sTemp = Replace(sTemp, "_", "")
        sTemp = Replace(sTemp, "Á", "A")
        sTemp = Replace(sTemp, "É", "E")
        sTemp = Replace(sTemp, "Í", "I")
        sTemp = Replace(sTemp, "Ó", "O")
        sTemp = Replace(sTemp, "Ú", "U")
        sTemp = Replace(sTemp, "Ñ", "N")
        Return sTemp
    End Function
    ''' <summary>
    ''' Writes a tab-separated listing of every customer, sorted by name, under a header made of the
    ''' company name, RifEmpresa, a title and a row of column headings. A message box reports
    ''' success, and errors inside the writing block go to Errores_locales.
    ''' </summary>
    Private Sub ListaExporta(ByVal nfile As String)
        ' If the connection cannot be opened, nothing is written and no message is shown.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select Cid, crif, cnombre, cdireccion, ctelefono, cdeuda, cpagado, ciafavor, cigrupo FROM clientes order by cnombre asc;"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                Try
                    ' Every method in this class that writes or reads a file uses file number 1,
                    ' so one file must be closed before the next one is opened.
                    FileOpen(1, nfile, OpenMode.Output)
                    PrintLine(1, NombreEmpresa.ToString)
                    PrintLine(1, RifEmpresa.ToString)
                    ' Printing vbCrLf through PrintLine writes a blank line plus the line end that
                    ' PrintLine adds itself.
                    PrintLine(1, vbCrLf)
                    PrintLine(1, "Listado General de Clientes")
                    PrintLine(1, vbCrLf)
                    ' IDpais is the heading of the column that the data lines fill from crif.
                    PrintLine(1, "Codigo " + vbTab + "Nombre" + vbTab + IDpais.ToString + vbTab + "Telefono" + vbTab + "Dirección" + vbTab + "A favor" + vbTab + "Pagado" + vbTab + "Total deuda")
                    For i As Integer = 0 To MyData.Rows.Count - 1
                        ' The output order differs from the SELECT order: code, name, crif, phone,
                        ' address, ciafavor, cpagado and then cdeuda, matching the headings above.
                        PrintLine(1, MyData.Rows(i).Item("cid").ToString + vbTab + MyData.Rows(i).Item("cnombre").ToString + vbTab + MyData.Rows(i).Item("crif").ToString + vbTab + MyData.Rows(i).Item("ctelefono").ToString + vbTab + MyData.Rows(i).Item("cdireccion").ToString + vbTab + MyData.Rows(i).Item("ciafavor").ToString + vbTab + MyData.Rows(i).Item("cpagado").ToString + vbTab + MyData.Rows(i).Item("cdeuda").ToString)
                    Next
                    FileClose(1)
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Catch ex As Exception
                    Errores_locales(Err.Number, ex.Message, "Exportar informe desde Clientes")
                Finally
                    FileClose(1)
                End Try
            End If
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        Finally
            CN_Close(CoN)
        End Try
    End Sub

#Region "Funciones de Archivos Exportados"

    ''' <summary>
    ''' Writes one line per customer, sorted by name. Each line is built from database columns and
    ''' the settings passed in, with many fixed or empty fields. It returns True when the customer
    ''' table had rows, and False when the connection fails, the table is empty, or any exception
    ''' occurs. In every case that reaches the Try block, the connection and file number 1 are
    ''' closed.
    ''' </summary>
    Friend Function Customers_file(ByVal Titulofile As String, ByVal sapcode As String, ByVal sales_area As String, ByVal cod_vendefrom As String, ByVal name_vendefrom As String, ByVal code_route As String, ByVal des_route As String, ByVal nfile As String) As Boolean
        ' Exit Function here returns the Boolean default, False.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Function
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select cid, crif, cnombre, cdireccion, ctelefono, cfechainicio, ccity, ccorreo, cestado, cobservaciones, cddncode, cdateinactive, cclassfif FROM clientes order by cnombre asc;"
        MyAdapter.SelectCommand = MyCommand
        Try
            Dim i As Integer
            MyAdapter.Fill(MyData)
            i = MyData.Rows.Count
            If i > 0 Then
                ' The progress bar is sized to the row count and moved to each row index as lines
                ' are written.
                pb1.Maximum = i
                Dim customer_type As String = "VE"
                FileOpen(1, nfile, OpenMode.Output)
                If Titulofile <> "" Then
                    PrintLine(1, Titulofile)
                End If
                For r As Integer = 0 To i - 1
                    ' The date from FechaFormatedCustomFromYMD, with its slashes removed, is
                    ' reordered as the last four characters, then characters 3–4, then the first
                    ' two. Eight digits in DDMMYYYY order therefore become YYYYMMDD.
                    Dim creation_date As String = Replace(FechaFormatedCustomFromYMD(MyData.Rows(r).Item("cfechainicio").ToString), "/", "")
                    creation_date = Microsoft.VisualBasic.Right(creation_date, 4) & Mid(creation_date, 3, 2) & Microsoft.VisualBasic.Left(creation_date, 2)
                    Dim address1 As String = Trim(MyData.Rows(r).Item("cdireccion").ToString)
                    Dim code_customer As String = MyData.Rows(r).Item("cid").ToString
                    Dim rif_customer As String = Trim(MyData.Rows(r).Item("crif").ToString)
                    Dim name_customer As String = MyData.Rows(r).Item("cnombre").ToString
                    Dim city As String = MyData.Rows(r).Item("ccity").ToString
                    Dim email As String = MyData.Rows(r).Item("ccorreo").ToString
                    ' Val turns a non-numeric or empty cestado into 0, so StateStatus is always a
                    ' numeric string such as "0" or "1".
                    Dim StateStatus As String = Val(MyData.Rows(r).Item("cestado").ToString)
                    Dim observations As String = MyData.Rows(r).Item("cobservaciones").ToString
                    Dim phone As String = MyData.Rows(r).Item("ctelefono").ToString
                    Dim customer_type_id As String = "04"
                    Dim country_iso As String = MyData.Rows(r).Item("cddncode").ToString
                    Dim date_block As String = ""
                    ' A block date is filled only for state 1. Otherwise the field stays empty.
                    If StateStatus = 1 Then
                        'DATEBLOCK
                        date_block = Replace(FechaFormatedCustomFromYMD(MyData.Rows(r).Item("cdateinactive").ToString), "/", "")
                        ' This takes the last two characters, then characters 3–4, then the first
                        ' two, so DDMMYYYY becomes the six-character YYMMDD that fills the 6-wide
                        ' field below.
                        date_block = Microsoft.VisualBasic.Right(date_block, 2) & Mid(date_block, 3, 2) & Microsoft.VisualBasic.Left(date_block, 2)
                    End If
                    ' Chosen by an exact, case-sensitive match of cclassfif against "Tipo B" or
                    ' "Tipo C". Any other text, including empty, keeps the first code.
                    Dim TypeSeniat As String = "010313"
                    If MyData.Rows(r).Item("cclassfif").ToString = "Tipo B" Then
                        TypeSeniat = "012341"
                    ElseIf MyData.Rows(r).Item("cclassfif").ToString = "Tipo C" Then
                        TypeSeniat = "014123"
                    Else
                        TypeSeniat = "010313"
                    End If

                    ' Each field goes through iReemplace and is then cut with Left to its maximum
                    ' width, so longer values are truncated and shorter ones are not padded.
                    ' Fields are joined by ";" with no quoting, which is why iReemplace strips
                    ' separators. The second name field repeats name_customer, and
                    ' Right(creation_date, 6) gives YYMMDD.
                    PrintLine(1, Microsoft.VisualBasic.Left(iReemplace(sapcode), 10) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(code_customer), 20) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(rif_customer), 16) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(name_customer), 35) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(address1), 35) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace("0000000000"), 10) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(city), 40) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(country_iso), 3) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(""), 6) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(customer_type), 3) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(name_customer), 35) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(creation_date), 8) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(sales_area), 6) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(""), 1) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(""), 1) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(code_customer), 20) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(""), 1) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(""), 10) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(""), 6) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(""), 10) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(""), 10) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(""), 1) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(""), 1) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(TypeSeniat), 6) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(""), 1) & ";" &
                                 Microsoft.VisualBasic.Right(iReemplace(creation_date), 6) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(StateStatus), 1) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(customer_type_id), 2) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(date_block), 6) & ";" &
                                 Microsoft.VisualBasic.Left("", 1) & ";" &
                                 Microsoft.VisualBasic.Left("", 1) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(email), 30) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace("2"), 2) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(""), 15) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(""), 15) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(""), 1) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(""), 3) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(observations), 10) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(phone), 16) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(""), 31) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(""), 40) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(""), 40) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(""), 40) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(""), 40) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(""), 1) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(cod_vendefrom), 10) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(name_vendefrom), 30) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(code_route), 15) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(des_route), 30) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(""), 20) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(""), 20) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(""), 20) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(""), 20) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(""), 50) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(""), 10))
                    pb1.Value = r
                Next
            End If
            ' The progress bar is reset and the file closed even when no rows were found;
            ' FileClose(1) with nothing open does not raise an error here.
            pb1.Value = 0
            CN_Close(CoN)
            FileClose(1)
            If i > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' Any failure, including in the query, row reading or file writing, closes everything
            ' and reports False. A file that was partly written stays on disk.
            CN_Close(CoN)
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Takes two dates in dd-mm-yyyy or dd/mm/yyyy form and loads the sales between them, newest
    ''' first, skipping those whose fclienten is 'Anulado'. It rebuilds VirtualGrid from the
    ''' products on those sales and fills dbpaid. It returns True only when at least one product
    ''' line was merged.
    ''' </summary>
    Private Function PrepareSell(ByVal fecha1 As String, ByVal fecha2 As String) As Boolean
        ' Dashes are turned into slashes before FechaFormatedYMD receives the dates.
        fecha1 = Replace(fecha1, "-", "/")
        fecha2 = Replace(fecha2, "-", "/")
        Dim strparm1 As String = "fdate BETWEEN @fecha1 and @fecha2"
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Function
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' Only fixed text is joined into the SQL. The two dates travel as @fecha1 and @fecha2
        ' parameters, which are cleared again after Fill so that later users of the shared
        ' MyCommand do not inherit them.
        MyCommand.CommandText = "select fpedid, fdate, ftipo, fpdesc from ventas where " & strparm1 & " and fclienten<>'Anulado' Order By fdate Desc;"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@fecha1", FechaFormatedYMD(fecha1))
        MyCommand.Parameters.AddWithValue("@fecha2", FechaFormatedYMD(fecha2))
        Dim i As Integer : Dim reg As Integer = 0
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            If MyData.Rows.Count > 0 Then
                ' Columns 0 to 30 give 31 columns, of which My_ProductosVendidosEnRango fills 0–9
                ' on each added row.
                For i = 0 To 30
                    VirtualGrid.Columns.Add(i, "list" & i)
                Next
                ' Rows are cleared so that totals from an earlier run are not merged into this
                ' one.
                VirtualGrid.Rows.Clear()
                VirtualGrid.AllowUserToAddRows = False
                For i = 0 To MyData.Rows.Count - 1
                    ' Each sale is processed with eserv 0 and comitem 1, so lines are merged by
                    ' code plus unit price, and fpdesc is applied as the percentage discount.
                    ' Reemplazardecimales normalises its decimal mark before CDbl. The returned
                    ' counts are summed.
                    reg = reg + My_ProductosVendidosEnRango(MyData.Rows(i).Item("fpedid").ToString, MyData.Rows(i).Item("ftipo").ToString, MyData.Rows(i).Item("fdate").ToString, 0, 1, CDbl(Reemplazardecimales(MyData.Rows(i).Item("fpdesc").ToString)), False)
                Next
                CN_Close(CoN)
                ' The extra call with prepararfinal True only copies VirtualGrid to dbpaid. It
                ' runs only when something was merged.
                If reg > 0 Then
                    My_ProductosVendidosEnRango("", "", "", 0, 2, 0, True)
                    Return True
                Else
                    Return False
                End If
            End If
            CN_Close(CoN)
            Return False
        Catch ex As Exception
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Works in two modes. With prepararfinal False, it loads the lines of one document (nfile,
    ''' ante, ndate) into a temporary grid, keeps those that pass the eserv filter, and either adds
    ''' them to VirtualGrid or adds their quantity, net amount and column 11 to a matching row. It
    ''' returns how many lines were used. With prepararfinal True, the other arguments are ignored,
    ''' dbpaid is rebuilt from VirtualGrid, and the number of rows copied is returned.
    ''' </summary>
    Public Function My_ProductosVendidosEnRango(ByVal nfile As String, ByVal ante As String, ByVal ndate As String, ByVal eserv As Short, ByVal comitem As Short, ByVal GlobalDescuento As Double, ByVal prepararfinal As Boolean) As Integer
        Dim i As Integer
        If prepararfinal = False Then
            Dim dg1 As New DataGridView
            ' One column for each of the 37 values a line of Find_ItemsHereOnDocuments holds.
            For i = 0 To 36
                dg1.Columns.Add(i, "c" & i)
            Next
            dg1.AllowUserToAddRows = False
            ' If the document's lines cannot be found, nothing is merged and 0 is returned.
            If Find_ItemsHereOnDocuments(nfile, ante, ndate, dg1) = False Then Return 0
            Dim Resultado As String = ""
            Dim Reg As Integer
            For i = 0 To dg1.RowCount - 1
                Dim tserv As Short
                Dim tserv2 As Short
                ' eserv 0 keeps lines with column 13 equal to 0 or column 8 equal to 2. eserv 1
                ' keeps those with either column equal to 1. Any other eserv leaves both targets
                ' at 0.
                If eserv = 0 Then
                    tserv = 0 : tserv2 = 2
                ElseIf eserv = 1 Then
                    tserv = 1 : tserv2 = 1
                End If
                If Val(dg1.Item(13, i).Value) = tserv Or Val(dg1.Item(8, i).Value) = tserv2 Then
                    ' The merge key: comitem 0 uses the code in column 1 only, 1 adds the unit
                    ' price in column 3, and 2 adds column 24. Any other comitem leaves Resultado
                    ' as it was, which starts as "".
                    If comitem = 0 Then
                        Resultado = _EncuentraResultado(dg1.Item(1, i).Value, 1, 0, "", 0)
                    ElseIf comitem = 1 Then
                        Resultado = _EncuentraResultado(dg1.Item(1, i).Value, 1, 1, dg1.Item(3, i).Value, 3)
                    ElseIf comitem = 2 Then
                        Resultado = _EncuentraResultado(dg1.Item(1, i).Value, 1, 1, dg1.Item(24, i).Value, 24)
                    End If
                    Dim MyPreEfec As Double = dg1.Item(4, i).Value
                    ' GlobalDescuento is a percentage of the line amount in column 4. With 50 and
                    ' 10, Ndescuento is 5 and the stored amount is 45, formatted through
                    ' My_Formati to DecTot decimals.
                    Dim Ndescuento As Double = MyPreEfec * GlobalDescuento / 100
                    MyPreEfec = My_Formati(MyPreEfec - Ndescuento, DecTot, 0)
                    Dim counten As Double = 1
                    ' Column 23 multiplies the quantity only when it is numeric and above 1. A
                    ' quantity of 2 with 12 there adds 24, while blank, 0 or 1 leaves it as 2.
                    If IsNumeric(dg1.Item(23, i).Value) Then
                        If CDbl(dg1.Item(23, i).Value) > 1 Then counten = dg1.Item(23, i).Value
                    End If
                    ' "x" means no existing row has this key, so a new row is added. Otherwise
                    ' Resultado holds the row index to add into.
                    If Resultado = "x" Then
                        ' The new row takes quantity, code, column 2, unit price, discounted
                        ' amount, tax name and columns 6, 7, 8 and 11. This is the VirtualGrid
                        ' layout that the final mode and Sell_Out_file read.
                        VirtualGrid.Rows.Add(CDbl(dg1.Item(0, i).Value) * counten, dg1.Item(1, i).Value, dg1.Item(2, i).Value, dg1.Item(3, i).Value, MyPreEfec, dg1.Item(5, i).Value, dg1.Item(6, i).Value, dg1.Item(7, i).Value, dg1.Item(8, i).Value, dg1.Item(11, i).Value)
                        Reg = Reg + 1
                    Else
                        Dim day As Integer = CInt(Val(Resultado))
                        ' Only quantity, net amount and column 9 are added up. The other columns
                        ' keep the values of the first line that created the row.
                        VirtualGrid.Item(0, day).Value += CDbl(dg1.Item(0, i).Value) * counten
                        VirtualGrid.Item(4, day).Value += MyPreEfec
                        VirtualGrid.Item(9, day).Value += CDbl(dg1.Item(11, i).Value)
                        Reg = Reg + 1
                    End If
                End If
            Next
            Return Reg
        Else
            ' Columns are cleared before the rows and then rebuilt, so dbpaid always has these ten
            ' headings, some of them built from Mone and IVApais.
            Me.dbpaid.Columns.Clear()
            Me.dbpaid.Rows.Clear()
            Me.dbpaid.Columns.Add(0, "Codigo")
            Me.dbpaid.Columns.Add(1, "Producto")
            Me.dbpaid.Columns.Add(2, "Departamento")
            Me.dbpaid.Columns.Add(3, "Precio " + Mone.ToString)
            Me.dbpaid.Columns.Add(4, IVApais.ToString)
            Me.dbpaid.Columns.Add(5, "Salidas")
            Me.dbpaid.Columns.Add(6, "Total Salidas S/" + IVApais.ToString + " " + Mone.ToString)
            Me.dbpaid.Columns.Add(7, "Total Costo " + Mone.ToString)
            Me.dbpaid.Columns.Add(8, "Total " + IVApais.ToString + " " + Mone.ToString)
            Me.dbpaid.Columns.Add(9, "Tipo Producto")
            Me.dbpaid.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Me.dbpaid.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Me.dbpaid.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Me.dbpaid.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            For i = 0 To VirtualGrid.RowCount - 1
                Dim PrTax As Double
                ' The tax name in column 5 picks Iva1, Iva2 or Iva3 when it equals
                ' DevTaxNameSTR(1), (2) or (3). The fourth name and any unknown name give a rate
                ' of 0.
                If VirtualGrid.Item(5, i).Value = DevTaxNameSTR(1) Then
                    PrTax = Iva1
                ElseIf VirtualGrid.Item(5, i).Value = DevTaxNameSTR(2) Then
                    PrTax = Iva2
                ElseIf VirtualGrid.Item(5, i).Value = DevTaxNameSTR(3) Then
                    PrTax = Iva3
                ElseIf VirtualGrid.Item(5, i).Value = DevTaxNameSTR(4) Then
                    PrTax = 0
                Else
                    PrTax = 0
                End If
                ' The rate is rounded to two decimals through Format before use. An amount of 1000
                ' at a rate of 16 gives "160.00", shown with thousands grouping in the current
                ' culture.
                Dim ivatot As String = Format(CDbl(VirtualGrid.Item(4, i).Value) * CDbl(Format(PrTax, "00.00")) / 100, "#,##0.00")
                ' dbpaid is filled in the order code, name, column 8, unit price, tax name,
                ' quantity, net amount, column 9 total, tax total and column 6.
                dbpaid.Rows.Add(VirtualGrid.Item(1, i).Value, VirtualGrid.Item(2, i).Value, VirtualGrid.Item(8, i).Value, VirtualGrid.Item(3, i).Value, VirtualGrid.Item(5, i).Value, _
                            VirtualGrid.Item(0, i).Value, Format(CDbl(VirtualGrid.Item(4, i).Value), "#,##0.00"), Format(CDbl(VirtualGrid.Item(9, i).Value), "#,##0.00"), ivatot, VirtualGrid.Item(6, i).Value)
            Next
            ' After the loop, i equals VirtualGrid.RowCount, so that is the count returned.
            Return i
        End If
    End Function

    ''' <summary>
    ''' Linear search of VirtualGrid for the first row whose column ubicafield matches icomp and,
    ''' when ifirst is 1, whose column ubicafield1 also matches icomp1. Both comparisons ignore
    ''' case. It returns the row index as a string, or "x" when the grid is empty or nothing
    ''' matches.
    ''' </summary>
    Private Function _EncuentraResultado(ByVal icomp As String, ByVal ubicafield As Integer, ByVal ifirst As Short, ByVal icomp1 As String, ByVal ubicafield1 As Integer) As String
        If VirtualGrid.Rows.Count = 0 Then Return "x"
        Dim Resultado As String = "x"
        For i As Integer = 0 To VirtualGrid.RowCount - 1
            If ifirst = 1 Then
                If UCase(icomp) = UCase(VirtualGrid.Item(ubicafield, i).Value) And UCase(icomp1) = UCase(VirtualGrid.Item(ubicafield1, i).Value) Then
                    Resultado = i
                    Exit For
                End If
            Else
                If UCase(icomp) = UCase(VirtualGrid.Item(ubicafield, i).Value) Then
                    Resultado = i
                    Exit For
                End If
            End If
        Next
        Return Resultado
    End Function

    ''' <summary>
    ''' Writes one line per row of VirtualGrid for the sales of the date shown in Main.LblFecaja. It
    ''' returns True only when PrepareSell succeeded and at least one row was written. If
    ''' PrepareSell fails, the file is never opened.
    ''' </summary>
    Friend Function Sell_Out_file(ByVal Titulofile As String, ByVal sapcode As String, ByVal sales_area As String, ByVal cod_vendefrom As String, ByVal code_route As String, ByVal nfile As String) As Boolean
        ' Both ends of the range come from the same label, so the export always covers a single
        ' day.
        Dim datefrom As Date = Main.LblFecaja.Text
        Dim dateto As Date = Main.LblFecaja.Text
        Dim i As Integer
        ' Dates are passed to PrepareSell as dd-mm-yyyy, zero-padded through Format.
        If PrepareSell(Format(datefrom.Day, "00") & "-" & Format(datefrom.Month, "00") & "-" & datefrom.Year, Format(dateto.Day, "00") & "-" & Format(dateto.Month, "00") & "-" & dateto.Year) Then
            Dim iRow As Integer
            Try
                iRow = VirtualGrid.Rows.Count
                If iRow > 0 Then
                    pb1.Maximum = iRow
                    FileOpen(1, nfile, OpenMode.Output)
                    If Titulofile <> "" Then
                        PrintLine(1, Titulofile)
                    End If
                    For i = 0 To iRow - 1
                        Dim activity As String = "ecode"
                        ' This takes the last four characters, then characters 4–5, then the first
                        ' two of the label. A label in dd/mm/yyyy form becomes yyyymmdd.
                        Dim transaction_date As String = Microsoft.VisualBasic.Right(Main.LblFecaja.Text, 4) & Mid(Main.LblFecaja.Text, 4, 2) & Microsoft.VisualBasic.Left(Main.LblFecaja.Text, 2)
                        Dim operation As String = "F2"
                        Dim invoice_num As String = "00066"
                        ' VirtualGrid's row: 0 quantity, 1 code, 3 unit price, 4 line total after the discount.
                        Dim item_code As String = VirtualGrid.Item(1, i).Value
                        Dim quantity As String = VirtualGrid.Item(0, i).Value
                        Dim gross_price As String = My_Formati(CDbl(VirtualGrid.Item(3, i).Value), DecTot, 0)
                        ' Net unit price is the line total divided by quantity. A line total of 90
                        ' for quantity 3 gives 30. With a gross price of 35, totalGross is 105 and
                        ' totalDiscount is 105 − 90 = 15. A quantity of 0 would make this division
                        ' fail, and the Catch would then return False.
                        Dim net_price As String = My_Formati(CDbl(VirtualGrid.Item(4, i).Value) / CDbl(quantity), DecTot, 0)
                        Dim totalDiscount As String = My_Formati(CDbl(gross_price) * CDbl(quantity) - CDbl(VirtualGrid.Item(4, i).Value), DecTot, 0)
                        ' A zero discount is written as an empty field rather than 0.
                        If CDbl(totalDiscount) = 0 Then totalDiscount = ""
                        Dim totalGross As String = My_Formati(CDbl(gross_price) * CDbl(quantity), DecTot, 0)
                        Dim code_saleman As String = "001"
                        Dim characteristic As String = "V"
                        ' characteristic becomes "R" only when operation is "RE"; with "F2" it
                        ' stays "V".
                        If operation = "RE" Then
                            characteristic = "R"
                        End If
                        ' Field widths and cleaning follow the same Left(iReemplace(...)) pattern
                        ' as the customer file. invoice_num is the only value written without
                        ' iReemplace, and item_code fills two fields.
                        PrintLine(1, Microsoft.VisualBasic.Left(iReemplace(sapcode), 10) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(item_code), 20) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(item_code), 20) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(""), 2) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(operation), 4) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(cod_vendefrom), 10) & ";" &
                                 Microsoft.VisualBasic.Left(invoice_num, 15) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(transaction_date), 8) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(activity), 18) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(quantity), 5) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace("EA"), 2) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(gross_price), 10) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(net_price), 10) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(totalDiscount), 10) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(totalGross), 10) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(code_saleman), 3) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(characteristic), 1) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(""), 1) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(""), 10) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(sales_area), 6) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(code_route), 6) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(""), 35) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace("WS01"), 4))
                        pb1.Value = i
                    Next
                End If
                pb1.Value = 0
                CN_Close(CoN)
                FileClose(1)
                ' After a completed loop, i equals iRow, so any written row yields True.
                If i > 0 Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                CN_Close(CoN)
                FileClose(1)
                Return False
            End Try
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Writes one stock line per product that has a pintercode, with products ordered by
    ''' description. It returns True when the product table has rows, even if every row was skipped
    ''' for an empty pintercode. It returns False on a connection failure, an empty table or an
    ''' exception.
    ''' </summary>
    Friend Function Stock_file(ByVal Titulofile As String, ByVal sapcode As String, ByVal sales_area As String, ByVal cod_vendefrom As String, ByVal code_route As String, ByVal nfile As String) As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Function
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select pcode, pintercode, pdatevoid, pcostoreal, pexiste, pdeposito1, pdeposito2, pdeposito3, pdeposito4, pdeposito5, pdeposito6, pdeposito7, pdeposito8, pdeposito9, pdeposito10, papartado, pcomprometido, pventa1 FROM productos order by pdescribe asc;"
        MyAdapter.SelectCommand = MyCommand
        Try
            Dim i As Integer
            MyAdapter.Fill(MyData)
            i = MyData.Rows.Count
            If i > 0 Then
                pb1.Maximum = i
                FileOpen(1, nfile, OpenMode.Output)
                If Titulofile <> "" Then
                    PrintLine(1, Titulofile)
                End If
                For r As Integer = 0 To i - 1
                    Dim cxcode As String = MyData.Rows(r).Item("pintercode").ToString
                    ' Products with an empty pintercode produce no line, but the progress bar
                    ' still moves past them.
                    If cxcode <> "" Then
                        ' The first field is the date of Main.LblFecaja reordered to yyyymmdd, in
                        ' the same way as in Sell_Out_file.
                        Dim operation As String = Microsoft.VisualBasic.Right(Main.LblFecaja.Text, 4) & Mid(Main.LblFecaja.Text, 4, 2) & Microsoft.VisualBasic.Left(Main.LblFecaja.Text, 2)
                        ' Stock on hand is the main quantity plus the ten depots. Each value is
                        ' read through My_Formati and Reemplazardecimales, and added as a number.
                        Dim totalexist As Double = _
                            CDbl(Reemplazardecimales(My_Formati(MyData.Rows(r).Item("pexiste").ToString, 3, 0))) + _
                            CDbl(Reemplazardecimales(My_Formati(MyData.Rows(r).Item("pdeposito1").ToString, 3, 0))) + _
                            CDbl(Reemplazardecimales(My_Formati(MyData.Rows(r).Item("pdeposito2").ToString, 3, 0))) + _
                            CDbl(Reemplazardecimales(My_Formati(MyData.Rows(r).Item("pdeposito3").ToString, 3, 0))) + _
                            CDbl(Reemplazardecimales(My_Formati(MyData.Rows(r).Item("pdeposito4").ToString, 3, 0))) + _
                            CDbl(Reemplazardecimales(My_Formati(MyData.Rows(r).Item("pdeposito5").ToString, 3, 0))) + _
                            CDbl(Reemplazardecimales(My_Formati(MyData.Rows(r).Item("pdeposito6").ToString, 3, 0))) + _
                            CDbl(Reemplazardecimales(My_Formati(MyData.Rows(r).Item("pdeposito7").ToString, 3, 0))) + _
                            CDbl(Reemplazardecimales(My_Formati(MyData.Rows(r).Item("pdeposito8").ToString, 3, 0))) + _
                            CDbl(Reemplazardecimales(My_Formati(MyData.Rows(r).Item("pdeposito9").ToString, 3, 0))) + _
                            CDbl(Reemplazardecimales(My_Formati(MyData.Rows(r).Item("pdeposito10").ToString, 3, 0)))
                        Dim totalComprometido As Double = CDbl(Reemplazardecimales(My_Formati(MyData.Rows(r).Item("pcomprometido").ToString, 3, 0))) + _
                            CDbl(Reemplazardecimales(My_Formati(MyData.Rows(r).Item("papartado").ToString, 3, 0)))
                        Dim status As String = "DISPONIBLE"
                        ' With all stock fields at zero and committed plus reserved not negative,
                        ' the product is marked BLOQUEADO. For example, 0 on hand with 0 committed
                        ' is blocked, while any nonzero stock leaves it DISPONIBLE.
                        If totalexist = 0 And totalComprometido >= 0 Then
                            status = "BLOQUEADO"
                        End If
                        ' The written quantity is committed plus on hand. Any comma becomes a dot
                        ' here, and iReemplace then removes the dot, as it does for every
                        ' separator.
                        Dim totalExistenciafin As String = Replace(totalComprometido + totalexist, ",", ".")
                        Dim costo As String = My_Formati(MyData.Rows(r).Item("pcostoreal").ToString, DecTot, 0)
                        Dim precio As String = My_Formati(MyData.Rows(r).Item("pventa1").ToString, DecTot, 0)
                        Dim serv As String = MyData.Rows(r).Item("pcode").ToString

                        Dim avail As String = MyData.Rows(r).Item("pdatevoid").ToString
                        ' Only a 10-character pdatevoid is used, and it is reordered like
                        ' dd/mm/yyyy into yyyymmdd. Any other length leaves the field empty.
                        If Len(avail) = 10 Then
                            Dim auxdate As String = avail
                            avail = Microsoft.VisualBasic.Right(auxdate, 4) & Mid(auxdate, 4, 2) & Microsoft.VisualBasic.Left(auxdate, 2)
                        Else
                            avail = ""
                        End If

                        PrintLine(1, Microsoft.VisualBasic.Left(iReemplace(operation), 8) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(sapcode), 10) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(sales_area), 6) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(cxcode), 18) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(status), 30) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace("WS01"), 4) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(totalExistenciafin), 10) & ";" &
                                 Microsoft.VisualBasic.Left("EA", 3) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(costo), 10) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(precio), 10) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(serv), 10) & ";" &
                                 Microsoft.VisualBasic.Left(iReemplace(avail), 8))
                    End If
                    pb1.Value = r
                Next
            End If
            pb1.Value = 0
            CN_Close(CoN)
            FileClose(1)
            If i > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            CN_Close(CoN)
            FileClose(1)
            Return False
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Runs the Stock export, the same as ToolStripButton8, but without the editing check.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ExportarFiles(2)
    End Sub

    ''' <summary>
    ''' alum 1 exports Sell Out, 2 exports Stock, and any other value exports Customers. Exceptions
    ''' are caught and reported through Errores_locales.
    ''' </summary>
    Private Sub ExportarFiles(ByVal alum As Short)
        ' The chosen name is used for the dialog title, the default file name and the messages.
        Dim nombref As String
        Dim save As New SaveFileDialog()
        If alum = 1 Then
            nombref = "Sell Out"
        ElseIf alum = 2 Then
            nombref = "Stock"
        Else
            nombref = "Customers"
        End If
        save.Title = "Exportar Archivo " & nombref
        save.Filter = "Archivo de Excel (*.csv) |*.csv"
        save.FileName = nombref
        Try
            ' Cancelling the dialog does nothing. A False result from an export function also
            ' shows no message.
            If save.ShowDialog() = DialogResult.OK Then
                If alum = 1 Then
                    ' Passing "" as Titulofile means no header line is written. The remaining
                    ' arguments are the saved settings as shown in the text boxes.
                    If Sell_Out_file("", Me.txtsapcode.Text, Me.txtsalesarea.Text, Me.txtcodvendefrom.Text, Me.txtcoderoute.Text, save.FileName) Then
                        MsgBox("Archivo " & nombref & " Creado Satisfactoriamente", MsgBoxStyle.Information, "Archivo Creado")
                    End If
                ElseIf alum = 2 Then
                    If Stock_file("", Me.txtsapcode.Text, Me.txtsalesarea.Text, Me.txtcodvendefrom.Text, Me.txtcoderoute.Text, save.FileName) Then
                        MsgBox("Archivo " & nombref & " Creado Satisfactoriamente", MsgBoxStyle.Information, "Archivo Creado")
                    End If
                Else
                    If Customers_file("", Me.txtsapcode.Text, Me.txtsalesarea.Text, Me.txtcodvendefrom.Text, Me.txtnamevendefrom.Text, Me.txtcoderoute.Text, Me.txtdesroute.Text, save.FileName) Then
                        MsgBox("Archivo " & nombref & " Creado Satisfactoriamente", MsgBoxStyle.Information, "Archivo Creado")
                    End If
                End If
            End If
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Exportar Archivo " & nombref)
        End Try
    End Sub

    ''' <summary>
    ''' Colours the label and loads the saved settings into the text boxes.
    ''' </summary>
    Private Sub bPaid_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Label86.BackColor = MyColorDordaBex
        ACONF()
    End Sub

    ''' <summary>
    ''' Enters edit mode: the settings group becomes editable and the edit button is disabled until
    ''' the settings are saved or cancelled.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tledit.Click
        Me.gpbox.Enabled = True : Me.cmdsalvar.Enabled = True : Me.cmdcancel.Enabled = True
        Me.tledit.Enabled = False
    End Sub

    Private Sub cmdsalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsalvar.Click
        ' All six settings are required. Only the first empty one is reported, and nothing is
        ' saved.
        If Me.txtsapcode.Text = "" Then
            MsgBox("Datos incompletos, Introduzca el codido asignado", MsgBoxStyle.Exclamation, "Falta uno o mas Datos necesarios")
            Exit Sub
        ElseIf Me.txtsalesarea.Text = "" Then
            MsgBox("Datos incompletos, Introduzca el codido de area de ventas", MsgBoxStyle.Exclamation, "Falta uno o mas Datos necesarios")
            Exit Sub
        ElseIf Me.txtcodvendefrom.Text = "" Then
            MsgBox("Datos incompletos, Introduzca el codido de Vendedor", MsgBoxStyle.Exclamation, "Falta uno o mas Datos necesarios")
            Exit Sub
        ElseIf Me.txtcoderoute.Text = "" Then
            MsgBox("Datos incompletos, Introduzca el codido de Ruta", MsgBoxStyle.Exclamation, "Falta uno o mas Datos necesarios")
            Exit Sub
        ElseIf Me.txtnamevendefrom.Text = "" Then
            MsgBox("Datos incompletos, Introduzca el Nombre del Vendedor", MsgBoxStyle.Exclamation, "Falta uno o mas Datos necesarios")
            Exit Sub
        ElseIf Me.txtdesroute.Text = "" Then
            MsgBox("Datos incompletos, Introduzca la Ruta de Despacho", MsgBoxStyle.Exclamation, "Falta uno o mas Datos necesarios")
            Exit Sub
        End If
        ' If Gsave fails, no message appears and the form stays in edit mode.
        If Gsave() Then
            MsgBox("Configuración almacenda Satisfactoriamente", MsgBoxStyle.Information, "Datos almacenados")
            Me.gpbox.Enabled = False
            Me.tledit.Enabled = True
            Me.cmdsalvar.Enabled = False
            Me.cmdcancel.Enabled = False
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Overwrites Gpaid_con.dat under RutaMain and EmpFolder with twelve lines. The first six carry
    ''' the settings in the order ACONF reads them back, and the last six are empty slots. It
    ''' returns False if the file cannot be written.
    ''' </summary>
    Private Function Gsave() As Boolean
        Dim archivo As String = RutaMain.ToString & EmpFolder & "Data\Gpaid_con.dat"
        Try
            FileOpen(1, archivo, OpenMode.Output)
            ' Every line starts with "Ü", which ACONF drops with Mid(..., 2). This keeps an empty
            ' value from producing an empty line.
            PrintLine(1, "Ü" & txtsapcode.Text)
            PrintLine(1, "Ü" & txtsalesarea.Text)
            PrintLine(1, "Ü" & txtcodvendefrom.Text)
            PrintLine(1, "Ü" & txtcoderoute.Text)
            PrintLine(1, "Ü" & txtnamevendefrom.Text)
            PrintLine(1, "Ü" & txtdesroute.Text)
            PrintLine(1, "Ü")
            PrintLine(1, "Ü")
            PrintLine(1, "Ü")
            PrintLine(1, "Ü")
            PrintLine(1, "Ü")
            PrintLine(1, "Ü")
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads Gpaid_con.dat line by line into tX, dropping each line's first character, and copies
    ''' the first six entries into the text boxes. A missing file returns False and leaves the boxes
    ''' unchanged.
    ''' </summary>
    Private Function ACONF()
        Dim archivo As String = RutaMain.ToString & EmpFolder & "Data\Gpaid_con.dat"
        ' tX(12) gives 13 slots. A file with more than 13 lines raises an exception inside the
        ' loop, so no box is filled and False is returned. A shorter file leaves the missing
        ' entries as Nothing, which shows as empty text.
        Dim tX(12) As String
        Dim RA As Integer
        Try
            FileOpen(1, archivo, OpenMode.Input)
            Do Until EOF(1)
                tX(RA) = Mid(LineInput(1), 2)
                RA += 1
            Loop
            txtsapcode.Text = tX(0)
            txtsalesarea.Text = tX(1)
            txtcodvendefrom.Text = tX(2)
            txtcoderoute.Text = tX(3)
            txtnamevendefrom.Text = tX(4)
            txtdesroute.Text = tX(5)
            RA = 0
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Leaves edit mode without saving; the text boxes keep whatever was typed.
    ''' </summary>
    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        Me.gpbox.Enabled = False
        Me.tledit.Enabled = True
        Me.cmdsalvar.Enabled = False
        Me.cmdcancel.Enabled = False
    End Sub

    ''' <summary>
    ''' Closes the form and then disposes it.
    ''' </summary>
    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton12.Click
        Me.Close()
        MyBase.Dispose()
    End Sub

    Private Sub ToolStripButton2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' Exports are ignored while the settings are being edited, so the text boxes they read
        ' hold the saved values.
        If Me.cmdsalvar.Enabled = True Then Exit Sub
        ExportarFiles(0)
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        If Me.cmdsalvar.Enabled = True Then Exit Sub
        ExportarFiles(1)
    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        If Me.cmdsalvar.Enabled = True Then Exit Sub
        ExportarFiles(2)
    End Sub
End Class
