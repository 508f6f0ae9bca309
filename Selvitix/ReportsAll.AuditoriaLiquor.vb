' Builds four reports into the shared grid Lreports.Dbh: two read audit rows from the nauditoria
' MySQL table for a date range, and two parse pipe-delimited .dat files of rate and amount entries
' or exits. Each method rebuilds the grid's columns from scratch, then adds rows, and returns True
' only when the grid ends with at least one row. The database methods share the module-level
' MyCommand, MyAdapter, MyData and the CoN connection opened by ConectaLe, and close it with
' CN_Close on both the success and the exception path. The file methods read through file number 1
' and close it on both paths as well.
Imports System.Text
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports MySql.Data.MySqlClient

Partial Public Class ReportsAll

    ''' <summary>
    ''' Lists audit rows whose nregistros count is positive, newest date first. If ConectaLe fails,
    ''' Exit Function returns the Boolean default False before the grid is touched. BETWEEN includes
    ''' both end dates after FechaFormatedYMD converts them.
    ''' </summary>
    Friend Function Inf_auditoriaBaseDatosOutside(ByVal ndatex1 As String, ByVal ndatex2 As String) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Function
        ' Columns are cleared as well as rows because each report in this class defines its own
        ' column layout on the same grid.
        Lreports.Dbh.Columns.Clear()
        Lreports.Dbh.Rows.Clear()
        Lreports.Dbh.Columns.Add(0, "Fecha")
        Lreports.Dbh.Columns.Add(1, "Hora")
        Lreports.Dbh.Columns.Add(2, "Tabla - Error")
        Lreports.Dbh.Columns.Add(3, "Registros Afectados")
        Lreports.Dbh.Columns.Add(4, "Usuario de Turno")
        Lreports.Dbh.Columns.Add(5, "Descripción del problema")
        Lreports.BorrarAqui()

        ' i is declared outside the loop so its value survives it: after For i = 0 To n - 1
        ' finishes, i equals n, the number of rows read.
        Dim i As Integer
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from nauditoria where nfecha BETWEEN @nfechaini and @nfechafin and nregistros>0 order by nfecha desc"
        ' MyCommand is shared, so parameters left from an earlier query are removed before this
        ' query's two dates are added.
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@nfechaini", FechaFormatedYMD(ndatex1))
        MyCommand.Parameters.AddWithValue("@nfechafin", FechaFormatedYMD(ndatex2))
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            ' When the query returns nothing, lbl1 and lblp1 keep whatever text they had before.
            If MyData.Rows.Count > 0 Then
                For i = 0 To MyData.Rows.Count - 1
                    Lreports.Dbh.Rows.Add(
                                  FechaFormatedCustomFromYMD(MyData.Rows(i).Item("nfecha").ToString),
                                  MyData.Rows(i).Item("ntime").ToString,
                                  MyData.Rows(i).Item("ntabla").ToString,
                                  MyData.Rows(i).Item("nregistros").ToString,
                                  MyData.Rows(i).Item("nusuarioguardia").ToString,
                                  MyData.Rows(i).Item("ntabaudithas").ToString)
                Next
                Lreports.lbl1.Text = "Registros encontrados "
                ' With 3 audit rows the loop exits with i = 3, so the label shows "3".
                Lreports.lblp1.Text = CStr(i)
            End If
            ' The connection is closed before the result is decided, so no return path leaves it
            ' open.
            CN_Close(CoN)
            ' The rows were cleared at the start, so this count is exactly the number of rows
            ' added by this call.
            If Lreports.Dbh.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' A failure in Fill or while adding rows still closes the connection and reports
            ' False.
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Follows the same flow as the previous method, but selects only rows with nregistros = -1.
    ''' Column 3 is filled with the literal "NA" because that field holds the -1 marker instead of a
    ''' count. ntabla is shown under the "Proceso en Curso" heading.
    ''' </summary>
    Friend Function Inf_auditoriaBaseDatosOutsideCriticos(ByVal ndatex1 As String, ByVal ndatex2 As String) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Function
        Lreports.Dbh.Columns.Clear()
        Lreports.Dbh.Rows.Clear()
        Lreports.Dbh.Columns.Add(0, "Fecha")
        Lreports.Dbh.Columns.Add(1, "Hora")
        Lreports.Dbh.Columns.Add(2, "Proceso en Curso")
        Lreports.Dbh.Columns.Add(3, "Procesos Afectados")
        Lreports.Dbh.Columns.Add(4, "Usuario de Turno")
        Lreports.Dbh.Columns.Add(5, "Descripción del problema")
        Lreports.BorrarAqui()

        Dim i As Integer
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from nauditoria where nfecha BETWEEN @nfechaini and @nfechafin and nregistros=-1 order by nfecha desc"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@nfechaini", FechaFormatedYMD(ndatex1))
        MyCommand.Parameters.AddWithValue("@nfechafin", FechaFormatedYMD(ndatex2))
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                For i = 0 To MyData.Rows.Count - 1
                    Lreports.Dbh.Rows.Add(
                                  FechaFormatedCustomFromYMD(MyData.Rows(i).Item("nfecha").ToString),
                                  MyData.Rows(i).Item("ntime").ToString,
                                  MyData.Rows(i).Item("ntabla").ToString,
                                  "NA",
                                  MyData.Rows(i).Item("nusuarioguardia").ToString,
                                  MyData.Rows(i).Item("ntabaudithas").ToString)
                Next
                Lreports.lbl1.Text = "Registros encontrados "
                Lreports.lblp1.Text = CStr(i)
            End If
            CN_Close(CoN)
            If Lreports.Dbh.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Loads the entry file named from nfile into the grid. An empty fechaexacta keeps every valid
    ''' line. Otherwise it keeps only lines whose first field matches the text exactly, as a plain
    ''' string comparison with no date parsing.
    ''' </summary>
    Friend Function Inf_EntradaLiquor(ByVal nfile As String, ByVal fechaexacta As String) As Boolean
        Dim ndes As String
        Dim myline As New StringBuilder

        ndes = RutaMain.ToString + EmpFolder + "Data\InLiqu10" + nfile + ".dat"
        ' A missing file returns False before the grid or its labels are changed.
        If My.Computer.FileSystem.FileExists(ndes) = False Then Return False
        Lreports.lblmor.Text = ""
        Try
            ' The layout has 18 columns: date, time, five groups of one rate and two amounts
            ' labelled with the currency text Mone, and finally the user.
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(0, "Fecha")
            Lreports.Dbh.Columns.Add(1, "Hora")
            Lreports.Dbh.Columns.Add(2, "Tasa")
            Lreports.Dbh.Columns.Add(3, "Cambio A " + Mone.ToString)
            Lreports.Dbh.Columns.Add(4, "Cambio B " + Mone.ToString)
            Lreports.Dbh.Columns.Add(5, "Tasa")
            Lreports.Dbh.Columns.Add(6, "Cambio A " + Mone.ToString)
            Lreports.Dbh.Columns.Add(7, "Cambio B " + Mone.ToString)
            Lreports.Dbh.Columns.Add(8, "Tasa")
            Lreports.Dbh.Columns.Add(9, "Cambio A " + Mone.ToString)
            Lreports.Dbh.Columns.Add(10, "Cambio B " + Mone.ToString)
            Lreports.Dbh.Columns.Add(11, "Tasa")
            Lreports.Dbh.Columns.Add(12, "Cambio A " + Mone.ToString)
            Lreports.Dbh.Columns.Add(13, "Cambio B " + Mone.ToString)
            Lreports.Dbh.Columns.Add(14, "Tasa")
            Lreports.Dbh.Columns.Add(15, "Cambio A " + Mone.ToString)
            Lreports.Dbh.Columns.Add(16, "Cambio B " + Mone.ToString)
            Lreports.Dbh.Columns.Add(17, "Usuario")
            ' Only the ten amount columns are right-aligned. The rate columns 2, 5, 8, 11 and 14
            ' keep the default alignment.
            Lreports.Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            Dim Cs() As String
            ' The fixed file number 1 is released by FileClose on both the normal and the
            ' exception path, so a later call can open it again.
            FileOpen(1, ndes, OpenMode.Input)
            Do While Not EOF(1)
                ' The StringBuilder is reused, so it is emptied before each line is read into it.
                myline.Length = 0
                myline.Append(LineInput(1))
                ' Mid from position 2 drops the first character of the line before splitting on
                ' "|". For example "#a|b|c" yields {"a","b","c"}.
                Cs = Split(Mid(myline.ToString, 2), "|")
                ' UBound greater than 16 requires at least 18 fields, indexes 0 to 17. Shorter
                ' lines are skipped without error, and fields beyond index 17 are ignored.
                If UBound(Cs) > 16 Then
                    Dim nadd As Boolean = True
                    If fechaexacta <> "" Then
                        If fechaexacta <> Cs(0) Then nadd = False
                    End If
                    If nadd = True Then
                        ' If any amount field does not convert with CDbl, the Catch clears the
                        ' rows already added and returns False.
                        Lreports.Dbh.Rows.Add(
                              Cs(0),
                              Cs(1),
                              Cs(2),
                              My_Formati(CDbl(Cs(3)), DecTot, 1),
                              My_Formati(CDbl(Cs(4)), DecTot, 1),
                              Cs(5),
                              My_Formati(CDbl(Cs(6)), DecTot, 1),
                              My_Formati(CDbl(Cs(7)), DecTot, 1),
                              Cs(8),
                              My_Formati(CDbl(Cs(9)), DecTot, 1),
                              My_Formati(CDbl(Cs(10)), DecTot, 1),
                              Cs(11),
                              My_Formati(CDbl(Cs(12)), DecTot, 1),
                              My_Formati(CDbl(Cs(13)), DecTot, 1),
                              Cs(14),
                              My_Formati(CDbl(Cs(15)), DecTot, 1),
                              My_Formati(CDbl(Cs(16)), DecTot, 1),
                              Cs(17))
                    End If
                End If
            Loop
            ' The file is closed before SumaRepTasasChangue runs. That call runs once, after all
            ' rows are loaded, even when no line passed the filter.
            FileClose(1)
            SumaRepTasasChangue()
            ' False here means the file existed but no line had enough fields or matched
            ' fechaexacta.
            If Lreports.Dbh.RowCount > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            FileClose(1)
            ' Only the rows are cleared, so the grid keeps its 18 column headings with no data
            ' after a parse failure.
            Lreports.Dbh.Rows.Clear()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Works the same way as the entry report, but reads the OutLiqu10 file for nfile, with the
    ''' same column layout, the same date filter and the same rules for returning True or False.
    ''' </summary>
    Friend Function Inf_SalidaLiquor(ByVal nfile As String, ByVal fechaexacta As String) As Boolean
        Dim ndes As String
        Dim myline As New StringBuilder

        ndes = RutaMain.ToString + EmpFolder + "Data\OutLiqu10" + nfile + ".dat"
        If My.Computer.FileSystem.FileExists(ndes) = False Then Return False
        Lreports.lblmor.Text = ""
        Try
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(0, "Fecha")
            Lreports.Dbh.Columns.Add(1, "Hora")
            Lreports.Dbh.Columns.Add(2, "Tasa")
            Lreports.Dbh.Columns.Add(3, "Cambio A " + Mone.ToString)
            Lreports.Dbh.Columns.Add(4, "Cambio B " + Mone.ToString)
            Lreports.Dbh.Columns.Add(5, "Tasa")
            Lreports.Dbh.Columns.Add(6, "Cambio A " + Mone.ToString)
            Lreports.Dbh.Columns.Add(7, "Cambio B " + Mone.ToString)
            Lreports.Dbh.Columns.Add(8, "Tasa")
            Lreports.Dbh.Columns.Add(9, "Cambio A " + Mone.ToString)
            Lreports.Dbh.Columns.Add(10, "Cambio B " + Mone.ToString)
            Lreports.Dbh.Columns.Add(11, "Tasa")
            Lreports.Dbh.Columns.Add(12, "Cambio A " + Mone.ToString)
            Lreports.Dbh.Columns.Add(13, "Cambio B " + Mone.ToString)
            Lreports.Dbh.Columns.Add(14, "Tasa")
            Lreports.Dbh.Columns.Add(15, "Cambio A " + Mone.ToString)
            Lreports.Dbh.Columns.Add(16, "Cambio B " + Mone.ToString)
            Lreports.Dbh.Columns.Add(17, "Usuario")
            Lreports.Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            Dim Cs() As String
            FileOpen(1, ndes, OpenMode.Input)
            Do While Not EOF(1)
                myline.Length = 0
                myline.Append(LineInput(1))
                ' Each line drops its first character before the split, in the same way as the
                ' entry file.
                Cs = Split(Mid(myline.ToString, 2), "|")
                If UBound(Cs) > 16 Then
                    Dim nadd As Boolean = True
                    If fechaexacta <> "" Then
                        If fechaexacta <> Cs(0) Then nadd = False
                    End If
                    If nadd = True Then
                        ' CDbl reads each amount using the current culture's number format. A
                        ' field it cannot convert jumps to the Catch, which clears the rows added
                        ' so far.
                        Lreports.Dbh.Rows.Add(
                              Cs(0),
                              Cs(1),
                              Cs(2),
                              My_Formati(CDbl(Cs(3)), DecTot, 1),
                              My_Formati(CDbl(Cs(4)), DecTot, 1),
                              Cs(5),
                              My_Formati(CDbl(Cs(6)), DecTot, 1),
                              My_Formati(CDbl(Cs(7)), DecTot, 1),
                              Cs(8),
                              My_Formati(CDbl(Cs(9)), DecTot, 1),
                              My_Formati(CDbl(Cs(10)), DecTot, 1),
                              Cs(11),
                              My_Formati(CDbl(Cs(12)), DecTot, 1),
                              My_Formati(CDbl(Cs(13)), DecTot, 1),
                              Cs(14),
                              My_Formati(CDbl(Cs(15)), DecTot, 1),
                              My_Formati(CDbl(Cs(16)), DecTot, 1),
                              Cs(17))
                    End If
                End If
            Loop
            FileClose(1)
            ' As in the entry report, this call runs after the file is closed and all rows are in
            ' the grid.
            SumaRepTasasChangue()
            If Lreports.Dbh.RowCount > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            FileClose(1)
            Lreports.Dbh.Rows.Clear()
            Return False
        End Try
    End Function
End Class
