' Adds to the client form the print and export of the payment history, a batch routine that
' rebuilds unpaid receivables from their originating sales documents, setup of the currency
' buttons, and a duplicate check on the identification field. The rebuild starts from a confirming
' menu handler, which calls RestaurarDeudasporDocuemntoOriginal. That routine reads unpaid rows of
' deudacustomerlist through the shared CoN, MyCommand and MyAdapter objects. For each row it
' queries ventas through the two lookup functions, which each open their own MySQL connection. It
' buffers all results, closes CoN, and then writes each row back with its own UPDATE through
' CrearVarios.
Imports MySql.Data.MySqlClient

Partial Public Class Clientes
    Inherits System.Windows.Forms.Form

    Private Sub TlPrintHis_Click(sender As Object, e As EventArgs) Handles TlPrintHis.Click
        ' Printing is refused while cmdsalvar is enabled, when the client id label parses to 0, or
        ' when the history grid has no rows.
        If cmdsalvar.Enabled = True Then Exit Sub
        If Val(lblidcl.Text) = 0 Then Exit Sub
        If Dbpagohis.Rows.Count = 0 Then Exit Sub
        ImprimirTodos(0, True)
    End Sub

    ''' <summary>
    ''' Export needs history rows and a disabled cmdsalvar, the same gate the print button uses.
    ''' </summary>
    Private Sub btnexporthis_Click(sender As Object, e As EventArgs) Handles TlExporthis.Click
        If Dbpagohis.RowCount = 0 Then Exit Sub
        If cmdsalvar.Enabled = True Then Exit Sub
        Dim ArchivoCsv As New SaveFileDialog
        ArchivoCsv.Title = "Historico de Pagos Cliente (" & lblidcl.Text & ")"
        ' Both filter entries lead to the same call, which always passes vbTab as the delimiter,
        ' so the chosen extension does not change the separator.
        ArchivoCsv.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        ' Any exception from the dialog or the export is swallowed, so such a failure shows no
        ' message.
        Try
            If ArchivoCsv.ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' The heading combines the client name and RIF, and the Boolean result of
                ' ExportarReporteS chooses which message is shown.
                If ExportarReporteS(Dbpagohis, "Historico de Pagos del Cliente (" & txtnombre.Text & ", " & txtrif.Text & ")", ArchivoCsv.FileName, "", vbTab, False) Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
                End If

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Finds fpedid in ventas for a document number, type string and optional date, and returns 0
    ''' when nothing matches.
    ''' </summary>
    Friend Function ObtieneNumerodePedido(ByVal ndoc As String, ByVal eltipo As String, ByVal FechaSearch As String) As Double
        Dim LaData As New MySqlConnectionStringBuilder
        LaData.Server = Ser_localHost
        LaData.Database = DBGlobal
        LaData.UserID = UserDordaBexRoot
        LaData.Password = PassDordaBexRoot
        LaData.ConnectionTimeout = 240
        Dim NewCmnd As String
        Dim Intactexistentes As Integer = 0
        Try

            Using CN As New MySqlConnection(LaData.ToString)
                CN.Open()
                Dim Tip As String = ""
                ' The fnumero condition is added only when ndoc is non-empty and not "0".
                If ndoc.Length > 0 Then
                    If Not ndoc = "0" Then
                        If Tip.Length > 6 Then
                            Tip = Tip & " and fnumero =@ndoc"
                        Else
                            Tip = "fnumero =@ndoc"
                        End If

                    End If
                End If
                Tip = Tip & " and ftipo =@tipo"
                Dim dtfec As String = ""
                If Not FechaSearch = "" Then
                    dtfec = " and fdate=@fecha"
                End If
                NewCmnd = "select fpedid from ventas where " & Tip & dtfec & ""
                Dim MyCMD As New MySqlCommand(NewCmnd, CN)
                MyCMD.Parameters.AddWithValue("@ndoc", ndoc)
                MyCMD.Parameters.AddWithValue("@tipo", eltipo)
                If Not FechaSearch = "" Then
                    ' The date text is converted by FechaFormatedYMD before binding, so the fdate
                    ' comparison receives that format.
                    MyCMD.Parameters.AddWithValue("@fecha", FechaFormatedYMD(FechaSearch))
                End If
                ' When several rows match, the last row read overwrites earlier ones. When no row
                ' matches, the result stays 0.
                Using MDRDR As MySqlDataReader = MyCMD.ExecuteReader
                    While MDRDR.Read
                        Intactexistentes = MDRDR.GetInt32("fpedid")
                    End While
                    CN.Close()
                    CN.Dispose()
                End Using
            End Using

            Return Intactexistentes
        Catch ex As Exception
            ' Any error also returns 0, which the caller cannot tell apart from no match.
            Return 0
        End Try
    End Function


    ''' <summary>
    ''' Returns a three-element array: element 0 is ftotal, element 1 is fameri (0 when it is NULL),
    ''' and element 2 always stays 0.
    ''' </summary>
    Friend Function ObtieneTasaCambioDocumentoOriginal(ByVal npedido As String, ByVal ndoc As String, ByVal eltipo As String, ByVal FechaSearch As String) As Double()
        Dim LaData As New MySqlConnectionStringBuilder
        LaData.Server = Ser_localHost
        LaData.Database = DBGlobal
        LaData.UserID = UserDordaBexRoot
        LaData.Password = PassDordaBexRoot
        LaData.ConnectionTimeout = 240
        Dim NewCmnd As String
        Dim Intactexistentes As Double() = {0, 0, 0}
        Try

            Using CN As New MySqlConnection(LaData.ToString)
                CN.Open()
                Dim Tip As String = ""
                ' A positive order number selects by fpedid alone, and the document number is used
                ' only when there is no order number.
                If Val(npedido) > 0 Then
                    Tip = "fpedid =@pedido"
                Else
                    If ndoc.Length > 0 Then
                        If Not ndoc = "0" Then
                            If Tip.Length > 6 Then
                                Tip = Tip & " and fnumero =@ndoc"
                            Else
                                Tip = "fnumero =@ndoc"
                            End If

                        End If
                    End If
                End If
                Tip = Tip & " and ftipo =@tipo"
                Dim dtfec As String = ""
                If Not FechaSearch = "" Then
                    dtfec = " and fdate=@fecha"
                End If

                NewCmnd = "select ftotal,fmoneda,fameri,fncd from ventas where " & Tip & dtfec & ""
                Dim MyCMD As New MySqlCommand(NewCmnd, CN)
                ' Both @pedido and @ndoc are always bound, whichever of them the WHERE text
                ' actually uses.
                MyCMD.Parameters.AddWithValue("@pedido", npedido)
                MyCMD.Parameters.AddWithValue("@ndoc", ndoc)
                MyCMD.Parameters.AddWithValue("@tipo", eltipo)
                If Not FechaSearch = "" Then
                    MyCMD.Parameters.AddWithValue("@fecha", FechaFormatedYMD(FechaSearch))
                End If
                Using MDRDR As MySqlDataReader = MyCMD.ExecuteReader
                    ' With several matches the last row read wins.
                    While MDRDR.Read
                        Dim totaldeota As Double = MDRDR.GetDouble("ftotal")
                        Dim tasadeventa As Double = 0
                        If Not MDRDR.IsDBNull(MDRDR.GetOrdinal("fameri")) Then tasadeventa = MDRDR.GetDouble("fameri")
                        Dim lamonedelaventa As String = MDRDR.GetString("fmoneda")
                        Intactexistentes(0) = totaldeota
                        Intactexistentes(1) = tasadeventa
                    End While
                    CN.Close()
                    CN.Dispose()
                End Using
            End Using

            Return Intactexistentes
        Catch ex As Exception
            ' On error the array is returned as filled so far, which is {0,0,0} if the failure
            ' happens before any read.
            Return Intactexistentes
        End Try
    End Function

    Public Function RestaurarDeudasporDocuemntoOriginal() As Boolean
        ' When ConectaLe fails, Exit Function returns the default False.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Function
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' Only receivables with nothing paid (ltotalpagado=0) are rebuilt.
        MyCommand.CommandText = "select * from deudacustomerlist where ltotalpagado=0"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim nr As Integer
            nr = MyData.Rows.Count
            ' With no rows, the connection is closed and False is returned before any UPDATE is
            ' built.
            If nr = 0 Then Call CN_Close(CoN) : Return False
            ' The array has nr+1 by 7 slots, of which columns 0 to 5 are used: 0 lyo, 1 total, 2
            ' paid, 3 rate, 4 document type, 5 order number.
            Dim Datosdeventa(nr, 6) As String
            'Obteniendo datos de documentos a convertir
            Dim Wy As Integer
            Dim Imon, ital As Byte
            Dim Iob As String
            Dim Iptotal, Ipagos As Double
            Dim ncamb, datosorgin() As Double
            ToolStripProgressBar1.Maximum = nr
            Dim ldocnum, lfec As String
            Dim lped As Integer

            For Wy = 0 To nr - 1
                Datosdeventa(Wy, 0) = Val(MyData.Rows(Wy)!lyo.ToString)
                Imon = Val(MyData.Rows(Wy)!lmonedeuda.ToString)
                ital = Val(MyData.Rows(Wy)!ltipodoc.ToString)
                Iob = MyData.Rows(Wy)!lobservaciones.ToString
                Iptotal = MyData.Rows(Wy)!ltotaldeuda.ToString
                Ipagos = MyData.Rows(Wy)!ltotalpagado.ToString
                lfec = MyData.Rows(Wy)!lfecha.ToString
                ldocnum = MyData.Rows(Wy)!ldocnumber.ToString
                lped = Val(MyData.Rows(Wy)!lpedidodoc.ToString)
                ' A row with no stored order number looks one up from its document number, the
                ' official type string and its date.
                If lped = 0 Then
                    lped = ObtieneNumerodePedido(ldocnum, DevTipoDocsOficialSTR(ital), lfec)
                End If
                datosorgin = ObtieneTasaCambioDocumentoOriginal(lped, ldocnum, DevTipoDocsOficialSTR(ital), lfec)
                Dim rlpago As Double
                rlpago = datosorgin(0)
                ncamb = datosorgin(1)
                ' Fallbacks apply here. For a row with ltotaldeuda 500 and no matching sale,
                ' datosorgin is {0,0,0}, so the total stays 500 and the rate comes from the
                ' currency given by DevMonedaSTR(1).
                If rlpago <= 0 Then rlpago = Iptotal
                If ncamb = 0 Then ncamb = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(1))
                If Not Iob = "" Then
                    If Iob.Length > 2 Then
                        Dim codigooperacion As String = Iob.Substring(0, 3)
                        ' When the observation starts with "NTE" and the type is 0, the type is
                        ' replaced by DevTipoDocsOficialByte("NTE").
                        If codigooperacion = "NTE" And ital = 0 Then ital = DevTipoDocsOficialByte(codigooperacion)
                    End If
                End If
                ' Total and paid amounts are converted with the row's rate when accounts are kept
                ' in a foreign currency or when the row's own currency code is above 0.
                If CuentasEnDivisasShort > 0 Or Imon > 0 Then
                    rlpago = PriceInDifMoneyDownS(rlpago, ncamb)
                    Ipagos = PriceInDifMoneyDownS(Ipagos, ncamb)
                End If
                Datosdeventa(Wy, 1) = rlpago
                Datosdeventa(Wy, 2) = Ipagos
                Datosdeventa(Wy, 3) = ncamb
                Datosdeventa(Wy, 4) = ital
                Datosdeventa(Wy, 5) = lped
                ' The progress bar maximum is nr and the value goes up to nr-1.
                ToolStripProgressBar1.Value = Wy
                Me.Refresh()
            Next
            ' CoN is closed before the write phase, and each UPDATE goes through CrearVarios
            ' instead.
            CN_Close(CoN)
            Wy = 0
            Dim Wn As Integer = 0
            Dim AlgunosRegistrosActualizados As Boolean = False
            ToolStripProgressBar1.Value = 0
            ToolStripProgressBar1.Maximum = nr
            For Wy = 0 To nr - 1
                Dim itota, ipgs, cmbi As Double
                Dim intta As Byte
                itota = Datosdeventa(Wy, 1)
                ipgs = Datosdeventa(Wy, 2)
                cmbi = Datosdeventa(Wy, 3)
                intta = Datosdeventa(Wy, 4)
                ' lmonedeuda is set to CuentasEnDivisasShort for every row. Amounts are formatted
                ' by PrepararMontosDBLparaDB before being concatenated into the SQL text.
                Dim SQLactualiza As String = "UPDATE deudacustomerlist Set lmonedeuda=" & CuentasEnDivisasShort & ",ltipodoc=" & intta & ",ltotaldeuda=" & PrepararMontosDBLparaDB(itota) & ",lpedidodoc=" & Val(Datosdeventa(Wy, 5)) & ",ltotalpagado=" & PrepararMontosDBLparaDB(ipgs) & ",ltasacambio=" & PrepararMontosDBLparaDB(cmbi) & " WHERE lyo=" & Val(Datosdeventa(Wy, 0))
                ' Wn counts successful updates, and a single success is enough for the function to
                ' return True.
                If CrearVarios(SQLactualiza, 1) Then Wn = Wn + 1
                ToolStripProgressBar1.Value = Wy
            Next
            ToolStripProgressBar1.Value = 0
            If Wn > 0 Then AlgunosRegistrosActualizados = True
            Return AlgunosRegistrosActualizados
        Catch ex As Exception
            ' An exception closes CoN and returns False, even when some rows have already been
            ' updated.
            Call CN_Close(CoN)
            Return False
        End Try
    End Function

    Private Sub RestaurarLasCuentasPorCobrarAlOriginalDeLosDocumentosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RestaurarLasCuentasPorCobrarAlOriginalDeLosDocumentosToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        MsgBox("¡Al continuar con esta función se actualizarán todas las cuentas por cobrar no pagadas al documento original!", MsgBoxStyle.Exclamation, "Proceso de actualización")
        Dim rasa As Short
        rasa = MsgBox("¿Desea implementar estos cambios sobre todas las cuentas por cobrar no pagadas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Actualización de cuentas por cobrar en todos los clientes")
        If rasa = vbNo Then Exit Sub
        ' The process continues only if HrespA is True after Seguro(5, ...) has run.
        Seguro(5, "Actualización de cuentas por cobrar al documento original")
        If Not HrespA = True Then Exit Sub
        ' A False result shows no message.
        If RestaurarDeudasporDocuemntoOriginal() Then MsgBox("!Cambios realizados Satisfactoriamente¡", MsgBoxStyle.Information, "Cuentas por cobrar en Moneda " & DevMonedaSTR(CuentasEnDivisasShort))
    End Sub

    Private Sub txtrif_TextChanged(sender As Object, e As EventArgs) Handles txtrif.TextChanged
    End Sub


    ''' <summary>
    ''' Choosing the third currency button also marks the form content as changed.
    ''' </summary>
    Private Sub Tlmonec_Click(sender As Object, e As EventArgs) Handles tlmonec.Click
        LblMoneda.Text = tlmonec.Text
        ContenidofueCambiado = True
    End Sub

    ''' <summary>
    ''' Loads the base currency and the two alternate currencies from ModMain into the toolbar
    ''' buttons.
    ''' </summary>
    Public Sub InicioKitMonedas()
        tlmonea.Text = ModMain.Mone.ToString
        LblMoneda.Text = ModMain.Mone.ToString
        tlmoneb.Text = ModMain.Monex1.ToString
        tlmonec.Text = ModMain.Monex2.ToString
        ' An alternate button is hidden when its currency is empty or its rate is 0. Because Or
        ' evaluates both sides, the rate lookup runs even for an empty currency.
        If ModMain.Monex1.ToString = "" Or ModMain.DevMonedaValorcambioDeCobroDBL(ModMain.Monex1.ToString) = 0 Then
            tlmoneb.Visible = False
        End If
        If ModMain.Monex2.ToString = "" Or ModMain.DevMonedaValorcambioDeCobroDBL(ModMain.Monex2.ToString) = 0 Then
            tlmonec.Visible = False
        End If
        ' Tlmonsel is disabled when ModMain.PvpEnOtraMOneda is False.
        If ModMain.PvpEnOtraMOneda = False Then
            Tlmonsel.Enabled = False
        End If

    End Sub

    Private Sub txtrif_LostFocus(sender As Object, e As EventArgs) Handles txtrif.LostFocus
        ' The duplicate check runs only while cmdsalvar is enabled and Toacc is 0.
        If cmdsalvar.Enabled = True And Toacc = 0 Then
            If txtrif.Text <> "" Then
                Dim Resultado As String = ModMain.ObtenerDatosdeClientes(Me.txtrif.Text, 1)
                If Not Resultado = "" Then
                    ' ObtenerDatosdeClientes returns pipe-separated fields, and field 1 is shown
                    ' as the existing client's name before the field is cleared.
                    Dim Resp() As String = Split(Resultado, "|")
                    MsgBox("¡Ya existe un cliente con este numero de " & cmbidentifica.Text & " de Nombre: " & Resp(1) & "!", MsgBoxStyle.Exclamation, "Posible duplicación de cliente")
                    Me.txtrif.Clear()
                End If
            End If
        End If
    End Sub

End Class
