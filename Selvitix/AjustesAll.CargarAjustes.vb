' Builds and tallies stock adjustment documents. It lists stored adjustments for a date range in
' db1, looks up one product by code to show its cost, currency and stock per location, and keeps
' running totals over the rows in dbajuste. Starting a new adjustment clears the form and fills
' the origin, reason and type lists. If an autosaved adjustment exists for this machine, it
' reloads that adjustment and recomputes totals through Suma_autoconsumo. Each database method
' opens the shared connection CoN with ConectaLe, fills the shared MyData through MyAdapter, and
' closes CoN on both the normal and the error path. The text "Ocupado" on EstadoToolStripMenuItem
' works as a busy flag that stops a second new adjustment or a list reload.
Partial Public Class AjustesAll
    Inherits Form

    ''' <summary>
    ''' Recomputes every total from the dbajuste rows. Columns 2 and 3 add up raw quantities, and
    ''' columns 4 and 5 add up entry and exit values converted into the base currency Mone. The
    ''' average exchange rate of all rows gives the totals in the second currency. For a stored
    ''' adjustment it also colours each row by its column 24 status and counts the rows marked "OK".
    ''' </summary>
    Sub Suma_autoconsumo()
        lbltodositems.Text = 0
        Label18.Text = "Total de Entradas en " + Mone.ToString
        Label20.Text = "Total de Salidas en " + Mone.ToString
        Label23.Text = "Total de Entradas en " + Monex1.ToString
        Label26.Text = "Total de Salidas en " + Monex1.ToString
        Label8.Text = "Preparación de Ajustes de Egresos e Ingresos"
        ' Reset here and only set again by a row with a positive value and non-blank column 12
        ' text, so an empty grid leaves it False.
        PREPARAsERIAL = False
        ' Slots 0 and 1 hold the column 2 and column 3 sums; slots 2 and 3 hold the converted
        ' entry and exit values.
        Dim Tsali(4) As Double
        Dim preciosmonedasx As Double = 0.0
        lblPorcentualAjusteHecho.Text = 0
        ' The Short counter means row indexes must stay within the Short range (up to 32767).
        For kx As Short = 0 To dbajuste.Rows.Count - 1
            Dim Total1 As Double
            Dim Total2 As Double
            ' The IsNumeric guards let blank or text cells add nothing instead of raising a
            ' conversion error.
            If IsNumeric(dbajuste.Item(2, kx).Value) Then Tsali(0) += dbajuste.Item(2, kx).Value
            If IsNumeric(dbajuste.Item(3, kx).Value) Then Tsali(1) += dbajuste.Item(3, kx).Value

            Total1 = 0.0
            Total2 = 0.0
            If IsNumeric(dbajuste.Item(4, kx).Value) Then Total1 = dbajuste.Item(4, kx).Value
            If IsNumeric(dbajuste.Item(5, kx).Value) Then Total2 = dbajuste.Item(5, kx).Value

            Dim precio_dolar As Double = 0.0

            ' Column 23 holds a per-row exchange rate. When it is blank, non-numeric or zero, the
            ' rate comes from the row's currency in column 6 through
            ' DevMonedaValorcambioInternaDBL.
            If IsNumeric(dbajuste.Item(23, kx).Value) Then precio_dolar = dbajuste.Item(23, kx).Value
            If precio_dolar = 0.0 Then
                precio_dolar = DevMonedaValorcambioInternaDBL(dbajuste.Item(6, kx).Value)
            End If

            ' Every row's rate is summed, including rows already in Mone, so the average below is
            ' taken over all rows.
            preciosmonedasx += precio_dolar

            ' Only rows whose column 6 currency differs from Mone are converted, and only amounts
            ' above zero go through PriceInDifMoneyUPS.
            If dbajuste.Item(6, kx).Value <> Mone.ToString Then
                If Total1 > 0 Then
                    Total1 = PriceInDifMoneyUPS(Total1, precio_dolar)
                End If
                If Total2 > 0 Then
                    Total2 = PriceInDifMoneyUPS(Total2, precio_dolar)
                End If
            End If

            Dim totapo = Total1 + Total2
            Tsali(2) += Total1
            Tsali(3) += Total2
            ' One qualifying row is enough to set PREPARAsERIAL for the whole grid.
            If totapo > 0.0 And Trim(dbajuste.Item(12, kx).Value) <> "" Then PREPARAsERIAL = True

            ' lblnu1 is 0 for a fresh adjustment (LimpiarDatosAutoconsumo sets it), so colouring
            ' and the "OK" count only run for an adjustment that already has a number.
            If Val(lblnu1.Text) > 0 Then
                If dbajuste.Item(24, kx).Value = "OK" Then
                    ' The label text doubles as the counter: VB converts the text to a number
                    ' before adding 1, so "2" becomes 3.
                    lblPorcentualAjusteHecho.Text += 1
                    ColorearUnaLinea(dbajuste, kx, Color.LightGreen)
                Else
                    ColorearUnaLinea(dbajuste, kx, Color.LightYellow)
                End If

            End If

        Next

        lbltentradas.Text = Tsali(0)
        lbltsalidas.Text = Tsali(1)

        lbltottalentradas.Text = My_Formati(Tsali(2), DecTot, 1)
        lbltotalsalidas.Text = My_Formati(Tsali(3), DecTot, 1)
        ' Example: two rows with rates 10 and 30 give lanztk = 20. With no rows it falls back to
        ' 1.0, which avoids dividing by zero.
        Dim lanztk As Double = If(dbajuste.Rows.Count > 0, preciosmonedasx / dbajuste.Rows.Count, 1.0)
        Lbltotalentradasx.Text = My_Formati(PriceInDifMoneyDownS(Tsali(2), lanztk), DecTot, 1)
        LbltotalsalidasX.Text = My_Formati(PriceInDifMoneyDownS(Tsali(3), lanztk), DecTot, 1)
        lbltodositems.Text = dbajuste.Rows.Count

        ' If every row is "OK", for example 5 of 5, the banner reports success. If not, for
        ' example 3 of 5, the banner turns red and the button is relabelled "Terminar Ajuste" and
        ' enabled.
        If dbajuste.RowCount > 0 And Val(lblnu1.Text) > 0 Then
            cmdproceder.Text = "Aplicar Ajuste"
            If Val(lblPorcentualAjusteHecho.Text) = dbajuste.RowCount Then
                Label8.Text = "Ajustes Aplicado Satisfactoriamente " & Val(lblPorcentualAjusteHecho.Text) & " de " & dbajuste.RowCount
                Label8.BackColor = MyColorDordaBex
            Else
                Label8.Text = "Ajuste incompleto " & Val(lblPorcentualAjusteHecho.Text) & " de " & dbajuste.RowCount
                Label8.BackColor = Color.Red
                cmdproceder.Text = "Terminar Ajuste"
                cmdproceder.Enabled = True
            End If

        End If


    End Sub

    ''' <summary>
    ''' Rebuilds db1's 11 columns from scratch, then fills them with adjustments whose tras_fecha
    ''' lies between the two dates, newest first. Adjustments whose trorigen is "2" are labelled
    ''' "Incompleta" and highlighted yellow. Returns False when the connection cannot be opened.
    ''' </summary>
    Private Function CargarAjustes(fecha1 As String, fecha2 As String, Optional ClearRows As Boolean = False) As Boolean

        db1.Columns.Clear()

        db1.Columns.Add(0, "Fecha")
        db1.Columns.Add(1, "Numero")
        db1.Columns.Add(2, "Responsable")
        db1.Columns.Add(3, "Concepto")
        db1.Columns.Add(4, "Entradas")
        db1.Columns.Add(5, "Salidas")
        db1.Columns.Add(6, "Estado")
        db1.Columns.Add(7, "Equipo")
        db1.Columns.Add(8, "Firma")
        db1.Columns.Add(9, "Extras")
        db1.Columns.Add(10, "Status")

        ' EF_fechas chooses whether the date column shows month first or day first.
        If EF_fechas(fecha1) = True Then
            db1.Columns(0).DefaultCellStyle.Format = "MM/dd/yyyy"
        Else

            db1.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"

        End If

        db1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(2).Width = 150
        db1.Columns(3).Width = 150

        ' Both bounds pass through FechaFormatedYMD so the BETWEEN comparison works on
        ' year-month-day text; BETWEEN includes both end dates.
        Dim fec4 As String = "tras_fecha BETWEEN '" & FechaFormatedYMD(fecha1) & "' and '" & FechaFormatedYMD(fecha2) & "'"
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select tras_fecha,trasref,trresponsable,trmotivo,trextras,trst,trequipo,trvacio,trorigen,trcant,trcosto from trajustes where " & fec4 & " order by tras_fecha Desc;"

        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            ' Rows are cleared only after Fill succeeds, so a failed query leaves the previous
            ' list on screen.
            db1.Rows.Clear()
            If MyData.Rows.Count > 0 Then
                Dim estatu As String
                For i As Integer = 0 To MyData.Rows.Count - 1
                    'Entradas
                    Dim ValEntradas As Double = 0.0
                    'Salidas
                    Dim ValSalidas As Double = 0.0
                    ' If CDbl cannot parse the text even after Reemplazardecimales, it throws. The
                    ' Catch then shows the message and the grid stays partly filled.
                    ValEntradas = CDbl(Reemplazardecimales(MyData.Rows(i).Item("trcant").ToString))
                    ValSalidas = CDbl(Reemplazardecimales(MyData.Rows(i).Item("trcosto").ToString))

                    estatu = "Completada"
                    If MyData.Rows(i).Item("trorigen").ToString = "2" Then estatu = "Incompleta"
                    ' The argument order must match the 11 columns added above. trvacio goes to
                    ' "Firma" and trextras to "Extras". DevValorBusy turns trst into "Ocupado" or
                    ' "Libre" for "Estado".
                    Dim nfila As Integer = db1.Rows.Add(FechaFormatedCustomFromYMD(MyData.Rows(i).Item("tras_fecha").ToString), MyData.Rows(i).Item("trasref").ToString, MyData.Rows(i).Item("trresponsable").ToString, MyData.Rows(i).Item("trmotivo").ToString, My_Formati(ValEntradas, DecTot, 1), My_Formati(ValSalidas, DecTot, 1), DevValorBusy(Val(MyData.Rows(i).Item("trst").ToString)), MyData.Rows(i).Item("trequipo").ToString, MyData.Rows(i).Item("trvacio").ToString, MyData.Rows(i).Item("trextras").ToString, estatu)
                    If estatu = "Incompleta" Then ColorearUnaLinea(db1, nfila, Color.LightYellow)

                Next

            End If
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox(ex.Message, vbExclamation, "Ajustes")
        End Try

    End Function

    ''' <summary>
    ''' Looks up one product by exact code through a bound parameter, clears the product panel, then
    ''' fills it from the first matching row. Returns True only when a row is found. A connection
    ''' failure, no match or any exception all give False, and the exception shows no message.
    ''' </summary>
    Friend Function Buscar_ProdAjustes(bfind As String) As Boolean

        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select pcode, pdescribe, pdepartamento, pmedida, pgarantia, piva, pexiste, pcosto, pextras, pventa1, pdeposito1, pdeposito2, pdeposito3,pdeposito4,pdeposito5,pdeposito6,pdeposito7,pdeposito8,pdeposito9,pdeposito10, pserialchk, pden, pcostosalen, ploteis, ptallais, pcoloris, pmoneydif FROM productos where pcode =@bfind;"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", bfind)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            ' Runs before the match check, so a search that finds nothing still leaves the panel
            ' blank and calls ActivarBotones(False).
            LimpiarAjustes()
            Dim disp As Boolean = False
            If MyData.Rows.Count > 0 Then
                lblcodigo1.Text = MyData.Rows(0).Item("pcode").ToString.ToUpper
                lblelproducto.Text = MyData.Rows(0).Item("pdescribe").ToString
                lbltipoprod.Text = MyData.Rows(0).Item("pmedida").ToString
                lblmonedal.Text = DevMonedaSTR(Val(MyData.Rows(0).Item("pmoneydif").ToString))
                Dim ValdePecio As Double = CDbl(Reemplazardecimales(MyData.Rows(0).Item("pcosto").ToString))
                lblpcosto.Text = My_Formati(ValdePecio, DecTot, 1)
                txttip.Text = Val(MyData.Rows(0).Item("pden").ToString)
                ' When pden is 1, stock shows as "~", every location label is 0 and Dedondeagarro
                ' is not called. Otherwise each location count is formatted with the decimal
                ' places that DevFormatoUnidadINT gives for the unit.
                If Val(txttip.Text) = 1 Then
                    lblpexiste.Text = "~"
                    lblexlocal.Text = 0
                    lblex1.Text = 0
                    lblex2.Text = 0
                    lblex3.Text = 0
                    lblex4.Text = 0
                    lblex5.Text = 0
                    lblex6.Text = 0
                    lblex7.Text = 0
                    lblex8.Text = 0
                    lblex9.Text = 0
                    lblex10.Text = 0
                Else

                    ' lbltipoprod was filled above and must stay set before these lines, because
                    ' it decides the decimal count for every location.
                    lblexlocal.Text = Reemplazardecimales(My_Formati(CDbl(Reemplazardecimales(MyData.Rows(0).Item("pexiste").ToString)), DevFormatoUnidadINT(lbltipoprod.Text), 0))
                    lblex1.Text = Reemplazardecimales(My_Formati(CDbl(Reemplazardecimales(MyData.Rows(0).Item("pdeposito1").ToString)), DevFormatoUnidadINT(lbltipoprod.Text), 0))
                    lblex2.Text = Reemplazardecimales(My_Formati(CDbl(Reemplazardecimales(MyData.Rows(0).Item("pdeposito2").ToString)), DevFormatoUnidadINT(lbltipoprod.Text), 0))
                    lblex3.Text = Reemplazardecimales(My_Formati(CDbl(Reemplazardecimales(MyData.Rows(0).Item("pdeposito3").ToString)), DevFormatoUnidadINT(lbltipoprod.Text), 0))
                    lblex4.Text = Reemplazardecimales(My_Formati(CDbl(Reemplazardecimales(MyData.Rows(0).Item("pdeposito4").ToString)), DevFormatoUnidadINT(lbltipoprod.Text), 0))
                    lblex5.Text = Reemplazardecimales(My_Formati(CDbl(Reemplazardecimales(MyData.Rows(0).Item("pdeposito5").ToString)), DevFormatoUnidadINT(lbltipoprod.Text), 0))
                    lblex6.Text = Reemplazardecimales(My_Formati(CDbl(Reemplazardecimales(MyData.Rows(0).Item("pdeposito6").ToString)), DevFormatoUnidadINT(lbltipoprod.Text), 0))
                    lblex7.Text = Reemplazardecimales(My_Formati(CDbl(Reemplazardecimales(MyData.Rows(0).Item("pdeposito7").ToString)), DevFormatoUnidadINT(lbltipoprod.Text), 0))
                    lblex8.Text = Reemplazardecimales(My_Formati(CDbl(Reemplazardecimales(MyData.Rows(0).Item("pdeposito8").ToString)), DevFormatoUnidadINT(lbltipoprod.Text), 0))
                    lblex9.Text = Reemplazardecimales(My_Formati(CDbl(Reemplazardecimales(MyData.Rows(0).Item("pdeposito9").ToString)), DevFormatoUnidadINT(lbltipoprod.Text), 0))
                    lblex10.Text = Reemplazardecimales(My_Formati(CDbl(Reemplazardecimales(MyData.Rows(0).Item("pdeposito10").ToString)), DevFormatoUnidadINT(lbltipoprod.Text), 0))
                    Dedondeagarro()
                End If
                ' Val turns the flag columns into numbers, so blank text shows as 0.
                lblserial.Text = Val(MyData.Rows(0).Item("pserialchk").ToString)
                lbllote.Text = Val(MyData.Rows(0).Item("ploteis").ToString)
                lbltallas.Text = Val(MyData.Rows(0).Item("ptallais").ToString)
                lblcolores.Text = Val(MyData.Rows(0).Item("pcoloris").ToString)
                disp = True
            End If
            CN_Close(CoN)
            ' Agiliza only runs on the normal path. The Catch branch closes the connection and
            ' returns without it.
            Agiliza()
            Return disp
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Enter (character 13) starts the search, and focus moves to the origin list only when a
    ''' product was found.
    ''' </summary>
    Private Sub Txtbuscarajuste_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtbuscarajuste.KeyPress
        If e.KeyChar = ChrW(13) Then

            If Buscar_ProdAjustes(txtbuscarajuste.Text) Then
                cmborigena.Focus()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Does nothing while the form is marked busy. HrespA is cleared before Seguro so that only a
    ''' confirmation set during that call goes on to start the adjustment.
    ''' </summary>
    Private Sub cmdnuevo_Click(sender As Object, e As EventArgs) Handles cmdnuevo.Click

        If EstadoToolStripMenuItem.Text = "Ocupado" Then Exit Sub
        Main.UpdateHeres()
        HrespA = False
        Seguro(11, "Nuevo ajuste")
        If HrespA Then

            LockPanelA(False)
            LockProductos(False)
            LimpiarDatosAutoconsumo()
            TabControl1.SelectTab(1)
            ' The signer defaults to the user held in UsuarioEnMemoriaTemporal.
            txtfirmaajuste.Text = UsuarioEnMemoriaTemporal
            txtresponsable.Focus()
            LlenarListaAjust()
            ' From here on cmdnuevo and ToolStripButton15 exit at once, because both check this
            ' text.
            EstadoToolStripMenuItem.Text = "Ocupado"

            lblfechaajuste.Text = Trim(Main.LblFecaja.Text)
            tlkill2.Enabled = False
            cmdnuevo.Enabled = False
            cmdcancel.Enabled = True
            cmdsaves.Enabled = True
            Dim iDir As String = YoSoy

            ' When AbrirAutoguardado finds a pending adjustment for this machine (YoSoy), the user
            ' is told it will be opened instead of starting empty.
            If AbrirAutoguardado(iDir) = True Then
                MsgBox("¡Existe un Ajuste Pendiente sin Procesar en este Equipo!" & vbCrLf & "¡Se abrirá el Ajuste Pendiente!", vbInformation, "Ajuste de Productos en Proceso")
                ' The panel is locked and processing enabled only if the reloaded adjustment has
                ' rows. Totals are recomputed in either case.
                If dbajuste.Rows.Count > 0 Then
                    LockPanelA(True)
                    cmdproceder.Enabled = True
                    cmdcancel.Enabled = True
                    cmdsaves.Enabled = True
                    tlkill2.Enabled = True
                End If
                Suma_autoconsumo()
                txtcant.Clear()
                txtbuscarajuste.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each list is cleared before filling, so repeated calls never duplicate entries. Only the
    ''' origin list also has its typed text blanked.
    ''' </summary>
    Public Sub LlenarListaAjust()

        cmborigena.Items.Clear()
        cmborigena.Text = ""
        cmborigena.Items.Add("Existencia Local")
        cmborigena.Items.Add("Deposito 1")
        cmborigena.Items.Add("Deposito 2")
        cmborigena.Items.Add("Deposito 3")
        cmborigena.Items.Add("Deposito 4")
        cmborigena.Items.Add("Deposito 5")
        cmborigena.Items.Add("Deposito 6")
        cmborigena.Items.Add("Deposito 7")
        cmborigena.Items.Add("Deposito 8")
        cmborigena.Items.Add("Deposito 9")
        cmborigena.Items.Add("Deposito 10")

        cmbmotivo.Items.Clear()
        cmbmotivo.Items.Add("Desincorporación")
        cmbmotivo.Items.Add("Extravio de Productos")
        cmbmotivo.Items.Add("Uso propio")
        cmbmotivo.Items.Add("Reposición")
        cmbmotivo.Items.Add("Garantía")
        cmbmotivo.Items.Add("Vencido(s) Dañado(s)")

        cmbtipoajuste.Items.Clear()
        cmbtipoajuste.Items.Add("Entrada")
        cmbtipoajuste.Items.Add("Salida")

    End Sub

    ''' <summary>
    ''' First opens the autosaved data for idajuste and only then reads that adjustment's header
    ''' from trajustes. Returns False if the autosave cannot be opened, the header is missing or the
    ''' query throws. A failed connection leaves the function with its default False.
    ''' </summary>
    Private Function CargarUnAjustePrevio(idajuste As Integer) As Boolean
        If AbrirlosAutofiles(idajuste) Then
            LlenarListaAjust()
            If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Function
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select trasref, tras_fecha, trresponsable,trmotivo,trextras, trvacio from trajustes where trasref=" & idajuste & ";"
            Try
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)
                Dim disp As Boolean = False
                If MyData.Rows.Count > 0 Then
                    lblnu1.Text = Val(MyData.Rows(0).Item("trasref").ToString)
                    Dim dare2 As String = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("tras_fecha").ToString)
                    lblfechaajuste.Text = Main.LblFecaja.Text
                    ' The date starts as the cash date from Main and is replaced by the stored
                    ' date only when that text parses as a date.
                    If IsDate(dare2) = True Then lblfechaajuste.Value = CDate(dare2)
                    txtresponsable.Text = MyData.Rows(0).Item("trresponsable").ToString
                    txtfirmaajuste.Text = MyData.Rows(0).Item("trvacio").ToString

                    ' When informarviejaversion is set, rows whose column 8 or 22 holds "ax1" get
                    ' both columns replaced with the header's trmotivo and trextras.
                    If informarviejaversion = True Then
                        For kl As Integer = 0 To dbajuste.RowCount - 1
                            If dbajuste.Item(8, kl).Value = "ax1" Or dbajuste.Item(22, kl).Value = "ax1" Then
                                dbajuste.Item(8, kl).Value = MyData.Rows(0).Item("trmotivo").ToString
                                dbajuste.Item(22, kl).Value = MyData.Rows(0).Item("trextras").ToString
                            End If
                        Next

                    End If

                    disp = True
                End If
                CN_Close(CoN)
                Return disp
            Catch ex As Exception
                CN_Close(CoN)
                Return False
            End Try
        Else

            Return False

        End If
    End Function

    ''' <summary>
    ''' Resets the header fields and sets lblnu1 to 0, which Suma_autoconsumo reads as an adjustment
    ''' not yet stored. Also refills the lists and empties dbajuste.
    ''' </summary>
    Private Sub LimpiarDatosAutoconsumo()
        lblfechaajuste.Text = Main.LblFecaja.Text
        txtresponsable.Text = ""
        txtfirmaajuste.Text = ""
        txtcomentarios.Text = ""

        cmbmotivo.Text = ""
        cmborigena.Text = ""
        cmbtipoajuste.Text = ""
        txtcant.Text = ""
        Label8.BackColor = MyColorDordaBex
        Label8.Text = "Preparación de Ajustes de Egresos e Ingresos"
        txtbuscarajuste.Text = ""
        lblnu1.Text = 0
        LlenarListaAjust()
        dbajuste.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Returns the product panel to its empty state, with counts at 0, currency back to Mone and
    ''' ActivarBotones(False) called.
    ''' </summary>
    Public Sub LimpiarAjustes()
        lblcodigo1.Text = ""
        lblelproducto.Text = ""
        lbltipoprod.Text = ""
        lblpexiste.Text = 0
        lblexlocal.Text = 0
        lblex1.Text = 0
        lblex2.Text = 0
        lblex3.Text = 0
        lblex4.Text = 0
        lblex5.Text = 0
        lblex6.Text = 0
        lblex7.Text = 0
        lblex8.Text = 0
        lblex9.Text = 0
        lblex10.Text = 0
        txttip.Text = ""
        lblpcosto.Text = 0
        txtcant.Text = ""
        lblserial.Text = 0
        lbllote.Text = 0
        lblnlote.Text = ""
        lblfechalote.Text = ""
        lbltallas.Text = 0
        lblcolores.Text = 0
        lblmonedal.Text = Mone.ToString
        ActivarBotones(False)
    End Sub

    ''' <summary>
    ''' Does nothing while the search box is disabled. Otherwise it opens the shared Busqueda form
    ''' as an MDI child of Main, with its Tag set and "Ajustes" as the caller label.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If txtbuscarajuste.Enabled = False Then Exit Sub
        cmborigena.Focus()
        Busqueda.Tag = "28"
        Busqueda.lblllamada.Text = "Ajustes"
        Busqueda.tLadd.Enabled = True
        Busqueda.MdiParent = Main
        Busqueda.Show()
        Agiliza()
    End Sub

    ''' <summary>
    ''' Reuses Button2's handler, but only while Button2 is enabled, so its guards apply here too.
    ''' </summary>
    Private Sub BuscarPr_Click(sender As Object, e As EventArgs) Handles BuscarPr.Click
        If Button2.Enabled Then
            Button2.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Any value other than 1, including the 0 that Val gives for blank text, maps to "Libre".
    ''' </summary>
    Private Function DevValorBusy(ilo As Integer) As String
        If ilo = 1 Then Return "Ocupado" Else Return "Libre"
    End Function

    Private Sub ToolStripButton15_Click(sender As Object, e As EventArgs) Handles ToolStripButton15.Click
        If EstadoToolStripMenuItem.Text = "Ocupado" Then Exit Sub
        ' Blocked while an adjustment is being edited. The DateTime values are turned into text on
        ' the way into CargarAjustes, which then reformats them with FechaFormatedYMD.
        CargarAjustes(date1.Value, date2.Value)
    End Sub

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ToolStripButton12_Click(sender As Object, e As EventArgs) Handles ToolStripButton12.Click
        ' Routes through the Salir menu handler so both exits close and dispose the form the same
        ' way.
        SalirToolStripMenuItem.PerformClick()
    End Sub

End Class
