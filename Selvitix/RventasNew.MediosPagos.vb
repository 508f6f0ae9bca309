' Menu handlers on this report form break each document in the Db1 grid down into its recorded
' payments, either on screen in Lreports.Dbh or in a delimited file. For every document row, both
' Otr_ReporteMediosPagos and ExportarReporteConMediosdePagos call IncluirPagosFromIspagos. That
' function packs each matching ispagos record into pipe-separated fields and ends each record with
' ":x:". The two callers split the string back using the same field positions: 0 detail, 1
' currency, 2 and 3 signed amounts, 4 exchange rate, 5 reference, 7 date. A document with no
' records falls back to a CREDITO line built from column 8, unless column 7 is "CONTADO".
Imports Selvitix.ModMain
Imports System.IO

Partial Public Class RventasNew
    Inherits System.Windows.Forms.Form

    Private Sub ReporteDetalladoDeTodosLosMediosDePagoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReporteDetalladoDeTodosLosMediosDePagoToolStripMenuItem.Click

        ' The report and export handlers call VerificarConten before they read Db1.
        VerificarConten()
        If Otr_ReporteMediosPagos() Then
            Seleccionar(True)
            Lreports.lbltitulor.Text = "Todos los Medios de Pago " & lblOpcione.Text.ToUpper
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "24"
            Lreports.Show()
        Else
            MsgBox("¡Imposible generar el reporte!", MsgBoxStyle.Exclamation, "Reportes")
        End If
    End Sub

    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton12.Click
        ' The toolbar button reuses the Salir menu item's handler.
        SalirToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Rebuilds Lreports.Dbh from Db1: one highlighted row per document, followed by one row per
    ''' recorded payment, a credit row, or a "not available" row. Returns False only when an
    ''' exception is thrown, after clearing the grid rows. An empty Db1 still returns
    ''' True, with zero totals.
    ''' </summary>
    Friend Function Otr_ReporteMediosPagos() As Boolean
        Dim I As Integer
        Dim conre As Integer
        Dim Totalgen As Double
        Dim Conprod As Integer


        With Lreports.Dbh
            .Columns.Clear()
            .Rows.Clear()

        End With
        Lreports.lblmor.Text = ""
        Lreports.Dbh.Columns.Add(0, "Fecha")
        Lreports.Dbh.Columns.Add(1, "Tipo")
        Lreports.Dbh.Columns.Add(2, "Documento")
        Lreports.Dbh.Columns.Add(3, "Medio de Pago")
        Lreports.Dbh.Columns.Add(4, "Monto - Medio ")
        Lreports.Dbh.Columns.Add(5, "Cliente - Detalles de Pago")
        Lreports.Dbh.Columns.Add(6, "Nro. Pedido")

        Lreports.Dbh.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Lreports.Dbh.Columns(0).Width = 80
        Lreports.Dbh.Columns(1).Width = 50
        Lreports.Dbh.Columns(2).Width = 50
        Lreports.Dbh.Columns(3).Width = 100
        Lreports.Dbh.Columns(5).Width = 250

        ' EF_fechas, given the cash-date label, chooses between month-first and day-first display
        ' for the date column.
        If EF_fechas(Main.LblFecaja.Text) Then
            Lreports.Dbh.Columns(0).DefaultCellStyle.Format = "MM/dd/yyyy"
        Else
            Lreports.Dbh.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"
        End If

        Try

            With Db1

                For I = 0 To Db1.Rows.Count - 1
                    ' The header row takes its fields from Db1: the order number comes from column
                    ' 2 and goes last, and the customer text joins columns 5 and 6.
                    Lreports.Dbh.Rows.Add(Db1(0, I).Value, Db1(1, I).Value, Db1(3, I).Value, Db1(7, I).Value, "", (Db1(5, I).Value & " " & Db1(6, I).Value), Db1(2, I).Value)

                    ' Conprod counts only rows with a non-empty document number in column 3, so
                    ' the "Documentos" total can be lower than the number of rows.
                    If Db1(3, I).Value <> "" Then
                        Conprod = Conprod + 1
                    End If
                    ' RowCount - 1 is the index of the header row just added, so the highlight
                    ' marks the document line and none of its payment lines.
                    ColorearUnaLinea(Lreports.Dbh, Lreports.Dbh.RowCount - 1, Color.LightBlue)
                    ' SEGUNDA FUNCION
                    Dim JECM As String

                    ' Db1 column 2 is the order id and column 1 is the document type, mapped to
                    ' the numeric code that the query compares with stipodoc.
                    JECM = IncluirPagosFromIspagos(Val(Db1(2, I).Value), Val(DevTipoDocumentoSoloPagosByte(Db1(1, I).Value)))

                    If JECM.ToString <> "" Then ' ISPAGOS 
                        Dim KLY() As String
                        Dim MIP As Integer
                        KLY = Split(JECM, ":x:")
                        ' The string always ends with ":x:", so Split leaves an empty last
                        ' element. For two records UBound is 2, and the loop 0 to 1 visits both of
                        ' them while skipping the empty tail.
                        MIP = UBound(KLY)
                        Dim GGYH As Integer = 0
                        For GGYH = 0 To MIP - 1
                            Dim RWZ() As String
                            ' Appending "|" adds an empty trailing element after the record's
                            ' fields.
                            RWZ = Split(KLY(GGYH) & "|", "|")
                            If RWZ(0) <> "" Then
                                Dim MON1 As Double = 0
                                Dim MON2 As Double = 0
                                Dim TCAMB As Double = 0

                                ' Fields that are not numeric leave the amount at 0. Refunded
                                ' payments carry a leading minus and therefore reduce the total.
                                If IsNumeric(RWZ(2)) Then MON1 = RWZ(2)
                                If IsNumeric(RWZ(3)) Then MON2 = RWZ(3)
                                If IsNumeric(RWZ(4)) Then TCAMB = RWZ(4)
                                Lreports.Dbh.Rows.Add(
                                                           "",
                                                           "",
                                                           "",
                                                           RWZ(0), My_Formati(MON1, DecTot, 1),
                                                           RWZ(1) & " " & My_Formati(MON2, DecTot, 1) & " T. Cambio: " & My_Formati(TCAMB, DecTot, 1) & " Ref: " & RWZ(5) + " " + RWZ(7))

                                ' Only the first amount (field 2, from smontoa) counts toward the
                                ' grand total. The second amount is shown for information only.
                                Totalgen += MON1
                                conre = conre + 1
                            End If
                        Next
                    Else
                        If Not Db1(7, I).Value = "CONTADO" Then 'Si está metido a CREDITO 
                            ' A credit amount that cannot be converted throws. The Catch then
                            ' clears the grid and the function returns False.
                            Dim MONTK As Double = Db1(8, I).Value
                            Lreports.Dbh.Rows.Add(
                                                       "",
                                                       "",
                                                       "",
                                                       "CREDITO", My_Formati(MONTK, DecTot, 1), Mone.ToString)

                            ' The credit amount is added to the same grand total as recorded
                            ' payments.
                            Totalgen += MONTK
                        Else
                            Lreports.Dbh.Rows.Add(
                                                      "",
                                                      "",
                                                      "",
                                                      "Información No disponible ... ")

                        End If

                    End If

                Next I

                ' The summary labels are set only after every row has been processed without an
                ' exception.
                Lreports.BorrarAqui()
                Lreports.lbl1.Text = "Documentos"
                Lreports.lbl3.Text = "Pagos/Medios"
                Lreports.lbl5.Text = "Total " & Lblmoneda.Text
                Lreports.lblp1.Text = Conprod
                Lreports.lblp3.Text = conre
                Lreports.lblp5.Text = My_Formati(Totalgen, DecTot, 1)

                Otr_ReporteMediosPagos = True
            End With


        Catch ex As Exception
            ' Only the rows are cleared, so the column layout built above remains in the grid.
            Lreports.Dbh.Rows.Clear()
            Otr_ReporteMediosPagos = False
        End Try

    End Function

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click

        VerificarConten()
        ' An empty grid exits silently without showing the dialog.
        If Db1.Rows.Count = 0 Then Exit Sub


        Dim Esc As New SaveFileDialog
        Esc.Title = "Exportar Reporte "
        ' FilterIndex is 1 for the csv entry and 2 for the txt entry.
        Esc.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try


            If Esc.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The semicolon separator is passed for the csv type and a tab for the text type.
                If ExportarReporteConMediosdePagos(Db1, lblOpcione.Text, Esc.FileName, "", If(Esc.FilterIndex = 2, ControlChars.Tab, ";"), False) Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
                End If
            End If


        Catch ex As Exception

        End Try

    End Sub


    Private Function ExportarReporteConMediosdePagos(ByVal subji As Object, ByVal titulos As String, ByVal nfile As String, _
                                        ByVal FinalLine As String, ByVal Separador As String, ByVal ConEncabezados As Boolean) As Boolean
        ' The cast happens before the Try, so passing something other than a DataGridView raises
        ' an exception to the caller instead of returning False.
        Dim dbc As DataGridView = subji
        Try
            ' Passing False for append overwrites any existing file, and the writer uses UTF-8.
            Using sw As New StreamWriter(nfile, False, System.Text.Encoding.UTF8)
                Dim linea As String
                Dim I, conb As Integer
                ' An empty separator falls back to a semicolon.
                If Separador = "" Then Separador = ";"
                ' The company and title block is written only when ConEncabezados is True, and the
                ' menu handler passes False.
                If ConEncabezados Then
                    sw.WriteLine("""" & NombreEmpresa.ToString & """")
                    sw.WriteLine(RifEmpresa.ToString)
                    sw.WriteLine(ControlChars.NewLine)
                    sw.WriteLine("""" & titulos & """")
                    sw.WriteLine(ControlChars.NewLine)
                End If
                linea = ""
                For conb = 0 To dbc.Columns.Count - 1
                    ' Only visible columns are exported. Every field, including the last, is
                    ' followed by a separator, so each line ends with one.
                    If dbc.Columns(conb).Visible Then linea = linea & dbc.Columns(conb).HeaderText & Separador
                Next
                sw.WriteLine(linea)
                For I = 0 To dbc.Rows.Count - 1
                    linea = ""
                    For conb = 0 To dbc.Columns.Count - 1
                        If dbc.Columns(conb).Visible Then
                            Try
                                ' Each value is quoted, with inner quotes doubled. If the
                                ' conversion or Replace throws, the cell becomes an empty field.
                                linea = linea & """" & CStr(dbc(conb, I).Value).Replace("""", """""") & """" & Separador
                            Catch ex As Exception
                                linea = linea & Separador
                            End Try
                        End If
                    Next
                    sw.WriteLine(linea)

                    ' Payments are looked up with the same grid columns as the on-screen report: 2
                    ' for the order id and 1 for the document type.
                    Dim MNP As String = IncluirPagosFromIspagos(Val(dbc(2, I).Value), Val(ModMain.DevTipoDocumentoSoloPagosByte(dbc(1, I).Value)))

                    If MNP.ToString <> "" Then ' ISPAGOS 

                        Dim KLY() As String
                        Dim MIP As Integer
                        KLY = Split(MNP, ":x:")
                        MIP = UBound(KLY)
                        ' conb is reused as the record counter because the column loop has already
                        ' finished. The label starts at "Medio de Pago 1".
                        For conb = 0 To MIP - 1
                            Dim RWZ() As String
                            RWZ = Split(KLY(conb) & "|", "|")
                            If RWZ(0) <> "" Then

                                Dim MON1 As Double = 0
                                Dim MON2 As Double = 0
                                Dim TCAMB As Double = 0

                                If IsNumeric(RWZ(2)) Then MON1 = RWZ(2)
                                If IsNumeric(RWZ(3)) Then MON2 = RWZ(3)
                                If IsNumeric(RWZ(4)) Then TCAMB = RWZ(4)
                                ' Two leading separators leave the first two fields empty, so the
                                ' payment label starts in the third field. For example, with ";"
                                ' the line reads ";;Medio de Pago 1;detail;amount;...".
                                linea = Separador & Separador & "Medio de Pago " & (conb + 1) &
                                    Separador & RWZ(0) & Separador & My_Formati(MON1, DecTot, 1) & Separador &
                                    RWZ(1) & Separador & My_Formati(MON2, DecTot, 1) & Separador & " T. Cambio: " &
                                    My_Formati(TCAMB, DecTot, 1) & Separador & "Ref: " & RWZ(5) & Separador & "de Fecha: " & RWZ(7)
                                sw.WriteLine(linea)
                            End If
                        Next
                    Else


                        ' This follows the same fallback as the on-screen report, writing a single
                        ' "Medio de Pago 1" line for credit or for "not available".
                        If Not dbc(7, I).Value = "CONTADO" Then 'Si está metido a CREDITO 


                            Dim fckt As Double = dbc(8, I).Value
                            Dim RW As String = Separador & Separador & "Medio de Pago 1" & Separador & "CREDITO" & Separador & My_Formati(fckt, DecTot, 1) & Separador
                            sw.WriteLine(RW)
                        Else
                            Dim RW As String = Separador & Separador & "Medio de Pago 1" & Separador & "Información No disponible ... " & Separador

                            sw.WriteLine(RW)
                        End If
                    End If

                Next
                ' The optional closing line is written only when it is non-empty, and the menu
                ' handler passes an empty one.
                If FinalLine <> "" Then sw.WriteLine(FinalLine)
            End Using
            ' The function returns True only after the Using block has closed and flushed the
            ' file.
            ExportarReporteConMediosdePagos = True
        Catch ex As Exception
            ExportarReporteConMediosdePagos = False
        End Try
    End Function


    Private Sub PorVentasSuperiorAlMontoDeterminadoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PorVentasSuperiorAlMontoDeterminadoToolStripMenuItem.Click
        ' This switches the criterion to an amount, clears and enables the input box, and flags
        ' the content as changed.
        lblCriterio.Text = "Monto Determinado"
        TxtCriterio.Text = ""
        TxtCriterio.Enabled = True
        ContenidofueCambiado = True
        TxtCriterio.Focus()

    End Sub

    Private Sub SeleccionarUnRegistroDeManeraAleatoriaEstiloSorteoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeleccionarUnRegistroDeManeraAleatoriaEstiloSorteoToolStripMenuItem.Click

        VerificarConten()
        If Db1.Rows.Count = 0 Then Exit Sub
        ' The draw dialog receives the current row count in both its title and its label.
        SorteoLocal.Text = "Escoger un Registro Ganador entre " & Db1.Rows.Count
        SorteoLocal.lbltotalfilas.Text = Db1.Rows.Count
        SorteoLocal.ShowDialog()

    End Sub

    Private Function IncluirPagosFromIspagos(ByVal idpedido As Integer, ByVal idtipodoc As Integer) As String
        ' A failed connection returns an empty string. Callers treat that the same as "no
        ' payments" and fall back to the credit or "not available" line.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return ""
        MyData = New Data.DataTable
        MyCommand.Connection = CoN
        MyData = New Data.DataTable
        MyCommand.Connection = CoN
        ' Both filter values are Integer parameters, so only numbers are concatenated into the
        ' query text.
        MyCommand.CommandText = "select * from ispagos WHERE sidped=" & idpedido & " and stipodoc=" & idtipodoc

        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim Ic As Integer
            Dim PagosInluir As String = ""
            If MyData.Rows.Count > 0 Then
                For Ic = 0 To MyData.Rows.Count - 1
                    ' Field positions are fixed here and read back by index in both callers:
                    ' detail, currency, amount A, amount B, rate, reference, payment type, date
                    ' and refund flag.
                    Dim detall As String = MyData.Rows(Ic)("sdeta").ToString
                    Dim moneTras As String = DevMonedaSTR(CInt(MyData.Rows(Ic)("smoneda").ToString))
                    Dim montoTrans As Double = CDbl(MyData.Rows(Ic)("smontoa").ToString)
                    Dim montoOparaTas As Double = CDbl(MyData.Rows(Ic)("smontob").ToString)
                    Dim tipoCamb As Double = CDbl(MyData.Rows(Ic)("stcambio").ToString)
                    Dim refer As String = MyData.Rows(Ic)("sref").ToString
                    Dim tipop As Byte = CByte(MyData.Rows(Ic)("stipopago").ToString)
                    Dim fechatras As String = ModMain.FechaFormatedCustomFromYMD(MyData.Rows(Ic)("sdatepay").ToString)

                    ' When sdebehaber is true, the payment was returned. A "-" is then placed
                    ' before both formatted amounts, but not before the exchange rate.
                    Dim PagoDevuelto As Boolean = CBool(MyData.Rows(Ic)("sdebehaber").ToString)
                    Dim signo$ = ""
                    If PagoDevuelto = True Then signo$ = "-"
                    ' Every record, including the last one, ends with ":x:".
                    PagosInluir = PagosInluir & detall & "|" & moneTras & "|" & signo$ & My_Formati(montoTrans, DecTot, 1) & "|" & signo$ & My_Formati(montoOparaTas, DecTot, 1) & "|" & My_Formati(tipoCamb, DecTot, 1) & "|" & refer & "|" & tipop & "|" & fechatras & "|" & PagoDevuelto & ":x:"
                Next
            End If
            ' The connection is closed on both the success and the failure path.
            CN_Close(CoN)
            Return PagosInluir
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try
    End Function

End Class
