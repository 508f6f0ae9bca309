''' <summary>
''' Lists the NTE sales documents that are still waiting to be invoiced, so the user can pick one
''' and open it in Emisiones. Loading the form and the refresh button both rebuild the grid through
''' CargarDocLocal and reset the selection labels. A click or key press on the grid stores the
''' current row in slrow. SeleccionarDocumento then copies that row's date and order number into
''' lblfecha and lblpedido and enables tlfct. A double-click, the Enter key or tlfct itself hands
''' those labels to MostrarMyDocumento. On success, Emisiones is shown modally and this form closes
''' afterwards.
''' </summary>
Public Class PorFacturar
    ''' <summary>
    ''' Index of the grid row the user last selected; SeleccionarDocumento reads it.
    ''' </summary>
    Dim slrow As Integer

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Pedidos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label113.BackColor = MyColorDordaBex
        Label113.Text = "Documentos por Facturar"
        lblpedido.Text = 0
        lblfecha.Text = ""
        CargarDocLocal()
        Me.Location = New Point(20, 20)
        tlfct.Enabled = False
    End Sub

    Private Sub CargarDocLocal()
        db1.Columns.Clear()
        Dim numCol As Integer
        db1.Columns.Add(numCol, "Fecha") : numCol += 1
        db1.Columns.Add(numCol, "Cliente") : numCol += 1
        ' The third column shows fclienterif, with its header taken from IDpais.
        db1.Columns.Add(numCol, IDpais.ToString) : numCol += 1
        db1.Columns.Add(numCol, "Total") : numCol += 1
        db1.Columns.Add(numCol, "Moneda") : numCol += 1
        db1.Columns.Add(numCol, "Pedido")
        ' Column 3 is Total, right-aligned because it holds formatted amounts.
        db1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' If the connection fails, the grid keeps its headers but gets no rows.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' LEFT(...,19) matches the full 19 characters of 'DOCUMENTO PROCESADO', so documents whose
        ' phone field starts with that marker are excluded.
        MyCommand.CommandText = "select fdate,fpedid,fclienten,fclienterif,ftipo,fmoneda,ftotal FROM ventas where ftipo='NTE' and LEFT(fclientetele,19) <>'DOCUMENTO PROCESADO' ORDER BY fdate DESC;"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                db1.Rows.Clear()
                For i As Integer = 0 To MyData.Rows.Count - 1
                    ' Annulled documents are filtered here in code, matched on the client name in
                    ' any letter case, rather than in the SQL.
                    If MyData.Rows(i).Item("fclienten").ToString.ToUpper <> "ANULADO" Then
                        db1.Rows.Add(FechaFormatedCustomFromYMD(MyData.Rows(i).Item("fdate").ToString), MyData.Rows(i).Item("fclienten").ToString, MyData.Rows(i).Item("fclienterif").ToString,
                                     My_Formati(Reemplazardecimales(MyData.Rows(i).Item("ftotal").ToString), DecTot, 1), MyData.Rows(i).Item("fmoneda").ToString, Val(MyData.Rows(i).Item("fpedid").ToString))
                    End If
                Next
            End If
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Documentos por Facturar")
        End Try
    End Sub

    Private Sub db1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.Click
        If db1.Rows.Count = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
        SeleccionarDocumento()
    End Sub

    Private Sub db1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyUp
        If db1.Rows.Count = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
        SeleccionarDocumento()
    End Sub

    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        If db1.Rows.Count = 0 Then Exit Sub
        tlfct.PerformClick()
    End Sub

    Private Sub db1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles db1.KeyPress
        If e.KeyChar = Chr(13) Then
            If db1.Rows.Count = 0 Then Exit Sub
            tlfct.PerformClick()
        End If
    End Sub

    Private Sub SeleccionarDocumento()
        If db1.Rows.Count = 0 Then Exit Sub
        tlfct.Enabled = True
        ' Column 0 holds the formatted date and column 5 the numeric order number.
        lblfecha.Text = db1.Item(0, slrow).Value
        lblpedido.Text = Val(db1.Item(5, slrow).Value)
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles tlrefresh.Click
        Label113.Text = "Documentos por Facturar"
        lblpedido.Text = 0
        lblfecha.Text = ""
        CargarDocLocal()
        tlfct.Enabled = False
    End Sub

    Private Sub Tlfct_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlfct.Click
        ' A value of 0 means no row is selected; load and refresh both reset it to 0.
        If Val(lblpedido.Text) = 0 Then Exit Sub
        ' Disabled at once so a second click or Enter cannot open the document twice.
        tlfct.Enabled = False
        If MostrarMyDocumento(Val(lblpedido.Text), "", "NTE", lblfecha.Text, False, 0) = True Then
            ' Hidden, not disposed, while Emisiones opens, as in Devolucion: Mono builds Emisiones' menus against the active form.
            Me.Hide()
            Emisiones.ShowDialog()
            ' Runs after Emisiones returns, so this list closes whatever happened there.
            Me.Close() : Me.Dispose()
        Else
            MsgBox("Documento No encontrado", MsgBoxStyle.Exclamation, "Devoluciones")
        End If
    End Sub
End Class
