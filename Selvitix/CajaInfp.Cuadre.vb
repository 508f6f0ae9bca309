' Runs the cash-register form's closing and reconciliation actions: X and Z reports, starting,
' pausing and ending operator sessions, unlock authorisation, and two editable grids, one of
' counted payment amounts (DbCuadre) and one of bank notes (Dbcash). The field Ydondestoy records
' which tab was last entered and decides what the add, remove-one and remove-all buttons act on.
' TlEditCuadre.Enabled acts as a lock: while it is True, every grid handler exits, and only
' TlEditCuadre_Click turns it off to open editing. Each change to DbCuadre is summed by SumaCuadre
' and stored through GuardarInfONew under lblinicia and the station-plus-operator key. Session
' buttons show SessionsFrm modally and then reload operator and station data.
Imports MySql.Data.MySqlClient

Partial Public Class CajaInfp
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Prints the X report after a permission check with code 76. HrespA is reset to False first,
    ''' so the handler goes on only if Seguro leaves it True. When Pfiscal is False, the report is
    ''' loaded and then printed through Facturacion. Otherwise Fiscales.Set_CierreX runs with
    ''' ImpFact.
    ''' </summary>
    Private Sub Tlx_Click(sender As Object, e As EventArgs) Handles tlx.Click
        'cierre X por pantalla
        HrespA = False
        Seguro(76, "Imprimir cierre X")

        If Not HrespA Then Exit Sub

        If Pfiscal = False Then
            '-----------------------------------------------------------
            '--LLAMA REPORTE CON FUNCION CORRECTA DE SQL PARA CIERRE X
            '-----------------------------------------------------------
            Dim MyRepa As New ReportsAll
            ' The operator filter joins station and operator with a space, while the grid save key
            ' elsewhere in this class joins them with no separator.
            Dim OperS = CmbEstation.Text + " " + CmbOperador.Text
            ' The cash date label is passed as both the start and the end of the range, so only
            ' that one day is requested.
            Dim OkLoad = MyRepa.Rep_XZ(Main.LblFecaja.Text, Main.LblFecaja.Text, OperS, "", Mone.ToString)
            If OkLoad = True Then
                Dim FiscalCierre As New Facturacion
                FiscalCierre.ReporteXoZ(tipoRecibo.ToString, False)
            Else
                MsgBox("¡No se puede hallar el reporte en la fecha de hoy", MsgBoxStyle.Exclamation, "Cierre X")
            End If

        Else
            Dim Fisa As New Fiscales
            Dim Rep As Boolean
            Rep = Fisa.Set_CierreX(ImpFact.ToString)
            If Rep Then
                MsgBox("Cierre X, Satisfactorio", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Cierre X")
            Else
                MsgBox("Imposible Realizar Cierre X", MsgBoxStyle.Exclamation, "Cierre X")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Z report. The permission check runs only when ClaveEndDay is True. Without Pfiscal, it loads
    ''' the same one-day report as the X path, but passes an empty operator string instead of
    ''' station and operator. With Pfiscal, the user must accept a Yes/No warning before Set_CierreZ
    ''' runs. On the Fiscales path, only a failure shows a message.
    ''' </summary>
    Private Sub Tlzeta_Click(sender As Object, e As EventArgs) Handles tlzeta.Click
        'Declara un cierre Z

        If ClaveEndDay = True Then
            HrespA = False
            Seguro(76, "")
            If Not HrespA Then Exit Sub
        End If

        If Pfiscal = False Then
            Dim MyRepa As New ReportsAll
            Dim OperS = ""
            Dim OkLoad = MyRepa.Rep_XZ(Main.LblFecaja.Text, Main.LblFecaja.Text, OperS, "", Mone.ToString)
            If OkLoad = True Then
                Dim FiscalCierre As New Facturacion
                FiscalCierre.ReporteXoZ(tipoRecibo.ToString, False)
            Else
                MsgBox("¡No se puede hallar el reporte en la fecha de hoy", MsgBoxStyle.Exclamation, "Cierre Z")
            End If
        Else
            Dim yesno As Short
            ' MsgBox returns a MsgBoxResult, which is stored in a Short and compared with vbNo.
            ' With YesNo buttons, only Yes gets past the check.
            yesno = MsgBox("CIERRE Z: (Finaliza la jornada fiscal del dia)" + vbNewLine +
                           " La impresión innecesaria de un Cierre Z puede Reducir la vida de la Impresora Fiscal" + vbNewLine +
                           "¿Seguro que desea continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Cierre Fiscal Z")
            If yesno = vbNo Then Exit Sub
            Dim Fisa As New Fiscales
            Dim Rep As Boolean
            Rep = Fisa.Set_CierreZ(ImpFact.ToString)
            If Not Rep Then
                MsgBox("¡No se puede imprimir el reporte Z Solicitado!", MsgBoxStyle.Exclamation, "Error al Imprimir")
            End If

        End If
    End Sub


    Private Sub DeclararUnGastoDeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeclararUnGastoDeToolStripMenuItem.Click
        RetirarSaldoExtraordinario()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Showhelp1("cajaoperador", "")
    End Sub

    ''' <summary>
    ''' Shows GroupBox2 when the flag is True and hides it when it is False.
    ''' </summary>
    Private Sub Nomostrar(truep As Boolean)
        GroupBox2.Visible = truep
    End Sub

    ''' <summary>
    ''' /VALIDAR SI UN USUARIO SE ENCUENTRA LOGUEADO GLOBALMENTE 
    ''' </summary>
    Public Function ValidarOperadorStatusGlobal(Nusuriol As String, nequipoName As String) As Boolean
        ' Uses the shared CoN, MyCommand, MyAdapter and MyData, so parameters are cleared both
        ' before and after the query to leave the command clean for other methods. A failed
        ' connection and a query error both give False, the same result as finding no matching
        ' session.
        Dim Salida As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If
        Try
            Dim encontro As Boolean = False
            MyData = New DataTable
            MyCommand.Connection = CoN
            'tabla sesions
            MyCommand.CommandText = "select sids from sesions where susuario=@nusuario and sestacion=@nequipo"
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@nusuario", Nusuriol)
            MyCommand.Parameters.AddWithValue("@nequipo", nequipoName)

            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()

            ' Any matching row counts. More than one session row for the same user and station
            ' still gives True.
            If MyData.Rows.Count > 0 Then
                encontro = True
            End If
            ' The connection is closed on both the success path and the Catch path.
            CN_Close(CoN)

            Salida = encontro
        Catch ex As Exception
            CN_Close(CoN)
            Salida = False
        End Try

        Return Salida
    End Function

    ''' <summary>
    ''' Runs the cash check. It is refused while editing has not been opened (TlEditCuadre still
    ''' enabled), when no session id is loaded, or when the operator status is 0. The check itself
    ''' runs only if DbCuadre has rows, after switching to the first tab.
    ''' </summary>
    Private Sub Tlcheck_Click(sender As Object, e As EventArgs) Handles tlcheck.Click
        If TlEditCuadre.Enabled = True Then Exit Sub
        If Val(lblidsesion.Text) = 0 Then
            MsgBox("¡No existe una Sesión activa!", MsgBoxStyle.Exclamation, "Sesión no Activa")
            Exit Sub
        End If
        If Val(lblstatusoperador.Text) = 0 Then Exit Sub
        ' The first ten characters of lblinicia are compared as plain text with the cash date
        ' label. A mismatch only warns; it does not stop the check.
        Dim Fechas = Microsoft.VisualBasic.Left(lblinicia.Text, 10).Trim
        If Fechas <> Main.LblFecaja.Text Then
            MsgBox("El Cudre de caja no coincide con la fecha actual", MsgBoxStyle.Exclamation, "Fecha de cuadre: " & Fechas)
        End If
        If DbCuadre.RowCount <= 0 Then
            MsgBox("¡No se puede realizar una comprobación de Caja, sin valores de cuadre!", MsgBoxStyle.Exclamation, "No hay datos de cuadre de caja definidos")
        Else
            TabControl2.SelectTab(0)
            ComprobarLaCosa()
        End If

    End Sub

    ''' <summary>
    ''' Opens editing for the current session. It applies the same session-id and status guards as
    ''' the check, and its date mismatch also only warns.
    ''' </summary>
    Private Sub TlEditCuadre_Click(sender As Object, e As EventArgs) Handles TlEditCuadre.Click

        If Val(lblidsesion.Text) = 0 Then
            MsgBox("¡No existe una Sesión activa!", MsgBoxStyle.Exclamation, "Sesión no Activa")
            Exit Sub
        End If
        If Val(lblstatusoperador.Text) = 0 Then Exit Sub
        Dim Fechas = Microsoft.VisualBasic.Left(lblinicia.Text, 10).Trim
        If Fechas <> Main.LblFecaja.Text Then
            MsgBox("El Cudre de caja no coincide con la fecha actual", MsgBoxStyle.Exclamation, "Fecha de cuadre: " & Fechas)

        End If

        ' Disabling this button must come before the FuncionesPara calls below, because each of
        ' them exits while TlEditCuadre is still enabled.
        TlEditCuadre.Enabled = False
        tlrestar.Enabled = False
        tlaumentar.Enabled = False
        TabControl2.SelectTab(0)
        tlcancel.Enabled = True
        lblwhat.Text = "Editando"


        ListarMediosdePagosLocal()


        ' The key is station and operator concatenated with no separator. GuardarInfONew is called
        ' with the same lblinicia text and the same key, so the load and save must stay matched.
        Dim CualEstacion = CmbEstation.Text + CmbOperador.Text


        AbrirInfONew(lblinicia.Text, CualEstacion)


        Panel7.Enabled = True

        ' Only the helper whose tab guard matches Ydondestoy changes any buttons; the other two
        ' exit at once.
        FuncionesParaCuadreCaja()
        FuncionesParaCalcBilletes()
        FuncionesParaCuadreHist()
        CmbMedio.Focus()

    End Sub


    ''' <summary>
    ''' The three menu items pass indexes 0, 1 and 2 to AumentarFondoDeCaja. The Mnu1i to Mnu3i
    ''' items pass the same indexes to DisminuirFondoDeCaja.
    ''' </summary>
    Private Sub Mnu1_Click(sender As Object, e As EventArgs) Handles Mnu1.Click
        AumentarFondoDeCaja(0)
    End Sub

    Private Sub Mnu2_Click(sender As Object, e As EventArgs) Handles Mnu2.Click
        AumentarFondoDeCaja(1)
    End Sub

    Private Sub Mnu3_Click(sender As Object, e As EventArgs) Handles Mnu3.Click
        AumentarFondoDeCaja(2)
    End Sub


    Private Sub Mnu1i_Click(sender As Object, e As EventArgs) Handles Mnu1i.Click
        DisminuirFondoDeCaja(0)
    End Sub

    Private Sub Mnu2i_Click(sender As Object, e As EventArgs) Handles Mnu2i.Click
        DisminuirFondoDeCaja(1)
    End Sub

    Private Sub Mnu3i_Click(sender As Object, e As EventArgs) Handles Mnu3i.Click
        DisminuirFondoDeCaja(2)
    End Sub


    ''' <summary>
    ''' Reacts only when the user changes the selection. Changes made by code while the combo lacks
    ''' focus are ignored.
    ''' </summary>
    Private Sub CmbMedio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbMedio.SelectedIndexChanged
        If CmbMedio.Focused = False Then Exit Sub
        CalcularParametros()

    End Sub

    ''' <summary>
    ''' Clears the amount box and moves focus there, so a fresh amount is typed for the newly chosen
    ''' payment method. It does nothing when no method is selected.
    ''' </summary>
    Sub CalcularParametros()


        If CmbMedio.Text = "" Then Exit Sub

        TxtMonto.Text = ""

        BtnAddMedio.Enabled = True

        TxtMonto.Focus()


    End Sub
    ''' <summary>
    ''' Fills CmbMedio with entries in the form name--code--currency, which BtnAddMedio_Click later
    ''' splits on "--". Methods whose mpemiteorecibe equals 2 are left out. If Fill throws, the
    ''' existing items are left as they were, because Clear comes after it.
    ''' </summary>
    Private Sub ListarMediosdePagosLocal()

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim Consulta As String = " where mpemiteorecibe<>2"
        MyCommand.CommandText = "select mpnombre,mpmoneda,mpidcode from fmediospagos" & Consulta & " order by mpnombre asc"

        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            CmbMedio.Items.Clear()
            'adicionar siempre los saldos a favor
            CmbMedio.Items.Add("Consumo SALDO A FAVOR--" & 0 & "--" & Mone.ToString)
            If MyData.Rows.Count > 0 Then

                Dim I As Integer
                For I = 0 To MyData.Rows.Count - 1
                    ' Val turns a non-numeric code into 0. CByte throws for values outside 0 to
                    ' 255, and the Catch then stops the list at that row.
                    Dim MpCode As Byte = CByte(Val(MyData.Rows(I).Item("mpidcode").ToString))
                    Dim MpMoneda = DevMonedaSTR(MyData.Rows(I).Item("mpmoneda").ToString)
                    Dim MpNombre = MyData.Rows(I).Item("mpnombre").ToString
                    CmbMedio.Items.Add(MpNombre & "--" & MpCode & "--" & MpMoneda)
                Next
            End If
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Ydondestoy values: 0 for TabPage1 and TabPage4, 1 for TabPage2, 2 for TabPage6, 3 for
    ''' TabPage5 and 4 for TabPage7. The button handlers below branch on this value.
    ''' </summary>
    Private Sub TabPage1_Enter(sender As Object, e As EventArgs) Handles TabPage1.Enter
        Ydondestoy = 0


        FuncionesParaCuadreCaja()
    End Sub

    Private Sub TabPage2_Enter(sender As Object, e As EventArgs) Handles TabPage2.Enter
        Ydondestoy = 1
    End Sub

    Private Sub TabPage4_Enter(sender As Object, e As EventArgs) Handles TabPage4.Enter

        Ydondestoy = 0

        FuncionesParaCuadreCaja()
    End Sub


    Private Sub TabPage6_Enter(sender As Object, e As EventArgs) Handles TabPage6.Enter
        Ydondestoy = 2
        FuncionesParaCalcBilletes()
    End Sub

    Private Sub TabPage5_Enter(sender As Object, e As EventArgs) Handles TabPage5.Enter
        Ydondestoy = 3
        FuncionesParaCuadreHist()
    End Sub

    Private Sub TabPage7_Enter(sender As Object, e As EventArgs) Handles TabPage7.Enter
        Ydondestoy = 4
        FuncionesParaCuadreHist()
    End Sub

    ''' <summary>
    ''' Acts only on tab 2 and only after editing is open. Remove-all and copy are offered only when
    ''' Dbcash has rows. Remove-one stays off until a row is picked through SeleccCash.
    ''' </summary>
    Sub FuncionesParaCalcBilletes()

        If Ydondestoy <> 2 Then Exit Sub
        If TlEditCuadre.Enabled = True Then Exit Sub

        TlRemoveAll.Enabled = False

        BtnAddMedio.Enabled = True
        TlCopiar.Enabled = False
        If Dbcash.Rows.Count > 0 Then
            TlRemoveAll.Enabled = True
            TlCopiar.Enabled = True
        End If

        TlRemoveUNo.Enabled = False
    End Sub

    ''' <summary>
    ''' Same pattern for tab 0. Copy is always turned off here, and remove-all is turned on only
    ''' when DbCuadre has rows.
    ''' </summary>
    Sub FuncionesParaCuadreCaja()
        If Ydondestoy <> 0 Then Exit Sub
        If TlEditCuadre.Enabled = True Then Exit Sub
        TlCopiar.Enabled = False
        TlRemoveAll.Enabled = False
        BtnAddMedio.Enabled = True
        tlcheck.Enabled = True
        If DbCuadre.Rows.Count > 0 Then
            TlRemoveAll.Enabled = True
        End If


        TlRemoveUNo.Enabled = False
    End Sub

    ''' <summary>
    ''' The guard lets values 3 and above through. For those tabs it turns off add, check, copy and
    ''' both remove buttons, leaving them read-only.
    ''' </summary>
    Sub FuncionesParaCuadreHist()

        If Ydondestoy < 3 Then Exit Sub
        If TlEditCuadre.Enabled = True Then Exit Sub

        BtnAddMedio.Enabled = False
        tlcheck.Enabled = False

        TlCopiar.Enabled = False
        TlRemoveAll.Enabled = False

        TlRemoveUNo.Enabled = False
    End Sub

    Private Sub BtnAddMedio_Click(sender As Object, e As EventArgs) Handles BtnAddMedio.Click

        If TlEditCuadre.Enabled = True Then Exit Sub


        Select Case Ydondestoy

            Case 0

                If CmbMedio.Text = "" Then
                    MsgBox("¡Debe seleccionar el Medio de pago del listado!", MsgBoxStyle.Exclamation, "Falta el medio de pago")
                    Exit Sub
                End If
                Dim monto As Double = 0
                ' IsNumeric guards the implicit String-to-Double conversion. Text that fails stays
                ' at 0 and is rejected by the next check.
                If IsNumeric(TxtMonto.Text) Then monto = TxtMonto.Text

                If monto <= 0 Then
                    MsgBox("¡El monto valor es incorrecto!", MsgBoxStyle.Exclamation, "Monto Valor incorrecto")
                    Exit Sub
                End If
                ' Appending "--" before splitting makes sure index 2 exists even for text with no
                ' separators. For example, "Cash--3--USD--" splits into "Cash", "3", "USD" and "",
                ' so index 1 is the code, index 0 the name and index 2 the currency.
                Dim Spliter = Split(CmbMedio.Text & "--", "--")
                ' Each payment code may appear only once in DbCuadre.
                If ComprobarCodigoRepetido(Spliter(1)) Then
                    MsgBox("¡Ya existe este Medio de pago en el listado!", MsgBoxStyle.Exclamation, "Medio duplicado")
                    Exit Sub
                End If
                ' Row columns are code, name, currency, the amount formatted with DecTot decimals,
                ' an error image, and two empty cells.
                DbCuadre.Rows.Add(Spliter(1), Spliter(0), Spliter(2), My_Formati(monto, DecTot, 1), My.Resources._error, "", "")

                ' Saved right after each add, so the stored data follows the grid.
                GuardarInfONew(lblinicia.Text, CmbEstation.Text + CmbOperador.Text)
                TxtMonto.Clear()
                SumaCuadre()
                FuncionesParaCuadreCaja()
                CmbMedio.Focus()

            Case 1

            ' Tab 2 hands off to AddBillete. Tabs 1, 3 and 4 do nothing.
            Case 2
                AddBillete()

            Case 3

            Case 4


        End Select
    End Sub

    ''' <summary>
    ''' Removes the row index recorded by SeleccCuadre (slrow1) or SeleccCash (Slrow2). A single
    ''' remaining row is cleared directly. The button is disabled at the end, so a new row must be
    ''' picked before the next removal.
    ''' </summary>
    Private Sub TlRemoveUNo_Click(sender As Object, e As EventArgs) Handles TlRemoveUNo.Click
        If TlEditCuadre.Enabled = True Then Exit Sub


        Select Case Ydondestoy

            Case 0
                If DbCuadre.Rows.Count = 0 Then Exit Sub


                If DbCuadre.Rows.Count <= 1 Then
                    DbCuadre.Rows.Clear()
                Else
                    DbCuadre.Rows.RemoveAt(slrow1)
                End If
                ' For DbCuadre, totals are recomputed before saving. The Dbcash branch only
                ' re-sums and does not call GuardarInfONew.
                SumaCuadre()
                GuardarInfONew(lblinicia.Text, CmbEstation.Text + CmbOperador.Text)
                If DbCuadre.RowCount = 0 Then
                    TlRemoveAll.Enabled = False
                End If

            Case 1

            Case 2
                If Dbcash.Rows.Count = 0 Then Exit Sub
                If Dbcash.Rows.Count <= 1 Then
                    Dbcash.Rows.Clear()
                Else
                    Dbcash.Rows.RemoveAt(Slrow2)
                End If
                Sumabilletes()
                If Dbcash.RowCount = 0 Then
                    TlRemoveAll.Enabled = False
                End If
            Case 3

            Case 4

        End Select
        TlRemoveUNo.Enabled = False
    End Sub

    ''' <summary>
    ''' On tab 0, this clears DbCuadre, re-sums it and saves the empty state. Both remove buttons
    ''' end disabled on every tab.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles TlRemoveAll.Click
        If TlEditCuadre.Enabled = True Then Exit Sub
        Select Case Ydondestoy

            Case 0
                If DbCuadre.Rows.Count = 0 Then Exit Sub
                DbCuadre.Rows.Clear()
                SumaCuadre()
                GuardarInfONew(lblinicia.Text, CmbEstation.Text + CmbOperador.Text)

            Case 1

            Case 2
                Dbcash.Rows.Clear()
                Sumabilletes()
                If Dbcash.Rows.Count = 0 Then Exit Sub


                If Dbcash.Rows.Count <= 1 Then
                    Dbcash.Rows.Clear()
                Else
                    Dbcash.Rows.RemoveAt(slrow1)
                End If

                Sumabilletes()

            Case 3

            Case 4


        End Select
        TlRemoveUNo.Enabled = False
        TlRemoveAll.Enabled = False
    End Sub

    ''' <summary>
    ''' Both "." and "," go through Cambiadecimales, whose numeric result is turned back into a
    ''' character with Chr. After that, only digits, Backspace, Enter, Delete and the two separators
    ''' are kept; any other key is cleared. Enter then fires BtnAddMedio, so an amount can be added
    ''' from the keyboard.
    ''' </summary>
    Private Sub TxtMonto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtMonto.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), ChrW(Keys.Delete), ",", "."
            Case Else : e.KeyChar = ""
        End Select
        If e.KeyChar = ChrW(Keys.Enter) Then BtnAddMedio.PerformClick()
    End Sub

    Private Sub TxtMonto_GotFocus(sender As Object, e As EventArgs) Handles TxtMonto.GotFocus
        If Panel7.Enabled = False Then
        End If


    End Sub

    Private Sub TxtMonto_LostFocus(sender As Object, e As EventArgs) Handles TxtMonto.LostFocus
    End Sub

    ''' <summary>
    ''' Stores the current row index for TlRemoveUNo_Click and enables that button. It is ignored
    ''' while the grid is empty or editing is still locked. It runs on both click and key-up, so
    ''' moving with the keyboard also updates the index.
    ''' </summary>
    Sub SeleccCuadre()

        If DbCuadre.Rows.Count = 0 Then Exit Sub
        If TlEditCuadre.Enabled = True Then Exit Sub
        slrow1 = DbCuadre.CurrentRow.Index
        TlRemoveUNo.Enabled = True
    End Sub

    Private Sub DbCuadre_KeyUp(sender As Object, e As KeyEventArgs) Handles DbCuadre.KeyUp
        SeleccCuadre()
    End Sub

    Private Sub DbCuadre_Click(sender As Object, e As EventArgs) Handles DbCuadre.Click
        SeleccCuadre()
    End Sub


    ''' <summary>
    ''' Same as SeleccCuadre, but for Dbcash, storing the index in Slrow2.
    ''' </summary>
    Sub SeleccCash()

        If Dbcash.Rows.Count = 0 Then Exit Sub
        If TlEditCuadre.Enabled = True Then Exit Sub
        Slrow2 = Dbcash.CurrentRow.Index
        TlRemoveUNo.Enabled = True
    End Sub

    Private Sub Dbcash_KeyUp(sender As Object, e As KeyEventArgs) Handles Dbcash.KeyUp
        SeleccCash()
    End Sub

    Private Sub Dbcash_Click(sender As Object, e As EventArgs) Handles Dbcash.Click
        SeleccCash()
    End Sub

    ''' <summary>
    ''' Copies the bank-note total into the amount box and switches to the first tab, so the counted
    ''' cash can be added as a payment line. This needs a selected payment method and a total above
    ''' zero.
    ''' </summary>
    Private Sub TlCopiar_Click(sender As Object, e As EventArgs) Handles TlCopiar.Click
        If TlEditCuadre.Enabled = True Then Exit Sub
        If Dbcash.RowCount = 0 Then Exit Sub
        If CDbl(LblTotaldenomina.Text) > 0 And CmbMedio.Text <> "" Then
            TxtMonto.Text = LblTotaldenomina.Text

            TabControl2.SelectTab(0)

        End If
    End Sub

    ''' <summary>
    ''' Only a date change made by the user reloads the list for that date and the
    ''' station-plus-operator key.
    ''' </summary>
    Private Sub date1_ValueChanged(sender As Object, e As EventArgs) Handles date1.ValueChanged
        If date1.Focused = False Then Exit Sub
        If Not IsDate(date1.Value) Then Exit Sub

        Dim CualEstacion = CmbEstation.Text + CmbOperador.Text

        AbrirHistoricOperador(date1.Value, CualEstacion)

    End Sub

    ''' <summary>
    ''' Column 0 of the selected DbHistoric row is passed as the date to AbrirInfOHistoricNew. Tab
    ''' index 3 is shown only when that call returns True.
    ''' </summary>
    Sub SelecHistoric()
        If DbHistoric.Rows.Count = 0 Then Exit Sub
        Slrow3 = DbHistoric.CurrentRow.Index
        Dim Cualfecha = DbHistoric.Item(0, Slrow3).Value
        Dim CualEstacion = CmbEstation.Text + CmbOperador.Text
        If AbrirInfOHistoricNew(Cualfecha, CualEstacion) Then
            TabControl2.SelectTab(3)

        End If

    End Sub
    ''' <summary>
    ''' Starts or continues the session. It needs a session id and a False result from
    ''' OtrasVentanasAbiertas. Confirmation is asked only for statuses 1 and 2. SessionsFrm gets
    ''' mode 1 here (0 for new, 2 for pause, 3 for end in the other handlers). After the modal
    ''' dialog closes, data and status are reloaded so the labels show what the dialog changed.
    ''' </summary>
    Private Sub tlstart_Click(sender As Object, e As EventArgs) Handles tlstart.Click

        If Val(lblidsesion.Text) = 0 Then
            MsgBox("¡No existe una Sesión activa para Iniciar o Continuar!", MsgBoxStyle.Exclamation, "Sesión no determinada")
            Exit Sub
        End If
        If OtrasVentanasAbiertas() = True Then Exit Sub
        If Val(lblstatusoperador.Text) = 1 Or Val(lblstatusoperador.Text) = 2 Then
            Dim Yesnoa As Short
            Dim Preguntaa = ("¿Desea Iniciar o Continuar la Sesión (" + CmbEstation.Text + "-" + CmbOperador.Text + ", id:" + lblidsesion.Text + ")?")
            Yesnoa = MsgBox(Preguntaa, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Iniciar o Continuar Sesión")
            If Yesnoa = vbNo Then Exit Sub
        End If
        SessionsFrm.PredefinirParametros(CmbOperador.Text, CmbEstation.Text, 1)
        SessionsFrm.ShowDialog()

        TraerDatosdeOperadoresyEquipos(CmbEstation.Text, CmbOperador.Text)
        StatusOperadoresLocal(Val(lblstatusoperador.Text))
    End Sub

    ''' <summary>
    ''' Ends the session with mode 3. Confirmation is asked only for status 1. An empty DbCuadre
    ''' brings a warning and a second Yes/No before the dialog opens.
    ''' </summary>
    Private Sub tlend_Click(sender As Object, e As EventArgs) Handles tlend.Click

        If Val(lblidsesion.Text) = 0 Then
            MsgBox("¡No existe una Sesión activa para finalizar!", MsgBoxStyle.Exclamation, "Sesión no determinada")
            Exit Sub
        End If
        If Val(lblstatusoperador.Text) = 1 Then
            Dim Yesnoa As Short
            Dim Preguntaa = ("¿Desea Finalizar la Sesión Activa (" + CmbEstation.Text + "-" + CmbOperador.Text + ", id:" + lblidsesion.Text + ")?")
            Yesnoa = MsgBox(Preguntaa, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Finalizar Sesión")
            If Yesnoa = vbNo Then Exit Sub
        End If

        If DbCuadre.Rows.Count = 0 Then
            MsgBox("¡No ha realizado el cuadre de Caja de su Sesión!", MsgBoxStyle.Exclamation, "Operador sin cuadre de Caja")
            Dim Yesnoa As Short
            Dim Preguntaa = ("¿Desea continuar con el cierre sin realizar el cuadre de Caja de igual forma?")
            Yesnoa = MsgBox(Preguntaa, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Finalizar Sesión sin cuadre de Caja")
            If Yesnoa = vbNo Then Exit Sub
        End If


        SessionsFrm.PredefinirParametros(CmbOperador.Text, CmbEstation.Text, 3)
        SessionsFrm.ShowDialog()
        TraerDatosdeOperadoresyEquipos(CmbEstation.Text, CmbOperador.Text)
        StatusOperadoresLocal(Val(lblstatusoperador.Text))
        ' HrespA is read as it stands after the dialog and the reload. When True,
        ' PreparaHistOperador gets the key and a pipe-joined text, for example start "A", end "B",
        ' station "S1", operator "OP1" gives "A|B|S1|OP1".
        If HrespA Then
            PreparaHistOperador(CmbEstation.Text + CmbOperador.Text, lblinicia.Text & "|" & lbltermina.Text & "|" & CmbEstation.Text & "|" & CmbOperador.Text)

        End If

    End Sub

    ''' <summary>
    ''' Pauses the session with mode 2. Confirmation is asked only when the status is 1, and status
    ''' labels are reloaded afterwards.
    ''' </summary>
    Private Sub tlpausa_Click(sender As Object, e As EventArgs) Handles tlpausa.Click
        If Val(lblidsesion.Text) = 0 Then
            MsgBox("¡No existe una Sesión activa para Pausar!", MsgBoxStyle.Exclamation, "Sesión no determinada")
            Exit Sub
        End If
        If Val(lblstatusoperador.Text) = 1 Then
            Dim Yesnoa As Short
            Dim Preguntaa = ("¿Desea Pausar la Sesión Activa (" + CmbEstation.Text + "-" + CmbOperador.Text + ", id:" + lblidsesion.Text + ")?")
            Yesnoa = MsgBox(Preguntaa, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Pausa de la Sesión")
            If Yesnoa = vbNo Then Exit Sub
        End If
        SessionsFrm.PredefinirParametros(CmbOperador.Text, CmbEstation.Text, 2)
        SessionsFrm.ShowDialog()
        TraerDatosdeOperadoresyEquipos(CmbEstation.Text, CmbOperador.Text)
        StatusOperadoresLocal(Val(lblstatusoperador.Text))


    End Sub
    ''' <summary>
    ''' Mode 0 with empty operator and station. Afterwards only operator and station data are
    ''' reloaded; StatusOperadoresLocal is not called here.
    ''' </summary>
    Private Sub TlNew_Click(sender As Object, e As EventArgs) Handles TlNew.Click
        SessionsFrm.PredefinirParametros("", "", 0)
        SessionsFrm.ShowDialog()
        TraerDatosdeOperadoresyEquipos(CmbEstation.Text, CmbOperador.Text)
    End Sub

    Sub ClearHIstoricCuadre()
        DbHistoricCuadre.Rows.Clear()

    End Sub

    ''' <summary>
    ''' All four unlock items share AUTORIZADO_DESBLOQUE. Once any of them passes the code-81 check,
    ''' the flag stays True and the other items skip the prompt. Each item only sets that flag.
    ''' </summary>
    Private Sub DesbloquearMesasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DesbloquearMesasToolStripMenuItem.Click
        If AUTORIZADO_DESBLOQUE = False Then
            HrespA = False
            Seguro(81, "Desbloquear Mesas")
            If HrespA = False Then Exit Sub
        End If

        AUTORIZADO_DESBLOQUE = True
    End Sub

    Private Sub DesbloquearBarrasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DesbloquearBarrasToolStripMenuItem.Click
        If AUTORIZADO_DESBLOQUE = False Then
            HrespA = False
            Seguro(81, "Desbloquear Barras")
            If HrespA = False Then Exit Sub
        End If

        AUTORIZADO_DESBLOQUE = True
    End Sub

    Private Sub DesbloquearDeliveryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DesbloquearDeliveryToolStripMenuItem.Click
        If AUTORIZADO_DESBLOQUE = False Then
            HrespA = False
            Seguro(81, "Desbloquear Delivery")
            If HrespA = False Then Exit Sub
        End If

        AUTORIZADO_DESBLOQUE = True

    End Sub

    Private Sub DesbloquearQuickSaleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DesbloquearQuickSaleToolStripMenuItem.Click
        If AUTORIZADO_DESBLOQUE = False Then
            HrespA = False
            Seguro(81, "Desbloquear QuickSale")
            If HrespA = False Then Exit Sub
        End If

        AUTORIZADO_DESBLOQUE = True
    End Sub

    Private Sub DbHistoric_KeyUp(sender As Object, e As KeyEventArgs) Handles DbHistoric.KeyUp
        SelecHistoric()
    End Sub

    Private Sub DbHistoric_Click(sender As Object, e As EventArgs) Handles DbHistoric.Click
        SelecHistoric()
    End Sub

    ''' <summary>
    ''' Only a selection made by the user reloads the data. The operator combo below follows the
    ''' same rule.
    ''' </summary>
    Private Sub CmbEstation_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbEstation.SelectedIndexChanged
        If CmbEstation.Focused = False Then Exit Sub


        TraerDatosdeOperadoresyEquipos(CmbEstation.Text, CmbOperador.Text)


    End Sub

    Private Sub CmbOperador_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbOperador.SelectedIndexChanged
        If CmbOperador.Focused = False Then Exit Sub


        TraerDatosdeOperadoresyEquipos(CmbEstation.Text, CmbOperador.Text)


    End Sub

    ''' <summary>
    ''' Returns True when the station has at least one sesions row with sstatus 1 that belongs to a
    ''' user other than nOperador; one row is enough to set Encontro. It opens its own connection
    ''' with a 240-second timeout inside Using blocks and does not touch the shared CoN or
    ''' MyCommand. Any exception returns False.
    ''' </summary>
    Function ObtieneStatusSesionEstacionPrevius(Nestation As String, nOperador As String) As Boolean
        Dim Cadena As String
        Dim MyBuilder As New MySqlConnectionStringBuilder With {
            .Server = Ser_localHost,
            .Database = DBGlobal,
            .UserID = UserDordaBexRoot,
            .Password = PassDordaBexRoot,
            .ConnectionTimeout = 240
        }
        Dim Encontro As Boolean = False
        Try
            Cadena = MyBuilder.ToString
            Using Conn As New MySqlConnection(Cadena)
                Conn.Open()
                Dim Data = "select sids,sstatus from sesions where sestacion=@sestacion and susuario<>@susuario and sstatus=1"
                Dim Cmd As New MySqlCommand(Data, Conn)
                Cmd.Parameters.AddWithValue("@sestacion", Nestation)
                Cmd.Parameters.AddWithValue("@susuario", nOperador)
                Using Dr As MySqlDataReader = Cmd.ExecuteReader()
                    While Dr.Read
                        Encontro = True
                    End While
                    Conn.Close()
                End Using
            End Using
            Return Encontro
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
