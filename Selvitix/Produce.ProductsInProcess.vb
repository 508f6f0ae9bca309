' Lists the components of productions from produce_prd and formula_prd into grids, turns stored
' codes into display text, and handles the finish and cancel buttons of a running production on
' the Produce form. The three list methods share the form-level connection CoN, MyCommand,
' MyAdapter and MyData. Each one rebuilds its grid columns, connects with ConectaLe, fills MyData
' and closes the connection on both the success path and the error path. Finishing a production
' reads values that ListarProductsInProcess leaves behind: the summed component cost in
' lblcostosactuales and the summed quantity in lblmedidas.Tag. It uses them to derive the unit
' cost, update the productos stock row and close the produce_list record. Cancelling resets the
' produce_list record to status 1 and reloads it.
Imports MySql.Data.MySqlClient

Partial Public Class Produce
    Inherits System.Windows.Forms.Form

#Region "+++++++++++++++++++++++++++++++++++++ Metodos Normales de FORMULARIOS ++++++++++++++++++++++++++++++++++++++++++++++"
    ''' <summary>
    ''' Fills dbcomproduce with the components of production list nrr and shows their count, total
    ''' quantity and total cost. The labels are reset before connecting, so if ConectaLe fails they
    ''' show no components and a zero cost.
    ''' </summary>
    Private Sub ListarProductsInProcess(ByVal nrr As Integer)
        dbcomproduce.Columns.Clear()
        dbcomproduce.Columns.Add(0, "Código")
        dbcomproduce.Columns.Add(1, "Producto")
        dbcomproduce.Columns.Add(2, "Cantidad")
        dbcomproduce.Columns.Add(3, "Medida")
        dbcomproduce.Columns.Add(4, "Costo " & Mone.ToString)
        dbcomproduce.Columns.Add(5, "T. Costo " & Mone.ToString)
        dbcomproduce.Columns.Add(6, "Tipo")
        dbcomproduce.Columns.Add(7, "Check")
        dbcomproduce.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbcomproduce.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbcomproduce.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbcomproduce.Columns(0).Width = 100
        dbcomproduce.Columns(1).Width = 200
        dbcomproduce.Columns(2).Width = 100
        dbcomproduce.Rows.Clear()
        lbllistar.Text = "Sin componentes"
        lblmedidas.Text = "Sin Cantidades"
        lblmedidas.Tag = 0
        lblcostosactuales.Text = My_Formati(0, DecTot, 1)
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
        Try
            Dim qty As Double
            Dim Monto As Double
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select * from produce_prd where pxidlist=" & nrr & " order by pxproducto asc;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                For i As Integer = 0 To MyData.Rows.Count - 1
                    Dim cantidad As Double = 0
                    ' A non-numeric quantity is counted as 0 instead of raising an error.
                    If IsNumeric(Reemplazardecimales(MyData.Rows(i)("pxqty").ToString)) Then cantidad = Reemplazardecimales(MyData.Rows(i)("pxqty").ToString)
                    ' Running totals across rows. For example, pxqty values 2 and 3.5 with pxtotal
                    ' values 10 and 7 give qty 5.5 and Monto 17. pxtotal has no IsNumeric guard,
                    ' so a non-numeric value raises an error that jumps to the Catch and leaves
                    ' the labels at their reset values.
                    qty = qty + cantidad
                    Monto = Monto + Reemplazardecimales(MyData.Rows(i)("pxtotal").ToString)
                    ' Stored codes become text: pxunidad through DevUniMedidaStr, pxtipoprod
                    ' through DevProdoServStr and pxcheck through DevTipoProdSTR. Both costs are
                    ' formatted to DecTot decimals.
                    dbcomproduce.Rows.Add(MyData.Rows(i)("pxcode").ToString, MyData.Rows(i)("pxproducto").ToString.ToUpper, cantidad, DevUniMedidaStr(Val(MyData.Rows(i)("pxunidad").ToString)), My_Formati(Reemplazardecimales(MyData.Rows(i)("pxcostouni").ToString), DecTot, 1), My_Formati(Reemplazardecimales(MyData.Rows(i)("pxtotal").ToString), DecTot, 1), DevProdoServStr(Val(MyData.Rows(i)("pxtipoprod").ToString.ToUpper)), DevTipoProdSTR(CInt(Val(MyData.Rows(i)("pxcheck").ToString))))
                Next
            End If
            lbllistar.Text = "Componentes " & MyData.Rows.Count
            lblmedidas.Text = "Cantidades usadas " & qty
            ' Tag keeps the raw numeric total, which btnfinalizaproceso_Click writes as
            ' pltotqtyused. The Text is for display only.
            lblmedidas.Tag = qty
            ' btnfinalizaproceso_Click later reads this text back with CDbl to compute the unit
            ' cost, so it must stay parseable as a number.
            lblcostosactuales.Text = My_Formati(Monto, DecTot, 1)
            CN_Close(CoN)
        Catch ex As Exception
            ' The error is swallowed after the connection is closed, so the grid may hold only the
            ' rows added before the failure.
            CN_Close(CoN)
        End Try
    End Sub
    ''' <summary>
    ''' Lists every row of produce_prd with no list filter. Column 8 shows pxidlist, so each
    ''' component can be traced to its production. qty and Monto are summed but never shown; only
    ''' the row count reaches lblprodprocc.
    ''' </summary>
    Private Sub ListarAllProductOnProcess()
        dbfinalpr.Columns.Clear()
        dbfinalpr.Columns.Add(0, "Código")
        dbfinalpr.Columns.Add(1, "Producto")
        dbfinalpr.Columns.Add(2, "Cantidad")
        dbfinalpr.Columns.Add(3, "Medida")
        dbfinalpr.Columns.Add(4, "Costo " & Mone.ToString)
        dbfinalpr.Columns.Add(5, "T. Costo " & Mone.ToString)
        dbfinalpr.Columns.Add(6, "Tipo")
        dbfinalpr.Columns.Add(7, "Check")
        dbfinalpr.Columns.Add(8, "Producción")
        dbfinalpr.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbfinalpr.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbfinalpr.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbfinalpr.Columns(0).Width = 100
        dbfinalpr.Columns(1).Width = 200
        dbfinalpr.Columns(2).Width = 100
        dbfinalpr.Rows.Clear()
        lblprodprocc.Text = "Ningún Producto bajo proceso"
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
        Try
            Dim qty As Double
            Dim Monto As Double
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select * from produce_prd order by pxproducto asc;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                For i As Integer = 0 To MyData.Rows.Count - 1
                    Dim cantidad As Double = 0
                    If IsNumeric(Reemplazardecimales(MyData.Rows(i)("pxqty").ToString)) Then cantidad = Reemplazardecimales(MyData.Rows(i)("pxqty").ToString)
                    qty = qty + cantidad
                    Monto = Monto + Reemplazardecimales(MyData.Rows(i)("pxtotal").ToString)
                    dbfinalpr.Rows.Add(MyData.Rows(i)("pxcode").ToString, MyData.Rows(i)("pxproducto").ToString.ToUpper, cantidad, DevUniMedidaStr(Val(MyData.Rows(i)("pxunidad").ToString)), My_Formati(Reemplazardecimales(MyData.Rows(i)("pxcostouni").ToString), DecTot, 1), My_Formati(Reemplazardecimales(MyData.Rows(i)("pxtotal").ToString), DecTot, 1), DevProdoServStr(Val(MyData.Rows(i)("pxtipoprod").ToString.ToUpper)), DevTipoProdSTR(CInt(Val(MyData.Rows(i)("pxcheck").ToString))), MyData.Rows(i)("pxidlist").ToString)
                Next
            End If
            lblprodprocc.Text = MyData.Rows.Count & " Producto bajo proceso"
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the formula_prd rows for list nrr into dbformulal. Unlike the other lists, unit, type
    ''' and check are shown as raw numbers read with Val rather than converted to text, and the qty
    ''' sum is not displayed.
    ''' </summary>
    Private Sub GetProductsInReceta(ByVal nrr As Integer)
        dbformulal.Columns.Clear()
        dbformulal.Columns.Add(0, "Código")
        dbformulal.Columns.Add(1, "Producto")
        dbformulal.Columns.Add(2, "Cantidad")
        dbformulal.Columns.Add(3, "Medida")
        dbformulal.Columns.Add(4, "Tipo")
        dbformulal.Columns.Add(5, "Check")
        dbformulal.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbformulal.Columns(0).Width = 100
        dbformulal.Columns(1).Width = 200
        dbformulal.Columns(2).Width = 100
        dbformulal.Rows.Clear()
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
        Try
            Dim qty As Double
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select * from formula_prd where fpidlist=" & nrr & " order by fpproducto asc;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                For i As Integer = 0 To MyData.Rows.Count - 1

                    Dim cantidad As Double = 0
                    If IsNumeric(Reemplazardecimales(MyData.Rows(i)("fpqty").ToString)) Then cantidad = Reemplazardecimales(MyData.Rows(i)("fpqty").ToString)
                    dbformulal.Rows.Add(MyData.Rows(i)("fpcode").ToString, MyData.Rows(i)("fpproducto").ToString.ToUpper, cantidad, Val(MyData.Rows(i)("fpunidad").ToString), Val(MyData.Rows(i)("fptipoprod").ToString.ToUpper), Val(MyData.Rows(i)("fpcheck").ToString))
                    qty = qty + cantidad
                Next
            End If
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub


#End Region

#Region "+++++++++++++++++++++++++++++++++++++ Funciones Rapidas para presentar datos ++++++++++++++++++++++++++++++++++++++++++++++"
    ''' <summary>
    ''' Only code 1 maps to Servicio; 0, negative values and any other number map to Producto.
    ''' </summary>
    Public Function DevProdoServStr(ByVal ename As Integer) As String
        Select Case ename
            Case 1 : Return "Servicio"
            Case Else : Return "Producto"
        End Select
    End Function
    ''' <summary>
    ''' Values above 10 fold to 0. For example, 3 gives "Deposito 3" and 12 gives "Existencia
    ''' Local".
    ''' </summary>
    Public Function DevUbicaSTR(ByVal ubical As Short) As String
        If ubical > 10 Then ubical = 0
        If ubical = 0 Then Return "Existencia Local" Else Return "Deposito " & ubical
    End Function
    ''' <summary>
    ''' Reverses DevUbicaSTR by stripping the "Deposito " prefix and reading the leading digits with
    ''' Val. "Deposito 2" gives 2, and text with no leading digits gives 0.
    ''' </summary>
    Public Function DevUbicaInt(ByVal ubical As String) As Integer
        If ubical = "Existencia Local" Then
            Return 0
        Else
            Dim dep As String = Replace(ubical, "Deposito ", "")
            Return Val(dep)
        End If
    End Function
    ''' <summary>
    ''' Parses edateini with EformatTime, then adds days chosen by ename: 2 adds 3, 3 adds 10, 4
    ''' adds 30 and 5 adds 40. ename 1 and unlisted values return the parsed date unchanged. The
    ''' Date is returned through an implicit conversion to String, and a parse failure returns an
    ''' empty string.
    ''' </summary>
    Public Function DevFechaEstime(ByVal edateini As String, ByVal ename As Short) As String
        Try
            Dim dprime As Date = EformatTime(edateini)
            Dim datefak As Date = EformatTime(edateini)
            If ename = 1 Then
                Return datefak
            ElseIf ename = 2 Then
                datefak = DateAdd(DateInterval.Day, 3, dprime)
                Return datefak
            ElseIf ename = 3 Then
                datefak = DateAdd(DateInterval.Day, 10, dprime)
                Return datefak
            ElseIf ename = 4 Then
                datefak = DateAdd(DateInterval.Day, 30, dprime)
                Return datefak
            ElseIf ename = 5 Then
                datefak = DateAdd(DateInterval.Day, 40, dprime)
                Return datefak
            ElseIf ename = 6 Then
                datefak = DateAdd(DateInterval.Day, 60, dprime)
                Return "" 'Esta parte esta en reserva hasta nuevo aviso
            Else
                Return datefak
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function
#End Region




#Region "+++++++++++++++++++++++++++++++++++++ Funciones no muy ligadas al Form ++++++++++++++++++++++++++++++++++++++++++++++"


#End Region

#Region "+++++++++++++++++++++++++++++++++++++ Toolstrips del Formulario FINALIZAR Y CANCELAR PRODUCION ++++++++++++++++++++++++++++++++++++++++++++++"
    ''' <summary>
    ''' Leaves edit mode by relocking controls and restoring the toolbar. An id of 0 means an
    ''' unsaved record, so the form is cleared; otherwise the stored production is reloaded and any
    ''' edits are discarded.
    ''' </summary>
    Private Sub cmdcancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdcancel.Click
        LocckCtrls(True)
        cmdsalvar.Enabled = False
        cmdcancel.Enabled = False
        btnnew.Enabled = True
        btnedit.Enabled = True
        btnkill.Enabled = True
        crear = 0
        If Val(lblidproduce.Text) = 0 Then
            limpiarAqui()
        Else
            FindProduceNow(Val(lblidproduce.Text))
        End If
    End Sub

    ''' <summary>
    ''' Refuses to run while an edit is pending (cmdsalvar enabled) or no production is loaded. The
    ''' status label must read exactly "Iniciada la producción".
    ''' </summary>
    Private Sub btnfinalizaproceso_Click(sender As System.Object, e As System.EventArgs) Handles btnfinalizaproceso.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If Val(lblidproduce.Text) = 0 Then Exit Sub
        If Not lblstatusprod.Text = "Iniciada la producción" Then MsgBox("¡No puede finalizar una producción que no está en proceso!", MsgBoxStyle.Exclamation, lblstatusprod.Text) : Exit Sub
        Dim giv As Integer = MsgBox("¿Desea finalizar el proceso de Producción de (" & lblproduceqtyfinal.Text & ") " & Microsoft.VisualBasic.Left(lbldescribefinal.Text, 30) & "... ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Finalizar producción")
        If giv = vbNo Then Exit Sub
        ' SET_FinishProduceNew runs before any stock write; if it returns False, nothing below is
        ' executed.
        If SET_FinishProduceNew(cmbubicaini.Text) = False Then MsgBox("¡No se pudo finalizar el proceso de producción!", MsgBoxStyle.Exclamation, "Incosistencia en el proceso") : Exit Sub

        ' mas1 is the left half of a SET clause. Once "+qty" is appended it becomes, for example,
        ' "pdeposito2=pdeposito2+5". Locations 1 to 3 from cmbubicafin select a deposit column; 0
        ' or any other value goes to pexiste.
        Dim mas1 As String = "pexiste=pexiste"
        Dim udbica As Integer = DevUbicaInt(cmbubicafin.Text)
        If udbica = 1 Then
            mas1 = "pdeposito1=pdeposito1"
        ElseIf udbica = 2 Then
            mas1 = "pdeposito2=pdeposito2"
        ElseIf udbica = 3 Then
            mas1 = "pdeposito3=pdeposito3"
        Else
            mas1 = "pexiste=pexiste"
        End If

        Dim otr2 As Double
        Dim otr1 As Double
        Dim otr3 As Double

        ' Unit cost is the total component cost divided by the produced quantity, rounded to
        ' DecTot. For example, a cost of 150 for 10 units gives 15.
        Dim preciobase As Double = My_Formati(CDbl(lblcostosactuales.Text) / CDbl(lblproduceqtyfinal.Text), DecTot, 0)
        ' When the production has a currency code above 0, the base price is converted with that
        ' currency's internal exchange value.
        If Val(lblmoneyprod.Text) > 0 Then preciobase = My_Formati(PriceInDifMoneyDownS(preciobase, DevMonedaValorcambioInternaDBL(DevMonedaSTR(Val(lblmoneyprod.Text)))), DecTot, 0)
        ' otr1 and otr2 are percentage surcharges on the base price. With a base of 15, lblotr1 at
        ' 20 and lblotr2 at 10, otr1 is 3 and otr2 is 1.5. otr3 is then 19.5 and is stored as
        ' pcosto, while pcostoreal keeps 15.
        If CDbl(lblotr1.Text) > 0 Then otr1 = My_Formati(preciobase * Format(CDbl(lblotr1.Text), "00.00") / 100, DecTot, 0) Else otr1 = 0
        If CDbl(lblotr2.Text) > 0 Then otr2 = My_Formati(preciobase * Format(CDbl(lblotr2.Text), "00.00") / 100, DecTot, 0) Else otr2 = 0
        otr3 = My_Formati(preciobase + otr1 + otr2, DecTot, 0)
        ' Adds the produced quantity to the chosen location, entries and in-production counters,
        ' adds the cost to the matching totals, and overwrites both cost fields of product
        ' lblcodprodfinal. If this fails, produce_list is left untouched.
        If CrearVarios("UPDATE productos SET " & mas1 & "+" & PrepararMontosDBLparaDB(CDbl(lblproduceqtyfinal.Text)) &
                       ",pentradasx=pentradasx+" & PrepararMontosDBLparaDB(CDbl(lblproduceqtyfinal.Text)) &
                       ",ptotalentradas=ptotalentradas+" & PrepararMontosDBLparaDB(My_Formati(CDbl(lblcostosactuales.Text), DecTot, 0)) &
                       ",pinproduce=pinproduce+" & PrepararMontosDBLparaDB(My_Formati(CDbl(lblproduceqtyfinal.Text), DecTot, 0)) &
                       ",ptotinproduce=ptotinproduce+" & PrepararMontosDBLparaDB(My_Formati(CDbl(lblcostosactuales.Text), DecTot, 0)) &
                       ",pcostoreal=" & PrepararMontosDBLparaDB(preciobase) &
                       ",pcosto=" & PrepararMontosDBLparaDB(otr3) &
                       " WHERE pcode='" & MySqlHelper.EscapeString(lblcodprodfinal.Text) & "';", 0) = False Then Exit Sub
        ' The Tag holds no number if the component list was never loaded, so 0 is written in that
        ' case.
        If Not IsNumeric(lblmedidas.Tag) Then lblmedidas.Tag = 0
        ' Status 4 marks the production as finished. Commas are replaced with dots so a locale
        ' decimal comma, as in 12,5, reaches SQL as 12.5.
        If CrearVarios("Update produce_list set plfinalqty=" & Replace(CDbl(lblproduceqtyfinal.Text), ",", ".") &
                           ",plstatus=4,pldatefin='" & MySqlHelper.EscapeString(Main.LblFecaja.Text) &
                           "',plcostoinicia=" & Replace(CDbl(lblcostosactuales.Text), ",", ".") &
                           ",pltotqtyused=" & Replace(CDbl(lblmedidas.Tag), ",", ".") & " where plid=" & Val(lblidproduce.Text) & ";", 0) = False Then Exit Sub

        Dim hhist As New Stock
        ' Records the entry in the daily product movement history and the inventory change log,
        ' using the same description with the production number and lot.
        hhist.HistoricoMovimientosProductosDiarioLocaL(Main.LblFecaja.Text, lblcodprodfinal.Text, "Ingreso por Producción Nro. " & lblidproduce.Text & " Lote # " & txtlote.Text, "", CDbl(lblproduceqtyfinal.Text), My_Formati(CDbl(lblcostosactuales.Text), DecTot, 0), 0, 0)
        InformaAlModificarInventario(Main.LblFecaja.Text, 0, lblcodprodfinal.Text, lbldescribefinal.Text, CDbl(lblproduceqtyfinal.Text), 0, My_Formati(CDbl(lblcostosactuales.Text), DecTot, 0), Main.LblFecaja.Text, PrepararFormatoTimeFree(Main.lblhora.Text), "Ingreso por Producción Nro. " & lblidproduce.Text & " Lote # " & txtlote.Text, UsuarioEnMemoriaTemporal, YoSoy, False, Val(lblmoneyprod.Text))
        Rep_ProducFinalizado(Val(lblidproduce.Text))

        ' Reloads the component grid and its totals for the finished production.
        ListarProductsInProcess(Val(lblidproduce.Text))

        Dim esp As String = ""
        ' For lot-tracked products, registers the lot with its expiry and quantity at the
        ' destination location. Only a successful registration adds the lot text to the final
        ' message.
        If Val(lblloteis.Text) = 1 Then
            If hhist.SET_Add_lotes(lblcodprodfinal.Text, txtlote.Text, txtfechavence.Text, CDbl(lblproduceqtyfinal.Text), False, 0, udbica) = True Then _
            esp = "y vinculada a la producción del lote Nro. " & txtlote.Text
        End If
        ' tecv encodes size and colour tracking: 1 is both, 2 is size only, 3 is colour only and 0
        ' is neither. Only a nonzero value opens the Tallas dialog modally for the produced
        ' quantity.
        Dim tecv As Integer = 0
        If Val(lbltallais.Text) = 1 And Val(lblcoloris.Text) = 1 Then
            tecv = 1
        Else
            If Val(lbltallais.Text) = 1 And Val(lblcoloris.Text) = 0 Then tecv = 2
            If Val(lbltallais.Text) = 0 And Val(lblcoloris.Text) = 1 Then tecv = 3
            If Val(lbltallais.Text) = 0 And Val(lblcoloris.Text) = 0 Then tecv = 0
        End If
        If tecv > 0 Then
            Tallas.Load_Tallas(0, tecv, lblcodprodfinal.Text, lbldescribefinal.Text, CDbl(lblproduceqtyfinal.Text))
            Tallas.ShowDialog()
        End If

        MsgBox("¡Producción finalizada Satisfactoriamente " & esp & "!", MsgBoxStyle.Information, "Producción finalizada")
        ' Clears the form, refreshes the active productions list and switches to the third tab.
        limpiarAqui()
        ListarProduccionesActivas()
        TabControl1.SelectTab(2)
    End Sub

    ''' <summary>
    ''' Uses the same guards as finishing a production: no pending edit, a loaded production and the
    ''' exact started status text.
    ''' </summary>
    Private Sub btncancelaproceso_Click(sender As System.Object, e As System.EventArgs) Handles btncancelaproceso.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If Val(lblidproduce.Text) = 0 Then Exit Sub
        If Not lblstatusprod.Text = "Iniciada la producción" Then MsgBox("¡No puede cancelar ni anular una producción que no está en proceso!", MsgBoxStyle.Exclamation, lblstatusprod.Text) : Exit Sub
        Dim giv As Integer = MsgBox("¿Desea cancelar el proceso de Producción de (" & lblproduceqtyfinal.Text & ") " & Microsoft.VisualBasic.Left(lbldescribefinal.Text, 30) & "... ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Finalizar producción")
        If giv = vbNo Then Exit Sub
        ' SET_CancelaProduceNew must succeed before the list record is reset; on False, nothing is
        ' changed.
        If SET_CancelaProduceNew(cmbubicaini.Text) = False Then MsgBox("¡No se pudo iniciar el proceso de producción, hay errores en los componentes de la formula!", MsgBoxStyle.Exclamation, "Incosistencia en el proceso") : Exit Sub
        ' Returns the record to status 1 and zeroes its start cost and used quantity, then reloads
        ' it so the form shows the new state.
        If CrearVarios("Update produce_list set plstatus=1,plcostoinicia=0,pltotqtyused=0 where plid=" & Val(lblidproduce.Text) & ";", 0) = False Then Exit Sub
        MsgBox("¡Producción Cancelada Satisfactoriamente!", MsgBoxStyle.Information, "Producción Cancelada")
        FindProduceNow(Val(lblidproduce.Text))
        ListarProduccionesActivas()
    End Sub
#End Region

End Class
