' Lists purchase orders or prior receptions from the ordencyr table in a grid, lets the user
' filter them, and hands the chosen number to another form. Preparic sets which record type is
' listed. It must run before the form loads, because the Load handler calls nbuscar, which reads
' that choice and passes 0 or 1 to FindOrdenes as the otipo filter. The filter menus write a mode
' text into lblque, and FindOrdenes picks its SQL condition by matching that exact text. Grid
' clicks and key releases keep slrow on the current row, and Enter or double-click run hacer,
' which uses slrow and the form's Tag to pick the receiving form.
Imports System.Windows.Forms.DataGridView
Imports Selvitix.ModMain
Public Class ListOc
    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Copies the Número column (index 1) of row slrow, converted with Val, into a field on the
    ''' form chosen by Tag, then calls that form's loader with the same number. Tags 11 and 14 both
    ''' fill compraspro but load an order or a reception, 12 goes to OrdenC and 13 to RecepcInven.
    ''' Any other Tag loads nothing, yet the list still closes.
    ''' </summary>
    Private Sub hacer()
        If dbhistoric.Rows.Count = 0 Then Exit Sub
        If Me.Tag = "11" Then
            compraspro.txtnrordene.Text = Val(dbhistoric.Item(1, slrow).Value)
            compraspro.TraerOrdendeCompra(Val(compraspro.txtnrordene.Text))
        ElseIf Me.Tag = "12" Then
            OrdenC.Txtordensita.Text = Val(dbhistoric.Item(1, slrow).Value)
            OrdenC.AbrirOrdensitas(Val(OrdenC.Txtordensita.Text))
        ElseIf Me.Tag = "13" Then
            RecepcInven.lblordencompra.Text = Val(dbhistoric.Item(1, slrow).Value)
            RecepcInven.PrepararOrdenNro(Val(RecepcInven.lblordencompra.Text))
        ElseIf Me.Tag = "14" Then
            compraspro.txtnrordene.Text = Val(dbhistoric.Item(1, slrow).Value)
            compraspro.TraerOrdendeRecepcion(Val(compraspro.txtnrordene.Text))
        End If
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub dbhistoric_Click(sender As Object, e As EventArgs) Handles dbhistoric.Click
        If dbhistoric.Rows.Count = 0 Then Exit Sub
        ' slrow starts at 0, so pressing Enter before any click or key release acts on the first
        ' row.
        slrow = dbhistoric.CurrentRow.Index
    End Sub

    Private Sub dbhistoric_DoubleClick(sender As Object, e As EventArgs) Handles dbhistoric.DoubleClick
        hacer()
    End Sub

    Private Sub dbhistoric_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles dbhistoric.KeyPress
        Dim Caracter As Char = e.KeyChar
        If dbhistoric.Rows.Count = 0 Then Exit Sub
        ' Chr(13) is Enter, and the row used is whatever slrow last recorded on a click or key
        ' release.
        If Caracter = Chr(13) Then
            hacer()
        End If
    End Sub
    ''' <summary>
    ''' Index of the selected grid row, written by the Click and KeyUp handlers and read by hacer.
    ''' </summary>
    Dim slrow As Int32
    Private Sub dbhistoric_KeyUp(sender As Object, e As KeyEventArgs) Handles dbhistoric.KeyUp
        If dbhistoric.Rows.Count = 0 Then Exit Sub
        slrow = dbhistoric.CurrentRow.Index
    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        ' Reuses the Exit menu handler so both controls close and dispose the form the same way.
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ListOc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The menu text and the matching branch in FindOrdenes build the same string from IDpais,
        ' so the two must stay identical for that filter to apply.
        mnuporidprovee.Text = "Por " & IDpais.ToString & " proveedor"
        lblque.Text = "Por Aplicar"
        nbuscar()
    End Sub
    ''' <summary>
    ''' Rebuilds the eight grid columns, queries ordencyr for rows whose otipo equals nkey plus the
    ''' condition chosen by opcbuscas, and fills the grid. Returns True only when at least one row
    ''' came back. It returns False on connection failure, on an empty result or on an exception,
    ''' and the grid is already empty in each of those cases.
    ''' </summary>
    Private Function FindOrdenes(ByVal bfind As String, ByVal opcbuscas As String, ByVal nkey As Int16) As Boolean
        dbhistoric.Rows.Clear()
        dbhistoric.Columns.Clear()
        dbhistoric.Columns.Add(0, "Fecha")
        dbhistoric.Columns.Add(1, "Número")
        dbhistoric.Columns.Add(2, "Proveedor")
        dbhistoric.Columns.Add(3, IDpais.ToString)
        dbhistoric.Columns.Add(4, "ID Prov")
        dbhistoric.Columns.Add(5, "Status")
        dbhistoric.Columns.Add(6, "Moneda")
        dbhistoric.Columns.Add(7, "TipoDoc")
        dbhistoric.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"
        dbhistoric.Columns(0).Width = 100
        dbhistoric.Columns(2).Width = 300
        ' Moneda stays in each row's data but is not shown.
        dbhistoric.Columns(6).Visible = False
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()
        Dim condicion As String = ""
        ' Dots and dashes are stripped from both the input and the stored orifprov so differently
        ' formatted values match: input " J-12.345 " becomes the pattern "J12345%", which matches
        ' a stored "J-12345-6" once it is reduced to "J123456".
        If opcbuscas = "Por " & IDpais.ToString & " proveedor" Then
            bfind = Replace(Trim(bfind), ".", "")
            bfind = Replace(bfind, "-", "")
            condicion = " and replace(replace(orifprov,'-',''),'.','') like @bfind ORDER BY orifprov asc"
            MyCommand.Parameters.AddWithValue("@bfind", bfind & "%")
        ElseIf opcbuscas = "Por fecha" Then
            condicion = " and odate=@bfind ORDER BY odate asc"
            MyCommand.Parameters.AddWithValue("@bfind", FechaFormatedYMD(bfind))
        ElseIf opcbuscas = "Por ID proveedor" Then
            condicion = " and oidprov like @bfind ORDER BY onombreprov asc"
            MyCommand.Parameters.AddWithValue("@bfind", bfind & "%")
        ElseIf opcbuscas = "Por proveedor" Then
            condicion = " and onombreprov like @bfind ORDER BY onombreprov asc"
            MyCommand.Parameters.AddWithValue("@bfind", bfind & "%")
        ElseIf opcbuscas = "Totalmente aplicada" Then
            condicion = " and ostatus=2 order by onombreprov asc"
        ElseIf opcbuscas = "Parcialmente aplicada" Then
            condicion = " and ostatus=3 order by onombreprov asc"
        ElseIf opcbuscas = "Por aplicar" Then
            condicion = " and ostatus=0 order by onombreprov asc"
        End If
        ' nkey is a number concatenated into the SQL, while user text reaches the query only
        ' through the @bfind parameter.
        MyCommand.CommandText = "select otipo,oidlist,odate,oidprov,orifprov,onombreprov,omoneda,ostatus,oidea from ordencyr where otipo=" & nkey & condicion & ";"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim regresar As Boolean = False
            If MyData.Rows.Count > 0 Then
                Dim i As Int32
                dbhistoric.Rows.Clear()
                For i = 0 To MyData.Rows.Count - 1
                    ' ostatus goes into the Status column as a number and also picks the row
                    ' colour: 2 light green, 3 light yellow, 4 light blue, any other value
                    ' uncoloured.
                    Dim nstatus As Int16 = Val(MyData.Rows(i).Item("ostatus").ToString)
                    ' Cell order must match the columns added above. Column 1 (oidlist) is what
                    ' hacer later reads, and column 3 gets orifprov with dashes removed.
                    dbhistoric.Rows.Add(FechaFormatedCustomFromYMD(MyData.Rows(i).Item("odate").ToString), MyData.Rows(i).Item("oidlist").ToString.ToUpper, MyData.Rows(i).Item("onombreprov").ToString.ToUpper, Replace(MyData.Rows(i).Item("orifprov").ToString, "-", ""), MyData.Rows(i).Item("oidprov").ToString, nstatus, MyData.Rows(i).Item("omoneda").ToString, MyData.Rows(i).Item("oidea").ToString)
                    If nstatus = 2 Then
                        ColorearUnaLinea(dbhistoric, dbhistoric.Rows.Count - 1, Color.LightGreen)
                    ElseIf nstatus = 3 Then
                        ColorearUnaLinea(dbhistoric, dbhistoric.Rows.Count - 1, Color.LightYellow)
                    ElseIf nstatus = 4 Then
                        ColorearUnaLinea(dbhistoric, dbhistoric.Rows.Count - 1, Color.LightBlue)
                    Else
                    End If
                Next
                regresar = True
            End If
            ' The connection is closed on both the success path and the error path.
            CN_Close(CoN)
            Return regresar
        Catch myerror As Exception
            CN_Close(CoN)
            MsgBox(myerror.Message, MsgBoxStyle.Exclamation, "Error")
            Return False
        End Try
    End Function

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        ' Passes vbCrLf and vbTab to ExportarReporteS whichever file type is picked in the filter.
        ' An exception in the dialog or the export is caught and shows no message.
        If dbhistoric.Rows.Count = 0 Then Exit Sub
        Dim nsave As New SaveFileDialog
        nsave.Title = "Exportar Informe "
        nsave.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If nsave.ShowDialog() = DialogResult.OK Then
                Dim titulo As String = Me.Text
                If ExportarReporteS(dbhistoric, titulo, nsave.FileName, vbCrLf, vbTab, False) = True Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "No Encontrado")
                End If
            End If
        Catch ex As Exception
        End Try
        nsave.Dispose()
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        If dbhistoric.Rows.Count = 0 Then Exit Sub
        imprimirtodos(True)
    End Sub
    Sub imprimirtodos(ByVal iNorma As Boolean)
        Dim nprint As New OpcionPrint
        ' Prints grid columns 0, 1, 3, 4 and 5, leaving out Proveedor (2), Moneda (6) and TipoDoc
        ' (7). The other arrays hold one entry per listed column.
        Dim lista() As Int32 = {0, 1, 3, 4, 5}
        Dim lWeight() As Int32 = {100, 100, 300, 100, 100}
        Dim lwidth() As Int32 = {100, 100, 300, 100, 100}
        Dim lColalin() As Int32 = New Int32() {0, 0, 0, 0, 0}
        Dim lcolign() As String = {"", "", "", "", ""}
        Dim letra() As Int32 = {100, 100, 300, 100, 100}
        Dim islineas As Boolean = False
        nprint.MadeReportPrinted(iNorma, dbhistoric, dbhistoric.RowCount - 1, Me.Text, "", 8, 9, islineas, lista, lWeight, lwidth, lColalin, lcolign, letra, 0, True)
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        ' Disabling the text box marks a mode that needs no search text, and the cleared text
        ' reaches FindOrdenes as empty.
        txtbuscar.Enabled = False
        lblque.Text = "No filtrar"
        txtbuscar.Text = ""
        nbuscar()
    End Sub

    ''' <summary>
    ''' Text-based modes only set the label and focus the box, and the search runs when Enter is
    ''' pressed there.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        txtbuscar.Enabled = True
        txtbuscar.Text = ""
        lblque.Text = "Por fecha"
        txtbuscar.Focus()
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        txtbuscar.Enabled = True
        txtbuscar.Text = ""
        lblque.Text = "Por proveedor"
        txtbuscar.Focus()
    End Sub

    Private Sub PorVendedorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuporidprovee.Click
        txtbuscar.Enabled = True
        txtbuscar.Text = ""
        lblque.Text = "Por " & IDpais.ToString & " proveedor"
        txtbuscar.Focus()
    End Sub

    Private Sub Txtbuscar_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtbuscar.KeyPress
        Dim Caracter As Char = e.KeyChar
        ' Enter runs the search with the current text and the mode shown in lblque.
        If Caracter = Chr(13) Then nbuscar()
    End Sub
    ''' <summary>
    ''' dondeestoy 1 lists receptions (otipo 1), and any other value lists purchase orders (otipo
    ''' 0). The title is reset on every search, and the Boolean from FindOrdenes is discarded.
    ''' </summary>
    Public Sub nbuscar()
        If dondeestoy = 1 Then
            Me.Text = "Listado de Recepciones Previas"
            FindOrdenes(txtbuscar.Text, lblque.Text, 1)
        Else
            Me.Text = "Listado de Ordenes de Compras"
            FindOrdenes(txtbuscar.Text, lblque.Text, 0)
        End If
    End Sub
    Private Sub PorIdProveedorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PorIdProveedorToolStripMenuItem.Click
        txtbuscar.Enabled = True
        txtbuscar.Text = ""
        lblque.Text = "Por ID proveedor"
        txtbuscar.Focus()
    End Sub
    ''' <summary>
    ''' Listing type, 0 until Preparic changes it.
    ''' </summary>
    Dim dondeestoy As Int16 = 0
    ''' <summary>
    ''' Sets the listing type and title. Call it before showing the form so that the first search,
    ''' run from Load, uses the right otipo.
    ''' </summary>
    Friend Sub Preparic(ByVal ntipo As Int16)
        dondeestoy = ntipo
        If dondeestoy = 1 Then
            Me.Text = "Listado de Recepciones Previas"
        Else
            Me.Text = "Listado de Ordenes de Compra"
        End If
    End Sub

    Private Sub MostrarTodoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MostrarTodoToolStripMenuItem.Click
        txtbuscar.Enabled = False
        lblque.Text = "Mostrar Todo"
        txtbuscar.Text = ""
        nbuscar()
    End Sub

    ''' <summary>
    ''' "Por aplicar" maps to ostatus=0 in FindOrdenes.
    ''' </summary>
    Private Sub PorAplicarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PorAplicarToolStripMenuItem.Click
        txtbuscar.Enabled = False
        lblque.Text = "Por aplicar"
        txtbuscar.Text = ""
        nbuscar()
    End Sub

    ''' <summary>
    ''' "Parcialmente aplicada" maps to ostatus=3, the rows coloured light yellow.
    ''' </summary>
    Private Sub ParcialmenteAplicadaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ParcialmenteAplicadaToolStripMenuItem.Click
        txtbuscar.Enabled = False
        lblque.Text = "Parcialmente aplicada"
        txtbuscar.Text = ""
        nbuscar()
    End Sub

    ''' <summary>
    ''' "Totalmente aplicada" maps to ostatus=2, the rows coloured light green.
    ''' </summary>
    Private Sub TotalmenteAplicadaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TotalmenteAplicadaToolStripMenuItem.Click
        txtbuscar.Enabled = False
        lblque.Text = "Totalmente aplicada"
        txtbuscar.Text = ""
        nbuscar()
    End Sub
End Class
