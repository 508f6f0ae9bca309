' Manages the document panel of the purchase form: it filters keystrokes, locks or unlocks the
' header fields, reacts to the scope, condition and document-type combos, saves the linked order
' or reception, and runs the base-adjustment panel. Pressing Enter in the order number loads
' either a prior reception or a purchase order, depending on cmbprotocolo, and clears the order
' data if loading fails. The base adjustment starts in tlbaseajuste_Click. It copies the current
' per-rate bases into the txtfix boxes and zeroes the general discounts. Ajustarfixes then turns
' each gap between the original and the typed base into a general discount, and Button1 closes the
' panel and recalculates. Most combo and fix-box change handlers return early unless their control
' has focus, so values set by code do not trigger recalculation.
Imports System.Data
Imports MySql.Data.MySqlClient
Imports System.Drawing.Drawing2D
Imports Selvitix.clases.Documentos.IngresoCompra
Imports Selvitix.clases.Documentos.Producto
Imports Selvitix.clases.GastosYservicios.ImporIntracome

Imports PrtFiscal_DevPrSeInst
Imports merchant
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Partial Public Class compraspro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only digits, backspace and Enter get through. Any other key is blanked before the Enter
    ''' check below.
    ''' </summary>
    Private Sub Txtnrordene_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtnrordene.KeyPress
        Select Case e.KeyChar
            Case "0"c To "9"c, Chr(8), vbCr
            Case Else
                e.KeyChar = ""
        End Select
        ' On Enter, the protocol text picks the loader: "Recepción previa" loads a reception, and
        ' any other protocol loads a purchase order. Val turns non-numeric or empty text into 0. A
        ' False result from the loader clears the previously loaded order data.
        If e.KeyChar = vbCr Then
            If cmbprotocolo.Text = "Recepción previa" Then
                If TraerOrdendeRecepcion(Val(txtnrordene.Text)) = False Then
                    LimpiarOrdenesdeCompraPrev()
                End If
            Else
                If TraerOrdendeCompra(Val(txtnrordene.Text)) = False Then
                    LimpiarOrdenesdeCompraPrev()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' The reception protocol prepares ListOc with mode 1 and tag "14", and every other protocol
    ''' uses mode 0 and tag "11". The list is then shown modally.
    ''' </summary>
    Private Sub btnorden_Click(sender As Object, e As EventArgs) Handles btnorden.Click
        If cmbprotocolo.Text = "Recepción previa" Then
            ListOc.Preparic(1)
            ListOc.Tag = "14"
        Else
            ListOc.Preparic(0)
            ListOc.Tag = "11"
        End If
        ListOc.ShowDialog()
    End Sub
    ''' <summary>
    ''' True makes the order number read-only and disables every header, currency, discount and cost
    ''' control listed here. False makes it editable and enables them all. For example,
    ''' LockPanelPPal(True) gives txtnrordene.ReadOnly = True and btnorden.Enabled = False.
    ''' </summary>
    Sub LockPanelPPal(ByVal truep As Boolean)
        txtnrordene.ReadOnly = truep
        ' The parameter is inverted after its first use so that one value drives both ReadOnly and
        ' Enabled. It is ByVal, so the caller's variable does not change.
        If truep = True Then
            truep = False
        Else
            truep = True
        End If

        btnorden.Enabled = truep
        Button10.Enabled = truep
        cmbprotocolo.Enabled = truep
        cmbtipodoc.Enabled = truep
        cmbambito.Enabled = truep
        cmbcondicion.Enabled = truep
        cmbDefinitionDeuda.Enabled = truep
        txtdateemite.Enabled = truep
        txtdatevence.Enabled = truep
        txtdateaplica.Enabled = truep
        txtnumfac.Enabled = truep

        txtcontrol.Enabled = truep
        txtna.Enabled = truep
        txtnvinculotne.Enabled = truep
        cmbtipomenda.Enabled = truep
        txttasacambio.Enabled = truep

        txtdesc1.Enabled = truep
        txtdesc2.Enabled = truep
        txtdesc3.Enabled = truep
        txtrec.Enabled = truep
        txtdescuentog1.Enabled = truep
        txtdescuentog2.Enabled = truep
        txtdescuentog3.Enabled = truep
        txtdescuentog4.Enabled = truep
        txtdescuentogex.Enabled = truep

        txtprobase.Enabled = truep
        txtflt.Enabled = truep
        txtotr.Enabled = truep
        txtfl1.Enabled = truep
        txtfl2.Enabled = truep
        txtindirec.Enabled = truep
        Txtigtf.Enabled = truep
        grpshow1.Enabled = truep
        btnfinpaso1.Enabled = truep

    End Sub
    ''' <summary>
    ''' Locks only the order-number box and its list button and leaves the other fields editable,
    ''' unlike LockPanelPPal(True).
    ''' </summary>
    Sub LimitarOpcionesdeedicion()
        txtnrordene.ReadOnly = True
        btnorden.Enabled = False
    End Sub
    ''' <summary>
    ''' After the user confirms, this skips the current item. When lblpaneloc is 1, the counter
    ''' lblvoypor is advanced and the item at the new position is imported. For example, "3" becomes
    ''' 4 and PrepararImportadelotrolado(4) runs. For any other lblpaneloc value the confirmation
    ''' has no further effect.
    ''' </summary>
    Private Sub LinkLabel6_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        Dim opcion4 As Int16
        opcion4 = MsgBox("¿Desea evitar la inclusión de este item en la compra?", vbQuestion + vbYesNo, "Agregar Items desde Listado")
        If opcion4 = vbNo Then
            Exit Sub
        End If

        If Val(lblpaneloc.Text) = 1 Then
            lblvoypor.Text = Val(lblvoypor.Text) + 1

            PrepararImportadelotrolado(Val(lblvoypor.Text))
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Scope 1 enables grpshow1 and disables the product and base groups. Any other scope reverses
    ''' this and clears the import data. SumarValorLocal runs in both cases so the totals follow the
    ''' new scope.
    ''' </summary>
    Sub PreparaAmbito()
        If LoDevAmbitoINT(cmbambito.Text) = 1 Then  'ayuda 1 q importo
            grppro.Enabled = False
            grpbase.Enabled = False
            grpshow1.Enabled = True
        Else
            grpshow1.Enabled = False 'ayuda 1 q importo
            grppro.Enabled = True
            grpbase.Enabled = True
            Dim costoactual As Double = 0
            If IsNumeric(txtprobase.Text) Then
                ' txtprobase is saved before ClearImport and written back after it, so the cost
                ' the user typed survives. A non-numeric cost comes back as 0.
                costoactual = txtprobase.Text
            End If
            ClearImport() 'ayuda 1 q importo
            txtprobase.Text = costoactual
        End If
        SumarValorLocal()
    End Sub
    ''' <summary>
    ''' Condition 1 lets the user choose a due date. Any other condition forces the due date to
    ''' equal the emission date and locks the field.
    ''' </summary>
    Private Sub PreparaCondicion()
        If LoDevConditionINT(cmbcondicion.Text) = 1 Then
            txtdatevence.Enabled = True
        Else
            txtdatevence.Value = txtdateemite.Value
            txtdatevence.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Both linked-document boxes start disabled. txtnvinculotne is re-enabled for type 0, and
    ''' txtna for types 1 and 4. Label13 gets the caption for the type, and any code other than 0,
    ''' 1, 2, 4 or 5 falls back to caption 3.
    ''' </summary>
    Private Sub PreparaTipoDoc()
        txtna.Enabled = False
        txtnvinculotne.Enabled = False
        If TipoDocCompraGastosINT(cmbtipodoc.Text) = 0 Then 'debito
            Label13.Text = TipoDocCompraGastosSTR(0)
            ' txtnumfac.Enabled serves as the "panel unlocked" test, because LockPanelPPal
            ' switches it together with the other header fields.
            If txtnumfac.Enabled = True Then
                txtnvinculotne.Enabled = True
            End If
        ElseIf TipoDocCompraGastosINT(cmbtipodoc.Text) = 1 Then 'Devolucion"
            Label13.Text = TipoDocCompraGastosSTR(1)
            If txtnumfac.Enabled = True Then
                txtna.Enabled = True
            End If
        ElseIf TipoDocCompraGastosINT(cmbtipodoc.Text) = 2 Then ' "Otros Debitos"
            Label13.Text = TipoDocCompraGastosSTR(2)
        ElseIf TipoDocCompraGastosINT(cmbtipodoc.Text) = 4 Then ' "Cesta ticket"
            Label13.Text = TipoDocCompraGastosSTR(4)
            If txtnumfac.Enabled = True Then
                txtna.Enabled = True
            End If
        ElseIf TipoDocCompraGastosINT(cmbtipodoc.Text) = 5 Then ' "Ajuste"
            Label13.Text = TipoDocCompraGastosSTR(5)
        Else
            Label13.Text = TipoDocCompraGastosSTR(3) 'normal
        End If
        ' label55 repeats the caption with a trailing space.
        label55.Text = Label13.Text & " "
    End Sub
    ''' <summary>
    ''' Enter moves focus along the chain document type, then scope, then condition.
    ''' </summary>
    Private Sub cmbambito_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbambito.KeyPress
        If e.KeyChar = vbCr Then
            cmbcondicion.Focus()
        End If
    End Sub
    Private Sub cmbambito_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbambito.SelectedIndexChanged
        ' The focus guard ignores index changes made by code while a document loads, so
        ' PreparaAmbito runs only on a user's choice.
        If cmbambito.Focused = False Then Exit Sub
        PreparaAmbito()
    End Sub
    Private Sub cmbtipodoc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbtipodoc.KeyPress
        If e.KeyChar = vbCr Then
            cmbambito.Focus()
        End If
    End Sub
    Private Sub cmbtipodoc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbtipodoc.SelectedIndexChanged
        If cmbtipodoc.Focused = False Then Exit Sub
        PreparaTipoDoc()
    End Sub
    Private Sub cmbcondicion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbcondicion.SelectedIndexChanged
        If cmbcondicion.Focused = False Then Exit Sub
        PreparaCondicion()
    End Sub
    Private Sub Txtdateaplica_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdateaplica.KeyPress
        If e.KeyChar = vbCr Then
            cmbtipomenda.Focus()
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Nothing is saved without an order number. The status htd is 2 when RevisarOCprodProcesa
    ''' reports every item row done, and 3 otherwise. The same htd goes to both the save and the
    ''' status change, which run in that order.
    ''' </summary>
    Sub GuardaOrdenCompraAqui()
        If Val(txtnrordene.Text) = 0.0 Then Exit Sub
        Dim htd As Int16 = 2
        If RevisarOCprodProcesa() = False Then htd = 3
        Dim isrecepcion As Int16 = 0

        ' The caret-separated fields are positional: order number, cash date, provider id, tax id,
        ' name, address, mail, phone, currency id, htd, lblcompran and emission date. That makes
        ' 12 fields, so their order must match whatever reads the string.
        Dim dataocp As String = Val(txtnrordene.Text) & "^" &
                Main.LblFecaja.Text & "^" & txtidprov.Text & "^" & txtrifprov.Text & "^" & txtprov.Text & _
            "^" & txtdir.Text & "^" & txtmail.Text & "^" & txttelef.Text & "^" &
            DevMonedaID(cmbtipomenda.Text) & "^" & htd & _
        "^" & lblcompran.Text & "^" &
            txtdateemite.Value

        ' Holds the IVA and ISLR retention amounts, then fixed text fields. The next line appends
        ' two more empty fields. CDbl requires both labels to hold numbers.
        Dim datamoreocp As String = CDbl(lblivaret.Text) & "^" & CDbl(lblislrret.Text) & "^Key: " & 0 & "^Verificar^Verirficar^"

        datamoreocp = datamoreocp & "^" & "^"
        ' The reception protocol replaces the order record with a different 15-field layout. That
        ' layout adds document type, invoice number, time, transport, observations, control number
        ' and lblocreg, and it sets isrecepcion to 1 for both later calls.
        If cmbprotocolo.Text = "Recepción previa" Then
            isrecepcion = 1
            dataocp = Val(txtnrordene.Text) & "^" & Main.LblFecaja.Text & "^" & txtidprov.Text & "^" & txtrifprov.Text & "^" & txtprov.Text & _
            "^" & lblobservadoc.Text & "^" & cmbtipodoc.Text & "^" & txtnumfac.Text & "^" & txtdateemite.Value & "^" & lblhora.Text & "^" & _
            lbltransporte.Text & "^" & lblobservaciones.Text & "^" & txtcontrol.Text & "^" & htd & "^" & Val(lblocreg.Text)

        End If
        GuardaOrdenCompraoRecepction(isrecepcion, dbocitems, Val(txtnrordene.Text), dataocp,
         datamoreocp, "", "")

        ChangeStatusOCandMore(isrecepcion, Val(txtnrordene.Text), htd)
    End Sub
    ''' <summary>
    ''' Counts the grid rows whose column 12 holds 1 or 4, and returns True only when every row
    ''' does. For example, 5 rows with 4 matching gives False, so htd is 3. An empty grid gives 0 =
    ''' 0 and returns True.
    ''' </summary>
    Function RevisarOCprodProcesa() As Boolean
        Dim h As Integer
        Dim mostrado As Integer = 0
        For h = 0 To dbocitems.Rows.Count - 1
            If Val(dbocitems.Item(12, h).Value) = 1 Or Val(dbocitems.Item(12, h).Value) = 4 Then
                mostrado += 1
            End If

        Next

        If dbocitems.Rows.Count = mostrado Then 'COMPRA completa
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Copies the four discount labels into the DctosCpras dialog and shows it modally.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles btndescascade.Click
        DctosCpras.txtdesa.Text = lbldesa.Text
        DctosCpras.txtdesb.Text = lbldesb.Text
        DctosCpras.txtdesc.Text = lbldesc.Text
        DctosCpras.txtdesd.Text = lbldesd.Text
        DctosCpras.ShowDialog()
    End Sub

    ''' <summary>
    ''' Exits when there are no products, when lblcompran is empty, or when the document is applied
    ''' in full or in part. In the applied case it also disables tlaplicar.
    ''' </summary>
    Private Sub tlbaseajuste_Click(sender As Object, e As EventArgs) Handles tlbaseajuste.Click
        If DbProductos.Rows.Count = 0 Then Exit Sub
        If lblcompran.Text = "" Then Exit Sub
        If lblestaaplicada.Text = "Aplicada" Or lblestaaplicada.Text = "Aplicada parcialmente" Or lblestaaplicada.Text = "Aplicada parcialmente SE" Then
            tlaplicar.Enabled = False
            Exit Sub
        End If
        ' Disabling TabControl1 confines input to the flp panel until Button1 re-enables the tabs.
        Label63.BackColor = MyColorDordaBex
        TabControl1.Enabled = False
        Label156.Text = Mone.ToString
        ' The fix boxes take the bases as displayed before the general discounts are zeroed.
        ' SumarCompra then recomputes the totals with all six discounts at 0, and Ajustarfixes
        ' works from those figures.
        txtfixexento.Text = CDbl(lblex.Text)
        txtfixbase1.Text = CDbl(lbl1.Text)
        txtfixbase2.Text = CDbl(lbl2.Text)
        txtfixbase3.Text = CDbl(lbl3.Text)
        txtfixbase4.Text = CDbl(lbl4.Text)
        txtfixbase5.Text = CDbl(lbl5.Text)

        Dim desc(5) As Double
        desc(0) = CDbl(txtdescuentogex.Text)
        desc(1) = CDbl(txtdescuentog1.Text)
        desc(2) = CDbl(txtdescuentog2.Text)
        desc(3) = CDbl(txtdescuentog3.Text)
        desc(4) = CDbl(txtdescuentog4.Text)
        txtdescuentogex.Text = 0
        txtdescuentog1.Text = 0
        txtdescuentog2.Text = 0
        txtdescuentog3.Text = 0
        txtdescuentog4.Text = 0
        txtdescuentog5.Text = 0
        SumarCompra()
        Ajustarfixes()
        flp.Left = 70
        flp.Top = 197
        flp.Show()

    End Sub
    ''' <summary>
    ''' A fix box that is not numeric counts as 0. The tax for bases 1–3 is base × rate / 100, where
    ''' the rate is formatted as "00.00" and parsed back, which rounds it to two decimals. The tax
    ''' for base 4 uses a rate of 0, and base 5 gets no tax label.
    ''' </summary>
    Sub Ajustarfixes()
        Dim AjustExento As Double = 0
        Dim Ajustbase1 As Double = 0
        Dim Ajustbase2 As Double = 0
        Dim Ajustbase3 As Double = 0
        Dim Ajustbase4 As Double = 0
        Dim newAjsutbase As Double
        If IsNumeric(txtfixbase1.Text) = True Then Ajustbase1 = CDbl(txtfixbase1.Text)
        If IsNumeric(txtfixbase2.Text) = True Then Ajustbase2 = CDbl(txtfixbase2.Text)
        If IsNumeric(txtfixbase3.Text) = True Then Ajustbase3 = CDbl(txtfixbase3.Text)
        If IsNumeric(txtfixbase4.Text) = True Then Ajustbase4 = CDbl(txtfixbase4.Text)
        If IsNumeric(txtfixbase5.Text) = True Then newAjsutbase = CDbl(txtfixbase5.Text)
        If IsNumeric(txtfixexento.Text) = True Then AjustExento = CDbl(txtfixexento.Text)
        lblrp1.Text = My_Formati((Ajustbase1 * CDbl(Format(Iva1, "00.00"))) / 100, DecTot, 1)
        lblrp2.Text = My_Formati((Ajustbase2 * CDbl(Format(Iva2, "00.00"))) / 100, DecTot, 1)
        lblrp3.Text = My_Formati((Ajustbase3 * CDbl(Format(Iva3, "00.00"))) / 100, DecTot, 1)
        lblrp4.Text = My_Formati((Ajustbase4 * CDbl(Format(0, "00.00"))) / 100, DecTot, 1)

        ' Each general discount is the recalculated base minus the typed base. For example, lbl1
        ' 1000 and a typed 900 give txtdescuentog1 100. With Iva1 at 16, lblrp1 becomes 144.
        txtdescuentog1.Text = My_Formati(CDbl(lbl1.Text) - Ajustbase1, DecTot, 1)
        txtdescuentog2.Text = My_Formati(CDbl(lbl2.Text) - Ajustbase2, DecTot, 1)
        txtdescuentog3.Text = My_Formati(CDbl(lbl3.Text) - Ajustbase3, DecTot, 1)
        txtdescuentog4.Text = My_Formati(CDbl(lbl4.Text) - Ajustbase4, DecTot, 1)
        txtdescuentog5.Text = My_Formati(CDbl(lbl5.Text) - newAjsutbase, DecTot, 1)
        txtdescuentogex.Text = My_Formati(CDbl(lblex.Text) - AjustExento, DecTot, 1)

        ' The new total is the sum of the typed bases, the exempt amount, the four tax labels and
        ' the freight in lbltfletes. The tax labels are read back through CDbl after formatting.
        lblnewajust.Text = My_Formati(Ajustbase1 + Ajustbase2 + Ajustbase3 + Ajustbase4 + newAjsutbase + AjustExento + _
                                 CDbl(lblrp1.Text) + CDbl(lblrp2.Text) + _
                                 CDbl(lblrp3.Text) + CDbl(lblrp4.Text) + _
                                 CDbl(lbltfletes.Text), DecTot, 1)
    End Sub
    ''' <summary>
    ''' Closes the adjustment panel and recalculates the purchase with the discounts that
    ''' Ajustarfixes wrote.
    ''' </summary>
    Private Sub Button1_Click_2(sender As Object, e As EventArgs) Handles Button1.Click
        TabControl1.Enabled = True
        flp.Hide()
        SumarCompra()
    End Sub

    ''' <summary>
    ''' The decimal key is first normalised through Cambiadecimales. After that, digits, both
    ''' separators, backspace and Enter are allowed, and any other key becomes Chr(0). Enter moves
    ''' focus along fix1, fix2, fix3, fix4, fix5, exempt and finally Button1.
    ''' </summary>
    Private Sub Txtfixbase1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtfixbase1.KeyPress
        '----------------INICIO DE VERIFICACION DE DECIMLES
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        '-------------FIN DE VERIFICACION DE DECIMALES
        Select Case e.KeyChar
            Case "0"c To "9"c, ","c, "."c, Chr(8), Chr(13) 'ipuntos solo x vez
            Case Else
                e.KeyChar = Chr(0)
        End Select

        If e.KeyChar = vbCr Then
            txtfixbase2.Focus()
            Exit Sub
        End If
    End Sub
    Private Sub Txtfixbase2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtfixbase2.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        '-------------FIN DE VERIFICACION DE DECIMALES
        Select Case e.KeyChar
            Case "0"c To "9"c, ","c, "."c, Chr(8), Chr(13) 'ipuntos solo x vez
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = vbCr Then
            txtfixbase3.Focus()
            Exit Sub
        End If
    End Sub
    Private Sub Txtfixbase3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtfixbase3.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        '-------------FIN DE VERIFICACION DE DECIMALES
        Select Case e.KeyChar
            Case "0"c To "9"c, ","c, "."c, Chr(8), Chr(13) 'ipuntos solo x vez
            Case Else
                e.KeyChar = Chr(0)
        End Select

        If e.KeyChar = vbCr Then
            txtfixbase4.Focus()
            Exit Sub
        End If
    End Sub
    Private Sub Txtfixbase4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtfixbase4.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        '-------------FIN DE VERIFICACION DE DECIMALES
        Select Case e.KeyChar
            Case "0"c To "9"c, ","c, "."c, Chr(8), Chr(13) 'ipuntos solo x vez
            Case Else
                e.KeyChar = Chr(0)
        End Select

        If e.KeyChar = vbCr Then
            txtfixbase5.Focus()
            Exit Sub
        End If
    End Sub
    Private Sub Txtfixbase5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtfixbase5.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        '-------------FIN DE VERIFICACION DE DECIMALES
        Select Case e.KeyChar
            Case "0"c To "9"c, ","c, "."c, Chr(8), Chr(13) 'ipuntos solo x vez
            Case Else
                e.KeyChar = Chr(0)
        End Select

        If e.KeyChar = vbCr Then
            txtfixexento.Focus()
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' The last box in the chain, so Enter goes to the close button, Button1.
    ''' </summary>
    Private Sub Txtfixexento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtfixexento.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        '-------------FIN DE VERIFICACION DE DECIMALES
        Select Case e.KeyChar
            Case "0"c To "9"c, ","c, "."c, Chr(8), Chr(13) 'ipuntos solo x vez
            Case Else
                e.KeyChar = Chr(0)
        End Select

        If e.KeyChar = vbCr Then
            Button1.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Only typing by the user recalculates. tlbaseajuste fills these boxes by code and then calls
    ''' Ajustarfixes once itself.
    ''' </summary>
    Private Sub Txtfixbase1_TextChanged(sender As Object, e As EventArgs) Handles txtfixbase1.TextChanged
        If txtfixbase1.Focused = False Then Exit Sub
        Ajustarfixes()
    End Sub

    Private Sub Txtfixbase2_TextChanged(sender As Object, e As EventArgs) Handles txtfixbase2.TextChanged
        If txtfixbase2.Focused = False Then Exit Sub
        Ajustarfixes()
    End Sub

    Private Sub Txtfixbase3_TextChanged(sender As Object, e As EventArgs) Handles txtfixbase3.TextChanged
        If txtfixbase3.Focused = False Then Exit Sub
        Ajustarfixes()
    End Sub

    Private Sub Txtfixbase4_TextChanged(sender As Object, e As EventArgs) Handles txtfixbase4.TextChanged
        If txtfixbase4.Focused = False Then Exit Sub
        Ajustarfixes()
    End Sub

    Private Sub Txtfixexento_TextChanged(sender As Object, e As EventArgs) Handles txtfixexento.TextChanged
        If txtfixexento.Focused = False Then Exit Sub
        Ajustarfixes()
    End Sub

    Private Sub Txtfixbase5_TextChanged(sender As Object, e As EventArgs) Handles txtfixbase5.TextChanged
        If txtfixbase5.Focused = False Then Exit Sub
        Ajustarfixes()
    End Sub

    ''' <summary>
    ''' The lot currency comes from Label136. Precio 1–3 use the price label, but switch to the
    ''' matching txtprecio box when the lot currency differs from Mone. Any other selection sets the
    ''' price to 0.
    ''' </summary>
    Private Sub cmbpricelote_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbpricelote.SelectedIndexChanged
        If cmbpricelote.Focused = False Then Exit Sub
        lblmonelote.Text = Label136.Text
        If cmbpricelote.Text = "Precio 1" Then
            lblpreciolote.Text = lblpreciop1.Text
            If lblmonelote.Text <> Mone.ToString Then
                lblpreciolote.Text = txtprecio1.Text
            End If
        ElseIf cmbpricelote.Text = "Precio 2" Then
            lblpreciolote.Text = lblpreciop2.Text
            If lblmonelote.Text <> Mone.ToString Then
                lblpreciolote.Text = txtprecio2.Text
            End If
        ElseIf cmbpricelote.Text = "Precio 3" Then
            lblpreciolote.Text = lblpreciop3.Text

            If lblmonelote.Text <> Mone.ToString Then
                lblpreciolote.Text = txtprecio3.Text
            End If
        Else
            lblpreciolote.Text = 0
        End If
    End Sub
    ''' <summary>
    ''' Returns True when lista_compras holds a row with this document number and provider id. A
    ''' failed connection or a query error also returns False, so False means either "not found" or
    ''' "could not check".
    ''' </summary>
    Private Function VerificarSiExisteoNoDoc(ByVal inlndoc As String, ByVal inlidprov As Integer) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select buy_codigo from lista_compras where buy_numerof=@numerof" & _
                " and buy_idprov=@idprov;"
            ' MyCommand is shared, so its parameters are cleared before use and again on both exit
            ' paths. The connection is closed on both exit paths as well.
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@numerof", inlndoc)
            MyCommand.Parameters.AddWithValue("@idprov", inlidprov)
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            Dim lleg As Boolean = False
            If MyData.Rows.Count > 0 Then
                lleg = True
            End If
            CN_Close(CoN)
            Return lleg
        Catch ex As Exception
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Opens the FileCompras dialog modally.
    ''' </summary>
    Private Sub mnuaddfileprod_Click(sender As Object, e As EventArgs) Handles mnuaddfileprod.Click
        FileCompras.ShowDialog()
    End Sub

End Class
