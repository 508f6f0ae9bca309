' Resets the purchase-entry form to its defaults and converts between the integer codes and the
' Spanish labels shown in its combo boxes and status label. LIMPIAR_tODOS clears the product-line
' fields, the document header with its supplier, discounts and product grid, or both. It seeds the
' combos through the STR converters, so the matching INT converters can read the same text back.
' The exit menu item closes and then disposes the form.
Partial Public Class compraspro
    Inherits System.Windows.Forms.Form

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The two flags act independently: the first resets the product entry fields, the second the
    ''' document header, supplier, discounts and product grid. Passing both clears the whole form,
    ''' and passing neither changes nothing.
    ''' </summary>
    Private Sub LIMPIAR_tODOS(a1 As Boolean, a2 As Boolean)
        If a1 = True Then
            lbloldcode.Text = ""
            lblref.Text = ""
            txtdescribe.Text = ""
            txttipo.Text = ""
            txtmide.Text = ""
            ' Numeric zeros given to Text properties are implicitly converted by VB, so the
            ' controls show "0".
            lblcostoa.Text = 0
            lblcostob.Text = 0
            lblcostofact.Text = 0
            lblivapventa.Text = ""
            lblpcosto1.Text = 0
            lblcostofacttrans.Text = 0
            txtpr1.Text = 0
            txtpr2.Text = 0
            txtpr3.Text = 0
            txtpr4.Text = 0
            txtpr5.Text = 0
            txteiva1.Text = 0

            lblconquemon.Text = "Precios de venta definidos " + Devlacostos(0)
            lblconquecosto.Text = "Costos definidos " + Devlacostos(0)

            lblqtyempaque.Text = 1

            LimpiarAbajo()
            lblexantes.Text = 0
            lblp1.Text = 0
            lblcv1.Text = 0
            lblp2.Text = 0
            lblcv2.Text = 0
            lblp3.Text = 0

            lblcv3.Text = 0
            lblp4.Text = 0
            lblcv4.Text = 0
            lblp5.Text = 0
            lblcv5.Text = 0
            cmbunidas.Text = "UNIDAD"
            lblderiva.Text = "1"
            Label3.Text = ""
            ' The purchase tax combo defaults to the name returned by DevTaxNameSTR for code 1.
            cmbivacompra.Text = DevTaxNameSTR(1)

            chktipoprod.CheckState = CheckState.Checked
            CalcularVmonedas()

            limpiarRecargosX()
        End If

        If a2 = True Then
            lblfact1.Text = ""
            lblfecha1.Text = ""
            lblprov1.Text = ""
            txtdesc1.Text = 0
            txtdesc2.Text = 0
            txtdesc3.Text = 0
            txtrec.Text = 0
            txtprov.Text = ""
            cmbprotocolo.Text = "Orden de Compra"
            txtidprov.Text = ""
            txtdir.Clear()
            txttelef.Clear()
            txtmail.Clear()
            txtcontrol.Text = ""
            txtnumfac.Text = ""
            txtna.Text = ""
            txtnvinculotne.Text = ""
            ' All three dates take the date text shown on the main form, converted by EformatTime,
            ' instead of the system clock.
            txtdateemite.Value = EformatTime(My.Forms.Main.LblFecaja.Text)
            txtdatevence.Value = EformatTime(My.Forms.Main.LblFecaja.Text)
            txtdateaplica.Value = EformatTime(My.Forms.Main.LblFecaja.Text)

            txtdescuentog1.Text = 0
            txtdescuentog2.Text = 0
            txtdescuentog3.Text = 0
            txtdescuentogex.Text = 0
            ' Each combo is filled with the text of code 0 from its STR converter, for example
            ' "Contado" and "Nacional", so the INT converters later read 0 back.
            cmbDefinitionDeuda.Text = DevMonedaSTR(CuentasEnDivisasShort)
            cmbtipodoc.Text = TipoDocCompraGastosSTR(0)
            cmbcondicion.Text = LoDevConditionSTR(0)
            cmbambito.Text = LoDevAmbitoSTR(0)
            txttasacambio.Text = "0"

            LimpiarOrdenesdeCompraPrev()
            lblestaaplicada.Text = "Sin Aplicar"
            ' The grid rows are removed before sumarexis and the totals routines run, so those
            ' routines work on an empty product list.
            DbProductos.Rows.Clear()

            sumarexis()

            lblfact1.Text = ""
            lblfecha1.Text = ""
            lblprov1.Text = ""
            txtprobase.Text = 0
            txtindirec.Text = 0
            txtotr.Text = 0
            txtflt.Text = 0
            Txtigtf.Text = 0
            txtfl1.Text = 0
            txtfl2.Text = 0
            txtindirec.Text = 0
            lblpagadodeuda.Text = 0
            LblSaldoFavProveedor.Text = 0
            ClearImport()
            SumarCompra()
            SumarValorLocal()
            tlremoveall.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Any text other than exactly "Contado", including an empty string, maps to 1. So a code of 5
    ''' turns into "Crédito" and comes back as 1, not 5.
    ''' </summary>
    Public Function LoDevConditionINT(alu1 As String) As Integer
        If alu1 = "Contado" Then
            Return 0
        Else
            Return 1
        End If
    End Function

    Public Function LoDevConditionSTR(alu1 As Integer) As String
        If alu1 = 0 Then
            Return "Contado"
        Else
            Return "Crédito"
        End If
    End Function

    ''' <summary>
    ''' Text that matches none of the four labels returns 0, which LoStatusOrdenCompraSTR shows as
    ''' "En Proceso". So an empty label goes "" to 0 to "En Proceso".
    ''' </summary>
    Public Function LoStatusOrdenCompraINT(alu1 As String) As Integer
        If alu1 = "Sin Aplicar" Then
            Return 1
        ElseIf alu1 = "Ya Aplicada" Then
            Return 2
        ElseIf alu1 = "Aplicada parcialmente" Then
            Return 3
        ElseIf alu1 = "Incluida Existencia, Documento sin Aplicar" Then
            Return 4
        End If
        Return 0
    End Function


    ''' <summary>
    ''' Codes outside 1 to 4, including 0 and negative numbers, all give "En Proceso".
    ''' </summary>
    Public Function LoStatusOrdenCompraSTR(alu1 As Integer) As String
        If alu1 = 1 Then
            Return "Sin Aplicar"
        ElseIf alu1 = 2 Then
            Return "Ya Aplicada"
        ElseIf alu1 = 3 Then
            Return "Aplicada parcialmente"
        ElseIf alu1 = 4 Then
            Return "Incluida Existencia, Documento sin Aplicar"
        End If
        Return "En Proceso"
    End Function

    ''' <summary>
    ''' This works like the condition mapping: only "Nacional" gives 0, and any other text gives 1,
    ''' which shows as "Importación".
    ''' </summary>
    Public Function LoDevAmbitoINT(alu1 As String) As Integer
        If alu1 = "Nacional" Then
            Return 0
        Else
            Return 1
        End If
    End Function

    Public Function LoDevAmbitoSTR(alu1 As Integer) As String
        If alu1 = 0 Then
            Return "Nacional"
        Else
            Return "Importación"
        End If
    End Function

End Class
