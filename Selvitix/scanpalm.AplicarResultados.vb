' Applies the reviewed stock counts in grid db1 to the inventory, then records the outcome and
' lets the user browse and export it. Tlaplicar_Click writes a status code into column 22 of each
' processed row: 200 for applied, 100 for failed, 300 for a count that already matched.
' RellenarYMarcarErrores, AutOreport1 and LoPasa all read that column, so they must run after it
' is filled. The .his files that AlmacenarResultadodeProcesos writes are read back by
' AbrirHistoricos. Every file routine uses file number 1 and closes it in Finally, so only one of
' them can have a file open at a time.
Imports System.Drawing.Printing

Partial Public Class scanpalm
    Inherits Form

    ''' <summary>
    ''' Entry point for applying changes. It is refused when the grid is empty or when a historic
    ''' file is being viewed, because a historic view has already been applied.
    ''' </summary>
    Private Sub Tlaplicar_Click(sender As Object, e As EventArgs) Handles tlaplicar.Click
        If db1.RowCount < 1 Then
            MsgBox("¡No hay datos cargados para Procesar!", MsgBoxStyle.Exclamation, "Sin Datos")
            Exit Sub
        ElseIf itishistoric Then
            MsgBox("¡Lo que está observando es un archivo Historico, No se puede procesar!", MsgBoxStyle.Exclamation, "Vista de Historico")
            Exit Sub
        End If

        ' The answer is kept in an Int16 and compared with vbNo, so any reply other than No goes
        ' ahead.
        Dim resp As Int16 = MsgBox("¿Desea Iniciar el proceso de Aplicación de Cambios al Inventario?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Iniciar Cambios")
        If resp = vbNo Then Exit Sub
        lblfuncion.Text = "Iniciando Aplicación de Cambios de " & lblitcontb.Text & " de " & lblmaxitemsl.Text & " Productos con modificaciones. ... "
        ' inpross marks the form as busy until the end of this handler. The apply and cancel
        ' buttons are disabled for the same span.
        inpross = True
        Pb1.Value = 0
        Pb1.Maximum = db1.RowCount
        tlaplicar.Enabled = False
        tlcancel.Enabled = False
        Dim cant1 As Integer
        Dim cant2 As Integer

        ' cant1 counts rows marked 200 and rows marked 300. cant2 counts rows marked 100. For
        ' example, three changed rows that apply, one that fails and one unchanged row give cant1
        ' = 4 and cant2 = 1.
        For itemformat As Integer = 0 To db1.RowCount - 1
            ' Rows whose column 13 is zero or not numeric are skipped. Their column 22 is left as
            ' it was, so they later count as not verified.
            If Val(db1.Item(13, itemformat).Value) > 0 Then
                ' Column 3 is compared with column 5. Only rows where the two differ are sent to
                ' ToAplic. Both cells must convert with CDbl, or the exception leaves this
                ' handler.
                If CDbl(db1.Item(3, itemformat).Value) <> CDbl(db1.Item(5, itemformat).Value) Then
                    ' ToAplic's Boolean result alone decides between status 200 and status 100.
                    If ToAplic(db1.Item(0, itemformat).Value, db1.Item(9, itemformat).Value, db1.Item(10, itemformat).Value, db1.Item(7, itemformat).Value, db1.Item(8, itemformat).Value) Then
                        db1.Item(22, itemformat).Value = "200"
                        cant1 += 1
                    Else
                        db1.Item(22, itemformat).Value = "100"
                        cant2 += 1

                    End If
                Else
                    ' An unchanged count is not applied but still counts as a success in cant1.
                    db1.Item(22, itemformat).Value = "300"
                    cant1 += 1
                End If
            End If
            ' The bar reaches only RowCount - 1 inside the loop. It is set to Maximum once the
            ' loop ends.
            Pb1.Value = itemformat
        Next
        Sumar_AllTotalProds()
        Pb1.Value = Pb1.Maximum
        ' Colours the rows and refreshes the four summary links from the statuses just written.
        RellenarYMarcarErrores()
        ' Builds the historic file suffix from the cash date text with its "/" removed, followed
        ' by the first four characters of the formatted time with its ":" removed.
        Dim fotname As String = Trim(Replace(Main.LblFecaja.Text, "/", "") & Strings.Left(Replace(PrepararFormatoTimeFree(Main.lblhora.Text), ":", ""), 4))

        ' Full success means cant1 equals the count of modified products shown in lblitcontb. In
        ' that case the collected files are deleted and the buttons stay disabled.
        If cant1 = Val(lblitcontb.Text) Then
            MsgBox("Realizados (" & cant1 & ") Cambio(s) de " & Val(lblitcontb.Text), MsgBoxStyle.Information, "Ajustes aplicados Satisfactoriamente")
            eliminarFilketos()
            ' The line history is stored only when the full results file was written.
            If AlmacenarResultadodeProcesos("Hist" & fotname) Then AlmacenarHistoricoLines("Hist" & fotname)
            lblfuncion.Text = "Realizados (" & cant1 & ") Cambio(s) de " & Val(lblitcontb.Text)
            AutOreport1()
        ElseIf cant1 = 0 Then
            MsgBox("No se realizó Ningun Ajuste", MsgBoxStyle.Exclamation, "Ajustes al Inventario")
            tlaplicar.Enabled = True
            tlcancel.Enabled = True
            lblfuncion.Text = "No se realizó Ningun Ajuste"
        Else
            ' A partial run is saved with an "Error" prefix instead of "Hist". The buttons are
            ' re-enabled, and the stock-out adjustment for the rows that did apply is still
            ' created.
            If cant2 > 0 Then
                MsgBox("Realizados (" & cant1 & ") Cambio(s) de " & Val(lblitcontb.Text) & vbNewLine & "Fallaron (" & cant2 & ") Cambio(s), que no se aplicaron", MsgBoxStyle.Information, "No todos los Ajustes se Aplicaron")
                lblfuncion.Text = "Realizados (" & cant1 & ") Cambio(s) de " & Val(lblitcontb.Text) & ", Fallaron (" & cant2 & ") Cambio(s), que no se aplicaron"
                If AlmacenarResultadodeProcesos("Error" & fotname) Then AlmacenarHistoricoLines("Error" & fotname)
                tlaplicar.Enabled = True
                tlcancel.Enabled = True
                AutOreport1()
            End If
        End If
        inpross = False
        ' Refreshes the history list so the file just stored appears in it.
        ListarHistorico()
    End Sub


    ''' <summary>
    ''' Builds an automatic adjustment from the applied rows. Column 7 quantities are summed into
    ''' excs and column 8 amounts into cosot, but only for rows with status 200 and a positive
    ''' column 7. For example, rows with 2 and 3 in column 7 and 10 and 15 in column 8 give excs = 5
    ''' and cosot = 25.
    ''' </summary>
    Private Sub AutOreport1()
        Dim excs As Double
        Dim cosot As Double
        Dim ilines As Integer
        For i As Integer = 0 To db1.Rows.Count - 1
            If CDbl(db1.Item(7, i).Value) > 0 And Val(db1.Item(22, i).Value) = 200 Then
                excs += CDbl(db1.Item(7, i).Value)
                cosot += CDbl(db1.Item(8, i).Value)
            End If
        Next
        ' No shortfall means no document is created and no number is consumed.
        If excs = 0 Then Exit Sub
        ilines = AumentarNumbers("m"c)
        ' The detail file has to be written before the header record is created. If writing fails,
        ' no adjustment is registered.
        If Not GuardaAutoConsumo(ilines) Then Exit Sub

        Dim x As String = "1"
        ' Quantity and cost travel in separate numeric arguments. The document number ilines links
        ' this header record to the Ar<number>.dat detail file.
        If Inst_CrearEditarAjusteAuto(ilines, Main.LblFecaja.Text, "Ajuste por Recolección", "Realización fisica de Inventario ", NombreEmpresa.ToString, "admin", x, "Ajuste", "Dpto", 0, excs, 0, cosot, "", YoSoy, UsuarioEnMemoriaTemporal, "", 0) Then
            MsgBox("¡Se ha creado un autoconsumo con el # (" & ilines & ")!", MsgBoxStyle.Information, "Autoconsumo")
        End If
    End Sub

    ''' <summary>
    ''' Writes the detail file for an adjustment. The Integer number passed by AutOreport1 is
    ''' converted to a string here, so the file is named Ar&lt;number&gt;.dat under the company's
    ''' Cuentas folder.
    ''' </summary>
    Public Function GuardaAutoConsumo(ByVal nfile As String) As Boolean
        Dim fname As String = RutaMain.ToString & EmpFolder & "Cuentas\" & "Ar" & nfile & ".dat"

        Try
            ' OpenMode.Output overwrites any earlier file with the same number.
            FileOpen(1, fname, OpenMode.Output)
            For fil As Integer = 0 To db1.Rows.Count - 1
                ' Rows are chosen by column 10 rather than by status. A non-numeric column 10
                ' throws, which ends up in the Catch and returns False.
                If CDbl(db1.Item(10, fil).Value) > 0 Then
                    Dim glr As Double = db1.Item(2, fil).Value
                    Dim totsi As Integer = 0

                    ' Each line has 20 tab-separated fields. Column 2 appears twice, once as its
                    ' raw cell value and once converted to Double. Column 11 also appears twice.
                    ' The six empty fields and the two zeros hold their positions in the layout.
                    PrintLine(1, db1.Item(0, fil).Value & vbTab &
                               db1.Item(1, fil).Value & vbTab &
                               db1.Item(2, fil).Value & vbTab &
                             glr & vbTab &
                               lblubicac.Text & vbTab &
                               db1.Item(11, fil).Value & vbTab &
                             0 & vbTab &
                               Main.LblFecaja.Text & vbTab &
                               db1.Item(18, fil).Value & vbTab &
                                   "" & vbTab &
                                   "" & vbTab &
                                   "" & vbTab &
                                   "" & vbTab &
                                   "" & vbTab &
                                   "" & vbTab &
                                   totsi & vbTab &
                                   db1.Item(3, fil).Value & vbTab &
                               db1.Item(11, fil).Value & vbTab &
                               db1.Item(4, fil).Value & vbTab &
                               db1.Item(12, fil).Value)

                End If
            Next
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Autoconsumo")
            Return False
        Finally
            ' Closing in Finally frees file number 1 on both paths, so the other routines can use
            ' it.
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' Recomputes the colours and the counts in the four links from column 22. Any value other than
    ''' 100, 200 or 300 counts as not verified, including an empty cell, for which Val gives 0.
    ''' </summary>
    Private Sub RellenarYMarcarErrores()

        Dim contc As Double
        Dim contincorr As Double
        Dim contvrf As Double

        Dim contvgo As Double
        For item As Integer = 0 To db1.Rows.Count - 1

            If Val(db1.Item(22, item).Value) = 200 Then
                ColorearUnaLinea(db1, item, Color.LightGreen)

                contc += 1
            ElseIf Val(db1.Item(22, item).Value) = 300 Then
                ColorearUnaLinea(db1, item, Color.LightSeaGreen)
                contvgo += 1
            ElseIf Val(db1.Item(22, item).Value) = 100 Then
                ColorearUnaLinea(db1, item, Color.LightCoral)
                contincorr += 1
            Else
                contvrf += 1
            End If
            ' The labels are rewritten on every pass, so they hold the final counts when the loop
            ' ends. An empty grid leaves them and their Tags unchanged.
            li1.Text = "Productos Modificados (" & contc & ")"
            ' Tag = 1 enables the link handlers, which ignore clicks until this has run.
            li1.Tag = 1

            li2.Text = "Productos con Existencia Correcta (" & contvgo & ")"
            li2.Tag = 1
            li3.Text = "Productos No verificados (" & contvrf & ")"
            li3.Tag = 1
            li4.Text = "Productos que fallaron al aplicar (" & contincorr & ")"
            li4.Tag = 1
        Next

    End Sub

    ''' <summary>
    ''' Deletes every collected file listed in list1 from TempRuta, counting failures instead of
    ''' stopping at the first one. It returns True only when every delete succeeded.
    ''' </summary>
    Private Function eliminarFilketos() As Boolean
        Dim err As Integer = 0
        For item As Integer = 0 To list1.Items.Count - 1
            Try
                My.Computer.FileSystem.DeleteFile(TempRuta & list1.Items.Item(item))
            Catch ex As Exception
                err += 1
            End Try
        Next
        ' The file list and grid db2 are refreshed and cleared whether or not every delete worked.
        mostrarFiles(TempRuta)
        db2.Rows.Clear()
        If err = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Dumps every cell of db1 into TempRuta as Rpdc_&lt;name&gt;_89u.his. This is the layout
    ''' AbrirHistoricos reads back.
    ''' </summary>
    Private Function AlmacenarResultadodeProcesos(ByVal lname As String) As Boolean

        Dim fname As String = TempRuta & "Rpdc_" & lname & "_89u" & ".his"
        Try
            FileOpen(1, fname, OpenMode.Output)
            For fil As Integer = 0 To db1.Rows.Count - 1
                Dim sr As String = ""
                For fcol As Integer = 0 To db1.ColumnCount - 1
                    ' Each cell is followed by ";", including the last one, so a line splits into
                    ' ColumnCount + 1 pieces. Cell values must not contain ";", or the fields
                    ' after them shift when the file is read back.
                    sr &= db1.Item(fcol, fil).Value & ";"
                Next
                PrintLine(1, sr)
            Next
            FileClose(1)
            Return True
        Catch ex As Exception
            Return False
        Finally
            FileClose(1)
        End Try

    End Function

    ''' <summary>
    ''' Exports whichever grid belongs to the active tab. The tab Enter handlers below set
    ''' dondememeti.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles tlexportar.Click
        Dim txt As String = "Listado procesado de Datos Recolectados"
        Dim infcab As String = ""
        Dim dtbl As DataGridView = db1
        ' 1 selects the collected-file grid db2 with its header labels. 2 selects the filtered
        ' result grid. 3 selects the history grid with no header. Any other value selects db1.
        If dondememeti = 1 Then
            txt = "Detalles de archivo Recolectado " & lblnfilet.Text
            infcab = Label17.Text & vbTab & lblmaxitemsl.Text & vbTab & Label18.Text & vbTab &
                                                  lblexis.Text & vbTab & lblexistot.Text & vbTab & lblexrecol.Text & vbTab & lblrecoltot.Text & vbTab & lblexfal.Text & vbTab & lblfaltot.Text & vbTab & lblexsobra.Text & vbTab & lblexsobratot.Text & vbTab & lblexajust.Text & vbTab & lblexajustot.Text & vbTab & lblexotrubi.Text & vbTab & lblexotrubitot.Text
            dtbl = db2
        ElseIf dondememeti = 2 Then
            dtbl = dbresult
            txt = lblresultar.Text
            infcab = ToolStripLabel1.Text & vbTab & lblrescnt.Text & vbTab & lbltexisrest.Text & vbTab & lbltotalres1.Text
        ElseIf dondememeti = 3 Then
            dtbl = dbhistorico
            txt = "Listado de Histórico de Procesos Aplicados"
            infcab = ""

        Else
            Dim is7 As String = ""
            ' When a historic file is shown, lblfuncion's text is put into the title.
            If itishistoric Then is7 = lblfuncion.Text
            txt = "Listado " & is7 & " procesado de Datos Recolectados"
            infcab = Label17.Text & vbTab & lblmaxitemsl.Text & vbTab & Label18.Text & vbTab &
                     lblexis.Text & vbTab & lblexistot.Text & vbTab & lblexrecol.Text & vbTab & lblrecoltot.Text & vbTab & lblexfal.Text & vbTab & lblfaltot.Text & vbTab & lblexsobra.Text & vbTab & lblexsobratot.Text & vbTab & lblexajust.Text & vbTab & lblexajustot.Text & vbTab & lblexotrubi.Text & vbTab & lblexotrubitot.Text
            dtbl = db1

        End If
        ' An empty grid is not exported, and no dialog is shown.
        If dtbl.Rows.Count = 0 Then Exit Sub
        Dim sf1 As New SaveFileDialog
        sf1.Title = "Exportar " & txt
        sf1.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If sf1.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Whichever filter the user picks, the export is always tab-separated. The header
                ' line is placed after a line break.
                If ExportarReporteS(dtbl, txt, sf1.FileName, ControlChars.NewLine & infcab, vbTab, False) Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "No Encontrado")
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' The four link handlers pass a filter number on to LoPasa, but only after
    ''' RellenarYMarcarErrores has set the link's Tag.
    ''' </summary>
    Private Sub li1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles li1.LinkClicked
        If Val(li1.Tag) > 0 Then
            LoPasa(1)
        End If
    End Sub

    Private Sub li2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles li2.LinkClicked
        If Val(li2.Tag) > 0 Then
            LoPasa(2)
        End If
    End Sub

    Private Sub li3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles li3.LinkClicked
        If Val(li3.Tag) > 0 Then
            LoPasa(3)
        End If
    End Sub

    Private Sub li4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles li4.LinkClicked
        If Val(li4.Tag) > 0 Then
            LoPasa(4)
        End If
    End Sub

    ''' <summary>
    ''' Copies the db1 rows that have one status into dbresult and switches to tab index 2. Filter 1
    ''' selects status 200, 2 selects 300, 3 selects 0 and 4 selects 100. Filter 3 therefore matches
    ''' only rows whose status evaluates to 0.
    ''' </summary>
    Private Function LoPasa(ByVal ilo As Integer) As Boolean

        ' The 23 columns are rebuilt each time in the same order as db1, so cells can be copied by
        ' index.
        dbresult.Columns.Clear()
        dbresult.Columns.Add(0, "Código")
        dbresult.Columns.Add(1, "Producto")
        dbresult.Columns.Add(2, "Costo " & Mone.ToString)
        dbresult.Columns.Add(3, "Existencia Anterior")
        dbresult.Columns.Add(4, "Total. Costo " & Mone.ToString)
        dbresult.Columns.Add(5, "Exist. Recolectada")
        dbresult.Columns.Add(6, "Total. Costo " & Mone.ToString)
        dbresult.Columns.Add(7, "Exist. Faltante")
        dbresult.Columns.Add(8, "Total. Costo " & Mone.ToString)
        dbresult.Columns.Add(9, "Exist. Sobrante")
        dbresult.Columns.Add(10, "Total. Costo " & Mone.ToString)
        dbresult.Columns.Add(11, "Exist. Ajustada")
        dbresult.Columns.Add(12, "Total. Costo " & Mone.ToString)
        dbresult.Columns.Add(13, "Contabilizada")
        dbresult.Columns.Add(14, "ID Dep.")
        dbresult.Columns.Add(15, "Departamento.")
        dbresult.Columns.Add(16, "ID S-Dep.")
        dbresult.Columns.Add(17, "Sub Departamento.")
        dbresult.Columns.Add(18, "Medida")
        dbresult.Columns.Add(19, "Ubicación")
        dbresult.Columns.Add(20, "Exist. Otras Ubica")
        dbresult.Columns.Add(21, "Total. Costo " & Mone.ToString)
        dbresult.Columns.Add(22, "Acciones")
        dbresult.Columns(0).Width = 100
        dbresult.Columns(1).Width = 200
        dbresult.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbresult.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbresult.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbresult.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbresult.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbresult.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbresult.Columns(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        dbresult.Rows.Clear()
        lblresultar.Text = "Sin Resultado"
        ' Totalling the now empty grid resets the count and total labels before any filtering.
        Sumar_Resultados()
        Dim iresult As Integer = 0
        If ilo = 1 Then
            iresult = 200
            lblresultar.Text = li1.Text
        ElseIf ilo = 2 Then
            iresult = 300
            lblresultar.Text = li2.Text
        ElseIf ilo = 3 Then
            iresult = 0
            lblresultar.Text = li3.Text
        ElseIf ilo = 4 Then
            iresult = 100
            lblresultar.Text = li4.Text
        Else
            ' An unknown filter number leaves the result grid empty.
            dbresult.Rows.Clear()
            Exit Function
        End If

        For i As Integer = 0 To db1.Rows.Count - 1
            Dim txt As String = ""

            If Val(db1.Item(22, i).Value) = iresult Then
                ' The array holds ColumnCount + 1 elements. Only the first ColumnCount are filled.
                Dim cellsi(db1.ColumnCount) As String

                For kil As Integer = 0 To db1.ColumnCount - 1
                    cellsi(kil) = db1.Item(kil, i).Value
                Next
                dbresult.Rows.Add(cellsi)
            End If
        Next
        ' The result tab is shown even when no rows matched. The Boolean result tells whether any
        ' rows were copied.
        TabControl1.SelectTab(2)
        If dbresult.Rows.Count > 0 Then
            Sumar_Resultados()
            Return True
        Else
            Return False

        End If

    End Function

    ''' <summary>
    ''' Totals dbresult's column 3 (previous stock) and column 4 (its cost). Cells that are not
    ''' numeric are skipped, not counted as errors.
    ''' </summary>
    Private Sub Sumar_Resultados()
        Dim dblsum(15) As Double
        For i As Integer = 0 To dbresult.Rows.Count - 1

            If IsNumeric(dbresult.Item(3, i).Value) Then
                dblsum(0) += CDbl(dbresult.Item(3, i).Value)

            End If
            If IsNumeric(dbresult.Item(4, i).Value) Then
                dblsum(1) += CDbl(dbresult.Item(4, i).Value)

            End If

        Next
        lblrescnt.Text = dbresult.RowCount
        ' Quantities are formatted with three decimals, and money uses the DecTot setting.
        lbltexisrest.Text = My_Formati(dblsum(0), 3, 1)
        ToolStripLabel2.Text = "Total " & Mone.ToString
        lbltotalres1.Text = My_Formati(dblsum(1), DecTot, 1)
    End Sub

    ''' <summary>
    ''' Reloads db1 from TempRuta\&lt;name&gt;.his. The caller passes the full base name, prefix
    ''' included. If the file is missing, the function returns False and db1 keeps its current rows.
    ''' </summary>
    Private Function AbrirHistoricos(ByVal lname As String) As Boolean

        Dim fname As String = TempRuta & lname & ".his"
        If My.Computer.FileSystem.FileExists(fname) = False Then
            Exit Function
        End If

        Dim lineas() As String
        Dim reader As String
        Try
            db1.Rows.Clear()
            FileOpen(1, fname, OpenMode.Input)
            Do While Not EOF(1)    ' Repetir las siguientes líneas hasta que se acabe el archivo.
                reader = LineInput(1)    ' Leer una línea del archivo.
                ReDim lineas(24)
                ' Only the first 23 pieces are used. Any trailing piece after the final ";" is
                ' ignored. A line with fewer pieces raises an exception, which returns False, and
                ' rows already added stay in the grid.
                lineas = Split(reader, ";")

                db1.Rows.Add(lineas(0), lineas(1), lineas(2), lineas(3),
                           lineas(4), lineas(5), lineas(6), lineas(7),
                            lineas(8), lineas(9), lineas(10), lineas(11),
                            lineas(12), lineas(13), lineas(14), lineas(15), lineas(16),
                            lineas(17), lineas(18), lineas(19), lineas(20), lineas(21), lineas(22))
            Loop
            FileClose(1)
            ' Totals, colours and link counts are rebuilt from the loaded statuses, just as after
            ' a live apply.
            Sumar_AllTotalProds()
            RellenarYMarcarErrores()
            Return True
        Catch ex As Exception
            FileClose(1)

            Return False
        Finally
            FileClose(1)
        End Try

    End Function
    ''' <summary>
    ''' Does the same as the return-to-sales menu item by raising its click.
    ''' </summary>
    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles ToolStripButton9.Click
        RegresarAVentasToolStripMenuItem.PerformClick()

    End Sub

    Private Sub TabPage1_Enter(sender As Object, e As EventArgs) Handles TabPage1.Enter
        ' The three Enter handlers keep dondememeti in step with the visible tab so that export
        ' picks the matching grid.
        dondememeti = 2
    End Sub

    Private Sub Tbmain_Enter(sender As Object, e As EventArgs) Handles tbmain.Enter
        dondememeti = 0
    End Sub

    Private Sub Tbcolect_Enter(sender As Object, e As EventArgs) Handles tbcolect.Enter
        dondememeti = 1
    End Sub


End Class
