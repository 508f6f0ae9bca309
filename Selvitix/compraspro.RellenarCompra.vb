' Loads one purchase from the lista_compras table by its code and copies its columns into the
' purchase form, then handles keyboard entry for the invoice and discount boxes. RellenarCompra
' opens CoN through ConectaLe, fills MyData through MyCommand and MyAdapter, clears the form with
' LIMPIAR_tODOS, and reads only the first returned row. It closes CoN on both the success path and
' the exception path. The KeyPress handlers move focus on Enter in a fixed chain, from invoice
' number through the control and linked-document boxes, then the three discounts and the
' surcharge, and finally the currency box; the discount handlers also filter keys so only digits
' and separators get through. The LostFocus handlers put 0 in any box left non-numeric.
Imports MySql.Data.MySqlClient
Partial Public Class compraspro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True once the query and filling finish, even when no row matches. Returns False when
    ''' any exception is thrown between the fill and the last field. Returns Nothing, which a
    ''' Boolean function hands back as False, when the connection cannot be opened.
    ''' </summary>
    Private Function RellenarCompra(ByVal idreferencia As String) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return Nothing
        Else
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select * from lista_compras where buy_codigo=@buy_codigo;"
            ' MyCommand is not created here, so clearing first removes any parameters still
            ' attached from an earlier use before @buy_codigo is bound.
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@buy_codigo", idreferencia)
            Try
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)
                MyCommand.Parameters.Clear()
                ' The progress bar maximum becomes the number of matching rows, so it is 0 when
                ' the code matches nothing.
                pb1.Maximum = MyData.Rows.Count
                ' The form is cleared before the row check, so an unknown code leaves an empty
                ' form and the method still returns True.
                LIMPIAR_tODOS(True, True)
                If MyData.Rows.Count > 0 Then
                    lblcompran.Text = MyData.Rows(0).Item("buy_codigo").ToString
                    txtdateemite.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("buy_fecha").ToString)
                    txtnumfac.Text = MyData.Rows(0).Item("buy_numerof").ToString
                    txtcontrol.Text = MyData.Rows(0).Item("buy_ncontrol").ToString
                    ' Val keeps only the leading number, so a stored "0045" shows as 45 and
                    ' non-numeric text shows as 0.
                    txtidprov.Text = Val(MyData.Rows(0).Item("buy_idprov").ToString)
                    txtna.Text = MyData.Rows(0).Item("buy_numeroafec").ToString
                    txtnvinculotne.Text = MyData.Rows(0).Item("buy_numerovinculo").ToString

                    ' A positive buy_calcul is treated as a linked order number and that order is
                    ' loaded through TraerOrdendeCompra; zero or non-numeric text skips the
                    ' lookup.
                    If Val(MyData.Rows(0).Item("buy_calcul").ToString) > 0 Then
                        txtnrordene.Text = Val(MyData.Rows(0).Item("buy_calcul").ToString)
                        TraerOrdendeCompra(Val(txtnrordene.Text))
                    End If
                    txtprov.Text = MyData.Rows(0).Item("buy_provnombre").ToString
                    txtrifprov.Text = MyData.Rows(0).Item("buy_provrif").ToString
                    txtdatevence.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("buy_fechavence").ToString)
                    ' The currency name decoded from Buy_moneda is copied to three labels, so
                    ' every amount caption shows the same currency.
                    cmbtipomenda.Text = DevMonedaSTR(Val(MyData.Rows(0).Item("Buy_moneda").ToString))
                    lblformat.Text = cmbtipomenda.Text
                    Label158.Text = cmbtipomenda.Text
                    lblclonmoeda.Text = cmbtipomenda.Text
                    ' CDbl of an empty string throws, so a null amount column jumps to the Catch
                    ' block and returns False with the form only partly filled.
                    txtdesc1.Text = My_Formati(CDbl(MyData.Rows(0).Item("Buy_desc1").ToString), DecTot, 0)
                    txtdesc2.Text = My_Formati(CDbl(MyData.Rows(0).Item("Buy_desc2").ToString), DecTot, 0)
                    txtdesc3.Text = My_Formati(CDbl(MyData.Rows(0).Item("Buy_desc3").ToString), DecTot, 0)
                    txtrec.Text = My_Formati(CDbl(MyData.Rows(0).Item("Buy_desc4").ToString), DecTot, 0)
                    lblestaaplicada.Text = DevSatusAplicationSTR(Val(MyData.Rows(0).Item("Buy_conforma").ToString))
                    lbltotalfinal.Text = My_Formati(CDbl(MyData.Rows(0).Item("Buy_total").ToString), DecTot, 1)
                    cmbtipodoc.Text = TipoDocCompraGastosSTR(Val(MyData.Rows(0).Item("Buy_doc").ToString))
                    ' With no affected-document number, a document type that maps to 1 falls back
                    ' to type 0. This happens before PreparaTipoDoc, which then runs on the
                    ' corrected type.
                    If txtna.Text = "" And (TipoDocCompraGastosINT(cmbtipodoc.Text) = 1) Then
                        cmbtipodoc.Text = TipoDocCompraGastosSTR(0)
                    End If
                    cmbDefinitionDeuda.Text = DevMonedaSTR(Val(MyData.Rows(0).Item("buy_define").ToString))
                    PreparaTipoDoc()
                    ' Buy_ambito 0 sends Buy_basea1 and Buy_flete1 to Buy_flete4 into the local
                    ' boxes. Any other value sends the same columns, plus flete5 to flete8, cif
                    ' and tot1, into the import boxes, and also fills the planilla and expediente
                    ' fields.
                    If Val(MyData.Rows(0).Item("Buy_ambito").ToString) = 0 Then
                        cmbambito.Text = LoDevAmbitoSTR(0)
                        txtprobase.Text = My_Formati(CDbl(MyData.Rows(0).Item("Buy_basea1").ToString), DecTot, 0)
                        txtflt.Text = My_Formati(CDbl(MyData.Rows(0).Item("Buy_flete1").ToString), DecTot, 0)
                        txtotr.Text = My_Formati(CDbl(MyData.Rows(0).Item("Buy_flete2").ToString), DecTot, 0)
                        txtfl1.Text = My_Formati(CDbl(MyData.Rows(0).Item("Buy_flete3").ToString), DecTot, 0)
                        txtfl2.Text = My_Formati(CDbl(MyData.Rows(0).Item("Buy_flete4").ToString), DecTot, 0)
                    Else
                        cmbambito.Text = LoDevAmbitoSTR(1)
                        txtfobi.Text = My_Formati(CDbl(MyData.Rows(0).Item("Buy_basea1").ToString), DecTot, 0)
                        txtfletei.Text = My_Formati(CDbl(MyData.Rows(0).Item("Buy_flete1").ToString), DecTot, 0)
                        txtseguroi.Text = My_Formati(CDbl(MyData.Rows(0).Item("Buy_flete2").ToString), DecTot, 0)
                        txtajusti.Text = My_Formati(CDbl(MyData.Rows(0).Item("Buy_flete3").ToString), DecTot, 0)
                        txtotri.Text = My_Formati(CDbl(MyData.Rows(0).Item("Buy_flete4").ToString), DecTot, 0)
                        txtderi.Text = My_Formati(CDbl(MyData.Rows(0).Item("Buy_flete5").ToString), DecTot, 0)
                        txtnaci.Text = My_Formati(CDbl(MyData.Rows(0).Item("Buy_flete6").ToString), DecTot, 0)
                        txtajus2i.Text = My_Formati(CDbl(MyData.Rows(0).Item("Buy_flete7").ToString), DecTot, 0)
                        TextBox4.Text = My_Formati(CDbl(MyData.Rows(0).Item("Buy_flete8").ToString), DecTot, 0)
                        txtotr1.Text = My_Formati(CDbl(MyData.Rows(0).Item("Buy_cif").ToString), DecTot, 0)
                        txtotr2.Text = My_Formati(CDbl(MyData.Rows(0).Item("Buy_tot1").ToString), DecTot, 0)
                        ReacomodaOtras(MyData.Rows(0).Item("buy_enterprise").ToString)
                        cmbcondicion.Text = LoDevConditionSTR(0)
                        txtPLanillaImport.Text = MyData.Rows(0).Item("buyplanilla").ToString
                        txtExpediente.Text = MyData.Rows(0).Item("buyexpediente").ToString
                    End If
                    Txtigtf.Text = My_Formati(CDbl(MyData.Rows(0).Item("Buy_baseimport").ToString), DecTot, 0)
                    ' The exchange rate is shown as the raw Double in the current culture's
                    ' format, not through My_Formati.
                    txttasacambio.Text = CDbl(MyData.Rows(0).Item("buy_tasacambio").ToString)
                    lbltscambio.Text = txttasacambio.Text
                    ' The VAT import base is formatted first and then handed to DterminarIvaImport
                    ' as text.
                    DterminarIvaImport(My_Formati(CDbl(MyData.Rows(0).Item("Buy_baseivaimport").ToString), DecTot, 0))
                    ' A nonzero buy_tipo gives condition 1 and zero gives condition 0. This runs
                    ' after both ambito branches, so it replaces the condition the import branch
                    ' set.
                    If Val(MyData.Rows(0).Item("buy_tipo").ToString) <> 0 Then
                        cmbcondicion.Text = LoDevConditionSTR(1)
                    Else
                        cmbcondicion.Text = LoDevConditionSTR(0)
                    End If
                    txtdateaplica.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("Buy_fechaa").ToString)
                    txtdatevence.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("buy_fechavence").ToString)
                    ' The general discounts get the raw CDbl value without My_Formati, so they
                    ' show the stored precision rather than DecTot decimals.
                    txtdescuentog1.Text = CDbl(MyData.Rows(0).Item("Buy_desc5").ToString)
                    If Not IsNumeric(txtdescuentog1.Text) Then txtdescuentog1.Text = 0
                    txtdescuentog2.Text = CDbl(MyData.Rows(0).Item("Buy_desc6").ToString)
                    If Not IsNumeric(txtdescuentog2.Text) Then txtdescuentog2.Text = 0
                    txtdescuentog3.Text = CDbl(MyData.Rows(0).Item("Buy_desc7").ToString)
                    If Not IsNumeric(txtdescuentog3.Text) Then txtdescuentog3.Text = 0
                    txtdescuentog4.Text = CDbl(MyData.Rows(0).Item("Buy_desc8").ToString)
                    If Not IsNumeric(txtdescuentog4.Text) Then txtdescuentog4.Text = 0
                    txtdescuentogex.Text = CDbl(MyData.Rows(0).Item("Buy_desc9").ToString)
                    If Not IsNumeric(txtdescuentogex.Text) Then txtdescuentogex.Text = 0
                    txtindirec.Text = CDbl(MyData.Rows(0).Item("Buy_indirects").ToString)
                    If Not IsNumeric(txtindirec.Text) Then txtindirec.Text = 0
                    lblprov1.Text = txtprov.Text.ToUpper
                    lblfecha1.Text = txtdateemite.Text
                    lblfact1.Text = txtnumfac.Text
                    lbltotalcompra.Text = lbltotalfinal.Text
                    ' The payment label starts at 0, while the debt-paid label shows Buy_pagado
                    ' with the same formatting flag 1 used for the total.
                    lblpagado.Text = 0
                    lblpagadodeuda.Text = My_Formati(CDbl(MyData.Rows(0).Item("Buy_pagado").ToString), DecTot, 1)
                End If
                ' The connection is closed before returning, both here and in the Catch, so no
                ' path leaves CoN open after a successful ConectaLe.
                CN_Close(CoN)
                Return True
            Catch ex As Exception
                CN_Close(CoN)
                Return False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Enter (Chr 13) moves focus from the invoice number to the control number.
    ''' </summary>
    Private Sub Txtnumfac_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnumfac.KeyPress
        If e.KeyChar = Chr(13) Then txtcontrol.Focus()
    End Sub
    ''' <summary>
    ''' Enter goes to the link number when that box is enabled and otherwise skips ahead to the
    ''' first discount.
    ''' </summary>
    Private Sub Txtna_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtna.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtnvinculotne.Enabled = True Then
                txtnvinculotne.Focus()
            Else
                txtdesc1.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter goes to the affected-document number when it is enabled and otherwise to the link
    ''' number.
    ''' </summary>
    Private Sub Txtcontrol_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcontrol.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtna.Enabled = True Then
                txtna.Focus()
            Else
                txtnvinculotne.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Dot and comma first pass through Cambiadecimales, which sets the separator character. Only
    ''' backspace, Enter, separators and digits are then kept; any other key, such as "a", is
    ''' blanked so it is not typed. Enter moves on to the second discount.
    ''' </summary>
    Private Sub Txtdesc1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdesc1.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case Chr(8), Chr(13), ",", ".", "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                e.KeyChar = e.KeyChar
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = Chr(13) Then
            txtdesc2.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Leaving the box with text that is not a number, an empty box included, stores 0 so later
    ''' calculations always get a numeric value.
    ''' </summary>
    Private Sub Txtdesc1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdesc1.LostFocus
        If Not IsNumeric(txtdesc1.Text) Then txtdesc1.Text = 0
    End Sub
    ''' <summary>
    ''' Uses the same separator and digit filter as the first discount; Enter moves to the third
    ''' discount.
    ''' </summary>
    Private Sub Txtdesc2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdesc2.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case Chr(8), Chr(13), ",", ".", "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                e.KeyChar = e.KeyChar
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = Chr(13) Then
            txtdesc3.Focus()
        End If
    End Sub
    ''' <summary>
    ''' An empty or non-numeric second discount becomes 0 when the box loses focus.
    ''' </summary>
    Private Sub Txtdesc2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdesc2.LostFocus
        If Not IsNumeric(txtdesc2.Text) Then txtdesc2.Text = 0
    End Sub
    ''' <summary>
    ''' Uses the same filter; Enter moves to the surcharge box txtrec, which holds Buy_desc4.
    ''' </summary>
    Private Sub Txtdesc3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdesc3.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case Chr(8), Chr(13), ",", ".", "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                e.KeyChar = e.KeyChar
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = Chr(13) Then
            txtrec.Focus()
        End If
    End Sub
    ''' <summary>
    ''' An empty or non-numeric third discount becomes 0 when the box loses focus.
    ''' </summary>
    Private Sub Txtdesc3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdesc3.LostFocus
        If Not IsNumeric(txtdesc3.Text) Then txtdesc3.Text = 0
    End Sub
    ''' <summary>
    ''' Uses the same filter; Enter leaves the discount chain and moves to the currency box.
    ''' </summary>
    Private Sub Txtrec_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtrec.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case Chr(8), Chr(13), ",", ".", "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                e.KeyChar = e.KeyChar
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = Chr(13) Then
            cmbtipomenda.Focus()
        End If
    End Sub
    ''' <summary>
    ''' An empty or non-numeric surcharge becomes 0 when the box loses focus.
    ''' </summary>
    Private Sub Txtrec_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtrec.LostFocus
        If Not IsNumeric(txtrec.Text) Then txtrec.Text = 0
    End Sub
End Class
