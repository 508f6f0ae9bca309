' Fills the report grids on Lreports from two kinds of source: a MySQL sales table for one
' product's sales in a date range, and tab-separated .Res or .Ss1 files under RutaMain & EmpFolder
' for most-sold products, removed items and per-seller totals. Each function clears and rebuilds
' the Dbh columns, loads rows, calls a matching Suma routine to total them, and reports through
' its Boolean whether rows were produced. The database path shares MyData, MyCommand, MyAdapter
' and CoN with the rest of the class. The file paths all use VB file number 1, so none of them can
' run while something else holds that number open.
Imports MySql.Data.MySqlClient
Imports System.Text
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports ZXing
Imports System.Net.WebRequestMethods
Imports Microsoft.VisualBasic.CompilerServices
Partial Public Class ReportsAll
    Friend Function Inf_ProductoVendidoenRango(ByVal fecha1 As String,
                                                ByVal fecha2 As String,
                                                ByVal ncodeprod As String,
                                                ByVal Nmonedax As String) As Boolean

        ' A Boolean function returning Nothing yields False, so a failed connection reads the same
        ' as an empty report.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return Nothing

        Dim registro As Integer
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' BETWEEN is inclusive at both ends, and both dates pass through FechaFormatedYMD before
        ' binding. Ascending order makes the grid rows come out in sale order.
        MyCommand.CommandText = "select * from docventas where dv_dateseals BETWEEN @fecha1 and @fecha2 and dv_code=@ncodeprod " & "order by dv_dateseals asc"
        ' MyCommand is shared, so parameters left from an earlier query are dropped before these
        ' three are added.
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@fecha1", FechaFormatedYMD(fecha1))
        MyCommand.Parameters.AddWithValue("@fecha2", FechaFormatedYMD(fecha2))
        MyCommand.Parameters.AddWithValue("@ncodeprod", ncodeprod)
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim libre As Boolean = False
            ' An empty result closes the connection and returns before Dbh is touched, so the grid
            ' keeps whatever it showed before.
            If MyData.Rows.Count = 0 Then
                CN_Close(CoN)
                Return False
            End If
            ' Columns are rebuilt on every call. Columns 2 and 4 hold the ids that the second loop
            ' reads back to fill the name columns 3 and 5.
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(0, "Codigo")
            Lreports.Dbh.Columns.Add(1, "Producto")
            Lreports.Dbh.Columns.Add(2, "ID Depart")
            Lreports.Dbh.Columns.Add(3, "Departamento")
            Lreports.Dbh.Columns.Add(4, "Id Sub Dpto")
            Lreports.Dbh.Columns.Add(5, "Sub Dpto")
            Lreports.Dbh.Columns.Add(6, "Tipo Unidad")
            Lreports.Dbh.Columns.Add(7, "Salidas")
            Lreports.Dbh.Columns.Add(8, "Precio Venta " & Nmonedax)
            Lreports.Dbh.Columns.Add(9, "Tasa Cambio")
            Lreports.Dbh.Columns.Add(10, "Fecha Venta")
            Lreports.Dbh.Columns.Add(11, "Pedido Nro.")

            Lreports.Dbh.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            For registro = 0 To MyData.Rows.Count - 1
                ' lesp is declared with an initializer inside the loop, so it resets to empty for
                ' each row and the "-" marker never carries over to the next sale.
                Dim lesp As String = "", free As Short, An() As String = New String(8) {},
                     ncod As String, ncant As Double,
                     ndes As String, idep As Integer, npre As Double, isup As Integer, imed As Integer, imo As Byte, ntasa As Double,
                     Fdate As String, idpedv As Integer, npregreal As Double
                ' Val returns 0 for empty or non-numeric text, so the id and flag fields never
                ' throw here.
                free = Val(MyData.Rows(registro).Item("dv_freenow").ToString)
                If free = 1 Then lesp = "-"
                ncod = MyData.Rows(registro).Item("dv_code").ToString
                ' The String-to-Double assignments, unlike Val, throw on empty or non-numeric
                ' text. That ends the whole report in the Catch, which returns False.
                ncant = MyData.Rows(registro).Item("dv_qty").ToString
                ndes = MyData.Rows(registro).Item("dv_details").ToString
                idep = Val(MyData.Rows(registro).Item("dv_iddeparta").ToString)
                npre = MyData.Rows(registro).Item("dv_priceunit").ToString
                isup = Val(MyData.Rows(registro).Item("dv_idsupdep").ToString)
                imed = Val(MyData.Rows(registro).Item("dv_medida").ToString)
                imo = Val(MyData.Rows(registro).Item("dv_moneda").ToString)
                ntasa = MyData.Rows(registro).Item("dv_tasac1").ToString
                Fdate = FechaFormatedCustomFromYMD(MyData.Rows(registro).Item("dv_dateseals").ToString)
                idpedv = Val(MyData.Rows(registro).Item("dv_idpedido").ToString)
                npregreal = npre
                ' The price is converted only when the requested currency name differs from Mone.
                ' Each sale's own dv_tasac1 rate is used, so sales are converted at the rate
                ' stored with them.
                If Nmonedax <> Mone.ToString Then
                    npregreal = PriceInDifMoneyDownS(npre, ntasa)
                End If

                ' The department and sub-department name cells are left empty here and filled
                ' after the connection is closed.
                Lreports.Dbh.Rows.Add(ncod, ndes, idep, "", isup, "", DevUniMedidaStr(imed), ncant,
                                         lesp & My_Formati(npregreal, DecTot, 1),
                                         My_Formati(ntasa, DecTot, 1), Fdate, idpedv)
            Next
            ' The connection is closed before the name lookups below run.
            CN_Close(CoN)
            ' Each name is looked up only once: the first row with a positive id sets it, and
            ' every later row reuses it. For example, department ids 0, 5, 7 give "" for row 0 and
            ' the name of 5 for rows 1 and 2.
            Dim pideps As String = "", ssup As String = ""
            For registro = 0 To Lreports.Dbh.RowCount - 1
                Dim idepa As Integer = Val(Lreports.Dbh.Item(2, registro).Value)
                Dim isuv As Integer = Val(Lreports.Dbh.Item(4, registro).Value)
                If ssup = "" And idepa > 0 Then ssup = DevolverDepartayMarcaSTR(0, idepa)
                Lreports.Dbh.Item(3, registro).Value = ssup
                If pideps = "" And isuv > 0 Then pideps = DevolverDepartayMarcaSTR(1, isuv)
                Lreports.Dbh.Item(5, registro).Value = pideps
            Next
            ' Totals are computed after the name columns are complete.
            SumaRepProdgetsSeals(Nmonedax)
            If Lreports.Dbh.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' The connection is also closed on failure, so an exception does not leave CoN open.
            CN_Close(CoN)
            Return False
        End Try

    End Function
    Friend Function Inf_ProductosMostSealedDay(ByVal nfile As String, ByVal condiciona As Boolean) As Boolean
        Dim npath As String, isfIS As Boolean
        ' The fP-IN file is preferred. If it is missing, the P-IN file of the same suffix is
        ' tried, and the report fails only when neither exists.
        npath = RutaMain.ToString & EmpFolder & "Data\fP-IN" & nfile & ".Res"
        If Not My.Computer.FileSystem.FileExists(npath) Then
            npath = RutaMain.ToString & EmpFolder & "Data\P-IN" & nfile & ".Res"
            isfIS = True
        End If
        If Not My.Computer.FileSystem.FileExists(npath) Then
            Return False
        End If

        Dim Xt As New StringBuilder
        Lreports.dbhResult.Columns.Clear()
        Lreports.dbhResult.Rows.Clear()
        Lreports.dbhResult.Columns.Add(0, "Codigo")
        Lreports.dbhResult.Columns.Add(1, "Producto")
        Lreports.dbhResult.Columns.Add(2, "ID Depart")
        Lreports.dbhResult.Columns.Add(3, "Departamento")
        Lreports.dbhResult.Columns.Add(4, "ID Provee")
        Lreports.dbhResult.Columns.Add(5, "Proveedor")
        Lreports.dbhResult.Columns.Add(6, IVApais.ToString)
        Lreports.dbhResult.Columns.Add(7, "Salidas")
        ' Programmatic sort mode stops header clicks from sorting the quantity column; ordering is
        ' applied explicitly below.
        Lreports.dbhResult.Columns(7).SortMode = DataGridViewColumnSortMode.Programmatic
        Lreports.dbhResult.Columns.Add(8, "Total Salidas S/" & IVApais.ToString & " " & Mone.ToString)
        Lreports.dbhResult.Columns.Add(9, "Total Costo " & Mone.ToString)

        Lreports.dbhResult.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight 'ID DEPART
        Lreports.dbhResult.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.dbhResult.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Try
            FileOpen(1, npath, OpenMode.Input)
            Do While Not EOF(1)
                Dim ls(22) As String
                Xt.Length = 0
                Xt.Append(LineInput(1))

                ' Nine tabs are appended so Split always returns at least ten fields, making ls(0)
                ' to ls(9) safe. For example, "a<TAB>b<TAB>c" splits into 12 elements.
                ls = Split(Xt.ToString & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab, Chr(9))

                ' Lines whose quantity field is not numeric are skipped. condiciona True keeps
                ' quantities above zero, False keeps exactly zero, and negative quantities are
                ' dropped in both modes. The string field is converted to a number for the
                ' comparison.
                If IsNumeric(ls(7)) Then
                    If condiciona Then
                        If ls(7) > 0 Then Lreports.dbhResult.Rows.Add(ls(0), ls(1), ls(2), ls(3), ls(4), ls(5), ls(6), ls(7), ls(8), ls(9))
                    Else
                        If ls(7) = 0 Then Lreports.dbhResult.Rows.Add(ls(0), ls(1), ls(2), ls(3), ls(4), ls(5), ls(6), ls(7), ls(8), ls(9))
                    End If

                End If

            Loop
            FileClose(1)
        Catch ex As Exception
            ' The file is closed on a read error too, so file number 1 is free for the next
            ' report.
            FileClose(1)
            Return False
        End Try


        ' With no qualifying lines, Dbh is not rebuilt and keeps its previous content.
        If Lreports.dbhResult.RowCount < 1 Then
            Return False
        End If

        ' The staging grid is ordered by quantity, highest first, so the copy below takes the top
        ' sellers.
        If Lreports.dbhResult.Rows.Count > 0 Then Lreports.dbhResult.Sort(New OrdenarColumnaNumerica(System.Windows.Forms.SortOrder.Descending, 7))
        Dim cr As Integer
        Try

            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(0, "Codigo")
            Lreports.Dbh.Columns.Add(1, "Producto")
            Lreports.Dbh.Columns.Add(2, "ID Depart")
            Lreports.Dbh.Columns.Add(3, "Departamento")
            Lreports.Dbh.Columns.Add(4, "ID Provee")
            Lreports.Dbh.Columns.Add(5, "Proveedor")
            Lreports.Dbh.Columns.Add(6, IVApais.ToString)
            Lreports.Dbh.Columns.Add(7, "Costo Promedio " & Mone.ToString)
            Lreports.Dbh.Columns.Add(8, "Salidas")
            Dim cabeza1 As String
            If YesIva Then
                cabeza1 = "Total Salidas C/" & IVApais.ToString & " " & Mone.ToString
            Else
                cabeza1 = "Total Salidas S/" & IVApais.ToString & " " & Mone.ToString
            End If
            Lreports.Dbh.Columns.Add(9, cabeza1)
            Lreports.Dbh.Columns.Add(10, "Costo Salidas" & Mone.ToString)

            Lreports.Dbh.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            Dim ncostom As Double, sf1 As Integer
            sf1 = Lreports.dbhResult.RowCount - 1
            ' At most 81 rows (indices 0 to 80) are copied into Dbh.
            If sf1 > 80 Then sf1 = 80
            For cr = 0 To sf1
                ' Average cost is total cost divided by quantity; for example, 150 over 30 units
                ' gives 5. ncostom is recomputed only when the cost is numeric and the quantity is
                ' nonzero. Otherwise it keeps the previous row's value, or 0 for the first row.
                If IsNumeric(Lreports.dbhResult.Item(9, cr).Value) AndAlso CDbl(Lreports.dbhResult.Item(7, cr).Value) <> 0 Then
                    ncostom = CDbl(Lreports.dbhResult.Item(9, cr).Value) / CDbl(Lreports.dbhResult.Item(7, cr).Value)
                End If

                ' The staging columns shift here: an average-cost column is inserted at 7, moving
                ' quantity to 8 and the two totals to 9 and 10. CDbl on the totals throws on
                ' non-numeric text, which ends in the Catch with Dbh partly filled.
                Lreports.Dbh.Rows.Add(Lreports.dbhResult.Item(0, cr).Value,
                                       Lreports.dbhResult.Item(1, cr).Value,
                                       Lreports.dbhResult.Item(2, cr).Value,
                                       Lreports.dbhResult.Item(3, cr).Value,
                                       Lreports.dbhResult.Item(4, cr).Value,
                                       Lreports.dbhResult.Item(5, cr).Value,
                                       Lreports.dbhResult.Item(6, cr).Value,
                                       My_Formati(ncostom, DecTot, 1),
                                       Lreports.dbhResult.Item(7, cr).Value,
                                       My_Formati(CDbl(Lreports.dbhResult.Item(8, cr).Value), DecTot, 1),
                                       My_Formati(CDbl(Lreports.dbhResult.Item(9, cr).Value), DecTot, 1)
                                       )

            Next

            ' The sort runs on column 8 because the inserted average-cost column pushed quantity
            ' there.
            If Lreports.Dbh.Rows.Count > 0 Then Lreports.Dbh.Sort(New OrdenarColumnaNumerica(System.Windows.Forms.SortOrder.Descending, 8))
            SumaMostSealed()
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    Friend Function Inf_RemovidosFromSeald(ByVal nfile As String, ByVal porcomo As Short, ByVal tiposervicio As Short) As Boolean
        Dim npath As String
        ' Only the last seven characters of nfile select the PMi-DEV file.
        npath = RutaMain.ToString & EmpFolder & "Data\PMi-DEV" & Microsoft.VisualBasic.Right(nfile, 7) & ".Res"
        If Not My.Computer.FileSystem.FileExists(npath) Then
            Return False
        End If
        Dim Xt As New StringBuilder
        Lreports.lblmor.Text = ""
        Try
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(0, "Fecha")
            Lreports.Dbh.Columns.Add(1, "Hora")
            Lreports.Dbh.Columns.Add(2, "Cantidad")
            Lreports.Dbh.Columns.Add(3, "Codigo")
            Lreports.Dbh.Columns.Add(4, "Producto")
            Lreports.Dbh.Columns.Add(5, "Precio UNI " & Mone.ToString)
            Lreports.Dbh.Columns.Add(6, "Sub Total " & Mone.ToString)
            Lreports.Dbh.Columns.Add(7, "Lugar")
            Lreports.Dbh.Columns.Add(8, "Cuenta")
            Lreports.Dbh.Columns.Add(9, "Usuario")
            Lreports.Dbh.Columns.Add(10, "ID Vend")
            Lreports.Dbh.Columns.Add(11, "Equipo")
            Lreports.Dbh.Columns.Add(12, "Usario SO")
            Lreports.Dbh.Columns.Add(13, "CCE")
            Lreports.Dbh.Columns().Item(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns().Item(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            FileOpen(1, npath, OpenMode.Input)

            Do While Not EOF(1)
                Dim ls(15) As String
                Xt.Length = 0
                Xt.Append(LineInput(1))
                ' Only four tabs are appended while index 13 is read, so each line needs at least
                ' ten tab-separated fields or the read falls into the Catch.
                ls = Split(Xt.ToString & vbTab & vbTab & vbTab & vbTab, Chr(9))
                Dim saca As Boolean
                Dim mves As String = Replace(nfile, "-", "/", 1)
                saca = False
                ' The listed date is field 0 without its first character.
                mves = Mid(ls(0), 2)

                ' porcomo 1 keeps every line. Any other value keeps only lines whose date, with
                ' its first "/" turned into "-", equals nfile. For example, field "*12/34" gives
                ' "12/34", then "12-34", which matches nfile "12-34".
                If porcomo = 1 Then 'INGRESOS/SALIDAS
                    saca = True
                Else 'PRECIO POR MES
                    If Replace(mves, "/", "-", 1) = nfile Then saca = True
                End If
                ' tiposervicio 1 additionally drops lines whose field 13 is not 1, even if the
                ' date matched.
                If tiposervicio = 1 And Val(ls(13)) <> 1 Then
                    saca = False
                End If

                ' Field 13 goes through Val, so a blank or non-numeric CCE is shown as 0.
                If saca Then Lreports.Dbh.Rows.Add(mves, ls(1), ls(2), ls(3), ls(4), My_Formati(ls(5), DecTot, 1), My_Formati(ls(6), DecTot, 1), ls(7), ls(8), ls(9), ls(10), ls(11), ls(12), Val(ls(13)))
            Loop
            FileClose(1)
            ' Totals are added after all lines are loaded and the file is closed.
            SumaInformeRemovidosVenta()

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
    Friend Function Inf_VendedoresDiario(ByVal mia As String) As Boolean
        Dim npath As String
        Dim Xt As New StringBuilder

        Try
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(0, "ID Vendedor")
            Lreports.Dbh.Columns.Add(1, "Total Vendido " & Mone.ToString)
            Lreports.Dbh.Columns.Add(2, "Total Piezas")
            Lreports.Dbh.Columns.Add(3, "Hora")
            ' A missing .Ss1 file makes FileOpen throw, and the report returns False.
            npath = RutaMain.ToString & EmpFolder & "Cuentas\" & mia & ".Ss1"
            FileOpen(1, npath, OpenMode.Input)
            Do While Not EOF(1)
                Dim ls(6) As String
                Xt.Length = 0
                Xt.Append(LineInput(1))
                ' No padding is added, so a line with fewer than four fields throws and the report
                ' returns False.
                ls = Split(Xt.ToString, Chr(9))

                Lreports.Dbh.Rows.Add(ls(0),
                                       My_Formati(ls(1), DecTot, 1),
                                       ls(2),
                                       ls(3)
                                     )

            Loop
            ' Totals are computed while the file is still open. The Finally block below then
            ' closes file number 1 on every exit path, including the Returns inside the Try.
            SumaVendedoresDiario()
            FileClose(1)
            If Lreports.Dbh.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        Finally
            FileClose(1)
        End Try

    End Function

End Class
