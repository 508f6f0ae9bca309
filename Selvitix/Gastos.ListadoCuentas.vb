' Windows form for recording expense documents against accounting accounts. It loads accounts from
' the cucontable table into combo boxes, can seed that table with a default set of accounts, and
' shows the tax rates and selected currency in labels. Keyboard handlers move focus through the
' date and invoice fields when Enter is pressed. When the payment condition maps to 0, the due
' date follows the emission date. The reset routine returns every input to its default and then
' recomputes the totals.
Partial Public Class Gastos
    Inherits System.Windows.Forms.Form


    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub Gastos_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Stores the first three rates in LocalIva and shows each one twice: once after "Base Imp "
    ''' and once after the IVApais name. With the "00.00" format, a rate of 8 displays as "08.00"
    ''' and 16 as "16.00".
    ''' </summary>
    Private Sub RellenarIva(ByVal iv1 As Double, ByVal iv2 As Double, ByVal iv3 As Double, ByVal iv4 As Double)

        LocalIva(0) = iv1
        LocalIva(1) = iv2
        LocalIva(2) = iv3
        Dim sss = "Base Imp "

        Label37.Text = sss & Format(LocalIva(0), "00.00")
        Label23.Text = sss & Format(LocalIva(1), "00.00")
        Label24.Text = sss & Format(LocalIva(2), "00.00")

        Label42.Text = DevTaxNameSTR(5)
        lblpigtf.Text = ""

        Label2.Text = IVApais.ToString & " a " & Format(LocalIva(0), "00.00")
        Label3.Text = IVApais.ToString & " a " & Format(LocalIva(1), "00.00")
        Label5.Text = IVApais.ToString & " a " & Format(LocalIva(2), "00.00")


    End Sub

    Private Sub LIMPIAR_tODOS()

        ' Both dates start from the date shown on the main form. The due date is then copied from
        ' the emission picker, so it must be set after the emission date.
        txtdateemite.Text = Trim(Main.LblFecaja.Text)
        txtdateaplica.Text = Trim(Main.LblFecaja.Text)
        txtdatevence.Value = txtdateemite.Value

        txtbase1.Text = 0
        txtbase2.Text = 0
        txtbase3.Text = 0
        txtexento.Text = 0
        txtpercibido.Text = 0
        txtigtf.Text = 0

        cmbgastos.Text = ""
        txtdescribo.Text = ""

        txtprov.Text = ""
        txtrifprov.Clear()
        txtidprov.Clear()
        LblCompran.Text = "0"
        lbldoc1.Text = "Documento No fiscal"
        cmbcaracteristicas.Text = DevolverCaracteristicasSTR(0)

        lblpagadodeuda.Text = 0
        lblDefinition.Text = DevMonedaSTR(CuentasEnDivisasShort)

        cmbtipodoc.Text = TipoDocCompraGastosSTR(0)
        cmbcondicion.Text = LoDevConditionSTR(0)
        LblSaldoFavProveedor.Text = 0
        cmbtipomenda.Text = Mone.ToString
        txttasacambio.Text = 0

        txtnumfac.Clear()
        txtcontrol.Clear()
        txtna.Clear()

        ' Runs after every amount has been zeroed, so the totals shown agree with the cleared
        ' inputs.
        Sumarcompra()

    End Sub

    ''' <summary>
    ''' Fills cmbgastos with one "ccid - DESCRIPTION" entry per account, sorted by description, with
    ''' the description in upper case. For example, ccid 3 "Alquiler" becomes "3 - ALQUILER".
    ''' Returns True only when at least one row was read. Returns False if the connection fails, the
    ''' query throws, or the table is empty.
    ''' </summary>
    Friend Function ListadodeCuentas()

        ' A failed connection returns before the Clear, so the combo keeps its previous items.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False

        cmbgastos.Items.Clear()
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select ccid, ccdescribe from cucontable order by ccdescribe asc;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim nn As Boolean = 0 'rows details
            If MyData.Rows.Count > 0 Then
                Dim nif As Integer
                For nif = 0 To MyData.Rows.Count - 1
                    cmbgastos.Items.Add(MyData.Rows(nif).Item("ccid").ToString & " - " & MyData.Rows(nif).Item("ccdescribe").ToString.ToUpper)
                Next
                nn = True
                ' The customize entry is added last, and only when accounts exist, so an empty
                ' table leaves the combo with no items.
                cmbgastos.Items.Add("¡Personalizar la Cuenta!")
            End If
            CN_Close(CoN)
            Return nn
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    Private Function ListadodeCuentasAqui()

        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False

        cmbtiposall.Items.Clear()
        cmbtiposall.Items.Add("0 - Todos")
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select ccid, ccdescribe from cucontable order by ccdescribe asc;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim nn As Boolean = 0 'rows details
            If MyData.Rows.Count > 0 Then
                Dim nif As Integer
                For nif = 0 To MyData.Rows.Count - 1
                    cmbtiposall.Items.Add(MyData.Rows(nif).Item("ccid").ToString & " - " & MyData.Rows(nif).Item("ccdescribe").ToString.ToUpper)
                Next
                nn = True
            End If
            CN_Close(CoN)
            Return nn
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    Private Function CreateCgastosAuto() As Boolean
        ' Inserts nine default accounts in a single multi-row statement. Each one gets ccsub 0 and
        ' the main form's date as ccfecha.
        Dim suc = CrearVarios("INSERT INTO cucontable(ccdescribe, ccsub, ccfecha) VALUES('Alquiler',0,'" & Main.LblFecaja.Text & "'),('Fletes y Encomiendas',0,'" & Main.LblFecaja.Text & "'),('Gastos del Local',0,'" & Main.LblFecaja.Text & "'), ('Gastos Administrativos',0,'" & Main.LblFecaja.Text & "'), ('Mercancías',0,'" & Main.LblFecaja.Text & "'), ('Mobiliario y Equipos',0,'" & Main.LblFecaja.Text & "'), ('Propaganda y Publicidad',0,'" & Main.LblFecaja.Text & "'), ('Papeleria y Art. de Oficina',0,'" & Main.LblFecaja.Text & "'),('Servicios Básicos',0,'" & Main.LblFecaja.Text & "');", 0)
        If suc Then
            ' Reloads cmbgastos so the new accounts appear. The return value reflects only the
            ' insert, not this reload.
            ListadodeCuentas()
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub DeterminaElCambio()

        ' A non-numeric exchange rate is reset to 0 before the currency label is chosen.
        If Not IsNumeric(txttasacambio.Text) Then txttasacambio.Text = 0
        If cmbtipomenda.Text = Monex1.ToString Then
            Label162.Text = Monex1.ToString
        ElseIf cmbtipomenda.Text = Monex2.ToString Then
            Label162.Text = Monex2.ToString
        Else
            ' Any currency that matches neither Monex1 nor Monex2 falls back to Mone. lblformat
            ' then mirrors the chosen label.
            Label162.Text = Mone.ToString
        End If
        lblformat.Text = Label162.Text

    End Sub

    Private Sub Txtvence_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdatevence.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtdateaplica.Focus()
        End If
    End Sub


    Private Sub Txtemite_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdateemite.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Condition index 0 skips the due date: it is copied from the emission date and focus
            ' jumps to the application date. Any other condition sends the user to the due date
            ' instead.
            If LoDevConditionINT(cmbcondicion.Text) = 0 Then
                txtdatevence.Value = txtdateemite.Value
                txtdateaplica.Focus()
            Else
                txtdatevence.Focus()
            End If
        End If
    End Sub

    Private Sub Txtemite_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdateemite.LostFocus
        ' Condition 0 forces the due date to equal the emission date. Any other condition enables
        ' the due-date picker for manual entry.
        If LoDevConditionINT(cmbcondicion.Text) = 0 Then
            txtdatevence.Text = CDate(EformatTime(txtdateemite.Text))
        Else
            txtdatevence.Enabled = True
        End If
    End Sub

    Private Sub Txtnumfac_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnumfac.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then txtcontrol.Focus()
    End Sub

    Private Sub Txtcontrol_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcontrol.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' txtna is skipped when it is disabled, and focus goes to txtnvinculotne instead.
            If txtna.Enabled Then
                txtna.Focus()
            Else
                txtnvinculotne.Focus()
            End If

        End If
    End Sub


End Class
