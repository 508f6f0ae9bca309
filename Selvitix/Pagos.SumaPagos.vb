' Runs the payment panel of the sale form. ClearPagos zeroes every payment amount and takes the
' amount due from the sales form. ClearParametros empties the payment details kept in label texts
' and Tags. SumaPagos is the central recalculation: it names the payment type, totals the paid
' amounts into lblpagado, and compares that total against lblfinal to show what is missing or the
' change. Both ClearPagos and SumaPagos end by refreshing the other-currency figures.
Option Explicit On
Imports System.Data.SqlClient
Imports DPFP
Imports DPFP.Capture
Imports Selvitix.ModMain
Imports Selvitix.jsonMesa
Imports System
Imports RestSharp
Imports System.Web.Script.Serialization

Partial Friend Class Pagos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes zero in the DecTot-decimal format into every amount label, so that the later CDbl
    ''' reads in SumaPagos parse. The lblpm labels get a plain "0" instead. lblfinal is copied from
    ''' the sales form's total, so it becomes the amount that SumaPagos measures the payments
    ''' against.
    ''' </summary>
    Public Sub ClearPagos()
        lblcash.Text = My_Formati(0.0, selvitix.ModMain.DecTot, 1)
        lbltdebit.Text = My_Formati(0.0, selvitix.ModMain.DecTot, 1)
        lbltdebit0.Text = My_Formati(0.0, selvitix.ModMain.DecTot, 1)
        lbltdebit1.Text = My_Formati(0.0, selvitix.ModMain.DecTot, 1)
        lbltdebit2.Text = My_Formati(0.0, selvitix.ModMain.DecTot, 1)
        lbltcredit.Text = My_Formati(0.0, selvitix.ModMain.DecTot, 1)
        lbltcredit0.Text = My_Formati(0.0, selvitix.ModMain.DecTot, 1)
        lbltcredit1.Text = My_Formati(0.0, selvitix.ModMain.DecTot, 1)
        lbltcredit2.Text = My_Formati(0.0, selvitix.ModMain.DecTot, 1)
        lblutilizado.Text = My_Formati(0.0, selvitix.ModMain.DecTot, 1)
        lblafav1.Text = My_Formati(0.0, selvitix.ModMain.DecTot, 1)
        lblafav2.Text = My_Formati(0.0, selvitix.ModMain.DecTot, 1)
        lblafav3.Text = My_Formati(0.0, selvitix.ModMain.DecTot, 1)
        lblpmovil.Text = My_Formati(0.0, selvitix.ModMain.DecTot, 1)
        lblpm1.Text = CStr(0)
        lblpm0.Text = CStr(0)
        lblpm2.Text = CStr(0)
        lblcheque.Text = My_Formati(0.0, selvitix.ModMain.DecTot, 1)
        lblotros.Text = My_Formati(0.0, selvitix.ModMain.DecTot, 1)
        lblinternacional.Text = My_Formati(0.0, selvitix.ModMain.DecTot, 1)
        lblotro1.Text = My_Formati(0.0, selvitix.ModMain.DecTot, 1)
        lblotro2.Text = My_Formati(0.0, selvitix.ModMain.DecTot, 1)
        lblreteniva.Text = My_Formati(0.0, selvitix.ModMain.DecTot, 1)
        lblespecial.Text = My_Formati(0.0, selvitix.ModMain.DecTot, 1)
        lblespecial1.Text = My_Formati(0.0, selvitix.ModMain.DecTot, 1)
        lblespecial2.Text = My_Formati(0.0, selvitix.ModMain.DecTot, 1)
        lblpagado.Text = My_Formati(0.0, selvitix.ModMain.DecTot, 1)
        lblcambio.Text = My_Formati(0.0, selvitix.ModMain.DecTot, 1)
        lblcaligtf.Text = My_Formati(0.0, selvitix.ModMain.DecTot, 1)
        lbltotigtf.Text = My_Formati(0.0, selvitix.ModMain.DecTot, 1)
        ' Unchecks the tax box; the tax amount labels above are zeroed at the same time.
        chkcalcularigt.CheckState = CheckState.Unchecked
        lblfinal.Text = My.Forms.ventas.Lbltotalventa.Text
        InformaCambioOtrasMonedas()
    End Sub
    ''' <summary>
    ''' Clears only the detail texts and the Tags of the payment labels. The amounts are left alone,
    ''' so call ClearPagos as well for a full reset.
    ''' </summary>
    Public Sub ClearParametros()
        lbldet_tdebit.Text = ""
        lbldet_tcredit.Text = ""
        lbldet_especial.Text = ""
        lbldet_otrnacional.Text = ""
        lbldet_internacional.Text = ""
        lbldet_cheques.Text = ""
        lbldet_pmovil.Text = ""
        lbltdebit.Tag = ""
        lbltcredit.Tag = ""
        lblespecial.Tag = ""
        lblotros.Tag = ""
        lblinternacional.Tag = ""
        lblcheque.Tag = ""
        lblpmovil.Tag = ""
        lblreteniva.Tag = ""
        LblUltimoPago.Text = "Sin pago seleccionado"
        ' A Tag of 0 goes together with the "no payment selected" text.
        LblUltimoPago.Tag = 0

    End Sub
    ''' <summary>
    ''' Must run after any amount label changes, because the totals, the change and the status
    ''' images are only refreshed here.
    ''' </summary>
    Public Sub SumaPagos()
        lblpgo.BackColor = Color.Gray
        Dim pc As Integer = 0
        pict1.Image = My.Resources._error


        SumaSaldosafav()
        ' esta es la manera mas simple de contruir los pagos
        ' lblpgo.text dice el tipo de pago, ya sea unico o multiple
        ' lblpagado dice el monto pagado
        ' la verdad que en ultimo tiempo, ya es normal que suman mas de un monto, por lo que es MULTIPLE
        ' de todas maneras , lblpgo.text es solo informativo, no se puede tomar como bandera para procesar
        ' IMPORTANTE Tener en cuenta los pagos cpn Anticipos porque se devuelven los pagos
        If lbltipodevenTa.Text = "Venta de Contado" Then
            ' With Option Strict off, each label text is converted to a number for the "> 0" test.
            ' A text that cannot be parsed throws an exception here.
            If lblcash.Text > 0 Then
                ' Each positive amount overwrites lblpgo, so with a single payment the label ends
                ' up holding that medium's name. For example, if only the debit amount is
                ' positive, pc is 1 and lblpgo shows the name for code 2.
                lblpgo.Text = Esther.DevMedioPagoSTR(1)
                pc += 1
            End If
            If lbltdebit.Text > 0 Then
                lblpgo.Text = Esther.DevMedioPagoSTR(2)
                pc += 1
            End If
            If lbltcredit.Text > 0 Then
                lblpgo.Text = Esther.DevMedioPagoSTR(3)
                pc += 1
            End If
            If lblotros.Text > 0 Then
                lblpgo.Text = Esther.DevMedioPagoSTR(4)
                pc += 1
            End If
            If lblinternacional.Text > 0 Then
                lblpgo.Text = Esther.DevMedioPagoSTR(12)
                pc += 1
            End If

            If lblespecial.Text > 0 Then
                ' si se utiliza para descuentos de empleados y no va para bolivares en los libros
                ' pero si para las divisas
                ' se presumia que se utliza para adelantars quince y ese pago es dolares efectivo
                ' tambien se presume que periodo a fin de periodo es ese pago
                ' es dolares
                lblpgo.Text = Esther.DevMedioPagoSTR(5)
                pc += 1
            End If
            If lblcheque.Text > 0 Then
                lblpgo.Text = Esther.DevMedioPagoSTR(6)
                pc += 1
            End If
            If lblutilizado.Text > 0 Then
                lblpgo.Text = Esther.DevMedioPagoSTR(7)
                pc += 1
            End If
            If lblpmovil.Text > 0 Then
                lblpgo.Text = Esther.DevMedioPagoSTR(9)
                pc += 1
            End If
            ' este pago no tiene codigo de venezuelan payment, es local para recargso y anticipos
            If lblpayprev.Text > 0 Then
                ' Uses code 7, the same code as lblutilizado, so the two show the same medium
                ' name.
                lblpgo.Text = Esther.DevMedioPagoSTR(7)
                pc += 1
            End If
            If lblreteniva.Text > 0 Then
                lblpgo.Text = Esther.DevMedioPagoSTR(8)
                pc += 1
            End If
            ' No positive amount gives code 20 on a red background. Two or more, for example cash
            ' plus debit with pc = 2, replace the last single name with code 10.
            If pc = 0 Then
                lblpgo.Text = Esther.DevMedioPagoSTR(20)
                lblpgo.BackColor = Color.Red
            ElseIf pc > 1 Then
                lblpgo.Text = Esther.DevMedioPagoSTR(10)
            End If
        Else
            ' venta de credito 
            ' si es credito sin pago o con pago, solo sera un pago
            ClearPagos
            lblpgo.Text = Esther.DevMedioPagoSTR(0)
            pict1.Image = My.Resources.accept
        End If
        ' Turns the name shown in lblpgo back into its numeric code and stores it in the Tag.
        lblpgo.Tag = Esther.DevMedioPagoINT(lblpgo.Text)
        Dim valor As Double
        ' Adds eleven amount labels. lblpayprev is included in the total, but ClearPagos does not
        ' zero it.
        valor = CDbl(lblcash.Text) +
                CDbl(lbltdebit.Text) +
                CDbl(lbltcredit.Text) +
                CDbl(lblutilizado.Text) +
                CDbl(lblpayprev.Text) +
                CDbl(lblcheque.Text) +
                CDbl(lblotros.Text) +
                CDbl(lblreteniva.Text) +
                CDbl(lblespecial.Text) +
                CDbl(lblpmovil.Text) +
                CDbl(lblinternacional.Text)

        lblpagado.Text = My_Formati(valor, selvitix.ModMain.DecTot, 1)
        ' The difference is paid minus due. With 80 paid and 100 due it is -20, and the first
        ' branch shows it as 20 in red under "Falta". With 120 paid it is +20, shown in green as
        ' change.
        lblcambio.Text = My_Formati(CDbl(lblpagado.Text) - CDbl(lblfinal.Text), selvitix.ModMain.DecTot, 1)
        If CDbl(lblpagado.Text) < CDbl(lblfinal.Text) Then
            lbldetcambio.Text = "Falta " & Mone.ToString()
            ' Math.Abs is needed because the shortfall is stored as a negative value.
            lblcambio.Text = My_Formati(Math.Abs(CDbl(lblcambio.Text)), selvitix.ModMain.DecTot, 1)
            lblcambio.BackColor = Color.Red
            lblcambio.ForeColor = Color.White
            pict1.Image = My.Resources._error
        ElseIf CDbl(lblpagado.Text) > CDbl(lblfinal.Text) Then
            lbldetcambio.Text = "Cambio " & Mone.ToString()
            pict1.Image = My.Resources.accept
            lblcambio.BackColor = Color.Green
            lblcambio.ForeColor = Color.White
        Else
            lbldetcambio.Text = "Sin Cambio " & Mone.ToString()
            pict1.Image = My.Resources.accept
            lblcambio.BackColor = Color.Gainsboro
            lblcambio.ForeColor = Color.Maroon
        End If
        ValidarImagesdescRecIgtf()
        InformaCambioOtrasMonedas()
    End Sub
    ''' <summary>
    ''' Clears the discount, surcharge and tax images first, so an amount that dropped back to zero
    ''' loses its tick. Then each positive amount sets its tick again.
    ''' </summary>
    Public Sub ValidarImagesdescRecIgtf()
        pidcto.Image = Nothing
        pirecargo.Image = Nothing
        piigtf.Image = Nothing
        If CDbl(lbldesc1.Text) > 0 Then pidcto.Image = My.Resources.accept
        If CDbl(lblrecar.Text) > 0 Then pirecargo.Image = My.Resources.accept
        If CDbl(lbltotigtf.Text) > 0 Then piigtf.Image = My.Resources.accept
    End Sub

    ''' <summary>
    ''' Hands off to the menu item, so both controls run the same invoicing path.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FacturarToolStripMenuItem.PerformClick()
    End Sub

    Private Sub FacturarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FacturarToolStripMenuItem.Click
        ' Invoicing is done by FacturarLegal, called here with argument 0.
        FacturarLegal(0)
    End Sub
End Class
