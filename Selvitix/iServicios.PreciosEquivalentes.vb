' Rewrites the sale prices of services whose equivalence currency field is zero so they are
' expressed in the currency picked in the main currency combo, and handles changes to that combo
' on the form. AfectarPreciosEquivalentesSer loads the matching servicios rows into a grid kept
' only in memory, rebuilds each row's cost, strips tax from the four prices, converts them with
' the chosen currency's exchange value, recomputes the margins and writes each row back with its
' own UPDATE, forwarding it to branches when branch mode is on. The combo's selection handler
' first restores the cost and price boxes from their Tag values, then runs the form's
' recalculation steps in a fixed order. The bulk update shares the class-level connection CoN,
' MyCommand, MyAdapter and MyData.
Imports MySql.Data.MySqlClient
Imports DPFP
Imports System.Security.Cryptography

Partial Public Class iServicios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nosaqc counts failed local updates and Seguirc counts statements forwarded to branches; both
    ''' start at zero as Integer locals, and the final message is built from them.
    ''' </summary>
    Public Sub AfectarPreciosEquivalentesSer()
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
        ' The grid is never displayed and serves only as a row store; turning off
        ' AllowUserToAddRows keeps the blank new-row placeholder out, so RowCount equals the
        ' number of loaded rows.
        Dim Ser_Afeccion As New DataGridView
        ' MoneSel is resolved once and used both for the exchange value in every conversion and as
        ' the smoneydif written back to each row.
        Dim MoneSel As Integer = DevMonedaID(Me.cmbmonedappal.Text)
        Ser_Afeccion.Columns.Clear()
        Ser_Afeccion.Rows.Clear()
        Ser_Afeccion.AllowUserToAddRows = False
        'Limpia la busqueda del grid del inventario
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim ComandoInv As String = "select scode, scosto, sventa1, sporc1, sventa2, sporc2, sventa3, sporc3, sventa4,sporc4,siva,scostoreal,sgastos,sdesc1,semptychk,smoneydif FROM servicios"
        ' Only rows with smoneydif=0 are loaded, and the UPDATE stores MoneSel there, so converted
        ' rows are not picked up again by a later run unless the selected currency ID is 0.
        MyCommand.CommandText = ComandoInv & " where smoneydif=0 order by sdescribe asc;"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Ser_Afeccion.Rows.Clear()
            Ser_Afeccion.Columns.Clear()
            ' The loops below read cells by position: 0 code, 1 cost, 2-9 the four prices with
            ' their percentages, 10 tax name, 11 real cost, 12 expenses, 13 discount; 15-17 are
            ' filled with zeros.
            Ser_Afeccion.Columns.Add(0, "Code")
            Ser_Afeccion.Columns.Add(1, "costo")
            Ser_Afeccion.Columns.Add(2, "p1")
            Ser_Afeccion.Columns.Add(3, "por1")
            Ser_Afeccion.Columns.Add(4, "p2")
            Ser_Afeccion.Columns.Add(5, "por2")
            Ser_Afeccion.Columns.Add(6, "p3")
            Ser_Afeccion.Columns.Add(7, "por3")
            Ser_Afeccion.Columns.Add(8, "p4")
            Ser_Afeccion.Columns.Add(9, "por4")
            Ser_Afeccion.Columns.Add(10, IVApais.ToString)
            Ser_Afeccion.Columns.Add(11, "Factura")
            Ser_Afeccion.Columns.Add(12, "p1")
            Ser_Afeccion.Columns.Add(13, "p2")
            Ser_Afeccion.Columns.Add(14, "TP")
            Ser_Afeccion.Columns.Add(15, "p5")
            Ser_Afeccion.Columns.Add(16, "por5")
            Ser_Afeccion.Columns.Add(17, "puni")
            Ser_Afeccion.Columns.Add(18, "tmon")
            ' Tax is stored as its name through DevTaxNameSTR, which is why the tax rate is later
            ' found by comparing names rather than numbers.
            For i As Integer = 0 To MyData.Rows.Count - 1 Step 1
                'add to grid
                Ser_Afeccion.Rows.Add(MyData.Rows(i)("scode").ToString, _
                                       Reemplazardecimales(MyData.Rows(i)("scosto").ToString), _
                                       Reemplazardecimales(MyData.Rows(i)("sventa1").ToString), _
                                       Reemplazardecimales(MyData.Rows(i)("sporc1").ToString), _
                                       Reemplazardecimales(MyData.Rows(i)("sventa2").ToString), _
                                       Reemplazardecimales(MyData.Rows(i)("sporc2").ToString), _
                                       Reemplazardecimales(MyData.Rows(i)("sventa3").ToString), _
                                       Reemplazardecimales(MyData.Rows(i)("sporc3").ToString), _
                                       Reemplazardecimales(MyData.Rows(i)("sventa4").ToString), _
                                       Reemplazardecimales(MyData.Rows(i)("sporc4").ToString), _
                                       DevTaxNameSTR(Val(MyData.Rows(i)("siva").ToString)), _
                                       Reemplazardecimales(MyData.Rows(i)("scostoreal").ToString), _
                                       Reemplazardecimales(MyData.Rows(i)("sgastos").ToString), _
                                       Reemplazardecimales(MyData.Rows(i)("sdesc1").ToString), _
                                        MyData.Rows(i)("semptychk").ToString, _
                                        0, _
                                        0, _
                                        0, _
                                        Val(MyData.Rows(i)("smoneydif").ToString))
            Next
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        Finally
            CN_Close(CoN)
        End Try
        ' An empty grid covers both no matching rows and a query whose exception was caught above;
        ' either way nothing is updated.
        If Ser_Afeccion.RowCount = 0 Then
            MsgBox("¡No existen registros con el Valor de Equivalencia igual a la moneda principal (" & Mone.ToString & ")!", 48 + 0, "No se encontraron coincidencias")
            Exit Sub
        End If
        Dim por As Integer
        Dim IvaVal As Double
        Dim pUni As Integer
        Dim tStr As String
        Dim DecimalesP As Integer
        DecimalesP = DecTot
        Dim Costo As Double
        Dim V1 As Double
        Dim V2 As Double
        Dim V3 As Double
        Dim V4 As Double
        Dim por1 As Double
        Dim por2 As Double
        Dim por3 As Double
        Dim por4 As Double
        Dim preX As String
        Dim CostoReal As Double
        Dim Gastosi As Double
        Dim Desc1 As Double
        Dim Seguirc As Integer
        Dim Nosaqc As Integer
        For por = 0 To Ser_Afeccion.RowCount - 1 Step 1
            Dim AfectaPreciosVenta As Boolean = False
            Dim CambiaCosto As Boolean = False
            Dim cantidadActual As Double = 0
            ' Tax names 1 to 3 map to Iva1 to Iva3; name 4, any unmatched name, or YesIva being
            ' off all give a rate of 0, which leaves prices undivided.
            If YesIva = True Then
                If Ser_Afeccion.Item(10, por).Value = DevTaxNameSTR(1) Then
                    IvaVal = Iva1
                ElseIf Ser_Afeccion.Item(10, por).Value = DevTaxNameSTR(2) Then
                    IvaVal = Iva2
                ElseIf Ser_Afeccion.Item(10, por).Value = DevTaxNameSTR(3) Then
                    IvaVal = Iva3
                ElseIf Ser_Afeccion.Item(10, por).Value = DevTaxNameSTR(4) Then
                    IvaVal = 0
                Else
                    IvaVal = 0
                End If
            Else
                IvaVal = 0
            End If
            If Not IsNumeric(Ser_Afeccion.Item(11, por).Value) Then Ser_Afeccion.Item(11, por).Value = 0
            ' A missing or non-positive real cost falls back to the stored cost in column 1, so
            ' CostoReal is never below zero unless that cost is.
            If CDbl(Ser_Afeccion.Item(11, por).Value) <= 0 Then Ser_Afeccion.Item(11, por).Value = Ser_Afeccion.Item(1, por).Value
            CostoReal = CDbl(Ser_Afeccion.Item(11, por).Value)
            If Not IsNumeric(Ser_Afeccion.Item(12, por).Value) Then Ser_Afeccion.Item(12, por).Value = 0
            Gastosi = CDbl(Ser_Afeccion.Item(12, por).Value)
            If Not IsNumeric(Ser_Afeccion.Item(13, por).Value) Then Ser_Afeccion.Item(13, por).Value = 0
            Desc1 = CDbl(Ser_Afeccion.Item(13, por).Value)
            ' Example: CostoReal 100, Gastosi 10, Desc1 5 gives GastosCalc 10 and DescCalc 5, so
            ' Costo is 115, with each step rounded to DecTot decimals by My_Formati.
            Dim GastosCalc As Double = My_Formati(CostoReal * Gastosi / 100, DecTot, 0)
            Dim DescCalc As Double = My_Formati(CostoReal * Desc1 / 100, DecTot, 0)
            Costo = My_Formati(CostoReal + GastosCalc + DescCalc, DecTot, 0)
            'transform old prices to new prices
            V1 = Format(CDbl(Ser_Afeccion.Item(2, por).Value), "0.00")
            V2 = Format(CDbl(Ser_Afeccion.Item(4, por).Value), "0.00")
            V3 = Format(CDbl(Ser_Afeccion.Item(6, por).Value), "0.00")
            V4 = Format(CDbl(Ser_Afeccion.Item(8, por).Value), "0.00")
            por1 = Format(CDbl(Ser_Afeccion.Item(3, por).Value), "00.00")
            por2 = Format(CDbl(Ser_Afeccion.Item(5, por).Value), "00.00")
            por3 = Format(CDbl(Ser_Afeccion.Item(7, por).Value), "00.00")
            por4 = Format(CDbl(Ser_Afeccion.Item(9, por).Value), "00.00")
            ' Strips tax from the gross price by dividing by "1." plus the two-digit rate. A rate
            ' of 16 gives "16.00" ("16,00" in comma locales), with the dot or comma removed. Val
            ' reads "1.1600" as 1.16, and a rate of 5 gives 1.05. This holds only for rates
            ' below 100.
            Dim fCalc1 As Double = V1 / Val("1." & Replace(Replace(Format(IvaVal, "00.00"), ",", ""), ".", ""))
            ' The net price is divided down by the selected currency's exchange value, and that
            ' result is what gets stored as sventa1. V1Up converts it back up so the margin is
            ' measured against Costo on the same scale as before the conversion.
            V1 = PriceInDifMoneyDownS(fCalc1, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MoneSel)))
            Dim V1Up As Double = PriceInDifMoneyUPS(V1, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MoneSel)))
            por1 = DevPorcent(Costo, V1Up)
            'Aqui empieza el 2
            fCalc1 = V2 / Val("1." & Replace(Replace(Format(IvaVal, "00.00"), ",", ""), ".", ""))
            V2 = PriceInDifMoneyDownS(fCalc1, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MoneSel)))
            Dim V2UP As Double = PriceInDifMoneyUPS(V2, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MoneSel)))
            por2 = DevPorcent(Costo, V2UP)
            'Aqui empieza el 3
            fCalc1 = V3 / Val("1." & Replace(Replace(Format(IvaVal, "00.00"), ",", ""), ".", ""))
            V3 = PriceInDifMoneyDownS(fCalc1, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MoneSel)))
            Dim V3UP As Double = PriceInDifMoneyUPS(V3, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MoneSel)))
            por3 = DevPorcent(Costo, V3UP)
            'Aqui empieza el 4
            fCalc1 = V4 / Val("1." & Replace(Replace(Format(IvaVal, "00.00"), ",", ""), ".", ""))
            V4 = PriceInDifMoneyDownS(fCalc1, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MoneSel)))
            Dim V4UP As Double = PriceInDifMoneyUPS(V4, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MoneSel)))
            por4 = DevPorcent(Costo, V4UP)
            ' A price below cost gives a negative margin, which is clamped to zero before it is
            ' stored.
            If por1 < 0 Then por1 = 0
            If por2 < 0 Then por2 = 0
            If por3 < 0 Then por3 = 0
            If por4 < 0 Then por4 = 0
            'Por facil mantenimiento prepara el comando SQL
            preX = "UPDATE servicios SET scosto=" & Replace(Costo, ",", ".") & ",sventa1=" & Replace(V1, ",", ".") & ",sporc1=" & Replace(por1, ",", ".") & _
                ",sventa2=" & Replace(V2, ",", ".") & ",sporc2=" & Replace(por2, ",", ".") & ",sventa3=" & Replace(V3, ",", ".") & _
                ",sporc3=" & Replace(por3, ",", ".") & ",sventa4=" & Replace(V4, ",", ".") & ",sporc4=" & Replace(por4, ",", ".") & _
                ",scostoreal=" & Replace(CostoReal, ",", ".") & ",sgastos=" & Replace(Gastosi, ",", ".") & ",sdesc1=" & Replace(Desc1, ",", ".") & _
                ",smoneydif=" & MoneSel & " where scode ='" & MySqlHelper.EscapeString(CStr(Ser_Afeccion.Item(0, por).Value)) & "';"
            ' Before concatenation, every number has any comma decimal separator replaced by a dot
            ' so the SQL literal parses in comma locales, and the service code is escaped with
            ' MySqlHelper.EscapeString. Only a success reported by CrearVarios leads to branch
            ' forwarding.
            If CrearVarios(preX, 1) Then
                ' In branch mode the identical statement is handed to EntornoSucursalPrepara under
                ' the service code, so branches get the same values as the local database.
                If SucurYes = 1 Then
                    EntornoSucursalPrepara(2, Ser_Afeccion.Item(0, por).Value, preX, 0, False)
                    Seguirc = Seguirc + 1
                End If
            Else
                Nosaqc = Nosaqc + 1
            End If
        Next
        Dim MensajeSeg As String = ""
        If SucurYes = 1 Then
            If Seguirc > 0 Then MensajeSeg = "" & vbNewLine & "¡Cambios en Sucursales: (" & Seguirc & " de " & Ser_Afeccion.RowCount & ") Satisfactoriamente!"
        End If
        ' Local successes are RowCount minus Nosaqc. For example, 20 rows with 2 failed updates
        ' report "18 de 20", and the branch line is added only when at least one statement was
        ' forwarded.
        MsgBox("¡Cambios Locales: (" & Val(Ser_Afeccion.RowCount) - Nosaqc & " de " & Val(Ser_Afeccion.RowCount) & ") Satisfactoriamente!" & MensajeSeg, 64 + 0, "Actualización de Moneda y Precios")
    End Sub

    Private Sub cmbmonedappal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbmonedappal.KeyPress
        ' Enter in the currency combo moves focus on to the invoice cost box.
        If e.KeyChar = Chr(13) Then Me.txtcostfact.Focus()
    End Sub

    Private Sub cmbmonedappal_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbmonedappal.SelectedIndexChanged
        ' Only a change made while the combo has focus triggers recalculation, so setting the
        ' selected index from code does not rewrite the boxes.
        If Not cmbmonedappal.Focused Then Exit Sub
        ' The boxes are reset from their Tag values first; the currency, cost and sale-price
        ' calculations then run in this order.
        CambialoAntes()
        CalcularVmonedas()
        calcularElCosto(True)
        CalculoPreciosVenta()
    End Sub

    Private Sub CambialoAntes()

        ' The Tag properties hold the base-currency values. Without a numeric cost Tag the boxes
        ' are left untouched.
        If IsNumeric(Me.txtcostfact.Tag) Then
            Dim Mone As Integer = DevMonedaID(Me.cmbmonedappal.Text)
            Dim cost As Double
            Dim p1 As Double
            Dim p2 As Double
            Dim p3 As Double
            Dim p4 As Double
            Try
                ' Currency ID 0 copies the Tag values unchanged; any other ID divides each one
                ' down by that currency's exchange value.
                If Mone = 0 Then
                    cost = CDbl(txtcostfact.Tag)
                    p1 = CDbl(txtprecio1.Tag)
                    p2 = CDbl(txtprecio2.Tag)
                    p3 = CDbl(txtprecio3.Tag)
                    p4 = CDbl(txtprecio4.Tag)
                Else
                    cost = PriceInDifMoneyDownS(CDbl(txtcostfact.Tag), DevMonedaValorcambioInternaDBL(DevMonedaSTR(Mone)))
                    p1 = PriceInDifMoneyDownS(CDbl(txtprecio1.Tag), DevMonedaValorcambioInternaDBL(DevMonedaSTR(Mone)))
                    p2 = PriceInDifMoneyDownS(CDbl(txtprecio2.Tag), DevMonedaValorcambioInternaDBL(DevMonedaSTR(Mone)))
                    p3 = PriceInDifMoneyDownS(CDbl(txtprecio3.Tag), DevMonedaValorcambioInternaDBL(DevMonedaSTR(Mone)))
                    p4 = PriceInDifMoneyDownS(CDbl(txtprecio4.Tag), DevMonedaValorcambioInternaDBL(DevMonedaSTR(Mone)))
                End If
                ' All five values are computed before any box is written, so a failed conversion
                ' caught below leaves every box as it was.
                txtcostfact.Text = cost
                txtprecio1.Text = p1
                txtprecio2.Text = p2
                txtprecio3.Text = p3
                txtprecio4.Text = p4
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub Ultimos10MovimientosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Ultimos10MovimientosToolStripMenuItem.Click
        ' The movement history is requested for the code in txtcode with the unit name from
        ' DevUniMedidaStr(0), then the search label is set.
        VerHistoricMovimientos(0, txtcode.Text, DevUniMedidaStr(0))
        lblquebusca.Text = "Movimientos de Hoy"
    End Sub
End Class
