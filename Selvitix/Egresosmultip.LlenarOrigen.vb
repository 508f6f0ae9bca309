' Sets up a payment-source picker for an outflow: the load handler builds a twelve-column grid,
' uses the numeric tag of LBLTIPO to switch off fund-source flags, and lets Cargardenuevo rebuild
' the origin combo from the flags still set. Choosing an origin sends the user to one Llenar
' function, chosen by the combo's text. Each of these fills rows of label, amount and currency
' into SgenerisValues from index 0 and passes them to AddFondosInList. The database-backed fillers
' share CoN, MyCommand, MyAdapter and MyData, and close CoN on both the normal and the exception
' path. Tag 19 sets Superlock, so after the combo is built SuperAccOne tries to settle the whole
' amount from Pago Movil by itself, and if it can't, it holds the form in a supervisor lock before
' closing it.
Partial Public Class Egresosmultip
    Inherits Form

    ''' <summary>
    ''' Columns are keyed "0" to "11" and read back by index, so their order here fixes what every
    ''' index means elsewhere in the form. The currency names are put into the headers when the form
    ''' loads.
    ''' </summary>
    Private Sub Egresosmultip_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        db1.Columns.Clear()
        db1.Columns.Add("0", "Origen")
        db1.Columns.Add("1", "Descripción")
        db1.Columns.Add("2", "ID")
        db1.Columns.Add("3", "Moneda")
        db1.Columns.Add("4", "Monto Valor")
        db1.Columns.Add("5", "Monto en " & Mone.ToString)
        db1.Columns.Add("6", "Detalles")
        db1.Columns.Add("7", "Convent")
        db1.Columns.Add("8", "Detalles Priv")
        db1.Columns.Add("9", "IN " & Mone.ToString)
        db1.Columns.Add("10", "IN " & Monex1.ToString)
        db1.Columns.Add("11", "IN " & Monex2.ToString)
        db1.Columns(0).Width = 140
        db1.Columns(1).Width = 160
        db1.Columns(3).Width = 60
        ' The ID column and the three per-currency "IN" columns stay hidden. They carry values for
        ' the code, not for the operator.
        db1.Columns(2).Visible = False
        db1.Columns(8).Visible = False
        db1.Columns(9).Visible = False
        db1.Columns(10).Visible = False
        db1.Columns(11).Visible = False
        db1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        db1.Rows.Clear()

        Label15.Text = Mone.ToString
        ' The exchange rate for Monex1 is read once at load into MaintasaA. A rate that changes
        ' after the form is open is not picked up.
        MaintasaA = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
        ' Superlock is cleared first so that only case 19 below can start the automatic Pago Movil
        ' path.
        Superlock = False
        ' This Select only ever turns flags off. Any origin whose flag was already True and isn't
        ' cleared by the matching case stays in the combo. A non-numeric tag gives 0 from Val,
        ' matches no case, and leaves every flag unchanged.
        Select Case Val(LBLTIPO.Tag)
            Case 10
                Sicajanormal = False
                Siretenciones = False
                Sibancos = False
                SiPagoMovil = False
            Case 11
                Sicajachica = False
                Sivaloresacumulados = False
                Siretenciones = False
                Sibancos = False
                SiPagoMovil = False
                Sinodeterminado = False
                ' Case 11 limits the cash boxes to the one named in Label3 and sets Quemuestro to
                ' 1. That value is later passed to LlenarOperadorEspecifico when an operator entry
                ' is chosen.
                EspecificCaja = Label3.Text
                Quemuestro = 1
            Case 12
                Sicajachica = False
                Sivaloresacumulados = False
                Siretenciones = False
                Sibancos = False
                SiPagoMovil = False
                Sinodeterminado = False
                EspecificCaja = Label3.Text
            Case 13
                Sicajachica = False
                Sivaloresacumulados = False
                Siretenciones = False
                Sibancos = False
                SiPagoMovil = False
                Sinodeterminado = False
                ' Case 13 takes the cash box name from the document number field instead of
                ' Label3.
                EspecificCaja = txtndoc.Text
            Case 14
                Sicajachica = False
                Sicajanormal = False
                Siretenciones = False
                Sibancos = False
                SiPagoMovil = False
                Sinodeterminado = False
            Case 15
                Sicajachica = False
                Sicajanormal = False
                Siretenciones = False
                Sibancos = False
                SiPagoMovil = False
                Sinodeterminado = False
            Case 16
                Sicajanormal = False
                Sivaloresacumulados = False
                Siretenciones = False
                Sibancos = False
                SiPagoMovil = False
                Sinodeterminado = False
            Case 17
                Sicajanormal = False
                Sivaloresacumulados = False
                Siretenciones = False
                Sibancos = False
                SiPagoMovil = False
                Sinodeterminado = False
            ' Case 18 clears only accumulated values and withholdings, so it keeps the widest
            ' choice of origins.
            Case 18
                Sivaloresacumulados = False
                Siretenciones = False
            Case 19
                Sicajanormal = False
                Sivaloresacumulados = False
                Siretenciones = False
                Sibancos = False
                Sinodeterminado = False
                ' Case 19 leaves Sicajachica and SiPagoMovil as they were and marks the form for
                ' the automatic Pago Movil flow.
                Superlock = True
        End Select
        ' The combo and detail list must be rebuilt before SuperAccOne runs, because Cargardenuevo
        ' clears cmbdetallelist, and SuperAccOne fills it again.
        Cargardenuevo()

        If Superlock = True Then
            SuperAccOne(CShort(Val(LBLTIPO.Tag)))
        End If
    End Sub
    ''' <summary>
    ''' Acts only for code 19. Setting cmborigenaldo.Text in code does not load any funds, because
    ''' the selection handler exits when the combo has no focus, so LlenarPagoMovil is called here
    ''' directly. Success needs four things: a connection, at least one Pago Movil row with a
    ''' positive total, a first detail entry, and a paid amount equal to the final amount after
    ''' adding it. For example, 50 paid against 50 final confirms through BtnOK, while 30 against 50
    ''' leads to the lock.
    ''' </summary>
    Sub SuperAccOne(nu1 As Int16)
        If nu1 = 19 Then
            'pago movil
            lblexplico.Text = "Afecta los saldos bancarios"
            cmborigenaldo.Text = "Pago Movil"
            Dim hayPagoMovil As Boolean = LlenarPagoMovil()
            Dim PRes As Boolean = False
            If hayPagoMovil = True Then
                If cmbdetallelist.Items.Count > 0 Then
                    cmbdetallelist.Text = CStr(cmbdetallelist.Items(0))
                    DeTerMinaDatos(cmbdetallelist.Text)
                    btnadd.PerformClick()
                    ' Only an exact match of the two label values counts as fully covered. A
                    ' partial payment falls through to the lock path even though a line was
                    ' already added.
                    If CDbl(lblpagado.Text) = CDbl(lblfinal.Text) Then
                        PRes = True
                        BtnOK.PerformClick()
                    End If
                End If
            End If
            If PRes = False Then
                MsgBox("No hay saldos disponible en bancos para Pago Movil", MsgBoxStyle.Exclamation, "Sin saldos disponibles")
                HrespA = False
                ' The loop body never sets HrespA, so leaving the loop depends on Seguro, or
                ' something it calls, setting HrespA to True.
                Do While HrespA = False
                    MsgBox("¡Equipo Bloqueado - Esperando acciones del Supervisor!", MsgBoxStyle.Exclamation, "Bloqueo de seguridad - Contacte al supervisor")
                    Seguro(111, "Bloqueo por devolución de cambio o vuelto en Pago Movil")
                Loop
                ' The "FallaSaldo" tag tells the VueltoCambio form that the change could not be
                ' paid from bank balances.
                My.Forms.VueltoCambio.Panel4.Tag = "FallaSaldo"
                Close()
                MyBase.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the origin list from the flags in a fixed order: Bancos, Caja Chica, No
    ''' Determinado, Retenciones, Pago Movil, Saldo a Favor, Valores Acumulados, then cash box
    ''' names. It then resets the detail side to an empty, disabled state and recomputes the totals.
    ''' </summary>
    Sub Cargardenuevo()
        cmborigenaldo.Items.Clear()
        If Sibancos = True Then
            cmborigenaldo.Items.Add("Bancos")
        End If
        If Sicajachica = True Then
            cmborigenaldo.Items.Add("Caja Chica")
        End If
        If Sinodeterminado = True Then
            cmborigenaldo.Items.Add("No Determinado")
        End If
        If Siretenciones = True Then
            cmborigenaldo.Items.Add("Retenciones")
        End If
        'vuelto pago movil
        If SiPagoMovil = True Then
            cmborigenaldo.Items.Add("Pago Movil")
        End If

        ' "Saldo a Favor" depends on no flag, only on a positive credit balance in lblafavorA. A
        ' balance of zero or less hides it.
        If CDbl(lblafavorA.Text) > 0 Then
            cmborigenaldo.Items.Add("Saldo a Favor")
        End If


        If Sivaloresacumulados = True Then
            cmborigenaldo.Items.Add("Valores Acumulados")
        End If

        ' When the normal cash flag is on, ListarNombreCajas adds the entries for EspecificCaja.
        ' Any text not matched by the fixed branches of the selection handler goes to
        ' LlenarOperadorEspecifico.
        If Sicajanormal = True Then
            ListarNombreCajas(EspecificCaja)
        End If

        ' Funds and details from an earlier choice are discarded, so the add button stays disabled
        ' until a new origin and detail are chosen.
        btnadd.Enabled = False
        CleanFondos()
        cmbdetallelist.Items.Clear()
        cmbdetallelist.Enabled = False
        PictureBox2.Image = My.Resources._error

        SumaPagos()
    End Sub

    Private Sub Cmborigenaldo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmborigenaldo.SelectedIndexChanged
        ' Only a user selection loads funds. Changes made in code, such as Items.Clear or setting
        ' Text in SuperAccOne, return here without doing anything.
        If cmborigenaldo.Focused = False Then Exit Sub

        If cmborigenaldo.Text = "No Determinado" Then
            'no determinado
            lblexplico.Text = "No afectará ningún fondo o valor"
            LlenarNoDetermindado()
        ElseIf cmborigenaldo.Text = "Retenciones" Then
            ' Retenciones is shown with the same "affects no fund" text as No Determinado, because
            ' both fillers offer only zero amounts.
            lblexplico.Text = "No afectará ningún fondo o valor"
            LlenarRetenciones()
        ElseIf cmborigenaldo.Text = "Valores Acumulados" Then
            lblexplico.Text = "Afecta los valores acumulados"
            LlenarValoresAcumulados()
        ElseIf cmborigenaldo.Text = "Caja Chica" Then
            lblexplico.Text = "Afecta los valores acumulados de Caja Chica"
            LlenarCajaChica()
        ElseIf cmborigenaldo.Text = "Bancos" Then
            lblexplico.Text = "Afecta los saldos bancarios"
            LlenarBancos()
        ElseIf cmborigenaldo.Text = "Pago Movil" Then
            'pago movil
            lblexplico.Text = "Afecta los saldos bancarios"
            LlenarPagoMovil()
        ElseIf cmborigenaldo.Text = "Saldo a Favor" Then
            lblexplico.Text = "Afecta los saldos a favor"
            LlenarSaldoAFavor()
        Else
            lblexplico.Text = "Afecta los fondos del Equipo - Operador"
            LlenarOperadorEspecifico(cmborigenaldo.Text, Quemuestro)
        End If
    End Sub
    ''' <summary>
    ''' Needs no database and always returns True. It offers one zero-amount row for each of the
    ''' three currencies, in the order Mone, Monex1, Monex2.
    ''' </summary>
    Private Function LlenarNoDetermindado() As Boolean
        CleanFondos()
        Dim i As Integer = 0
        SgenerisValues(i, 0) = Esther.DevMedioPagoSTR(1) & " " & Mone.ToString
        SgenerisValues(i, 1) = 0
        SgenerisValues(i, 2) = Mone.ToString
        i = i + 1
        SgenerisValues(i, 0) = Esther.DevMedioPagoSTR(1) & " " & Monex1.ToString
        SgenerisValues(i, 1) = 0
        SgenerisValues(i, 2) = Monex1.ToString
        i = i + 1
        SgenerisValues(i, 0) = Esther.DevMedioPagoSTR(1) & " " & Monex2.ToString
        SgenerisValues(i, 1) = 0
        SgenerisValues(i, 2) = Monex2.ToString
        i = i + 1
        AddFondosInList()
        Return True
    End Function
    ''' <summary>
    ''' Offers two zero-amount rows, both in Mone: one labelled with the value of IVApais and one
    ''' for ISLR.
    ''' </summary>
    Private Function LlenarRetenciones() As Boolean

        CleanFondos()
        Dim i As Integer = 0
        SgenerisValues(i, 0) = "Retenciones de " & IVApais.ToString & " " & Mone.ToString
        SgenerisValues(i, 1) = 0
        SgenerisValues(i, 2) = Mone.ToString
        i = i + 1
        SgenerisValues(i, 0) = "Retenciones de ISLR " & Mone.ToString
        SgenerisValues(i, 1) = 0
        SgenerisValues(i, 2) = Mone.ToString
        i = i + 1

        AddFondosInList()
        Return True
    End Function

    ''' <summary>
    ''' Returns before CleanFondos when the connection fails, so the buffer from the previous origin
    ''' is left as it was. Only the first row of the filtered fondocajachica result is read.
    ''' </summary>
    Private Function LlenarValoresAcumulados() As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        CleanFondos()
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select * from fondocajachica where vdecovi=10;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            Dim Pudo3 As Boolean = False
            Dim vedu As Double
            If MyData.Rows.Count > 0 Then
                Dim i As Integer = 0
                ' Each vcash column is matched to a currency by position: vcash1 to Mone, vcash2
                ' to Monex1 and vcash3 to Monex2. A value of zero or less is skipped without
                ' moving i, so the rows stay packed. For example, vcash1=0 and vcash2=25.5 put
                ' Monex1 25.5 at slot 0.
                vedu = Reemplazardecimales(MyData.Rows(0).Item("vcash1").ToString)
                If vedu > 0 Then
                    SgenerisValues(i, 0) = Esther.DevMedioPagoSTR(1) & " " & Mone.ToString
                    SgenerisValues(i, 1) = vedu
                    SgenerisValues(i, 2) = Mone.ToString
                    i = i + 1
                End If
                vedu = Reemplazardecimales(MyData.Rows(0).Item("vcash2").ToString)
                If vedu > 0 Then
                    SgenerisValues(i, 0) = Esther.DevMedioPagoSTR(1) & " " & Monex1.ToString
                    SgenerisValues(i, 1) = vedu
                    SgenerisValues(i, 2) = Monex1.ToString
                    i = i + 1
                End If
                vedu = Reemplazardecimales(MyData.Rows(0).Item("vcash3").ToString)
                If vedu > 0 Then
                    SgenerisValues(i, 0) = Esther.DevMedioPagoSTR(1) & " " & Monex2.ToString
                    SgenerisValues(i, 1) = vedu
                    SgenerisValues(i, 2) = Monex2.ToString
                    i = i + 1
                End If

                Pudo3 = True
            End If
            CN_Close(CoN)

            ' AddFondosInList runs even when the query found no row. In that case it gets an empty
            ' buffer, and the function returns False.
            AddFondosInList()

            Return Pudo3
        Catch ex As Exception
            CN_Close(CoN)
            CleanFondos()
            cmbdetallelist.Items.Clear()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as LlenarValoresAcumulados, but it reads the vbank1 to vbank3 columns of the
    ''' same filtered row and matches them to the currencies in the same order.
    ''' </summary>
    Private Function LlenarCajaChica() As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        CleanFondos()
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select vbank1,vbank2,vbank3 from fondocajachica where vdecovi=10;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            Dim Pudo3 As Boolean = False
            Dim vedu As Double

            If MyData.Rows.Count > 0 Then
                Dim i As Integer = 0
                vedu = Reemplazardecimales(MyData.Rows(0).Item("vbank1").ToString)
                If vedu > 0 Then
                    SgenerisValues(i, 0) = Esther.DevMedioPagoSTR(1) & " " & Mone.ToString
                    SgenerisValues(i, 1) = vedu
                    SgenerisValues(i, 2) = Mone.ToString
                    i = i + 1
                End If
                vedu = Reemplazardecimales(MyData.Rows(0).Item("vbank2").ToString)
                If vedu > 0 Then
                    SgenerisValues(i, 0) = Esther.DevMedioPagoSTR(1) & " " & Monex1.ToString
                    SgenerisValues(i, 1) = vedu
                    SgenerisValues(i, 2) = Monex1.ToString
                    i = i + 1
                End If
                vedu = Reemplazardecimales(MyData.Rows(0).Item("vbank3").ToString)
                If vedu > 0 Then
                    SgenerisValues(i, 0) = Esther.DevMedioPagoSTR(1) & " " & Monex2.ToString
                    SgenerisValues(i, 1) = vedu
                    SgenerisValues(i, 2) = Monex2.ToString
                    i = i + 1
                End If

                Pudo3 = True
            End If
            CN_Close(CoN)

            AddFondosInList()
            Return Pudo3
        Catch ex As Exception
            CN_Close(CoN)
            CleanFondos()
            cmbdetallelist.Items.Clear()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Adds up every bank account's total, grouped by currency, and offers one row per currency
    ''' whose sum is positive. A total of zero or less nets against the others in the same currency.
    ''' </summary>
    Private Function LlenarBancos() As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        CleanFondos()
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select bid,bcuenta,bbanco,bmoneid,btotal from banco; "
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            ' The buffer is cleared again after the fill, so the only rows written to it are the
            ' three sums below.
            CleanFondos()

            Dim Pudo3 As Boolean = False
            Dim vedu As Double

            If MyData.Rows.Count > 0 Then
                Dim i As Integer = 0
                Dim x As Integer
                Dim moni As String
                Dim Acumunormal As Double = 0
                Dim Acumu1 As Double = 0
                Dim Acumu2 As Double = 0
                For x = 0 To MyData.Rows.Count - 1
                    ' The currency name comes from DevMonedaSTR of bmoneid. Any name that is
                    ' neither Monex1 nor Monex2 is added to the Mone sum.
                    moni = DevMonedaSTR(CInt(Val(MyData.Rows(x).Item("bmoneid").ToString)))
                    vedu = Reemplazardecimales(MyData.Rows(x).Item("btotal").ToString)
                    If moni = Monex1.ToString Then
                        Acumu1 = Acumu1 + vedu
                    ElseIf moni = Monex2.ToString Then
                        Acumu2 = Acumu2 + vedu
                    Else
                        Acumunormal = Acumunormal + vedu
                    End If
                Next

                ' Worked example: rows with (Monex1, 100), (Monex1, 40) and (Mone, 200) give Mone
                ' 200 in slot 0 and Monex1 140 in slot 1. Monex2 is left out.
                If Acumunormal > 0 Then
                    SgenerisValues(i, 0) = Esther.DevMedioPagoSTR(4) & " " & Mone.ToString
                    SgenerisValues(i, 1) = Acumunormal
                    SgenerisValues(i, 2) = Mone.ToString
                    i = i + 1
                End If
                If Acumu1 > 0 Then
                    SgenerisValues(i, 0) = Esther.DevMedioPagoSTR(4) & " " & Monex1.ToString
                    SgenerisValues(i, 1) = Acumu1
                    SgenerisValues(i, 2) = Monex1.ToString
                    i = i + 1
                End If
                If Acumu2 > 0 Then
                    SgenerisValues(i, 0) = Esther.DevMedioPagoSTR(4) & " " & Monex2.ToString
                    SgenerisValues(i, 1) = Acumu2
                    SgenerisValues(i, 2) = Monex2.ToString
                    i = i + 1
                End If

                ' True only means that bank rows existed. If every sum is zero or less, no entries
                ' are added, but True is still returned.
                Pudo3 = True
            End If
            CN_Close(CoN)

            AddFondosInList()
            Return Pudo3
        Catch ex As Exception
            CN_Close(CoN)
            CleanFondos()
            cmbdetallelist.Items.Clear()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same as LlenarBancos, limited to accounts with instru2=1 and labelled with
    ''' DevMedioPagoSTR(9). SuperAccOne relies on its return value, and also on the detail list it
    ''' leaves behind.
    ''' </summary>
    Private Function LlenarPagoMovil() As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        CleanFondos()
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select bid,bcuenta,bbanco,bmoneid,btotal from banco where instru2=1;" 'para pago movil
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            CleanFondos()

            Dim Pudo3 As Boolean = False
            Dim vedu As Double

            If MyData.Rows.Count > 0 Then
                Dim i As Integer = 0
                Dim x As Integer
                Dim moni As String
                Dim Acumunormal As Double = 0
                Dim Acumu1 As Double = 0
                Dim Acumu2 As Double = 0
                For x = 0 To MyData.Rows.Count - 1
                    moni = DevMonedaSTR(CInt(Val(MyData.Rows(x).Item("bmoneid").ToString)))
                    vedu = Reemplazardecimales(MyData.Rows(x).Item("btotal").ToString)
                    If moni = Monex1.ToString Then
                        Acumu1 = Acumu1 + vedu
                    ElseIf moni = Monex2.ToString Then
                        Acumu2 = Acumu2 + vedu
                    Else
                        Acumunormal = Acumunormal + vedu
                    End If
                Next

                If Acumunormal > 0 Then
                    SgenerisValues(i, 0) = Esther.DevMedioPagoSTR(9) & " " & Mone.ToString
                    SgenerisValues(i, 1) = Acumunormal
                    SgenerisValues(i, 2) = Mone.ToString
                    i = i + 1
                End If
                If Acumu1 > 0 Then
                    SgenerisValues(i, 0) = Esther.DevMedioPagoSTR(9) & " " & Monex1.ToString
                    SgenerisValues(i, 1) = Acumu1
                    SgenerisValues(i, 2) = Monex1.ToString
                    i = i + 1
                End If
                If Acumu2 > 0 Then
                    SgenerisValues(i, 0) = Esther.DevMedioPagoSTR(9) & " " & Monex2.ToString
                    SgenerisValues(i, 1) = Acumu2
                    SgenerisValues(i, 2) = Monex2.ToString
                    i = i + 1
                End If

                ' A True result with no positive sum leaves cmbdetallelist empty. SuperAccOne then
                ' sends that case to the supervisor lock.
                Pudo3 = True
            End If
            CN_Close(CoN)

            AddFondosInList()
            Return Pudo3
        Catch ex As Exception
            CN_Close(CoN)
            CleanFondos()
            cmbdetallelist.Items.Clear()
            Return False
        End Try
    End Function
End Class
