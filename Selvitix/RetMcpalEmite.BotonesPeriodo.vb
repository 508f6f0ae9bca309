Imports MySql.Data.MySqlClient

Partial Public Class RetMcpalEmite

    ''' <summary>
    ''' Returns the toolbar to its idle state, where only TlNuevo stays usable and the grid is
    ''' locked. Nnuevo goes back to 0.
    ''' </summary>
    Private Sub TlCancel_Click(sender As Object, e As EventArgs) Handles TlCancel.Click
        TlAplicaRetenc.Enabled = False
        TlCancel.Enabled = False
        TlNuevo.Enabled = True
        TlEditarComprobante.Enabled = False
        TlAnular.Enabled = False
        tbGrid.Enabled = False
        Nnuevo = 0
    End Sub

    Private Sub btnfinaliza_Click(sender As Object, e As EventArgs) Handles btnfinaliza.Click
        Dim esd As Int16 = MsgBox("¿Confirme que desea Finalizar el Periodo de Impuestos " & lbldesde.Text & " - " & lblhasta.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Finalizar Periodo de retenciones de Impuestos")
        If esd = vbNo Then Exit Sub
        ' The UPDATE has no WHERE, so it closes every row of preten. CargarConfiGLocal then reads
        ' the state back as 0 and shows "Finalizado", and Periolocal enables btninicia and
        ' disables btnfinaliza.
        If CrearVarios("UPDATE preten SET imcplestadodia=0", 0) = True Then
            CargarConfiGLocal()
            datePeriodoDesde.Enabled = False
            datePeriodoHasta.Enabled = False
            TlAplicar.Enabled = False
            Periolocal()
        End If
    End Sub

    ''' <summary>
    ''' One handler serves two modes. A new period comes from btninicia. A change to the open period
    ''' comes from PictureBox1_Click, which sets the button text to "Modificar Periodo".
    ''' </summary>
    Private Sub TlAplicar_Click(sender As Object, e As EventArgs) Handles TlAplicar.Click
        Dim dias As Date = CDate(datePeriodoDesde.Text)
        Dim dias1 As Date = CDate(datePeriodoHasta.Text)
        ' Only a new period must start after both the current start and end. A start equal to the
        ' current end is rejected, and the following day is accepted.
        If TlAplicar.Text <> "Modificar Periodo" AndAlso (dias <= CDate(lbldesde.Text) Or dias <= CDate(lblhasta.Text)) Then
            MsgBox("¡Las Fecha del Nuevo Periodo debe ser mayor a la del Periodo pasado!", MsgBoxStyle.Exclamation, "Error de Fechas") : Exit Sub
        End If
        If dias1 <= dias Then
            MsgBox("¡Las Fecha final del Nuevo Periodo debe ser mayor a la fecha de inicio!", MsgBoxStyle.Exclamation, "Error de Fechas") : Exit Sub
        End If
        ' The end must fall before start plus 32 days. A start on the 1st of a 30-day month allows
        ' an end up to the 2nd of the next month, and the 3rd is rejected.
        If dias1 >= DateAdd(DateInterval.Day, 32, dias) Then
            MsgBox("¡No puede crear un Periodo mayor a un mes!", MsgBoxStyle.Exclamation, "Error de Fechas") : Exit Sub
        End If
        ' 7 is the No answer of the dialog.
        If MsgBox("Confirme el Periodo de Impuestos (" & datePeriodoDesde.Text & " - " & datePeriodoHasta.Text & ")", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Periodo de Impuestos") = 7 Then Exit Sub
        ' State 1 marks the period as open. As with finishing, every preten row gets the same
        ' dates.
        If EjecutarConParametros("UPDATE preten SET imcplestadodia=1, imcplfecha1=@p0, imcplfecha2=@p1", FechaFormatedYMD(dias), FechaFormatedYMD(dias1)) = True Then
            ' This reloads lbldesde and lblhasta with the new dates, which the key migration and
            ' grid reload below depend on.
            CargarConfiGLocal()
            Periolocal()
            TlAplicar.Enabled = False
            datePeriodoDesde.Enabled = False
            datePeriodoHasta.Enabled = False
            ' Al modificar el periodo, sus retenciones pasan a la clave nueva.
            If TlAplicar.Text = "Modificar Periodo" Then
                TlAplicar.Text = "Aplicar Periodo"
                If datePeriodoDesde.Tag & "" <> "" Then
                    ' The new pendice key is the new label dates with slashes and dashes stripped.
                    ' The old key is the pair of tags saved by PictureBox1_Click. All retmcpal
                    ' rows under the old key move to the new one.
                    EjecutarConParametros("UPDATE retmcpal SET pendice=@p0 where pendice=@p1", Replace(Replace(lbldesde.Text & lblhasta.Text, "/", ""), "-", ""), Replace(datePeriodoDesde.Tag & datePeriodoHasta.Tag, "-", ""))
                    ' Clearing the tags keeps a later apply from moving rows again.
                    datePeriodoDesde.Tag = "" : datePeriodoHasta.Tag = ""
                End If
            End If
            ' This reloads db1 from the new period key. OpenRelacionesMCples strips any remaining
            ' dashes.
            OpenRelacionesMCples(Replace(lbldesde.Text + lblhasta.Text, "/", ""))
        End If
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        ' A finished period cannot be modified.
        If lblestado.Text = "Finalizado" Then Exit Sub
        If MsgBox("¿Desea modificar la fecha final del Periodo actual?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Modificar termino del Periodo actual") = 7 Then Exit Sub
        ' Seguro sets HrespA, and the picker stays locked unless it comes back True.
        Seguro(88, "Modificar Periodo de Impuestos " & lbldesde.Text & " - " & lblhasta.Text)
        If HrespA = False Then Exit Sub
        datePeriodoDesde.Enabled = True
        datePeriodoHasta.Enabled = True
        datePeriodoDesde.Focus()
        btnfinaliza.Enabled = False
        btninicia.Enabled = False
        TlAplicar.Enabled = True
        TlAplicar.Text = "Modificar Periodo"
        ' The tag holds the first 10 characters of the picker date's culture string, without
        ' slashes. This is the old pendice key that TlAplicar_Click migrates.
        datePeriodoDesde.Tag = Replace(Strings.Left(datePeriodoDesde.Value, 10), "/", "")
        datePeriodoHasta.Tag = Replace(Strings.Left(datePeriodoHasta.Value, 10), "/", "")
    End Sub

    Private Sub tlPrint1_Click(sender As Object, e As EventArgs) Handles tlPrint1.Click
        If db1.Rows.Count = 0 Then Exit Sub
        Dim k As New OpcionPrint
        ' The footer joins the db1 count and total labels with tabs.
        k.ImprimirPeriodos(1, True, db1, "Periodo Desde " & lbldesde.Text & ",   Hasta " & lblhasta.Text, Label17.Text & vbTab & Label11.Text & vbTab & Label16.Text & vbTab & Label12.Text)
    End Sub

    Private Sub TlPrint2_Click(sender As Object, e As EventArgs) Handles TlPrint2.Click
        If db2.Rows.Count = 0 Then Exit Sub
        Dim k As New OpcionPrint
        k.ImprimirPeriodos(1, True, db2, Replace(datedesde1.Text, "/", "-") & " - " & Replace(datedesde2.Text, "/", "-"), Label19.Text & vbTab & Label24.Text & vbTab & Label26.Text & vbTab & Label25.Text)
    End Sub

    Private Sub TlConsultarHist_Click(sender As Object, e As EventArgs) Handles TlConsultarHist.Click
        ' The range is rejected when its end is not after its start, or when its end reaches the
        ' current period start.
        If datedesde2.Value <= datedesde1.Value Or datedesde2.Value >= datePeriodoDesde.Value Then
            MsgBox("¡No puede consultar el Periodo Actual!", MsgBoxStyle.Exclamation, "Error de Fechas") : Exit Sub
        End If
        ' The key is built the same way as at form load: the first 10 characters of each date,
        ' joined, with slashes removed.
        OpenRelacionesMCplesHist(Replace(Strings.Left(datedesde1.Value, 10) + Strings.Left(datedesde2.Value, 10), "/", ""))
        ' When no rows match, OpenRelacionesMCplesHist returns without totalling. This call then
        ' resets the db2 totals from the emptied grid.
        SumarHere2()
    End Sub

    Private Sub TlExport2_Click(sender As Object, e As EventArgs) Handles TlExport2.Click
        If db2.Rows.Count = 0 Then Exit Sub
        Dim m1 As New SaveFileDialog
        m1.Title = "Exportar Listado de Retenciones Municipales"
        m1.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        ' Any exception from the dialog or the export ends the handler with no message.
        Try
            If m1.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The delimiter is always a tab, whichever extension is chosen.
                If ExportarReporteS(db2, Replace(datedesde1.Text, "/", "-") & " - " & Replace(datedesde2.Text, "/", "-"), m1.FileName, Label21.Text & vbTab & Label24.Text & vbTab & Label23.Text & vbTab & Label25.Text, vbTab, False) = True Then MsgBox("¡Reporte Exportado Satisfactoriamente!", MsgBoxStyle.Information, "Reporte Satisfactorio") Else MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, m1.Title)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub db1_KeyUp(sender As Object, e As EventArgs) Handles db1.KeyUp, db1.MouseUp
        If db1.RowCount = 0 OrElse db1.CurrentRow Is Nothing Then Exit Sub
        ' slrow remembers the last selected row. The double-click and Enter handlers open that row
        ' rather than reading CurrentRow.
        slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        ' Column 0 of db1 holds the receipt number.
        MuestraComprobante(db1, slrow, 0)
    End Sub

    Private Sub db1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles db1.KeyPress
        If e.KeyChar = Chr(13) Then MuestraComprobante(db1, slrow, 0)
    End Sub

    Private Sub db2_Click(sender As Object, e As EventArgs) Handles db2.Click, db2.KeyDown
        If db2.RowCount = 0 OrElse db2.CurrentRow Is Nothing Then Exit Sub
        slrow1 = db2.CurrentRow.Index
    End Sub

    Private Sub db2_DoubleClick(sender As Object, e As EventArgs) Handles db2.DoubleClick
        ' -1 tells MuestraComprobante that db2 has no receipt column, so the receipt is looked up.
        MuestraComprobante(db2, slrow1, -1)
    End Sub

    Private Sub db2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles db2.KeyPress
        If e.KeyChar = Chr(13) Then MuestraComprobante(db2, slrow1, -1)
    End Sub

    ''' <summary>
    ''' Abre en la ficha el comprobante de la fila. El histórico no lista el número de recibo
    ''' (colRecibo -1): se toma del documento y el sujeto de la fila.
    ''' </summary>
    Private Sub MuestraComprobante(grid As DataGridView, fila As Integer, colRecibo As Integer)
        ' Nothing opens while TlAplicaRetenc is enabled, because AbrirComproBante clears the form
        ' before loading.
        If grid.RowCount = 0 Or TlAplicaRetenc.Enabled Then Exit Sub
        Dim recibo As String = ""
        If colRecibo >= 0 Then
            recibo = grid.Item(colRecibo, fila).Value
        Else
            ' A dedicated connection is used here, so the shared CoN and MyCommand are left
            ' untouched.
            Using cn As New MySqlConnection(New MySqlConnectionStringBuilder With {.Server = Ser_localHost, .Database = DBGlobal, .UserID = UserDordaBexRoot, .Password = PassDordaBexRoot}.ToString)
                cn.Open()
                ' The history row is matched on rif (column 1), document number (column 4) and
                ' control number (column 5). LIMIT 1 keeps the first match.
                Dim cmd As New MySqlCommand("select perecibo from retmcpal where perif=@perif and pendoc=@pendoc and penctrl=@penctrl limit 1", cn)
                cmd.Parameters.AddWithValue("@perif", grid.Item(1, fila).Value)
                cmd.Parameters.AddWithValue("@pendoc", grid.Item(4, fila).Value)
                cmd.Parameters.AddWithValue("@penctrl", grid.Item(5, fila).Value)
                ' Appending "" turns a missing match into an empty receipt number.
                recibo = cmd.ExecuteScalar() & ""
            End Using
        End If
        ' Both grids keep the rif in column 1. A successful load switches to the third tab.
        If AbrirComproBante(recibo, grid.Item(1, fila).Value) Then
            TabControl1.SelectTab(2)
            ' Only vouchers from the current period grid can be edited or annulled. History
            ' vouchers open read-only.
            TlEditarComprobante.Enabled = colRecibo >= 0
            TlAnular.Enabled = colRecibo >= 0
        End If
    End Sub
End Class
