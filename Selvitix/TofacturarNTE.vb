Imports MySql.Data.MySqlClient

Public Class TofacturarNTE
    ''' <summary>
    ''' The rate the note was issued with, set by PrepararEntorno; it goes to FacturarNTEaFCT as the
    ''' old rate and also stands as the new one whenever the rate box is disabled.
    ''' </summary>
    Dim OldTasa As Double
    ' One slot per payment kind, as Emisiones.EsquemadePagoFacturar fills them (slot 8 stays empty).
    Dim Montos(11) As Double
    Dim Detalles(11) As String

    ''' <summary>
    ''' Turns the delivery note open in Emisiones into an invoice. The note's condition decides
    ''' credit or cash; a cash note's payments are printed on the invoice; a changed rate re-prices
    ''' the lines (Emisiones.FacturarNTEaFCT).
    ''' </summary>
    Friend Sub PrepararEntorno(ByVal nfecha As String, ByVal nmoneda As String, ByVal ncondicion As String, ByVal ntotal As Double, ByVal ntasa As Double)
        lblfecha.Text = nfecha
        lblmoneda.Text = nmoneda
        ' Upper-casing lets CargarPagosNTE and btnaceptar_Click compare against "CONTADO" whatever
        ' the case of the condition given.
        lblcondicion.Text = ncondicion.ToUpper
        lbltotal.Text = My_Formati(ntotal, DecTot, 1)
        OldTasa = ntasa
        TxtTasa.Text = ntasa
        ' Without a stored rate the lines cannot be re-priced.
        TxtTasa.Enabled = ntasa > 0
        lbltasaactual.Text = My_Formati(DevMonedaValorcambioDeCobroDBL(Monex1.ToString), DecTot, 1)
        ' Must run after lblcondicion is set, since CargarPagosNTE reads it; a non-numeric order
        ' number in Emisiones gives Val 0.
        CargarPagosNTE(Val(Emisiones.lblpedido.Text))
    End Sub

    Private Sub CargarPagosNTE(ByVal npedido As Integer)
        ' Every slot is cleared on each call because the loop below adds into Montos, so amounts
        ' from an earlier load would otherwise pile up.
        For n As Integer = 0 To 11
            Montos(n) = 0
            Detalles(n) = ""
        Next
        DbPagos.Rows.Clear()
        ' A credit note leaves all twelve slots at zero and empty text, and the grid empty.
        If lblcondicion.Text <> "CONTADO" Then Exit Sub
        If Not Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
        Try
            Dim Comando As New MySqlCommand("select stipopago, sdeta, smoneda, smontoa, sref, sdetb from ispagos where sidped=@pedido and stipodoc=@tipodoc and sdebehaber=0", CoN)
            Comando.Parameters.AddWithValue("@pedido", npedido)
            Comando.Parameters.AddWithValue("@tipodoc", DevTipoDocumentoSoloPagosByte("NTE"))
            Dim Tabla As New DataTable
            Dim Adaptador As New MySqlDataAdapter(Comando)
            Adaptador.Fill(Tabla)
            ' The connection is closed as soon as the table is filled; the loop only reads the
            ' in-memory rows.
            CN_Close(CoN)
            For Each Fila As DataRow In Tabla.Rows
                Dim nMedioPM As String = Fila("sdeta").ToString
                Dim nmoneday As String = DevMonedaSTR(Fila("smoneda").ToString)
                Dim nValor As Double = 0
                If IsNumeric(Fila("smontoa")) Then nValor = CDbl(Fila("smontoa"))
                Dim nref As String = Fila("sdetb").ToString
                ' The method name is cut out of sdetb and a space put in front, so "Pago 77" with
                ' method "Pago" becomes "  77".
                If nref <> "" Then nref = " " & nref.Replace(nMedioPM, "")
                Dim Slot As Integer
                ' Several rows may land in one slot: amounts add up, but the detail keeps only the
                ' last row's text. Any unlisted type, including a non-numeric one (Val 0), goes to
                ' slot 0 in the base currency or slot 4 otherwise.
                Select Case Val(Fila("stipopago").ToString)
                    Case 2 : Slot = 1
                    Case 3 : Slot = 2
                    Case 4 : If nmoneday = Mone.ToString Then Slot = 3 Else Slot = 10
                    Case 5 : Slot = 6
                    Case 6 : Slot = 11
                    Case 7 : Slot = 7
                    Case 8 : Slot = 9
                    Case 9 : If nmoneday = Mone.ToString Then Slot = 5 Else Slot = 10
                    Case Else : If nmoneday = Mone.ToString Then Slot = 0 Else Slot = 4
                End Select
                Montos(Slot) += nValor
                ' Cash in the base currency gets no detail text.
                If Slot > 0 Then Detalles(Slot) = nMedioPM & " " & Fila("sref").ToString & nref
                ' The grid lists every payment row, base-currency cash included, even though that
                ' slot carries no detail text.
                DbPagos.Rows.Add(nMedioPM, nmoneday, My_Formati(nValor, DecTot, 1), Fila("sref").ToString)
            Next
        Catch ex As Exception
            CN_Close(CoN)
            Errores_locales(Err.Number, ex.Message, "Cargando pagos de la Nota de Entrega")
        End Try
    End Sub

    Private Sub btnaceptar_Click(sender As Object, e As EventArgs) Handles btnaceptar.Click
        Dim NuevaTasa As Double = OldTasa
        If TxtTasa.Enabled Then
            If Not IsNumeric(TxtTasa.Text) OrElse CDbl(TxtTasa.Text) <= 0 Then
                MsgBox("¡Especifique una tasa de cambio válida!", MsgBoxStyle.Exclamation, "Tasa de cambio")
                TxtTasa.Focus()
                Exit Sub
            End If
            NuevaTasa = CDbl(TxtTasa.Text)
        End If
        ' "!->" lists: amounts and details, one field per slot.
        Dim MontosSTR(11) As String
        For n As Integer = 0 To 11
            MontosSTR(n) = CStr(Montos(n))
        Next
        ' Twelve amounts give eleven separators, e.g. "0!->150!->0!->..." when only slot 1 was
        ' paid 150.
        Dim NmediosA As String = Join(MontosSTR, "!->")
        Dim NmediosB As String = Join(Detalles, "!->")
        btnaceptar.Enabled = False
        ' The first argument is True for every condition other than "CONTADO"; each joined list is
        ' passed twice, filling two parameter pairs.
        If Emisiones.FacturarNTEaFCT(lblcondicion.Text <> "CONTADO", lblmoneda.Text, OldTasa, NuevaTasa, NmediosA, NmediosA, NmediosB, NmediosB) Then
            MsgBox("¡Nota de Entrega Facturada Satisfactoriamente!", MsgBoxStyle.Information, "Procesar Facturación")
        End If
        btnaceptar.Enabled = True
        ' The form closes whatever FacturarNTEaFCT returns; only success shows a message.
        Me.Close()
    End Sub

    Private Sub btncancelar_Click(sender As Object, e As EventArgs) Handles btncancelar.Click
        Me.Close()
    End Sub
End Class
