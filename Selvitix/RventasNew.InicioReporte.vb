' Drives a sales-document browsing form: a period combo fills two date pickers, and a caption
' describes the chosen period. Row actions open a selected document or export rows, and menu items
' launch report, search and export windows over the grid Db1. Changing the combo or either picker
' calls Seleccionar, which rebuilds the caption in lblOpcione and keeps a copy in CmbMoving.Tag.
' Report handlers call Seleccionar(True) first so their titles hold only the period text. A timer
' re-clicks TlConsultar to refresh the grid while the live view is active.
Imports System.Text
Imports MySql.Data.MySqlClient

Partial Public Class RventasNew
    Inherits System.Windows.Forms.Form

    Private Sub Proceder()
        ' Uses the row index in Slrow1. Column 1 holds the document type, columns 2 and 3 are
        ' passed as the document keys, and column 0 is passed as the fourth argument.
        If Db1.Rows.Count < 1 Then Exit Sub 'Sin Datos
        Dim TipoDoc As String = Db1.Item(1, Slrow1).Value
        ' FCT, NCD, NDB and NTE open in the Emisiones dialog. Every other type is treated as a
        ' receipt and opens in EmiteRecibos.
        If TipoDoc = "FCT" Or TipoDoc = "NCD" Or TipoDoc = "NDB" Or TipoDoc = "NTE" Then
            If MostrarMyDocumento(Db1.Item(2, Slrow1).Value, Db1.Item(3, Slrow1).Value, TipoDoc, Db1.Item(0, Slrow1).Value, False, 1) Then
                Emisiones.ShowDialog()
            Else
                MsgBox("¡Imposible mostrar el Documento seleccionado!", MsgBoxStyle.Exclamation, "Datos no encontrados")
            End If
        Else
            If MostrarReciboHistorico(Db1.Item(2, Slrow1).Value, Db1.Item(3, Slrow1).Value, TipoDoc, 1) Then
                EmiteRecibos.ShowDialog()
            Else
                MsgBox("¡Imposible mostrar el Documento seleccionado!", MsgBoxStyle.Exclamation, "Datos no encontrados")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the period combo, defaults it to HOY and builds the first caption from the current
    ''' picker values.
    ''' </summary>
    Friend Sub InicioReporte()
        CmbMoving.Items.Clear()

        CmbMoving.Items.Add("HOY")
        CmbMoving.Items.Add("AYER")
        CmbMoving.Items.Add("EL DIA")
        CmbMoving.Items.Add("MES ACTUAL")
        CmbMoving.Items.Add("MES ANTERIOR")
        CmbMoving.Items.Add("MES")
        CmbMoving.Items.Add("AÑO ACTUAL")
        CmbMoving.Items.Add("AÑO ANTERIOR")
        CmbMoving.Items.Add("POR RANGO")
        CmbMoving.Text = "HOY"
        Seleccionar()
    End Sub

    ''' <summary>
    ''' Every key except Enter is swallowed by setting KeyChar to zero, so the period can only be
    ''' picked from the list and never typed in.
    ''' </summary>
    Private Sub Cmbmoving_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CmbMoving.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                Exit Sub
            Case Else
        End Select
        e.KeyChar = ChrW(0)
    End Sub

    ''' <summary>
    ''' Derives the date range from the cash date text in Main.LblFecaja. Date1 and Date2 are
    ''' enabled only for the periods that need user input. HOY and any unmatched text fall to the
    ''' Else branch, giving a one-day range on the cash date.
    ''' </summary>
    Private Sub Cmbmoving_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbMoving.SelectedIndexChanged
        Date1.Enabled = False
        Date2.Enabled = False
        Dim Fec1 As Date
        Dim Fec2 As Date
        If CmbMoving.Text = "AYER" Then
            ' DateAdd returns a Date, and ToString turns it into text that is parsed back into
            ' Fec1. Example: a cash date of 15/03 gives 14/03 for both ends.
            Fec1 = DateAdd(DateInterval.Day, -1, CDate(Main.LblFecaja.Text)).ToString
            Fec2 = Fec1
        ElseIf CmbMoving.Text = "EL DIA" Then
            Fec1 = Main.LblFecaja.Text
            Fec2 = Main.LblFecaja.Text
            Date1.Enabled = True
            Date1.Focus()
        ElseIf CmbMoving.Text = "MES ACTUAL" Then
            Fec1 = Inicio_del_Mes(Main.LblFecaja.Text)
            With CDate(Main.LblFecaja.Text)
                ' The range ends on the cash date itself, not at the end of the month.
                Fec2 = DateSerial(.Year, .Month, .Day)
            End With
        ElseIf CmbMoving.Text = "MES ANTERIOR" Then
            ' DateAdd clamps to the last valid day, so 31/03 minus one month gives the end of
            ' February. That day then goes through Inicio_del_Mes, and Fec2 is taken from the
            ' result.
            Fec1 = DateAdd(DateInterval.Month, -1, CDate(Main.LblFecaja.Text)).ToString
            Fec1 = Inicio_del_Mes(Fec1)
            Fec2 = Fin_del_Mes(Fec1)
        ElseIf CmbMoving.Text = "MES" Then
            ' Starts from whatever month the picker already shows, so the user can then change
            ' Date1 to pick another month.
            Fec1 = Inicio_del_Mes(Date1.Value)
            Fec2 = Fin_del_Mes(Fec1)
            Date1.Enabled = True
            Date1.Focus()
        ElseIf CmbMoving.Text = "AÑO ACTUAL" Then
            Fec1 = Inicio_del_Año(Main.LblFecaja.Text)
            With CDate(Main.LblFecaja.Text)
                Fec2 = DateSerial(.Year, .Month, .Day)
            End With
        ElseIf CmbMoving.Text = "AÑO ANTERIOR" Then
            Fec1 = DateAdd(DateInterval.Year, -1, CDate(Main.LblFecaja.Text)).ToString
            Fec1 = Inicio_del_Año(Fec1)
            Fec2 = Fin_del_Año(Fec1)
        ElseIf CmbMoving.Text = "POR RANGO" Then
            Fec1 = Main.LblFecaja.Text
            Fec2 = Main.LblFecaja.Text
            Date1.Enabled = True
            Date2.Enabled = True
            Date1.Focus()
        Else
            Fec1 = Main.LblFecaja.Text
            Fec2 = Main.LblFecaja.Text
        End If
        ' Setting either picker raises its ValueChanged handler, which calls Seleccionar. The
        ' explicit call below still rebuilds the caption even when neither value actually changed.
        Date1.Value = Fec1
        Date2.Value = Fec2
        Seleccionar()
    End Sub

    ''' <summary>
    ''' chispa=True drops the "Reporte de Documentos" prefix, so report titles receive only the
    ''' period part.
    ''' </summary>
    Private Sub Seleccionar(Optional chispa As Boolean = False)

        If Not chispa Then
            lblOpcione.Tag = "Reporte de Documentos"
        Else
            lblOpcione.Tag = ""
        End If
        ' Fec2 is read from Date1, not Date2. The month and year captions therefore describe the
        ' start of the range.
        Dim Fec2 As Date = Date1.Value
        Dim respon As String = ""
        If CmbMoving.Text = "HOY" Then
            respon = " De " & CmbMoving.Text & " (" & Date1.Value & ")"
        ElseIf CmbMoving.Text = "AYER" Then
            respon = " De " & CmbMoving.Text & " (" & Date1.Value & ")"
        ElseIf CmbMoving.Text = "EL DIA" Then
            respon = " De " & CmbMoving.Text & " (" & Date1.Value & ")"
            ' Keeps a single-day range when the user edits Date1. Assigning Date2 fires
            ' Date2_ValueChanged and re-enters this method once; the next assignment finds the
            ' same value and raises no further event.
            Date2.Value = CDate(Date1.Value)
        ElseIf CmbMoving.Text = "MES ACTUAL" Then
            respon = " Del Mes " & Dev_Mes(Val(Fec2.Month)) & " - " & Fec2.Year
        ElseIf CmbMoving.Text = "MES ANTERIOR" Then
            respon = " Del Mes " & Dev_Mes(Val(Fec2.Month)) & " - " & Fec2.Year
        ElseIf CmbMoving.Text = "MES" Then
            respon = " Del Mes " & Dev_Mes(Val(Fec2.Month)) & " - " & Fec2.Year
            ' For MES, the end date follows any new start month the user picks, so the range
            ' always covers the whole month shown in Date1.
            Date2.Value = Fin_del_Mes(Date1.Value)
        ElseIf CmbMoving.Text = "AÑO ACTUAL" Then
            respon = " Del Año " & Fec2.Year
        ElseIf CmbMoving.Text = "AÑO ANTERIOR" Then
            respon = " Del Año " & Fec2.Year
        ElseIf CmbMoving.Text = "POR RANGO" Then
            respon = " Por Rango Desde (" & Date1.Value & ") Hasta (" & Date2.Value & ")"
        End If
        ' A period text not matched above leaves respon empty, so the caption holds only the
        ' prefix.
        lblOpcione.Text = lblOpcione.Tag & respon
        CmbMoving.Tag = respon
    End Sub

    Private Sub Date1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Date1.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                ' Enter submits the query when only one date is editable. In POR RANGO it moves to
                ' the end date first.
                If Not Date2.Enabled Then
                    TlConsultar.PerformClick()
                Else
                    Date2.Focus()
                End If
        End Select
    End Sub

    Private Sub Date2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Date2.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                ' Enter on the end date runs the query only while TlConsultar is enabled.
                If TlConsultar.Enabled Then
                    TlConsultar.PerformClick()
                End If
        End Select
    End Sub

    Private Sub Date2_ValueChanged(sender As Object, e As EventArgs) Handles Date2.ValueChanged
        Seleccionar()
    End Sub

    Private Sub Date1_ValueChanged(sender As Object, e As EventArgs) Handles Date1.ValueChanged
        Seleccionar()
    End Sub

    ''' <summary>
    ''' Each exported document goes to the same file name nfile.
    ''' </summary>
    Private Sub ExportarDocumentosIndividuales(nfile As String)
        Dim i, cuenta As Integer
        For i = 0 To Db1.Rows.Count - 1
            ' Only FCT, NCD and NDB rows are exported. A row counts only when it loads into
            ' Emisiones and ExportarFacturita reports success.
            If Db1.Item(1, i).Value = "FCT" Or Db1.Item(1, i).Value = "NCD" Or Db1.Item(1, i).Value = "NDB" Then
                Dim fr As String = Db1.Item(1, i).Value
                If MostrarMyDocumento(Db1.Item(2, i).Value, Db1.Item(3, i).Value, fr, Db1.Item(0, i).Value, False, 1) Then
                    If Emisiones.ExportarFacturita(nfile, fr) Then
                        cuenta += 1
                    End If
                End If
            End If
        Next
        ' No message is shown when nothing was exported, for example on an empty grid.
        If cuenta > 0 Then
            MsgBox("¡Se han exportado " & cuenta & " Documentos !", MsgBoxStyle.Information, "Exportado Satisfactoriamente")
        End If
        ' Emisiones is closed and disposed once, after all rows, because it was reused for each
        ' document in the loop.
        Emisiones.Close()
        Emisiones.Dispose()
    End Sub

    ''' <summary>
    ''' subji must be a DataGridView, or the cast fails and the Catch returns False. The output
    ''' holds company header lines, the title, a column header, one block per row and FinalLine.
    ''' </summary>
    Public Function ExportarH1(subji As Object, titulos As String, nfile As String, FinalLine As String) As Boolean
        Dim Data1 As DataGridView = subji
        Dim outp As New StringBuilder
        Try
            Dim sepdata As String = vbTab
            If sepdata = "" Then sepdata = ";"
            ' A tab is the default separator. A name ending in .csv in any letter case, such as
            ' "ventas.csv", switches it to a semicolon.
            If Microsoft.VisualBasic.Right(nfile, 4).ToUpper = ".CSV" Then sepdata = ";"
            ' The company name and tax ID are appended with no separator between them.
            outp.Append(NombreEmpresa.ToString)
            outp.Append(RifEmpresa.ToString)
            outp.Append(ControlChars.CrLf)
            outp.Append(titulos)
            outp.Append(ControlChars.CrLf)
            outp.Append("Fecha" & sepdata & "Tipo" & sepdata & "Documento # " & sepdata & "Pedido" & sepdata & "Cliente" & sepdata & IDpais.ToString & sepdata & "Vendedor" & sepdata & "Detalles" & sepdata & "Cantidad" & sepdata & "Codigo" & sepdata & "Descripción" & sepdata & "Departamento" & sepdata & "Precio" & sepdata & "Dcto x UNI" & sepdata & "Precio - Dcto." & sepdata & "Total" & sepdata & IVApais.ToString & " %" & sepdata & IVApais.ToString & sepdata & "Costos" & sepdata & "Otros Datos" & sepdata & "Otros Datos" & ControlChars.CrLf)

            Dim i, ii As Integer
            For i = 0 To Data1.Rows.Count - 1
                Dim Det As String = Data1.Item(5, i).Value
                Dim Eesarevocado As Boolean = False
                ' Column 5 holds the details text; "ANULADO" in any case marks the document as
                ' voided for EncontrarProdutsEn. A null value makes ToUpper throw, which ends the
                ' export with False.
                If Det.ToUpper = "ANULADO" Then Eesarevocado = True
                ' Columns are written in the order 0, 1, 3, 2, 5, 6, 25, 26, which puts column 3
                ' under the "Documento #" header and column 2 under "Pedido".
                Dim Linea1 As String = Data1.Item(0, i).Value & sepdata & Data1.Item(1, i).Value & sepdata & Data1.Item(3, i).Value & sepdata & Data1.Item(2, i).Value & sepdata & Data1.Item(5, i).Value & sepdata & Data1.Item(6, i).Value & sepdata & Data1.Item(25, i).Value & sepdata & Data1.Item(26, i).Value
                ' Column 2, column 1 and column 0 are passed as the keys. The product lines come
                ' back split by "|"; those become the chosen separator, and line feeds are removed
                ' so each row's block stays on its own lines.
                Dim nix As String = EncontrarProdutsEn(Linea1, Data1.Item(2, i).Value, Data1.Item(1, i).Value, Data1.Item(0, i).Value, Eesarevocado).Replace("|", sepdata).Replace(Chr(10), "")
                If nix <> "" Then
                    outp.Append(nix.ToString & ControlChars.CrLf)
                Else
                    ' Rows with no product data still appear, with a fixed notice after the row's
                    ' fields.
                    outp.Append(Linea1 & sepdata & "Información No disponible ... " & ControlChars.CrLf)
                End If
            Next

            outp.Append(FinalLine)
            ' File number 1 is opened in Output mode, which overwrites any existing file.
            ' PrintLine adds a final line break after the whole text.
            FileOpen(1, nfile, OpenMode.Output)
            PrintLine(1, outp.ToString)
            FileClose(1)
            Return True
        Catch ex As Exception
            ' Closes file number 1 so a failure while writing does not leave it open.
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Title is the fixed text plus the period text, since Seleccionar(True) removed the caption
    ''' prefix. Lreports receives "23" in Label1.
    ''' </summary>
    Private Sub informeDeVentasACreditoPorCobrarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InformeDeVentasACreditoPorCobrarToolStripMenuItem.Click
        VerificarConten()
        If Otr_ReporteVentasaCredito() Then
            Seleccionar(True)
            Lreports.lbltitulor.Text = "Reporte de Ventas a Crédito - " & lblOpcione.Text.ToUpper
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "23"
            Lreports.Show()
        Else
            MsgBox("¡No existe información para la fecha solicitada!", MsgBoxStyle.Exclamation, "Reportes")
        End If
    End Sub

    Private Sub ReporteDeCobrosPorVentasACreditoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InformeDeCobrosPorVentasACreditoToolStripMenuItem.Click
        VerificarConten()
        MsgBox("¡Para este reporte es Necesario tener a la vista Todos los Documentos!", MsgBoxStyle.Information, "Reportes Determinado")
        TodoToolStripMenuItem1.PerformClick()
        ' Argument 0 picks credit-sale collections; 1 and 2 are used by the two handlers below.
        ' All three send "22" to Lreports.
        If Otr_ReportedeCobranza(0) Then
            Seleccionar(True)
            Lreports.lbltitulor.Text = "Cobros Realizados por Ventas a Crédito " & lblOpcione.Text.ToUpper
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "22"
            Lreports.Show()
        Else
            MsgBox("¡No existe información para la fecha solicitada!", MsgBoxStyle.Exclamation, "Reportes")
        End If
    End Sub

    Private Sub ReporteDeAbonosPorApartadosToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles InformeDeAbonosPorApartadosToolStripMenuItem1.Click
        VerificarConten()
        MsgBox("¡Para este reporte es Necesario tener a la vista Todos los Documentos!", MsgBoxStyle.Information, "Reportes Determinado")
        TodoToolStripMenuItem1.PerformClick()
        ' Same flow as the credit-collection report, with argument 1 for layaway payments.
        If Otr_ReportedeCobranza(1) Then
            Seleccionar(True)
            Lreports.lbltitulor.Text = "Reporte DE PAGOS Y ABONOS POR APARTADOS " & lblOpcione.Text.ToUpper
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "22"
            Lreports.Show()
        Else
            MsgBox("¡No existe información para la fecha solicitada!", MsgBoxStyle.Exclamation, "Reportes")
        End If
    End Sub

    Private Sub ReporteDeEgresosSalidasToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles InformeDeEgresosSalidasToolStripMenuItem1.Click
        VerificarConten()
        MsgBox("¡Para este reporte es Necesario tener a la vista Todos los Documentos!", MsgBoxStyle.Information, "Reportes Determinado")
        TodoToolStripMenuItem1.PerformClick()
        ' Same flow again, with argument 2 for outflows.
        If Otr_ReportedeCobranza(2) Then
            Seleccionar(True)
            Lreports.lbltitulor.Text = "Reporte DE EGRESOS O SALIDAS " & lblOpcione.Text.ToUpper
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "22"
            Lreports.Show()

        Else
            MsgBox("¡No existe información para la fecha solicitada!", MsgBoxStyle.Exclamation, "Reportes")
        End If
    End Sub

    ''' <summary>
    ''' Does nothing on an empty grid or when the user answers No. Otherwise FindSerial opens for
    ''' serials over all documents, with Txtpedidito disabled.
    ''' </summary>
    Private Sub EncontrarSerialesEnDocumentosToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles EncontrarSerialesEnDocumentosToolStripMenuItem2.Click
        VerificarConten()
        If Db1.Rows.Count = 0 Then Exit Sub
        Dim SaveFile As New SaveFileDialog
        Dim Fec1 As Date = Date1.Value
        Dim Fec2 As Date = Date2.Value
        Dim respuee As Int16 = MsgBox("¡Este reporte puede tardar dependiendo del rango solicitado!" & ControlChars.CrLf & "¿Desea preparar este reporte de todas formas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Reporte Especial")
        If respuee = vbNo Then
            Exit Sub
        End If
        FindSerial.Text = "Busqueda de Seriales " & CmbMoving.Text
        FindSerial.lblquien.Text = "Seriales"
        FindSerial.lblestado.Text = "Todos"
        FindSerial.Txtpedidito.Enabled = False
        FindSerial.MdiParent = Main
        FindSerial.Show()
    End Sub

    Private Sub EncontrarProductosEnDocumentosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EncontrarProductosEnDocumentosToolStripMenuItem.Click
        VerificarConten()
        If Db1.Rows.Count = 0 Then Exit Sub
        Dim SaveFile As New SaveFileDialog
        Dim Fec1 As Date = Date1.Value
        Dim Fec2 As Date = Date2.Value
        Dim respuee As Int16 = MsgBox("¡Este reporte puede tardar dependiendo del rango solicitado!" & ControlChars.CrLf & "¿Desea preparar este reporte de todas formas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Reporte Especial")
        If respuee = vbNo Then
            Exit Sub
        End If
        ' Product search is marked "Especifico" and enables Txtpedidito so the user enters what to
        ' look for.
        FindSerial.Text = "Busqueda de Productos " & CmbMoving.Text
        FindSerial.lblquien.Text = "Productos"
        FindSerial.lblestado.Text = "Especifico"
        FindSerial.Txtpedidito.Enabled = True
        FindSerial.Txtpedidito.Focus()
        FindSerial.MdiParent = Main
        FindSerial.Show()
    End Sub

    Private Sub EncontrarLotesEnDocumentosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EncontrarLotesEnDocumentosToolStripMenuItem.Click
        VerificarConten()
        If Db1.Rows.Count = 0 Then Exit Sub
        Dim SaveFile As New SaveFileDialog
        Dim Fec1 As Date = Date1.Value
        Dim Fec2 As Date = Date2.Value
        Dim respuee As Int16 = MsgBox("¡Este reporte puede tardar dependiendo del rango solicitado!" & ControlChars.CrLf & "¿Desea preparar este reporte de todas formas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Reporte Especial")
        If respuee = vbNo Then
            Exit Sub
        End If
        ' Lot search uses the same "Especifico" setup as product search.
        FindSerial.Text = "Busqueda de Lotes " & CmbMoving.Text
        FindSerial.lblquien.Text = "Lotes"
        FindSerial.lblestado.Text = "Especifico"
        FindSerial.Txtpedidito.Enabled = True
        FindSerial.Txtpedidito.Focus()
        FindSerial.MdiParent = Main
        FindSerial.Show()
    End Sub

    ''' <summary>
    ''' Live refresh runs only for HOY. With any other period, while tlver still shows the real-time
    ''' text, it switches tlver to the static text, stops the timer and leaves the caption yellow.
    ''' </summary>
    Private Sub Tmrefresh_Tick(sender As Object, e As EventArgs) Handles tmrefresh.Tick
        If CmbMoving.Text <> "HOY" And tlver.Text = tlvrealtime.Text Then
            tlver.Text = tlverstat.Text
            tmrefresh.Enabled = False
            lblOpcione.ForeColor = Color.Yellow
        Else
            ' Each tick re-runs the query and flips the caption between yellow and white, so a
            ' blinking caption shows that live refresh is on.
            If TlConsultar.Enabled Then
                PushButt1()
                If lblOpcione.ForeColor = Color.Yellow Then
                    lblOpcione.ForeColor = Color.White
                Else
                    lblOpcione.ForeColor = Color.Yellow
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Friend so other code can trigger the same query the button runs.
    ''' </summary>
    Friend Sub PushButt1()
        TlConsultar.PerformClick()
    End Sub


    Public Sub ListarEstaciones()
        ' Connection settings come from shared variables, with a 240-second connect timeout.
        Dim servidor As New MySqlConnectionStringBuilder With {
                      .Server = Ser_localHost,
                      .Database = DBGlobal,
                      .UserID = UserDordaBexRoot,
                      .Password = PassDordaBexRoot,
                      .ConnectionTimeout = 240
                    }
        CmbCaja.Items.Clear()
        CmbCaja.Items.Add("Todos")
        Try
            Using conn As New MySqlConnection(servidor.ToString)
                conn.Open()
                Dim query As String = "select nequipo from stations order by nequipo asc"
                Dim cmd As MySqlCommand = New MySqlCommand(query, conn)
                Using reader As MySqlDataReader = cmd.ExecuteReader()
                    While reader.Read
                        CmbCaja.Items.Add(reader.GetString("nequipo"))
                    End While
                    conn.Close()
                End Using
            End Using
        Catch myerror As Exception

        End Try
    End Sub

End Class
