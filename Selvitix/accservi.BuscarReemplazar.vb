' Lets the user load services from the Servicios table into the dbchargue grid by a chosen filter,
' tick the rows to apply, and then bulk-edit, print or export them. A menu item stores a mode name
' in lblavise.Text. Linkdeacciones reads that text to pick a filter code for BuscalosTodos, which
' fills the grid with every row ticked. Reemplazalos, Descuentalos, Comisionalos and Impuestalos
' then change only the ticked grid cells and return how many rows they touched. Rows and edits
' address cells by column index, so everything depends on the 25-column layout built by
' LocalColumns.
Partial Public Class accservi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the 25-column layout once; a column count above one means it already exists, so later
    ''' calls return at once. BuscalosTodos adds rows as 25-value arrays in this order, and the edit
    ''' functions write to columns 4, 21 and 22 by number, so inserting or moving a column here
    ''' shifts all of them.
    ''' </summary>
    Friend Sub LocalColumns()
        If dbchargue.ColumnCount > 1 Then Exit Sub
        dbchargue.Columns.Clear()
        Dim celc As New DataGridViewCheckBoxColumn
        celc.Name = "0"
        celc.HeaderText = "Aplicar"
        dbchargue.Columns.Add(celc)
        dbchargue.Columns.Add(1, "Codigo")
        dbchargue.Columns.Add(2, "Detalle")
        dbchargue.Columns.Add(3, "Moneda")
        ' The header comes from IVApais, so this tax column shows that name; Impuestalos writes
        ' into this column by its index 4.
        dbchargue.Columns.Add(4, IVApais.ToString)
        dbchargue.Columns.Add(5, "Costo Factura")
        dbchargue.Columns.Add(6, "% Direc.")
        dbchargue.Columns.Add(7, "% Indir.")
        dbchargue.Columns.Add(8, "Costo Full")
        dbchargue.Columns.Add(9, "Precio 1")
        dbchargue.Columns.Add(10, "% Ganancia")
        dbchargue.Columns.Add(11, "Precio 2")
        dbchargue.Columns.Add(12, "% Ganancia")
        dbchargue.Columns.Add(13, "Precio 3")
        dbchargue.Columns.Add(14, "% Ganancia")
        dbchargue.Columns.Add(15, "Precio 4")
        dbchargue.Columns.Add(16, "% Ganancia")
        dbchargue.Columns.Add(17, "Precio 5")
        dbchargue.Columns.Add(18, "% Ganancia")
        dbchargue.Columns.Add(19, "Tipo")
        dbchargue.Columns.Add(20, "Unidad")
        dbchargue.Columns.Add(21, "% Dcto.")
        dbchargue.Columns.Add(22, "% Comi.")
        dbchargue.Columns.Add(23, "Qty Empaque")
        dbchargue.Columns.Add(24, "Ext. Agotada")
        dbchargue.Columns(0).Width = 50 'chk
        dbchargue.Columns(2).Width = 200 'Detalle
        dbchargue.Columns(3).Width = 40
        dbchargue.Columns(4).Width = 40
        dbchargue.Columns(6).Width = 50 'direc
        dbchargue.Columns(7).Width = 50 'indi
        ' Columns 5 to 18 hold costs, percentages and prices, so they are right-aligned like
        ' numbers.
        dbchargue.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbchargue.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbchargue.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbchargue.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbchargue.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbchargue.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbchargue.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbchargue.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbchargue.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbchargue.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbchargue.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbchargue.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbchargue.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbchargue.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    Private Sub Tlexport_Click(sender As Object, e As EventArgs) Handles tlexport.Click
        If dbchargue.Rows.Count = 0 Then Exit Sub
        ' A True TipTon blocks export here, as it also blocks printing.
        If TipTon Then Exit Sub
        Dim exprep As New SaveFileDialog With {.Title = "Exportar Listado de Servicios Clasificados", .Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"}
        Try
            If exprep.ShowDialog = DialogResult.OK Then
                ' The grid is written tab-separated whichever extension the user picks, and the
                ' report title is built from the current mode in lblavise.
                If ExportarReporteS(dbchargue, "Listado de Servicios Clasificados en/por " & lblavise.Text,
                                 exprep.FileName, "", vbTab, False) Then MsgBox("¡Reporte Exportado Satisfactoriamente!", vbInformation, "Reporte Satisfactorio") Else MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, exprep.Title)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Tlprint_Click(sender As Object, e As EventArgs) Handles tlprint.Click
        If dbchargue.Rows.Count = 0 Then Exit Sub
        If TipTon Then Exit Sub
        ' Layout 0 is the only one imprimirtodos handles.
        imprimirtodos(0, True)
    End Sub


    ''' <summary>
    ''' Prints the grid through OpcionPrint.MadeReportPrinted; any value of i other than 0 prints
    ''' nothing. The arrays below run in parallel, with one entry per printed column.
    ''' </summary>
    Public Sub imprimirtodos(i As Short, iNorma As Boolean)
        Dim Impr As New OpcionPrint
        Select Case i
            Case 0
                ' Picks eleven grid columns: code, detail, currency, tax, invoice cost, full cost
                ' and prices 1 to 5. The percentage columns and the trailing columns are left out.
                Dim wax() As Integer = {1, 2, 3, 4, 5, 8, 9, 11, 13, 15, 17}
                Dim wid() As Integer = {70, 200, 50, 50, 100, 100, 100, 100, 100, 100, 100}
                ' widc is wid shifted one place right with a leading 0. widf marks with 1 the
                ' seven entries from invoice cost onward, which are the numeric columns.
                Dim widc() As Integer = {0, 70, 200, 50, 50, 100, 100, 100, 100, 100, 100}
                Dim widf() As Integer = {0, 0, 0, 0, 1, 1, 1, 1, 1, 1, 1}
                Dim asum() As String = {"", "", "", "", "", "", "", "", "", "", ""}
                Dim widt() As Integer = {70, 200, 50, 50, 100, 100, 100, 100, 100, 100, 100}
                ' RowCount - 1 is passed, which is the index of the last grid row.
                Impr.MadeReportPrinted(iNorma, dbchargue, dbchargue.RowCount - 1, lblavise.Text, "", 6, 7, True, wax, wid, widc, widf, asum, widt, 0, True)
        End Select
    End Sub

    ''' <summary>
    ''' Each filter menu item stores a mode name in lblavise.Text, and Linkdeacciones compares that
    ''' exact text to choose the query. The strings here and there must match letter for letter.
    ''' </summary>
    Private Sub DepartamentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DepartamentoToolStripMenuItem.Click
        lblavise.Text = "Departamento"
        limpiarLocal()
        ' Removes results from the previous search, so the grid stays empty until Enter runs the
        ' new mode.
        dbchargue.Rows.Clear()
        txtfilt1.ReadOnly = False
        txtfilt1.Text = ""
        lblaa1.Text = "Abc123.."
        lblaa1.Text = "Escriba el Departamento y pulse Enter"
        txtfilt1.Focus()
    End Sub

    Private Sub MarcaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarcaToolStripMenuItem.Click
        ' The mode name Extras maps to filter code 4, which matches on sextras.
        lblavise.Text = "Extras"
        limpiarLocal()
        dbchargue.Rows.Clear()
        txtfilt1.ReadOnly = False
        txtfilt1.Text = ""
        lblaa1.Text = "Abc123.."
        lblaa1.Text = "Escriba la palabra y pulse Enter"
        txtfilt1.Focus()
    End Sub

    Private Sub QueContengaLaPalabraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QueContengaLaPalabraToolStripMenuItem.Click
        lblavise.Text = "Que Contenga..."
        limpiarLocal()
        dbchargue.Rows.Clear()
        txtfilt1.ReadOnly = False
        txtfilt1.Text = ""
        lblaa1.Text = "Abc123.."
        lblaa1.Text = "Escriba la palabra y pulse Enter"
        txtfilt1.Focus()
    End Sub
    ''' <summary>
    ''' Runs the search for lacc under the current mode and sets the action labels and tlopccion
    ''' from the result. It returns True only when at least one service was found.
    ''' </summary>
    Friend Function Linkdeacciones(lacc As String) As Boolean
        ' The controls are reset before any check, so an empty lacc still leaves them disabled and
        ' the labels waiting.
        Me.tlcheck.Enabled = False
        Me.lblacciones.Text = "¡Ninguna acción ha sido definida aun!"
        Me.tlopccion.Enabled = False
        Me.lblwhat.Text = "Esperando..."
        Dim Res As Boolean = False
        If lacc = "" Then Return False
        If lblavise.Text = "Departamento" Then
            Dim exi As Integer = BuscalosTodos(lacc, 1)
            If exi > 0 Then
                Me.lblwhat.Text = "Encontrados " & exi & " Servicios con el criterio"
                Res = True
            End If
        ElseIf lblavise.Text = "Que Contenga..." Then
            Dim exi As Integer = BuscalosTodos(lacc, 2)
            If exi > 0 Then
                Me.lblwhat.Text = "Encontrados " & exi & " Servicios con el criterio"
                Res = True
            End If
        ElseIf lblavise.Text = "Extras" Then
            Dim exi As Integer = BuscalosTodos(lacc, 4)
            If exi > 0 Then
                Me.lblwhat.Text = "Encontrados " & exi & " Servicios con el criterio"
                Res = True
            End If
        ElseIf lblavise.Text = "Garantía" Then
            Dim exi As Integer = BuscalosTodos(lacc, 3)
            If exi > 0 Then
                Me.lblwhat.Text = "Encontrados " & exi & " Servicios con el criterio"
                Res = True
            End If
        Else
            ' Any mode text not matched above loads every service: code 5 adds no WHERE clause, so
            ' lacc plays no part.
            Dim exi As Integer = BuscalosTodos("Todos", 5)
            If exi > 0 Then
                Me.lblwhat.Text = "Encontrados " & exi & " Servicios con el criterio"
                Res = True
            End If
        End If
        If Res Then
            Me.lblacciones.Text = "Preparando Listado por " & lblavise.Text & " con Criterio " & lacc & "..."
            Me.tlopccion.Enabled = True
            Return True
        Else
            Me.lblacciones.Text = "¡Ninguna acción ha sido definida aun!"
            Me.tlopccion.Enabled = False
            Me.lblwhat.Text = "Esperando..."
            Return False
        End If
    End Function
    Private Function BuscalosTodos(ByVal bfind As String, todos As Integer) As Integer
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return 0
        MyData = New DataTable()
        MyCommand.Connection = CoN
        Dim sSQL As String = "select scode,sdescribe, scosto, sventa1, sporc1, sventa2, sporc2, sventa3, sporc3, sventa4, sporc4,siva,scostoreal,sgastos,sdesc1,semptychk,smoneydif,smedida,scomision,sdescuenta FROM Servicios"
        If todos = 1 Then
            MyCommand.CommandText = sSQL & " where sdepartamento like @bfind order by sdescribe asc;"
        ElseIf todos = 2 Then
            MyCommand.CommandText = sSQL & " where sdescribe like @bfind order by sdescribe asc;"
        ElseIf todos = 3 Then
            MyCommand.CommandText = sSQL & " where sgarantia like @bfind order by sdescribe asc;"
        ElseIf todos = 4 Then
            MyCommand.CommandText = sSQL & " where sextras like @bfind order by sdescribe asc;"
        Else
            MyCommand.CommandText = sSQL + ";"
        End If
        MyCommand.Parameters.Clear()
        ' The search text is wrapped in %, so LIKE matches it anywhere: bfind "aceite" becomes
        ' "%aceite%" and matches "Cambio de aceite". With code 5 the parameter is set but the SQL
        ' never refers to it.
        MyCommand.Parameters.AddWithValue("@bfind", "%" & bfind & "%")
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            ' The grid is cleared only after Fill succeeds. If Fill throws, the Catch clears the
            ' grid, shows the error and returns 0.
            dbchargue.Rows.Clear()
            ' The progress bar counts one step per fetched row.
            pb1.Maximum = MyData.Rows.Count
            pb1.Value = 0
            For wi = 0 To MyData.Rows.Count - 1
                ' Each array holds 25 values in LocalColumns order, and column 0 is True so every
                ' loaded service starts ticked. Invoice cost (5) takes scostoreal, while full cost
                ' (8) takes scosto. Precio 5 and its percentage get 0, and columns 23 and 24 get 1
                ' and 0.
                dbchargue.Rows.Add({True, MyData.Rows(wi)("scode").ToString, MyData.Rows(wi)("sdescribe").ToString, DevMonedaSTR(Val(MyData.Rows(wi)("smoneydif").ToString)),
                                   DevTaxNameSTR(Val(MyData.Rows(wi)("siva").ToString)), My_Formati(Reemplazardecimales(MyData.Rows(wi)("scostoreal").ToString), DecTot, 1),
                                   Reemplazardecimales(MyData.Rows(wi)("sgastos").ToString), Reemplazardecimales(MyData.Rows(wi)("sdesc1").ToString),
                                   My_Formati(MyData.Rows(wi)("scosto").ToString, DecTot, 1), My_Formati(MyData.Rows(wi)("sventa1").ToString, DecTot, 1),
                                   Reemplazardecimales(MyData.Rows(wi)("sporc1").ToString), My_Formati(MyData.Rows(wi)("sventa2").ToString, DecTot, 1),
                                   Reemplazardecimales(MyData.Rows(wi)("sporc2").ToString), My_Formati(MyData.Rows(wi)("sventa3").ToString, DecTot, 1),
                                   Reemplazardecimales(MyData.Rows(wi)("sporc3").ToString), My_Formati(MyData.Rows(wi)("sventa4").ToString, DecTot, 1),
                                   Reemplazardecimales(MyData.Rows(wi)("sporc4").ToString), My_Formati(0, DecTot, 1), 0, MyData.Rows(wi)("semptychk").ToString,
                                   MyData.Rows(wi)("smedida").ToString, Reemplazardecimales(MyData.Rows(wi)("sdescuenta").ToString),
                                   Reemplazardecimales(MyData.Rows(wi)("scomision").ToString), 1, 0})
                pb1.Value += 1
            Next wi
            ' The grid was cleared just before the loop, so its row count equals the number of
            ' rows read.
            Me.Refresh() : CN_Close(CoN) : pb1.Value = pb1.Maximum : Return dbchargue.RowCount
        Catch ex As Exception
            CN_Close(CoN)
            dbchargue.Rows.Clear()
            MsgBox("No se pudo consultar los servicios: " & ex.Message, vbCritical, "Error de Consulta")
            Return 0
        Finally
            ' Finally closes the connection on every path, including the returns from Try and
            ' Catch.
            CN_Close(CoN)
        End Try
    End Function
    ''' <summary>
    ''' Replaces ab with cd in the detail column of ticked rows and returns how many rows changed,
    ''' not how many occurrences. Both sides are upper-cased, so matching ignores case and the whole
    ''' detail comes back upper-case. For example, "Cambio de aceite" with ab "aceite" and cd
    ''' "filtro" becomes "CAMBIO DE FILTRO". Rows without ab keep their original text.
    ''' </summary>
    Public Function Reemplazalos(ab As String, ByVal cd As String) As Integer
        Dim res As Integer = 0
        For w = 0 To Me.dbchargue.RowCount - 1
            ' Column 0 is the Aplicar checkbox; only ticked rows are edited, here and in the other
            ' bulk functions.
            If CBool(dbchargue.Item(0, w).Value) Then
                Dim poc As Integer = InStr(CStr(Me.dbchargue.Item(2, w).Value).ToUpper, ab.ToUpper)
                If poc > 0 Then
                    Me.dbchargue.Item(2, w).Value = Replace(CStr(Me.dbchargue.Item(2, w).Value).ToUpper, ab.ToUpper, cd.ToUpper)
                    res += 1
                End If
            End If
        Next w : Return res
    End Function
    ''' <summary>
    ''' Writes the discount ab into column 21 of each ticked row and returns the count of ticked
    ''' rows. The progress bar advances for every row, ticked or not, so it ends full.
    ''' </summary>
    Public Function Descuentalos(ab As Double) As Integer
        Dim res As Integer = 0
        Me.pb1.Maximum = Me.dbchargue.RowCount
        Me.pb1.Value = 0
        For w = 0 To Me.dbchargue.RowCount - 1
            If CBool(dbchargue.Item(0, w).Value) Then
                Me.dbchargue.Item(21, w).Value = ab
                res += 1
            End If
            Me.pb1.Value += 1
        Next w
        Me.pb1.Value = Me.pb1.Maximum
        Return res
    End Function
    ''' <summary>
    ''' Writes the commission ab into column 22 of each ticked row and returns that count. The
    ''' progress bar is handled the same way as in Descuentalos.
    ''' </summary>
    Public Function Comisionalos(ab As Double) As Integer
        Dim res As Integer = 0
        Me.pb1.Maximum = Me.dbchargue.RowCount
        Me.pb1.Value = 0
        For w = 0 To Me.dbchargue.RowCount - 1
            If CBool(dbchargue.Item(0, w).Value) Then
                Me.dbchargue.Item(22, w).Value = ab
                res += 1
            End If
            Me.pb1.Value += 1
        Next w
        Me.pb1.Value = Me.pb1.Maximum
        Return res
    End Function
    ''' <summary>
    ''' Sets the tax column (4) of each ticked row to ab in upper case and returns the count. Unlike
    ''' Descuentalos and Comisionalos, it leaves the progress bar untouched.
    ''' </summary>
    Public Function Impuestalos(ab As String) As Integer
        Dim res As Integer = 0
        For w = 0 To Me.dbchargue.RowCount - 1
            If CBool(dbchargue.Item(0, w).Value) Then
                Me.dbchargue.Item(4, w).Value = ab.ToUpper
                res += 1
            End If
        Next w
        Return res
    End Function
End Class
