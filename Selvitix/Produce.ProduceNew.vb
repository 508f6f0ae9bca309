' Runs the stock side of a production order on a form. It checks that the start location holds
' enough of each formula component, takes those components out and records them in produce_prd,
' and later either consumes them at finish or returns them at cancel. The formula grid dbformulal
' feeds the check and the start step. The grid dbcomproduce, reloaded from produce_prd by
' ListarProductsInProcess, feeds finish, cancel and the rollback after a failed start. A finished
' order's component grid can be written to a tab-separated file and read back into dbfinalpr from
' the same path, while key handlers chain focus through the entry fields.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Partial Public Class Produce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns a null value into an empty string and escapes it for MySQL, so every quoted string
    ''' value in the SQL below goes through here.
    ''' </summary>
    Private Function SqlTexto(ByVal valor As String) As String
        Return MySqlHelper.EscapeString(If(valor, ""))
    End Function
    ''' <summary>
    ''' Checks only and moves no stock. Each formula row's need is its per-unit quantity times
    ''' qtyprep, checked against the chosen location. Every shortfall is gathered into one message,
    ''' and the result is False if any row fails or the grid is empty.
    ''' </summary>
    Function RevisarProductsAIncluir(ByVal qtyprep As Double, ByVal ubica As String) As Boolean
        If dbformulal.RowCount = 0 Then Return False
        Dim i As Integer, dts As New Stock, fallos As Integer = 0
        pb1.Value = 0
        pb1.Maximum = dbformulal.RowCount
        ' When ubica is not a deposit, the code stays "EX" and the numeric location stays 0 for
        ' the existence lookup in the message.
        Dim vcode As String = "EX", valorubic As Byte = 0, numub As String
        ' For example, "Deposito 3" gives numub "3", vcode "D3" and valorubic 3.
        If Microsoft.VisualBasic.Left(ubica, 2) = "De" Then
            'Es un deposito
            numub = ubica.Replace("Deposito ", "")
            vcode = "D" & Val(numub)
            valorubic = Val(numub)
        End If
        Dim files As String = ""
        For i = 0 To dbformulal.RowCount - 1
            ' Column 2 holds the quantity per produced unit. For example, 2.5 per unit with
            ' qtyprep 4 needs 10.
            Dim cntpreq As Double = CDbl(dbformulal.Item(2, i).Value) * qtyprep
            Dim retvl As Byte = 0
            If Val(dbformulal.Item(4, i).Value) = 0 Then 'No es un servicio
                If Val(dbformulal.Item(5, i).Value) = 1 Then
                    'Es un combo
                    retvl = dts.Get_ExisteCombos(dbformulal.Item(0, i).Value, cntpreq, vcode)
                Else
                    retvl = dts.Get_ExisteProducts(dbformulal.Item(0, i).Value, cntpreq, vcode)
                End If
            Else
                retvl = dts.Get_ExisteServicio(dbformulal.Item(0, i).Value)
            End If
            ' When selling without stock is allowed, a result of 2 counts as available. Any result
            ' other than 1 after this is a shortfall.
            If VenderSinExiste = True And retvl = 2 Then retvl = 1
            If retvl <> 1 Then
                fallos += 1
                If files <> "" Then files += vbCrLf
                ' Each line shows the code, the first 20 characters of the name, the needed
                ' quantity and what the location currently holds.
                files &= "Prd: " & dbformulal.Item(0, i).Value & "-" & Microsoft.VisualBasic.Left(CStr(dbformulal.Item(1, i).Value), 20) & " Requeridos: " & cntpreq & " Existe en Ubicación(" & vcode & "): " & dts.GET_ExistenceInUbicaTry(dbformulal.Item(0, i).Value, valorubic)
            End If
            ' The bar goes to i here and only reaches Maximum after the loop. Refresh repaints the
            ' form during the long loop.
            pb1.Value = i
            Me.Refresh()
        Next
        pb1.Value = pb1.Maximum
        ' A single message lists all failing rows, separated by line breaks.
        If fallos > 0 Then
            MsgBox(files, MsgBoxStyle.Exclamation, "Problemas al Revisar las existencias de ubicación")
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Takes each component out of the start location and records it in produce_prd. The loop keeps
    ''' going after a failure so every row is tried. Services move no stock, so their stock step
    ''' always succeeds.
    ''' </summary>
    Function SET_IniciaProduceNew(ByVal qtyprep As Double, ByVal ubica As String) As Boolean
        ' Returns False at once when the formula is empty, so no produce_prd rows are written.
        If dbformulal.RowCount = 0 Then Return False
        Dim i As Integer, dts As New Stock, fallos As Integer = 0
        pb1.Value = 0
        pb1.Maximum = dbformulal.RowCount
        For i = 0 To dbformulal.RowCount - 1
            Dim cntpreq As Double = CDbl(dbformulal.Item(2, i).Value) * qtyprep
            Dim retvl As Int16 = 0
            ' Column 4 at 0 marks a stock item, and column 5 at 1 marks a combo, which goes
            ' through the combo variant of the stock call.
            If Val(dbformulal.Item(4, i).Value) = 0 Then 'No es un servicio
                If Val(dbformulal.Item(5, i).Value) = 1 Then
                    'Es un combo
                    retvl = dts.Set_ComBO_ProducirINI(dbformulal.Item(0, i).Value, cntpreq, DevUbicaInt(ubica))
                Else
                    retvl = dts.Set_ProducirINI(dbformulal.Item(0, i).Value, cntpreq, DevUbicaInt(ubica))
                End If
            Else
                ' A service row goes straight to being recorded, because it has no stock to take
                ' out.
                retvl = 1
            End If
            If retvl = 1 Then
                Dim precito As Double
                ' A column 5 value of 4 takes its unit cost from the service cost lookup, and all
                ' other values use the product cost.
                If Val(dbformulal.Item(5, i).Value) = 4 Then
                    precito = DevPcostoServicio(dbformulal.Item(0, i).Value)
                Else
                    precito = DevPcostoProducto(dbformulal.Item(0, i).Value)
                End If
                ' The line total is unit cost times needed quantity, formatted with DecTot
                ' decimals. For example, 1.25 × 10 gives 12.5.
                Dim ptot As Double = My_Formati(precito * cntpreq, DecTot, 0)
                ' Column 4 is stored as the produce_prd type and column 5 as its check value.
                ' AddProductInProd returns False for a duplicate code as well as for a failed
                ' insert.
                If AddProductInProd(Val(lblidproduce.Text), dbformulal.Item(0, i).Value, dbformulal.Item(1, i).Value, cntpreq, Val(dbformulal.Item(3, i).Value), precito, ptot, Val(dbformulal.Item(4, i).Value), Val(dbformulal.Item(5, i).Value)) = False Then
                    ' The row was not recorded, so its stock goes back to the start location.
                    If Val(dbformulal.Item(4, i).Value) = 0 Then
                        If Val(dbformulal.Item(5, i).Value) = 1 Then
                            dts.Des_ComBO_ProducirINI(dbformulal.Item(0, i).Value, cntpreq, DevUbicaInt(ubica), False)
                        Else
                            dts.Des_ProducirINI(dbformulal.Item(0, i).Value, cntpreq, DevUbicaInt(ubica))
                        End If
                    End If
                    fallos += 1
                End If
            Else
                fallos += 1
            End If
            pb1.Value = i
            Me.Refresh()
        Next
        pb1.Value = pb1.Maximum
        ' After any failure, every component row listed for this run has its stock returned to the
        ' start location and is then deleted from produce_prd, including rows that succeeded. The
        ' message shows only if at least one delete worked.
        If fallos > 0 Then
            Dim lvt As Integer = 0
            ListarProductsInProcess(Val(lblidproduce.Text))
            For i = 0 To dbcomproduce.RowCount - 1
                ' retdev starts at 1, so service rows skip the stock return and go straight to
                ' deletion.
                Dim retdev As Int16 = 1
                If dbcomproduce.Item(6, i).Value = "Producto" Then 'No es un servicio
                    If dbcomproduce.Item(7, i).Value = "Compuesto" Then
                        retdev = dts.Des_ComBO_ProducirINI(dbcomproduce.Item(0, i).Value, dbcomproduce.Item(2, i).Value, DevUbicaInt(ubica), False)
                    Else
                        retdev = dts.Des_ProducirINI(dbcomproduce.Item(0, i).Value, dbcomproduce.Item(2, i).Value, DevUbicaInt(ubica))
                    End If
                End If
                ' When the stock could not be returned, the row is kept in produce_prd and is not
                ' counted as removed.
                If retdev <> 1 Then Continue For
                Dim salx As Boolean = RemoveProductsInProd(Val(lblidproduce.Text), dbcomproduce.Item(0, i).Value, dbcomproduce.Item(2, i).Value, DevTipoProdINT(dbcomproduce.Item(7, i).Value))
                If salx = True Then lvt += 1
            Next
            If lvt > 0 Then Microsoft.VisualBasic.MsgBox("¡No se pudo iniciar el proceso de producción, se anularon los componentes!", MsgBoxStyle.Exclamation, "Productos sin integridad anulados")
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Closes out an order. Each component in dbcomproduce goes through the finish stock call with
    ''' a reference such as "12 Lote A", built from the order id and the lot. A row that succeeds is
    ''' deleted from produce_prd and, unless it is a service, reported as an inventory movement.
    ''' Failures are counted and shown in one message, and the result is then False.
    ''' </summary>
    Function SET_FinishProduceNew(ByVal ubica As String) As Boolean
        If dbcomproduce.RowCount = 0 Then Return False
        Dim i As Integer, dts As New Stock, fallos As Integer = 0
        pb1.Value = 0
        pb1.Maximum = dbcomproduce.RowCount
        For i = 0 To dbcomproduce.RowCount - 1
            ' Column 2 of dbcomproduce is the quantity already reserved when the order started.
            Dim preqt As Double = CDbl(dbcomproduce.Item(2, i).Value)
            Dim retor As Int16 = 0
            If dbcomproduce.Item(6, i).Value = "Producto" Then 'No es un servicio
                If dbcomproduce.Item(7, i).Value = "Compuesto" Then
                    retor = dts.Set_ComBO_ProducirFIN(dbcomproduce.Item(0, i).Value, preqt, Me.lblidproduce.Text + " Lote " + Me.txtlote.Text)
                Else
                    ' Non-combo items also pass their unit cost from column 4.
                    retor = dts.Set_ProducirFIN(dbcomproduce.Item(0, i).Value, preqt, CDbl(dbcomproduce.Item(4, i).Value), Me.lblidproduce.Text + " Lote " + Me.txtlote.Text)
                End If
            Else
                retor = 1
            End If
            ' Only successful rows are deleted, so failed rows stay in produce_prd and show again
            ' when the list is reloaded.
            If retor = 1 Then
                'Eliminamos al producto que acabó de producir...
                RemoveProductsInProd(Val(lblidproduce.Text), dbcomproduce.Item(0, i).Value, preqt, DevTipoProdINT(dbcomproduce.Item(7, i).Value))
                ' The movement uses the date from Main's date label for both date arguments, the
                ' time from Main's time label, and a description that carries the order number.
                If dbcomproduce.Item(7, i).Value <> "Servicio" Then InformaAlModificarInventario(Main.LblFecaja.Text, 5, dbcomproduce.Item(0, i).Value, dbcomproduce.Item(1, i).Value, CDbl(dbcomproduce.Item(2, i).Value), 0, CDbl(dbcomproduce.Item(4, i).Value), Main.LblFecaja.Text, PrepararFormatoTimeFree(Main.lblhora.Text), "Salida por producción # " + lblidproduce.Text, UsuarioEnMemoriaTemporal, YoSoy, False, 999)
            Else
                fallos += 1
            End If
            pb1.Value = i
            Me.Refresh()
        Next
        pb1.Value = pb1.Maximum
        If fallos > 0 Then
            Microsoft.VisualBasic.MsgBox("¡Surgieron algunos errores al finalizar la producción!", MsgBoxStyle.Exclamation, "Producción finalizada con " & fallos & " Errores")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Writes every row of dbcomproduce as a line of tab-ended cells. The path, built from nfile,
    ''' matches the one Open_Rep_ProducFinaliza reads.
    ''' </summary>
    Function Rep_ProducFinalizado(ByVal nfile As String) As Boolean
        Dim streamWriter1, exdesc As String
        'Al imprimir imprime la orden completa
        streamWriter1 = RutaMain.ToString + EmpFolder + "Data\prod_sucI61" + nfile + ".Res"
        ' Uses file number 1, the same one the reader uses, and closes it on error as well, so the
        ' number is free for the next call.
        Try
            FileOpen(1, streamWriter1, OpenMode.Output)
            For ww = 0 To dbcomproduce.RowCount - 1
                exdesc = ""
                For wq = 0 To dbcomproduce.ColumnCount - 1
                    ' Each cell is followed by a tab, the last one included, so a split line has
                    ' one more element than there are columns.
                    exdesc &= dbcomproduce.Item(wq, ww).Value & Chr(9)
                Next
                PrintLine(1, exdesc)
            Next
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Loads a file written by Rep_ProducFinalizado into dbfinalpr. It returns False when the file
    ''' is missing, unreadable or has no rows.
    ''' </summary>
    Function Open_Rep_ProducFinaliza(ByVal nfile As String) As Boolean
        Dim streamWriter As String, dtRespue() As String
        streamWriter = RutaMain.ToString + EmpFolder + "Data\prod_sucI61" + nfile + ".Res"
        If My.Computer.FileSystem.FileExists(streamWriter) = False Then
            Return False
        Else
            Try
                FileOpen(1, streamWriter, OpenMode.Input)
                ' The columns are rebuilt on each load, so the grid's layout does not depend on
                ' what it showed before.
                dbfinalpr.Columns.Clear()
                dbfinalpr.Columns.Add(0, "Código")
                dbfinalpr.Columns.Add(1, "Producto")
                dbfinalpr.Columns.Add(2, "Cantidad")
                dbfinalpr.Columns.Add(3, "Medida")
                dbfinalpr.Columns.Add(4, "Costo " + Mone.ToString)
                dbfinalpr.Columns.Add(5, "T. Costo " + Mone.ToString)
                dbfinalpr.Columns.Add(6, "Tipo")
                dbfinalpr.Columns.Add(7, "Check")
                dbfinalpr.Columns.Add(8, "Producción")
                dbfinalpr.Rows.Clear()
                Do While EOF(1) = False
                    ReDim dtRespue(17)
                    ' Split replaces the array sized just above. A line with fewer than eight
                    ' fields throws, and the catch turns that into False.
                    dtRespue = Split(LineInput(1), Chr(9))
                    ' Only the first eight fields are placed in the row.
                    dbfinalpr.Rows.Add(dtRespue(0), dtRespue(1), dtRespue(2), dtRespue(3), dtRespue(4), dtRespue(5), dtRespue(6), dtRespue(7))
                Loop
                FileClose(1)
                If dbfinalpr.Rows.Count > 0 Then
                    Return True
                End If
                Return False
            Catch ex As Exception
                FileClose(1)
                Return False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Cancels an order by returning each component's reserved quantity to the start location and
    ''' deleting its produce_prd row. Services are deleted with no stock step. The method returns
    ''' False if any return failed, and then the grid is not reloaded.
    ''' </summary>
    Function SET_CancelaProduceNew(ByVal ubica As String) As Boolean
        If dbcomproduce.RowCount = 0 Then Return False
        Dim i As Integer, dts As New Stock, fallos As Integer = 0
        pb1.Value = 0
        pb1.Maximum = dbcomproduce.RowCount
        For i = 0 To dbcomproduce.RowCount - 1
            Dim retor As Int16 = 0
            If dbcomproduce.Item(6, i).Value = "Producto" Then 'No es un servicio
                If dbcomproduce.Item(7, i).Value = "Compuesto" Then
                    retor = dts.Des_ComBO_ProducirINI(dbcomproduce.Item(0, i).Value, dbcomproduce.Item(2, i).Value, DevUbicaInt(ubica), False)
                Else
                    retor = dts.Des_ProducirINI(dbcomproduce.Item(0, i).Value, dbcomproduce.Item(2, i).Value, DevUbicaInt(ubica))
                End If
            Else
                retor = 1
            End If
            If retor = 1 Then
                'Eliminamos al productoy o servicio que quitaron de la producción...
                RemoveProductsInProd(Val(lblidproduce.Text), dbcomproduce.Item(0, i).Value, CDbl(dbcomproduce.Item(2, i).Value), DevTipoProdINT(dbcomproduce.Item(7, i).Value))
            Else
                fallos += 1
            End If
            pb1.Value = i
            Me.Refresh()
        Next
        pb1.Value = pb1.Maximum
        If fallos > 0 Then
            Return False
        End If
        ' Reloads dbcomproduce from produce_prd only after every row was handled without error.
        ListarProductsInProcess(Val(lblidproduce.Text))
        Return True
    End Function
    ''' <summary>
    ''' Reports whether produce_prd already holds this code for the list id and type. It uses the
    ''' shared connection, command, adapter and table, and closes the connection in both paths.
    ''' </summary>
    Friend Function GetProductInProcess(ByVal unim As String, ByVal iformula As Integer, ByVal tipoprod As Integer) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' Only the code is a string value, so only it is escaped. The two numbers are written as
        ' integers.
        MyCommand.CommandText = ("select pxcode from produce_prd where pxcode='" + SqlTexto(unim) + "' and pxidlist=" + iformula.ToString + " and pxtipoprod=" + tipoprod.ToString + ";")
        MyAdapter.SelectCommand = MyCommand
        Try
            Dim salx As Boolean = False
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then salx = True
            CN_Close(CoN)
            Return salx
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    Function AddProductInProd(ByVal fpidlist As Integer, ByVal fpcode As String, ByVal fpproducto As String, ByVal fpqty As Double, ByVal fpmedida As Integer, ByVal fpcosto As Double, ByVal fptotalcosto As Double, ByVal fptipoprod As Integer, ByVal fpcheck As Integer) As Boolean
        ' A duplicate shows a warning and returns False, which SET_IniciaProduceNew counts as a
        ' failed row.
        If GetProductInProcess(fpcode, fpidlist, fptipoprod) Then
            Microsoft.VisualBasic.MsgBox("¡Ya existe este producto en la producción!", MsgBoxStyle.Exclamation, "Producto existente en producción")
        Else
            ' Each Double becomes text in the current culture, and any comma is then turned into a
            ' dot for SQL. For example, "2,5" becomes 2.5.
            If CrearVarios("INSERT INTO produce_prd(pxidlist,pxcode,pxproducto,pxtipoprod,pxunidad,pxqty,pxcostouni,pxtotal,pxcheck) VALUES(" + fpidlist.ToString + ",'" + SqlTexto(fpcode) + "','" + SqlTexto(fpproducto) + "'," + fptipoprod.ToString + "," + fpmedida.ToString + "," + Replace(fpqty, ",", ".") + "," + Replace(fpcosto, ",", ".") + "," + Replace(fptotalcosto, ",", ".") + "," + fpcheck.ToString + ");", 0) Then
                'Listifica nuevamente...
                ListarProductsInProcess(fpidlist)
                Return True
            End If
        End If
        Return False
    End Function
    Function RemoveProductsInProd(ByVal fpidlist As Integer, ByVal fpcode As String, ByVal fpqty As Double, ByVal ftipolim As Integer) As Boolean
        ' The delete matches on list id, code and pxcheck, and the quantity passed in plays no
        ' part in it.
        If CrearVarios("DELETE FROM produce_prd where pxidlist=" + fpidlist.ToString + " and pxcode='" + SqlTexto(fpcode) + "' and pxcheck=" + ftipolim.ToString + ";", 0) Then
            Return True
        End If
        Return False
    End Function
    Private Sub Txtnameproduce_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnameproduce.KeyPress
        If e.KeyChar = Chr(13) Then
            txtcant.Focus()
        End If
    End Sub
    Private Sub Txtcant_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcant.KeyPress
        ' For the unit DevUniMedidaStr(0), only digits, Backspace and Enter are allowed. Other
        ' units also take a decimal mark, after Cambiadecimales converts it.
        If Me.lbltipounidad.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case Chr(48) To Chr(57), vbBack, Chr(13)
                Case Else
                    ' A key that is not allowed is replaced, so it never reaches the text box.
                    e.KeyChar = ""
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case Chr(48) To Chr(57), vbBack, Chr(13), ",", "."
                Case Else
                    e.KeyChar = ""
            End Select
        End If
        If e.KeyChar = Chr(13) Then
            ' Enter with text that is not numeric resets the field to 0 and keeps focus here.
            ' Otherwise focus moves on to the start location.
            If IsNumeric(txtcant.Text) = False Then txtcant.Text = 0 : Exit Sub
            cmbubicaini.Focus()
        End If
    End Sub
    Private Sub cmbubicaini_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbubicaini.KeyPress
        ' Enter moves focus along a fixed chain: name, quantity, start location, end location,
        ' lot, then expiry date.
        If e.KeyChar = Chr(13) Then
            cmbubicafin.Focus()
        End If
    End Sub
    Private Sub cmbubicafin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbubicafin.KeyPress
        If e.KeyChar = Chr(13) Then txtlote.Focus()
    End Sub
    Private Sub Txtlote_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtlote.KeyPress
        If e.KeyChar = Chr(13) Then
            txtfechavence.Focus()
        End If
    End Sub
    Private Sub Txtfechavence_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfechavence.GotFocus
        ' The field only turns green when it can be edited.
        If txtfechavence.Enabled = True Then txtfechavence.BackColor = Color.LightGreen
    End Sub
    Private Sub btnkill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnkill.Click
        ' Deleting is blocked while an edit is unsaved, when no order is loaded, and for orders
        ' that are started or finished.
        If cmdsalvar.Enabled = True Then Exit Sub
        If Val(lblidproduce.Text) = 0 Then Exit Sub
        If lblstatusprod.Text = "Iniciada la producción" Then
            Microsoft.VisualBasic.MsgBox("¡No puede eliminar una producción que ya está en proceso!", MsgBoxStyle.Exclamation, "Producción en proceso")
            Exit Sub
        End If
        If lblstatusprod.Text = "Producción finalizada" Then
            Microsoft.VisualBasic.MsgBox("¡No puede eliminar una producción finalizada!", MsgBoxStyle.Exclamation, "Producción finalizada")
            Exit Sub
        End If
        Dim results As Integer = Microsoft.VisualBasic.MsgBox("¿Desea Eliminar esta producción (" + CStr(Val(lblidproduce.Text)) + ")?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Producción")
        If results = vbNo Then
            Exit Sub
        End If
        ' Both buttons are disabled before the security check and stay disabled if it fails.
        btnkill.Enabled = False
        btnedit.Enabled = False
        ' HrespA is cleared before Seguro, and the delete only goes ahead if it is True afterward.
        HrespA = False
        Seguro(96, "Producción a eliminar, Cod; (" + lblidproduce.Text + " " + lbldescribefinal.Text + ")")
        If HrespA = False Then Exit Sub
        ' The header row is deleted first. Its components are deleted only when that works, and
        ' the result of that second delete is not checked.
        If CrearVarios("DELETE FROM produce_list where plid=" + CStr(Val(lblidproduce.Text)), 0) Then
            Call CrearVarios("DELETE FROM produce_prd where pxidlist=" + CStr(Val(lblidproduce.Text)), 0)
            limpiarAqui()
            ListarProduccionesActivas()
            MsgBox("¡Producción eliminada satisfactoriamente!", MsgBoxStyle.Information, "Producción Eliminada")
        Else
            MsgBox("¡Petición no realizada!", MsgBoxStyle.Information, "Error al Eliminar")
        End If
    End Sub
    Private Sub Txtcant_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcant.TextChanged
        ' Only typing by the user recalculates. Changes made by code while another control has
        ' focus leave the total as it is.
        If txtcant.Focused = False Then Exit Sub
        Dim tempo As Double = 0
        If IsNumeric(txtcant.Text) Then tempo = txtcant.Text
        ' The total is the entered multiplier times the formula's output. For example, 3 × 12
        ' gives 36, and text that is not numeric gives 0.
        lblproduceqtyfinal.Text = tempo * CDbl(lblqtyfinal.Text)
    End Sub
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        If dbcomproduce.Rows.Count = 0 Then Exit Sub
        ' Prints the component grid, and does nothing when it is empty.
        Imprimirtodos(2, True)
    End Sub
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        ' Starting a new order is ignored while an edit is still unsaved.
        If cmdsalvar.Enabled = True Then Exit Sub
        TabControl1.SelectTab(1)
        btnnew.PerformClick()
    End Sub
    Private Sub Tlinforme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlinforme.Click
        If dbhistoric.Rows.Count = 0 Then Exit Sub
        Imprimirtodos(4, False)
    End Sub
    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        If dbfinalpr.Rows.Count = 0 Then Exit Sub
        Imprimirtodos(3, True)
    End Sub
    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton11.Click
        If dbfinalpr.Rows.Count = 0 Then Exit Sub
        ' Exports dbfinalpr as tab-delimited text whichever filter is chosen. Any exception is
        ' swallowed without a message.
        Dim savedialog As New SaveFileDialog
        savedialog.Title = "Exportar Informe "
        savedialog.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If savedialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                If ExportarReporteS(Me.dbfinalpr, Me.Label24.Text, savedialog.FileName, lblprodprocc.Text, Chr(Keys.Tab), False) Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("Imposible Exportar", MsgBoxStyle.Exclamation, "No Encontrado")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub dbhistoric_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dbhistoric.MouseUp
        If dbhistoric.Rows.Count = 0 Then Exit Sub
        ' Stores the selected row for the report and enables its button. Mouse and key releases
        ' both do this.
        slrow1 = dbhistoric.CurrentRow.Index
        tlinforme.Enabled = True
    End Sub
    Private Sub dbhistoric_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dbhistoric.KeyUp
        If dbhistoric.Rows.Count = 0 Then Exit Sub
        slrow1 = dbhistoric.CurrentRow.Index
        tlinforme.Enabled = True
    End Sub
    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton12.Click
        ' Opens the help topic for productions.
        Showhelp1("producciones", "")
    End Sub
End Class
