' Two report loaders that read a tab-separated .Res file from the company's Data folder and fill
' the shared Lreports.dbhResult grid with the same 36 columns. Each one prefers an "f"-prefixed
' file and falls back to the unprefixed name. The monthly loader recalculates tax figures only
' when it has fallen back. Both keep or drop each line by a type flag as set by VeroImprimir, read
' through file number 1, and return True only when the grid ends up with rows; because both clear
' and rebuild the same grid, the last call decides its contents.
Option Strict Off
Option Explicit On

Imports PrtFiscal_DevPrSeInst
Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing

Partial Public Class ReportsAll

    ''' <summary>
    ''' Loads the monthly file into the grid. VeroImprimir 0 keeps rows whose type field (21) is not
    ''' 1, VeroImprimir 1 keeps only type 1, and any other value adds no rows, so the result is
    ''' False.
    ''' </summary>
    Friend Function Rep_EpropositoMensual(nfile As String, Optional VeroImprimir As Single = 0) As Boolean
        Dim veCostoVuelta As Boolean
        ' The "fR-IN" file is tried first; its figures are shown as read, with no tax
        ' recalculation.
        Dim ImpleFile As String = RutaMain.ToString & EmpFolder & "Data\" & "fR-IN" & nfile & ".Res"

        ' Falling back to "R-IN" sets veCostoVuelta, which later turns on the net-of-tax
        ' recalculation of fields 15 and 28.
        If My.Computer.FileSystem.FileExists(ImpleFile) = False Then
            ImpleFile = RutaMain.ToString & EmpFolder & "Data\" & "R-IN" & nfile & ".Res"
            veCostoVuelta = True
        End If

        Dim xline As New System.Text.StringBuilder

        Try
            ' Columns are rebuilt from scratch each call, and Rows.Add below fills them by
            ' position, so this order must match the argument order there.
            Lreports.dbhResult.Columns.Clear()
            Lreports.dbhResult.Rows.Clear()
            Lreports.dbhResult.Columns.Add(0, "Codigo")
            Lreports.dbhResult.Columns.Add(1, "Producto")
            Lreports.dbhResult.Columns.Add(2, "ID Depart")
            Lreports.dbhResult.Columns.Add(3, "Departamento")
            Lreports.dbhResult.Columns.Add(4, "ID Provee")
            Lreports.dbhResult.Columns.Add(5, "Proveedor")
            Lreports.dbhResult.Columns.Add(6, IVApais.ToString)
            Lreports.dbhResult.Columns.Add(7, "Inventario Inicial")
            Lreports.dbhResult.Columns.Add(8, "Costo Inicial " & Mone.ToString)
            Lreports.dbhResult.Columns.Add(9, "Costo Promedio " & Mone.ToString)
            Lreports.dbhResult.Columns.Add(10, "Entradas")
            Lreports.dbhResult.Columns.Add(11, "Salidas")
            Lreports.dbhResult.Columns.Add(12, "Ajustado")
            Lreports.dbhResult.Columns.Add(13, "Existencia actual")
            Lreports.dbhResult.Columns.Add(14, "Costo Entradas " & Mone.ToString)
            Lreports.dbhResult.Columns.Add(15, "Total Salidas S/" & IVApais.ToString & " " & Mone.ToString)
            Lreports.dbhResult.Columns.Add(16, "Costo Salidas " & Mone.ToString)
            Lreports.dbhResult.Columns.Add(17, "Costo Autoconsumo " & Mone.ToString)
            Lreports.dbhResult.Columns.Add(18, "Costo Actual " & Mone.ToString)

            Lreports.dbhResult.Columns.Add(19, "Enviado a Sucursal")
            Lreports.dbhResult.Columns.Add(20, "Recibido desde Sede")
            Lreports.dbhResult.Columns.Add(21, "Tipo")
            Lreports.dbhResult.Columns.Add(22, "Id Line")
            Lreports.dbhResult.Columns.Add(23, "Linea")
            Lreports.dbhResult.Columns.Add(24, "Id Marca")
            Lreports.dbhResult.Columns.Add(25, "Marca")
            Lreports.dbhResult.Columns.Add(26, "Referencia")
            Lreports.dbhResult.Columns.Add(27, "Comisión %")
            Lreports.dbhResult.Columns.Add(28, "Total Comisión " & Mone.ToString)
            Lreports.dbhResult.Columns.Add(29, "Total " & IVApais.ToString & " " & Mone.ToString)

            Lreports.dbhResult.Columns.Add(30, "Ex. Producida")
            Lreports.dbhResult.Columns.Add(31, "Total Producido " & Mone.ToString)
            Lreports.dbhResult.Columns.Add(32, "Ex. en Producción")
            Lreports.dbhResult.Columns.Add(33, "Total en Producción " & Mone.ToString)
            Lreports.dbhResult.Columns.Add(34, "Precio 1 " & Mone.ToString)
            Lreports.dbhResult.Columns.Add(35, "Moneda Tipo")

            ' File number 1 stays open until the loop ends or the Catch closes it, so nothing else
            ' may use that number in between.
            FileOpen(1, ImpleFile, OpenMode.Input)
            Do Until EOF(1)
                Dim hregs(40) As String

                xline.Length = 0
                xline.Append(LineInput(1))
                ' Split's result replaces the 41-slot array, and the 20 extra tabs add 20 empty
                ' trailing fields, so a line with n fields yields n+20 entries.
                hregs = Split(xline.ToString + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab, vbTab)

                ' Only the fallback file gets this recalculation, and only while YesIva is on.
                If veCostoVuelta = True Then
                    If YesIva = True Then
                        Dim rtaxValue As Double
                        ' The product's tax name in field 6 is matched against tax names 1 to 3 to
                        ' pick Iva1 to Iva3; tax name 4 or an unknown name gives a rate of 0,
                        ' which leaves field 15 unchanged and makes field 28 zero.
                        If hregs(6) = DevTaxNameSTR(1) Then
                            rtaxValue = Iva1
                        ElseIf hregs(6) = DevTaxNameSTR(2) Then
                            rtaxValue = Iva2
                        ElseIf hregs(6) = DevTaxNameSTR(3) Then
                            rtaxValue = Iva3
                        ElseIf hregs(6) = DevTaxNameSTR(4) Then
                            rtaxValue = 0
                        Else
                            rtaxValue = 0
                        End If

                        ' The tax is removed from the sales total at the rate rounded to two
                        ' decimals: with 116 and a rate of 16, 116 - 116*16/100 gives 97.44.
                        hregs(15) = My_Formati(CDbl(hregs(15)) - ((CDbl(hregs(15)) * CDbl(Format(rtaxValue, "00.00"))) / 100), DecTot, 0)
                        ' This runs after field 15 has been reduced, so the tax comes from the net
                        ' amount: 97.44*16/100 gives 15.5904, formatted to DecTot decimals.
                        hregs(28) = My_Formati(CDbl(hregs(15)) * CDbl(Format(rtaxValue, "00.00")) / 100, DecTot, 0)
                    End If
                End If
                Dim TotalComisio As Double = 0
                ' Commission applies only when both the percentage and the sales total are
                ' positive numbers; otherwise it stays 0. For example, 5% of 97.44 gives 4.872
                ' before formatting.
                If IsNumeric(hregs(27)) And IsNumeric(hregs(15)) Then
                    If CDbl(hregs(27)) > 0 And CDbl(hregs(15)) > 0 Then
                        TotalComisio = My_Formati(CDbl(hregs(27)) * CDbl(hregs(15)) / 100, DecTot, 0)
                    End If
                End If

                Dim Existencimport1 As Double = 0
                Dim Existencimport2 As Double = 0
                Dim Existencimport3 As Double = 0
                Dim Existencimport4 As Double = 0
                Dim Existencimport5 As Double = 0
                Dim MonedaTipo As Integer = 0

                ' A line with numeric fields 29 to 33 supplies produced and in-production
                ' quantities and totals, the first price and the currency type from field 34.
                If IsNumeric(hregs(29)) And IsNumeric(hregs(30)) And IsNumeric(hregs(31)) And IsNumeric(hregs(32)) And IsNumeric(hregs(33)) Then
                    Existencimport1 = CDbl(hregs(29))
                    Existencimport2 = CDbl(hregs(30))
                    Existencimport3 = CDbl(hregs(31))
                    Existencimport4 = CDbl(hregs(32))
                    Existencimport5 = CDbl(hregs(33))
                    MonedaTipo = CInt(Val(hregs(34)))
                Else
                    ' Otherwise field 29 alone is read as the first price, and the production
                    ' columns and currency type stay 0.
                    If IsNumeric(hregs(29)) Then
                        Existencimport5 = CDbl(hregs(29))
                    End If
                End If

                Dim xverprint As Boolean = False

                ' This is the inclusion test described above; lines not kept are still parsed, but
                ' no row is added for them.
                If VeroImprimir = 0 Then
                    If Val(hregs(21)) = 1 Then
                        'Nada
                    Else
                        xverprint = True
                    End If
                ElseIf VeroImprimir = 1 Then
                    If Val(hregs(21)) = 1 Then
                        xverprint = True
                    Else
                        'Nada
                    End If
                End If

                If xverprint Then
                    ' Most values go straight across, but column 28 gets the computed commission
                    ' and column 29 gets file field 28, the tax total. Quantities 30 and 32 use
                    ' three decimals, and money columns use DecTot. A non-numeric field passed to
                    ' CDbl throws and ends the whole load in the Catch.
                    Lreports.dbhResult.Rows.Add(
                    hregs(0),
                    hregs(1),
                    hregs(2),
                    hregs(3),
                    hregs(4),
                    hregs(5),
                    hregs(6),
                    hregs(7),
                    My_Formati(CDbl(hregs(8)), DecTot, 1),
                    My_Formati(CDbl(hregs(9)), DecTot, 1),
                    hregs(10),
                    hregs(11),
         hregs(12),
         hregs(13),
         My_Formati(CDbl(hregs(14)), DecTot, 1),
         My_Formati(CDbl(hregs(15)), DecTot, 1),
         My_Formati(CDbl(hregs(16)), DecTot, 1),
         My_Formati(CDbl(hregs(17)), DecTot, 1),
         My_Formati(CDbl(hregs(18)), DecTot, 1),
         hregs(19),
         My_Formati(CDbl(hregs(20)), DecTot, 1),
         Val(hregs(21)),
         hregs(22),
         hregs(23),
         hregs(24),
         hregs(25),
         hregs(26),
         hregs(27),
         TotalComisio,
         My_Formati(CDbl(hregs(28)), DecTot, 1),
FormatearTotalesenCantidades((My_Formati(Existencimport1, 3, 0))),
My_Formati(Existencimport2, DecTot, 1),
FormatearTotalesenCantidades((My_Formati(Existencimport3, 3, 0))),
My_Formati(Existencimport4, DecTot, 1),
My_Formati(Existencimport5, DecTot, 1),
MonedaTipo)
                End If
            Loop

            FileClose(1)

            ' Success means at least one line passed the filter, not merely that the file was
            ' read.
            If Lreports.dbhResult.RowCount > 0 Then
                Rep_EpropositoMensual = True
            Else
                Rep_EpropositoMensual = False
            End If

        Catch ex As Exception
            ' Any failure, including a missing fallback file or a bad number, closes file 1 and
            ' returns False; rows added before the error remain in the grid.
            FileClose(1)
            Rep_EpropositoMensual = False
        End Try
    End Function

    ''' <summary>
    ''' Loads the daily file into the same 36-column grid, and applies the same VeroImprimir filter
    ''' using field 10 as the type flag; no tax recalculation takes place here.
    ''' </summary>
    Friend Function Rep_PrepararPropositoDiario(nfile As String, Optional VeroImprimir As Single = 0) As Boolean
        Dim ImpleFile As String = RutaMain.ToString & EmpFolder & "Data\" & "fP-IN" & nfile & ".Res"

        Dim veCostoVuelta As Boolean = False

        ' If "fP-IN" is absent, "P-IN" is read in the same way.
        If My.Computer.FileSystem.FileExists(ImpleFile) = False Then
            ImpleFile = RutaMain.ToString & EmpFolder & "Data\" & "P-IN" & nfile & ".Res"
            veCostoVuelta = True
        End If

        Dim xline As New System.Text.StringBuilder

        Try
            Lreports.dbhResult.Columns.Clear()
            Lreports.dbhResult.Rows.Clear()
            Lreports.dbhResult.Columns.Add(0, "Codigo")
            Lreports.dbhResult.Columns.Add(1, "Producto")
            Lreports.dbhResult.Columns.Add(2, "ID Depart")
            Lreports.dbhResult.Columns.Add(3, "Departamento")
            Lreports.dbhResult.Columns.Add(4, "ID Provee")
            Lreports.dbhResult.Columns.Add(5, "Proveedor")
            Lreports.dbhResult.Columns.Add(6, IVApais.ToString)
            Lreports.dbhResult.Columns.Add(7, "Inventario Inicial")
            Lreports.dbhResult.Columns.Add(8, "Costo Inicial " & Mone.ToString)
            Lreports.dbhResult.Columns.Add(9, "Costo Promedio " & Mone.ToString)
            Lreports.dbhResult.Columns.Add(10, "Entradas")
            Lreports.dbhResult.Columns.Add(11, "Salidas")
            Lreports.dbhResult.Columns.Add(12, "Ajustado")
            Lreports.dbhResult.Columns.Add(13, "Existencia actual")
            Lreports.dbhResult.Columns.Add(14, "Costo Entradas " & Mone.ToString)
            Lreports.dbhResult.Columns.Add(15, "Total Salidas S/" & IVApais.ToString & " " & Mone.ToString)
            Lreports.dbhResult.Columns.Add(16, "Costo Salidas " & Mone.ToString)
            Lreports.dbhResult.Columns.Add(17, "Costo Autoconsumo " & Mone.ToString)
            Lreports.dbhResult.Columns.Add(18, "Costo Actual " & Mone.ToString)

            Lreports.dbhResult.Columns.Add(19, "Enviado a Sucursal")
            Lreports.dbhResult.Columns.Add(20, "Recibido desde Sede")
            Lreports.dbhResult.Columns.Add(21, "Tipo")
            Lreports.dbhResult.Columns.Add(22, "Id Line")
            Lreports.dbhResult.Columns.Add(23, "Linea")
            Lreports.dbhResult.Columns.Add(24, "Id Marca")
            Lreports.dbhResult.Columns.Add(25, "Marca")
            Lreports.dbhResult.Columns.Add(26, "Referencia")
            Lreports.dbhResult.Columns.Add(27, "Comisión %")
            Lreports.dbhResult.Columns.Add(28, "Total Comisión " & Mone.ToString)
            Lreports.dbhResult.Columns.Add(29, "Total " & IVApais.ToString & " " & Mone.ToString)

            Lreports.dbhResult.Columns.Add(30, "Ex. Producida")
            Lreports.dbhResult.Columns.Add(31, "Total Producido " & Mone.ToString)
            Lreports.dbhResult.Columns.Add(32, "Ex. en Producción")
            Lreports.dbhResult.Columns.Add(33, "Total en Producción " & Mone.ToString)
            Lreports.dbhResult.Columns.Add(34, "Precio 1 " & Mone.ToString)
            Lreports.dbhResult.Columns.Add(35, "Moneda Tipo")

            ' File number 1 is used here too, under the same open-until-closed rule as the monthly
            ' loader.
            FileOpen(1, ImpleFile, OpenMode.Input)
            Do Until EOF(1)
                Dim hregs(22) As String
                xline.Length = 0
                xline.Append(LineInput(1))

                ' Eleven extra tabs give each line at least twelve entries, 0 to 11.
                hregs = Split(xline.ToString + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab, vbTab)

                Dim xverprint As Boolean = False
                If VeroImprimir = 0 Then
                    If Val(hregs(10)) = 1 Then
                        'Nada
                    Else
                        xverprint = True
                    End If
                ElseIf VeroImprimir = 1 Then
                    If Val(hregs(10)) = 1 Then
                        xverprint = True
                    Else
                        'Nada
                    End If
                End If
                ' The daily fields are spread into monthly column positions; slots left unassigned
                ' become empty cells.
                Dim aa(36) As String
                aa(0) = hregs(0)
                aa(1) = hregs(1)
                aa(2) = hregs(2)
                aa(3) = hregs(3)
                aa(4) = hregs(4)
                aa(5) = hregs(5)
                aa(6) = hregs(6)
                ' With Option Strict Off, these zeros are stored as the string "0" for columns
                ' with no daily figure.
                aa(7) = 0
                aa(8) = 0
                aa(9) = 0
                aa(10) = 0
                ' Daily field 7 fills the Salidas column, and fields 8 and 9 then fill the sales
                ' total and cost of sales.
                aa(11) = hregs(7)
                aa(12) = 0
                aa(13) = 0
                aa(14) = 0
                aa(15) = hregs(8)
                aa(16) = hregs(9)
                ' Daily fields 12, 14 and 16 fill the line, brand and reference identifiers; a
                ' line with fewer fields makes these reads throw and the load returns False.
                aa(22) = hregs(12)
                aa(24) = hregs(14)
                aa(26) = hregs(16)
                If xverprint Then
                    Lreports.dbhResult.Rows.Add(aa)
                End If
            Loop
            FileClose(1)
            ' The row count is checked only after BorrarAqui runs, so the result reflects the grid
            ' as that call leaves it.
            Lreports.BorrarAqui()

            If Lreports.dbhResult.RowCount > 0 Then
                Rep_PrepararPropositoDiario = True
            Else
                Rep_PrepararPropositoDiario = False
            End If

        Catch ex As Exception
            ' As in the monthly loader, an error closes file 1 and returns False without clearing
            ' rows already added.
            FileClose(1)
            Rep_PrepararPropositoDiario = False
        End Try
    End Function

End Class
