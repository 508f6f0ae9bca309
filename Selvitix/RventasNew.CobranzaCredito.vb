' Builds three report listings in the Lreports grid from rows already loaded in Db1: payments
' filtered by type and message, sales on credit, and the items sold per document. Each method
' clears and redefines the columns of Lreports.Dbh, calls Lreports.BorrarAqui, then walks Db1 by
' fixed column indexes. The first two fill the grid directly and write the document count and the
' money total into the summary labels. The item report passes each row to a ReportsAll object and
' shows a progress window while it runs. All three depend on Db1 already holding the column layout
' they index, so it must be loaded before any of them is called.
Partial Public Class RventasNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when at least one row was listed, so the caller can tell an empty result
    ''' from a filled one. Any exception returns False, and rows added before it stay in the grid.
    ''' </summary>
    Friend Function Otr_ReportedeCobranza(ByVal Slon As Integer) As Boolean
        Lreports.Dbh.Columns.Clear()
        Lreports.Dbh.Rows.Clear()
        Lreports.Dbh.Columns.Add(0, "Fecha")
        Lreports.Dbh.Columns.Add(1, "Documento")
        Lreports.Dbh.Columns.Add(2, "NOMBRE O RAZON SOCIAL")
        Lreports.Dbh.Columns.Add(3, IDpais.ToString)
        Lreports.Dbh.Columns.Add(4, "Total Proceso " + Lblmoneda.Text)
        Lreports.Dbh.Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.BorrarAqui()
        Try
            Dim OkCol As Boolean
            Dim i As Integer
            Dim j As Integer, Tot As Double
            Tot = 0 : j = 0
            For i = 0 To Db1.Rows.Count - 1
                OkCol = False
                ' The "*" default for Smensaje would match any text under Like, but the pattern is
                ' only tested when Sfornd is set.
                Dim Sfornd As String = "", Smensaje As String = "*"
                ' Slon 0 selects the "COB" rows of debt payments and 1 those of layaway payments,
                ' told apart by the message each is stored with (column 26); 2 selects "ADM". Any
                ' other value leaves the filter empty, so every row of Db1 is listed.
                If Slon = 0 Then Sfornd = "COB" : Smensaje = "Pago*Documento*" Else If Slon = 1 Then Sfornd = "COB" : Smensaje = "Pago de Apartado*" Else If Slon = 2 Then Sfornd = "ADM"
                If Sfornd <> "" Then
                    ' The match uses Like wildcards, so a message such as "Pago de Documento 15"
                    ' fits "Pago*Documento*". Both the type in column 1 and the message in column
                    ' 26 must match.
                    If Db1.Item(1, i).Value = Sfornd And Db1.Item(26, i).Value Like Smensaje Then OkCol = True
                Else
                    OkCol = True
                End If
                If OkCol = True Then
                    Dim IVAT As Double = 0
                    ' A non-numeric amount counts as 0, yet the row is still listed and still
                    ' counted in j.
                    If IsNumeric(Db1.Item(8, i).Value) Then IVAT = Db1.Item(8, i).Value
                    ' The shown amount is rounded to DecTot decimals, while Tot adds the unrounded
                    ' value. The grid total can therefore differ slightly from the sum of the
                    ' shown cells.
                    Lreports.Dbh.Rows.Add(Db1.Item(0, i).Value, Db1.Item(3, i).Value, Db1.Item(5, i).Value, Db1.Item(6, i).Value, My_Formati(IVAT, DecTot, 1))
                    Tot += IVAT
                    j = j + 1
                End If
            Next
            Lreports.lbl1.Text = "Total Documentos"
            Lreports.lblp1.Text = My_Formati(j, 0, 1)
            Lreports.lbl2.Text = "Total Proceso " + Lblmoneda.Text
            Lreports.lblp2.Text = My_Formati(Tot, DecTot, 1)
            Return IIf(j > 0, True, False)
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Lists the rows whose payment condition in column 7 equals "CREDITO" and totals their amounts
    ''' from column 8.
    ''' </summary>
    Friend Function Otr_ReporteVentasaCredito() As Boolean
        Lreports.Dbh.Columns.Clear()
        Lreports.Dbh.Rows.Clear()
        Lreports.Dbh.Columns.Add(0, "Fecha")
        Lreports.Dbh.Columns.Add(1, "Tipo")
        Lreports.Dbh.Columns.Add(2, "N. Doc.")
        Lreports.Dbh.Columns.Add(3, "NOMBRE O RAZON SOCIAL")
        Lreports.Dbh.Columns.Add(4, IDpais.ToString)
        Lreports.Dbh.Columns.Add(5, "Condición")
        Lreports.Dbh.Columns.Add(6, "Vencimiento")
        Lreports.Dbh.Columns.Add(7, "Total Venta" + Lblmoneda.Text)
        Lreports.Dbh.Columns.Item(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.BorrarAqui()
        Try
            Dim i As Integer, j As Integer, Tot As Double
            Tot = 0
            For i = 0 To Db1.Rows.Count - 1
                If Db1.Item(7, i).Value = "CREDITO" Then
                    Dim Tot_IVa As Double = 0
                    ' Non-numeric amounts are listed as 0 and add nothing to the total.
                    If IsNumeric(Db1.Item(8, i).Value) Then Tot_IVa = Db1.Item(8, i).Value
                    Lreports.Dbh.Rows.Add(Db1.Item(0, i).Value, Db1.Item(1, i).Value, Db1.Item(3, i).Value, Db1.Item(5, i).Value, Db1.Item(6, i).Value, Db1.Item(7, i).Value, Db1.Item(0, i).Value, My_Formati(Tot_IVa, DecTot, 1))
                    Tot += Tot_IVa
                    j += 1
                End If
            Next
            Lreports.lbl1.Text = "Documentos a Crédito"
            Lreports.lblp1.Text = My_Formati(j, 0, 1)
            Lreports.lbl2.Text = "Total Creditos" + Lblmoneda.Text
            Lreports.lblp2.Text = My_Formati(Tot, DecTot, 1)
            ' Returns True even when no credit rows were found; only an exception gives False.
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Lists the items of the valid documents in Db1 through a ReportsAll object. It returns True
    ''' when the summed results of Inf_ProductosAndServiciosVendidosInDoc are above zero.
    ''' </summary>
    Private Function Otr_ReportedeProductosAndServicesVendidosInDoc(ByVal NIDCliente As String, ByVal Nmoneda As String) As Boolean

        Lreports.Dbh.Columns.Clear() : Lreports.Dbh.Rows.Clear()
        Lreports.Dbh.Columns.Add(0, "Codigo")
        Lreports.Dbh.Columns.Add(1, "Producto")
        Lreports.Dbh.Columns.Add(2, "Departamento")
        Lreports.Dbh.Columns.Add(3, "Cantidad")
        Lreports.Dbh.Columns.Add(4, "Precio Uni. " + Nmoneda)
        Lreports.Dbh.Columns.Add(5, "% Dcto x Producto")
        Lreports.Dbh.Columns.Add(6, "Total Dcto x Producto " + Nmoneda)
        Lreports.Dbh.Columns.Add(7, "Total Precio Uni Ajustado " + Nmoneda)
        Lreports.Dbh.Columns.Add(8, "Sub-Total " + Nmoneda)
        Lreports.Dbh.Columns.Add(9, "% Dcto Global")
        Lreports.Dbh.Columns.Add(10, "Total Dcto Global " + Nmoneda)
        Lreports.Dbh.Columns.Add(11, "Total - Dcto Global " + Nmoneda)
        Lreports.Dbh.Columns.Add(12, IVApais.ToString)
        Lreports.Dbh.Columns.Add(13, "Total " + IVApais.ToString + " " + Nmoneda)
        Lreports.Dbh.Columns.Add(14, "Total + " + IVApais.ToString + " " + Nmoneda)
        Lreports.Dbh.Columns.Add(15, "Tipo Unidad")
        Lreports.Dbh.Columns.Add(16, "Tipo Producto")
        Lreports.Dbh.Columns.Add(17, "Pedido Nro.")
        Lreports.Dbh.Columns.Add(18, "Fecha Documento")
        Lreports.Dbh.Columns.Add(19, "Cliente")
        Lreports.Dbh.Columns.Add(20, IDpais.ToString)
        Lreports.Dbh.Columns.Add(21, "Vendedor")
        Lreports.Dbh.Columns.Add(22, "Costo Item")
        Lreports.Dbh.Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns.Item(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns.Item(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns.Item(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns.Item(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns.Item(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns.Item(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns.Item(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns.Item(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns.Item(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns.Item(22).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Tot is an Integer that sums each call's return value. Only its sign is used, to decide
        ' the result.
        Dim Tot As Integer
        Dim Objeto As New ReportsAll
        Try
            Dim j As Integer, i As Integer
            ' The progress bar is sized to every row of Db1, because ProgresoBar runs for skipped
            ' rows as well.
            ReportPreparing.PreparaEntornoBar(Db1.Rows.Count, "Fase 1 de 1 - Recopilando e incluyendo los datos") : ReportPreparing.Show()
            For i = 0 To Db1.Rows.Count - 1
                ' Val turns empty or non-numeric text in column 2 into 0 instead of throwing.
                j = Val(Db1.Item(2, i).Value)
                Dim SOri As String = Db1.Item(0, i).Value
                Dim SDesc As String = Db1.Item(1, i).Value
                ' These cells are converted without checks, so an empty or non-numeric price,
                ' quantity or discount throws. That jumps to the Catch, which closes the progress
                ' window and returns False.
                Dim pru As Double = Db1.Item(33, i).Value
                Dim Cantu As Double = Db1.Item(30, i).Value
                Dim preDUni As Double = Db1.Item(31, i).Value
                Dim StateDoc As String = Db1.Item(5, i).Value
                Dim datefact As String = Db1.Item(6, i).Value
                Dim nombcli As String = Db1.Item(25, i).Value
                ' Skips voided documents, compared in upper case so any casing of "anulado" is
                ' caught. Also skips rows whose column 29 has a nonzero value.
                If CStr(Db1.Item(5, i).Value).ToUpper <> "ANULADO" And Val(Db1.Item(29, i).Value) = 0 Then
                    Tot += Objeto.Inf_ProductosAndServiciosVendidosInDoc(j, pru, Cantu, preDUni, Nmoneda, SOri, StateDoc, nombcli, datefact)
                End If
                ReportPreparing.ProgresoBar(i)
            Next
            ' Runs once after all rows have been passed in, so the object can work over the
            ' complete set.
            Objeto.Suma_Inf_ProdVendidosEnRangoX2(Nmoneda)
            ReportPreparing.Terminar()
            Return IIf(Tot > 0, True, False)
        Catch ex As Exception
            ' Closing the progress window here as well keeps it from staying open when a row
            ' fails.
            ReportPreparing.Terminar()
            Return False
        End Try
    End Function
End Class
