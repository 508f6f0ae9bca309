' Loads audit, security and pending-item reports from per-company text files into the shared grid
' Lreports.Dbh, one method per report. Each method builds a path from RutaMain or RutaLocal plus
' EmpFolder and a file-name suffix, clears the grid's columns and rows, then defines the report's
' columns. It reads the file line by line through file number 1 and splits each line on tabs or
' pipes. Some methods keep only lines matching a date or user, and each adds the accepted lines as
' rows. A step runs after the loop (SumaProductosvendidos or Lreports.BorrarAqui), and the Boolean
' result tells the caller whether the grid was loaded.
Imports MySql.Data.MySqlClient
Imports System.Text

Partial Public Class ReportsAll

    Friend Function Inf_ServiciosDevueltosporDia(nfile As String) As Boolean
        ' The nfile suffix selects which day's or period's file is read, and no existence check is
        ' made. A missing file makes FileOpen raise, so the Catch returns False.
        Dim vpath As String = RutaMain.ToString & EmpFolder & "Data\" & "fSP-EN" & nfile & ".Res"
        Dim stb As New System.Text.StringBuilder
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
            Lreports.Dbh.Columns.Add(7, "Anulados")
            Lreports.Dbh.Columns.Add(8, "Total Anulado S/" & IVApais.ToString & " " & Mone.ToString)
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
            ' All methods here read through file number 1. FileOpen raises if that number is
            ' already open, so these reports cannot read at the same time.
            FileOpen(1, vpath, OpenMode.Input)
            While Not EOF(1)
                Dim vector(22) As String
                stb.Length = 0
                stb.Append(LineInput(1))
                ' Ten tabs are appended so short lines still yield enough elements. For example,
                ' an 8-tab line (9 fields) becomes 18 tabs, giving 19 elements, and index 18
                ' exists. A line with fewer than 9 fields raises when vector(18) is read, and the
                ' whole report returns False.
                vector = Split(stb.ToString & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab, vbTab, -1)

                ' Field 10 holds the product-type code and is replaced by its label. For code 1
                ' and for unknown codes, stock (field 11) and cost (field 9) are forced to "0"
                ' before the row is built.
                Select Case vector(10)
                    Case "1"
                        vector(10) = "1 - Compuesto"
                        vector(11) = "0"
                        vector(9) = "0"
                    Case "0"
                        vector(10) = "0 - Producto"
                    Case "2"
                        vector(10) = "2 - Materia Prima"
                    Case Else
                        vector(10) = "No definido"
                        vector(11) = "0"
                        vector(9) = "0"
                End Select
                Dim CalculoComision As Double = 0
                ' The commission is computed only when fields 17 and 8 are both numeric and
                ' positive; otherwise it stays 0. For example, 5 and 200 give 10, which is then
                ' rounded to DecTot decimals.
                If IsNumeric(vector(17)) And IsNumeric(vector(8)) Then
                    If CDbl(vector(17)) > 0 And CDbl(vector(8)) > 0 Then
                        CalculoComision = My_Formati(CDbl(vector(17)) / 100 * CDbl(vector(8)), DecTot, 0)
                    End If
                End If
                ' The amount columns 8, 9 and 19 pass through My_Formati with DecTot decimals and
                ' flag 1. Column 18 gets the commission already rounded above, and field 11
                ' (stock) is shown as read.
                Lreports.Dbh.Rows.Add(vector(0), vector(1), vector(2), vector(3), vector(4), vector(5), vector(6), vector(7),
                                      My_Formati(vector(8), DecTot, 1), My_Formati(vector(9), DecTot, 1), vector(10), vector(11),
                                      vector(12), vector(13), vector(14), vector(15), vector(16),
                                      vector(17), CalculoComision, My_Formati(vector(18), DecTot, 1))

            End While
            ' Runs once, after every row is in the grid, so it sees the complete report.
            SumaProductosvendidos()
            Inf_ServiciosDevueltosporDia = True
        Catch ex As Exception
            FileClose(1)
            Inf_ServiciosDevueltosporDia = False
        Finally
            FileClose(1)
        End Try
    End Function
    Friend Function Inf_Seguridad(nfile As String, fechaexacta As String, usuarioexacto As String) As Boolean
        ' Tab-delimited log under the Cuentas folder, read without padding. A line with fewer than
        ' 6 fields raises, and the method returns False.
        Dim vpath As String = RutaMain.ToString & EmpFolder & "Cuentas\" & "log" & nfile & ".log"
        Dim stb As New System.Text.StringBuilder
        Try
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(0, "Fecha")
            Lreports.Dbh.Columns.Add(1, "Hora")
            Lreports.Dbh.Columns.Add(2, "Usuario")
            Lreports.Dbh.Columns.Add(3, "Usuario Diario")
            Lreports.Dbh.Columns.Add(4, "Equipo")
            Lreports.Dbh.Columns.Add(5, "Descripción")
            Lreports.Dbh.Columns(5).Width = 300
            FileOpen(1, vpath, OpenMode.Input)
            While Not EOF(1)
                Dim vector(6) As String
                stb.Length = 0
                stb.Append(LineInput(1))
                vector = Split(stb.ToString, vbTab, -1)
                ' Both filters must pass, and an empty filter argument disables that filter. For
                ' example, fechaexacta "" with usuarioexacto "X" keeps only lines whose field 2 is
                ' exactly "X". The comparisons are exact string matches, so the date must be
                ' written exactly as it appears in the file.
                Dim Accion As Boolean = True
                If Not fechaexacta = "" Then
                    If fechaexacta = vector(0) Then
                        Accion = True
                    Else
                        Accion = False
                    End If
                End If
                If Not usuarioexacto = "" Then
                    If Not usuarioexacto = vector(2) Then
                        Accion = False
                    End If
                End If
                If Accion Then Lreports.Dbh.Rows.Add(vector(0), vector(1), vector(2), vector(3), vector(4), vector(5))
            End While
            ' Called only after all matching rows are added.
            Lreports.BorrarAqui()
            Inf_Seguridad = True
        Catch ex As Exception
            FileClose(1)
            Inf_Seguridad = False
        Finally
            FileClose(1)
        End Try
    End Function
    Friend Function Inf_ErroresFact(nfile As String) As Boolean
        ' Despite the .jpg extension, the file is read as tab-delimited text with six fields per
        ' line.
        Dim vpath As String = RutaMain.ToString & EmpFolder & "Servicios\" & "iprocs" & nfile & ".jpg"
        ' Returns before the grid is cleared, so a missing file leaves the previous report's rows
        ' and columns on screen.
        If Not My.Computer.FileSystem.FileExists(vpath) Then Return False

        Dim stb As New System.Text.StringBuilder
        Try
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(0, "Fecha")
            Lreports.Dbh.Columns.Add(1, "Hora")
            Lreports.Dbh.Columns.Add(2, "Proceso")
            Lreports.Dbh.Columns.Add(3, "Documento")
            Lreports.Dbh.Columns.Add(4, "Pedido Nro.")
            Lreports.Dbh.Columns.Add(5, "Traza")
            Lreports.Dbh.Columns(2).Width = 150
            FileOpen(1, vpath, OpenMode.Input)
            While Not EOF(1)
                Dim vector(6) As String
                stb.Length = 0
                stb.Append(LineInput(1))
                vector = Split(stb.ToString, vbTab, -1)
                ' Every line is added with no filtering. Fewer than 6 fields on any line raises
                ' and yields False.
                Lreports.Dbh.Rows.Add(vector(0), vector(1), vector(2), vector(3), vector(4), vector(5))
            End While
            Lreports.BorrarAqui()
            Inf_ErroresFact = True
        Catch ex As Exception
            FileClose(1)
            Inf_ErroresFact = False
        Finally
            FileClose(1)
        End Try
    End Function
    Friend Function Inf_TicketsDesgloseSinProcesar(Nnfile As String, Nfechasespecifica As String) As Boolean
        ' Pipe-delimited file with at least 7 fields per line, since indices 0 to 6 are read.
        Dim vpath As String = RutaMain.ToString & EmpFolder & "Servicios\" & "HdesNotMake" & Nnfile & ".dat"
        If Not My.Computer.FileSystem.FileExists(vpath) Then Return False

        Try
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(0, "Fecha Ticket")
            Lreports.Dbh.Columns.Add(1, "Número Ticket")
            Lreports.Dbh.Columns.Add(2, "Código")
            Lreports.Dbh.Columns.Add(3, "Descripción")
            Lreports.Dbh.Columns.Add(4, "Cantidad / Peso")
            Lreports.Dbh.Columns.Add(5, "Precio Total")
            Lreports.Dbh.Columns.Add(6, "Id Vendedor")
            Lreports.Dbh.Columns(3).Width = 150

            FileOpen(1, vpath, OpenMode.Input)
            While Not EOF(1)
                Dim vline1 As String = LineInput(1)
                Dim vector() As String = Split(vline1, "|", -1)
                Dim aceptacion As Boolean = True
                ' The date filter compares field 0, while the date shown in the grid comes from
                ' field 4.
                If Not Nfechasespecifica = "" Then
                    If Nfechasespecifica = vector(0) Then
                        aceptacion = True
                    Else
                        aceptacion = False
                    End If
                End If
                If aceptacion Then
                    Dim veccash As Double = 0
                    Dim vectotalpagado As Double = 0
                    ' Non-numeric quantity or total values fall back to 0 instead of raising.
                    If IsNumeric(vector(3)) Then veccash = CDbl(vector(3))
                    If IsNumeric(vector(6)) Then vectotalpagado = CDbl(vector(6))
                    Dim prododesc As String = "Producto en Balanza"
                    ' The product name is taken from the lookup result only when it has at least
                    ' three pipe-separated parts and the first one is non-empty. Otherwise the row
                    ' shows "Producto en Balanza".
                    Dim vvector() As String = Split(RellenarDatosProducto(vector(2)), "|", -1)
                    If UBound(vvector) > 1 Then If Not vvector(0) = "" Then prododesc = vvector(0)
                    ' Grid order differs from file order: field 4 (date), 1 (ticket), 2 (code),
                    ' then quantity, total, and field 5 (seller). Quantity always gets 3 decimals,
                    ' and the total gets DecTot decimals.
                    Lreports.Dbh.Rows.Add(vector(4), vector(1), vector(2), prododesc, My_Formati(veccash, 3, 1), My_Formati(vectotalpagado, DecTot, 1), vector(5))
                End If
            End While
            ' This method has no Finally, so the file is closed here on success and in the Catch
            ' on failure.
            FileClose(1)
            Lreports.BorrarAqui()
            ' Returns True only when at least one line passed the filter. An empty file or a date
            ' with no matches gives False, even though the grid columns were already rebuilt.
            If Lreports.Dbh.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function
    Friend Function Inf_TrazasLog(nfile As String, fechaexacta As String, usuarioexacto As String) As Boolean
        Dim vline As String
        ' Unlike the other reports, this path is built from RutaLocal instead of RutaMain.
        Dim vpath As String = RutaLocal.ToString & EmpFolder & "Data\" & "Lhohg" & nfile & ".log"
        Try
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(0, "Fecha")
            Lreports.Dbh.Columns.Add(1, "Hora")
            Lreports.Dbh.Columns.Add(2, "Acción")
            Lreports.Dbh.Columns.Add(3, "Interno")
            Lreports.Dbh.Columns.Add(4, "Detalles")
            Lreports.Dbh.Columns.Add(5, "Equipo")
            Lreports.Dbh.Columns.Add(6, "usuarioW")
            Lreports.Dbh.Columns.Add(7, "Estación")
            Lreports.Dbh.Columns.Add(8, "OperadorTurno")
            FileOpen(1, vpath, OpenMode.Input)
            While Not EOF(1)

                vline = LineInput(1)
                Dim vvector() As String = Split(vline, "|", -1)
                Dim aceptacion As Boolean = True
                If Not fechaexacta = "" Then
                    If fechaexacta = vvector(0) Then
                        aceptacion = True
                    Else
                        aceptacion = False
                    End If
                End If
                If Not usuarioexacto = "" Then
                    ' The user filter checks field 8 (the "OperadorTurno" column), not field 6
                    ' ("usuarioW").
                    If Not usuarioexacto = vvector(8) Then
                        aceptacion = False
                    End If
                End If
                If aceptacion Then Lreports.Dbh.Rows.Add(vvector(0), vvector(1), vvector(2), vvector(3), vvector(4), vvector(5), vvector(6), vvector(7), vvector(8))

            End While
            Lreports.BorrarAqui()
            ' Returns True even when no line matched the filters.
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function
    Friend Function Inf_auditoriadeCambios(nfile As String) As Boolean
        Dim vline As String
        Dim fRuta As String = FileIO.SpecialDirectories.Temp & "\"
        Dim dpd As New Correo
        ' The file name is the hash string that ObtenerHashSHA256 returns for "lh", the suffix and
        ' RifEmpresa. The file lives in the system temp folder, so the same suffix and company
        ' always resolve to the same .tmp file.
        Dim SecPath As String = fRuta & dpd.ObtenerHashSHA256("lh" & nfile & RifEmpresa.ToString) & ".tmp"

        ' If no file exists for this suffix and company, the method returns False and leaves the
        ' grid untouched.
        If Not My.Computer.FileSystem.FileExists(SecPath) Then Return False
        Try
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(0, "Fecha")
            Lreports.Dbh.Columns.Add(1, "Hora")
            Lreports.Dbh.Columns.Add(2, "Modulo")
            Lreports.Dbh.Columns.Add(3, "Proceso")
            Lreports.Dbh.Columns.Add(4, "Detalles")
            Lreports.Dbh.Columns.Add(5, "Equipo")
            Lreports.Dbh.Columns.Add(6, "Usuario")
            Lreports.Dbh.Columns.Add(7, "Estación")
            Lreports.Dbh.Columns.Add(8, "OperadorTurno")
            FileOpen(1, SecPath, OpenMode.Input)
            While Not EOF(1)
                vline = LineInput(1)
                Dim vvector() As String = Split(vline, "|", -1)
                Dim aceptacion As Boolean = True
                ' Every line is added without filtering, and each line needs at least 9
                ' pipe-separated fields or the report returns False.
                If aceptacion Then Lreports.Dbh.Rows.Add(vvector(0), vvector(1), vvector(2), vvector(3), vvector(4), vvector(5), vvector(6), vvector(7), vvector(8))
            End While
            Lreports.BorrarAqui()
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function

End Class
