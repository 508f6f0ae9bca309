' Drives a production-order screen backed by the MySQL table produce_list. Picking a row in db1
' loads that order through FindProduceNow, which also fills the recipe, final-product and
' component views. New and Edit switch the form from locked browsing into an editable mode, and
' Save validates the fields, writes through EjecutaConParametros, then reloads. The shared flags
' are crear (0 means insert on save, 1 means update) and slrow (the selected grid row), while
' cmdsalvar.Enabled marks edit mode and blocks navigation, New, Edit and Start. Every data method
' reuses the shared MyCommand, MyAdapter, MyData and CoN objects, opening with ConectaLe and
' closing with CN_Close, so the calls must run one after another.
Imports MySql.Data.MySqlClient
Partial Public Class Produce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps slrow in step with the grid's current row after mouse and key input, because laccion1
    ''' reads the order id from that row rather than from CurrentRow.
    ''' </summary>
    Private Sub db1_MouseUp(sender As Object, e As MouseEventArgs) Handles db1.MouseUp
        ' With no rows CurrentRow would be Nothing and reading .Index would throw.
        If db1.Rows.Count = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_KeyUp(sender As Object, e As KeyEventArgs) Handles db1.KeyUp
        If db1.Rows.Count = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
    End Sub

    ''' <summary>
    ''' Double-clicking a row opens that order.
    ''' </summary>
    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        If db1.Rows.Count = 0 Then Exit Sub
        laccion1()
    End Sub

    ''' <summary>
    ''' Does nothing while a new or edited order is unsaved. Column 6 of the grid holds the
    ''' produce_list id, and the view moves to the second tab only when FindProduceNow finds the
    ''' record.
    ''' </summary>
    Private Sub laccion1()
        If cmdsalvar.Enabled = True Then Exit Sub
        If FindProduceNow(Val(db1.Item(6, slrow).Value)) = True Then
            TabControl1.SelectTab(1)
        End If
    End Sub

    ''' <summary>
    ''' Opens the formula picker modally, tagged "ProcesosIN". After it closes, a non-empty
    ''' lblcodprodfinal is taken to mean a formula was chosen, so the final product and the recipe's
    ''' components are loaded for it.
    ''' </summary>
    Private Sub btnformula_Click(sender As Object, e As EventArgs) Handles btnformula.Click
        Produceformula.Text = "Seleccione la formula para el proceso"
        Produceformula.lblaccion.Text = "ProcesosIN"
        Produceformula.ShowDialog()
        If Not lblcodprodfinal.Text = "" Then
            GetValidaProdFinal(lblcodprodfinal.Text)
            GetProductsInReceta(Val(lblidreceta.Text))
            txtnameproduce.Focus()
        End If
    End Sub

    Private Sub Produce_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        db1.Focus()
    End Sub

    ''' <summary>
    ''' crear = 0 makes the next save an insert. The form is cleared and unlocked before the formula
    ''' picker opens, so the picked formula fills a blank form.
    ''' </summary>
    Private Sub btnnew_Click(sender As Object, e As EventArgs) Handles btnnew.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        crear = 0
        limpiarAqui()
        LocckCtrls(False)
        ' Replaces the "Nuevo" text set by limpiarAqui with the status-1 text from DevStatus,
        ' which btniniciarproceso requires before it will start an order.
        lblstatusprod.Text = "Producción sin iniciar"
        btnformula.PerformClick()

        ' With cmdsalvar enabled, every other handler that checks it refuses to act until Save or
        ' Cancel runs.
        btnnew.Enabled = False
        btnedit.Enabled = False
        btnkill.Enabled = False

        cmdsalvar.Enabled = True
        cmdcancel.Enabled = True
    End Sub

    ''' <summary>
    ''' Resets every field of the order form. Numeric labels get 0 and text fields get "", and both
    ''' location combos default to "Existencia Local".
    ''' </summary>
    Private Sub limpiarAqui()
        lblidreceta.Text = 0
        lblnamereceta.Text = ""
        txtnameproduce.Text = ""
        lblidproduce.Text = 0
        lblcodprodfinal.Text = ""
        lbldescribefinal.Text = ""
        lbltipounidad.Text = ""
        lblqtyfinal.Text = 0
        lblproduceqtyfinal.Text = 0
        lblotr1.Text = 0
        lblotr2.Text = 0
        txtcant.Text = ""
        lblfechainicia.Text = ""
        lblfechafin.Text = ""
        txtlote.Text = ""
        txtfechavence.Text = ""
        lbltimestimated.Text = "" 'Aquí se guardara el tiempo estimado de fabricación del proceso ypor lote
        lblstatusprod.Text = "Nuevo"
        cmbubicaini.Text = "Existencia Local"
        cmbubicafin.Text = "Existencia Local"
    End Sub

    ''' <summary>
    ''' trueo = True is browse mode: the text boxes become read-only and the two grids are enabled.
    ''' The flag is then inverted for the second group, so with LocckCtrls(False) the text boxes are
    ''' editable, db1 is disabled, and the combos, expiry date and formula button are enabled.
    ''' </summary>
    Public Sub LocckCtrls(ByVal trueo As Boolean)
        txtnameproduce.ReadOnly = trueo
        txtcant.ReadOnly = trueo
        txtlote.ReadOnly = trueo
        db1.Enabled = trueo
        dbcomproduce.Enabled = trueo
        ' Inverts the flag so the second group of controls gets the opposite state from the first.
        If trueo = True Then trueo = False Else trueo = True
        cmbubicaini.Enabled = trueo
        cmbubicafin.Enabled = trueo
        txtfechavence.Enabled = trueo
        btnformula.Enabled = trueo
    End Sub

    ''' <summary>
    ''' Editing is refused for the started (2), stopped (3) and finished (4) status texts, so only
    ''' unstarted orders reach edit mode. crear = 1 makes the next save an update.
    ''' </summary>
    Private Sub btnedit_Click(sender As Object, e As EventArgs) Handles btnedit.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If lblstatusprod.Text = "Iniciada la producción" Then
            MsgBox("¡No puede modificar una producción que ya está en proceso!", MsgBoxStyle.Exclamation, "Producción en proceso")
            Exit Sub
        End If
        If lblstatusprod.Text = "Producción detenida" Then
            MsgBox("¡No puede modificar una producción que está detenida!", MsgBoxStyle.Exclamation, "Producción detenida")
            Exit Sub
        End If
        If lblstatusprod.Text = "Producción finalizada" Then
            MsgBox("¡No puede modificar una producción finalizada!", MsgBoxStyle.Exclamation, "Producción finalizada")
            Exit Sub
        End If
        crear = 1
        LocckCtrls(False)
        btnnew.Enabled = False
        btnedit.Enabled = False
        btnkill.Enabled = False
        cmdsalvar.Enabled = True
        cmdcancel.Enabled = True
    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure, which shows a message, focuses the field
    ''' where there is one, and leaves the form in edit mode.
    ''' </summary>
    Private Sub cmdsalvar_Click(sender As Object, e As EventArgs) Handles cmdsalvar.Click
        If lblidreceta.Text = "" Then
            MsgBox("¡Debe escoger la formula de poducción!", MsgBoxStyle.Exclamation, "Datos incompletos")
            btnformula.Focus()
            Exit Sub
        End If
        If dbformulal.RowCount = 0 Then
            MsgBox("¡La formula no contiene ningun componente válido!", MsgBoxStyle.Exclamation, "Formula incompleta")
            btnformula.Focus()
            Exit Sub
        End If
        If txtnameproduce.Text = "" Then
            MsgBox("¡Debe especificar una descripción de la producción!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtnameproduce.Focus()
            Exit Sub
        End If
        If lbldescribefinal.Text = "" Then
            MsgBox("¡No existe vinculo al producto final a producir!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        ' This check guarantees that the later CDbl(txtcant.Text) calls in both branches do not
        ' throw.
        If Not IsNumeric(txtcant.Text) Then
            MsgBox("¡Cantidad a producir Incorrecta!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtcant.Focus()
            Exit Sub
        End If
        If txtlote.Text = "" Then
            MsgBox("¡Debe especificar un número o secuencia personalizada para la producción!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtlote.Focus()
            Exit Sub
        End If
        ' An order counts as a duplicate when another row has the same final product, formula and
        ' lot number. ObtieneIDProduce returns 0 both for no match and for a query failure.
        If crear = 0 Then
            If ObtieneIDProduce() > 0 Then
                MsgBox("¡No se puede crear esta producción, Ya existe una producción con estos datos!", MsgBoxStyle.Exclamation, "Producción existente")
                Exit Sub
            End If
            ' Names and values are paired by position. plfinaluni stores the id of the final
            ' location (cmbubicafin), pllocaladd the starting location, and plcostofinal the
            ' unit-of-measure id; FindProduceNow reads these back into the same combos. Status is
            ' written as 1, the start date comes from Main.LblFecaja, and text values are cut to
            ' 150, 15 and 100 characters, with quotes stripped from the name and lot.
            If EjecutaConParametros("INSERT INTO produce_list(plnombre,plformula,plfinalprod,plfinaluni,plfinalqty,pldateini,pldatefin,plnrolote,pldatevence,plcostoinicia,plcostofinal,pltotqtyused,plstatus,pllocaladd,plinforma) VALUES(@plnombre,@plformula,@plfinalprod,@plfinaluni,@plfinalqty,@pldateini,@pldatefin,@plnrolote,@pldatevence,0,@plcostofinal,0,1,@pllocaladd,@plinforma);",
                    New String() {"@plnombre", "@plformula", "@plfinalprod", "@plfinaluni", "@plfinalqty", "@pldateini", "@pldatefin", "@plnrolote", "@pldatevence", "@plcostofinal", "@pllocaladd", "@plinforma"},
                    New Object() {Strings.Left(Replace(txtnameproduce.Text.ToUpper, "'", ""), 150), Val(lblidreceta.Text), Strings.Left(lblcodprodfinal.Text, 15), DevUbicaInt(cmbubicafin.Text), CDbl(txtcant.Text), Main.LblFecaja.Text, lblfechafin.Text, Replace(txtlote.Text, "'", ""), txtfechavence.Text, DevUniMedidaInt(lbltipounidad.Text), DevUbicaInt(cmbubicaini.Text), Strings.Left(lbldescribefinal.Text, 100)}) = True Then
                ' The insert does not return the new key, so the id is fetched again by the same
                ' product, formula and lot lookup used for the duplicate check.
                lblidproduce.Text = ObtieneIDProduce()
                MsgBox("¡Producción creada Satisfactoriamente!", MsgBoxStyle.Information, "Producción Nueva")
            Else
                Exit Sub
            End If
        Else
            ' An update needs the id of a loaded order; without one the form stays in edit mode.
            If Val(lblidproduce.Text) = 0 Then Exit Sub
            If EjecutaConParametros("Update produce_list set plnombre=@plnombre,plformula=@plformula,plfinalprod=@plfinalprod,plinforma=@plinforma,plfinaluni=@plfinaluni,plfinalqty=@plfinalqty,plcostofinal=@plcostofinal,plnrolote=@plnrolote,pldatevence=@pldatevence,pllocaladd=@pllocaladd where plid=@plid;",
                    New String() {"@plnombre", "@plformula", "@plfinalprod", "@plinforma", "@plfinaluni", "@plfinalqty", "@plcostofinal", "@plnrolote", "@pldatevence", "@pllocaladd", "@plid"},
                    New Object() {Strings.Left(Replace(txtnameproduce.Text.ToUpper, "'", ""), 150), Val(lblidreceta.Text), Strings.Left(lblcodprodfinal.Text, 15), Strings.Left(lbldescribefinal.Text, 100), DevUbicaInt(cmbubicafin.Text), CDbl(txtcant.Text), DevUniMedidaInt(lbltipounidad.Text), Replace(txtlote.Text, "'", ""), txtfechavence.Text, DevUbicaInt(cmbubicaini.Text), Val(lblidproduce.Text)}) = True Then
                MsgBox("¡Producción editada Satisfactoriamente!", MsgBoxStyle.Information, "Producción en edición")
            Else
                Exit Sub
            End If
        End If
        ' Reached only after a successful write. The form returns to browse mode, the saved order
        ' is reloaded from the database, and the active-orders list is refreshed.
        crear = 0
        LocckCtrls(True)
        cmdsalvar.Enabled = False
        cmdcancel.Enabled = False
        btnnew.Enabled = True
        btnedit.Enabled = True
        btnkill.Enabled = True
        FindProduceNow(Val(lblidproduce.Text))
        ListarProduccionesActivas()
    End Sub

    ''' <summary>
    ''' Returns False without a message when ConectaLe fails, and with the exception text shown when
    ''' execution throws. nombres and valores are paired by index, so valores needs at least as many
    ''' entries as nombres. Parameters are cleared on both paths so the shared MyCommand carries
    ''' none into the next query.
    ''' </summary>
    Private Function EjecutaConParametros(ByVal sql As String, ByVal nombres As String(), ByVal valores As Object()) As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return False
        End If
        MyCommand.Connection = CoN
        MyCommand.CommandText = sql
        MyCommand.Parameters.Clear()
        For i As Integer = 0 To nombres.Length - 1
            MyCommand.Parameters.AddWithValue(nombres(i), valores(i))
        Next
        Try
            MyCommand.ExecuteNonQuery()
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the plid of the first row matching the form's final product, formula and lot, and 0
    ''' if none matches, if the connection fails or if the query throws. The formula id passes
    ''' through Val, so a non-numeric lblidreceta searches for formula 0.
    ''' </summary>
    Friend Function ObtieneIDProduce() As Integer
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return 0
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select plid from produce_list where plfinalprod=@plfinalprod and plformula=" & Val(lblidreceta.Text) & " and plnrolote=@plnrolote;"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@plfinalprod", lblcodprodfinal.Text)
        MyCommand.Parameters.AddWithValue("@plnrolote", Replace(txtlote.Text, "'", ""))
        MyAdapter.SelectCommand = MyCommand
        Try
            Dim aac As Integer = 0
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            If MyData.Rows.Count > 0 Then
                aac = Val(MyData.Rows(0).Item("plid").ToString)
            End If
            CN_Close(CoN)
            Return aac
        Catch ex As Exception
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' If the connection fails, Exit Function returns the default False and leaves the form
    ''' unchanged.
    ''' </summary>
    Friend Function FindProduceNow(ByVal flcode As Integer) As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Exit Function
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        Try
            MyCommand.CommandText = "select * from produce_list where plid=" & flcode & ";"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                lblidproduce.Text = Val(MyData.Rows(0).Item("plid").ToString)
                lblidreceta.Text = Val(MyData.Rows(0).Item("plformula").ToString)
                txtnameproduce.Text = MyData.Rows(0).Item("plnombre").ToString.ToUpper
                lblcodprodfinal.Text = MyData.Rows(0).Item("plfinalprod").ToString.ToUpper
                txtcant.Text = Reemplazardecimales(MyData.Rows(0).Item("plfinalqty").ToString)
                lblfechainicia.Text = MyData.Rows(0).Item("pldateini").ToString
                lblfechafin.Text = MyData.Rows(0).Item("pldatefin").ToString
                txtlote.Text = MyData.Rows(0).Item("plnrolote").ToString
                txtfechavence.Text = MyData.Rows(0).Item("pldatevence").ToString
                cmbubicaini.Text = DevUbicaSTR(Val(MyData.Rows(0).Item("pllocaladd").ToString))
                cmbubicafin.Text = DevUbicaSTR(Val(MyData.Rows(0).Item("plfinaluni").ToString))
                lbltimestimated.Text = 0
                lblstatusprod.Text = DevStatus(Val(MyData.Rows(0).Item("plstatus").ToString))
                ' The connection is closed before the helper calls, because each of them opens its
                ' own connection on the shared CoN and refills the shared MyData.
                CN_Close(CoN)
                GetNameReceta(Val(lblidreceta.Text))
                GetValidaProdFinal(lblcodprodfinal.Text)
                ' Total output is the number of batches times the per-batch output that
                ' GetNameReceta just put in lblqtyfinal, for example 5 batches × 2.5 = 12.5, so
                ' this line must follow that call.
                lblproduceqtyfinal.Text = CDbl(txtcant.Text) * CDbl(lblqtyfinal.Text)
                GetProductsInReceta(Val(lblidreceta.Text))
                ListarProductsInProcess(Val(lblidproduce.Text))

                btnedit.Enabled = True
                btnkill.Enabled = True
                btnaplic.Enabled = True
                Return True
            End If
            ' No row matched: the form is reset to an empty order with status 0, which reads "No
            ' Existe producción". btnaplic is disabled, but Edit and Kill remain enabled.
            lblidproduce.Text = 0
            lblidreceta.Text = 0
            txtnameproduce.Text = ""
            lblcodprodfinal.Text = ""
            lbldescribefinal.Text = ""
            lbltipounidad.Text = ""
            lblotr1.Text = 0
            lblotr2.Text = 0
            txtcant.Text = ""
            lblfechainicia.Text = ""
            lblfechafin.Text = ""
            cmbubicaini.Text = DevUbicaSTR(0)
            cmbubicafin.Text = DevUbicaSTR(0)
            txtlote.Text = ""
            txtfechavence.Text = ""
            lbltimestimated.Text = 0
            lblstatusprod.Text = DevStatus(0)
            lblproduceqtyfinal.Text = 0
            CN_Close(CoN)
            GetNameReceta(0)
            GetProductsInReceta(0)
            ListarProductsInProcess(0)

            btnedit.Enabled = True
            btnkill.Enabled = True
            btnaplic.Enabled = False
            Return False
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Maps plstatus codes 1–4 to their labels and any other code, including 0, to "No Existe
    ''' producción". btnedit and btniniciarproceso compare lblstatusprod against these exact
    ''' strings, so changing a label changes those checks.
    ''' </summary>
    Public Function DevStatus(ByVal ilo As Integer) As String
        If ilo = 1 Then
            Return "Producción sin iniciar"
        ElseIf ilo = 2 Then
            Return "Iniciada la producción"
        ElseIf ilo = 3 Then
            Return "Producción detenida"
        ElseIf ilo = 4 Then
            Return "Producción finalizada"
        End If
        Return "No Existe producción"
    End Function

    ''' <summary>
    ''' Starting is blocked while editing, when no order is loaded, and for orders already started
    ''' or finished.
    ''' </summary>
    Private Sub btniniciarproceso_Click(sender As Object, e As EventArgs) Handles btniniciarproceso.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If Val(lblidproduce.Text) = 0 Then Exit Sub
        If lblstatusprod.Text = "Iniciada la producción" Or lblstatusprod.Text = "Producción finalizada" Then
            MsgBox("¡No puede iniciar una producción finalizada o en proceso!", MsgBoxStyle.Exclamation, lblstatusprod.Text)
            Exit Sub
        End If
        Dim aac As Integer = MsgBox("¿Desea iniciar el proceso de " & txtcant.Text & " Producciones de " & Strings.Left(lbldescribefinal.Text, 30) & " Equivalente a (" & lblproduceqtyfinal.Text & ") " & lbltipounidad.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Iniciar producción")
        ' MsgBox returns the button pressed, and No cancels without changes.
        If aac = vbNo Then Exit Sub
        ' Only an unstarted order runs the full start. A stopped order skips straight to the
        ' reload with no database change, and any other status exits.
        If lblstatusprod.Text = "Producción sin iniciar" Then
            'Procede a revisar el proceso.
            'Teniendo en cuenta la Cantidad, lote, recetas, mano de obra indirecta y costos
            'Busca si hay stock suficiente de cada ingrediente y calcula el costo total del proceso
            If RevisarProductsAIncluir(CDbl(txtcant.Text), cmbubicaini.Text) = False Then
                MsgBox("¡Existen componentes en la formula que no tienen existencia o No existen en el inventario!", MsgBoxStyle.Exclamation, "Incosistencia de formula")
                Exit Sub
            End If
            If SET_IniciaProduceNew(CDbl(txtcant.Text), cmbubicaini.Text) = False Then
                'Resta los insumos, inicia las operaciones y monitorea la producción
                MsgBox("¡No se pudo iniciar el proceso de producción, hay errores en los componentes de la formula!", MsgBoxStyle.Exclamation, "Incosistencia en el proceso")
                Exit Sub
            End If
            ' Marks the order as started (status 2), with the start date from Main.LblFecaja and
            ' the end date from DevFechaEstime plus the estimated time in lbltimestimated. The
            ' cost and quantity come from lblcostosactuales and lblmedidas.Tag, and the comma is
            ' swapped for a dot so a value such as 1234,5 reaches MySQL as the numeric literal
            ' 1234.5.
            If CrearVarios("Update produce_list set plstatus=2,pldateini='" & Main.LblFecaja.Text & "',pldatefin='" & DevFechaEstime(Main.LblFecaja.Text, Val(lbltimestimated.Text)) & "',plcostoinicia=" & Replace(CDbl(lblcostosactuales.Text), ",", ".") & ",pltotqtyused=" & Replace(CDbl(lblmedidas.Tag), ",", ".") & " where plid=" & Val(lblidproduce.Text) & ";", 0) = True Then
                MsgBox("¡Producción Iniciada Satisfactoriamente!", MsgBoxStyle.Information, "Producción Iniciada")
            Else
                Exit Sub
            End If
        ElseIf lblstatusprod.Text = "Producción detenida" Then
            'Continua con el proceso.
        Else
            Exit Sub
        End If
        FindProduceNow(Val(lblidproduce.Text))
        ListarProduccionesActivas()
    End Sub

    ''' <summary>
    ''' Loads the final product's description, unit, cost fields and lot/size/color flags from
    ''' productos. An unknown code blanks lbldescribefinal, which makes cmdsalvar refuse to save,
    ''' and on an exception the labels keep their previous values.
    ''' </summary>
    Public Sub GetValidaProdFinal(ByVal flcode As String)
        'Aquí se valida el codigo de producto enviado para ver si está en la tabla de productos y su descripción.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        Try
            MyCommand.CommandText = "select pdescribe,pmedida,pgastos,pdesc1,pmoneydif,ploteis,ptallais,pcoloris from productos where pcode=@pcode;"
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@pcode", flcode)
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            If MyData.Rows.Count > 0 Then
                lbltipounidad.Text = MyData.Rows(0).Item("pmedida").ToString
                lbldescribefinal.Text = MyData.Rows(0).Item("pdescribe").ToString
                lblotr1.Text = Reemplazardecimales(MyData.Rows(0).Item("pgastos").ToString)
                lblotr2.Text = Reemplazardecimales(MyData.Rows(0).Item("pdesc1").ToString)
                lblmoneyprod.Text = Val(MyData.Rows(0).Item("pmoneydif").ToString)
                lblloteis.Text = Val(MyData.Rows(0).Item("ploteis").ToString)
                lbltallais.Text = Val(MyData.Rows(0).Item("ptallais").ToString)
                lblcoloris.Text = Val(MyData.Rows(0).Item("pcoloris").ToString)
                CN_Close(CoN)
            Else
                CN_Close(CoN)
                lbltipounidad.Text = ""
                lbldescribefinal.Text = ""
                lblotr1.Text = 0
                lblotr2.Text = 0
                lblmoneyprod.Text = Val(0)
                lblloteis.Text = 0
                lbltallais.Text = 0
                lblcoloris.Text = 0
            End If
        Catch ex As Exception
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
        End Try
    End Sub

    ''' <summary>
    ''' Only the text before the first "|" of flnombre is shown as the recipe name. fltime feeds the
    ''' estimated-end calculation at start, and flfinalqty (output per batch) feeds
    ''' lblproduceqtyfinal. An unknown formula sets lblqtyfinal to 0, so the computed total becomes
    ''' 0; on an exception lblqtyfinal keeps its old value.
    ''' </summary>
    Public Sub GetNameReceta(ByVal flcode As Integer)
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        Try
            MyCommand.CommandText = "select flnombre,fltime,flfinalqty from formula_list where flid=" & flcode & ";"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                Dim aac As String() = Split(MyData.Rows(0).Item("flnombre").ToString, "|")
                lblnamereceta.Text = aac(0)
                lbltimestimated.Text = Val(MyData.Rows(0).Item("fltime").ToString)
                lblqtyfinal.Text = Reemplazardecimales(MyData.Rows(0).Item("flfinalqty").ToString)
                CN_Close(CoN)
            Else
                lblnamereceta.Text = ""
                lbltimestimated.Text = ""
                lblqtyfinal.Text = 0
                CN_Close(CoN)
            End If
        Catch ex As Exception
            CN_Close(CoN)
            lblnamereceta.Text = ""
            lbltimestimated.Text = ""
        End Try
    End Sub

End Class
