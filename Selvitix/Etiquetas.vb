' Loads in-stock products into the label grid Db1, converting up to five sale prices from each
' product's own currency into the currency shown in lblmoneda, and formats the label date
' according to cmbdateformar. Toolbar handlers choose between the product and service lists, reset
' quantities, and print a one-row sample through Imp_E after checking the template and label size.
' A background image path is picked by file dialog and kept in lblimagenruta. The shared
' MyCommand, MyAdapter, MyData and CoN objects carry the query from connection to grid.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Partial Public Class Etiquet
    Inherits System.Windows.Forms.Form

    Private Sub TraerTodos()
        ' If the connection cannot be opened the routine returns silently and the grid keeps its
        ' previous rows.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' Only products whose pden is not 1 and whose stock is above zero are listed, sorted by
        ' description.
        MyCommand.CommandText = "select pcode, preferencia, pdescribe, pventa1,pventa2,pventa3,pventa4,pventa5, piva, pmoneydif,ptasac,pempaque,pmaxp2,pmaxp3,pubicaplace FROM productos WHERE pden <> 1 and pexiste >0 order by pdescribe asc;"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Db1.Rows.Clear()
            For Row As Integer = 0 To MyData.Rows.Count - 1
                ' pmoneydif is a currency index, and Val turns empty text into 0. tsa starts as
                ' that currency's internal exchange rate.
                Dim Cualmone As Integer = Val(MyData.Rows(Row).Item("pmoneydif").ToString)
                Dim tsa As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(Cualmone))
                Dim PorcFor As Double = Reemplazardecimales(MyData.Rows(Row).Item("ptasac").ToString)
                ' When per-product rates are enabled, a positive ptasac replaces the currency's
                ' general rate.
                If SiTasaCambioxprod = True And PorcFor > 0 Then tsa = PorcFor
                Dim pv1 As Double = Reemplazardecimales(MyData.Rows(Row).Item("pventa1").ToString)
                Dim pv2 As Double = Reemplazardecimales(MyData.Rows(Row).Item("pventa2").ToString)
                Dim pv3 As Double = Reemplazardecimales(MyData.Rows(Row).Item("pventa3").ToString)
                Dim pv4 As Double = Reemplazardecimales(MyData.Rows(Row).Item("pventa4").ToString)
                Dim pv5 As Double = Reemplazardecimales(MyData.Rows(Row).Item("pventa5").ToString)
                ' Each price is first passed through PriceInDifMoneyUPS with the product's rate,
                ' before any display-currency step.
                pv1 = PriceInDifMoneyUPS(pv1, tsa)
                pv2 = PriceInDifMoneyUPS(pv2, tsa)
                pv3 = PriceInDifMoneyUPS(pv3, tsa)
                pv4 = PriceInDifMoneyUPS(pv4, tsa)
                pv5 = PriceInDifMoneyUPS(pv5, tsa)
                ' When the displayed currency differs from Mone, the prices are passed through
                ' PriceInDifMoneyDownS with the displayed currency's rate. The product's own rate
                ' is reused only if the displayed currency is the product's currency.
                If lblmoneda.Text <> Mone.ToString Then
                    tsa = DevMonedaValorcambioInternaDBL(lblmoneda.Text)
                    If SiTasaCambioxprod = True And PorcFor > 0 And lblmoneda.Text = DevMonedaSTR(Cualmone) Then tsa = PorcFor
                    pv1 = PriceInDifMoneyDownS(pv1, tsa)
                    pv2 = PriceInDifMoneyDownS(pv2, tsa)
                    pv3 = PriceInDifMoneyDownS(pv3, tsa)
                    pv4 = PriceInDifMoneyDownS(pv4, tsa)
                    pv5 = PriceInDifMoneyDownS(pv5, tsa)
                End If
                ' Packs three fields into one cell separated by semicolons, so pmaxp2 10, pmaxp3
                ' 20 and pempaque 6 give "10;20;6".
                Dim pmmp As String = MyData.Rows(Row).Item("pmaxp2").ToString & ";" & MyData.Rows(Row).Item("pmaxp3").ToString & ";" & MyData.Rows(Row).Item("pempaque").ToString
                Dim plac As String = MyData.Rows(Row).Item("pubicaplace").ToString
                ' Column order is positional: code, description, price 1, quantity starting at 1,
                ' reference, date1's date, tax name, prices 2 to 5, the packed string and
                ' location.
                Db1.Rows.Add(MyData.Rows(Row).Item("pcode").ToString, MyData.Rows(Row).Item("pdescribe").ToString, My_Formati(pv1, DecTot, 1), 1, MyData.Rows(Row).Item("preferencia").ToString, date1.Value, DevTaxNameSTR(Val(MyData.Rows(Row).Item("piva").ToString)), My_Formati(pv2, DecTot, 1), My_Formati(pv3, DecTot, 1), My_Formati(pv4, DecTot, 1), My_Formati(pv5, DecTot, 1), pmmp, plac)
            Next
            CN_Close(CoN)
            ' Totals are recalculated only once, after every row has been added.
            sumar1()
        Catch ex As Exception
            ' On any failure the connection is closed and the error is shown in a message.
            ' Rows added before the failure stay in the grid.
            CN_Close(CoN)
            MsgBox("Error al cargar los productos: " & ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    Public Function GetLaFechaAqui(ndeta As String) As String
        Dim fech As Date
        ' Text that is not a date falls back to the date shown on the main form.
        If IsDate(ndeta) Then fech = ndeta Else fech = Main.LblFecaja.Text
        Dim semos As String = ""
        ' For day 5 of month 3, "mes/Año" gives "03/" plus the year, "año" gives only the year,
        ' and any other choice gives "05/03/" plus the year.
        If cmbdateformar.Text = "mes/Año" Then
            semos = Format(fech.Month, "00") & "/" & fech.Year
        ElseIf cmbdateformar.Text = "año" Then
            semos = fech.Year
        Else
            semos = Format(fech.Day, "00") & "/" & Format(fech.Month, "00") & "/" & fech.Year
        End If
        Return "Fecha: " & semos
    End Function

    Private Sub cmbImagenfondo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbImagenfondo.SelectedIndexChanged
        ' Only a user's own selection is handled, so the text changes made by escogerImagenfondo
        ' do not trigger the handler again.
        If cmbImagenfondo.Focused = False Then Exit Sub
        If cmbImagenfondo.Text = "Ninguna" Then
            lblimagenruta.Text = ""
        ElseIf cmbImagenfondo.Text = "Seleccionar" Then
            escogerImagenfondo()
        End If
    End Sub
    Private Sub escogerImagenfondo()
        Dim ScanIm As New OpenFileDialog
        ScanIm.Title = "Seleccionar Imagen de fondo "
        ScanIm.Filter = "Imagenes (*.Jpg, Png, Gif, Bmp) |*.jpg; *.png; *.Gif; *.bmp"
        Try
            If ScanIm.ShowDialog = Windows.Forms.DialogResult.OK Then
                lblimagenruta.Text = ScanIm.FileName
                ' A chosen path that no longer exists resets the combo to "Ninguna" and clears the
                ' path.
                If My.Computer.FileSystem.FileExists(lblimagenruta.Text) Then
                    cmbImagenfondo.Text = "Imagen actual"
                Else
                    cmbImagenfondo.Text = "Ninguna"
                    lblimagenruta.Text = ""
                End If
            End If
        Catch ex As Exception
            cmbImagenfondo.Text = "Ninguna"
            lblimagenruta.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Changes watermark_bm in place: each pixel gets alpha 128, and then the colour of the
    ''' top-left pixel, already half transparent, becomes fully transparent before the bitmap is
    ''' drawn at x, y.
    ''' </summary>
    Private Sub DrawWatermark(ByVal watermark_bm As Bitmap, ByVal result_bm As Bitmap, ByVal x As Integer, ByVal y As Integer)
        For row As Integer = 0 To watermark_bm.Height - 1
            For col As Integer = 0 To watermark_bm.Width - 1
                Dim c As Color = watermark_bm.GetPixel(col, row)
                watermark_bm.SetPixel(col, row, Color.FromArgb(128, c.R, c.G, c.B))
            Next col
        Next row
        watermark_bm.MakeTransparent(watermark_bm.GetPixel(0, 0))
        Dim gr As Graphics = Graphics.FromImage(result_bm)
        gr.DrawImage(watermark_bm, x, y)
        gr.Dispose()
    End Sub


    ''' <summary>
    ''' lblquees decides which list opens. Setting lblllamada to "Etiquetas" marks this form as the
    ''' caller of that list.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If lblquees.Text = "Servicios" Then
            ListadoServicios.lblllamada.Text = "Etiquetas"
            ListadoServicios.Text = "Lista de Servicios"
            ListadoServicios.MdiParent = Main
            ListadoServicios.btnadd.Enabled = True
            ListadoServicios.Show()
        Else
            Busqueda.lblllamada.Text = "Etiquetas"
            Busqueda.tLadd.Enabled = True
            Busqueda.MdiParent = Main
            Busqueda.TextBox1.Focus()
            Busqueda.Show()
        End If
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        lblquees.Text = "Productos"
    End Sub
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        lblquees.Text = "Servicios"
    End Sub
    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        ' Column 3 is the quantity, so every row is set to one label. cons ends equal to the row
        ' count.
        If Db1.Rows.Count = 0 Then Exit Sub
        Dim cons As Integer = 0
        For i As Integer = 0 To Db1.RowCount - 1
            Db1.Item(3, i).Value = 1
            cons += 1
        Next
        MsgBox("Actualizadas las existencias de " & cons & " Etiquetas a la cantidad de 1", MsgBoxStyle.Information, "Listado de Etiquetas modificadas")
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        If cmbcombo.Text = "" Then
            MsgBox("¡No ha seleccionado ninguna plantilla (Tamaño de Etiquetas)!", MsgBoxStyle.Exclamation, "Datos incompletos")
        ElseIf CDbl(txtw.Text) = 0 Or CDbl(txth.Text) = 0 Then
            MsgBox("¡No existe un tamaño de etiqueta valido para Imprimir!", MsgBoxStyle.Exclamation, "Tamaño de etiqueta incorrecto")
        Else
            AddEjemplo(False)
        End If
    End Sub
    ''' <summary>
    ''' Replaces whatever the grid held with one sample row, totals it and passes the template and
    ''' Ndonde to Imp_E. The grid is then left empty, so loaded products are lost. ToolStripButton5
    ''' passes False and ToolStripButton6 passes True.
    ''' </summary>
    Public Sub AddEjemplo(Ndonde As Boolean)
        Db1.Rows.Clear()
        Db1.Rows.Add("12345678910", "Producto de Prueba para Etiqueta", "100,00", 1, "1.1.35", date1.Value, DevTaxNameSTR(1))
        sumar1()
        Imp_E(cmbcombo.Text, Ndonde)
        Db1.Rows.Clear()
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        If cmbcombo.Text = "" Then
            MsgBox("¡No ha seleccionado ninguna plantilla (Tamaño de Etiquetas)!", MsgBoxStyle.Exclamation, "Datos incompletos")
        ElseIf CDbl(txtw.Text) = 0 Or CDbl(txth.Text) = 0 Then
            MsgBox("¡No existe un tamaño de etiqueta valido para Imprimir!", MsgBoxStyle.Exclamation, "Tamaño de etiqueta incorrecto")
        Else
            AddEjemplo(True)
        End If
    End Sub

    Private Sub tlmonec_Click(sender As Object, e As EventArgs) Handles tlmonec.Click
        ' The visible label keeps the chosen currency. The hidden label takes the custom name from
        ' txtnameotrmone when that currency is not Mone and a name was typed, and then
        ' DeterminaElCambio runs.
        lblmoneda.Text = tlmonec.Text
        lblhidemoneda.Text = lblmoneda.Text
        If lblhidemoneda.Text <> Mone.ToString And txtnameotrmone.Text <> "" Then lblhidemoneda.Text = txtnameotrmone.Text
        DeterminaElCambio()
    End Sub
End Class
