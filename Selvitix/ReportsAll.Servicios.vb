' Builds service and sales reports by reading tab-separated .Res files from the company Data
' folder into the shared Lreports.Dbh grid, and builds a size, color and stock text summary from
' the tycolorfull table. Each report method clears and redefines the Dbh columns, reads file
' number 1 line by line, adds rows, then calls its own summing routine. Because the report methods
' share file number 1 and the same grid, a second report must not start while one is still
' reading. DevTallyCol uses the shared MyCommand, MyAdapter, MyData and the connection CoN opened
' by ConectaLe.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports MySql.Data.Types
Imports PrtFiscal_DevPrSeInst


Partial Public Class ReportsAll

    ''' <summary>
    ''' Returns one string with a "size TAB color TAB stock" entry for every tycolorfull row of code
    ''' bfind, ordered by size. It returns an empty string if the connection fails or any step
    ''' throws.
    ''' </summary>
    Private Function DevTallyCol(ByVal bfind As String) As String

        ' Returns before touching the shared command when the connection cannot be opened.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return ""

        ' A new MyData on each call keeps rows from an earlier query out of this result.
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim qry As String
        qry = "Select tcftalla, tfccolor, tfexiste from tycolorfull where tcfcod =@tcfcod order by tcftalla ASC;"
        MyCommand.CommandText = qry
        ' The shared MyCommand may still hold parameters from another query, so they are cleared
        ' before @tcfcod is added.
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@tcfcod", bfind)
        Dim bstring As String = ""
        ' An off-screen grid is used as a staging table: raw codes are added first, then rewritten
        ' in place with display names.
        Dim Dbhgc As New DataGridView

        Try
            Dbhgc.Columns.Clear()
            Dbhgc.Rows.Clear()
            Dbhgc.Columns.Add(0, "Talla")
            Dbhgc.Columns.Add(1, "Color")
            Dbhgc.Columns.Add(2, "Existencia ")
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            Dim Talla As Double
            If MyData.Rows.Count > 0 Then
                Dim i1 As Integer
                For i1 = 0 To MyData.Rows.Count - 1
                    ' Despite its name, Talla holds the stock value tfexiste after conversion by
                    ' Reemplazardecimales.
                    Talla = Reemplazardecimales(MyData.Rows(i1)("tfexiste").ToString)
                    Dbhgc.Rows.Add(MyData.Rows(i1)("tcftalla").ToString, MyData.Rows(i1)("tfccolor").ToString, Talla)
                Next

            End If
            ' The connection is closed before the name lookups in the next loop, so it is not held
            ' open while they run.
            CN_Close(CoN)
            Dim i2 As Integer
            For i2 = 0 To Dbhgc.Rows.Count - 1
                Dbhgc.Item(0, i2).Value = DevTallaName(Dbhgc.Item(0, i2).Value)
                ' Val turns the stored color code into a number, and non-numeric text becomes 0.
                Dbhgc.Item(1, i2).Value = DevColorName(Val(Dbhgc.Item(1, i2).Value))
                ' Every entry, including the last, ends with "[/]". For example, two rows give
                ' "size1 TAB color1 TAB 3[/]size2 TAB color2 TAB 0[/]".
                bstring = bstring & Dbhgc.Item(0, i2).Value & vbTab & Dbhgc.Item(1, i2).Value & vbTab & Dbhgc.Item(2, i2).Value & "[/]"
            Next
            Return bstring
        Catch ex As Exception
            ' Clearing and closing here leaves the shared command and connection reusable after a
            ' failure.
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Loads Data\fS-IN&lt;nfile&gt;.Res into Dbh, keeping only lines whose field 4 is numeric and
    ''' above 0. It returns True only if at least one row was added. On an exception it returns
    ''' False, but rows already added stay in the grid.
    ''' </summary>
    Friend Function Inf_de_Servicios(ByVal nfile As String) As Boolean

        Dim WbFile As String
        WbFile = RutaMain.ToString & EmpFolder & "Data\fS-IN" & nfile & ".Res"
        Dim textabs As New System.Text.StringBuilder
        Try
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(0, "Codigo")
            Lreports.Dbh.Columns.Add(1, "Descripción de Servicio")
            Lreports.Dbh.Columns.Add(2, "Extras")
            Lreports.Dbh.Columns.Add(3, "Costo Uni.")
            Lreports.Dbh.Columns.Add(4, "Total Uni.")
            Lreports.Dbh.Columns.Add(5, "Costo Salidas")
            Lreports.Dbh.Columns.Add(6, "Total Salidas")
            Lreports.Dbh.Columns.Add(7, IVApais.ToString)
            Lreports.Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' File number 1 is fixed, and the Finally block closes it on every path.
            FileOpen(1, WbFile, OpenMode.Input)
            While Not EOF(1)
                Dim Linext(8) As String
                textabs.Length = 0
                textabs.Append(LineInput(1))
                ' Six "0" fields are appended so short lines still reach index 7. For example, a
                ' 3-field line becomes 9 entries, and entries 3 to 8 are "0".
                Linext = Split(textabs.ToString & vbTab & 0 & vbTab & 0 & vbTab & 0 & vbTab & 0 & vbTab & 0 & vbTab & 0, vbTab)

                Dim xEx As Double = 0
                ' A non-numeric or empty field 4 leaves xEx at 0, so that line is skipped.
                If IsNumeric(Linext(4)) Then xEx = Linext(4)
                If xEx > 0 Then
                    Lreports.Dbh.Rows.Add(Linext(0), Linext(1), Linext(2), My_Formati(Linext(3), DecTot, 1), xEx, My_Formati(Linext(5), DecTot, 1), My_Formati(Linext(6), DecTot, 1), Linext(7))
                End If
            End While

            ' The totals are computed only after every line is loaded, and this call runs even
            ' when no row qualified.
            sumaInformeServicios()

            If Lreports.Dbh.RowCount > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try

    End Function

    ''' <summary>
    ''' Loads Data\fSCTRLS-IN&lt;nfile&gt;.Res with optional filters. A non-empty fechaexacta keeps
    ''' only lines whose field 0 matches it. An nentraosale of 1 keeps flag 0, 2 keeps flag 1, and 0
    ''' keeps every line. File field 1 is never shown in the grid.
    ''' </summary>
    Friend Function Inf_de_ServiciosCTRLS(ByVal nfile As String, ByVal fechaexacta As String, ByVal nentraosale As Short) As Boolean

        Dim WbFile As String
        WbFile = RutaMain.ToString & EmpFolder & "Data\fSCTRLS-IN" & nfile & ".Res"
        Dim textabs As New System.Text.StringBuilder
        Try
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(0, "Fecha")
            Lreports.Dbh.Columns.Add(1, "Descripción de Servicio")
            Lreports.Dbh.Columns.Add(2, "Origen")
            Lreports.Dbh.Columns.Add(3, "Documento")
            Lreports.Dbh.Columns.Add(4, "Cantidad")
            Lreports.Dbh.Columns.Add(5, "Total Bruto" & Mone.ToString)
            Lreports.Dbh.Columns.Add(6, "Total " & IVApais.ToString & " " & Mone.ToString)
            Lreports.Dbh.Columns.Add(7, "In/Out")
            Lreports.Dbh.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            FileOpen(1, WbFile, OpenMode.Input)
            While Not EOF(1)
                Dim Linext(8) As String
                textabs.Length = 0
                textabs.Append(LineInput(1))
                ' Only one tab is appended, so a line needs at least 8 fields for Linext(8) to
                ' exist. A shorter line throws, and the method returns False.
                Linext = Split(textabs.ToString & vbTab, vbTab)
                Dim Vpasa As Boolean = True
                If fechaexacta <> "" Then
                    ' This is plain string equality, so fechaexacta must be formatted exactly as
                    ' the date in the file.
                    If fechaexacta = Linext(0) Then
                    Else
                        Vpasa = False
                    End If
                End If
                If Vpasa And nentraosale > 0 Then
                    If nentraosale = 1 Then
                        ' Val of an empty or non-numeric flag is 0, so such lines pass the
                        ' nentraosale = 1 filter.
                        If Val(Linext(8)) <> 0 Then Vpasa = False
                    ElseIf nentraosale = 2 Then
                        If Val(Linext(8)) <> 1 Then Vpasa = False
                    End If
                End If
                If Vpasa Then
                    ' File fields 5 to 7 are formatted with DecTot decimals. Fields 0 and 2 to 4
                    ' are shown as read, and field 8 goes to In/Out.
                    Lreports.Dbh.Rows.Add(Linext(0), Linext(2), Linext(3), Linext(4), My_Formati(Linext(5), DecTot, 1), My_Formati(Linext(6), DecTot, 1), My_Formati(Linext(7), DecTot, 1), Linext(8))
                End If
            End While

            SumaServiciosCTRLS()
            If Lreports.Dbh.RowCount > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try

    End Function


    ''' <summary>
    ''' Loads Data\fSP-IN&lt;nfile&gt;.Res into a 20-column sold-products grid. It decodes the
    ''' product type and computes each line's commission amount. Unlike the other reports, it
    ''' returns True even when the file has no lines.
    ''' </summary>
    Friend Function Inf_ServiciosVendidosporDia(ByVal nfile As String) As Boolean

        Dim WbFile As String
        WbFile = RutaMain.ToString & EmpFolder & "Data\fSP-IN" & nfile & ".Res"
        Dim textabs As New System.Text.StringBuilder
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
            Lreports.Dbh.Columns.Add(7, "Salidas")
            Lreports.Dbh.Columns.Add(8, "Total Salidas S/" & IVApais.ToString & " " & Mone.ToString)
            Lreports.Dbh.Columns.Add(9, "Total Costo " & Mone.ToString)
            Lreports.Dbh.Columns.Add(10, "Tipo Producto")
            Lreports.Dbh.Columns.Add(11, "Existencia Actual")
            Lreports.Dbh.Columns.Add(12, "Id Line")
            Lreports.Dbh.Columns.Add(13, "Linea")
            Lreports.Dbh.Columns.Add(14, "Id Marca")
            Lreports.Dbh.Columns.Add(15, "Marca")
            Lreports.Dbh.Columns.Add(16, "Referencia")
            Lreports.Dbh.Columns.Add(17, "Comisión %")
            Lreports.Dbh.Columns.Add(18, "Total Comision " & Mone.ToString)
            Lreports.Dbh.Columns.Add(19, "Total " & IVApais.ToString & " " & Mone.ToString)
            Lreports.Dbh.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            Lreports.Dbh.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            FileOpen(1, WbFile, OpenMode.Input)
            While Not EOF(1)
                Dim Linext(22) As String
                textabs.Length = 0
                textabs.Append(LineInput(1))
                ' Ten tabs are appended so a line with at least 9 fields reaches index 18. For
                ' example, 9 fields give 19 entries, and entries 9 to 18 are empty.
                Linext = Split(textabs.ToString & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab, vbTab)
                ' Type 1 (composite) and any unknown type get stock (field 11) and cost (field 9)
                ' forced to "0". Types 0 and 2 keep the values from the file.
                Select Case Linext(10)
                    Case "1"
                        Linext(10) = "1 - Compuesto"
                        Linext(11) = "0"
                        Linext(9) = "0"
                    Case "0"
                        Linext(10) = "0 - Producto"
                    Case "2"
                        Linext(10) = "2 - Materia Prima"
                    Case Else
                        Linext(10) = "No definido"
                        Linext(11) = "0"
                        Linext(9) = "0"
                End Select

                Dim xEx As Double = 0
                ' This is field 17 percent of field 8, computed only when both are numeric and
                ' positive; otherwise it stays 0. For example, 2.5 and 40 give 1 before
                ' My_Formati rounding.
                If IsNumeric(Linext(17)) And IsNumeric(Linext(8)) Then
                    If Linext(17) > 0 And Linext(8) > 0 Then
                        ' The string fields are multiplied through implicit numeric conversion,
                        ' rounded here with mode 0, and formatted again with mode 1 when added to
                        ' the grid.
                        xEx = My_Formati(Linext(17) * Linext(8) / 100, DecTot, 0)
                    End If
                End If
                Lreports.Dbh.Rows.Add(Linext(0), Linext(1), Linext(2), Linext(3), Linext(4), Linext(5), Linext(6), Linext(7), My_Formati(Linext(8), DecTot, 1), My_Formati(Linext(9), DecTot, 1), Linext(10), Linext(11), Linext(12), Linext(13), Linext(14), Linext(15), Linext(16), Linext(17), My_Formati(xEx, DecTot, 1), My_Formati(Linext(18), DecTot, 1))

            End While

            ' SumaProductosvendidos runs after all rows are in, so its totals cover the whole
            ' file.
            SumaProductosvendidos()
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try

    End Function

End Class
