' Sets up the purchases form when it loads and drives the date-period filter for its purchase
' list. The Load handler fills captions with currency and tax text and fills the period and
' criteria combos. It then picks "MES ACTUAL", loads purchases through CargarCompras and finally
' mounts the purchase whose number is held in Me.Tag. Choosing a period in cmbmoving computes
' date1 and date2 from Main.LblFecaja's text, and every change to either date reruns Seleccionar,
' which rebuilds lblopcione's caption and the period text kept in cmbmoving.Tag. The filter menu
' items only set TxtFiltro and LbFiltro, and Button7 reloads the list with the current dates.
Partial Public Class compraspro
    Inherits System.Windows.Forms.Form

    Private Sub Compras_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        flp.Hide()
        Main.UpdateHeres()
        LlenarListados()
        Label113.Text = Mone.ToString
        Label75.Text = Mone.ToString
        Label115.Text = Mone.ToString
        chktipoprod.BackColor = MyColorDordaBex
        lbloldcode.BackColor = MyColorDordaBex
        lblpcosto1.Text = Mone.ToString
        Label71.Text = Mone.ToString
        Label73.Text = Mone.ToString
        lblmoneoficial.Text = Mone.ToString
        Label42.Text = Mone.ToString
        Label101.Text = Mone.ToString
        lblformat.Text = Mone.ToString
        Label158.Text = Mone.ToString
        lblmonelote.Text = Mone.ToString
        Label162.Text = Mone.ToString
        lblcompran.Text = ""
        Label86.Text = Mone.ToString
        Label209.Text = Mone.ToString
        Label215.Text = "Otros" : Label210.Text = ""
        ' The captions change only when MyCodeCountry equals 862; otherwise Label215 keeps "Otros"
        ' and Label210 stays empty, as set on the line above.
        If MyCodeCountry = 862 Then
            Label215.Text = "IGTF"
            Label210.Text = "IGTF"
        End If
        lblpbaserr.Text = Mone.ToString
        Label19.Text = IDpais.ToString
        label48.Text = "Compra Total " + Mone.ToString + " "
        Label240.Text = ("Tasa " + IVApais.ToString)
        Label44.Text = IVApais.ToString + " para Venta"
        Label3.Text = ""
        Label70.Text = "Total Pagado en Documento " + Mone.ToString
        If YesIva = True Then
            lblpciva.Text = (IVApais.ToString + " Incluido en Precio")
        Else
            lblpciva.Text = (IVApais.ToString + " No Incluido en Precio")
        End If
        ' The "00.00" mask pads to two integer digits, so a rate of 8 shows as "08.00", while the
        ' "00" masks in the tax captions below show no decimals.
        Label50.Text = (" Base Imp " + Format(Iva1, "00.00"))
        Label66.Text = " Exento"
        Label62.Text = (" Base Imp " + Format(Iva2, "00.00"))
        Label64.Text = (" Base Imp " + Format(Iva3, "00.00"))
        Label166.Text = (" Base Imp " + Format(0, "00.00"))
        Label199.Text = (" Base Imp PP")

        Label69.Text = (" " + (IVApais.ToString + (" a " + Format(Iva1, "00.00"))))
        Label67.Text = (" " + (IVApais.ToString + (" a " + Format(Iva2, "00"))))
        Label53.Text = (" " + (IVApais.ToString + (" a " + Format(Iva3, "00"))))
        Label168.Text = (" " + (IVApais.ToString + (" a " + Format(0, "00"))))
        Label76.Text = ("Descuentos en " + Mone.ToString + " Sobre Base Imp. " + IVApais.ToString)
        Label80.Text = ("Dct. B.I " + (IVApais.ToString + " " + Format(Iva1, "00.00")))
        Label88.Text = ("Dct. B.I " + (IVApais.ToString + " " + Format(Iva2, "00.00")))
        Label140.Text = ("Dct. B.I " + (IVApais.ToString + " " + Format(Iva3, "00.00")))
        Label167.Text = ("Dct. B.I " + (IVApais.ToString + " " + Format(0, "00.00")))
        Label195.Text = "Dct. Exento "
        lblfact1.Text = "" : lblfecha1.Text = "" : lblprov1.Text = ""
        tl1.Text = ""
        pb1.Value = 0
        ' LblFecaja's text is converted implicitly to a Date here and throughout, so it must hold
        ' a date readable under the current culture or the assignment throws.
        txtdateemite.Value = Main.LblFecaja.Text
        txtdatevence.Value = Main.LblFecaja.Text
        txtdateaplica.Value = Main.LblFecaja.Text
        lbldigale.Text = ("Total Compras " + Mone.ToString)
        lblivaimporta.Text = My_Formati(Iva1, DecTot, 0)
        Label84.Text = Mone.ToString
        lblivaimporta2.Text = ("Total " + IVApais.ToString)
        Label102.Text = ((IVApais.ToString + " a ") + Format(Iva1, "00"))
        Label111.Text = "Total Gastos"
        Label94.Text = "Total Otros Gastos"
        Label112.Text = ("Total Documento de Importación " + Mone.ToString)
        Label130.Text = ("Total Costos de Importación " + Mone.ToString)
        Label119.Text = ("Gran Total Costos de Importación " + Mone.ToString)
        Label116.Text = ("Total Gastos de Nacionalización " + Mone.ToString)
        ' Refills the period list and runs Seleccionar once before the pickers get their dates
        ' below; each date assignment then reruns Seleccionar through ValueChanged.
        InicioReporte()
        date1.Value = Main.LblFecaja.Text
        date2.Value = Main.LblFecaja.Text
        cmbcriterio.Items.Clear()
        cmbcriterio.Items.Add("Aplicada al Inventario")
        cmbcriterio.Items.Add("Aplicada parcialmente")
        cmbcriterio.Items.Add("Sin Aplicar al Inventario")
        cmbcriterio.Items.Add("Todas las compras")
        cmbcriterio.Text = "Todas las compras"
        ' lbl26 holds a number that is read back with Val; Button7 passes it to CargarCompras the
        ' same way.
        lbl26.Text = 3
        ' Setting Text to a list item selects it, so the period handler computes the month range
        ' from LblFecaja before CargarCompras reads date1 and date2.
        cmbmoving.Text = "MES ACTUAL"
        CargarCompras(date1.Value, date2.Value, cmbmoving.Text, Val(lbl26.Text), False)
        txtlote.Text = ""
        datelote.Value = Main.LblFecaja.Text
        lblpreciolote.Text = 0
        lbltalla.Text = 0
        lblcolor.Text = 0
        LockProdts(True)
        CalcularVmonedas()
        ToolStripLabel4.Text = "Total Medios de Pago " + Mone.ToString
        LimpiarOrdenesdeCompraPrev()
        PreparaTipoDoc()
        PreparaAmbito()
        PreparaCondicion()
        Functionpaneloc(0, False)
        Me.Location = New Point(4, 6)
        ' Val of an empty or non-numeric Tag is 0, so nothing is mounted; the number is cleared
        ' only when MontarCompraVisual returns True, so a failed mount leaves it in Tag.
        If Val(Me.Tag) <> 0 Then
            If MontarCompraVisual(Val(Me.Tag)) = True Then Me.Tag = ""
        End If

    End Sub

    ''' <summary>
    ''' Maps 1 to Monex1 and 2 to Monex2; any other value, including 0 or a negative, falls back to
    ''' Mone, giving "en Moneda " followed by that value's text.
    ''' </summary>
    Function Devlacostos(ilo As Integer) As String

        If ilo = 1 Then
            Return "en Moneda " + Monex1.ToString
        ElseIf ilo = 2 Then
            Return "en Moneda " + Monex2.ToString
        Else
            Return "en Moneda " + Mone.ToString
        End If

    End Function

    ''' <summary>
    ''' Items are added in a fixed order; Seleccionar runs with Chispa False, so the caption gets
    ''' the "Informe de Compras" prefix.
    ''' </summary>
    Friend Sub InicioReporte()
        cmbmoving.Items.Clear()
        cmbmoving.Items.Add("HOY")
        cmbmoving.Items.Add("AYER")
        cmbmoving.Items.Add("EL DIA")
        cmbmoving.Items.Add("MES ACTUAL")
        cmbmoving.Items.Add("MES ANTERIOR")
        cmbmoving.Items.Add("MES")
        cmbmoving.Items.Add("AÑO ACTUAL")
        cmbmoving.Items.Add("AÑO ANTERIOR")
        cmbmoving.Items.Add("POR RANGO")
        Seleccionar()
    End Sub

    Private Sub Cmbmoving_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbmoving.KeyPress

        Dim KeyAscii As Short = Asc(e.KeyChar)

        ' Enter (code 13) is replaced with Chr(0), so the combo receives a null character instead
        ' of a carriage return.
        If KeyAscii = 13 Then
            e.KeyChar = Chr(0)
        End If

    End Sub

    'Reconfigure filtros de lista principal 
    Private Sub Cmbmoving_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbmoving.SelectedIndexChanged

        Dim fecha1, fecha2 As Date

        ' Both pickers start disabled; only "EL DIA", "MES" and "POR RANGO" enable them again, so
        ' the other periods cannot be edited by hand.
        Me.date1.Enabled = False
        Me.date2.Enabled = False

        If Me.cmbmoving.Text = "AYER" Then

            ' The date passes through ToString and back into a Date; both ends land on the same
            ' day, the one before LblFecaja.
            fecha1 = DateAdd(DateInterval.Day, -1, CDate(Main.LblFecaja.Text)).ToString
            fecha2 = fecha1

        ElseIf Me.cmbmoving.Text = "EL DIA" Then

            fecha1 = Main.LblFecaja.Text
            fecha2 = Main.LblFecaja.Text
            Me.date1.Enabled = True
            Me.date1.Focus()

        ElseIf Me.cmbmoving.Text = "MES ACTUAL" Then

            fecha1 = Inicio_del_Mes(Main.LblFecaja.Text)
            fecha2 = CDate(Main.LblFecaja.Text)
            ' DateSerial rebuilds the date from year, month and day only, which drops any time
            ' part carried by the converted text.
            fecha2 = DateSerial(fecha2.Year, fecha2.Month, fecha2.Day)

        ElseIf Me.cmbmoving.Text = "MES ANTERIOR" Then

            ' DateAdd clamps to the target month's length, so 31 March steps back to the last day
            ' of February before Inicio_del_Mes and Fin_del_Mes are applied.
            fecha1 = DateAdd(DateInterval.Month, -1, CDate(Main.LblFecaja.Text)).ToString
            fecha1 = Inicio_del_Mes(fecha1)
            fecha2 = Fin_del_Mes(fecha1)

        ElseIf Me.cmbmoving.Text = "MES" Then

            ' Unlike the other month cases, the month comes from date1's current value, so it
            ' follows whatever date the user has picked.
            fecha1 = Inicio_del_Mes(date1.Value)
            fecha2 = Fin_del_Mes(fecha1)
            Me.date1.Enabled = True
            Me.date1.Focus()

        ElseIf Me.cmbmoving.Text = "AÑO ACTUAL" Then

            fecha1 = Inicio_del_Año(Main.LblFecaja.Text)
            fecha2 = CDate(Main.LblFecaja.Text)
            fecha2 = DateSerial(fecha2.Year, fecha2.Month, fecha2.Day)

        ElseIf Me.cmbmoving.Text = "AÑO ANTERIOR" Then

            ' Stepping back a year from 29 February clamps to 28 February of the year before.
            fecha1 = DateAdd(DateInterval.Year, -1, CDate(Main.LblFecaja.Text)).ToString
            fecha1 = Inicio_del_Año(fecha1)
            fecha2 = Fin_del_Año(fecha1)

        ElseIf Me.cmbmoving.Text = "POR RANGO" Then

            fecha1 = Main.LblFecaja.Text
            fecha2 = Main.LblFecaja.Text
            Me.date1.Enabled = True
            Me.date2.Enabled = True
            date1.Focus()

        Else
            fecha1 = Main.LblFecaja.Text
            fecha2 = Main.LblFecaja.Text
        End If

        ' Each assignment fires that picker's ValueChanged, which calls Seleccionar, and
        ' Seleccionar runs once more below, so the caption matches the final pair of dates.
        date1.Value = fecha1
        date2.Value = fecha2
        Seleccionar()

    End Sub

    ''' <summary>
    ''' Builds lblopcione's caption from the period text and the picker dates; Chispa True drops the
    ''' report prefix, and unmatched period text leaves busca empty, so only the prefix remains.
    ''' </summary>
    Private Sub Seleccionar(Optional Chispa As Boolean = False)

        Dim rango1 As Date
        Dim busca As String = ""

        rango1 = date1.Value
        If Chispa = False Then
            lblopcione.Tag = "Informe de Compras"
        Else
            lblopcione.Tag = ""
        End If

        If Me.cmbmoving.Text = "HOY" Then
            busca = (" De " + ((cmbmoving.Text & " (") + date1.Value & ")"))
        ElseIf Me.cmbmoving.Text = "AYER" Then
            busca = (" De " + ((cmbmoving.Text & " (") + date1.Value & ")"))
        ElseIf Me.cmbmoving.Text = "EL DIA" Then
            busca = (" De " + ((cmbmoving.Text & " (") + date1.Value & ")"))
            ' Pins date2 to date1; when that changes date2, its ValueChanged makes a nested
            ' Seleccionar call before this one finishes.
            date2.Value = date1.Value
        ElseIf Me.cmbmoving.Text = "MES ACTUAL" Then
            ' Dev_Mes takes the month number of date1, e.g. 3 for a March date, followed by the
            ' year.
            busca = (" Del Mes " & Dev_Mes(Val(rango1.Month)) & " - " & rango1.Year)
        ElseIf Me.cmbmoving.Text = "MES ANTERIOR" Then
            busca = (" Del Mes " & Dev_Mes(Val(rango1.Month)) & " - " & rango1.Year)
        ElseIf Me.cmbmoving.Text = "MES" Then
            busca = (" Del Mes " & Dev_Mes(Val(rango1.Month)) & " - " & rango1.Year)
            ' Same nesting as the "EL DIA" case: date2 is forced to Fin_del_Mes of date1 whenever
            ' date1 changes under "MES".
            date2.Value = Fin_del_Mes(date1.Value)
        ElseIf Me.cmbmoving.Text = "AÑO ACTUAL" Then
            busca = (" Del Año " & rango1.Year)
        ElseIf Me.cmbmoving.Text = "AÑO ANTERIOR" Then
            busca = (" Del Año " & rango1.Year)
        ElseIf Me.cmbmoving.Text = "POR RANGO" Then
            busca = (" Por Rango Desde (" + date1.Value & ") Hasta (" + date2.Value & ")")
        End If

        ' cmbmoving.Tag keeps the period text without the prefix, separate from the caption.
        lblopcione.Text = (lblopcione.Tag & busca)
        cmbmoving.Tag = busca

    End Sub

    Private Sub Date1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles date1.KeyPress
        ' Enter moves on to date2 only when it is enabled, which the period handler allows just
        ' for "POR RANGO".
        If e.KeyChar = ChrW(Keys.Enter) Then
            If date2.Enabled = True Then
                date2.Focus()
            End If
        End If
    End Sub

    Private Sub Date2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles date2.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmbcriterio.Focus()
        End If
    End Sub

    Private Sub Date2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles date2.ValueChanged
        Seleccionar()
    End Sub

    Private Sub Date1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles date1.ValueChanged
        Seleccionar()
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' Choosing no filter disables TxtFiltro; Button7 then reloads without demanding filter
        ' text.
        TxtFiltro.Enabled = False
        LbFiltro.Text = "Sin Filtrar"
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        ' Each filter item only enables TxtFiltro and sets LbFiltro's text, which Button7 checks
        ' before loading.
        TxtFiltro.Enabled = True
        LbFiltro.Text = "Por proveedor"
        TxtFiltro.Focus()
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        TxtFiltro.Enabled = True
        LbFiltro.Text = "Por Documento"
        TxtFiltro.Focus()
    End Sub

    Private Sub MostrarSoloProductosComprometidosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MostrarSoloProductosComprometidosToolStripMenuItem.Click
        TxtFiltro.Enabled = True
        LbFiltro.Text = "Por Control"
        TxtFiltro.Focus()
    End Sub

    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        TxtFiltro.Enabled = True
        LbFiltro.Text = "Por Referencia"
        TxtFiltro.Focus()
    End Sub

    Private Sub MostrarSoloProductosPorVencerseOVencidosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MostrarSoloProductosPorVencerseOVencidosToolStripMenuItem.Click
        TxtFiltro.Enabled = True
        LbFiltro.Text = "Por Duplicidad"
        TxtFiltro.Focus()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' No reload happens while tlsalvar is enabled.
        If tlsalvar.Enabled = True Then Exit Sub

        ' Any LbFiltro text other than the two no-filter captions requires text in TxtFiltro;
        ' otherwise the list reloads with the current dates, period and lbl26's number.
        If LbFiltro.Text <> "No Filtrar" And LbFiltro.Text <> "Sin Filtrar" And TxtFiltro.Text = "" Then
            MsgBox("¡Debe definir el Detalle del filtro, considerando que esta filtrando " + LbFiltro.Text + "!", MsgBoxStyle.Exclamation, "Falta definir el filtro")
            TxtFiltro.Focus()
        Else
            CargarCompras(date1.Value, date2.Value, cmbmoving.Text, Val(lbl26.Text), False)
        End If
    End Sub
End Class
