' Supplier form partial. On load it fills the supplier list and labels some controls with the
' configured currency names. It disables balance actions for secondary currencies whose internal
' exchange value is zero and seeds the date pickers from the cash date in Main.LblFecaja. If the
' form's Tag holds a supplier number, it opens that supplier. Closing is refused while TlSave is
' enabled. The retention-period combo turns each choice into a DateRet1–DateRet2 range and then
' calls Seleccionar(False).
Partial Public Class proveedor
    Inherits System.Windows.Forms.Form

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        ' Close is cancelled by FormClosing while TlSave is enabled, so Dispose runs only when no
        ' save is pending; otherwise the form stays open and undisposed.
        If Not TlSave.Enabled Then Me.Dispose()
    End Sub

    Private Sub proveedor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Every close path, whether this menu item or the window's close button, is gated on
        ' TlSave, so a pending save keeps the form open.
        If TlSave.Enabled = False Then
            e.Cancel = False
        Else
            e.Cancel = True
        End If

    End Sub

    Private Sub frmbase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListaProveedoresR("")
        LblDataProvee.BackColor = MyColorDordaBex
        Label17.BackColor = MyColorDordaBex
        lblAcontece.BackColor = MyColorDordaBex

        tlincluirSaldoEnmoneda.Text = "Incluir Saldo en " + Mone.ToString
        tlincluirSaldoEnmoneda1.Text = "Incluir Saldo en " + Monex1.ToString
        tlincluirSaldoEnmoneda2.Text = "Incluir Saldo en " + Monex2.ToString
        tldisminuirSaldoEnmoneda.Text = "Disminuir Saldo en " + Mone.ToString
        tldisminuirSaldoEnmoneda1.Text = "Disminuir Saldo en " + Monex1.ToString
        tldisminuirSaldoEnmoneda2.Text = "Disminuir Saldo en " + Monex2.ToString

        '--------------------------------------------
        If DevMonedaValorcambioInternaDBL(Monex1.ToString) = 0 Then
            tlincluirSaldoEnmoneda1.Enabled = False
            tldisminuirSaldoEnmoneda1.Enabled = False
        End If
        If DevMonedaValorcambioInternaDBL(Monex2.ToString) = 0 Then
            tlincluirSaldoEnmoneda2.Enabled = False
            tldisminuirSaldoEnmoneda2.Enabled = False
        End If

        Label1.Text = IDpais.ToString
        Me.Location = New Point(6, 8)

        LblMOnedaMain.Text = DevMonedaSTR(CuentasEnDivisasShort) ' Moneda 
        Label13.Text = "Total Deuda " + DevMonedaSTR(CuentasEnDivisasShort)
        '-----------------------------------------------------------------
        Label19.Text = "Saldo a Favor en " + Mone.ToString 'Moneda Principal Saldo a Favor
        Label36.Text = "Saldo a Favor en " + Monex1.ToString 'Moneda Secundaria 1 Saldo a Favor
        Label40.Text = "Saldo a Favor en " + Monex2.ToString 'Moneda Secundaria 2 Saldo a Favor
        '-----------------------------------------------------------------------
        Label48.Text = "Total Documentos " + DevMonedaSTR(CuentasEnDivisasShort)
        Label51.Text = "Total Pagado " + DevMonedaSTR(CuentasEnDivisasShort)
        Label53.Text = "Total por Pagar " + DevMonedaSTR(CuentasEnDivisasShort)
        Label35.Text = "Porcentaje de Retención de " + IVApais.ToString
        '------------------------------ Documentos Historico  --------------------------
        date1.Value = CDate("01" + Mid(Main.LblFecaja.Text, 3))
        date2.Value = CDate(Main.LblFecaja.Text)
        Label28.Text = "Total Documentos " + DevMonedaSTR(CuentasEnDivisasShort)
        Label29.Text = "Total Pagado " + DevMonedaSTR(CuentasEnDivisasShort)

        'Mónedas
        LblTasaCambioDeuda.Visible = False
        ltas.Visible = False
        ' The exchange-rate label and its caption are shown only for a nonzero
        ' CuentasEnDivisasShort. The rate text below is filled either way.
        If CuentasEnDivisasShort <> 0 Then
            LblTasaCambioDeuda.Visible = True
            ltas.Visible = True
        End If
        LblTasaCambioDeuda.Text = CStr(DevMonedaValorcambioDeCobroDBL(Monex1.ToString))

        ' Val returns 0 for an empty or non-numeric Tag, which skips the lookup. The second tab is
        ' selected only when FindProvee reports success.
        If Val(Me.Tag) > 0 Then
            If FindProvee(CStr(Val(Me.Tag)), 0) Then
                TabControl1.SelectTab(1)
            End If
        End If
        InicioReporte()

        'Apariencia de Controles
        EstructurarDatosConst(1)
    End Sub

    ''' <summary>
    ''' Resets the retention-period choices and starts both retention pickers on the cash date
    ''' before calling Seleccionar(False).
    ''' </summary>
    Friend Sub InicioReporte()
        cmbmovingReten.Items.Clear()
        cmbmovingReten.Items.Add("HOY")
        cmbmovingReten.Items.Add("EL DIA")
        cmbmovingReten.Items.Add("AYER")
        cmbmovingReten.Items.Add("MES ACTUAL")
        cmbmovingReten.Items.Add("MES ANTERIOR")
        cmbmovingReten.Items.Add("MES")
        cmbmovingReten.Items.Add("AÑO ACTUAL")
        cmbmovingReten.Items.Add("AÑO ANTERIOR")
        cmbmovingReten.Text = "HOY"
        DateRet1.Text = Main.LblFecaja.Text
        DateRet2.Text = Main.LblFecaja.Text
        ColumnasHsoric(0)
        lblWhat.Text = IVApais.ToString
        Seleccionar(False)
    End Sub

    Private Sub Cmbmoving_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbmovingReten.KeyPress
        ' Every key except Enter is replaced with Chr(0) and swallowed, so the period text can
        ' change only by picking from the list.
        Select Case e.KeyChar
            Case (Chr(Keys.Enter))
            Case Else
                e.KeyChar = Chr(0)
        End Select
    End Sub

    Private Sub Cmbmoving_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbmovingReten.SelectedIndexChanged
        Dim FechaIni As Date
        Dim FechaFin As Date
        ' Both pickers start disabled. Only "EL DIA" and "MES" enable DateRet1, and "POR RANGO"
        ' also enables DateRet2, so the user can adjust only those ranges.
        DateRet1.Enabled = False
        DateRet2.Enabled = False
        If cmbmovingReten.Text = "AYER" Then
            ' The result goes through ToString and is converted back to Date on assignment, giving
            ' the single day before the cash date.
            FechaIni = DateAdd(DateInterval.Day, -1, CDate(Main.LblFecaja.Text)).ToString
            FechaFin = FechaIni
        ElseIf cmbmovingReten.Text = "EL DIA" Then
            FechaIni = CDate(Main.LblFecaja.Text)
            FechaFin = CDate(Main.LblFecaja.Text)
            DateRet1.Enabled = True
            DateRet1.Focus()
        ElseIf cmbmovingReten.Text = "MES ACTUAL" Then
            FechaIni = Inicio_del_Mes(Main.LblFecaja.Text)
            Dim fecha As Date = CDate(Main.LblFecaja.Text)
            ' DateSerial rebuilds the cash date from its year, month and day, dropping any time
            ' part, so the range ends on the cash date itself.
            FechaFin = DateSerial(fecha.Year, fecha.Month, fecha.Day)
        ElseIf cmbmovingReten.Text = "MES ANTERIOR" Then
            ' Steps back one month from the cash date, then takes that month's start and its end
            ' from Fin_del_Mes. For example, a cash date in March gives a February range.
            FechaIni = DateAdd(DateInterval.Month, -1, CDate(Main.LblFecaja.Text)).ToString
            FechaIni = Inicio_del_Mes(CStr(FechaIni))
            FechaFin = Fin_del_Mes(CStr(FechaIni))
        ElseIf cmbmovingReten.Text = "MES" Then
            FechaIni = Inicio_del_Mes(Main.LblFecaja.Text)
            FechaFin = Fin_del_Mes(CStr(FechaIni))
            DateRet1.Enabled = True
            DateRet1.Focus()
        ElseIf cmbmovingReten.Text = "AÑO ACTUAL" Then
            FechaIni = Inicio_del_Año(Main.LblFecaja.Text)
            Dim an As Date = CDate(Main.LblFecaja.Text)
            FechaFin = DateSerial(an.Year, an.Month, an.Day)

        ElseIf cmbmovingReten.Text = "AÑO ANTERIOR" Then
            ' Steps back one year from the cash date, then spans that year from Inicio_del_Año to
            ' Fin_del_Año.
            FechaIni = DateAdd(DateInterval.Year, -1, CDate(Main.LblFecaja.Text)).ToString
            FechaIni = Inicio_del_Año(CStr(FechaIni))
            FechaFin = Fin_del_Año(CStr(FechaIni))

        ElseIf cmbmovingReten.Text = "POR RANGO" Then
            FechaIni = CDate(Main.LblFecaja.Text)
            FechaFin = CDate(Main.LblFecaja.Text)
            DateRet1.Enabled = True
            DateRet2.Enabled = True
            DateRet1.Focus()
        Else
            FechaIni = CDate(Main.LblFecaja.Text)
            FechaFin = CDate(Main.LblFecaja.Text)
        End If

        DateRet1.Value = FechaIni
        DateRet2.Value = FechaFin
        ' Runs only after both picker values are set, so Seleccionar sees the finished range.
        Seleccionar(False)

    End Sub

End Class
