Option Strict Off
Option Explicit On


Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic.ControlChars
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Text
Imports System.Drawing.Printing
Imports System.Math
Imports System.DateTime
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html

Partial Module ModMain

    ''' <summary>
    ''' Builds the management inventory report. It reads every product row whose pden is not 1 and
    ''' converts each row's cost and sale prices by the exchange value of that row's currency. It
    ''' places the row in one of four unit groups (units, meters, kilograms, liters) and sums stock,
    ''' movement and value figures per group. It then writes six pipe-separated sections to the .Res
    ''' file, each with a title line, a header row, one row per group and a total row, some followed
    ''' by one extra summary line. It returns True once the file is written and False when the
    ''' connection fails or a later exception occurs.
    ''' </summary>
    Friend Function ReporteGerencialInventarioAll(ByVal nfile As String) As Boolean
        Dim routfile As String
        ' RutaMain and EmpFolder are joined with no separator between them, so each must carry its
        ' own. With nfile "7" the name ends in Data\rgiAll7.Res.
        routfile = RutaMain.ToString & EmpFolder & "Data\rgiAll" & nfile & ".Res"
        Dim strtmp As New System.Text.StringBuilder
        ' When the connection fails, the function ends with the default False, and any existing
        ' file from an earlier run is left untouched.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Function
        ' MyData, MyCommand, MyAdapter and CoN are not local, so two runs of this function must
        ' not overlap.
        MyData = New DataTable
        ' CoN is the connection that every later exit path hands to CN_Close, including the path
        ' that rethrows a query error.
        MyCommand.Connection = CoN
        ' Rows with a NULL pden also fail the comparison in SQL and are left out. The ordering
        ' does not affect any total.
        MyCommand.CommandText = "select pcode, pventa1, pventa2, pmedida, pexiste, pdeposito1, pdeposito2, pdeposito3, pdeposito4, pdeposito5, pdeposito6, pdeposito7, pdeposito8, pdeposito9, pdeposito10, pcomprometido, pproduce, pcostoinventi, papartado, pentradasx, psalidasx, pajustadox, ptotalentradas, ptotalsalidas, ptotalajustado, pinventarioinicial, pcosto, pinproduce, ptotinproduce, pproducido, ptotalproducido, pmoneydif, piva FROM productos WHERE pden <> 1 order By pdescribe ASC"
        ' The adapter runs whatever text MyCommand holds at the moment Fill is called, so the
        ' command text has to be set before this point.
        MyAdapter.SelectCommand = MyCommand
        ' The fill runs before the main Try, so an exception from the query closes the connection
        ' and reaches the caller instead of returning False.
        Try
            ' MyData was just replaced with a new table, so Fill adds only this query's rows and
            ' nothing from an earlier run is counted twice.
            MyAdapter.Fill(MyData)
        Catch
            ' Only the connection needs releasing here, because file number 1 is not opened until
            ' the next Try.
            CN_Close(CoN)
            ' A bare Throw passes on the original exception with its stack trace intact.
            Throw
        End Try
        Try
            ' OpenMode.Output truncates the file. With no product rows the file stays empty and
            ' the function still returns True. An exception after this point leaves a partly
            ' written file and returns False.
            FileOpen(1, routfile, OpenMode.Output)
            ' Every section below is written only inside this check, so a finished report has
            ' either all six sections or none.
            If MyData.Rows.Count > 0 Then
                Dim j As Integer
                ' Layout shared by all four groups. 22 is initial stock. 0 is local stock, 1 is
                ' the sum of the ten deposits, and 2 and 3 are always zero. 4 is apartado, 5
                ' comprometido, 6 produce and 7 total stock. 8 to 13 are the money columns
                ' ptotalentradas, ptotalsalidas, ptotalajustado, ptotalproducido, ptotinproduce
                ' and pcostoinventi. 14 to 16 are pentradasx, pinproduce and psalidasx. 20 is
                ' pajustadox and 21 is pproducido. 17 is cost times stock, and 18 and 19 are price
                ' 1 and price 2 times stock. Indices 23 to 26 are never written.
                Dim SumKgs(26) As Double
                ' Visual Basic sets each element of a new Double array to 0, so a group with no
                ' products prints zeros in every column.
                Dim SumUnd(26) As Double
                Dim SumMts(26) As Double
                Dim SumLts(26) As Double
                ' Column totals across the four groups for the movements section, one for each
                ' printed quantity column.
                Dim TotalExIni, TotalEnt, TotalEntProd, TotalSal, TotalSalProd, TotalAjuste, TotalExAct As Double
                ' Money totals for the cost-of-movements section. CostoCalculado is derived from
                ' them and later compared with the actual stock value.
                Dim CostoIni, CostoEnt, CostoEntProd, CostoSal, CostoSalProd, CostoAjuste, CostoCalculado As Double
                ' Stock totals across the four groups, kept in the same order as the stock
                ' section's columns.
                Dim TotalExLocal, TotalExDepo, TotalExOtra1, TotalExOtra2, TotalExApartado, TotalExCompro, TotalExProduce, TotalExistencias As Double
                ' CitemTotalEx and TotalCostoActual are grand totals. DifCosto is the actual stock
                ' value minus CostoCalculado.
                Dim CitemTotalEx, TotalCostoActual, DifCosto As Double
                Dim utilidadmensaje As String
                ' Grand totals of stock value at price 1 and at price 2.
                Dim TotalV1, TotalV2 As Double
                ' Per-group margins for price 1 and price 2, floored at zero before they are
                ' printed.
                Dim utilidadv1und, utilidadv2und, utilidadv1mts, utilidadv2mts, utilidadv1kgs, utilidadv2kgs, utilidadv1lts, utilidadv2lts As Double
                ' Sums of the floored per-group margins.
                Dim TotalUV1, TotalUV2 As Double

                Dim NowMoneyV As Short
                ' Tax id of the current row. When YesIva is set, the rate found for it divides
                ' both sale prices.
                Dim NowTaxV1 As Integer
                ' Per-row scratch values. Each one is assigned afresh for every product before it
                ' is read, so no figure carries over from one row to the next.
                Dim TTEM, TTEL, TTEU, TTCM, TTCU, TTCL, ITM, CTEM, CTEL, CTSM, CTAJM, CTAJU, CITM, CITU, CITL, ATM, ATU, ATL, ACU, CPVSTockUM1, CPVSTockUM2 As Double
                Dim TTEUNMED As String

                ' One pass over all products. The branch chain below places each row in exactly
                ' one of the four groups.
                For j = 0 To MyData.Rows.Count - 1
                    ' Val gives 0 for an empty or non-numeric column. A value that does not fit in
                    ' Short throws inside the Try, so the function returns False.
                    NowMoneyV = Val(MyData.Rows(j)("pmoneydif").ToString)
                    ' Val returns a Double, which Option Strict Off narrows to Integer implicitly,
                    ' rounding any fraction.
                    NowTaxV1 = Val(MyData.Rows(j)("piva").ToString)

                    ' Each quantity and money column is read as text and passed through
                    ' ReemplazarDecimales before it lands in a Double. The assignment converts
                    ' implicitly, and a conversion failure here ends in the Catch, so the function
                    ' returns False.
                    TTEU = ReemplazarDecimales(MyData.Rows(j)("pinventarioinicial").ToString)
                    TTEM = ReemplazarDecimales(MyData.Rows(j)("pexiste").ToString)

                    ' The ten deposit columns are added into TTEL one at a time. Another deposit
                    ' column would need both a new entry in the select list and another line here.
                    TTEL = ReemplazarDecimales(MyData.Rows(j)("pdeposito1").ToString)
                    TTEL = TTEL + ReemplazarDecimales(MyData.Rows(j)("pdeposito2").ToString)
                    TTEL = TTEL + ReemplazarDecimales(MyData.Rows(j)("pdeposito3").ToString)
                    TTEL = TTEL + ReemplazarDecimales(MyData.Rows(j)("pdeposito4").ToString)
                    TTEL = TTEL + ReemplazarDecimales(MyData.Rows(j)("pdeposito5").ToString)
                    TTEL = TTEL + ReemplazarDecimales(MyData.Rows(j)("pdeposito6").ToString)
                    TTEL = TTEL + ReemplazarDecimales(MyData.Rows(j)("pdeposito7").ToString)
                    TTEL = TTEL + ReemplazarDecimales(MyData.Rows(j)("pdeposito8").ToString)
                    TTEL = TTEL + ReemplazarDecimales(MyData.Rows(j)("pdeposito9").ToString)
                    TTEL = TTEL + ReemplazarDecimales(MyData.Rows(j)("pdeposito10").ToString)

                    TTCU = ReemplazarDecimales(MyData.Rows(j)("papartado").ToString)
                    TTCM = ReemplazarDecimales(MyData.Rows(j)("pcomprometido").ToString)
                    TTCL = ReemplazarDecimales(MyData.Rows(j)("pproduce").ToString)

                    ' Total stock counts local stock, all ten deposits, apartado, comprometido and
                    ' produce.
                    ITM = TTEM + TTEL + TTCU + TTCM + TTCL

                    ' Movement quantities start unscaled. The conversion branch below scales them
                    ' only for codes 1, 5, 7, 2 and 9.
                    CTEM = ReemplazarDecimales(MyData.Rows(j)("pentradasx").ToString)
                    CTEL = ReemplazarDecimales(MyData.Rows(j)("pinproduce").ToString)

                    CTSM = ReemplazarDecimales(MyData.Rows(j)("psalidasx").ToString)

                    CTAJU = ReemplazarDecimales(MyData.Rows(j)("pajustadox").ToString)
                    CTAJM = ReemplazarDecimales(MyData.Rows(j)("pproducido").ToString)

                    ' Money totals are taken as stored in the product row. Unlike cost and prices,
                    ' they never pass through the currency conversion below.
                    CITU = ReemplazarDecimales(MyData.Rows(j)("ptotalentradas").ToString)
                    CITL = ReemplazarDecimales(MyData.Rows(j)("ptotalsalidas").ToString)
                    CITM = ReemplazarDecimales(MyData.Rows(j)("ptotalajustado").ToString)

                    ATU = ReemplazarDecimales(MyData.Rows(j)("ptotalproducido").ToString)
                    ATL = ReemplazarDecimales(MyData.Rows(j)("ptotinproduce").ToString)
                    ATM = ReemplazarDecimales(MyData.Rows(j)("pcostoinventi").ToString)

                    ' Unit cost and the two per-unit sale prices. These three are the only values
                    ' converted by currency, and only the two prices can have tax removed.
                    ACU = ReemplazarDecimales(MyData.Rows(j)("pcosto").ToString)
                    CPVSTockUM1 = ReemplazarDecimales(MyData.Rows(j)("pventa1").ToString)
                    CPVSTockUM2 = ReemplazarDecimales(MyData.Rows(j)("pventa2").ToString)

                    ' Cost and both prices are passed through the exchange value of the product's
                    ' own currency, coded in pmoneydif, so that rows priced in different
                    ' currencies are summed as one. The headers label these sums with Mone.
                    ACU = PriceInDifMoneyUPS(ACU, DevMonedaValorcambioInternaDBL(DevMonedaSTR(NowMoneyV)))
                    ' The exchange value is looked up again for each of the three amounts, always
                    ' from the same NowMoneyV, so all three use one rate.
                    CPVSTockUM1 = PriceInDifMoneyUPS(CPVSTockUM1, DevMonedaValorcambioInternaDBL(DevMonedaSTR(NowMoneyV)))
                    CPVSTockUM2 = PriceInDifMoneyUPS(CPVSTockUM2, DevMonedaValorcambioInternaDBL(DevMonedaSTR(NowMoneyV)))

                    Dim ivadef As Double = DevTaxNowValorDbl(DevTaxNameSTR(NowTaxV1))
                    If YesIva = True Then
                        ' With YesIva set, each sale price is divided by 1 plus the tax rate to
                        ' get its net value. The rate is padded to "00.00" and its decimal comma or
                        ' dot is dropped so that Val, which always reads a dot as the decimal point,
                        ' sees one number. For example, 16 becomes "1.1600", giving 1.16, so 116
                        ' becomes 100, and "08,00" becomes "1.0800", giving 1.08. Cost ACU is never
                        ' divided, so the
                        ' margin section compares net prices with cost.
                        CPVSTockUM1 = CDbl(My_Formati((CPVSTockUM1 / Val("1." & Replace(Replace(Format(ivadef, "00.00"), ",", ""), ".", ""))), DecTot, 0))
                        ' Price 2 is divided by the same factor as price 1, so both net prices
                        ' rest on the row's single tax rate.
                        CPVSTockUM2 = CDbl(My_Formati((CPVSTockUM2 / Val("1." & Replace(Replace(Format(ivadef, "00.00"), ",", ""), ".", ""))), DecTot, 0))
                    End If

                    ' pmedida holds the unit as text, and each branch compares it with the text
                    ' DevUniMedidaStr returns for one code. The first code in this chain that
                    ' matches decides the group.
                    TTEUNMED = MyData.Rows(j)("pmedida").ToString

                    ' Codes 0 and 6 feed units and meters with the stored quantities unscaled;
                    ' every other code goes through the conversion branch.
                    If TTEUNMED = DevUniMedidaStr(0) Then
                        ' The units group takes each figure exactly as stored. Every group writes
                        ' the same set of indices, so the four arrays line up column by column in
                        ' the sections below.
                        SumUnd(22) = SumUnd(22) + TTEU
                        SumUnd(0) = SumUnd(0) + TTEM
                        SumUnd(1) = SumUnd(1) + TTEL
                        ' Adding zero keeps indices 2 and 3 at zero for the two empty stock
                        ' columns.
                        SumUnd(2) = SumUnd(2) + 0
                        SumUnd(3) = SumUnd(3) + 0
                        SumUnd(4) = SumUnd(4) + TTCU
                        SumUnd(5) = SumUnd(5) + TTCM
                        SumUnd(6) = SumUnd(6) + TTCL
                        ' ITM already includes deposits and reserved stock, so index 7 is more
                        ' than indices 0 and 1 added together whenever apartado, comprometido or
                        ' produce is nonzero.
                        SumUnd(7) = SumUnd(7) + ITM
                        SumUnd(8) = SumUnd(8) + CITU
                        SumUnd(9) = SumUnd(9) + CITL
                        SumUnd(10) = SumUnd(10) + CITM
                        SumUnd(11) = SumUnd(11) + ATU
                        SumUnd(12) = SumUnd(12) + ATL
                        SumUnd(13) = SumUnd(13) + ATM
                        SumUnd(14) = SumUnd(14) + CTEM
                        SumUnd(15) = SumUnd(15) + CTEL
                        SumUnd(16) = SumUnd(16) + CTSM
                        SumUnd(20) = SumUnd(20) + CTAJU
                        SumUnd(21) = SumUnd(21) + CTAJM
                        ' Stock value is the per-unit amount times total stock. For example, a
                        ' cost of 2.5 with 40 in stock adds 100.
                        SumUnd(17) = SumUnd(17) + ACU * ITM
                        SumUnd(18) = SumUnd(18) + CPVSTockUM1 * ITM
                        SumUnd(19) = SumUnd(19) + CPVSTockUM2 * ITM

                    ElseIf TTEUNMED = DevUniMedidaStr(6) Then
                        ' Meters mirror the units block index for index, again with no scaling.
                        SumMts(22) = SumMts(22) + TTEU
                        SumMts(0) = SumMts(0) + TTEM
                        SumMts(1) = SumMts(1) + TTEL
                        SumMts(2) = SumMts(2) + 0
                        SumMts(3) = SumMts(3) + 0
                        SumMts(4) = SumMts(4) + TTCU
                        SumMts(5) = SumMts(5) + TTCM
                        SumMts(6) = SumMts(6) + TTCL
                        SumMts(7) = SumMts(7) + ITM
                        SumMts(8) = SumMts(8) + CITU
                        SumMts(9) = SumMts(9) + CITL
                        SumMts(10) = SumMts(10) + CITM
                        SumMts(11) = SumMts(11) + ATU
                        SumMts(12) = SumMts(12) + ATL
                        SumMts(13) = SumMts(13) + ATM
                        SumMts(14) = SumMts(14) + CTEM
                        SumMts(15) = SumMts(15) + CTEL
                        SumMts(16) = SumMts(16) + CTSM
                        SumMts(20) = SumMts(20) + CTAJU
                        SumMts(21) = SumMts(21) + CTAJM
                        ' Meter values also multiply by the stored total stock ITM, as the units
                        ' group does.
                        SumMts(17) = SumMts(17) + ACU * ITM
                        SumMts(18) = SumMts(18) + CPVSTockUM1 * ITM
                        SumMts(19) = SumMts(19) + CPVSTockUM2 * ITM
                    Else

                        'Convert any units
                        Dim inumedid As Short = 0
                        Dim GetKextra As Double = 0
                        ' QtyInvTotalKG gets its value only after the branch chain, from the
                        ' converted parts.
                        Dim QtyInvLocalKG, QtyInvDepositKG, QtyInvApartadoKG, QtyInvComprometidoKG, QtyInvProduceKG, QtyInvTotalKG As Double
                        ' Each converted quantity starts as the stored value. Branches that only
                        ' set inumedid, and any code that matches no branch, therefore keep the
                        ' figures unscaled.
                        Dim QtyInvInicKG As Double = TTEU
                        QtyInvLocalKG = TTEM
                        QtyInvDepositKG = TTEL
                        QtyInvApartadoKG = TTCU
                        QtyInvComprometidoKG = TTCM
                        QtyInvProduceKG = TTCL
                        Dim QtyInvTEKG As Double = CTEM
                        Dim QtyInvTSKG As Double = CTSM
                        Dim QtyInvEProduceKG As Double = CTEL
                        Dim QtyInvTAJKG As Double = CTAJU
                        Dim QtyInvTPKG As Double = CTAJM

                        ' Codes 3 and 8 go to kilograms unscaled; code 1 also goes to kilograms,
                        ' divided by 1000.
                        If TTEUNMED = DevUniMedidaStr(3) Then
                            GetKextra = 0
                            inumedid = 0

                        ElseIf TTEUNMED = DevUniMedidaStr(1) Then
                            inumedid = 0
                            ' 2500 becomes 2.5 in the kilograms group.
                            QtyInvInicKG = TTEU / 1000
                            QtyInvLocalKG = TTEM / 1000
                            QtyInvDepositKG = TTEL / 1000
                            QtyInvApartadoKG = TTCU / 1000
                            QtyInvComprometidoKG = TTCM / 1000
                            QtyInvProduceKG = TTCL / 1000
                            QtyInvTEKG = CTEM / 1000
                            QtyInvTSKG = CTSM / 1000
                            QtyInvEProduceKG = CTEL / 1000
                            QtyInvTAJKG = CTAJU / 1000
                            QtyInvTPKG = CTAJM / 1000

                        ElseIf TTEUNMED = DevUniMedidaStr(4) Then
                            inumedid = 1

                        ElseIf TTEUNMED = DevUniMedidaStr(5) Then
                            inumedid = 1
                            ' 2500 becomes 2.5 in the liters group.
                            QtyInvInicKG = TTEU / 1000
                            QtyInvLocalKG = TTEM / 1000
                            QtyInvDepositKG = TTEL / 1000
                            QtyInvApartadoKG = TTCU / 1000
                            QtyInvComprometidoKG = TTCM / 1000
                            QtyInvProduceKG = TTCL / 1000
                            QtyInvTEKG = CTEM / 1000
                            QtyInvTSKG = CTSM / 1000
                            QtyInvEProduceKG = CTEL / 1000
                            QtyInvTAJKG = CTAJU / 1000
                            QtyInvTPKG = CTAJM / 1000

                        ElseIf TTEUNMED = DevUniMedidaStr(7) Then
                            ' Setting inumedid to 1 is what routes code 7 into the liters group
                            ' below.
                            inumedid = 1
                            ' Divides by 33.814, so 338.14 becomes 10.
                            QtyInvInicKG = TTEU / 33.814
                            QtyInvLocalKG = TTEM / 33.814
                            QtyInvDepositKG = TTEL / 33.814
                            QtyInvApartadoKG = TTCU / 33.814
                            QtyInvComprometidoKG = TTCM / 33.814
                            QtyInvProduceKG = TTCL / 33.814
                            QtyInvTEKG = CTEM / 33.814
                            QtyInvTSKG = CTSM / 33.814
                            QtyInvEProduceKG = CTEL / 33.814
                            QtyInvTAJKG = CTAJU / 33.814
                            QtyInvTPKG = CTAJM / 33.814

                        ElseIf TTEUNMED = DevUniMedidaStr(2) Then
                            inumedid = 1
                            ' Multiplies rather than divides, so 2 becomes 7.57.
                            QtyInvInicKG = TTEU * 3.785
                            QtyInvLocalKG = TTEM * 3.785
                            QtyInvDepositKG = TTEL * 3.785
                            QtyInvApartadoKG = TTCU * 3.785
                            QtyInvComprometidoKG = TTCM * 3.785
                            QtyInvProduceKG = TTCL * 3.785
                            QtyInvTEKG = CTEM * 3.785
                            QtyInvTSKG = CTSM * 3.785
                            QtyInvEProduceKG = CTEL * 3.785
                            QtyInvTAJKG = CTAJU * 3.785
                            QtyInvTPKG = CTAJM * 3.785

                        ElseIf TTEUNMED = DevUniMedidaStr(8) Then
                            GetKextra = 0
                            inumedid = 0

                        ElseIf TTEUNMED = DevUniMedidaStr(9) Then
                            ' Code 9 goes to liters divided by 1000, the same scaling as code 5,
                            ' so 1500 becomes 1.5.
                            inumedid = 1
                            QtyInvInicKG = TTEU / 1000
                            QtyInvLocalKG = TTEM / 1000
                            QtyInvDepositKG = TTEL / 1000
                            QtyInvApartadoKG = TTCU / 1000
                            QtyInvComprometidoKG = TTCM / 1000
                            QtyInvProduceKG = TTCL / 1000
                            QtyInvTEKG = CTEM / 1000
                            QtyInvTSKG = CTSM / 1000
                            QtyInvEProduceKG = CTEL / 1000
                            QtyInvTAJKG = CTAJU / 1000
                            QtyInvTPKG = CTAJM / 1000

                        End If

                        ' Same five parts as ITM, in converted quantities.
                        QtyInvTotalKG = QtyInvLocalKG + QtyInvDepositKG + QtyInvApartadoKG + QtyInvComprometidoKG + QtyInvProduceKG

                        ' A code that matches none of the branches above leaves inumedid at 0 and
                        ' its quantities unscaled, so any unrecognized pmedida is added to the
                        ' kilograms group as is.
                        If inumedid = 0 Then
                            SumKgs(22) = SumKgs(22) + QtyInvInicKG
                            SumKgs(0) = SumKgs(0) + QtyInvLocalKG
                            SumKgs(1) = SumKgs(1) + QtyInvDepositKG
                            SumKgs(2) = SumKgs(2) + 0
                            SumKgs(3) = SumKgs(3) + 0
                            SumKgs(4) = SumKgs(4) + QtyInvApartadoKG
                            SumKgs(5) = SumKgs(5) + QtyInvComprometidoKG
                            SumKgs(6) = SumKgs(6) + QtyInvProduceKG
                            ' Index 7 here is the converted total. For code 1, a local stock of
                            ' 800 and deposits of 200 add (800 + 200) / 1000 = 1.
                            SumKgs(7) = SumKgs(7) + QtyInvTotalKG
                            ' The money columns are added without scaling; only quantities go
                            ' through the conversion above.
                            SumKgs(8) = SumKgs(8) + CITU
                            SumKgs(9) = SumKgs(9) + CITL
                            SumKgs(10) = SumKgs(10) + CITM
                            SumKgs(11) = SumKgs(11) + ATU
                            SumKgs(12) = SumKgs(12) + ATL
                            SumKgs(13) = SumKgs(13) + ATM
                            ' Movement quantities are converted too. For code 1, an entry quantity
                            ' of 3000 adds 3 to index 14.
                            SumKgs(14) = SumKgs(14) + QtyInvTEKG
                            SumKgs(15) = SumKgs(15) + QtyInvEProduceKG
                            SumKgs(16) = SumKgs(16) + QtyInvTSKG
                            SumKgs(20) = SumKgs(20) + QtyInvTAJKG
                            SumKgs(21) = SumKgs(21) + QtyInvTPKG
                            ' The value uses the converted quantity, not the stored one. For code
                            ' 1, a stock of 500 at cost 2 adds 2 × 0.5 = 1 to index 17.
                            SumKgs(17) = SumKgs(17) + ACU * QtyInvTotalKG
                            ' Sale values use the same converted total. For code 1, 500 in stock
                            ' at price 4 adds 4 × 0.5 = 2 to index 18.
                            SumKgs(18) = SumKgs(18) + CPVSTockUM1 * QtyInvTotalKG
                            SumKgs(19) = SumKgs(19) + CPVSTockUM2 * QtyInvTotalKG
                        Else
                            ' The liters group is filled exactly like the kilograms group, with
                            ' converted quantities and unscaled money columns.
                            SumLts(22) = SumLts(22) + QtyInvInicKG
                            SumLts(0) = SumLts(0) + QtyInvLocalKG
                            SumLts(1) = SumLts(1) + QtyInvDepositKG
                            SumLts(2) = SumLts(2) + 0
                            SumLts(3) = SumLts(3) + 0
                            SumLts(4) = SumLts(4) + QtyInvApartadoKG
                            SumLts(5) = SumLts(5) + QtyInvComprometidoKG
                            SumLts(6) = SumLts(6) + QtyInvProduceKG
                            SumLts(7) = SumLts(7) + QtyInvTotalKG
                            SumLts(8) = SumLts(8) + CITU
                            SumLts(9) = SumLts(9) + CITL
                            SumLts(10) = SumLts(10) + CITM
                            SumLts(11) = SumLts(11) + ATU
                            SumLts(12) = SumLts(12) + ATL
                            SumLts(13) = SumLts(13) + ATM
                            SumLts(14) = SumLts(14) + QtyInvTEKG
                            SumLts(15) = SumLts(15) + QtyInvEProduceKG
                            SumLts(16) = SumLts(16) + QtyInvTSKG
                            SumLts(20) = SumLts(20) + QtyInvTAJKG
                            SumLts(21) = SumLts(21) + QtyInvTPKG
                            SumLts(17) = SumLts(17) + ACU * QtyInvTotalKG
                            SumLts(18) = SumLts(18) + CPVSTockUM1 * QtyInvTotalKG
                            SumLts(19) = SumLts(19) + CPVSTockUM2 * QtyInvTotalKG
                        End If


                    End If
                Next

                ' One builder is reused; each section is cleared, filled and written with one
                ' PrintLine. PrintLine supplies the final line break, which is why the last row of
                ' each section has no vbNewLine.
                strtmp.Length = 0
                ' Section 1 compares quantities. Every section opens with a title line starting
                ' with ***, followed by a header row whose pipe-separated names match the data
                ' columns.
                strtmp.Append("*** Movimientos de Inventario" & vbNewLine)
                ' These columns come from indices 22, 14, 15, 16, 21, 20 and 7. Entradas por
                ' Producción is therefore pinproduce and Salidas por Producción is pproducido.
                strtmp.Append("Unidad de Medida|Existencia Inicial|Entradas|Entradas por Producción|Salidas|Salidas por Producción|Ajustes|Existencia Actual" & vbNewLine)
                ' The UNIDAD row prints the Doubles directly, without My_Formati, unlike the other
                ' groups.
                strtmp.Append("UNIDAD|" & SumUnd(22) & "|" & SumUnd(14) & "|" & SumUnd(15) & "|" & SumUnd(16) & "|" & SumUnd(21) & "|" & SumUnd(20) & "|" & SumUnd(7) & vbNewLine)
                ' The other groups pass each sum through My_Formati with 3 as the precision
                ' argument, the value this report uses for every quantity.
                strtmp.Append("METROS|" & My_Formati(SumMts(22), 3, 1) & "|" & My_Formati(SumMts(14), 3, 1) & "|" & My_Formati(SumMts(15), 3, 1) & "|" & My_Formati(SumMts(16), 3, 1) & "|" & My_Formati(SumMts(21), 3, 1) & "|" & My_Formati(SumMts(20), 3, 1) & "|" & My_Formati(SumMts(7), 3, 1) & vbNewLine)
                strtmp.Append("KILOGRAMOS|" & My_Formati(SumKgs(22), 3, 1) & "|" & My_Formati(SumKgs(14), 3, 1) & "|" & My_Formati(SumKgs(15), 3, 1) & "|" & My_Formati(SumKgs(16), 3, 1) & "|" & My_Formati(SumKgs(21), 3, 1) & "|" & My_Formati(SumKgs(20), 3, 1) & "|" & My_Formati(SumKgs(7), 3, 1) & vbNewLine)
                strtmp.Append("LITROS|" & My_Formati(SumLts(22), 3, 1) & "|" & My_Formati(SumLts(14), 3, 1) & "|" & My_Formati(SumLts(15), 3, 1) & "|" & My_Formati(SumLts(16), 3, 1) & "|" & My_Formati(SumLts(21), 3, 1) & "|" & My_Formati(SumLts(20), 3, 1) & "|" & My_Formati(SumLts(7), 3, 1) & vbNewLine)
                ' TODAS adds units, meters, kilograms and liters together as plain numbers.
                TotalExIni = SumLts(22) + SumMts(22) + SumKgs(22) + SumUnd(22)
                ' Each total adds the four group sums of one index, so the TODAS row is, column by
                ' column, the sum of the rows above it.
                TotalEnt = SumLts(14) + SumMts(14) + SumKgs(14) + SumUnd(14)
                TotalEntProd = SumLts(15) + SumMts(15) + SumKgs(15) + SumUnd(15)
                TotalSal = SumLts(16) + SumMts(16) + SumKgs(16) + SumUnd(16)
                TotalSalProd = SumLts(21) + SumMts(21) + SumKgs(21) + SumUnd(21)
                TotalAjuste = SumLts(20) + SumMts(20) + SumKgs(20) + SumUnd(20)
                TotalExAct = SumLts(7) + SumMts(7) + SumKgs(7) + SumUnd(7)
                strtmp.Append("TODAS|" & My_Formati(TotalExIni, 3, 1) & "|" & My_Formati(TotalEnt, 3, 1) & "|" & My_Formati(TotalEntProd, 3, 1) & "|" & My_Formati(TotalSal, 3, 1) & "|" & My_Formati(TotalSalProd, 3, 1) & "|" & My_Formati(TotalAjuste, 3, 1) & "|" & My_Formati(TotalExAct, 3, 1))
                ' Writes the whole section, from the title through the total row, in one call on
                ' file number 1.
                PrintLine(1, strtmp.ToString)

                strtmp.Length = 0
                ' Section 2 shows the stored money totals per group, with each header labeled by
                ' Mone.
                strtmp.Append("*** Costos de Movimiento de Inventario" & vbNewLine)
                strtmp.Append("Unidad de Medida|Costo Inicial " & Mone.ToString & "|Costo Entradas " & Mone.ToString & "|Costo Entradas P/Producción " & Mone.ToString & "|Costo Salidas " & Mone.ToString & "|Costo Salidas P/Producción " & Mone.ToString & "|Costo Ajustado " & Mone.ToString & vbNewLine)
                ' Column order differs from index order. Inicial is 13, Entradas 8, Entradas
                ' P/Producción 12, Salidas 9, Salidas P/Producción 11 and Ajustado 10.
                strtmp.Append("UNIDAD|" & My_Formati(SumUnd(13), DecTot, 1) & "|" & My_Formati(SumUnd(8), DecTot, 1) & "|" & My_Formati(SumUnd(12), DecTot, 1) & "|" & My_Formati(SumUnd(9), DecTot, 1) & "|" & My_Formati(SumUnd(11), DecTot, 1) & "|" & My_Formati(SumUnd(10), DecTot, 1) & vbNewLine)
                strtmp.Append("METROS|" & My_Formati(SumMts(13), DecTot, 1) & "|" & My_Formati(SumMts(8), DecTot, 1) & "|" & My_Formati(SumMts(12), DecTot, 1) & "|" & My_Formati(SumMts(9), DecTot, 1) & "|" & My_Formati(SumMts(11), DecTot, 1) & "|" & My_Formati(SumMts(10), DecTot, 1) & vbNewLine)
                strtmp.Append("KILOGRAMOS|" & My_Formati(SumKgs(13), DecTot, 1) & "|" & My_Formati(SumKgs(8), DecTot, 1) & "|" & My_Formati(SumKgs(12), DecTot, 1) & "|" & My_Formati(SumKgs(9), DecTot, 1) & "|" & My_Formati(SumKgs(11), DecTot, 1) & "|" & My_Formati(SumKgs(10), DecTot, 1) & vbNewLine)
                strtmp.Append("LITROS|" & My_Formati(SumLts(13), DecTot, 1) & "|" & My_Formati(SumLts(8), DecTot, 1) & "|" & My_Formati(SumLts(12), DecTot, 1) & "|" & My_Formati(SumLts(9), DecTot, 1) & "|" & My_Formati(SumLts(11), DecTot, 1) & "|" & My_Formati(SumLts(10), DecTot, 1) & vbNewLine)
                ' The cost totals are computed before the total row is built, and CostoCalculado
                ' below reuses them.
                CostoIni = SumLts(13) + SumMts(13) + SumKgs(13) + SumUnd(13)
                CostoEnt = SumLts(8) + SumMts(8) + SumKgs(8) + SumUnd(8)
                CostoEntProd = SumLts(12) + SumMts(12) + SumKgs(12) + SumUnd(12)
                CostoSal = SumLts(9) + SumMts(9) + SumKgs(9) + SumUnd(9)
                CostoSalProd = SumLts(11) + SumMts(11) + SumKgs(11) + SumUnd(11)
                CostoAjuste = SumLts(10) + SumMts(10) + SumKgs(10) + SumUnd(10)
                strtmp.Append("TODOS|" & My_Formati(CostoIni, DecTot, 1) & "|" & My_Formati(CostoEnt, DecTot, 1) & "|" & My_Formati(CostoEntProd, DecTot, 1) & "|" & My_Formati(CostoSal, DecTot, 1) & "|" & My_Formati(CostoSalProd, DecTot, 1) & "|" & My_Formati(CostoAjuste, DecTot, 1))
                PrintLine(1, strtmp.ToString)
                ' Book cost implied by the movements: initial plus both kinds of entries, minus
                ' both kinds of exits and adjustments. For example, 1000 + 500 + 0 - (300 + 0 +
                ' 50) = 1150. It is computed here but only used in the next section.
                CostoCalculado = CostoIni + CostoEnt + CostoEntProd - (CostoSal + CostoSalProd + CostoAjuste)

                ' Section 3 shows stock positions by location, with index 7 again as the total.
                strtmp.Length = 0
                strtmp.Append("*** Existencias Actuales de Inventario" & vbNewLine)
                ' The two empty headers line up with indices 2 and 3, which are always zero. The
                ' UNIDAD row prints literal zeros for them.
                strtmp.Append("Unidad de Medida|Existencia Local|Depositos|||Apartado|Comprometido|En Producción|Total Exstencias" & vbNewLine)
                strtmp.Append("UNIDAD|" & SumUnd(0) & "|" & SumUnd(1) & "|" & 0 & "|" & 0 & "|" & SumUnd(4) & "|" & SumUnd(5) & "|" & SumUnd(6) & "|" & SumUnd(7) & vbNewLine)
                ' Meters, kilograms and liters pass indices 2 and 3 through My_Formati, so those
                ' cells show a formatted zero where the UNIDAD row shows a bare 0.
                strtmp.Append("METROS|" & My_Formati(SumMts(0), 3, 1) & "|" & My_Formati(SumMts(1), 3, 1) & "|" & My_Formati(SumMts(2), 3, 1) & "|" & My_Formati(SumMts(3), 3, 1) & "|" & My_Formati(SumMts(4), 3, 1) & "|" & My_Formati(SumMts(5), 3, 1) & "|" & My_Formati(SumMts(6), 3, 1) & "|" & My_Formati(SumMts(7), 3, 1) & vbNewLine)
                strtmp.Append("KILOGRAMOS|" & My_Formati(SumKgs(0), 3, 1) & "|" & My_Formati(SumKgs(1), 3, 1) & "|" & My_Formati(SumKgs(2), 3, 1) & "|" & My_Formati(SumKgs(3), 3, 1) & "|" & My_Formati(SumKgs(4), 3, 1) & "|" & My_Formati(SumKgs(5), 3, 1) & "|" & My_Formati(SumKgs(6), 3, 1) & "|" & My_Formati(SumKgs(7), 3, 1) & vbNewLine)
                strtmp.Append("LITROS|" & My_Formati(SumLts(0), 3, 1) & "|" & My_Formati(SumLts(1), 3, 1) & "|" & My_Formati(SumLts(2), 3, 1) & "|" & My_Formati(SumLts(3), 3, 1) & "|" & My_Formati(SumLts(4), 3, 1) & "|" & My_Formati(SumLts(5), 3, 1) & "|" & My_Formati(SumLts(6), 3, 1) & "|" & My_Formati(SumLts(7), 3, 1) & vbNewLine)
                TotalExLocal = SumUnd(0) + SumMts(0) + SumKgs(0) + SumLts(0)
                TotalExDepo = SumUnd(1) + SumMts(1) + SumKgs(1) + SumLts(1)
                TotalExOtra1 = SumUnd(2) + SumMts(2) + SumKgs(2) + SumLts(2)
                TotalExOtra2 = SumUnd(3) + SumMts(3) + SumKgs(3) + SumLts(3)
                TotalExApartado = SumUnd(4) + SumMts(4) + SumKgs(4) + SumLts(4)
                TotalExCompro = SumUnd(5) + SumMts(5) + SumKgs(5) + SumLts(5)
                TotalExProduce = SumUnd(6) + SumMts(6) + SumKgs(6) + SumLts(6)
                TotalExistencias = SumUnd(7) + SumMts(7) + SumKgs(7) + SumLts(7)
                ' This total row ends with vbNewLine because one more line follows in the same
                ' section.
                strtmp.Append("TODAS|" & My_Formati(TotalExLocal, 3, 1) & "|" & My_Formati(TotalExDepo, 3, 1) & "|" & My_Formati(TotalExOtra1, 3, 1) & "|" & My_Formati(TotalExOtra2, 3, 1) & "|" & My_Formati(TotalExApartado, 3, 1) & "|" & My_Formati(TotalExCompro, 3, 1) & "|" & My_Formati(TotalExProduce, 3, 1) & "|" & My_Formati(TotalExistencias, 3, 1) & vbNewLine)
                ' Same sum as TotalExistencias, added in a different order.
                CitemTotalEx = SumLts(7) + SumMts(7) + SumKgs(7) + SumUnd(7)
                strtmp.Append("Todas las Existencias en todas las ubicaciones |" & My_Formati(CitemTotalEx, 3, 1))
                PrintLine(1, strtmp.ToString)

                strtmp.Length = 0
                ' Section 4 shows the stock value at cost, index 17, in Mone and in the two other
                ' currencies.
                strtmp.Append("*** Costos Actuales de Inventario" & vbNewLine)
                strtmp.Append("Unidad de Medida|Costo Actual en " & Mone.ToString & "|Costo Actual en " & Monex1.ToString & "|Costo Actual en " & Monex2.ToString & vbNewLine)
                ' The foreign columns convert the already summed local amount using the current
                ' Monex1 and Monex2 exchange values, not per product.
                strtmp.Append("UNIDAD|" & My_Formati(SumUnd(17), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(SumUnd(17), DevMonedaValorcambioInternaDBL(Monex1.ToString)), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(SumUnd(17), DevMonedaValorcambioInternaDBL(Monex2.ToString)), DecTot, 1) & vbNewLine)
                strtmp.Append("METROS|" & My_Formati(SumMts(17), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(SumMts(17), DevMonedaValorcambioInternaDBL(Monex1.ToString)), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(SumMts(17), DevMonedaValorcambioInternaDBL(Monex2.ToString)), DecTot, 1) & vbNewLine)
                strtmp.Append("KILOGRAMOS|" & My_Formati(SumKgs(17), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(SumKgs(17), DevMonedaValorcambioInternaDBL(Monex1.ToString)), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(SumKgs(17), DevMonedaValorcambioInternaDBL(Monex2.ToString)), DecTot, 1) & vbNewLine)
                strtmp.Append("LITROS|" & My_Formati(SumLts(17), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(SumLts(17), DevMonedaValorcambioInternaDBL(Monex1.ToString)), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(SumLts(17), DevMonedaValorcambioInternaDBL(Monex2.ToString)), DecTot, 1) & vbNewLine)
                ' Actual stock value at cost across all groups. DifCosto below measures it against
                ' CostoCalculado from section 2.
                TotalCostoActual = SumLts(17) + SumMts(17) + SumKgs(17) + SumUnd(17)
                ' Unlike the total rows of the earlier sections, this one ends with vbNewLine
                ' because the difference line follows.
                strtmp.Append("TODOS|" & My_Formati(TotalCostoActual, DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(TotalCostoActual, DevMonedaValorcambioInternaDBL(Monex1.ToString)), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(TotalCostoActual, DevMonedaValorcambioInternaDBL(Monex2.ToString)), DecTot, 1) & vbNewLine)
                ' The explanatory message replaces the default whenever the difference is
                ' nonzero, whether positive or negative.
                DifCosto = TotalCostoActual - CostoCalculado
                utilidadmensaje = "No Hay diferencias en costos de Invetarios."
                ' Math.Round to DecTot decimals chooses the message. With DecTot 2, a difference
                ' of 0.004 rounds to 0 and keeps the default text.
                If Math.Round(DifCosto, DecTot) <> 0 Then utilidadmensaje = "Diferencia en Costos de inventario ocasionada por cambiar los precios de Costo de forma manual (No por compras)."
                ' The message and the signed difference share the section's last line. The
                ' difference is printed even when the default message is shown.
                strtmp.Append(utilidadmensaje & "|" & My_Formati(DifCosto, DecTot, 1))
                PrintLine(1, strtmp.ToString)

                ' Indices 18 and 19 hold prices already divided by the tax factor when YesIva is
                ' set, and the stored prices otherwise.
                strtmp.Length = 0
                strtmp.Append("*** Precios de Venta Brutos (Sin " & IVApais.ToString & ")" & vbNewLine)
                ' Six value columns: price 1 in the three currencies, then price 2 in the same
                ' three.
                strtmp.Append("Unidad de Medida|Precio Venta(1) en " & Mone.ToString & "|Precio Venta (1) en " & Monex1.ToString & "|Precio Venta (1) en " & Monex2.ToString & "|Precio Venta(2) en " & Mone.ToString & "|Precio Venta (2) en " & Monex1.ToString & "|Precio Venta (2) en " & Monex2.ToString & vbNewLine)
                strtmp.Append("UNIDAD|" & My_Formati(SumUnd(18), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(SumUnd(18), DevMonedaValorcambioInternaDBL(Monex1.ToString)), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(SumUnd(18), DevMonedaValorcambioInternaDBL(Monex2.ToString)), DecTot, 1) & "|" & My_Formati(SumUnd(19), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(SumUnd(19), DevMonedaValorcambioInternaDBL(Monex1.ToString)), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(SumUnd(19), DevMonedaValorcambioInternaDBL(Monex2.ToString)), DecTot, 1) & vbNewLine)
                strtmp.Append("METROS|" & My_Formati(SumMts(18), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(SumMts(18), DevMonedaValorcambioInternaDBL(Monex1.ToString)), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(SumMts(18), DevMonedaValorcambioInternaDBL(Monex2.ToString)), DecTot, 1) & "|" & My_Formati(SumMts(19), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(SumMts(19), DevMonedaValorcambioInternaDBL(Monex1.ToString)), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(SumMts(19), DevMonedaValorcambioInternaDBL(Monex2.ToString)), DecTot, 1) & vbNewLine)
                strtmp.Append("KILOGRAMOS|" & My_Formati(SumKgs(18), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(SumKgs(18), DevMonedaValorcambioInternaDBL(Monex1.ToString)), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(SumKgs(18), DevMonedaValorcambioInternaDBL(Monex2.ToString)), DecTot, 1) & "|" & My_Formati(SumKgs(19), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(SumKgs(19), DevMonedaValorcambioInternaDBL(Monex1.ToString)), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(SumKgs(19), DevMonedaValorcambioInternaDBL(Monex2.ToString)), DecTot, 1) & vbNewLine)
                strtmp.Append("LITROS|" & My_Formati(SumLts(18), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(SumLts(18), DevMonedaValorcambioInternaDBL(Monex1.ToString)), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(SumLts(18), DevMonedaValorcambioInternaDBL(Monex2.ToString)), DecTot, 1) & "|" & My_Formati(SumLts(19), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(SumLts(19), DevMonedaValorcambioInternaDBL(Monex1.ToString)), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(SumLts(19), DevMonedaValorcambioInternaDBL(Monex2.ToString)), DecTot, 1) & vbNewLine)
                ' Grand totals at each price, converted to Monex1 and Monex2 in the same way as
                ' the cost totals.
                TotalV1 = SumLts(18) + SumMts(18) + SumKgs(18) + SumUnd(18)
                TotalV2 = SumLts(19) + SumMts(19) + SumKgs(19) + SumUnd(19)
                strtmp.Append("TODOS|" & My_Formati(TotalV1, DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(TotalV1, DevMonedaValorcambioInternaDBL(Monex1.ToString)), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(TotalV1, DevMonedaValorcambioInternaDBL(Monex2.ToString)), DecTot, 1) & "|" & My_Formati(TotalV2, DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(TotalV2, DevMonedaValorcambioInternaDBL(Monex1.ToString)), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(TotalV2, DevMonedaValorcambioInternaDBL(Monex2.ToString)), DecTot, 1))
                PrintLine(1, strtmp.ToString)

                strtmp.Length = 0
                ' A group's margin is its stock value at a sale price minus its stock value at
                ' cost. For example, 1200 at price 1 against 900 at cost gives 300.
                utilidadv1und = SumUnd(18) - SumUnd(17)
                utilidadv2und = SumUnd(19) - SumUnd(17)
                utilidadv1mts = SumMts(18) - SumMts(17)
                utilidadv2mts = SumMts(19) - SumMts(17)
                utilidadv1kgs = SumKgs(18) - SumKgs(17)
                utilidadv2kgs = SumKgs(19) - SumKgs(17)
                utilidadv1lts = SumLts(18) - SumLts(17)
                utilidadv2lts = SumLts(19) - SumLts(17)

                If utilidadv1und < 0 Then utilidadv1und = 0
                If utilidadv2und < 0 Then utilidadv2und = 0
                If utilidadv1mts < 0 Then utilidadv1mts = 0
                If utilidadv2mts < 0 Then utilidadv2mts = 0
                If utilidadv1kgs < 0 Then utilidadv1kgs = 0
                If utilidadv2kgs < 0 Then utilidadv2kgs = 0
                If utilidadv1lts < 0 Then utilidadv1lts = 0
                If utilidadv2lts < 0 Then utilidadv2lts = 0

                ' Section 6 prints the floored margins in Mone and in both other currencies.
                strtmp.Append("*** Ganancia/Utilidad (P.Ventas-" & IVApais.ToString & "-P.costo=UTILIDAD)" & vbNewLine)
                strtmp.Append("Unidad de Medida|En Precio Venta (1) " & Mone.ToString & "|En Precio Venta (1) en " & Monex1.ToString & "|En Precio Venta (1) en " & Monex2.ToString & "|En Precio Venta(2) en " & Mone.ToString & "|En Precio Venta (2) en " & Monex1.ToString & "|En Precio Venta (2) en " & Monex2.ToString & vbNewLine)
                strtmp.Append("UNIDAD|" & My_Formati(utilidadv1und, DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(utilidadv1und, DevMonedaValorcambioInternaDBL(Monex1.ToString)), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(utilidadv1und, DevMonedaValorcambioInternaDBL(Monex2.ToString)), DecTot, 1) & "|" & My_Formati(utilidadv2und, DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(utilidadv2und, DevMonedaValorcambioInternaDBL(Monex1.ToString)), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(utilidadv2und, DevMonedaValorcambioInternaDBL(Monex2.ToString)), DecTot, 1) & vbNewLine)
                strtmp.Append("METROS|" & My_Formati(utilidadv1mts, DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(utilidadv1mts, DevMonedaValorcambioInternaDBL(Monex1.ToString)), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(utilidadv1mts, DevMonedaValorcambioInternaDBL(Monex2.ToString)), DecTot, 1) & "|" & My_Formati(utilidadv2mts, DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(utilidadv2mts, DevMonedaValorcambioInternaDBL(Monex1.ToString)), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(utilidadv2mts, DevMonedaValorcambioInternaDBL(Monex2.ToString)), DecTot, 1) & vbNewLine)
                strtmp.Append("KILOGRAMOS|" & My_Formati(utilidadv1kgs, DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(utilidadv1kgs, DevMonedaValorcambioInternaDBL(Monex1.ToString)), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(utilidadv1kgs, DevMonedaValorcambioInternaDBL(Monex2.ToString)), DecTot, 1) & "|" & My_Formati(utilidadv2kgs, DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(utilidadv2kgs, DevMonedaValorcambioInternaDBL(Monex1.ToString)), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(utilidadv2kgs, DevMonedaValorcambioInternaDBL(Monex2.ToString)), DecTot, 1) & vbNewLine)
                strtmp.Append("LITROS|" & My_Formati(utilidadv1lts, DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(utilidadv1lts, DevMonedaValorcambioInternaDBL(Monex1.ToString)), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(utilidadv1lts, DevMonedaValorcambioInternaDBL(Monex2.ToString)), DecTot, 1) & "|" & My_Formati(utilidadv2lts, DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(utilidadv2lts, DevMonedaValorcambioInternaDBL(Monex1.ToString)), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(utilidadv2lts, DevMonedaValorcambioInternaDBL(Monex2.ToString)), DecTot, 1) & vbNewLine)
                ' These totals add the floored group margins, so they can exceed TotalV1 or
                ' TotalV2 minus TotalCostoActual.
                TotalUV1 = utilidadv1und + utilidadv1mts + utilidadv1kgs + utilidadv1lts
                TotalUV2 = utilidadv2und + utilidadv2mts + utilidadv2kgs + utilidadv2lts
                strtmp.Append("TODOS|" & My_Formati(TotalUV1, DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(TotalUV1, DevMonedaValorcambioInternaDBL(Monex1.ToString)), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(TotalUV1, DevMonedaValorcambioInternaDBL(Monex2.ToString)), DecTot, 1) & "|" & My_Formati(TotalUV2, DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(TotalUV2, DevMonedaValorcambioInternaDBL(Monex1.ToString)), DecTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(TotalUV2, DevMonedaValorcambioInternaDBL(Monex2.ToString)), DecTot, 1))
                ' This PrintLine writes the report's final section.
                PrintLine(1, strtmp.ToString)
            End If
            ' The connection and file number 1 are closed on both the success and the exception
            ' paths.
            CN_Close(CoN)
            FileClose(1)
            ' Reaching this point means the file holds all six sections, or is empty when no
            ' product qualified.
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            FileClose(1)
            Return False
        End Try
    End Function

End Module
