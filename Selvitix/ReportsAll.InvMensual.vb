' Fills the shared report grid Lreports.Dbh from a report data file for two inventory reports: a
' monthly inventory listing and a list of received transfers. Each method looks for its own file
' under RutaMain & EmpFolder & "Data\" and falls back to the R-IN file of the same nfile. It then
' clears and rebuilds the grid columns and reads the file line by line through VB file number 1,
' splitting each line into fields and mapping them to grid cells. Both methods return True only
' when at least one row was added, return False on any exception, and close file number 1 on every
' exit. The monthly report then passes the filled grid to Suma_Inf_InvMensual, while the transfer
' report writes its own totals to Lreports labels.
Partial Public Class ReportsAll

    'INVENTARIO 
    Friend Function Inf_InvMensual(ByVal nfile As String, Optional ByVal VeroImprimir As Single = 0) As Boolean

        Dim Leerdato As New System.Text.StringBuilder

        'VeroImprimir=0 Todos los Items
        'VeroImprimir=1 Sólo los Productos


        Dim xfile As String = RutaMain.ToString & EmpFolder & "Data\fR-IN" & nfile & ".Res"
        ' Set to True only when the fR-IN file is missing, and it then turns on the tax step
        ' below. The fallback path is not checked, so if it is also missing FileOpen throws and
        ' the Catch returns False.
        Dim Archivo_Encriptado As Boolean
        If Not My.Computer.FileSystem.FileExists(xfile) Then 'verifica si existe un reporte encriptado
            xfile = RutaMain.ToString & EmpFolder & "Data\R-IN" & nfile & ".Res"
            Archivo_Encriptado = True
        End If

        Dim Linea As Boolean
        Try
            With Lreports.Dbh
                ' The grid is cleared first because both reports here reuse it. The 36 columns, 0
                ' to 35, fix the order in which Rows.Add below must supply its values.
                .Columns.Clear()
                .Rows.Clear()
                .Columns.Add(0, "Codigo")
                .Columns.Add(1, "Producto")
                .Columns.Add(2, "ID Depart")
                .Columns.Add(3, "Departamento")
                .Columns.Add(4, "ID Provee")
                .Columns.Add(5, "Proveedor")
                .Columns.Add(6, IVApais.ToString)
                .Columns.Add(7, "Inventario Inicial")
                .Columns.Add(8, "Costo Inicial " & Mone.ToString)
                .Columns.Add(9, "Costo Promedio " & Mone.ToString)
                .Columns.Add(10, "Entradas")
                .Columns.Add(11, "Salidas")
                .Columns.Add(12, "Ajustado")
                .Columns.Add(13, "Existencia actual")
                .Columns.Add(14, "Costo Entradas " & Mone.ToString)
                .Columns.Add(15, "Total Salidas S/" & IVApais.ToString & " " & Mone.ToString)
                .Columns.Add(16, "Costo Salidas " & Mone.ToString)
                .Columns.Add(17, "Costo Autoconsumo " & Mone.ToString)
                .Columns.Add(18, "Costo Actual " & Mone.ToString)
                .Columns.Add(19, "Enviado a Sucursal")
                .Columns.Add(20, "Recibido desde Sede")
                .Columns.Add(21, "Tipo")
                .Columns.Add(22, "Id Line")
                .Columns.Add(23, "Linea")
                .Columns.Add(24, "Id Marca")
                .Columns.Add(25, "Marca")
                .Columns.Add(26, "Referencia")
                .Columns.Add(27, "Comisión %")
                .Columns.Add(28, "Total Comisión " & Mone.ToString)
                .Columns.Add(29, "Total " & IVApais.ToString & " " & Mone.ToString)
                .Columns.Add(30, "Ex. Producida")
                .Columns.Add(31, "Total Producido " & Mone.ToString)
                .Columns.Add(32, "Ex. en Producción")
                .Columns.Add(33, "Total en Producción " & Mone.ToString)
                .Columns.Add(34, "Precio 1 en Moneda")
                .Columns.Add(35, "Moneda Tipo")


                ' Right alignment goes to the columns that later get My_Formati output with DecTot
                ' decimals, including column 20.
                .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(28).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(29).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(31).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(33).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(34).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            ' File number 1 is fixed, so it must not be open elsewhere when this runs.
            FileOpen(1, xfile, OpenMode.Input, OpenAccess.Default)
            Do While Not EOF(1)
                Dim SQLp() As String = New String(40) {}
                Leerdato.Length = 0
                Leerdato.Append(LineInput(1))
                ' Twenty tabs are appended before splitting, so fields missing at the end of a
                ' line come back as empty strings rather than out-of-range indexes. A 15-field
                ' line gives 35 elements, indexes 0 to 34, which just reaches SQLp(34). A shorter
                ' line throws, and the report ends with False. Split replaces the array allocated
                ' above.
                SQLp = Split(Leerdato.ToString & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab, vbTab)


                ' Only the fallback R-IN file goes through this step. The tax name in field 6
                ' picks Iva1, Iva2 or Iva3. The fourth name or an unknown name gives 0, which
                ' leaves field 15 unchanged and sets field 28 to 0.
                If Archivo_Encriptado = True Then 'es un archivo encryptado calculo el impuesto
                    If YesIva = True Then  'Sólo si el sistema utiliza iva recalcula para eliminar el impuesto
                        Dim PorcSelect_Item As Double = 0
                        If SQLp(6) = DevTaxNameSTR(1) Then
                            PorcSelect_Item = Iva1
                        ElseIf SQLp(6) = DevTaxNameSTR(2) Then
                            PorcSelect_Item = Iva2
                        ElseIf SQLp(6) = DevTaxNameSTR(3) Then
                            PorcSelect_Item = Iva3
                        ElseIf SQLp(6) = DevTaxNameSTR(4) Then
                            PorcSelect_Item = 0 'exento
                        Else
                            PorcSelect_Item = 0  'excento
                        End If
                        ' Field 15 loses PorcSelect_Item percent of itself. Field 28 is then taken
                        ' from the reduced value, so these two lines must stay in this order. With
                        ' 112 and 12: 112 - 13.44 = 98.56, then 98.56 * 12 / 100 = 11.8272 before
                        ' My_Formati applies DecTot. Format with "00.00" keeps the percent to two
                        ' decimals.
                        SQLp(15) = My_Formati(CDbl(SQLp(15)) - CDbl(SQLp(15)) * CDbl(Format(PorcSelect_Item, "00.00")) / 100, DecTot, 0)
                        SQLp(28) = My_Formati(CDbl(SQLp(15)) * CDbl(Format(PorcSelect_Item, "00.00")) / 100, DecTot, 0)
                    End If
                End If


                'Calculos del reporte
                Dim TotalImpuestoxcomision As Double = 0
                ' Column 27 percent of column 15 is the commission, e.g. 2 and 50 give 1. It stays
                ' 0 unless both values are numeric and positive. The nested If keeps CDbl from
                ' seeing text.
                If IsNumeric(SQLp(27)) And IsNumeric(SQLp(15)) Then
                    If CDbl(SQLp(27)) > 0 And CDbl(SQLp(15)) > 0 Then
                        TotalImpuestoxcomision = My_Formati(CDbl(SQLp(27)) * CDbl(SQLp(15)) / 100, DecTot, 0) 'Calculo Normal
                    End If
                End If

                Dim MyCant_Producida As Double = 0
                Dim MyMonto_Producida As Double = 0
                Dim MyCant_Produccion As Double = 0
                Dim MyMonto_Produccion As Double = 0
                Dim TotalMonto As Double = 0
                Dim MonT As Integer = 0
                ' When fields 29 to 33 are all numeric, they hold the produced quantity and
                ' amount, the in-production quantity and amount, and the value for the "Precio 1
                ' en Moneda" column, with field 34 read by Val as the currency type. Otherwise
                ' only field 29 is taken as that value, and the production figures stay 0. Padded
                ' empty fields are not numeric, so short lines take this branch.
                If IsNumeric(SQLp(29)) And IsNumeric(SQLp(30)) And IsNumeric(SQLp(31)) And IsNumeric(SQLp(32)) And IsNumeric(SQLp(33)) Then
                    MyCant_Producida = CDbl(SQLp(29))
                    MyMonto_Producida = CDbl(SQLp(30))
                    MyCant_Produccion = CDbl(SQLp(31))
                    MyMonto_Produccion = CDbl(SQLp(32))
                    TotalMonto = CDbl(SQLp(33))
                    MonT = Val(SQLp(34))
                Else
                    If IsNumeric(SQLp(29)) Then
                        TotalMonto = CDbl(SQLp(29))
                    End If
                End If


                ' With VeroImprimir 0, rows whose type field 21 is 1 are left out and all others
                ' are kept (a blank type gives Val 0, so it is kept). With 1, only type 1 rows are
                ' kept. Any other value adds no rows, and the method returns False.
                Linea = False
                If VeroImprimir = 0 Then 'todos
                    If Val(SQLp(21)) <> 1 Then Linea = True
                ElseIf VeroImprimir = 1 Then 'sólo productos
                    If Val(SQLp(21)) = 1 Then Linea = True
                End If

                If Linea = True Then
                    ' Grid column 28 gets the computed commission and column 29 gets file field
                    ' 28, so file and grid indexes differ from there on. Quantities use 3 decimals
                    ' and money uses DecTot. CDbl throws on an empty or non-numeric money field,
                    ' which aborts the whole report.
                    Lreports.Dbh.Rows.Add(SQLp(0), SQLp(1), SQLp(2), SQLp(3), SQLp(4), SQLp(5), SQLp(6), SQLp(7), My_Formati(CDbl(SQLp(8)), DecTot, 1), My_Formati(CDbl(SQLp(9)), DecTot, 1), SQLp(10),
                        SQLp(11), SQLp(12), SQLp(13), My_Formati(CDbl(SQLp(14)), DecTot, 1), My_Formati(CDbl(SQLp(15)), DecTot, 1), My_Formati(CDbl(SQLp(16)), DecTot, 1), My_Formati(CDbl(SQLp(17)), DecTot, 1),
                        My_Formati(CDbl(SQLp(18)), DecTot, 1), SQLp(19), My_Formati(CDbl(SQLp(20)), DecTot, 1), Val(SQLp(21)), SQLp(22), SQLp(23), SQLp(24), SQLp(25), SQLp(26), SQLp(27), TotalImpuestoxcomision, My_Formati(CDbl(SQLp(28)), DecTot, 1),
                        FormatearTotalesenCantidades(My_Formati(MyCant_Producida, 3, 0)), My_Formati(MyMonto_Producida, DecTot, 1), FormatearTotalesenCantidades(My_Formati(MyCant_Produccion, 3, 0)), My_Formati(MyMonto_Produccion, DecTot, 1), My_Formati(TotalMonto, DecTot, 1), MonT)
                End If
            Loop

            ' Suma_Inf_InvMensual runs only after the whole file is loaded and only when at least
            ' one row was kept.
            If Lreports.Dbh.RowCount > 0 Then
                Suma_Inf_InvMensual()
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' Rows added before the error stay in the grid even though False is returned.
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function

    'REPORTE DE INVENTARIO POR TRASLADOS RECIBIDOS
    Friend Function Inf_InvTrasladoRecibido(ByVal nfile As String, Optional ByVal VeroImprimir As Single = 0) As Boolean

        Dim Leerdato As New System.Text.StringBuilder
        ' The same lookup as the monthly report, but for the RTRRFS-IN file, falling back to R-IN.
        Dim xfile As String = RutaMain.ToString & EmpFolder & "Data\RTRRFS-IN" & nfile & ".Res"
        Dim Archivo_Encriptado As Boolean
        If Not My.Computer.FileSystem.FileExists(xfile) Then 'verifica si existe un reporte encriptado
            xfile = RutaMain.ToString & EmpFolder & "Data\R-IN" & nfile & ".Res"
            Archivo_Encriptado = True
        End If

        Try

            ' 28 columns, 0 to 27, in the order MSQLp is filled below.
            With Lreports.Dbh
                .Columns.Clear()
                .Rows.Clear()
                .Columns.Add(0, "ID Traslado")
                .Columns.Add(1, "Fecha Recepción")
                .Columns.Add(2, "Tipo")
                .Columns.Add(3, "Código")
                .Columns.Add(4, "Descripción")
                .Columns.Add(5, "Cantidad")
                .Columns.Add(6, "Costo Full * ")
                .Columns.Add(7, "Total Costos " & Mone.ToString)
                .Columns.Add(8, "Origen")
                .Columns.Add(9, "Destino")
                .Columns.Add(10, "Tipo Unidad")
                .Columns.Add(11, "Usuario Origen")
                .Columns.Add(12, "Equipo Origen")
                .Columns.Add(13, "Usuario Receptor")
                .Columns.Add(14, "Equipo Receptor")
                .Columns.Add(15, "Fecha Aplicación")
                .Columns.Add(16, "Cant. Faltante")
                .Columns.Add(17, "Ext. Local")
                .Columns.Add(18, "Deposito 1")
                .Columns.Add(19, "Deposito 2")
                .Columns.Add(20, "Deposito 3")
                .Columns.Add(21, "Deposito 4")
                .Columns.Add(22, "Deposito 5")
                .Columns.Add(23, "Deposito 6")
                .Columns.Add(24, "Deposito 7")
                .Columns.Add(25, "Deposito 8")
                .Columns.Add(26, "Deposito 9")
                .Columns.Add(27, "Deposito 10")

                .Columns(4).Width = 200

                .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(22).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(23).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(24).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(25).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(26).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(26).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(27).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            FileOpen(1, xfile, OpenMode.Input, OpenAccess.Default)
            Dim Suma1 As Double = 0
            Dim Suma2 As Double = 0
            Do While Not EOF(1)
                Leerdato.Length = 0
                Leerdato.Append(LineInput(1))
                ' Fields here are separated by "|", unlike the tab-separated monthly file.
                Dim SQLp() As String = Split(Leerdato.ToString, "|")

                ' Lines with 31 or fewer fields are skipped without error. ReDim Preserve extends
                ' shorter lines to index 45, and the added entries are Nothing, which leaves those
                ' cells empty. For example, a 34-field line is kept with grid columns 16 to 27
                ' blank.
                If UBound(SQLp) > 30 Then
                    If UBound(SQLp) < 45 Then ReDim Preserve SQLp(45)

                    ' Fields are remapped into grid order. Field 6, fields 12 to 16 and fields 21
                    ' to 32 are not shown, and fields 33 to 45 fill grid columns 15 to 27.
                    Dim MSQLp() As String = New String(30) {}
                    MSQLp(0) = SQLp(0) 'Id Traslado
                    MSQLp(1) = SQLp(1) 'Fecha de recepción
                    MSQLp(2) = SQLp(2) 'tipo
                    MSQLp(3) = SQLp(3) 'Codigo
                    MSQLp(4) = SQLp(4) 'descripcion
                    MSQLp(5) = SQLp(5) 'cantidad
                    MSQLp(6) = SQLp(7) 'costo
                    MSQLp(7) = SQLp(8) 'Total Costo
                    MSQLp(8) = SQLp(9) 'Origen
                    MSQLp(9) = SQLp(10) 'Destino
                    MSQLp(10) = SQLp(11) 'Tipo unidad
                    MSQLp(11) = SQLp(17) 'Usuario origen
                    MSQLp(12) = SQLp(18) 'equipo origen
                    MSQLp(13) = SQLp(19) 'Usuario Receptor
                    MSQLp(14) = SQLp(20) 'quipo Receptor
                    MSQLp(15) = SQLp(33) 'Fecha de aplicacion
                    MSQLp(16) = SQLp(34) 'Cant faltante
                    MSQLp(17) = SQLp(35) 'Ext_Local
                    MSQLp(18) = SQLp(36) 'Dep 1
                    MSQLp(19) = SQLp(37) 'Dep 2
                    MSQLp(20) = SQLp(38) 'Dep 3
                    MSQLp(21) = SQLp(39) 'Dep 4
                    MSQLp(22) = SQLp(40) 'Dep 5
                    MSQLp(23) = SQLp(41) 'Dep 6
                    MSQLp(24) = SQLp(42) 'Dep 7
                    MSQLp(25) = SQLp(43) 'Dep 8
                    MSQLp(26) = SQLp(44) 'Dep 9
                    MSQLp(27) = SQLp(45) 'Dep 10
                    ' Quantity and total cost are added only when numeric, so blank or text cells
                    ' add nothing; quantities 3 and 2 give Suma1 = 5.
                    If IsNumeric(MSQLp(5)) Then Suma1 = Suma1 + CDbl(MSQLp(5))
                    If IsNumeric(MSQLp(7)) Then Suma2 = Suma2 + CDbl(MSQLp(7))
                    Lreports.Dbh.Rows.Add(MSQLp)
                End If
            Loop
            Lreports.BorrarAqui()
            ' The labels are set even when no row was added, but an exception skips them. lblp1
            ' shows the row count, lblp2 the quantity sum with 3 decimals and lblp3 the cost sum
            ' with DecTot decimals.
            Lreports.lbl1.Text = "Total Items"
            Lreports.lbl2.Text = "Total Productos"
            Lreports.lbl3.Text = "Total Costos"
            Lreports.lblp1.Text = Lreports.Dbh.Rows.Count
            Lreports.lblp2.Text = FormatearTotalesenCantidades(My_Formati(Suma1, 3, 1))
            Lreports.lblp3.Text = FormatearTotalesenCantidades(My_Formati(Suma2, DecTot, 1))
            If Lreports.Dbh.RowCount > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' As in the monthly report, any error returns False, and rows added before it remain
            ' in the grid.
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function


End Class
