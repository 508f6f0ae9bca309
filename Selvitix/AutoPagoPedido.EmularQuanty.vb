' Processes a code typed or scanned into TxtSearch on the order form and, when it resolves to an
' item, adds that item. EjecutarTxtSearckProcess decides how to read the code: as a service, as a
' scale weight label handled by ActuaLaBalanza, as a ticket opening ticketinf, or as a product.
' EmularQuanty then validates the price, currency, package size, margin, quantity format, lock and
' duplicates. It commits stock through Pro and calls AddItem, splitting the quantity by lot when
' lots are automatic. The methods share state through form labels such as LblCode, lblfind,
' lbltipounidad and lblqtyempaque, and through CantPseudo, which FindPseudoCodInVentas sets and
' EmularQuanty consumes.
Imports System.Drawing.Color
Imports System.Drawing.Printing

Partial Public Class AutoPagoPedido
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Entry point for the search text. When nopulse is True, a completed lookup that needs no
    ''' hand-entered quantity goes straight to ProMaked.
    ''' </summary>
    Sub EjecutarTxtSearckProcess(ByVal nopulse As Boolean)
        Dim Dejo As Boolean = False
        ' A non-numeric or zero quantity falls back to 1 so later CDbl calls on txtcant succeed,
        ' e.g. "abc" or "0" both become "1".
        If IsNumeric(Me.txtcant.Text) = False Then Me.txtcant.Text = 1
        If CDbl(Me.txtcant.Text) = 0 Then Me.txtcant.Text = 1
        ' Any row in DbPagos means payment has started, so the routine stops before any lookup.
        If DbPagos.RowCount > 0 Then MsgBox("No Puede Incluir mas Items la Cuenta ya fue procesada", MsgBoxStyle.Exclamation, "Cuenta Totalmente Pagada") : Exit Sub
        ' If a lookup succeeds but leaves LblCode empty, processing stops. When lblDefineQty reads
        ' "Definir Cantidad", quantity entry is unlocked through BloqAddQty instead of adding at
        ' once; otherwise Dejo marks the item ready.
        If lbltipe1.Text = "Servicios" Then
            If Me.BuscaPorinServicios(Me.TxtSearch.Text) Then
                If LblCode.Text = "" Then Exit Sub
                If lblDefineQty.Text = "Definir Cantidad" Then
                    Me.BloqAddQty(True)
                Else
                    Dejo = True
                End If
            Else
                Exit Sub
            End If
        Else
            'si es del computador de balanza
            If ComoBuscoAqui = 1 Then
                If Len(Me.TxtSearch.Text) < 12 Then MsgBox("El Código de Etiqueta Especificada debe tener 13 digitos", MsgBoxStyle.Exclamation, "Lectura Inválida") : Exit Sub
                ActuaLaBalanza()
                Exit Sub
            ElseIf ComoBuscoAqui = 2 Then
                If Len(Me.TxtSearch.Text) < 12 Then MsgBox("El Código de Ticket Especificado debe tener 13 digitos", MsgBoxStyle.Exclamation, "Lectura Inválida") : Exit Sub
                ticketinf.ShowDialog() : Exit Sub
            End If
            ' With both flags set, a code longer than 12 characters whose first two characters
            ' equal HValorcheckBalC is read as a weight label. For example, with HValorcheckBalC =
            ' 20, "2012345012500" goes to ActuaLaBalanza.
            If hCodiBool And HcheckBalC Then
                If Len(Me.TxtSearch.Text) > 12 Then
                    Dim hini As String = Microsoft.VisualBasic.Left(Me.TxtSearch.Text, 2)
                    If IsNumeric(hini) Then
                        If Microsoft.VisualBasic.Val(hini) = HValorcheckBalC Then
                            'this is the bal o no
                            ActuaLaBalanza()
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' This check runs after the weight-label prefix, so if both prefix values match, the
            ' weight path wins.
            If Hbaldesglose And HcheckBalB Then
                If Len(Me.TxtSearch.Text) > 12 Then
                    Dim hini As String = Microsoft.VisualBasic.Left(Me.TxtSearch.Text, 2)
                    If IsNumeric(hini) Then
                        If Microsoft.VisualBasic.Val(hini) = HValorcheckBalB Then
                            ticketinf.ShowDialog() : Exit Sub
                        End If
                    End If
                End If
            End If
            If Me.BuscaPorProductos(Me.TxtSearch.Text) Then
                If LblCode.Text = "" Then Exit Sub
                If lblDefineQty.Text = "Definir Cantidad" Then
                    Me.BloqAddQty(True)
                Else
                    Dejo = True
                End If
            Else
                Exit Sub
            End If
        End If

        ' Dejo is True only when a lookup succeeded without manual quantity entry; even then the
        ' item is added only if nopulse is True.
        If Dejo Then
            If nopulse Then Me.ProMaked()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Mid takes a start and a length, so CodiHasta and PesoHasta act as lengths counted from
    ''' codiDesde and PesoDesde, not as end positions.
    ''' </summary>
    Private Sub ActuaLaBalanza()
        Dim LParamProdID As String = Mid(Me.TxtSearch.Text, codiDesde, CodiHasta)
        Dim LParamProdPeso As String = Mid(Me.TxtSearch.Text, PesoDesde, PesoHasta)
        ' The last three digits of the weight field become decimals, so "01250" turns into
        ' "01,250" where the decimal separator is a comma. A field shorter than three characters
        ' is ignored.
        If Len(LParamProdPeso) < 3 Then Exit Sub
        LParamProdPeso = Microsoft.VisualBasic.Left(LParamProdPeso, Microsoft.VisualBasic.Val(LParamProdPeso.Length) - 3) + System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator + Microsoft.VisualBasic.Right(LParamProdPeso, 3)

        ' The separator inserted is the current culture's decimal separator, so the weight
        ' parses as a decimal value on any culture.
        If IsNumeric(LParamProdPeso) = False Then
            Exit Sub
        End If

        ' The search text is replaced by the bare product code, so the lookup and EmularQuanty,
        ' which needs a non-empty TxtSearch, see only the code.
        Me.TxtSearch.Text = LParamProdID

        Me.BuscaPorProductos(Me.TxtSearch.Text)
        ' Only KG products take the label weight; txtcant is locked and the item is added at once.
        ' For other unit types the product is looked up but nothing is added.
        If lbltipounidad.Text = "KG" Then
            Me.txtcant.Text = CDbl(LParamProdPeso)
            Me.txtcant.Enabled = False
            Me.EmularQuanty()
        End If
    End Sub

    ''' <summary>
    ''' A scale counts as configured unless BalTipo is empty or "No Definida". With a scale and a KG
    ''' unit, a live reading must succeed before adding; otherwise the current txtcant is used.
    ''' </summary>
    Friend Sub ProMaked()
        Dim CompUsaBala As Boolean = True
        If BalTipo.ToString = "" Or BalTipo.ToString = "No Definida" Then CompUsaBala = False
        If CompUsaBala = True And lbltipounidad.Text = "KG" Then
            If DeBalanza() Then Me.EmularQuanty()
            Exit Sub
        Else
            Me.EmularQuanty()
        End If
    End Sub
    ''' <summary>
    ''' Shows status text in lblExplica and enables Timer2. It is used for scale errors and for
    ''' pseudo-product descriptions.
    ''' </summary>
    Public Sub AvisarMensaje(ByVal nexplic As String)
        Me.Timer2.Enabled = True
        Me.lblExplica.Text = nexplic
    End Sub
    ''' <summary>
    ''' The scale reply "X" means a communication error, "" a timeout and "XI" an unlevelled or
    ''' negative reading. Any other non-numeric reply is treated like "XI".
    ''' </summary>
    Private Function DeBalanza() As Boolean
        Dim Bal As New Balanzas_all
        Dim peso As String = Bal.PesoOnly_BalanzaNumber
        If peso = "X" Then
            Me.AvisarMensaje("¡Error en la comunicación con la Balanza!")
            Return False
        ElseIf peso = "" Then
            Me.AvisarMensaje("Tiempo de respuesta agotado para la solicitud." & vbNewLine & "Verificar que la balanza este encendida." & vbNewLine & "Verificar la conexión Balanza-PC.")
            Return False
        ElseIf peso = "XI" Then
            Me.AvisarMensaje("¡Balanza Desnivelada o con Peso Inferior a Cero!")
            Return False
        Else
            If IsNumeric(peso) Then
                ' A numeric reading passes through Reemplazardecimales into txtcant. A zero weight
                ' then returns False with txtcant already overwritten.
                Me.txtcant.Text = Reemplazardecimales(peso)
                If CDbl(Me.txtcant.Text) = 0 Then Me.AvisarMensaje("¡No hay Peso en la balanza!") : Return False
                Return True
            Else
                Me.AvisarMensaje("¡Balanza Desnivelada o con Peso Inferior a Cero!")
                Return False
            End If
        End If
    End Function

    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick

    End Sub

    ''' <summary>
    ''' Looks up an alias code in pseudoprod by pcodeasoc, using only the first matching row. An
    ''' empty code or a failed connection returns False without querying. A match sets LblCode to
    ''' the main code, shows its description and stores the unit price and the CantPseudo
    ''' multiplier.
    ''' </summary>
    Friend Function FindPseudoCodInVentas(ByVal Bfind As String) As Boolean
        If Bfind = "" Then
            Return False
        End If
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from pseudoprod where pcodeasoc=@pcodeasoc"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@pcodeasoc", Bfind)
        MyAdapter.SelectCommand = MyCommand

        Try

            MyAdapter.Fill(MyData)
            Dim Resul As Boolean = False
            If MyData.Rows.Count > 0 Then
                Me.LblCode.Text = MyData.Rows(0).Item("pcodemain").ToString
                Me.lblfind.Text = MyData.Rows(0).Item("pdescribeextra").ToString
                Me.PrecioiPseudo = CShort(Val(MyData.Rows(0).Item("priceunit").ToString))
                Me.CantPseudo = MyData.Rows(0).Item("pqtyby").ToString
                Me.AvisarMensaje(Me.lblfind.Text)
                Resul = True
            End If
            ' The connection is closed on both the success and exception paths, and any exception
            ' returns False.
            CN_Close(CoN)
            Return Resul
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns True only when an item line was added. It needs non-empty lblfind, TxtSearch and
    ''' LblCode and a numeric txtcant.
    ''' </summary>
    Private Function EmularQuanty() As Boolean
        If lblfind.Text = "" Then Return False
        If TxtSearch.Text = "" Then Return False
        If LblCode.Text = "" Then Return False
        If IsNumeric(txtcant.Text) = False Then Return False
        ' The demo limit applies only when Ltrue is False and LdemoX is not 2; it then refuses
        ' further items once db1 has more than 2 rows.
        If Ltrue = False And LdemoX <> 2 Then
            If db1.RowCount > 2 Then
                MsgBox("¡No puede incluir mas de 2 Items en la Versión DEMOSTRATIVA!", MsgBoxStyle.Exclamation, "Versión Demostrativa")
                Return False
            End If
        End If

        Dim PrecioReal As Double
        Dim PrecioTotal As Double
        PrecioTotal = 0
        ' A non-numeric txtprecio leaves PrecioTotal at 0, which the next check rejects.
        If IsNumeric(Me.txtprecio.Text) Then PrecioTotal = Me.txtprecio.Text
        If PrecioTotal <= 0 Then
            MsgBox("¡El Precio de venta es Incorrecto!", MsgBoxStyle.Exclamation, "Precio Igual o menor que Cero (0)")
            Return False
        End If

        Dim TFactorDiva As Double

        ' A positive MonedaAlgoritmo converts the price using that currency's exchange factor;
        ' zero or less keeps the typed price.
        If MonedaAlgoritmo > 0 Then
            TFactorDiva = ModMain.DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(MonedaAlgoritmo))
            PrecioReal = ModMain.PriceInDifMoneyUPS(PrecioTotal, TFactorDiva)
        Else
            PrecioReal = PrecioTotal
        End If

        ' Quantity 2 with CantPseudo 6 becomes 12.
        txtcant.Text = CDbl(Me.txtcant.Text) * Me.CantPseudo
        ' The multiplier is applied only once to the shown quantity.
        Me.CantPseudo = 1

        If IsNumeric(Me.txtcant.Text) = False Then
            MsgBox("¡Cantidad Unidades Incorrecta!", MsgBoxStyle.Exclamation, "Cantidad Incorrecto")
            Return False
        End If
        If CDbl(Me.txtcant.Text) <= 0 Then
            MsgBox("¡Cantidad Incorrecta!", MsgBoxStyle.Exclamation, "Cantidad Igual a Cero")
            Return False
        End If
        Dim uuu As Double = 1
        Dim PrecFinal As Double = PrecioReal
        ' When the package size exceeds 1 and the chosen presentation differs from the base unit,
        ' uuu holds the package size. The per-unit price is divided by it; e.g. 120 with
        ' lblqtyempaque 12 gives 10. Stock calls below use txtcant × uuu.
        If IsNumeric(Me.lblqtyempaque.Text) = False Then Me.lblqtyempaque.Text = "1"

        If CDbl(Me.lblqtyempaque.Text) > 1 Then
            If Me.cmbEmpaque.Text <> Me.lbltipounidad.Text Then
                uuu = CDbl(Me.lblqtyempaque.Text)
                PrecFinal = PrecioReal / uuu
            End If
        End If

        ' The per-unit price is compared with lblcostos unless ventasEnPerdida allows selling at a
        ' loss.
        If ventasEnPerdida = False And PrecFinal < CDbl(Me.lblcostos.Text) Then
            MsgBox("¡No hay margen de ganancia con este Precio!", MsgBoxStyle.Exclamation, "Precio Incorrecto")
            Return False
        End If

        ' The base unit, DevUniMedidaStr(0), rounds to whole numbers. Other units keep
        ' DevFormatoUnidadINT decimals, e.g. 3 gives format "0.000", so 1.23456 becomes "1.235".
        If lbltipounidad.Text = DevUniMedidaStr(0) Then
            txtcant.Text = Format(CDbl(Me.txtcant.Text), "0")
        Else
            Dim envio As String = "0." & StrDup(DevFormatoUnidadINT(lbltipounidad.Text), "0")
            txtcant.Text = Format(CDbl(Me.txtcant.Text), envio)
        End If


        ' A locked product clears the form and returns focus to the search box.
        If Microsoft.VisualBasic.Val(Me.LblLock.Text) = 1 Then
            MsgBox("¡El producto esta Bloqueado para la Venta!", MsgBoxStyle.Exclamation, "Producto Bloqueado")
            LimpiarCtrls()
            Me.TxtSearch.Clear()
            Me.TxtSearch.Focus()
            Return False
        End If

        ' With NoCodeRepite set, a False result from ComprobarCodigo rejects the code as already
        ' present in the order.
        If NoCodeRepite Then
            If ComprobarCodigo(Me.LblCode.Text, Val(Me.lblden.Text)) = False Then
                MsgBox("¡Ya existe este Código (" & Me.LblCode.Text & ") en el Pedido!", MsgBoxStyle.Exclamation, "No permite productos repetidos")
                Return False
            End If
        End If

        ' Services skip the raw-material check and all stock commitment.
        If lbltipe1.Text = "Servicios" Then
            AddItem(CDbl(Me.txtcant.Text))

            Return True
        End If

        ' lblden 2 marks raw material, which cannot be sold. A value of 1 commits through
        ' Set_Combos_Compromete; any other value commits through Set_ComprometeProducts.
        If Val(Me.lblden.Text) = 2 Then
            MsgBox("¡Este producto no se puede Vender por ser Materia Prima!", MsgBoxStyle.Exclamation, "Materia Prima")
            Me.TxtSearch.Focus()
            Return False
        End If

        Dim Compromiso As Integer
        Dim hubica As Integer = Val(Me.lblubica.Text)
        If Val(Me.lblden.Text) = 1 Then
            Compromiso = Pro.Set_Combos_Compromete(Me.LblCode.Text, CDbl(Me.txtcant.Text) * uuu, hubica, Val(Me.LblvendeSinEx.Text))
        Else

            ' For automatic lots sold by package, availability in that presentation is checked
            ' before stock is committed.
            If (uuu > 1 And Val(Me.lbllote.Text) = 1) And LotesInSeccExpired Then
                If CheckSeudoLoteXEmpaque(Me.LblCode.Text, CDbl(Me.txtcant.Text), uuu, Val(Me.lblotracambia.Text), hubica) = False Then
                    MsgBox("¡Este producto por " & Me.cmbEmpaque.Text & " no tiene suficiente existencia en esa presentación en lotes disponibles!", MsgBoxStyle.Exclamation, "Producto de venta por lote")
                    Me.TxtSearch.Focus()
                    Return False
                End If
            End If


            Compromiso = Pro.Set_ComprometeProducts(Me.LblCode.Text, CDbl(Me.txtcant.Text) * uuu, hubica, Val(Me.LblvendeSinEx.Text))
        End If

        ' Result 1 means committed; 2, 3 and 4 show specific messages. Any other value returns
        ' False silently.
        If Compromiso = 1 Then
            Dim NoAddItemAqui As Boolean = True


            ' In automatic mode the lot list is read from lblnlote.Tag after SeudoLotesXAll:
            ' records are split on "|~|" and fields on "|", with the lot number at 0, the date at
            ' 1 and the quantity at 3. Each lot gets its own stock removal and AddItem line.
            If Val(Me.lbllote.Text) = 1 Then
                If LotesInSeccExpired Then
                    Try
                        ModMain.SeudoLotesXAll(Me.LblCode.Text, CDbl(Me.txtcant.Text), uuu, Val(Me.lblotracambia.Text), hubica)

                        If Me.lblnlote.Tag <> "" Then
                            Dim Lotes() As String = Split(Me.lblnlote.Tag, "|~|")
                            Dim L As Integer = 0
                            Dim UnoLote() As String
                            Dim NoLote As String
                            Dim FecLote As String
                            Dim CantNumeric As Double = 0
                            Dim CantNumeric2 As Double = 0
                            For L = 0 To UBound(Lotes)
                                If Lotes(L) <> "" Then
                                    UnoLote = Split(Lotes(L), "|")
                                    If UnoLote(0) <> "" Then
                                        NoLote = UnoLote(0)
                                        FecLote = UnoLote(1)
                                        If IsNumeric(UnoLote(3)) = False Then UnoLote(3) = 0
                                        Dim numerito As Double = CDbl(UnoLote(3))
                                        Pro.SET_Remover_lote(Me.LblCode.Text, NoLote, numerito * uuu, hubica)
                                        Me.lblnlote.Text = NoLote
                                        Me.lblfechalote.Text = FecLote
                                        CantNumeric2 += numerito
                                        NoClear = True
                                        ' NoClear stays True until the running lot sum equals
                                        ' txtcant; for example, lots of 3 and 2 for quantity 5
                                        ' give True, then False.
                                        If CantNumeric2 = CDbl(Me.txtcant.Text) Then NoClear = False
                                        AddItem(numerito)
                                        NoAddItemAqui = False
                                    End If
                                End If
                            Next
                        End If


                    Catch ex As Exception
                        ' If the failure happens before any lot line is added, NoAddItemAqui stays
                        ' True and the full quantity is added below as one line.
                        MsgBox("Error en pseudo lote")
                    End Try
                Else 'aqui si no es por Automatico
                    ' In manual lot mode, the shown lot is reduced only when both its number and
                    ' its date are filled.
                    If Me.lblnlote.Text <> "" And Me.lblfechalote.Text <> "" Then
                        Pro.SET_Remover_lote(Me.LblCode.Text, Me.lblnlote.Text, CDbl(Me.txtcant.Text) * uuu, hubica)
                    End If
                End If
            End If

            ' Size and color stock is removed when either value is positive, using the quantity in
            ' base units.
            If Microsoft.VisualBasic.Val(Me.lbllatalla.Text) > 0 Or Microsoft.VisualBasic.Val(Me.lblelcolor.Text) > 0 Then
                Pro.SET_Remove_TallaColor(Me.LblCode.Text, CInt(Microsoft.VisualBasic.Val(Me.lbllatalla.Text)), CInt(Microsoft.VisualBasic.Val(Me.lblelcolor.Text)), CDbl(Me.txtcant.Text) * uuu, hubica)
            End If

            ' A single line for the whole quantity is added unless lot lines were already added.
            If NoAddItemAqui Then
                AddItem(CDbl(Me.txtcant.Text))
            End If

            Return True
        ElseIf Compromiso = 2 Then
            MsgBox("¡No hay existencia suficiente para cubrir esta cantidad!", MsgBoxStyle.Exclamation, "Existencia insuficiente")
            Return False
        ElseIf Compromiso = 3 Then
            MsgBox("¡Imposible realizar esta operación!", MsgBoxStyle.Exclamation, "Error de Datos")
            Return False
        ElseIf Compromiso = 4 Then
            MsgBox("¡No hay suficiente existencia en alguno de los productos del compuesto!", MsgBoxStyle.Exclamation, "Existencia insuficiente en compuesto")
            Return False
        End If

        Return False

    End Function

End Class
