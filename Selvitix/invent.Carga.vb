' Fills or clears the inventory form's product fields from the first row of the shared MyData
' table. When okfind is true, each column is copied into text boxes, combo boxes, labels and check
' boxes, with most numeric columns passed through Reemplazardecimales and My_Formati. Stock
' quantities get their decimal format from the unit of measure in cmbuni, so that combo must be
' set before them. When okfind is false, the fields are reset to blank or zero defaults. Both
' branches end by recalculating derived values and calling KeepCostoOriginal, which copies the
' displayed cost and prices into the Tag properties of the editable boxes.
Imports MySql.Data.MySqlClient

Partial Public Class invent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' okfind says whether a product was found. When it is true, MyData must hold at least one row,
    ''' because every value is read from Rows(0) and the other rows are ignored.
    ''' </summary>
    Private Sub Mi_carga(ByVal okfind As Boolean)

        If okfind Then
            'data loading
            txtcode.Text = MyData.Rows(0).Item("pcode").ToString
            txtref.Text = MyData.Rows(0).Item("preferencia").ToString
            txtdescribe.Text = MyData.Rows(0).Item("pdescribe").ToString
            Label37.Text = MyData.Rows(0).Item("pdescribe").ToString
            txtiddep.Text = MyData.Rows(0).Item("pdepaid").ToString
            txtdepartamento.Text = MyData.Rows(0).Item("pdepartamento").ToString
            txtidsublinea.Text = MyData.Rows(0).Item("plinid").ToString
            TxtsubDepartamento.Text = MyData.Rows(0).Item("psublinea").ToString
            ' Val turns an empty or non-numeric id into 0, so the box shows "0" instead of a
            ' blank. For example, Val("") gives 0.
            txtidsublineaA.Text = Val(MyData.Rows(0).Item("plinida").ToString)
            txtclasificacion.Text = MyData.Rows(0).Item("psublineaa").ToString
            txtidmarca.Text = MyData.Rows(0).Item("pmarid").ToString
            txtmarca.Text = MyData.Rows(0).Item("pmarca").ToString
            txtidprovee.Text = MyData.Rows(0).Item("pproid").ToString
            txtprovee.Text = MyData.Rows(0).Item("pproveedor").ToString
            txtgarantia.Text = MyData.Rows(0).Item("pgarantia").ToString
            txtextras.Text = MyData.Rows(0).Item("pextras").ToString

            ' For cost amounts, Reemplazardecimales runs first and My_Formati then formats to
            ' DecTot decimals with mode 1. The stock quantities further down use the reverse order
            ' and mode 0.
            lblCostoOtrMoney.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("pcosto").ToString), DecTot, 1)
            lblcostohistoric.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("pchistoric").ToString), DecTot, 1)
            ' The currency is stored as a number and shown by name through DevMonedaSTR. An empty
            ' column gives code 0.
            cmbmonedappal.Text = DevMonedaSTR(Val(MyData.Rows(0).Item("pmoneydif").ToString))
            txtcostfact.Text = Reemplazardecimales((MyData.Rows(0).Item("pcostoreal").ToString))
            txtprcosto1.Text = Reemplazardecimales((MyData.Rows(0).Item("pgastos").ToString))
            txtprcosto2.Text = Reemplazardecimales((MyData.Rows(0).Item("pdesc1").ToString))
            ' PreparaCostos runs after the invoice cost, expense and discount boxes are filled but
            ' before the five prices below are loaded. At this point the price boxes still hold
            ' whatever they showed before this call.
            PreparaCostos()
            txtprecio1.Text = Reemplazardecimales((MyData.Rows(0).Item("pventa1").ToString))
            txtprecio2.Text = Reemplazardecimales((MyData.Rows(0).Item("pventa2").ToString))
            txtprecio3.Text = Reemplazardecimales((MyData.Rows(0).Item("pventa3").ToString))
            txtprecio4.Text = Reemplazardecimales((MyData.Rows(0).Item("pventa4").ToString))
            txtprecio5.Text = Reemplazardecimales((MyData.Rows(0).Item("pventa5").ToString))
            txtpr1.Text = Reemplazardecimales((MyData.Rows(0).Item("pporc1").ToString))
            txtpr2.Text = Reemplazardecimales((MyData.Rows(0).Item("pporc2").ToString))
            txtpr3.Text = Reemplazardecimales((MyData.Rows(0).Item("pporc3").ToString))
            txtpr4.Text = Reemplazardecimales((MyData.Rows(0).Item("pporc4").ToString))
            txtpr5.Text = Reemplazardecimales((MyData.Rows(0).Item("pporc5").ToString))
            ' Unlike the Val calls around it, CDbl requires the column to hold numeric text. The
            ' resulting Double is converted back to text for the combo.
            Me.cmbqtyempaque.Text = CDbl(MyData.Rows(0).Item("pempaque").ToString)
            txt2mas.Text = (MyData.Rows(0).Item("pmaxp2").ToString)
            txt3mas.Text = (MyData.Rows(0).Item("pmaxp3").ToString)

            ' The unit must be set here, ahead of the quantity fields, because each of them calls
            ' DevFormatoUnidadINT(cmbuni.Text) to choose its number of decimals.
            cmbuni.Text = MyData.Rows(0).Item("pmedida").ToString
            cmbempaque.Text = MyData.Rows(0).Item("pmedempaque").ToString
            ' The tax rate is stored as a code and shown by name. LlenarceldasIva runs only after
            ' cmbiva holds the loaded tax.
            cmbiva.Text = DevTaxNameSTR(Val(MyData.Rows(0).Item("piva").ToString))

            LlenarceldasIva()

            ' Val of the stored flag is assigned straight to CheckState: 0 gives Unchecked, 1
            ' gives Checked and 2 gives Indeterminate.
            Chkserial.CheckState = Val(MyData.Rows(0).Item("pserialchk").ToString)
            cmbtipoA.Text = DevTipoProdSTR(Val(MyData.Rows(0).Item("pden").ToString))
            ' Warehouse and committed quantities are formatted with the unit's decimals in mode 0,
            ' and Reemplazardecimales is then applied to the formatted text.
            txtexistencia.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pexiste").ToString, DevFormatoUnidadINT(cmbuni.Text), 0))
            txtdeposito1.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdeposito1").ToString, DevFormatoUnidadINT(cmbuni.Text), 0))
            txtdeposito2.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdeposito2").ToString, DevFormatoUnidadINT(cmbuni.Text), 0))
            txtdeposito3.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdeposito3").ToString, DevFormatoUnidadINT(cmbuni.Text), 0))
            txtdeposito4.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdeposito4").ToString, DevFormatoUnidadINT(cmbuni.Text), 0))
            txtdeposito5.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdeposito5").ToString, DevFormatoUnidadINT(cmbuni.Text), 0))
            txtdeposito6.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdeposito6").ToString, DevFormatoUnidadINT(cmbuni.Text), 0))
            txtdeposito7.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdeposito7").ToString, DevFormatoUnidadINT(cmbuni.Text), 0))
            txtdeposito8.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdeposito8").ToString, DevFormatoUnidadINT(cmbuni.Text), 0))
            txtdeposito9.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdeposito9").ToString, DevFormatoUnidadINT(cmbuni.Text), 0))
            txtdeposito10.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdeposito10").ToString, DevFormatoUnidadINT(cmbuni.Text), 0))
            txtcomprometido.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pcomprometido").ToString, DevFormatoUnidadINT(cmbuni.Text), 0))
            txtenproduce.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pproduce").ToString, DevFormatoUnidadINT(cmbuni.Text), 0))
            txtapartadoe.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("papartado").ToString, DevFormatoUnidadINT(cmbuni.Text), 0))
            ' The sold-out value is shown only through Reemplazardecimales, without unit
            ' formatting.
            txtagotado.Text = Reemplazardecimales(MyData.Rows(0).Item("pagotado").ToString)

            lblcostocopy.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("pcostoxuniini").ToString), DecTot, 1)
            lblcostoponderado.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("pcostosalen").ToString), DecTot, 1)
            lblinventinicial.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pinventarioinicial").ToString, DevFormatoUnidadINT(cmbuni.Text), 0))
            lblcostoinicial.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("pcostoinventi").ToString), DecTot, 1)
            lblentradas.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pentradasx").ToString, DevFormatoUnidadINT(cmbuni.Text), 0))
            ' The totals for entries, exits, adjustments and production go through CDbl before
            ' Reemplazardecimales, so these columns must contain numeric text.
            lblcostoentradas.Text = My_Formati(Reemplazardecimales(CDbl(MyData.Rows(0).Item("ptotalentradas").ToString)), DecTot, 1)
            lblsalidas.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("psalidasx").ToString, DevFormatoUnidadINT(cmbuni.Text), 0))
            lblcostosalidas.Text = My_Formati(Reemplazardecimales(CDbl(MyData.Rows(0).Item("ptotalsalidas").ToString)), DecTot, 1)
            lblajustado.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pajustadox").ToString, DevFormatoUnidadINT(cmbuni.Text), 0))
            lblcostoajustado.Text = My_Formati(Reemplazardecimales(CDbl(MyData.Rows(0).Item("ptotalajustado").ToString)), DecTot, 1)
            lblcantproduce.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pproducido").ToString, DevFormatoUnidadINT(cmbuni.Text), 0))
            lblcostoproduce.Text = My_Formati(Reemplazardecimales(CDbl(MyData.Rows(0).Item("ptotalproducido").ToString)), DecTot, 1)

            lblcantingproduce.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pinproduce").ToString, DevFormatoUnidadINT(cmbuni.Text), 0))
            lblcostoingproduce.Text = My_Formati(Reemplazardecimales(CDbl(MyData.Rows(0).Item("ptotinproduce").ToString)), DecTot, 1)

            ' The transfer quantities use unit formatting without Reemplazardecimales.
            LbltrasladosaSuc.Text = My_Formati(MyData.Rows(0).Item("ptrasladoenviado").ToString, DevFormatoUnidadINT(cmbuni.Text), 0)
            LbltrasladosdesdeSuc.Text = My_Formati(MyData.Rows(0).Item("ptrasladorecibido").ToString, DevFormatoUnidadINT(cmbuni.Text), 0)


            lblhoysale.Text = Reemplazardecimales(MyData.Rows(0).Item("phoy").ToString)
            lblhoytotal.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("ptotalhoy").ToString), DecTot, 1)
            lblhoyentra.Text = Reemplazardecimales(MyData.Rows(0).Item("pehoy").ToString)
            lblhoyentratotal.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("petotalhoy").ToString), DecTot, 1)
            ' The last date is stored as year-month-day text and converted to the display format.
            lblutimafecha.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("pfechav").ToString)
            txtsucursal.Text = (Reemplazardecimales(MyData.Rows(0).Item("psucursal").ToString))
            ' The alert and internal code are shown in upper case whatever their stored case.
            txtalerta.Text = UCase((MyData.Rows(0).Item("pobservacion").ToString))
            txtintercode.Text = UCase((MyData.Rows(0).Item("pintercode").ToString))
            ' The expiry flag is loaded first and then forced to Unchecked when pdatevoid is not a
            ' parseable date. As a result, this load never leaves the check box checked unless the
            ' picker has received a date.
            chkvencimeinto.CheckState = Val(MyData.Rows(0).Item("pcahonta").ToString)
            If IsDate(MyData.Rows(0).Item("pdatevoid").ToString) Then
                datfechavence.Value = MyData.Rows(0).Item("pdatevoid").ToString
            Else
                chkvencimeinto.CheckState = CheckState.Unchecked
            End If
            chkrestringe.CheckState = Val(MyData.Rows(0).Item("prestinge").ToString)
            txtpzmax.Text = Val(MyData.Rows(0).Item("prestinmax").ToString)
            txtmaxcomis.Text = Reemplazardecimales(MyData.Rows(0).Item("pcomision").ToString)
            txtmaxdesc.Text = Reemplazardecimales(MyData.Rows(0).Item("pdescuenta").ToString)
            ' A stored lot value above 1 is shown as unchecked rather than mapped to a CheckState.
            ' For example, 2 gives Unchecked instead of Indeterminate, while 0 and 1 map directly.
            If Val(MyData.Rows(0).Item("ploteis").ToString) > 1 Then
                chklotes.CheckState = CheckState.Unchecked
            Else
                chklotes.CheckState = Val(MyData.Rows(0).Item("ploteis").ToString)
            End If

            chktallas.CheckState = Val(MyData.Rows(0).Item("ptallais").ToString)
            Chkcolores.CheckState = Val(MyData.Rows(0).Item("pcoloris").ToString)
            chklock.CheckState = Val(MyData.Rows(0).Item("plock").ToString)
            txtlitros.Text = Reemplazardecimales(MyData.Rows(0).Item("plitros").ToString)
            txtgrado.Text = Val(MyData.Rows(0).Item("pgrados").ToString)
            txtespecie.Text = MyData.Rows(0).Item("pespecie").ToString
            ' pesototal stays 0 unless ptasac is numeric, so a blank or null value is displayed as
            ' a formatted zero.
            Dim pesototal As Double = 0
            If IsNumeric(MyData.Rows(0).Item("ptasac").ToString) Then
                pesototal = CDbl(MyData.Rows(0).Item("ptasac").ToString)
            End If
            lblvtasalocal.Text = My_Formati(pesototal, DecTot, 1)
            txtubicaplace.Text = MyData.Rows(0).Item("pubicaplace").ToString
            ChkVendeNegativo.CheckState = Val(MyData.Rows(0).Item("pwneg").ToString)
            ' The modify-and-add menu item is enabled only after a product has been loaded. The
            ' empty branch disables it.
            ModificarYAgregarToolStripMenuItem.Enabled = True
            ' The derived calculations run after every field is filled. KeepCostoOriginal comes
            ' last, so the Tags capture the label values as they stand once loading and
            ' recalculation are complete.
            CalcularVmonedas()
            IEstadistica(True)
            calcularempaque()
            KeepCostoOriginal()
        Else

            ' With no product found, id boxes are reset to "0" and their name boxes to "". This
            ' keeps each id/name pair consistent.
            txtcode.Text = ""
            txtref.Text = ""
            txtdescribe.Text = ""
            Label37.Text = ""
            txtiddep.Text = "0"
            txtdepartamento.Text = ""
            txtidsublinea.Text = "0"
            TxtsubDepartamento.Text = ""
            txtidsublineaA.Text = "0"
            txtclasificacion.Text = ""
            txtidmarca.Text = "0"
            txtmarca.Text = ""
            txtidprovee.Text = "0"
            txtprovee.Text = ""
            txtgarantia.Text = ""
            txtextras.Text = ""

            lblCostoOtrMoney.Text = "0"

            ' Some fields receive the number 0, which is implicitly converted to the text "0".
            lblcostofullMain.Text = 0
            lblcostohistoric.Text = 0
            txtcostfact.Text = 0
            txtprcosto1.Text = 0

            txtprcosto2.Text = 0
            lblprcosto1.Text = 0
            lblprcosto2.Text = 0
            ' The currency, unit and product type fall back to the names for code 0, while
            ' packaging becomes "N/A" with a quantity of 1.
            cmbmonedappal.Text = DevMonedaSTR(0)
            txtprecio1.Text = "0"
            txtprecio2.Text = "0"
            txtprecio3.Text = "0"
            txtprecio4.Text = "0"
            txtprecio5.Text = "0"
            txtpr1.Text = "0"
            txtpr2.Text = "0"
            txtpr3.Text = "0"
            txtpr4.Text = "0"
            txtpr5.Text = "0"
            cmbuni.Text = DevUniMedidaStr(0)
            ' The tax combo is left blank and LlenarceldasIva is not called in this branch.
            ' Instead, txteiva1 is zeroed directly.
            cmbiva.Text = ""
            cmbempaque.Text = "N/A"
            cmbqtyempaque.Text = "1"
            txteiva1.Text = 0
            txt2mas.Text = "0"
            txt3mas.Text = "0"
            Chkserial.CheckState = CheckState.Unchecked
            cmbtipoA.Text = DevTipoProdSTR(0)
            txtagotado.Text = "0"
            txtexistencia.Text = 0
            txtdeposito1.Text = 0
            txtdeposito2.Text = 0
            txtdeposito3.Text = 0
            txtdeposito4.Text = 0
            txtdeposito5.Text = 0
            txtdeposito6.Text = 0
            txtdeposito7.Text = 0
            txtdeposito8.Text = 0
            txtdeposito9.Text = 0
            txtdeposito10.Text = 0
            txtcomprometido.Text = "0"
            txtenproduce.Text = "0"
            txtapartadoe.Text = "0"
            lblcostocopy.Text = "0"
            lblcostoponderado.Text = "0"
            lblinventinicial.Text = "0"
            lblcostoinicial.Text = "0"
            lblentradas.Text = "0"
            lblcostoentradas.Text = "0"
            lblsalidas.Text = "0"
            lblcostosalidas.Text = "0"
            lblajustado.Text = "0"
            lblcostoajustado.Text = "0"
            lblcantproduce.Text = 0
            lblcostoproduce.Text = 0
            lblcantingproduce.Text = 0
            lblcostoingproduce.Text = 0

            LbltrasladosaSuc.Text = 0
            LbltrasladosdesdeSuc.Text = 0

            lblhoysale.Text = "0"
            lblhoytotal.Text = "0"
            lblhoyentra.Text = 0
            lblhoyentratotal.Text = 0
            lblutimafecha.Text = ""
            txtsucursal.Text = "0"
            txtalerta.Clear()
            txtintercode.Clear()
            chkvencimeinto.CheckState = CheckState.Unchecked
            ' The expiry picker takes the date shown in Main.LblFecaja. That text is implicitly
            ' converted to a Date, so it must be a parseable date.
            datfechavence.Value = Main.LblFecaja.Text
            chkrestringe.CheckState = CheckState.Unchecked
            txtpzmax.Text = 0
            txtmaxcomis.Text = 0
            txtmaxdesc.Text = 0
            chklotes.CheckState = CheckState.Unchecked
            chktallas.CheckState = CheckState.Unchecked
            Chkcolores.CheckState = CheckState.Unchecked
            chklock.CheckState = CheckState.Unchecked
            ChkVendeNegativo.CheckState = CheckState.Unchecked
            lblvtasalocal.Text = 0
            txtlitros.Text = 0
            txtgrado.Text = 0
            txtespecie.Text = ""
            txtubicaplace.Text = ""
            ModificarYAgregarToolStripMenuItem.Enabled = False
            ' In this branch IEstadistica(False) runs before CalcularVmonedas, the reverse of the
            ' found branch. KeepCostoOriginal still runs last.
            IEstadistica(False)
            CalcularVmonedas()
            calcularempaque()
            KeepCostoOriginal()
        End If
    End Sub
    ''' <summary>
    ''' Stores the current cost and the five price label texts in the Tag of the matching editable
    ''' boxes. Editing a box's Text does not change its Tag, so these copies stay as they were when
    ''' the product was loaded.
    ''' </summary>
    Private Sub KeepCostoOriginal()
        txtcostfact.Tag = lblpcosto1.Text

        txtprecio1.Tag = lblpreciop1.Text
        txtprecio2.Tag = lblpreciop2.Text
        txtprecio3.Tag = lblpreciop3.Text
        txtprecio4.Tag = lblpreciop4.Text
        txtprecio5.Tag = lblpreciop5.Text
    End Sub
    ''' <summary>
    ''' While the expiry check box is disabled, this does nothing and leaves the date picker's
    ''' Enabled state unchanged. Otherwise the picker is enabled exactly when the check box is
    ''' Checked; an Indeterminate state disables it.
    ''' </summary>
    Private Sub cambestFcehavence()
        If Not chkvencimeinto.Enabled Then Exit Sub
        If chkvencimeinto.CheckState = Windows.Forms.CheckState.Checked Then
            datfechavence.Enabled = True
            Exit Sub
        End If
        datfechavence.Enabled = False

    End Sub
End Class
