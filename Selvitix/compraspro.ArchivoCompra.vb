' Writes the purchase grid DbProductos to a tab-separated .dat file under RutaMain, EmpFolder and
' a "Servicios" folder, and reads such a file back into the grid. The save writes one line per
' grid row and one field per column. The load clears the grid and accepts two line layouts: lines
' whose first field is "*" are copied field by field, and any other line is remapped into the
' grid's column order. Both layouts then get defaults for empty cells and formatting of numeric
' cells with My_Formati and DecTot. Both methods report failure by returning False rather than
' throwing.
Imports System.Drawing.Printing
Imports System
Imports MySql.Data.MySqlClient
Imports Selvitix.ModMain

Imports System.IO
Imports System.Text

Partial Public Class compraspro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True once every row is written and False on any exception, in which case the file
    ''' may hold only some of the rows.
    ''' </summary>
    Public Function GuardaCompraDatos(ByVal nfile As String) As Boolean


        Dim ruta As String


        ' The load builds the same path, so a name saved here is found there only while RutaMain
        ' and EmpFolder are unchanged.
        ruta = RutaMain.ToString & EmpFolder + "Servicios\" & nfile & ".dat"

        Try


            ' Uses the fixed file number 1 in Output mode, so an existing file with this name is
            ' overwritten.
            FileOpen(1, ruta, OpenMode.Output)
            Dim i As Integer
            Dim j As Integer

            Dim sb As New System.Text.StringBuilder
            For i = 0 To DbProductos.Rows.Count - 1
                ' Resets the one shared builder so each line holds only the current row.
                sb.Length = 0
                For j = 0 To DbProductos.Columns.Count - 1


                    ' Every cell, including the last, is followed by a tab, so a row of 57 columns
                    ' gives 57 tabs and 58 fields when the load splits it.
                    sb.Append(DbProductos.Item(j, i).Value & vbTab)

                Next


                PrintLine(1, sb.ToString)
            Next


            FileClose(1)


            Return True

        Catch ex As Exception
            ' Closes file number 1 so that a failed save does not leave it open for the next call.
            FileClose(1)


            Return False
        End Try

    End Function


    ''' <summary>
    ''' Returns False without touching the grid when the file does not exist, and returns True after
    ''' every line has been added as a row.
    ''' </summary>
    Public Function AbrirComprafile(ByVal nfile As String) As Boolean

        Dim ruta As String


        ruta = RutaMain.ToString & EmpFolder + "Servicios\" & nfile & ".dat"
        If My.Computer.FileSystem.FileExists(ruta) = False Then
            Return False
        End If


        ' The grid is cleared before reading, so a read that fails partway leaves only the rows
        ' added before the error.
        DbProductos.Rows.Clear()
        Dim lector As StreamReader = Nothing
        Try
            ' Encoding.Default reads the file in the system's default code page.
            lector = New StreamReader(ruta, System.Text.Encoding.Default)

            Dim linea As String = ""

            Do
                linea = lector.ReadLine()
                If Not linea Is Nothing Then
                    Dim arreglo(60) As String
                    ' Appending 30 tabs pads the split: a line with k tabs gives k+31 fields, so
                    ' fields the line lacks read as "" instead of going out of range. The array
                    ' declared above is replaced by this result.
                    arreglo = Split(linea & StrDup(30, vbTab), vbTab)
                    Dim fila(57) As String
                    Dim c As Integer
                    ' Copies indexes 0 to 56, which needs k+30 ≥ 56, so a "*" line must hold at
                    ' least 26 tabs. With fewer, the index error is caught and the method returns
                    ' False. fila(57) is never set.
                    If arreglo(0) = "*" Then
                        For c = 0 To UBound(fila) - 1
                            fila(c) = arreglo(c)
                        Next
                        ' Empty unit, factor and related cells get the defaults "UNIDAD", "1" and
                        ' "1". Numeric assignments such as 1 or 0 are stored as strings in this
                        ' String array.
                        If fila(34) = "" Then
                            fila(34) = "UNIDAD"
                        End If
                        If fila(35) = "" Then
                            fila(35) = 1
                        End If
                        If fila(36) = "" Then
                            fila(36) = "1"
                        End If
                        If fila(41) = "" Then
                            fila(41) = 0
                        End If

                        If fila(44) = "" Then
                            fila(44) = 0
                        End If
                        If fila(45) = "" Then
                            fila(45) = 0
                        End If
                        If fila(46) = "" Then
                            fila(46) = 0
                        End If
                    Else

                        ' A line without the "*" marker is rebuilt with "*" in front. Its fields
                        ' are moved to new positions, for example fields 3 and 4 go to columns 22
                        ' and 23. Its highest read is field 34, which needs at least 4 tabs in the
                        ' line.
                        fila(0) = "*"
                        fila(1) = arreglo(0)
                        fila(2) = arreglo(1)
                        fila(3) = arreglo(2)
                        fila(4) = arreglo(5)
                        fila(5) = arreglo(6)
                        fila(6) = arreglo(7)
                        fila(7) = 0
                        fila(8) = 0
                        fila(9) = 0
                        fila(10) = arreglo(8)
                        fila(11) = arreglo(9)
                        fila(12) = arreglo(10)
                        fila(13) = arreglo(11)
                        fila(14) = arreglo(12)
                        fila(15) = arreglo(13)
                        fila(16) = arreglo(14)
                        fila(17) = arreglo(15)
                        fila(18) = arreglo(29)
                        fila(19) = arreglo(30)
                        ' Column 20 takes the current value of Mone rather than anything from the
                        ' file.
                        fila(20) = Mone.ToString
                        fila(21) = 0
                        fila(22) = arreglo(3)
                        fila(23) = arreglo(4)
                        fila(24) = arreglo(16)
                        fila(25) = arreglo(17)
                        fila(26) = arreglo(18)
                        fila(27) = arreglo(19)
                        fila(28) = arreglo(20)
                        fila(29) = arreglo(21)
                        fila(30) = arreglo(22)
                        fila(31) = arreglo(23)
                        fila(32) = arreglo(24)
                        fila(33) = arreglo(25)
                        fila(34) = arreglo(26)
                        fila(35) = arreglo(27)
                        fila(36) = arreglo(28)
                        If fila(34) = "" Then
                            fila(34) = "UNIDAD"
                        End If
                        If fila(35) = "" Then
                            fila(35) = 1
                        End If
                        If fila(36) = "" Then
                            fila(36) = "1"
                        End If
                        fila(37) = arreglo(31)
                        fila(38) = arreglo(32)
                        fila(39) = arreglo(33)
                        fila(40) = arreglo(34)
                        ' Column 41 is forced to 0 and columns 42 and 43 are blanked. Columns 44
                        ' to 46 were never set in this branch, and Nothing compares equal to "",
                        ' so the checks below turn them into 0.
                        fila(41) = 0
                        fila(42) = ""
                        fila(43) = ""
                        If fila(44) = "" Then
                            fila(44) = 0
                        End If
                        If fila(45) = "" Then
                            fila(45) = 0
                        End If
                        If fila(46) = "" Then
                            fila(46) = 0
                        End If

                    End If


                    ' Runs for both layouts. Any of columns 48 to 55 that is empty or unset
                    ' becomes 0. Columns 47 and 56 stay unset for unmarked lines.
                    If fila(48) = "" Then
                        fila(48) = 0
                    End If
                    If fila(49) = "" Then
                        fila(49) = 0
                    End If
                    If fila(50) = "" Then
                        fila(50) = 0
                    End If

                    If fila(51) = "" Then
                        fila(51) = 0
                    End If
                    If fila(52) = "" Then
                        fila(52) = 0
                    End If
                    If fila(53) = "" Then
                        fila(53) = 0
                    End If

                    If fila(54) = "" Then
                        fila(54) = 0
                    End If
                    If fila(55) = "" Then
                        fila(55) = 0
                    End If
                    ' Only cells that IsNumeric accepts go through My_Formati with DecTot. Text in
                    ' these columns is kept as read.
                    If IsNumeric(fila(4)) Then
                        fila(4) = My_Formati(fila(4), DecTot, 1)
                    End If
                    If IsNumeric(fila(5)) Then
                        fila(5) = My_Formati(fila(5), DecTot, 1)
                    End If
                    If IsNumeric(fila(6)) Then
                        fila(6) = My_Formati(fila(6), DecTot, 1)
                    End If
                    If IsNumeric(fila(7)) Then
                        fila(7) = My_Formati(fila(7), DecTot, 1)
                    End If
                    If IsNumeric(fila(8)) Then
                        fila(8) = My_Formati(fila(8), DecTot, 1)
                    End If
                    If IsNumeric(fila(9)) Then
                        fila(9) = My_Formati(fila(9), DecTot, 1)
                    End If
                    If IsNumeric(fila(10)) Then
                        fila(10) = My_Formati(fila(10), DecTot, 1)
                    End If
                    If IsNumeric(fila(11)) Then
                        fila(11) = My_Formati(fila(11), DecTot, 1)
                    End If
                    If IsNumeric(fila(12)) Then
                        fila(12) = My_Formati(fila(12), DecTot, 1)
                    End If
                    If IsNumeric(fila(13)) Then
                        fila(13) = My_Formati(fila(13), DecTot, 1)
                    End If
                    If IsNumeric(fila(14)) Then
                        fila(14) = My_Formati(fila(14), DecTot, 1)
                    End If
                    If IsNumeric(fila(15)) Then
                        fila(15) = My_Formati(fila(15), DecTot, 1)
                    End If
                    If IsNumeric(fila(16)) Then
                        fila(16) = My_Formati(fila(16), DecTot, 1)
                    End If
                    If IsNumeric(fila(17)) Then
                        fila(17) = My_Formati(fila(17), DecTot, 1)
                    End If

                    If IsNumeric(fila(18)) Then
                        fila(18) = My_Formati(fila(18), DecTot, 1)
                    End If
                    If IsNumeric(fila(19)) Then
                        fila(19) = My_Formati(fila(19), DecTot, 1)
                    End If


                    If IsNumeric(fila(41)) Then
                        fila(41) = My_Formati(fila(41), DecTot, 1)
                    End If
                    If IsNumeric(fila(44)) Then
                        fila(44) = My_Formati(fila(44), DecTot, 1)
                    End If
                    If IsNumeric(fila(45)) Then
                        fila(45) = My_Formati(fila(45), DecTot, 1)
                    End If
                    If IsNumeric(fila(46)) Then
                        fila(46) = My_Formati(fila(46), DecTot, 1)
                    End If

                    ' The 58 strings are handed to the grid as the row's values in column order.
                    DbProductos.Rows.Add(fila)
                End If

            Loop Until linea Is Nothing
            ' Reached only after ReadLine returns Nothing at end of file. The reader is closed
            ' before the method returns True.
            lector.Close()
            lector.Dispose()

            Return True
        Catch ex As Exception
            ' The reader is still Nothing if the StreamReader constructor itself failed, so it is
            ' closed only when it was created.
            If lector IsNot Nothing Then
                lector.Close()
            End If

            Return False
        End Try

    End Function

End Class
