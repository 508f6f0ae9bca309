' Loads the product inventory from the MySQL productos table into the db1 grid for the location
' shown in lblubicac, then merges previously collected count files into that grid and keeps the
' summary labels in step. The start button walks list1: each file is loaded by CargarDattaFiles
' and checked against the location. When the first file loads, CargarDataMainAll fills the grid,
' and for each accepted file SupPrepara adds its db2 rows. SupPrepara locates grid rows by code
' through DevPosRowinbig and derives collected, missing, surplus and adjusted quantities with
' their costs, after which Sumar_AllTotalProds recomputes every total label from db1. All these
' methods address db1 cells by the column positions laid out in PrepdatamainInicia.
Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Public Class scanpalm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole merge after the user confirms. Success needs every file in list1 to load,
    ''' match the location and merge with all codes found; then tlaplicar and tlcancel are enabled
    ''' and tlstar is disabled.
    ''' </summary>
    Private Sub Tlstar_Click(sender As Object, e As EventArgs) Handles tlstar.Click
        Dim Response As Short
        Response = MsgBox("¿Desea vincular los " & lblfilesgetis.Text & " Archivos Recolectados previamente?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Iniciar Conversión/fusión de Archivos")
        If Response = vbNo Then
            Exit Sub
        End If

        Dim i As Integer
        Dim d As Integer
        Dim k As Integer
        TabControl1.SelectTab(0)
        i = 0
        d = 0
        ' Resets the four result labels and their Tag values before a new run.
        lblfuncion.Text = "Preparando Procesos..... "
        li1.Text = "Sin Resultados aun"
        li1.Tag = 0
        li2.Text = "Sin Resultados aun"
        li2.Tag = 0
        li3.Text = "Sin Resultados aun"
        li3.Tag = 0
        li4.Text = "Sin Resultados aun"
        li4.Tag = 0
        dbresult.Rows.Clear()
        ' Files that CargarDattaFiles rejects are skipped silently and never add to d.
        For k = 0 To list1.Items.Count - 1
            If CargarDattaFiles(TempRuta & list1.Items(k)) Then
                lblnfilet.Text = list1.Items(k)
                '// Verificar la ubicacion de los archivos!
                Dim incorrecto As Boolean
                ' A file is flagged when its EllugarGeti differs from the selected location:
                ' "Deposito n" expects n and "Existencia Local" expects 0. Any other label text is
                ' never flagged.
                incorrecto = False
                If lblubicac.Text = "Deposito 1" And EllugarGeti <> 1 Then
                    incorrecto = True
                    i = i + 1
                ElseIf lblubicac.Text = "Deposito 2" And EllugarGeti <> 2 Then
                    incorrecto = True
                ElseIf lblubicac.Text = "Deposito 3" And EllugarGeti <> 3 Then
                    incorrecto = True
                ElseIf lblubicac.Text = "Deposito 4" And EllugarGeti <> 4 Then
                    incorrecto = True
                ElseIf lblubicac.Text = "Deposito 5" And EllugarGeti <> 5 Then
                    incorrecto = True
                ElseIf lblubicac.Text = "Deposito 6" And EllugarGeti <> 6 Then
                    incorrecto = True
                ElseIf lblubicac.Text = "Deposito 7" And EllugarGeti <> 7 Then
                    incorrecto = True
                ElseIf lblubicac.Text = "Deposito 8" And EllugarGeti <> 8 Then
                    incorrecto = True
                ElseIf lblubicac.Text = "Deposito 9" And EllugarGeti <> 9 Then
                    incorrecto = True
                ElseIf lblubicac.Text = "Deposito 10" And EllugarGeti <> 10 Then
                    incorrecto = True
                ElseIf lblubicac.Text = "Existencia Local" And EllugarGeti <> 0 Then
                    incorrecto = True
                End If
                Dim StopH As Boolean
                StopH = False
                ' The grid is rebuilt from the database only while handling the first file, so
                ' later files accumulate onto the same rows. If the first file fails to load, no
                ' rebuild happens in this run.
                If k = 0 Then
                    If CargarDataMainAll() = False Then
                        '// Ocurrio un error cuando se intento optener los datos.
                        MsgBox("¡No se pudo Consultar el inventario general!", MsgBoxStyle.Exclamation, "Error al consultar la fuente de Datos")
                        StopH = True
                        ' Leaving the loop here keeps k at 0, so the final check at the end
                        ' reports failure.
                        Exit For
                    End If
                End If
                If incorrecto Then
                    i = i + 1
                    MsgBox("¡El archivo " & list1.Items(k) & ", No tiene la misma ubicación de " & lblubicac.Text & "!")
                Else
                    ' SupPrepara merges this file's db2 rows into db1; d counts only files whose
                    ' every code was found.
                    If SupPrepara() = True Then
                        d = d + 1
                    End If
                End If
            End If
        Next
        Sumar_AllTotalProds()
        ' After a loop that runs to completion, k equals list1.Items.Count, so with 3 files d must
        ' be 3. An empty list, or the early exit above, leaves k at 0 and lands in the error
        ' branch.
        If d = k And k > 0 Then
            MsgBox("¡Se procesaron todos los archivos de Recolección Satisfactoriamente!", MsgBoxStyle.Information, "Proceso Satisfactorio")
            tlaplicar.Enabled = True
            tlcancel.Enabled = True
            tlstar.Enabled = False
            Pb1.Maximum = 100
            Pb1.Value = 100
            lblfuncion.Text = "Se procesaron los archivos y se reconocieron " & lblitcontb.Text & " de " & lblmaxitemsl.Text & " Productos para modificar"
        Else
            MsgBox("¡Error al procesar los archivos de recolección!", MsgBoxStyle.Exclamation, "Error al recuperar")
            lblfuncion.Text = "Error al procesar las revisiones"
        End If
        ' itishistoric is cleared whichever branch was taken.
        itishistoric = False
    End Sub


    ''' <summary>
    ''' Lays out the 23 db1 columns that every other method addresses by position. Quantity and cost
    ''' pairs sit at 3-4 (previous), 5-6 (collected), 7-8 (missing), 9-10 (surplus), 11-12
    ''' (adjusted) and 20-21 (other locations); column 13 is the counted flag, set to 1 once a file
    ''' touches the row.
    ''' </summary>
    Private Sub PrepdatamainInicia()
        db1.Columns.Clear()
        db1.Columns.Add(0, "Código")
        db1.Columns.Add(1, "Producto")
        db1.Columns.Add(2, "Costo " & Mone.ToString)
        db1.Columns.Add(3, "Existencia Anterior")
        db1.Columns.Add(4, "Total. Costo " & Mone.ToString)
        db1.Columns.Add(5, "Exist. Recolectada")
        db1.Columns.Add(6, "Total. Costo " & Mone.ToString)
        db1.Columns.Add(7, "Exist. Faltante")
        db1.Columns.Add(8, "Total. Costo " & Mone.ToString)
        db1.Columns.Add(9, "Exist. Sobrante")
        db1.Columns.Add(10, "Total. Costo " & Mone.ToString)
        db1.Columns.Add(11, "Exist. Ajustada")
        db1.Columns.Add(12, "Total. Costo " & Mone.ToString)
        db1.Columns.Add(13, "Contabilizada")
        db1.Columns.Add(14, "ID Dep.")
        db1.Columns.Add(15, "Departamento.")
        db1.Columns.Add(16, "ID S-Dep.")
        db1.Columns.Add(17, "Sub Departamento.")
        db1.Columns.Add(18, "Medida")
        db1.Columns.Add(19, "Ubicación")
        db1.Columns.Add(20, "Exist. Otras Ubica")
        db1.Columns.Add(21, "Total. Costo " & Mone.ToString)
        db1.Columns.Add(22, "Acciones")

        db1.Columns(0).Width = 100
        db1.Columns(1).Width = 200

        ' Right-aligns the unit cost, the other locations total, and the cost total of each
        ' quantity pair, except the collected pair.
        db1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' Starts with an empty grid, and the totals call leaves every summary label at zero.
        db1.Rows.Clear()
        Sumar_AllTotalProds()
    End Sub

    ''' <summary>
    ''' Returns False, leaving the grid untouched, when the connection cannot be opened (the
    ''' function's default value). It also returns False if the query or filling throws. An empty
    ''' result still returns True, with an empty grid.
    ''' </summary>
    Private Function CargarDataMainAll() As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Function
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' Reads every product whose pden is not 1, sorted by description, with stock per place and
        ' the committed, reserved and production quantities.
        MyCommand.CommandText = "select pcode, pdescribe, plinid,pdepaid,pdepartamento, psublinea, pcosto, pmedida, pexiste,pdeposito1,pdeposito2,pdeposito3,pdeposito4,pdeposito5,pdeposito6,pdeposito7,pdeposito8,pdeposito9,pdeposito10,pcomprometido, papartado, pproduce FROM productos WHERE pden <> 1 order by pdescribe asc;"
        Dim tTot As Double
        Dim totalc As Double
        Dim tExisinU As Double
        Dim totalcu As Double
        Dim tcl As Double
        Pb1.Value = 0
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            db1.Rows.Clear()
            If MyData.Rows.Count > 0 Then
                Pb1.Maximum = MyData.Rows.Count
                Dim i As Integer
                For i = 0 To MyData.Rows.Count - 1
                    ' tTot is the product's total stock everywhere: pexiste, all ten deposits,
                    ' pcomprometido, papartado and pproduce. Each text value goes through
                    ' Reemplazardecimales before conversion.
                    tTot = My_Formati(CDbl(Reemplazardecimales(MyData.Rows(i)("pexiste").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(i)("pdeposito1").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(i)("pdeposito2").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(i)("pdeposito3").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(i)("pdeposito4").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(i)("pdeposito5").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(i)("pdeposito6").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(i)("pdeposito7").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(i)("pdeposito8").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(i)("pdeposito9").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(i)("pdeposito10").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(i)("pcomprometido").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(i)("papartado").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(i)("pproduce").ToString)), 3, 0)
                    totalc = tTot * Reemplazardecimales(MyData.Rows(i)("pcosto").ToString)
                    tExisinU = 0.0R

                    ' tExisinU takes the stock column for the location in lblubicac; any other
                    ' text, including "Existencia Local", falls back to pexiste.
                    If lblubicac.Text = "Deposito 1" Then
                        tExisinU = Reemplazardecimales(MyData.Rows(i)("pdeposito1").ToString)

                    ElseIf lblubicac.Text = "Deposito 2" Then
                        tExisinU = Reemplazardecimales(MyData.Rows(i)("pdeposito2").ToString)

                    ElseIf lblubicac.Text = "Deposito 3" Then
                        tExisinU = Reemplazardecimales(MyData.Rows(i)("pdeposito3").ToString)

                    ElseIf lblubicac.Text = "Deposito 4" Then
                        tExisinU = Reemplazardecimales(MyData.Rows(i)("pdeposito4").ToString)

                    ElseIf lblubicac.Text = "Deposito 5" Then
                        tExisinU = Reemplazardecimales(MyData.Rows(i)("pdeposito5").ToString)

                    ElseIf lblubicac.Text = "Deposito 6" Then
                        tExisinU = Reemplazardecimales(MyData.Rows(i)("pdeposito6").ToString)

                    ElseIf lblubicac.Text = "Deposito 7" Then
                        tExisinU = Reemplazardecimales(MyData.Rows(i)("pdeposito7").ToString)

                    ElseIf lblubicac.Text = "Deposito 8" Then
                        tExisinU = Reemplazardecimales(MyData.Rows(i)("pdeposito8").ToString)

                    ElseIf lblubicac.Text = "Deposito 9" Then
                        tExisinU = Reemplazardecimales(MyData.Rows(i)("pdeposito9").ToString)

                    ElseIf lblubicac.Text = "Deposito 10" Then
                        tExisinU = Reemplazardecimales(MyData.Rows(i)("pdeposito10").ToString)

                    Else
                        tExisinU = Reemplazardecimales(MyData.Rows(i)("pexiste").ToString)
                        '// Existencia local!
                    End If

                    ' Stock held elsewhere. Example: pexiste 5, pdeposito1 3, pcomprometido 2, the
                    ' rest 0, at "Deposito 1" with cost 2: tTot 10, tExisinU 3, tcl 7, totalcu 6,
                    ' totalcuo 14.
                    tcl = tTot - tExisinU
                    totalcu = tExisinU * Reemplazardecimales(MyData.Rows(i)("pcosto").ToString)
                    Dim totalcuo As Double
                    totalcuo = tcl * Reemplazardecimales(MyData.Rows(i)("pcosto").ToString)
                    ' Only the other-locations cost is clamped at zero; tcl itself may stay
                    ' negative.
                    If totalcuo < 0 Then
                        totalcuo = 0
                    End If

                    ' Each new row starts with previous and adjusted stock both equal to the
                    ' location's stock, collected, missing and surplus at zero, and the counted
                    ' flag at 0. Acciones is left empty.
                    db1.Rows.Add(MyData.Rows(i)("pcode").ToString, MyData.Rows(i)("pdescribe").ToString, My_Formati(Reemplazardecimales(MyData.Rows(i)("pcosto").ToString), DecTot, 1), My_Formati(tExisinU, 3, 0), My_Formati(totalcu, DecTot, 1), My_Formati(0.0R, 3, 0), My_Formati(0.0R, DecTot, 1), My_Formati(0.0R, 3, 0), My_Formati(0.0R, DecTot, 1), My_Formati(0.0R, 3, 0), My_Formati(0.0R, DecTot, 1), My_Formati(tExisinU, 3, 0), My_Formati(totalcu, DecTot, 1), 0, Val(MyData.Rows(i)("pdepaid").ToString), MyData.Rows(i)("pdepartamento").ToString, Val(MyData.Rows(i)("plinid").ToString), MyData.Rows(i)("psublinea").ToString, MyData.Rows(i)("pmedida").ToString, lblubicac.Text, My_Formati(tcl, 3, 0), My_Formati(totalcuo, DecTot, 1), "")

                    Pb1.Value += 1
                Next
            End If
            ' The connection is closed on both the success and the exception path.
            CN_Close(CoN)
            Pb1.Value = Pb1.Maximum
            Sumar_AllTotalProds()
            Return True
        Catch Ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds every summary label from db1 on each call, so it stays correct after any grid
    ''' change. Non-numeric cells are skipped, contb(2) counts rows whose counted flag is 1, and an
    ''' empty grid yields zeros.
    ''' </summary>
    Private Sub Sumar_AllTotalProds()
        Dim i As Integer
        Dim contb(15) As Double
        For i = 0 To db1.Rows.Count - 1
            If IsNumeric(db1.Item(3, i).Value) Then
                contb(0) += db1.Item(3, i).Value
            End If
            If IsNumeric(db1.Item(4, i).Value) Then
                contb(1) += db1.Item(4, i).Value
            End If
            If Val(db1.Item(13, i).Value) = 1.0R Then
                contb(2) += 1.0R
            End If
            If IsNumeric(db1.Item(5, i).Value) Then
                contb(3) += db1.Item(5, i).Value
            End If
            If IsNumeric(db1.Item(6, i).Value) Then
                contb(4) += db1.Item(6, i).Value
            End If
            If IsNumeric(db1.Item(7, i).Value) Then
                contb(5) += db1.Item(7, i).Value
            End If
            If IsNumeric(db1.Item(8, i).Value) Then
                contb(6) += db1.Item(8, i).Value
            End If
            If IsNumeric(db1.Item(9, i).Value) Then
                contb(7) += db1.Item(9, i).Value
            End If
            If IsNumeric(db1.Item(10, i).Value) Then
                contb(8) += db1.Item(10, i).Value
            End If
            If IsNumeric(db1.Item(11, i).Value) Then
                contb(9) += db1.Item(11, i).Value
            End If
            If IsNumeric(db1.Item(12, i).Value) Then
                contb(10) += db1.Item(12, i).Value
            End If
            If IsNumeric(db1.Item(20, i).Value) Then
                contb(11) += db1.Item(20, i).Value
            End If
            If IsNumeric(db1.Item(21, i).Value) Then
                contb(12) += db1.Item(21, i).Value
            End If
        Next
        ' lblmaxitemsl (all rows) and lblitcontb (counted rows) feed the success message in
        ' Tlstar_Click.
        lblmaxitemsl.Text = db1.RowCount
        lblexis.Text = My_Formati(contb(0), 3, 1)
        lblexistot.Text = My_Formati(contb(1), DecTot, 1)
        lblitcontb.Text = contb(2)

        lblexrecol.Text = My_Formati(contb(3), 3, 1)
        lblrecoltot.Text = My_Formati(contb(4), DecTot, 1)

        lblexfal.Text = My_Formati(contb(5), 3, 1)
        lblfaltot.Text = My_Formati(contb(6), DecTot, 1)

        lblexsobra.Text = My_Formati(contb(7), 3, 1)
        lblexsobratot.Text = My_Formati(contb(8), DecTot, 1)

        lblexajust.Text = My_Formati(contb(9), 3, 1)
        lblexajustot.Text = My_Formati(contb(10), DecTot, 1)

        lblexotrubi.Text = My_Formati(contb(11), 3, 1)
        lblexotrubitot.Text = My_Formati(contb(12), DecTot, 1)
    End Sub
    ''' <summary>
    ''' Returns False at once when db1 has no rows, as happens when the inventory was never loaded.
    ''' </summary>
    Private Function SupPrepara() As Boolean
        If db1.Rows.Count = 0 Then
            Return False
        End If
        Dim i As Integer
        Dim reg As Integer = 0
        Dim regne As Integer = 0
        Pb1.Value = 0
        ' The progress bar spans db2, since this pass walks the collected rows rather than the
        ' grid.
        Pb1.Maximum = db2.RowCount
        For i = 0 To db2.Rows.Count - 1
            ' db2 column 0 holds the code and column 2 the quantity; DevPosRowinbig gives -1 for
            ' an empty or unknown code.
            Dim cualfila As Integer = DevPosRowinbig(db2(0, i).Value)
            If cualfila < 0 Then
                '// codigo inexistente!
                regne += 1
            Else
                ' Adds rather than assigns, so the same code in several db2 rows or several files
                ' accumulates its collected quantity.
                db1(5, cualfila).Value += CDbl(db2(2, i).Value)
                db1(6, cualfila).Value = My_Formati(CDbl(db1(5, cualfila).Value) * CDbl(db1(2, cualfila).Value), DecTot, 1)
                Dim cuanto As Double = 0.0R
                Dim falta As Double = 0.0R
                Dim ustot As Double = 0.0R
                ' At most one of cuanto and falta is nonzero; equal quantities leave both at zero.
                If CDbl(db1(5, cualfila).Value) > CDbl(db1(3, cualfila).Value) Then
                    cuanto = CDbl(db1(5, cualfila).Value) - CDbl(db1(3, cualfila).Value)
                ElseIf CDbl(db1(5, cualfila).Value) < CDbl(db1(3, cualfila).Value) Then
                    falta = CDbl(db1(3, cualfila).Value) - CDbl(db1(5, cualfila).Value)
                End If
                db1(9, cualfila).Value = cuanto
                db1(10, cualfila).Value = My_Formati(CDbl(db1(9, cualfila).Value) * CDbl(db1(2, cualfila).Value), DecTot, 1)

                db1(7, cualfila).Value = falta
                db1(8, cualfila).Value = My_Formati(CDbl(db1(7, cualfila).Value) * CDbl(db1(2, cualfila).Value), DecTot, 1)

                ' ustot always works out to the collected quantity. Previous 10 and collected 7
                ' give falta 3, so 10 - 3 = 7; collected 12 gives cuanto 2, so 10 + 2 = 12.
                ustot = CDbl(db1(3, cualfila).Value) - falta + cuanto

                db1(11, cualfila).Value = ustot
                db1(12, cualfila).Value = My_Formati(CDbl(db1(11, cualfila).Value) * CDbl(db1(2, cualfila).Value), DecTot, 1)
                db1(13, cualfila).Value = 1
            End If
            Pb1.Value += 1
        Next
        Pb1.Value = Pb1.Maximum
        Sumar_AllTotalProds()
        ' Rows with known codes stay merged even when unknown codes make this return False.
        If regne > 0 Then
            '// Cancelados! No proceso total!
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Scans db1 column 0 linearly and case-insensitively, returning the first matching row index,
    ''' or -1 for an empty code or no match.
    ''' </summary>
    Private Function DevPosRowinbig(ByVal bfind As String) As Integer
        If bfind = "" Then
            Return -1
        End If
        Dim j As Integer
        Dim reg As Integer = -1
        For j = 0 To db1.RowCount - 1
            If UCase(db1(0, j).Value) = UCase(bfind) Then
                reg = j
                Exit For
            End If
        Next
        Return reg
    End Function

    ''' <summary>
    ''' Discards the merged grid, zeroes the labels and re-enables only tlstar, so a new run must
    ''' reload from the database.
    ''' </summary>
    Private Sub Tlcancel_Click(sender As Object, e As EventArgs) Handles tlcancel.Click
        tlaplicar.Enabled = False
        tlstar.Enabled = True
        tlcancel.Enabled = False
        db1.Rows.Clear()
        Sumar_AllTotalProds()
        itishistoric = False
    End Sub

End Class
