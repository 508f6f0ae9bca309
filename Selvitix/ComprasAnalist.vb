Imports MySql.Data.MySqlClient

''' <summary>
''' Recomendaciones en compras: por cada producto del proveedor (todos con LblIdProveedor 0) la
''' venta diaria de los últimos días, y lo que hace falta comprar para cubrir hasta la próxima
''' visita más el despacho (Tag de LblFrecVisit y Lblfrecdesp) con la existencia actual.
''' </summary>
Public Class ComprasAnalist

    ''' <summary>
    ''' The calculation runs as soon as the form loads, using whatever NuDias and the labels hold at
    ''' that moment.
    ''' </summary>
    Private Sub ComprasAnalist_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BtnCalcular.PerformClick()
    End Sub

    Private Sub BtnCalcular_Click(sender As Object, e As EventArgs) Handles BtnCalcular.Click
        Dim Hasta As Date = CDate(Main.LblFecaja.Text)
        ' The window is NuDias days ending on and including Hasta. For example, a Hasta of the
        ' 10th with NuDias at 7 gives a Desde of the 4th.
        Dim Desde As Date = Hasta.AddDays(-CInt(NuDias.Value) + 1)
        ' Val on an empty or missing Tag yields 0, so either missing interval shortens the
        ' coverage.
        Dim DiasCubrir As Double = Val(Lblfrecdesp.Tag) + Val(LblFrecVisit.Tag)
        Db1.Rows.Clear()
        ' Columns are created only on the first run, and later runs just clear the rows.
        If Db1.Columns.Count = 0 Then
            Db1.Columns.Add("Codigo", "Código")
            Db1.Columns.Add("Descripcion", "Descripción")
            Db1.Columns.Add("Existencia", "Existencia")
            Db1.Columns.Add("Vendido", "Vendido")
            Db1.Columns.Add("Diaria", "Venta Diaria")
            Db1.Columns.Add("Sugerido", "Cantidad Sugerida")
            Db1.Columns(1).Width = 300
        End If
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Dim Tabla As New DataTable
        Try
            ' Stock adds pexiste and the ten depots. The LEFT JOIN with IFNULL keeps unsold
            ' products with vendido 0, and @prov = 0 skips the supplier filter.
            Dim Comando As New MySqlCommand("SELECT p.pcode, p.pdescribe, p.pexiste+p.pdeposito1+p.pdeposito2+p.pdeposito3+p.pdeposito4+p.pdeposito5+p.pdeposito6+p.pdeposito7+p.pdeposito8+p.pdeposito9+p.pdeposito10 AS existencia, IFNULL(v.vendido,0) AS vendido " _
                & "FROM productos p LEFT JOIN (SELECT dv_code, SUM(dv_qty) AS vendido FROM docventas WHERE dv_dateseals BETWEEN @desde AND @hasta AND dv_freenow = 0 AND dv_cce<>1 AND dv_cce<>5 GROUP BY dv_code) v ON v.dv_code = p.pcode " _
                & "WHERE (@prov = 0 OR p.pproid = @prov) ORDER BY p.pdescribe;", CoN)
            Comando.Parameters.AddWithValue("@desde", Desde)
            Comando.Parameters.AddWithValue("@hasta", Hasta)
            Comando.Parameters.AddWithValue("@prov", CInt(Val(LblIdProveedor.Text)))
            Dim Adaptador As New MySqlDataAdapter(Comando)
            Adaptador.Fill(Tabla)
        Catch ex As Exception
            MsgBox("¡No se pudo calcular la recomendación!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Recomendaciones en compras")
        End Try
        CN_Close(CoN)
        For Each Fila As DataRow In Tabla.Rows
            Dim Existencia As Double = CDbl(Fila("existencia"))
            Dim Diaria As Double = CDbl(Fila("vendido")) / NuDias.Value
            ' For example, 30 sold over 10 days gives 3 a day, and 5 days to cover gives 15. With
            ' a stock of 8, that rounds up to 7 to buy.
            Dim Sugerido As Double = Math.Ceiling(Diaria * DiasCubrir - Existencia)
            ' Products whose stock already covers the period are left out of the grid.
            If Sugerido > 0 Then
                Db1.Rows.Add(Fila("pcode").ToString, Fila("pdescribe").ToString, My_Formati(Existencia, 2), My_Formati(CDbl(Fila("vendido")), 2), My_Formati(Diaria, 2), Sugerido)
            End If
        Next
        If Db1.Rows.Count = 0 Then MsgBox("¡No hay productos que requieran compra para este periodo!", MsgBoxStyle.Information, "Recomendaciones en compras")
    End Sub

    Private Sub BtnExportar_Click(sender As Object, e As EventArgs) Handles BtnExportar.Click
        ' Nothing is exported from an empty grid, and no dialog is shown.
        If Db1.Rows.Count = 0 Then Exit Sub
        SaveFileDialog1.Filter = "Archivo de texto (*.txt)|*.txt"
        SaveFileDialog1.FileName = "Recomendaciones " & Lblnameprovee.Text
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            ' The report is written tab-separated, and a False result is reported under the
            ' dialog's title.
            If Not ExportarReporteS(Db1, "Recomendaciones en compras " & Lblnameprovee.Text, SaveFileDialog1.FileName, "", vbTab, False) Then MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, SaveFileDialog1.Title)
        End If
    End Sub
End Class
