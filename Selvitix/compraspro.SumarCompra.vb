' SumarCompra rebuilds the purchase totals from the DbProductos grid. For each row it picks a unit
' price, applies up to four chained percentage discounts and adds the result to one of six tax
' buckets. Each bucket then gets three chained global discounts and one surcharge, an optional
' currency conversion and a fixed deduction. The resulting bases, taxes and totals are written to
' labels. The KeyPress handlers limit the numeric boxes to digits and separators and move focus
' along a chain on Enter, while the TextChanged handlers call SumarValorLocal only while the box
' being edited has focus.
Imports MySql.Data
Imports MySql.Data.MySqlClient

Imports System
Imports System.Drawing.Printing
Imports ZXing
Imports System.Drawing.Text
Imports System.Web.Script.Serialization
Imports System.Security.Cryptography
Imports iTextSharp.text.pdf
Imports PrtFiscal_DevPrSeInst
Imports System.Net.Mail
Imports Fiscal_Ecf

Partial Public Class compraspro
    Inherits System.Windows.Forms.Form

    Public Sub SumarCompra()
        ' Empty or non-numeric freight and other-charge boxes are reset to 0, so the CDbl calls on
        ' them near the end of the method get a number.
        If Not IsNumeric(txtotr.Text) Then txtotr.Text = 0
        If Not IsNumeric(txtflt.Text) Then txtflt.Text = 0
        Dim i As Short
        Dim Totalpies, Iva1, Iva2, Iva3, Iva4, Iva5, Ivaex, Ivag As Double
        Dim ctmon As Boolean = False
        Dim PrecioX As Double
        Dim DescuentoXProducto As Double = 0
        ' ctmon switches the row loop to secondary-currency prices and enables the conversion
        ' block further down. It is set only when the rate box holds a positive number and the
        ' selected currency text differs from Mone.
        If CDbl(txttasacambio.Text) > 0 And cmbtipomenda.Text <> Mone.ToString Then
            ctmon = True
        End If

        ' Reset on each pass, so the flag reflects only rows marked "NO" in the current grid.
        alertarFalla = False

        ' Grid columns read here: 23 is the tax name, 20 is compared with Mone, 5 and 8 are
        ' prices, 55 is a rate multiplied by column 1, 22, 44, 45 and 46 are discount percentages,
        ' and 56 is the "NO" marker.
        For i = 0 To DbProductos.Rows.Count - 1
            Dim NameProdutTaxS As String = DbProductos.Item(23, i).Value
            Dim ProducTaxS As String = DbProductos.Item(20, i).Value

            Dim PrecioVenta As Double = 0   'Cambia a minorista
            Dim PrecioVentaS As Double = 0

            ' Column 5 is the default price, and a non-numeric cell leaves it at 0.
            If IsNumeric(DbProductos.Item(5, i).Value) Then PrecioVenta = DbProductos.Item(5, i).Value     'Precio Minorista
            If ctmon = True Then
                ' In secondary-currency mode a numeric column 8 replaces the column 5 price. A row
                ' whose column 20 equals Mone and whose column 55 is numeric is then priced again
                ' as column 55 times column 1, passed through My_Formati.
                If IsNumeric(DbProductos.Item(8, i).Value) Then PrecioVenta = DbProductos.Item(8, i).Value     'Precio Minorista en Moneda secundaria
                If ProducTaxS = Mone.ToString Then      'Si el item parte de otra moneda
                    If IsNumeric(DbProductos.Item(55, i).Value) Then
                        Dim pcontrate As Double = DbProductos.Item(55, i).Value
                        PrecioVenta = My_Formati(pcontrate * CDbl(DbProductos.Item(1, i).Value), DecTot, 0)
                    End If
                End If
            End If

            ' PrecioVenta keeps the undiscounted price for the Ivag total, and PrecioX carries the
            ' discounted price into the buckets.
            PrecioX = PrecioVenta
            '--------- Descuentos x Producto

            PrecioVentaS = DbProductos.Item(22, i).Value
            ' The four discounts are chained, and each one is taken from the price left by the one
            ' before. For example, 100 with 10 then 5 gives 10 off to 90, then 4.5 off to 85.5,
            ' and DescuentoXProducto grows by 14.5. A zero or negative percentage is skipped.
            If PrecioVentaS > 0 Then
                PrecioVentaS = (PrecioX * PrecioVentaS) / 100
                PrecioX = PrecioX - PrecioVentaS
                DescuentoXProducto = DescuentoXProducto + PrecioVentaS
            End If
            PrecioVentaS = DbProductos.Item(44, i).Value
            If PrecioVentaS > 0 Then
                PrecioVentaS = (PrecioX * PrecioVentaS) / 100
                PrecioX = PrecioX - PrecioVentaS
                DescuentoXProducto = DescuentoXProducto + PrecioVentaS
            End If
            PrecioVentaS = DbProductos.Item(45, i).Value
            If PrecioVentaS > 0 Then
                PrecioVentaS = (PrecioX * PrecioVentaS) / 100
                PrecioX = PrecioX - PrecioVentaS
                DescuentoXProducto = DescuentoXProducto + PrecioVentaS
            End If
            PrecioVentaS = DbProductos.Item(46, i).Value
            If PrecioVentaS > 0 Then
                PrecioVentaS = (PrecioX * PrecioVentaS) / 100
                PrecioX = PrecioX - PrecioVentaS
                DescuentoXProducto = DescuentoXProducto + PrecioVentaS
            End If


            'Imponibles
            Select Case NameProdutTaxS
                ' Cases are tested in order from DevTaxNameSTR(1) to DevTaxNameSTR(5), so a name
                ' repeated in that list lands in the lowest index. Any name that matches none of
                ' them, including an empty one, goes to the exempt bucket.
                Case DevTaxNameSTR(1)
                    Iva1 = Iva1 + PrecioX

                Case DevTaxNameSTR(2)
                    Iva2 = Iva2 + PrecioX

                Case DevTaxNameSTR(3)
                    Iva3 = Iva3 + PrecioX

                Case DevTaxNameSTR(4)
                    Iva4 = Iva4 + PrecioX

                Case DevTaxNameSTR(5)
                    Iva5 = Iva5 + PrecioX

                Case Else
                    Ivaex = Ivaex + PrecioX

            End Select


            ' Rows marked "NO" are highlighted and raise alertarFalla, but they are still counted
            ' in every total.
            If DbProductos.Item(56, i).Value = "NO" Then
                ColorearUnaLinea(DbProductos, i, Color.LightPink)
                alertarFalla = True
            End If


            If IsNumeric(DbProductos.Item(1, i).Value) Then
                Totalpies = Totalpies + CDbl(DbProductos.Item(1, i).Value)
            End If
            ' Ivag adds up the gross prices before any discount and is shown in lbls1.
            Ivag = Ivag + PrecioVenta

        Next
        Dim DescuentosX1, DescuentosX2, AjustLinea, RecargosX3 As Double

        DescuentosX2 = 0
        DescuentosX1 = 0
        RecargosX3 = 0
        AjustLinea = 0

        ' Buckets are passed through My_Formati before the global percentages are taken from them.
        Iva1 = My_Formati(Iva1, DecTot, 0)
        Iva2 = My_Formati(Iva2, DecTot, 0)
        Iva3 = My_Formati(Iva3, DecTot, 0)
        Iva4 = My_Formati(Iva4, DecTot, 0)
        Iva5 = My_Formati(Iva5, DecTot, 0)
        Ivaex = My_Formati(Ivaex, DecTot, 0)

        ' For each bucket, txtdesc1, txtdesc2 and txtdesc3 are applied in sequence on the
        ' shrinking base, and then txtrec is added on the discounted base. For example, base 200
        ' with 10, 5, 0 and 2 gives 180, then 171, then 171, then 174.42. Discounts add up in
        ' DescuentosX2 and the surcharge in RecargosX3.
        DescuentosX1 = My_Formati((Iva1 * CDbl(txtdesc1.Text)) / 100, DecTot, 0)
        Iva1 = Iva1 - DescuentosX1
        DescuentosX2 = DescuentosX2 + DescuentosX1

        DescuentosX1 = My_Formati((Iva1 * CDbl(txtdesc2.Text)) / 100, DecTot, 0)
        Iva1 = Iva1 - DescuentosX1
        DescuentosX2 = DescuentosX2 + DescuentosX1

        DescuentosX1 = My_Formati((Iva1 * CDbl(txtdesc3.Text)) / 100, DecTot, 0)
        Iva1 = Iva1 - DescuentosX1
        DescuentosX2 = DescuentosX2 + DescuentosX1

        AjustLinea = My_Formati((Iva1 * CDbl(txtrec.Text)) / 100, DecTot, 0)
        Iva1 = Iva1 + AjustLinea
        RecargosX3 = RecargosX3 + AjustLinea

        '----------------Iva 2
        DescuentosX1 = My_Formati((Iva2 * CDbl(txtdesc1.Text)) / 100, DecTot, 0)
        Iva2 = Iva2 - DescuentosX1
        DescuentosX2 = DescuentosX2 + DescuentosX1

        DescuentosX1 = My_Formati((Iva2 * CDbl(txtdesc2.Text)) / 100, DecTot, 0)
        Iva2 = Iva2 - DescuentosX1
        DescuentosX2 = DescuentosX2 + DescuentosX1

        DescuentosX1 = My_Formati((Iva2 * CDbl(txtdesc3.Text)) / 100, DecTot, 0)
        Iva2 = Iva2 - DescuentosX1
        DescuentosX2 = DescuentosX2 + DescuentosX1

        AjustLinea = My_Formati((Iva2 * CDbl(txtrec.Text)) / 100, DecTot, 0)
        Iva2 = Iva2 + AjustLinea
        RecargosX3 = RecargosX3 + AjustLinea

        '----------------Iva 3
        DescuentosX1 = My_Formati((Iva3 * CDbl(txtdesc1.Text)) / 100, DecTot, 0)
        Iva3 = Iva3 - DescuentosX1
        DescuentosX2 = DescuentosX2 + DescuentosX1

        DescuentosX1 = My_Formati((Iva3 * CDbl(txtdesc2.Text)) / 100, DecTot, 0)
        Iva3 = Iva3 - DescuentosX1
        DescuentosX2 = DescuentosX2 + DescuentosX1

        DescuentosX1 = My_Formati((Iva3 * CDbl(txtdesc3.Text)) / 100, DecTot, 0)
        Iva3 = Iva3 - DescuentosX1
        DescuentosX2 = DescuentosX2 + DescuentosX1

        AjustLinea = My_Formati((Iva3 * CDbl(txtrec.Text)) / 100, DecTot, 0)
        Iva3 = Iva3 + AjustLinea
        RecargosX3 = RecargosX3 + AjustLinea

        '----------------Iva 4
        DescuentosX1 = My_Formati((Iva4 * CDbl(txtdesc1.Text)) / 100, DecTot, 0)
        Iva4 = Iva4 - DescuentosX1
        DescuentosX2 = DescuentosX2 + DescuentosX1

        DescuentosX1 = My_Formati((Iva4 * CDbl(txtdesc2.Text)) / 100, DecTot, 0)
        Iva4 = Iva4 - DescuentosX1
        DescuentosX2 = DescuentosX2 + DescuentosX1

        DescuentosX1 = My_Formati((Iva4 * CDbl(txtdesc3.Text)) / 100, DecTot, 0)
        Iva4 = Iva4 - DescuentosX1
        DescuentosX2 = DescuentosX2 + DescuentosX1

        AjustLinea = My_Formati((Iva4 * CDbl(txtrec.Text)) / 100, DecTot, 0)
        Iva4 = Iva4 + AjustLinea
        RecargosX3 = RecargosX3 + AjustLinea

        '----------------Iva 5
        DescuentosX1 = My_Formati((Iva5 * CDbl(txtdesc1.Text)) / 100, DecTot, 0)
        Iva5 = Iva5 - DescuentosX1
        DescuentosX2 = DescuentosX2 + DescuentosX1

        DescuentosX1 = My_Formati((Iva5 * CDbl(txtdesc2.Text)) / 100, DecTot, 0)
        Iva5 = Iva5 - DescuentosX1
        DescuentosX2 = DescuentosX2 + DescuentosX1

        DescuentosX1 = My_Formati((Iva5 * CDbl(txtdesc3.Text)) / 100, DecTot, 0)
        Iva5 = Iva5 - DescuentosX1
        DescuentosX2 = DescuentosX2 + DescuentosX1

        AjustLinea = My_Formati((Iva5 * CDbl(txtrec.Text)) / 100, DecTot, 0)
        Iva5 = Iva5 + AjustLinea
        RecargosX3 = RecargosX3 + AjustLinea

        '----------------Exentos
        DescuentosX1 = My_Formati((Ivaex * CDbl(txtdesc1.Text)) / 100, DecTot, 0)
        ' The exempt bucket gets the same discount and surcharge sequence as the taxed ones.
        Ivaex = Ivaex - DescuentosX1
        DescuentosX2 = DescuentosX2 + DescuentosX1

        DescuentosX1 = My_Formati((Ivaex * CDbl(txtdesc2.Text)) / 100, DecTot, 0)
        Ivaex = Ivaex - DescuentosX1
        DescuentosX2 = DescuentosX2 + DescuentosX1

        DescuentosX1 = My_Formati((Ivaex * CDbl(txtdesc3.Text)) / 100, DecTot, 0)
        Ivaex = Ivaex - DescuentosX1
        DescuentosX2 = DescuentosX2 + DescuentosX1

        AjustLinea = My_Formati((Ivaex * CDbl(txtrec.Text)) / 100, DecTot, 0)
        Ivaex = Ivaex + AjustLinea
        RecargosX3 = RecargosX3 + AjustLinea

        ' Conversion comes after all percentage steps, so the percentages work in the original
        ' amounts. The bucket, gross and discount totals all go through PriceInDifMoneyUPS with
        ' the same rate.
        If ctmon = True Then
            Iva1 = PriceInDifMoneyUPS(Iva1, CDbl(txttasacambio.Text))
            Iva2 = PriceInDifMoneyUPS(Iva2, CDbl(txttasacambio.Text))
            Iva3 = PriceInDifMoneyUPS(Iva3, CDbl(txttasacambio.Text))
            Iva4 = PriceInDifMoneyUPS(Iva4, CDbl(txttasacambio.Text))
            Iva5 = PriceInDifMoneyUPS(Iva5, CDbl(txttasacambio.Text))
            Ivaex = PriceInDifMoneyUPS(Ivaex, CDbl(txttasacambio.Text))
            Ivag = PriceInDifMoneyUPS(Ivag, CDbl(txttasacambio.Text))
            DescuentosX2 = PriceInDifMoneyUPS(DescuentosX2, CDbl(txttasacambio.Text))
            RecargosX3 = PriceInDifMoneyUPS(RecargosX3, CDbl(txttasacambio.Text))
            DescuentoXProducto = PriceInDifMoneyUPS(DescuentoXProducto, CDbl(txttasacambio.Text))
        End If
        ' Fixed per-bucket deductions are normalised to 0 when blank. They are subtracted after
        ' the conversion, so they act on converted amounts.
        If Not IsNumeric(txtdescuentog1.Text) Then txtdescuentog1.Text = 0
        If Not IsNumeric(txtdescuentog2.Text) Then txtdescuentog2.Text = 0
        If Not IsNumeric(txtdescuentog3.Text) Then txtdescuentog3.Text = 0
        If Not IsNumeric(txtdescuentog4.Text) Then txtdescuentog4.Text = 0
        If Not IsNumeric(txtdescuentog5.Text) Then txtdescuentog5.Text = 0
        If Not IsNumeric(txtdescuentogex.Text) Then txtdescuentogex.Text = 0
        Iva1 = Iva1 - txtdescuentog1.Text
        Iva2 = Iva2 - txtdescuentog2.Text
        Iva3 = Iva3 - txtdescuentog3.Text
        Iva4 = Iva4 - txtdescuentog4.Text
        Iva5 = Iva5 - txtdescuentog5.Text
        Ivaex = Ivaex - txtdescuentogex.Text

        ' The sum of the fixed deductions is shown on its own in LblAjustBases.
        Dim TotalOtrosDescurec As Double = CDbl(txtdescuentog1.Text) + CDbl(txtdescuentog2.Text) + CDbl(txtdescuentog3.Text) + CDbl(txtdescuentog4.Text) + CDbl(txtdescuentog5.Text) + CDbl(txtdescuentogex.Text)

        ' Calls with mode 1 produce the label text, and several of these labels are parsed back
        ' with CDbl below.
        lbls1.Text = My_Formati(Ivag, DecTot, 1)
        lbl1.Text = My_Formati(Iva1, DecTot, 1)
        lbl2.Text = My_Formati(Iva2, DecTot, 1)
        lbl3.Text = My_Formati(Iva3, DecTot, 1)
        lbl4.Text = My_Formati(Iva4, DecTot, 1)
        lbl5.Text = My_Formati(Iva5, DecTot, 1)
        lblex.Text = My_Formati(Ivaex, DecTot, 1)

        ' Tax per bucket is base times rate divided by 100, with the rate first passed through
        ' Format "00.00". For example, base 174.42 at rate 16 gives 27.9072 before My_Formati.
        ' Buckets 1 to 3 use ModMain rates, bucket 4 is multiplied by 0, and bucket 5 and exempt
        ' get no tax label.
        lbli1.Text = My_Formati((Iva1 * CDbl(Format(ModMain.Iva1, "00.00"))) / 100, DecTot, 1)
        lbli2.Text = My_Formati((Iva2 * CDbl(Format(ModMain.Iva2, "00.00"))) / 100, DecTot, 1)
        lbli3.Text = My_Formati((Iva3 * CDbl(Format(ModMain.Iva3, "00.00"))) / 100, DecTot, 1)
        lbli4.Text = My_Formati((Iva4 * CDbl(Format(0, "00.00"))) / 100, DecTot, 1)

        Dim ImpTot As Double = 0
        ' The label shows the Txtigtf amount only when it is positive and the grid has rows, but
        ' ImpTot is still added to the final total whenever Txtigtf is numeric.
        lblfinaligtf.Text = 0
        If IsNumeric(Txtigtf.Text) Then
            ImpTot = CDbl(Txtigtf.Text)
            If ImpTot > 0 And DbProductos.Rows.Count > 0 Then lblfinaligtf.Text = My_Formati(ImpTot, DecTot, 1)
        End If
        Dim TotalIva As Double = Iva1 + Iva2 + Iva3 + Iva4 + Iva5 + Ivaex
        ' Taxes are summed from the formatted label text rather than the raw products, so the
        ' total matches what is displayed.
        Dim Impuestos As Double = CDbl(lbli1.Text) + CDbl(lbli2.Text) + CDbl(lbli3.Text) + CDbl(lbli4.Text)
        lbltfletes.Text = My_Formati(CDbl(txtotr.Text) + CDbl(txtflt.Text), DecTot, 1)
        LblDescxprod.Text = My_Formati(DescuentoXProducto, DecTot, 1)
        LblDescGlobal.Text = My_Formati(DescuentosX2, DecTot, 1)
        LblRecGlobal.Text = My_Formati(RecargosX3, DecTot, 1)
        LblAjustBases.Text = My_Formati(TotalOtrosDescurec, DecTot, 1)

        LblTotItems.Text = DbProductos.RowCount

        ' The pre-charges total is bases plus taxes, and the final total also adds freight, other
        ' charges and ImpTot.
        lbltotalantes.Text = My_Formati(TotalIva + Impuestos, DecTot, 1)
        lbltotalfinal.Text = My_Formati(TotalIva + Impuestos + CDbl(lbltfletes.Text) + ImpTot, DecTot, 1)
        lbltotalcompra.Text = lbltotalfinal.Text

        ' The secondary amount is the final total divided by the rate, so 1000 at rate 40 gives
        ' 25. A rate of 0 or below leaves it at 0.
        Dim tasaopc As Double = CDbl(txttasacambio.Text)
        lbltotramon.Text = My_Formati(0, DecTot, 1)
        If tasaopc > 0 Then
            lbltotramon.Text = My_Formati(CDbl(lbltotalfinal.Text) / tasaopc, DecTot, 1)
        End If
    End Sub

    ''' <summary>
    ''' Separator keys are passed through Cambiadecimales. Any key other than a digit, backspace,
    ''' Enter, comma or period is replaced by ChrW(0), which suppresses it. Enter then moves focus,
    ''' giving the chain txtajusti, txtotri, txtPLanillaImport, txtExpediente, txtderi.
    ''' </summary>
    Private Sub txtotri_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtotri.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0"c To "9"c, ChrW(8), ChrW(13), ","c, "."c
            Case Else
                e.KeyChar = ChrW(0)
        End Select
        If e.KeyChar = ChrW(13) Then
            txtPLanillaImport.Focus()
        End If
    End Sub
    ''' <summary>
    ''' No character filtering is done here, and only Enter is acted on.
    ''' </summary>
    Private Sub txtPLanillaImport_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPLanillaImport.KeyPress
        If e.KeyChar = ChrW(13) Then
            txtExpediente.Focus()
        End If
    End Sub
    Private Sub txtExpediente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtExpediente.KeyPress
        If e.KeyChar = ChrW(13) Then
            txtderi.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Second chain: txtprobase, txtflt, txtotr, txtfl1, txtfl2, txtindirec.
    ''' </summary>
    Private Sub Txtotr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtotr.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0"c To "9"c, ChrW(8), ChrW(13), ","c, "."c
            Case Else
                e.KeyChar = ChrW(0)
        End Select
        If e.KeyChar = ChrW(13) Then
            txtfl1.Focus()
        End If

    End Sub


    Private Sub Txtprobase_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprobase.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0"c To "9"c, ChrW(8), ChrW(13), ","c, "."c
            Case Else
                e.KeyChar = ChrW(0)
        End Select
        If e.KeyChar = ChrW(13) Then
            txtflt.Focus()
        End If

    End Sub

    Private Sub Txtflt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtflt.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0"c To "9"c, ChrW(8), ChrW(13), ","c, "."c
            Case Else
                e.KeyChar = ChrW(0)
        End Select
        If e.KeyChar = ChrW(13) Then
            txtotr.Focus()
        End If
    End Sub

    Private Sub Txtfl1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtfl1.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0"c To "9"c, ChrW(8), ChrW(13), ","c, "."c
            Case Else
                e.KeyChar = ChrW(0)
        End Select
        If e.KeyChar = ChrW(13) Then
            txtfl2.Focus()
        End If
    End Sub
    Private Sub Txtfl2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtfl2.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0"c To "9"c, ChrW(8), ChrW(13), ","c, "."c
            Case Else
                e.KeyChar = ChrW(0)
        End Select
        If e.KeyChar = ChrW(13) Then
            txtindirec.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Despite its name, this handler is attached to txtfletei and moves focus to txtseguroi.
    ''' </summary>
    Private Sub Txtaranc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtfletei.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0"c To "9"c, ChrW(8), ChrW(13), ","c, "."c
            Case Else
                e.KeyChar = ChrW(0)
        End Select
        If e.KeyChar = ChrW(13) Then
            txtseguroi.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Despite its name, this handler is attached to txtajusti and starts the first focus chain.
    ''' </summary>
    Private Sub Txtotr1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtajusti.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0"c To "9"c, ChrW(8), ChrW(13), ","c, "."c
            Case Else
                e.KeyChar = ChrW(0)
        End Select
        If e.KeyChar = ChrW(13) Then
            txtotri.Focus()
        End If
    End Sub

    Private Sub Txtflt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtflt.TextChanged
        ' The Focused check stops recalculation when the text is changed by code, such as the
        ' reset to 0 at the start of SumarCompra.
        If Not txtflt.Focused Then Exit Sub
        SumarValorLocal()
    End Sub
    Private Sub Txtotr_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtotr.TextChanged
        If Not txtotr.Focused Then Exit Sub
        SumarValorLocal()
    End Sub

    Private Sub Txtprobase_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtprobase.TextChanged
        If Not txtprobase.Focused Then Exit Sub
        ' Setting the text to 0 raises TextChanged again while the box still has focus. "0" is
        ' numeric, so that second call runs SumarValorLocal.
        If Not IsNumeric(txtprobase.Text) Then
            txtprobase.Text = 0
        Else
            SumarValorLocal()
        End If
    End Sub

    Private Sub Txtfl1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfl1.TextChanged
        If Not txtfl1.Focused Then Exit Sub
        SumarValorLocal()
    End Sub

    Private Sub Txtfl2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfl2.TextChanged
        If Not txtfl2.Focused Then Exit Sub
        SumarValorLocal()
    End Sub


    ''' <summary>
    ''' Label23, lbldicepor and LinkLabel6 are shown or hidden together according to truep. Label23
    ''' text is rebuilt from cmbprotocolo, and ilop is written into lblpaneloc.
    ''' </summary>
    Public Sub Functionpaneloc(ByVal ilop As Integer, ByVal truep As Boolean)
        Label23.Visible = truep
        Label23.Text = "Incluyendo desde " & cmbprotocolo.Text
        lbldicepor.Visible = truep
        LinkLabel6.Visible = truep
        lblpaneloc.Text = ilop

    End Sub


End Class
