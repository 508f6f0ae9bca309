Imports MySql.Data.MySqlClient

''' <summary>
''' Retenciones de ISLR recibidas: el cliente retiene ISLR sobre un documento de venta (tabla
''' retrecibidas, rr_tiporet 'ISLR'). Se busca el documento en VENTAS, se registra el comprobante
''' y se listan los del mes. RetMcpal es la misma pantalla para las retenciones municipales.
''' </summary>
Public Class RetIslr
    ''' <summary>
    ''' Used three ways: as the window title, as rr_tiporet when inserting, and as the filter when
    ''' listing. RetMcpal sets it to "MCPAL" in its constructor, before Load runs, so one form
    ''' serves both retention kinds.
    ''' </summary>
    Protected TipoRet As String = "ISLR"

    Private Sub RetIslr_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Location = New Point(5, 7)
        ' The title is built at load time from TipoRet, so a subclass must set TipoRet before the
        ' form is shown.
        Me.Text = "Retenciones de " & TipoRet & " Recibidas"
        ' Quien abre la pantalla con un documento ya escrito (retener) lo encuentra buscado.
        If txtnro.Text <> "" And Val(lblpedido.Text) = 0 Then BuscarDocumento()
        ' The first list load happens here. DateMes_ValueChanged skips the query until the form is
        ' visible.
        CargarRetenciones()
    End Sub

    Friend Sub NewRetenISLR()
        ' "0" in lblpedido marks "no document found". BtnGuardar refuses to save while it holds 0.
        lblpedido.Text = "0"
        lblcliente.Text = "" : lblrif.Text = "" : lblbase.Text = "" : lbltotal.Text = ""
        txtnro.Text = "" : txtserial.Text = "" : txtcomprobante.Text = "" : txtretenido.Text = "" : txtporcentaje.Text = "0"
        cmbtipo.Text = "01 Factura"
        datefecha1.Value = Now.Date
        dateretencion.Value = Now.Date
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        NewRetenISLR()
    End Sub

    ''' <summary>
    ''' El tipo llega como "01 Factura" o como el código de VENTAS ("FCT").
    ''' </summary>
    Private Function TipoDocumento() As String
        ' Only the first two characters of the trimmed, upper-cased text are checked. "01 Factura"
        ' gives "01" and "FCT" gives "FC", and both map to "FCT".
        Select Case Microsoft.VisualBasic.Left(Trim(cmbtipo.Text), 2).ToUpper
            Case "01", "FC" : Return "FCT"
            Case "02", "ND" : Return "NDB"
            Case "03", "NC" : Return "NCD"
        End Select
        ' Any other text is passed on whole, trimmed and upper-cased, so "otro" is searched as
        ' ftipo "OTRO".
        Return Trim(cmbtipo.Text).ToUpper
    End Function

    Private Sub btnprop_Click(sender As Object, e As EventArgs) Handles btnprop.Click
        If txtnro.Text = "" Then
            MsgBox("¡Escriba el Número de Documento!", MsgBoxStyle.Exclamation, "datos incompletos")
            txtnro.Focus()
            Exit Sub
        End If
        BuscarDocumento()
    End Sub

    ''' <summary>
    ''' Busca el documento y propone el monto retenido: la base por el porcentaje escrito.
    ''' </summary>
    Private Sub BuscarDocumento()
        ' The result labels are cleared first. A failed or empty search then leaves lblpedido at
        ' "0", which blocks saving.
        lblpedido.Text = "0" : lblcliente.Text = "" : lblrif.Text = "" : lblbase.Text = "" : lbltotal.Text = ""
        ' On a failed connection the search ends here with the labels cleared and no not-found
        ' message.
        If Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Try
            ' The serial filter applies only when a serial is typed, and spaces are removed on
            ' both sides. abs() makes base and total positive even when the stored amounts are
            ' negative. Only the first matching row is read.
            Dim Comando As New MySqlCommand("select fpedid, fclienterif, fclienten, abs(fbase1+fbase2+fbase3+fbase4+fexento) as base, abs(ftotal) as total from ventas where ftipo=@ftipo and fnumero=@fnumero and fdate=@fdate and (@serial='' or replace(ffctcontrol,' ','')=@serial);", CoN)
            Comando.Parameters.AddWithValue("@ftipo", TipoDocumento())
            Comando.Parameters.AddWithValue("@fnumero", Trim(txtnro.Text))
            Comando.Parameters.AddWithValue("@fdate", datefecha1.Value.Date)
            Comando.Parameters.AddWithValue("@serial", Replace(Trim(txtserial.Text), " ", ""))
            Using Lector As MySqlDataReader = Comando.ExecuteReader()
                If Lector.Read Then
                    lblpedido.Text = Lector("fpedid").ToString
                    lblrif.Text = Lector("fclienterif").ToString
                    lblcliente.Text = Lector("fclienten").ToString
                    ' These labels are later read back with CDbl, both when saving and when
                    ' proposing the retained amount, so their formatted text must parse as a
                    ' number.
                    lblbase.Text = My_Formati(CDbl(Lector("base")), DecTot, 0)
                    lbltotal.Text = My_Formati(CDbl(Lector("total")), DecTot, 0)
                End If
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Buscar documentos")
        End Try
        ' The connection is closed after both the success path and the error path.
        CN_Close(CoN)
        ' A non-zero lblpedido means the document was found.
        If Val(lblpedido.Text) = 0 Then
            MsgBox("¡" & cmbtipo.Text & " (" & txtnro.Text & ") No  Encontrada!", MsgBoxStyle.Exclamation, "Buscar documentos")
        ElseIf IsNumeric(txtporcentaje.Text) AndAlso CDbl(Reemplazardecimales(txtporcentaje.Text)) > 0 Then
            ' Example: base 1000 and percentage 3 give 1000 * 3 / 100 = 30. If the percentage is
            ' missing or 0, txtretenido keeps whatever it held.
            txtretenido.Text = My_Formati(CDbl(lblbase.Text) * CDbl(Reemplazardecimales(txtporcentaje.Text)) / 100, DecTot, 0)
        End If
    End Sub

    Private Sub BtnGuardar_Click(sender As Object, e As EventArgs) Handles BtnGuardar.Click
        ' The checks run in this order and stop at the first failure: document found, voucher
        ' number present, amount positive, amount not above the base, date not after the cash
        ' date.
        If Val(lblpedido.Text) = 0 Then
            MsgBox("¡Busque primero el documento retenido!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        If Trim(txtcomprobante.Text) = "" Then
            MsgBox("¡Falta el Numero de comprobante de Retención!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtcomprobante.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtretenido.Text) OrElse CDbl(Reemplazardecimales(txtretenido.Text)) <= 0 Then
            MsgBox("¡Escriba el monto retenido!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtretenido.Focus()
            Exit Sub
        End If
        ' An amount equal to the base is accepted. Only a larger one is refused.
        If CDbl(Reemplazardecimales(txtretenido.Text)) > CDbl(lblbase.Text) Then
            MsgBox("¡No puede Retener un monto mayor a la base del documento!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txtretenido.Focus()
            Exit Sub
        End If
        ' The upper limit is the date shown in Main.LblFecaja. Today's system date is not used.
        If dateretencion.Value.Date > CDate(Main.LblFecaja.Text) Then
            MsgBox("¡La fecha seleccionada es mayor a la fecha actual!", MsgBoxStyle.Exclamation, "Retenciones")
            dateretencion.Focus()
            Exit Sub
        End If
        If Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Try
            ' Every value is passed as a parameter. The customer, RIF and base come from the
            ' labels filled by BuscarDocumento.
            Dim Comando As New MySqlCommand("INSERT INTO retrecibidas(rr_tiporet, rr_pedid, rr_tipodoc, rr_numero, rr_fechadoc, rr_rif, rr_cliente, rr_base, rr_comprobante, rr_fecharet, rr_monto) VALUES(@tiporet, @pedid, @tipodoc, @numero, @fechadoc, @rif, @cliente, @base, @comprobante, @fecharet, @monto);", CoN)
            Comando.Parameters.AddWithValue("@tiporet", TipoRet)
            Comando.Parameters.AddWithValue("@pedid", CInt(Val(lblpedido.Text)))
            Comando.Parameters.AddWithValue("@tipodoc", TipoDocumento())
            Comando.Parameters.AddWithValue("@numero", Trim(txtnro.Text))
            Comando.Parameters.AddWithValue("@fechadoc", datefecha1.Value.Date)
            Comando.Parameters.AddWithValue("@rif", lblrif.Text)
            Comando.Parameters.AddWithValue("@cliente", lblcliente.Text)
            Comando.Parameters.AddWithValue("@base", CDbl(lblbase.Text))
            Comando.Parameters.AddWithValue("@comprobante", Trim(txtcomprobante.Text))
            Comando.Parameters.AddWithValue("@fecharet", dateretencion.Value.Date)
            Comando.Parameters.AddWithValue("@monto", CDbl(Reemplazardecimales(txtretenido.Text)))
            Comando.ExecuteNonQuery()
            ' The connection is closed before the message. After a success the form is reset and
            ' the month list reloaded.
            CN_Close(CoN)
            MsgBox("¡Retención Aplicada Satisfactoriamente!", MsgBoxStyle.Information, "Retención Aplicada")
            NewRetenISLR()
            CargarRetenciones()
        Catch ex As Exception
            ' On failure the entered data stays on screen so the save can be retried.
            CN_Close(CoN)
            MsgBox("¡Imposible Aplicar Retención!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Retención No Aplicada")
        End Try
    End Sub

    ''' <summary>
    ''' Las retenciones de este tipo con fecha de comprobante en el mes de DateMes.
    ''' </summary>
    Private Sub CargarRetenciones()
        ' The grid is cleared before connecting, so a failed connection leaves an empty list and
        ' lblsuma unchanged.
        Db1.Rows.Clear()
        If Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Try
            ' The month is matched with year() and month() of the voucher date, taken from
            ' DateMes.
            Dim Comando As New MySqlCommand("select rr_id, rr_fecharet, rr_comprobante, rr_tipodoc, rr_numero, rr_rif, rr_cliente, rr_base, rr_monto from retrecibidas where rr_tiporet=@tiporet and year(rr_fecharet)=@anio and month(rr_fecharet)=@mes order by rr_fecharet asc;", CoN)
            Comando.Parameters.AddWithValue("@tiporet", TipoRet)
            Comando.Parameters.AddWithValue("@anio", DateMes.Value.Year)
            Comando.Parameters.AddWithValue("@mes", DateMes.Value.Month)
            Dim Suma As Double = 0
            Using Lector As MySqlDataReader = Comando.ExecuteReader()
                While Lector.Read
                    ' The cell order is fixed here. BtnEliminar reads cell 0 as rr_id and cell 2
                    ' as the voucher number.
                    Db1.Rows.Add(Lector("rr_id").ToString, CDate(Lector("rr_fecharet")).ToShortDateString, Lector("rr_comprobante").ToString, Lector("rr_tipodoc").ToString, Lector("rr_numero").ToString, Lector("rr_rif").ToString, Lector("rr_cliente").ToString, My_Formati(CDbl(Lector("rr_base")), DecTot, 0), My_Formati(CDbl(Lector("rr_monto")), DecTot, 0))
                    ' The total adds the raw database amounts, not the formatted cell text.
                    Suma += CDbl(Lector("rr_monto"))
                End While
            End Using
            ' The total label changes only when the query completes without error.
            lblsuma.Text = "Total retenido " & Mone.ToString & ": " & My_Formati(Suma, DecTot, 0)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Retenciones")
        End Try
        CN_Close(CoN)
    End Sub

    Private Sub DateMes_ValueChanged(sender As Object, e As EventArgs) Handles DateMes.ValueChanged
        ' Changes made before the form is visible are ignored. Load then does the first query.
        If Me.Visible Then CargarRetenciones()
    End Sub

    Private Sub BtnEliminar_Click(sender As Object, e As EventArgs) Handles BtnEliminar.Click
        ' With no row selected the click does nothing.
        If Db1.CurrentRow Is Nothing Then Exit Sub
        If MsgBox("¿Desea eliminar el comprobante " & Convert.ToString(Db1.CurrentRow.Cells(2).Value) & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Retenciones") = MsgBoxResult.No Then Exit Sub
        If Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Try
            Dim Comando As New MySqlCommand("DELETE FROM retrecibidas WHERE rr_id=@id;", CoN)
            ' rr_id comes from hidden cell 0 of the selected row, converted with Val and CInt.
            Comando.Parameters.AddWithValue("@id", CInt(Val(Convert.ToString(Db1.CurrentRow.Cells(0).Value))))
            Comando.ExecuteNonQuery()
            MsgBox("¡Retención Eliminada Satisfactoriamente!", MsgBoxStyle.Information, "Retenciones")
        Catch ex As Exception
            MsgBox("¡Imposible eliminar la Retención!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Retenciones")
        End Try
        CN_Close(CoN)
        ' The list is reloaded whether or not the delete succeeded, so the grid shows what the
        ' table now holds.
        CargarRetenciones()
    End Sub

    Private Sub BtnSalir_Click(sender As Object, e As EventArgs) Handles BtnSalir.Click
        Me.Close()
    End Sub
End Class
