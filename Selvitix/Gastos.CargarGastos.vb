' Loads expense records from the lista_gastos table into the Dbcompra grid for a chosen date
' window and filters, colors each row, and then totals the grid through Historico_Suma. The grid's
' fixed column positions are the contract between the loader, the totals routine and the
' double-click path. Slrow, set by the grid's cell-enter and click handlers, tells LAccion1 which
' row to open. MontarCompraVisual then hands that row's reference to RellenarGasto. The small
' converter functions map between stored numeric codes and display text, and HistoricoB_Suma fills
' the same total labels from the DBPrepara grid instead.
Imports MySql.Data.MySqlClient
Imports System
Imports Microsoft.VisualBasic
Imports System.Xml.XPath
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Diagnostics.Process
Partial Public Class Gastos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the grid columns, builds a WHERE clause from the period option and the form's
    ''' filter labels, queries, fills rows and totals them. It returns True only after a successful
    ''' fill. If ConectaLe fails, Exit Function returns the Boolean default False and leaves the old
    ''' rows in place.
    ''' </summary>
    Private Function CargarGastos(ByVal fecha1 As String, ByVal fecha2 As String, ByVal MyOpcion1 As String) As Boolean
        ' Column indexes are relied on elsewhere: 16, 24, 33 and 34 by Historico_Suma, 28 to 31
        ' and 0 by LAccion1. Inserting or reordering a column shifts every one of those reads and
        ' the row array below.
        Dbcompra.Columns.Clear()
        Me.Dbcompra.Columns.Add(0, "Referencia")
        Me.Dbcompra.Columns.Add(1, "Fecha")
        Me.Dbcompra.Columns.Add(2, "Docmto. #")
        Me.Dbcompra.Columns.Add(3, "Control #")
        Me.Dbcompra.Columns.Add(4, "ID")
        Me.Dbcompra.Columns.Add(5, "Proveedor")
        Me.Dbcompra.Columns.Add(6, IDpais.ToString)
        Me.Dbcompra.Columns.Add(7, "Vencimiento")
        Me.Dbcompra.Columns.Add(8, "Descripción")
        Me.Dbcompra.Columns.Add(9, "Base Imp. 1")
        Me.Dbcompra.Columns.Add(10, IVApais.ToString)
        Me.Dbcompra.Columns.Add(11, "Base Imp. 2")
        Me.Dbcompra.Columns.Add(12, IVApais.ToString)
        Me.Dbcompra.Columns.Add(13, "Base Imp. 3")
        Me.Dbcompra.Columns.Add(14, IVApais.ToString)
        Me.Dbcompra.Columns.Add(15, DevTaxNameSTR(0))
        Me.Dbcompra.Columns.Add(16, "Total Gasto")
        Me.Dbcompra.Columns.Add(17, "Tipo")
        Me.Dbcompra.Columns.Add(18, "Fiscal")
        Me.Dbcompra.Columns.Add(19, "Usuario")
        Me.Dbcompra.Columns.Add(20, "Equipo")
        Me.Dbcompra.Columns.Add(21, "Fecha Aplica")
        Me.Dbcompra.Columns.Add(22, "Fact. Afec")
        Me.Dbcompra.Columns.Add(23, "Tipo Doc")
        Me.Dbcompra.Columns.Add(24, "Tipo Acc")
        Me.Dbcompra.Columns.Add(25, "Tipo Cuenta")
        Me.Dbcompra.Columns.Add(26, "Base Imp. 4")
        Me.Dbcompra.Columns.Add(27, IVApais.ToString())
        Me.Dbcompra.Columns.Add(28, "Valor Tax 1")
        Me.Dbcompra.Columns.Add(29, "Valor Tax 2")
        Me.Dbcompra.Columns.Add(30, "Valor Tax 3")
        Me.Dbcompra.Columns.Add(31, "Valor Tax 4")
        Me.Dbcompra.Columns.Add(32, "Pagado " & Mone.ToString)
        Me.Dbcompra.Columns.Add(33, "Moneda")
        Me.Dbcompra.Columns.Add(34, "Cambio " & Mone.ToString)
        Me.Dbcompra.Columns.Add(35, "Deducible")
        Me.Dbcompra.Columns.Add(36, "Vinculo Doc")
        Me.Dbcompra.Columns.Add(37, "Deuda define")
        Me.Dbcompra.Columns.Add(38, DevTaxNameSTR(5))
        Me.Dbcompra.Columns.Add(39, Me.Label44.Text)
        Me.Dbcompra.Columns.Add(40, "Total " & Monex1.ToString)
        Me.Dbcompra.Columns.Add(41, "ID Pagos")
        ' Hidden columns still carry values: LAccion1 checks the tax values in 28 to 31 even
        ' though the user cannot see them.
        Me.Dbcompra.Columns(36).Visible = False
        Me.Dbcompra.Columns(37).Visible = False
        Me.Dbcompra.Columns(28).Visible = False
        Me.Dbcompra.Columns(29).Visible = False
        Me.Dbcompra.Columns(30).Visible = False
        Me.Dbcompra.Columns(31).Visible = False
        Me.Dbcompra.Columns(32).Visible = False
        Me.Dbcompra.Columns(27).Visible = False
        Me.Dbcompra.Columns(26).Visible = False
        Me.Dbcompra.Columns(25).Visible = False
        Me.Dbcompra.Columns(24).Visible = False
        Me.Dbcompra.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
        Me.Dbcompra.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Dbcompra.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Dbcompra.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Dbcompra.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Dbcompra.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Dbcompra.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Dbcompra.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Dbcompra.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Dbcompra.Columns(26).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Dbcompra.Columns(27).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Dbcompra.Columns(32).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Dbcompra.Columns(34).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Dbcompra.Columns(40).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Dbcompra.Columns(0).Width = 100
        Me.Dbcompra.Columns(1).Width = 80
        Me.Dbcompra.Columns(2).Width = 80
        Me.Dbcompra.Columns(3).Width = 80
        Me.Dbcompra.Columns(4).Width = 40
        Me.Dbcompra.Columns(5).Width = 200
        Me.Dbcompra.Columns(6).Width = 80
        Me.Dbcompra.Columns(7).Width = 70
        Me.Dbcompra.Columns(8).Width = 200
        ' Only the display format of column 1 changes here; the cell text itself comes from
        ' FechaFormatedCustomFromYMD.
        If EF_fechas("28/01/2013") Then
            Me.Dbcompra.Columns(1).DefaultCellStyle.Format = "MM/dd/yyyy"
        Else
            Me.Dbcompra.Columns(1).DefaultCellStyle.Format = "dd/MM/yyyy"
        End If
        Dim simone5 As String
        Dim statusFiltro As String = Nothing
        ' These implicit String-to-Date conversions use the current culture and run before the Try
        ' block, so an unparsable date string throws straight to the caller.
        Dim fecha1F As Date = fecha1
        Dim fecha2F As Date = fecha2
        ' Month options widen the window to whole months: the lower bound is day 01 of fecha1's
        ' month, and the upper bound is fecha2's date passed through Fin_del_Mes. For example,
        ' fecha1 on day 15 of month 03 gives a lower bound of 01/03 of that year.
        If MyOpcion1 = "MES ACTUAL" Or MyOpcion1 = "MES ANTERIOR" Or MyOpcion1 = "MES" Then
            Dim fecha1Uno As String = "01/" & Format(fecha1F.Month, "00") & "/" & fecha1F.Year
            Dim fecha1Dos As String = Fin_del_Mes(Format(fecha2F.Day, "00") & "/" & Format(fecha2F.Month, "00") & "/" & fecha2F.Year)
            simone5 = "gfechaa BETWEEN '" & FechaFormatedYMD(fecha1Uno) & "' and '" & FechaFormatedYMD(fecha1Dos) & "'"
        ElseIf MyOpcion1 = "AÑO ACTUAL" Or MyOpcion1 = "AÑO ANTERIOR" Then
            ' Year options run from 01/01 of fecha1's year to the Fin_del_Mes result for 01/12 of
            ' fecha2's year. The two years differ only if the caller passes dates from different
            ' years.
            Dim fecha1Uno As String = "01/01/" & fecha1F.Year
            Dim fecha1Dos As String = Fin_del_Mes("01/12/" & fecha2F.Year)
            simone5 = "gfechaa BETWEEN '" & FechaFormatedYMD(fecha1Uno) & "' and '" & FechaFormatedYMD(fecha1Dos) & "'"
        ElseIf MyOpcion1 = "POR RANGO" Then
            simone5 = "gfechaa BETWEEN '" & FechaFormatedYMD(fecha1) & "' and '" & FechaFormatedYMD(fecha2) & "'"
        Else
            ' Any unrecognized option matches a single day. Note that filtering is on gfechaa
            ' while ordering below is on gfecha.
            simone5 = "gfechaa='" & FechaFormatedYMD(fecha1) & "'"
        End If
        ' Label text other than these two values adds no gfiscal condition, so both kinds of
        ' record are listed.
        If Me.lblpordonde.Text = "Fiscales" Then
            simone5 = simone5 & " and gfiscal =1"
        ElseIf Me.lblpordonde.Text = "No fiscales" Then
            simone5 = simone5 & " and gfiscal =0"
        End If

        ' The values 1 and 0 match LoDevConditionINT, which maps "Contado" to 0 and everything
        ' else to 1.
        If Me.lblContadoCredito.Text = "Crédito" Then
            simone5 = simone5 & " and gtipo=1"
        ElseIf Me.lblContadoCredito.Text = "Contado" Then
            simone5 = simone5 & " and gtipo=0"
        End If

        If Me.cmbtiposall.Text = "0 - Todos" Or Me.cmbtiposall.Text = "" Then
        Else
            statusFiltro = Microsoft.VisualBasic.Left(Me.cmbtiposall.Text, 15)
            simone5 = simone5 & " and gstatus=@gstatus"
        End If

        tl1.Text = ""
        pb1.Value = 0

        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Exit Function
        End If
        MyData = New DataTable

        MyCommand.Connection = CoN
        Dim row As Integer
        pb1.Value = 0

        MyCommand.CommandText = "select * from lista_gastos where " & simone5 & " order by gfecha Desc;"
        ' MyCommand is shared form state, so a @gstatus left from an earlier call would otherwise
        ' stay attached to a query that has no such placeholder.
        MyCommand.Parameters.Clear()
        If statusFiltro IsNot Nothing Then
            MyCommand.Parameters.Add(New MySqlParameter("@gstatus", statusFiltro))
        End If
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dbcompra.Rows.Clear()
            ' The loop sets Value to row, which reaches at most Count - 1 and stays inside
            ' Maximum; Value is reset to 0 afterwards.
            Me.pb1.Maximum = MyData.Rows.Count
            If MyData.Rows.Count > 0 Then
                For row = 0 To MyData.Rows.Count - 1
                    ' Val turns a blank or non-numeric gmoneda into 0 before the currency name
                    ' lookup.
                    Dim Simonex1 As String = DevMonedaSTR(CInt(Val(MyData.Rows(row).Item("gmoneda").ToString)))
                    Dim SimoneR As Double = CDbl(MyData.Rows(row).Item("gbtotal").ToString)
                    Dim Simone1 As String = My_Formati(MyData.Rows(row).Item("gtasacambio").ToString, DecTot, 1)
                    Dim Simone2 As Double = 0
                    Dim Simone8 As Integer = Val(MyData.Rows(row).Item("bpagoscode").ToString)
                    ' Column 40 gets a converted total only for a foreign-currency row with a
                    ' positive rate. Rows in the local currency Mone, or with a zero rate, keep 0.
                    If Simonex1 <> Mone.ToString And CDbl(Simone1) > 0 Then
                        Simone2 = PriceInDifMoneyDownS(SimoneR, Simone1)
                    End If
                    ' Array order must match columns 0 to 41 exactly. For example, gnota lands in
                    ' column 24 "Tipo Acc", gstatus in 25, g_flete2 in 35 and bpagoscode in 41.
                    Dbcompra.Rows.Add(New Object() {
                        MyData.Rows(row).Item("gref").ToString,
                        FechaFormatedCustomFromYMD(MyData.Rows(row).Item("gfecha").ToString),
                        MyData.Rows(row).Item("gnumerof").ToString,
                        MyData.Rows(row).Item("gncontrol").ToString,
                        MyData.Rows(row).Item("gidprov").ToString,
                        MyData.Rows(row).Item("gprovnombre").ToString,
                        MyData.Rows(row).Item("gprovrif").ToString,
                        FechaFormatedCustomFromYMD(MyData.Rows(row).Item("gfechavence").ToString),
                        MyData.Rows(row).Item("gdescribe").ToString,
                        My_Formati(MyData.Rows(row).Item("gb1").ToString, DecTot, 1),
                        My_Formati(MyData.Rows(row).Item("gbiva1").ToString, DecTot, 1),
                        My_Formati(MyData.Rows(row).Item("gb2").ToString, DecTot, 1),
                        My_Formati(MyData.Rows(row).Item("gbiva2").ToString, DecTot, 1),
                        My_Formati(MyData.Rows(row).Item("gb3").ToString, DecTot, 1),
                        My_Formati(MyData.Rows(row).Item("gbiva3").ToString, DecTot, 1),
                        My_Formati(MyData.Rows(row).Item("gbex").ToString, DecTot, 1),
                        My_Formati(SimoneR, DecTot, 1),
                        MyData.Rows(row).Item("gtipo").ToString,
                        MyData.Rows(row).Item("gfiscal").ToString,
                        MyData.Rows(row).Item("gusuario").ToString,
                        MyData.Rows(row).Item("gequipo").ToString,
                        FechaFormatedCustomFromYMD(MyData.Rows(row).Item("gfechaa").ToString),
                        MyData.Rows(row).Item("gnafect").ToString,
                        MyData.Rows(row).Item("gintro").ToString,
                        Val(MyData.Rows(row).Item("gnota").ToString),
                        MyData.Rows(row).Item("gstatus").ToString,
                        My_Formati(MyData.Rows(row).Item("gb4").ToString, DecTot, 1),
                        My_Formati(MyData.Rows(row).Item("gbiva4").ToString, DecTot, 1),
                        My_Formati(MyData.Rows(row).Item("gvaliv1").ToString, DecTot, 1),
                        My_Formati(MyData.Rows(row).Item("gvaliv2").ToString, DecTot, 1),
                        My_Formati(MyData.Rows(row).Item("gvaliv3").ToString, DecTot, 1),
                        My_Formati(MyData.Rows(row).Item("gvaliv4").ToString, DecTot, 1),
                        My_Formati(MyData.Rows(row).Item("gpagado").ToString, DecTot, 1),
                        Simonex1,
                        Simone1,
                        Val(MyData.Rows(row).Item("g_flete2").ToString),
                        MyData.Rows(row).Item("gnumerovinculo").ToString,
                        Val(MyData.Rows(row).Item("gdefine").ToString),
                        My_Formati(MyData.Rows(row).Item("gpercibido").ToString, DecTot, 1),
                        My_Formati(MyData.Rows(row).Item("gigtf").ToString, DecTot, 1),
                        My_Formati(Simone2, DecTot, 1),
                     Simone8
                        })


                    ' The row just added is the last row. Its column 24 value (from gnota) picks
                    ' the color: 1 is coral, 2 is light blue, and anything else is white smoke.
                    ' Historico_Suma also leaves rows with value 1 out of its totals.
                    If Val(Dbcompra.Item(24, Dbcompra.RowCount - 1).Value) = 1 Then
                        ColorearUnaLinea(Dbcompra, Dbcompra.RowCount - 1, Color.LightCoral)
                    ElseIf Val(Dbcompra.Item(24, Dbcompra.RowCount - 1).Value) = 2 Then
                        ColorearUnaLinea(Dbcompra, Dbcompra.RowCount - 1, Color.LightBlue)
                    Else
                        ColorearUnaLinea(Dbcompra, Dbcompra.RowCount - 1, Color.WhiteSmoke)
                    End If
                    pb1.Value = row
                Next row
                pb1.Value = 0
            End If
            ' The connection is closed before totaling because Historico_Suma reads only the grid,
            ' not the database.
            CN_Close(CoN)

            Historico_Suma()
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            ' Only errors whose message starts with "Unknown column" are shown; the dialog title
            ' carries the message text from its 16th character on. Every error path returns False,
            ' and other errors are silent.
            If Microsoft.VisualBasic.Left(ex.Message, 14) = "Unknown column" Then
                MsgBox("¡Existe un problema con la estructura de tabla Reportes, Se intentara realizar un soporte de Reparación!", MsgBoxStyle.Exclamation, "Error en Tabla (" & Mid(ex.Message, 16) & ")")
                Return False
            Else
                CN_Close(CoN)
                Return False
            End If
        End Try
    End Function

    ''' <summary>
    ''' Maps display text to a stored code. Any unrecognized text, including "Forma Libre", returns
    ''' 0.
    ''' </summary>
    Public Function DevolverCaracteristicasINT(ByVal alol As String) As Int16
        If alol = "Documento Manual" Then
            Return 2
        ElseIf alol = "Maquina Fiscal" Then
            Return 1
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' The inverse of DevolverCaracteristicasINT. 0 and any value other than 1 or 2 give "Forma
    ''' Libre", so a round trip from text to code and back returns the same text.
    ''' </summary>
    Public Function DevolverCaracteristicasSTR(ByVal alol As Int16) As String
        If alol = 1 Then
            Return "Maquina Fiscal"
        ElseIf alol = 2 Then
            Return "Documento Manual"
        Else
            Return "Forma Libre"
        End If
    End Function

    ''' <summary>
    ''' Any text other than exactly "Contado", including an empty string, is treated as credit (1).
    ''' </summary>
    Public Function LoDevConditionINT(ByVal alu1 As String) As Integer
        If alu1 = "Contado" Then
            Return 0
        Else
            Return 1
        End If
    End Function
    Public Function LoDevConditionSTR(ByVal alu1 As Integer) As String
        If alu1 = 0 Then
            Return "Contado"
        Else
            Return "Crédito"
        End If
    End Function

    ''' <summary>
    ''' Totals the Dbcompra grid, skipping rows whose column 24 is 1. Total1 sums column 16. Total2
    ''' sums converted amounts from foreign-currency rows only. The Tag holds the average of column
    ''' 34 rates over the counted rows, for example rates 10 and 0 give 5. With no counted rows, the
    ''' average is 0 rather than a division by zero.
    ''' </summary>
    Private Sub Historico_Suma()
        Dim ni1 As Short
        Dim Total1, Total2, Contados As Double
        Dim ml0 As String
        Dim ncount As Integer = 0
        For ni1 = 0 To Dbcompra.Rows.Count - 1
            Dim Tot1 As Double = 0
            Dim Tot2 As Double = 0
            ' A non-numeric total cell counts as 0 but the row is still included in ncount.
            If IsNumeric(Dbcompra.Item(16, ni1).Value) Then
                Tot1 = Dbcompra.Item(16, ni1).Value
            End If
            If Val(Dbcompra.Item(24, ni1).Value) = 1 Then
            Else
                Total1 = Total1 + (Tot1)
                ncount = ncount + 1
                ml0 = Dbcompra.Item(33, ni1).Value
                ' The rate text is reformatted and then implicitly converted to Double, so it must
                ' parse under the current culture.
                Dim Cambio1 As Double = My_Formati(Dbcompra.Item(34, ni1).Value, DecTot, 1)
                ' Local-currency rows add 0 to Total2, yet their rate still enters Contados and
                ' lowers the average.
                If ml0 <> Mone.ToString Then
                    Tot2 = PriceInDifMoneyDownS(Tot1, Cambio1)
                End If
                Total2 = Total2 + Tot2
                Contados = Contados + Cambio1
            End If

        Next ni1
        LblTotalMoneda1.Text = My_Formati(Total1, DecTot, 1)
        LblTotalMoneda2.Text = My_Formati(Total2, DecTot, 1)
        LblTotalMoneda2.Tag = My_Formati(If(ncount > 0, Contados / ncount, 0), DecTot, 1)
        ' The item count shows every grid row, including the ones left out of the totals above.
        Me.lblitemsall.Text = Dbcompra.RowCount
    End Sub

    ''' <summary>
    ''' Fills the same total labels from the DBPrepara grid. Only rows with a non-empty column 0 are
    ''' counted. It sums columns 7 and 8 and averages column 9 over the counted rows. Non-numeric
    ''' cells add nothing but their row still counts, and the item label shows the counted rows
    ''' rather than every grid row.
    ''' </summary>
    Private Sub HistoricoB_Suma()
        Dim ni1 As Short
        Dim Total1, Total2, Contados As Double

        Dim ncount As Integer = 0
        For ni1 = 0 To Me.DBPrepara.Rows.Count - 1
            If Me.DBPrepara.Item(0, ni1).Value <> "" Then
                ncount = ncount + 1
                If IsNumeric(Me.DBPrepara.Item(7, ni1).Value) Then
                    Total1 = Total1 + (CDbl(Me.DBPrepara.Item(7, ni1).Value))
                End If

                If IsNumeric(Me.DBPrepara.Item(8, ni1).Value) Then
                    Total2 = Total2 + (CDbl(Me.DBPrepara.Item(8, ni1).Value))
                End If

                If IsNumeric(Me.DBPrepara.Item(9, ni1).Value) Then
                    Contados = Contados + (CDbl(Me.DBPrepara.Item(9, ni1).Value))
                End If
            End If
        Next ni1
        LblTotalMoneda1.Text = My_Formati(Total1, DecTot, 1)
        LblTotalMoneda2.Text = My_Formati(Total2, DecTot, 1)
        LblTotalMoneda2.Tag = My_Formati(If(ncount > 0, Contados / ncount, 0), DecTot, 1)
        Me.lblitemsall.Text = ncount
    End Sub

    ''' <summary>
    ''' Opens the supplier form modally with lblaccion set to 4. If that throws, the form is closed
    ''' and disposed and the same steps are tried once more; a second failure is not caught.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Try
            Me.txtnumfac.Focus()
            proveedor.lblaccion.Text = 4
            proveedor.ShowDialog()
        Catch ex As Exception
            proveedor.Close()
            proveedor.Dispose()
            Me.txtnumfac.Focus()
            proveedor.lblaccion.Text = 4
            proveedor.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Keeps Slrow pointing at the current row, because LAccion1 reads Slrow rather than the grid's
    ''' selection.
    ''' </summary>
    Private Sub dbcompra_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Dbcompra.CellEnter
        Slrow = Dbcompra.CurrentRow.Index
    End Sub

    ''' <summary>
    ''' The empty-grid guard prevents reading CurrentRow when there are no rows.
    ''' </summary>
    Private Sub dbcompra_Click(sender As Object, e As EventArgs) Handles Dbcompra.Click
        If Dbcompra.Rows.Count = 0 Then Exit Sub
        Slrow = Dbcompra.CurrentRow.Index
    End Sub

    ''' <summary>
    ''' Opens the row last recorded in Slrow by the cell-enter and click handlers.
    ''' </summary>
    Private Sub dbcompra_DoubleClick(sender As Object, e As EventArgs) Handles Dbcompra.DoubleClick
        If Dbcompra.Rows.Count = 0 Then Exit Sub
        LAccion1()
    End Sub

    ''' <summary>
    ''' Refuses to open a record while btnfin is enabled. It then requires numeric tax values in
    ''' hidden columns 28 to 31, and jumps to label 1 to explain that historical rates are missing
    ''' when any of them is not numeric.
    ''' </summary>
    Private Sub LAccion1()
        If btnfin.Enabled Then
            MsgBox("¡Se esta ejecutando una compra en este momento!", MsgBoxStyle.Exclamation, "Compras")
            Exit Sub
        End If

        If Not IsNumeric(Me.Dbcompra.Item(28, Slrow).Value) Then GoTo 1
        If Not IsNumeric(Me.Dbcompra.Item(29, Slrow).Value) Then GoTo 1
        If Not IsNumeric(Me.Dbcompra.Item(30, Slrow).Value) Then GoTo 1
        If Not IsNumeric(Me.Dbcompra.Item(31, Slrow).Value) Then GoTo 1

        ' Val turns a non-numeric reference into 0, which MontarCompraVisual rejects.
        If Not MontarCompraVisual(Val(Dbcompra.Item(0, Slrow).Value)) Then Exit Sub

        Exit Sub
1:
        MsgBox("¡No se puede encontrar el valor de Impuesto " & IVApais.ToString & "!" & vbCrLf &
               "Ingrese en el libro de ventas y compras de este mes y ejecute la sentencia de actualización de tasas de impuestos", 48, "Tasas históricas de " & IVApais.ToString & " No definidas")
    End Sub


    ''' <summary>
    ''' Returns False for a zero reference without calling RellenarGasto; otherwise the result is
    ''' whatever RellenarGasto reports. CDbl throws if the text is not numeric.
    ''' </summary>
    Public Function MontarCompraVisual(ncodelin As String) As Boolean
        If CDbl(ncodelin) = 0 Then Return False
        If Not RellenarGasto(ncodelin) Then Return False
        Return True
    End Function

End Class
