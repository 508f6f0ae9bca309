''' <summary>
''' Lets a user enter manual stock counts for the products sold on one day and compare them with
''' recorded stock. SetDatosIniciales fills the grid Dbcaja from that day's sales, then
''' RellenarExistenciasTodas puts each product's stock in column 6. Clicking a row or releasing a
''' key in the grid calls Selecc, which loads the row into the edit box and keeps its index in
''' slrow. TlChange then writes the typed count into column 7 of that row, and SumarTodo refreshes
''' the totals. Saving fills the difference and result columns and writes every row to a
''' pipe-delimited file, while print and export pass the grid to shared report helpers.
''' </summary>
Public Class ContarInventManual
    ''' <summary>
    ''' Index of the grid row last picked by Selecc. TlChange_Click writes the count into this row,
    ''' so with no selection made it targets row 0.
    ''' </summary>
    Private slrow As Integer = 0
    Private Sub ContarInventManual_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Sets the window position to 3, 5 each time the form loads.
        Me.Location = New Point(3, 5)
    End Sub
    ''' <summary>
    ''' Sets the caption and date picker, then loads the grid for nfecha1. The string is converted
    ''' to a date when assigned to Date1.Value, so it must be parseable.
    ''' </summary>
    Friend Sub SetDatosIniciales(ByVal naccion As Byte, ByVal TituloI As String, ByVal nfecha1 As String, ByVal nfecha2 As String)
        Me.Text = TituloI
        Date1.Value = nfecha1
        CargarReporteProdVendidos(nfecha1)
    End Sub
    ''' <summary>
    ''' Rebuilds the grid columns and adds one row per product sold on ndatea. Returns False if the
    ''' connection or query fails. Only code, description, measure and manual count are visible; the
    ''' department, sold, stock, difference and result columns stay hidden but are read when saving
    ''' and printing.
    ''' </summary>
    Private Function CargarReporteProdVendidos(ByVal ndatea As String) As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        Dbcaja.Columns.Clear()
        Dbcaja.Columns.Add(0, "Código")
        Dbcaja.Columns.Add(1, "Descripción")
        Dbcaja.Columns.Add(2, "Departamento")
        Dbcaja.Columns.Add(3, "Sub Departamento")
        Dbcaja.Columns.Add(4, "Medida")
        Dbcaja.Columns.Add(5, "Total Vendido")
        Dbcaja.Columns.Add(6, "Total Existencias")
        Dbcaja.Columns.Add(7, "Conteo. Manual")
        Dbcaja.Columns.Add(8, "Diferencias")
        Dbcaja.Columns.Add(9, "Resultado")
        Dbcaja.Columns(1).Width = 300
        Dbcaja.Columns(2).Visible = False
        Dbcaja.Columns(3).Visible = False
        Dbcaja.Columns(5).Visible = False
        Dbcaja.Columns(6).Visible = False
        Dbcaja.Columns(8).Visible = False
        Dbcaja.Columns(9).Visible = False
        Dbcaja.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbcaja.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbcaja.Rows.Clear()

        Dim Myrow0 As DataRow
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' Because the same parameter is used for both ends of BETWEEN, only rows with exactly that
        ' dv_dateseals value are included. Rows with dv_freenow other than 0, or with dv_cce equal
        ' to 1 or 5, are left out, and quantities are summed per product.
        MyCommand.CommandText = "SELECT dv_code, dv_details, dv_medida, dv_iddeparta, dv_idsupdep, SUM(dv_qty) AS TotalQtySold FROM docventas WHERE dv_dateseals BETWEEN @fechaConteo AND @fechaConteo AND dv_freenow = 0 and dv_cce<>1 and dv_cce<>5 GROUP BY dv_code, dv_details, dv_medida, dv_iddeparta, dv_idsupdep ORDER BY dv_details"
        MyCommand.Parameters.Clear()
        ' The date text is converted by FechaFormatedYMD before binding.
        MyCommand.Parameters.AddWithValue("@fechaConteo", FechaFormatedYMD(ndatea))
        MyAdapter.SelectCommand = MyCommand
        Dim Codigo As String
        Dim nombre As String
        Dim cantidad As Double
        Dim npdeparta, nlinitem, nMedida As Integer
        Dbcaja.Rows.Clear()
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                For Each Myrow0 In MyData.Rows
                    Codigo = Myrow0("dv_code").ToString()
                    nombre = Myrow0("dv_details").ToString()
                    ' CDbl of an empty string throws, so a null sum ends up in the Catch block.
                    cantidad = CDbl(Myrow0("TotalQtySold").ToString())
                    ' Val returns 0 for text that does not start with a number, so missing ids
                    ' become 0 instead of throwing.
                    nMedida = Val(Myrow0("dv_medida").ToString)
                    npdeparta = Val(Myrow0("dv_iddeparta").ToString)
                    nlinitem = Val(Myrow0("dv_idsupdep").ToString)
                    ' Stock and difference start at 0 and the count starts empty, and stock is filled
                    ' in afterwards by RellenarExistenciasTodas.
                    Dbcaja.Rows.Add(Codigo, nombre, npdeparta, nlinitem, DevUniMedidaStr(nMedida), cantidad, 0, Nothing, 0, "Sin Contar")
                Next
            End If

            ' The connection is closed before the stock pass runs.
            Call CN_Close(CoN)
            RellenarExistenciasTodas()
            ' When no products were sold, the function ends without a Return and so yields False,
            ' even though the grid has already been cleared and rebuilt.
            If MyData.Rows.Count > 0 Then Return True
        Catch ex As Exception
            MsgBox("Error al cargar reporte: " & ex.Message, MsgBoxStyle.Critical)
            Call CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Walks every grid row and stores the stock that Stock.Get_ExistenceTotal reports for the code
    ''' in column 0 into column 6. It makes one lookup per row.
    ''' </summary>
    Private Function RellenarExistenciasTodas() As Boolean
        Dim CodeProd As String
        Dim nProd As New Stock
        Dim TotalVend, DiffItems As Double
        For xa As Integer = 0 To Dbcaja.RowCount - 1 Step +1
            TotalVend = Dbcaja.Item(5, xa).Value
            CodeProd = Dbcaja.Item(0, xa).Value
            DiffItems = nProd.Get_ExistenceTotal(CodeProd)
            Dbcaja.Item(6, xa).Value = DiffItems
        Next
    End Function
    ''' <summary>
    ''' Alternative loader that lists every product whose pden is not 1, rather than the day's
    ''' sales. Stock is pexiste plus the ten deposit columns and sold is 0. The count column is set
    ''' to 0 instead of left empty, so saving treats every row as counted. Columns 8 and 9 get no
    ''' value.
    ''' </summary>
    Private Function CargarProductosFromInventarios() As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        Dim Myrow0 As DataRow
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "SELECT pcode,pdescribe, pmedida, pdepaid, plinid,  (pexiste + pdeposito1 + pdeposito2 + pdeposito3 + pdeposito4 + pdeposito5 + pdeposito6 + pdeposito7 + pdeposito8 + pdeposito9 + pdeposito10) AS TotalQty 
                            FROM productos where pden<>1"
        MyAdapter.SelectCommand = MyCommand
        Dim Codigo As String
        Dim nombre As String
        Dim cantidad As Double
        Dim npdeparta, nlinitem, nMedida As Integer
        Dbcaja.Rows.Clear()
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                For Each Myrow0 In MyData.Rows
                    Codigo = Myrow0("pcode").ToString()
                    nombre = Myrow0("pdescribe").ToString()
                    cantidad = CDbl(Myrow0("TotalQty").ToString())
                    nMedida = Val(Myrow0("pmedida").ToString)
                    npdeparta = Val(Myrow0("pdepaid").ToString)
                    nlinitem = Val(Myrow0("plinid").ToString)
                    Dbcaja.Rows.Add(Codigo, nombre, npdeparta, nlinitem, DevUniMedidaStr(nMedida), 0, cantidad, 0) 'Agrego elementos
                Next
            End If

            Call CN_Close(CoN)
            ' SumarTodo refreshes the row-count and counted-total labels.
            SumarTodo()
            If MyData.Rows.Count > 0 Then Return True
        Catch ex As Exception
            MsgBox("Error al cargar reporte: " & ex.Message, MsgBoxStyle.Critical)
            Call CN_Close(CoN)
            Return False
        End Try
    End Function

    Private Sub Date1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Date1.KeyPress
        ' Pressing Enter in the date picker triggers saving.
        If e.KeyChar = ChrW(Keys.Enter) Then 'Determinamos si se presiono la tecla enter.
            TlSalvar.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Saving needs rows and a nonzero counted total. Since lblTotalContado is the sum of column 7,
    ''' counts that add up to 0 are treated as nothing counted.
    ''' </summary>
    Private Sub TlSalvar_Click(sender As Object, e As EventArgs) Handles TlSalvar.Click
        If Dbcaja.Rows.Count = 0 Then Exit Sub
        If CDbl(lblTotalContado.Text) = 0 Then
            MsgBox("¡No hay nada contado para almacenar!", MsgBoxStyle.Exclamation, "Datos almacenados")
            Exit Sub
        End If
        If GuardarDatosConteoManual(Date1.Text) Then
            MsgBox("¡Reporte de conteo manual almacenado!", MsgBoxStyle.Information, "Datos almacenados")
        End If
    End Sub
    ''' <summary>
    ''' Fills columns 8 and 9 for every row and writes the whole grid to a file named after the date
    ''' text, replacing any earlier file with that name. Returns True once all lines are written.
    ''' </summary>
    Private Function GuardarDatosConteoManual(ByVal nfechaa As String) As Boolean
        Dim nomarch As String
        Dim XFC As String = nfechaa
        ' Removes separators, spaces, dots and the lowercase letters a, p and m so the date text
        ' can be part of a file name. Any other character stays.
        XFC = XFC.Replace("/", "").Replace(":", "").Replace("-", "").Replace("a", "").Replace("p", "").Replace("m", "").Replace(" ", "").Replace(".", "")
        XFC = XFC.Trim
        ' The path is RutaMain plus EmpFolder plus a Servicios subfolder. The StreamWriter throws
        ' if that folder does not exist.
        nomarch = RutaMain.ToString + EmpFolder + "Servicios\contInvres" & XFC.Trim & ".dat"
        Try
            Using writer As New IO.StreamWriter(nomarch, False, System.Text.Encoding.UTF8)
                For xa As Integer = 0 To Dbcaja.Rows.Count - 1 Step +1
                    Dim Linea As String = ""
                    Dim delimitador As String = "|"
                    'verificamos si algun conteo fue posible cuando hay ventas
                    Dim TotalCantidadVend, ExistenciasTotal, ConteoItem, Malo As Double
                    Dim itemsintProcessed As Boolean = True
                    TotalCantidadVend = Dbcaja.Item(5, xa).Value
                    ExistenciasTotal = Dbcaja.Item(6, xa).Value
                    ConteoItem = 0
                    ' Only a numeric count cell marks the row as counted. Nothing or text leaves
                    ' ConteoItem at 0 and itemsintProcessed True.
                    If IsNumeric(Dbcaja.Item(7, xa).Value) Then
                        ConteoItem = CDbl(Dbcaja.Item(7, xa).Value)
                        itemsintProcessed = False
                    End If
                    ' The difference is recorded stock minus manual count. A positive value is a
                    ' shortage and a negative value is a surplus; for example, stock 10 and count
                    ' 7 give 3, which is "Faltante". A row left uncounted has no difference and is
                    ' "No Contabilizado". Columns 8 and 9 are written back into the grid even though
                    ' they are hidden.
                    Malo = ExistenciasTotal - ConteoItem
                    If itemsintProcessed Then Malo = 0
                    Dbcaja.Item(8, xa).Value = Malo
                    If Malo > 0 Then
                        Dbcaja.Item(9, xa).Value = "Faltante"
                    ElseIf Malo < 0 Then
                        Dbcaja.Item(9, xa).Value = "Sobrante"
                    Else
                        '-- no hay diferencias
                        If itemsintProcessed Then
                            Dbcaja.Item(9, xa).Value = "No Contabilizado"
                        Else
                            Dbcaja.Item(9, xa).Value = "Coincide"
                        End If

                    End If

                    ' Each line holds every column, hidden ones included, with each value followed
                    ' by the delimiter, so every line ends with a pipe. A value that CStr cannot
                    ' convert becomes an empty field instead of stopping the file.
                    For ab As Integer = 0 To Dbcaja.Columns.Count - 1 Step +1
                        Try
                            Linea = Linea & CStr(Dbcaja.Item(ab, xa).Value) & delimitador
                        Catch ex As Exception
                            Linea = Linea & delimitador
                        End Try
                    Next
                    writer.WriteLine(Linea)
                Next
            End Using
            Return True
        Catch ex As Exception
            ' Any write failure shows a message and returns False.
            MsgBox("No se pudo guardar el conteo manual: " & ex.Message, MsgBoxStyle.Critical, "Datos almacenados")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Filters keystrokes by the selected product's measure, which Selecc keeps in
    ''' lblProductoItem.Tag. When the Tag equals the text for measure code 0, only digits, backspace
    ''' and Enter pass. Otherwise a typed dot or comma first goes through Cambiadecimales, and dots
    ''' and commas are also allowed. Setting KeyChar to character 0 swallows the key.
    ''' </summary>
    Private Sub TxtCantidad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCantidad.KeyPress
        If lblProductoItem.Tag = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case Chr(48) To Chr(57), ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        Else
            If e.KeyChar = CChar(".") Or e.KeyChar = CChar(",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            Select Case e.KeyChar
                Case Chr(48) To Chr(57), ChrW(Keys.Back), ChrW(Keys.Enter), CChar(","), CChar(".")
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        End If
        ' Enter applies the count only when TlChange has been enabled by numeric text.
        If e.KeyChar = ChrW(Keys.Enter) Then 'Determinamos si se presiono la tecla enter.
            If TlChange.Enabled = True Then TlChange.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Copies the current grid row into the edit area and stores its index in slrow. CDbl of an
    ''' empty count cell gives 0, so an uncounted row shows 0 in the box.
    ''' </summary>
    Public Sub Selecc()
        If Dbcaja.Rows.Count = 0 Then Exit Sub
        slrow = Dbcaja.CurrentRow.Index()
        lblProductoItem.Text = Dbcaja.Item(1, slrow).Value
        lblProductoItem.Tag = Dbcaja.Item(4, slrow).Value
        TxtCantidad.Text = CDbl(Dbcaja.Item(7, slrow).Value)
    End Sub
    Private Sub Dbcaja_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Dbcaja.KeyUp
        Selecc()
    End Sub
    Private Sub Dbcaja_Click(sender As Object, e As EventArgs) Handles Dbcaja.Click
        Selecc()
    End Sub
    ''' <summary>
    ''' Empties the edit area once a count has been applied.
    ''' </summary>
    Public Sub ClearTodo()
        lblProductoItem.Text = ""
        lblProductoItem.Tag = ""
        TxtCantidad.Text = ""
    End Sub
    ''' <summary>
    ''' Recomputes the footer labels. After the loop, a equals RowCount, so with 12 rows lblitemsall
    ''' shows 12. lblTotalContado gets the sum of the numeric counts in column 7; for example,
    ''' counts 5, empty and 2.5 give 7.5.
    ''' </summary>
    Public Sub SumarTodo()
        Dim a As Integer
        Dim Tot As Double = 0
        Dim TotCant As Double = 0
        Dim DiferenciasT As Double = 0
        For a = 0 To Dbcaja.RowCount - 1 Step +1
            If IsNumeric(Dbcaja.Item(5, a).Value) Then Tot = Tot + CDbl(Dbcaja.Item(5, a).Value)
            If IsNumeric(Dbcaja.Item(7, a).Value) Then DiferenciasT = DiferenciasT + CDbl(Dbcaja.Item(7, a).Value)
        Next
        lblitemsall.Text = a
        lblTotalContado.Text = DiferenciasT
    End Sub
    Public Sub Lockboton()
        TlChange.Enabled = False
    End Sub
    ''' <summary>
    ''' Reacts only while the box has focus, so text set by Selecc or ClearTodo does not enable the
    ''' button. TlChange is enabled only for numeric text when rows exist.
    ''' </summary>
    Private Sub TxtCantidad_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCantidad.TextChanged
        If TxtCantidad.Focused = False Then Exit Sub
        If Dbcaja.Rows.Count = 0 Then
            Lockboton()
        Else
            If IsNumeric(TxtCantidad.Text) = False Then
                Lockboton()
            Else
                TlChange.Enabled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Stores the typed count in the slrow row, then locks the button, clears the edit area,
    ''' refreshes the totals and highlights the row in light yellow.
    ''' </summary>
    Private Sub TlChange_Click(sender As Object, e As EventArgs) Handles TlChange.Click
        If Dbcaja.Rows.Count = 0 Then Exit Sub
        If Not IsNumeric(TxtCantidad.Text) Then
            Exit Sub
        Else

            Dbcaja.Item(7, slrow).Value = CDbl(TxtCantidad.Text)
            Call Lockboton()
            Call ClearTodo()
            Call SumarTodo()
            ColorearUnaLinea(Dbcaja, slrow, Color.LightYellow)
        End If

    End Sub
    Private Sub tlprint_Click(sender As Object, e As EventArgs) Handles tlprint.Click
        If Dbcaja.Rows.Count = 0 Then Exit Sub
        Imprimirtodos(0, True)
    End Sub
    ''' <summary>
    ''' Prints the grid through OpcionPrint. Only i = 0 is handled; any other value prints nothing.
    ''' </summary>
    Public Sub Imprimirtodos(ByVal i As Short, ByVal iNorma As Boolean)
        Dim Columnas() As Integer
        Dim ColumWidth() As Integer
        Dim Alineacion() As Integer
        Dim acomuladora() As Integer
        Dim repetircabeza As Boolean = False
        Dim NomColum() As String
        Dim AncheCol() As Integer
        Dim Reporte As OpcionPrint = New OpcionPrint
        If i = 0 Then
            ReDim Columnas(5) : ReDim ColumWidth(5) : ReDim Alineacion(5) : ReDim acomuladora(5)
            ' By grid index, the printed columns are code, description, measure, sold, stock and
            ' count. The last three are flagged in acomuladora.
            Columnas(0) = 0 : Columnas(1) = 1 : Columnas(2) = 4 : Columnas(3) = 5 : Columnas(4) = 6 : Columnas(5) = 7
            ColumWidth(0) = 100 : ColumWidth(1) = 300 : ColumWidth(2) = 100 : ColumWidth(3) = 100 : ColumWidth(4) = 100 : ColumWidth(5) = 100
            Alineacion(0) = 0 : Alineacion(1) = 100 : Alineacion(2) = 300 : Alineacion(3) = 100 : Alineacion(4) = 100 : Alineacion(5) = 100
            acomuladora(0) = 0 : acomuladora(1) = 0 : acomuladora(2) = 0 : acomuladora(3) = 1 : acomuladora(4) = 1 : acomuladora(5) = 1
            ' The footer row puts Totales under the second column and the counted total from
            ' lblTotalContado under the last.
            NomColum = {"", "Totales", "", "", "", lblTotalContado.Text}
            AncheCol = {100, 100, 300, 100, 100, 100}
            Reporte.MadeReportPrinted(iNorma, Dbcaja, Dbcaja.Rows.Count - 1, LblTitular.Text, "", 7, 8, False, Columnas, ColumWidth, Alineacion, acomuladora, NomColum, AncheCol, 0, True)
        End If
    End Sub

    ''' <summary>
    ''' Exports the grid through ExportarReporteS to a file the user chooses. Any exception from the
    ''' dialog or the export is discarded without a message.
    ''' </summary>
    Private Sub tlexport_Click(sender As Object, e As EventArgs) Handles tlexport.Click
        If Dbcaja.Rows.Count = 0 Then Exit Sub
        Dim dialogo As SaveFileDialog = New SaveFileDialog()
        dialogo.Title = "Exportar todos los gastos"
        dialogo.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If dialogo.ShowDialog() = DialogResult.OK Then
                ' The ";" delimiter is passed for csv and a tab for the text file type.
                If ExportarReporteS(Dbcaja, LblTitular.Text, dialogo.FileName, "", If(dialogo.FilterIndex = 2, vbTab, ";"), False) Then
                    MsgBox("¡archivo Exportado Satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("¡No se pudo exportar el listado!", MsgBoxStyle.Exclamation, "Exportar")
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub
End Class
