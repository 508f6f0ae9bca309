' Lists consignment records from a MySQL table for a chosen date period, and loads one client's
' consignment into detail labels for viewing and editing. ListarConsignaciones rebuilds the grid,
' builds a WHERE clause from the period text and the date shown on Main, and fills the shared
' MyData through MyCommand, MyAdapter and CoN. SumarConsigna then totals the debt column. Clicking
' or keying in the grid stores the row index in Slrow; double-click or Enter runs Laccion1, which
' passes that row's client id to FindConsignacPorIDcliente, and that method hands the refilled
' MyData to Mi_Cargar. Each query method replaces MyData and closes CoN when it finishes.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Partial Public Class Consignac
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ToolStripButton12 also ends up here through PerformClick, so both exits close and dispose
    ''' the form the same way.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub Consignac_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label86.BackColor = MyColorDordaBex
        Label23.Text = IDpais.ToString
        Me.Location = New Point(2, 2)
        ' The first listing uses whatever text cmbtipo holds at load. Text that matches none of
        ' the known periods lists every row.
        ListarConsignaciones(cmbtipo.Text)
        ELocal_inicia(Db1)
        ELocal_inicia(db2)
        ELocal_inicia(DbError)
        Label24.Text = "Total " & Mone.ToString
        lblconar.Text = "Para Consultar escriba su " & IDpais.ToString
    End Sub
    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton12.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub
    ''' <summary>
    ''' Columns are rebuilt on every call, so the layout resets even when the query later fails.
    ''' SumarConsigna runs first so the total labels are refreshed even if the connection fails and
    ''' the method exits early.
    ''' </summary>
    Private Sub ListarConsignaciones(ByVal MyOpcion1 As String)
        dbhistcon.Columns.Clear()
        dbhistcon.Columns.Add(0, "Fecha")
        dbhistcon.Columns.Add(1, "Cliente")
        dbhistcon.Columns.Add(2, "Total Deuda " & Mone.ToString)
        dbhistcon.Columns.Add(3, "Pedido")
        dbhistcon.Columns.Add(4, "Status")
        dbhistcon.Columns.Add(5, "ID Cliente")
        dbhistcon.Columns.Add(6, "ID Cuenta")
        dbhistcon.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhistcon.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhistcon.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhistcon.Columns(0).Width = 90
        dbhistcon.Columns(1).Width = 250
        dbhistcon.Columns(2).Width = 100
        dbhistcon.Columns(3).Width = 70
        dbhistcon.Columns(4).Width = 70
        dbhistcon.Columns(5).Width = 60
        dbhistcon.Columns(6).Width = 60
        SumarConsigna()

            If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
            Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            Dim Cadenita As String = Main.LblFecaja.Text
            Dim Gcadena As String
            ' The period is computed from the date text on Main, parsed with CDate. For example,
            ' day 15 of month 03 gives a start of 01/03 of that year and an end of whatever
            ' Fin_del_Mes returns for 15/03 of that year. Both bounds are reformatted by
            ' FechaFormatedYMD for the query.
            If MyOpcion1 = "MES ACTUAL" Then
                Dim xfi = CDate(Cadenita)
                Dim xff = CDate(Cadenita)
                Dim axx1 As String = "01/" & Format(xfi.Month, "00") & "/" & xfi.Year
                Dim axx2 As String = Fin_del_Mes(Format(xff.Day, "00") & "/" & Format(xff.Month, "00") & "/" & xff.Year)
                Gcadena = " where c_fechasince BETWEEN '" & FechaFormatedYMD(axx1) & "' and '" & FechaFormatedYMD(axx2) & "'"
            ElseIf MyOpcion1 = "MES ANTERIOR" Then
                Dim xfi = CDate(Cadenita)
                ' DateAdd clamps the day, so 31/03 becomes the last valid day of February. The
                ' start is still forced to day 01, and the end uses that month.
                Cadenita = DateAdd(DateInterval.Month, -1, xfi)
                Dim xff = CDate(Cadenita)
                Dim axx1 As String = "01/" & Format(xff.Month, "00") & "/" & xff.Year
                Dim axx2 As String = Fin_del_Mes(Format(xff.Day, "00") & "/" & Format(xff.Month, "00") & "/" & xff.Year)
                Gcadena = " where c_fechasince BETWEEN '" & FechaFormatedYMD(axx1) & "' and '" & FechaFormatedYMD(axx2) & "'"
            ElseIf MyOpcion1 = "AÑO ACTUAL" Then
                Dim xfi = CDate(Cadenita)
                Dim xff = CDate(Cadenita)
                ' The year range runs from 01/01 to whatever Fin_del_Mes returns for 01/12 of the
                ' same year.
                Dim axx1 As String = "01/01/" & xfi.Year
                Dim axx2 As String = Fin_del_Mes("01/12/" & xff.Year)
                Gcadena = " where c_fechasince BETWEEN '" & FechaFormatedYMD(axx1) & "' and '" & FechaFormatedYMD(axx2) & "'"
            ElseIf MyOpcion1 = "AÑO ANTERIOR" Then
                Dim xfi = CDate(Cadenita)
                ' Steps back one year and then builds the same 01/01 to December range for that
                ' year.
                Cadenita = DateAdd(DateInterval.Year, -1, xfi)
                Dim xff = CDate(Cadenita)
                Dim axx1 As String = "01/01/" & xff.Year
                Dim axx2 As String = Fin_del_Mes("01/12/" & xff.Year)
                Gcadena = " where c_fechasince BETWEEN '" & FechaFormatedYMD(axx1) & "' and '" & FechaFormatedYMD(axx2) & "'"
            ElseIf MyOpcion1 = "HOY" Then
                Gcadena = " where c_fechasince='" & FechaFormatedYMD(Cadenita) & "'"
        Else
                Gcadena = ""
            End If
        MyCommand.CommandText = "select c_id,c_idpedido,c_fechasince,c_total,c_idcustum,c_custum,c_status from listaConsignaciones" & Gcadena & " order by c_custum asc;"
        MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
        ' Rows are cleared only after Fill succeeds. If Fill throws, the grid keeps the previous
        ' rows and the catch recomputes totals from them.
        dbhistcon.Rows.Clear()
        If MyData.Rows.Count > 0 Then
            For i = 0 To MyData.Rows.Count - 1
                Dim deuda As Double = 0
                ' A c_total that is still non-numeric after Reemplazardecimales is shown as 0.
                If IsNumeric(Reemplazardecimales(MyData.Rows(i)("c_total").ToString)) Then deuda = Reemplazardecimales(MyData.Rows(i)("c_total").ToString)
                ' The value order must match the seven columns created above. SumarConsigna reads
                ' index 2, and Laccion1 reads the client id from index 5.
                dbhistcon.Rows.Add(
                    FechaFormatedCustomFromYMD(MyData.Rows(i)("c_fechasince").ToString),
                    MyData.Rows(i)("c_custum").ToString.ToUpper,
                    My_Formati(deuda, DecTot, 1),
                    Val(MyData.Rows(i)("c_idpedido").ToString),
                    MyData.Rows(i)("c_status").ToString,
                    Val(MyData.Rows(i)("c_idcustum").ToString),
                    Val(MyData.Rows(i)("c_id").ToString))
            Next
        End If
            CN_Close(CoN)
            SumarConsigna()
        Catch ex As Exception
            CN_Close(CoN)
            SumarConsigna()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Sums column 2 over every grid row. Those cells hold strings formatted by My_Formati, so only
    ''' values that IsNumeric accepts are counted. lto3 shows the same total converted by
    ''' PriceInDifMoneyDownS, using the exchange value returned for Monex1.
    ''' </summary>
    Private Sub SumarConsigna()
        lt1.Text = "Consignaciones Listadas"
        lt2.Text = "Total " & Mone.ToString
        lt3.Text = "Total " & Monex1.ToString
        Dim i As Integer
        Dim totdeuda As Double = 0

        For i = 0 To dbhistcon.Rows.Count - 1
            Dim deuda As Double = 0
            ' A cell that is not numeric adds 0, so one bad row does not break the total.
            If IsNumeric(dbhistcon.Item(2, i).Value) Then deuda = dbhistcon.Item(2, i).Value
            totdeuda += deuda
        Next
        lto1.Text = dbhistcon.Rows.Count
        lto2.Text = My_Formati(totdeuda, DecTot, 1)
        lto3.Text = My_Formati(PriceInDifMoneyDownS(totdeuda, DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), DecTot, 1)
    End Sub
    Private Sub dbhistcon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dbhistcon.Click
        hacer1()
    End Sub
    Private Sub dbhistcon_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dbhistcon.KeyUp
        hacer1()
    End Sub
    Private Sub dbhistcon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dbhistcon.DoubleClick
        If dbhistcon.Rows.Count = 0 Then Exit Sub
        Laccion1()
    End Sub
    Private Sub dbhistcon_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dbhistcon.KeyPress
        If e.KeyChar = ChrW(13) Then
            If dbhistcon.Rows.Count = 0 Then Exit Sub
            Laccion1()
        End If
    End Sub
    ''' <summary>
    ''' Runs on click and on key-up, so Slrow always holds the last row selected by mouse or
    ''' keyboard. Laccion1 depends on this value.
    ''' </summary>
    Private Sub hacer1()
        If dbhistcon.RowCount = 0 Then Exit Sub
        Slrow = dbhistcon.CurrentRow.Index
    End Sub
    Private Sub Laccion1()
        ' While lblcambiar reads "En Edición", another consignment cannot be loaded. The user is
        ' sent to tab index 1 instead.
        If lblcambiar.Text = "En Edición" Then
            MsgBox("¡Se está editando una consignación!", MsgBoxStyle.Exclamation, "Este Proceso no puede efectuarse")
            tab2.SelectTab(1)
            Exit Sub
        End If

        ' Column 5 holds the client id. The detail tab opens only when a record was found.
        Dim exist = FindConsignacPorIDcliente(Val(dbhistcon.Item(5, Slrow).Value))
        If exist = True Then tab2.SelectTab(1)
    End Sub
    Private Sub TodasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TodasToolStripMenuItem.Click
        lbltipos.Text = "TODO"
        ListarConsignaciones(lbltipos.Text)
    End Sub
    Private Sub DelMesActualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelMesActualToolStripMenuItem.Click
        lbltipos.Text = "MES ACTUAL"
        ListarConsignaciones(lbltipos.Text)
    End Sub
    Private Sub DelMesAnteriorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelMesAnteriorToolStripMenuItem.Click
        lbltipos.Text = "MES ANTERIOR"
        ListarConsignaciones(lbltipos.Text)
    End Sub
    Private Sub DelAñoActualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelAñoActualToolStripMenuItem.Click
        lbltipos.Text = "AÑO ACTUAL"
        ListarConsignaciones(lbltipos.Text)
    End Sub
    ''' <summary>
    ''' Returns the default False when bFind is 0, because Nothing for an Integer is 0, and also
    ''' when the connection fails. The Replace calls turn the number into a string and back, so a
    ''' negative id such as -5 becomes 5.
    ''' </summary>
    Friend Function FindConsignacPorIDcliente(bFind As Integer) As Boolean
        If bFind = Nothing Or bFind = 0 Then Exit Function
        bFind = Replace(Trim(bFind), ".", "")
        bFind = Replace(bFind, "-", "")
        ' Db1 is cleared before connecting, so its rows are gone even if the connection then
        ' fails.
        Db1.Rows.Clear()
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Function
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim Gcadena = " where c_idcustum=" & Val(bFind)
        MyCommand.CommandText = "select c_id,c_idpedido,c_fechasince,c_total,c_idcustum,c_custum,c_rifcustum,c_status FROM listaConsignaciones" & Gcadena & ";"
        MyAdapter.SelectCommand = MyCommand
        Try
            Dim okfind As Boolean = False
            MyAdapter.Fill(MyData)
            ' Labels are reset first and then filled from the first returned row only, even if the
            ' client has several consignments.
            Mi_Cargar(False)
            ' tlnewprod is enabled for any positive id, even when no record is found.
            If bFind > 0 Then tlnewprod.Enabled = True
            If MyData.Rows.Count > 0 Then
                Mi_Cargar(True)
                okfind = True
            End If
            CN_Close(CoN)
            TlKillConsigna.Enabled = False
            ' lblidcuenta is still 0 after the reset unless a record was loaded. So the order in
            ' lblpedidoid is loaded into Db1 and AutosumaFac is called only for a found
            ' consignment.
            If Val(lblidcuenta.Text) > 0 Then
                TlKillConsigna.Enabled = True
                Call CargarSuPedido(Val(lblpedidoid.Text), Db1)
                Call AutosumaFac()
                ' When the order has lines, editing is allowed. Otherwise the edit, update and
                ' remove buttons are disabled and lblcambiar goes back to "Sin Cambios".
                If Db1.Rows.Count > 0 Then : tledit.Enabled = True
                Else : tledit.Enabled = False : tlupdate.Enabled = False : tlquita1.Enabled = False : tlquitatodo.Enabled = False : lblcambiar.Text = "Sin Cambios" : End If
            End If
            Return okfind
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Reads row 0 of the shared MyData, so the True case must follow a fill that returned rows.
    ''' The False case resets the same labels to 0 or empty.
    ''' </summary>
    Private Sub Mi_Cargar(okfind As Boolean)
        If okfind = True Then
            lblidcliente.Text = Val(MyData.Rows(0).Item(("c_idcustum").ToString))
            lblrifcliente.Text = MyData.Rows(0).Item(("c_rifcustum").ToString)
            lblcliente.Text = MyData.Rows(0).Item(("c_custum").ToString)
            lbldesde.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item(("c_fechasince").ToString))
            lblstatus.Text = MyData.Rows(0).Item("c_status").ToString
            lblpedidoid.Text = Val(MyData.Rows(0).Item("c_idpedido").ToString)
            lblidcuenta.Text = Val(MyData.Rows(0).Item("c_id").ToString)
            Dim tote As Double = 0
            Dim tfis As Double = 0
            ' A c_total that is not numeric after Reemplazardecimales gives a debt of 0.
            If IsNumeric(Reemplazardecimales(MyData.Rows(0).Item(("c_total").ToString))) Then tote = Reemplazardecimales(MyData.Rows(0).Item(("c_total").ToString))
            lbltotdeuda.Text = My_Formati(tote, DecTot, 1)
        Else
            lblidcliente.Text = 0
            lblrifcliente.Text = ""
            lblcliente.Text = ""
            lbldesde.Text = ""
            lblstatus.Text = ""
            lblpedidoid.Text = 0
            lblidcuenta.Text = 0
            lbltotdeuda.Text = 0
        End If
    End Sub
    ''' <summary>
    ''' Public reset of both grids and all detail labels. It also sets lblcambiar to "Sin Cambios",
    ''' which lets Laccion1 and Tledit_Click run again.
    ''' </summary>
    Public Sub local_clear()
        Db1.Rows.Clear()
        db2.Rows.Clear()
        lblidcliente.Text = 0
        lblidcuenta.Text = 0
        lblpedidoid.Text = 0
        lblrifcliente.Text = ""
        lblcliente.Text = ""
        lbldesde.Text = ""
        lblstatus.Text = ""
        lbltotdeuda.Text = 0
        lblrenglon.Text = 0
        lblapreparar.Text = 0
        lblcambiar.Text = "Sin Cambios"
        lbliva.Text = 0
    End Sub
    Private Sub Tledit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tledit.Click
        If lblcambiar.Text = "En Edición" Then Exit Sub
        ' Seguro asks for confirmation and leaves its answer in HrespA. Edit mode is entered only
        ' when that answer is True.
        Seguro(100, "Modificar Consignación a " & lblrifcliente.Text & " " & lblcliente.Text)
        If HrespA = False Then Exit Sub
        ' This label text is the edit-mode flag that Laccion1 and Tledit_Click check. The buttons
        ' below switch to the editing set.
        lblcambiar.Text = "En Edición"
        tledit.Enabled = False
        tlnew.Enabled = True
        TlKillConsigna.Enabled = False
        tlquita1.Enabled = False
        tladd.Enabled = False
        tlquitatodo.Enabled = True
        tlupdate.Enabled = True
        tlnewprod.Enabled = False
        tabctas.SelectTab(0)
    End Sub
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' Printing is skipped when Db1 has no rows.
        If Db1.Rows.Count = 0 Then Exit Sub
        imprimirtodos(1, True)
    End Sub
    Private Sub Tlcustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlcustomer.Click
        ' The client cannot change while Db1 holds products. Otherwise listaClientes opens, with
        ' chkopcion text naming this form as the target for its results.
        If Db1.Rows.Count > 0 Then
            MsgBox("¡No puede cambiar el Cliente si la consignación tiene productos!", MsgBoxStyle.Exclamation, "Consignación con productos activa")
            Exit Sub
        End If
        listaClientes.chkopcion.Text = "Agregar Resultados a Consignaciones"
        listaClientes.Show()
    End Sub
    ''' <summary>
    ''' Clears only the client labels and disables tlnewprod. The order grids and the other labels
    ''' are left as they are.
    ''' </summary>
    Private Sub LimpiarClienteAqui()
        lblidcliente.Text = 0
        lblrifcliente.Text = ""
        lblcliente.Text = ""
        tlnewprod.Enabled = False
    End Sub
End Class
