' Builds three reports into the shared Lreports.Dbh grid: exchange rates read from a
' pipe-delimited file, discounts or commissions per sold document, and an IGTF amount per outgoing
' document. The two database reports connect with ConectaLe and run their query through the shared
' MyCommand and MyAdapter into MyData. They close CoN with CN_Close on both the normal and the
' exception path. The discount and commission report runs in two passes: accepted ventas rows are
' staged in VirtualGrid, then _DctsoComisionesxProductos reads that grid back by column index,
' asks MontoGlobalDctComixProd for each document's item-level amount, and clears VirtualGrid. Each
' report then calls its own totals routine, and any exception makes it return False.
Imports System.Data.OleDb
Imports System.Data.DataSet
Imports System.Text
Imports System.Web
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports MySql.Data.Types

Imports Microsoft.VisualBasic.FileIO.FileSystem

Partial Public Class ReportsAll

#Region "OTROS INFORMES"
#Region "REPORTE DE TASAS DE CAMBIO"
    ''' <summary>
    ''' Fills Dbh with 18 columns: date, time, five groups of rate plus two converted amounts, and
    ''' user. When fechaexacta is non-empty, only lines whose first field equals it exactly are
    ''' shown; an empty value shows every line. Returns False if the file is missing, if no row is
    ''' added, or if any line throws while being read or converted.
    ''' </summary>
    Friend Function Inf_RepTasasChange(ByVal nfile As String, ByVal fechaexacta As String) As Boolean
        Dim nfilechofer As String

        ' The parts are joined with no separator added between RutaMain and EmpFolder, or between
        ' EmpFolder and "Servicios\", so those values must already end with a path separator.
        nfilechofer = RutaMain.ToString & EmpFolder & "Servicios\ftch_6" & nfile & ".dat"

        If Not My.Computer.FileSystem.FileExists(nfilechofer) Then
            Return False
        End If

        Dim ConL As New StringBuilder

        Lreports.lblmor.Text = ""

        Try
            ' Dbh is shared by every report in this class, so its columns and rows are rebuilt
            ' here; otherwise columns left by a previous report would remain.
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(0, "Fecha")
            Lreports.Dbh.Columns.Add(1, "Hora")
            Lreports.Dbh.Columns.Add(2, "Tasa")
            Lreports.Dbh.Columns.Add(3, "Cambio A " & Mone.ToString)
            Lreports.Dbh.Columns.Add(4, "Cambio B " & Mone.ToString)
            Lreports.Dbh.Columns.Add(5, "Tasa")
            Lreports.Dbh.Columns.Add(6, "Cambio A " & Mone.ToString)
            Lreports.Dbh.Columns.Add(7, "Cambio B " & Mone.ToString)
            Lreports.Dbh.Columns.Add(8, "Tasa")
            Lreports.Dbh.Columns.Add(9, "Cambio A " & Mone.ToString)
            Lreports.Dbh.Columns.Add(10, "Cambio B " & Mone.ToString)
            Lreports.Dbh.Columns.Add(11, "Tasa")
            Lreports.Dbh.Columns.Add(12, "Cambio A " & Mone.ToString)
            Lreports.Dbh.Columns.Add(13, "Cambio B " & Mone.ToString)
            Lreports.Dbh.Columns.Add(14, "Tasa")
            Lreports.Dbh.Columns.Add(15, "Cambio A " & Mone.ToString)
            Lreports.Dbh.Columns.Add(16, "Cambio B " & Mone.ToString)
            Lreports.Dbh.Columns.Add(17, "Usuario")
            ' Only the converted-amount columns are right-aligned; the rate columns (2, 5, 8, 11,
            ' 14) show the text as it was read from the file.
            Lreports.Dbh.Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns.Item(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns.Item(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns.Item(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns.Item(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns.Item(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns.Item(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns.Item(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns.Item(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            ' File number 1 is fixed, and the Catch block closes the same number, so a failure
            ' partway through the read does not leave the file open.
            FileOpen(1, nfilechofer, OpenMode.Input, OpenAccess.Default, OpenShare.Default)

            Dim campos() As String

            Do While Not EOF(1)
                ' ConL is reused for every line; setting Length to 0 empties it before the next
                ' line is appended.
                ConL.Length = 0
                ConL.Append(LineInput(1))
                ' Mid(..., 2) drops the first character of each line before splitting. For
                ' example, "Xa|b|c" gives campos = {"a", "b", "c"}.
                campos = Split(Mid(ConL.ToString, 2), "|")

                ' UBound > 16 requires at least 18 fields (indexes 0 to 17), which is exactly what
                ' the row uses. Shorter lines are skipped without error, and fields past index 17
                ' are ignored.
                If UBound(campos) > 16 Then
                    Dim huse As Boolean = True
                    If fechaexacta <> "" Then
                        If fechaexacta <> campos(0) Then
                            huse = False
                        End If
                    End If
                    If huse Then

                        ' Each amount field goes through CDbl. Text that CDbl cannot convert
                        ' throws, which jumps to Catch and returns False, while rows added before
                        ' it stay in Dbh.
                        Lreports.Dbh.Rows.Add(campos(0), campos(1), campos(2), My_Formati(CDbl(campos(3)), DecTot, 1), My_Formati(CDbl(campos(4)), DecTot, 1), campos(5), My_Formati(CDbl(campos(6)), DecTot, 1), My_Formati(CDbl(campos(7)), DecTot, 1), campos(8), My_Formati(CDbl(campos(9)), DecTot, 1), My_Formati(CDbl(campos(10)), DecTot, 1), campos(11), My_Formati(CDbl(campos(12)), DecTot, 1), My_Formati(CDbl(campos(13)), DecTot, 1), campos(14), My_Formati(CDbl(campos(15)), DecTot, 1), My_Formati(CDbl(campos(16)), DecTot, 1), campos(17))
                    End If
                End If

            Loop

            FileClose(1)

            ' The row count is checked after this call, so it includes any rows that
            ' SumaRepTasasChangue adds. The call also runs when no line matched.
            SumaRepTasasChangue()

            If Lreports.Dbh.RowCount > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

#End Region

#Region "Reporte de Descuentos Y/O Comisiones por Productos Vendidos"
    ''' <summary>
    ''' ndesoorec = 1 selects commissions; any other value selects discounts (see
    ''' _DctsoComisionesxProductos and MontoGlobalDctComixProd). Dashes in the dates become slashes
    ''' before FechaFormatedYMD converts them, and BETWEEN includes both end dates.
    ''' </summary>
    Friend Function Inf_ReporteDctoComisionesXProductos(ByVal fecha1 As String, ByVal fecha2 As String, ByVal ndesoorec As Short) As Boolean
        fecha1 = Replace(fecha1, "-", "/")
        fecha2 = Replace(fecha2, "-", "/")
        Dim sqlQy As String
        Dim okey As Boolean
        Dim SqlWhere As String
        SqlWhere = " fdate BETWEEN '" & FechaFormatedYMD(fecha1) & "' and '" & FechaFormatedYMD(fecha2) & "'"
        ' If the connection fails, the method returns before MyData or VirtualGrid are touched.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return False
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN

        sqlQy = "select Fpedid, fnumero, fdate, ftipo, fclienten, fclienterif, fbase1, fbase2, fbase3, fbase4, fexento,fbase4t,fameri,fncd,fidvende, fvende, fcondicion, fpdesc, fempty2" _
            & " from ventas where" & SqlWhere _
            & " Order By fdate ASC;"

        MyCommand.CommandText = sqlQy
        Dim sumtot As Double
        Try

            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            okey = False
            PreparaVirtualGrid(14)

            If MyData.Rows.Count > 0 Then
                Dim i As Integer
                For i = 0 To MyData.Rows.Count - 1
                    Dim aceptada As Boolean = False
                    ' Only FCT, NCD, NTE and NDB documents are accepted. A customer name equal to
                    ' "ANULADO" in any letter case excludes the document, because the name is
                    ' upper-cased before the comparison.
                    If MyData.Rows(i).Item("ftipo").ToString = "FCT" Or MyData.Rows(i).Item("ftipo").ToString = "NCD" Or MyData.Rows(i).Item("ftipo").ToString = "NTE" Or MyData.Rows(i).Item("ftipo").ToString = "NDB" Then
                        aceptada = True
                        If MyData.Rows(i).Item("fclienten").ToString.ToUpper = "ANULADO" Then
                            aceptada = False
                        End If
                    End If
                    ' The total sums fbase1 to fbase4, fexento and fbase4t, and is computed before
                    ' the acceptance check, so it is evaluated for rejected rows too. Example: 100
                    ' + 50 + 0 + 0 + 20 + 0 gives 170.
                    sumtot = CDbl(Reemplazardecimales(MyData.Rows(i).Item("fbase1").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(i).Item("fbase2").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(i).Item("fbase3").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(i).Item("fbase4").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(i).Item("fexento").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(i).Item("fbase4t").ToString))

                    ' A non-numeric fameri or fempty2 is staged as 0. The second pass reads these
                    ' two columns back as divisors.
                    If aceptada Then
                        ' Column order here is what _DctsoComisionesxProductos reads back by
                        ' index: 6 total, 7 fameri, 8 fempty2.
                        VirtualGrid.Rows.Add(FechaFormatedCustomFromYMD(MyData.Rows(i).Item("fdate").ToString), _
                                             MyData.Rows(i).Item("fpedid").ToString, _
                                             MyData.Rows(i).Item("fnumero").ToString, _
                                             MyData.Rows(i).Item("ftipo").ToString, _
                                             MyData.Rows(i).Item("fclienten").ToString, _
                                             MyData.Rows(i).Item("fclienterif").ToString, _
                                             My_Formati(sumtot, DecTot, 1), _
                                             My_Formati(If(IsNumeric(MyData.Rows(i).Item("fameri").ToString), CDbl(Reemplazardecimales(MyData.Rows(i).Item("fameri").ToString)), 0), DecTot, 1), _
                                             My_Formati(If(IsNumeric(MyData.Rows(i).Item("fempty2").ToString), CDbl(Reemplazardecimales(MyData.Rows(i).Item("fempty2").ToString)), 0), DecTot, 1) _
                                             )
                    End If

                Next i

            End If
            ' The connection is closed before the second pass. The Catch block closes it as well,
            ' so it is released on either path.
            CN_Close(CoN)

            If VirtualGrid.RowCount > 0 Then
                ' The second pass runs only when something was staged. Otherwise okey stays False.
                If _DctsoComisionesxProductos(ndesoorec) Then
                    okey = True
                End If
            End If

            Return okey
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds Dbh with 14 columns from the staged VirtualGrid rows and keeps only documents whose
    ''' computed amount is above 0. Columns 10 to 13 divide the total and the amount by the two
    ''' stored rates. Example: total 1000, amount 50 and rate A 40 give 25 and 1.25. Staging keeps
    ''' fnumero in column 2 and ftipo in column 3, so they are added to Dbh in swapped order to
    ''' match the headers "Documento" and "Nro. Doc.".
    ''' </summary>
    Private Function _DctsoComisionesxProductos(ByVal ndesoorec As Short) As Boolean
        Lreports.Dbh.Columns.Clear()
        Lreports.Dbh.Rows.Clear()
        Lreports.Dbh.Columns.Add(0, "Fecha")
        Lreports.Dbh.Columns.Add(1, "Pedido")
        Lreports.Dbh.Columns.Add(2, "Documento")
        Lreports.Dbh.Columns.Add(3, "Nro. Doc.")
        Lreports.Dbh.Columns.Add(4, "Cliente")
        Lreports.Dbh.Columns.Add(5, IDpais.ToString)
        Lreports.Dbh.Columns.Add(6, "Total Doc. " & Mone.ToString)
        Dim muestratexto As String = "Total Descuentos "
        If ndesoorec = 1 Then
            muestratexto = "Total Comisiones "
        End If
        Lreports.Dbh.Columns.Add(7, muestratexto & Mone.ToString) 'OMPORTE TOTAL DEL DESCUENNDO EXPRESADO EN BOLIVARES
        Lreports.Dbh.Columns.Add(8, "Tasa de Cambio A") 'TASA USADA EN EL DOCUMENTO 
        Lreports.Dbh.Columns.Add(9, "Tasa de Cambio B")

        Lreports.Dbh.Columns.Add(10, "Total Doc. " & Monex1.ToString)
        Lreports.Dbh.Columns.Add(11, muestratexto & Monex1.ToString)
        Lreports.Dbh.Columns.Add(12, "Total Doc. " & Monex2.ToString)
        Lreports.Dbh.Columns.Add(13, muestratexto & Monex2.ToString)
        Lreports.Dbh.Columns.Item(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns.Item(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns.Item(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns.Item(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns.Item(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns.Item(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns.Item(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns.Item(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Try
            Dim j As Integer = 0
            Dim i As Integer
            For i = 0 To VirtualGrid.RowCount - 1
                ' The rates are read back from staging columns 7 (fameri) and 8 (fempty2) and are
                ' converted implicitly to Double.
                Dim mbase As Double = VirtualGrid.Item(7, i).Value
                Dim mbase2 As Double = VirtualGrid.Item(8, i).Value
                ' Passes the staged fpedid as nfile, ftipo as ante and the formatted date as
                ' ndate. If MontoGlobalDctComixProd throws, the Catch below turns it into False.
                Dim deso As Double = MontoGlobalDctComixProd(VirtualGrid.Item(1, i).Value, VirtualGrid.Item(3, i).Value, VirtualGrid.Item(0, i).Value, ndesoorec)
                If deso > 0 Then
                    Lreports.Dbh.Rows.Add(VirtualGrid.Item(0, i).Value, _
                                          VirtualGrid.Item(1, i).Value, _
                                          VirtualGrid.Item(3, i).Value, _
                                          VirtualGrid.Item(2, i).Value, _
                                          VirtualGrid.Item(4, i).Value, _
                                          VirtualGrid.Item(5, i).Value, _
                                          My_Formati(CDbl(VirtualGrid.Item(6, i).Value), DecTot, 1), _
                                           My_Formati(deso, DecTot, 1),
                                           My_Formati(CDbl(VirtualGrid.Item(7, i).Value), DecTot, 1),
                                           My_Formati(CDbl(VirtualGrid.Item(8, i).Value), DecTot, 1),
                                           My_Formati(CDbl(VirtualGrid.Item(6, i).Value) / mbase, DecTot, 1),
                                           My_Formati(deso / mbase, DecTot, 1),
                                           My_Formati(CDbl(VirtualGrid.Item(6, i).Value) / mbase2, DecTot, 1),
                                           My_Formati(deso / mbase2, DecTot, 1))
                    j += 1
                End If

            Next
            ' The staging rows are discarded once they have been copied, so the next run starts
            ' with an empty VirtualGrid. This happens only on the normal path, not when Catch is
            ' reached.
            VirtualGrid.Rows.Clear()
            'sUMA DE DESCUENTOS POR PRODCUTOS
            SumaInformeDctosxProduct(ndesoorec)

            ' Rows.Count is read after SumaInformeDctosxProduct has run, so any rows that call
            ' adds count toward the result.
            If Lreports.Dbh.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads the items of one document into a throwaway grid and sums each item's column 4 times
    ''' its percentage divided by 100. The percentage comes from column 17 when ndesoorec is 1, and
    ''' from column 16 otherwise. Example: column 4 = 200 and percentage 5 give 10. Returns 0 when
    ''' CargarLosItemsHereNew fails. A non-integer nfile makes CInt throw to the caller.
    ''' </summary>
    Public Function MontoGlobalDctComixProd(ByVal nfile As String, ByVal ante As String, ByVal ndate As String, ByVal ndesoorec As Short) As Double
        'nfile -> codigo de factura; ante-> Prefijo del documento NCD, FAC etc
        Dim xGrid As New DataGridView
        ' The loop runs for col = 0 through 27, creating 28 columns named c0 to c27, so indexes 16
        ' and 17 exist before loading.
        Dim col As Integer = 0
        Do
            xGrid.Columns.Add(col, "c" & col.ToString)
            col += 1
        Loop While col <= 27

        ' With AllowUserToAddRows False there is no trailing blank new-row, so RowCount counts
        ' only loaded items.
        xGrid.AllowUserToAddRows = False
        If Not CargarLosItemsHereNew(CInt(nfile), ante, ndate, xGrid, 0) Then
            Return 0
        End If
        Dim myreturn As Double = 0

        ' col is reused here as the row index.
        For col = 0 To xGrid.RowCount - 1
            Dim sdsc1 As Double = 0
            If ndesoorec = 1 Then
                If IsNumeric(xGrid.Item(17, col).Value) Then
                    sdsc1 = CDbl(xGrid.Item(17, col).Value)
                End If
            Else
                If IsNumeric(xGrid.Item(16, col).Value) Then
                    sdsc1 = CDbl(xGrid.Item(16, col).Value)
                End If
            End If

            Dim fback As Boolean = False
            If sdsc1 > 0 Then fback = True
            If fback Then
                ' Each item's amount goes through My_Formati before it is added, so the result is
                ' a sum of per-item values rather than one amount computed from a combined total.
                Dim fmount As Double = My_Formati(CDbl(xGrid.Item(4, col).Value) * sdsc1 / 100, DecTot, 0)
                myreturn = myreturn + fmount
            End If
        Next
        Return myreturn

    End Function

#End Region

#Region "RETENCIÓN DE IGTF SOBRE DOCUMENTOS DE SALIDA"
    'Patch_Prod_1.5.6
    Friend Function Inf_ReporteDocsIGTF(ByVal fecha1 As String, ByVal fecha2 As String, ByVal Nmoneda As String) As Boolean
        ' Lists the ventas rows in the date range that have a nonzero fespec, newest first. When
        ' Nmoneda differs from Mone, fespec is converted to Nmoneda, and the IGTF column is 3% of
        ' the converted base. Returns False on a failed connection or an exception.
        fecha1 = Replace(fecha1, "-", "/")
        fecha2 = Replace(fecha2, "-", "/")
        Dim sqlQy As String
        Dim SqlWhere As String
        SqlWhere = " fdate BETWEEN '" & FechaFormatedYMD(fecha1) & "' and '" & FechaFormatedYMD(fecha2) & "'"
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return False
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' AND binds tighter than OR, so the filter means: in range and fespec > 0, or in range and
        ' fespec <> 0. That is every row in the range whose fespec is not zero, negative values
        ' included.
        sqlQy = "select fpedid,fnumero,fdate,ftipo,fclienten,fclienterif,fcondicion,ftotal,fespec,fameri,fempty2 from ventas where" & SqlWhere & " and fespec>0 or" & SqlWhere & " and fespec<>0 Order By fdate Desc;"
        MyCommand.CommandText = sqlQy

        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim oflag As Boolean = False
            ' Dbh is rebuilt only when the query returned rows. Otherwise its previous content
            ' stays and the method returns False.
            If MyData.Rows.Count > 0 Then
                Lreports.Dbh.Columns.Clear()
                Lreports.Dbh.Rows.Clear()
                Lreports.Dbh.Columns.Add(0, "Fecha")
                Lreports.Dbh.Columns.Add(1, "Pedido")
                Lreports.Dbh.Columns.Add(2, "Documento")
                Lreports.Dbh.Columns.Add(3, "Nro. Doc.")
                Lreports.Dbh.Columns.Add(4, "Cliente")
                Lreports.Dbh.Columns.Add(5, IDpais.ToString)
                Lreports.Dbh.Columns.Add(6, "Condición")
                Lreports.Dbh.Columns.Add(7, "Total Doc. " & Nmoneda)
                Lreports.Dbh.Columns.Add(8, "Total Base IGTF " & Nmoneda)
                Lreports.Dbh.Columns.Add(9, "Total IGTF " & Nmoneda)
                Lreports.Dbh.Columns.Item(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns.Item(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns.Item(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                Dim ks As Integer
                For ks = 0 To MyData.Rows.Count - 1
                    ' fespec is converted with CDbl directly from the row text, without
                    ' Reemplazardecimales.
                    Dim fespec As Double = CDbl(MyData.Rows(ks).Item("fespec").ToString)
                    Dim INSTANC As Double
                    If Nmoneda <> Mone.ToString Then 'Si no es Bs. 
                        Dim fameri As Double = 0
                        Dim fempty2 As Double = 0
                        If IsNumeric(MyData.Rows(ks).Item("fameri").ToString) Then fameri = CDbl(MyData.Rows(ks).Item("fameri").ToString)
                        If IsNumeric(MyData.Rows(ks).Item("fempty2").ToString) Then fempty2 = CDbl(MyData.Rows(ks).Item("fempty2").ToString)
                        Dim talca As Double = fameri
                        If Nmoneda = Monex2.ToString Then
                            talca = fempty2
                        End If
                        If talca = 0 Then
                            talca = DevMonedaValorcambioInternaDBL(Nmoneda)
                        End If

                        ' Foreign amounts are divided by the rate stored on the row: fempty2 for
                        ' Monex2, fameri otherwise. A stored rate of 0, or none, falls back to the
                        ' current internal rate. Example: 4000 at rate 40 gives 100.
                        If Not fespec = 0 Then fespec = My_Formati(fespec / talca, DecTot, 0)
                    End If
                    INSTANC = 0
                    ' Example: a converted base of 100 gives 3. A base of zero leaves INSTANC at
                    ' 0.
                    If Not fespec = 0 Then INSTANC = ((fespec * 3) / 100)

                    Dim acepta As Boolean = True
                    ' This is an exact, case-sensitive comparison with "Anulado". Other spellings
                    ' of that name are listed.
                    If MyData.Rows(ks).Item("fclienten").ToString = "Anulado" Then
                        acepta = False
                    End If
                    If acepta Then
                        Lreports.Dbh.Rows.Add(FechaFormatedCustomFromYMD(MyData.Rows(ks).Item("fdate").ToString), _
                                    MyData.Rows(ks).Item("fpedid").ToString, _
                                    MyData.Rows(ks).Item("ftipo").ToString, _
                                    MyData.Rows(ks).Item("fnumero").ToString, _
                                    MyData.Rows(ks).Item("fclienten").ToString, _
                                    MyData.Rows(ks).Item("fclienterif").ToString, _
                                    MyData.Rows(ks).Item("fcondicion").ToString, _
                                    My_Formati(CDbl(MyData.Rows(ks).Item("ftotal").ToString), DecTot, 1), _
                                    My_Formati(fespec, DecTot, 1), _
                                    My_Formati(INSTANC, DecTot, 1) _
                                    )
                    End If

                Next ks
                ' The totals run and oflag becomes True whenever the query returned rows, even if
                ' every row was excluded and none was added.
                Suma_DIGTF(Nmoneda)
                oflag = True
            End If
            ' The connection is closed before returning on the normal path; Catch closes it on
            ' failure.
            CN_Close(CoN)
            Return oflag
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
#End Region

#End Region

End Class
