Imports MySql.Data.MySqlClient

Partial Public Class Setup
    ''' <summary>
    ''' Shows the row of FIJOS in MyData on the screen, the inverse of the UPDATE that
    ''' Tlsave_Click writes. With okfind False every field is emptied and every option cleared.
    ''' </summary>
    Private Sub Mi_carga(ByVal okfind As Boolean)
        ' Fila stays Nothing when okfind is False or MyData has no rows, and every helper below
        ' then yields empty text or zero, which is how the screen gets cleared.
        Dim Fila As DataRow = Nothing
        If okfind AndAlso MyData.Rows.Count > 0 Then Fila = MyData.Rows(0)
        ' V turns both the missing row and a DBNull column into "", so the callers never handle
        ' Nothing.
        Dim V = Function(campo As String) As String
                    If Fila Is Nothing OrElse IsDBNull(Fila(campo)) Then Return ""
                    Return Fila(campo).ToString
                End Function
        ' C reads the leading number and clamps it to 0..2: "1" gives Checked, "5" gives
        ' Indeterminate, and "-1", "" or non-numeric text give Unchecked.
        Dim C = Function(campo As String) As CheckState
                    Return CType(Math.Min(Math.Max(CInt(Val(V(campo))), 0), 2), CheckState)
                End Function
        ' N clamps to the control's own Minimum and Maximum, so a stored value outside that range
        ' is pulled to the nearest limit rather than rejected. With no row it gets 0, raised to
        ' Minimum when Minimum is above 0.
        Dim N = Sub(control As NumericUpDown, campo As String)
                    control.Value = Math.Min(Math.Max(CDec(Val(V(campo))), control.Minimum), control.Maximum)
                End Sub

        TxtNameenpresa.Text = V("hempresaf")
        Dim Registro As String = V("hregistro")
        ' When the stored value starts with "%", that character is removed and the rest goes
        ' through DesEncriptarCadena; any other value is shown as stored.
        If Microsoft.VisualBasic.Left(Registro, 1) = "%" Then Registro = New Correo().DesEncriptarCadena(Registro.Remove(0, 1))
        TxtRifEmpresa.Text = Registro
        txtdireccione.Text = V("hdireccion")
        txttelefonoe.Text = V("htelefono")
        txtotrose.Text = V("hotros")
        TxtmensajeFacturayNotas.Text = V("hmensaje1")
        TxtmensajeFacturayNotas.Tag = TxtmensajeFacturayNotas.Text
        TxtMensajepresup.Text = V("hmensaje2")
        TxtmensajeGuiaDesp.Text = V("hamensaje3")
        TxtMensajeInAlldocsFiscales.Text = V("hmenfiscal1")
        TxtMensajeINAlldocs.Text = V("hmenfiscal2")
        chkexigevende.CheckState = C("hvende")
        chkimprimealfinal.CheckState = C("himprire")
        chkempty1.CheckState = C("hvacio1")
        chkfijarprecioporcaja.CheckState = C("hvacio2")
        txtdescuento.Text = V("hmasdesc")
        pboxlogo.Tag = V("himageruta")
        ' The old image is dropped first, so the box stays empty when no path is stored or the
        ' file no longer exists.
        pboxlogo.Image = Nothing
        If pboxlogo.Tag <> "" AndAlso My.Computer.FileSystem.FileExists(pboxlogo.Tag) Then pboxlogo.Image = Image.FromFile(pboxlogo.Tag)
        ' Val keeps only the leading number of the stored text, so "12abc" shows as 12 and empty
        ' or non-numeric text shows as 0.
        lblidcontribuye.Text = Val(V("htipocontribuye"))
        txtiva1.Text = Val(V("hiva1"))
        txtiva2.Text = Val(V("hiva2"))
        txtiva3.Text = Val(V("hiva3"))
        TxtUnidadTributaria.Text = Val(V("hiva4"))
        cmbmoneda.Text = V("hfmone1")
        txtmax1.Text = Val(V("hvmone2"))
        txtmax2.Text = Val(V("hvmone3"))
        chktiendavirtual.CheckState = C("hndecr")
        Nutotales.Text = V("hndect")
        lblcolorbanners.Text = Val(V("hcolormain"))
        ' hmil keeps the ten send options in the order 1-4, 7, 6, 5, 8-10.
        Dim Envia As String = Microsoft.VisualBasic.Left(V("hmil") & StrDup(10, "0"), 10)
        Dim Checks() As CheckBox = {chksend1, chksend2, chksend3, chksend4, chksend7, chksend6, chksend5, chksend8, chksend9, chksend10}
        For i As Integer = 0 To 9
            ' Each character gives one state capped at 2: "1" checks the box, "7" gives
            ' Indeterminate, and a non-digit reads as 0.
            Checks(i).CheckState = CType(Math.Min(Val(Mid(Envia, i + 1, 1)), 2), CheckState)
        Next
        chkpreciossiniva.CheckState = C("hinv1")
        chkrefeshow.CheckState = C("hinv2")
        chkmarcashow.CheckState = C("hinv3")
        chkimpuesto.CheckState = C("hinv4")
        chkduplicatecode.CheckState = C("hinv5")
        chkservicios.CheckState = C("hinv6")
        N(nblimitar, "hinv7")
        ' Mapped columns go through Val and CInt, so an empty or non-numeric value reaches the
        ' mapping function as 0.
        CmbCreditLimit.Text = DevLimitCreditSTR(CInt(Val(V("hinv8"))))
        chkmenos.CheckState = C("hinv9")
        chkpvp2.CheckState = C("hinv10")
        chkexigecliente.CheckState = C("hinv11")
        chkexigirseriales.CheckState = C("hinv12")
        chkventasbajocosto.CheckState = C("hinv13")
        CmbSucursales.Text = DevAfiliatedySucursalesSTR(CInt(Val(V("hinv14"))))
        chkenddays.CheckState = C("hinv15")
        chkcupones.CheckState = C("hinv16")
        N(nsobregiro1, "hinv17")
        chkconsigna.CheckState = C("hinv18")
        chkSiPvpOtra.CheckState = C("hinv19")
        chkbpaid.CheckState = C("hinv20")
        chkaplicarbloqueocompras.CheckState = C("hinv21")
        chkclavecompras.CheckState = C("hinv22")
        chklotesinsecuencia.CheckState = C("hinv23")
        chkkeyfctcredit.CheckState = C("hinv24")
        chktasacambioprod.CheckState = C("hinv25")
        ' DevPromoMonedalStr turns 1 into "Moneda A", 2 into "Moneda B" and any other number,
        ' including 0, into "Moneda Principal".
        cmbmonedal.Text = DevPromoMonedalStr(CInt(Val(V("hinv26"))))
        txtpromo2.Text = Val(V("hinv27"))
        ChkMultiDctos.CheckState = C("hinv28")
        ChkMenuTactil.CheckState = C("hinv29")
        ChKCuentasenDivisas.CheckState = C("hinv30")
        chkApartadosDivisas.CheckState = C("hinv31")
        chkexigirpiezasinproducts.CheckState = C("hinv32")
        chkAduanas.CheckState = C("hinv33")
        cmbfiliales.Text = DevAfiliatedySucursalesSTR(CInt(Val(V("hinv34"))))
        ChkCaptahuella.CheckState = C("hinv35")
        chkenviar.CheckState = C("hinter")
        chkenviainicio.CheckState = C("hinter2")
        chkenviafinal.CheckState = C("hinter3")
        cmbcontrasenaitems.Text = DevContrasenaDevItemSTR(CInt(Val(V("hse1"))))
        chkdescuentos.CheckState = C("hse2")
        chkExigeVendeItems.CheckState = C("hse3")
        chkpediracc.CheckState = C("hse4")
        chkparkingctrl.CheckState = C("hse5")
        chklockventped.CheckState = C("hse6")
        ChkSmsCheck.CheckState = C("hse7")
        chknte.CheckState = C("hse8")
        N(nmaxdocs, "hse9")
        chklicores.CheckState = C("hse10")
        chkCambioVuelto.CheckState = C("hback1")
        lblidcountry.Text = Val(V("hback2"))
        chkExigeRefPaysAll.CheckState = C("hback3")
        TxtCodeUniqEmpresa.Text = Val(V("hback4"))
        chkvpos.CheckState = C("hsilotes")
        TxtApKey.Text = V("hcountry")
        TxtGarantia.Text = V("hmonsim")
        txtmireten.Text = Val(V("hivareten"))
    End Sub

    ''' <summary>
    ''' Highest number that the documents of one kind already use ("pedido", "ajuste", "trasl",
    ''' "compras", "gastos"), so a counter is not set below it. "0" when there is none or the base
    ''' cannot be read.
    ''' </summary>
    Private Function VerificarEstabilidadCorre(ByVal Ntipo As String) As String
        Dim Consulta As String
        ' Each kind has one fixed query, and an unknown kind returns "0" before any connection is
        ' opened.
        Select Case Ntipo
            Case "pedido" : Consulta = "select max(jid) from listadopedidos"
            Case "ajuste" : Consulta = "select max(trasref) from trajustes"
            Case "trasl" : Consulta = "select max(ts_idorder) from trasladomain"
            Case "compras" : Consulta = "select max(buy_codigo) from lista_compras"
            Case "gastos" : Consulta = "select max(gref) from lista_gastos"
            Case Else : Return "0"
        End Select
        ' A failed connection returns "0" with no message, which the caller reads the same as
        ' having no documents.
        If Not Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return "0"
        Try
            ' MAX over an empty table yields NULL, which the check below turns into "0".
            Dim Maximo As Object = New MySqlCommand(Consulta, CoN).ExecuteScalar()
            ' The connection is closed before the result is inspected, and the Catch closes it as
            ' well.
            CN_Close(CoN)
            If IsDBNull(Maximo) OrElse Maximo Is Nothing Then Return "0"
            ' Val followed by ToString gives the number's own text, so "00125" becomes "125" and a
            ' value with no leading digits becomes "0".
            Return Val(Maximo.ToString).ToString
        Catch ex As Exception
            CN_Close(CoN)
            ' After the error is reported the result is still "0", so the caller's comparison for
            ' this kind does not block the save.
            Errores_locales(Err.Number, ex.Message, "Verificando correlativo de " & Ntipo)
            Return "0"
        End Try
    End Function
End Class
