' Builds a grouped expense report in the DBPrepara grid from the lista_gastos table, and handles
' the expense form's toolbar actions and supplier lookup. The rows are filtered by a date period,
' a fiscal flag and a status. PreparaCosas builds the WHERE text, connects through ConectaLe and
' fills MyData using the shared MyCommand and MyAdapter. It then walks the rows, which are sorted
' by status, and writes a header row, the detail rows and a totals row for each status group. CoN
' is closed before returning on the success, empty-result and exception paths that follow a
' successful connection.
Imports MySql.Data.MySqlClient
Imports System.Data
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Public Class Gastos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the query yields at least one row and the grid has been filled.
    ''' Returns False on a failed connection, an empty result or any exception during the fill.
    ''' Fecha1 and Fecha2 must be parseable by CDate.
    ''' </summary>
    Public Function PreparaCosas(ByVal Fecha1 As String, ByVal Fecha2 As String, ByVal MyOpcion1 As String) As Boolean
        ' Obtener el historico
        Me.HistoricoB_Suma()
        ' Definir las columnas
        DBPrepara.Columns.Clear()
        DBPrepara.Columns.Add(0, "Fecha")
        DBPrepara.Columns.Add(1, "Proveedor")
        ' The header of column 2 comes from IDpais, and the column is filled with gprovrif. The
        ' headers of columns 7 to 9 carry the Mone and Monex1 names.
        DBPrepara.Columns.Add(2, IDpais.ToString)
        DBPrepara.Columns.Add(3, "Descripción")
        DBPrepara.Columns.Add(4, "Docmto. #")
        DBPrepara.Columns.Add(5, "Control #")
        DBPrepara.Columns.Add(6, "Referencia")
        DBPrepara.Columns.Add(7, "Total " + Mone.ToString)
        DBPrepara.Columns.Add(8, "Total " + Monex1.ToString)
        DBPrepara.Columns.Add(9, "T. Cambio " + Mone.ToString)
        ' Alinear
        DBPrepara.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DBPrepara.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DBPrepara.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Adecuar la condición
        Dim Condition As String
        Dim StatusFiltro As String = ""
        'Toma las dos fechas a analizar
        Dim FechaD As DateTime = CDate(Fecha1)
        Dim FechaH As DateTime = CDate(Fecha2)
        'Ahora revisa la condición de tiempo
        If MyOpcion1 = "MES ACTUAL" Or MyOpcion1 = "MES ANTERIOR" Or MyOpcion1 = "MES" Then
            ' For month options the start is forced to day 01 of FechaD's month and year, so day
            ' 17 of month 3 becomes day 01 of month 3. The end is FechaH rebuilt as dd/MM/yyyy and
            ' passed through Fin_del_Mes.
            Dim MyFechaD As String = "01/" & Format(FechaD.Month, "00") & "/" & FechaD.Year
            Dim MyFechaH As String = Fin_del_Mes(Format(FechaH.Day, "00") & "/" & Format(FechaH.Month, "00") & "/" & FechaH.Year)
            Condition = "gfechaa BETWEEN '" & FechaFormatedYMD(MyFechaD) & "' and '" & FechaFormatedYMD(MyFechaH) & "'"
        Else
            If MyOpcion1 = "AÑO ACTUAL" Or MyOpcion1 = "AÑO ANTERIOR" Then
                ' Year options span from 01/01 of FechaD's year to the Fin_del_Mes result for
                ' 01/12 of FechaH's year.
                Dim MyFechaD As String = "01/01" & "/" & FechaD.Year
                Dim MyFechaH As String = Fin_del_Mes("01/12" & "/" & FechaH.Year)
                Condition = "gfechaa BETWEEN '" & FechaFormatedYMD(MyFechaD) & "' and '" & FechaFormatedYMD(MyFechaH) & "'"
            ElseIf MyOpcion1 = "POR RANGO" Then
                Condition = "gfechaa BETWEEN '" & FechaFormatedYMD(Fecha1) & "' and '" & FechaFormatedYMD(Fecha2) & "'"
            Else
                ' Any other option filters the single day Fecha1. An empty cmbmoving is set to HOY
                ' first.
                If cmbmoving.Text = "" Then
                    cmbmoving.Text = "HOY"
                End If
                Condition = "gfechaa='" & FechaFormatedYMD(Fecha1) & "'"
            End If
        End If
        ' Any lblpordonde text other than these two adds no fiscal filter.
        If lblpordonde.Text = "Fiscales" Then
            Condition += " and gfiscal =1"
        ElseIf lblpordonde.Text = "No fiscales" Then
            Condition += " and gfiscal =0"
        End If
        If cmbtiposall.Text = "0 - Todos" Or cmbtiposall.Text = "" Then
        Else
            ' The status is the first 15 characters of the combo text and is sent as the @gstatus
            ' parameter. The dates and the fiscal flag are concatenated into the SQL text instead.
            StatusFiltro = Strings.Left(cmbtiposall.Text, 15)
            Condition &= " and gstatus=@gstatus"
        End If

        tl1.Text = ""
        pb1.Value = 0
        'Llama a la subrutina que conecta con la base de datos
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If
        'Prepara la tabla de búsqueda
        MyData = New DataTable
        MyCommand.Connection = CoN
        pb1.Value = 0
        'Prepara la petición para la consulta
        MyCommand.CommandText = "select * from lista_gastos where " & Condition & " order by gstatus asc,gfecha asc"
        ' MyCommand is shared, so parameters from an earlier call are cleared here. Otherwise a
        ' stale @gstatus could remain.
        MyCommand.Parameters.Clear()
        If StatusFiltro <> "" Then
            MyCommand.Parameters.AddWithValue("@gstatus", StatusFiltro)
        End If
        'Asigna la petición a la tabla MySQLDataAdapter
        MyAdapter.SelectCommand = MyCommand
        Try
            'Dispositivo alterno obtener los datos
            MyAdapter.Fill(MyData)
            'Exito en la recolección de los datos
            'Primero limpiar la tabla
            DBPrepara.Rows.Clear()
            Dim NumRow As Integer
            pb1.Maximum = MyData.Rows.Count
            ' intvalor1 is the current group's total in base currency, intvalor3 sums the group's
            ' exchange rates and intvalor4 counts its rows. intvalor2 accumulates the totals of
            ' closed groups.
            Dim intvalor1 As Double = 0
            Dim intvalor3 As Double = 0
            Dim intvalor2 As Double = 0
            Dim intvalor4 As Integer = 0
            Dim HayDatos As Boolean = False
            If MyData.Rows.Count > 0 Then
                'Obtiene los datos
                Dim MsgClientLast As String = ""
                For NumRow = 0 To MyData.Rows.Count - 1
                    Dim TipoActuales As String = MyData.Rows(NumRow)("gstatus").ToString
                    Dim intvalores2 As Double = 0
                    Dim da As Double = CDbl(MyData.Rows(NumRow)("gbtotal").ToString)
                    ' The converted amount is computed only when the row's currency, resolved from
                    ' gmoneda, differs from Mone. Otherwise that column shows 0.
                    Dim Basebs As String = DevMonedaSTR(Val(MyData.Rows(NumRow)("gmoneda").ToString))
                    Dim VCambio As Double = My_Formati(CDbl(MyData.Rows(NumRow)("gtasacambio").ToString), DecTot, 1)
                    If Not Basebs = Mone.ToString Then
                        intvalores2 = PriceInDifMoneyDownS(da, VCambio)
                    End If
                    ' The first row writes the header of the first group. The <Bfont=5> prefix
                    ' goes into the Descripción column.
                    If MsgClientLast = "" And NumRow = 0 Then
                        MsgClientLast = TipoActuales
                        DBPrepara.Rows.Add(New Object() {"", "", "", "<Bfont=5>" & MsgClientLast, "", "", "", "", "", ""})
                    End If
                    ' A status change closes the previous group before the current row is added.
                    If Not MsgClientLast = TipoActuales Then
                        ' The group rate is the plain average of the row rates; rates 10, 12 and
                        ' 14 give xp 12. xp2 converts the group total at that average. intvalor4
                        ' is at least 1 here because the closing group always holds at least one
                        ' row.
                        Dim xp As Double = intvalor3 / intvalor4
                        Dim xp2 As Double = PriceInDifMoneyDownS(intvalor1, xp)
                        DBPrepara.Rows.Add(New Object() {"", "", "", "<Bfont=1>Totales " & MsgClientLast, "", "", "", My_Formati(intvalor1, DecTot, 1), My_Formati(xp2, DecTot, 1), My_Formati(xp, DecTot, 1)})
                        ' A blank row separates groups.
                        DBPrepara.Rows.Add(New Object() {"", "", "", "", "", "", "", "", "", ""})
                        MsgClientLast = TipoActuales
                        DBPrepara.Rows.Add(New Object() {"", "", "", "<Bfont=5>" & MsgClientLast, "", "", "", "", "", ""})
                        intvalor2 += intvalor1
                        intvalor1 = 0
                        intvalor3 = 0
                        intvalor4 = 0
                    End If
                    ' Accumulation comes after the group-change check, so the current row counts
                    ' toward its new group.
                    intvalor1 += da
                    intvalor3 += VCambio
                    intvalor4 += 1
                    DBPrepara.Rows.Add(New Object() {FechaFormatedCustomFromYMD(MyData.Rows(NumRow)("gfecha").ToString), MyData.Rows(NumRow)("gprovnombre").ToString, MyData.Rows(NumRow)("gprovrif").ToString, MyData.Rows(NumRow)("gdescribe").ToString, MyData.Rows(NumRow)("gnumerof").ToString, MyData.Rows(NumRow)("gncontrol").ToString, MyData.Rows(NumRow)("gref").ToString, My_Formati(da, DecTot, 1), My_Formati(intvalores2, DecTot, 1), My_Formati(VCambio, DecTot, 1)})
                    ' The last row closes the final group with the same average-rate totals row,
                    ' without a trailing blank row.
                    If NumRow = MyData.Rows.Count - 1 Then
                        Dim xp As Double = intvalor3 / intvalor4
                        Dim xp2 As Double = PriceInDifMoneyDownS(intvalor1, xp)
                        DBPrepara.Rows.Add(New Object() {"", "", "", "<Bfont=1>Totales " & MsgClientLast, "", "", "", My_Formati(intvalor1, DecTot, 1), My_Formati(xp2, DecTot, 1), My_Formati(xp, DecTot, 1)})
                        intvalor2 += intvalor1
                    End If
                    ' pb1.Maximum is the row count, so the value tops out at count minus 1 before
                    ' it is reset to 0.
                    pb1.Value = NumRow
                    HayDatos = True
                Next

                pb1.Value = 0
                'Cierra la conexión
                CN_Close(CoN)
                'Actualiza los valores si es necesario 
                HistoricoB_Suma()
                Return True 'Retorna verdadero si no hubo errores
            End If
            'Cierra la conexión
            CN_Close(CoN)
            ' An empty result returns False after the grid has already been cleared.
            Return False
        Catch ex As Exception
            'Cierra la conexión
            CN_Close(CoN)
            Return False
        End Try
    End Function
    Private Sub Tlbutton1_Click(sender As Object, e As EventArgs) Handles tlbutton1.Click
        ' Refreshing is refused while btnaplica is enabled, which the message treats as an expense
        ' being processed.
        If btnaplica.Enabled = True Then
            MsgBox("¡Se esta procesando un gasto en este momento!", vbExclamation, "Gastos / Servicios")
            Exit Sub
        End If
        CargarGastos(date1.Text, date2.Text, Me.cmbmoving.Text)
    End Sub
    Private Sub btnrevisar_Click(sender As Object, e As EventArgs) Handles btnrevisar.Click
        ' The export works on Dbcompra, not DBPrepara. It proceeds only if Seguro leaves HrespA
        ' True.
        If Me.Dbcompra.Rows.Count = 0 Then Exit Sub
        HrespA = False
        Seguro(15, Me.lblopcione.Text & " " & lblpordonde.Text)
        If HrespA = False Then Exit Sub 'No exportar el reporte
        Dim SaveFileDialog1 As New SaveFileDialog 'Crea un nuevo cuadro de diálogo
        SaveFileDialog1.Title = "Exportar todos los gastos"
        SaveFileDialog1.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            'Muestra el cuadro de dialogo y toma una acción si el usuario le da OK
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                ' The tab separator is passed whatever file type was chosen in the filter.
                If ExportarReporteS(Me.Dbcompra, Me.lblopcione.Text & " " & lblpordonde.Text, SaveFileDialog1.FileName, "", vbTab, False) = True Then
                    MsgBox("¡Lista de Gastos Exportada satisfactoriamente!", vbInformation, "Exportar")
                Else
                    MsgBox("¡No se pudo exportar la lista de gastos!", vbExclamation, "Exportar")
                End If
            End If
        Catch ex As Exception
            MsgBox("¡No se pudo exportar la lista de gastos!", vbExclamation, "Exportar")
        End Try
    End Sub
    Private Sub ToolStripButton12_Click(sender As Object, e As EventArgs) Handles ToolStripButton12.Click
        Me.SalirToolStripMenuItem.PerformClick()
    End Sub
    Private Sub TlSeePayWay_Click(sender As Object, e As EventArgs) Handles TlSeePayWay.Click
        ' Needs a nonzero number in LblCompran and the PagoProveedores form not already open.
        ' Document type 2 and module 2 are passed in.
        If Val(LblCompran.Text) = 0 Then Exit Sub
        If FormIsOpenYet("PagoProveedores") = True Then
            MsgBox("El Módulo de pago a proveedores se encuentra abierto desde otra función", vbExclamation, "Módulo abierto desde otra función")
            Exit Sub
        End If
        Dim MyCodigoTD As Byte = 2 'Prepara el tipo de documento
        Dim MyModulo As Byte = 2 'Viene del módulo de compras
        'Ejecuta el cuadro de pagos a proveedores
        PagoProveedores.PrepararEntorno(MyModulo, CInt(Val(txtidprov.Text)), CInt(Val(LblCompran.Text)), MyCodigoTD, CByte(LoDevConditionINT(cmbcondicion.Text)), txtdateemite.Text)
        PagoProveedores.ShowDialog()
    End Sub
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        tlnew.PerformClick()
    End Sub
    ''' <summary>
    ''' Clears the supplier fields, then splits the returned record on "|". Index 0 holds the id, 1
    ''' the name, 2 the rif, and 6 to 8 the credit balances. Returns True only when a record is
    ''' found.
    ''' </summary>
    Friend Function BuscarProveedor(ByVal Bfind As String, ByVal Op As Short) As Boolean
        If Bfind = "" Then
            Return False
        End If
        Try
            Dim Aprov As Boolean = False
            Dim lis As String = ObtenerDatosdeProveedores(Bfind, Op)
            txtprov.Text = ""
            txtrifprov.Text = ""
            txtidprov.Text = ""
            Me.LblSaldoFavProveedor.Text = 0
            If Not lis = "" Then
                Dim sp() As String
                sp = Split(lis, "|")
                txtprov.Text = sp(1)
                txtrifprov.Text = sp(2)
                txtidprov.Text = Val(sp(0))
                Dim SaldoFav As Double = 0
                Dim SaldoFav1 As Double = 0
                Dim SaldoFav2 As Double = 0
                ' Non-numeric balances count as 0. Balance 6 is taken as is, while positive
                ' balances 7 and 8 are converted from Monex1 and Monex2 with their internal rates
                ' before all three are summed.
                If IsNumeric(sp(6)) Then SaldoFav = CDbl(sp(6))
                If IsNumeric(sp(7)) Then SaldoFav1 = CDbl(sp(7))
                If IsNumeric(sp(8)) Then SaldoFav2 = CDbl(sp(8))
                Dim tmp1 As Double = 0
                Dim tmp2 As Double = 0
                If SaldoFav1 > 0 Then
                    tmp1 = PriceInDifMoneyUPS(SaldoFav1, DevMonedaValorcambioInternaDBL(Monex1.ToString))
                End If
                If SaldoFav2 > 0 Then
                    tmp2 = PriceInDifMoneyUPS(SaldoFav2, DevMonedaValorcambioInternaDBL(Monex2.ToString))
                End If
                Me.LblSaldoFavProveedor.Text = My_Formati(SaldoFav + tmp1 + tmp2, DecTot, 1)
                Aprov = True
            End If
            Return Aprov
        Catch ex As Exception
            Me.LblSaldoFavProveedor.Text = 0
            Return False
        End Try
    End Function

End Class
