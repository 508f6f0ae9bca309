' Looks up a scanned code in the productos table or, through a second function, the servicios
' table, and copies the first matching row into the form's labels, the price-tier variables
' IPrecio1 to IPrecio5, and the editable price box. Both lookups share the connection CoN and the
' shared MyCommand, MyAdapter and MyData. Each clears the display through LimpiarCtrls, converts
' cost and prices through exchange rates, then picks which tier appears in txtprecio. On a hit
' each stores the searched text in TxtSearch.Tag and enables Timer1. The connection is closed on
' both the success and the error path, and BringImage loads a picture named after the searched
' code.
Imports MySql.Data.MySqlClient
Partial Public Class AutoPagoPedido
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when a productos row has pcode equal to Bfind. It returns False when the
    ''' connection cannot be opened, when no row matches, or after an exception has been reported in
    ''' a message box. A miss shows no message here; it only leaves the cleared display and the
    ''' default picture.
    ''' </summary>
    Friend Function FindProductosCodInVentas(ByVal Bfind As String) As Boolean
        ' Exits before touching MyData or any control, so a failed connection leaves the screen as
        ' it was.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            FindProductosCodInVentas = False
            Exit Function
        End If
        ' A new table is needed because DataAdapter.Fill appends rows, and Rows(0) must belong to
        ' this search and not to an earlier one.
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim Trans As String = "pcode"

        Trans = "pcode"
        ' Only the column name is concatenated into the SQL text, and it is fixed here; the
        ' scanned value travels as the @bfind parameter.
        MyCommand.CommandText = "select * FROM productos where " & Trans & "=@bfind"
        ' MyCommand is shared with the other lookup, so any parameters left from an earlier call
        ' are removed before @bfind is added again.
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", Bfind)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim EstaCodigo As Boolean = False
            ' Clearing runs before the row count is checked, so a code that is not found still
            ' wipes the previous item and restores the scan prompt.
            LimpiarCtrls()
            If MyData.Rows.Count > 0 Then
                LblCode.Text = MyData.Rows(0).Item("pcode").ToString
                lblfind.Text = MyData.Rows(0).Item("pdescribe").ToString
                AvisarMensaje(lblfind.Text)
                lbldepartament.Text = MyData.Rows(0).Item("pdepartamento").ToString
                lbltipounidad.Text = MyData.Rows(0).Item("pmedida").ToString
                lblGarantia.Text = MyData.Rows(0).Item("pgarantia").ToString
                lblextrax.Text = MyData.Rows(0).Item("pextras").ToString
                lblsubdep.Text = MyData.Rows(0).Item("psublinea").ToString
                If IsContribuyente = True Then
                    LblIvaTipo.Text = DevTaxNameSTR(CInt(Val(MyData.Rows(0).Item("piva").ToString)))
                Else
                    LblIvaTipo.Text = DevTaxNameSTR(0)
                End If
                Dim Exist As String = "pexiste"
                ' Chooses the stock column from lblubica. Values 1 through 10 select pdeposito1 to
                ' pdeposito10, and anything else (blank, 0 or 11) keeps pexiste. For example,
                ' lblubica "3" gives Val 3 and reads column pdeposito3.
                If Val(lblubica.Text) > 0 And Val(lblubica.Text) < 11 Then Exist = "pdeposito" & Val(lblubica.Text)
                lblexiste.Text = My_Formati(CDbl(MyData.Rows(0).Item(Exist).ToString), CShort(DevFormatoUnidadINT(lbltipounidad.Text)), 0)
                lblseriales.Text = MyData.Rows(0).Item("pserialchk").ToString
                lblden.Text = Val(MyData.Rows(0).Item("pden").ToString)

                Dim Cpre2 As Double = 0
                Dim Cpre3 As Double = 0
                ' A maximum-price column that is not numeric leaves its value at 0 instead of
                ' failing the conversion.
                If IsNumeric(MyData.Rows(0).Item("pmaxp2").ToString) Then Cpre2 = CDbl(MyData.Rows(0).Item("pmaxp2").ToString)
                If IsNumeric(MyData.Rows(0).Item("pmaxp3").ToString) Then Cpre3 = CDbl(MyData.Rows(0).Item("pmaxp3").ToString)

                lblfind8.Text = Cpre2
                lblfind9.Text = Cpre3
                Dim Costo As Double = 0

                lblotracambia.Text = Val(MyData.Rows(0).Item("pmoneydif").ToString)
                '----costos
                Dim SeguTC As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(CInt(Val(lblotracambia.Text))))
                Dim Ctasa As Double = 0
                If IsNumeric(MyData.Rows(0).Item("ptasac").ToString) Then Ctasa = MyData.Rows(0).Item("ptasac").ToString
                If SiTasaCambioxprod = True And Ctasa > 0 Then SeguTC = Ctasa

                If IsNumeric(MyData.Rows(0).Item("pcosto").ToString) Then
                    Costo = CDbl(MyData.Rows(0).Item("pcosto").ToString)
                End If

                ' Cost goes through the same rate conversion as the sale prices, so lblcostos and
                ' the prices are in one currency.
                Costo = PriceInDifMoneyUPS(Costo, SeguTC)
                lblcostos.Text = Costo
                'precio real con moneda dif
                IPrecio1 = 0
                IPrecio2 = 0
                IPrecio3 = 0
                IPrecio4 = 0
                IPrecio5 = 0
                If IsNumeric(MyData.Rows(0).Item("pventa1").ToString) Then IPrecio1 = MyData.Rows(0).Item("pventa1").ToString
                If IsNumeric(MyData.Rows(0).Item("pventa2").ToString) Then IPrecio2 = MyData.Rows(0).Item("pventa2").ToString
                If IsNumeric(MyData.Rows(0).Item("pventa3").ToString) Then IPrecio3 = MyData.Rows(0).Item("pventa3").ToString
                If IsNumeric(MyData.Rows(0).Item("pventa4").ToString) Then IPrecio4 = MyData.Rows(0).Item("pventa4").ToString
                If IsNumeric(MyData.Rows(0).Item("pventa5").ToString) Then IPrecio5 = MyData.Rows(0).Item("pventa5").ToString
                IPrecio1 = PriceInDifMoneyUPS(IPrecio1, SeguTC)
                IPrecio2 = PriceInDifMoneyUPS(IPrecio2, SeguTC)
                IPrecio3 = PriceInDifMoneyUPS(IPrecio3, SeguTC)
                IPrecio4 = PriceInDifMoneyUPS(IPrecio4, SeguTC)
                IPrecio5 = PriceInDifMoneyUPS(IPrecio5, SeguTC)
                ' When a collection currency is set, every tier gets a second conversion with that
                ' currency's collection rate, applied after the first conversion with SeguTC.
                If MonedaAlgoritmo > 0 Then
                    Dim CDCobroDifer As Double = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(MonedaAlgoritmo))
                    IPrecio1 = PriceInDifMoneyDownS(IPrecio1, CDCobroDifer)
                    IPrecio2 = PriceInDifMoneyDownS(IPrecio2, CDCobroDifer)
                    IPrecio3 = PriceInDifMoneyDownS(IPrecio3, CDCobroDifer)
                    IPrecio4 = PriceInDifMoneyDownS(IPrecio4, CDCobroDifer)
                    IPrecio5 = PriceInDifMoneyDownS(IPrecio5, CDCobroDifer)
                End If
                ' Later rules overwrite earlier ones. Tier 1 is the default, and tier 2 replaces
                ' it if PredBs2 is on and tier 2 is above 0. The customer's limit in
                ' lblLimitarPrecio (1 to 4, only when LblIdCl is above 0) replaces that, and the
                ' pseudo-quantity rule below has the last word. For example, with PredBs2 on,
                ' limit 3 and no pseudo quantity, txtprecio shows tier 3. A limit of 5 matches no
                ' branch and keeps the earlier choice.
                txtprecio.Text = My_Formati(IPrecio1, DecTot, 1)
                If PredBs2 = True And IPrecio2 > 0 Then txtprecio.Text = My_Formati(IPrecio2, DecTot, 1)

                If Val(LblIdCl.Text) > 0 And Val(lblLimitarPrecio.Text) > 0 Then
                    If Val(lblLimitarPrecio.Text) = 1 Then
                        txtprecio.Text = My_Formati(IPrecio1, DecTot, 1)
                    ElseIf Val(lblLimitarPrecio.Text) = 2 Then
                        txtprecio.Text = My_Formati(IPrecio2, DecTot, 1)
                    ElseIf Val(lblLimitarPrecio.Text) = 3 Then
                        txtprecio.Text = My_Formati(IPrecio3, DecTot, 1)
                    ElseIf Val(lblLimitarPrecio.Text) = 4 Then
                        txtprecio.Text = My_Formati(IPrecio4, DecTot, 1)
                    End If
                End If
                If CantPseudo > 0 And PrecioiPseudo > 0 Then ' de aqui en mas me sirve para cambiar el precio en cuanto se ponga una cantidad
                    ' Any PrecioiPseudo other than 2, 3 or 4 falls to the Else branch, so a value
                    ' of 1 or 7 both show tier 1.
                    If PrecioiPseudo = 2 Then
                        txtprecio.Text = My_Formati(IPrecio2, DecTot, 1)
                    ElseIf PrecioiPseudo = 3 Then
                        txtprecio.Text = My_Formati(IPrecio3, DecTot, 1)
                    ElseIf PrecioiPseudo = 4 Then
                        txtprecio.Text = My_Formati(IPrecio4, DecTot, 1)
                    Else
                        txtprecio.Text = My_Formati(IPrecio1, DecTot, 1)
                    End If
                End If
                ' The final label re-parses txtprecio with CDbl, so every branch above must leave
                ' a number there; the currency text Mone is prefixed.
                lblPrecioFin.Text = Mone.ToString & " " & My_Formati(CDbl(txtprecio.Text), DecTot, 1)
                lblqtyempaque.Text = CDbl(MyData.Rows(0).Item("pempaque").ToString)
                lblutcode.Text = MyData.Rows(0).Item("pintercode").ToString
                cmbEmpaque.Text = lbltipounidad.Text
                ' A package size of 1 is stored as 0, so a single-unit pack reads the same as no
                ' package at all.
                If CDbl(lblqtyempaque.Text) = 1 Then lblqtyempaque.Text = 0
                If IsNumeric(MyData.Rows(0).Item("pdescuenta").ToString) Then
                    ' The discount is rounded through My_Formati to two decimals and converted
                    ' back to a number before it is shown; a non-numeric value shows 0.
                    Lbldcto_prod.Text = CDbl(My_Formati(CDbl(MyData.Rows(0).Item("pdescuenta").ToString), 2, 0))
                Else
                    Lbldcto_prod.Text = 0
                End If

                If IsNumeric(MyData.Rows(0).Item("pcomision").ToString) Then
                    lblcom_prod.Text = CDbl(My_Formati(CDbl(MyData.Rows(0).Item("pcomision").ToString), 2, 0))
                Else
                    lblcom_prod.Text = 0
                End If

                lbllote.Text = Val(MyData.Rows(0).Item("ploteis").ToString)
                lbltallas.Text = Val(MyData.Rows(0).Item("ptallais").ToString)
                lblcolores.Text = Val(MyData.Rows(0).Item("pcoloris").ToString)
                ' The chosen lot, size and color are reset for the new item, while lbllote,
                ' lbltallas and lblcolores above carry the product's flags for those features.
                lblnlote.Text = ""
                lblfechalote.Text = ""
                lbllatalla.Text = "0"
                lblelcolor.Text = "0"
                Dim Litros As Double = 0
                If IsNumeric(MyData.Rows(0).Item("plitros").ToString) Then
                    Litros = CDbl(MyData.Rows(0).Item("plitros").ToString)
                End If
                lbllitros.Text = Litros
                lblgrados.Text = Val(MyData.Rows(0).Item("pgrados").ToString)
                lblespecie.Text = MyData.Rows(0).Item("pespecie").ToString
                LblLock.Text = Val(MyData.Rows(0).Item("plock").ToString)
                ' A lock value of exactly 1 paints the description red; LimpiarCtrls returns it to
                ' transparent for the next item.
                If Val(LblLock.Text) = 1 Then
                    lblfind.BackColor = Color.Red
                End If
                LblvendeSinEx.Text = Val(MyData.Rows(0).Item("pwneg").ToString)

                ' Records the text that produced this hit in the search box's Tag before Timer1
                ' starts.
                TxtSearch.Tag = TxtSearch.Text
                Timer1.Enabled = True
                EstaCodigo = True
            End If

            ' The connection is closed before the picture is loaded, because BringImage does not
            ' use the database. The picture is named by the searched text Bfind, not by the pcode
            ' read back.
            CN_Close(CoN)
            BringImage(Bfind)

            Return EstaCodigo
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox("Error en servicio o producto " & ex.Message, MsgBoxStyle.Exclamation, "Error en proceso")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Shows Data\&lt;code&gt;.jpg under the company folder through ReturnImage, or otherwise the
    ''' ERRORIMAGEL.jpg placeholder from Errores. When neither file exists, or loading throws, the
    ''' box stays empty. The old image is disposed first so its resources are released before the
    ''' reference is dropped.
    ''' </summary>
    Sub BringImage(ByVal bfind As String)
        If pbImage1.Image IsNot Nothing Then pbImage1.Image.Dispose()
        pbImage1.Image = Nothing
        Try
            If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Data\" & bfind & ".jpg") Then
                pbImage1.Image = ReturnImage(bfind, RutaMain.ToString & EmpFolder & "Data\", ".jpg")
            ElseIf My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Errores\" & "ERRORIMAGEL.jpg") Then
                ' Image.FromFile keeps the file open until the image is disposed, which is why the
                ' dispose at the start of this method and in LimpiarCtrls matters before the next
                ' load.
                pbImage1.Image = Image.FromFile(RutaMain.ToString & EmpFolder & "Errores\" & "ERRORIMAGEL.jpg")
            End If
        Catch ex As Exception
            pbImage1.Image = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same steps as the product lookup against servicios and its s-prefixed columns.
    ''' Stock and the two maximum prices are fixed at 0, only four tiers are read, and there is no
    ''' deposit choice or pseudo-quantity override. A miss clears the search and quantity boxes,
    ''' warns that the code is not registered, and returns focus to the search box.
    ''' </summary>
    Friend Function BuscaPorinServicios(ByVal bfind As String) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            BuscaPorinServicios = False
            Exit Function
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * FROM servicios where scode=@bfind "
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", bfind)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim EstaCodigo As Boolean = False
            If MyData.Rows.Count > 0 Then
                LimpiarCtrls()
                LblCode.Text = MyData.Rows(0).Item("scode").ToString
                lblfind.Text = MyData.Rows(0).Item("sdescribe").ToString
                AvisarMensaje(lblfind.Text)
                lbldepartament.Text = MyData.Rows(0).Item("sdepartamento").ToString
                lbltipounidad.Text = MyData.Rows(0).Item("smedida").ToString
                lblGarantia.Text = MyData.Rows(0).Item("sgarantia").ToString
                lblextrax.Text = MyData.Rows(0).Item("sextras").ToString
                If IsContribuyente = True Then
                    LblIvaTipo.Text = DevTaxNameSTR(CInt(Val(MyData.Rows(0).Item("siva").ToString)))
                Else
                    LblIvaTipo.Text = DevTaxNameSTR(0)
                End If
                ' Services carry no stock or maximum prices, so these labels get 0 and later
                ' numeric reads of them give 0.
                lblfind8.Text = 0
                lblfind9.Text = 0
                lblexiste.Text = 0
                lblotracambia.Text = Val(MyData.Rows(0).Item("smoneydif").ToString)
                Dim Costo As Double = 0
                If IsNumeric(MyData.Rows(0).Item("scosto").ToString) Then
                    Costo = CDbl(MyData.Rows(0).Item("scosto").ToString)
                End If
                Dim SeguTC As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(CInt(Val(lblotracambia.Text))))
                Dim Ctasa As Double = 0
                If IsNumeric(MyData.Rows(0).Item("stasac").ToString) Then Ctasa = MyData.Rows(0).Item("stasac").ToString
                ' The per-item rate rule is the same as for products: stasac replaces the currency
                ' rate only when per-product rates are enabled and stasac is above 0.
                If SiTasaCambioxprod = True And Ctasa > 0 Then SeguTC = Ctasa
                lblcostos.Text = PriceInDifMoneyUPS(Costo, SeguTC)
                'precio real con moneda dif
                IPrecio1 = 0
                IPrecio2 = 0
                IPrecio3 = 0
                IPrecio4 = 0
                IPrecio5 = 0
                If IsNumeric(MyData.Rows(0).Item("sventa1").ToString) Then IPrecio1 = MyData.Rows(0).Item("sventa1").ToString
                If IsNumeric(MyData.Rows(0).Item("sventa2").ToString) Then IPrecio2 = MyData.Rows(0).Item("sventa2").ToString
                If IsNumeric(MyData.Rows(0).Item("sventa3").ToString) Then IPrecio3 = MyData.Rows(0).Item("sventa3").ToString
                If IsNumeric(MyData.Rows(0).Item("sventa4").ToString) Then IPrecio4 = MyData.Rows(0).Item("sventa4").ToString
                IPrecio1 = PriceInDifMoneyUPS(IPrecio1, SeguTC)
                IPrecio2 = PriceInDifMoneyUPS(IPrecio2, SeguTC)
                IPrecio3 = PriceInDifMoneyUPS(IPrecio3, SeguTC)
                IPrecio4 = PriceInDifMoneyUPS(IPrecio4, SeguTC)
                If MonedaAlgoritmo > 0 Then
                    Dim CDCobroDifer As Double = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(MonedaAlgoritmo))
                    IPrecio1 = PriceInDifMoneyDownS(IPrecio1, CDCobroDifer)
                    IPrecio2 = PriceInDifMoneyDownS(IPrecio2, CDCobroDifer)
                    IPrecio3 = PriceInDifMoneyDownS(IPrecio3, CDCobroDifer)
                    IPrecio4 = PriceInDifMoneyDownS(IPrecio4, CDCobroDifer)
                End If
                txtprecio.Text = My_Formati(IPrecio1, DecTot, 1)
                If PredBs2 = True And IPrecio2 > 0 Then txtprecio.Text = CStr(IPrecio2)

                ' Customer limits 1 to 4 override the default tier exactly as for products; other
                ' values keep the earlier choice.
                If Val(LblIdCl.Text) > 0 And Val(lblLimitarPrecio.Text) > 0 Then
                    If Val(lblLimitarPrecio.Text) = 1 Then
                        txtprecio.Text = My_Formati(IPrecio1, DecTot, 1)
                    ElseIf Val(lblLimitarPrecio.Text) = 2 Then
                        txtprecio.Text = My_Formati(IPrecio2, DecTot, 1)
                    ElseIf Val(lblLimitarPrecio.Text) = 3 Then
                        txtprecio.Text = My_Formati(IPrecio3, DecTot, 1)
                    ElseIf Val(lblLimitarPrecio.Text) = 4 Then
                        txtprecio.Text = My_Formati(IPrecio4, DecTot, 1)
                    End If
                End If

                lblPrecioFin.Text = Mone.ToString & " " & My_Formati(CDbl(txtprecio.Text), DecTot, 1)
                If IsNumeric(MyData.Rows(0).Item("sdescuenta").ToString) Then
                    Lbldcto_prod.Text = My_Formati(CDbl(MyData.Rows(0).Item("sdescuenta").ToString), 2, 0)
                Else
                    Lbldcto_prod.Text = 0
                    lblseriales.Text = 0
                End If

                If IsNumeric(MyData.Rows(0).Item("scomision").ToString) Then
                    lblcom_prod.Text = My_Formati(CDbl(MyData.Rows(0).Item("scomision").ToString), 2, 0)
                Else
                    lblcom_prod.Text = 0
                End If

                TxtSearch.Tag = TxtSearch.Text
                Timer1.Enabled = True
                EstaCodigo = True
            Else
                ' Clears the display and the entry boxes before the warning, so the operator
                ' rescans into an empty field.
                LimpiarCtrls()
                TxtSearch.Text = ""
                txtcant.Text = ""
                MsgBox("¡Codigo No Registrado!", MsgBoxStyle.Exclamation, "Codigo Incorrecto")
                TxtSearch.Focus()
                EstaCodigo = False
            End If

            ' Runs on both hit and miss; on a miss there is normally no Data file, and the
            ' placeholder picture appears.
            BringImage(bfind)

            CN_Close(CoN)
            Return EstaCodigo
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox("Error en servicio o producto " & ex.Message, MsgBoxStyle.Exclamation, "Error en proceso")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the form to its waiting state. Text labels become empty and numeric labels become 0,
    ''' so later Val or CDbl reads of them give 0. It also resets tiers 1 to 4, stops Timer1,
    ''' restores the description colors and releases the current picture.
    ''' </summary>
    Sub LimpiarCtrls()
        lblfind.Text = ""
        LblCode.Text = "" 'cod interno algoritmo
        ' Restores the scanner prompt, which the lookups replace with the item's description when
        ' a row is found.
        AvisarMensaje("Coloque el Producto en el Lector de Códigos de Barra")
        lblPrecioFin.Text = ""
        lbldepartament.Text = ""
        lbltipounidad.Text = ""
        lblGarantia.Text = ""
        lblextrax.Text = ""
        lblsubdep.Text = ""
        LblIvaTipo.Text = ""
        lblexiste.Text = ""
        lblextrax.Text = ""
        lblcostos.Text = 0
        lblfind8.Text = 0
        lblfind9.Text = 0
        lblseriales.Text = 0
        lblden.Text = ""
        txtprecio.Text = ""
        cmbEmpaque.Text = "N/A"
        lblqtyempaque.Text = 0
        Timer1.Enabled = False
        lblfind.ForeColor = Color.Black
        lblotracambia.Text = 0
        IPrecio1 = 0
        IPrecio2 = 0
        IPrecio3 = 0
        IPrecio4 = 0
        LblLock.Text = 0
        lblfind.BackColor = Color.Transparent
        Lbldcto_prod.Text = 0
        lblcom_prod.Text = 0
        lbllote.Text = 0
        lbltallas.Text = 0
        lblcolores.Text = 0
        lblnlote.Text = ""
        lblnlote.Tag = ""
        lblfechalote.Text = ""
        lbllatalla.Text = "0"
        lblelcolor.Text = "0"
        lbllitros.Text = 0
        lblgrados.Text = 0
        lblespecie.Text = ""
        LblvendeSinEx.Text = 0
        lblutcode.Text = ""
        ' Disposed before the reference is cleared so the file opened by the last picture load is
        ' released.
        If pbImage1.Image IsNot Nothing Then pbImage1.Image.Dispose()
        pbImage1.Image = Nothing
    End Sub
End Class
